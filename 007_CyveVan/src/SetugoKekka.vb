Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Upper bound 7 gives eight Object slots, indices 0 to 7.
    ''' </summary>
    Dim X_Zahyo(7)
    ''' <summary>
    ''' Declared without As like X_Zahyo, so each of its eight slots holds Object and starts as
    ''' Nothing.
    ''' </summary>
    Dim Y_Zahyo(7)
    ''' <summary>
    ''' Read once when the form instance is built; the returned path ends with a directory
    ''' separator, so a file name can be appended directly.
    ''' </summary>
    Dim TempPath As String = System.IO.Path.GetTempPath()
    Dim fileNO As Integer
    Dim MM As Object
    Dim PrinterErrChk As Boolean
    Dim PrinterAllChk As Boolean
    Dim PrintChk As Boolean
    Dim PrintSetugoChk As Integer
    Dim PrintSetugo As Integer
    Dim PrintSetugoKaisi As Integer
    Dim PrinterEndChk As Boolean
    ''' <summary>
    ''' Fields without As hold Object, so arithmetic on them is late-bound.
    ''' </summary>
    Dim ww_width
    Dim ww_height
    Dim LineWidth
    Dim ItijiHyoji As Integer
    Dim SujiTakasa1
    Dim SujiTakasa2
    Dim SujiNagasa1
    Dim SujiNagasa2
    Dim SudoriChk As Boolean
    '世直し用の判定用変数を設定
    Dim SeinohyojiChk As Boolean = False
    Dim IsDragging As Boolean
    ''' <summary>
    ''' Point is a structure, so this starts at (0, 0) and is never Nothing.
    ''' </summary>
    Dim DiffPoint As Point
    ''' <summary>
    ''' Bounds are inclusive: 51 rows (0 to 50) by 5 columns (0 to 4), so index 51 throws.
    ''' </summary>
    Dim HasiraDosasi(50, 4) As String
    ''' <summary>
    ''' Starts at zero; HasiraDosasi has 51 rows, so any count used as a row index must stay at or
    ''' below 50.
    ''' </summary>
    Dim HasiraDosasiCount As Integer

    ''' <summary>
    ''' Field initializers such as TempPath and SeinohyojiChk run before InitializeComponent, so
    ''' they are set before any control exists.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base dispose run even when disposing the components throws.
        Try
            ' On the finalizer path disposing is False, and managed components must not be
            ' touched.
            If disposing AndAlso components IsNot Nothing Then
                ' ToolTip1 is the only component created with Me.components, so this releases it;
                ' child controls are released through the base call.
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SetugoKekka))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.Radio２階 = New System.Windows.Forms.RadioButton()
        Me.Radio１階 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button計算 = New System.Windows.Forms.Button()
        Me.Radio胴差柱 = New System.Windows.Forms.RadioButton()
        Me.Radio床倍率 = New System.Windows.Forms.RadioButton()
        Me.Radio火打梁 = New System.Windows.Forms.RadioButton()
        Me.Radio耐力壁線 = New System.Windows.Forms.RadioButton()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button２階からの補正 = New System.Windows.Forms.Button()
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(6, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(460, 326)
        Me.Panel1.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(222, 143)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'GroupBox16
        '
        Me.GroupBox16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox16.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox16.Controls.Add(Me.Radio２階)
        Me.GroupBox16.Controls.Add(Me.Radio１階)
        Me.GroupBox16.ForeColor = System.Drawing.Color.Black
        Me.GroupBox16.Location = New System.Drawing.Point(468, 0)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(27, 59)
        Me.GroupBox16.TabIndex = 11
        Me.GroupBox16.TabStop = False
        '
        'Radio２階
        '
        Me.Radio２階.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio２階.BackColor = System.Drawing.Color.Lime
        Me.Radio２階.Image = CType(resources.GetObject("Radio２階.Image"), System.Drawing.Image)
        Me.Radio２階.Location = New System.Drawing.Point(2, 32)
        Me.Radio２階.Name = "Radio２階"
        Me.Radio２階.Size = New System.Drawing.Size(24, 24)
        Me.Radio２階.TabIndex = 69
        Me.Radio２階.TabStop = True
        Me.Radio２階.Tag = "1"
        Me.ToolTip1.SetToolTip(Me.Radio２階, "２階")
        Me.Radio２階.UseVisualStyleBackColor = False
        '
        'Radio１階
        '
        Me.Radio１階.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio１階.BackColor = System.Drawing.Color.Lime
        Me.Radio１階.Image = CType(resources.GetObject("Radio１階.Image"), System.Drawing.Image)
        Me.Radio１階.Location = New System.Drawing.Point(2, 9)
        Me.Radio１階.Name = "Radio１階"
        Me.Radio１階.Size = New System.Drawing.Size(24, 24)
        Me.Radio１階.TabIndex = 68
        Me.Radio１階.TabStop = True
        Me.Radio１階.Tag = "0"
        Me.ToolTip1.SetToolTip(Me.Radio１階, "１階")
        Me.Radio１階.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.Button計算)
        Me.GroupBox1.Controls.Add(Me.Radio胴差柱)
        Me.GroupBox1.Controls.Add(Me.Radio床倍率)
        Me.GroupBox1.Controls.Add(Me.Radio火打梁)
        Me.GroupBox1.Controls.Add(Me.Radio耐力壁線)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(468, 65)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(27, 130)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        '
        'Button計算
        '
        Me.Button計算.Enabled = False
        Me.Button計算.Image = CType(resources.GetObject("Button計算.Image"), System.Drawing.Image)
        Me.Button計算.Location = New System.Drawing.Point(2, 103)
        Me.Button計算.Name = "Button計算"
        Me.Button計算.Size = New System.Drawing.Size(24, 24)
        Me.Button計算.TabIndex = 72
        Me.ToolTip1.SetToolTip(Me.Button計算, "除算計算")
        Me.Button計算.UseVisualStyleBackColor = True
        '
        'Radio胴差柱
        '
        Me.Radio胴差柱.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio胴差柱.BackColor = System.Drawing.Color.Lime
        Me.Radio胴差柱.Image = CType(resources.GetObject("Radio胴差柱.Image"), System.Drawing.Image)
        Me.Radio胴差柱.Location = New System.Drawing.Point(2, 55)
        Me.Radio胴差柱.Name = "Radio胴差柱"
        Me.Radio胴差柱.Size = New System.Drawing.Size(24, 24)
        Me.Radio胴差柱.TabIndex = 71
        Me.Radio胴差柱.TabStop = True
        Me.Radio胴差柱.Tag = "3"
        Me.ToolTip1.SetToolTip(Me.Radio胴差柱, "胴差と通し柱接合チェック")
        Me.Radio胴差柱.UseVisualStyleBackColor = False
        '
        'Radio床倍率
        '
        Me.Radio床倍率.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio床倍率.BackColor = System.Drawing.Color.Lime
        Me.Radio床倍率.Image = CType(resources.GetObject("Radio床倍率.Image"), System.Drawing.Image)
        Me.Radio床倍率.Location = New System.Drawing.Point(2, 78)
        Me.Radio床倍率.Name = "Radio床倍率"
        Me.Radio床倍率.Size = New System.Drawing.Size(24, 24)
        Me.Radio床倍率.TabIndex = 70
        Me.Radio床倍率.TabStop = True
        Me.Radio床倍率.Tag = "2"
        Me.ToolTip1.SetToolTip(Me.Radio床倍率, "床倍率等のチェック")
        Me.Radio床倍率.UseVisualStyleBackColor = False
        '
        'Radio火打梁
        '
        Me.Radio火打梁.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打梁.BackColor = System.Drawing.Color.Lime
        Me.Radio火打梁.Image = CType(resources.GetObject("Radio火打梁.Image"), System.Drawing.Image)
        Me.Radio火打梁.Location = New System.Drawing.Point(2, 32)
        Me.Radio火打梁.Name = "Radio火打梁"
        Me.Radio火打梁.Size = New System.Drawing.Size(24, 24)
        Me.Radio火打梁.TabIndex = 69
        Me.Radio火打梁.TabStop = True
        Me.Radio火打梁.Tag = "1"
        Me.ToolTip1.SetToolTip(Me.Radio火打梁, "火打構面のチェック")
        Me.Radio火打梁.UseVisualStyleBackColor = False
        '
        'Radio耐力壁線
        '
        Me.Radio耐力壁線.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio耐力壁線.BackColor = System.Drawing.Color.Lime
        Me.Radio耐力壁線.Image = CType(resources.GetObject("Radio耐力壁線.Image"), System.Drawing.Image)
        Me.Radio耐力壁線.Location = New System.Drawing.Point(2, 9)
        Me.Radio耐力壁線.Name = "Radio耐力壁線"
        Me.Radio耐力壁線.Size = New System.Drawing.Size(24, 24)
        Me.Radio耐力壁線.TabIndex = 68
        Me.Radio耐力壁線.TabStop = True
        Me.Radio耐力壁線.Tag = "0"
        Me.ToolTip1.SetToolTip(Me.Radio耐力壁線, "耐力壁線のチェック")
        Me.Radio耐力壁線.UseVisualStyleBackColor = False
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(468, 320)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(57, 16)
        Me.ListBox1.Sorted = True
        Me.ListBox1.TabIndex = 13
        Me.ListBox1.Visible = False
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 12
        Me.ListBox2.Location = New System.Drawing.Point(472, 263)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(57, 16)
        Me.ListBox2.Sorted = True
        Me.ListBox2.TabIndex = 14
        Me.ListBox2.Visible = False
        '
        'ListBox3
        '
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 12
        Me.ListBox3.Location = New System.Drawing.Point(470, 219)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(57, 16)
        Me.ListBox3.Sorted = True
        Me.ListBox3.TabIndex = 15
        Me.ListBox3.Visible = False
        '
        'Button２階からの補正
        '
        Me.Button２階からの補正.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button２階からの補正.Location = New System.Drawing.Point(468, 214)
        Me.Button２階からの補正.Name = "Button２階からの補正"
        Me.Button２階からの補正.Size = New System.Drawing.Size(27, 100)
        Me.Button２階からの補正.TabIndex = 20
        Me.Button２階からの補正.Text = "２階からの補正"
        Me.ToolTip1.SetToolTip(Me.Button２階からの補正, "２階からの補正の解説")
        Me.Button２階からの補正.UseVisualStyleBackColor = True
        Me.Button２階からの補正.Visible = False
        '
        'ListBox4
        '
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.ItemHeight = 12
        Me.ListBox4.Location = New System.Drawing.Point(470, 241)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(57, 16)
        Me.ListBox4.Sorted = True
        Me.ListBox4.TabIndex = 16
        Me.ListBox4.Visible = False
        '
        'SetugoKekka
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(500, 339)
        Me.Controls.Add(Me.Button２階からの補正)
        Me.Controls.Add(Me.ListBox4)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox16)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "SetugoKekka"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "　接合結果一覧"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' AutoScroll lets the 460 by 326 panel show scrollbars once PictureBox1 grows past its client
    ''' area.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Both floor radios sit in this one container, so checking one unchecks the other.
    ''' </summary>
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Tag "0" marks the first floor and "1" the second. The check radios use "0" to "3".
    ''' </summary>
    Friend WithEvents Radio２階 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio１階 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Holds the four check radios, which exclude each other but not the floor radios in
    ''' GroupBox16.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio床倍率 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio火打梁 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio耐力壁線 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The four list boxes are hidden and Sorted, so items order as strings: "10" comes before "9".
    ''' </summary>
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Radio胴差柱 As System.Windows.Forms.RadioButton
    Friend WithEvents ListBox4 As System.Windows.Forms.ListBox
    Friend WithEvents Button２階からの補正 As System.Windows.Forms.Button
    ''' <summary>
    ''' Starts disabled and stays unclickable until code sets Enabled to True.
    ''' </summary>
    Friend WithEvents Button計算 As System.Windows.Forms.Button
End Class
