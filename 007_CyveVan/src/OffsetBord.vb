' Shows a small always-on-top panel over maincad that acts in one of three modes chosen by the
' shared HiutiChk value: parallel copy/move distance (1), 火打 position and type (2), or 制震 fitting
' direction (3). Load restores the panel position from KoFormSettei rows 13, 14 or 15 and seeds
' the controls from shared globals. Radio clicks and text edits call 火打設定 or 制震金物設定, which write
' the choices back to globals, build scaled preview points in ptSakuzu and set drawFlag.
' FormClosing re-enables maincad's menus and tool strips, restores its timer and saves the panel
' position to the row Load read from. OffsetFormChk and HeikoHukusyaChk are True only between Load
' and FormClosing.
Imports Microsoft.VisualBasic.PowerPacks

Public Class OffsetBord
    Dim KKK As Object
    ''' <summary>
    ''' Set in the Enter handler when focus arrives by a mouse click, and cleared by the next
    ''' MouseDown after it re-selects the text. This is needed because the click's caret placement
    ''' would otherwise undo the SelectAll done on Enter.
    ''' </summary>
    Private m_bFlag As Boolean = False          '文字列選択完了フラグ
    '-------------------------------------------------------------------------------
    '　処理概要：初期設定処理
    '-------------------------------------------------------------------------------
    Private Sub OffsetBord_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer, j As Integer
        Dim fname As String = ""
        i = 0
        j = 0
        ' Keeps the panel above maincad while the user keeps working in main_bord.
        Me.TopMost = True
        ' The timer is stopped for as long as the panel is open; FormClosing turns it back on only
        ' when JidoHozonChk is True.
        maincad.Timer2.Enabled = False
        OffsetFormChk = True
        maincad.main_bord.Enabled = True
        ' Only values 1, 2 and 3 are handled; any other value leaves every group box, the size and
        ' the caption as they are in the designer.
        If HiutiChk = 1 Then                        '平行コピー関連の場合
            ' A stored coordinate of 0 means nothing has been saved yet, so the panel opens 50 px
            ' inside maincad's corner. A saved position of exactly 0 is treated the same way.
            If KoFormSettei(13, 0) = 0 Then
                Me.Left = maincad.Left + 50
            Else
                Me.Left = KoFormSettei(13, 0)
            End If
            If KoFormSettei(13, 1) = 0 Then
                Me.Top = maincad.Top + 50
            Else
                Me.Top = KoFormSettei(13, 1)
            End If
            Me.Width = 205
            Me.Height = 127 + 1

            ' Resets to the default position when any edge falls off the screen area. For example,
            ' with HyojiGamenW 1920, Left 1800 and Width 205, the right edge is 2005, which is
            ' over 1920. Both saved coordinates are then cleared so the bad position is not
            ' reused.
            If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then
                KoFormSettei(13, 0) = 0
                Me.Left = maincad.Left + 50
                KoFormSettei(13, 1) = 0
                Me.Top = maincad.Top + 50
            End If
            GroupBox1.Visible = True
            GroupBox1.Left = 3
            GroupBox1.Top = 0
            Me.Text = "　平行複写・移動"
            ' CopyMoveChk 0 checks 複写 and 1 checks 移動; any other value leaves both unchecked.
            If CopyMoveChk = 0 Then Radio複写.Checked = True
            If CopyMoveChk = 1 Then Radio移動.Checked = True
            ' Oset is shown with one decimal place; the OK button stores it back truncated to the
            ' same precision.
            Text平行距離.Text = Format(Oset, "0.0")
        ElseIf HiutiChk = 2 Then                    '火打関連の場合
            ' Same placement and off-screen logic as the parallel mode, using row 14.
            If KoFormSettei(14, 0) = 0 Then
                Me.Left = maincad.Left + 50
            Else
                Me.Left = KoFormSettei(14, 0)
            End If
            If KoFormSettei(14, 1) = 0 Then
                Me.Top = maincad.Top + 50
            Else
                Me.Top = KoFormSettei(14, 1)
            End If
            Me.Width = 206
            Me.Height = 194 + 1

            If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then
                KoFormSettei(14, 0) = 0
                Me.Left = maincad.Left + 50
                KoFormSettei(14, 1) = 0
                Me.Top = maincad.Top + 50
            End If
            GroupBox2.Visible = True
            GroupBox2.Left = 3
            GroupBox2.Top = 0
            GroupBox2.Height = 161 + 2     '方向９０°
            Me.Text = "　火打位置"
            ' GroupBox6 and GroupBox7 share one spot; only one of them is made visible below,
            ' depending on YukaBairituChk.
            GroupBox6.Left = 5
            GroupBox6.Top = 86
            GroupBox7.Left = 5
            GroupBox7.Top = 86
            ' The Y value is captured before the X box is filled. Assigning the X text fires
            ' TextChanged, and 火打設定 then re-reads both boxes and overwrites OsetHiuti(1) from the
            ' Y box, which still holds its old text at that moment.
            Dim hiutiYText As String = Format(OsetHiuti(1), "0.0")
            Text火打Ｘ距離.Text = Format(OsetHiuti(0), "0.0")      '150section(A)で記憶している値を参照
            Text火打Ｙ距離.Text = hiutiYText
            ' HiutiNO 0 to 3 picks the corner; the chosen button also gets the Popup style because
            ' only the Click handler normally sets that marker.
            If HiutiNO = 0 Then                                     'Ａ：壁開始位置     Ｂ:壁終了位置
                Radio火打右上.Checked = True
                Radio火打右上.FlatStyle = FlatStyle.Popup
            End If
            If HiutiNO = 1 Then                                     'Ａ－－－－－－－－Ｂ
                Radio火打右下.Checked = True
                Radio火打右下.FlatStyle = FlatStyle.Popup
            End If
            If HiutiNO = 2 Then                                     '｜                ｜
                Radio火打左下.Checked = True
                Radio火打左下.FlatStyle = FlatStyle.Popup
            End If
            If HiutiNO = 3 Then                                     '｜                ｜
                Radio火打左上.Checked = True
                Radio火打左上.FlatStyle = FlatStyle.Popup
            End If
            'Ｄ－－－－－－－－Ｃ
            If YukaBairituChk = False Then
                GroupBox6.Visible = True
                If HiutiSyurui = 0 Then
                    Radio火打金１.Checked = True
                    ' The light cyan 192,255,255 marks the selected type. Base colours for the
                    ' other buttons come from the designer until a click repaints them.
                    Radio火打金１.BackColor = Color.FromArgb(192, 255, 255)
                End If
                If HiutiSyurui = 1 Then
                    Radio火打金２.Checked = True
                    Radio火打金２.BackColor = Color.FromArgb(192, 255, 255)
                End If
                If HiutiSyurui = 2 Then
                    Radio火打金３.Checked = True
                    Radio火打金３.BackColor = Color.FromArgb(192, 255, 255)
                End If
                If HiutiSyurui = 3 Then
                    Radio火打木１.Checked = True
                    Radio火打木１.BackColor = Color.FromArgb(192, 255, 255)
                End If
                If HiutiSyurui = 4 Then
                    Radio火打木２.Checked = True
                    Radio火打木２.BackColor = Color.FromArgb(192, 255, 255)
                End If
                If HiutiSyurui = 5 Then
                    Radio火打木３.Checked = True
                    Radio火打木３.BackColor = Color.FromArgb(192, 255, 255)
                End If
                ' Each tooltip gives the fitting kind and the minimum 梁背 it applies to.
                ToolTip1.SetToolTip(Radio火打金１, "火打金物ＨＢ" & vbCrLf & "梁背240以上")
                ToolTip1.SetToolTip(Radio火打金２, "火打金物ＨＢ" & vbCrLf & "梁背150以上")
                ToolTip1.SetToolTip(Radio火打金３, "火打金物ＨＢ" & vbCrLf & "梁背105以上")
                ToolTip1.SetToolTip(Radio火打木１, "木製火打90*90" & vbCrLf & "梁背240以上")
                ToolTip1.SetToolTip(Radio火打木２, "木製火打90*90" & vbCrLf & "梁背150以上")
                ToolTip1.SetToolTip(Radio火打木３, "木製火打90*90" & vbCrLf & "梁背105以上")
            Else
                GroupBox7.Visible = True
                If HiutiSyurui = 0 Then
                    Radio火打１.Checked = True
                    Radio火打１.BackColor = Color.FromArgb(192, 255, 255)
                End If
                If HiutiSyurui = 1 Then
                    Radio火打２.Checked = True
                    Radio火打２.BackColor = Color.FromArgb(192, 255, 255)
                End If
                If HiutiSyurui = 2 Then
                    Radio火打３.Checked = True
                    Radio火打３.BackColor = Color.FromArgb(192, 255, 255)
                End If
                ' In this set each choice covers both the metal and the wooden kind for one 梁背
                ' range.
                ToolTip1.SetToolTip(Radio火打１, "火打金物ＨＢ・木製火打90*90" & vbCrLf & "梁背240以上")
                ToolTip1.SetToolTip(Radio火打２, "火打金物ＨＢ・木製火打90*90" & vbCrLf & "梁背150以上")
                ToolTip1.SetToolTip(Radio火打３, "火打金物ＨＢ・木製火打90*90" & vbCrLf & "梁背105以上")
            End If
            火打設定()
        ElseIf HiutiChk = 3 Then                    '制震金物関連の場合
            ' Same placement and off-screen logic again, using row 15.
            If KoFormSettei(15, 0) = 0 Then
                Me.Left = maincad.Left + 50
            Else
                Me.Left = KoFormSettei(15, 0)
            End If
            If KoFormSettei(15, 1) = 0 Then
                Me.Top = maincad.Top + 50
            Else
                Me.Top = KoFormSettei(15, 1)
            End If
            Me.Width = 265
            Me.Height = 199 + 1

            If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then
                KoFormSettei(15, 0) = 0
                Me.Left = maincad.Left + 50
                KoFormSettei(15, 1) = 0
                Me.Top = maincad.Top + 50
            End If
            GroupBox3.Visible = True
            GroupBox3.Left = 3
            GroupBox3.Top = 0
            Me.Text = "　制震金具配置"
            ' DanperNo 0 to 3 selects the first set of directions and 4 to 7 the second. 制震金物設定
            ' draws n and n+4 with the same geometry.
            If DanperNo = 0 Then                                    'Ａ：壁開始位置     Ｂ:壁終了位置
                Radio制震１上.Checked = True
                Radio制震１上.FlatStyle = FlatStyle.Popup
            End If
            If DanperNo = 1 Then                                    'Ａ－－－－－－－－Ｂ
                Radio制震１右.Checked = True
                Radio制震１右.FlatStyle = FlatStyle.Popup
            End If
            If DanperNo = 2 Then                                    '｜                ｜
                Radio制震１下.Checked = True
                Radio制震１下.FlatStyle = FlatStyle.Popup
            End If
            If DanperNo = 3 Then                                    '｜                ｜
                Radio制震１左.Checked = True
                Radio制震１左.FlatStyle = FlatStyle.Popup
            End If
            'Ｄ－－－－－－－－Ｃ
            If DanperNo = 4 Then                                    'Ａ：壁開始位置     Ｂ:壁終了位置
                Radio制震２上.Checked = True
                Radio制震２上.FlatStyle = FlatStyle.Popup
            End If
            If DanperNo = 5 Then                                    'Ａ－－－－－－－－Ｂ
                Radio制震２右.Checked = True
                Radio制震２右.FlatStyle = FlatStyle.Popup
            End If
            If DanperNo = 6 Then                                    '｜                ｜
                Radio制震２下.Checked = True
                Radio制震２下.FlatStyle = FlatStyle.Popup
            End If
            If DanperNo = 7 Then                                    '｜                ｜
                Radio制震２左.Checked = True
                Radio制震２左.FlatStyle = FlatStyle.Popup
            End If
            'Ｄ－－－－－－－－Ｃ
            制震金物設定()
        End If
        ' Stays True until FormClosing clears it.
        HeikoHukusyaChk = True
        KKK = 0
    End Sub
    '-------------------------------------------------------------------------------
    '　処理概要：終了処理
    '-------------------------------------------------------------------------------
    Private Sub OffsetBord_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim fname As String = ""
        ' Everything below is set to enabled unconditionally, regardless of its state before the
        ' panel opened.
        maincad.main_bord.Enabled = True
        HeikoHukusyaChk = False
        OffsetFormChk = False
        ' Returns maincad's input mode to the 選択 radio button.
        maincad.RadioButton選択.Checked = True
        maincad.ファイルToolStripMenuItem.Enabled = True
        ' The reading-history menu is enabled only when KOJIFOLDACount is above zero.
        If KOJIFOLDACount > 0 Then maincad.読込履歴ToolStripMenuItem.Enabled = True
        maincad.編集ToolStripMenuItem.Enabled = True
        maincad.通り芯編集ToolStripMenuItem.Enabled = True
        maincad.表示ToolStripMenuItem.Enabled = True
        maincad.印刷ToolStripMenuItem.Enabled = True
        maincad.ツールToolStripMenuItem.Enabled = True
        maincad.環境設定ToolStripMenuItem.Enabled = True
        maincad.ヘルプToolStripMenuItem.Enabled = True
        ' Lets queued window messages run before the remaining panels and tool strips are enabled.
        Application.DoEvents()
        maincad.Panel入力状態.Enabled = True
        maincad.GroupBox1.Enabled = True
        maincad.GroupBox2.Enabled = True
        maincad.ToolStrip1.Enabled = True
        maincad.main_bord.Enabled = True
        maincad.ToolStrip新規作成.Enabled = True
        maincad.ToolStrip開く.Enabled = True
        maincad.ToolStrip保存.Enabled = True
        maincad.ToolStrip印刷.Enabled = True
        maincad.ToolStrip標準.Enabled = True
        maincad.ToolStrip拡大１.Enabled = True
        maincad.ToolStrip縮小.Enabled = True
        maincad.ToolStrip拡大２.Enabled = True
        maincad.ToolStrip上移動.Enabled = True
        maincad.ToolStrip下移動.Enabled = True
        maincad.ToolStrip左移動.Enabled = True
        maincad.ToolStrip右移動.Enabled = True
        maincad.ToolStrip概要.Enabled = True
        maincad.ToolStrip１階.Enabled = True
        ' Kaidate 0 leaves only ToolStrip１階 enabled, 1 adds ２階, and 2 adds both ２階 and ３階.
        If Kaidate >= 1 Then
            maincad.ToolStrip２階.Enabled = True
        End If
        If Kaidate = 2 Then
            maincad.ToolStrip３階.Enabled = True
        End If
        maincad.ToolStrip計算結果.Enabled = True
        maincad.ToolStripヘルプ.Enabled = True
        ' Restores the timer that Load stopped, following JidoHozonChk.
        If JidoHozonChk = True Then
            maincad.Timer2.Enabled = True
        Else
            maincad.Timer2.Enabled = False
        End If
        ' Writes the position back to the same KoFormSettei row Load read from, so the next
        ' opening in this mode reuses it.
        If HiutiChk = 1 Then
            KoFormSettei(13, 0) = Me.Left
            KoFormSettei(13, 1) = Me.Top
        ElseIf HiutiChk = 2 Then
            KoFormSettei(14, 0) = Me.Left
            KoFormSettei(14, 1) = Me.Top
        ElseIf HiutiChk = 3 Then
            KoFormSettei(15, 0) = Me.Left
            KoFormSettei(15, 1) = Me.Top
        End If
    End Sub
    '-------------------------------------------------------------------------------
    '　処理概要：平行移動・平行複写実行
    '-------------------------------------------------------------------------------
    Private Sub Button平行移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button平行ＯＫ.Click, Button平行キャンセル.Click
        ' Button tags distinguish the actions: 0 is OK and 1 is Cancel. sender is late-bound, so
        ' Tag is read at run time.
        If sender.tag = 0 Then
            ' An empty box or a literal "0" is ignored without a message. "0.0" or text with no
            ' leading digits gives Val = 0 and reaches the warning below.
            If Text平行距離.Text = "" Or Text平行距離.Text = "0" Then Exit Sub
            If Val(Text平行距離.Text) <= 0 Then
                MessageBox.Show("数字として認識できません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' Truncates to one decimal place: 12.37 becomes 123.7, Fix gives 123, and the result
            ' is 12.3. The panel stays open after OK.
            Oset = Fix(Val(Text平行距離.Text) * 10) / 10

        ElseIf sender.tag = 1 Then
            KKK = 0
            ' Closing runs FormClosing, which restores maincad and saves this mode's position.
            Me.Close()
        End If

    End Sub
    '-------------------------------------------------------------------------------
    '　処理概要：火打て位置のオフセット設定処理
    '-------------------------------------------------------------------------------
    Private Sub Button火打関連_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button火打ＯＫ.Click, Button火打キャンセル.Click
        If sender.tag = 0 Then

        ElseIf sender.tag = 1 Then
            KKK = 0
            ' Closing runs FormClosing, which saves the position in row 14.
            Me.Close()

        End If
    End Sub
    '-------------------------------------------------------------------------------
    '　処理概要：制震金物の設置場所設定処理
    '-------------------------------------------------------------------------------
    Private Sub Button制震関連_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button制震ＯＫ.Click, Button制震キャンセル.Click
        If sender.tag = 0 Then

        ElseIf sender.tag = 1 Then
            KKK = 0
            ' Closing runs FormClosing, which saves the position in row 15.
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The offset boxes accept digits, backspace, '.' and '-', so negative offsets can be typed;
    ''' every other key is discarded.
    ''' </summary>
    Private Sub Text数字以外_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text火打Ｙ距離.KeyPress, Text火打Ｘ距離.KeyPress
        If (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> vbBack And e.KeyChar <> "." And e.KeyChar <> "-" Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The distance box has no '-' key because the OK handler accepts only values above zero.
    ''' </summary>
    Private Sub Text数字以外２_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text平行距離.KeyPress
        If (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> vbBack And e.KeyChar <> "." Then
            e.Handled = True
        End If
    End Sub
    Private Sub Radio複写移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio複写.Click, Radio移動.Click
        ' The radio Tag becomes the value Load reads back: 0 for 複写 and 1 for 移動.
        CopyMoveChk = sender.tag
    End Sub
    ''' <summary>
    ''' All six buttons are repainted with their base colours (green for 金, orange for 木), then the
    ''' clicked one is highlighted by its Tag. 火打設定 then reads the Checked states to store
    ''' HiutiSyurui.
    ''' </summary>
    Private Sub Radio火打種類１_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio火打木３.Click, Radio火打木２.Click, Radio火打木１.Click, Radio火打金３.Click, Radio火打金２.Click, Radio火打金１.Click
        Radio火打金１.BackColor = Color.FromArgb(0, 192, 0)
        Radio火打金２.BackColor = Color.FromArgb(0, 192, 0)
        Radio火打金３.BackColor = Color.FromArgb(0, 192, 0)
        Radio火打木１.BackColor = Color.FromArgb(255, 153, 0)
        Radio火打木２.BackColor = Color.FromArgb(255, 153, 0)
        Radio火打木３.BackColor = Color.FromArgb(255, 153, 0)

        If sender.tag = 0 Then Radio火打金１.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 1 Then Radio火打金２.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 2 Then Radio火打金３.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 3 Then Radio火打木１.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 4 Then Radio火打木２.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 5 Then Radio火打木３.BackColor = Color.FromArgb(192, 255, 255)
        火打設定()
    End Sub
    ''' <summary>
    ''' The three-button set has no base colour, so all three return to the system control colour
    ''' before the clicked one is highlighted.
    ''' </summary>
    Private Sub Radio火打種類２_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio火打１.Click, Radio火打２.Click, Radio火打３.Click
        Radio火打１.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio火打２.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio火打３.BackColor = Color.FromKnownColor(KnownColor.Control)

        If sender.tag = 0 Then Radio火打１.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 1 Then Radio火打２.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 2 Then Radio火打３.BackColor = Color.FromArgb(192, 255, 255)
        火打設定()
    End Sub
    Private Sub Radio火打種類_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio火打右上.Click, Radio火打右下.Click, Radio火打左下.Click, Radio火打左上.Click
        ' drawFlag is cleared here and set again at the end of 火打設定, after the new points are
        ' computed.
        Button火打ＯＫ.BackColor = Color.FromKnownColor(KnownColor.Control)
        drawFlag = False
        Radio火打右上.FlatStyle = FlatStyle.Standard
        Radio火打右下.FlatStyle = FlatStyle.Standard
        Radio火打左下.FlatStyle = FlatStyle.Standard
        Radio火打左上.FlatStyle = FlatStyle.Standard
        If sender.tag = 0 Then Radio火打右上.FlatStyle = FlatStyle.Popup
        If sender.tag = 1 Then Radio火打右下.FlatStyle = FlatStyle.Popup
        If sender.tag = 2 Then Radio火打左下.FlatStyle = FlatStyle.Popup
        If sender.tag = 3 Then Radio火打左上.FlatStyle = FlatStyle.Popup
        火打設定()
    End Sub
    ''' <summary>
    ''' DanperNo is taken straight from the Tag, so the tags must be 0 to 7 in the same order Load
    ''' uses to restore the selection.
    ''' </summary>
    Private Sub Radio制震設定１_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio制震１上.Click, Radio制震１右.Click, Radio制震１下.Click, Radio制震１左.Click, Radio制震２上.Click, Radio制震２右.Click, Radio制震２下.Click, Radio制震２左.Click
        Radio制震１上.FlatStyle = FlatStyle.Standard
        Radio制震１右.FlatStyle = FlatStyle.Standard
        Radio制震１下.FlatStyle = FlatStyle.Standard
        Radio制震１左.FlatStyle = FlatStyle.Standard
        Radio制震２上.FlatStyle = FlatStyle.Standard
        Radio制震２右.FlatStyle = FlatStyle.Standard
        Radio制震２下.FlatStyle = FlatStyle.Standard
        Radio制震２左.FlatStyle = FlatStyle.Standard

        If sender.tag = 0 Then Radio制震１上.FlatStyle = FlatStyle.Popup
        If sender.tag = 1 Then Radio制震１右.FlatStyle = FlatStyle.Popup
        If sender.tag = 2 Then Radio制震１下.FlatStyle = FlatStyle.Popup
        If sender.tag = 3 Then Radio制震１左.FlatStyle = FlatStyle.Popup
        If sender.tag = 4 Then Radio制震２上.FlatStyle = FlatStyle.Popup
        If sender.tag = 5 Then Radio制震２右.FlatStyle = FlatStyle.Popup
        If sender.tag = 6 Then Radio制震２下.FlatStyle = FlatStyle.Popup
        If sender.tag = 7 Then Radio制震２左.FlatStyle = FlatStyle.Popup
        DanperNo = sender.tag
        制震金物設定()
    End Sub

    '-------------------------------------------------------------------------------
    '　処理概要：文字列選択
    '　引　数　：sender：イベント生成元
    '　　　　　：e：イベント
    '-------------------------------------------------------------------------------
    Private Sub Text平行距離_Enter(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) Handles Text平行距離.Enter, Text火打Ｘ距離.Enter, Text火打Ｙ距離.Enter

        ' Tags 1, 2 and 3 map to the distance box and the X and Y offset boxes.
        If sender.tag = 1 Then
            Text平行距離.SelectAll()

        ElseIf sender.tag = 2 Then
            Text火打Ｘ距離.SelectAll()
        ElseIf sender.tag = 3 Then
            Text火打Ｙ距離.SelectAll()

        End If

        'ボタンが押された状態であるか調べる
        If Control.MouseButtons <> System.Windows.Forms.MouseButtons.None Then
            'フラグをセットする
            m_bFlag = True
        End If

    End Sub
    ''' <summary>
    ''' This acts only once per focus entry: the flag is cleared here, so later clicks in the same
    ''' box place the caret normally.
    ''' </summary>
    Private Sub Text平行距離_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Text平行距離.MouseDown, Text火打Ｘ距離.MouseDown, Text火打Ｙ距離.MouseDown
        If m_bFlag Then 'フラグがたっている場合
            If sender.tag = 1 Then
                Text平行距離.SelectAll()

            ElseIf sender.tag = 2 Then
                Text火打Ｘ距離.SelectAll()
            ElseIf sender.tag = 3 Then
                Text火打Ｙ距離.SelectAll()

            End If
            m_bFlag = False 'フラグをクリア
        End If
    End Sub
    ''' <summary>
    ''' Converts the corner, type and X/Y offsets into two preview points. HyojiKakudairitu 1 to 5
    ''' maps to zoom 1, 1.25, 1.5, 1.75 or 2. Any other value leaves zoom at 0, which makes every
    ''' point 0.
    ''' </summary>
    Private Sub 火打設定()
        Dim Zoomritu As Single = 0
        If HyojiKakudairitu = 1 Then
            Zoomritu = 1
        ElseIf HyojiKakudairitu = 2 Then
            Zoomritu = 1.25
        ElseIf HyojiKakudairitu = 3 Then
            Zoomritu = 1.5
        ElseIf HyojiKakudairitu = 4 Then
            Zoomritu = 1.75
        ElseIf HyojiKakudairitu = 5 Then
            Zoomritu = 2
        End If

        ' If no corner button is checked, HiutiNO keeps its previous value; the same holds for
        ' HiutiSyurui below.
        If Radio火打右上.Checked = True Then HiutiNO = 0        'Ａ：壁開始位置     Ｂ:壁終了位置
        If Radio火打右下.Checked = True Then HiutiNO = 1        'Ａ－－－－－－－－Ｂ
        If Radio火打左下.Checked = True Then HiutiNO = 2        '｜                ｜
        If Radio火打左上.Checked = True Then HiutiNO = 3        '｜                ｜
        'Ｄ－－－－－－－－Ｃ
        If YukaBairituChk = False Then
            If Radio火打金１.Checked = True Then HiutiSyurui = 0
            If Radio火打金２.Checked = True Then HiutiSyurui = 1
            If Radio火打金３.Checked = True Then HiutiSyurui = 2
            If Radio火打木１.Checked = True Then HiutiSyurui = 3
            If Radio火打木２.Checked = True Then HiutiSyurui = 4
            If Radio火打木３.Checked = True Then HiutiSyurui = 5
        Else
            If Radio火打１.Checked = True Then HiutiSyurui = 0
            If Radio火打２.Checked = True Then HiutiSyurui = 1
            If Radio火打３.Checked = True Then HiutiSyurui = 2
        End If
        ' Fix truncates toward zero, so -12.37 becomes -12.3. Non-numeric text gives 0.
        OsetHiuti(0) = Fix(Val(Text火打Ｘ距離.Text) * 10) / 10
        OsetHiuti(1) = Fix(Val(Text火打Ｙ距離.Text) * 10) / 10
        ' Each corner is a segment from (±747, ∓153) to (±153, ∓747) around the offset point. The
        ' Y offset is negated so a positive value moves upward on screen. With zero offsets,
        ' scaleFactor 0.1 and zoom 1, corner 0 gives Int(74.7)=74 and Int(-15.3)=-16, so
        ' ptSakuzu(0)=(74,-16) and ptSakuzu(1)=(15,-75). Int floors negative values.
        If HiutiNO = 0 Then                             'Ａ：壁開始位置     Ｂ:壁終了位置
            ptSakuzu(0).X = Int((OsetHiuti(0) + 747) * scaleFactor * Zoomritu)      'Ａ－－－－－－－－Ｂ
            ptSakuzu(0).Y = Int((-OsetHiuti(1) - 153) * scaleFactor * Zoomritu)     '｜                ｜
            ptSakuzu(1).X = Int((OsetHiuti(0) + 153) * scaleFactor * Zoomritu)      '｜                ｜
            ptSakuzu(1).Y = Int((-OsetHiuti(1) - 747) * scaleFactor * Zoomritu)     'Ｄ－－－－－－－－Ｃ
        ElseIf HiutiNO = 1 Then
            ' Corner 1 mirrors corner 0 vertically: both Y terms become positive.
            ptSakuzu(0).X = Int((OsetHiuti(0) + 747) * scaleFactor * Zoomritu)        'Ａ：壁開始位置     
            ptSakuzu(0).Y = Int((-OsetHiuti(1) + 153) * scaleFactor * Zoomritu)       'Ａ－－－－－－－－Ｂ
            ptSakuzu(1).X = Int((OsetHiuti(0) + 153) * scaleFactor * Zoomritu)        '｜                ｜
            ptSakuzu(1).Y = Int((-OsetHiuti(1) + 747) * scaleFactor * Zoomritu)       '｜                ｜
        ElseIf HiutiNO = 2 Then                                                       'Ｄ－－－－－－－－Ｃ
            ' Corner 2 mirrors both axes: X terms negative and Y terms positive.
            ptSakuzu(0).X = Int((OsetHiuti(0) - 747) * scaleFactor * Zoomritu)
            ptSakuzu(0).Y = Int((-OsetHiuti(1) + 153) * scaleFactor * Zoomritu)
            ptSakuzu(1).X = Int((OsetHiuti(0) - 153) * scaleFactor * Zoomritu)
            ptSakuzu(1).Y = Int((-OsetHiuti(1) + 747) * scaleFactor * Zoomritu)

        ElseIf HiutiNO = 3 Then
            ' Corner 3 mirrors corner 0 horizontally: X terms negative, Y terms as in corner 0.
            ptSakuzu(0).X = Int((OsetHiuti(0) - 747) * scaleFactor * Zoomritu)
            ptSakuzu(0).Y = Int((-OsetHiuti(1) - 153) * scaleFactor * Zoomritu)
            ptSakuzu(1).X = Int((OsetHiuti(0) - 153) * scaleFactor * Zoomritu)
            ptSakuzu(1).Y = Int((-OsetHiuti(1) - 747) * scaleFactor * Zoomritu)

        End If

        ' ptEnd is set to (-500000, -500000) every time preview points are rebuilt, here and in
        ' 制震金物設定.
        drawFlag = True
        ptEnd.X = -500000
        ptEnd.Y = -500000
    End Sub
    ''' <summary>
    ''' Builds a three-point triangle. ptSakuzu(0) is the apex, Ykiten from the origin along the
    ''' chosen direction; the other two points are Ykiten+Ytaka out and Yhaba to either side. The
    ''' zoom mapping matches 火打設定.
    ''' </summary>
    Private Sub 制震金物設定()
        Dim Zoomritu As Single = 0
        If HyojiKakudairitu = 1 Then
            Zoomritu = 1
        ElseIf HyojiKakudairitu = 2 Then
            Zoomritu = 1.25
        ElseIf HyojiKakudairitu = 3 Then
            Zoomritu = 1.5
        ElseIf HyojiKakudairitu = 4 Then
            Zoomritu = 1.75
        ElseIf HyojiKakudairitu = 5 Then
            Zoomritu = 2
        End If

        ' Up is negative Y. Here Int is applied before negation, so the shape stays symmetric.
        ' With Ykiten 100, Ytaka 50, Yhaba 30, scaleFactor 0.5 and zoom 1, the points are (0,-50),
        ' (-15,-75) and (15,-75).
        If DanperNo = 0 Or DanperNo = 4 Then
            ptSakuzu(0).X = 0
            ptSakuzu(0).Y = -Int((Ykiten) * scaleFactor * Zoomritu)
            ptSakuzu(1).X = -Int((Yhaba) * scaleFactor * Zoomritu)
            ptSakuzu(1).Y = -Int((Ykiten + Ytaka) * scaleFactor * Zoomritu)

            ptSakuzu(2).X = Int((Yhaba) * scaleFactor * Zoomritu)
            ptSakuzu(2).Y = -Int((Ykiten + Ytaka) * scaleFactor * Zoomritu)

        ElseIf DanperNo = 1 Or DanperNo = 5 Then
            ' Direction 1 or 5 points along positive X, with the base spread ±Yhaba in Y.
            ptSakuzu(0).X = Int(Ykiten * scaleFactor * Zoomritu)
            ptSakuzu(0).Y = 0

            ptSakuzu(1).X = Int((Ykiten + Ytaka) * scaleFactor * Zoomritu)
            ptSakuzu(1).Y = -Int((Yhaba) * scaleFactor * Zoomritu)

            ptSakuzu(2).X = Int((Ykiten + Ytaka) * scaleFactor * Zoomritu)
            ptSakuzu(2).Y = Int((Yhaba) * scaleFactor * Zoomritu)
        ElseIf DanperNo = 2 Or DanperNo = 6 Then
            ' Direction 2 or 6 points along positive Y, which is down on screen.
            ptSakuzu(0).X = 0
            ptSakuzu(0).Y = Int(Ykiten * scaleFactor * Zoomritu)

            ptSakuzu(1).X = -Int((Yhaba) * scaleFactor * Zoomritu)
            ptSakuzu(1).Y = Int((Ykiten + Ytaka) * scaleFactor * Zoomritu)


            ptSakuzu(2).X = Int((Yhaba) * scaleFactor * Zoomritu)
            ptSakuzu(2).Y = Int((Ykiten + Ytaka) * scaleFactor * Zoomritu)
        ElseIf DanperNo = 3 Or DanperNo = 7 Then
            ' Direction 3 or 7 points along negative X. A DanperNo outside 0 to 7 leaves ptSakuzu
            ' unchanged, but drawFlag is still set below.
            ptSakuzu(0).X = -Int(Ykiten * scaleFactor * Zoomritu)
            ptSakuzu(0).Y = 0

            ptSakuzu(1).X = -Int((Ykiten + Ytaka) * scaleFactor * Zoomritu)
            ptSakuzu(1).Y = -Int((Yhaba) * scaleFactor * Zoomritu)

            ptSakuzu(2).X = -Int((Ykiten + Ytaka) * scaleFactor * Zoomritu)
            ptSakuzu(2).Y = Int((Yhaba) * scaleFactor * Zoomritu)

        End If
        drawFlag = True
        ptEnd.X = -500000
        ptEnd.Y = -500000

    End Sub

    ''' <summary>
    ''' Each edit recomputes the preview, including the assignments made during Load.
    ''' </summary>
    Private Sub Text火打Ｘ距離_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text火打Ｘ距離.TextChanged
        火打設定()
    End Sub

    ''' <summary>
    ''' Same as the X box: every change to the Y text re-reads both boxes and rebuilds the preview
    ''' points.
    ''' </summary>
    Private Sub Text火打Ｙ距離_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text火打Ｙ距離.TextChanged
        火打設定()
    End Sub
End Class
