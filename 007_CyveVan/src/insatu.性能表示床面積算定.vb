' Draws the floor-area calculation sheet (床面積算定) for floor MMkai (1 or 2) onto a Graphics surface,
' after a print gate. The gate sets the shared PTypeChk from a work file and a running helper
' process, or from registry values passed to PasswordCHK21 and PasswordCHK31, and leaves the
' method early unless PTypeChk ends on one of the accepted values. Printing then writes a title, a
' column header and one row per entry of YukaSyuturyokuData1/2, then Seino_YukaSyuturyokuData1/2,
' and closes with the Seino_SumYukaMenseki total and a frame. The shared cursor InjiTop moves down
' as each band is drawn. After printing the form may close itself, and any runtime error ends on a
' large "Print Error" mark.
Imports System.Drawing.Printing
Imports System.Text
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.Strings
Imports System.Diagnostics

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Uses the shared layout fields PLeft, PTop, InjiTop and InjiWW1 and the font name InsatuFont,
    ''' all in the page units of g. MMkai selects which floor's arrays and counts are read, and W is
    ''' reused as scratch text for every string drawn.
    ''' </summary>
    Private Sub 性能表示床面積算定(ByVal g As Graphics)

        ' Set from the first line of ka5work.DAT; it picks which helper process name the gate
        ' looks for.
        Dim syurui As String

        ' Set from the third line of the work file through an implicit String-to-Date conversion;
        ' text that is not a date raises an error that jumps to InjiError.
        Dim datet As Date
        Dim printFont As Font
        Dim d As Integer
        Dim PFontSize As Single
        Dim lHandleP1 As SolidBrush
        ' One black pen draws every rule and frame line; it is disposed at InjiEnd.
        Dim Pen1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        lHandleP1 = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))

        '印刷文頭設定
        PFontSize = 9
        ' Each later size change disposes the current Font before creating the next, so only one
        ' Font instance is alive at a time.
        printFont = New Font(InsatuFont, PFontSize, FontStyle.Regular)

        Dim X As Single
        Dim Y As Single

        ' A default StringFormat, used only to measure text for centring and right alignment.
        Dim strFormat As New System.Drawing.StringFormat

        ' From here on, any runtime error (file, registry, Base64 or Space argument) jumps to
        ' InjiError, so the caller gets a page marked "Print Error" instead of an exception.
        On Error GoTo InjiError

        If PTypeChk <> 1 Then
            ' The work-file route is taken when any of the three helper executables sits beside
            ' the application; otherwise the registry password route at the Else branch is used.
            If Dir(System.Windows.Forms.Application.StartupPath + "\Ka5HspCk2.exe") <> "" _
            Or Dir(System.Windows.Forms.Application.StartupPath + "\Ka5HspCk1.exe") <> "" _
            Or Dir(System.Windows.Forms.Application.StartupPath + "\Ka5HspCk3.exe") <> "" Then

                '印刷時のパスワードＣＨＫ

                '2 且つ、ka5work.DATがあれば、基本プログラムが起動しているとみなす。但ＣＤドライブから起動している時
                If Dir(TempPath + "ka5work.DAT") <> "" Then
                    ' The work file is read as three lines in fixed order: kind, USBID (a shared
                    ' field) and a date. All three must be present or LineInput fails into
                    ' InjiError.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath + "ka5work.DAT", OpenMode.Input)

                    syurui = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    datet = LineInput(fileNO)

                    FileClose(fileNO)


                    If syurui = "一般壁量計算" Then
                        ' Scans every running process. The first one named Ka5HspCk1 decides the
                        ' outcome: the value is accepted only when datet falls on the same day as
                        ' Datechk, because DateDiff counts whole day boundaries (same date gives
                        ' 0, yesterday gives -1, rejected).
                        For Each proc As System.Diagnostics.Process In _
                        System.Diagnostics.Process.GetProcesses()
                            If proc.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, datet)) < 1 Then
                                    ' 1台のPCにインストールした場合は起動

                                    PTypeChk = 2789100
                                    ' Jumping to ChkEnd1 skips the fallback that would reset
                                    ' PTypeChk to 1.
                                    GoTo ChkEnd1
                                Else
                                    ' On a date mismatch the form is closed. PTypeChk stays
                                    ' unchanged at the jump, so the tests at ChkEnd1 still decide
                                    ' whether drawing goes on.
                                    Me.Close()
                                    GoTo ChkEnd1
                                End If
                            End If
                        Next
                        ' Reached only when no process of that name is running.
                        PTypeChk = 1

                    ElseIf syurui = "一般壁量計算Pro" Then
                        ' Same check as the branch above, paired with the Ka5HspCk3 process and
                        ' its own accepted value.
                        For Each proc As System.Diagnostics.Process In _
                        System.Diagnostics.Process.GetProcesses()
                            If proc.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, datet)) < 1 Then
                                    ' 1台のPCにインストールした場合は起動

                                    PTypeChk = 2789200
                                    GoTo ChkEnd1
                                Else
                                    Me.Close()
                                    GoTo ChkEnd1
                                End If
                            End If
                        Next
                        PTypeChk = 1

                    ElseIf syurui = "性能表示計算" Then
                        ' Same check again for the Ka5HspCk2 process; its value 3780268 is one of
                        ' the two values that reach the second pass at ChkEnd1.
                        For Each proc As System.Diagnostics.Process In _
                        System.Diagnostics.Process.GetProcesses()
                            If proc.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, datet)) < 1 Then
                                    ' 1台のPCにインストールした場合は起動

                                    PTypeChk = 3780268
                                    GoTo ChkEnd1
                                Else
                                    Me.Close()
                                    GoTo ChkEnd1
                                End If
                            End If
                        Next
                        PTypeChk = 1
                    Else
                        ' An unrecognised kind line, or no work file at all, sets PTypeChk to 1,
                        ' which fails every test at ChkEnd1 and exits.
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' Without the helper executables, the stored password is read from the registry
                ' section named by RG1REED, RG2REED and RG3REED and Base64-decoded as UTF-8. A
                ' value that is not valid Base64 raises an error into InjiError.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")

                If PASSWORD1 = "" Then Me.Close()

                ' BASE64CODEをデコードする

                Dim byteBASE64CODE As Byte() = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(byteBASE64CODE)

                ' Time_PASSWORD1(0) is built from characters 2 and 3 of each of the four Ktsc
                ' settings that is exactly four characters long; for example "A12B" adds "12". Any
                ' setting of another length is skipped, so the result can be shorter than eight
                ' characters.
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

                Dim key As RegistryKey
                key = Registry.CurrentUser
                ' OpenSubKey returns Nothing when the key abhKbPw is absent. In that case
                ' Time_PASSWORD1(2) and (3) stay empty.
                key = key.OpenSubKey(abhKbPw)

                Time_PASSWORD1(2) = ""
                If key Is Nothing Then
                Else

                    ' GetValue returns Nothing for a missing value; Len(Nothing) is 0, so the
                    ' length-4 test simply skips it.
                    W = key.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = key.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = key.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = key.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)

                    End If
                    ' Joins ProNo08, ProNo09 and ProNo10 with dashes, for example "a-b-c". Missing
                    ' values leave empty pieces, such as "--".
                    Time_PASSWORD1(2) = key.GetValue("ProNo08")
                    W = key.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                    W = key.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                End If

                ' PTypeChk is reset to 1 first, so only a value set by PasswordCHK21 can keep the
                ' form open and let drawing continue.
                PTypeChk = 1

                ' An empty stored setting decodes to an empty string, so PasswordCHK21 is not
                ' called in that case.
                If PASSWORD1 <> "" Then PasswordCHK21()

                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If

ChkEnd1:
            ' Gate after the first pass. 3780268 and 1681963370 go on to the second pass. Four
            ' other values go straight to printing, but only when Siyoban5 is non-empty and
            ' PrintkakuninChk9 is 42. Every other value, including 1, ends the method here.
            If PTypeChk <> 3780268 And PTypeChk <> 1681963370 Then
                If PTypeChk <> 2789100 And PTypeChk <> 2789200 And _
                   PTypeChk <> 1986250000 And PTypeChk <> 1986350000 Then Exit Sub

                If Siyoban5 = "" Then Exit Sub
                If PrintkakuninChk9 <> 42 Then Exit Sub

            End If

            ' Second pass for the two values named above. It repeats the same work-file and
            ' registry checks, but the registry route calls PasswordCHK31, and afterwards only
            ' those same two values may continue.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
                If Dir(System.Windows.Forms.Application.StartupPath + "\Ka5HspCk2.exe") <> "" _
                Or Dir(System.Windows.Forms.Application.StartupPath + "\Ka5HspCk1.exe") <> "" _
                Or Dir(System.Windows.Forms.Application.StartupPath + "\Ka5HspCk3.exe") <> "" Then

                    '印刷時のパスワードＣＨＫ

                    '2 且つ、ka5work.DATがあれば、基本プログラムが起動しているとみなす。但ＣＤドライブから起動している時
                    If Dir(TempPath + "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath + "ka5work.DAT", OpenMode.Input)

                        syurui = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        datet = LineInput(fileNO)

                        FileClose(fileNO)


                        If syurui = "一般壁量計算" Then
                            For Each proc As System.Diagnostics.Process In _
                            System.Diagnostics.Process.GetProcesses()
                                If proc.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, datet)) < 1 Then
                                        ' 1台のPCにインストールした場合は起動

                                        PTypeChk = 2789100
                                        GoTo ChkEnd2
                                    Else
                                        Me.Close()
                                        GoTo ChkEnd2
                                    End If
                                End If
                            Next
                            ' Inside this second pass, the values 2789100 and 2789200 fail the
                            ' test at ChkEnd2, so only the Ka5HspCk2 branch can lead to printing.
                            PTypeChk = 1

                        ElseIf syurui = "一般壁量計算Pro" Then
                            For Each proc As System.Diagnostics.Process In _
                            System.Diagnostics.Process.GetProcesses()
                                If proc.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, datet)) < 1 Then
                                        ' 1台のPCにインストールした場合は起動

                                        PTypeChk = 2789200
                                        GoTo ChkEnd2
                                    Else
                                        Me.Close()
                                        GoTo ChkEnd2
                                    End If
                                End If
                            Next
                            PTypeChk = 1

                        ElseIf syurui = "性能表示計算" Then
                            For Each proc As System.Diagnostics.Process In _
                            System.Diagnostics.Process.GetProcesses()
                                If proc.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, datet)) < 1 Then
                                        ' 1台のPCにインストールした場合は起動

                                        PTypeChk = 3780268
                                        GoTo ChkEnd2
                                    Else
                                        Me.Close()
                                        GoTo ChkEnd2
                                    End If
                                End If
                            Next
                            PTypeChk = 1
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")

                    If PASSWORD1 = "" Then Me.Close()

                    ' BASE64CODEをデコードする

                    Dim byteBASE64CODE As Byte() = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(byteBASE64CODE)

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

                    Dim key As RegistryKey
                    key = Registry.CurrentUser
                    key = key.OpenSubKey(abhKbPw)

                    Time_PASSWORD1(2) = ""
                    If key Is Nothing Then
                    Else


                        W = key.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = key.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = key.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = key.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)

                        End If
                        Time_PASSWORD1(2) = key.GetValue("ProNo08")
                        W = key.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                        W = key.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                    End If

                    ' Reset before PasswordCHK31, so PTypeChk must be changed by that call to pass
                    ' ChkEnd2.
                    PTypeChk = 1

                    If PASSWORD1 <> "" Then PasswordCHK31()

                End If
ChkEnd2:
                ' Unlike the first pass, no form close happens here; failing this test only skips
                ' drawing.
                If PTypeChk <> 3780268 And PTypeChk <> 1681963370 Then Exit Sub
            End If
        End If


        '印刷開始

InjiPrint:


        ' A thin 0.1 pen width keeps the table rules fine relative to the text.
        Pen1.Width = 0.1
        PFontSize = 12
        printFont.Dispose()
        printFont = New Font(InsatuFont, PFontSize, FontStyle.Regular)

        ' W keeps its previous content if MMkai is neither 1 nor 2.
        If MMkai = 1 Then
            W = "１階 性能表示壁量計算"
        End If
        If MMkai = 2 Then
            W = "２階 性能表示壁量計算"
        End If


        Dim strSize As SizeF

        '表題
        strSize = g.MeasureString(W, printFont, 1000, strFormat)
        ' The title is centred over a 180-unit-wide table. For example, a measured width of 60
        ' gives X = PLeft + (180 - 60) / 2 = PLeft + 60.
        X = PLeft + ((180 - strSize.Width) / 2)
        Y = PTop + 2
        g.DrawString(W, printFont, Brushes.Black, X, Y)


        ' InjiWW1 stores the top edge of the table so the side frame lines at the end can run from
        ' here down to the final rule.
        InjiTop = PTop + 8
        InjiWW1 = InjiTop
        g.DrawLine(Pen1, PLeft + 0, InjiTop, PLeft + 181, InjiTop)
        ' Each band is 6 units tall. Text is vertically centred on the midpoint by subtracting
        ' half the measured height, with rules drawn at ±3 around it.
        InjiTop += 3
        PFontSize = 9
        printFont.Dispose()
        printFont = New Font(InsatuFont, PFontSize, FontStyle.Regular)
        W = "床面積算定"
        strSize = g.MeasureString(W, printFont, 2000, strFormat)
        X = PLeft + ((180 - strSize.Width) / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, printFont, Brushes.Black, X, Y)

        InjiTop += 3
        g.DrawLine(Pen1, PLeft + 0, InjiTop, PLeft + 181, InjiTop)
        InjiTop += 3

        ' The X, Y and area headings are right-aligned at PLeft+23, +46 and +69, the same right
        ' edges used for the numbers below them.
        W = "Ｘ(m)"
        strSize = g.MeasureString(W, printFont, 2000, strFormat)
        X = (PLeft + 23) - strSize.Width
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, printFont, Brushes.Black, X, Y)

        W = "Ｙ(m)"
        strSize = g.MeasureString(W, printFont, 200, strFormat)
        X = (PLeft + 46) - strSize.Width
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, printFont, Brushes.Black, X, Y)

        W = "床面積Ｎ(㎡)"
        strSize = g.MeasureString(W, printFont, 2000, strFormat)
        X = (PLeft + 69) - strSize.Width
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, printFont, Brushes.Black, X, Y)

        ' Shape and remark headings are left-aligned at fixed offsets, +77 and +105, instead of
        ' being measured.
        W = "形状"
        strSize = g.MeasureString(W, printFont, 2000, strFormat)
        X = PLeft + 77
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, printFont, Brushes.Black, X, Y)

        W = "備考"
        strSize = g.MeasureString(W, printFont, 2000, strFormat)
        X = PLeft + 105
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, printFont, Brushes.Black, X, Y)

        InjiTop += 3
        g.DrawLine(Pen1, PLeft + 0, InjiTop, PLeft + 181, InjiTop)
        ' Pulling the cursor up by 1 makes row d draw at InjiTop + 3d. Row 1 therefore sits 2
        ' units below the header rule, and each later row is 3 units lower.
        InjiTop -= 1

        ' Loops over YukaMaisu(MMkai) rows. A count of 0 skips the loop entirely.
        For d = 1 To YukaMaisu(MMkai)

            If MMkai = 1 Then
                ' Column 5 selects the row kind. 2 is a rectangle with X and Y dimensions; 10 is a
                ' special row (small section or excluded part) that also prints dimensions; any
                ' other value prints column 1 as free text.
                If YukaSyuturyokuData1(d, 5) = 2 Then
                    '長方形区画

                    W = Format(YukaSyuturyokuData1(d, 0) / 1000, "0.0000")
                    ' The stored value is divided by 1000 to show metres under the Ｘ(m) heading,
                    ' then left-padded to 10 characters. For example, 3640 becomes "3.6400" (7
                    ' characters), which gets 3 leading spaces. A string longer than 10 characters
                    ' makes Space receive a negative count, which raises an error into InjiError.
                    W = Space(10 - Len(W)) & W

                    strSize = g.MeasureString(W, printFont, 3000, strFormat)
                    X = (PLeft + 23) - strSize.Width
                    Y = InjiTop + (d * 3)
                    g.DrawString(W, printFont, Brushes.Black, X, Y)

                    W = Format(YukaSyuturyokuData1(d, 1) / 1000, "0.0000")
                    W = Space(10 - Len(W)) & W
                    strSize = g.MeasureString(W, printFont, 3000, strFormat)
                    X = (PLeft + 46) - strSize.Width
                    Y = InjiTop + (d * 3)
                    g.DrawString(W, printFont, Brushes.Black, X, Y)

                ElseIf YukaSyuturyokuData1(d, 5) = 10 Then

                    ' The 6-point height note is considered only when column 2 is below 99999999.
                    ' The font is always restored to 9 points before the dimensions are drawn.
                    If YukaSyuturyokuData1(d, 2) < 99999999 Then

                        If InStr(YukaSyuturyokuData1(d, 8), "小屋裏") > 0 Then

                            PFontSize = 6
                            printFont.Dispose()
                            printFont = New Font(InsatuFont, PFontSize, FontStyle.Regular)
                            ' The note prints the loft height MaxKoyaTakasa for this floor at the
                            ' left edge, 1 unit lower than the row text, for rows whose remark
                            ' mentions 小屋裏.
                            W = "h= " & MaxKoyaTakasa(1)
                            X = PLeft + 1
                            Y = InjiTop + (d * 3) + 1
                            g.DrawString(W, printFont, Brushes.Black, X, Y)
                        End If
                        PFontSize = 9
                        printFont.Dispose()
                        printFont = New Font(InsatuFont, PFontSize, FontStyle.Regular)

                    End If

                    W = Format(YukaSyuturyokuData1(d, 0) / 1000, "0.0000")
                    W = Space(10 - Len(W)) & W

                    strSize = g.MeasureString(W, printFont, 3000, strFormat)
                    X = (PLeft + 23) - strSize.Width
                    Y = InjiTop + (d * 3)
                    g.DrawString(W, printFont, Brushes.Black, X, Y)

                    W = Format(YukaSyuturyokuData1(d, 1) / 1000, "0.0000")
                    W = Space(10 - Len(W)) & W
                    strSize = g.MeasureString(W, printFont, 3000, strFormat)
                    X = (PLeft + 46) - strSize.Width
                    Y = InjiTop + (d * 3)
                    g.DrawString(W, printFont, Brushes.Black, X, Y)
                Else
                    ' Free-text rows use a smaller 7-point font and sit 1 unit lower. The font is
                    ' reset to 9 points after the branch.
                    PFontSize = 7
                    printFont.Dispose()
                    printFont = New Font(InsatuFont, PFontSize, FontStyle.Regular)
                    W = YukaSyuturyokuData1(d, 1)
                    X = PLeft + 3
                    Y = InjiTop + 1 + (d * 3)
                    g.DrawString(W, printFont, Brushes.Black, X, Y)

                End If

            ElseIf MMkai = 2 Then
                ' Same row layout as for floor 1, reading YukaSyuturyokuData2 and
                ' MaxKoyaTakasa(2).
                If YukaSyuturyokuData2(d, 5) = 2 Then
                    '長方形区画

                    W = Format(YukaSyuturyokuData2(d, 0) / 1000, "0.0000")
                    W = Space(10 - Len(W)) & W

                    strSize = g.MeasureString(W, printFont, 3000, strFormat)
                    X = (PLeft + 23) - strSize.Width
                    Y = InjiTop + (d * 3)
                    g.DrawString(W, printFont, Brushes.Black, X, Y)

                    W = Format(YukaSyuturyokuData2(d, 1) / 1000, "0.0000")
                    W = Space(10 - Len(W)) & W
                    strSize = g.MeasureString(W, printFont, 3000, strFormat)
                    X = (PLeft + 46) - strSize.Width
                    Y = InjiTop + (d * 3)
                    g.DrawString(W, printFont, Brushes.Black, X, Y)

                ElseIf YukaSyuturyokuData2(d, 5) = 10 Then
                    If YukaSyuturyokuData2(d, 2) < 99999999 Then

                        If InStr(YukaSyuturyokuData2(d, 8), "小屋裏") > 0 Then

                            PFontSize = 6
                            printFont.Dispose()
                            printFont = New Font(InsatuFont, PFontSize, FontStyle.Regular)
                            W = "h= " & MaxKoyaTakasa(2)
                            X = PLeft + 1
                            Y = InjiTop + (d * 3) + 1
                            g.DrawString(W, printFont, Brushes.Black, X, Y)
                        End If

                        PFontSize = 9
                        printFont.Dispose()
                        printFont = New Font(InsatuFont, PFontSize, FontStyle.Regular)

                    End If

                    W = Format(YukaSyuturyokuData2(d, 0) / 1000, "0.0000")
                    W = Space(10 - Len(W)) & W

                    strSize = g.MeasureString(W, printFont, 3000, strFormat)
                    X = (PLeft + 23) - strSize.Width
                    Y = InjiTop + (d * 3)
                    g.DrawString(W, printFont, Brushes.Black, X, Y)

                    W = Format(YukaSyuturyokuData2(d, 1) / 1000, "0.0000")
                    W = Space(10 - Len(W)) & W
                    strSize = g.MeasureString(W, printFont, 3000, strFormat)
                    X = (PLeft + 46) - strSize.Width
                    Y = InjiTop + (d * 3)
                    g.DrawString(W, printFont, Brushes.Black, X, Y)
                Else
                    PFontSize = 7
                    printFont.Dispose()
                    printFont = New Font(InsatuFont, PFontSize, FontStyle.Regular)
                    W = YukaSyuturyokuData2(d, 1)
                    X = PLeft + 3
                    Y = InjiTop + 1 + (d * 3)
                    g.DrawString(W, printFont, Brushes.Black, X, Y)

                End If
            End If


            ' Restores the 9-point font for the area, shape and remark columns, whichever size the
            ' branch above left.
            PFontSize = 9
            printFont.Dispose()
            printFont = New Font(InsatuFont, PFontSize, FontStyle.Regular)

            If MMkai = 1 Then
                ' Column 4 is the row's area, shown with four decimals and right-aligned at
                ' PLeft+69 like the dimensions.
                W = Format(YukaSyuturyokuData1(d, 4), "0.0000")
            End If
            If MMkai = 2 Then
                W = Format(YukaSyuturyokuData2(d, 4), "0.0000")
            End If
            W = Space(10 - Len(W)) & W
            strSize = g.MeasureString(W, printFont, 3000, strFormat)
            X = (PLeft + 69) - strSize.Width
            Y = InjiTop + (d * 3)
            g.DrawString(W, printFont, Brushes.Black, X, Y)

            If MMkai = 1 Then
                ' The shape symbol follows column 5 and column 7. Kind 2 gives □. Kind 10 with
                ' column 7 equal to 99999999 gives ★. Any other kind-10 row gives a text label
                ' chosen by whether column 8 mentions 小屋裏. Every remaining kind gives ⊿.
                If YukaSyuturyokuData1(d, 5) = 2 Then
                    '区分区画
                    W = "□"
                ElseIf YukaSyuturyokuData1(d, 5) = 10 And YukaSyuturyokuData1(d, 7) = 99999999 Then
                    '小区画
                    W = "★"
                ElseIf YukaSyuturyokuData1(d, 5) = 10 Then
                    '除外部分
                    If InStr(YukaSyuturyokuData1(d, 8), "小屋裏") > 0 Then
                        W = "小屋裏物置"
                    Else
                        W = "太陽光Ｐ"
                    End If
                Else
                    '加算部分
                    W = "⊿"
                End If
            ElseIf MMkai = 2 Then
                If YukaSyuturyokuData2(d, 5) = 2 Then
                    '区分区画
                    W = "□"
                ElseIf YukaSyuturyokuData2(d, 5) = 10 And YukaSyuturyokuData2(d, 7) = 99999999 Then
                    '小区画
                    W = "★"
                ElseIf YukaSyuturyokuData2(d, 5) = 10 Then
                    '除外部分
                    If InStr(YukaSyuturyokuData2(d, 8), "小屋裏") > 0 Then
                        W = "小屋裏物置"
                    Else
                        W = "太陽光Ｐ"
                    End If
                Else
                    '加算部分
                    W = "⊿"
                End If
            End If
            X = PLeft + 78
            Y = InjiTop + (d * 3)
            g.DrawString(W, printFont, Brushes.Black, X, Y)

            ' The remark from column 8 is left blank for kind-10 rows whose column 7 is below
            ' 99999999, since the shape column already carries their label.
            If MMkai = 1 Then
                If YukaSyuturyokuData1(d, 5) = 10 _
                    And YukaSyuturyokuData1(d, 7) < 99999999 Then
                    W = ""
                Else
                    W = YukaSyuturyokuData1(d, 8)
                End If
            End If
            If MMkai = 2 Then
                If YukaSyuturyokuData2(d, 5) = 10 _
                     And YukaSyuturyokuData2(d, 7) < 99999999 Then
                    W = ""
                Else

                    W = YukaSyuturyokuData2(d, 8)
                End If
            End If
            X = PLeft + 105
            Y = InjiTop + (d * 3)
            g.DrawString(W, printFont, Brushes.Black, X, Y)

        Next
        ' With no second-list rows, the jump goes straight to the totals; the row offset formula
        ' there then adds nothing for them.
        If Seino_YukaMaisu(MMkai) = 0 Then GoTo NextSyori
        ' Rows from the Seino_ lists continue below the first list. Row d goes to InjiTop +
        ' (YukaMaisu + d) * 3; for example, with 4 first-list rows, d = 2 lands at InjiTop + 18.
        For d = 1 To Seino_YukaMaisu(MMkai)

            If MMkai = 1 Then
                ' In this list, column 3 equal to 21 marks a rectangle with two dimensions; any
                ' other value prints column 1 as 7-point text. Values here use three decimals
                ' instead of four.
                If Seino_YukaSyuturyokuData1(d, 3) = 21 Then
                    '長方形区画

                    W = Format(Seino_YukaSyuturyokuData1(d, 0) / 1000, "0.000")
                    W = Space(10 - Len(W)) & W

                    strSize = g.MeasureString(W, printFont, 3000, strFormat)
                    X = (PLeft + 23) - strSize.Width
                    Y = InjiTop + ((YukaMaisu(MMkai) + d) * 3)
                    g.DrawString(W, printFont, Brushes.Black, X, Y)

                    W = Format(Seino_YukaSyuturyokuData1(d, 1) / 1000, "0.000")
                    W = Space(10 - Len(W)) & W
                    strSize = g.MeasureString(W, printFont, 3000, strFormat)
                    X = (PLeft + 46) - strSize.Width
                    Y = InjiTop + ((YukaMaisu(MMkai) + d) * 3)
                    g.DrawString(W, printFont, Brushes.Black, X, Y)
                Else
                    PFontSize = 7
                    printFont.Dispose()
                    printFont = New Font(InsatuFont, PFontSize, FontStyle.Regular)
                    W = Seino_YukaSyuturyokuData1(d, 1)
                    X = PLeft + 3
                    Y = InjiTop + 1 + ((YukaMaisu(MMkai) + d) * 3)
                    g.DrawString(W, printFont, Brushes.Black, X, Y)

                End If

            ElseIf MMkai = 2 Then
                If Seino_YukaSyuturyokuData2(d, 3) = 21 Then
                    '長方形区画

                    W = Format(Seino_YukaSyuturyokuData2(d, 0) / 1000, "0.000")
                    W = Space(10 - Len(W)) & W

                    strSize = g.MeasureString(W, printFont, 3000, strFormat)
                    X = (PLeft + 23) - strSize.Width
                    Y = InjiTop + ((YukaMaisu(MMkai) + d) * 3)
                    g.DrawString(W, printFont, Brushes.Black, X, Y)

                    W = Format(Seino_YukaSyuturyokuData2(d, 1) / 1000, "0.000")
                    W = Space(10 - Len(W)) & W
                    strSize = g.MeasureString(W, printFont, 3000, strFormat)
                    X = (PLeft + 46) - strSize.Width
                    Y = InjiTop + ((YukaMaisu(MMkai) + d) * 3)
                    g.DrawString(W, printFont, Brushes.Black, X, Y)
                Else
                    PFontSize = 7
                    printFont.Dispose()
                    printFont = New Font(InsatuFont, PFontSize, FontStyle.Regular)
                    W = Seino_YukaSyuturyokuData2(d, 1)
                    X = PLeft + 3
                    Y = InjiTop + 1 + ((YukaMaisu(MMkai) + d) * 3)
                    g.DrawString(W, printFont, Brushes.Black, X, Y)

                End If

            End If
            ' Back to 9 points for the area column, which is column 2 in this list.
            PFontSize = 9
            printFont.Dispose()
            printFont = New Font(InsatuFont, PFontSize, FontStyle.Regular)

            If MMkai = 1 Then
                W = Format(Seino_YukaSyuturyokuData1(d, 2), "0.000")
            End If
            If MMkai = 2 Then
                W = Format(Seino_YukaSyuturyokuData2(d, 2), "0.000")
            End If

            W = Space(10 - Len(W)) & W
            strSize = g.MeasureString(W, printFont, 3000, strFormat)
            X = (PLeft + 69) - strSize.Width
            Y = InjiTop + ((YukaMaisu(MMkai) + d) * 3)
            g.DrawString(W, printFont, Brushes.Black, X, Y)

            ' Only two symbols appear for this list: □ for kind 21 and ⊿ for everything else.
            If MMkai = 1 Then
                If Seino_YukaSyuturyokuData1(d, 3) = 21 Then
                    W = "□"
                Else
                    W = "⊿"
                End If
            ElseIf MMkai = 2 Then
                If Seino_YukaSyuturyokuData2(d, 3) = 21 Then
                    W = "□"
                Else
                    W = "⊿"

                End If
            End If

            X = PLeft + 78
            Y = InjiTop + ((YukaMaisu(MMkai) + d) * 3)
            g.DrawString(W, printFont, Brushes.Black, X, Y)

            ' The remark comes from column 4, printed for every row without the blanking rule used
            ' in the first list.
            If MMkai = 1 Then
                W = Seino_YukaSyuturyokuData1(d, 4)
            End If
            If MMkai = 2 Then
                W = Seino_YukaSyuturyokuData2(d, 4)
            End If

            X = PLeft + 105
            Y = InjiTop + ((YukaMaisu(MMkai) + d) * 3)
            g.DrawString(W, printFont, Brushes.Black, X, Y)

        Next

NextSyori:
        ' Moves the cursor below both lists plus a 5-unit gap. For example, 4 + 2 rows gives
        ' InjiTop + 18 + 5 = InjiTop + 23.
        InjiTop = InjiTop + ((YukaMaisu(MMkai) + Seino_YukaMaisu(MMkai)) * 3) + 5

        g.DrawLine(Pen1, PLeft + 0, InjiTop, PLeft + 181, InjiTop)
        InjiTop += 3
        ' The totals band shows a label under the X column and ∑Ａ under the area column.
        W = "合　計"
        strSize = g.MeasureString(W, printFont, 3000, strFormat)
        X = (PLeft + 23) - strSize.Width
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, printFont, Brushes.Black, X, Y)

        W = "∑Ａ"
        strSize = g.MeasureString(W, printFont, 3000, strFormat)
        X = (PLeft + 69) - strSize.Width
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, printFont, Brushes.Black, X, Y)

        InjiTop += 4
        ' The floor total is shown with two decimals and padded like the rows; for example, 98.764
        ' prints as "     98.76".
        W = Format(Seino_SumYukaMenseki(MMkai), "0.00")
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, printFont, 3000, strFormat)
        X = (PLeft + 69) - strSize.Width
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, printFont, Brushes.Black, X, Y)

        ' The closing rule is followed by the two side lines from InjiWW1 down to here, which
        ' complete the frame around the whole table.
        InjiTop += 3
        g.DrawLine(Pen1, PLeft + 0, InjiTop, PLeft + 181, InjiTop)
        g.DrawLine(Pen1, PLeft + 0, InjiWW1, PLeft + 0, InjiTop)
        g.DrawLine(Pen1, PLeft + 181, InjiWW1, PLeft + 181, InjiTop)


        ' プリンタ処理完了
        If PTypeChk <> 1 Then
            ' After drawing, and only when PTypeChk is not 1, the form stays open if the matching
            ' helper is running. Only the first helper executable found, in the order Ka5HspCk2,
            ' Ka5HspCk3, Ka5HspCk1, is checked.
            If Dir(System.Windows.Forms.Application.StartupPath + "\Ka5HspCk2.exe") <> "" Then
                Dim proc As System.Diagnostics.Process

                ' Exit Sub returns straight away, skipping the InjiEnd disposal of the font, pen
                ' and brush.
                For Each proc In System.Diagnostics.Process.GetProcesses()
                    If proc.ProcessName = "Ka5HspCk2" Then
                        ' 起動済みの場合は終了させない
                        Exit Sub
                    End If
                Next

            ElseIf Dir(System.Windows.Forms.Application.StartupPath + "\Ka5HspCk3.exe") <> "" Then
                Dim proc As System.Diagnostics.Process

                For Each proc In System.Diagnostics.Process.GetProcesses()
                    If proc.ProcessName = "Ka5HspCk3" Then
                        ' 起動済みの場合は終了させない
                        Exit Sub
                    End If
                Next

            ElseIf Dir(System.Windows.Forms.Application.StartupPath + "\Ka5HspCk1.exe") <> "" Then
                Dim proc As System.Diagnostics.Process

                For Each proc In System.Diagnostics.Process.GetProcesses()
                    If proc.ProcessName = "Ka5HspCk1" Then
                        ' 起動済みの場合は終了させない
                        Exit Sub
                    End If
                Next

            Else
                ' With no helper executables, the decoded registry password keeps the form open
                ' only if its first five characters equal abcKbPw or RbcKbPw and its last three
                ' equal abdKbPw, RbdKbPw or abeKbPw.
                W = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If W <> "" Then
                    ' BASE64CODEをデコードする

                    Dim byteBASE64CODE As Byte() = Convert.FromBase64String(W)
                    W = System.Text.Encoding.UTF8.GetString(byteBASE64CODE)
                    If Strings.Left(W, 5) = abcKbPw Or Strings.Left(W, 5) = RbcKbPw Then
                        'レジストリに入っているパスワードのチェック
                        If Strings.Right(W, 3) = abdKbPw Or Strings.Right(W, 3) = RbdKbPw Or Strings.Right(W, 3) = abeKbPw Then
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' Reached when none of the checks above returned early.
            Me.Close()
        End If

        GoTo InjiEnd
' Error target for everything after On Error. It disposes the current font and draws a 72-point
' bold silver "Print Error" across the page.
InjiError:

        PFontSize = 72
        printFont.Dispose()
        printFont = New Font("ＭＳ ゴシック", PFontSize, FontStyle.Bold)
        W = "Print Error"
        strSize = g.MeasureString(W, printFont, 5000, strFormat)
        ' The mark is centred on a fixed X of 105 regardless of PLeft, and placed vertically 140
        ' units below PTop.
        X = 105 - (strSize.Width / 2)
        Y = PTop + 140 - (strSize.Height / 2)
        g.DrawString(W, printFont, Brushes.Silver, X, Y)

' Shared exit point for the normal path and the error path, releasing the font, pen and brush
' created in this method.
InjiEnd:
        printFont.Dispose()
        Pen1.Dispose()
        lHandleP1.Dispose()
        Exit Sub

    End Sub

End Class
