<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BuzaiMain
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Group木材算定用等級 As System.Windows.Forms.GroupBox
    Friend WithEvents Group最深積雪量 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Text提出年月日 As System.Windows.Forms.TextBox
    Friend WithEvents Text工事場所 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Text工事名称 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Radio木材算定多雪地区 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio木材算定一般地区 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio木材算定等級２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio木材算定等級１ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio木材算定雪２０ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio木材算定雪１０ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio木材算定雪１５ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio木材算定雪０５ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio瓦葺 As System.Windows.Forms.RadioButton
    Friend WithEvents Radioスレート葺 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioＭ１００ As System.Windows.Forms.RadioButton
    Friend WithEvents RadioＭ９１ As System.Windows.Forms.RadioButton
    Friend WithEvents Check全頁表示 As System.Windows.Forms.CheckBox
    Friend WithEvents Group地耐力 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio地耐力７０ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio地耐力５０ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio地耐力３０ As System.Windows.Forms.RadioButton
    Friend WithEvents Check表示基礎 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Group基礎間隔 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio基礎間隔４５５ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio基礎間隔３６４ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio基礎間隔２７３ As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio基礎根入４５ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio基礎根入２４ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio基礎根入１２ As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio基礎立上４０ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio基礎立上３０ As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents Radioベタ基礎 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio布基礎 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Group建物立地等級 As System.Windows.Forms.GroupBox
    Friend WithEvents Group建物立地最深積雪 As System.Windows.Forms.GroupBox
    Friend WithEvents Group建物重量 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio建物立地２階 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio建物立地平家 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio建物立地多雪 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio建物立地一般 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio建物立地等級２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio建物立地等級１ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio建物立地雪２０ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio建物立地雪１０ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio建物立地軽建物 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio建物立地重建物 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents Check床小梁断１２０ As System.Windows.Forms.CheckBox
    Friend WithEvents Check床小梁断１０５ As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents Check床小梁１８２０ As System.Windows.Forms.CheckBox
    Friend WithEvents Check床小梁１３６５ As System.Windows.Forms.CheckBox
    Friend WithEvents Check床小梁９１０ As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio床小梁無等級 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio床小梁ＪＡＳ As System.Windows.Forms.RadioButton
    Friend WithEvents Check表示根太小梁 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents Check根太断１２０ As System.Windows.Forms.CheckBox
    Friend WithEvents Check根太断１０５ As System.Windows.Forms.CheckBox
    Friend WithEvents Check根太断９０ As System.Windows.Forms.CheckBox
    Friend WithEvents Check根太断７５ As System.Windows.Forms.CheckBox
    Friend WithEvents Check根太断６０ As System.Windows.Forms.CheckBox
    Friend WithEvents Check根太断４５ As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents Check根太４５５ As System.Windows.Forms.CheckBox
    Friend WithEvents Check根太３０３ As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio根太無等級 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio根太ＪＡＳ As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox31 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox32 As System.Windows.Forms.GroupBox
    Friend WithEvents Check垂木断１２０ As System.Windows.Forms.CheckBox
    Friend WithEvents Check垂木断１０５ As System.Windows.Forms.CheckBox
    Friend WithEvents Check垂木断９０ As System.Windows.Forms.CheckBox
    Friend WithEvents Check垂木断７５ As System.Windows.Forms.CheckBox
    Friend WithEvents Check垂木断６０ As System.Windows.Forms.CheckBox
    Friend WithEvents Check垂木断４５ As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox34 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio垂木無等級 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio垂木ＪＡＳ As System.Windows.Forms.RadioButton
    Friend WithEvents Check表示大梁垂木 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox28 As System.Windows.Forms.GroupBox
    Friend WithEvents Check床大梁断１２０ As System.Windows.Forms.CheckBox
    Friend WithEvents Check床大梁断１０５ As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox29 As System.Windows.Forms.GroupBox
    Friend WithEvents Check床大梁４５５０ As System.Windows.Forms.CheckBox
    Friend WithEvents Check床大梁３６４０ As System.Windows.Forms.CheckBox
    Friend WithEvents Check床大梁２７３０ As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox30 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio床大梁無等級 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio床大梁ＪＡＳ As System.Windows.Forms.RadioButton
    Friend WithEvents Check表示母屋小屋梁 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox36 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox39 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio母屋棟無等級 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio母屋棟ＪＡＳ As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox33 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox35 As System.Windows.Forms.GroupBox
    Friend WithEvents Check小屋梁断１２０ As System.Windows.Forms.CheckBox
    Friend WithEvents Check小屋梁断１０５ As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox37 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio小屋梁無等級 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio小屋梁ＪＡＳ As System.Windows.Forms.RadioButton
    Friend WithEvents Check表示胴差 As System.Windows.Forms.CheckBox
    Friend WithEvents Check表示軒桁 As System.Windows.Forms.CheckBox
    Friend WithEvents Group胴差 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox43 As System.Windows.Forms.GroupBox
    Friend WithEvents Check胴差断１２０ As System.Windows.Forms.CheckBox
    Friend WithEvents Check胴差断１０５ As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox44 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio胴差無等級 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio胴差ＪＡＳ As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox38 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox40 As System.Windows.Forms.GroupBox
    Friend WithEvents Check軒桁断１２０ As System.Windows.Forms.CheckBox
    Friend WithEvents Check軒桁断１０５ As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox41 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio軒桁無等級 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio軒桁ＪＡＳ As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStrip新規 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip読込 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip保存 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip印刷 As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Text設計事務所名２ As System.Windows.Forms.TextBox
    Friend WithEvents Text設計住所２ As System.Windows.Forms.TextBox
    Friend WithEvents Button設計者選択 As System.Windows.Forms.Button
    Friend WithEvents Text設計電話番号 As System.Windows.Forms.TextBox
    Friend WithEvents Text設計氏名 As System.Windows.Forms.TextBox
    Friend WithEvents Text設計事務所名１ As System.Windows.Forms.TextBox
    Friend WithEvents Text設計事務所登録 As System.Windows.Forms.TextBox
    Friend WithEvents Text設計住所１ As System.Windows.Forms.TextBox
    Friend WithEvents Text設計資格 As System.Windows.Forms.TextBox
    Friend WithEvents Text設計郵便番号 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
End Class
