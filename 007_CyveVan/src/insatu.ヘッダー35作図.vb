' Draws the header and page number for one printed page, in millimetres, and lays large silver 体験版
' text over the page whenever the licence state in PTypeChk is not one of the accepted codes. On
' entry it jumps to the block at the end, which clears the PrintkakuninChk fields and Siyoban5,
' and then comes back to draw the version or date line, the item heading and the optional
' qualification and name lines. PTypeChk is then settled either from a work file written by a
' launcher executable, checked against the running processes, or from stored registry values
' followed by a PasswordCHK routine. That check runs once before the scale branch and can run
' again inside it. The page number uses and advances the shared counter PrintMaisu, so the method
' has to be called once per page, in page order.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Runtime.InteropServices
Imports VB = Microsoft.VisualBasic
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

#Region "ヘッダー35作図"
    ''' <summary>
    ''' Draws onto g and sets g.PageUnit itself, so every coordinate below is in millimetres. It
    ''' reads and writes many class-level fields (PLeft, PTop, W, PTypeChk, USBID, PASSWORD1,
    ''' Time_PASSWORD1, PrintMaisu and others) rather than returning anything.
    ''' </summary>
    Private Sub ヘッダー35作図(g As System.Drawing.Graphics)
        Dim PEN1 As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim BLACK As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Fontsize As Single = 9

        Dim myFont As New System.Drawing.Font(InsatuFont, Fontsize, System.Drawing.FontStyle.Regular)

        Dim Ptmp As Diagnostics.Process

        Dim Prosess As String
        Dim DATE1 As Date
        Dim ftmp As Single, ltmp As Single

        ' A default StringFormat used only with MeasureString, so the measured sizes match the
        ' default layout that the DrawString calls use.
        Dim f As New System.Drawing.StringFormat
        ' Control goes first to PRINT351 near the end, which zeroes the check fields and Siyoban5
        ' and then jumps back to PRINT351SP. Every call therefore starts from that reset state,
        ' before any drawing or licence check.
        GoTo PRINT351
PRINT351SP:
        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter

        ' Left margin is 20 mm minus the printer's hard X offset, but at most 5 is subtracted. For
        ' example PrOffsetX 3 gives 17, and PrOffsetX 8 gives 15. The top margin works the same
        ' way from 15: PrOffsetY 4 gives 11, and anything above 5 gives 10.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 20 - 5
        End If
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 15 - 5
        End If

        ' When the page number goes at the bottom centre, the whole layout, header lines included,
        ' moves 4 mm left.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If


        'ヘッダー
        If Val(DATEprint) = 0 Then
            ' Val reads only the leading number of DATEprint, so empty text, or text that does not
            ' start with digits, gives 0. In that case the line carries only the version between
            ' slashes. Otherwise the date text comes first.
            W = "/" & "壁Check５ " & VERSION & "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If

        ' Header lines use 8 pt in InsatuFont.
        Fontsize = 8
        myFont = New System.Drawing.Font(InsatuFont, Fontsize, System.Drawing.FontStyle.Regular)
        ftmp = PLeft
        ' At HeimenBairitu 1.4 every header line sits 5 mm lower than at other scales, and each
        ' following line is 3 mm below the previous one. With PTop 10 at scale 1.4, the lines fall
        ' at 5, 8, 11 and 14 mm; at other scales they fall at 0, 3, 6 and 9.
        If HeimenBairitu = 1.4 Then
            ltmp = PTop - 5
        Else
            ltmp = PTop - 10
        End If
        g.DrawString(W, myFont, Brushes.Black, ftmp, ltmp)

        ' Komoku(0) is always drawn as the second line, even when it is empty.
        W = Komoku(0)
        ftmp = PLeft
        If HeimenBairitu = 1.4 Then
            ltmp = PTop - 2
        Else
            ltmp = PTop - 7
        End If
        g.DrawString(W, myFont, Brushes.Black, ftmp, ltmp)

        ' The qualification and name lines appear only when SikakuNamePrint is 1, and each is
        ' skipped when its text is empty.
        If SikakuNamePrint = 1 Then
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                ftmp = PLeft
                If HeimenBairitu = 1.4 Then
                    ltmp = PTop + 1
                Else
                    ltmp = PTop - 4
                End If
                g.DrawString(W, myFont, Brushes.Black, ftmp, ltmp)
            End If
            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                ' When Komoku(7) is empty, the name takes the qualification's slot, so no blank
                ' line is left between the heading and the name.
                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        ltmp = PTop + 4
                    Else
                        ltmp = PTop - 1
                    End If
                Else
                    If HeimenBairitu = 1.4 Then
                        ltmp = PTop + 1
                    Else
                        ltmp = PTop - 4
                    End If
                End If
                ftmp = PLeft
                g.DrawString(W, myFont, Brushes.Black, ftmp, ltmp)
            End If
        End If


        ' Licence-state check, skipped entirely when PTypeChk is already 1. Which route runs
        ' depends on whether any of the three launcher executables sits in the application's
        ' startup folder.
        If PTypeChk <> 1 Then			 '1:テスト版

            ' Dir$ returns an empty string when the file is missing, so this is true if at least
            ' one of the three files exists.
            If Dir$(Application.StartupPath + "\Ka5HspCk2.exe") <> "" Or Dir$(Application.StartupPath + "\Ka5HspCk1.exe") <> "" Or Dir$(Application.StartupPath + "\Ka5HspCk3.exe") <> "" Then
                '起動用EXEがある場合
                'ファイルにProcess名が記録されているEXEが起動されているかを調べ、日付が異なっていれば画面を閉じる
                If Dir$(TempPath + "ka5work.DAT") <> "" Then
                    ' ka5work.DAT is read as three lines in order: a process label, a value kept
                    ' in USBID, and a date. The third line is converted to Date implicitly under
                    ' Option Strict Off, so it must be a parsable date, and the file needs at
                    ' least three lines.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath + "ka5work.DAT", OpenMode.Input)
                    Prosess = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    DATE1 = LineInput(fileNO)
                    FileClose(fileNO)
                    ' Each recognised label is tied to one launcher process name and one PTypeChk
                    ' code: 一般壁量計算 goes with Ka5HspCk1, 一般壁量計算Pro with Ka5HspCk3, and 性能表示計算 with
                    ' Ka5HspCk2. Any other label sets PTypeChk to 1.
                    If Prosess = "一般壁量計算" Then
                        ' Looks through the running processes for the launcher's name. If it is
                        ' found and DATE1 falls on the same calendar day as Datechk, the code is
                        ' set. If it is found but the day differs, Close is called. If it is not
                        ' running, the loop ends and PTypeChk becomes 1. For example, dates one
                        ' day apart give a DateDiff of 1, which is not below 1, so Close runs.
                        For Each Ptmp In Process.GetProcesses()
                            If Ptmp.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, DATE1)) < 1 Then
                                    PTypeChk = 2789100			'一般版
                                    GoTo PRINT351K1
                                End If
                                ' Close asks the form to close but does not leave this method.
                                ' Drawing carries on with PTypeChk unchanged, because the GoTo
                                ' skips the reset to 1.
                                Close()
                                GoTo PRINT351K1
                            End If
                        Next
                        PTypeChk = 1			 '1:テスト版
' Both the match path and the Close path arrive here. Only a full scan with no matching process
' reaches the assignment of 1 above.
PRINT351K1:

                    ElseIf Prosess = "一般壁量計算Pro" Then
                        ' Same pattern as the branch above, with process Ka5HspCk3 and code
                        ' 2789200.
                        For Each Ptmp In Process.GetProcesses()
                            If Ptmp.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, DATE1)) < 1 Then
                                    PTypeChk = 2789200			'一般版
                                    GoTo PRINT351K2
                                End If
                                Close()
                                GoTo PRINT351K2
                            End If
                        Next
                        PTypeChk = 1			 '1:テスト版
PRINT351K2:

                    ElseIf Prosess = "性能表示計算" Then
                        ' Same pattern, with process Ka5HspCk2 and code 3780268.
                        For Each Ptmp In Process.GetProcesses()
                            If Ptmp.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, DATE1)) < 1 Then
                                    PTypeChk = 3780268			'一般版
                                    GoTo PRINT351K3
                                End If
                                Close()
                                GoTo PRINT351K3
                            End If
                        Next
                        PTypeChk = 1			 '1:テスト版
PRINT351K3:

                    Else						 'テスト版
                        PTypeChk = 1			 '1:テスト版
                    End If
                Else				 '起動ファイルが無い場合
                    ' A launcher executable exists but no work file does, so the state is 1.
                    PTypeChk = 1			 '1:テスト版
                End If

            Else
                ' Registry route: the stored text comes from GetSetting with the names held in
                ' RG1REED, RG2REED and RG3REED, and defaults to an empty string. Close is called
                ' when it is empty, but execution continues.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Close()
                End If
                Dim decArray As Byte()
                ' The stored text is Base64. It is decoded to bytes and read back as UTF-8 into
                ' PASSWORD1, so it must be valid Base64 or FromBase64String throws.
                decArray = System.Convert.FromBase64String(PASSWORD1)

                PASSWORD1 = System.Text.Encoding.UTF8.GetString(decArray)

                ' Time_PASSWORD1(0) is built from settings Ktsc01 to Ktsc04 in order. From each
                ' value that is exactly four characters long, characters 2 and 3 are appended; any
                ' other length adds nothing. For example, "X12Y" and "X34Y" followed by two
                ' missing values give "1234".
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

                ' Time_PASSWORD1(3) is built the same way from ProNo01 to ProNo04 under the
                ' current-user key named by abhKbPw. If that key does not exist, both (3) and (2)
                ' stay empty.
                Time_PASSWORD1(3) = ""
                Dim pwKey As Microsoft.Win32.RegistryKey
                pwKey = Microsoft.Win32.Registry.CurrentUser
                pwKey = pwKey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If pwKey Is Nothing Then
                Else
                    '読み込む項目名を指定し、返されるオブジェクトを文字列にキャストする
                    W = CType(pwKey.GetValue("ProNo01"), String)
                    ' A missing value casts to Nothing, and Len(Nothing) is 0, so absent entries
                    ' are skipped like wrong-length ones.
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If

                    W = CType(pwKey.GetValue("ProNo02"), String)
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CType(pwKey.GetValue("ProNo03"), String)
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CType(pwKey.GetValue("ProNo04"), String)
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If

                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens. Missing
                    ' values add nothing but the hyphens still do, so "A", missing and "C" give
                    ' "A--C".
                    Time_PASSWORD1(2) = CType(pwKey.GetValue("ProNo08"), String)
                    W = CType(pwKey.GetValue("ProNo09"), String)
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = CType(pwKey.GetValue("ProNo10"), String)
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                End If
                ' PTypeChk is set to 1 first, so it stays 1 unless the called routine assigns
                ' another value. That routine is called only when the decoded text is not empty.
                PTypeChk = 1			 '1:テスト版
                '起動だがレジストリが書かれている場合（インストールしている場合)
                'パスワードファイルをチェックする
                If PASSWORD1 <> "" Then


                    PasswordCHK25()

                End If

            End If

        End If

        '印刷表示体験版かを確認

        If HeimenBairitu = 1.4 Then
            ' Accepted state: PTypeChk is 3780268 or 1681963370 on its own, or one of the other
            ' four codes together with both TaiSinTokyu and TaiHuTokyu equal to 1. Anything else,
            ' including 1, leads to the 体験版 text. For example, 2789100 with TaiHuTokyu 0 is not
            ' accepted. This condition appears four times in the method and must stay the same in
            ' each place.
            If (PTypeChk = 3780268 Or PTypeChk = 1681963370) Or _
  ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                '通常起動
                If Dir$(Application.StartupPath + "\Ka5HspCk2.exe") <> "" Or Dir$(Application.StartupPath + "\Ka5HspCk1.exe") <> "" Or Dir$(Application.StartupPath + "\Ka5HspCk3.exe") <> "" Then
                    '起動用EXEがある場合
                    'ファイルにProcess名が記録されているEXEが起動されているかを調べ、日付が異なっていれば画面を閉じる
                    If Dir$(TempPath + "ka5work.DAT") <> "" Then
                        ' The work file is read again here, because the check is repeated inside
                        ' the accepted path and can change PTypeChk.
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath + "ka5work.DAT", OpenMode.Input)
                        Prosess = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        DATE1 = LineInput(fileNO)
                        FileClose(fileNO)
                        If Prosess = "一般壁量計算" Then
                            For Each Ptmp In Process.GetProcesses()
                                If Ptmp.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, DATE1)) < 1 Then
                                        PTypeChk = 2789100			'一般版
                                        GoTo PRINT351K4
                                    End If
                                    Close()
                                    GoTo PRINT351K4
                                End If
                            Next
                            PTypeChk = 1			 '1:テスト版
PRINT351K4:

                        ElseIf Prosess = "一般壁量計算Pro" Then
                            For Each Ptmp In Process.GetProcesses()
                                If Ptmp.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, DATE1)) < 1 Then
                                        PTypeChk = 2789200			'一般版
                                        GoTo PRINT351K5
                                    End If
                                    Close()
                                    GoTo PRINT351K5
                                End If
                            Next
                            PTypeChk = 1			 '1:テスト版
PRINT351K5:

                        ElseIf Prosess = "性能表示計算" Then
                            For Each Ptmp In Process.GetProcesses()
                                If Ptmp.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, DATE1)) < 1 Then
                                        PTypeChk = 3780268			'一般版
                                        GoTo PRINT351K6
                                    End If
                                    Close()
                                    GoTo PRINT351K6
                                End If
                            Next
                            PTypeChk = 1			 '1:テスト版
PRINT351K6:

                        Else						 'テスト版
                            PTypeChk = 1			 '1:テスト版
                        End If
                    Else				 '起動ファイルが無い場合
                        PTypeChk = 1			 '1:テスト版
                    End If

                Else
                    ' Same registry route as the first check, except that PasswordCHK26 is the
                    ' routine called at the end.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Close()
                    End If
                    Dim decArray As Byte()
                    decArray = System.Convert.FromBase64String(PASSWORD1)

                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(decArray)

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
                    Dim pwKey As Microsoft.Win32.RegistryKey
                    pwKey = Microsoft.Win32.Registry.CurrentUser
                    pwKey = pwKey.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If pwKey Is Nothing Then
                    Else
                        '読み込む項目名を指定し、返されるオブジェクトを文字列にキャストする
                        W = CType(pwKey.GetValue("ProNo01"), String)
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If

                        W = CType(pwKey.GetValue("ProNo02"), String)
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = CType(pwKey.GetValue("ProNo03"), String)
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = CType(pwKey.GetValue("ProNo04"), String)
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If

                        Time_PASSWORD1(2) = CType(pwKey.GetValue("ProNo08"), String)
                        W = CType(pwKey.GetValue("ProNo09"), String)
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = CType(pwKey.GetValue("ProNo10"), String)
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                    End If
                    PTypeChk = 1			 '1:テスト版
                    '起動だがレジストリが書かれている場合（インストールしている場合)
                    'パスワードファイルをチェックする
                    If PASSWORD1 <> "" Then

                        PasswordCHK26()

                    End If

                End If

                ' Tested again because the check just above may have set PTypeChk to 1 or left a
                ' different code.
                If (PTypeChk = 3780268 Or PTypeChk = 1681963370) Or _
  ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                    '通常起動
                Else
                    '印刷表示体験版
                    Fontsize = 72
                    ' The watermark uses a fixed 72 pt bold font named directly, not InsatuFont.
                    myFont = New System.Drawing.Font("ＭＳ ゴシック", Fontsize, System.Drawing.FontStyle.Bold)
                    W = "体験版"


                    ' The text is measured once with a maximum width of 5000, so it is not
                    ' wrapped. Each copy is centred on x = 105 and on y = PTop + 40, 90, 140, 190
                    ' and 240, giving five copies 50 mm apart. For example, a width of 60 gives a
                    ' left edge of 75.
                    Dim sizeF As System.Drawing.SizeF = g.MeasureString(W, myFont, 5000, f)
                    ftmp = (105) - sizeF.Width / 2.0F
                    ltmp = PTop + 40 - sizeF.Height / 2.0F
                    g.DrawString(W, myFont, Brushes.Silver, ftmp, ltmp)

                    ftmp = (105) - sizeF.Width / 2.0F
                    ltmp = PTop + 90 - sizeF.Height / 2.0F
                    g.DrawString(W, myFont, Brushes.Silver, ftmp, ltmp)

                    ' Siyoban5 was cleared at PRINT351, so after a call it holds text only when a
                    ' watermark was drawn.
                    Siyoban5 = W
                    ftmp = (105) - sizeF.Width / 2.0F
                    ltmp = PTop + 140 - sizeF.Height / 2.0F
                    g.DrawString(W, myFont, Brushes.Silver, ftmp, ltmp)

                    ftmp = (105) - sizeF.Width / 2.0F
                    ltmp = PTop + 190 - sizeF.Height / 2.0F
                    g.DrawString(W, myFont, Brushes.Silver, ftmp, ltmp)

                    ftmp = (105) - sizeF.Width / 2.0F
                    ltmp = PTop + 240 - sizeF.Height / 2.0F
                    g.DrawString(W, myFont, Brushes.Silver, ftmp, ltmp)
                    ' These fixed values are assigned only on watermark paths. Otherwise the
                    ' fields keep the zeros set at PRINT351.
                    PrintkakuninChk5 = 12
                    PrintkakuninChk3 = 47
                    PrintkakuninChk6 = 63
                    PrintkakuninChk4 = 88
                    PrintkakuninChk9 = 42
                    PrintkakuninChk0 = 64
                    PrintkakuninChk2 = 35
                    PrintkakuninChk7 = 57
                    PrintkakuninChk8 = 19
                    PrintkakuninChk1 = 98
                End If
            Else
                '印刷表示体験版
                Fontsize = 72
                myFont = New System.Drawing.Font("ＭＳ ゴシック", Fontsize, System.Drawing.FontStyle.Bold)
                ' When the state is not accepted at scale 1.4 before the second check, the text is
                ' doubled with full-width spaces and centred on x = 205 instead of 105.
                W = "体験版　　　体験版"

                Dim sizeF As System.Drawing.SizeF = g.MeasureString(W, myFont, 5000, f)
                ftmp = (205) - sizeF.Width / 2.0F
                ltmp = PTop + 40 - sizeF.Height / 2.0F
                g.DrawString(W, myFont, Brushes.Silver, ftmp, ltmp)

                ftmp = (205) - sizeF.Width / 2.0F
                ltmp = PTop + 90 - sizeF.Height / 2.0F
                g.DrawString(W, myFont, Brushes.Silver, ftmp, ltmp)

                ftmp = (205) - sizeF.Width / 2.0F
                ltmp = PTop + 140 - sizeF.Height / 2.0F
                g.DrawString(W, myFont, Brushes.Silver, ftmp, ltmp)

                ftmp = (205) - sizeF.Width / 2.0F
                ltmp = PTop + 190 - sizeF.Height / 2.0F
                g.DrawString(W, myFont, Brushes.Silver, ftmp, ltmp)

                Siyoban5 = W
                ftmp = (205) - sizeF.Width / 2.0F
                ltmp = PTop + 240 - sizeF.Height / 2.0F
                g.DrawString(W, myFont, Brushes.Silver, ftmp, ltmp)
                PrintkakuninChk5 = 12
                PrintkakuninChk3 = 47
                PrintkakuninChk6 = 63
                PrintkakuninChk4 = 88
                PrintkakuninChk9 = 42
                PrintkakuninChk0 = 64
                PrintkakuninChk2 = 35
                PrintkakuninChk7 = 57
                PrintkakuninChk8 = 19
                PrintkakuninChk1 = 98
            End If
        Else
            ' For every scale other than 1.4, the branch has the same structure as the 1.4 branch.
            ' It calls PasswordCHK27 and centres a single 体験版 on x = 105 in both watermark cases.
            If (PTypeChk = 3780268 Or PTypeChk = 1681963370) Or _
  ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                '通常起動
                If Dir$(Application.StartupPath + "\Ka5HspCk2.exe") <> "" Or Dir$(Application.StartupPath + "\Ka5HspCk1.exe") <> "" Or Dir$(Application.StartupPath + "\Ka5HspCk3.exe") <> "" Then
                    '起動用EXEがある場合
                    'ファイルにProcess名が記録されているEXEが起動されているかを調べ、日付が異なっていれば画面を閉じる
                    If Dir$(TempPath + "ka5work.DAT") <> "" Then
                        ' Same work-file read and process scan as in the 1.4 branch, using labels
                        ' K7 to K9.
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath + "ka5work.DAT", OpenMode.Input)
                        Prosess = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        DATE1 = LineInput(fileNO)
                        FileClose(fileNO)
                        If Prosess = "一般壁量計算" Then
                            For Each Ptmp In Process.GetProcesses()
                                If Ptmp.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, DATE1)) < 1 Then
                                        PTypeChk = 2789100			'一般版
                                        GoTo PRINT351K7
                                    End If
                                    Close()
                                    GoTo PRINT351K7
                                End If
                            Next
                            PTypeChk = 1			 '1:テスト版
PRINT351K7:

                        ElseIf Prosess = "一般壁量計算Pro" Then
                            For Each Ptmp In Process.GetProcesses()
                                If Ptmp.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, DATE1)) < 1 Then
                                        PTypeChk = 2789200			'一般版
                                        GoTo PRINT351K8
                                    End If
                                    Close()
                                    GoTo PRINT351K8
                                End If
                            Next
                            PTypeChk = 1			 '1:テスト版
PRINT351K8:

                        ElseIf Prosess = "性能表示計算" Then
                            For Each Ptmp In Process.GetProcesses()
                                If Ptmp.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, DATE1)) < 1 Then
                                        PTypeChk = 3780268			'一般版
                                        GoTo PRINT351K9
                                    End If
                                    Close()
                                    GoTo PRINT351K9
                                End If
                            Next
                            PTypeChk = 1			 '1:テスト版
PRINT351K9:

                        Else						 'テスト版
                            PTypeChk = 1			 '1:テスト版
                        End If
                    Else				 '起動ファイルが無い場合
                        PTypeChk = 1			 '1:テスト版
                    End If

                Else
                    ' Same registry route, ending in PasswordCHK27.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Close()
                    End If
                    Dim decArray As Byte()
                    decArray = System.Convert.FromBase64String(PASSWORD1)

                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(decArray)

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
                    Dim pwKey As Microsoft.Win32.RegistryKey
                    pwKey = Microsoft.Win32.Registry.CurrentUser
                    pwKey = pwKey.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If pwKey Is Nothing Then
                    Else
                        '読み込む項目名を指定し、返されるオブジェクトを文字列にキャストする
                        W = CType(pwKey.GetValue("ProNo01"), String)
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If

                        W = CType(pwKey.GetValue("ProNo02"), String)
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = CType(pwKey.GetValue("ProNo03"), String)
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = CType(pwKey.GetValue("ProNo04"), String)
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If

                        Time_PASSWORD1(2) = CType(pwKey.GetValue("ProNo08"), String)
                        W = CType(pwKey.GetValue("ProNo09"), String)
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = CType(pwKey.GetValue("ProNo10"), String)
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                    End If
                    PTypeChk = 1			 '1:テスト版
                    '起動だがレジストリが書かれている場合（インストールしている場合)
                    'パスワードファイルをチェックする
                    If PASSWORD1 <> "" Then

                        PasswordCHK27()

                    End If

                End If

                ' Re-tested after the check because PTypeChk may have changed.
                If (PTypeChk = 3780268 Or PTypeChk = 1681963370) Or _
  ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                    '通常起動
                Else
                    '印刷表示体験版
                    Fontsize = 72
                    myFont = New System.Drawing.Font("ＭＳ ゴシック", Fontsize, System.Drawing.FontStyle.Bold)
                    W = "体験版"

                    Dim sizeF As System.Drawing.SizeF = g.MeasureString(W, myFont, 5000, f)
                    ftmp = (105) - sizeF.Width / 2.0F
                    ltmp = PTop + 40 - sizeF.Height / 2.0F
                    g.DrawString(W, myFont, Brushes.Silver, ftmp, ltmp)

                    Siyoban5 = W
                    ftmp = (105) - sizeF.Width / 2.0F
                    ltmp = PTop + 90 - sizeF.Height / 2.0F
                    g.DrawString(W, myFont, Brushes.Silver, ftmp, ltmp)

                    ftmp = (105) - sizeF.Width / 2.0F
                    ltmp = PTop + 140 - sizeF.Height / 2.0F
                    g.DrawString(W, myFont, Brushes.Silver, ftmp, ltmp)

                    ftmp = (105) - sizeF.Width / 2.0F
                    ltmp = PTop + 190 - sizeF.Height / 2.0F
                    g.DrawString(W, myFont, Brushes.Silver, ftmp, ltmp)

                    ftmp = (105) - sizeF.Width / 2.0F
                    ltmp = PTop + 240 - sizeF.Height / 2.0F
                    g.DrawString(W, myFont, Brushes.Silver, ftmp, ltmp)
                    PrintkakuninChk5 = 12
                    PrintkakuninChk3 = 47
                    PrintkakuninChk6 = 63
                    PrintkakuninChk4 = 88
                    PrintkakuninChk9 = 42
                    PrintkakuninChk0 = 64
                    PrintkakuninChk2 = 35
                    PrintkakuninChk7 = 57
                    PrintkakuninChk8 = 19
                    PrintkakuninChk1 = 98
                End If
            Else
                '印刷表示体験版
                Fontsize = 72
                myFont = New System.Drawing.Font("ＭＳ ゴシック", Fontsize, System.Drawing.FontStyle.Bold)
                W = "体験版"

                Dim sizeF As System.Drawing.SizeF = g.MeasureString(W, myFont, 5000, f)
                ' Five copies centred on x = 105, spaced 50 mm apart from PTop + 40, the same as
                ' the other single-text watermarks.
                ftmp = (105) - sizeF.Width / 2.0F
                ltmp = PTop + 40 - sizeF.Height / 2.0F
                g.DrawString(W, myFont, Brushes.Silver, ftmp, ltmp)

                ftmp = (105) - sizeF.Width / 2.0F
                ltmp = PTop + 90 - sizeF.Height / 2.0F
                g.DrawString(W, myFont, Brushes.Silver, ftmp, ltmp)

                ftmp = (105) - sizeF.Width / 2.0F
                ltmp = PTop + 140 - sizeF.Height / 2.0F
                g.DrawString(W, myFont, Brushes.Silver, ftmp, ltmp)

                Siyoban5 = W
                ftmp = (105) - sizeF.Width / 2.0F
                ltmp = PTop + 190 - sizeF.Height / 2.0F
                g.DrawString(W, myFont, Brushes.Silver, ftmp, ltmp)

                ftmp = (105) - sizeF.Width / 2.0F
                ltmp = PTop + 240 - sizeF.Height / 2.0F
                g.DrawString(W, myFont, Brushes.Silver, ftmp, ltmp)
                PrintkakuninChk5 = 12
                PrintkakuninChk3 = 47
                PrintkakuninChk6 = 63
                PrintkakuninChk4 = 88
                PrintkakuninChk9 = 42
                PrintkakuninChk0 = 64
                PrintkakuninChk2 = 35
                PrintkakuninChk7 = 57
                PrintkakuninChk8 = 19
                PrintkakuninChk1 = 98
            End If
        End If

        ' The page number uses 10.5 pt InsatuFont.
        Fontsize = 10.5
        myFont = New System.Drawing.Font(InsatuFont, Fontsize, System.Drawing.FontStyle.Regular)

        'ページング
        If Checkページ印刷.Checked = True Then
            ' For print types 31, 32 and 33, when the matching section box is ticked, a starting
            ' page recorded in PageKiroku (index 1, index 30 plus 1, or index 9) is used if it is
            ' greater than PrintMaisu, and PrintMaisu jumps to that value. For example, PrintMaisu
            ' 4 with PageKiroku(1) 9 prints "- 9" and sets PrintMaisu to 9.
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True _
                And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                ' This branch and the next differ only in Check金物一覧表, so print type 32 uses
                ' PageKiroku(30) + 1 whatever that box holds.
                W = "- " & (PageKiroku(30) + 1)
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True _
                And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                W = "- " & (PageKiroku(30) + 1)
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 33 And Check性能平面図.Checked = True And PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu Then
                W = "- " & PageKiroku(9)
                PrintMaisu = PageKiroku(9)
            Else
                ' With a cover page ticked, the running count is printed as it is. Otherwise it is
                ' offset by the start number box.
                If Check表紙.Checked = True Then
                    W = "- " & PrintMaisu
                Else
                    ' Fix(Val(...)) truncates the start number. Text that is 0, negative, empty or
                    ' non-numeric leaves the count unchanged. For example, PrintMaisu 3 with a
                    ' start of 5 prints "- 7".
                    If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                        W = "- " & PrintMaisu
                    Else
                        W = "- " & (PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1)
                    End If
                End If
            End If
            ' Advanced after every numbered page, so the next call prints the following number.
            PrintMaisu = PrintMaisu + 1

            ' Bottom-centre style appends " -" to give "- n -". The text is centred on PLeft + 90
            ' at scale 1, or PLeft + 180 otherwise, with its bottom edge at PTop + 275. For
            ' example, PLeft 11 and a width of 10 give x = 96.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                Dim sizeF As System.Drawing.SizeF = g.MeasureString(W, myFont, 1000, f)
                If HeimenBairitu = 1 Then
                    ftmp = PLeft + 90 - (sizeF.Width / 2.0F)
                Else
                    ftmp = PLeft + 180 - (sizeF.Width / 2.0F)
                End If
                ltmp = PTop + 275 - sizeF.Height
                g.DrawString(W, myFont, Brushes.Black, ftmp, ltmp)
            Else
                ' Top-right style: the right edge is at PLeft + 175 at scale 1, or PLeft + 385
                ' otherwise, on the line at PTop - 10.
                Dim sizeF As System.Drawing.SizeF = g.MeasureString(W, myFont, 1000, f)

                If HeimenBairitu = 1 Then
                    ftmp = PLeft + 175 - sizeF.Width
                Else
                    ftmp = PLeft + 385 - sizeF.Width
                End If

                ltmp = PTop - 10
                g.DrawString(W, myFont, Brushes.Black, ftmp, ltmp)
            End If
        End If


        ' Without this exit, execution would fall into the PRINT351 reset block and jump back to
        ' the start of the drawing again.
        Exit Sub

PRINT351:
        ' Runs before anything else on each call, through the GoTo at the top, so the check fields
        ' start at 0 and Siyoban5 starts empty.
        PrintkakuninChk1 = 0
        PrintkakuninChk2 = 0
        PrintkakuninChk3 = 0
        PrintkakuninChk4 = 0
        PrintkakuninChk5 = 0
        PrintkakuninChk6 = 0
        PrintkakuninChk7 = 0
        PrintkakuninChk8 = 0
        PrintkakuninChk9 = 0
        PrintkakuninChk0 = 0
        Siyoban5 = ""
        ' Returns to the drawing code at PRINT351SP once the reset is done.
        GoTo PRINT351SP
    End Sub
#End Region

End Class
