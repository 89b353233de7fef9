' Provides one dialog whose layout and behaviour depend on the global FromZokuseiHensyu1, which
' the caller must set before showing it. Mode 0 moves a shared endpoint of selected type-5 CadData
' lines. Mode 1 shifts the drawing origin. Mode 2 edits one SinData wall-line row for the floor in
' Kaisu. Modes 3 to 5 are small calculators placed beside another form. Load arranges and fills
' the controls from globals, Button設定_Click checks the input, writes it back to the shared arrays
' and closes the form, and FormClosing hands control back by re-enabling the main window or the
' calling form. The shared KoFormSettei rows 11 and 12 remember the dialog position between
' openings.
Imports System.Math
Public Class zokuseihensyu1
    ''' <summary>
    ''' Set to True by GentenIDO just before the origin shift; being form-level, it keeps that value
    ''' for the life of this form instance.
    ''' </summary>
    Dim ModoruChk As Boolean
    ''' <summary>
    ''' Enter sets this flag when a mouse button is down, and the next MouseDown uses it and then
    ''' clears it. A click that gives focus places the caret after Enter has run, which undoes the
    ''' SelectAll done in Enter.
    ''' </summary>
    Private m_bFlag As Boolean = False                          'MouseDownイベントがキャンセルされたときのフラグ

    ''' <summary>
    ''' The form sees keys before the focused control only while KeyPreview is on, which Load sets
    ''' for modes 3 to 5; in those modes Enter moves through the calculator boxes like Tab.
    ''' </summary>
    Private Sub zokuseihensyu1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        'Enterキーが押されたか調べる
        If e.KeyChar = ChrW(13) Then
            'ビープ音を鳴らさないようにする
            e.Handled = True
            'Tabキーを押したことにする（次のコントロールに移動）
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' ZokuseiHensyu1FormChk tells other forms that this dialog is open. The autosave timer stays
    ''' stopped until FormClosing decides from JidoHozonChk whether to restart it.
    ''' </summary>
    Private Sub zokuseihensyu1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TopMost = True
        ZokuseiHensyu1FormChk = True
        maincad.Timer2.Enabled = False                          '自動保存タイマー停止

        ' Mode 0 sets no position. The base point comes from wxx1/wyy1 and the move starts at 0,
        ' so OK with no edits writes the same point back; base (1000,2000) with move (50,-30)
        ' becomes (1050,1970).
        If FromZokuseiHensyu1 = 0 Then
            Me.Text = "　属性編集"
            Me.Width = 271
            Me.Height = 206
            ButtonＯＫ.Left = 172
            ButtonＯＫ.Top = 2
            Buttonキャンセル.Left = 172
            Buttonキャンセル.Top = 35
            Button図示.Left = 172
            Button図示.Top = 60
            Group基準点.Visible = True
            Group移動量.Visible = True

            Group基準点.Left = 8
            Group基準点.Top = 4
            Group移動量.Left = 8
            Group移動量.Top = 91

            Text基準Ｘ.Text = wxx1
            Text基準Ｙ.Text = wyy1
            Text移動Ｘ.Text = "0"
            Text移動Ｙ.Text = "0"

        ElseIf FromZokuseiHensyu1 = 1 Then  '原点移動機能より呼ばれた
            ' A stored 0 means no position has been saved yet, so the form opens 75 px inside the
            ' main window; otherwise it opens where FormClosing last saved it.
            If KoFormSettei(11, 0) = 0 Then
                Me.Left = maincad.Left + 75
            Else
                Me.Left = KoFormSettei(11, 0)
            End If
            If KoFormSettei(11, 1) = 0 Then
                Me.Top = maincad.Top + 75
            Else
                Me.Top = KoFormSettei(11, 1)
            End If

            Me.Text = "　原点移動"
            Me.Width = 271
            Me.Height = 120

            ' If the restored position runs past the display size in HyojiGamenW/HyojiGamenH or
            ' goes negative, both saved values are reset to 0 and the default is used. For
            ' example, Left 1100 + Width 271 = 1371 exceeds a width of 1280.
            If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then
                KoFormSettei(11, 0) = 0
                Me.Left = maincad.Left + 75
                KoFormSettei(11, 1) = 0
                Me.Top = maincad.Top + 75
            End If

            ButtonＯＫ.Left = 172
            ButtonＯＫ.Top = 2
            Buttonキャンセル.Left = 172
            Buttonキャンセル.Top = 35
            Button図示.Left = 172
            Button図示.Top = 60
            Button図示.Text = "位置指定"

            Group移動量.Left = 8
            Group移動量.Top = 4
            Group移動量.Visible = True

            ' The pick-position flag always starts False when the dialog opens; only the 位置指定
            ' button sets it again.
            If GenTenSousaCHK = True Then
                GenTenSousaCHK = False
            End If

            ' The move fields are prefilled from GenTenSousaX/GenTenSousaY, so a position picked
            ' on the main window earlier shows up here.
            Text移動Ｘ.Text = GenTenSousaX
            Text移動Ｙ.Text = GenTenSousaY

        ElseIf FromZokuseiHensyu1 = 2 Then      '耐力壁線編集機能より呼ばれた
            ' Uses the same scheme as mode 1, but with KoFormSettei row 12 and a 30 px default
            ' offset.
            If KoFormSettei(12, 0) = 0 Then
                Me.Left = maincad.Left + 30
            Else
                Me.Left = KoFormSettei(12, 0)
            End If

            If KoFormSettei(12, 1) = 0 Then
                Me.Top = maincad.Top + 30
            Else
                Me.Top = KoFormSettei(12, 1)
            End If

            Me.Text = "　耐力壁線編集"
            Me.Width = 269
            Me.Height = 395

            ' Performs the same off-screen check as mode 1, here against the taller 395 px form.
            If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then
                KoFormSettei(12, 0) = 0
                Me.Left = maincad.Left + 30
                KoFormSettei(12, 1) = 0
                Me.Top = maincad.Top + 30
            End If

            ' This mode puts OK and Cancel side by side at the bottom and hides 図示, so only tags 0
            ' and 1 can reach the click handler.
            ButtonＯＫ.Left = 38
            ButtonＯＫ.Top = 333
            Buttonキャンセル.Left = 138
            Buttonキャンセル.Top = 333
            Button図示.Visible = False

            Group耐力壁.Left = 8
            Group耐力壁.Top = 4
            Group耐力壁.Visible = True

            ' For an ordinary line, floor 1 reads columns 5, 12, 16 and 14, and floor 2 reads 6,
            ' 13, 17 and 15. The diagonal-axis box is disabled and left blank. Column 14 or 15
            ' equal to 1 both ticks the perimeter box and locks the add group.
            If GaisyuSinChk = False Then
                GroupBox6.Enabled = False
                If Kaisu = 1 Then               '１階
                    Text耐力壁通.Text = SinData(WWorkLine, 5)
                    Text耐力壁奥行長.Text = SinData(WWorkLine, 12)
                    Text耐力壁起座標.Text = SinData(WWorkLine, 16)
                    Text斜め軸番号１.Text = ""
                    Text斜め軸番号２.Text = ""
                    If SinData(WWorkLine, 14) = 1 Then                      '外周設定があれば
                        GroupBox3.Enabled = False                           '耐力壁の加算を使用不可
                    End If
                    If SinData(WWorkLine, 14) = 0 Then
                        Check外周設定.Checked = False                       '建物外周に設定でない
                    End If
                    If SinData(WWorkLine, 14) = 1 Then
                        Check外周設定.Checked = True                        '建物外周に設定する
                    End If
                ElseIf Kaisu = 2 Then           '２階
                    Text耐力壁通.Text = SinData(WWorkLine, 6)
                    Text耐力壁奥行長.Text = SinData(WWorkLine, 13)
                    Text耐力壁起座標.Text = SinData(WWorkLine, 17)
                    Text斜め軸番号１.Text = ""
                    Text斜め軸番号２.Text = ""
                    If SinData(WWorkLine, 15) = 1 Then                      '外周設定があれば
                        GroupBox3.Enabled = False                           '耐力壁の加算を使用不可
                    End If
                    If SinData(WWorkLine, 15) = 0 Then
                        Check外周設定.Checked = False                       '建物外周に設定でない
                    End If
                    If SinData(WWorkLine, 15) = 1 Then
                        Check外周設定.Checked = True                        '建物外周に設定する
                    End If
                End If
                ' Column 10 equal to 1 also locks the add group, on either floor.
                If SinData(WWorkLine, 10) = 1 Then
                    GroupBox3.Enabled = False
                End If
            Else
                ' For a perimeter line, both the add group and the perimeter checkbox are locked.
                ' The through-line box is left blank, and the two diagonal-axis numbers come from
                ' columns 20/21 (floor 1) or 22/23 (floor 2).
                GroupBox3.Enabled = False                                   '耐力壁の加算を使用不可
                Check外周設定.Enabled = False                               '建物外周に設定を使用不可

                If Kaisu = 1 Then
                    Text耐力壁通.Text = ""
                    Text耐力壁奥行長.Text = SinData(WWorkLine, 12)
                    Text耐力壁起座標.Text = SinData(WWorkLine, 16)
                    Text斜め軸番号１.Text = SinData(WWorkLine, 20)
                    Text斜め軸番号２.Text = SinData(WWorkLine, 21)
                ElseIf Kaisu = 2 Then
                    Text耐力壁通.Text = ""
                    Text耐力壁奥行長.Text = SinData(WWorkLine, 13)
                    Text耐力壁起座標.Text = SinData(WWorkLine, 17)
                    Text斜め軸番号１.Text = SinData(WWorkLine, 22)
                    Text斜め軸番号２.Text = SinData(WWorkLine, 23)
                End If
            End If

            ' Column 0 gives the line direction: 1 shows the X coordinate from column 1, and 2
            ' shows the Y coordinate from column 2. Any other value leaves the label and box as
            ' designed.
            If SinData(WWorkLine, 0) = 1 Then
                Label15.Text = "Ｘ座標"
                Text通り芯座標.Text = SinData(WWorkLine, 1)
            ElseIf SinData(WWorkLine, 0) = 2 Then
                Label15.Text = "Ｙ座標"
                Text通り芯座標.Text = SinData(WWorkLine, 2)
            End If

        ElseIf FromZokuseiHensyu1 = 3 Then              'SoubaHensyuより呼ばれた
            ' Placed 10 px to the right of the zokuseihensyu form with the same top edge.
            Me.KeyPreview = True                        'Enter 遷移用
            Me.Text = "　数値計算"
            Me.Width = 175
            Me.Height = 185
            Me.Left = zokuseihensyu.Left + zokuseihensyu.Width + 10
            Me.Top = zokuseihensyu.Top

            Group計算.Visible = True
            Group計算.Left = 8
            Group計算.Top = 4
            Me.TopMost = True
        ElseIf FromZokuseiHensyu1 = 4 Then              'SetugoKekkaより呼ばれた
            ' Placed inside the right edge of SetugoKekka. With SetugoKekka at Left 100 and Width
            ' 800, Left = 100 + 800 − 285 − 10 = 605.
            KeyPreview = True                           'Enter 遷移用
            Me.Text = "　数値計算"
            Me.Width = 285
            Me.Height = 130
            Me.Left = SetugoKekka.Left + SetugoKekka.Width - Me.Width - 10
            Me.Top = SetugoKekka.Top + 20
            Group火打ち計算.Visible = True
            Group火打ち計算.Left = 8
            Group火打ち計算.Top = 4
            Me.TopMost = True
        ElseIf FromZokuseiHensyu1 = 5 Then
            KeyPreview = True                           'Enter 遷移用
            Me.Text = "　数値計算"
            Me.Width = 285
            Me.Height = 130
            Me.Left = zokuseihensyu.Left + zokuseihensyu.Width + 10
            Me.Top = zokuseihensyu.Top
            Group火打ち計算.Visible = True
            Group火打ち計算.Left = 8
            Group火打ち計算.Top = 4
            Me.TopMost = True
        End If
    End Sub

    ''' <summary>
    ''' Modes 3 and 4 only hand focus back to the calling form and return early. Every other mode
    ''' re-enables the main window's menus, panels and toolbar, saves the dialog position and
    ''' redraws.
    ''' </summary>
    Private Sub zokuseihensyu1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim ExcelBook As String = ""

        If FromZokuseiHensyu1 = 3 Then              'SoubaHensyuより呼ばれた
            ZokuseiHensyu1FormChk = False
            ZokuseiHensyuFormChk = True
            zokuseihensyu.BringToFront()
            Exit Sub
        ElseIf FromZokuseiHensyu1 = 4 Then          'SetugoKekkaより呼ばれた
            ZokuseiHensyu1FormChk = False
            SetugoKekkaFormChk = True
            SetugoKekka.BringToFront()
            Exit Sub
        End If

        maincad.ファイルToolStripMenuItem.Enabled = True
        ' The load-history menu is enabled only when KOJIFOLDACount shows at least one entry.
        If KOJIFOLDACount > 0 Then
            maincad.読込履歴ToolStripMenuItem.Enabled = True
        End If

        maincad.編集ToolStripMenuItem.Enabled = True
        maincad.通り芯編集ToolStripMenuItem.Enabled = True
        maincad.表示ToolStripMenuItem.Enabled = True
        maincad.印刷ToolStripMenuItem.Enabled = True
        maincad.ツールToolStripMenuItem.Enabled = True
        maincad.環境設定ToolStripMenuItem.Enabled = True
        maincad.ヘルプToolStripMenuItem.Enabled = True

        ' Processes pending window messages after the menus are re-enabled and before the drawing
        ' panels and board are.
        Application.DoEvents()

        maincad.Panel入力状態.Enabled = True
        maincad.GroupBox1.Enabled = True
        maincad.GroupBox2.Enabled = True
        maincad.ToolStrip1.Enabled = True
        maincad.main_bord.Enabled = True

        If FromZokuseiHensyu1 = 1 And GenTenSousaCHK = True Then
        End If

        ZokuseiHensyu1FormChk = False

        ' These positions are read back by Load next time. Only modes 1 and 2 keep one, so the
        ' other modes reopen at their fixed or computed place.
        If FromZokuseiHensyu1 = 1 Then       '原点移動より呼ばれた
            KoFormSettei(11, 0) = Me.Left
            KoFormSettei(11, 1) = Me.Top
        ElseIf FromZokuseiHensyu1 = 2 Then   '耐力壁線編集より呼ばれた
            KoFormSettei(12, 0) = Me.Left
            KoFormSettei(12, 1) = Me.Top
        End If

        ' This undoes the stop done in Load, following the current autosave setting.
        If JidoHozonChk = True Then
            maincad.Timer2.Enabled = True                           '自動保存タイマー再起動
        Else
            maincad.Timer2.Enabled = False                          '自動保存タイマー停止
        End If

        ' Redraws the main canvas so any edit made through this dialog becomes visible.
        maincad.GamenSaihyoji()

    End Sub

    '原点移動
    Private Sub GentenIDO()
        Dim i As Integer

        ' The OK handler must set GentenIDOX/GentenIDOY before this call, because GentenIDOALL is
        ' called without arguments.
        HozonCHK = True
        ModoruChk = True                            '前に戻す用

        GentenIDOALL()

        ' After the shift, the undo menu is enabled so the move can be reversed.
        maincad.前に戻すToolStripMenuItem.Enabled = True                                  '前に戻すメニューが無効なら、有効にする

        Exit Sub

    End Sub

    ''' <summary>
    ''' Only digits, Backspace, '.' and '-' reach these boxes; every other key is marked handled.
    ''' The order of the characters is not checked, and Val stops at the first character it cannot
    ''' read, so "12-3" is read as 12.
    ''' </summary>
    Private Sub Text数字以外２_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text耐力壁通.KeyPress, Text斜め軸番号２.KeyPress, Text斜め軸番号１.KeyPress, Text耐力壁起座標.KeyPress, Text耐力壁奥行長.KeyPress, Text移動Ｙ.KeyPress, Text移動Ｘ.KeyPress, Text基準Ｙ.KeyPress, Text基準Ｘ.KeyPress, Text合計.KeyPress, Text計算5.KeyPress, Text計算4.KeyPress, Text計算3.KeyPress, Text計算2.KeyPress, Text計算1.KeyPress
        If e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> ChrW(Keys.Back) And e.KeyChar <> "." And e.KeyChar <> "-" Then
                e.Handled = True
            End If
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' OK, Cancel and 図示 share this handler and are told apart by Tag 0, 1 and 2. Every path that
    ''' does not leave through Exit Sub ends in Me.Close, so a rejected input keeps the dialog open
    ''' for correction.
    ''' </summary>
    Private Sub Button設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonＯＫ.Click, Buttonキャンセル.Click, Button図示.Click

        Dim i As Integer
        Dim flag As Integer = 0
        Dim msg As String

        ' Tag 0 checks each CadData row from 1 to LineCount. A start point (cols 1,2) and an end
        ' point (cols 3,4) are each moved independently when they exactly equal wxx1/wyy1. The
        ' test is exact equality, so a point off by a fraction is not moved.
        If FromZokuseiHensyu1 = 0 Then       '属性編集より呼ばれた
            Select Case sender.tag
                Case 0

                    For i = 1 To LineCount
                        If CadData(i, 9) = SentakuKaku3Count And CadData(i, 0) = 5 Then     '20170815
                            If CadData(i, 1) = wxx1 And CadData(i, 2) = wyy1 Then
                                CadData(i, 1) = Val(Text基準Ｘ.Text) + Val(Text移動Ｘ.Text)
                                CadData(i, 2) = Val(Text基準Ｙ.Text) + Val(Text移動Ｙ.Text)
                            End If
                            If CadData(i, 3) = wxx1 And CadData(i, 4) = wyy1 Then
                                CadData(i, 3) = Val(Text基準Ｘ.Text) + Val(Text移動Ｘ.Text)
                                CadData(i, 4) = Val(Text基準Ｙ.Text) + Val(Text移動Ｙ.Text)
                            End If
                        End If
                    Next i

                    ' OK and Cancel both leave SankakuChk at 1, and only 図示 sets 2, for code
                    ' outside this form to read.
                    drawFlag = False
                    SankakuChk = 1
                Case 1
                    SankakuChk = 1
                Case 2
                    SankakuChk = 2
            End Select
        ElseIf FromZokuseiHensyu1 = 1 Then   '原点移動より呼ばれた
            ' 位置指定 does not move anything here. It arms GenTenSousaCHK and shows a prompt on the
            ' main status bar, then the dialog closes so the new origin can be picked on the main
            ' window.
            If sender.tag = 1 Then          'キャンセルボタン
                GentenIDOChk = False
                maincad.Timer1.Enabled = False
            ElseIf sender.tag = 2 Then      '位置指定ボタン
                GenTenSousaCHK = True

                maincad.ToolStripStatusLabel1.Text = "　新しい原点の位置を指定"
                maincad.ToolStripStatusLabel2.Text = "原点移動"
            ElseIf sender.tag = 0 Then      'ＯＫボタン

                ' Each axis is limited to 15000 in absolute value, which the message calls 15 m,
                ' so values are in millimetres. 15000 is accepted and 15000.5 is refused.
                If Abs(Val(Text移動Ｘ.Text)) > 15000 Or Abs(Val(Text移動Ｙ.Text)) > 15000 Then
                    MessageBox.Show("１回に移動できる最大値は 15m 迄です。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                ' Fix truncates toward zero at 0.1 mm. 123.456 → 1234.56 → 1234 → 123.4, and −7.89
                ' → −78.9 → −78 → −7.8.
                GentenIDOX = (Fix(Val(Text移動Ｘ.Text) * 10)) / 10
                GentenIDOY = (Fix(Val(Text移動Ｙ.Text) * 10)) / 10

                ' The confirmation shows the text as typed rather than the truncated values, and
                ' No is the default button.
                msg = "建物を移動します。" + Chr(13) + "Ｘ方向：　" + Text移動Ｘ.Text + Chr(13) + "Ｙ方向：　" + Text移動Ｙ.Text + Chr(13) + Chr(13) + "よろしいですか？"
                If MessageBox.Show(msg, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                ' A move that truncates to zero on both axes, such as 0.05, is skipped but still
                ' closes the dialog. Timer1 is started at 500 ms before the shift, and
                ' GentenIDOChk is set only after it.
                If Not (GentenIDOX = 0 And GentenIDOY = 0) Then
                    maincad.Timer1.Enabled = True               '位置指定ボタン
                    maincad.Timer1.Interval = 500               '位置指定ボタン

                    Call GentenIDO()
                    GentenIDOChk = True
                End If
            End If
        ElseIf FromZokuseiHensyu1 = 2 Then                  '耐力壁線編集より呼ばれた   フォームを閉じる
            If sender.tag = 1 Then                          'キャンセルボタン
            ElseIf sender.tag = 0 Then  'OKボタン
                ' On floor 1, the start coordinate plus the absolute depth may exceed the building
                ' width by at most 500. X lines are measured against MaxWidthY2 and Y lines
                ' against MaxWidthX2. With a width of 9100, start 1000 and depth 8700 give 9700 >
                ' 9600, so the input is refused.
                If Kaisu = 1 Then                           '１階
                    If SinData(WWorkLine, 0) = 1 Then          'Ｘ座標 ２．１７
                        If Abs(Val(Text耐力壁奥行長.Text)) + Val(Text耐力壁起座標.Text) > MaxWidthY2(1) + 500 Then
                            MessageBox.Show("起点の座標または奥行き長さに誤りがあります。" + Chr(13) + Chr(13) + _
                                            "確認してください。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    ElseIf SinData(WWorkLine, 0) = 2 Then      'Ｙ座標 ４．２１
                        If Abs(Val(Text耐力壁奥行長.Text)) + Val(Text耐力壁起座標.Text) > MaxWidthX2(1) + 500 Then
                            MessageBox.Show("起点の座標または奥行き長さに誤りがあります。" + Chr(13) + Chr(13) + _
                                            "確認してください。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    End If

                    ' A through-line number equal to this row's column 9 is refused before
                    ' anything is written.
                    If SinData(WWorkLine, 9) = Val(Text耐力壁通.Text) Then
                        MessageBox.Show("元の通り芯番号と、加算する通り芯番号が同じです。" + Chr(13) + Chr(13) + "加算できません。", _
                                        "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If

                    ' These columns are written before the coordinate check below, so they are
                    ' kept even when the coordinate change is refused. The depth is always stored
                    ' as a positive value.
                    SinData(WWorkLine, 5) = Val(Text耐力壁通.Text)
                    SinData(WWorkLine, 12) = Abs(Val(Text耐力壁奥行長.Text))
                    SinData(WWorkLine, 16) = Val(Text耐力壁起座標.Text)

                    flag = 0

                    If SinData(WWorkLine, 0) = 1 Then                       'Ｘ座標 ２．１７
                        ' The new X coordinate is accepted only within ±100 of column 1 and is
                        ' written to both ends (cols 1 and 3). From 3640, typing 3700 is accepted
                        ' but 3750 sets flag and keeps 3640.
                        If SinData(WWorkLine, 1) - 100 <= Val(Text通り芯座標.Text) And SinData(WWorkLine, 1) + 100 >= Val(Text通り芯座標.Text) Then
                            SinData(WWorkLine, 1) = Val(Text通り芯座標.Text)
                            SinData(WWorkLine, 3) = Val(Text通り芯座標.Text)
                            TorisinHenNO = WWorkLine
                            Ippan_TorisinChk()
                            ' Column 7 becomes 2 or 9 depending on whether Ippan_TorisinChk sets
                            ' TorisinHenNO to 1000, so TorisinHenNO must be set to WWorkLine just
                            ' before the call.
                            If TorisinHenNO = 1000 Then
                                SinData(WWorkLine, 7) = 2
                            Else
                                SinData(WWorkLine, 7) = 9
                            End If
                        Else
                            flag = 1
                        End If

                    ElseIf SinData(WWorkLine, 0) = 2 Then                           'Ｙ座標 ４．２１
                        ' Same ±100 rule for a Y line, writing columns 2 and 4. TorisinHenNO is
                        ' again set just before Ippan_TorisinChk so column 7 can be chosen from
                        ' its result.
                        If SinData(WWorkLine, 2) - 100 <= Val(Text通り芯座標.Text) And SinData(WWorkLine, 2) + 100 >= Val(Text通り芯座標.Text) Then
                            SinData(WWorkLine, 2) = Val(Text通り芯座標.Text)
                            SinData(WWorkLine, 4) = Val(Text通り芯座標.Text)
                            TorisinHenNO = WWorkLine
                            Ippan_TorisinChk()
                            If TorisinHenNO = 1000 Then
                                SinData(WWorkLine, 7) = 2
                            Else
                                SinData(WWorkLine, 7) = 9
                            End If
                        Else
                            flag = 1
                        End If
                    End If
                    ' A refused coordinate only shows this warning. The other edits stay in place
                    ' and the dialog still closes.
                    If flag = 1 Then
                        MessageBox.Show("通り芯座標の数値が、今までの値と 100mm 以上" + Chr(13) + "違っていますので、変更しません。" + Chr(13) + Chr(13) + _
                                        "大きく違う場合は、通り芯を削除・新規入力して下さい。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

                    ' The checkbox state is written to column 14 even when the checkbox was
                    ' disabled in Load.
                    If Check外周設定.Checked = True Then                   '建物外周に設定なら
                        SinData(WWorkLine, 14) = 1
                    Else
                        SinData(WWorkLine, 14) = 0
                    End If

                    If GaisyuSinChk = True Then
                        ' A diagonal axis is kept only if its NanameSinData type matches the line
                        ' direction: type 4 for X lines, type 3 for Y lines. Anything else stores
                        ' 0. The message appears only for numbers above 0, so a blank box clears
                        ' the slot silently. The typed number is the NanameSinData row index, and
                        ' a number outside the table counts as a direction mismatch.
                        If SinData(WWorkLine, 0) = 1 And NanameSinSyubetu(Val(Text斜め軸番号１.Text), 4) Then        'Ｘ方向 かつ 斜め軸 は、平面斜め軸
                            SinData(WWorkLine, 20) = Val(Text斜め軸番号１.Text)
                        ElseIf SinData(WWorkLine, 0) = 2 And NanameSinSyubetu(Val(Text斜め軸番号１.Text), 3) Then  'Ｙ方向 かつ 斜め軸 は、立面斜め軸
                            SinData(WWorkLine, 20) = Val(Text斜め軸番号１.Text)
                        Else
                            If Val(Text斜め軸番号１.Text) > 0 Then
                                MessageBox.Show("加算する斜め軸( " & Val(Text斜め軸番号１.Text) & " )は、主の通り芯と方向が違います。", "方向違い", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                            SinData(WWorkLine, 20) = 0
                        End If

                        If SinData(WWorkLine, 0) = 1 And NanameSinSyubetu(Val(Text斜め軸番号２.Text), 4) Then       'Ｘ方向 かつ 斜め軸 は、平面斜め軸
                            SinData(WWorkLine, 21) = Val(Text斜め軸番号２.Text)
                        ElseIf SinData(WWorkLine, 0) = 2 And NanameSinSyubetu(Val(Text斜め軸番号２.Text), 3) Then  'Ｙ方向 かつ 斜め軸 は、立面斜め軸
                            SinData(WWorkLine, 21) = Val(Text斜め軸番号２.Text)
                        Else
                            If Val(Text斜め軸番号２.Text) > 0 Then
                                MessageBox.Show("加算する斜め軸( " & Val(Text斜め軸番号２.Text) & " )は、主の通り芯と方向が違います。", "方向違い", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                            SinData(WWorkLine, 21) = 0
                        End If
                    End If

                ElseIf Kaisu = 2 Then                                           '２階
                    ' Floor 2 uses the same width check against MaxWidthY2(2)/MaxWidthX2(2) and
                    ' the same self-number check. It writes columns 6, 13, 17, 15 and 22 to 23,
                    ' and Text通り芯座標 is not read in this branch.
                    If SinData(WWorkLine, 0) = 1 Then                           'Ｘ座標 ２．１７
                        If Abs(Val(Text耐力壁奥行長.Text)) + Val(Text耐力壁起座標.Text) > MaxWidthY2(2) + 500 Then
                            MessageBox.Show("起点の座標または奥行き長さに誤りがあります。" + Chr(13) + Chr(13) + _
                                            "確認してください。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    ElseIf SinData(WWorkLine, 0) = 2 Then          'Ｙ座標 ４．２１
                        If Abs(Val(Text耐力壁奥行長.Text)) + Val(Text耐力壁起座標.Text) > MaxWidthX2(2) + 500 Then
                            MessageBox.Show("起点の座標または奥行き長さに誤りがあります。" + Chr(13) + Chr(13) + _
                                            "確認してください。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    End If

                    If SinData(WWorkLine, 9) = Val(Text耐力壁通.Text) Then
                        MessageBox.Show("元の通り芯番号と、加算する通り芯番号が同じです。" + Chr(13) + Chr(13) + "加算できません。", _
                                        "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If

                    SinData(WWorkLine, 6) = Val(Text耐力壁通.Text)
                    SinData(WWorkLine, 13) = Abs(Val(Text耐力壁奥行長.Text))
                    SinData(WWorkLine, 17) = Val(Text耐力壁起座標.Text)

                    If Check外周設定.Checked = True Then                      '建物外周に設定なら
                        SinData(WWorkLine, 15) = 1
                    Else
                        SinData(WWorkLine, 15) = 0
                    End If

                    ' The diagonal-axis rule is the same as on floor 1, with slots 22 and 23 here.
                    If GaisyuSinChk = True Then
                        If SinData(WWorkLine, 0) = 1 And NanameSinSyubetu(Val(Text斜め軸番号１.Text), 4) Then        'Ｘ方向 かつ 斜め軸 は、平面斜め軸
                            SinData(WWorkLine, 22) = Val(Text斜め軸番号１.Text)
                        ElseIf SinData(WWorkLine, 0) = 2 And NanameSinSyubetu(Val(Text斜め軸番号１.Text), 3) Then  'Ｙ方向 かつ 斜め軸 は、立面斜め軸
                            SinData(WWorkLine, 22) = Val(Text斜め軸番号１.Text)
                        Else
                            If Val(Text斜め軸番号１.Text) > 0 Then
                                MessageBox.Show("加算する斜め軸( " & Val(Text斜め軸番号１.Text) & " )は、主の通り芯と方向が違います。", "方向違い", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                            SinData(WWorkLine, 22) = 0
                        End If

                        If SinData(WWorkLine, 0) = 1 And NanameSinSyubetu(Val(Text斜め軸番号２.Text), 4) Then       'Ｘ方向 かつ 斜め軸 は、平面斜め軸
                            SinData(WWorkLine, 23) = Val(Text斜め軸番号２.Text)
                        ElseIf SinData(WWorkLine, 0) = 2 And NanameSinSyubetu(Val(Text斜め軸番号２.Text), 3) Then  'Ｙ方向 かつ 斜め軸 は、立面斜め軸
                            SinData(WWorkLine, 23) = Val(Text斜め軸番号２.Text)
                        Else
                            If Val(Text斜め軸番号２.Text) > 0 Then
                                MessageBox.Show("加算する斜め軸( " & Val(Text斜め軸番号２.Text) & " )は、主の通り芯と方向が違います。", "方向違い", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                            SinData(WWorkLine, 23) = 0
                        End If
                    End If
                End If
            End If
        End If

        Application.DoEvents()                      '他の処理中、マウスイベントを実行する。但しMouseDownイベントはキャンセル（スルー）

        ' Closing raises FormClosing, which gives control back to the main window or to the
        ' calling form depending on the mode.
        Me.Close()
    End Sub

    '各グループのテキストに入る（Ｘ座標、Ｙ座標、部材長さ 等）
    Private Sub Text基準Ｘ_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text基準Ｘ.Enter, Text基準Ｙ.Enter, Text移動Ｘ.Enter, Text移動Ｙ.Enter, Text通り芯座標.Enter, Text耐力壁通.Enter, Text耐力壁奥行長.Enter, Text耐力壁起座標.Enter, Text斜め軸番号１.Enter, Text斜め軸番号２.Enter, Text計算1.Enter, Text計算2.Enter, Text計算3.Enter, Text計算4.Enter, Text計算5.Enter, Text合計.Enter
        ' The box is chosen by its Tag rather than by sender, so each box's Tag must match these
        ' numbers (1–10, 21–26). A box with any other Tag gets no selection.
        If sender.tag = 1 Then
            Me.Text基準Ｘ.SelectAll()
        ElseIf sender.tag = 2 Then
            Me.Text基準Ｙ.SelectAll()
        ElseIf sender.tag = 3 Then
            Me.Text移動Ｘ.SelectAll()
        ElseIf sender.tag = 4 Then
            Me.Text移動Ｙ.SelectAll()
        ElseIf sender.tag = 5 Then
            Me.Text耐力壁通.SelectAll()
        ElseIf sender.tag = 6 Then
            Me.Text耐力壁奥行長.SelectAll()
        ElseIf sender.tag = 7 Then
            Me.Text耐力壁起座標.SelectAll()
        ElseIf sender.tag = 8 Then
            Me.Text斜め軸番号１.SelectAll()
        ElseIf sender.tag = 9 Then
            Me.Text斜め軸番号２.SelectAll()
        ElseIf sender.tag = 10 Then
            Me.Text通り芯座標.SelectAll()
        ElseIf sender.tag = 21 Then
            Me.Text計算1.SelectAll()
        ElseIf sender.tag = 22 Then
            Me.Text計算2.SelectAll()
        ElseIf sender.tag = 23 Then
            Me.Text計算3.SelectAll()
        ElseIf sender.tag = 24 Then
            Me.Text計算4.SelectAll()
        ElseIf sender.tag = 25 Then
            Me.Text計算5.SelectAll()
        ElseIf sender.tag = 26 Then
            Me.Text合計.SelectAll()
        End If

        ' Entering by keyboard leaves the flag clear, so only a mouse entry makes the following
        ' MouseDown select the text again.
        If Control.MouseButtons <> MouseButtons.None Then   'ボタン付きポインタデバイスの
            '押されたボタンの状態
            m_bFlag = True                          'MouseDownイベントがキャンセルされたときのフラグをセット
        End If

    End Sub

    'テキストをクリックしたときの処理。クリックするとテキストがまとめて反転する
    Private Sub Text基準Ｘ_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Text基準Ｘ.MouseDown, Text基準Ｙ.MouseDown, Text移動Ｘ.MouseDown, Text移動Ｙ.MouseDown, Text通り芯座標.MouseDown, Text耐力壁通.MouseDown, Text耐力壁奥行長.MouseDown, Text耐力壁起座標.MouseDown, Text斜め軸番号２.MouseDown, Text斜め軸番号１.MouseDown, Text計算1.MouseDown, Text計算2.MouseDown, Text計算3.MouseDown, Text計算4.MouseDown, Text計算5.MouseDown, Text合計.MouseDown
        ' After a mouse entry, the first MouseDown selects the whole text again and clears the
        ' flag. Later clicks in the same box then place the caret normally.
        If m_bFlag = True Then                  '前のクリックがキャンセルされた
            If sender.tag = 1 Then
                Me.Text基準Ｘ.SelectAll()
            ElseIf sender.tag = 2 Then
                Me.Text基準Ｙ.SelectAll()
            ElseIf sender.tag = 3 Then
                Me.Text移動Ｘ.SelectAll()
            ElseIf sender.tag = 4 Then
                Me.Text移動Ｙ.SelectAll()

            ElseIf sender.tag = 5 Then
                Me.Text耐力壁通.SelectAll()
            ElseIf sender.tag = 6 Then
                Me.Text耐力壁奥行長.SelectAll()
            ElseIf sender.tag = 7 Then
                Me.Text耐力壁起座標.SelectAll()
            ElseIf sender.tag = 8 Then
                Me.Text斜め軸番号１.SelectAll()
            ElseIf sender.tag = 9 Then
                Me.Text斜め軸番号２.SelectAll()
            ElseIf sender.tag = 10 Then
                Me.Text通り芯座標.SelectAll()

            ElseIf sender.tag = 21 Then
                Me.Text計算1.SelectAll()
            ElseIf sender.tag = 22 Then
                Me.Text計算2.SelectAll()
            ElseIf sender.tag = 23 Then
                Me.Text計算3.SelectAll()
            ElseIf sender.tag = 24 Then
                Me.Text計算4.SelectAll()
            ElseIf sender.tag = 25 Then
                Me.Text計算5.SelectAll()
            ElseIf sender.tag = 26 Then
                Me.Text合計.SelectAll()

            End If
            m_bFlag = False
        End If
    End Sub

    '部材長さより加算
    Private Sub Text計算1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text計算1.TextChanged, Text計算2.TextChanged, Text計算3.TextChanged, Text計算4.TextChanged, Text計算5.TextChanged

        ' Text合計 is not among the handled boxes, so setting it does not call this handler again.
        ' Blank boxes count as 0, so "1200", "910" and three blanks give 2110.
        Text合計.Text = Val(Text計算1.Text) + Val(Text計算2.Text) + Val(Text計算3.Text) + Val(Text計算4.Text) + Val(Text計算5.Text)

    End Sub

    Private Sub Buttonクリア_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonクリア.Click
        ' Each assignment raises TextChanged, so the total is recomputed at each step and ends at
        ' "0".
        Text計算1.Text = ""
        Text計算2.Text = ""
        Text計算3.Text = ""
        Text計算4.Text = ""
        Text計算5.Text = ""
    End Sub

    Private Sub Text火打計算_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text火打計算1.KeyPress, Text火打計算2.KeyPress, Text火打計算3.KeyPress
        ' Unlike the other filter, '-' is blocked here, so negative values cannot be typed into
        ' the bracing boxes.
        If e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> ChrW(Keys.Back) And e.KeyChar <> "." Then
                e.Handled = True
            End If
        End If
        Exit Sub
    End Sub

    Private Sub Text火打計算1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text火打計算1.TextChanged, Text火打計算2.TextChanged

        ' The result is truncated, not rounded, to two decimals. 1000 / 3 → 33333.33 → Fix 33333 →
        ' 333.33.
        If Val(Text火打計算2.Text) > 0 Then
            Text火打計算3.Text = Format(Fix(Val(Text火打計算1.Text) * 100 / Val(Text火打計算2.Text)) / 100, "0.00")
        Else
            ' A blank or zero divisor clears both boxes. Clearing Text火打計算2 calls this handler
            ' again, which finds it already blank and stops. Because a leading "0" clears the box
            ' at once, a value below 1 has to be typed as ".5".
            Text火打計算2.Text = ""
            Text火打計算3.Text = ""
        End If
    End Sub

    Private Sub Button火打クリア_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button火打クリア.Click
        ' Each clear raises TextChanged. Once the divisor is blank, the handler also clears the
        ' result box.
        Text火打計算1.Text = ""
        Text火打計算2.Text = ""
        Text火打計算3.Text = ""
    End Sub

    '斜め軸番号が表内にあり、種別が一致するか
    Private Function NanameSinSyubetu(ByVal No As Double, ByVal Syu As Integer) As Boolean
        ' Math.Round rounds half to even, so 2.5 checks row 2 and 3.5 checks row 4. A blank box is
        ' read by Val as 0, and any index outside 0 to the upper bound of NanameSinData returns
        ' False instead of raising an error.
        If Round(No) < 0 Or Round(No) > UBound(NanameSinData, 1) Then
            Return False
        End If
        ' Column 0 of the row is the axis type compared with Syu. The callers pass 4 for X lines
        ' and 3 for Y lines.
        Return NanameSinData(Round(No), 0) = Syu
    End Function

End Class
