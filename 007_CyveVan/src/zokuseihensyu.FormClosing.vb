' Closing this form undoes the main window's editing lockout: it re-enables the maincad menus,
' panels and toolbar, clears or redraws the current selection, and sets a status-bar hint for the
' selection mode in WorkSentakuSyile. It then saves the form's position into KoFormSettei for that
' mode, closes zokuseihensyu1 if its flag is set, resets shared counters and flags, sets Timer2
' from JidoHozonChk and redraws the screen. 回転値算定 rotates a rectangle's four corners by the angle
' in Text回転角度 and stores the corners and entered sizes in shared arrays. All state passes through
' module-level variables.
Option Strict Off
Option Explicit On

Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    Private Sub zokuseihensyu_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim HensyuMsg1 As String = ""
        ' `And` evaluates both operands. The main window is re-enabled here only when WorkStyle is
        ' not 35 and SyuryoChk is True. The WorkStyle 35 case is handled in the last branch below.
        If WorkStyle <> 35 And SyuryoChk = True Then
            maincad.ファイルToolStripMenuItem.Enabled = True
            ' The history menu comes back only when KOJIFOLDACount is positive, so with zero
            ' entries it stays as it was.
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
            ' This pumps pending window messages between re-enabling the menus and the panels, so
            ' any queued input is handled at this point.
            Application.DoEvents()
            maincad.Panel入力状態.Enabled = True
            maincad.GroupBox1.Enabled = True
            maincad.GroupBox2.Enabled = True
            maincad.ToolStrip1.Enabled = True
            maincad.TabControl1.Enabled = True
            maincad.Timer1.Enabled = False
            SentakuZumiChk = False
        End If
        ' There are three paths. ZokuseiHensyuChk = 1 only re-enables the drawing board and the
        ' grid panel. Any other value with WorkStyle not 35 undoes the selection for the current
        ' mode. WorkStyle 35 restores the main window only if SyuryoChk is True.
        If ZokuseiHensyuChk = 1 Then
            maincad.main_bord.Enabled = True
            maincad.Panelグリッド分割.Enabled = True
        ElseIf WorkStyle <> 35 Then
            ' Each mode calls its own routine. The final Else calls TenSentakuKaijo and then
            ' TansenSentakuKaijo, so unlisted modes land there, including mode 2 when WorkStyle is
            ' not 6.
            If WorkSentakuSyile = 1 Then
                TansenSentakuKaijo()
            ElseIf WorkSentakuSyile = 9 Then
                TansenSentakuKaijo1()
            ElseIf WorkSentakuSyile = 8 Then
                YukaKukakuHyoji()
            ElseIf WorkSentakuSyile = 11 Then
                YukaGoseiHyoji()
            ElseIf WorkSentakuSyile = 4 Then
                HariSentakuKaijo()
            ElseIf WorkSentakuSyile = 2 And WorkStyle = 6 Then

                ' ToriSinHen is compared as text. Answering No checks 環境設定内容 and unchecks the
                ' other two options, while Yes leaves the checks unchanged.
                If ToriSinHen = "False" Then
                    If MessageBox.Show("このまま、任意軸名表示で、よろしいですか？" & vbCr & vbCr & _
                                       "「表示」「通芯表示」のどれかを、クリックすることにより、切替わります。", "通芯表示", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                      MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then

                        maincad.環境設定内容ToolStripMenuItem.Checked = True
                        maincad.任意軸名ToolStripMenuItem.Checked = False
                        maincad.デフォルトToolStripMenuItem.Checked = False
                    End If
                End If
                ' These two run whatever the dialog answer was.
                maincad.Group原点.Enabled = True
                maincad.RadioButtonＸ方向.Checked = True
            Else
                TenSentakuKaijo()
                TansenSentakuKaijo()
            End If

            ' The hint is set only when WorkStyle is 6. Mode 3 sets nothing, so the previous text
            ' remains, and modes 0, 6 and 10 share one text.
            If WorkStyle = 6 Then
                If WorkSentakuSyile = 1 Then
                    maincad.ToolStripStatusLabel1.Text = "　編集壁又は補助線を左クリック　Shift+左クリック：筋かい方向変更"
                ElseIf WorkSentakuSyile = 0 Then
                    maincad.ToolStripStatusLabel1.Text = "　左クリック:属性編集　右クリック：床数値移動"
                ElseIf WorkSentakuSyile = 6 Then
                    maincad.ToolStripStatusLabel1.Text = "　左クリック:属性編集　右クリック：床数値移動"
                ElseIf WorkSentakuSyile = 3 Then
                ElseIf WorkSentakuSyile = 4 Then
                    maincad.ToolStripStatusLabel1.Text = "　編集梁を左クリック"
                ElseIf WorkSentakuSyile = 8 Then
                    maincad.ToolStripStatusLabel1.Text = "　編集床区画を左クリック"
                    maincad.床区画床剛性表示ToolStripMenuItem.Checked = False
                ElseIf WorkSentakuSyile = 9 Then
                    maincad.ToolStripStatusLabel1.Text = "　編集準耐力壁等を左クリック"
                ElseIf WorkSentakuSyile = 10 Then
                    maincad.ToolStripStatusLabel1.Text = "　左クリック:属性編集　右クリック：床数値移動"
                ElseIf WorkSentakuSyile = 11 Then
                    maincad.ToolStripStatusLabel1.Text = "　編集床剛性・火打梁を左クリック"
                End If
            End If
        Else
            If SyuryoChk = True Then
                maincad.RadioButton選択.Checked = True
                drawFlag = False
                If WorkSentakuSyile = 1 Then
                    maincad.ToolStripStatusLabel1.Text = "　編集壁又は補助線を左クリック　Shift+左クリック：筋かい方向変更"
                ElseIf WorkSentakuSyile = 0 Then
                    maincad.ToolStripStatusLabel1.Text = "　左クリック:属性編集　右クリック：床数値移動"
                ElseIf WorkSentakuSyile = 6 Then
                    maincad.ToolStripStatusLabel1.Text = "　左クリック:属性編集　右クリック：床数値移動"
                ElseIf WorkSentakuSyile = 3 Then
                    ' The Shift hint appears only when TaiSinTokyu or TaiHuTokyu exceeds 1 and
                    ' Kaidate is 1. For example, TaiSinTokyu=2 with Kaidate=1 gives the long text,
                    ' while Kaidate=2 gives the short one.
                    If (TaiSinTokyu > 1 Or TaiHuTokyu > 1) And Kaidate = 1 Then
                        maincad.ToolStripStatusLabel1.Text = "　左クリック：編集柱指定　Shift+左クリック：通し柱指定"
                    Else
                        maincad.ToolStripStatusLabel1.Text = "　左クリック：編集柱指定"
                    End If
                ElseIf WorkSentakuSyile = 4 Then
                    maincad.ToolStripStatusLabel1.Text = "　編集梁を左クリック"
                ElseIf WorkSentakuSyile = 8 Then
                    maincad.ToolStripStatusLabel1.Text = "　編集床区画を左クリック"
                    maincad.床区画床剛性表示ToolStripMenuItem.Checked = False
                ElseIf WorkSentakuSyile = 9 Then
                    maincad.ToolStripStatusLabel1.Text = "　編集準耐力壁等を左クリック"
                ElseIf WorkSentakuSyile = 10 Then
                    maincad.ToolStripStatusLabel1.Text = "　左クリック:属性編集　右クリック：床数値移動"
                ElseIf WorkSentakuSyile = 11 Then
                    maincad.ToolStripStatusLabel1.Text = "　編集床剛性・火打梁を左クリック"
                End If
                ' This repeats the earlier re-enabling but omits DoEvents and Panel入力状態.
                maincad.ファイルToolStripMenuItem.Enabled = True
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
                maincad.GroupBox1.Enabled = True
                maincad.GroupBox2.Enabled = True
                maincad.ToolStrip1.Enabled = True
                maincad.TabControl1.Enabled = True
                maincad.Timer1.Enabled = False
                SentakuZumiChk = False
            End If
        End If

        '' 場所の記録
        If WorkSentakuSyile = 1 Then
            ' Each mode has a row in KoFormSettei, with column 0 holding Left and column 1 holding
            ' Top. Rows do not match mode numbers: mode 2 uses row 5, mode 8 uses row 9 and mode
            ' 13 uses row 16. Modes not listed, such as 5 or 7, record nothing.
            KoFormSettei(1, 0) = Me.Left
            KoFormSettei(1, 1) = Me.Top
        ElseIf WorkSentakuSyile = 0 Then
            KoFormSettei(0, 0) = Me.Left
            KoFormSettei(0, 1) = Me.Top
        ElseIf WorkSentakuSyile = 2 Then
            KoFormSettei(5, 0) = Me.Left
            KoFormSettei(5, 1) = Me.Top
        ElseIf WorkSentakuSyile = 3 Then
            KoFormSettei(2, 0) = Me.Left
            KoFormSettei(2, 1) = Me.Top
        ElseIf WorkSentakuSyile = 4 Then
            KoFormSettei(3, 0) = Me.Left
            KoFormSettei(3, 1) = Me.Top
        ElseIf WorkSentakuSyile = 6 Then
            KoFormSettei(4, 0) = Me.Left
            KoFormSettei(4, 1) = Me.Top
        ElseIf WorkSentakuSyile = 9 Then
            KoFormSettei(7, 0) = Me.Left
            KoFormSettei(7, 1) = Me.Top
        ElseIf WorkSentakuSyile = 10 Then
            KoFormSettei(6, 0) = Me.Left
            KoFormSettei(6, 1) = Me.Top
        ElseIf WorkSentakuSyile = 11 Then
            KoFormSettei(8, 0) = Me.Left
            KoFormSettei(8, 1) = Me.Top
        ElseIf WorkSentakuSyile = 8 Then
            KoFormSettei(9, 0) = Me.Left
            KoFormSettei(9, 1) = Me.Top
        ElseIf WorkSentakuSyile = 13 Then
            KoFormSettei(16, 0) = Me.Left
            KoFormSettei(16, 1) = Me.Top
        ElseIf WorkSentakuSyile = 12 Then
            KoFormSettei(17, 0) = Me.Left
            KoFormSettei(17, 1) = Me.Top
        End If

        ' zokuseihensyu1 is closed only when its flag says it is open.
        If ZokuseiHensyu1FormChk = True Then
            zokuseihensyu1.Close()
        End If

        '初期化
        YukaZokuSei = 0
        ' These selection counts and flags are zeroed so the next editing session starts from an
        ' empty selection.
        WWorkLine = 0
        SinWorkLine = 0
        SentakuKaku4Count = 0
        SentakuKaku3Count = 0
        SentakuTakakuYukaCount = 0
        ZokuseiHensyuFormChk = False
        Check仕様読込.Checked = False    '仕様読込は閉じると外れる（SiyoYomikomiChk も戻る）

        If WorkStyle = 112 Then
            ' IdoHukusyaChk is cleared only for WorkStyle 112.
            IdoHukusyaChk = False
        End If
        '自動保存
        If JidoHozonChk = True Then
            ' Timer2 follows JidoHozonChk on every close, whichever branch ran above.
            maincad.Timer2.Enabled = True
        Else
            maincad.Timer2.Enabled = False
        End If
        ' The redraw comes last, after all selection state has been reset, so the screen shows the
        ' cleared state.
        maincad.GamenSaihyoji()
    End Sub

    Private Sub 回転値算定()
        Dim XIX As Object
        Dim XAX As Object
        Dim XID As Integer

        Dim Pi As Object
        Dim Pi180 As Object

        ' Pi and Pi180 are late-bound Objects under Option Strict Off, and Pi is a truncated
        ' constant.
        Pi = 3.14159265
        Pi180 = Pi / 180

        ' ZahyoHenko runs before WWork is read. The corners are then stored as x,y pairs in row 1:
        ' (WWork(0),WWork(3)), (WWork(1),WWork(3)), (WWork(1),WWork(2)), (WWork(0),WWork(2)).
        ZahyoHenko()

        '座標変換
        KaitenKeisan(1, 0) = WWork(0)
        KaitenKeisan(1, 1) = WWork(3)
        KaitenKeisan(1, 2) = WWork(1)
        KaitenKeisan(1, 3) = WWork(3)
        KaitenKeisan(1, 4) = WWork(1)
        KaitenKeisan(1, 5) = WWork(2)
        KaitenKeisan(1, 6) = WWork(0)
        KaitenKeisan(1, 7) = WWork(2)

        '回転値の呼び出し( -90 < θ <90 )

        If Text回転角度.Text = "" Then
            ' The angle must lie strictly between -90 and 90 degrees. An empty box becomes 0. "45"
            ' gives 45, while "90" or "-120" reset to 0 and the box is rewritten. Non-numeric text
            ' gives 0 through Val.
            HooiKaiten = 0
            Text回転角度.Text = ("0")
        ElseIf Val(Text回転角度.Text) > -90 And Val(Text回転角度.Text) < 90 Then
            HooiKaiten = Val(Text回転角度.Text)
            Text回転角度.Text = (HooiKaiten)
        Else
            HooiKaiten = 0
            Text回転角度.Text = (HooiKaiten)
        End If

        '回転値角度による計算
        XIX = HooiKaiten * Pi180
        ' The angle is converted from degrees to radians. XIX is then reused to hold the sine, so
        ' the cosine must be taken first.
        XAX = Math.Cos(XIX)
        XIX = Math.Sin(XIX)

        '回転後の座標設定
        XID = 0
        Do
            ' Each corner is rotated about the origin: x' = x·cos − y·sin and y' = x·sin + y·cos.
            ' XID runs from 0 to 3 for the four corners. At 30°, the corner (10,0) becomes (8.66,
            ' 5).
            KaitenKeisan(0, XID * 2) = (KaitenKeisan(1, XID * 2) * XAX) - (KaitenKeisan(1, XID * 2 + 1) * XIX)
            KaitenKeisan(0, XID * 2 + 1) = (KaitenKeisan(1, XID * 2) * XIX) + (KaitenKeisan(1, XID * 2 + 1) * XAX)
            XID = XID + 1
        Loop Until XID > 3

        'データーセット
        SutiNyurokuData(17) = HooiKaiten
        ' Slot 17 keeps the accepted angle, and slots 18 and 19 keep the entered X and Y lengths.
        ' Non-numeric text is stored as 0.
        SutiNyurokuData(18) = Val(TextＸ方向長.Text)
        SutiNyurokuData(19) = Val(TextＹ方向長.Text)


        ' The rotated corners are copied to SutiNyurokuZahyo rows 0 to 3 in the same order they
        ' were built.
        SutiNyurokuZahyo(0, 0) = KaitenKeisan(0, 0)
        SutiNyurokuZahyo(0, 1) = KaitenKeisan(0, 1)
        SutiNyurokuZahyo(1, 0) = KaitenKeisan(0, 2)
        SutiNyurokuZahyo(1, 1) = KaitenKeisan(0, 3)
        SutiNyurokuZahyo(2, 0) = KaitenKeisan(0, 4)
        SutiNyurokuZahyo(2, 1) = KaitenKeisan(0, 5)
        SutiNyurokuZahyo(3, 0) = KaitenKeisan(0, 6)
        SutiNyurokuZahyo(3, 1) = KaitenKeisan(0, 7)

    End Sub
   
End Class
