Option Strict Off
Option Explicit On
Imports Microsoft.Win32

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the 耐力壁・準耐力壁等の仕様 table on g, starting at PLeft/PTop, and fills Menzai6Bairitu with the
    ''' combined multipliers for each storey and opening type. The licence check runs first. If it
    ''' fails, the method either returns before drawing anything or calls Close. On return InjiTop
    ''' sits on the table's bottom rule.
    ''' </summary>
    Private Sub 性能表示耐力準耐力壁仕様(ByVal g As System.Drawing.Graphics)

        ' KeisanSyu receives the first line of ka5work.DAT. It is compared with three fixed
        ' calculation-type strings, and the match picks which helper process name the scan looks
        ' for. Any other text, including an empty first line, sets PTypeChk to 1.
        Dim KeisanSyu As String
        ' WorkDate is the work file's third line converted by CDate. It is then compared with the
        ' shared Datechk in whole calendar days. CDate follows the current culture's date rules,
        ' so the same text can parse differently on a machine with different regional settings.
        Dim WorkDate As Date
        ' PrFlg records whether the process scan found the expected helper name. Each branch
        ' resets it to False before its scan, so a result from an earlier branch or an earlier
        ' call cannot carry over.
        Dim PrFlg As Boolean
        ' PwByte1, PwByte2 and PwByte3 hold the Base64-decoded bytes of the same registry value.
        ' They serve, in order, the first registry round, the second registry round and the check
        ' that runs after drawing. Each array is used only inside its own block.
        Dim PwByte1 As Byte()
        Dim PwByte2 As Byte()
        Dim PwByte3 As Byte()
        ' regkey1 and regkey2 first hold the HKEY_CURRENT_USER root and are then replaced by
        ' OpenSubKey on abhKbPw. OpenSubKey returns Nothing when that subkey is absent, and the
        ' code tests for that before reading any values.
        Dim regkey1 As RegistryKey
        Dim regkey2 As RegistryKey

        '使用ペン
        Dim HontaiPen As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' The pen, this brush, the font and sf1 are disposed together on the normal exit and again
        ' on the L8 exit. All text below is drawn with the shared Brushes.Black or Brushes.Silver,
        ' which must not be disposed.
        Dim HontaiBrush As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))

        'フォントサイズ
        Dim FontSize As Single
        ' A 9 pt font is built from this size, but it is disposed and replaced before the first
        ' string is drawn. The sizes that actually reach the page are 12 for the title, 8 for the
        ' table and 72 for the error mark.
        FontSize = 9
        '使用フォント
        Dim HontaiFont As New System.Drawing.Font(InsatuFont, FontSize, System.Drawing.FontStyle.Regular)

        ' pr is the loop variable for every process scan in both check rounds. The scans after
        ' drawing use their own variables: pr1, pr2 and pr3.
        Dim pr As System.Diagnostics.Process

        '使用文字列書式(センタリング用)
        Dim sf1 As New System.Drawing.StringFormat()

        ' Any runtime error from here to the end jumps to L8, which stamps "Print Error" on the
        ' page instead of finishing the table. Causes include a short work file, a date CDate
        ' cannot parse, text that is not Base64, or Space given a negative count. There is no
        ' Resume, so nothing after the failing line runs.
        On Error GoTo L8

        ' PTypeChk is a shared member, so its value on entry comes from earlier code. When it
        ' already equals 1, the whole check block is skipped and drawing starts straight away. The
        ' closing check after the table is skipped for the same value.
        If PTypeChk = 1 Then
        Else
            ' Which check runs depends on the helper programs in the startup folder. If any of the
            ' three exists, the work file and the running processes decide. If none exists, the
            ' registry value decides.
            If Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                ' Without the work file, the helper-based check cannot pass and PTypeChk stays at
                ' 1.
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    ' FreeFile returns the next file number not in use. The shared fileNO must
                    ' stay unchanged between FileOpen and FileClose, because every LineInput call
                    ' reads through it.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    ' ka5work.DAT must hold at least three lines in this order: calculation type,
                    ' USBID, date.
                    KeisanSyu = LineInput(fileNO)
                    ' The second line of the file overwrites the shared USBID. The line is read
                    ' here even though nothing later in this method uses it, because reading it is
                    ' what moves the reader on to the date on the third line.
                    USBID = LineInput(fileNO)
                    ' A file with fewer than three lines makes LineInput raise at end of file, and
                    ' text CDate cannot read raises too. Either error jumps to L8 before FileClose
                    ' runs, and only the Print Error mark is drawn.
                    WorkDate = CDate(LineInput(fileNO))
                    ' The file is closed before the process scan, so the scan and anything after
                    ' it never hold the file open.
                    FileClose(fileNO)
                    ' Each calculation type pairs with exactly one helper process name. A type not
                    ' in this list leaves PTypeChk at 1.
                    If KeisanSyu = "一般壁量計算" Then
                        ' PrFlg starts False so that the fallback below can tell whether the loop
                        ' found a process with this name.
                        PrFlg = False
                        ' GetProcesses returns a snapshot of the processes on the local machine.
                        ' ProcessName carries no ".exe" extension, which is why it is compared
                        ' with the bare name. The name test is case-sensitive, so a process with
                        ' different capitalisation would not match.
                        For Each pr In System.Diagnostics.Process.GetProcesses()
                            ' Only the first process with this name counts. Exit For ends the scan
                            ' there, even if several processes share the name.
                            If pr.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries crossed. So
                                ' Abs(...) < 1 holds only when Datechk and WorkDate fall on the
                                ' same calendar day: 23:59 and 00:01 the next morning count as 1
                                ' and fail.
                                If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                    ' Each calculation type writes its own success value. This
                                    ' one, together with 2789200 from the Pro branch, belongs to
                                    ' the second group in the gate below, which also requires
                                    ' Siyoban5 and PrintkakuninChk9 to be set.
                                    PTypeChk = 2789100
                                Else
                                    ' Close does not leave this method. The lines after it still
                                    ' run, and the gate further down decides whether anything is
                                    ' drawn.
                                    Close()
                                End If
                                ' PrFlg is set on any name match, whether or not the day test
                                ' passed, so the reset to 1 below happens only when no process of
                                ' that name was running at all.
                                PrFlg = True
                                ' Stopping at the first match keeps a later process from running
                                ' the day test again or calling Close a second time.
                                Exit For
                            End If
                        Next
                        ' If no matching helper process is running, the check fails and PTypeChk
                        ' goes back to 1.
                        If PrFlg = False Then
                            ' The value 1 is what makes the gate below return before anything is
                            ' drawn.
                            PTypeChk = 1
                        End If
                    ElseIf KeisanSyu = "一般壁量計算Pro" Then
                        ' This branch has the same shape as the one above. It looks for Ka5HspCk3
                        ' and writes 2789200 when the day test passes.
                        PrFlg = False
                        For Each pr In System.Diagnostics.Process.GetProcesses()
                            ' The name must match exactly. A process named Ka5HspCk1 does not
                            ' satisfy this branch, even though the Ka5HspCk1.exe file on disk can
                            ' be what brought control to this path.
                            If pr.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                    ' 2789200 passes the gate only with a non-empty Siyoban5 and
                                    ' PrintkakuninChk9 = 42. It is not one of the values the
                                    ' second round accepts afterwards.
                                    PTypeChk = 2789200
                                Else
                                    ' As in the first branch, the method keeps running after
                                    ' Close, and the gate decides whether anything is drawn.
                                    Close()
                                End If
                                PrFlg = True
                                Exit For
                            End If
                        Next
                        If PrFlg = False Then
                            ' No Ka5HspCk3 process was found, so the check fails for this
                            ' calculation type.
                            PTypeChk = 1
                        End If
                    ElseIf KeisanSyu = "性能表示計算" Then
                        ' This is the third branch, for 性能表示計算. It is the only helper branch whose
                        ' success value, 3780268, passes the first part of the gate without any
                        ' extra conditions.
                        PrFlg = False
                        For Each pr In System.Diagnostics.Process.GetProcesses()
                            ' Ka5HspCk2 is the process this calculation type requires. Ka5HspCk1
                            ' or Ka5HspCk3 running instead does not count.
                            If pr.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                    ' 3780268 is one of the two values that also send control
                                    ' through the second round below.
                                    PTypeChk = 3780268
                                Else
                                    Close()
                                End If
                                PrFlg = True
                                Exit For
                            End If
                        Next
                        If PrFlg = False Then
                            PTypeChk = 1
                        End If
                    Else
                        ' An unknown first line in the work file counts as a failure, the same as
                        ' a missing helper process.
                        PTypeChk = 1
                    End If
                Else
                    ' The helper path without ka5work.DAT fails straight away. Close is not called
                    ' here, but the gate below still returns before drawing.
                    PTypeChk = 1
                End If
            Else
                ' Registry path: the stored value is Base64 of UTF-8 text. An empty value calls
                ' Close, but the method keeps running.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Close()
                End If
                ' FromBase64String returns an empty array for an empty string, so an empty value
                ' decodes to empty text and the PasswordCHK27 call is skipped below. Text that is
                ' not valid Base64 raises and jumps to L8.
                PwByte1 = System.Convert.FromBase64String(PASSWORD1)
                ' The decoded text replaces the Base64 form in the shared PASSWORD1, so only the
                ' decoded form is present when PasswordCHK27 is called.
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(PwByte1)
                ' Clearing the slot first stops pieces from an earlier call from piling up,
                ' because every line below appends to it.
                Time_PASSWORD1(0) = ""
                ' GetSetting reads the value stored for the "CyveVan" application under the
                ' "Settei" section, and returns the default "" when the value is missing. The four
                ' Ktsc values are read in a fixed order, 01 to 04, and that order sets the order
                ' of the joined pieces.
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                ' Each Ktsc value adds its middle two characters, and only when it is exactly four
                ' characters long. "abcd" contributes "bc"; a missing or longer value contributes
                ' nothing.
                If Len(W) = 4 Then
                    ' The first piece is assigned rather than appended. That does not change the
                    ' result, since the slot was cleared just above.
                    Time_PASSWORD1(0) = Mid(W, 2, 2)
                End If
                ' Ktsc02 adds its two middle characters after Ktsc01's. If Ktsc01 was not four
                ' characters long, Ktsc02's pair becomes the first piece.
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
                ' Time_PASSWORD1(3) gathers the ProNo01–ProNo04 pieces in the same way as (0)
                ' gathers the Ktsc pieces. It is cleared here so that an absent key leaves it
                ' empty.
                Time_PASSWORD1(3) = ""
                regkey1 = Registry.CurrentUser
                ' The subkey path comes from the shared abhKbPw. It is opened under
                ' HKEY_CURRENT_USER, so the values read here belong to the current Windows user
                ' only.
                regkey1 = regkey1.OpenSubKey(abhKbPw)
                ' This slot is cleared before the key test, so it is empty rather than stale when
                ' the key is missing.
                Time_PASSWORD1(2) = ""
                ' If the key is absent, Time_PASSWORD1(2) and (3) stay empty strings for the check
                ' that follows.
                If regkey1 Is Nothing Then
                Else
                    ' GetValue returns Nothing for a missing value, and its length counts as 0, so
                    ' a missing ProNo01 adds nothing. The same holds for ProNo02 to ProNo04 below.
                    W = CStr(regkey1.GetValue("ProNo01"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    ' As with Ktsc, each ProNo value adds its characters 2–3 only when it is
                    ' exactly four characters long, and the pieces join in 01-to-04 order.
                    W = CStr(regkey1.GetValue("ProNo02"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(regkey1.GetValue("ProNo03"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(regkey1.GetValue("ProNo04"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' The three ProNo values are joined with "-". Missing values still leave the
                    ' separators, giving "--" when all three are absent.
                    Time_PASSWORD1(2) = CStr(regkey1.GetValue("ProNo08"))
                    W = CStr(regkey1.GetValue("ProNo09"))
                    ' Example: ProNo08 "A1", ProNo09 "B2" and ProNo10 "C3" give "A1-B2-C3".
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = CStr(regkey1.GetValue("ProNo10"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' Set to 1 just before the call, so only PasswordCHK27 can move it off 1. An empty
                ' password skips the call, and the form is then closed.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    ' The call comes only after every Time_PASSWORD1 slot and PASSWORD1 have been
                    ' filled in this round. Moving it earlier would run it on values left over
                    ' from a previous call.
                    PasswordCHK27()
                End If
                ' A PTypeChk still at 1 also fails the gate just below, so after this Close the
                ' method returns without drawing.
                If PTypeChk = 1 Then
                    Close()
                End If
            End If
            ' Drawing goes on only if PTypeChk holds one of the listed values. The second group
            ' also needs Siyoban5 to be non-empty and PrintkakuninChk9 to equal 42. Anything else
            ' returns before a single line is drawn.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
            Else
                ' Siyoban5 and PrintkakuninChk9 are shared members set outside this method. When
                ' PTypeChk holds one of these four values but either condition is unmet, the
                ' method returns just as it would for 1.
                If (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And Siyoban5 <> "" And PrintkakuninChk9 = 42 Then
                Else
                    ' The method returns with nothing drawn on g. The caller gets a blank area
                    ' where the table would be.
                    Exit Sub
                End If
            End If
            ' The first group of values goes through a second round of the same checks, using
            ' PasswordCHK37 on the registry path. It must land in that group again, or the method
            ' returns with the page blank.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
                ' The helper-or-registry choice is made again from the files on disk. If a helper
                ' file appears or disappears between the rounds, the second round takes a
                ' different path from the first.
                If Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                    If Dir(TempPath & "ka5work.DAT") <> "" Then
                        ' The work file is read again from the start, so any change made to it
                        ' since the first round is what counts here.
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        KeisanSyu = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        WorkDate = CDate(LineInput(fileNO))
                        FileClose(fileNO)
                        ' On this path only the 性能表示計算 branch can pass the check that ends this
                        ' round. The other two branches write 2789100 or 2789200, which make the
                        ' method return there.
                        If KeisanSyu = "一般壁量計算" Then
                            ' Reset before the scan, as in the first round. The first round's
                            ' value must not decide this one.
                            PrFlg = False
                            For Each pr In System.Diagnostics.Process.GetProcesses()
                                If pr.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                        ' This value does not satisfy the check at the end of this
                                        ' round, so a matching Ka5HspCk1 leads to a return without
                                        ' drawing.
                                        PTypeChk = 2789100
                                    Else
                                        Close()
                                    End If
                                    PrFlg = True
                                    Exit For
                                End If
                            Next
                            If PrFlg = False Then
                                PTypeChk = 1
                            End If
                        ElseIf KeisanSyu = "一般壁量計算Pro" Then
                            PrFlg = False
                            For Each pr In System.Diagnostics.Process.GetProcesses()
                                If pr.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                        ' This value also fails the end-of-round check. Reaching
                                        ' it still means the method returns without drawing.
                                        PTypeChk = 2789200
                                    Else
                                        Close()
                                    End If
                                    PrFlg = True
                                    Exit For
                                End If
                            Next
                            If PrFlg = False Then
                                PTypeChk = 1
                            End If
                        ElseIf KeisanSyu = "性能表示計算" Then
                            PrFlg = False
                            For Each pr In System.Diagnostics.Process.GetProcesses()
                                If pr.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                        ' 3780268 is the only helper-path value the end-of-round
                                        ' check accepts.
                                        PTypeChk = 3780268
                                    Else
                                        Close()
                                    End If
                                    PrFlg = True
                                    Exit For
                                End If
                            Next
                            If PrFlg = False Then
                                PTypeChk = 1
                            End If
                        Else
                            ' An unknown calculation type in this round sets 1, and the method
                            ' returns at the check below.
                            PTypeChk = 1
                        End If
                    Else
                        ' The work file has gone since the first round, so this round fails.
                        PTypeChk = 1
                    End If
                Else
                    ' The registry value is read afresh rather than reusing PASSWORD1. The first
                    ' round has already replaced PASSWORD1 with its decoded text.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Close()
                    End If
                    ' A value that is no longer valid Base64 raises here and jumps to L8, even
                    ' though the first round accepted it.
                    PwByte2 = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(PwByte2)
                    ' Time_PASSWORD1 is rebuilt in exactly the same order as in the first round,
                    ' so PasswordCHK37 sees the same layout that PasswordCHK27 saw.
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
                    regkey2 = Registry.CurrentUser
                    ' regkey2 is opened anew instead of reusing regkey1, so a key removed between
                    ' the rounds is noticed here.
                    regkey2 = regkey2.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    ' With the key absent, slots (2) and (3) stay empty, the same as in the first
                    ' round.
                    If regkey2 Is Nothing Then
                    Else
                        W = CStr(regkey2.GetValue("ProNo01"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = CStr(regkey2.GetValue("ProNo02"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = CStr(regkey2.GetValue("ProNo03"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = CStr(regkey2.GetValue("ProNo04"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = CStr(regkey2.GetValue("ProNo08"))
                        W = CStr(regkey2.GetValue("ProNo09"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = CStr(regkey2.GetValue("ProNo10"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    ' As in the first round, only PasswordCHK37 can move PTypeChk off 1 here.
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        ' Unlike the first round, no Close follows when this call leaves PTypeChk
                        ' at 1. The check just below returns instead.
                        PasswordCHK37()
                    End If
                End If
                ' Only the first-group values pass here. The extra Siyoban5 condition used by the
                ' first gate plays no part in this round.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
                Else
                    ' The method returns before the table is drawn, so g is left untouched.
                    Exit Sub
                End If
            End If
        End If

        'クリア
        Dim Wi As Integer, Wk As Integer
        ' Menzai6Bairitu is not declared in this method, so it keeps its values between calls. The
        ' ③–⑤ rows add into it, so it must be zeroed before any row is drawn, or the ⑥ row would
        ' carry totals from the previous print. Only first-dimension indices 1 (first storey) and
        ' 2 (second storey) are filled below.
        For Wi = 0 To 2
            ' The inner bound 0–4 matches DasiNo 0–4, the five lines of each row block. Index 0 of
            ' the first dimension is cleared too, even though nothing below writes to it.
            For Wk = 0 To 4
                Menzai6Bairitu(Wi, Wk) = 0
            Next
        Next

        ' The title is printed at 12 pt; everything else in the table uses 8 pt, set below.
        FontSize = 12
        ' The font must be disposed before the variable is pointed at a new font. Otherwise the
        ' old font's GDI handle would stay alive until garbage collection.
        HontaiFont.Dispose()
        HontaiFont = New System.Drawing.Font(InsatuFont, FontSize, System.Drawing.FontStyle.Regular)

        '①耐力壁・準耐力壁等の仕様
        W = "耐力壁・準耐力壁等の仕様"
        ' The title is centred over the 180-unit table width: a title 60 wide lands at PLeft + 60.
        ' Math.Round uses banker's rounding by default, so an exact .5 goes to the even neighbour.
        Dim string_sizeMSrec As SizeF = g.MeasureString(W, HontaiFont, 5000, sf1)
        ' JAX and JAY are reused for every string drawn below. Each one is recomputed just before
        ' its DrawString, so no value carries from one string to the next.
        Dim JAX, JAY As Single
        ' MeasureString is given a 5000-unit layout width here, so the title is measured on a
        ' single line and its full width is used for centring.
        JAX = PLeft + Math.Round((180 - string_sizeMSrec.Width) / 2, 0)
        ' DrawString places the top-left corner of the text at (JAX, JAY), so the title's top edge
        ' sits 2 below PTop.
        JAY = PTop + 2
        ' Brushes.Black is a shared system brush, which is why it does not appear among the
        ' objects disposed at the end.
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)

        ' Every label, figure and ★ from here to the bottom rule uses this 8 pt font.
        FontSize = 8
        HontaiFont.Dispose()
        ' The 12 pt title font is disposed before the 8 pt font is created, for the same reason as
        ' the earlier swap.
        HontaiFont = New System.Drawing.Font(InsatuFont, FontSize, System.Drawing.FontStyle.Regular)

        ' Hairline rules. The width is in the Graphics page units set by the caller.
        HontaiPen.Width = 0.1

        '横線
        InjiTop = PTop + 10
        ' InjiWW1, InjiWW2 and InjiWW3 record the tops of the three sets of vertical rules, which
        ' are drawn once the table's height is known.
        InjiWW1 = InjiTop
        ' The top rule spans the full width. Every horizontal rule below uses the same PLeft to
        ' PLeft + 180 span, except the storey sub-header rule.
        g.DrawLine(HontaiPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' The sub-heading is centred on InjiTop, so moving 3 down places it halfway between the
        ' two rules, which are 6 apart.
        InjiTop = InjiTop + 3

        '②準耐力壁等の仕様
        W = "準耐力壁等の仕様"
        ' A 3000-unit layout width is more than any label needs, so the labels are measured on one
        ' line without wrapping.
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        ' Centred on the table's midpoint, PLeft + 90.
        JAX = PLeft + 90 - Math.Round(string_sizeMSrec.Width / 2, 0)
        ' Subtracting half the measured height centres the text vertically on InjiTop. The same
        ' approach is used for every label and figure below.
        JAY = InjiTop - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        ' This second 3 completes the 6-unit gap between the top rule and the column-header rule.
        InjiTop = InjiTop + 3
        '横線
        InjiWW2 = InjiTop
        ' InjiWW2 marks this rule's height, and most vertical dividers start here rather than at
        ' the top rule.
        g.DrawLine(HontaiPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' The first header line is centred 3 below the rule, and later header lines follow at +3,
        ' +6 and +9 from this point.
        InjiTop = InjiTop + 3

        '使用番号
        W = "使"
        ' Header labels are centred on column midpoints. 使用番号 is split over two 7-wide columns at
        ' 4 and 11; then come (1) at 23, (2) at 44, (3) at 57 and (4) at 70. Stacked label lines
        ' sit 3 apart.
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        ' 使 is centred at PLeft + 4, in the 0–7 column, and 番 at PLeft + 11, in the 7–14 column.
        ' The two characters stacked below them finish the reading 使用番号 across the two narrow
        ' columns.
        JAX = PLeft + 4 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "用"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 4 - Math.Round(string_sizeMSrec.Width / 2, 0)
        ' The second character of each pair sits one line, 3 units, below the first.
        JAY = InjiTop + 3 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "番"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 11 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "号"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 11 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 3 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        '壁の仕様
        W = "(1)"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        ' Column (1) spans 14 to 37 and is centred at 23. Only its number and title go here,
        ' because the wall name in each row block is left-aligned at 15 instead.
        JAX = PLeft + 23 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "壁の仕様"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 23 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 3 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "(2)"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        ' Column (2) spans 37 to 50. Its header is centred at 44, while the multiplier figures in
        ' the rows are right-aligned at 48.
        JAX = PLeft + 44 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "基準"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 44 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 3 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "倍率"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 44 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 6 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "(3)"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        ' Column (3) spans 50 to 63 and is centred at 57. The opening-type labels in the rows
        ' start at its left edge plus 1.
        JAX = PLeft + 57 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "開口"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 57 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 3 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "種類"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 57 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 6 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "(4)"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        ' Column (4) spans 63 to 76. Its four-line header is the deepest in the left part of the
        ' table, reaching +9, which matches the sub-column headers on the right.
        JAX = PLeft + 70 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "開口"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 70 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 3 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "高さ"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 70 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 6 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "(cm)"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 70 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 9 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        ' Each storey title centres over that storey's four sub-columns: 76–128 for the first
        ' storey, 128–180 for the second.
        W = "１　階"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        ' 102 is the midpoint of 76 and 128. With 154, the midpoint of 128 and 180, these are the
        ' only labels centred on a storey's whole span.
        JAX = PLeft + 102 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "２　階"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 154 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        ' This rule spans only the storey columns from PLeft + 76. The storey-internal vertical
        ' rules start at this height.
        InjiWW3 = InjiTop + 6
        '横線
        g.DrawLine(HontaiPen, PLeft + 76, InjiWW3, PLeft + 180, InjiWW3)
        ' Sub-columns (5)–(8) of the first storey centre at 83, 96, 109 and 122; (9)–(12) of the
        ' second storey centre at 135, 148, 161 and 174. Each is 13 wide, and figures are
        ' right-aligned 5 past the centre.
        W = "(5)"
        ' The sub-column headers start at +9, below the storey rule at +6, so the storey titles
        ' and the sub-headers never overlap.
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 83 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 9 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "(9)"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 135 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 9 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "下地"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 83 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 12 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        ' This copy reuses the measurement just made for the same text, since the first- and
        ' second-storey labels are identical. The same reuse appears for every paired label below.
        JAX = PLeft + 135 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 12 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "貼高"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 83 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 15 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        JAX = PLeft + 135 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 15 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "(cm)"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 83 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 18 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        JAX = PLeft + 135 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 18 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "(6)"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 96 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 9 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "(10)"
        ' Labels with two-digit numbers such as (10) are measured on their own, because their
        ' width differs from the one-digit label beside them.
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 148 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 9 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "横架"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 96 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 12 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        JAX = PLeft + 148 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 12 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "材高"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 96 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 15 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        JAX = PLeft + 148 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 15 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "(cm)"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 96 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 18 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        JAX = PLeft + 148 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 18 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "(7)"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 109 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 9 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "(11)"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 161 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 9 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "(5)-(4)"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        ' (5)-(4) and (9)-(4) name a subtraction between columns. The text differs by storey, so
        ' each one is measured separately.
        JAX = PLeft + 109 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 12 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "(9)-(4)"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 161 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 12 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "実高"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 109 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 15 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        JAX = PLeft + 161 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 15 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "(cm)"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 109 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 18 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        JAX = PLeft + 161 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 18 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "(8)"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 122 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 9 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "(12)"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 174 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 9 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "準耐"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 122 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 12 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        JAX = PLeft + 174 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 12 - Math.Round(string_sizeMSrec.Height / 2, 0)
        ' 準耐 and 力壁 split 準耐力壁 over two lines, and 倍率 on the fourth line finishes the header. Each
        ' storey's last sub-column repeats the split.
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "力壁"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 122 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 15 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        JAX = PLeft + 174 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 15 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        W = "倍率"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 122 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 18 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        JAX = PLeft + 174 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop + 18 - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)

        ' The lowest header line sits at +18, so the rule goes 3 below it.
        InjiTop = InjiTop + 18 + 3
        '横線
        g.DrawLine(HontaiPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        '壁量定計算条件の選択
        JUNTairyokuKabeSiyoSantei()

        ' Each row block starts 3 below its rule, and its five lines are 3 apart.
        InjiTop = InjiTop + 3
        ' JUNTairyokuKabeSiyoSantei has already run by this point, between the header rule and the
        ' first row. Every row block below reads the MenZaiSeino, JUNTAITakasa, UtinoriTakasa and
        ' JUNTairyokuKabeSyurui values as they stand after that call.
        W = "①"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        ' Row numbers ① to ⑥ are centred in the 7–14 column. The 0–7 column to their left is kept
        ' for the ★ marks.
        JAX = PLeft + 11 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)

        '①壁種類凡例
        W = CStr(MenZaiSeino(0, 0))
        ' CStr turns the wall name into text. It is drawn once, on the block's first line, while
        ' the five opening-type lines continue below it.
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        ' Names are left-aligned at PLeft + 15. Multipliers are right-aligned at PLeft + 48,
        ' inside column (2).
        JAX = PLeft + 15
        JAY = InjiTop - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        '①倍率
        W = Format(MenZaiSeino(0, 1), "0.00")
        ' Example: a base of 2.5 formats as "2.50", four characters, and six spaces bring it to
        ' ten.
        W = Space(10 - Len(W)) & W
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        ' The whole measured width is subtracted, padding included, so the right edge of the text
        ' lands on PLeft + 48 however many digits the figure has.
        JAX = PLeft + 48 - Math.Round(string_sizeMSrec.Width, 0)
        JAY = InjiTop - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)

        ' 雑壁チェック
        Dim DasiNo As Integer
        For DasiNo = 0 To 4
            ' JUNTairyokuKabeSyurui holds five 1-based flags per row block: 1–5 for ①, 6–10 for ②,
            ' 11–15 for ③, 16–20 for ④, 21–25 for ⑤ and 26–30 for ⑥. A value of 1 puts ★ in the
            ' first column beside that line.
            If JUNTairyokuKabeSyurui(DasiNo + 1) = 1 Then
                W = "★"
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                JAX = PLeft + 4 - Math.Round(string_sizeMSrec.Width / 2, 0)
                ' DasiNo * 3 puts the five lines at InjiTop, +3, +6, +9 and +12, matching the
                ' opening-type labels beside them.
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
            End If
        Next DasiNo

        '壁種類
        For DasiNo = 0 To 4
            ' The five lines always come in this order. Indexes 0–3 match JUNTAITakasa(3)–(6), and
            ' index 4 is the full wall.
            If DasiNo = 0 Then W = "掃出・戸"
            If DasiNo = 1 Then W = "腰高(大)"
            If DasiNo = 2 Then W = "腰高(中)"
            If DasiNo = 3 Then W = "小窓"
            If DasiNo = 4 Then W = "全壁"
            string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
            ' The labels are left-aligned at 51, one unit inside column (3), which starts at 50.
            ' They do not use the measured width for positioning.
            JAX = PLeft + 51
            JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
            g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        Next DasiNo

        '接地高さh1,h2,h3　'壁Hh1
        For DasiNo = 0 To 4
            ' JUNTAITakasa(3)–(6) are the opening heights for the four opening types, in the order
            ' of the line labels. They are divided by 10 for the (cm) column, so 2000 prints as
            ' 200. "####" prints no decimals and no leading zeros.
            If DasiNo = 0 Then W = Format(JUNTAITakasa(3) / 10, "####")
            If DasiNo = 1 Then W = Format(JUNTAITakasa(4) / 10, "####")
            If DasiNo = 2 Then W = Format(JUNTAITakasa(5) / 10, "####")
            If DasiNo = 3 Then W = Format(JUNTAITakasa(6) / 10, "####")
            ' The full wall has no opening, so a literal 0 is printed.
            If DasiNo = 4 Then W = "0"
            ' Padding to ten characters and then subtracting the measured width from the column
            ' edge right-aligns the figure at PLeft + 75. A text longer than ten characters gives
            ' Space a negative count, which raises and ends at L8. The same padding is used for
            ' every right-aligned figure below.
            W = Space(10 - Len(W)) & W
            string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
            ' The right edge at 75 leaves one unit of space before the divider at 76. Columns (5)
            ' to (8) use the same offset: 88, 101, 114 and 127 against dividers at 89, 102, 115
            ' and 128.
            JAX = PLeft + 75 - Math.Round(string_sizeMSrec.Width, 0)
            JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
            g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        Next DasiNo

        '内外
        '貼短辺Hb1
        '貼長辺Hb2
        For DasiNo = 0 To 4
            ' The first-storey height index follows Kaidate: 0 uses UtinoriTakasa(0), 1 uses
            ' UtinoriTakasa(1). The second storey always uses index 2. The same figure goes under
            ' both column (5) at 88 and column (6) at 101.
            If Kaidate = 0 Then W = Format(UtinoriTakasa(0) / 10, "####")
            ' When Kaidate is neither 0 nor 1, neither line assigns W, and the text left over from
            ' the previous line is padded and printed again.
            If Kaidate = 1 Then W = Format(UtinoriTakasa(1) / 10, "####")
            W = Space(10 - Len(W)) & W
            string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
            ' A single measurement serves both columns, because both print the same text. Only the
            ' right edge moves from 88 to 101.
            JAX = PLeft + 88 - Math.Round(string_sizeMSrec.Width, 0)
            JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
            g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
            JAX = PLeft + 101 - Math.Round(string_sizeMSrec.Width, 0)
            JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
            g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        Next DasiNo

        '壁高さH1
        '壁高さH2
        For DasiNo = 0 To 4
            ' The first-storey height is UtinoriTakasa(0) when Kaidate is 0 and UtinoriTakasa(1)
            ' when it is 1. The same choice repeats in every first-storey block of rows ① and ②.
            If Kaidate = 0 Then
                ' Column (7) is the net height above the opening, (5) − (4) as the header says.
                ' Example: 2700 − 2000 prints 70.
                If DasiNo = 0 Then W = Format((UtinoriTakasa(0) - JUNTAITakasa(3)) / 10, "####")
                If DasiNo = 1 Then W = Format((UtinoriTakasa(0) - JUNTAITakasa(4)) / 10, "####")
                If DasiNo = 2 Then W = Format((UtinoriTakasa(0) - JUNTAITakasa(5)) / 10, "####")
                If DasiNo = 3 Then W = Format((UtinoriTakasa(0) - JUNTAITakasa(6)) / 10, "####")
                ' The full-wall line has no opening to subtract, so it prints the whole wall
                ' height. Example: 2700 prints 270.
                If DasiNo = 4 Then W = Format(UtinoriTakasa(0) / 10, "####")
            ElseIf Kaidate = 1 Then
                If DasiNo = 0 Then W = Format((UtinoriTakasa(1) - JUNTAITakasa(3)) / 10, "####")
                If DasiNo = 1 Then W = Format((UtinoriTakasa(1) - JUNTAITakasa(4)) / 10, "####")
                If DasiNo = 2 Then W = Format((UtinoriTakasa(1) - JUNTAITakasa(5)) / 10, "####")
                If DasiNo = 3 Then W = Format((UtinoriTakasa(1) - JUNTAITakasa(6)) / 10, "####")
                If DasiNo = 4 Then W = Format(UtinoriTakasa(1) / 10, "####")
            End If
            W = Space(10 - Len(W)) & W
            string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
            JAX = PLeft + 114 - Math.Round(string_sizeMSrec.Width, 0)
            JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
            g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        Next DasiNo

        '壁倍率
        For DasiNo = 0 To 4
            If Kaidate = 0 Then
                ' Reduced multiplier for row ①: 0.6 × (wall height − opening height) × base
                ' multiplier ÷ wall height. The result is cut, not rounded, to two decimals by
                ' Fix(x * 100) / 100. Example: wall 2700, opening 2000, base 2.5 gives 0.6 × 700 ×
                ' 2.5 ÷ 2700 = 0.388…, printed 0.38. Only the ratio of heights matters, so their
                ' unit cancels.
                If DasiNo = 0 Then W = Format(Fix(0.6 * (UtinoriTakasa(0) - JUNTAITakasa(3)) * MenZaiSeino(0, 1) / UtinoriTakasa(0) * 100) / 100, "0.00")
                If DasiNo = 1 Then W = Format(Fix(0.6 * (UtinoriTakasa(0) - JUNTAITakasa(4)) * MenZaiSeino(0, 1) / UtinoriTakasa(0) * 100) / 100, "0.00")
                If DasiNo = 2 Then W = Format(Fix(0.6 * (UtinoriTakasa(0) - JUNTAITakasa(5)) * MenZaiSeino(0, 1) / UtinoriTakasa(0) * 100) / 100, "0.00")
                If DasiNo = 3 Then W = Format(Fix(0.6 * (UtinoriTakasa(0) - JUNTAITakasa(6)) * MenZaiSeino(0, 1) / UtinoriTakasa(0) * 100) / 100, "0.00")
                ' The full-wall line has no opening and prints the base multiplier unchanged,
                ' without the 0.6 factor.
                If DasiNo = 4 Then W = Format(MenZaiSeino(0, 1), "0.00")
            ElseIf Kaidate = 1 Then
                If DasiNo = 0 Then W = Format(Fix(0.6 * (UtinoriTakasa(1) - JUNTAITakasa(3)) * MenZaiSeino(0, 1) / UtinoriTakasa(1) * 100) / 100, "0.00")
                If DasiNo = 1 Then W = Format(Fix(0.6 * (UtinoriTakasa(1) - JUNTAITakasa(4)) * MenZaiSeino(0, 1) / UtinoriTakasa(1) * 100) / 100, "0.00")
                If DasiNo = 2 Then W = Format(Fix(0.6 * (UtinoriTakasa(1) - JUNTAITakasa(5)) * MenZaiSeino(0, 1) / UtinoriTakasa(1) * 100) / 100, "0.00")
                If DasiNo = 3 Then W = Format(Fix(0.6 * (UtinoriTakasa(1) - JUNTAITakasa(6)) * MenZaiSeino(0, 1) / UtinoriTakasa(1) * 100) / 100, "0.00")
                If DasiNo = 4 Then W = Format(MenZaiSeino(0, 1), "0.00")
            End If
            W = Space(10 - Len(W)) & W
            string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
            ' The reduced multipliers are right-aligned at 127, in column (8), the last
            ' first-storey sub-column.
            JAX = PLeft + 127 - Math.Round(string_sizeMSrec.Width, 0)
            JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
            g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
            ' MenZaiSeino(5, 0) is a two-character code such as "14". Its first character picks
            ' row ① or ② as the base of the ⑥ row, and its last character picks ③, ④ or ⑤ to add.
            ' The base is assigned here and the other row is added later, so this block must run
            ' before the ③–⑤ blocks. Val skips the leading spaces, so the sum is built from the
            ' truncated printed figures, not the unrounded values.
            If Strings.Left(CStr(MenZaiSeino(5, 0)), 1) = "1" Then
                ' Val reads the padded text. Example: "      0.38" gives 0.38, so the stored value
                ' is the printed two-decimal figure.
                Menzai6Bairitu(1, DasiNo) = Val(W)
            End If

        Next DasiNo


        ' Second-storey columns are drawn only when Kaidate is not 0. Otherwise they stay blank,
        ' and Menzai6Bairitu(2, *) keeps the zeros from the clear.
        If Kaidate = 0 Then
        Else
            ' 4-----------------------------------------------

            '接地高さh1,h2,h3　'壁Hh2
            For DasiNo = 0 To 4

                ' The same UtinoriTakasa(2) figure goes under column (9) at 140 and column (10) at
                ' 153.
                W = Format(UtinoriTakasa(2) / 10, "####")
                ' The second storey always uses UtinoriTakasa(2), whichever Kaidate value enabled
                ' this block.
                W = Space(10 - Len(W)) & W
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                ' Right edges at 140 and 153 sit one unit inside the second-storey dividers at 141
                ' and 154.
                JAX = PLeft + 140 - Math.Round(string_sizeMSrec.Width, 0)
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
                JAX = PLeft + 153 - Math.Round(string_sizeMSrec.Width, 0)
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)

            Next DasiNo
            '内外
            '貼短辺Hb3
            '貼長辺Hb4
            For DasiNo = 0 To 4
                ' Column (11) is the second-storey net height, right-aligned at 166. Example: 2600
                ' − 900 prints 170.
                If DasiNo = 0 Then W = Format((UtinoriTakasa(2) - JUNTAITakasa(3)) / 10, "####")
                If DasiNo = 1 Then W = Format((UtinoriTakasa(2) - JUNTAITakasa(4)) / 10, "####")
                If DasiNo = 2 Then W = Format((UtinoriTakasa(2) - JUNTAITakasa(5)) / 10, "####")
                If DasiNo = 3 Then W = Format((UtinoriTakasa(2) - JUNTAITakasa(6)) / 10, "####")
                If DasiNo = 4 Then W = Format(UtinoriTakasa(2) / 10, "####")
                W = Space(10 - Len(W)) & W
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                JAX = PLeft + 166 - Math.Round(string_sizeMSrec.Width, 0)
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
            Next DasiNo

            '壁高さH3
            '壁高さH4
            For DasiNo = 0 To 4
                ' Second-storey form of the row ① formula, using index 2. Example: wall 2600,
                ' opening 900, base 2.0 gives 0.6 × 1700 × 2.0 ÷ 2600 = 0.784…, printed 0.78.
                If DasiNo = 0 Then W = Format(Fix(0.6 * (UtinoriTakasa(2) - JUNTAITakasa(3)) * MenZaiSeino(0, 1) / UtinoriTakasa(2) * 100) / 100, "0.00")
                If DasiNo = 1 Then W = Format(Fix(0.6 * (UtinoriTakasa(2) - JUNTAITakasa(4)) * MenZaiSeino(0, 1) / UtinoriTakasa(2) * 100) / 100, "0.00")
                If DasiNo = 2 Then W = Format(Fix(0.6 * (UtinoriTakasa(2) - JUNTAITakasa(5)) * MenZaiSeino(0, 1) / UtinoriTakasa(2) * 100) / 100, "0.00")
                If DasiNo = 3 Then W = Format(Fix(0.6 * (UtinoriTakasa(2) - JUNTAITakasa(6)) * MenZaiSeino(0, 1) / UtinoriTakasa(2) * 100) / 100, "0.00")
                If DasiNo = 4 Then W = Format(MenZaiSeino(0, 1), "0.00")
                W = Space(10 - Len(W)) & W
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                ' The second storey's multiplier column ends at 179, one unit inside the right
                ' border at 180.
                JAX = PLeft + 179 - Math.Round(string_sizeMSrec.Width, 0)
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)

                ' Second-storey base of the ⑥ sum, set under the same first-character rule as the
                ' first storey.
                If Strings.Left(CStr(MenZaiSeino(5, 0)), 1) = "1" Then
                    ' Writing to index 2 keeps the second-storey sum apart from the first
                    ' storey's, which uses index 1.
                    Menzai6Bairitu(2, DasiNo) = Val(W)
                End If
            Next DasiNo
        End If
        ' The last of the five lines sits at +12, so the rule goes 3 below it. Each row block is
        ' therefore 18 units tall, counting the 3 above its first line.
        InjiTop = InjiTop + 12 + 3
        '横線
        g.DrawLine(HontaiPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3
        ' Row ② keeps the layout of row ①. Only its source row in MenZaiSeino and its multiplier
        ' formula differ.
        W = "②"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 11 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)

        '②壁種類凡例
        W = CStr(MenZaiSeino(1, 0))
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 15
        JAY = InjiTop - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        '②倍率
        W = Format(MenZaiSeino(1, 1), "0.00")
        W = Space(10 - Len(W)) & W
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 48 - Math.Round(string_sizeMSrec.Width, 0)
        JAY = InjiTop - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)

        For DasiNo = 0 To 4
            ' Flags 6 to 10 belong to row ②. Example: JUNTairyokuKabeSyurui(8) = 1 puts ★ beside
            ' 腰高(中), the third line.
            If JUNTairyokuKabeSyurui(DasiNo + 6) = 1 Then
                W = "★"
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                JAX = PLeft + 4 - Math.Round(string_sizeMSrec.Width / 2, 0)
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
            End If
        Next DasiNo

        '壁種類
        For DasiNo = 0 To 4
            If DasiNo = 0 Then W = "掃出・戸"
            If DasiNo = 1 Then W = "腰高(大)"
            If DasiNo = 2 Then W = "腰高(中)"
            If DasiNo = 3 Then W = "小窓"
            If DasiNo = 4 Then W = "全壁"
            string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
            JAX = PLeft + 51
            JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
            g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        Next DasiNo

        '接地高さh1,h2,h3　'壁Hh1
        For DasiNo = 0 To 4
            ' The opening heights repeat row ①'s figures exactly, since every row block uses the
            ' same JUNTAITakasa(3)–(6).
            If DasiNo = 0 Then W = Format(JUNTAITakasa(3) / 10, "####")
            If DasiNo = 1 Then W = Format(JUNTAITakasa(4) / 10, "####")
            If DasiNo = 2 Then W = Format(JUNTAITakasa(5) / 10, "####")
            If DasiNo = 3 Then W = Format(JUNTAITakasa(6) / 10, "####")
            If DasiNo = 4 Then W = "0"
            W = Space(10 - Len(W)) & W
            string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
            JAX = PLeft + 75 - Math.Round(string_sizeMSrec.Width, 0)
            JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
            g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        Next DasiNo

        '内外
        '貼短辺Hb1
        '貼長辺Hb2
        For DasiNo = 0 To 4
            ' Row ② prints the same wall height under columns (5) and (6), just as row ① does.
            If Kaidate = 0 Then W = Format(UtinoriTakasa(0) / 10, "####")
            If Kaidate = 1 Then W = Format(UtinoriTakasa(1) / 10, "####")
            W = Space(10 - Len(W)) & W
            string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
            JAX = PLeft + 88 - Math.Round(string_sizeMSrec.Width, 0)
            JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
            g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
            JAX = PLeft + 101 - Math.Round(string_sizeMSrec.Width, 0)
            JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
            g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        Next DasiNo

        '壁高さH1
        '壁高さH2
        For DasiNo = 0 To 4
            If Kaidate = 0 Then
                If DasiNo = 0 Then W = Format((UtinoriTakasa(0) - JUNTAITakasa(3)) / 10, "####")
                If DasiNo = 1 Then W = Format((UtinoriTakasa(0) - JUNTAITakasa(4)) / 10, "####")
                If DasiNo = 2 Then W = Format((UtinoriTakasa(0) - JUNTAITakasa(5)) / 10, "####")
                If DasiNo = 3 Then W = Format((UtinoriTakasa(0) - JUNTAITakasa(6)) / 10, "####")
                If DasiNo = 4 Then W = Format(UtinoriTakasa(0) / 10, "####")
            ElseIf Kaidate = 1 Then
                If DasiNo = 0 Then W = Format((UtinoriTakasa(1) - JUNTAITakasa(3)) / 10, "####")
                If DasiNo = 1 Then W = Format((UtinoriTakasa(1) - JUNTAITakasa(4)) / 10, "####")
                If DasiNo = 2 Then W = Format((UtinoriTakasa(1) - JUNTAITakasa(5)) / 10, "####")
                If DasiNo = 3 Then W = Format((UtinoriTakasa(1) - JUNTAITakasa(6)) / 10, "####")
                If DasiNo = 4 Then W = Format(UtinoriTakasa(1) / 10, "####")
            End If
            W = Space(10 - Len(W)) & W
            string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
            JAX = PLeft + 114 - Math.Round(string_sizeMSrec.Width, 0)
            JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
            g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        Next DasiNo

        '壁倍率
        For DasiNo = 0 To 4
            If Kaidate = 0 Then
                ' Row ② uses the height ratio without the 0.6 factor. Example: wall 2700, opening
                ' 900, base 1.5 gives 1800 × 1.5 ÷ 2700 = 1.00. Its full-wall line still goes
                ' through Fix, so it is cut to two decimals as well.
                If DasiNo = 0 Then W = Format(Fix((UtinoriTakasa(0) - JUNTAITakasa(3)) * MenZaiSeino(1, 1) / UtinoriTakasa(0) * 100) / 100, "0.00")
                If DasiNo = 1 Then W = Format(Fix((UtinoriTakasa(0) - JUNTAITakasa(4)) * MenZaiSeino(1, 1) / UtinoriTakasa(0) * 100) / 100, "0.00")
                If DasiNo = 2 Then W = Format(Fix((UtinoriTakasa(0) - JUNTAITakasa(5)) * MenZaiSeino(1, 1) / UtinoriTakasa(0) * 100) / 100, "0.00")
                If DasiNo = 3 Then W = Format(Fix((UtinoriTakasa(0) - JUNTAITakasa(6)) * MenZaiSeino(1, 1) / UtinoriTakasa(0) * 100) / 100, "0.00")
                ' Fix cuts the base to two decimals before printing. Example: 1.257 becomes
                ' Fix(125.7) / 100 = 1.25. Row ① prints its base through Format alone, so there
                ' the value is rounded, not cut.
                If DasiNo = 4 Then W = Format(Fix(MenZaiSeino(1, 1) * 100) / 100, "0.00")
            ElseIf Kaidate = 1 Then
                If DasiNo = 0 Then W = Format(Fix((UtinoriTakasa(1) - JUNTAITakasa(3)) * MenZaiSeino(1, 1) / UtinoriTakasa(1) * 100) / 100, "0.00")
                If DasiNo = 1 Then W = Format(Fix((UtinoriTakasa(1) - JUNTAITakasa(4)) * MenZaiSeino(1, 1) / UtinoriTakasa(1) * 100) / 100, "0.00")
                If DasiNo = 2 Then W = Format(Fix((UtinoriTakasa(1) - JUNTAITakasa(5)) * MenZaiSeino(1, 1) / UtinoriTakasa(1) * 100) / 100, "0.00")
                If DasiNo = 3 Then W = Format(Fix((UtinoriTakasa(1) - JUNTAITakasa(6)) * MenZaiSeino(1, 1) / UtinoriTakasa(1) * 100) / 100, "0.00")
                If DasiNo = 4 Then W = Format(Fix(MenZaiSeino(1, 1) * 100) / 100, "0.00")
            End If
            W = Space(10 - Len(W)) & W
            string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
            JAX = PLeft + 127 - Math.Round(string_sizeMSrec.Width, 0)
            JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
            g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
            ' Only one of this and the row ① assignment can take effect, since the code's first
            ' character is a single digit. If that character is neither "1" nor "2", the base
            ' stays at the zero from the clear, and the ⑥ row holds only the added ③–⑤ part.
            If Strings.Left(CStr(MenZaiSeino(5, 0)), 1) = "2" Then
                ' Row ② writes the same index-1 slots that row ① would have written. Only one of
                ' them runs, so the base is either row ①'s figures or row ②'s.
                Menzai6Bairitu(1, DasiNo) = Val(W)
            End If
        Next DasiNo
        If Kaidate = 0 Then
        Else
            ' 4-----------------------------------------------

            '接地高さh1,h2,h3　'壁Hh2
            For DasiNo = 0 To 4
                W = Format(UtinoriTakasa(2) / 10, "####")
                W = Space(10 - Len(W)) & W
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                JAX = PLeft + 140 - Math.Round(string_sizeMSrec.Width, 0)
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
                JAX = PLeft + 153 - Math.Round(string_sizeMSrec.Width, 0)
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)

            Next DasiNo
            '内外
            '貼短辺Hb3
            '貼長辺Hb4
            For DasiNo = 0 To 4
                If DasiNo = 0 Then W = Format((UtinoriTakasa(2) - JUNTAITakasa(3)) / 10, "####")
                If DasiNo = 1 Then W = Format((UtinoriTakasa(2) - JUNTAITakasa(4)) / 10, "####")
                If DasiNo = 2 Then W = Format((UtinoriTakasa(2) - JUNTAITakasa(5)) / 10, "####")
                If DasiNo = 3 Then W = Format((UtinoriTakasa(2) - JUNTAITakasa(6)) / 10, "####")
                If DasiNo = 4 Then W = Format(UtinoriTakasa(2) / 10, "####")
                W = Space(10 - Len(W)) & W
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                JAX = PLeft + 166 - Math.Round(string_sizeMSrec.Width, 0)
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
            Next DasiNo

            '壁高さH3
            '壁高さH4
            For DasiNo = 0 To 4
                ' This is the second-storey form of row ②, with no 0.6 factor and UtinoriTakasa(2)
                ' as the divisor. Example: wall 2600, opening 900, base 1.5 gives 1700 × 1.5 ÷
                ' 2600 = 0.980…, printed 0.98.
                If DasiNo = 0 Then W = Format(Fix((UtinoriTakasa(2) - JUNTAITakasa(3)) * MenZaiSeino(1, 1) / UtinoriTakasa(2) * 100) / 100, "0.00")
                If DasiNo = 1 Then W = Format(Fix((UtinoriTakasa(2) - JUNTAITakasa(4)) * MenZaiSeino(1, 1) / UtinoriTakasa(2) * 100) / 100, "0.00")
                If DasiNo = 2 Then W = Format(Fix((UtinoriTakasa(2) - JUNTAITakasa(5)) * MenZaiSeino(1, 1) / UtinoriTakasa(2) * 100) / 100, "0.00")
                If DasiNo = 3 Then W = Format(Fix((UtinoriTakasa(2) - JUNTAITakasa(6)) * MenZaiSeino(1, 1) / UtinoriTakasa(2) * 100) / 100, "0.00")
                If DasiNo = 4 Then W = Format(Fix(MenZaiSeino(1, 1) * 100) / 100, "0.00")
                W = Space(10 - Len(W)) & W
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                JAX = PLeft + 179 - Math.Round(string_sizeMSrec.Width, 0)
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)

                If Strings.Left(CStr(MenZaiSeino(5, 0)), 1) = "2" Then
                    ' When the code starts with "2", this fills the second-storey base, mirroring
                    ' the row ① assignment for index 2.
                    Menzai6Bairitu(2, DasiNo) = Val(W)
                End If
            Next DasiNo
        End If

        ' The rule closes row ②. From here on, the running height depends on which of rows ③ to ⑤
        ' are present, so the ⑥ row moves up 18 units for each one skipped.
        InjiTop = InjiTop + 12 + 3
        '横線
        g.DrawLine(HontaiPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' Rows ③–⑤ are skipped entirely when both the name is empty and the multiplier is 0. No
        ' rule or gap is drawn for a skipped row. It also adds nothing to Menzai6Bairitu even if
        ' MenZaiSeino(5, 0) names it, so the ⑥ row then shows only the ① or ② value.
        If (MenZaiSeino(2, 0) = "") And (MenZaiSeino(2, 1) = 0) Then
        Else
            ' A row is drawn when either its name or its multiplier is set. A row with a
            ' multiplier but an empty name still prints, with a blank name.
            InjiTop = InjiTop + 3
            W = "③"
            string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
            JAX = PLeft + 11 - Math.Round(string_sizeMSrec.Width / 2, 0)
            JAY = InjiTop - Math.Round(string_sizeMSrec.Height / 2, 0)
            g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)

            ' Row ③'s name and base come from MenZaiSeino(2, *). Rows ④ and ⑤ read indices 3 and 4
            ' in the same layout.
            W = CStr(MenZaiSeino(2, 0))
            string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
            JAX = PLeft + 15
            JAY = InjiTop - Math.Round(string_sizeMSrec.Height / 2, 0)
            g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
            '③倍率
            W = Format(MenZaiSeino(2, 1), "0.00")
            W = Space(10 - Len(W)) & W
            string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
            JAX = PLeft + 48 - Math.Round(string_sizeMSrec.Width, 0)
            JAY = InjiTop - Math.Round(string_sizeMSrec.Height / 2, 0)
            g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)

            For DasiNo = 0 To 4
                ' Flags 11 to 15 belong to row ③.
                If JUNTairyokuKabeSyurui(DasiNo + 11) = 1 Then
                    W = "★"
                    string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                    JAX = PLeft + 4 - Math.Round(string_sizeMSrec.Width / 2, 0)
                    JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                    g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
                End If
            Next DasiNo

            '壁種類
            For DasiNo = 0 To 4
                If DasiNo = 0 Then W = "掃出・戸"
                If DasiNo = 1 Then W = "腰高(大)"
                If DasiNo = 2 Then W = "腰高(中)"
                If DasiNo = 3 Then W = "小窓"
                If DasiNo = 4 Then W = "全壁"
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                JAX = PLeft + 51
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
            Next DasiNo

            '接地高さh1,h2,h3　'開口部Ra1
            For DasiNo = 0 To 4

                ' The full-wall line shows 0 because it has no opening, the same as in rows ① and
                ' ②.
                If DasiNo = 0 Then W = Format(JUNTAITakasa(3) / 10, "####")
                If DasiNo = 1 Then W = Format(JUNTAITakasa(4) / 10, "####")
                If DasiNo = 2 Then W = Format(JUNTAITakasa(5) / 10, "####")
                If DasiNo = 3 Then W = Format(JUNTAITakasa(6) / 10, "####")
                If DasiNo = 4 Then W = "0"
                W = Space(10 - Len(W)) & W
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                JAX = PLeft + 75 - Math.Round(string_sizeMSrec.Width, 0)
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
            Next DasiNo

            '内外
            '貼短辺Hb1
            For DasiNo = 0 To 4
                ' For rows ③–⑤, column (5) prints JUNTAITakasa(0) or (1) and column (6) prints
                ' UtinoriTakasa. Rows ① and ② print UtinoriTakasa in both.
                If Kaidate = 0 Then W = Format(JUNTAITakasa(0) / 10, "####")
                ' Unlike rows ① and ②, column (5) here shows JUNTAITakasa(0) or (1), so columns
                ' (5) and (6) can print different heights.
                If Kaidate = 1 Then W = Format(JUNTAITakasa(1) / 10, "####")
                W = Space(10 - Len(W)) & W
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                JAX = PLeft + 88 - Math.Round(string_sizeMSrec.Width, 0)
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
            Next DasiNo
            '貼長辺Hb2
            For DasiNo = 0 To 4
                ' Column (6) still shows the UtinoriTakasa wall height. This is the figure the
                ' multiplier formula below divides by.
                If Kaidate = 0 Then W = Format(UtinoriTakasa(0) / 10, "####")
                If Kaidate = 1 Then W = Format(UtinoriTakasa(1) / 10, "####")
                W = Space(10 - Len(W)) & W
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                JAX = PLeft + 101 - Math.Round(string_sizeMSrec.Width, 0)
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
            Next DasiNo

            '壁高さH1
            '壁高さH2
            For DasiNo = 0 To 4
                If Kaidate = 0 Then
                    ' The net height in column (7) is taken from the column (5) height, not the
                    ' column (6) one. Example: 2400 − 900 prints 150.
                    If DasiNo = 0 Then W = Format((JUNTAITakasa(0) - JUNTAITakasa(3)) / 10, "####")
                    If DasiNo = 1 Then W = Format((JUNTAITakasa(0) - JUNTAITakasa(4)) / 10, "####")
                    If DasiNo = 2 Then W = Format((JUNTAITakasa(0) - JUNTAITakasa(5)) / 10, "####")
                    If DasiNo = 3 Then W = Format((JUNTAITakasa(0) - JUNTAITakasa(6)) / 10, "####")
                    ' The full-wall line prints the whole JUNTAITakasa height.
                    If DasiNo = 4 Then W = Format(JUNTAITakasa(0) / 10, "####")
                ElseIf Kaidate = 1 Then
                    If DasiNo = 0 Then W = Format((JUNTAITakasa(1) - JUNTAITakasa(3)) / 10, "####")
                    If DasiNo = 1 Then W = Format((JUNTAITakasa(1) - JUNTAITakasa(4)) / 10, "####")
                    If DasiNo = 2 Then W = Format((JUNTAITakasa(1) - JUNTAITakasa(5)) / 10, "####")
                    If DasiNo = 3 Then W = Format((JUNTAITakasa(1) - JUNTAITakasa(6)) / 10, "####")
                    If DasiNo = 4 Then W = Format(JUNTAITakasa(1) / 10, "####")
                End If
                W = Space(10 - Len(W)) & W
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                JAX = PLeft + 114 - Math.Round(string_sizeMSrec.Width, 0)
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
            Next DasiNo

            '壁倍率
            For DasiNo = 0 To 4
                If Kaidate = 0 Then
                    ' Row ③ multiplier: 0.6 × (JUNTAITakasa height − opening height) × base ÷
                    ' UtinoriTakasa, cut to two decimals. The divisor is the column (6) figure,
                    ' not the column (5) figure the net height comes from. Example: 2400 and 2700,
                    ' opening 900, base 1.0 give 0.6 × 1500 ÷ 2700 = 0.333…, printed 0.33.
                    If DasiNo = 0 Then W = Format(Fix(0.6 * (JUNTAITakasa(0) - JUNTAITakasa(3)) * MenZaiSeino(2, 1) / UtinoriTakasa(0) * 100) / 100, "0.00")
                    If DasiNo = 1 Then W = Format(Fix(0.6 * (JUNTAITakasa(0) - JUNTAITakasa(4)) * MenZaiSeino(2, 1) / UtinoriTakasa(0) * 100) / 100, "0.00")
                    If DasiNo = 2 Then W = Format(Fix(0.6 * (JUNTAITakasa(0) - JUNTAITakasa(5)) * MenZaiSeino(2, 1) / UtinoriTakasa(0) * 100) / 100, "0.00")
                    If DasiNo = 3 Then W = Format(Fix(0.6 * (JUNTAITakasa(0) - JUNTAITakasa(6)) * MenZaiSeino(2, 1) / UtinoriTakasa(0) * 100) / 100, "0.00")
                    ' The full-wall line uses the whole JUNTAITakasa height, so both the 0.6
                    ' factor and the height ratio still apply here, unlike rows ① and ②.
                    If DasiNo = 4 Then W = Format(Fix(0.6 * JUNTAITakasa(0) * MenZaiSeino(2, 1) / UtinoriTakasa(0) * 100) / 100, "0.00")
                ElseIf Kaidate = 1 Then
                    If DasiNo = 0 Then W = Format(Fix(0.6 * (JUNTAITakasa(1) - JUNTAITakasa(3)) * MenZaiSeino(2, 1) / UtinoriTakasa(1) * 100) / 100, "0.00")
                    If DasiNo = 1 Then W = Format(Fix(0.6 * (JUNTAITakasa(1) - JUNTAITakasa(4)) * MenZaiSeino(2, 1) / UtinoriTakasa(1) * 100) / 100, "0.00")
                    If DasiNo = 2 Then W = Format(Fix(0.6 * (JUNTAITakasa(1) - JUNTAITakasa(5)) * MenZaiSeino(2, 1) / UtinoriTakasa(1) * 100) / 100, "0.00")
                    If DasiNo = 3 Then W = Format(Fix(0.6 * (JUNTAITakasa(1) - JUNTAITakasa(6)) * MenZaiSeino(2, 1) / UtinoriTakasa(1) * 100) / 100, "0.00")
                    If DasiNo = 4 Then W = Format(Fix(0.6 * JUNTAITakasa(1) * MenZaiSeino(2, 1) / UtinoriTakasa(1) * 100) / 100, "0.00")
                End If
                W = Space(10 - Len(W)) & W
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                ' Row ③'s multipliers take the same right-aligned column (8) position as rows ①
                ' and ②.
                JAX = PLeft + 127 - Math.Round(string_sizeMSrec.Width, 0)
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
                ' The last character of the code picks the row that is added: Strings.Right here,
                ' Strings.Left for rows ① and ②. Example: code "14" with row ① at 0.38 and row ④
                ' at 0.33 gives 0.71 on the ⑥ row.
                If Strings.Right(CStr(MenZaiSeino(5, 0)), 1) = "3" Then
                    Menzai6Bairitu(1, DasiNo) = Menzai6Bairitu(1, DasiNo) + Val(W)
                End If
            Next DasiNo
            If Kaidate = 0 Then
            Else
                ' 4-----------------------------------------------

                '接地高さh1,h2,h3　'壁Hh2
                For DasiNo = 0 To 4
                    ' For rows ③–⑤, the second storey prints JUNTAITakasa(2) under (9) and
                    ' UtinoriTakasa(2) under (10), in two separate loops.
                    W = Format(JUNTAITakasa(2) / 10, "####")
                    W = Space(10 - Len(W)) & W
                    string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                    JAX = PLeft + 140 - Math.Round(string_sizeMSrec.Width, 0)
                    JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                    g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
                Next DasiNo
                For DasiNo = 0 To 4
                    W = Format(UtinoriTakasa(2) / 10, "####")
                    W = Space(10 - Len(W)) & W
                    string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                    JAX = PLeft + 153 - Math.Round(string_sizeMSrec.Width, 0)
                    JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                    g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
                Next DasiNo
                '内外
                '貼短辺Hb3
                '貼長辺Hb4
                For DasiNo = 0 To 4
                    ' The second-storey net height in column (11) comes from JUNTAITakasa(2), to
                    ' match the column (9) figure.
                    If DasiNo = 0 Then W = Format((JUNTAITakasa(2) - JUNTAITakasa(3)) / 10, "####")
                    If DasiNo = 1 Then W = Format((JUNTAITakasa(2) - JUNTAITakasa(4)) / 10, "####")
                    If DasiNo = 2 Then W = Format((JUNTAITakasa(2) - JUNTAITakasa(5)) / 10, "####")
                    If DasiNo = 3 Then W = Format((JUNTAITakasa(2) - JUNTAITakasa(6)) / 10, "####")
                    If DasiNo = 4 Then W = Format(JUNTAITakasa(2) / 10, "####")
                    W = Space(10 - Len(W)) & W
                    string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                    JAX = PLeft + 166 - Math.Round(string_sizeMSrec.Width, 0)
                    JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                    g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
                Next DasiNo

                '壁高さH3
                '壁高さH4
                For DasiNo = 0 To 4
                    ' Second-storey form of the row ③ formula, using JUNTAITakasa(2) and
                    ' UtinoriTakasa(2).
                    If DasiNo = 0 Then W = Format(Fix(0.6 * (JUNTAITakasa(2) - JUNTAITakasa(3)) * MenZaiSeino(2, 1) / UtinoriTakasa(2) * 100) / 100, "0.00")
                    If DasiNo = 1 Then W = Format(Fix(0.6 * (JUNTAITakasa(2) - JUNTAITakasa(4)) * MenZaiSeino(2, 1) / UtinoriTakasa(2) * 100) / 100, "0.00")
                    If DasiNo = 2 Then W = Format(Fix(0.6 * (JUNTAITakasa(2) - JUNTAITakasa(5)) * MenZaiSeino(2, 1) / UtinoriTakasa(2) * 100) / 100, "0.00")
                    If DasiNo = 3 Then W = Format(Fix(0.6 * (JUNTAITakasa(2) - JUNTAITakasa(6)) * MenZaiSeino(2, 1) / UtinoriTakasa(2) * 100) / 100, "0.00")
                    If DasiNo = 4 Then W = Format(Fix(0.6 * JUNTAITakasa(2) * MenZaiSeino(2, 1) / UtinoriTakasa(2) * 100) / 100, "0.00")
                    W = Space(10 - Len(W)) & W
                    string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                    JAX = PLeft + 179 - Math.Round(string_sizeMSrec.Width, 0)
                    JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                    g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
                    ' The second-storey sum takes row ③ under the same last-character rule as the
                    ' first storey.
                    If Strings.Right(CStr(MenZaiSeino(5, 0)), 1) = "3" Then
                        Menzai6Bairitu(2, DasiNo) = Menzai6Bairitu(2, DasiNo) + Val(W)
                    End If
                Next DasiNo
            End If
            ' This rule closes row ③. It is drawn only when row ③ was drawn, so a skipped row
            ' leaves no empty band.
            InjiTop = InjiTop + 12 + 3
            '横線
            g.DrawLine(HontaiPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        End If
        If (MenZaiSeino(3, 0) = "") And (MenZaiSeino(3, 1) = 0) Then
        Else
            ' Row ④ follows row ③'s layout exactly, reading MenZaiSeino(3, *) for its name, base
            ' and multiplier.
            InjiTop = InjiTop + 3
            W = "④"
            string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
            JAX = PLeft + 11 - Math.Round(string_sizeMSrec.Width / 2, 0)
            JAY = InjiTop - Math.Round(string_sizeMSrec.Height / 2, 0)
            g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)

            W = CStr(MenZaiSeino(3, 0))
            string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
            JAX = PLeft + 15
            JAY = InjiTop - Math.Round(string_sizeMSrec.Height / 2, 0)
            g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
            '④倍率
            W = Format(MenZaiSeino(3, 1), "0.00")
            W = Space(10 - Len(W)) & W
            string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
            JAX = PLeft + 48 - Math.Round(string_sizeMSrec.Width, 0)
            JAY = InjiTop - Math.Round(string_sizeMSrec.Height / 2, 0)
            g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)

            For DasiNo = 0 To 4
                ' Flags 16 to 20 belong to row ④.
                If JUNTairyokuKabeSyurui(DasiNo + 16) = 1 Then
                    W = "★"
                    string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                    JAX = PLeft + 4 - Math.Round(string_sizeMSrec.Width / 2, 0)
                    JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                    g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
                End If
            Next DasiNo

            '壁種類
            For DasiNo = 0 To 4
                If DasiNo = 0 Then W = "掃出・戸"
                If DasiNo = 1 Then W = "腰高(大)"
                If DasiNo = 2 Then W = "腰高(中)"
                If DasiNo = 3 Then W = "小窓"
                If DasiNo = 4 Then W = "全壁"
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                JAX = PLeft + 51
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
            Next DasiNo

            '接地高さh1,h2,h3　'壁Hh1
            For DasiNo = 0 To 4
                If DasiNo = 0 Then W = Format(JUNTAITakasa(3) / 10, "####")
                If DasiNo = 1 Then W = Format(JUNTAITakasa(4) / 10, "####")
                If DasiNo = 2 Then W = Format(JUNTAITakasa(5) / 10, "####")
                If DasiNo = 3 Then W = Format(JUNTAITakasa(6) / 10, "####")
                If DasiNo = 4 Then W = "0"
                W = Space(10 - Len(W)) & W
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                JAX = PLeft + 75 - Math.Round(string_sizeMSrec.Width, 0)
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
            Next DasiNo

            '内外
            '貼短辺Hb1
            For DasiNo = 0 To 4
                If Kaidate = 0 Then W = Format(JUNTAITakasa(0) / 10, "####")
                If Kaidate = 1 Then W = Format(JUNTAITakasa(1) / 10, "####")
                W = Space(10 - Len(W)) & W
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                JAX = PLeft + 88 - Math.Round(string_sizeMSrec.Width, 0)
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
            Next DasiNo
            '貼長辺Hb2
            For DasiNo = 0 To 4
                If Kaidate = 0 Then W = Format(UtinoriTakasa(0) / 10, "####")
                If Kaidate = 1 Then W = Format(UtinoriTakasa(1) / 10, "####")
                W = Space(10 - Len(W)) & W
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                JAX = PLeft + 101 - Math.Round(string_sizeMSrec.Width, 0)
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
            Next DasiNo

            '壁高さH1
            '壁高さH2
            For DasiNo = 0 To 4
                If Kaidate = 0 Then
                    If DasiNo = 0 Then W = Format((JUNTAITakasa(0) - JUNTAITakasa(3)) / 10, "####")
                    If DasiNo = 1 Then W = Format((JUNTAITakasa(0) - JUNTAITakasa(4)) / 10, "####")
                    If DasiNo = 2 Then W = Format((JUNTAITakasa(0) - JUNTAITakasa(5)) / 10, "####")
                    If DasiNo = 3 Then W = Format((JUNTAITakasa(0) - JUNTAITakasa(6)) / 10, "####")
                    If DasiNo = 4 Then W = Format(JUNTAITakasa(0) / 10, "####")
                ElseIf Kaidate = 1 Then
                    If DasiNo = 0 Then W = Format((JUNTAITakasa(1) - JUNTAITakasa(3)) / 10, "####")
                    If DasiNo = 1 Then W = Format((JUNTAITakasa(1) - JUNTAITakasa(4)) / 10, "####")
                    If DasiNo = 2 Then W = Format((JUNTAITakasa(1) - JUNTAITakasa(5)) / 10, "####")
                    If DasiNo = 3 Then W = Format((JUNTAITakasa(1) - JUNTAITakasa(6)) / 10, "####")
                    If DasiNo = 4 Then W = Format(JUNTAITakasa(1) / 10, "####")
                End If
                W = Space(10 - Len(W)) & W
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                JAX = PLeft + 114 - Math.Round(string_sizeMSrec.Width, 0)
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
            Next DasiNo

            '壁倍率
            For DasiNo = 0 To 4
                If Kaidate = 0 Then
                    ' Example: JUNTAITakasa(0) 2400, UtinoriTakasa(0) 2700, opening 900, base 2.0
                    ' give 0.6 × 1500 × 2.0 ÷ 2700 = 0.666…, printed 0.66.
                    If DasiNo = 0 Then W = Format(Fix(0.6 * (JUNTAITakasa(0) - JUNTAITakasa(3)) * MenZaiSeino(3, 1) / UtinoriTakasa(0) * 100) / 100, "0.00")
                    If DasiNo = 1 Then W = Format(Fix(0.6 * (JUNTAITakasa(0) - JUNTAITakasa(4)) * MenZaiSeino(3, 1) / UtinoriTakasa(0) * 100) / 100, "0.00")
                    If DasiNo = 2 Then W = Format(Fix(0.6 * (JUNTAITakasa(0) - JUNTAITakasa(5)) * MenZaiSeino(3, 1) / UtinoriTakasa(0) * 100) / 100, "0.00")
                    If DasiNo = 3 Then W = Format(Fix(0.6 * (JUNTAITakasa(0) - JUNTAITakasa(6)) * MenZaiSeino(3, 1) / UtinoriTakasa(0) * 100) / 100, "0.00")
                    ' Same formula as row ③, with MenZaiSeino(3, 1) as the base.
                    If DasiNo = 4 Then W = Format(Fix(0.6 * JUNTAITakasa(0) * MenZaiSeino(3, 1) / UtinoriTakasa(0) * 100) / 100, "0.00")
                ElseIf Kaidate = 1 Then
                    If DasiNo = 0 Then W = Format(Fix(0.6 * (JUNTAITakasa(1) - JUNTAITakasa(3)) * MenZaiSeino(3, 1) / UtinoriTakasa(1) * 100) / 100, "0.00")
                    If DasiNo = 1 Then W = Format(Fix(0.6 * (JUNTAITakasa(1) - JUNTAITakasa(4)) * MenZaiSeino(3, 1) / UtinoriTakasa(1) * 100) / 100, "0.00")
                    If DasiNo = 2 Then W = Format(Fix(0.6 * (JUNTAITakasa(1) - JUNTAITakasa(5)) * MenZaiSeino(3, 1) / UtinoriTakasa(1) * 100) / 100, "0.00")
                    If DasiNo = 3 Then W = Format(Fix(0.6 * (JUNTAITakasa(1) - JUNTAITakasa(6)) * MenZaiSeino(3, 1) / UtinoriTakasa(1) * 100) / 100, "0.00")
                    If DasiNo = 4 Then W = Format(Fix(0.6 * JUNTAITakasa(1) * MenZaiSeino(3, 1) / UtinoriTakasa(1) * 100) / 100, "0.00")
                End If
                W = Space(10 - Len(W)) & W
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                JAX = PLeft + 127 - Math.Round(string_sizeMSrec.Width, 0)
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
                ' Row ④ is added only when the code ends in "4".
                If Strings.Right(CStr(MenZaiSeino(5, 0)), 1) = "4" Then
                    Menzai6Bairitu(1, DasiNo) = Menzai6Bairitu(1, DasiNo) + Val(W)
                End If
            Next DasiNo
            If Kaidate = 0 Then
            Else
                ' 4-----------------------------------------------

                '接地高さh1,h2,h3　'壁Hh2
                For DasiNo = 0 To 4
                    W = Format(JUNTAITakasa(2) / 10, "####")
                    W = Space(10 - Len(W)) & W
                    string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                    JAX = PLeft + 140 - Math.Round(string_sizeMSrec.Width, 0)
                    JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                    g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
                Next DasiNo
                For DasiNo = 0 To 4
                    W = Format(UtinoriTakasa(2) / 10, "####")
                    W = Space(10 - Len(W)) & W
                    string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                    JAX = PLeft + 153 - Math.Round(string_sizeMSrec.Width, 0)
                    JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                    g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
                Next DasiNo
                '内外
                '貼短辺Hb3
                '貼長辺Hb4
                For DasiNo = 0 To 4
                    If DasiNo = 0 Then W = Format((JUNTAITakasa(2) - JUNTAITakasa(3)) / 10, "####")
                    If DasiNo = 1 Then W = Format((JUNTAITakasa(2) - JUNTAITakasa(4)) / 10, "####")
                    If DasiNo = 2 Then W = Format((JUNTAITakasa(2) - JUNTAITakasa(5)) / 10, "####")
                    If DasiNo = 3 Then W = Format((JUNTAITakasa(2) - JUNTAITakasa(6)) / 10, "####")
                    If DasiNo = 4 Then W = Format(JUNTAITakasa(2) / 10, "####")
                    W = Space(10 - Len(W)) & W
                    string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                    JAX = PLeft + 166 - Math.Round(string_sizeMSrec.Width, 0)
                    JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                    g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
                Next DasiNo

                '壁高さH3
                '壁高さH4
                For DasiNo = 0 To 4
                    If DasiNo = 0 Then W = Format(Fix(0.6 * (JUNTAITakasa(2) - JUNTAITakasa(3)) * MenZaiSeino(3, 1) / UtinoriTakasa(2) * 100) / 100, "0.00")
                    If DasiNo = 1 Then W = Format(Fix(0.6 * (JUNTAITakasa(2) - JUNTAITakasa(4)) * MenZaiSeino(3, 1) / UtinoriTakasa(2) * 100) / 100, "0.00")
                    If DasiNo = 2 Then W = Format(Fix(0.6 * (JUNTAITakasa(2) - JUNTAITakasa(5)) * MenZaiSeino(3, 1) / UtinoriTakasa(2) * 100) / 100, "0.00")
                    If DasiNo = 3 Then W = Format(Fix(0.6 * (JUNTAITakasa(2) - JUNTAITakasa(6)) * MenZaiSeino(3, 1) / UtinoriTakasa(2) * 100) / 100, "0.00")
                    If DasiNo = 4 Then W = Format(Fix(0.6 * JUNTAITakasa(2) * MenZaiSeino(3, 1) / UtinoriTakasa(2) * 100) / 100, "0.00")
                    W = Space(10 - Len(W)) & W
                    string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                    JAX = PLeft + 179 - Math.Round(string_sizeMSrec.Width, 0)
                    JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                    g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
                    ' The second storey adds row ④ under the same last-character "4" test.
                    If Strings.Right(CStr(MenZaiSeino(5, 0)), 1) = "4" Then
                        Menzai6Bairitu(2, DasiNo) = Menzai6Bairitu(2, DasiNo) + Val(W)
                    End If
                Next DasiNo
            End If
            ' This rule closes row ④, whose block is 18 units tall like every other.
            InjiTop = InjiTop + 12 + 3
            '横線
            g.DrawLine(HontaiPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        End If
        If (MenZaiSeino(4, 0) = "") And (MenZaiSeino(4, 1) = 0) Then
        Else
            ' Row ⑤ reads MenZaiSeino(4, *), the last of the optional rows.
            InjiTop = InjiTop + 3
            W = "⑤"
            string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
            JAX = PLeft + 11 - Math.Round(string_sizeMSrec.Width / 2, 0)
            JAY = InjiTop - Math.Round(string_sizeMSrec.Height / 2, 0)
            g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)

            W = CStr(MenZaiSeino(4, 0))
            string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
            JAX = PLeft + 15
            JAY = InjiTop - Math.Round(string_sizeMSrec.Height / 2, 0)
            g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
            '⑤倍率
            W = Format(MenZaiSeino(4, 1), "0.00")
            W = Space(10 - Len(W)) & W
            string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
            JAX = PLeft + 48 - Math.Round(string_sizeMSrec.Width, 0)
            JAY = InjiTop - Math.Round(string_sizeMSrec.Height / 2, 0)
            g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)

            For DasiNo = 0 To 4
                ' Flags 21 to 25 belong to row ⑤.
                If JUNTairyokuKabeSyurui(DasiNo + 21) = 1 Then
                    W = "★"
                    string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                    JAX = PLeft + 4 - Math.Round(string_sizeMSrec.Width / 2, 0)
                    JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                    g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
                End If
            Next DasiNo

            '壁種類
            For DasiNo = 0 To 4
                If DasiNo = 0 Then W = "掃出・戸"
                If DasiNo = 1 Then W = "腰高(大)"
                If DasiNo = 2 Then W = "腰高(中)"
                If DasiNo = 3 Then W = "小窓"
                If DasiNo = 4 Then W = "全壁"
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                JAX = PLeft + 51
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
            Next DasiNo

            '接地高さh1,h2,h3　'壁Hh1
            For DasiNo = 0 To 4
                If DasiNo = 0 Then W = Format(JUNTAITakasa(3) / 10, "####")
                If DasiNo = 1 Then W = Format(JUNTAITakasa(4) / 10, "####")
                If DasiNo = 2 Then W = Format(JUNTAITakasa(5) / 10, "####")
                If DasiNo = 3 Then W = Format(JUNTAITakasa(6) / 10, "####")
                If DasiNo = 4 Then W = "0"
                W = Space(10 - Len(W)) & W
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                JAX = PLeft + 75 - Math.Round(string_sizeMSrec.Width, 0)
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
            Next DasiNo

            '内外
            '貼短辺Hb1
            For DasiNo = 0 To 4
                If Kaidate = 0 Then W = Format(JUNTAITakasa(0) / 10, "####")
                If Kaidate = 1 Then W = Format(JUNTAITakasa(1) / 10, "####")
                W = Space(10 - Len(W)) & W
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                JAX = PLeft + 88 - Math.Round(string_sizeMSrec.Width, 0)
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
            Next DasiNo
            '貼長辺Hb2
            For DasiNo = 0 To 4
                If Kaidate = 0 Then W = Format(UtinoriTakasa(0) / 10, "####")
                If Kaidate = 1 Then W = Format(UtinoriTakasa(1) / 10, "####")
                W = Space(10 - Len(W)) & W
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                JAX = PLeft + 101 - Math.Round(string_sizeMSrec.Width, 0)
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
            Next DasiNo

            '壁高さH1
            '壁高さH2
            For DasiNo = 0 To 4
                If Kaidate = 0 Then
                    If DasiNo = 0 Then W = Format((JUNTAITakasa(0) - JUNTAITakasa(3)) / 10, "####")
                    If DasiNo = 1 Then W = Format((JUNTAITakasa(0) - JUNTAITakasa(4)) / 10, "####")
                    If DasiNo = 2 Then W = Format((JUNTAITakasa(0) - JUNTAITakasa(5)) / 10, "####")
                    If DasiNo = 3 Then W = Format((JUNTAITakasa(0) - JUNTAITakasa(6)) / 10, "####")
                    If DasiNo = 4 Then W = Format(JUNTAITakasa(0) / 10, "####")
                ElseIf Kaidate = 1 Then
                    If DasiNo = 0 Then W = Format((JUNTAITakasa(1) - JUNTAITakasa(3)) / 10, "####")
                    If DasiNo = 1 Then W = Format((JUNTAITakasa(1) - JUNTAITakasa(4)) / 10, "####")
                    If DasiNo = 2 Then W = Format((JUNTAITakasa(1) - JUNTAITakasa(5)) / 10, "####")
                    If DasiNo = 3 Then W = Format((JUNTAITakasa(1) - JUNTAITakasa(6)) / 10, "####")
                    If DasiNo = 4 Then W = Format(JUNTAITakasa(1) / 10, "####")
                End If
                W = Space(10 - Len(W)) & W
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                JAX = PLeft + 114 - Math.Round(string_sizeMSrec.Width, 0)
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
            Next DasiNo

            '壁倍率
            For DasiNo = 0 To 4
                If Kaidate = 0 Then
                    ' Example: JUNTAITakasa(0) 2400, UtinoriTakasa(0) 2700, opening 2000, base 3.0
                    ' give 0.6 × 400 × 3.0 ÷ 2700 = 0.266…, printed 0.26.
                    If DasiNo = 0 Then W = Format(Fix(0.6 * (JUNTAITakasa(0) - JUNTAITakasa(3)) * MenZaiSeino(4, 1) / UtinoriTakasa(0) * 100) / 100, "0.00")
                    If DasiNo = 1 Then W = Format(Fix(0.6 * (JUNTAITakasa(0) - JUNTAITakasa(4)) * MenZaiSeino(4, 1) / UtinoriTakasa(0) * 100) / 100, "0.00")
                    If DasiNo = 2 Then W = Format(Fix(0.6 * (JUNTAITakasa(0) - JUNTAITakasa(5)) * MenZaiSeino(4, 1) / UtinoriTakasa(0) * 100) / 100, "0.00")
                    If DasiNo = 3 Then W = Format(Fix(0.6 * (JUNTAITakasa(0) - JUNTAITakasa(6)) * MenZaiSeino(4, 1) / UtinoriTakasa(0) * 100) / 100, "0.00")
                    If DasiNo = 4 Then W = Format(Fix(0.6 * JUNTAITakasa(0) * MenZaiSeino(4, 1) / UtinoriTakasa(0) * 100) / 100, "0.00")
                ElseIf Kaidate = 1 Then
                    If DasiNo = 0 Then W = Format(Fix(0.6 * (JUNTAITakasa(1) - JUNTAITakasa(3)) * MenZaiSeino(4, 1) / UtinoriTakasa(1) * 100) / 100, "0.00")
                    If DasiNo = 1 Then W = Format(Fix(0.6 * (JUNTAITakasa(1) - JUNTAITakasa(4)) * MenZaiSeino(4, 1) / UtinoriTakasa(1) * 100) / 100, "0.00")
                    If DasiNo = 2 Then W = Format(Fix(0.6 * (JUNTAITakasa(1) - JUNTAITakasa(5)) * MenZaiSeino(4, 1) / UtinoriTakasa(1) * 100) / 100, "0.00")
                    If DasiNo = 3 Then W = Format(Fix(0.6 * (JUNTAITakasa(1) - JUNTAITakasa(6)) * MenZaiSeino(4, 1) / UtinoriTakasa(1) * 100) / 100, "0.00")
                    If DasiNo = 4 Then W = Format(Fix(0.6 * JUNTAITakasa(1) * MenZaiSeino(4, 1) / UtinoriTakasa(1) * 100) / 100, "0.00")
                End If
                W = Space(10 - Len(W)) & W
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                JAX = PLeft + 127 - Math.Round(string_sizeMSrec.Width, 0)
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
                ' Row ⑤ is added only when the code ends in "5".
                If Strings.Right(CStr(MenZaiSeino(5, 0)), 1) = "5" Then
                    Menzai6Bairitu(1, DasiNo) = Menzai6Bairitu(1, DasiNo) + Val(W)
                End If
            Next DasiNo
            If Kaidate = 0 Then
            Else
                ' 4-----------------------------------------------

                '接地高さh1,h2,h3　'壁Hh2
                For DasiNo = 0 To 4
                    W = Format(JUNTAITakasa(2) / 10, "####")
                    W = Space(10 - Len(W)) & W
                    string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                    JAX = PLeft + 140 - Math.Round(string_sizeMSrec.Width, 0)
                    JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                    g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
                Next DasiNo
                For DasiNo = 0 To 4
                    W = Format(UtinoriTakasa(2) / 10, "####")
                    W = Space(10 - Len(W)) & W
                    string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                    JAX = PLeft + 153 - Math.Round(string_sizeMSrec.Width, 0)
                    JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                    g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
                Next DasiNo
                '内外
                '貼短辺Hb3
                '貼長辺Hb4
                For DasiNo = 0 To 4
                    If DasiNo = 0 Then W = Format((JUNTAITakasa(2) - JUNTAITakasa(3)) / 10, "####")
                    If DasiNo = 1 Then W = Format((JUNTAITakasa(2) - JUNTAITakasa(4)) / 10, "####")
                    If DasiNo = 2 Then W = Format((JUNTAITakasa(2) - JUNTAITakasa(5)) / 10, "####")
                    If DasiNo = 3 Then W = Format((JUNTAITakasa(2) - JUNTAITakasa(6)) / 10, "####")
                    If DasiNo = 4 Then W = Format(JUNTAITakasa(2) / 10, "####")
                    W = Space(10 - Len(W)) & W
                    string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                    JAX = PLeft + 166 - Math.Round(string_sizeMSrec.Width, 0)
                    JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                    g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
                Next DasiNo

                '壁高さH3
                '壁高さH4
                For DasiNo = 0 To 4
                    If DasiNo = 0 Then W = Format(Fix(0.6 * (JUNTAITakasa(2) - JUNTAITakasa(3)) * MenZaiSeino(4, 1) / UtinoriTakasa(2) * 100) / 100, "0.00")
                    If DasiNo = 1 Then W = Format(Fix(0.6 * (JUNTAITakasa(2) - JUNTAITakasa(4)) * MenZaiSeino(4, 1) / UtinoriTakasa(2) * 100) / 100, "0.00")
                    If DasiNo = 2 Then W = Format(Fix(0.6 * (JUNTAITakasa(2) - JUNTAITakasa(5)) * MenZaiSeino(4, 1) / UtinoriTakasa(2) * 100) / 100, "0.00")
                    If DasiNo = 3 Then W = Format(Fix(0.6 * (JUNTAITakasa(2) - JUNTAITakasa(6)) * MenZaiSeino(4, 1) / UtinoriTakasa(2) * 100) / 100, "0.00")
                    If DasiNo = 4 Then W = Format(Fix(0.6 * JUNTAITakasa(2) * MenZaiSeino(4, 1) / UtinoriTakasa(2) * 100) / 100, "0.00")
                    W = Space(10 - Len(W)) & W
                    string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                    JAX = PLeft + 179 - Math.Round(string_sizeMSrec.Width, 0)
                    JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                    g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
                    ' The second storey adds row ⑤ under the same last-character "5" test.
                    If Strings.Right(CStr(MenZaiSeino(5, 0)), 1) = "5" Then
                        Menzai6Bairitu(2, DasiNo) = Menzai6Bairitu(2, DasiNo) + Val(W)
                    End If
                Next DasiNo
            End If
            ' This rule closes row ⑤. The ⑥ row starts 3 below whichever rule came last.
            InjiTop = InjiTop + 12 + 3
            '横線
            g.DrawLine(HontaiPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        End If

        ' Row ⑥ is always drawn, whichever of rows ③ to ⑤ were skipped.
        InjiTop = InjiTop + 3
        W = "⑥"
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 11 - Math.Round(string_sizeMSrec.Width / 2, 0)
        JAY = InjiTop - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)

        '選択した壁倍率による区分表示
        If MenZaiSeino(5, 0) = "13" Then W = "① + ③"
        ' Each recognised code names exactly one of rows ① or ② and one of rows ③ to ⑤. These are
        ' the same characters the Strings.Left and Strings.Right tests above used to build the
        ' sums.
        If MenZaiSeino(5, 0) = "14" Then W = "① + ④"
        If MenZaiSeino(5, 0) = "15" Then W = "① + ⑤"
        If MenZaiSeino(5, 0) = "23" Then W = "② + ③"
        If MenZaiSeino(5, 0) = "24" Then W = "② + ④"
        If MenZaiSeino(5, 0) = "25" Then W = "② + ⑤"
        ' If MenZaiSeino(5, 0) is none of the six codes, W still holds "⑥" from above, and that is
        ' printed as the label.
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 15
        JAY = InjiTop - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        '倍率
        W = Format(MenZaiSeino(5, 1), "0.00")
        W = Space(10 - Len(W)) & W
        string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
        JAX = PLeft + 48 - Math.Round(string_sizeMSrec.Width, 0)
        JAY = InjiTop - Math.Round(string_sizeMSrec.Height / 2, 0)
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)

        For DasiNo = 0 To 4
            ' The ★ flags for row ⑥ are entries 26–30.
            If JUNTairyokuKabeSyurui(DasiNo + 26) = 1 Then
                W = "★"
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                JAX = PLeft + 4 - Math.Round(string_sizeMSrec.Width / 2, 0)
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
            End If
        Next DasiNo

        '壁種類
        For DasiNo = 0 To 4
            If DasiNo = 0 Then W = "掃出・戸"
            If DasiNo = 1 Then W = "腰高(大)"
            If DasiNo = 2 Then W = "腰高(中)"
            If DasiNo = 3 Then W = "小窓"
            If DasiNo = 4 Then W = "全壁"
            string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
            JAX = PLeft + 51
            JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
            g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        Next DasiNo

        '接地高さh1,h2,h3
        For DasiNo = 0 To 4
            ' Row ⑥ repeats the opening heights; the full-wall line shows 0.
            If DasiNo = 0 Then W = Format(JUNTAITakasa(3) / 10, "####")
            If DasiNo = 1 Then W = Format(JUNTAITakasa(4) / 10, "####")
            If DasiNo = 2 Then W = Format(JUNTAITakasa(5) / 10, "####")
            If DasiNo = 3 Then W = Format(JUNTAITakasa(6) / 10, "####")
            If DasiNo = 4 Then W = "0"
            W = Space(10 - Len(W)) & W
            string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
            JAX = PLeft + 75 - Math.Round(string_sizeMSrec.Width, 0)
            JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
            g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        Next DasiNo

        '壁倍率
        For DasiNo = 0 To 4
            ' Row ⑥ prints only the sums built above. Its columns (5)–(7) stay blank.
            W = Format(Menzai6Bairitu(1, DasiNo), "0.00")
            W = Space(10 - Len(W)) & W
            string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
            ' Example: code "23" with row ② at 1.00 and row ③ at 0.33 on a line stores 1.33 there,
            ' which is printed as 1.33.
            JAX = PLeft + 127 - Math.Round(string_sizeMSrec.Width, 0)
            JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
            g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)
        Next DasiNo

        ' For a single storey, the second-storey sums stay at zero and are not printed.
        If Kaidate = 0 Then
        Else
            '壁倍率
            For DasiNo = 0 To 4
                ' The second-storey sums print at 179, the same right edge as the other
                ' second-storey multipliers.
                W = Format(Menzai6Bairitu(2, DasiNo), "0.00")
                W = Space(10 - Len(W)) & W
                string_sizeMSrec = g.MeasureString(W, HontaiFont, 3000, sf1)
                JAX = PLeft + 179 - Math.Round(string_sizeMSrec.Width, 0)
                JAY = InjiTop + (DasiNo * 3) - Math.Round(string_sizeMSrec.Height / 2, 0)
                g.DrawString(W, HontaiFont, System.Drawing.Brushes.Black, JAX, JAY)

            Next DasiNo
        End If

        ' The bottom rule closes row ⑥. InjiTop stays on it, so the caller can place the next
        ' content below.
        InjiTop = InjiTop + 12 + 3
        '横線
        g.DrawLine(HontaiPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' Vertical rules go last, because only the final bottom rule fixes InjiTop. The outer
        ' edges start at InjiWW1. The dividers up to PLeft + 76 and the storey divider at 128
        ' start at InjiWW2. The rules inside each storey start at InjiWW3, below the storey
        ' titles.
        g.DrawLine(HontaiPen, PLeft, InjiWW1, PLeft, InjiTop)
        ' The narrow 0–7 and 7–14 columns hold the ★ marks and the row numbers. Their dividers
        ' start at InjiWW2, below the sub-heading.
        g.DrawLine(HontaiPen, PLeft + 7, InjiWW2, PLeft + 7, InjiTop)
        g.DrawLine(HontaiPen, PLeft + 14, InjiWW2, PLeft + 14, InjiTop)
        ' 14 to 37 is column (1), 23 units wide. 37, 50, 63 and 76 bound columns (2) to (4), which
        ' are 13 wide each.
        g.DrawLine(HontaiPen, PLeft + 37, InjiWW2, PLeft + 37, InjiTop)
        g.DrawLine(HontaiPen, PLeft + 50, InjiWW2, PLeft + 50, InjiTop)
        g.DrawLine(HontaiPen, PLeft + 63, InjiWW2, PLeft + 63, InjiTop)
        g.DrawLine(HontaiPen, PLeft + 76, InjiWW2, PLeft + 76, InjiTop)
        ' 89, 102 and 115 split the first storey into four 13-wide sub-columns. They start at
        ' InjiWW3, so the 1階 title above them stays undivided.
        g.DrawLine(HontaiPen, PLeft + 89, InjiWW3, PLeft + 89, InjiTop)
        g.DrawLine(HontaiPen, PLeft + 102, InjiWW3, PLeft + 102, InjiTop)
        g.DrawLine(HontaiPen, PLeft + 115, InjiWW3, PLeft + 115, InjiTop)
        ' 128 separates the two storeys and starts at InjiWW2, so it also runs through the
        ' storey-title band.
        g.DrawLine(HontaiPen, PLeft + 128, InjiWW2, PLeft + 128, InjiTop)
        ' 141, 154 and 167 split the second storey in the same way as the first.
        g.DrawLine(HontaiPen, PLeft + 141, InjiWW3, PLeft + 141, InjiTop)
        g.DrawLine(HontaiPen, PLeft + 154, InjiWW3, PLeft + 154, InjiTop)
        g.DrawLine(HontaiPen, PLeft + 167, InjiWW3, PLeft + 167, InjiTop)
        ' The right border at 180 starts at InjiWW1, like the left border, so both outer edges
        ' enclose the sub-heading as well.
        g.DrawLine(HontaiPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)


        '-----------------------------印刷終わり-------------------------

        If PTypeChk = 1 Then
        Else
            '一重チェック
            If CBool(Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk2.exe") <> "") Then
                ' After drawing, only the first helper program found on disk is looked for among
                ' running processes, in the order Ka5HspCk2, Ka5HspCk3, Ka5HspCk1. If it is
                ' running, the method returns and the form stays open.
                Dim pr2 As System.Diagnostics.Process
                ' Only the process named after the helper file that was found counts here. If
                ' Ka5HspCk2.exe is present, a running Ka5HspCk3 does not satisfy this check.
                For Each pr2 In System.Diagnostics.Process.GetProcesses()
                    '二重チェック
                    If pr2.ProcessName = "Ka5HspCk2" Then
                        ' Returning here leaves the form open. The page is already complete on g.
                        Exit Sub
                    End If
                Next
            ElseIf CBool(Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk3.exe") <> "") Then
                Dim pr3 As System.Diagnostics.Process
                For Each pr3 In System.Diagnostics.Process.GetProcesses()
                    '二重チェック
                    If pr3.ProcessName = "Ka5HspCk3" Then
                        ' Ka5HspCk3 is looked for only when Ka5HspCk2.exe is absent from the
                        ' startup folder.
                        Exit Sub
                    End If
                Next
            ElseIf CBool(Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk1.exe") <> "") Then
                Dim pr1 As System.Diagnostics.Process
                For Each pr1 In System.Diagnostics.Process.GetProcesses()
                    '二重チェック
                    If pr1.ProcessName = "Ka5HspCk1" Then
                        ' Ka5HspCk1 is checked last, only when neither of the other helper files
                        ' exists.
                        Exit Sub
                    End If
                Next
            Else
                ' With no helper on disk, the registry value must decode to text whose first five
                ' and last three characters match the stored constants. Otherwise control falls
                ' through to Close.
                W = GetSetting(RG1REED, RG2REED, RG3REED, "")
                ' An empty registry value skips the comparison and goes on to Close.
                If W = "" Then
                Else
                    ' Text that is not valid Base64 raises here and jumps to L8, so the Print
                    ' Error mark is drawn over the finished table.
                    PwByte3 = System.Convert.FromBase64String(W)
                    W = System.Text.Encoding.UTF8.GetString(PwByte3)
                    ' The first five characters must equal one of two shared values, and the last
                    ' three one of three others. Both tests must pass for the method to return.
                    If Strings.Left(W, 5) = abcKbPw Or Strings.Left(W, 5) = RbcKbPw Then
                        If Strings.Right(W, 3) = abdKbPw Or Strings.Right(W, 3) = RbdKbPw Or Strings.Right(W, 3) = abeKbPw Then
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Reached only when none of the checks above returned. The page has already been drawn
            ' by this point.
            Close()
        End If

        ' These disposals run only when control reaches here: when PTypeChk is 1 after drawing, or
        ' after the closing Close.
        HontaiFont.Dispose()
        HontaiPen.Dispose()
        HontaiBrush.Dispose()
        sf1.Dispose()
        ' Without this Exit Sub, control would fall into L8 and stamp the error mark on a page
        ' drawn without any error.
        Exit Sub

        '-----------------------------印刷中断-(エラー時)-------------------
L8:
        ' The error mark uses a fixed font and is centred at x = 105 regardless of PLeft, at PTop
        ' + 140. It is drawn in silver, so anything drawn before the error stays readable
        ' underneath.
        FontSize = 72
        ' The 8 pt font is disposed and replaced by a bold 72 pt font for the mark.
        HontaiFont.Dispose()
        ' This font is named explicitly instead of using the shared InsatuFont used for the table.
        HontaiFont = New System.Drawing.Font("ＭＳ ゴシック", FontSize, System.Drawing.FontStyle.Bold)

        W = "Print Error"
        Dim string_sizeMSrec1 As SizeF = g.MeasureString(W, HontaiFont, 5000, sf1)
        ' The mark is centred horizontally at a fixed x of 105 page units, so a PLeft of 20 and a
        ' PLeft of 0 put it in the same place. The coordinates are not rounded here, unlike the
        ' table's.
        JAX = 105.0! - string_sizeMSrec1.Width / 2.0!
        ' Example: a mark 30 units high is placed with its top at PTop + 125, centring it on PTop
        ' + 140.
        JAY = PTop + 140 - string_sizeMSrec1.Height / 2.0!
        ' Brushes.Silver is a shared system brush, so it is not disposed with the other objects.
        g.DrawString(W, HontaiFont, System.Drawing.Brushes.Silver, JAX, JAY)
        ' The error exit disposes the same four objects as the normal exit, including the 72 pt
        ' font that replaced the 8 pt one.
        HontaiFont.Dispose()
        HontaiPen.Dispose()
        HontaiBrush.Dispose()
        sf1.Dispose()
    End Sub


End Class
