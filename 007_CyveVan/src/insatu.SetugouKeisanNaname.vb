Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the licence check, then builds the junction table for the diagonal grid line
    ''' NanameSinData(NTori, ...). Results go to ListBox3 (one key per junction), to XWidth1/XWidth2
    ''' or YWidth1/YWidth2 (range of wall ends per side) and to KenkokuSetugo1/KenkokuSetugo2 (one
    ''' row per junction, side 1 and side 2). The check only runs while PTypeChk is not 1. Once it
    ''' has left PTypeChk at another value, later calls skip straight to the geometry.
    ''' </summary>
    Private Sub SetugouKeisanNaname()

        ' data5_1 and data5_DATE are filled only on the helper-program path, from the first and
        ' third lines of ka5work.DAT. The registry path further down never reads them, so their
        ' values there are the defaults of a fresh local.
        Dim data5_1 As String
        Dim data5_DATE As Date

        ''2013/04/26 PassWordDATA18******************************************************
        If PTypeChk <> 1 Then

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' 起動時パスワードプログラムチェック
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '再起動チェックするかどうか判定する
            '一般壁量計算でUSBキーを検証してから性能表示計算子プログラムを、
            '性能表示計算子プログラムで検証して次のプログラムを順次検証して行く。
            If (Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "") Or _
                (Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "") Or _
                (Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "") Then

                ' The licence file is read only when one of the three Ka5HspCk programs sits next
                ' to the executable.
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    ' FreeFile gives the next file number not in use. fileNO is declared outside
                    ' this method, so the number is kept in a shared variable rather than a local,
                    ' and FileOpen and FileClose below both use it.
                    fileNO = FreeFile()

                    ' ka5work.DAT must hold at least three lines: product name, USB key id, and a
                    ' date CDate can parse. Fewer lines make LineInput throw at end of file, and
                    ' an unparsable third line makes CDate throw.
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    ' Only this first line decides which helper process is searched for. It is
                    ' compared exactly as read, so extra spaces or other text send control to the
                    ' final Else, which sets PTypeChk to 1.
                    data5_1 = LineInput(fileNO)
                    ' USBID takes the second line and is stored outside this method. Nothing later
                    ' in this method reads it, so the process checks below depend only on the
                    ' product name and the date.
                    USBID = LineInput(fileNO)
                    ' The file date is compared with Datechk by counting day boundaries, so the
                    ' check passes only when both fall on the same calendar day. Example: 23:59
                    ' and 00:01 of the next day give a difference of 1 and fail.
                    data5_DATE = CDate(LineInput(fileNO))
                    ' The file is closed before any process is scanned, so everything below works
                    ' from the three values already read and no file stays open during the scan.
                    FileClose(fileNO)

                    ' The product name picks which helper process must be running: 一般壁量計算 with
                    ' Ka5HspCk1, 一般壁量計算Pro with Ka5HspCk3, 性能表示計算 with Ka5HspCk2. The comparison
                    ' is exact, and any other text sets PTypeChk to 1.
                    If data5_1 = "一般壁量計算" Then
                        ' ProcFound becomes True as soon as a process with the expected name is
                        ' seen, whether or not the date test then passes. A wrong date therefore
                        ' does not reach the PTypeChk = 1 step below; the branch asks the form to
                        ' close instead.
                        Dim ProcFound As Boolean = False
                        ' GetProcesses returns every process on the local machine at the moment of
                        ' the call. They are visited in the order returned until one has the
                        ' expected name.
                        For Each p As Process In System.Diagnostics.Process.GetProcesses()
                            ' ProcessName carries no .exe extension, so it is compared with the
                            ' bare name. Only the first process with that name is examined,
                            ' because Exit For ends the scan.
                            If p.ProcessName = "Ka5HspCk1" Then
                                '同じ名前のプロセスが存在する場
                                If Math.Abs(DateDiff("d", Datechk, data5_DATE, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) < 1 Then
                                    'PTYPE1の値を返す プロセス起動　１回目については次の番号のプロセスを起動チェックする
                                    PTypeChk = 2789100
                                Else
                                    '起動していれば終了して画面を閉じる
                                    '再起動チェック→NG
                                    Me.Close()
                                End If
                                ' ProcFound is set on both outcomes of the date test. On the
                                ' failing outcome PTypeChk keeps its value from entry, which is
                                ' not 1, so the final check does not call Close again. Because
                                ' Me.Close returns to this method, the junction calculation below
                                ' still runs.
                                ProcFound = True
                                Exit For
                            End If
                        Next
                        ' No running process of the expected name leaves PTypeChk at 1, and the
                        ' form is closed at the final check below.
                        If ProcFound = False Then
                            PTypeChk = 1
                        End If
                    ElseIf data5_1 = "一般壁量計算Pro" Then
                        ' This branch repeats the 一般壁量計算 branch step for step. Only the process it
                        ' looks for (Ka5HspCk3) and the value stored in PTypeChk when the date
                        ' matches differ.
                        Dim ProcFound As Boolean = False
                        For Each p As Process In System.Diagnostics.Process.GetProcesses()
                            ' The first process named Ka5HspCk3 decides the outcome, just as
                            ' Ka5HspCk1 does in the branch above.
                            If p.ProcessName = "Ka5HspCk3" Then
                                '同じ名前のプロセスが存在する場
                                If Math.Abs(DateDiff("d", Datechk, data5_DATE, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) < 1 Then
                                    'PTYPE1の値を返す プロセス起動　１回目については次の番号のプロセスを起動チェックする
                                    PTypeChk = 2789200
                                Else
                                    '起動していれば終了して画面を閉じる
                                    '再起動チェック→NG
                                    Me.Close()
                                End If
                                ProcFound = True
                                Exit For
                            End If
                        Next
                        ' With no Ka5HspCk3 process, PTypeChk is forced to 1, which the final
                        ' check turns into a close request.
                        If ProcFound = False Then
                            PTypeChk = 1
                        End If
                    ElseIf data5_1 = "性能表示計算" Then
                        ' This branch follows the same pattern for 性能表示計算, with the process
                        ' Ka5HspCk2 and its own success value for PTypeChk.
                        Dim ProcFound As Boolean = False
                        For Each p As Process In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk2" Then
                                '同じ名前のプロセスが存在する場
                                If Math.Abs(DateDiff("d", Datechk, data5_DATE, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) < 1 Then
                                    'PTYPE1の値を返す プロセス起動　１回目については次の番号のプロセスを起動チェックする
                                    PTypeChk = 3780268
                                Else
                                    '起動していれば終了して画面を閉じる
                                    '再起動チェック→NG
                                    Me.Close()
                                End If
                                ProcFound = True
                                Exit For
                            End If
                        Next
                        ' As in the other two branches, a missing Ka5HspCk2 process leaves
                        ' PTypeChk at 1 for the final check.
                        If ProcFound = False Then
                            PTypeChk = 1
                        End If
                    Else
                        '再起動チェック→NG
                        PTypeChk = 1
                    End If
                Else

                    ' Helper program present but no ka5work.DAT in TempPath: PTypeChk becomes 1
                    ' and the form is closed at the final check.
                    PTypeChk = 1
                End If

            Else
                'プログラムがない

                Password1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                ' GetSetting is called with an empty default, so a missing registry value and a
                ' value stored as empty text both arrive here as "" and take the same path.
                If Password1 = "" Then
                    ' Me.Close asks the form to close but does not leave this method. With an
                    ' empty registry value the code still goes on to decode and read the remaining
                    ' settings.
                    Me.Close()
                End If
                ' An empty string decodes to an empty array without error. Text that is not valid
                ' Base64 makes FromBase64String throw FormatException.
                Dim dlen As Byte() = Convert.FromBase64String(Password1)
                ' The decoded bytes are read as UTF-8.
                Password1 = System.Text.Encoding.UTF8.GetString(dlen)

                ' Time_PASSWORD1(0) is built from the two middle characters of each of Ktsc01 to
                ' Ktsc04, in that order. A missing value, or one not exactly four characters long,
                ' adds nothing, so the result can be shorter than eight characters. Example:
                ' "x12y" contributes "12".
                Time_PASSWORD1(0) = ""
                ' GetSetting reads the application's per-user program settings. With an empty
                ' default, a missing Ktsc01 gives "", which fails the length test and adds
                ' nothing.
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                ' The length must be exactly four. Longer or shorter values are skipped whole, not
                ' cut down, so a five-character value adds nothing.
                If Len(W) = 4 Then
                    ' Mid counts from 1, so Mid(W, 2, 2) keeps characters 2 and 3 and drops the
                    ' first and fourth. This line starts the string; the three below append to it.
                    Time_PASSWORD1(0) = Mid(W, 2, 2)
                End If

                ' Each later value appends its two characters in order. When an earlier value is
                ' skipped, the pairs that follow move left. For example, a valid Ktsc01, a missing
                ' Ktsc02 and a valid Ktsc03 give a four-character result built from 01 and 03.
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                ' Ktsc03 is appended under the same four-character rule, after whatever Ktsc01 and
                ' Ktsc02 contributed.
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                ' Ktsc04 is the last contribution. At most eight characters result, and fewer
                ' whenever a value was missing or the wrong length.
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If

                '排他情報取得
                Time_PASSWORD1(3) = ""
                ' RegObject starts as the HKEY_CURRENT_USER root and is then replaced by the
                ' subkey reference. Every value below is read from that subkey, not from the
                ' program settings used for Ktsc01 to Ktsc04.
                Dim RegObject As Microsoft.Win32.RegistryKey = _
                    Microsoft.Win32.Registry.CurrentUser
                ' OpenSubKey opens the key read-only and returns Nothing when abhKbPw does not
                ' exist. Time_PASSWORD1(2) and Time_PASSWORD1(3) then stay empty.
                RegObject = RegObject.OpenSubKey(abhKbPw)

                ' Time_PASSWORD1(2) is cleared before any read. Both the missing-subkey path and
                ' the read path therefore start from an empty string, and no value from an earlier
                ' call remains.
                Time_PASSWORD1(2) = ""

                ' The Then branch is empty and all reading is in the Else. When the subkey is
                ' absent, Time_PASSWORD1(2) and Time_PASSWORD1(3) keep the empty strings set
                ' above.
                If RegObject Is Nothing = True Then
                Else
                    ' GetValue returns Nothing for a missing value, and Len of Nothing is 0, so a
                    ' missing ProNo value is skipped like one of the wrong length.
                    W = RegObject.GetValue("ProNo01")
                    ' ProNo01 to ProNo04 follow the same four-character, middle-two rule as Ktsc01
                    ' to Ktsc04, but build Time_PASSWORD1(3). PasswordCHK36 in this class rejects
                    ' a key unless entries 0 and 3 are equal.
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    ' Skipped values shift the later pairs left here too, exactly as for the Ktsc
                    ' values.
                    W = RegObject.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' ProNo03 is appended under the same rule.
                    W = RegObject.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' ProNo04 completes Time_PASSWORD1(3), which has at most eight characters.
                    W = RegObject.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If

                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens: "A", "B",
                    ' "C" give "A-B-C". A missing value leaves an empty segment, as in "A--C".
                    Time_PASSWORD1(2) = RegObject.GetValue("ProNo08")
                    ' ProNo09 and ProNo10 are joined without the length test used above. Any
                    ' content, including an empty value, becomes a segment between the hyphens.
                    W = RegObject.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    ' After this step Time_PASSWORD1(2) always holds two hyphens when the subkey
                    ' exists, even if all three values are missing. In that case it is "--".
                    W = RegObject.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If

                ' PTypeChk is set to the failing value first. Within this method, the form stays
                ' open only if PasswordCHK18 changes it.
                PTypeChk = 1

                ' An empty Password1 never reaches PasswordCHK18, so PTypeChk stays 1 and the form
                ' is closed.
                If Password1 = "" Then
                    'IC領域になにも入っていない　無料お試し版
                Else
                    '　領域が「空白」以外　後期版　スケルトン
                    'パスワードチェック18（ユーザー契約）
                    If Password1 = "" Then
                    Else
                        ' PasswordCHK18 is reached only with a non-empty decoded Password1.
                        ' PTypeChk is 1 when it is called, and the Time_PASSWORD1 entries gathered
                        ' above are left in the shared array.
                        PasswordCHK18()
                    End If
                End If


                ' On the registry path, Close is requested here as soon as PTypeChk is still 1.
                ' The outer check after this block repeats the same test, so the request can be
                ' made twice.
                If PTypeChk = 1 Then
                    '再起動チェック→NG
                    Me.Close()
                End If

            End If

            ' This final check covers both the helper-program path and the registry path. Any
            ' route that left PTypeChk at 1 ends here.
            If PTypeChk = 1 Then
                '再起動チェック→NG
                Me.Close()
            End If

        End If


        ' Index 0 holds the minimum and index 1 the maximum wall-end coordinate found on the line,
        ' per side. They are reset on every call because the loops below only widen them.
        For iX As Integer = 0 To 1
            ' XWidth1 and XWidth2 are written only in the type 3 pass, and YWidth1 and YWidth2
            ' only in the type 4 pass. After a call, the pair for the other axis keeps the 0 set
            ' here.
            XWidth1(iX) = 0
            YWidth1(iX) = 0
            XWidth2(iX) = 0
            YWidth2(iX) = 0
        Next

        ' Rows 0 to 53 and columns 0 to 26 are cleared. Row 0 is never written below, because
        ' junction ChkI goes to row ChkI + 1, so the first 53 junction keys fall inside the
        ' cleared range.
        For i1 As Integer = 0 To 53
            For i3 As Integer = 0 To 26
                ' Cells are reset to the number 0, not to "". A column that no branch writes, such
                ' as the 有 column on a side where no wall reaches the junction, reads back as 0.
                KenkokuSetugo1(i1, i3) = 0
                KenkokuSetugo2(i1, i3) = 0
            Next
        Next

        ' ListBox3 holds the junction keys, and its item order sets the row order of
        ' KenkokuSetugo1 and KenkokuSetugo2. It is emptied before collecting so no keys from an
        ' earlier line remain.
        ListBox3.Items.Clear()


        ' The Sum flags record whether a side has seen its first wall end. The first end sets both
        ' minimum and maximum; later ends only widen the range.
        Dim SumX1 As Object = 0
        ' SumX1 and SumX2 serve the type 3 pass and SumY1 and SumY2 the type 4 pass. Each side has
        ' its own flag, so side 2's range is never seeded from a side 1 end.
        Dim SumX2 As Object = 0
        Dim SumY1 As Object = 0
        Dim SumY2 As Object = 0

        ' Type 3 treats the diagonal as y depending on x and keys junctions by x. Type 4 treats it
        ' as x depending on y and keys by y. Any other type leaves ListBox3 empty and both tables
        ' at zero.
        If NanameSinData(NTori, 0) = 3 Then

            'y = (x - x1)*Sekiritu+y1
            'Sekiritu = (y2-y1) / (x2-x1)

            Dim Sekiritu As Object
            ' Slope of the diagonal, with NanameSinData columns 1 to 4 read as x1, y1, x2, y2.
            ' Example: (0, 0) to (1820, 910) gives 0.5, so a wall end at x = 910 is on the line
            ' when its y lies within 455 ± SakuzuGosa.
            Sekiritu = (NanameSinData(NTori, 4) - NanameSinData(NTori, 2)) / (NanameSinData(NTori, 3) - NanameSinData(NTori, 1))

            ' CadData rows are read from 1 to LineCount, so row 0 is never examined. With
            ' LineCount 0 no key is collected, KenkokuSetugoCount becomes 0 and both tables stay
            ' at 0.
            For i1 As Integer = 1 To LineCount

                ' The x range test runs from column 1 minus SakuzuGosa to column 3 plus
                ' SakuzuGosa, so ends are accepted only when the diagonal is stored with column 1
                ' not greater than column 3. The first wall end (columns 1, 2) is taken for kinds
                ' 4, 41 and 6. The second end (columns 3, 4) is taken below only for 4 and 41, so
                ' a kind 6 entry contributes just its first point.
                If ((CadData(i1, 0) = 4 Or CadData(i1, 0) = 41 Or CadData(i1, 0) = 6) And _
                    (CadData(i1, 1) >= NanameSinData(NTori, 1) - SakuzuGosa And CadData(i1, 1) <= NanameSinData(NTori, 3) + SakuzuGosa)) AndAlso _
                    (CadData(i1, 2) >= (CadData(i1, 1) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) - SakuzuGosa And _
                     CadData(i1, 2) <= (CadData(i1, 1) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) + SakuzuGosa) Then
                    ' CHK1 becomes 1 when any existing key lies within SakuzuGosa of this end's x.
                    ' The scan does not stop at the first hit, which does not change the result.
                    Dim CHK1 As Integer
                    CHK1 = 0
                    ' A new end within SakuzuGosa of an existing key counts as the same junction
                    ' and adds no key. The first coordinate seen for a junction is the one kept.
                    ' With a tolerance of 5, the key for 1820 absorbs ends from 1815 to 1825.
                    For ChkI As Integer = 0 To ListBox3.Items.Count - 1
                        ' The comparison uses the decoded coordinate, not the stored key, so the
                        ' tolerance is in drawing units. Key 518200 decodes to 1820 and is tested
                        ' against the end's x ± SakuzuGosa.
                        If (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 >= CadData(i1, 1) - SakuzuGosa And _
                            (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 <= CadData(i1, 1) + SakuzuGosa Then
                            CHK1 = 1
                        End If
                    Next
                    ' Keys can sit closer than twice the tolerance. With SakuzuGosa 5, ends at
                    ' 1815 and then 1821 give two keys 6 apart. A later end at 1818 adds none, and
                    ' in the second pass its wall matches both junctions.
                    If CHK1 = 0 Then

                        ' Keys are stored as coordinate × 10 + 500000 and read back everywhere as
                        ' (key − 500000) / 10. Example: x = 1820 gives 518200, and x = −910 gives
                        ' 490900. The offset keeps keys positive for coordinates above −50000.
                        ListBox3.Items.Add(CadData(i1, 1) * 10 + 500000)
                    End If


                    ' Side 1 and side 2 are told apart by CadData column 8. An end with any other
                    ' side value still adds a junction key but widens neither range.
                    If CadData(i1, 8) = 1 Then
                        ' The first side 1 end seeds both slots, and later ends only widen them.
                        ' Ends at x = 910, 3640 and 1820, in that order, give XWidth1 = (910,
                        ' 3640). Testing XWidth1 for 0 instead of SumX1 would misread a real
                        ' coordinate of 0.
                        If SumX1 = 0 Then
                            XWidth1(0) = CadData(i1, 1)
                            XWidth1(1) = CadData(i1, 1)
                            SumX1 = 1
                        Else
                            If XWidth1(0) > CadData(i1, 1) Then
                                XWidth1(0) = CadData(i1, 1)
                            End If
                            If XWidth1(1) < CadData(i1, 1) Then
                                XWidth1(1) = CadData(i1, 1)
                            End If
                        End If
                    ElseIf CadData(i1, 8) = 2 Then
                        ' Side 2 keeps its own range in XWidth2 under the same seeding rule, with
                        ' SumX2 as its flag.
                        If SumX2 = 0 Then
                            XWidth2(0) = CadData(i1, 1)
                            XWidth2(1) = CadData(i1, 1)
                            SumX2 = 1
                        Else
                            If XWidth2(0) > CadData(i1, 1) Then
                                XWidth2(0) = CadData(i1, 1)
                            End If
                            If XWidth2(1) < CadData(i1, 1) Then
                                XWidth2(1) = CadData(i1, 1)
                            End If
                        End If
                    End If
                End If


                ' The same collection for the second end of the wall, so a wall lying along the
                ' diagonal registers both of its ends as junctions.
                If ((CadData(i1, 0) = 4 Or CadData(i1, 0) = 41) And _
                    (CadData(i1, 3) >= NanameSinData(NTori, 1) - SakuzuGosa And CadData(i1, 3) <= NanameSinData(NTori, 3) + SakuzuGosa)) AndAlso _
                    (CadData(i1, 4) >= (CadData(i1, 3) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) - SakuzuGosa And _
                     CadData(i1, 4) <= (CadData(i1, 3) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) + SakuzuGosa) Then

                    ' The second end is checked against keys that include any just added for the
                    ' first end of the same wall. A wall whose two ends are within SakuzuGosa of
                    ' each other in x therefore adds one key.
                    Dim CHK1 As Integer
                    CHK1 = 0
                    For ChkI As Integer = 0 To ListBox3.Items.Count - 1
                        If (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 >= CadData(i1, 3) - SakuzuGosa And _
                            (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 <= CadData(i1, 3) + SakuzuGosa Then
                            CHK1 = 1
                        End If
                    Next
                    If CHK1 = 0 Then

                        ListBox3.Items.Add(CadData(i1, 3) * 10 + 500000)
                    End If
                    ' Both ends of one wall widen the same side's range. A single side 1 wall
                    ' lying along the diagonal from x = 0 to x = 1820 gives XWidth1 = (0, 1820) by
                    ' itself.
                    If CadData(i1, 8) = 1 Then
                        If SumX1 = 0 Then
                            XWidth1(0) = CadData(i1, 3)
                            XWidth1(1) = CadData(i1, 3)
                            SumX1 = 1
                        Else
                            If XWidth1(0) > CadData(i1, 3) Then
                                XWidth1(0) = CadData(i1, 3)
                            End If
                            If XWidth1(1) < CadData(i1, 3) Then
                                XWidth1(1) = CadData(i1, 3)
                            End If
                        End If
                    ElseIf CadData(i1, 8) = 2 Then
                        ' The second end seeds XWidth2 only when no side 2 end has been seen yet,
                        ' including this wall's own first end.
                        If SumX2 = 0 Then
                            XWidth2(0) = CadData(i1, 3)
                            XWidth2(1) = CadData(i1, 3)
                            SumX2 = 1
                        Else
                            If XWidth2(0) > CadData(i1, 3) Then
                                XWidth2(0) = CadData(i1, 3)
                            End If
                            If XWidth2(1) < CadData(i1, 3) Then
                                XWidth2(1) = CadData(i1, 3)
                            End If
                        End If
                    End If
                End If
            Next
        ElseIf NanameSinData(NTori, 0) = 4 Then

            'x = (y - y1)*Sekiritu+x1
            'Sekiritu = (x2-x1) / (y2-y1)

            Dim Sekiritu As Object
            ' For type 4 the slope is dx/dy, and the range test uses columns 2 and 4, so the
            ' diagonal must be stored with column 2 not greater than column 4. Example: (0, 0) to
            ' (910, 1820) gives 0.5, so a wall end at y = 1820 is on the line when its x lies
            ' within 910 ± SakuzuGosa.
            Sekiritu = (NanameSinData(NTori, 3) - NanameSinData(NTori, 1)) / (NanameSinData(NTori, 4) - NanameSinData(NTori, 2))
            '************************************************************

            For i1 As Integer = 1 To LineCount

                ' This mirrors the type 3 test with x and y swapped. Keys are y coordinates, and
                ' only YWidth1/YWidth2 are updated.
                If ((CadData(i1, 0) = 4 Or CadData(i1, 0) = 41 Or CadData(i1, 0) = 6) And _
                    (CadData(i1, 2) >= NanameSinData(NTori, 2) - SakuzuGosa And CadData(i1, 2) <= NanameSinData(NTori, 4) + SakuzuGosa)) AndAlso _
                    (CadData(i1, 1) >= (CadData(i1, 2) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) - SakuzuGosa And _
                     CadData(i1, 1) <= (CadData(i1, 2) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) + SakuzuGosa) Then

                    ' Type 4 removes duplicates on y, using column 2 for the first end and column
                    ' 4 for the second. Two ends with equal y but different x share one key.
                    Dim CHK1 As Integer
                    CHK1 = 0
                    For ChkI As Integer = 0 To ListBox3.Items.Count - 1
                        If (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 >= CadData(i1, 2) - SakuzuGosa And _
                            (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 <= CadData(i1, 2) + SakuzuGosa Then
                            CHK1 = 1
                        End If
                    Next
                    If CHK1 = 0 Then

                        ListBox3.Items.Add(CadData(i1, 2) * 10 + 500000)
                    End If

                    ' YWidth1 and YWidth2 record only y values. The x of the ends is not kept in
                    ' any range in this pass.
                    If CadData(i1, 8) = 1 Then
                        If SumY1 = 0 Then
                            YWidth1(0) = CadData(i1, 2)
                            YWidth1(1) = CadData(i1, 2)
                            SumY1 = 1
                        Else
                            If YWidth1(0) > CadData(i1, 2) Then
                                YWidth1(0) = CadData(i1, 2)
                            End If
                            If YWidth1(1) < CadData(i1, 2) Then
                                YWidth1(1) = CadData(i1, 2)
                            End If
                        End If
                    ElseIf CadData(i1, 8) = 2 Then
                        If SumY2 = 0 Then
                            YWidth2(0) = CadData(i1, 2)
                            YWidth2(1) = CadData(i1, 2)
                            SumY2 = 1
                        Else
                            If YWidth2(0) > CadData(i1, 2) Then
                                YWidth2(0) = CadData(i1, 2)
                            End If
                            If YWidth2(1) < CadData(i1, 2) Then
                                YWidth2(1) = CadData(i1, 2)
                            End If
                        End If
                    End If
                End If

                ' Kind 6 is again left out of the second-end test, so here too a kind 6 entry adds
                ' only its first point.
                If ((CadData(i1, 0) = 4 Or CadData(i1, 0) = 41) And _
                    (CadData(i1, 4) >= NanameSinData(NTori, 2) - SakuzuGosa And CadData(i1, 4) <= NanameSinData(NTori, 4) + SakuzuGosa)) AndAlso _
                    (CadData(i1, 3) >= (CadData(i1, 4) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) - SakuzuGosa And _
                     CadData(i1, 3) <= (CadData(i1, 4) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) + SakuzuGosa) Then

                    ' The second end's y is checked against all keys so far, including one its own
                    ' first end may just have added.
                    Dim CHK1 As Integer
                    CHK1 = 0
                    For ChkI As Integer = 0 To ListBox3.Items.Count - 1
                        If (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 >= CadData(i1, 4) - SakuzuGosa And _
                            (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 <= CadData(i1, 4) + SakuzuGosa Then
                            CHK1 = 1
                        End If
                    Next
                    If CHK1 = 0 Then

                        ListBox3.Items.Add(CadData(i1, 4) * 10 + 500000)
                    End If
                    ' The second end widens YWidth1 or YWidth2 by the same seeding and widening
                    ' rule as the first end.
                    If CadData(i1, 8) = 1 Then
                        If SumY1 = 0 Then
                            YWidth1(0) = CadData(i1, 4)
                            YWidth1(1) = CadData(i1, 4)
                            SumY1 = 1
                        Else
                            If YWidth1(0) > CadData(i1, 4) Then
                                YWidth1(0) = CadData(i1, 4)
                            End If
                            If YWidth1(1) < CadData(i1, 4) Then
                                YWidth1(1) = CadData(i1, 4)
                            End If
                        End If
                    ElseIf CadData(i1, 8) = 2 Then
                        If SumY2 = 0 Then
                            YWidth2(0) = CadData(i1, 4)
                            YWidth2(1) = CadData(i1, 4)
                            SumY2 = 1
                        Else
                            If YWidth2(0) > CadData(i1, 4) Then
                                YWidth2(0) = CadData(i1, 4)
                            End If
                            If YWidth2(1) < CadData(i1, 4) Then
                                YWidth2(1) = CadData(i1, 4)
                            End If
                        End If
                    End If
                End If
            Next
            '******************************************************************

        End If

        ''X軸Y軸　切れ目をなくす ListBox3を使う
        KenkokuSetugoCount = ListBox3.Items.Count


        ' Second pass: for every junction key, every wall is tested again and each match
        ' overwrites that junction's row. When several walls meet at one junction, the last
        ' matching wall in CadData order decides each column it writes.
        If NanameSinData(NTori, 0) = 3 Then

            'y = (x - x1)*Sekiritu+y1
            'Sekiritu = (y2-y1) / (x2-x1)

            Dim Sekiritu As Object
            ' The slope is recomputed the same way as in the first pass, so collecting and
            ' matching use the same line.
            Sekiritu = (NanameSinData(NTori, 4) - NanameSinData(NTori, 2)) / (NanameSinData(NTori, 3) - NanameSinData(NTori, 1))

            ' Key index ChkI fills row ChkI + 1 of both tables. Rows 1 to KenkokuSetugoCount are
            ' the ones that can hold results, in ListBox3's item order.
            For ChkI As Integer = 0 To ListBox3.Items.Count - 1
                ' For each junction every wall is scanned again, and each matching wall also scans
                ' SinData. The work grows with keys × walls × SinCount.
                For i1 As Integer = 1 To LineCount
                    ' Kinds other than 4, 41 and 6 never touch the tables, and side values other
                    ' than 1 or 2 are ignored here too.
                    If (CadData(i1, 0) = 4 Or CadData(i1, 0) = 41 Or CadData(i1, 0) = 6) Then
                        ' Side 1 writes only KenkokuSetugo1 and side 2 only KenkokuSetugo2. A
                        ' junction whose key came only from ends with another side value gets a
                        ' row in which nothing is written, so that row stays 0 in both tables.
                        If CadData(i1, 8) = 1 Then

                            ' Branch order matters here. A kind 4 wall lying wholly on the
                            ' diagonal whose first end is at this junction writes strength columns
                            ' 2 and 3, and the ElseIfs below are not tried for it. One whose
                            ' second end is at the junction writes columns 4 and 5. Walls with
                            ' only one end on the diagonal, and kind 41, reach the later branches,
                            ' which record position and the 有 mark but no strengths.
                            If CadData(i1, 0) = 4 And _
                                (CadData(i1, 2) >= (CadData(i1, 1) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 2) <= (CadData(i1, 1) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) + SakuzuGosa) And _
                                (CadData(i1, 4) >= (CadData(i1, 3) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 4) <= (CadData(i1, 3) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) + SakuzuGosa) And _
                                CadData(i1, 1) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                CadData(i1, 1) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' The grid entry with SinData column 0 equal to 1 and column 1
                                ' matching the junction x supplies columns 0 and 20. With several
                                ' matches the last one wins; with none, those columns keep their
                                ' earlier value.
                                For iSin As Integer = 1 To SinCount
                                    ' Columns 0 and 20 depend only on the junction key and the
                                    ' grid entries, not on the wall. Every branch that matches
                                    ' this junction writes the same values, and with no matching
                                    ' grid entry they stay 0.
                                    If SinData(iSin, 0) = 1 And _
                                        (SinData(iSin, 1) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                         SinData(iSin, 1) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        ' With several grid entries within tolerance of the
                                        ' junction x, the last one in SinData order decides
                                        ' columns 0 and 20.
                                        KenkokuSetugo1(ChkI + 1, 0) = SinData(iSin, 9)
                                        KenkokuSetugo1(ChkI + 1, 20) = SinData(iSin, 18)
                                    End If
                                Next

                                ' Column 1 holds the junction x decoded from the key, and column
                                ' 16 the y of the wall end that matched.
                                KenkokuSetugo1(ChkI + 1, 1) = (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10

                                ' For type 3, columns 1 and 16 together give the junction's x and
                                ' y. Column 1 comes from the key and column 16 from the matched
                                ' wall end.
                                KenkokuSetugo1(ChkI + 1, 16) = CadData(i1, 2)

                                '2014/01/14耐力面 幅900㎜対応**************************************************************
                                Dim SetugoSkip As Boolean = False
                                ' When Miman900Chk is False, a wall shorter than 899 after its
                                ' length is truncated keeps its position and 有 mark but gets no
                                ' strength values. The exception is when DFRenkabe is True and
                                ' Renkabe is True after RenkabeChk. Example: a wall from (0, 0) to
                                ' (600, 600) is 848.5 long, truncated to 848, so it is skipped.
                                ' One from (0, 0) to (643, 643) gives 909 and counts.
                                If Miman900Chk = False Then
                                    ' SumSyahen is the whole wall length from both ends, truncated
                                    ' by Fix, whichever end matched. It is declared outside this
                                    ' method, so the last computed length remains after the call.
                                    SumSyahen = Fix(Math.Sqrt((CadData(i1, 3) - CadData(i1, 1)) ^ 2 + _
                                                              (CadData(i1, 4) - CadData(i1, 2)) ^ 2))
                                    ' Because of the truncation, a length of 898.9 becomes 898 and
                                    ' is skipped, while anything from 899.0 upward counts.
                                    ' Miman900Chk True turns the length test off entirely.
                                    If SumSyahen < 899 Then   '全てのDATAチェック
                                        ' DFRenkabe decides whether a short wall gets a second
                                        ' test through RenkabeChk. With it False, every short wall
                                        ' loses its strengths whenever Miman900Chk is False.
                                        If DFRenkabe = True Then
                                            '連壁チェックあり
                                            RenkabeDATAChk(0) = CadData(i1, 0)
                                            ' RenkabeDATAChk carries the wall's kind, both ends,
                                            ' side and column 12 into RenkabeChk. The decision is
                                            ' read from Renkabe after the call.
                                            RenkabeDATAChk(1) = CadData(i1, 1)
                                            ' The seven RenkabeDATAChk slots are filled for this
                                            ' wall just before the call, and Renkabe is read right
                                            ' after. The result from an earlier wall is never
                                            ' used.
                                            RenkabeDATAChk(2) = CadData(i1, 2)
                                            RenkabeDATAChk(3) = CadData(i1, 3)
                                            RenkabeDATAChk(4) = CadData(i1, 4)
                                            RenkabeDATAChk(5) = CadData(i1, 8)
                                            RenkabeDATAChk(6) = CadData(i1, 12)
                                            ' RenkabeChk's decision is read from Renkabe only. A
                                            ' True result clears nothing and simply lets
                                            ' SetugoSkip stay False.
                                            RenkabeChk()
                                            If Renkabe = False Then
                                                SetugoSkip = True
                                            End If
                                        Else
                                            SetugoSkip = True
                                        End If
                                    End If
                                End If
                                '*********************************************************************
                                If SetugoSkip = False Then
                                    ' The strength is the larger of columns 13 and 9 compared by
                                    ' Val. On a tie, or when column 13 is not larger, column 9 is
                                    ' stored. The stored value is the column's own value, not the
                                    ' Val result. Example: 2.5 and 3 store 3.
                                    If Val(CadData(i1, 13)) > Val(CadData(i1, 9)) Then
                                        ' In type 3, columns 2 and 3 belong to a wall whose first
                                        ' end is at the junction. A later such wall overwrites
                                        ' them, and a wall that matches through the third or
                                        ' fourth branch leaves them unchanged.
                                        KenkokuSetugo1(ChkI + 1, 2) = CadData(i1, 13)
                                    Else
                                        KenkokuSetugo1(ChkI + 1, 2) = CadData(i1, 9)
                                    End If
                                    ' When column 10 is 30, column 11 is added to it, so 30 and 5
                                    ' give 35. Any other column 10 value is stored alone.
                                    If CadData(i1, 10) = 30 Then
                                        ' Only a column 10 value of exactly 30 triggers the sum
                                        ' with column 11. Values such as 31 or 0 are stored alone.
                                        KenkokuSetugo1(ChkI + 1, 3) = CadData(i1, 10) + CadData(i1, 11)
                                    Else
                                        KenkokuSetugo1(ChkI + 1, 3) = CadData(i1, 10)
                                    End If
                                End If
                                ' 有 marks the junction as having a wall on this side. It is set
                                ' even when the short-wall rule skipped the strengths.
                                KenkokuSetugo1(ChkI + 1, 15) = "有"

                            ElseIf CadData(i1, 0) = 4 And _
                                (CadData(i1, 2) >= (CadData(i1, 1) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 2) <= (CadData(i1, 1) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) + SakuzuGosa) And _
                                (CadData(i1, 4) >= (CadData(i1, 3) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 4) <= (CadData(i1, 3) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) + SakuzuGosa) And _
                                CadData(i1, 3) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                CadData(i1, 3) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa Then

                                ' This branch mirrors the first one, but for a wall whose second
                                ' end is at the junction. Example: diagonal (0, 0) to (1820, 910)
                                ' and wall stored (0, 0) to (910, 455): key 0 fills columns 2 and
                                ' 3, key 910 fills 4 and 5. Stored the other way round, the pairs
                                ' swap, because type 3 follows end order.
                                For iSin As Integer = 1 To SinCount
                                    If SinData(iSin, 0) = 1 And _
                                        (SinData(iSin, 1) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                         SinData(iSin, 1) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo1(ChkI + 1, 0) = SinData(iSin, 9)
                                        KenkokuSetugo1(ChkI + 1, 20) = SinData(iSin, 18)
                                    End If
                                Next

                                ' Column 1 again comes from the key, so both end branches give the
                                ' same x for one junction.
                                KenkokuSetugo1(ChkI + 1, 1) = (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10

                                ' Second-end match: column 16 takes the y of the second end.
                                KenkokuSetugo1(ChkI + 1, 16) = CadData(i1, 4)
                                '2014/01/14耐力面 幅900㎜対応**************************************************************
                                Dim SetugoSkip As Boolean = False
                                ' The short-wall rule uses the whole length here too. A wall
                                ' skipped at its first-end junction is skipped at its second-end
                                ' junction as well.
                                If Miman900Chk = False Then
                                    SumSyahen = Fix(Math.Sqrt((CadData(i1, 3) - CadData(i1, 1)) ^ 2 + _
                                                              (CadData(i1, 4) - CadData(i1, 2)) ^ 2))
                                    If SumSyahen < 899 Then   '全てのDATAチェック
                                        If DFRenkabe = True Then
                                            '連壁チェックあり
                                            RenkabeDATAChk(0) = CadData(i1, 0)
                                            RenkabeDATAChk(1) = CadData(i1, 1)
                                            RenkabeDATAChk(2) = CadData(i1, 2)
                                            RenkabeDATAChk(3) = CadData(i1, 3)
                                            RenkabeDATAChk(4) = CadData(i1, 4)
                                            RenkabeDATAChk(5) = CadData(i1, 8)
                                            RenkabeDATAChk(6) = CadData(i1, 12)
                                            RenkabeChk()
                                            If Renkabe = False Then
                                                SetugoSkip = True
                                            End If
                                        Else
                                            SetugoSkip = True
                                        End If
                                    End If
                                End If
                                '*********************************************************************
                                If SetugoSkip = False Then
                                    ' Strengths from the second-end match go to columns 4 and 5,
                                    ' by the same larger-of-13-and-9 rule as columns 2 and 3.
                                    If Val(CadData(i1, 13)) > Val(CadData(i1, 9)) Then
                                        KenkokuSetugo1(ChkI + 1, 4) = CadData(i1, 13)
                                    Else
                                        KenkokuSetugo1(ChkI + 1, 4) = CadData(i1, 9)
                                    End If
                                    If CadData(i1, 10) = 30 Then
                                        KenkokuSetugo1(ChkI + 1, 5) = CadData(i1, 10) + CadData(i1, 11)
                                    Else
                                        KenkokuSetugo1(ChkI + 1, 5) = CadData(i1, 10)
                                    End If
                                End If
                                ' The 有 mark is set even when the short-wall rule left columns 4
                                ' and 5 unwritten.
                                KenkokuSetugo1(ChkI + 1, 15) = "有"

                            ElseIf (CadData(i1, 0) = 4 Or CadData(i1, 0) = 41) And _
                                ((CadData(i1, 2) >= (CadData(i1, 1) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 2) <= (CadData(i1, 1) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) + SakuzuGosa And _
                                 CadData(i1, 1) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                 CadData(i1, 1) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa) Or _
                                (CadData(i1, 4) >= (CadData(i1, 3) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 4) <= (CadData(i1, 3) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) + SakuzuGosa And _
                                 CadData(i1, 3) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                 CadData(i1, 3) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa)) Then
                                ' This branch takes a wall with only one end on the diagonal at
                                ' this junction.
                                For iSin As Integer = 1 To SinCount
                                    ' A kind 4 wall lying wholly on the diagonal with an end at
                                    ' this junction never reaches this branch, because the two
                                    ' branches above take it. This branch serves kind 4 walls with
                                    ' one end on the line and all kind 41 walls.
                                    If SinData(iSin, 0) = 1 And _
                                        (SinData(iSin, 1) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                         SinData(iSin, 1) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo1(ChkI + 1, 0) = SinData(iSin, 9)
                                        KenkokuSetugo1(ChkI + 1, 20) = SinData(iSin, 18)
                                    End If
                                Next

                                ' Column 1 takes the decoded key, as in the other type 3 branches.
                                KenkokuSetugo1(ChkI + 1, 1) = (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10


                                ' Column 16 takes the y of whichever end sits at the junction,
                                ' testing the first end before the second.
                                If (CadData(i1, 2) >= (CadData(i1, 1) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) - SakuzuGosa And _
                                    CadData(i1, 2) <= (CadData(i1, 1) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) + SakuzuGosa) And _
                                    CadData(i1, 1) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                    CadData(i1, 1) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa Then
                                    ' When both ends sit at this junction within tolerance, the
                                    ' first end's y is used because it is tested first.
                                    KenkokuSetugo1(ChkI + 1, 16) = CadData(i1, 2)
                                Else
                                    ' The Else is reached only when the second end is at the
                                    ' junction, since the branch condition required one of the
                                    ' two.
                                    KenkokuSetugo1(ChkI + 1, 16) = CadData(i1, 4)
                                End If
                                ' This branch writes no strength columns. Strengths placed earlier
                                ' at this junction by a wall that matched the first or second
                                ' branch remain.
                                KenkokuSetugo1(ChkI + 1, 15) = "有"


                            ElseIf CadData(i1, 0) = 6 And _
                                (CadData(i1, 2) >= (CadData(i1, 1) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 2) <= (CadData(i1, 1) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) + SakuzuGosa) And _
                                CadData(i1, 1) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                CadData(i1, 1) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa Then

                                ' A kind 6 entry matches here only through its first end and
                                ' records position and the 有 mark without strengths.
                                For iSin As Integer = 1 To SinCount
                                    ' A kind 6 entry is matched only through its first end, as in
                                    ' the first pass, so its second coordinates never place it at
                                    ' a junction.
                                    If SinData(iSin, 0) = 1 And _
                                        (SinData(iSin, 1) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                         SinData(iSin, 1) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo1(ChkI + 1, 0) = SinData(iSin, 9)
                                        KenkokuSetugo1(ChkI + 1, 20) = SinData(iSin, 18)
                                    End If
                                Next

                                ' Column 16 takes the first end's y, the only end a kind 6 entry
                                ' is matched by.
                                KenkokuSetugo1(ChkI + 1, 1) = (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10
                                KenkokuSetugo1(ChkI + 1, 16) = CadData(i1, 2)

                                ' Kind 6 leaves columns 2 to 5 as they are, so a kind 6 entry
                                ' alone at a junction leaves them at 0.
                                KenkokuSetugo1(ChkI + 1, 15) = "有"
                            End If

                        ElseIf CadData(i1, 8) = 2 Then
                            '2面目X

                            If CadData(i1, 0) = 4 And _
                                (CadData(i1, 2) >= (CadData(i1, 1) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 2) <= (CadData(i1, 1) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) + SakuzuGosa) And _
                                (CadData(i1, 4) >= (CadData(i1, 3) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 4) <= (CadData(i1, 3) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) + SakuzuGosa) And _
                                CadData(i1, 1) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                CadData(i1, 1) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' Side 2 follows the same branch order and rules as side 1,
                                ' writing to KenkokuSetugo2.
                                For iSin As Integer = 1 To SinCount
                                    ' Grid columns 0 and 20 of KenkokuSetugo2 come from the same
                                    ' SinData lookup as side 1. A junction with walls on both
                                    ' sides therefore holds the same grid values in both tables.
                                    If SinData(iSin, 0) = 1 And _
                                        (SinData(iSin, 1) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                         SinData(iSin, 1) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo2(ChkI + 1, 0) = SinData(iSin, 9)
                                        KenkokuSetugo2(ChkI + 1, 20) = SinData(iSin, 18)
                                    End If
                                Next

                                KenkokuSetugo2(ChkI + 1, 1) = (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10

                                ' Side 2's column 16 records the first end's y, independent of any
                                ' side 1 wall at the same junction.
                                KenkokuSetugo2(ChkI + 1, 16) = CadData(i1, 2)

                                '2014/01/14耐力面 幅900㎜対応**************************************************************
                                Dim SetugoSkip As Boolean = False
                                ' The short-wall rule is applied to side 2 walls exactly as to
                                ' side 1, including the RenkabeChk path.
                                If Miman900Chk = False Then
                                    SumSyahen = Fix(Math.Sqrt((CadData(i1, 3) - CadData(i1, 1)) ^ 2 + _
                                                              (CadData(i1, 4) - CadData(i1, 2)) ^ 2))
                                    If SumSyahen < 899 Then   '全てのDATAチェック
                                        If DFRenkabe = True Then
                                            '連壁チェックあり
                                            RenkabeDATAChk(0) = CadData(i1, 0)
                                            RenkabeDATAChk(1) = CadData(i1, 1)
                                            RenkabeDATAChk(2) = CadData(i1, 2)
                                            RenkabeDATAChk(3) = CadData(i1, 3)
                                            RenkabeDATAChk(4) = CadData(i1, 4)
                                            RenkabeDATAChk(5) = CadData(i1, 8)
                                            RenkabeDATAChk(6) = CadData(i1, 12)
                                            RenkabeChk()
                                            If Renkabe = False Then
                                                SetugoSkip = True
                                            End If
                                        Else
                                            SetugoSkip = True
                                        End If
                                    End If
                                End If
                                '*********************************************************************

                                If SetugoSkip = False Then
                                    ' Side 2 strengths go to KenkokuSetugo2 columns 2 and 3, so
                                    ' side 1's values at the same junction are never overwritten
                                    ' from here.
                                    If Val(CadData(i1, 13)) > Val(CadData(i1, 9)) Then
                                        KenkokuSetugo2(ChkI + 1, 2) = CadData(i1, 13)
                                    Else
                                        KenkokuSetugo2(ChkI + 1, 2) = CadData(i1, 9)
                                    End If
                                    If CadData(i1, 10) = 30 Then
                                        KenkokuSetugo2(ChkI + 1, 3) = CadData(i1, 10) + CadData(i1, 11)
                                    Else
                                        KenkokuSetugo2(ChkI + 1, 3) = CadData(i1, 10)
                                    End If
                                End If
                                ' Side 2's 有 mark is set even when its strengths were skipped.
                                KenkokuSetugo2(ChkI + 1, 15) = "有"

                            ElseIf CadData(i1, 0) = 4 And _
                                (CadData(i1, 2) >= (CadData(i1, 1) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 2) <= (CadData(i1, 1) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) + SakuzuGosa) And _
                                (CadData(i1, 4) >= (CadData(i1, 3) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 4) <= (CadData(i1, 3) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) + SakuzuGosa) And _
                                CadData(i1, 3) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                CadData(i1, 3) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa Then

                                ' The side 2 second-end branch takes walls whose second end is at
                                ' the junction. As on side 1, these walls fill columns 4 and 5.
                                For iSin As Integer = 1 To SinCount
                                    If SinData(iSin, 0) = 1 And _
                                        (SinData(iSin, 1) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                         SinData(iSin, 1) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo2(ChkI + 1, 0) = SinData(iSin, 9)
                                        KenkokuSetugo2(ChkI + 1, 20) = SinData(iSin, 18)
                                    End If
                                Next

                                KenkokuSetugo2(ChkI + 1, 1) = (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10

                                ' Column 16 takes the y of the second end, the end that matched.
                                KenkokuSetugo2(ChkI + 1, 16) = CadData(i1, 4)
                                '2014/01/14耐力面 幅900㎜対応**************************************************************
                                Dim SetugoSkip As Boolean = False
                                If Miman900Chk = False Then
                                    SumSyahen = Fix(Math.Sqrt((CadData(i1, 3) - CadData(i1, 1)) ^ 2 + _
                                                              (CadData(i1, 4) - CadData(i1, 2)) ^ 2))
                                    If SumSyahen < 899 Then   '全てのDATAチェック
                                        If DFRenkabe = True Then
                                            '連壁チェックあり
                                            RenkabeDATAChk(0) = CadData(i1, 0)
                                            RenkabeDATAChk(1) = CadData(i1, 1)
                                            RenkabeDATAChk(2) = CadData(i1, 2)
                                            RenkabeDATAChk(3) = CadData(i1, 3)
                                            RenkabeDATAChk(4) = CadData(i1, 4)
                                            RenkabeDATAChk(5) = CadData(i1, 8)
                                            RenkabeDATAChk(6) = CadData(i1, 12)
                                            RenkabeChk()
                                            If Renkabe = False Then
                                                SetugoSkip = True
                                            End If
                                        Else
                                            SetugoSkip = True
                                        End If
                                    End If
                                End If
                                '*********************************************************************


                                If SetugoSkip = False Then
                                    ' The larger-of-13-and-9 rule fills side 2 columns 4 and 5
                                    ' here.
                                    If Val(CadData(i1, 13)) > Val(CadData(i1, 9)) Then
                                        KenkokuSetugo2(ChkI + 1, 4) = CadData(i1, 13)
                                    Else
                                        KenkokuSetugo2(ChkI + 1, 4) = CadData(i1, 9)
                                    End If
                                    If CadData(i1, 10) = 30 Then
                                        KenkokuSetugo2(ChkI + 1, 5) = CadData(i1, 10) + CadData(i1, 11)
                                    Else
                                        KenkokuSetugo2(ChkI + 1, 5) = CadData(i1, 10)
                                    End If
                                End If

                                ' The 有 mark for side 2 follows every match of this branch, with
                                ' or without strengths.
                                KenkokuSetugo2(ChkI + 1, 15) = "有"

                            ElseIf (CadData(i1, 0) = 4 Or CadData(i1, 0) = 41) And _
                                ((CadData(i1, 2) >= (CadData(i1, 1) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 2) <= (CadData(i1, 1) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) + SakuzuGosa And _
                                 CadData(i1, 1) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                 CadData(i1, 1) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa) Or _
                                (CadData(i1, 4) >= (CadData(i1, 3) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 4) <= (CadData(i1, 3) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) + SakuzuGosa And _
                                 CadData(i1, 3) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                 CadData(i1, 3) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa)) Then
                                ' As on side 1, this branch catches kind 4 walls with one end on
                                ' the diagonal and all kind 41 walls, and writes no strengths.
                                For iSin As Integer = 1 To SinCount
                                    If SinData(iSin, 0) = 1 And _
                                        (SinData(iSin, 1) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                         SinData(iSin, 1) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo2(ChkI + 1, 0) = SinData(iSin, 9)
                                        KenkokuSetugo2(ChkI + 1, 20) = SinData(iSin, 18)
                                    End If
                                Next

                                KenkokuSetugo2(ChkI + 1, 1) = (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10


                                ' The first end is preferred when both ends lie at the junction,
                                ' so column 16 follows the order in which the wall is stored.
                                If (CadData(i1, 2) >= (CadData(i1, 1) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) - SakuzuGosa And _
                                    CadData(i1, 2) <= (CadData(i1, 1) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) + SakuzuGosa) And _
                                    CadData(i1, 1) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                    CadData(i1, 1) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa Then
                                    KenkokuSetugo2(ChkI + 1, 16) = CadData(i1, 2)
                                Else
                                    ' The second end's y is used only when the first end failed
                                    ' the test.
                                    KenkokuSetugo2(ChkI + 1, 16) = CadData(i1, 4)
                                End If
                                KenkokuSetugo2(ChkI + 1, 15) = "有"


                            ElseIf CadData(i1, 0) = 6 And _
                                (CadData(i1, 2) >= (CadData(i1, 1) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 2) <= (CadData(i1, 1) - NanameSinData(NTori, 1)) * Sekiritu + NanameSinData(NTori, 2) + SakuzuGosa) And _
                                CadData(i1, 1) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                CadData(i1, 1) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' Side 2 kind 6 entries match through their first end only.
                                For iSin As Integer = 1 To SinCount
                                    If SinData(iSin, 0) = 1 And _
                                        (SinData(iSin, 1) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                         SinData(iSin, 1) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo2(ChkI + 1, 0) = SinData(iSin, 9)
                                        KenkokuSetugo2(ChkI + 1, 20) = SinData(iSin, 18)
                                    End If
                                Next

                                KenkokuSetugo2(ChkI + 1, 1) = (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10

                                ' Column 16 takes the first end's y; columns 2 to 5 are left as
                                ' they are.
                                KenkokuSetugo2(ChkI + 1, 16) = CadData(i1, 2)
                                KenkokuSetugo2(ChkI + 1, 15) = "有"
                            End If
                        End If
                    End If
                Next
            Next


        ElseIf NanameSinData(NTori, 0) = 4 Then

            Dim Sekiritu As Object
            ' The type 4 slope is worked out again as dx/dy, the same way as in the first pass, so
            ' matching uses the line that produced the keys.
            Sekiritu = (NanameSinData(NTori, 3) - NanameSinData(NTori, 1)) / (NanameSinData(NTori, 4) - NanameSinData(NTori, 2))

            ' Type 4 second pass. Keys are y values, and grid entries come from SinData rows with
            ' column 0 equal to 2 matched on column 2. Column 1 takes the wall end's x and column
            ' 16 the decoded key.
            For ChkI As Integer = 0 To ListBox3.Items.Count - 1
                For i1 As Integer = 1 To LineCount
                    If (CadData(i1, 0) = 4 Or CadData(i1, 0) = 41 Or CadData(i1, 0) = 6) Then
                        If CadData(i1, 8) = 1 Then

                            ' The first type 4 branch takes a kind 4 wall lying wholly on the
                            ' diagonal whose first end's y is at this junction key.
                            If CadData(i1, 0) = 4 And _
                                (CadData(i1, 1) >= (CadData(i1, 2) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 1) <= (CadData(i1, 2) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) + SakuzuGosa) And _
                                (CadData(i1, 3) >= (CadData(i1, 4) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 3) <= (CadData(i1, 4) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) + SakuzuGosa) And _
                                CadData(i1, 2) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                CadData(i1, 2) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' Type 4 takes grid entries with SinData column 0 equal to 2 and
                                ' compares column 2 with the key y. Type 3 used column 0 equal to
                                ' 1 and column 1.
                                For iSin As Integer = 1 To SinCount
                                    If SinData(iSin, 0) = 2 And _
                                         (SinData(iSin, 2) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                          SinData(iSin, 2) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo1(ChkI + 1, 0) = SinData(iSin, 9)
                                        KenkokuSetugo1(ChkI + 1, 20) = SinData(iSin, 18)
                                    End If
                                Next
                                ' Column 1 takes the x of the first end, since the key here is y.
                                KenkokuSetugo1(ChkI + 1, 1) = CadData(i1, 1)

                                ' In type 4 the sources swap: column 16 takes the decoded key y
                                ' and column 1 the wall end's x. Column 1 still holds x and column
                                ' 16 still holds y.
                                KenkokuSetugo1(ChkI + 1, 16) = (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10

                                '2014/01/14耐力面 幅900㎜対応**************************************************************
                                Dim SetugoSkip As Boolean = False
                                ' The short-wall length is the Euclidean length of the whole wall,
                                ' the same measure as in type 3.
                                If Miman900Chk = False Then
                                    SumSyahen = Fix(Math.Sqrt((CadData(i1, 3) - CadData(i1, 1)) ^ 2 + _
                                                              (CadData(i1, 4) - CadData(i1, 2)) ^ 2))
                                    If SumSyahen < 899 Then   '全てのDATAチェック
                                        If DFRenkabe = True Then
                                            '連壁チェックあり
                                            RenkabeDATAChk(0) = CadData(i1, 0)
                                            RenkabeDATAChk(1) = CadData(i1, 1)
                                            RenkabeDATAChk(2) = CadData(i1, 2)
                                            RenkabeDATAChk(3) = CadData(i1, 3)
                                            RenkabeDATAChk(4) = CadData(i1, 4)
                                            RenkabeDATAChk(5) = CadData(i1, 8)
                                            RenkabeDATAChk(6) = CadData(i1, 12)
                                            RenkabeChk()
                                            If Renkabe = False Then
                                                SetugoSkip = True
                                            End If
                                        Else
                                            SetugoSkip = True
                                        End If
                                    End If
                                End If
                                '*********************************************************************

                                If SetugoSkip = False Then
                                    ' For type 4 the strength pair follows the wall's direction,
                                    ' not which end matched. Columns 2 and 3 are written when the
                                    ' wall runs from the junction toward larger y, columns 4 and 5
                                    ' when it runs toward smaller y. A wall with equal y at both
                                    ' ends goes to columns 4 and 5 from its first end.
                                    If CadData(i1, 2) < CadData(i1, 4) Then
                                        ' Example: diagonal (0, 0) to (910, 1820) and wall (0, 0)
                                        ' to (455, 910). At key 0 the first end matches, and 0 <
                                        ' 910 sends strengths to columns 2 and 3. At key 910 the
                                        ' second end matches and they go to 4 and 5. Stored
                                        ' reversed, the result is the same.
                                        If Val(CadData(i1, 13)) > Val(CadData(i1, 9)) Then
                                            KenkokuSetugo1(ChkI + 1, 2) = CadData(i1, 13)
                                        Else
                                            KenkokuSetugo1(ChkI + 1, 2) = CadData(i1, 9)
                                        End If
                                        If CadData(i1, 10) = 30 Then
                                            KenkokuSetugo1(ChkI + 1, 3) = CadData(i1, 10) + CadData(i1, 11)
                                        Else
                                            KenkokuSetugo1(ChkI + 1, 3) = CadData(i1, 10)
                                        End If
                                    Else
                                        'ENKABEも合わせる
                                        If Val(CadData(i1, 13)) > Val(CadData(i1, 9)) Then
                                            KenkokuSetugo1(ChkI + 1, 4) = CadData(i1, 13)
                                        Else
                                            KenkokuSetugo1(ChkI + 1, 4) = CadData(i1, 9)
                                        End If
                                        If CadData(i1, 10) = 30 Then
                                            KenkokuSetugo1(ChkI + 1, 5) = CadData(i1, 10) + CadData(i1, 11)
                                        Else
                                            KenkokuSetugo1(ChkI + 1, 5) = CadData(i1, 10)
                                        End If
                                    End If
                                End If
                                ' The 有 mark is set whether or not the strengths were written.
                                KenkokuSetugo1(ChkI + 1, 15) = "有"

                            ElseIf CadData(i1, 0) = 4 And _
                                (CadData(i1, 1) >= (CadData(i1, 2) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 1) <= (CadData(i1, 2) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) + SakuzuGosa) And _
                                (CadData(i1, 3) >= (CadData(i1, 4) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 3) <= (CadData(i1, 4) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) + SakuzuGosa) And _
                                CadData(i1, 4) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                CadData(i1, 4) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' The second-end branch of type 4 takes kind 4 walls lying wholly
                                ' on the diagonal whose second end's y is at the key.
                                For iSin As Integer = 1 To SinCount
                                    If SinData(iSin, 0) = 2 And _
                                         (SinData(iSin, 2) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                          SinData(iSin, 2) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo1(ChkI + 1, 0) = SinData(iSin, 9)
                                        KenkokuSetugo1(ChkI + 1, 20) = SinData(iSin, 18)
                                    End If
                                Next
                                ' Second-end match: column 1 takes the x of the second end.
                                KenkokuSetugo1(ChkI + 1, 1) = CadData(i1, 3)
                                ' Column 16 is the decoded key y, as in the first-end branch.
                                KenkokuSetugo1(ChkI + 1, 16) = (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10
                                '2014/01/14耐力面 幅900㎜対応**************************************************************
                                Dim SetugoSkip As Boolean = False
                                If Miman900Chk = False Then
                                    SumSyahen = Fix(Math.Sqrt((CadData(i1, 3) - CadData(i1, 1)) ^ 2 + _
                                                              (CadData(i1, 4) - CadData(i1, 2)) ^ 2))
                                    If SumSyahen < 899 Then   '全てのDATAチェック
                                        If DFRenkabe = True Then
                                            '連壁チェックあり
                                            RenkabeDATAChk(0) = CadData(i1, 0)
                                            RenkabeDATAChk(1) = CadData(i1, 1)
                                            RenkabeDATAChk(2) = CadData(i1, 2)
                                            RenkabeDATAChk(3) = CadData(i1, 3)
                                            RenkabeDATAChk(4) = CadData(i1, 4)
                                            RenkabeDATAChk(5) = CadData(i1, 8)
                                            RenkabeDATAChk(6) = CadData(i1, 12)
                                            RenkabeChk()
                                            If Renkabe = False Then
                                                SetugoSkip = True
                                            End If
                                        Else
                                            SetugoSkip = True
                                        End If
                                    End If
                                End If
                                '*********************************************************************

                                If SetugoSkip = False Then
                                    ' The same direction rule seen from the second end: with
                                    ' column 2 below column 4 the wall lies on the smaller-y side
                                    ' of the junction, so columns 4 and 5 are written.
                                    If CadData(i1, 2) < CadData(i1, 4) Then
                                        ' Traced from the second end, column 2 below column 4
                                        ' means the wall lies toward smaller y from this junction,
                                        ' so columns 4 and 5 are filled.
                                        If Val(CadData(i1, 13)) > Val(CadData(i1, 9)) Then
                                            KenkokuSetugo1(ChkI + 1, 4) = CadData(i1, 13)
                                        Else
                                            KenkokuSetugo1(ChkI + 1, 4) = CadData(i1, 9)
                                        End If
                                        If CadData(i1, 10) = 30 Then
                                            KenkokuSetugo1(ChkI + 1, 5) = CadData(i1, 10) + CadData(i1, 11)
                                        Else
                                            KenkokuSetugo1(ChkI + 1, 5) = CadData(i1, 10)
                                        End If
                                    Else
                                        ' A wall whose first end has larger y lies toward larger y
                                        ' from its second end, so columns 2 and 3 are filled.
                                        If Val(CadData(i1, 13)) > Val(CadData(i1, 9)) Then
                                            KenkokuSetugo1(ChkI + 1, 2) = CadData(i1, 13)
                                        Else
                                            KenkokuSetugo1(ChkI + 1, 2) = CadData(i1, 9)
                                        End If
                                        If CadData(i1, 10) = 30 Then
                                            KenkokuSetugo1(ChkI + 1, 3) = CadData(i1, 10) + CadData(i1, 11)
                                        Else
                                            KenkokuSetugo1(ChkI + 1, 3) = CadData(i1, 10)
                                        End If
                                    End If
                                End If
                                ' The 有 mark follows every second-end match on side 1.
                                KenkokuSetugo1(ChkI + 1, 15) = "有"

                            ElseIf (CadData(i1, 0) = 4 Or CadData(i1, 0) = 41) And _
                                ((CadData(i1, 1) >= (CadData(i1, 2) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 1) <= (CadData(i1, 2) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) + SakuzuGosa And _
                                 CadData(i1, 2) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                 CadData(i1, 2) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa) Or _
                                (CadData(i1, 3) >= (CadData(i1, 4) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 3) <= (CadData(i1, 4) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) + SakuzuGosa And _
                                 CadData(i1, 4) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                 CadData(i1, 4) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa)) Then
                                ' As in type 3, this branch catches kind 4 walls with one end on
                                ' the diagonal and kind 41 walls, and writes no strengths.
                                For iSin As Integer = 1 To SinCount
                                    If SinData(iSin, 0) = 2 And _
                                         (SinData(iSin, 2) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                          SinData(iSin, 2) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo1(ChkI + 1, 0) = SinData(iSin, 9)
                                        KenkokuSetugo1(ChkI + 1, 20) = SinData(iSin, 18)
                                    End If
                                Next
                                ' Column 1 takes the x of whichever end sits at the junction,
                                ' testing the first end before the second.
                                If (CadData(i1, 1) >= (CadData(i1, 2) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) - SakuzuGosa And _
                                    CadData(i1, 1) <= (CadData(i1, 2) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) + SakuzuGosa) And _
                                    CadData(i1, 2) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                    CadData(i1, 2) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa Then
                                    ' Column 1 takes the first end's x when the first end is at
                                    ' the junction, so with both ends there the stored order
                                    ' decides.
                                    KenkokuSetugo1(ChkI + 1, 1) = CadData(i1, 1)
                                Else
                                    ' The second end's x is used only when the first end failed
                                    ' the test.
                                    KenkokuSetugo1(ChkI + 1, 1) = CadData(i1, 3)
                                End If

                                ' Column 16 comes from the key, so walls matched here share the
                                ' junction's y exactly.
                                KenkokuSetugo1(ChkI + 1, 16) = (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10

                                KenkokuSetugo1(ChkI + 1, 15) = "有"


                            ElseIf CadData(i1, 0) = 6 And _
                                (CadData(i1, 1) >= (CadData(i1, 2) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 1) <= (CadData(i1, 2) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) + SakuzuGosa) And _
                                CadData(i1, 2) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                CadData(i1, 2) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' Side 1 kind 6 entries match by their first end only.
                                For iSin As Integer = 1 To SinCount
                                    If SinData(iSin, 0) = 2 And _
                                         (SinData(iSin, 2) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                          SinData(iSin, 2) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo1(ChkI + 1, 0) = SinData(iSin, 9)
                                        KenkokuSetugo1(ChkI + 1, 20) = SinData(iSin, 18)
                                    End If
                                Next
                                ' Column 1 takes the first end's x, and columns 2 to 5 are left
                                ' unchanged.
                                KenkokuSetugo1(ChkI + 1, 1) = CadData(i1, 1)
                                KenkokuSetugo1(ChkI + 1, 16) = (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10
                                KenkokuSetugo1(ChkI + 1, 15) = "有"
                            End If
                        ElseIf CadData(i1, 8) = 2 Then
                            ' Side 2 follows the same branch order and direction rule as side 1,
                            ' writing to KenkokuSetugo2.
                            If CadData(i1, 0) = 4 And _
                                (CadData(i1, 1) >= (CadData(i1, 2) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 1) <= (CadData(i1, 2) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) + SakuzuGosa) And _
                                (CadData(i1, 3) >= (CadData(i1, 4) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 3) <= (CadData(i1, 4) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) + SakuzuGosa) And _
                                CadData(i1, 2) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                CadData(i1, 2) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' Side 2 uses the same SinData rows with column 0 equal to 2 as
                                ' side 1, so columns 0 and 20 agree between the tables at one
                                ' junction.
                                For iSin As Integer = 1 To SinCount
                                    If SinData(iSin, 0) = 2 And _
                                         (SinData(iSin, 2) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                          SinData(iSin, 2) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo2(ChkI + 1, 0) = SinData(iSin, 9)
                                        KenkokuSetugo2(ChkI + 1, 20) = SinData(iSin, 18)
                                    End If
                                Next
                                ' Column 1 takes the first end's x for side 2. If another side 2
                                ' wall at this junction has a slightly different x within
                                ' tolerance, the later wall's value stays.
                                KenkokuSetugo2(ChkI + 1, 1) = CadData(i1, 1)

                                KenkokuSetugo2(ChkI + 1, 16) = (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10

                                '2014/01/14耐力面 幅900㎜対応**************************************************************
                                Dim SetugoSkip As Boolean = False
                                If Miman900Chk = False Then
                                    SumSyahen = Fix(Math.Sqrt((CadData(i1, 3) - CadData(i1, 1)) ^ 2 + _
                                                              (CadData(i1, 4) - CadData(i1, 2)) ^ 2))
                                    If SumSyahen < 899 Then   '全てのDATAチェック
                                        If DFRenkabe = True Then
                                            '連壁チェックあり
                                            RenkabeDATAChk(0) = CadData(i1, 0)
                                            RenkabeDATAChk(1) = CadData(i1, 1)
                                            RenkabeDATAChk(2) = CadData(i1, 2)
                                            RenkabeDATAChk(3) = CadData(i1, 3)
                                            RenkabeDATAChk(4) = CadData(i1, 4)
                                            RenkabeDATAChk(5) = CadData(i1, 8)
                                            RenkabeDATAChk(6) = CadData(i1, 12)
                                            RenkabeChk()
                                            If Renkabe = False Then
                                                SetugoSkip = True
                                            End If
                                        Else
                                            SetugoSkip = True
                                        End If
                                    End If
                                End If
                                '*********************************************************************

                                If SetugoSkip = False Then
                                    ' The direction rule fills side 2 columns 2 and 3 when the
                                    ' wall runs toward larger y from this junction.
                                    If CadData(i1, 2) < CadData(i1, 4) Then
                                        If Val(CadData(i1, 13)) > Val(CadData(i1, 9)) Then
                                            KenkokuSetugo2(ChkI + 1, 2) = CadData(i1, 13)
                                        Else
                                            KenkokuSetugo2(ChkI + 1, 2) = CadData(i1, 9)
                                        End If
                                        If CadData(i1, 10) = 30 Then
                                            KenkokuSetugo2(ChkI + 1, 3) = CadData(i1, 10) + CadData(i1, 11)
                                        Else
                                            KenkokuSetugo2(ChkI + 1, 3) = CadData(i1, 10)
                                        End If
                                    Else
                                        'ENKABEも合わせる
                                        If Val(CadData(i1, 13)) > Val(CadData(i1, 9)) Then
                                            KenkokuSetugo2(ChkI + 1, 4) = CadData(i1, 13)
                                        Else
                                            KenkokuSetugo2(ChkI + 1, 4) = CadData(i1, 9)
                                        End If
                                        If CadData(i1, 10) = 30 Then
                                            KenkokuSetugo2(ChkI + 1, 5) = CadData(i1, 10) + CadData(i1, 11)
                                        Else
                                            KenkokuSetugo2(ChkI + 1, 5) = CadData(i1, 10)
                                        End If
                                    End If
                                End If
                                ' Side 2's 有 mark is set even when the short-wall rule skipped the
                                ' strengths.
                                KenkokuSetugo2(ChkI + 1, 15) = "有"

                            ElseIf CadData(i1, 0) = 4 And _
                                (CadData(i1, 1) >= (CadData(i1, 2) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 1) <= (CadData(i1, 2) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) + SakuzuGosa) And _
                                (CadData(i1, 3) >= (CadData(i1, 4) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 3) <= (CadData(i1, 4) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) + SakuzuGosa) And _
                                CadData(i1, 4) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                CadData(i1, 4) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' The side 2 second-end branch of type 4 uses the second end's y
                                ' against the key.
                                For iSin As Integer = 1 To SinCount
                                    If SinData(iSin, 0) = 2 And _
                                         (SinData(iSin, 2) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                          SinData(iSin, 2) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo2(ChkI + 1, 0) = SinData(iSin, 9)
                                        KenkokuSetugo2(ChkI + 1, 20) = SinData(iSin, 18)
                                    End If
                                Next
                                ' Column 1 takes the second end's x, the end that matched.
                                KenkokuSetugo2(ChkI + 1, 1) = CadData(i1, 3)

                                KenkokuSetugo2(ChkI + 1, 16) = (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10

                                '2014/01/14耐力面 幅900㎜対応**************************************************************
                                Dim SetugoSkip As Boolean = False
                                If Miman900Chk = False Then
                                    SumSyahen = Fix(Math.Sqrt((CadData(i1, 3) - CadData(i1, 1)) ^ 2 + _
                                                              (CadData(i1, 4) - CadData(i1, 2)) ^ 2))
                                    If SumSyahen < 899 Then   '全てのDATAチェック
                                        If DFRenkabe = True Then
                                            '連壁チェックあり
                                            RenkabeDATAChk(0) = CadData(i1, 0)
                                            RenkabeDATAChk(1) = CadData(i1, 1)
                                            RenkabeDATAChk(2) = CadData(i1, 2)
                                            RenkabeDATAChk(3) = CadData(i1, 3)
                                            RenkabeDATAChk(4) = CadData(i1, 4)
                                            RenkabeDATAChk(5) = CadData(i1, 8)
                                            RenkabeDATAChk(6) = CadData(i1, 12)
                                            RenkabeChk()
                                            If Renkabe = False Then
                                                SetugoSkip = True
                                            End If
                                        Else
                                            SetugoSkip = True
                                        End If
                                    End If
                                End If
                                '*********************************************************************

                                If SetugoSkip = False Then
                                    ' With column 2 below column 4, the wall lies toward smaller y
                                    ' from this second-end junction, so columns 4 and 5 are
                                    ' filled.
                                    If CadData(i1, 2) < CadData(i1, 4) Then
                                        If Val(CadData(i1, 13)) > Val(CadData(i1, 9)) Then
                                            KenkokuSetugo2(ChkI + 1, 4) = CadData(i1, 13)
                                        Else
                                            KenkokuSetugo2(ChkI + 1, 4) = CadData(i1, 9)
                                        End If
                                        If CadData(i1, 10) = 30 Then
                                            KenkokuSetugo2(ChkI + 1, 5) = CadData(i1, 10) + CadData(i1, 11)
                                        Else
                                            KenkokuSetugo2(ChkI + 1, 5) = CadData(i1, 10)
                                        End If
                                    Else
                                        If Val(CadData(i1, 13)) > Val(CadData(i1, 9)) Then
                                            KenkokuSetugo2(ChkI + 1, 2) = CadData(i1, 13)
                                        Else
                                            KenkokuSetugo2(ChkI + 1, 2) = CadData(i1, 9)
                                        End If
                                        If CadData(i1, 10) = 30 Then
                                            KenkokuSetugo2(ChkI + 1, 3) = CadData(i1, 10) + CadData(i1, 11)
                                        Else
                                            KenkokuSetugo2(ChkI + 1, 3) = CadData(i1, 10)
                                        End If
                                    End If
                                End If
                                ' The 有 mark follows every second-end match on side 2.
                                KenkokuSetugo2(ChkI + 1, 15) = "有"

                            ElseIf (CadData(i1, 0) = 4 Or CadData(i1, 0) = 41) And _
                                ((CadData(i1, 1) >= (CadData(i1, 2) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 1) <= (CadData(i1, 2) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) + SakuzuGosa And _
                                 CadData(i1, 2) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                 CadData(i1, 2) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa) Or _
                                (CadData(i1, 3) >= (CadData(i1, 4) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 3) <= (CadData(i1, 4) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) + SakuzuGosa And _
                                 CadData(i1, 4) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                 CadData(i1, 4) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa)) Then
                                ' Side 2 kind 4 walls with one end on the diagonal, and kind 41
                                ' walls, are recorded here without strengths.
                                For iSin As Integer = 1 To SinCount
                                    If SinData(iSin, 0) = 2 And _
                                         (SinData(iSin, 2) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                          SinData(iSin, 2) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo2(ChkI + 1, 0) = SinData(iSin, 9)
                                        KenkokuSetugo2(ChkI + 1, 20) = SinData(iSin, 18)
                                    End If
                                Next

                                ' The first end is tested first, so it decides column 1 when both
                                ' ends are at the junction.
                                If (CadData(i1, 1) >= (CadData(i1, 2) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) - SakuzuGosa And _
                                    CadData(i1, 1) <= (CadData(i1, 2) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) + SakuzuGosa) And _
                                    CadData(i1, 2) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                    CadData(i1, 2) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa Then
                                    KenkokuSetugo2(ChkI + 1, 1) = CadData(i1, 1)
                                Else
                                    ' The second end's x is stored only when the first end is not
                                    ' at this junction.
                                    KenkokuSetugo2(ChkI + 1, 1) = CadData(i1, 3)
                                End If

                                ' Column 16 takes the decoded key y, as in every type 4 branch.
                                KenkokuSetugo2(ChkI + 1, 16) = (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10

                                KenkokuSetugo2(ChkI + 1, 15) = "有"


                            ElseIf CadData(i1, 0) = 6 And _
                                (CadData(i1, 1) >= (CadData(i1, 2) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 1) <= (CadData(i1, 2) - NanameSinData(NTori, 2)) * Sekiritu + NanameSinData(NTori, 1) + SakuzuGosa) And _
                                CadData(i1, 2) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                CadData(i1, 2) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa Then
                                ' Side 2 kind 6 entries match by their first end only.
                                For iSin As Integer = 1 To SinCount
                                    If SinData(iSin, 0) = 2 And _
                                         (SinData(iSin, 2) >= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 - SakuzuGosa And _
                                          SinData(iSin, 2) <= (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10 + SakuzuGosa) Then
                                        KenkokuSetugo2(ChkI + 1, 0) = SinData(iSin, 9)
                                        KenkokuSetugo2(ChkI + 1, 20) = SinData(iSin, 18)
                                    End If
                                Next
                                ' Column 1 takes the first end's x for side 2 kind 6 entries.
                                KenkokuSetugo2(ChkI + 1, 1) = CadData(i1, 1)

                                KenkokuSetugo2(ChkI + 1, 16) = (Val(ListBox3.Items(ChkI).ToString) - 500000) / 10

                                ' This is the last write of the pass. Each junction row now holds
                                ' the values from the last matching wall for every column written.
                                KenkokuSetugo2(ChkI + 1, 15) = "有"
                            End If
                        End If

                    End If
                Next
            Next
        End If

    End Sub

End Class
