Partial Class maincad
    Inherits System.Windows.Forms.Form

    Friend WithEvents Textベタ基礎外立厚 As System.Windows.Forms.TextBox
    Friend WithEvents Label211 As System.Windows.Forms.Label
    Friend WithEvents Label185 As System.Windows.Forms.Label
    Friend WithEvents Label194 As System.Windows.Forms.Label
    Friend WithEvents Label205 As System.Windows.Forms.Label
    Friend WithEvents Label206 As System.Windows.Forms.Label
    Friend WithEvents Textベタ基礎コン重 As System.Windows.Forms.TextBox
    Friend WithEvents Textベタ基礎内立長 As System.Windows.Forms.TextBox
    Friend WithEvents Textベタ基礎外立長 As System.Windows.Forms.TextBox
    Friend WithEvents Label207 As System.Windows.Forms.Label
    Friend WithEvents Textベタ基礎採用重量 As System.Windows.Forms.TextBox
    Friend WithEvents Textベタ基礎重 As System.Windows.Forms.TextBox
    Friend WithEvents Buttonベタ基礎重量計算 As System.Windows.Forms.Button
    Friend WithEvents Textベタ基礎外立重 As System.Windows.Forms.TextBox
    Friend WithEvents Label209 As System.Windows.Forms.Label
    Friend WithEvents Label210 As System.Windows.Forms.Label
    Friend WithEvents Group床重量3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio床仕上32 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio床仕上31 As System.Windows.Forms.RadioButton
    Friend WithEvents Label197 As System.Windows.Forms.Label
    Friend WithEvents Label198 As System.Windows.Forms.Label
    Friend WithEvents Label199 As System.Windows.Forms.Label
    Friend WithEvents Label200 As System.Windows.Forms.Label
    Friend WithEvents Text床仕上重量33 As System.Windows.Forms.TextBox
    Friend WithEvents Text床仕上重量32 As System.Windows.Forms.TextBox
    Friend WithEvents Text床仕上重量31 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Text床採用重量3 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Text床積載荷重3 As System.Windows.Forms.TextBox
    Friend WithEvents Button床重量計算3 As System.Windows.Forms.Button
    Friend WithEvents Button床面積計算3 As System.Windows.Forms.Button
    Friend WithEvents Text床重量3 As System.Windows.Forms.TextBox
    Friend WithEvents Text床面積3 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label204 As System.Windows.Forms.Label
    Friend WithEvents Group内壁重量3 As System.Windows.Forms.GroupBox
    Friend WithEvents Text内壁開口面積3 As System.Windows.Forms.TextBox
    Friend WithEvents Button内壁長計算3 As System.Windows.Forms.Button
    Friend WithEvents Text内壁採用重量3 As System.Windows.Forms.TextBox
    Friend WithEvents Label188 As System.Windows.Forms.Label
    Friend WithEvents Label189 As System.Windows.Forms.Label
    Friend WithEvents Label190 As System.Windows.Forms.Label
    Friend WithEvents Label191 As System.Windows.Forms.Label
    Friend WithEvents Label192 As System.Windows.Forms.Label
    Friend WithEvents Text内壁仕上重量33 As System.Windows.Forms.TextBox
    Friend WithEvents Text内壁仕上重量32 As System.Windows.Forms.TextBox
    Friend WithEvents Label193 As System.Windows.Forms.Label
    Friend WithEvents Text内壁仕上重量31 As System.Windows.Forms.TextBox

End Class
