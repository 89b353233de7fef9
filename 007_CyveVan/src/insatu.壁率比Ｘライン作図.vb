' Draws one floor's layout overlay onto a supplied Graphics, after first running a licence-state
' check that can close the form. The check sets the shared field PTypeChk from either a work file
' plus a running helper process, or from registry values passed to PasswordCHK33. The drawing
' reads shared state (JusokuData, MMkai, MaxWidthY1/MaxWidthY2, MaxTakakuMenseki, ww_width,
' ww_height, HeimenBairitu, InsatuFont). It draws thick segments, two dashed quarter lines with
' "1/4" labels, and a two-column table of upper and lower values below the plan. Each text block
' is drawn between a pair of ScaleTransform(1, -1) calls, so g leaves with the same transform it
' arrived with.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub 壁率比Ｘライン作図(ByVal g As Graphics)
        'http://www.atmarkit.co.jp/ait/articles/0506/15/news010.html
        Dim pen1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim br As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim X(4) As Single
        Dim myFont As Font
        Dim MJ As Integer
        Dim MD As Integer
        Dim mi As Integer
        Dim MN As Integer
        Dim Myline As Single
        Dim MX As Single
        Dim MY As Single
        myFont = New Font(InsatuFont, 9, FontStyle.Regular)
        ' MN = 1 selects rows whose column 0 is 2 and whose column 9 is 2 or 3 in the loop below.
        MN = 1
        Dim NN As New System.Drawing.StringFormat
        ' The whole check is skipped once PTypeChk already holds 1.
        If PTypeChk <> 1 Then

            ' If any of the three helper executables sits beside the application, the work-file
            ' path is used; otherwise the registry path below runs.
            If Dir(Application.StartupPath + "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath + "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath + "\Ka5HspCk3.exe") <> "" Then
                If Dir(TempPath & "ka5work.DAT") <> "" Then

                    ' The work file is read as three lines in order: a mode string, USBID, and a
                    ' date; too few lines makes LineInput throw.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)

                    Dim temp As String
                    Dim Kidou As Date
                    temp = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ' The third line is converted implicitly to Date, so text that is not a date
                    ' throws here.
                    Kidou = LineInput(fileNO)
                    FileClose(fileNO)
                    ' The mode string picks which helper process must be running and which
                    ' PTypeChk value is set; an unknown mode sets 1.
                    If temp = "一般壁量計算" Then

                        Dim sp As Process() = System.Diagnostics.Process.GetProcesses
                        Dim found As Boolean = False
                        For Each p In sp
                            If p.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff in days below 1 means Datechk and Kidou fall on the
                                ' same calendar day; a one-day gap gives 1 and takes the Close
                                ' branch.
                                If System.Math.Abs(DateDiff("d", Datechk, Kidou)) < 1 Then

                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                found = True
                                Exit For
                            End If
                        Next
                        ' When no process with the required name is running, PTypeChk becomes 1
                        ' and the form is closed further down.
                        If Not found Then PTypeChk = 1
                    ElseIf temp = "一般壁量計算Pro" Then
                        Dim sp As Process() = System.Diagnostics.Process.GetProcesses
                        Dim found As Boolean = False
                        For Each p In sp
                            If p.ProcessName = "Ka5HspCk3" Then
                                If System.Math.Abs(DateDiff("d", Datechk, Kidou)) < 1 Then

                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                found = True
                                Exit For
                            End If
                        Next
                        If Not found Then PTypeChk = 1
                    ElseIf temp = "性能表示計算" Then
                        Dim sp As Process() = System.Diagnostics.Process.GetProcesses
                        Dim found As Boolean = False
                        For Each p In sp
                            If p.ProcessName = "Ka5HspCk2" Then
                                If System.Math.Abs(DateDiff("d", Datechk, Kidou)) < 1 Then

                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                found = True
                                Exit For
                            End If
                        Next
                        If Not found Then PTypeChk = 1
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' An empty stored value closes the form; otherwise it is Base64-decoded as UTF-8,
                ' and text that is not valid Base64 throws FormatException.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then Me.Close()
                Dim st As Byte()
                st = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(st)
                ' Time_PASSWORD1(0) collects characters 2–3 of each four-character Ktsc setting,
                ' so four such settings give eight characters; a setting of any other length adds
                ' nothing.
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
                Time_PASSWORD1(3) = ""
                Dim regkey As Microsoft.Win32.RegistryKey
                regkey = Microsoft.Win32.Registry.CurrentUser
                ' OpenSubKey returns Nothing when the key is absent, leaving Time_PASSWORD1(2) and
                ' (3) empty.
                regkey = regkey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If regkey Is Nothing Then
                Else
                    W = regkey.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = regkey.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = regkey.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = regkey.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens.
                    Time_PASSWORD1(2) = regkey.GetValue("ProNo08")
                    W = regkey.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = regkey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' PTypeChk is reset to 1 first, so the form stays open only if PasswordCHK33 sets
                ' another value.
                PTypeChk = 1

                If PASSWORD1 <> "" Then
                    PasswordCHK33()
                End If
                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If
        ' Two passes over the same rows: pass 0 draws rows whose column 9 is 2, pass 1 those whose
        ' column 9 is 3.
        For SS = 0 To 1
            For MJ = 1 To JusokuCount
                If JusokuData(MJ, 0) = 1 + MN And JusokuData(MJ, 8) = MMkai And (JusokuData(MJ, 9) = MN * 2 + SS) Then
                    ' The previous pen is disposed before each replacement so no GDI pen is left
                    ' undisposed.
                    pen1.Dispose()
                    If Checkカラー印刷.Checked = True Then
                        pen1 = New Pen(Brushes.Red)
                    Else
                        pen1 = New Pen(ColorTranslator.FromOle(RGB(128, 128, 128)))
                    End If
                    pen1.Width = 100
                    For MD = 1 To 4
                        ' Columns 1–4 hold the segment's x1, y1, x2, y2; Val reads the leading
                        ' number and Int rounds toward negative infinity.
                        X(MD) = Int(Val(JusokuData(MJ, MD)))
                    Next

                    g.DrawLine(pen1, X(1), X(2), X(3), X(4)) '寸法線
                End If
            Next
        Next
        ' Label size 800 shrinks at scale 1.4 to Fix(571.43) = 571.
        Myline = 800
        If HeimenBairitu = 1.4 Then
            Myline = Fix(Myline / 1.4)
        End If

        myFont.Dispose()
        If InsatuFont = "ＭＳ ゴシック" Then
            myFont = New Font("ＭＳ Ｐゴシック", Myline, FontStyle.Regular)
        Else
            myFont = New Font("ＭＳ Ｐ明朝", Myline, FontStyle.Regular)
        End If
        ' Equal extents leave no span to quarter, so the resources are released and nothing more
        ' is drawn.
        If MaxWidthY1(MMkai) = MaxWidthY2(MMkai) Then
            pen1.Dispose()
            br.Dispose()
            myFont.Dispose()
            Exit Sub
        End If
        ' Jusoku1 lies a quarter of the span above the smaller extent and jusoku2 a quarter below
        ' the larger; for 0 and 8000 they are 2000 and 6000.
        If MaxWidthY1(MMkai) < MaxWidthY2(MMkai) Then
            Jusoku1 = Fix(((MaxWidthY2(MMkai) - MaxWidthY1(MMkai)) / 4) + MaxWidthY1(MMkai))
            jusoku2 = Fix(MaxWidthY2(MMkai) - ((MaxWidthY2(MMkai) - MaxWidthY1(MMkai)) / 4))
        Else

            Jusoku1 = Fix(((MaxWidthY1(MMkai) - MaxWidthY2(MMkai)) / 4) + MaxWidthY2(MMkai))
            jusoku2 = Fix(MaxWidthY1(MMkai) - ((MaxWidthY1(MMkai) - MaxWidthY2(MMkai)) / 4))
        End If

        pen1.Dispose()
        br.Dispose()
        If Checkカラー印刷.Checked = True Then
            pen1 = New Pen(ColorTranslator.FromOle(RGB(105, 51, 0)))
            br = New SolidBrush(ColorTranslator.FromOle(RGB(105, 51, 0)))
        Else
            pen1 = New Pen(Brushes.Black)
            br = New SolidBrush(Color.Black)
        End If
        ' Both dashed lines run the full width from -ww_width to ww_width at the quarter heights.
        X(1) = -ww_width
        X(2) = Jusoku1
        X(3) = ww_width
        X(4) = Jusoku1
        pen1.Width = 40
        pen1.DashStyle = Drawing2D.DashStyle.Dash
        g.DrawLine(pen1, X(1), X(2), X(3), X(4)) '寸法1/4線
        X(1) = -ww_width
        X(2) = jusoku2
        X(3) = ww_width
        X(4) = jusoku2
        g.DrawLine(pen1, X(1), X(2), X(3), X(4)) '寸法1/4線
        ' With Y negated, text is drawn upright, so each label's Y uses -Jusoku1 or -jusoku2,
        ' centred by half the text height.
        g.ScaleTransform(1, -1) '座標系の上下を反転
        W = "1/4"
        Dim MS As SizeF = g.MeasureString(W, myFont, 2000, NN)
        MX = -ww_width + 150
        MY = -Jusoku1 - (MS.Height / 2)
        g.DrawString(W, myFont, br, MX, MY) 'Y方向
        MS = g.MeasureString(W, myFont, 2000, NN)
        MX = -ww_width + 150
        MY = -jusoku2 - (MS.Height / 2)
        g.DrawString(W, myFont, br, MX, MY) 'Y方向
        g.ScaleTransform(1, -1) '座標系の上下を反転

        pen1.Dispose()
        pen1 = New Pen(Brushes.Black)
        pen1.Width = 20
        ' X(1) is reused as the base Y -ww_height; the four rules fall at 1000, 1800, 2600 and
        ' 3400 below it, making three rows.
        X(1) = -ww_height
        For mi = 0 To 3
            g.DrawLine(pen1, -3000, X(1) - 1000 - (mi * 800), 3000, X(1) - 1000 - (mi * 800)) 'Y方向
        Next

        ' Verticals at x -3000, -500 and 3000 split the rows into a label column and a value
        ' column.
        g.DrawLine(pen1, -3000, X(1) - 1000, -3000, X(1) - 3400) 'Y方向
        g.DrawLine(pen1, -500, X(1) - 1000, -500, X(1) - 3400)
        g.DrawLine(pen1, 3000, X(1) - 1000, 3000, X(1) - 3400)

        br.Dispose()
        br = New SolidBrush(Color.Black)
        ' Table text size 1000 becomes 714 at scale 1.4.
        Myline = 1000
        If HeimenBairitu = 1.4 Then
            Myline = Fix(Myline / 1.4)
        End If
        myFont.Dispose()
        If InsatuFont = "ＭＳ ゴシック" Then
            myFont = New Font("ＭＳ Ｐゴシック", Myline, FontStyle.Regular)
        Else
            myFont = New Font("ＭＳ Ｐ明朝", Myline, FontStyle.Regular)
        End If

        g.ScaleTransform(1, -1) '座標系の上下を反転
        W = "位置"
        MS = g.MeasureString(W, myFont, 2000, NN)
        MX = -1750 - (MS.Width / 2)
        ' After flipping, row centres sit at ww_height + 1400, 2200 and 3000, midway between the
        ' rules; x -1750 is the centre between -3000 and -500.
        MY = ww_height + 1400 - (MS.Height / 2)
        g.DrawString(W, myFont, br, MX, MY) 'Y方向
        W = "1/4床面積  (㎡)"
        MS = g.MeasureString(W, myFont, 4000, NN)
        ' x 1250 is the centre of the value column between -500 and 3000.
        MX = 1250 - (MS.Width / 2)
        MY = ww_height + 1400 - (MS.Height / 2)
        g.DrawString(W, myFont, br, MX, MY) 'Y方向
        W = "上"
        MS = g.MeasureString(W, myFont, 2000, NN)
        MX = -1750 - (MS.Width / 2)
        MY = ww_height + 2200 - (MS.Height / 2)
        g.DrawString(W, myFont, br, MX, MY) 'Y方向
        ' Index 3 holds the upper value and index 2 the lower. Each is formatted to two decimals
        ' and left-padded to ten characters; a longer result makes Space throw.
        W = Format(MaxTakakuMenseki(MMkai, 3), "0.00")
        W = Space(10 - Len(W)) + W
        MS = g.MeasureString(W, myFont, 2000, NN)
        ' Subtracting the measured width right-aligns the value at x 1700.
        MX = 1700 - MS.Width
        MY = ww_height + 2200 - (MS.Height / 2)
        g.DrawString(W, myFont, br, MX, MY) 'Y方向
        W = "下"
        MS = g.MeasureString(W, myFont, 2000, NN)
        MX = -1750 - (MS.Width / 2)
        MY = ww_height + 3000 - (MS.Height / 2)
        g.DrawString(W, myFont, br, MX, MY) 'Y方向
        W = Format(MaxTakakuMenseki(MMkai, 2), "0.00")
        W = Space(10 - Len(W)) + W
        MS = g.MeasureString(W, myFont, 2000, NN)
        MX = 1700 - MS.Width
        MY = ww_height + 3000 - (MS.Height / 2)
        g.DrawString(W, myFont, br, MX, MY) 'Y方向
        g.ScaleTransform(1, -1) '座標系の上下を反転
        pen1.Dispose()
        br.Dispose()
        myFont.Dispose()
    End Sub

End Class
