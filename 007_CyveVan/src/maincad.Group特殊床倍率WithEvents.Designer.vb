Partial Class maincad
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label特殊壁仕様 As System.Windows.Forms.Label
    Friend WithEvents Label特殊壁仕様2 As System.Windows.Forms.Label
    Friend WithEvents Group特殊床倍率 As System.Windows.Forms.GroupBox
    Friend WithEvents Text床倍率仕様5 As System.Windows.Forms.TextBox
    Friend WithEvents Text床倍率仕様4 As System.Windows.Forms.TextBox
    Friend WithEvents Text床倍率仕様3 As System.Windows.Forms.TextBox
    Friend WithEvents Text床倍率仕様2 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Text床倍率1 As System.Windows.Forms.TextBox
    Friend WithEvents Text床倍率仕様1 As System.Windows.Forms.TextBox
    Friend WithEvents Text床倍率5 As System.Windows.Forms.TextBox
    Friend WithEvents Text床倍率4 As System.Windows.Forms.TextBox
    Friend WithEvents Text床倍率3 As System.Windows.Forms.TextBox
    Friend WithEvents Text床倍率2 As System.Windows.Forms.TextBox
    Friend WithEvents Panelドラッグドロップ As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ButtonDragDrop As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents 壁２ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents フォルダクリップToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 回避措置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator41 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 原点自動移動ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 原点自動移動するToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 前に戻す３ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button耐力壁計算方法 As System.Windows.Forms.Button
    Friend WithEvents Panel計算内容変更 As System.Windows.Forms.Panel
    Friend WithEvents Label304 As System.Windows.Forms.Label
    Friend WithEvents Button計内変戻る As System.Windows.Forms.Button
    Friend WithEvents Button計内変方法 As System.Windows.Forms.Button
    Friend WithEvents Label245 As System.Windows.Forms.Label
    Friend WithEvents Label244 As System.Windows.Forms.Label
    Friend WithEvents Text属性移動座標Ｙ As System.Windows.Forms.TextBox
    Friend WithEvents Text属性移動座標Ｘ As System.Windows.Forms.TextBox
    Friend WithEvents Labelオフセット As System.Windows.Forms.Label
    Friend WithEvents Label座標 As System.Windows.Forms.Label
    Friend WithEvents LabelＹ方向 As System.Windows.Forms.Label
    Friend WithEvents LabelＸ方向 As System.Windows.Forms.Label
    Friend WithEvents Button通り芯一括 As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator44 As System.Windows.Forms.ToolStripSeparator

End Class
