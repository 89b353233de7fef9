Partial Class maincad
    Inherits System.Windows.Forms.Form

#Region "Form ****(Windows Form Designer generated code)"
    Friend WithEvents Button特殊複写Ｋ As System.Windows.Forms.Button
    Friend WithEvents Button特殊複写Ｊ As System.Windows.Forms.Button
    Friend WithEvents Button特殊複写Ｉ As System.Windows.Forms.Button
    Friend WithEvents Button特殊複写Ｈ As System.Windows.Forms.Button
    Friend WithEvents Button特殊複写Ｇ As System.Windows.Forms.Button
    Friend WithEvents Button特殊複写Ｆ As System.Windows.Forms.Button
    Friend WithEvents Button特殊複写Ｅ As System.Windows.Forms.Button
    Friend WithEvents Button特殊複写Ｄ As System.Windows.Forms.Button
    Friend WithEvents Button特殊複写Ｃ As System.Windows.Forms.Button
    Friend WithEvents Button特殊複写Ｂ As System.Windows.Forms.Button
    Friend WithEvents Button特殊仕倍Ｔ As System.Windows.Forms.Button
    Friend WithEvents Button特殊仕倍Ｓ As System.Windows.Forms.Button
    Friend WithEvents Button特殊仕倍Ｒ As System.Windows.Forms.Button
    Friend WithEvents Button特殊仕倍Ｑ As System.Windows.Forms.Button
    Friend WithEvents Button特殊仕倍Ｐ As System.Windows.Forms.Button
    Friend WithEvents Button特殊仕倍Ｏ As System.Windows.Forms.Button
    Friend WithEvents Button特殊仕倍Ｎ As System.Windows.Forms.Button
    Friend WithEvents Button特殊仕倍Ｍ As System.Windows.Forms.Button
    Friend WithEvents Button特殊仕倍Ｌ As System.Windows.Forms.Button
    Friend WithEvents Button特殊仕倍Ｋ As System.Windows.Forms.Button
    Friend WithEvents Button特殊仕倍Ｊ As System.Windows.Forms.Button
    Friend WithEvents Button特殊仕倍Ｉ As System.Windows.Forms.Button
    Friend WithEvents Button特殊仕倍Ｈ As System.Windows.Forms.Button
    Friend WithEvents Button特殊仕倍Ｇ As System.Windows.Forms.Button
    Friend WithEvents Button特殊仕倍Ｆ As System.Windows.Forms.Button
    Friend WithEvents Button特殊仕倍Ｅ As System.Windows.Forms.Button
    Friend WithEvents Button特殊仕倍Ｄ As System.Windows.Forms.Button
    Friend WithEvents Button特殊仕倍Ｃ As System.Windows.Forms.Button
    Friend WithEvents Button特殊仕倍Ｂ As System.Windows.Forms.Button
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox50 As System.Windows.Forms.GroupBox
    Friend WithEvents Button設計者選択 As System.Windows.Forms.Button
    Friend WithEvents Text設計氏名 As System.Windows.Forms.TextBox
    Friend WithEvents Label134 As System.Windows.Forms.Label
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents Label127 As System.Windows.Forms.Label
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents Text設計電話 As System.Windows.Forms.TextBox
    Friend WithEvents Text設計資格 As System.Windows.Forms.TextBox
    Friend WithEvents Text設計事名２ As System.Windows.Forms.TextBox
    Friend WithEvents Text設計事名１ As System.Windows.Forms.TextBox
    Friend WithEvents Text設計事登録 As System.Windows.Forms.TextBox
    Friend WithEvents Text設計住所２ As System.Windows.Forms.TextBox

#End Region
End Class
