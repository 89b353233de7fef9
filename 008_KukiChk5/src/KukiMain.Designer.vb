<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KukiMain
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
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStrip新規 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip読込 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip保存 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip印刷 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Group部屋毎面積 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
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
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Check内装材ハ As System.Windows.Forms.CheckBox
    Friend WithEvents Check内装材ロ As System.Windows.Forms.CheckBox
    Friend WithEvents Check内装材イ As System.Windows.Forms.CheckBox
    Friend WithEvents Group特定木質建材 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio単板３ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio単板２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio単板１ As System.Windows.Forms.RadioButton
    Friend WithEvents Check単板使用 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio集成材３ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio集成材２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio集成材１ As System.Windows.Forms.RadioButton
    Friend WithEvents Check集成材使用 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Radioフローリング３ As System.Windows.Forms.RadioButton
    Friend WithEvents Radioフローリング２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radioフローリング１ As System.Windows.Forms.RadioButton
    Friend WithEvents Checkフローリング使用 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio構造用３ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio構造用２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio構造用１ As System.Windows.Forms.RadioButton
    Friend WithEvents Check構造用パネル使用 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio合板３ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio合板２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio合板１ As System.Windows.Forms.RadioButton
    Friend WithEvents Check合板使用 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioＭＤＦ３ As System.Windows.Forms.RadioButton
    Friend WithEvents RadioＭＤＦ２ As System.Windows.Forms.RadioButton
    Friend WithEvents RadioＭＤＦ１ As System.Windows.Forms.RadioButton
    Friend WithEvents CheckＭＤＦ使用 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Radioパーティクル３ As System.Windows.Forms.RadioButton
    Friend WithEvents Radioパーティクル２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radioパーティクル１ As System.Windows.Forms.RadioButton
    Friend WithEvents Checkパーティクル使用 As System.Windows.Forms.CheckBox
    Friend WithEvents Radio気密住宅 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio気密住宅以外 As System.Windows.Forms.RadioButton
    Friend WithEvents Group気密住宅 As System.Windows.Forms.GroupBox
    Friend WithEvents Group気密住宅以外 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Text気密住宅床面積 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Group気密住機械 As System.Windows.Forms.GroupBox
    Friend WithEvents Button気密住機械排気計算 As System.Windows.Forms.Button
    Friend WithEvents Button自然給排気開口面積計算 As System.Windows.Forms.Button
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label気密住機械排気換気量 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label気密住機械排気住宅気積 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Text気密住機械排気天井高 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label自然給排気開口面積 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Radio気密住機械ダクト As System.Windows.Forms.RadioButton
    Friend WithEvents Radio気密住機械排気 As System.Windows.Forms.RadioButton
    Friend WithEvents Group気密住機械排気隙間 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio気密住機械排気隙間２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio気密住機械排気隙間１ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio気密住機械給機 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio気密住その他 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio気密住機械 As System.Windows.Forms.RadioButton
    Friend WithEvents Group気密住自然 As System.Windows.Forms.GroupBox
    Friend WithEvents Button気密住自然隙間計算 As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio気密住自然隙間２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio気密住自然隙間１ As System.Windows.Forms.RadioButton
    Friend WithEvents Label気密住自然隙間面積 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio気密住自然地域２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio気密住自然地域１ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio気密住自然 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio気密住以外その他 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio気密住以外自然 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents Check便所換気３ As System.Windows.Forms.CheckBox
    Friend WithEvents Check便所換気２ As System.Windows.Forms.CheckBox
    Friend WithEvents Check便所換気１ As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents Check浴室換気３ As System.Windows.Forms.CheckBox
    Friend WithEvents Check浴室換気２ As System.Windows.Forms.CheckBox
    Friend WithEvents Check浴室換気１ As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents Check台所換気３ As System.Windows.Forms.CheckBox
    Friend WithEvents Check台所換気２ As System.Windows.Forms.CheckBox
    Friend WithEvents Check台所換気１ As System.Windows.Forms.CheckBox

End Class
