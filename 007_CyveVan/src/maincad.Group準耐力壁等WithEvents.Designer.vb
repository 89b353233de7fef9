Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every field is declared WithEvents, so any handler bound with a Handles clause follows
    ''' whatever control is assigned to the field; assigning a different control detaches the
    ''' handlers from the old one.
    ''' </summary>
    Friend WithEvents Text小窓高 As System.Windows.Forms.TextBox
    Friend WithEvents Text腰窓中 As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Text腰窓大 As System.Windows.Forms.TextBox
    Friend WithEvents Text掃出高 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox39 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox40 As System.Windows.Forms.GroupBox
    Friend WithEvents Text天井平家 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox41 As System.Windows.Forms.GroupBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Text天井２階 As System.Windows.Forms.TextBox
    Friend WithEvents Text天井１階 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox36 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox37 As System.Windows.Forms.GroupBox
    Friend WithEvents Text横架平家 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox38 As System.Windows.Forms.GroupBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Text横架２階 As System.Windows.Forms.TextBox
    Friend WithEvents Text横架１階 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox33 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox34 As System.Windows.Forms.GroupBox
    Friend WithEvents Text階高平家 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox35 As System.Windows.Forms.GroupBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Text階高２階 As System.Windows.Forms.TextBox
    Friend WithEvents Text階高１階 As System.Windows.Forms.TextBox
    Friend WithEvents Check2008床倍率 As System.Windows.Forms.CheckBox
    Friend WithEvents Button準耐壁環境 As System.Windows.Forms.Button
    Friend WithEvents GroupBox46 As System.Windows.Forms.GroupBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents GroupBox48 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons only exclude one another within the same parent container, so these choices
    ''' form separate groups only if they sit in different containers.
    ''' </summary>
    Friend WithEvents Radio準６５ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio準６４ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio準６３ As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox47 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio準６２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio準６１ As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox49 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelＤＦ１階床面積 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, and setting it outside Minimum to Maximum throws
    ''' ArgumentOutOfRangeException instead of clamping, so stored area values must be in range
    ''' before they are assigned.
    ''' </summary>
    Friend WithEvents Numeric１階考無置換床 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Numeric１階ポーチ As System.Windows.Forms.NumericUpDown
    Friend WithEvents Numeric１階ＯＨ As System.Windows.Forms.NumericUpDown
    Friend WithEvents Numeric１階ＢＡＬ As System.Windows.Forms.NumericUpDown
    Friend WithEvents Numeric１階小屋裏 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Numeric１階床面積 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label算定方法５ As System.Windows.Forms.Label
    Friend WithEvents Label算定方法４ As System.Windows.Forms.Label
End Class
