Partial Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextＸ方向長 As System.Windows.Forms.TextBox
    Friend WithEvents Button計算 As System.Windows.Forms.Button
    Friend WithEvents Group壁線方向距離 As System.Windows.Forms.GroupBox
    Friend WithEvents Button床区画線変更 As System.Windows.Forms.Button
    Friend WithEvents Text壁線方向距離変更 As System.Windows.Forms.TextBox
    Friend WithEvents Radio壁線方向基点2 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio壁線方向基点1 As System.Windows.Forms.RadioButton
    Friend WithEvents Button呼出2 As System.Windows.Forms.Button
    Friend WithEvents Button初期 As System.Windows.Forms.Button
    Friend WithEvents Group壁仕様 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio壁仕様8 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio壁仕様7 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio壁仕様6 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio壁仕様5 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio壁仕様4 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio壁仕様3 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio壁仕様2 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio壁仕様1 As System.Windows.Forms.RadioButton
    Friend WithEvents Check仕様読込 As System.Windows.Forms.CheckBox
    Friend WithEvents ListBox8 As System.Windows.Forms.ListBox
    Friend WithEvents Group火打床倍率 As System.Windows.Forms.GroupBox
    Friend WithEvents Label床倍率 As System.Windows.Forms.Label
    Friend WithEvents Label負担面積 As System.Windows.Forms.Label
    Friend WithEvents Label本数 As System.Windows.Forms.Label
    Friend WithEvents Label仕様番号 As System.Windows.Forms.Label
    Friend WithEvents Label区画面積 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label情報 As System.Windows.Forms.Label
    Friend WithEvents Button数値計算変更 As System.Windows.Forms.Button
    Friend WithEvents Button床剛性表示 As System.Windows.Forms.Button
    Friend WithEvents Group小屋太陽 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio小屋太陽２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio小屋太陽１ As System.Windows.Forms.RadioButton
End Class
