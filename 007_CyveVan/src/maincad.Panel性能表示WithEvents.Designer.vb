Partial Class maincad
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナーで必要です。"
    Friend WithEvents Radio積雪15 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio積雪10 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio地域係数07 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio地域係数08 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio地域係数09 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio地域係数10 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio地域係数12 As System.Windows.Forms.RadioButton
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label性能積雪壁量２階 As System.Windows.Forms.Label
    Friend WithEvents Label性能積雪壁量１階 As System.Windows.Forms.Label
    Friend WithEvents Label性能屋根壁量１階 As System.Windows.Forms.Label
    Friend WithEvents Label性能屋根壁量２階 As System.Windows.Forms.Label
    Friend WithEvents Label性能耐震２階 As System.Windows.Forms.Label
    Friend WithEvents Label性能耐震１階 As System.Windows.Forms.Label
    Friend WithEvents Check性能耐震地盤種別 As System.Windows.Forms.CheckBox
    Friend WithEvents Group耐風屋根勾配 As System.Windows.Forms.GroupBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Text耐風屋根勾配 As System.Windows.Forms.TextBox
    Friend WithEvents Radio耐風基準46 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio耐風基準44 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio耐風基準42 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio耐風基準40 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio耐風基準38 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio耐風基準36 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio耐風基準34 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio耐風基準32 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio耐風基準30 As System.Windows.Forms.RadioButton
    Friend WithEvents Label耐風壁量係数 As System.Windows.Forms.Label
    Friend WithEvents Group準耐力壁等 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox43 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox45 As System.Windows.Forms.GroupBox
    Friend WithEvents Text準５倍率 As System.Windows.Forms.TextBox
    Friend WithEvents Text準５材質 As System.Windows.Forms.TextBox
    Friend WithEvents Text準４材質 As System.Windows.Forms.TextBox
    Friend WithEvents Text準３材質 As System.Windows.Forms.TextBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Text準４倍率 As System.Windows.Forms.TextBox
    Friend WithEvents Text準３倍率 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox44 As System.Windows.Forms.GroupBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Text準２倍率 As System.Windows.Forms.TextBox
    Friend WithEvents Text準１倍率 As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Text準１材質 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox42 As System.Windows.Forms.GroupBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label

#End Region
End Class
