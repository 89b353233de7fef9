' The Load handler sets up this form in one of four modes chosen by the shared value KekkaFormChk:
' mode 0 computes (or reuses) the joint-hardware result grids and sizes the drawing area, mode 1
' sets PTypeChk from helper processes or stored key values and then scans the model data to drive
' the wall-line and floor views, and modes 2 and 3 size a fixed window and fill a list. Nearly all
' state lives in shared globals (grids, counts, flags such as SetugoKekkaKeisanCHK and PTypeChk),
' so results persist between openings of the form. Saved window geometry comes from
' SetugoKekkaGamen, where 0 means fall back to maincad's bounds. Unless an earlier Exit Sub
' returns first, the handler ends with a check of helper processes or a stored key and closes the
' form when PTypeChk is not 1 and that check fails.
Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Several paths leave through Exit Sub (the missing wall-line warning, the floor path without
    ''' a floor-ratio calculation), and each of those skips the closing check at the end.
    ''' </summary>
    Private Sub SetugoKekka_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' With maincad's Timer2 disabled first, its ticks cannot run while this handler works,
        ' including during the DoEvents calls below.
        maincad.Timer2.Enabled = False

        ' This first pass sets geometry only for mode 1; mode 0 gets its geometry later, after the
        ' picture size is known.
        If KekkaFormChk = 0 Then
            '性能表示計算からの結果表示

        ElseIf KekkaFormChk = 1 Then
            '入力解析結果
            If maincad.WindowState = FormWindowState.Normal Then
                ' Row 1 of SetugoKekkaGamen holds the saved width, height, left and top for mode 1
                ' in columns 1 to 4, and 0 means none was saved; e.g. SetugoKekkaGamen(1, 1) = 0
                ' with maincad.Width = 1024 gives a width of 1024.
                If SetugoKekkaGamen(1, 1) = 0 Then
                    Me.Width = maincad.Width
                Else
                    Me.Width = SetugoKekkaGamen(1, 1)
                End If
                If SetugoKekkaGamen(1, 2) = 0 Then
                    Me.Height = maincad.Height
                Else
                    Me.Height = SetugoKekkaGamen(1, 2)
                End If
                If SetugoKekkaGamen(1, 3) = 0 Then
                    Me.Left = maincad.Left
                Else
                    Me.Left = SetugoKekkaGamen(1, 3)
                End If
                If SetugoKekkaGamen(1, 4) = 0 Then
                    Me.Top = maincad.Top
                Else
                    Me.Top = SetugoKekkaGamen(1, 4)
                End If
            Else
                ' When maincad is not Normal, the bounds come from KankyoSettei(0..3) as left,
                ' top, width and height, and the form is then maximized, so these become the
                ' bounds it restores to.
                Me.Left = KankyoSettei(0)
                Me.Top = KankyoSettei(1)
                Me.Width = KankyoSettei(2)
                Me.Height = KankyoSettei(3)
                Me.WindowState = FormWindowState.Maximized
            End If
        End If


        ' The flag is set before any early exit below, so it stays True even if the handler
        ' returns early.
        SetugoKekkaFormChk = True
        Me.PictureBox1.BackColor = Color.White

        ' Mode 0 shows the joint result table, hides GroupBox1 and sets the window caption.
        If KekkaFormChk = 0 Then
            GroupBox1.Visible = False
            Me.Text = "接合結果一覧"
            ' Kaidate = 0 disables Radio２階 and Kaidate = 1 shows Button２階からの補正; the button's Top
            ' is fixed at 63 in both cases.
            If Kaidate = 0 Then
                Me.Radio２階.Enabled = False
            End If
            If Kaidate = 1 Then
                Me.Button２階からの補正.Visible = True
            End If
            Me.Button２階からの補正.Top = 63
            Dim ix, iy As Integer

            Cursor.Current = Cursors.WaitCursor
            ' SetugoKekkaKeisanCHK caches the calculation: once it is set True further down, later
            ' openings skip the recalculation and reuse the shared grids, and SudoriChk records
            ' which path was taken.
            If SetugoKekkaKeisanCHK = False Then

                ' The eleven result grids are cleared over indices 0 to 52 in both dimensions, so
                ' each must have at least 53 by 53 elements, and no value from an earlier run
                ' survives into the new calculation.
                For ix = 0 To 52
                    For iy = 0 To 52
                        SetugoKekka1(ix, iy) = ""
                        SetugoKekka2(ix, iy) = ""
                        Hyo3Kekka1(ix, iy) = ""
                        Hyo3Kekka2(ix, iy) = ""

                        ToshiHasira(ix, iy) = ""
                        SumiHashira1(ix, iy) = ""
                        SumiHashira2(ix, iy) = ""

                        KanaNyuroku1(ix, iy) = ""
                        KanaNyuroku2(ix, iy) = ""

                        NchiNyuroku1(ix, iy) = ""
                        NchiNyuroku2(ix, iy) = ""
                    Next iy
                Next ix
                maincad.ProgressBar進捗.Value = 10

                ' Nchi50upChk is reset before the calculation so that it reflects only this run.
                Nchi50upChk = False
                ' The steps run in a fixed order (ZahyoSantei, X direction, Y direction, diagonal,
                ' then KanamonoKAZU), and the progress bar advances through 10, 20, 40, 60, 80 and
                ' 100 to match.
                Call ZahyoSantei()

                maincad.Label進捗.Text = "Ｘ方向接合金物Ｎ値計算"
                maincad.ProgressBar進捗.Value = 20
                ' DoEvents lets the label and bar repaint before each long call; it also handles
                ' any other pending UI messages at that point.
                System.Windows.Forms.Application.DoEvents()
                Call XhokoJiku()
                maincad.Label進捗.Text = "Ｙ方向接合金物Ｎ値計算"
                maincad.ProgressBar進捗.Value = 40
                System.Windows.Forms.Application.DoEvents()
                Call YhokoJiku()
                maincad.Label進捗.Text = "斜め軸接合金物Ｎ値計算"
                maincad.ProgressBar進捗.Value = 60
                System.Windows.Forms.Application.DoEvents()
                Call NhokoJiku()
                maincad.Label進捗.Text = "接合金物の決定"
                maincad.ProgressBar進捗.Value = 80
                System.Windows.Forms.Application.DoEvents()
                Call KanamonoKAZU()

                maincad.ProgressBar進捗.Value = 100

                ' SudoriChk is False after a fresh calculation and True when cached results were
                ' reused.
                SudoriChk = False
            Else
                SudoriChk = True
            End If
            ' Below 16 columns the width stays at 780; otherwise it is 100 + (count + 2) * 40,
            ' e.g. HyoList1Count = 20 gives 100 + 22 * 40 = 980, and at 16 it is already 820.
            If HyoList1Count < 16 Then
                Me.PictureBox1.Width = 780
            Else
                Me.PictureBox1.Width = 100 + (HyoList1Count + 2) * 40
            End If
            ' The height grows 34 per row, e.g. HyoList2Count = 10 gives 67 + 11 * 34 + 17 + 40 =
            ' 498.
            Me.PictureBox1.Height = 67 + (HyoList2Count + 1) * 34 + 17 + 40

            ' Row 0 of SetugoKekkaGamen holds mode 0's saved geometry, with the same
            ' zero-means-maincad rule as row 1.
            If maincad.WindowState = FormWindowState.Normal Then
                If SetugoKekkaGamen(0, 1) = 0 Then
                    Me.Width = maincad.Width
                Else
                    Me.Width = SetugoKekkaGamen(0, 1)
                End If
                If SetugoKekkaGamen(0, 2) = 0 Then
                    Me.Height = maincad.Height
                Else
                    Me.Height = SetugoKekkaGamen(0, 2)
                End If
                If SetugoKekkaGamen(0, 3) = 0 Then
                    Me.Left = maincad.Left
                Else
                    Me.Left = SetugoKekkaGamen(0, 3)
                End If
                If SetugoKekkaGamen(0, 4) = 0 Then
                    Me.Top = maincad.Top
                Else
                    Me.Top = SetugoKekkaGamen(0, 4)
                End If
            Else
                Me.Left = KankyoSettei(0)
                Me.Top = KankyoSettei(1)
                Me.Width = KankyoSettei(2)
                Me.Height = KankyoSettei(3)
                Me.WindowState = FormWindowState.Maximized
            End If

            ' The progress panel is hidden and the cache flag is set only after the whole
            ' calculation path has finished.
            maincad.Panel進捗.Visible = False
            SetugoKekkaKeisanCHK = True
            Cursor.Current = Cursors.Default

            ' The Popup flat style marks the selected floor button, and the other button goes back
            ' to Standard.
            Me.Radio１階.Checked = True
            Me.Radio１階.FlatStyle = FlatStyle.Popup
            Me.Radio２階.FlatStyle = FlatStyle.Standard



        ElseIf KekkaFormChk = 1 Then

            ' Unless PTypeChk is already 1, it is set from one of two sources: if any of the three
            ' helper executables sits beside the application, from a work file plus a running
            ' helper process; otherwise, from values in the user settings and the registry.
            If PTypeChk <> 1 Then
                If Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then


                    ' The work file is read as three lines: a mode name, then USBID, then a date;
                    ' the file is closed before the process scan.
                    If Dir(TempPath & "ka5work.DAT") <> "" Then
                        Dim line As String
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        line = LineInput(fileNO) : USBID = LineInput(fileNO)
                        Dim dat1 As Date
                        dat1 = LineInput(fileNO)

                        FileClose(fileNO)
                        Dim p As Process
                        ' Each mode name pairs with one helper process name: if that process is
                        ' running and dat1 differs from Datechk by less than one day as DateDiff
                        ' counts it, PTypeChk gets a fixed code, and if the dates differ more, the
                        ' form is closed; if the process is not running, PTypeChk becomes 1.
                        If line = "一般壁量計算" Then
                            '一般壁量計算
                            For Each p In System.Diagnostics.Process.GetProcesses
                                If p.ProcessName = "Ka5HspCk1" Then

                                    If Math.Abs(DateDiff("d", Datechk, dat1)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        ' Me.Close does not end this handler, so the statements
                                        ' after it still run.
                                        Me.Close()
                                    End If
                                    ' The GoTo leaves the loop at the first match and jumps past
                                    ' the fallback PTypeChk = 1.
                                    GoTo step1
                                End If
                            Next
                            PTypeChk = 1
step1:
                        ElseIf line = "一般壁量計算Pro" Then
                            '一般壁量計算
                            For Each p In System.Diagnostics.Process.GetProcesses
                                If p.ProcessName = "Ka5HspCk3" Then

                                    If Math.Abs(DateDiff("d", Datechk, dat1)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo step2
                                End If
                            Next
                            PTypeChk = 1
step2:
                        ElseIf line = "性能表示計算" Then
                            For Each p In System.Diagnostics.Process.GetProcesses
                                If p.ProcessName = "Ka5HspCk2" Then

                                    If Math.Abs(DateDiff("d", Datechk, dat1)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo step3
                                End If
                            Next
                            PTypeChk = 1
step3:
                        Else
                            ' An unrecognised mode line, like a missing work file, leaves PTypeChk
                            ' at 1.
                            PTypeChk = 1
                        End If

                    Else
                        PTypeChk = 1
                    End If
                Else


                    ' GetSetting returns an empty string when nothing is stored, so decoding is
                    ' skipped; otherwise the value is Base64-decoded and read as UTF-8, and text
                    ' that is not valid Base64 makes FromBase64String throw.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)

                    If PASSWORD1 = "" Then
                    Else
                        Dim buf As Byte()
                        buf = System.Convert.FromBase64String(PASSWORD1)
                        PASSWORD1 = System.Text.Encoding.UTF8.GetString(buf)
                    End If

                    '修正プロダクトキー対応①↓
                    Time_PASSWORD1(0) = ""
                    ' Time_PASSWORD1(0) is built from the middle two characters (positions 2 and
                    ' 3) of each four-character setting Ktsc01 to Ktsc04, in order; any value that
                    ' is not exactly four characters long adds nothing.
                    Dim CHK As String
                    CHK = GetSetting("CyveVan", "Settei", "Ktsc01")

                    If Len(CHK) = 4 Then
                        Time_PASSWORD1(0) = Mid(CHK, 2, 2)
                    End If

                    CHK = GetSetting("CyveVan", "Settei", "Ktsc02")
                    If Len(CHK) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(CHK, 2, 2)
                    End If

                    CHK = GetSetting("CyveVan", "Settei", "Ktsc03")
                    If Len(CHK) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(CHK, 2, 2)
                    End If

                    CHK = GetSetting("CyveVan", "Settei", "Ktsc04")
                    If Len(CHK) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(CHK, 2, 2)
                    End If
                    '修正プロダクトキー対応①↑

                    '修正プロダクトキー対応②↓

                    Time_PASSWORD1(3) = ""
                    Dim tmp1 As Microsoft.Win32.RegistryKey
                    tmp1 = Microsoft.Win32.Registry.CurrentUser
                    ' OpenSubKey returns Nothing when the subkey is absent, and in that case
                    ' Time_PASSWORD1(3) and Time_PASSWORD1(2) stay empty.
                    tmp1 = tmp1.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""

                    If tmp1 Is Nothing Then
                    Else
                        ' ProNo01 to ProNo04 go into Time_PASSWORD1(3) by the same rule: exactly
                        ' four characters, middle two kept.
                        CHK = tmp1.GetValue("ProNo01")
                        If Len(CHK) = 4 Then
                            Time_PASSWORD1(3) = Mid(CHK, 2, 2)
                        End If

                        CHK = tmp1.GetValue("ProNo02")
                        If Len(CHK) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(CHK, 2, 2)
                        End If

                        CHK = tmp1.GetValue("ProNo03")
                        If Len(CHK) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(CHK, 2, 2)
                        End If

                        CHK = tmp1.GetValue("ProNo04")
                        If Len(CHK) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(CHK, 2, 2)
                        End If
                        ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens, e.g.
                        ' values A, B and C give "A-B-C"; a missing value adds nothing between the
                        ' hyphens.
                        Time_PASSWORD1(2) = tmp1.GetValue("ProNo08")
                        CHK = tmp1.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & CHK
                        CHK = tmp1.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & CHK

                    End If
                    '修正プロダクトキー対応②↑
                    PTypeChk = 1

                    ' PTypeChk was just set to 1, so the form closes at the next check unless
                    ' PasswordCHK10 changes it, and PasswordCHK10 is only called when a stored
                    ' value exists.
                    If PASSWORD1 <> "" Then
                        PasswordCHK10()
                    End If

                    If PTypeChk = 1 Then
                        Me.Close()
                    End If


                End If
                ' This repeats the close for the helper-executable path, where PTypeChk may have
                ' fallen back to 1.
                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If

            ' Radio床倍率 is disabled when HozonCHK is True and PTypeChk is below 3 or equals one of
            ' the listed codes.
            If (PTypeChk < 3 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000 Or PTypeChk = 2789100 Or PTypeChk = 2789200) And HozonCHK = True Then
                Me.Radio床倍率.Enabled = False
            End If

            ' The Radio胴差柱 view is offered, and its list built, only when TaiSinTokyu is not 1 and
            ' Kaidate is neither 0 nor 2.
            If TaiSinTokyu = 1 Or Kaidate = 0 Or Kaidate = 2 Then
                Me.Radio胴差柱.Enabled = False
            Else
                通し柱胴差一覧()
            End If


            Dim i As Integer

            ' Indices 0 to 2 of the four presence flags are reset; the scans below only ever set
            ' indices 1 and 2.
            For i = 0 To 2
                TairyokuSenUMU(i) = 0
                HiutiUMU(i) = 0
                YukaGoseiUMU(i) = 0
                YukaKukakuUMU(i) = 0

            Next


            ' In column 8 of SinData, 1 marks the first set of wall lines, 2 the second and 5
            ' both; e.g. a row with 5 sets TairyokuSenUMU(1) and TairyokuSenUMU(2).
            For i = 1 To SinCount


                If SinData(i, 8) = 1 Or SinData(i, 8) = 5 Then
                    TairyokuSenUMU(1) = 1
                End If

                If SinData(i, 8) = 2 Or SinData(i, 8) = 5 Then
                    TairyokuSenUMU(2) = 1
                End If

            Next


            ' Column 0 of CadData gives the element kind (12, 13 or 14) and picks the flag array,
            ' while column 8 picks index 1 or 2; any other column 8 value is ignored, which keeps
            ' the index in range.
            For i = 1 To LineCount
                If CadData(i, 0) = 12 And (CadData(i, 8) = 1 Or CadData(i, 8) = 2) Then
                    HiutiUMU(CadData(i, 8)) = 1
                End If
                If CadData(i, 0) = 13 And (CadData(i, 8) = 1 Or CadData(i, 8) = 2) Then
                    YukaGoseiUMU(CadData(i, 8)) = 1
                End If
                If CadData(i, 0) = 14 And (CadData(i, 8) = 1 Or CadData(i, 8) = 2) Then
                    YukaKukakuUMU(CadData(i, 8)) = 1
                End If


            Next

            If Kaidate = 0 Then
                Me.Radio２階.Enabled = False
            End If


            ' Only TairyokuSenUMU(1) is tested: without it, both group boxes are disabled, a
            ' warning is shown and the handler returns, skipping the calculations and the closing
            ' check.
            If TairyokuSenUMU(1) = 0 Then
                GroupBox16.Enabled = False
                GroupBox1.Enabled = False
                MessageBox.Show("耐力壁線が、入力されていません。" & vbCr & vbCr & "両方向とも、通り芯を右クリックして、指定してください。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            ' The diagonal wall calculation runs only when diagonal grid lines exist, and always
            ' before TairyokukabeSantei.
            If NanameSinCount > 0 Then
                Call NanameKabeTairyoku()
            End If
            Call TairyokukabeSantei()
            Cursor.Current = Cursors.Default
            KaiHyoji = 0


            ' These messages report which floor items are absent; the branches are tried in order
            ' and only the first matching combination is shown, e.g. with Kaidate = 1 and all four
            ' flags 0, only the first message appears.
            If Kaidate = 0 Then
                If YukaGoseiUMU(1) = 0 And YukaKukakuUMU(1) = 0 Then
                    MessageBox.Show("Ｒ階　床剛性　：　無" & vbCr & "Ｒ階　床区画　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ElseIf YukaGoseiUMU(1) = 0 Then
                    MessageBox.Show("Ｒ階　床剛性　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ElseIf YukaKukakuUMU(1) = 0 Then
                    MessageBox.Show("Ｒ階　床区画　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf Kaidate = 1 Then
                If YukaKukakuUMU(1) = 0 And YukaKukakuUMU(2) = 0 And YukaGoseiUMU(1) = 0 And YukaGoseiUMU(2) = 0 Then
                    MessageBox.Show("Ｒ階床剛性　：　無　　　２階床剛性　：　無" & vbCr & _
                                    "Ｒ階床区画　：　無　　　２階床区画　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ElseIf YukaKukakuUMU(1) = 1 And YukaKukakuUMU(2) = 0 And YukaGoseiUMU(1) = 0 And YukaGoseiUMU(2) = 0 Then
                    MessageBox.Show("Ｒ階床剛性　：　無　　　２階床剛性　：　無" & vbCr & _
                                    "Ｒ階床区画　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ElseIf YukaKukakuUMU(1) = 0 And YukaKukakuUMU(2) = 1 And YukaGoseiUMU(1) = 0 And YukaGoseiUMU(2) = 0 Then
                    MessageBox.Show("Ｒ階床剛性　：　無　　　２階床剛性　：　無" & vbCr & _
                                    "　　　　　　　　　　　　２階床区画　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)

                ElseIf YukaGoseiUMU(1) = 0 And YukaGoseiUMU(2) = 0 Then
                    MessageBox.Show("Ｒ階床剛性　：　無　　　２階床剛性　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ElseIf YukaGoseiUMU(1) = 0 Then
                    MessageBox.Show("Ｒ階床剛性　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ElseIf YukaKukakuUMU(1) = 0 Then
                    MessageBox.Show("Ｒ階床区画　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

            ' If either floor flag at index 1 is 0, the handler configures the view and returns
            ' without running YukaBairituSantei, so the floor-ratio calculation runs only when
            ' both YukaGoseiUMU(1) and YukaKukakuUMU(1) are 1.
            If YukaGoseiUMU(1) = 0 Or YukaKukakuUMU(1) = 0 Then

                If YukaGoseiUMU(1) = 0 And YukaKukakuUMU(1) = 0 Then
                    If Kaidate = 0 Then
                        MessageBox.Show("Ｒ階床剛性　：　無" & vbCr & "Ｒ階床区画　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ElseIf Kaidate = 1 Then
                        MessageBox.Show("２階床剛性　：　無" & vbCr & "２階床区画　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                ElseIf YukaGoseiUMU(1) = 0 Then
                    If Kaidate = 0 Then
                        MessageBox.Show("Ｒ階床剛性　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ElseIf Kaidate = 1 Then
                        MessageBox.Show("２階床剛性　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                ElseIf YukaKukakuUMU(1) = 0 Then
                    If Kaidate = 0 Then
                        MessageBox.Show("Ｒ階床区画　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ElseIf Kaidate = 1 Then
                        MessageBox.Show("２階床区画　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If


                ' Button計算 starts disabled and is enabled only when the saved view is Radio火打梁.
                Me.Button計算.Enabled = False

                ' SetugoKekkaGamen(1, 5) holds the saved view, 0 to 3, which maps to one radio
                ' button and to KabeBaiHyoji; any other value leaves no radio checked and
                ' KabeBaiHyoji unchanged.
                If SetugoKekkaGamen(1, 5) = 0 Then
                    Me.Radio耐力壁線.Checked = True
                    Me.Radio耐力壁線.FlatStyle = FlatStyle.Popup
                    KabeBaiHyoji = 0
                ElseIf SetugoKekkaGamen(1, 5) = 1 Then
                    Me.Radio火打梁.Checked = True
                    Me.Radio火打梁.FlatStyle = FlatStyle.Popup
                    KabeBaiHyoji = 1
                    Me.Button計算.Enabled = True
                ElseIf SetugoKekkaGamen(1, 5) = 2 Then
                    Me.Radio床倍率.Checked = True
                    Me.Radio床倍率.FlatStyle = FlatStyle.Popup
                    KabeBaiHyoji = 2
                ElseIf SetugoKekkaGamen(1, 5) = 3 Then
                    Me.Radio胴差柱.Checked = True
                    Me.Radio胴差柱.FlatStyle = FlatStyle.Popup
                    KabeBaiHyoji = 3
                End If
                ' Kaisu picks the floor shown: Radio火打梁 is enabled only if that floor has a
                ' HiutiUMU entry, and floor 2 also disables Radio胴差柱.
                If Kaisu = 1 Then
                    Me.Radio１階.Checked = True
                    Me.Radio１階.FlatStyle = FlatStyle.Popup
                    Me.Radio２階.FlatStyle = FlatStyle.Standard
                    If HiutiUMU(1) = 0 Then
                        Me.Radio火打梁.Enabled = False
                    Else
                        Me.Radio火打梁.Enabled = True
                    End If
                ElseIf Kaisu = 2 Then
                    Me.Radio２階.Checked = True
                    Me.Radio２階.FlatStyle = FlatStyle.Popup
                    Me.Radio１階.FlatStyle = FlatStyle.Standard
                    If HiutiUMU(2) = 0 Then
                        Me.Radio火打梁.Enabled = False
                    Else
                        Me.Radio火打梁.Enabled = True
                    End If
                    Me.Radio胴差柱.Enabled = False

                End If
                ' YukaBairituSantei has not run on this path, and Radio床倍率 is disabled whatever
                ' the saved view is.
                Me.Radio床倍率.Enabled = False
                Exit Sub

            Else
                ' On this branch both floor flags at index 1 are 1; the messages now report the
                ' floor 2 items and the HiutiUMU entries, again showing only the first matching
                ' combination.
                If Kaidate = 0 Then
                    If HiutiUMU(1) = 0 Then
                        MessageBox.Show("Ｒ階　火打　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                ElseIf Kaidate = 1 Then
                    If YukaGoseiUMU(2) = 0 And YukaKukakuUMU(2) = 0 Then
                        If HiutiUMU(1) = 0 And HiutiUMU(2) = 0 Then
                            MessageBox.Show("Ｒ階　床剛性　：　無" & vbCr & "２階　床区画　：　無" & vbCr & "Ｒ階　火打　：　無" & vbCr & "２階　火打　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ElseIf HiutiUMU(1) = 0 Then
                            MessageBox.Show("Ｒ階　床剛性　：　無" & vbCr & "Ｒ階　床区画　：　無" & vbCr & "２階　火打　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ElseIf HiutiUMU(2) = 0 Then
                            MessageBox.Show("Ｒ階　床剛性　：　無" & vbCr & "Ｒ階　床区画　：　無" & vbCr & "Ｒ階　火打　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            MessageBox.Show("Ｒ階　床剛性　：　無" & vbCr & "Ｒ階　床区画　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If

                    ElseIf YukaGoseiUMU(2) = 0 Then
                        If HiutiUMU(1) = 0 And HiutiUMU(2) = 0 Then
                            MessageBox.Show("Ｒ階　床剛性　：　無" & vbCr & "Ｒ階　火打　：　無" & vbCr & "２階　火打　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ElseIf HiutiUMU(1) = 0 Then
                            MessageBox.Show("Ｒ階　床剛性　：　無" & vbCr & "２階　火打　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ElseIf HiutiUMU(2) = 0 Then
                            MessageBox.Show("Ｒ階　床剛性　：　無" & vbCr & "Ｒ階　火打　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            MessageBox.Show("Ｒ階　床剛性　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    ElseIf YukaKukakuUMU(2) = 0 Then
                        If HiutiUMU(1) = 0 And HiutiUMU(2) = 0 Then
                            MessageBox.Show("Ｒ階　床区画　：　無" & vbCr & "Ｒ階　火打　：　無" & vbCr & "２階　火打　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ElseIf HiutiUMU(1) = 0 Then
                            MessageBox.Show("Ｒ階　床区画　：　無" & vbCr & "２階　火打　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ElseIf HiutiUMU(2) = 0 Then
                            MessageBox.Show("Ｒ階　　床区画　：　無" & vbCr & "Ｒ階　火打　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            MessageBox.Show("Ｒ階　床区画　：　無", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                End If
                ' The floor-ratio calculation, its supplementary calculation and its check run in
                ' this order, under a wait cursor.
                Cursor.Current = Cursors.WaitCursor
                Call YukaBairituSantei()


                Call YukaBairituHojoSantei()
                Call YukaBairituHojoChk()
                Cursor.Current = Cursors.Default


                Me.Button計算.Enabled = False

                ' The saved view and floor are restored as in the branch above, except that
                ' Radio床倍率 stays enabled here.
                If SetugoKekkaGamen(1, 5) = 0 Then
                    Me.Radio耐力壁線.Checked = True
                    Me.Radio耐力壁線.FlatStyle = FlatStyle.Popup
                    KabeBaiHyoji = 0
                ElseIf SetugoKekkaGamen(1, 5) = 1 Then
                    Me.Radio火打梁.Checked = True
                    Me.Radio火打梁.FlatStyle = FlatStyle.Popup
                    KabeBaiHyoji = 1
                    Me.Button計算.Enabled = True
                ElseIf SetugoKekkaGamen(1, 5) = 2 Then
                    Me.Radio床倍率.Checked = True
                    Me.Radio床倍率.FlatStyle = FlatStyle.Popup
                    KabeBaiHyoji = 2
                ElseIf SetugoKekkaGamen(1, 5) = 3 Then
                    Me.Radio胴差柱.Checked = True
                    Me.Radio胴差柱.FlatStyle = FlatStyle.Popup
                    KabeBaiHyoji = 3
                End If
                If Kaisu = 1 Then
                    Me.Radio１階.Checked = True
                    Me.Radio１階.FlatStyle = FlatStyle.Popup
                    Me.Radio２階.FlatStyle = FlatStyle.Standard
                    If HiutiUMU(1) = 0 Then
                        Me.Radio火打梁.Enabled = False
                    Else
                        Me.Radio火打梁.Enabled = True
                    End If
                ElseIf Kaisu = 2 Then
                    Me.Radio２階.Checked = True
                    Me.Radio２階.FlatStyle = FlatStyle.Popup
                    Me.Radio１階.FlatStyle = FlatStyle.Standard
                    If HiutiUMU(2) = 0 Then
                        Me.Radio火打梁.Enabled = False
                    Else
                        Me.Radio火打梁.Enabled = True
                    End If

                    Me.Radio胴差柱.Enabled = False
                End If
                ' Once the radios are set, 表示項目内容 is called; this path has no Exit Sub, so the
                ' closing check below still runs.
                Call 表示項目内容()
            End If
        ElseIf KekkaFormChk = 2 Then
            ' Mode 2 uses a fixed 680 by 555 window centred horizontally on maincad, e.g.
            ' maincad.Left = 0 and maincad.Width = 1280 give Left = 300, placed 70 below maincad's
            ' top.
            Me.Width = 680
            Me.Height = 555
            Me.Panel1.Width = 650
            Me.Left = Int(maincad.Left + (maincad.Width - Me.Width) / 2)
            Me.Top = maincad.Top + 70


            Me.Text = "耐力壁仕様一覧"
            Me.GroupBox16.Visible = False
            Me.GroupBox1.Visible = False
            Call TairyokuKabeSiyo()
            ' Selecting PictureBox1 gives the list area the focus.
            Me.PictureBox1.Select()


        ElseIf KekkaFormChk = 3 Then
            ' Mode 3 uses the same layout 605 wide, e.g. (1280 - 605) / 2 = 337.5, which Int
            ' truncates to 337.
            Me.Width = 605
            Me.Height = 555
            Me.Panel1.Width = 575
            Me.Left = Int(maincad.Left + (maincad.Width - Me.Width) / 2)
            Me.Top = maincad.Top + 70


            Me.Text = "入力内容一覧"
            Me.GroupBox16.Visible = False
            Me.GroupBox1.Visible = False
            Call NyuryokuKekkaIchiran()
            Me.PictureBox1.Select()


        End If
        ' Final check: when PTypeChk is not 1, only the first helper executable found (in the
        ' order Ck2, Ck3, Ck1) is looked for among the running processes, and a match returns with
        ' the form kept open.
        If PTypeChk <> 1 Then
            If Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk2.exe") <> "" Then
                Dim p As Process

                For Each p In System.Diagnostics.Process.GetProcesses
                    If p.ProcessName = "Ka5HspCk2" Then
                        Exit Sub
                    End If
                Next
            ElseIf Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                Dim p As Process

                For Each p In System.Diagnostics.Process.GetProcesses
                    If p.ProcessName = "Ka5HspCk3" Then
                        Exit Sub
                    End If
                Next
            ElseIf Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk1.exe") <> "" Then
                Dim p As Process

                For Each p In System.Diagnostics.Process.GetProcesses
                    If p.ProcessName = "Ka5HspCk1" Then
                        Exit Sub
                    End If
                Next
            Else

                Dim PASSWORD12 As String
                ' With no helper executable, the stored value is decoded as before and the form
                ' stays open only if its first five characters equal abcKbPw or RbcKbPw and its
                ' last three equal abdKbPw, RbdKbPw or abeKbPw; an empty value falls through to
                ' the close.
                PASSWORD12 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD12 <> "" Then

                    Dim buf As Byte()
                    buf = System.Convert.FromBase64String(PASSWORD12)
                    PASSWORD12 = System.Text.Encoding.UTF8.GetString(buf)

                    If Strings.Left(PASSWORD12, 5) = abcKbPw Or Strings.Left(PASSWORD12, 5) = RbcKbPw Then
                        If Strings.Right(PASSWORD12, 3) = abdKbPw Or Strings.Right(PASSWORD12, 3) = RbdKbPw Or Strings.Right(PASSWORD12, 3) = abeKbPw Then
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' This line is reached when no check above returned early, so the form closes right
            ' after loading.
            Me.Close()
        End If

    End Sub
End Class
