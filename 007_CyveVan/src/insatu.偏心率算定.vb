Imports System.Drawing.Imaging
Imports Microsoft.Win32
Imports System
Imports System.Text
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks that printing is permitted, then draws the eccentricity sheets through 偏心率出力 with
    ''' Seino False, then checks once more before returning. The checks run only while PTypeChk is
    ''' not 1; on the paths that end with PTypeChk at 1, or that fail a date or key comparison, the
    ''' form is closed. If helper executables sit next to the program, they use a work file and a
    ''' running helper process; otherwise they use a Base64-encoded registry setting.
    ''' </summary>
    Private Sub 偏心率算定(ByVal g As System.Drawing.Graphics)
        '偏心率算定
        Dim hsindata1 As String
        Dim hsindata2 As Date
        Dim myFont As System.Drawing.Font
        Dim fontsize1 As Single
        Dim p1 As Integer
        Dim PenB As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        fontsize1 = 9

        myFont = New Font(InsatuFont, fontsize1, FontStyle.Regular)
        Dim p As System.Diagnostics.Process
        Dim x1, y1, x2, y2 As Single
        Dim sft As New System.Drawing.StringFormat()
        Dim DF(3) As Boolean '梁分比判断用
        Dim rengF(3) As Boolean
        Dim Data1 As String
        ' Any runtime error from here on jumps to PrintErr, which draws "Print Error" on the page
        ' instead of the sheet. That includes a work-file date that cannot convert to Date and a
        ' registry value that is not valid Base64.
        On Error GoTo PrintErr
        Dim sizeF As SizeF

        If PTypeChk <> 1 Then
            ' If any one of the three helper executables exists in the startup folder, the
            ' work-file route is used; only when none exists does the registry route below run.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" _
            Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" _
            Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                ' The work file holds three lines in a fixed order: a type name, an id stored into
                ' USBID, and a date. The third line is assigned to a Date, so it must parse as
                ' one. A missing work file falls to PTypeChk = 1.
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    hsindata1 = LineInput(fileNO) 'タイプ
                    USBID = LineInput(fileNO) 'id
                    hsindata2 = LineInput(fileNO) '日付
                    FileClose(fileNO)

                    ' Each recognised type name is paired with one helper process name. If that
                    ' process is running and the file date is on the same calendar day as Datechk,
                    ' PTypeChk gets a value specific to that type. DateDiff("d") counts day
                    ' boundaries crossed, so < 1 means the same day. A running process with a
                    ' different date closes the form. No matching process leaves PTypeChk at 1.
                    If hsindata1 = "一般壁量計算" Then
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, hsindata2)) < 1 Then

                                    PTypeChk = 2789100
                                Else
                                    Close()
                                End If
                                ' The jump skips the fallback PTypeChk = 1 placed after the loop,
                                ' so a value set inside the loop is kept.
                                GoTo ProcChk1End
                            End If
                        Next
                        PTypeChk = 1
ProcChk1End:
                    ElseIf hsindata1 = "一般壁量計算Pro" Then
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, hsindata2)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Close()
                                End If
                                GoTo ProcChk3End
                            End If
                        Next
                        PTypeChk = 1
ProcChk3End:
                    ElseIf hsindata1 = "性能表示計算" Then
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, hsindata2)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Close()
                                End If
                                GoTo ProcChk2End
                            End If
                        Next
                        PTypeChk = 1
ProcChk2End:
                    Else
                        ' A type name other than the three recognised ones is treated like a
                        ' missing helper: PTypeChk becomes 1.
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' Registry route: the stored setting is read under the names held in RG1REED,
                ' RG2REED and RG3REED. An empty value closes the form, and the value is decoded
                ' from Base64 as UTF-8 text into PASSWORD1.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Close()
                End If
                Dim bytBase21 As Byte() = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytBase21)
                ' Time_PASSWORD1(0) is built from the settings Ktsc01 to Ktsc04 by taking the 2nd
                ' and 3rd characters of each value that is exactly 4 characters long. For example,
                ' a value "A12Z" adds "12". Values of any other length add nothing, so the result
                ' holds 0 to 8 characters.
                Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                ' Time_PASSWORD1(3) is built the same way from ProNo01 to ProNo04 under the HKCU
                ' subkey named by abhKbPw. Time_PASSWORD1(2) becomes ProNo08, ProNo09 and ProNo10
                ' joined with hyphens. If the subkey does not exist, both stay empty.
                Time_PASSWORD1(3) = ""
                Dim Reg1 As RegistryKey = Registry.CurrentUser
                Reg1 = Reg1.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If Reg1 IsNot Nothing Then
                    W = Reg1.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = Reg1.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = Reg1.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = Reg1.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    Time_PASSWORD1(2) = Reg1.GetValue("ProNo08")
                    W = Reg1.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = Reg1.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If

                ' PTypeChk is set to 1 before PasswordCHK25 runs, so the form closes unless that
                ' call leaves a different value in it.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK25()
                End If
                If PTypeChk = 1 Then
                    Close()
                End If
            End If
            If PTypeChk = 1 Then
                Close()
            End If
        End If

        ' A False result means 偏心率出力 hit an error and already drew "Print Error", so the post-draw
        ' check is skipped.
        If 偏心率出力(g, False) = False Then Exit Sub
        ' Post-draw check: only the first helper executable found, in the order Ck2, Ck3, Ck1, is
        ' considered. If its process is running, the method returns normally. Without any helper
        ' executable, the decoded registry setting must start with one of two 5-character keys and
        ' end with one of three 3-character keys. Every other outcome reaches Close().
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Then
                For Each p In System.Diagnostics.Process.GetProcesses()
                    If p.ProcessName = "Ka5HspCk2" Then
                        Exit Sub
                    End If
                Next
            ElseIf Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                For Each p In System.Diagnostics.Process.GetProcesses()
                    If p.ProcessName = "Ka5HspCk3" Then
                        Exit Sub
                    End If
                Next
            ElseIf Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Then
                For Each p In System.Diagnostics.Process.GetProcesses()
                    If p.ProcessName = "Ka5HspCk1" Then
                        Exit Sub
                    End If
                Next
            Else
                W = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If W <> "" Then
                    '　復号化
                    Dim bytBase As Byte() = Convert.FromBase64String(W)
                    W = System.Text.Encoding.UTF8.GetString(bytBase)
                    If Strings.Left(W, 5) = abcKbPw Or Strings.Left(W, 5) = RbcKbPw Then
                        If Strings.Right(W, 3) = abdKbPw Or Strings.Right(W, 3) = RbdKbPw Or Strings.Right(W, 3) = abeKbPw Then
                            Exit Sub
                        End If
                    End If
                End If
            End If
            Close()
        End If
        Exit Sub
' The error text is drawn at 72 points in silver, centred horizontally on x = 105 and vertically
' on PTop + 140 in the page units of g.
PrintErr:
        fontsize1 = 72
        myFont = New Font("ＭＳ ゴシック", fontsize1, FontStyle.Bold)
        W = "Print Error"
        sizeF = g.MeasureString(W, myFont, 5000, sft)
        x1 = 105 - sizeF.Width / 2
        y1 = PTop + 140 - sizeF.Height / 2
        g.DrawString(W, myFont, Brushes.Silver, x1, y1)

    End Sub

    ''' <summary>偏心率算定の用紙（階ごとに67mm）を描く。Seino が True のときは性能表示の値（Seino_）で、重心は共通。印刷エラーのときは False。</summary>
    Private Function 偏心率出力(ByVal g As System.Drawing.Graphics, ByVal Seino As Boolean) As Boolean
        Dim myFont As System.Drawing.Font
        Dim fontsize1 As Single
        Dim p1 As Integer
        Dim PenB As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim x1, y1 As Single
        Dim sft As New System.Drawing.StringFormat()
        Dim sizeF As SizeF
        fontsize1 = 9
        myFont = New Font(InsatuFont, fontsize1, FontStyle.Regular)
        On Error GoTo PrintErr

        'タイトル行
        '１ 階 偏 心 率 計 算
        PenB.Width = 0.1
        Dim Reng As Integer
        Reng = 1
        ' One block is drawn per floor, with p1 running from 1 to Kaidate + 1: Kaidate 0 gives one
        ' block and Kaidate 2 gives three. Reng counts the blocks, and each block starts 67 units
        ' below the previous one. For example, block 2 starts its title at PTop + 2 + 67.
        For p1 = 1 To Kaidate + 1
            fontsize1 = 12
            myFont = New Font(InsatuFont, fontsize1, FontStyle.Regular)
            ' Titles exist only for p1 = 1, 2 and 3, so the loop is meant to run at most three
            ' times.
            If p1 = 1 Then
                W = IIf(Seino, "１ 階 性 能 表 示 偏 心 率 計 算", "１ 階 偏 心 率 計 算")
            ElseIf p1 = 2 Then
                W = IIf(Seino, "２ 階 性 能 表 示 偏 心 率 計 算", "２ 階 偏 心 率 計 算")
            ElseIf p1 = 3 Then
                W = IIf(Seino, "３ 階 性 能 表 示 偏 心 率 計 算", "３ 階 偏 心 率 計 算")
            End If
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            ' Centres the title within a 180-unit wide area starting at PLeft.
            x1 = PLeft + (180 - sizeF.Width) / 2
            y1 = PTop + 2 + 67 * (Reng - 1)
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            fontsize1 = 9
            myFont = New Font(InsatuFont, fontsize1, FontStyle.Regular)
            ' InjiTop is the running vertical cursor for the block. InjiWW1 keeps the table's top
            ' edge so the outer vertical borders can be drawn from it once the block's height is
            ' known.
            InjiTop = PTop + 8 + 67 * (Reng - 1)
            InjiWW1 = InjiTop
            g.DrawLine(PenB, PLeft, InjiTop, PLeft + 181, InjiTop)
            InjiTop = InjiTop + 3
            W = IIf(Seino, "性能表示 偏心率計算", "施行令８２条の６ 偏心率計算")
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + (180 - sizeF.Width) / 2
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            InjiTop = InjiTop + 3
            ' InjiWW2 marks where the middle divider between the X and Y columns begins.
            InjiWW2 = InjiTop
            g.DrawLine(PenB, PLeft, InjiTop, PLeft + 181, InjiTop)
            InjiTop = InjiTop + 3
            W = "Ｘ方向"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 45 - sizeF.Width / 2
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = "Ｙ方向"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 135 - sizeF.Width / 2
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            InjiTop = InjiTop + 3
            g.DrawLine(PenB, PLeft, InjiTop, PLeft + 181, InjiTop)
            InjiTop = InjiTop + 3
            ' The top floor, where p1 = Kaidate + 1, shows the area-weighted centroid formula.
            ' Lower floors show the W-weighted one. With Kaidate = 1, for example, floor 1 gets
            ' the ∑W form and floor 2 the ∑A form. Only the label changes; the value comes from
            ' JusinY in both cases.
            If Kaidate = 0 Or (Kaidate = 1 And p1 = 2) Or (Kaidate = 2 And p1 = 3) Then
                W = "重　　心　　Ｙg＝∑(Ａ･Ｙ)/∑Ａ"
            Else
                W = "重　　心　　Ｙg＝∑Ｗ･y/∑Ｗ"
            End If
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 5
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            ' Stored values are divided by 1000 and printed with three decimals, so 4550 prints as
            ' "4.550". The text is left-padded with spaces to 10 characters, then right-aligned by
            ' subtracting its measured width from PLeft + 80.
            W = Format(JusinY(p1) / 1000, "0.000")
            W = Space(10 - Len(W)) & W
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 80 - sizeF.Width
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = "m"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 83
            y1 = InjiTop - Math.Round(sizeF.Height / 2, 0)
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            ' The same "m" string and measured size are reused for the unit of the Y-direction
            ' column at PLeft + 173.
            x1 = PLeft + 173
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            If Kaidate = 0 Or (Kaidate = 1 And p1 = 2) Or (Kaidate = 2 And p1 = 3) Then
                W = "重　　心　　Ｘg＝∑(Ａ･Ｘ)/∑Ａ"
            Else
                W = "重　　心　　Ｘg＝∑Ｗ･x/∑Ｗ"
            End If
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 96
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = Format(JusinX(p1) / 1000, "0.000")
            W = Space(10 - Len(W)) & W
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 170 - sizeF.Width
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            InjiTop = InjiTop + 3
            g.DrawLine(PenB, PLeft, InjiTop, PLeft + 181, InjiTop)
            InjiTop = InjiTop + 3
            W = "剛　　心　　Ｙs＝∑(Ｌx・Ｙ)/∑Ｌx"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 5
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            ' Only the stiffness-centre and later rows switch to the Seino_ arrays when Seino is
            ' True; the centroid rows above always read JusinX and JusinY.
            W = Format(IIf(Seino, Seino_GosinY(p1), GosinY(p1)) / 1000, "0.000")
            W = Space(10 - Len(W)) & W
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 80 - sizeF.Width
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = "m"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 83
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            x1 = PLeft + 173
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = "剛　　心　　Ｘs＝∑(Ｌy・Ｘ)/∑Ｌy"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 96
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = Format(IIf(Seino, Seino_GosinX(p1), GosinX(p1)) / 1000, "0.000")
            W = Space(10 - Len(W)) & W
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 170 - sizeF.Width
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            InjiTop = InjiTop + 3
            g.DrawLine(PenB, PLeft, InjiTop, PLeft + 181, InjiTop)
            ' The cursor moves down 9, the two underscore glyphs are drawn 3 units above that
            ' point, and the cursor then steps back 6. The net advance for the eccentric-distance
            ' row stays 3, the same as other rows.
            InjiTop = InjiTop + 9
            W = "＿"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 50 - sizeF.Width
            y1 = InjiTop - 3 - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            x1 = PLeft + 73 - sizeF.Width
            y1 = InjiTop - 3 - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            InjiTop = InjiTop - 6
            W = "偏心距離　　ｅｙ＝|Ｙg - Ｙs|"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 5
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = Format(IIf(Seino, Seino_HensinKyoriX(p1), HensinKyoriX(p1)) / 1000, "0.000")
            W = Space(10 - Len(W)) & W
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 80 - sizeF.Width
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = "m"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 83
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            x1 = PLeft + 173
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = "偏心距離　　ｅｘ＝|Ｘg - Ｘs|"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 96
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = Format(IIf(Seino, Seino_HensinKyoriY(p1), HensinKyoriY(p1)) / 1000, "0.000")
            W = Space(10 - Len(W)) & W
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 170 - sizeF.Width
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            InjiTop = InjiTop + 3
            ' InjiWW3 marks the bottom of the two-column section. The column divider at PLeft + 91
            ' is drawn only down to here because the torsion row below spans the full width.
            InjiWW3 = InjiTop
            g.DrawLine(PenB, PLeft + 91, InjiWW2, PLeft + 91, InjiTop)
            InjiTop = InjiTop + 3
            W = "ねじり剛性　Ｋr＝∑(Ｌx・Ｙ )＋∑(Ｌy・Ｘ )"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 5
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            ' The superscript "2" for the squared terms is drawn in 7 points at fixed positions
            ' PLeft + 49 and PLeft + 72. Its bottom is aligned at InjiTop + 1 so it sits raised
            ' against the 9-point formula.
            fontsize1 = 7
            myFont = New Font(InsatuFont, fontsize1, FontStyle.Regular)
            W = "2"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 49
            y1 = InjiTop + 1 - sizeF.Height
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 72
            y1 = InjiTop + 1 - sizeF.Height
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            fontsize1 = 9
            myFont = New Font(InsatuFont, fontsize1, FontStyle.Regular)
            ' The torsion sum is scaled by 1,000,000 rather than 1000 and is printed only in the
            ' right-hand column, with no unit. Padding is applied only when the text is shorter
            ' than 10 characters, because Space with a negative count raises an error, which would
            ' jump to PrintErr.
            W = Format(IIf(Seino, Seino_SumKabeNejiriX(p1) + Seino_SumKabeNejiriY(p1), SumKabeNejiriX(p1) + SumKabeNejiriY(p1)) / 1000000, "0.000")
            If Len(W) < 10 Then
                W = Space(10 - Len(W)) & W
            End If
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 170 - sizeF.Width
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            InjiTop = InjiTop + 3
            ' InjiWW2 is moved below the torsion row so the divider drawn at the end of the block
            ' restarts there.
            InjiWW2 = InjiTop
            g.DrawLine(PenB, PLeft, InjiTop, PLeft + 181, InjiTop)
            g.DrawLine(PenB, PLeft, InjiWW3, PLeft + 181, InjiWW3)
            InjiTop = InjiTop + 3
            W = "弾力半径　　ｒex＝√(Ｋr/∑Ｌx)"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 5
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = Format(IIf(Seino, Seino_DanryokuHankeiX(p1), DanryokuHankeiX(p1)) / 1000, "0.000")
            W = Space(10 - Len(W)) & W
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 80 - sizeF.Width
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = "m"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 83
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            x1 = PLeft + 173
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = "弾力半径　　ｒey＝√(Ｋr/∑Ｌy)"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 96
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = Format(IIf(Seino, Seino_DanryokuHankeiY(p1), DanryokuHankeiY(p1)) / 1000, "0.000")
            W = Space(10 - Len(W)) & W
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 170 - sizeF.Width
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            InjiTop = InjiTop + 3
            g.DrawLine(PenB, PLeft, InjiTop, PLeft + 181, InjiTop)
            InjiTop = InjiTop + 3
            W = "偏 心 率　　Ｒex＝ｅy/ｒex"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 5
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            ' Fix(r × 100 + 0.9) / 100 raises to the next hundredth unless less than 0.1 hundredth
            ' is left over. For example, 0.2312 gives 24.02, which becomes 0.24; 0.2305 gives
            ' 23.95, which becomes 0.23.
            W = Format(Fix(IIf(Seino, Seino_HensinRituX(p1), HensinRituX(p1)) * 100 + 0.9) / 100, "0.00") '2013/04/02 四捨五入にするため"0.00"に変更
            ' The asterisk is appended and included when measuring the width, but Left(W, 9)
            ' removes it from the 10-character text before drawing. As a result, the number ends
            ' one character-width short of the PLeft + 80 edge, leaving space where the asterisk
            ' would sit.
            W = W & "*"
            W = Space(10 - Len(W)) & W
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 80 - sizeF.Width
            y1 = InjiTop - sizeF.Height / 2
            W = Strings.Left(W, 9)
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            W = "偏 心 率　　Ｒey＝ｅx/ｒey"
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 96
            y1 = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            ' The Y ratio uses the same rounding and trimmed asterisk, right-aligned against PLeft
            ' + 170.
            W = Format(Fix(IIf(Seino, Seino_HensinRituY(p1), HensinRituY(p1)) * 100 + 0.9) / 100, "0.00") '2013/04/02 四捨五入にするため"0.00"に変更
            W = W & "*"
            W = Space(10 - Len(W)) & W
            sizeF = g.MeasureString(W, myFont, 1000, sft)
            x1 = PLeft + 170 - sizeF.Width
            y1 = InjiTop - sizeF.Height / 2
            W = Strings.Left(W, 9)
            g.DrawString(W, myFont, Brushes.Black, x1, y1)
            InjiTop = InjiTop + 3
            g.DrawLine(PenB, PLeft, InjiTop, PLeft + 181, InjiTop)
            ' Closes the block's frame: the outer verticals span from the top rule at InjiWW1, and
            ' the middle divider spans from below the torsion row to the bottom rule.
            g.DrawLine(PenB, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(PenB, PLeft + 181, InjiWW1, PLeft + 181, InjiTop)
            g.DrawLine(PenB, PLeft + 91, InjiWW2, PLeft + 91, InjiTop)
            ' Moves to the next 67-unit block; Reng is used only for this vertical offset.
            Reng = Reng + 1
        Next
        ' Reaching here means every floor block was drawn without a runtime error.
        Return True
' Same "Print Error" drawing as in 偏心率算定. Returning False tells the caller to skip its post-draw
' check.
PrintErr:
        fontsize1 = 72
        myFont = New Font("ＭＳ ゴシック", fontsize1, FontStyle.Bold)
        W = "Print Error"
        sizeF = g.MeasureString(W, myFont, 5000, sft)
        x1 = 105 - sizeF.Width / 2
        y1 = PTop + 140 - sizeF.Height / 2
        g.DrawString(W, myFont, Brushes.Silver, x1, y1)
        Return False
    End Function
End Class
