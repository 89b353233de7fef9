Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '***************************************
    '*  簡易な立面図を作成し　印刷を行う   *
    '***************************************
    Private Sub 簡易立面図作成(ByVal g As Graphics)

        ' The pen and brush start out black. The pen is reused below with widths 30, 20 and 10 and
        ' switched between solid and dashed, so each block sets both properties before it draws
        ' instead of relying on the previous block.
        Dim pn As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim br As New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim vPoint As Single = 9
        ' This 9-point font is replaced before any text is drawn. Every font change below disposes
        ' the previous Font first, so only one Font instance is live at a time.
        Dim Fnt As Font = New Font(Module1.InsatuFont, vPoint, FontStyle.Regular)
        Dim pw As Single
        Dim ph As Single

        Dim SF As New StringFormat
        Dim SS As System.Drawing.SizeF

        '外枠作成
        Dim P1 As New System.Drawing.Point() With {.X = -3000, .Y = -3000}
        Dim P2 As New System.Drawing.Point() With {.X = -1000, .Y = -3000}
        Dim P3 As New System.Drawing.Point() With {.X = -2500, .Y = -500}
        Dim ps As System.Drawing.Point() = {P1, P2, P3}
        ' Con is sized 0 to 4, but only indices 1 to 4 are used. They hold x1, y1, x2, y2 for each
        ' DrawLine call, or the centre x and y for each DrawEllipse call.
        Dim Con As Single() = New Single(4) {}

        ' The check block runs only while PTypeChk is not 1. A confirmed match stores a nonzero
        ' code in PTypeChk. Paths that find no match set PTypeChk to 1 and fall through to the パス
        ' label, which then calls Close().
        If PTypeChk <> 1 Then
            ' If any of the three helper executables is in the startup folder, the state comes
            ' from the work file and the running processes. Otherwise the registry branch below is
            ' used.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    ' The work file is read as three lines in a fixed order: a product label, the
                    ' value stored in USBID, and a date. The third line must convert to Date, and
                    ' a file with fewer than three lines makes LineInput fail.
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    Dim Str01 As String
                    Str01 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Dim dt As Date = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each label is paired with exactly one helper process name. The first running
                    ' process with that name decides the outcome and leaves the loop through GoTo
                    ' パス.
                    If Str01 = "一般壁量計算" Then
                        For Each P In Process.GetProcesses
                            If P.ProcessName = "Ka5HspCk1" Then
                                ' The absolute day difference between Datechk and the file's date
                                ' must be 0. For example, the same day gives 0 and the code is
                                ' assigned, while dates one day apart give 1 and the form is
                                ' closed.
                                If Math.Abs(DateDiff("d", Datechk, dt)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    ' Close() is called here directly because PTypeChk keeps its
                                    ' earlier value other than 1 on this path, so the test at パス
                                    ' would not close the form.
                                    Close()
                                End If
                                GoTo パス
                            End If
                        Next
                        ' This line is reached only when no process with the expected name is
                        ' running. Setting PTypeChk to 1 makes the test at パス close the form.
                        PTypeChk = 1
                    ElseIf Str01 = "一般壁量計算Pro" Then
                        For Each P In Process.GetProcesses
                            If P.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, dt)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Close()
                                End If
                                GoTo パス
                            End If
                        Next
                        PTypeChk = 1
                    ElseIf Str01 = "性能表示計算" Then
                        For Each P In Process.GetProcesses
                            If P.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, dt)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Close()
                                End If
                                GoTo パス
                            End If
                        Next
                        PTypeChk = 1
                    Else
                        ' An unrecognised label in the first line of the work file is treated like
                        ' a missing process.
                        PTypeChk = 1
                    End If
                Else
                    ' If a helper executable exists but the work file does not, the form is closed
                    ' at パス.
                    PTypeChk = 1
                End If

            Else

                ' PASSWORD1 is read from the registry location named by RG1REED, RG2REED and
                ' RG3REED. An empty result closes the form.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Close()
                End If

                'パスワード文字返還
                Dim enc As System.Text.Encoding = System.Text.Encoding.UTF8
                ' The stored value is Base64 text, and its decoded bytes are read back as UTF-8
                ' into PASSWORD1. FromBase64String throws a FormatException if the text is not
                ' valid Base64.
                Dim bufBase64 As Byte() = System.Convert.FromBase64String(PASSWORD1)
                Dim bufOriginal As Byte() = bufBase64
                PASSWORD1 = enc.GetString(bufOriginal)
                ' Time_PASSWORD1(0) is built from the four Settei values Ktsc01 to Ktsc04 in
                ' order. Only values exactly four characters long count, and each contributes its
                ' characters 2 and 3. For example, "A12B" adds "12", while a three-character value
                ' adds nothing.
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
                ' Time_PASSWORD1(3) and Time_PASSWORD1(2) come from the current-user key named by
                ' abhKbPw. If that key does not exist, OpenSubKey returns Nothing and both entries
                ' stay empty.
                Dim CuUsTeFoReKey As Microsoft.Win32.RegistryKey
                CuUsTeFoReKey = Microsoft.Win32.Registry.CurrentUser
                CuUsTeFoReKey = CuUsTeFoReKey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If CuUsTeFoReKey Is Nothing Then
                Else
                    ' ProNo01 to ProNo04 follow the same rule as the Ktsc values: a value must be
                    ' exactly four characters long, and its characters 2 and 3 are appended.
                    W = CuUsTeFoReKey.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = CuUsTeFoReKey.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CuUsTeFoReKey.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CuUsTeFoReKey.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens. For
                    ' example, "a", "b" and "c" give "a-b-c".
                    Time_PASSWORD1(2) = CuUsTeFoReKey.GetValue("ProNo08")
                    W = CuUsTeFoReKey.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = CuUsTeFoReKey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If

                ' PTypeChk is set to 1 before PasswordCHK17 runs, so the form stays open only if
                ' that call changes PTypeChk. With an empty PASSWORD1 the call is skipped and the
                ' form is closed.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK17()
                End If
                If PTypeChk = 1 Then
                    Close()
                End If
            End If
パス:
            ' パス is the shared exit of the check. The process branches jump here right after a
            ' match, and the fall-through branches arrive with PTypeChk = 1, which closes the
            ' form.
            If PTypeChk = 1 Then Close()
        End If

        vPoint = 12
        Fnt.Dispose()
        Fnt = New Font(Module1.InsatuFont, vPoint, FontStyle.Regular)
        ' W is a shared field used as the text buffer for every string drawn below, including
        ' measurements converted from numbers.
        W = "簡易見付面積用立面図"

        ' The title is measured against a 1000-unit layout width and centred in a 180-unit band
        ' that starts at PLeft. For example, a title 60 units wide gives pw = PLeft + (180 - 60) /
        ' 2 = PLeft + 60.
        SS = g.MeasureString(W, Fnt, 1000, SF)
        pw = PLeft + Math.Round((180 - SS.Width) / 2, 0)
        ph = PTop + 2
        g.DrawString(W, Fnt, Brushes.Black, pw, ph)


        ' The origin moves 20 units left of and 50 units below the centre of PrWidth by PrHeight.
        ' The scale becomes 1/100 with y flipped, so drawing units are a hundredth of page units
        ' and y grows upward from the ground line at y = 0. For example, the point (7000, 2700)
        ' lands 70 units right of and 27 units above the new origin.
        g.TranslateTransform(CSng(PrWidth / 2 - 20), CSng(PrHeight / 2 + 50))
        g.ScaleTransform(1.0F / 100.0F, -1.0F / 100.0F)


        System.Threading.Thread.Sleep(100)
        'フレームレートのエラー防止のため待ち時間を入れる
        Application.DoEvents()

        'ＲＥＣＴで表示
        Dim rect As Rectangle
        ' The filled band spans x from -6000 to 11000 and y from -200 up to 0. It therefore sits
        ' directly under the ground line that every storey stands on.
        rect.X = -6000
        rect.Y = -200
        rect.Width = 17000
        rect.Height = 200
        ' The first brush is disposed and replaced by a plain black brush. That one brush draws
        ' all the text below and is disposed at the end.
        br.Dispose()
        br = New System.Drawing.SolidBrush(Drawing.Color.Black)
        g.FillRectangle(br, rect)

        ' Because the world transform scales by 1/100, a 900-point font prints the size of a
        ' 9-point font. The proportional variant of the configured face is used: PGothic when
        ' InsatuFont is the Gothic face, and PMincho for any other value.
        vPoint = 900
        Fnt.Dispose()
        If Module1.InsatuFont = "ＭＳ ゴシック" Then
            Fnt = New Font("ＭＳ Ｐゴシック", vPoint, FontStyle.Regular)
        Else
            Fnt = New Font("ＭＳ Ｐ明朝", vPoint, FontStyle.Regular)
        End If
        ' This flip restores downward y so that glyphs come out upright, and the matching flip
        ' after the notes returns to upward y. Each text section uses such a pair, and the pairs
        ' must stay balanced for the restore at the end to work.
        g.ScaleTransform(1, -1)
        W = "特記"
        ' With y pointing down again, positive ph places the notes below ground. They start 1000
        ' units down at x = -2000 and step 400 units for each line, clearing the black band.
        pw = -2000
        ph = 1000
        g.DrawString(W, Fnt, br, pw, ph)

        W = "１．軒の出は、左右寸法の合計とする。"
        pw = -2000
        ph = 1400
        g.DrawString(W, Fnt, br, pw, ph)

        W = "２．屋根形状は、両方向とも四角形の屋根として計算します。"
        pw = -2000
        ph = 1800
        g.DrawString(W, Fnt, br, pw, ph)

        W = "３．各階各方向の建物幅と上記寸法より、見付面積を計算します。"
        pw = -2000
        ph = 2200
        g.DrawString(W, Fnt, br, pw, ph)

        g.ScaleTransform(1, -1)

        ' The storey outline uses a 30-unit pen. Floor levels use a dashed 20-unit pen, and
        ' dimension lines use a 10-unit pen.
        pn.Width = 30.0F

        ' The first-floor outline has four parts. A wall at x = 0 rises to KakuSunpo(0, 1). A
        ' horizontal line at that height runs left to x = -KakuSunpo(0, 3). A vertical at x =
        ' -KakuSunpo(0, 3) rises by KakuSunpo(0, 2). For example, 2700, 500 and 600 give an
        ' outline reaching x = -600 and y from 2700 to 3200.
        Con(1) = 0
        Con(2) = 0
        Con(3) = 0
        Con(4) = Int(KakuSunpo(0, 1))
        g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

        Con(1) = Int(-KakuSunpo(0, 3))
        Con(2) = Int(KakuSunpo(0, 1))
        Con(3) = Int(-KakuSunpo(0, 3))
        Con(4) = Int(KakuSunpo(0, 1) + KakuSunpo(0, 2))
        g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

        Con(1) = Int(-KakuSunpo(0, 3))
        Con(2) = Int(KakuSunpo(0, 1))
        Con(3) = 0
        Con(4) = Int(KakuSunpo(0, 1))
        g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

        ' Kaidate 0 draws a single storey, so its top line runs to the far wall at x = 7000. With
        ' more storeys the line stops at x = 1500, where the second-floor wall starts.
        If Kaidate = 0 Then
            Con(1) = Int(-KakuSunpo(0, 3))
            Con(2) = Int(KakuSunpo(0, 1) + KakuSunpo(0, 2))
            Con(3) = 7000
            Con(4) = Int(KakuSunpo(0, 1) + KakuSunpo(0, 2))
            g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))
        Else
            Con(1) = Int(-KakuSunpo(0, 3))
            Con(2) = Int(KakuSunpo(0, 1) + KakuSunpo(0, 2))
            Con(3) = 1500
            Con(4) = Int(KakuSunpo(0, 1) + KakuSunpo(0, 2))
            g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))
        End If


        ' The far wall at x = 7000 rises from ground to the top of the first-floor outline. Upper
        ' storeys continue it from that point.
        Con(1) = 7000
        Con(2) = 0
        Con(3) = 7000
        Con(4) = Int(KakuSunpo(0, 1) + KakuSunpo(0, 2))
        g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

        Con(1) = 0
        Con(2) = Int(KakuSunpo(0, 0) + 1350)
        Con(3) = 7000
        Con(4) = Int(KakuSunpo(0, 0) + 1350)

        g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

        pn.Width = 20.0F
        pn.DashStyle = DashStyle.Dash

        Con(1) = 0
        Con(2) = Int(KakuSunpo(0, 0))
        Con(3) = 7000
        Con(4) = Int(KakuSunpo(0, 0))
        g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

        pn.Width = 10.0F
        pn.DashStyle = DashStyle.Solid


        ' The left dimension chain sits at x = -3000 and runs from ground to the outline top.
        ' Ticks reach out to x = -2000 at KakuSunpo(0, 1) and at the top, and each tick point
        ' later gets a circle.
        Con(1) = -3000
        Con(2) = 0
        Con(3) = -3000
        Con(4) = Int(KakuSunpo(0, 1) + KakuSunpo(0, 2))
        g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))
        Con(1) = -3000
        Con(2) = Int(KakuSunpo(0, 1))
        Con(3) = -2000
        Con(4) = Int(KakuSunpo(0, 1))
        g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))
        Con(1) = -3000
        Con(2) = Int(KakuSunpo(0, 1) + KakuSunpo(0, 2))
        Con(3) = -2000
        Con(4) = Int(KakuSunpo(0, 1) + KakuSunpo(0, 2))
        g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

        ' The top dimension has ticks at x = -KakuSunpo(0, 3) and x = 0, rising from 500 to 1500
        ' above the outline top. They are joined at +1500, which measures the horizontal span
        ' KakuSunpo(0, 3).
        Con(1) = Int(-KakuSunpo(0, 3))
        Con(2) = Int(KakuSunpo(0, 1) + KakuSunpo(0, 2) + 500)
        Con(3) = Int(-KakuSunpo(0, 3))
        Con(4) = Int(KakuSunpo(0, 1) + KakuSunpo(0, 2) + 1500)
        g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))
        Con(1) = 0
        Con(2) = Int(KakuSunpo(0, 1) + KakuSunpo(0, 2) + 500)
        Con(3) = 0
        Con(4) = Int(KakuSunpo(0, 1) + KakuSunpo(0, 2) + 1500)
        g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

        Con(1) = Int(-KakuSunpo(0, 3))
        Con(2) = Int(KakuSunpo(0, 1) + KakuSunpo(0, 2) + 1500)
        Con(3) = 0
        Con(4) = Int(KakuSunpo(0, 1) + KakuSunpo(0, 2) + 1500)
        g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))
        ' The right chains measure the floor levels. The line at x = 10000 runs from ground to
        ' KakuSunpo(0, 0). The line at x = 9000 spans the fixed 1350 above that. Extension lines
        ' start at x = 7500.
        Con(1) = 10000
        Con(2) = 0
        Con(3) = 10000
        Con(4) = Int(KakuSunpo(0, 0))

        g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

        Con(1) = 9000
        Con(2) = Int(KakuSunpo(0, 0))
        Con(3) = 9000
        Con(4) = Int(KakuSunpo(0, 0) + 1350)
        g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))
        Con(1) = 7500
        Con(2) = Int(KakuSunpo(0, 0))
        Con(3) = 10000
        Con(4) = Int(KakuSunpo(0, 0))
        g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

        Con(1) = 7500
        Con(2) = Int(KakuSunpo(0, 0) + 1350)
        Con(3) = 9000
        Con(4) = Int(KakuSunpo(0, 0) + 1350)
        g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

        ' Each DrawEllipse call draws a circle 100 units across centred on (Con(1), Con(2)). The
        ' bounding box is shifted by 50 in both directions so the circle sits on the point.
        Con(1) = -3000
        Con(2) = 0
        g.DrawEllipse(pn, Con(1) - 50, Con(2) - 50, 100, 100)
        Con(1) = -3000
        Con(2) = Int(KakuSunpo(0, 1))
        g.DrawEllipse(pn, Con(1) - 50, Con(2) - 50, 100, 100)

        Con(1) = -3000
        Con(2) = Int(KakuSunpo(0, 1) + KakuSunpo(0, 2))
        g.DrawEllipse(pn, Con(1) - 50, Con(2) - 50, 100, 100)

        Con(1) = Int(-KakuSunpo(0, 3))
        Con(2) = Int(KakuSunpo(0, 1) + KakuSunpo(0, 2) + 1500)
        g.DrawEllipse(pn, Con(1) - 50, Con(2) - 50, 100, 100)

        Con(1) = 0
        Con(2) = Int(KakuSunpo(0, 1) + KakuSunpo(0, 2) + 1500)
        g.DrawEllipse(pn, Con(1) - 50, Con(2) - 50, 100, 100)

        Con(1) = 10000
        Con(2) = 0
        g.DrawEllipse(pn, Con(1) - 50, Con(2) - 50, 100, 100)

        Con(1) = 10000
        Con(2) = Int(KakuSunpo(0, 0))
        g.DrawEllipse(pn, Con(1) - 50, Con(2) - 50, 100, 100)

        Con(1) = 9000
        Con(2) = Int(KakuSunpo(0, 0))
        g.DrawEllipse(pn, Con(1) - 50, Con(2) - 50, 100, 100)

        Con(1) = 9000
        Con(2) = Int(KakuSunpo(0, 0) + 1350)
        g.DrawEllipse(pn, Con(1) - 50, Con(2) - 50, 100, 100)


        ' A 1000-point font at 1/100 scale prints at 10-point size, slightly larger than the
        ' 600-point dimension text.
        vPoint = 1000
        Fnt.Dispose()
        If Module1.InsatuFont = "ＭＳ ゴシック" Then
            Fnt = New Font("ＭＳ Ｐゴシック", vPoint, FontStyle.Regular)
        Else
            Fnt = New Font("ＭＳ Ｐ明朝", vPoint, FontStyle.Regular)
        End If
        ' After this flip, a height h corresponds to text y = -h. Setting ph = -h - textHeight
        ' therefore puts the bottom edge of the text exactly at height h.
        g.ScaleTransform(1, -1)
        W = "1F"

        SS = g.MeasureString(W, Fnt, 2000, SF)
        pw = 3500 - Math.Round(SS.Width / 2, 0)
        ' For example, with KakuSunpo(0, 0) = 500 and text 400 high, ph = -1900 - 400 = -2300. The
        ' label then covers heights 1900 to 2300, which is 50 above the 1F line at 1850, and it is
        ' centred on x = 3500.
        ph = -Int(KakuSunpo(0, 0) + 1350 + 50) - Math.Round(SS.Height, 0)
        g.DrawString(W, Fnt, br, pw, ph)

        W = "GL"
        SS = g.MeasureString(W, Fnt, 2000, SF)
        pw = 7500
        ' The GL label sits at x = 7500 with its bottom 50 units above ground.
        ph = -50 - Math.Round(SS.Height, 0)
        g.DrawString(W, Fnt, br, pw, ph)


        vPoint = 600
        Fnt.Dispose()
        If Module1.InsatuFont = "ＭＳ ゴシック" Then
            Fnt = New Font("ＭＳ Ｐゴシック", vPoint, FontStyle.Regular)
        Else
            Fnt = New Font("ＭＳ Ｐ明朝", vPoint, FontStyle.Regular)
        End If
        W = "1FL"
        SS = g.MeasureString(W, Fnt, 2000, SF)
        pw = 7500
        ph = -Int(KakuSunpo(0, 0) + 50) - Math.Round(SS.Height, 0)
        g.DrawString(W, Fnt, br, pw, ph)

        W = "1350"
        SS = g.MeasureString(W, Fnt, 2000, SF)
        ' The 1350 text is right-aligned to end at x = 8950, 50 units left of the x = 9000 chain.
        ' It is centred vertically on the middle of the 1350 span.
        pw = 8950 - Math.Round(SS.Width, 0)
        ph = -Int(KakuSunpo(0, 0)) - Math.Round((1350 + SS.Height) / 2, 0)
        g.DrawString(W, Fnt, br, pw, ph)

        ' W receives the stored value converted to text. The label therefore shows KakuSunpo as
        ' stored, while the lines use the Int-truncated value. For example, 2700.5 prints as
        ' "2700.5" but the line is drawn at 2700.
        W = KakuSunpo(0, 0)
        SS = g.MeasureString(W, Fnt, 2000, SF)
        pw = 9950 - Math.Round(SS.Width, 0)
        ph = -Int((KakuSunpo(0, 0) + SS.Height) / 2)
        g.DrawString(W, Fnt, br, pw, ph)

        W = KakuSunpo(0, 1)
        SS = g.MeasureString(W, Fnt, 2000, SF)
        pw = -3050 - Math.Round(SS.Width, 0)
        ' The text is centred on its segment with ph = -Int((KakuSunpo(0, 1) + h) / 2). For
        ' example, 2700 and h = 400 give ph = -1550, so the text covers heights 1150 to 1550
        ' around the midpoint 1350.
        ph = -Int((KakuSunpo(0, 1) + SS.Height) / 2)
        g.DrawString(W, Fnt, br, pw, ph)

        W = KakuSunpo(0, 2)
        SS = g.MeasureString(W, Fnt, 2000, SF)
        pw = -3050 - Math.Round(SS.Width, 0)
        ' The same centring is applied to the upper segment, which starts at KakuSunpo(0, 1). That
        ' is why the start height is added before the half-span.
        ph = -Int(KakuSunpo(0, 1) + (KakuSunpo(0, 2) + SS.Height) / 2)
        g.DrawString(W, Fnt, br, pw, ph)

        W = KakuSunpo(0, 3)
        SS = g.MeasureString(W, Fnt, 2000, SF)
        ' The label is centred horizontally between -KakuSunpo(0, 3) and 0. For example, 600 and a
        ' width of 300 give pw = -450, so the text spans -450 to -150 around -300. The ph value
        ' puts its bottom 50 units above the +1500 line.
        pw = Int((-KakuSunpo(0, 3) - SS.Width) / 2)
        ph = -Int(KakuSunpo(0, 1) + KakuSunpo(0, 2) + SS.Height + 1550)
        g.DrawString(W, Fnt, br, pw, ph)

        ' This flip returns to upward y before the second storey's lines are drawn.
        g.ScaleTransform(1, -1)

        ' The second storey is drawn only for a nonzero Kaidate. It repeats the first-floor layout
        ' shifted right by 1500, with its left chain at x = -4000. Its heights KakuSunpo(1, 1) and
        ' KakuSunpo(1, 2) are measured from ground, while the floor levels stack KakuSunpo(1, 0)
        ' on top of KakuSunpo(0, 0).
        If Kaidate <> 0 Then

            pn.DashStyle = DashStyle.Solid
            pn.Width = 30.0F


            ' The second-floor wall at x = 1500 runs from its 1350 line, above the stacked floor
            ' level, down to KakuSunpo(1, 1).
            Con(1) = 1500
            Con(2) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + 1350)
            Con(3) = 1500
            Con(4) = Int(KakuSunpo(1, 1))
            g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

            Con(1) = Int(1500 - KakuSunpo(1, 3))
            Con(2) = Int(KakuSunpo(1, 1))
            Con(3) = Int(1500 - KakuSunpo(1, 3))
            Con(4) = Int(KakuSunpo(1, 1) + KakuSunpo(1, 2))
            g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

            Con(1) = Int(1500 - KakuSunpo(1, 3))
            Con(2) = Int(KakuSunpo(1, 1))
            Con(3) = 1500
            Con(4) = Int(KakuSunpo(1, 1))
            g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

            ' Kaidate 1 makes the second storey the top one, so its top line reaches x = 7000.
            ' Otherwise the line stops at x = 3000, where the third-floor wall starts.
            If Kaidate = 1 Then
                Con(1) = Int(1500 - KakuSunpo(1, 3))
                Con(2) = Int(KakuSunpo(1, 1) + KakuSunpo(1, 2))
                Con(3) = 7000
                Con(4) = Int(KakuSunpo(1, 1) + KakuSunpo(1, 2))
                g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))
            Else
                Con(1) = Int(1500 - KakuSunpo(1, 3))
                Con(2) = Int(KakuSunpo(1, 1) + KakuSunpo(1, 2))
                Con(3) = 3000
                Con(4) = Int(KakuSunpo(1, 1) + KakuSunpo(1, 2))
                g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

            End If

            ' The far wall continues from the top of the first-floor outline to the top of the
            ' second.
            Con(1) = 7000
            Con(2) = Int(KakuSunpo(0, 1) + KakuSunpo(0, 2))
            Con(3) = 7000
            Con(4) = Int(KakuSunpo(1, 1) + KakuSunpo(1, 2))
            g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

            Con(1) = 1500
            Con(2) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + 1350)
            Con(3) = 7000
            Con(4) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + 1350)
            g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

            pn.Width = 20.0F
            pn.DashStyle = DashStyle.Dash

            Con(1) = 1500
            Con(2) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0))
            Con(3) = 7000
            Con(4) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0))
            g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

            Con(1) = 1500
            Con(2) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0))
            Con(3) = 1500
            Con(4) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + 1350)
            g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))
            pn.Width = 10.0F
            pn.DashStyle = DashStyle.Solid

            Con(1) = -4000
            Con(2) = 0
            Con(3) = -4000
            Con(4) = Int(KakuSunpo(1, 1) + KakuSunpo(1, 2))
            g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))
            Con(1) = -4000
            Con(2) = Int(KakuSunpo(1, 1))
            Con(3) = -2000
            Con(4) = Int(KakuSunpo(1, 1))
            g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))
            Con(1) = -4000
            Con(2) = Int(KakuSunpo(1, 1) + KakuSunpo(1, 2))
            Con(3) = -2000
            Con(4) = Int(KakuSunpo(1, 1) + KakuSunpo(1, 2))
            g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

            Con(1) = Int(1500 - KakuSunpo(1, 3))
            Con(2) = Int(KakuSunpo(1, 1) + KakuSunpo(1, 2) + 500)
            Con(3) = Int(1500 - KakuSunpo(1, 3))
            Con(4) = Int(KakuSunpo(1, 1) + KakuSunpo(1, 2) + 1500)
            g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))
            Con(1) = 1500
            Con(2) = Int(KakuSunpo(1, 1) + KakuSunpo(1, 2) + 500)
            Con(3) = 1500
            Con(4) = Int(KakuSunpo(1, 1) + KakuSunpo(1, 2) + 1500)
            g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

            Con(1) = Int(1500 - KakuSunpo(1, 3))
            Con(2) = Int(KakuSunpo(1, 1) + KakuSunpo(1, 2) + 1500)
            Con(3) = 1500
            Con(4) = Int(KakuSunpo(1, 1) + KakuSunpo(1, 2) + 1500)

            g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

            ' The x = 10000 chain continues from KakuSunpo(0, 0) to KakuSunpo(0, 0) + KakuSunpo(1,
            ' 0), so the floor values add up along a single line.
            Con(1) = 10000
            Con(2) = Int(KakuSunpo(0, 0))
            Con(3) = 10000
            Con(4) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0))

            g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

            Con(1) = 9000
            Con(2) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0))
            Con(3) = 9000
            Con(4) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + 1350)
            g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))
            Con(1) = 7500
            Con(2) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0))
            Con(3) = 10000
            Con(4) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0))
            g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

            Con(1) = 7500
            Con(2) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + 1350)
            Con(3) = 9000
            Con(4) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + 1350)
            g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

            Con(1) = -4000
            Con(2) = 0
            g.DrawEllipse(pn, Con(1) - 50, Con(2) - 50, 100, 100)
            Con(1) = -4000
            Con(2) = Int(KakuSunpo(1, 1))
            g.DrawEllipse(pn, Con(1) - 50, Con(2) - 50, 100, 100)

            Con(1) = -4000
            Con(2) = Int(KakuSunpo(1, 1) + KakuSunpo(1, 2))
            g.DrawEllipse(pn, Con(1) - 50, Con(2) - 50, 100, 100)

            Con(1) = Int(1500 - KakuSunpo(1, 3))
            Con(2) = Int(KakuSunpo(1, 1) + KakuSunpo(1, 2) + 1500)
            g.DrawEllipse(pn, Con(1) - 50, Con(2) - 50, 100, 100)

            Con(1) = 1500
            Con(2) = Int(KakuSunpo(1, 1) + KakuSunpo(1, 2) + 1500)
            g.DrawEllipse(pn, Con(1) - 50, Con(2) - 50, 100, 100)

            Con(1) = 10000
            Con(2) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0))
            g.DrawEllipse(pn, Con(1) - 50, Con(2) - 50, 100, 100)

            Con(1) = 9000
            Con(2) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0))
            g.DrawEllipse(pn, Con(1) - 50, Con(2) - 50, 100, 100)

            Con(1) = 9000
            Con(2) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + 1350)
            g.DrawEllipse(pn, Con(1) - 50, Con(2) - 50, 100, 100)


            vPoint = 1000
            Fnt.Dispose()
            If Module1.InsatuFont = "ＭＳ ゴシック" Then
                Fnt = New Font("ＭＳ Ｐゴシック", vPoint, FontStyle.Regular)
            Else
                Fnt = New Font("ＭＳ Ｐ明朝", vPoint, FontStyle.Regular)
            End If
            g.ScaleTransform(1, -1)

            W = "2F"

            SS = g.MeasureString(W, Fnt, 2000, SF)
            ' The 2F label is centred on x = 4000 with its bottom 50 units above the second 1350
            ' line.
            pw = 4000 - Math.Round(SS.Width / 2, 0)
            ph = -Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + 1350 + 50) - Math.Round(SS.Height, 0)
            g.DrawString(W, Fnt, br, pw, ph)

            vPoint = 600
            Fnt.Dispose()
            If Module1.InsatuFont = "ＭＳ ゴシック" Then
                Fnt = New Font("ＭＳ Ｐゴシック", vPoint, FontStyle.Regular)
            Else
                Fnt = New Font("ＭＳ Ｐ明朝", vPoint, FontStyle.Regular)
            End If
            W = "2FL"

            SS = g.MeasureString(W, Fnt, 2000, SF)
            pw = 7500
            ph = -Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + 50) - Math.Round(SS.Height, 0)
            g.DrawString(W, Fnt, br, pw, ph)
            W = "1350"
            SS = g.MeasureString(W, Fnt, 2000, SF)
            pw = 8950 - Math.Round(SS.Width, 0)
            ph = -Int(KakuSunpo(0, 0) + KakuSunpo(1, 0)) - Math.Round((1350 + SS.Height) / 2, 0)
            g.DrawString(W, Fnt, br, pw, ph)

            W = KakuSunpo(1, 0)
            SS = g.MeasureString(W, Fnt, 2000, SF)
            pw = 9950 - Math.Round(SS.Width, 0)
            ' For example, KakuSunpo(0, 0) = 500, KakuSunpo(1, 0) = 2900 and h = 400 give ph =
            ' -2150. The text then covers heights 1750 to 2150, centred on 1950, the middle of the
            ' segment from 500 to 3400.
            ph = -Int(KakuSunpo(0, 0) + (KakuSunpo(1, 0) + SS.Height) / 2)
            g.DrawString(W, Fnt, br, pw, ph)

            W = KakuSunpo(1, 1)
            SS = g.MeasureString(W, Fnt, 2000, SF)
            ' The second-storey labels end at x = -4050, which is 50 units left of their chain at
            ' x = -4000.
            pw = -4050 - Math.Round(SS.Width, 0)
            ph = -Int((KakuSunpo(1, 1) + SS.Height) / 2)
            g.DrawString(W, Fnt, br, pw, ph)

            W = KakuSunpo(1, 2)
            SS = g.MeasureString(W, Fnt, 2000, SF)
            pw = -4050 - Math.Round(SS.Width, 0)
            ph = -Int(KakuSunpo(1, 1) + (KakuSunpo(1, 2) + SS.Height) / 2)
            g.DrawString(W, Fnt, br, pw, ph)

            W = KakuSunpo(1, 3)
            SS = g.MeasureString(W, Fnt, 2000, SF)
            ' Adding 1500 centres the label between 1500 - KakuSunpo(1, 3) and 1500, the
            ' horizontal span measured for this storey.
            pw = 1500 + Int((-KakuSunpo(1, 3) - SS.Width) / 2)
            ph = -Int(KakuSunpo(1, 1) + KakuSunpo(1, 2) + SS.Height + 1550)
            g.DrawString(W, Fnt, br, pw, ph)


            g.ScaleTransform(1, -1)

            ' The third storey is drawn only when Kaidate is neither 0 nor 1. It repeats the same
            ' pattern at an offset of 3000, with its chain at x = -5000 and labels ending at x =
            ' -5050. Its far-wall segment starts at the second storey's top.
            If Kaidate = 1 Then
            Else
                pn.Width = 30.0F
                pn.DashStyle = DashStyle.Solid

                Con(1) = 3000
                Con(2) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + KakuSunpo(2, 0) + 1350)
                Con(3) = 3000
                Con(4) = Int(KakuSunpo(2, 1))
                g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

                Con(1) = Int(3000 - KakuSunpo(2, 3))
                Con(2) = Int(KakuSunpo(2, 1))
                Con(3) = Int(3000 - KakuSunpo(2, 3))
                Con(4) = Int(KakuSunpo(2, 1) + KakuSunpo(2, 2))
                g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

                Con(1) = Int(3000 - KakuSunpo(2, 3))
                Con(2) = Int(KakuSunpo(2, 1))
                Con(3) = 3000
                Con(4) = Int(KakuSunpo(2, 1))
                g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

                Con(1) = Int(3000 - KakuSunpo(2, 3))
                Con(2) = Int(KakuSunpo(2, 1) + KakuSunpo(2, 2))
                Con(3) = 7000
                Con(4) = Int(KakuSunpo(2, 1) + KakuSunpo(2, 2))
                g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))
                Con(1) = 7000
                Con(2) = Int(KakuSunpo(1, 1) + KakuSunpo(1, 2))
                Con(3) = 7000
                Con(4) = Int(KakuSunpo(2, 1) + KakuSunpo(2, 2))
                g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

                Con(1) = 3000
                Con(2) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + KakuSunpo(2, 0) + 1350)
                Con(3) = 7000
                Con(4) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + KakuSunpo(2, 0) + 1350)
                g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

                pn.Width = 20.0F
                pn.DashStyle = DashStyle.Dash

                Con(1) = 3000
                Con(2) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + KakuSunpo(2, 0))
                Con(3) = 7000
                Con(4) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + KakuSunpo(2, 0))

                g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

                Con(1) = 3000
                Con(2) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + KakuSunpo(2, 0))
                Con(3) = 3000
                Con(4) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + KakuSunpo(2, 0) + 1350)

                g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

                pn.Width = 10.0F
                pn.DashStyle = DashStyle.Solid

                Con(1) = -5000
                Con(2) = 0
                Con(3) = -5000
                Con(4) = Int(KakuSunpo(2, 1) + KakuSunpo(2, 2))
                g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))
                Con(1) = -5000
                Con(2) = Int(KakuSunpo(2, 1))
                Con(3) = -2000
                Con(4) = Int(KakuSunpo(2, 1))
                g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))
                Con(1) = -5000
                Con(2) = Int(KakuSunpo(2, 1) + KakuSunpo(2, 2))
                Con(3) = -2000
                Con(4) = Int(KakuSunpo(2, 1) + KakuSunpo(2, 2))
                g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

                Con(1) = Int(3000 - KakuSunpo(2, 3))
                Con(2) = Int(KakuSunpo(2, 1) + KakuSunpo(2, 2) + 500)
                Con(3) = Int(3000 - KakuSunpo(2, 3))
                Con(4) = Int(KakuSunpo(2, 1) + KakuSunpo(2, 2) + 1500)
                g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))
                Con(1) = 3000
                Con(2) = Int(KakuSunpo(2, 1) + KakuSunpo(2, 2) + 500)
                Con(3) = 3000
                Con(4) = Int(KakuSunpo(2, 1) + KakuSunpo(2, 2) + 1500)
                g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

                Con(1) = Int(3000 - KakuSunpo(2, 3))
                Con(2) = Int(KakuSunpo(2, 1) + KakuSunpo(2, 2) + 1500)
                Con(3) = 3000
                Con(4) = Int(KakuSunpo(2, 1) + KakuSunpo(2, 2) + 1500)
                g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))
                Con(1) = 10000
                Con(2) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0))
                Con(3) = 10000
                Con(4) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + KakuSunpo(2, 0))

                g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

                Con(1) = 9000
                Con(2) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + KakuSunpo(2, 0))
                Con(3) = 9000
                Con(4) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + KakuSunpo(2, 0) + 1350)
                g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))
                Con(1) = 7500
                Con(2) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + KakuSunpo(2, 0))
                Con(3) = 10000
                Con(4) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + KakuSunpo(2, 0))
                g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

                Con(1) = 7500
                Con(2) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + KakuSunpo(2, 0) + 1350)
                Con(3) = 9000
                Con(4) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + KakuSunpo(2, 0) + 1350)
                g.DrawLine(pn, Con(1), Con(2), Con(3), Con(4))

                Con(1) = -5000
                Con(2) = 0
                g.DrawEllipse(pn, Con(1) - 50, Con(2) - 50, 100, 100)
                Con(1) = -5000
                Con(2) = Int(KakuSunpo(2, 1))
                g.DrawEllipse(pn, Con(1) - 50, Con(2) - 50, 100, 100)

                Con(1) = -5000
                Con(2) = Int(KakuSunpo(2, 1) + KakuSunpo(2, 2))
                g.DrawEllipse(pn, Con(1) - 50, Con(2) - 50, 100, 100)

                Con(1) = Int(3000 - KakuSunpo(2, 3))
                Con(2) = Int(KakuSunpo(2, 1) + KakuSunpo(2, 2) + 1500)
                g.DrawEllipse(pn, Con(1) - 50, Con(2) - 50, 100, 100)

                Con(1) = 3000
                Con(2) = Int(KakuSunpo(2, 1) + KakuSunpo(2, 2) + 1500)
                g.DrawEllipse(pn, Con(1) - 50, Con(2) - 50, 100, 100)

                Con(1) = 10000
                Con(2) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + KakuSunpo(2, 0))
                g.DrawEllipse(pn, Con(1) - 50, Con(2) - 50, 100, 100)

                Con(1) = 9000
                Con(2) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + KakuSunpo(2, 0))
                g.DrawEllipse(pn, Con(1) - 50, Con(2) - 50, 100, 100)

                Con(1) = 9000
                Con(2) = Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + KakuSunpo(2, 0) + 1350)
                g.DrawEllipse(pn, Con(1) - 50, Con(2) - 50, 100, 100)


                vPoint = 1000
                Fnt.Dispose()
                If Module1.InsatuFont = "ＭＳ ゴシック" Then
                    Fnt = New Font("ＭＳ Ｐゴシック", vPoint, FontStyle.Regular)
                Else
                    Fnt = New Font("ＭＳ Ｐ明朝", vPoint, FontStyle.Regular)
                End If
                g.ScaleTransform(1, -1)

                W = "3F"

                SS = g.MeasureString(W, Fnt, 2000, SF)
                pw = 5000 - Math.Round(SS.Width / 2, 0)
                ph = -Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + KakuSunpo(2, 0) + 1350 + 50) - Math.Round(SS.Height, 0)
                g.DrawString(W, Fnt, br, pw, ph)

                vPoint = 600
                Fnt.Dispose()
                If Module1.InsatuFont = "ＭＳ ゴシック" Then
                    Fnt = New Font("ＭＳ Ｐゴシック", vPoint, FontStyle.Regular)
                Else
                    Fnt = New Font("ＭＳ Ｐ明朝", vPoint, FontStyle.Regular)
                End If
                W = "3FL"

                SS = g.MeasureString(W, Fnt, 2000, SF)
                pw = 7500
                ph = -Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + KakuSunpo(2, 0) + 50) - Math.Round(SS.Height, 0)
                g.DrawString(W, Fnt, br, pw, ph)
                W = "1350"
                SS = g.MeasureString(W, Fnt, 2000, SF)
                pw = 8950 - Math.Round(SS.Width, 0)
                ph = -Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + KakuSunpo(2, 0)) - Math.Round((1350 + SS.Height) / 2, 0)
                g.DrawString(W, Fnt, br, pw, ph)

                W = KakuSunpo(2, 0)
                SS = g.MeasureString(W, Fnt, 2000, SF)
                pw = 9950 - Math.Round(SS.Width, 0)
                ph = -Int(KakuSunpo(0, 0) + KakuSunpo(1, 0) + (KakuSunpo(2, 0) + SS.Height) / 2)
                g.DrawString(W, Fnt, br, pw, ph)

                W = KakuSunpo(2, 1)
                SS = g.MeasureString(W, Fnt, 2000, SF)
                pw = -5050 - Math.Round(SS.Width, 0)
                ph = -Int((KakuSunpo(2, 1) + SS.Height) / 2)
                g.DrawString(W, Fnt, br, pw, ph)

                W = KakuSunpo(2, 2)
                SS = g.MeasureString(W, Fnt, 2000, SF)
                pw = -5050 - Math.Round(SS.Width, 0)
                ph = -Int(KakuSunpo(2, 1) + (KakuSunpo(2, 2) + SS.Height) / 2)
                g.DrawString(W, Fnt, br, pw, ph)

                W = KakuSunpo(2, 3)
                SS = g.MeasureString(W, Fnt, 2000, SF)
                ' Adding 3000 centres the label between 3000 - KakuSunpo(2, 3) and 3000.
                pw = 3000 + Int((-KakuSunpo(2, 3) - SS.Width) / 2)
                ' This gives the same value as the other storeys' formula, KakuSunpo(2, 1) +
                ' KakuSunpo(2, 2) + h + 1550. The label's bottom sits 50 units above the +1500
                ' line.
                ph = -Int(KakuSunpo(2, 1) + (KakuSunpo(2, 2) + SS.Height) + 1550)
                g.DrawString(W, Fnt, br, pw, ph)

                g.ScaleTransform(1, -1)
            End If
        End If

        ' The y-flips cancel in pairs, so only the translate and the 1/100 flipped scale remain at
        ' this point. Scaling by 100 and -100 cancels the scale, and the opposite translate then
        ' cancels the offset in page units. The order matters because each call prepends to the
        ' matrix.
        g.ScaleTransform(100, -100)
        g.TranslateTransform(-PrWidth / 2 + 20, -PrHeight / 2 - 50)


        System.Threading.Thread.Sleep(100)
        'フレームレートのエラー防止のため待ち時間を入れる
        Application.DoEvents()

        ' The last Font, the replacement brush and the pen are released here. Every earlier Font
        ' was already disposed when it was replaced.
        Fnt.Dispose()
        br.Dispose()
        pn.Dispose()

    End Sub

End Class
