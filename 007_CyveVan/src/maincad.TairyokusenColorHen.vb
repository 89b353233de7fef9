' Hit-tests a mouse position (WX, WY) against the text label of each grid line in SinData. Both
' routines rebuild every label's text and box in the same way. TairyokusenColorHen toggles the
' clicked line's selection state in column 8 between 0, the current Kaisu value and the combined
' value 5. TairyokusenZokuHen instead locks the rest of the form and opens zokuseihensyu1 for the
' clicked line. Both depend on form-level state: scaleFactor, GentenX, GentenY and ScaleHyoji fix
' the visible area, gM is used for measuring, and WX, WY and Kaisu are read as they stand; a hit
' sets HozonCHK to True.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports Microsoft.Win32
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "Private Declarations"
#End Region

    ''' <summary>
    ''' Walks rows 1 to SinCount and updates columns 8, 10 and 11 of each row whose label box
    ''' contains WX and WY, so several rows can change in one call if their boxes overlap the point.
    ''' </summary>
    Private Sub TairyokusenColorHen()

        Dim ZokuseiPen(4) As Integer
        Dim Fon As Font
        Dim by1, by2, i As Integer
        Dim FontSize As Integer
        ' Font size is 300 up to a scaleFactor of 0.04 and shrinks in inverse proportion above it:
        ' a scaleFactor of 0.08 gives Fix(300 * 0.04 / 0.08) = 150. The measured box sizes below
        ' follow this size directly.
        FontSize = 300
        If scaleFactor > 0.04 Then
            FontSize = Fix(FontSize * 0.04 / scaleFactor)
        End If
        Fon = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Bold)
        Dim mx As Single, mz As Single
        Dim sf As New System.Drawing.StringFormat
        ' Nothing is tested when SinCount is 0, and rows start at 1, so row 0 of SinData is not
        ' visited here.
        If SinCount <> 0 Then
            For i = 1 To SinCount
                Dim mojisize1 As SizeF
                Dim gstring As String, gOes As Integer, gOeh As Integer
                ' gstring briefly holds the visible width in model units (board pixels divided by
                ' scaleFactor) before it is reused for the label text, and h is the visible
                ' height. With GentenX and GentenY shifting the centre, gOes is the left edge and
                ' by2 the bottom edge; a width of 20000 with GentenX 0 gives gOes = -10000.
                gstring = Int(main_bord.Width / scaleFactor)
                h = Int(main_bord.Height / scaleFactor)
                gOes = Int((-gstring / 2) - (gstring * GentenX))
                gOeh = Int((gstring / 2) - (gstring * GentenX))
                by1 = Int((h / 2) + (h * GentenY))
                by2 = Int((-h / 2) + (h * GentenY))
                ' Each ScaleHyoji value from 0 to 4 has its own scaleFactor limit, rising from
                ' 0.04 to 0.06. At or below that limit, the left and bottom edges move inward by
                ' 45 / scaleFactor, so at scaleFactor 0.03 they shift by 1500 units; above the
                ' limit the jump keeps the raw edges. Any other ScaleHyoji value always gets the
                ' shift.
                If ScaleHyoji = 0 And scaleFactor > 0.04 Then GoTo Loop507
                If ScaleHyoji = 1 And scaleFactor > 0.045 Then GoTo Loop507
                If ScaleHyoji = 2 And scaleFactor > 0.05 Then GoTo Loop507
                If ScaleHyoji = 3 And scaleFactor > 0.055 Then GoTo Loop507
                If ScaleHyoji = 4 And scaleFactor > 0.06 Then GoTo Loop507
                gOes = Int(gOes + 45 / scaleFactor)
                by2 = Int(by2 + 45 / scaleFactor)
' Column 0 gives the line direction: rows with 1 have labels just above the bottom edge, rows with
' 2 have labels at the left edge, and any other value is skipped.
Loop507:        If SinData(i, 0) = 1 Then

                    ' Label text follows the menu choice in priority order. First come custom
                    ' names from column 18, where the text "0" means no label. Next is the default
                    ' X plus the number in column 9, and after that the XJikumei mode. The
                    ' measured width below depends on this text.
                    If 任意軸名ToolStripMenuItem.Checked = True Then
                        If SinData(i, 18) = "0" Then
                            gstring = ""
                        Else
                            gstring = SinData(i, 18)
                        End If
                    Else
                        If デフォルトToolStripMenuItem.Checked = True Then
                            gstring = "X" & SinData(i, 9)
                        Else
                            If XJikumei = 0 Then
                                gstring = "X" & SinData(i, 9)
                            Else
                                If XJikumei = 3 Then
                                    gstring = SinData(i, 9)
                                Else
                                    ' JikumeiHoko and JikumeiSuji are set before JikumeiHenko is
                                    ' called and JikuNameHen is read after it, so this order of
                                    ' steps matters.
                                    JikumeiHoko = 1
                                    JikumeiSuji = SinData(i, 9)
                                    Call JikumeiHenko()
                                    gstring = JikuNameHen
                                End If
                            End If
                        End If
                    End If
                    ' The two ScaleTransform(1, -1) calls cancel each other and leave gM's
                    ' transform as it was; only the MeasureString between them runs under the
                    ' flipped Y axis, so the calls must stay paired.
                    gM.ScaleTransform(1, -1)     '縦横比1:1, Y軸反転
                    mojisize1 = gM.MeasureString(gstring, Fon, 4000, sf)
                    ' The box is centred on the line's X coordinate from column 1, and mz is the
                    ' negated top of a box whose bottom sits 200 units above by2.
                    mx = Int(Val(SinData(i, 1))) - Math.Round(mojisize1.Width / 2, 0)
                    mz = -by2 - Math.Round(mojisize1.Height, 0) - 200
                    gM.ScaleTransform(1, -1)     '縦横比1:1, Y軸反転

                    ' Hit test in model coordinates with inclusive edges. With by2 = -5000 and a
                    ' label height of 300, -mz is -4500, so WY must lie between -4800 and -4500
                    ' and WX within the measured width around the line.
                    If WY >= (-mz - mojisize1.Height) And WY <= -mz _
                       And WX >= mx And WX <= mx + mojisize1.Width Then

                        ' Column 8 works as a two-flag state: 0 for none, 1 or 2 for one Kaisu
                        ' value, and 5 for both. Clicking with the same Kaisu clears it along with
                        ' columns 10 and 11. Clicking a 5 removes only the current Kaisu's flag
                        ' and its column (10 for Kaisu 1, 11 for Kaisu 2). Clicking a 1 with Kaisu
                        ' 2, or a 2 with Kaisu 1, gives 5.
                        If SinData(i, 8) = Kaisu Then
                            SinData(i, 8) = 0
                            SinData(i, 10) = 0
                            SinData(i, 11) = 0
                        ElseIf SinData(i, 8) = 5 Then
                            If Kaisu = 1 Then
                                SinData(i, 8) = 2
                                SinData(i, 10) = 0
                            ElseIf Kaisu = 2 Then
                                SinData(i, 8) = 1
                                SinData(i, 11) = 0
                            End If
                        ElseIf SinData(i, 8) = 1 And Kaisu = 2 Then
                            SinData(i, 8) = 5
                        ElseIf SinData(i, 8) = 2 And Kaisu = 1 Then
                            SinData(i, 8) = 5
                        Else
                            ' Any other state, including 0, is overwritten by Kaisu; if Kaisu is
                            ' neither 1 nor 2, a state of 5 passes through the branch above
                            ' unchanged.
                            SinData(i, 8) = Kaisu
                        End If
                        ' Set only on a hit, so a click outside every label leaves HozonCHK as it
                        ' was.
                        HozonCHK = True
                    End If

                ElseIf SinData(i, 0) = 2 Then

                    ' Y-line text uses the same priority as X lines, with the prefix Y, the
                    ' YJikumei mode and JikumeiHoko 2.
                    If 任意軸名ToolStripMenuItem.Checked = True Then
                        If SinData(i, 18) = "0" Then
                            gstring = ""
                        Else
                            gstring = SinData(i, 18)
                        End If
                    Else
                        If デフォルトToolStripMenuItem.Checked = True Then
                            gstring = "Y" & SinData(i, 9)
                        Else
                            If YJikumei = 0 Then
                                gstring = "Y" & SinData(i, 9)
                            Else
                                If YJikumei = 3 Then
                                    gstring = SinData(i, 9)
                                Else
                                    JikumeiHoko = 2
                                    JikumeiSuji = SinData(i, 9)
                                    Call JikumeiHenko()
                                    gstring = JikuNameHen
                                End If
                            End If
                        End If
                    End If

                    gM.ScaleTransform(1, -1)     '縦横比1:1, Y軸反転
                    mojisize1 = gM.MeasureString(gstring, Fon, 4000, sf)
                    ' Y-line labels start 100 units right of gOes, which already includes any
                    ' ScaleHyoji shift, and are centred vertically on the line's Y coordinate from
                    ' column 2.
                    mx = gOes + 100
                    mz = -Int(Val(SinData(i, 2))) - Math.Round(mojisize1.Height / 2, 0)
                    gM.ScaleTransform(1, -1)     '縦横比1:1, Y軸反転

                    If WY >= (-mz - mojisize1.Height) And WY <= -mz And WX >= mx And WX <= mx + mojisize1.Width Then

                        If SinData(i, 8) = Kaisu Then
                            SinData(i, 8) = 0
                            SinData(i, 10) = 0
                            SinData(i, 11) = 0
                        ElseIf SinData(i, 8) = 5 Then
                            If Kaisu = 1 Then
                                SinData(i, 8) = 2
                                SinData(i, 10) = 0
                            ElseIf Kaisu = 2 Then
                                SinData(i, 8) = 1
                                SinData(i, 11) = 0
                            End If
                        ElseIf SinData(i, 8) = 1 And Kaisu = 2 Then
                            SinData(i, 8) = 5
                        ElseIf SinData(i, 8) = 2 And Kaisu = 1 Then
                            SinData(i, 8) = 5
                        Else
                            SinData(i, 8) = Kaisu
                        End If
                        HozonCHK = True
                    End If

                End If

            Next i
        End If
        ' The font and StringFormat are created on each call and released here; no branch leaves
        ' this method early, so every path reaches this point.
        Fon.Dispose()
        sf.Dispose()
    End Sub

    ''' <summary>
    ''' Uses the same label boxes as TairyokusenColorHen, but a hit opens zokuseihensyu1 for that
    ''' row instead of toggling its state. The row must already be selected for the current Kaisu,
    ''' unless it is an outermost line while NanameSinCount is positive.
    ''' </summary>
    Private Sub TairyokusenZokuHen()
        Dim hka, hki, hao, hkiro As Integer

        Dim ZokuseiPen(4) As Integer
        Dim Fon As Font

        Dim by1, by2, i, k As Integer
        Dim FontSize As Integer
        FontSize = 300
        If scaleFactor > 0.04 Then
            FontSize = Fix(FontSize * 0.04 / scaleFactor)
        End If
        Fon = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Bold)
        Dim mx As Single, mz As Single
        Dim sf As New System.Drawing.StringFormat
        ' hka and hki hold the smallest and largest X-line coordinates, and hao and hkiro do the
        ' same for Y lines; they are recomputed on each hit.
        hka = 0
        hao = 0
        hki = 0
        hkiro = 0
        If SinCount <> 0 Then
            For i = 1 To SinCount
                Dim mojisize1 As SizeF
                Dim gstring As String, gOes As Integer, gOeh As Integer
                gstring = Int(main_bord.Width / scaleFactor)
                h = Int(main_bord.Height / scaleFactor)
                gOes = Int((-gstring / 2) - (gstring * GentenX))
                gOeh = Int((gstring / 2) - (gstring * GentenX))
                by1 = Int((h / 2) + (h * GentenY))
                by2 = Int((-h / 2) + (h * GentenY))
                ' The edge shift matches TairyokusenColorHen, so both routines test identical
                ' label boxes.
                If ScaleHyoji = 0 And scaleFactor > 0.04 Then GoTo Loop507
                If ScaleHyoji = 1 And scaleFactor > 0.045 Then GoTo Loop507
                If ScaleHyoji = 2 And scaleFactor > 0.05 Then GoTo Loop507
                If ScaleHyoji = 3 And scaleFactor > 0.055 Then GoTo Loop507
                If ScaleHyoji = 4 And scaleFactor > 0.06 Then GoTo Loop507
                gOes = Int(gOes + 45 / scaleFactor)
                by2 = Int(by2 + 45 / scaleFactor)
Loop507:        If SinData(i, 0) = 1 Then
                    If 任意軸名ToolStripMenuItem.Checked = True Then
                        If SinData(i, 18) = "0" Then
                            gstring = ""
                        Else
                            gstring = SinData(i, 18)
                        End If
                    Else
                        If デフォルトToolStripMenuItem.Checked = True Then
                            gstring = "X" & SinData(i, 9)
                        Else
                            If XJikumei = 0 Then
                                gstring = "X" & SinData(i, 9)
                            Else
                                If XJikumei = 3 Then
                                    gstring = SinData(i, 9)
                                Else
                                    JikumeiHoko = 1
                                    JikumeiSuji = SinData(i, 9)
                                    Call JikumeiHenko()
                                    gstring = JikuNameHen
                                End If
                            End If
                        End If
                    End If

                    gM.ScaleTransform(1, -1)     '縦横比1:1, Y軸反転
                    mojisize1 = gM.MeasureString(gstring, Fon, 4000, sf)
                    mx = Int(Val(SinData(i, 1))) - Math.Round(mojisize1.Width / 2, 0)
                    mz = -by2 - Math.Round(mojisize1.Height, 0) - 200
                    gM.ScaleTransform(1, -1)     '縦横比1:1, Y軸反転

                    If WY >= (-mz - mojisize1.Height) And WY <= -mz _
                       And WX >= mx And WX <= mx + mojisize1.Width Then

                        ' When NanameSinCount is positive, an outermost X line (the smallest or
                        ' largest column 1 value among X rows) skips the selection check. With X
                        ' lines at 0, 6000 and 12000, clicking 0 or 12000 jumps to Loop508 with
                        ' GaisyuSinChk True, while 6000 leaves it False. When NanameSinCount is 0,
                        ' GaisyuSinChk keeps its previous value.
                        If NanameSinCount > 0 Then
                            GaisyuSinChk = False
                            ' -500000 marks the range as not yet set, so the first X row found
                            ' seeds both the minimum and the maximum.
                            hka = -500000
                            hki = -500000
                            For k = 1 To SinCount
                                If SinData(k, 0) = 1 Then
                                    If hka = -500000 Then
                                        hka = SinData(k, 1)
                                        hki = SinData(k, 1)
                                    Else
                                        If hka > SinData(k, 1) Then
                                            hka = SinData(k, 1)
                                        End If
                                        If hki < SinData(k, 1) Then
                                            hki = SinData(k, 1)
                                        End If
                                    End If
                                End If
                            Next k
                            If hka = SinData(i, 1) Or hki = SinData(i, 1) Then
                                GaisyuSinChk = True
                                GoTo Loop508
                            End If
                        End If

                        ' A row not selected for the current Kaisu (neither equal to it nor 5)
                        ' ends the whole loop, so no editor opens and later rows are not examined.
                        ' The If/ElseIf that follows has empty bodies and changes nothing.
                        If SinData(i, 8) <> Kaisu And SinData(i, 8) <> 5 Then Exit For
                        If Kaisu = 1 And SinData(i, 10) <> 1 Then
                        ElseIf Kaisu = 2 And SinData(i, 11) <> 1 Then
                        End If
' WWorkLine records the row handed to the editor. The menus, panels, toolbar and drawing board are
' then disabled, because Show does not block and the form would otherwise stay usable while
' zokuseihensyu1 is open.
Loop508:                WWorkLine = i

                        ファイルToolStripMenuItem.Enabled = False
                        読込履歴ToolStripMenuItem.Enabled = False
                        編集ToolStripMenuItem.Enabled = False
                        通り芯編集ToolStripMenuItem.Enabled = False
                        表示ToolStripMenuItem.Enabled = False
                        印刷ToolStripMenuItem.Enabled = False
                        ツールToolStripMenuItem.Enabled = False
                        環境設定ToolStripMenuItem.Enabled = False
                        ヘルプToolStripMenuItem.Enabled = False

                        ' DoEvents processes pending window messages after the menus are disabled
                        ' and before the rest of the form is.
                        System.Windows.Forms.Application.DoEvents()

                        Panel入力状態.Enabled = False
                        GroupBox1.Enabled = False
                        GroupBox2.Enabled = False
                        ToolStrip1.Enabled = False
                        main_bord.Enabled = False

                        ' FromZokuseiHensyu1 is set to 2 before Show. HozonCHK becomes True as
                        ' soon as the editor opens, whether or not anything is then changed there.
                        FromZokuseiHensyu1 = 2
                        HozonCHK = True
                        ' The loop goes on after Show, so a later row whose label also contains
                        ' the point repeats these steps.
                        zokuseihensyu1.Show()
                    End If

                ElseIf SinData(i, 0) = 2 Then

                    If 任意軸名ToolStripMenuItem.Checked = True Then
                        If SinData(i, 18) = "0" Then
                            gstring = ""
                        Else
                            gstring = SinData(i, 18)
                        End If
                    Else
                        If デフォルトToolStripMenuItem.Checked = True Then
                            gstring = "Y" & SinData(i, 9)
                        Else
                            If YJikumei = 0 Then
                                gstring = "Y" & SinData(i, 9)
                            Else
                                If YJikumei = 3 Then
                                    gstring = SinData(i, 9)
                                Else
                                    JikumeiHoko = 2
                                    JikumeiSuji = SinData(i, 9)
                                    Call JikumeiHenko()
                                    gstring = JikuNameHen
                                End If
                            End If
                        End If
                    End If

                    gM.ScaleTransform(1, -1)     '縦横比1:1, Y軸反転
                    mojisize1 = gM.MeasureString(gstring, Fon, 4000, sf)
                    mx = gOes + 100
                    mz = -Int(Val(SinData(i, 2))) - Math.Round(mojisize1.Height / 2, 0)
                    gM.ScaleTransform(1, -1)     '縦横比1:1, Y軸反転

                    If WY >= (-mz - mojisize1.Height) And WY <= -mz And WX >= mx And WX <= mx + mojisize1.Width Then

                        ' Same outermost test for Y lines: it reads column 2 of every row whose
                        ' column 0 is 2, with hao as the minimum and hkiro as the maximum.
                        If NanameSinCount > 0 Then
                            GaisyuSinChk = False
                            hao = -500000
                            hkiro = -500000
                            For k = 1 To SinCount
                                If SinData(k, 0) = 2 Then
                                    If hao = -500000 Then
                                        hao = SinData(k, 2)
                                        hkiro = SinData(k, 2)
                                    Else
                                        If hao > SinData(k, 2) Then
                                            hao = SinData(k, 2)
                                        End If
                                        If hkiro < SinData(k, 2) Then
                                            hkiro = SinData(k, 2)
                                        End If
                                    End If
                                End If
                            Next k
                            If hao = SinData(i, 2) Or hkiro = SinData(i, 2) Then
                                GaisyuSinChk = True
                                GoTo Loop509
                            End If
                        End If

                        ' Same selection check as for X lines: an unselected row ends the loop
                        ' without opening the editor.
                        If SinData(i, 8) <> Kaisu And SinData(i, 8) <> 5 Then Exit For
                        If Kaisu = 1 And SinData(i, 10) <> 1 Then
                        ElseIf Kaisu = 2 And SinData(i, 11) <> 1 Then
                        End If
' Reached either directly from the outermost-line test or after the selection check; the locking
' and the editor launch match the X-line branch.
Loop509:                WWorkLine = i
                        ファイルToolStripMenuItem.Enabled = False
                        読込履歴ToolStripMenuItem.Enabled = False
                        編集ToolStripMenuItem.Enabled = False
                        通り芯編集ToolStripMenuItem.Enabled = False
                        表示ToolStripMenuItem.Enabled = False
                        印刷ToolStripMenuItem.Enabled = False
                        ツールToolStripMenuItem.Enabled = False
                        環境設定ToolStripMenuItem.Enabled = False
                        ヘルプToolStripMenuItem.Enabled = False

                        System.Windows.Forms.Application.DoEvents()

                        Panel入力状態.Enabled = False
                        GroupBox1.Enabled = False
                        GroupBox2.Enabled = False
                        ToolStrip1.Enabled = False
                        main_bord.Enabled = False
                        FromZokuseiHensyu1 = 2
                        HozonCHK = True
                        zokuseihensyu1.Show()
                    End If

                End If

            Next i
        End If
        ' Also reached after Exit For, so the font and format are released on every path.
        Fon.Dispose()
        sf.Dispose()
    End Sub

End Class
