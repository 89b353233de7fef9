Partial Class insatu
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label印刷方法 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Check建築士名印刷 As System.Windows.Forms.CheckBox
    Friend WithEvents Checkページ印刷 As System.Windows.Forms.CheckBox
    Friend WithEvents Check頁印刷中央下 As System.Windows.Forms.CheckBox
    Friend WithEvents Check平面図Ａ３ As System.Windows.Forms.CheckBox
    Friend WithEvents Check床倍率印刷 As System.Windows.Forms.CheckBox
    Friend WithEvents Check縮小印刷 As System.Windows.Forms.CheckBox
    Friend WithEvents Check目次印刷 As System.Windows.Forms.CheckBox
    Friend WithEvents Checkグリッド印刷 As System.Windows.Forms.CheckBox
    Friend WithEvents Checkカラー印刷 As System.Windows.Forms.CheckBox
    Friend WithEvents Check日付印刷 As System.Windows.Forms.CheckBox
    Friend WithEvents Check給紙方法 As System.Windows.Forms.CheckBox
    Friend WithEvents Combo給紙 As System.Windows.Forms.ComboBox
    Friend WithEvents Comboプリンター As System.Windows.Forms.ComboBox
    Friend WithEvents Button印刷 As System.Windows.Forms.Button
    Friend WithEvents Buttonキャンセル As System.Windows.Forms.Button
    Friend WithEvents Radio全頁印刷無 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio全頁印刷有 As System.Windows.Forms.RadioButton
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    Friend WithEvents プリンター列挙List As System.Windows.Forms.ListBox
    Friend WithEvents 給紙SUBList As System.Windows.Forms.ListBox
    Friend WithEvents 用紙選択List As System.Windows.Forms.ListBox
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents Buttonプレビュー As System.Windows.Forms.Button
    Friend WithEvents PrintDocument2 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument3 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Buttonプレビュー床 As System.Windows.Forms.Button
    Friend WithEvents ButtonプレビューＡ３ As System.Windows.Forms.Button
    Friend WithEvents Check室名表示 As System.Windows.Forms.CheckBox
    Friend WithEvents Check性能胴差通し柱 As System.Windows.Forms.CheckBox
    Friend WithEvents ListBox4 As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Check直下率 As System.Windows.Forms.CheckBox
    Friend WithEvents Checkズレ修正 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
