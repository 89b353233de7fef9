Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every control here is declared WithEvents, so a method with a Handles clause on one of these
    ''' fields stays attached to whatever instance the field holds. Assigning a new control object
    ''' to the field moves those handlers onto it and detaches them from the old one.
    ''' </summary>
    Friend WithEvents Text床採用重量1 As System.Windows.Forms.TextBox
    Friend WithEvents Label232 As System.Windows.Forms.Label
    Friend WithEvents Text床積載荷重1 As System.Windows.Forms.TextBox
    Friend WithEvents Button床重量計算1 As System.Windows.Forms.Button
    Friend WithEvents Button床面積計算1 As System.Windows.Forms.Button
    Friend WithEvents Text床重量1 As System.Windows.Forms.TextBox
    Friend WithEvents Text床面積1 As System.Windows.Forms.TextBox
    Friend WithEvents Label234 As System.Windows.Forms.Label
    Friend WithEvents Label235 As System.Windows.Forms.Label
    Friend WithEvents Group内壁重量1 As System.Windows.Forms.GroupBox
    Friend WithEvents Text内壁開口面積1 As System.Windows.Forms.TextBox
    Friend WithEvents Button内壁長計算1 As System.Windows.Forms.Button
    Friend WithEvents Text内壁採用重量1 As System.Windows.Forms.TextBox
    Friend WithEvents Label236 As System.Windows.Forms.Label
    Friend WithEvents Label237 As System.Windows.Forms.Label
    Friend WithEvents Label238 As System.Windows.Forms.Label
    Friend WithEvents Label239 As System.Windows.Forms.Label
    Friend WithEvents Label240 As System.Windows.Forms.Label
    Friend WithEvents Text内壁仕上重量13 As System.Windows.Forms.TextBox
    Friend WithEvents Text内壁仕上重量12 As System.Windows.Forms.TextBox
    Friend WithEvents Label241 As System.Windows.Forms.Label
    Friend WithEvents Text内壁仕上重量11 As System.Windows.Forms.TextBox
    Friend WithEvents Text内壁開口率1 As System.Windows.Forms.TextBox
    Friend WithEvents Text内壁長1 As System.Windows.Forms.TextBox
    Friend WithEvents Button内壁重量計算1 As System.Windows.Forms.Button
    Friend WithEvents Button内壁面積計算1 As System.Windows.Forms.Button
    Friend WithEvents Text内壁重量1 As System.Windows.Forms.TextBox
    Friend WithEvents Text内壁面積1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox60 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' RadioButtons that share a parent container clear each other automatically when one is
    ''' checked. Moving one of these two into a different container ends that pairing, and both
    ''' could then be checked at once.
    ''' </summary>
    Friend WithEvents Radio内壁仕上12 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio内壁仕上11 As System.Windows.Forms.RadioButton
    Friend WithEvents Label243 As System.Windows.Forms.Label
    Friend WithEvents Label246 As System.Windows.Forms.Label
    Friend WithEvents Check内壁開口面積率1 As System.Windows.Forms.CheckBox
    Friend WithEvents Group外壁重量1 As System.Windows.Forms.GroupBox
    Friend WithEvents Text外壁開口面積1 As System.Windows.Forms.TextBox
    Friend WithEvents Button外壁長計算1 As System.Windows.Forms.Button
    Friend WithEvents Text外壁採用重量1 As System.Windows.Forms.TextBox
    Friend WithEvents Label247 As System.Windows.Forms.Label
    Friend WithEvents Label260 As System.Windows.Forms.Label
    Friend WithEvents Label261 As System.Windows.Forms.Label
    Friend WithEvents Label262 As System.Windows.Forms.Label
    Friend WithEvents Label263 As System.Windows.Forms.Label
    Friend WithEvents Text外壁仕上重量13 As System.Windows.Forms.TextBox
    Friend WithEvents Text外壁仕上重量12 As System.Windows.Forms.TextBox
    Friend WithEvents Label264 As System.Windows.Forms.Label
    Friend WithEvents Text外壁仕上重量11 As System.Windows.Forms.TextBox
    Friend WithEvents Text外壁開口率1 As System.Windows.Forms.TextBox
End Class
