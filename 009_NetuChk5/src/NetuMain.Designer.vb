<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NetuMain
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Text提出年月日 As System.Windows.Forms.TextBox
    Friend WithEvents Text工事場所 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Text工事名称 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStrip新規 As ToolStripButton
    Friend WithEvents ToolStrip読込 As ToolStripButton
    Friend WithEvents ToolStrip保存 As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStrip印刷 As ToolStripButton
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Text設計事務所名２ As TextBox
    Friend WithEvents Text設計住所２ As TextBox
    Friend WithEvents Button設計者選択 As Button
    Friend WithEvents Text設計電話番号 As TextBox
    Friend WithEvents Text設計氏名 As TextBox
    Friend WithEvents Text設計事務所名１ As TextBox
    Friend WithEvents Text設計事務所登録 As TextBox
    Friend WithEvents Text設計住所１ As TextBox
    Friend WithEvents Text設計資格 As TextBox
    Friend WithEvents Text設計郵便番号 As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents Radio等級４ As RadioButton
    Friend WithEvents Radio等級３ As RadioButton
    Friend WithEvents Radio等級２ As RadioButton
    Friend WithEvents Group等級４ As GroupBox
    Friend WithEvents Radio外張断熱工法 As RadioButton
    Friend WithEvents Radio充填断熱工法 As RadioButton
    Friend WithEvents Group等級３ As GroupBox
    Friend WithEvents Radio気密住宅以外 As RadioButton
    Friend WithEvents Radio気密住宅 As RadioButton
    Friend WithEvents Group等級２ As GroupBox
    Friend WithEvents Radio大壁造 As RadioButton
    Friend WithEvents Radio真壁造 As RadioButton
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Radio地域区分６ As RadioButton
    Friend WithEvents Radio地域区分５ As RadioButton
    Friend WithEvents Radio地域区分４ As RadioButton
    Friend WithEvents Radio地域区分３ As RadioButton
    Friend WithEvents Radio地域区分２ As RadioButton
    Friend WithEvents Radio地域区分１ As RadioButton
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Label43 As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents Label41 As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents Panel土間他 As Panel
    Friend WithEvents Radio土間他６ As RadioButton
    Friend WithEvents Radio土間他５ As RadioButton
    Friend WithEvents Radio土間他４ As RadioButton
    Friend WithEvents Radio土間他３ As RadioButton
    Friend WithEvents Radio土間他２ As RadioButton
    Friend WithEvents Radio土間他１ As RadioButton
    Friend WithEvents ShapeContainer8 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape44 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape45 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape46 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape47 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape48 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Panel土間外気 As Panel
    Friend WithEvents Radio土間外気６ As RadioButton
    Friend WithEvents Radio土間外気５ As RadioButton
    Friend WithEvents Radio土間外気４ As RadioButton
    Friend WithEvents Radio土間外気３ As RadioButton
    Friend WithEvents Radio土間外気２ As RadioButton
    Friend WithEvents Radio土間外気１ As RadioButton
    Friend WithEvents ShapeContainer7 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape39 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape40 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape41 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape42 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape43 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Panel床他 As Panel
    Friend WithEvents Radio床他６ As RadioButton
    Friend WithEvents Radio床他５ As RadioButton
    Friend WithEvents Radio床他４ As RadioButton
    Friend WithEvents Radio床他３ As RadioButton
    Friend WithEvents Radio床他２ As RadioButton
    Friend WithEvents Radio床他１ As RadioButton
    Friend WithEvents ShapeContainer6 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape34 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape35 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape36 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape37 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape38 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Panel床外気 As Panel
    Friend WithEvents Radio床外気６ As RadioButton
    Friend WithEvents Radio床外気５ As RadioButton
    Friend WithEvents Radio床外気４ As RadioButton
    Friend WithEvents Radio床外気３ As RadioButton
    Friend WithEvents Radio床外気２ As RadioButton
    Friend WithEvents Radio床外気１ As RadioButton
    Friend WithEvents ShapeContainer5 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape29 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape30 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape31 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape32 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape33 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Panel壁 As Panel
    Friend WithEvents Radio壁６ As RadioButton
    Friend WithEvents Radio壁５ As RadioButton
    Friend WithEvents Radio壁４ As RadioButton
    Friend WithEvents Radio壁３ As RadioButton
    Friend WithEvents Radio壁２ As RadioButton
    Friend WithEvents Radio壁１ As RadioButton
    Friend WithEvents ShapeContainer4 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape24 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape25 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape26 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape27 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape28 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Panel天井 As Panel
    Friend WithEvents Radio天井６ As RadioButton
    Friend WithEvents Radio天井５ As RadioButton
    Friend WithEvents Radio天井４ As RadioButton
    Friend WithEvents Radio天井３ As RadioButton
    Friend WithEvents Radio天井２ As RadioButton
    Friend WithEvents Radio天井１ As RadioButton
    Friend WithEvents ShapeContainer3 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape19 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape20 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape21 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape22 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape23 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Label30 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Panel屋根 As Panel
    Friend WithEvents Radio屋根６ As RadioButton
    Friend WithEvents Radio屋根５ As RadioButton
    Friend WithEvents Radio屋根４ As RadioButton
    Friend WithEvents Radio屋根３ As RadioButton
    Friend WithEvents Radio屋根２ As RadioButton
    Friend WithEvents Radio屋根１ As RadioButton
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape18 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape17 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape16 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape15 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape14 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape51 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape50 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape49 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape13 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape12 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape11 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape10 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape9 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape8 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape7 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape6 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape5 As Microsoft.VisualBasic.PowerPacks.LineShape
End Class
