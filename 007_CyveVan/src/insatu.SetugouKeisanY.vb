' Builds a table of joint positions for one chosen grid line, after first running a run-permission
' check that can close the form. The check has two routes. One reads a work file and looks for a
' matching helper process that is running. The other falls back to registry values and
' PasswordCHK38. A failed check leaves PTypeChk at 1 and closes the form. For the table, each
' ListBox2 entry (at most 50) is turned into a coordinate, and CadData entries of types 4, 41 and
' 6 lying on the grid line at that coordinate are recorded. They go into KenkokuSetugo1 or
' KenkokuSetugo2 depending on CadData column 8, and KenkokuSetugoCount ends up holding the capped
' list size.
Imports Microsoft.Win32

Partial Public Class insatu
    Inherits System.Windows.Forms.Form
#Region "接合部位置プリントアウト設定時の４コマ毎の接合部位置データの作成（Ｙ方向）"
    ''' <summary>
    ''' Relies on form-level state filled elsewhere: SinData/SinCount for grid lines,
    ''' CadData/LineCount for drawn entries, and XTori, JikuHyoji, SakuzuGosa, Miman900Chk and
    ''' DFRenkabe. It writes rows 1 to at most 50 of KenkokuSetugo1/2 and does not clear them first,
    ''' so any clearing has to happen before the call.
    ''' </summary>
    Private Sub SetugouKeisanY()
        Dim Fname As String
        ' Holds the date read from the third line of the work file; it is compared with Datechk in
        ' whole days.
        Dim ZYMD1 As Date
        '------------------------------------------------------------------------------------------
        'pass word check　26/05/18　------　*******************
        '接合部位置印刷
        If PTypeChk <> 1 Then
            ' The check block is entered only while PTypeChk differs from 1. Bytes receives the
            ' Base64-decoded registry value on the registry route.
            Dim Bytes() As Byte
            Dim setuguhsp10 As System.Diagnostics.Process
            ' If any one of the three helper executables sits in the startup folder, the work-file
            ' route is used; otherwise the registry route in the Else branch runs.
            If Dir$(Application.StartupPath & "\Ka5HspCk2.exe", vbNormal) <> "" Or _
                    Dir$(Application.StartupPath & "\Ka5HspCk1.exe", vbNormal) <> "" Or _
                    Dir$(Application.StartupPath & "\Ka5HspCk3.exe", vbNormal) <> "" Then
                ' Without the work file in TempPath the check fails at once with PTypeChk = 1.
                If Dir$(TempPath & "ka5work.DAT", vbNormal) <> "" Then
                    ' FreeFile supplies an unused file number, so this read does not collide with
                    ' files other code may have open.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    ' The work file is read as three lines in fixed order: product name, the value
                    ' for USBID, then a date. Reading past the end of the file or a third line
                    ' that cannot convert to Date raises an exception here.
                    Fname = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ZYMD1 = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each of the three accepted product names pairs with one helper process name
                    ' and one PTypeChk code; any other name fails the check.
                    If Fname = "一般壁量計算" Then
                        ' Scans every running process for the paired helper; if the loop ends
                        ' without a match, PTypeChk becomes 1.
                        For Each setuguhsp10 In System.Diagnostics.Process.GetProcesses()
                            If "Ka5HspCk1" = setuguhsp10.ProcessName Then
                                'バージョンチェックOK
                                If Math.Abs(DateDiff("d", Datechk, ZYMD1)) < 1 Then
                                    ' Reached only when Datechk and the file date differ by less
                                    ' than one whole day: DateDiff gives 0 and Abs(0) < 1 passes,
                                    ' while a one-day gap gives 1 and fails.
                                    PTypeChk = 2789100
                                    GoTo ProcChk1
                                Else
                                    ' On a date mismatch the form is asked to close and the jump
                                    ' skips the PTypeChk = 1 line, so PTypeChk keeps its earlier
                                    ' non-1 value and the final check below does not close again.
                                    Me.Close()
                                    GoTo ProcChk1
                                End If
                            End If
                        Next
                        ' Reached only when no running process had the helper's name.
                        PTypeChk = 1
ProcChk1:
                    ElseIf Fname = "一般壁量計算Pro" Then
                        ' Same pattern as the first product name, with its own helper process name
                        ' and PTypeChk code.
                        For Each setuguhsp10 In System.Diagnostics.Process.GetProcesses()
                            If "Ka5HspCk3" = setuguhsp10.ProcessName Then
                                'バージョンチェックOK
                                If Math.Abs(DateDiff("d", Datechk, ZYMD1)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo ProcChk2
                                Else
                                    Me.Close()
                                    GoTo ProcChk2
                                End If
                            End If
                        Next
                        PTypeChk = 1
ProcChk2:
                    ElseIf Fname = "性能表示計算" Then
                        ' Same pattern again for the third product name and its helper.
                        For Each setuguhsp10 In System.Diagnostics.Process.GetProcesses()
                            If "Ka5HspCk2" = setuguhsp10.ProcessName Then
                                'バージョンチェックOK
                                If Math.Abs(DateDiff("d", Datechk, ZYMD1)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo ProcChk3
                                Else
                                    Me.Close()
                                    GoTo ProcChk3
                                End If
                            End If
                        Next
                        PTypeChk = 1
ProcChk3:
                    Else
                        ' A product name in the work file that matches none of the three fails the
                        ' check.
                        PTypeChk = 1
                    End If
                Else
                    ' Missing work file: the check fails.
                    PTypeChk = 1
                End If

            Else
                ' Registry route: the stored value is Base64 text holding a UTF-8 string; an empty
                ' result asks the form to close.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                ' Me.Close only requests closing, so decoding still runs; text that is not valid
                ' Base64 makes FromBase64String throw a FormatException.
                Bytes = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(Bytes)

                '製造番号チェック
                Time_PASSWORD1(0) = ""
                ' Time_PASSWORD1(0) collects the middle two characters (positions 2 and 3) of each
                ' of Ktsc01 to Ktsc04 that is exactly four characters long. For example "A12B"
                ' adds "12", and a value of any other length adds nothing. Four valid values give
                ' eight characters.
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
                'プロダクトキーチェック　＊＊＊一般＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
                Time_PASSWORD1(3) = ""
                Dim RegKey As Microsoft.Win32.RegistryKey
                'レジストリーキーを開く
                RegKey = Registry.CurrentUser
                ' OpenSubKey returns Nothing when the key named by abhKbPw is missing under
                ' HKEY_CURRENT_USER; then Time_PASSWORD1(2) and (3) both stay empty.
                RegKey = RegKey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If RegKey Is Nothing Then
                Else
                    ' ProNo01 to ProNo04 build Time_PASSWORD1(3) with the same
                    ' middle-two-character rule. A missing value comes back as Nothing, CStr turns
                    ' it into an empty string, and it adds nothing.
                    W = CStr(RegKey.GetValue("ProNo01"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = CStr(RegKey.GetValue("ProNo02"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(RegKey.GetValue("ProNo03"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(RegKey.GetValue("ProNo04"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens and no
                    ' length check; missing values leave empty parts, e.g. only ProNo08 = "AB"
                    ' yields "AB--".
                    Time_PASSWORD1(2) = CStr(RegKey.GetValue("ProNo08"))
                    W = CStr(RegKey.GetValue("ProNo09"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = CStr(RegKey.GetValue("ProNo10"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' PTypeChk is reset to 1 before PasswordCHK38, so this route fails unless that
                ' routine sets another value; with an empty decoded password it is not called at
                ' all.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK38()
                End If
                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If
            ' Shared final test for both routes: if PTypeChk is still 1, the form is asked to
            ' close.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If
        'pass word check　26/05/18　------　*******************
        '------------------------------------------------------------------------------------------
        Dim G1 As Object
        ' G1 caps the list rows processed at 50, the same cap applied to KenkokuSetugoCount at the
        ' end.
        Dim l1, l2, l3, smb As Integer
        If ListBox2.Items.Count > 50 Then
            G1 = 50
        Else
            G1 = ListBox2.Items.Count
        End If
        ' Each SinData row is tested, so if several rows pass the filter, later ones overwrite the
        ' same table rows.
        For l1 = 1 To SinCount
            ' Uses only a grid line whose column 0 is 1 and whose column 9 equals XTori, and only
            ' when JikuHyoji is 2. Its column 1 is the fixed coordinate that every CAD entry's X
            ' values are matched against.
            If (JikuHyoji = 2 And SinData(l1, 0) = 1 And SinData(l1, 9) = XTori) Then
                ' Each list item encodes a coordinate as (Val(item) - 500000) / 10, e.g. "512000"
                ' gives 1200 and "499000" gives -100. Table row l2 + 1 belongs to item l2, so the
                ' tables are filled from row 1.
                For l2 = 0 To G1 - 1
                    ' Every CAD entry is tested against each list coordinate; when two entries
                    ' match the same row, the later one overwrites columns written by the earlier.
                    For l3 = 1 To LineCount
                        ' Only entry types 4, 41 and 6 take part. CadData column 8 then picks
                        ' KenkokuSetugo1 (value 1) or KenkokuSetugo2 (value 2), and any other
                        ' column 8 value is ignored.
                        If CadData(l3, 0) = 4 Or CadData(l3, 0) = 41 Or CadData(l3, 0) = 6 Then
                            ' The branches below are tried in order and at most one runs per
                            ' entry. First comes a type 4 entry with both X ends on the grid line
                            ' that starts at the coordinate, then one ending there, then a type 4
                            ' or 41 entry with either end point on it, then a type 6 point on it.
                            ' Every match uses ±SakuzuGosa; for example grid X 3640 with
                            ' SakuzuGosa 2 accepts 3638 to 3642.
                            If CadData(l3, 8) = 1 Then

                                'Xｲｺｰﾙ: CDの座標は２点のｲｺｰﾙですか？
                                If (CadData(l3, 0) = 4 And _
                                     (CadData(l3, 1) >= (SinData(l1, 1) - SakuzuGosa) And CadData(l3, 1) <= (SinData(l1, 1) + SakuzuGosa)) And _
                                    (CadData(l3, 3) >= (SinData(l1, 1) - SakuzuGosa) And CadData(l3, 3) <= (SinData(l1, 1) + SakuzuGosa)) And _
                                    CadData(l3, 2) >= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 - SakuzuGosa And _
                                    CadData(l3, 2) <= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 + SakuzuGosa) Then
                                    ' Finds the type 2 grid line at this coordinate and copies its
                                    ' columns 9 and 18 into table columns 0 and 20. If several
                                    ' match, the last wins; if none does, those columns keep their
                                    ' earlier contents.
                                    For smb = 1 To SinCount
                                        '　　　YｲｺｰﾙのDXF座標が通り心ｲｺｰﾙ座標(2000000)の場合　スタート
                                        If SinData(smb, 0) = 2 And _
                                            (SinData(smb, 2) >= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 - SakuzuGosa And _
                                            SinData(smb, 2) <= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo1(l2 + 1, 0) = SinData(smb, 9)
                                            KenkokuSetugo1(l2 + 1, 20) = SinData(smb, 18)

                                        End If
                                    Next
                                    ' Column 1 receives the coordinate for every matched entry,
                                    ' whether or not the length screening below lets values
                                    ' through.
                                    KenkokuSetugo1(l2 + 1, 1) = (Val(ListBox2.Items(l2).ToString) - 500000) / 10

                                    ' With Miman900Chk False, entries shorter than 899 are
                                    ' screened. Length is the truncated straight distance from
                                    ' (column 1, column 2) to (column 3, column 4), e.g. a run of
                                    ' 0 by 910 gives 910 and passes, while 0 by 455 gives 455 and
                                    ' is screened.
                                    If Miman900Chk = False Then
                                        SumSyahen = Fix(Math.Sqrt((CadData(l3, 3) - CadData(l3, 1)) ^ 2 + (CadData(l3, 4) - CadData(l3, 2)) ^ 2))
                                        If SumSyahen < 899 Then
                                            ' A short entry keeps its values only when DFRenkabe
                                            ' is True and RenkabeChk leaves Renkabe True.
                                            ' RenkabeChk gets the entry's type, end points and
                                            ' columns 8 and 12 through RenkabeDATAChk. Otherwise
                                            ' the jump to line2 leaves columns 2 and 3 unwritten.
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(l3, 0)
                                                RenkabeDATAChk(1) = CadData(l3, 1)
                                                RenkabeDATAChk(2) = CadData(l3, 2)
                                                RenkabeDATAChk(3) = CadData(l3, 3)
                                                RenkabeDATAChk(4) = CadData(l3, 4)
                                                RenkabeDATAChk(5) = CadData(l3, 8)
                                                RenkabeDATAChk(6) = CadData(l3, 12)
                                                RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo line2
                                                End If
                                            Else
                                                GoTo line2
                                            End If

                                        End If
                                    End If
                                    ' Column 2 takes whichever of CadData columns 13 and 9 is
                                    ' numerically larger under Val, and ties keep column 9. For
                                    ' example, 13 = "2.5" and 9 = "3" stores column 9's value.
                                    If Val(CadData(l3, 13)) > Val(CadData(l3, 9)) Then
                                        KenkokuSetugo1(l2 + 1, 2) = CadData(l3, 13)
                                    Else
                                        KenkokuSetugo1(l2 + 1, 2) = CadData(l3, 9)
                                    End If
                                    ' When column 10 is 30, column 11 is added to it, e.g. 30 and
                                    ' 5 give 35; any other column 10 value is stored unchanged.
                                    If CadData(l3, 10) = 30 Then
                                        KenkokuSetugo1(l2 + 1, 3) = CadData(l3, 10) + CadData(l3, 11)
                                    Else
                                        KenkokuSetugo1(l2 + 1, 3) = CadData(l3, 10)
                                    End If
' Both the screened path and the normal path land here, so column 15 is marked "有" for every
' matched entry.
line2:
                                    KenkokuSetugo1(l2 + 1, 15) = "有"
                                    '右のＹイコールラインより内側にあるときの処理
                                ElseIf (CadData(l3, 0) = 4 And _
                                     (CadData(l3, 1) >= (SinData(l1, 1) - SakuzuGosa) And CadData(l3, 1) <= (SinData(l1, 1) + SakuzuGosa)) And _
                                    (CadData(l3, 3) >= (SinData(l1, 1) - SakuzuGosa) And CadData(l3, 3) <= (SinData(l1, 1) + SakuzuGosa)) And _
                                    CadData(l3, 4) >= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 - SakuzuGosa And _
                                    CadData(l3, 4) <= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 + SakuzuGosa) Then

                                    '　　　YｲｺｰﾙのDXF座標が通り心ｲｺｰﾙ座標(2000000)の場合　スタート
                                    For smb = 1 To SinCount
                                        '　　　YｲｺｰﾙのDXF座標が通り心ｲｺｰﾙ座標(2000000)の場合　スタート
                                        If SinData(smb, 0) = 2 And _
                                            (SinData(smb, 2) >= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 - SakuzuGosa And _
                                            SinData(smb, 2) <= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo1(l2 + 1, 0) = SinData(smb, 9)
                                            KenkokuSetugo1(l2 + 1, 20) = SinData(smb, 18)
                                        End If
                                    Next

                                    KenkokuSetugo1(l2 + 1, 1) = (Val(ListBox2.Items(l2).ToString) - 500000) / 10
                                    ' Same length screening as the start-side branch; a screened
                                    ' entry jumps to line1 and leaves columns 4 and 5 unwritten.
                                    If Miman900Chk = False Then
                                        SumSyahen = Fix(Math.Sqrt((CadData(l3, 3) - CadData(l3, 1)) ^ 2 + (CadData(l3, 4) - CadData(l3, 2)) ^ 2))
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(l3, 0)
                                                RenkabeDATAChk(1) = CadData(l3, 1)
                                                RenkabeDATAChk(2) = CadData(l3, 2)
                                                RenkabeDATAChk(3) = CadData(l3, 3)
                                                RenkabeDATAChk(4) = CadData(l3, 4)
                                                RenkabeDATAChk(5) = CadData(l3, 8)
                                                RenkabeDATAChk(6) = CadData(l3, 12)
                                                RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo line1
                                                End If
                                            Else
                                                GoTo line1
                                            End If
                                        End If
                                    End If
                                    If Val(CadData(l3, 13)) > Val(CadData(l3, 9)) Then
                                        KenkokuSetugo1(l2 + 1, 4) = CadData(l3, 13)
                                    Else
                                        KenkokuSetugo1(l2 + 1, 4) = CadData(l3, 9)
                                    End If
                                    If CadData(l3, 10) = 30 Then
                                        KenkokuSetugo1(l2 + 1, 5) = CadData(l3, 10) + CadData(l3, 11)
                                    Else
                                        KenkokuSetugo1(l2 + 1, 5) = CadData(l3, 10)
                                    End If
' Column 15 is marked here for both the screened and the normal end-side path.
line1:
                                    KenkokuSetugo1(l2 + 1, 15) = "有"
                                    '　右のXｲｺｰﾙより内側にあるとき
                                ElseIf (CadData(l3, 0) = 4 Or CadData(l3, 0) = 41) And _
                                    (((CadData(l3, 1) >= (SinData(l1, 1) - SakuzuGosa) And CadData(l3, 1) <= (SinData(l1, 1) + SakuzuGosa)) And _
                                     CadData(l3, 2) >= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 - SakuzuGosa And _
                                     CadData(l3, 2) <= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 + SakuzuGosa) Or _
                                    ((CadData(l3, 3) >= (SinData(l1, 1) - SakuzuGosa) And CadData(l3, 3) <= (SinData(l1, 1) + SakuzuGosa)) And _
                                    CadData(l3, 4) >= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 - SakuzuGosa And _
                                    CadData(l3, 4) <= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                    '　　　YｲｺｰﾙのDXF座標が通り心ｲｺｰﾙ座標(2000000)の場合　スタート
                                    For smb = 1 To SinCount
                                        '　　　YｲｺｰﾙのDXF座標が通り心ｲｺｰﾙ座標(2000000)の場合　スタート
                                        If SinData(smb, 0) = 2 And _
                                            (SinData(smb, 2) >= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 - SakuzuGosa And _
                                            SinData(smb, 2) <= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo1(l2 + 1, 0) = SinData(smb, 9)
                                            KenkokuSetugo1(l2 + 1, 20) = SinData(smb, 18)
                                        End If
                                    Next


                                    ' These matches record the coordinate and the mark but store
                                    ' nothing in columns 2 to 5 and skip the length screening.
                                    KenkokuSetugo1(l2 + 1, 1) = (Val(ListBox2.Items(l2).ToString) - 500000) / 10
                                    KenkokuSetugo1(l2 + 1, 15) = "有"

                                ElseIf CadData(l3, 0) = 6 And _
                                    (CadData(l3, 1) >= (SinData(l1, 1) - SakuzuGosa) And CadData(l3, 1) <= (SinData(l1, 1) + SakuzuGosa)) And _
                                    CadData(l3, 2) >= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 - SakuzuGosa And _
                                    CadData(l3, 2) <= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 + SakuzuGosa Then

                                    '　　　YｲｺｰﾙのDXF座標が通り心ｲｺｰﾙ座標(2000000)の場合　スタート
                                    For smb = 1 To SinCount
                                        '　　　YｲｺｰﾙのDXF座標が通り心ｲｺｰﾙ座標(2000000)の場合　スタート
                                        If SinData(smb, 0) = 2 And _
                                            (SinData(smb, 2) >= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 - SakuzuGosa And _
                                            SinData(smb, 2) <= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo1(l2 + 1, 0) = SinData(smb, 9)
                                            KenkokuSetugo1(l2 + 1, 20) = SinData(smb, 18)
                                        End If
                                    Next

                                    ' Like the previous branch, a type 6 match stores only the
                                    ' coordinate, the looked-up grid line columns and the mark.
                                    KenkokuSetugo1(l2 + 1, 1) = (Val(ListBox2.Items(l2).ToString) - 500000) / 10
                                    KenkokuSetugo1(l2 + 1, 15) = "有"
                                End If
                            ElseIf CadData(l3, 8) = 2 Then

                                'Xｲｺｰﾙ: CDの座標は２点のｲｺｰﾙですか？
                                If (CadData(l3, 0) = 4 And _
                                     (CadData(l3, 1) >= (SinData(l1, 1) - SakuzuGosa) And CadData(l3, 1) <= (SinData(l1, 1) + SakuzuGosa)) And _
                                    (CadData(l3, 3) >= (SinData(l1, 1) - SakuzuGosa) And CadData(l3, 3) <= (SinData(l1, 1) + SakuzuGosa)) And _
                                    CadData(l3, 2) >= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 - SakuzuGosa And _
                                    CadData(l3, 2) <= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 + SakuzuGosa) Then
                                    For smb = 1 To SinCount
                                        '　　　YｲｺｰﾙのDXF座標が通り心ｲｺｰﾙ座標(2000000)の場合　スタート
                                        If SinData(smb, 0) = 2 And _
                                            (SinData(smb, 2) >= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 - SakuzuGosa And _
                                            SinData(smb, 2) <= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(l2 + 1, 0) = SinData(smb, 9)
                                            KenkokuSetugo2(l2 + 1, 20) = SinData(smb, 18)


                                        End If
                                    Next

                                    KenkokuSetugo2(l2 + 1, 1) = (Val(ListBox2.Items(l2).ToString) - 500000) / 10
                                    ' Screening works as for KenkokuSetugo1; a screened start-side
                                    ' entry jumps to line22 and leaves columns 2 and 3 of
                                    ' KenkokuSetugo2 unwritten.
                                    If Miman900Chk = False Then
                                        SumSyahen = Fix(Math.Sqrt((CadData(l3, 3) - CadData(l3, 1)) ^ 2 + (CadData(l3, 4) - CadData(l3, 2)) ^ 2))
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(l3, 0)
                                                RenkabeDATAChk(1) = CadData(l3, 1)
                                                RenkabeDATAChk(2) = CadData(l3, 2)
                                                RenkabeDATAChk(3) = CadData(l3, 3)
                                                RenkabeDATAChk(4) = CadData(l3, 4)
                                                RenkabeDATAChk(5) = CadData(l3, 8)
                                                RenkabeDATAChk(6) = CadData(l3, 12)
                                                RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo line22
                                                End If
                                            Else
                                                GoTo line22
                                            End If
                                        End If
                                    End If
                                    If Val(CadData(l3, 13)) > Val(CadData(l3, 9)) Then
                                        KenkokuSetugo2(l2 + 1, 2) = CadData(l3, 13)
                                    Else
                                        KenkokuSetugo2(l2 + 1, 2) = CadData(l3, 9)
                                    End If
                                    If CadData(l3, 10) = 30 Then
                                        KenkokuSetugo2(l2 + 1, 3) = CadData(l3, 10) + CadData(l3, 11)
                                    Else
                                        KenkokuSetugo2(l2 + 1, 3) = CadData(l3, 10)
                                    End If
line22:
                                    KenkokuSetugo2(l2 + 1, 15) = "有"
                                    '右のＹイコールラインより内側にあるときの処理
                                ElseIf (CadData(l3, 0) = 4 And _
                                     (CadData(l3, 1) >= (SinData(l1, 1) - SakuzuGosa) And CadData(l3, 1) <= (SinData(l1, 1) + SakuzuGosa)) And _
                                    (CadData(l3, 3) >= (SinData(l1, 1) - SakuzuGosa) And CadData(l3, 3) <= (SinData(l1, 1) + SakuzuGosa)) And _
                                    CadData(l3, 4) >= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 - SakuzuGosa And _
                                    CadData(l3, 4) <= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 + SakuzuGosa) Then

                                    '　　　YｲｺｰﾙのDXF座標が通り心ｲｺｰﾙ座標(2000000)の場合　スタート
                                    For smb = 1 To SinCount
                                        '　　　YｲｺｰﾙのDXF座標が通り心ｲｺｰﾙ座標(2000000)の場合　スタート
                                        If SinData(smb, 0) = 2 And _
                                            (SinData(smb, 2) >= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 - SakuzuGosa And _
                                            SinData(smb, 2) <= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(l2 + 1, 0) = SinData(smb, 9)
                                            KenkokuSetugo2(l2 + 1, 20) = SinData(smb, 18)
                                        End If
                                    Next

                                    KenkokuSetugo2(l2 + 1, 1) = (Val(ListBox2.Items(l2).ToString) - 500000) / 10
                                    ' A screened end-side entry jumps to line11 and leaves columns
                                    ' 4 and 5 of KenkokuSetugo2 unwritten.
                                    If Miman900Chk = False Then
                                        SumSyahen = Fix(Math.Sqrt((CadData(l3, 3) - CadData(l3, 1)) ^ 2 + (CadData(l3, 4) - CadData(l3, 2)) ^ 2))
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(l3, 0)
                                                RenkabeDATAChk(1) = CadData(l3, 1)
                                                RenkabeDATAChk(2) = CadData(l3, 2)
                                                RenkabeDATAChk(3) = CadData(l3, 3)
                                                RenkabeDATAChk(4) = CadData(l3, 4)
                                                RenkabeDATAChk(5) = CadData(l3, 8)
                                                RenkabeDATAChk(6) = CadData(l3, 12)
                                                RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo line11
                                                End If
                                            Else
                                                GoTo line11
                                            End If
                                        End If
                                    End If
                                    If Val(CadData(l3, 13)) > Val(CadData(l3, 9)) Then
                                        KenkokuSetugo2(l2 + 1, 4) = CadData(l3, 13)
                                    Else
                                        KenkokuSetugo2(l2 + 1, 4) = CadData(l3, 9)
                                    End If
                                    If CadData(l3, 10) = 30 Then
                                        KenkokuSetugo2(l2 + 1, 5) = CadData(l3, 10) + CadData(l3, 11)
                                    Else
                                        KenkokuSetugo2(l2 + 1, 5) = CadData(l3, 10)
                                    End If

' Reached by both the screened and the normal end-side path, so the row is always marked.
line11:

                                    KenkokuSetugo2(l2 + 1, 15) = "有"
                                    '　右のXｲｺｰﾙより内側にあるとき


                                ElseIf (CadData(l3, 0) = 4 Or CadData(l3, 0) = 41) And _
                                    (((CadData(l3, 1) >= (SinData(l1, 1) - SakuzuGosa) And CadData(l3, 1) <= (SinData(l1, 1) + SakuzuGosa)) And _
                                     CadData(l3, 2) >= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 - SakuzuGosa And _
                                     CadData(l3, 2) <= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 + SakuzuGosa) Or _
                                    ((CadData(l3, 3) >= (SinData(l1, 1) - SakuzuGosa) And CadData(l3, 3) <= (SinData(l1, 1) + SakuzuGosa)) And _
                                    CadData(l3, 4) >= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 - SakuzuGosa And _
                                    CadData(l3, 4) <= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                    '　　　YｲｺｰﾙのDXF座標が通り心ｲｺｰﾙ座標(2000000)の場合　スタート
                                    For smb = 1 To SinCount
                                        '　　　YｲｺｰﾙのDXF座標が通り心ｲｺｰﾙ座標(2000000)の場合　スタート
                                        If SinData(smb, 0) = 2 And _
                                            (SinData(smb, 2) >= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 - SakuzuGosa And _
                                            SinData(smb, 2) <= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(l2 + 1, 0) = SinData(smb, 9)
                                            KenkokuSetugo2(l2 + 1, 20) = SinData(smb, 18)
                                        End If
                                    Next


                                    ' Either-end type 4 or 41 match: only the coordinate and the
                                    ' mark go into KenkokuSetugo2.
                                    KenkokuSetugo2(l2 + 1, 1) = (Val(ListBox2.Items(l2).ToString) - 500000) / 10
                                    KenkokuSetugo2(l2 + 1, 15) = "有"


                                ElseIf CadData(l3, 0) = 6 And _
                                    (CadData(l3, 1) >= (SinData(l1, 1) - SakuzuGosa) And CadData(l3, 1) <= (SinData(l1, 1) + SakuzuGosa)) And _
                                    CadData(l3, 2) >= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 - SakuzuGosa And _
                                    CadData(l3, 2) <= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 + SakuzuGosa Then

                                    '　　　YｲｺｰﾙのDXF座標が通り心ｲｺｰﾙ座標(2000000)の場合　スタート
                                    For smb = 1 To SinCount
                                        '　　　YｲｺｰﾙのDXF座標が通り心ｲｺｰﾙ座標(2000000)の場合　スタート
                                        If SinData(smb, 0) = 2 And _
                                            (SinData(smb, 2) >= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 - SakuzuGosa And _
                                            SinData(smb, 2) <= (Val(ListBox2.Items(l2).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(l2 + 1, 0) = SinData(smb, 9)
                                            KenkokuSetugo2(l2 + 1, 20) = SinData(smb, 18)
                                        End If
                                    Next

                                    ' Type 6 point match: only the coordinate and the mark go into
                                    ' KenkokuSetugo2.
                                    KenkokuSetugo2(l2 + 1, 1) = (Val(ListBox2.Items(l2).ToString) - 500000) / 10
                                    KenkokuSetugo2(l2 + 1, 15) = "有"
                                End If
                            End If
                        End If
                    Next l3
                Next l2

            End If
        Next
        ' Counts every list row up to 50, not only rows that matched, so unmatched rows in that
        ' range are counted too and keep whatever the tables already held.
        KenkokuSetugoCount = ListBox2.Items.Count
        If KenkokuSetugoCount > 50 Then
            KenkokuSetugoCount = 50
        End If


    End Sub
#End Region
End Class
