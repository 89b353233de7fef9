Imports System.Math

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks a license state held in PTypeChk, then fills KenkokuSetugo1 and KenkokuSetugo2 from
    ''' the CadData segments that lie on the SinData row picked by JikuHyoji and YTori or XTori.
    ''' ListBox1 is used as scratch storage for the distinct positions found along that row. Each
    ''' position gets table row list index + 1, and KenkokuSetugoCount ends as the number of rows,
    ''' at most 50. Everything is read from and written to shared fields: SinData, CadData,
    ''' SinCount, LineCount, SakuzuGosa, Miman900Chk, DFRenkabe and Renkabe.
    ''' </summary>
    Private Sub SetugouKeisan()
        Dim I, J, K, L As Integer
        Dim p As System.Diagnostics.Process
        Dim C() As Byte
        Dim RegUsr As Microsoft.Win32.RegistryKey
        Dim MSG1 As String
        Dim datetm As Date


        ' The license block runs only while PTypeChk is not yet 1. Once a pass leaves PTypeChk at
        ' 1, the form is closed, and any later call skips the block and goes straight to the
        ' calculation.
        If PTypeChk <> 1 Then
            ' Dir returns an empty string when the file is missing, so this branch is taken if at
            ' least one of the three helper executables sits in the startup folder. Otherwise the
            ' stored-password branch in the Else below is used.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    ' FreeFile gives the next unused file number. It goes into the shared fileNO,
                    ' so this open and its FileClose must stay paired before anything else uses
                    ' that number.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    ' The work file must hold at least three lines, in this order: a label, a
                    ' value stored in the shared USBID, and a date. A shorter file makes LineInput
                    ' fail at end of file.
                    MSG1 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ' The third line is converted to Date implicitly. Text that is not a valid
                    ' date raises a cast error here rather than failing the license check quietly.
                    datetm = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each of the three labels is paired with one helper process name and one
                    ' PTypeChk value. A label outside these three drops to the final Else and sets
                    ' PTypeChk to 1.
                    If MSG1 = "一般壁量計算" Then
                        Dim p_array() As System.Diagnostics.Process
                        'すべてのプロセスの配列を取得する
                        p_array = System.Diagnostics.Process.GetProcesses()
                        'プロセスの配列をすべて調査する
                        'すべてのプロセスの情報を取得する
                        For Each p In p_array
                            ' ProcessName carries no ".exe" extension, so the bare executable name
                            ' is compared. The first matching process decides the outcome, and the
                            ' GoTo leaves the loop at once.
                            If p.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff with "d" counts day boundaries crossed, so an absolute
                                ' value below 1 means the file date and Datechk fall on the same
                                ' calendar day. For example, 23:50 and 00:10 the next morning give
                                ' 1 and lead to Close, while 00:10 and 23:50 on the same day give
                                ' 0.
                                If Math.Abs(DateDiff("d", Datechk, datetm)) < 1 Then
                                    PTypeChk = 2789100
                                    GoTo L51
                                Else
                                    ' Close does not end this Sub, and the calculation after the
                                    ' license block still runs. PTypeChk keeps its earlier value
                                    ' here, so the closing test further down does not fire a
                                    ' second time.
                                    Me.Close()
                                    GoTo L51
                                End If
                            End If
                        Next p
                        ' This is reached only when the loop finds no process with the expected
                        ' name, which counts as a failed check.
                        PTypeChk = 1
L51:
                    ElseIf MSG1 = "一般壁量計算Pro" Then
                        ' Same pattern as the first label, with its own helper process name and
                        ' its own PTypeChk value.
                        Dim p_array() As System.Diagnostics.Process
                        'すべてのプロセスの配列を取得する
                        p_array = System.Diagnostics.Process.GetProcesses()
                        'プロセスの配列をすべて調査する
                        'すべてのプロセスの情報を取得する
                        For Each p In p_array
                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, datetm)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo L52
                                Else
                                    Me.Close()
                                    GoTo L52
                                End If
                            End If
                        Next p
                        PTypeChk = 1
L52:
                    ElseIf MSG1 = "性能表示計算" Then
                        ' Same pattern again for the third label and its helper process.
                        Dim p_array() As System.Diagnostics.Process
                        'すべてのプロセスの配列を取得する
                        p_array = System.Diagnostics.Process.GetProcesses()
                        'プロセスの配列をすべて調査する
                        'すべてのプロセスの情報を取得する
                        For Each p In p_array
                            If p.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, datetm)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo L53
                                Else
                                    Me.Close()
                                    GoTo L53
                                End If
                            End If
                        Next p
                        PTypeChk = 1
L53:

                    Else
                        ' The label in the work file matches none of the three expected labels.
                        PTypeChk = 1
                    End If
                Else
                    ' Helper executables are present, but the work file is absent in TempPath.
                    PTypeChk = 1
                End If
            Else
                ' With no helper executable in the startup folder, the check falls back to a
                ' Base64 text kept in the application settings under the RG1REED, RG2REED and
                ' RG3REED keys.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    ' Closing does not stop this Sub. An empty string decodes to an empty byte
                    ' array, so the steps below still run with PASSWORD1 empty, and the later test
                    ' skips PasswordCHK29.
                    Me.Close()
                End If
                ' Text that is not valid Base64 makes FromBase64String throw a FormatException.
                ' The decoded bytes are read back as UTF-8 into PASSWORD1.
                C = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(C)
                Time_PASSWORD1(0) = ""
                ' W is a shared field, not a local. Each of the four settings adds its 2nd and 3rd
                ' characters only when it is exactly four characters long. For example, "a07b"
                ' adds "07", four such values build an eight-character string, and a value of any
                ' other length is left out, so the result gets shorter.
                W = GetSetting("CyveVan", "Settei", "Ktsc01")
                If Len(W) = 4 Then '保護時間を読む。1行目１回目 
                    Time_PASSWORD1(0) = Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc02")
                If Len(W) = 4 Then '保護時間を読む。1行目１回目 
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc03")
                If Len(W) = 4 Then '保護時間を読む。1行目１回目 
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc04")
                If Len(W) = 4 Then '保護時間を読む。1行目１回目 
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If

                ' Slot 3 is built from the registry values ProNo01 to ProNo04 with the same
                ' four-character rule used for slot 0.
                Time_PASSWORD1(3) = "" '1行目２回目
                RegUsr = Microsoft.Win32.Registry.CurrentUser '// ユーザ設定
                ' OpenSubKey returns Nothing when the subkey abhKbPw does not exist under the
                ' current user. In that case slots 2 and 3 both stay empty strings.
                RegUsr = RegUsr.OpenSubKey(abhKbPw)
                'デバイス　念書印刷パスワード-----------------------------------------------------

                Time_PASSWORD1(2) = ""

                If RegUsr Is Nothing Then
                Else
                    ' GetValue returns Nothing for a missing value. Len(Nothing) is 0, so a
                    ' missing value is skipped just like one of the wrong length.
                    W = RegUsr.GetValue("ProNo01")
                    If Len(W) = 4 Then '2行目１回目
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = RegUsr.GetValue("ProNo02")
                    If Len(W) = 4 Then '2行目１回目
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = RegUsr.GetValue("ProNo03")
                    If Len(W) = 4 Then '2行目１回目
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = RegUsr.GetValue("ProNo04")
                    If Len(W) = 4 Then '2行目１回目
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If

                    ' Slot 2 joins ProNo08, ProNo09 and ProNo10 with hyphens, without checking
                    ' length. For example, "A", "B" and "C" give "A-B-C", and three missing values
                    ' give "--".
                    Time_PASSWORD1(2) = RegUsr.GetValue("ProNo08") '3行目１回目
                    W = RegUsr.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = RegUsr.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                End If
                'デバイス　念書印刷パスワード-----------------------------------------------------
                PTypeChk = 1
                ' PTypeChk is reset to 1 first, so the form stays open only if PasswordCHK29 moves
                ' it to another value. With an empty PASSWORD1 the check is skipped and the form
                ' closes.
                If PASSWORD1 <> "" Then
                    PasswordCHK29()
                End If
                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If

            ' This catches every helper-branch outcome that set PTypeChk to 1: no work file, an
            ' unknown label, or the helper process not running.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        '------------------------------------------------------------------------------------------------------------------
        '釘ピッチを求める
        For j = 0 To 53
            ' Rows 0 to 53 and columns 0 to 26 of both tables are zeroed so nothing is left over
            ' from an earlier call. Only rows 1 to 50 are filled below, and a row with no match
            ' keeps 0 in every column, including the marker column 15.
            For k = 0 To 26
                KenkokuSetugo1(j, k) = 0
                KenkokuSetugo2(j, k) = 0
            Next
        Next
        '------------------------------------------------------------------------------------------------------------------

        ListBox1.Items.Clear()

        '通し柱で釘用壁ラインを求める
        For I = 1 To SinCount
            ' With JikuHyoji 1, the SinData row of kind 2 whose column 9 equals YTori is selected,
            ' and its column 2 is the coordinate compared with segment ends. Every SinData row
            ' meeting the test adds positions to the same list.
            If JikuHyoji = 1 And SinData(I, 0) = 2 And SinData(I, 9) = YTori Then
                ' Only CadData types 4, 41 and 6 are used. A segment's start point is in columns 1
                ' and 2 and its end point in columns 3 and 4, as the length formula further down
                ' also assumes.
                For Cn = 1 To LineCount
                    If CadData(Cn, 0) = 4 Or CadData(Cn, 0) = 41 Or CadData(Cn, 0) = 6 Then
                        ' A start point lying within SakuzuGosa of the selected row's coordinate
                        ' contributes its other coordinate, column 1, as a candidate position.
                        If CadData(Cn, 2) >= SinData(I, 2) - SakuzuGosa _
                           And CadData(Cn, 2) <= SinData(I, 2) + SakuzuGosa Then
                            ' L flags a duplicate. Every existing entry is scanned without an
                            ' early exit, and any entry that decodes to within SakuzuGosa of the
                            ' candidate suppresses the add. For example, with a tolerance of 5, an
                            ' entry at 3640 blocks a new 3643.
                            L = 0
                            For J = 0 To ListBox1.Items.Count - 1
                                ' Entries are decoded back with (value - 500000) / 10, the reverse
                                ' of the encoding used when adding them.
                                If (Val(ListBox1.Items(J).ToString) - 500000) / 10 >= CadData(Cn, 1) - SakuzuGosa _
                                   And (Val(ListBox1.Items(J).ToString) - 500000) / 10 <= CadData(Cn, 1) + SakuzuGosa Then
                                    L = 1
                                End If
                            Next J
                            If L = 0 Then
                                ' Positions are stored as position * 10 + 500000. For example,
                                ' 3640 is stored as 536400 and decodes back to 3640, and -120 is
                                ' stored as 498800. Any change to this encoding must be made in
                                ' every decode below as well.
                                ListBox1.Items.Add(CadData(Cn, 1) * 10 + 500000)
                            End If
                        End If

                        ' The end point is tested only for types 4 and 41. For type 6, only the
                        ' start point ever contributes a position.
                        If (CadData(Cn, 0) = 4 Or CadData(Cn, 0) = 41) And CadData(Cn, 4) >= SinData(I, 2) - SakuzuGosa _
                           And CadData(Cn, 4) <= SinData(I, 2) + SakuzuGosa Then
                            L = 0
                            For J = 0 To ListBox1.Items.Count - 1
                                If (Val(ListBox1.Items(J).ToString) - 500000) / 10 >= CadData(Cn, 3) - SakuzuGosa _
                                   And (Val(ListBox1.Items(J).ToString) - 500000) / 10 <= CadData(Cn, 3) + SakuzuGosa Then
                                    L = 1
                                End If
                            Next J
                            If L = 0 Then
                                ListBox1.Items.Add(CadData(Cn, 3) * 10 + 500000)
                            End If
                        End If

                    End If
                Next Cn
            ElseIf JikuHyoji = 2 And SinData(I, 0) = 1 And SinData(I, 9) = XTori Then
                ' With JikuHyoji 2 the axes swap: the selected SinData row is of kind 1 and
                ' matches XTori, its column 1 is compared with the segment X values, and the Y
                ' values in columns 2 and 4 are collected instead.
                For Cn = 1 To LineCount
                    If CadData(Cn, 0) = 4 Or CadData(Cn, 0) = 41 Or CadData(Cn, 0) = 6 Then
                        If CadData(Cn, 1) >= SinData(I, 1) - SakuzuGosa _
                           And CadData(Cn, 1) <= SinData(I, 1) + SakuzuGosa Then
                            L = 0
                            For J = 0 To ListBox1.Items.Count - 1
                                If (Val(ListBox1.Items(J).ToString) - 500000) / 10 >= CadData(Cn, 2) - SakuzuGosa _
                                 And (Val(ListBox1.Items(J).ToString) - 500000) / 10 <= CadData(Cn, 2) + SakuzuGosa Then
                                    L = 1
                                End If
                            Next J
                            ' Same duplicate test and encoding as the JikuHyoji 1 case, applied to
                            ' the start Y value.
                            If L = 0 Then
                                ListBox1.Items.Add(CadData(Cn, 2) * 10 + 500000)
                            End If
                        End If

                        ' The end point counts only for types 4 and 41, as above, and contributes
                        ' its Y value from column 4.
                        If (CadData(Cn, 0) = 4 Or CadData(Cn, 0) = 41) And CadData(Cn, 3) >= SinData(I, 1) - SakuzuGosa _
                           And CadData(Cn, 3) <= SinData(I, 1) + SakuzuGosa Then
                            L = 0
                            For J = 0 To ListBox1.Items.Count - 1
                                If (Val(ListBox1.Items(J).ToString) - 500000) / 10 >= CadData(Cn, 4) - SakuzuGosa _
                                 And (Val(ListBox1.Items(J).ToString) - 500000) / 10 <= CadData(Cn, 4) + SakuzuGosa Then
                                    L = 1
                                End If
                            Next J
                            If L = 0 Then
                                ListBox1.Items.Add(CadData(Cn, 4) * 10 + 500000)
                            End If
                        End If

                    End If
                Next Cn
            End If
        Next I
        '大人の出入口で釘用壁ラインを求める
        For I = 1 To SinCount
            ' This second pass uses the same SinData selection as the list-building pass. For each
            ' collected position it classifies every segment that touches that position on the
            ' selected row, and writes into table row Lx + 1.
            If JikuHyoji = 1 And SinData(I, 0) = 2 And SinData(I, 9) = YTori Then

                ' The list index fixes the table row, so entry 0 goes to row 1. Later matches for
                ' the same row overwrite earlier values, because the loops go through every
                ' SinData row and every segment.
                For Lx = 0 To ListBox1.Items.Count - 1

                    ' At the 51st entry, the GoTo leaves all loops, including the outer SinData
                    ' loop, and goes straight to the count. This keeps rows within 1 to 50 even
                    ' when more positions were collected.
                    If Lx = 50 Then
                        GoTo L55
                    End If

                    ' Column 8 of a segment chooses the table: 1 writes KenkokuSetugo1, 2 writes
                    ' KenkokuSetugo2, and any other value writes nothing. Within each, the four
                    ' ElseIf cases are tried in order, and only the first one that matches is
                    ' applied.
                    For Cn = 1 To LineCount
                        If CadData(Cn, 0) = 4 Or CadData(Cn, 0) = 41 Or CadData(Cn, 0) = 6 Then
                            '外壁用窓
                            If CadData(Cn, 8) = 1 Then
                                ' First case: a type 4 segment with both ends on the selected row
                                ' and its start at this position. Its values go to columns 2 and
                                ' 3.
                                If CadData(Cn, 0) = 4 And CadData(Cn, 2) >= SinData(I, 2) - SakuzuGosa _
                                   And CadData(Cn, 2) <= SinData(I, 2) + SakuzuGosa _
                        And CadData(Cn, 4) >= SinData(I, 2) - SakuzuGosa _
                        And CadData(Cn, 4) <= SinData(I, 2) + SakuzuGosa _
                                    And CadData(Cn, 1) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                    And CadData(Cn, 1) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa Then
                                    ' Looks for a crossing SinData row of kind 1 at this position.
                                    ' Its column 9 is copied to column 0 and its column 18 to
                                    ' column 20. There is no early exit, so the last matching row
                                    ' wins, and with no match these columns keep 0.
                                    For K = 1 To SinCount
                                        If SinData(K, 0) = 1 And SinData(K, 1) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                           And SinData(K, 1) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa Then
                                            KenkokuSetugo1(Lx + 1, 0) = SinData(K, 9)
                                            KenkokuSetugo1(Lx + 1, 20) = SinData(K, 18)
                                        End If
                                    Next K
                                    ' Column 1 records the decoded position itself. For example,
                                    ' 536400 is recorded as 3640.
                                    KenkokuSetugo1(Lx + 1, 1) = (Val(ListBox1.Items(Lx).ToString) - 500000) / 10
                                    ' When Miman900Chk is False, short segments must pass the
                                    ' Renkabe check before their values are written. When it is
                                    ' True, every segment in this case writes its values.
                                    If Miman900Chk = False Then
                                        ' The length is truncated toward zero. For example, a
                                        ' segment from 3640 to 4095 has length 455, below 899, so
                                        ' it needs the check, while 3640 to 4550 gives 910 and is
                                        ' written directly. A length of 898.9 truncates to 898 and
                                        ' still counts as short.
                                        SumSyahen = Fix(Sqrt((CadData(Cn, 3) - CadData(Cn, 1)) ^ 2 + (CadData(Cn, 4) - CadData(Cn, 2)) ^ 2))
                                        If SumSyahen < 899 Then
                                            ' With DFRenkabe False, a short segment never gets its
                                            ' values written. With DFRenkabe True, it is written
                                            ' only if RenkabeChk leaves Renkabe True.
                                            If DFRenkabe = True Then
                                                ' RenkabeChk works on the shared RenkabeDATAChk
                                                ' array, so all seven slots must be filled in this
                                                ' order, type, the four coordinates, column 8 and
                                                ' column 12, before the call.
                                                RenkabeDATAChk(0) = CadData(Cn, 0)
                                                RenkabeDATAChk(1) = CadData(Cn, 1)
                                                RenkabeDATAChk(2) = CadData(Cn, 2)
                                                RenkabeDATAChk(3) = CadData(Cn, 3)
                                                RenkabeDATAChk(4) = CadData(Cn, 4)
                                                RenkabeDATAChk(5) = CadData(Cn, 8)
                                                RenkabeDATAChk(6) = CadData(Cn, 12)
                                                RenkabeChk()
                                                If Renkabe = False Then
                                                    ' Skipping to the label leaves columns 2 and 3
                                                    ' untouched, but the row is still marked in column
                                                    ' 15.
                                                    GoTo L61
                                                End If
                                            Else
                                                GoTo L61
                                            End If
                                        End If
                                    End If

                                    ' Column 2 takes the larger of columns 13 and 9, compared
                                    ' numerically through Val, so an empty text counts as 0. For
                                    ' example, "120" against "90" keeps column 13.
                                    If Val(CadData(Cn, 13)) > Val(CadData(Cn, 9)) Then
                                        KenkokuSetugo1(Lx + 1, 2) = CadData(Cn, 13)
                                    Else
                                        KenkokuSetugo1(Lx + 1, 2) = CadData(Cn, 9)
                                    End If
                                    ' When column 10 is exactly 30, column 11 is added to it. For
                                    ' example, 30 and 12 give 42, while a column 10 of 45 is
                                    ' stored unchanged.
                                    If CadData(Cn, 10) = 30 Then
                                        KenkokuSetugo1(Lx + 1, 3) = CadData(Cn, 10) + CadData(Cn, 11)
                                    Else
                                        KenkokuSetugo1(Lx + 1, 3) = CadData(Cn, 10)
                                    End If
L61:
                                    ' The marker in column 15 is written for every segment
                                    ' reaching this case, whether or not the values above were
                                    ' written.
                                    KenkokuSetugo1(Lx + 1, 15) = "有"
                                ElseIf (CadData(Cn, 0) = 4 And CadData(Cn, 2) >= SinData(I, 2) - SakuzuGosa _
                                   And CadData(Cn, 2) <= SinData(I, 2) + SakuzuGosa _
                        And CadData(Cn, 4) >= SinData(I, 2) - SakuzuGosa _
                        And CadData(Cn, 4) <= SinData(I, 2) + SakuzuGosa _
                                    And CadData(Cn, 3) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                    And CadData(Cn, 3) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa) Then
                                    ' Second case: a type 4 segment with both ends on the row that
                                    ' ends, rather than starts, at this position. Its values go to
                                    ' columns 4 and 5, so the two sides of a position are kept
                                    ' apart.
                                    For K = 1 To SinCount
                                        If SinData(K, 0) = 1 And SinData(K, 1) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                           And SinData(K, 1) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa Then
                                            KenkokuSetugo1(Lx + 1, 0) = SinData(K, 9)
                                            KenkokuSetugo1(Lx + 1, 20) = SinData(K, 18)
                                        End If
                                    Next K
                                    KenkokuSetugo1(Lx + 1, 1) = (Val(ListBox1.Items(Lx).ToString) - 500000) / 10
                                    ' Same short-segment rule as in the first case, here guarding
                                    ' columns 4 and 5.
                                    If Miman900Chk = False Then
                                        SumSyahen = Fix(Sqrt((CadData(Cn, 3) - CadData(Cn, 1)) ^ 2 + (CadData(Cn, 4) - CadData(Cn, 2)) ^ 2))
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(Cn, 0)
                                                RenkabeDATAChk(1) = CadData(Cn, 1)
                                                RenkabeDATAChk(2) = CadData(Cn, 2)
                                                RenkabeDATAChk(3) = CadData(Cn, 3)
                                                RenkabeDATAChk(4) = CadData(Cn, 4)
                                                RenkabeDATAChk(5) = CadData(Cn, 8)
                                                RenkabeDATAChk(6) = CadData(Cn, 12)
                                                RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo L62
                                                End If
                                            Else
                                                GoTo L62
                                            End If
                                        End If
                                    End If

                                    ' Same numeric maximum of columns 13 and 9, stored in column
                                    ' 4.
                                    If Val(CadData(Cn, 13)) > Val(CadData(Cn, 9)) Then
                                        KenkokuSetugo1(Lx + 1, 4) = CadData(Cn, 13)
                                    Else
                                        KenkokuSetugo1(Lx + 1, 4) = CadData(Cn, 9)
                                    End If
                                    ' Same rule for columns 10 and 11, stored in column 5.
                                    If CadData(Cn, 10) = 30 Then
                                        KenkokuSetugo1(Lx + 1, 5) = CadData(Cn, 10) + CadData(Cn, 11)
                                    Else
                                        KenkokuSetugo1(Lx + 1, 5) = CadData(Cn, 10)
                                    End If
L62:
                                    KenkokuSetugo1(Lx + 1, 15) = "有"
                                ElseIf (CadData(Cn, 0) = 4 Or CadData(Cn, 0) = 41) And _
                                    ((CadData(Cn, 2) >= SinData(I, 2) - SakuzuGosa _
                                      And CadData(Cn, 2) <= SinData(I, 2) + SakuzuGosa) Or _
                                     (CadData(Cn, 4) >= SinData(I, 2) - SakuzuGosa _
                                      And CadData(Cn, 4) <= SinData(I, 2) + SakuzuGosa)) And _
                                    ((CadData(Cn, 1) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                      And CadData(Cn, 1) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa) Or _
                                     (CadData(Cn, 3) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                      And CadData(Cn, 3) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa)) Then
                                    ' Third case: reached only when the two stricter cases fail.
                                    ' This covers type 41 segments, and type 4 segments with just
                                    ' one end on the row, that have either end at this position.
                                    ' Only the labels, the position and the marker are recorded,
                                    ' with no values.
                                    For K = 1 To SinCount
                                        If SinData(K, 0) = 1 And SinData(K, 1) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                           And SinData(K, 1) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa Then
                                            KenkokuSetugo1(Lx + 1, 0) = SinData(K, 9)
                                            KenkokuSetugo1(Lx + 1, 20) = SinData(K, 18)
                                        End If
                                    Next K

                                    KenkokuSetugo1(Lx + 1, 1) = (Val(ListBox1.Items(Lx).ToString) - 500000) / 10
                                    KenkokuSetugo1(Lx + 1, 15) = "有"

                                ElseIf CadData(Cn, 0) = 6 And CadData(Cn, 2) >= SinData(I, 2) - SakuzuGosa _
                                 And CadData(Cn, 2) <= SinData(I, 2) + SakuzuGosa _
                                    And CadData(Cn, 1) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                    And CadData(Cn, 1) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa Then
                                    ' Fourth case: a type 6 segment whose start point lies on the
                                    ' row at this position. Only its start point is examined,
                                    ' matching the list-building pass, and no values are recorded.
                                    For K = 1 To SinCount
                                        If SinData(K, 0) = 1 And SinData(K, 1) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                           And SinData(K, 1) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa Then
                                            KenkokuSetugo1(Lx + 1, 0) = SinData(K, 9)
                                            KenkokuSetugo1(Lx + 1, 20) = SinData(K, 18)
                                        End If
                                    Next K
                                    KenkokuSetugo1(Lx + 1, 1) = (Val(ListBox1.Items(Lx).ToString) - 500000) / 10
                                    KenkokuSetugo1(Lx + 1, 15) = "有"
                                End If
                            ElseIf CadData(Cn, 8) = 2 Then
                                '間仕切窓
                                If CadData(Cn, 0) = 4 And CadData(Cn, 2) >= SinData(I, 2) - SakuzuGosa _
                                   And CadData(Cn, 2) <= SinData(I, 2) + SakuzuGosa _
                        And CadData(Cn, 4) >= SinData(I, 2) - SakuzuGosa _
                        And CadData(Cn, 4) <= SinData(I, 2) + SakuzuGosa _
                                    And CadData(Cn, 1) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                    And CadData(Cn, 1) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa Then
                                    ' Same four cases for segments with column 8 equal to 2,
                                    ' written into KenkokuSetugo2 with the same column layout: 2
                                    ' and 3 for a start at the position, 4 and 5 for an end at it.
                                    For K = 1 To SinCount
                                        If SinData(K, 0) = 1 And SinData(K, 1) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                           And SinData(K, 1) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa Then
                                            KenkokuSetugo2(Lx + 1, 0) = SinData(K, 9)
                                            KenkokuSetugo2(Lx + 1, 20) = SinData(K, 18)
                                        End If
                                    Next K
                                    KenkokuSetugo2(Lx + 1, 1) = (Val(ListBox1.Items(Lx).ToString) - 500000) / 10
                                    ' Same short-segment check, here guarding the values of
                                    ' KenkokuSetugo2.
                                    If Miman900Chk = False Then
                                        SumSyahen = Fix(Sqrt((CadData(Cn, 3) - CadData(Cn, 1)) ^ 2 + (CadData(Cn, 4) - CadData(Cn, 2)) ^ 2))
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(Cn, 0)
                                                RenkabeDATAChk(1) = CadData(Cn, 1)
                                                RenkabeDATAChk(2) = CadData(Cn, 2)
                                                RenkabeDATAChk(3) = CadData(Cn, 3)
                                                RenkabeDATAChk(4) = CadData(Cn, 4)
                                                RenkabeDATAChk(5) = CadData(Cn, 8)
                                                RenkabeDATAChk(6) = CadData(Cn, 12)
                                                RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo L63
                                                End If
                                            Else
                                                GoTo L63
                                            End If
                                        End If
                                    End If
                                    ' Same column 13 and column 9 maximum and column 10 rule,
                                    ' written to columns 2 and 3 of the second table.
                                    If Val(CadData(Cn, 13)) > Val(CadData(Cn, 9)) Then
                                        KenkokuSetugo2(Lx + 1, 2) = CadData(Cn, 13)
                                    Else
                                        KenkokuSetugo2(Lx + 1, 2) = CadData(Cn, 9)
                                    End If
                                    If CadData(Cn, 10) = 30 Then
                                        KenkokuSetugo2(Lx + 1, 3) = CadData(Cn, 10) + CadData(Cn, 11)
                                    Else
                                        KenkokuSetugo2(Lx + 1, 3) = CadData(Cn, 10)
                                    End If
L63:
                                    KenkokuSetugo2(Lx + 1, 15) = "有"
                                ElseIf (CadData(Cn, 0) = 4 And CadData(Cn, 2) >= SinData(I, 2) - SakuzuGosa _
                                   And CadData(Cn, 2) <= SinData(I, 2) + SakuzuGosa _
                        And CadData(Cn, 4) >= SinData(I, 2) - SakuzuGosa _
                        And CadData(Cn, 4) <= SinData(I, 2) + SakuzuGosa _
                                    And CadData(Cn, 3) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                    And CadData(Cn, 3) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa) Then
                                    For K = 1 To SinCount
                                        If SinData(K, 0) = 1 And SinData(K, 1) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                           And SinData(K, 1) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa Then
                                            KenkokuSetugo2(Lx + 1, 0) = SinData(K, 9)
                                            KenkokuSetugo2(Lx + 1, 20) = SinData(K, 18)
                                        End If
                                    Next K
                                    KenkokuSetugo2(Lx + 1, 1) = (Val(ListBox1.Items(Lx).ToString) - 500000) / 10
                                    ' Same short-segment check for the end-point case of the
                                    ' second table.
                                    If Miman900Chk = False Then
                                        SumSyahen = Fix(Sqrt((CadData(Cn, 3) - CadData(Cn, 1)) ^ 2 + (CadData(Cn, 4) - CadData(Cn, 2)) ^ 2))
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(Cn, 0)
                                                RenkabeDATAChk(1) = CadData(Cn, 1)
                                                RenkabeDATAChk(2) = CadData(Cn, 2)
                                                RenkabeDATAChk(3) = CadData(Cn, 3)
                                                RenkabeDATAChk(4) = CadData(Cn, 4)
                                                RenkabeDATAChk(5) = CadData(Cn, 8)
                                                RenkabeDATAChk(6) = CadData(Cn, 12)
                                                RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo L64
                                                End If
                                            Else
                                                GoTo L64
                                            End If
                                        End If
                                    End If
                                    ' End-point values of the second table, columns 4 and 5.
                                    If Val(CadData(Cn, 13)) > Val(CadData(Cn, 9)) Then
                                        KenkokuSetugo2(Lx + 1, 4) = CadData(Cn, 13)
                                    Else
                                        KenkokuSetugo2(Lx + 1, 4) = CadData(Cn, 9)
                                    End If
                                    If CadData(Cn, 10) = 30 Then
                                        KenkokuSetugo2(Lx + 1, 5) = CadData(Cn, 10) + CadData(Cn, 11)
                                    Else
                                        KenkokuSetugo2(Lx + 1, 5) = CadData(Cn, 10)
                                    End If
L64:
                                    KenkokuSetugo2(Lx + 1, 15) = "有"
                                ElseIf (CadData(Cn, 0) = 4 Or CadData(Cn, 0) = 41) And _
                                    ((CadData(Cn, 2) >= SinData(I, 2) - SakuzuGosa _
                                      And CadData(Cn, 2) <= SinData(I, 2) + SakuzuGosa) Or _
                                     (CadData(Cn, 4) >= SinData(I, 2) - SakuzuGosa _
                                      And CadData(Cn, 4) <= SinData(I, 2) + SakuzuGosa)) And _
                                    ((CadData(Cn, 1) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                      And CadData(Cn, 1) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa) Or _
                                     (CadData(Cn, 3) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                      And CadData(Cn, 3) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa)) Then
                                    ' Loose case for the second table: the labels, the position
                                    ' and the marker only.
                                    For K = 1 To SinCount
                                        If SinData(K, 0) = 1 And SinData(K, 1) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                           And SinData(K, 1) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa Then
                                            KenkokuSetugo2(Lx + 1, 0) = SinData(K, 9)
                                            KenkokuSetugo2(Lx + 1, 20) = SinData(K, 18)
                                        End If
                                    Next K

                                    KenkokuSetugo2(Lx + 1, 1) = (Val(ListBox1.Items(Lx).ToString) - 500000) / 10
                                    KenkokuSetugo2(Lx + 1, 15) = "有"

                                ElseIf CadData(Cn, 0) = 6 And CadData(Cn, 2) >= SinData(I, 2) - SakuzuGosa _
                                 And CadData(Cn, 2) <= SinData(I, 2) + SakuzuGosa _
                                    And CadData(Cn, 1) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                    And CadData(Cn, 1) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa Then
                                    ' Type 6 start-point case for the second table.
                                    For K = 1 To SinCount
                                        If SinData(K, 0) = 1 And SinData(K, 1) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                           And SinData(K, 1) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa Then
                                            KenkokuSetugo2(Lx + 1, 0) = SinData(K, 9)
                                            KenkokuSetugo2(Lx + 1, 20) = SinData(K, 18)
                                        End If
                                    Next K
                                    KenkokuSetugo2(Lx + 1, 1) = (Val(ListBox1.Items(Lx).ToString) - 500000) / 10
                                    KenkokuSetugo2(Lx + 1, 15) = "有"
                                End If
                            End If
                        End If
                    Next Cn
                Next Lx

            ElseIf JikuHyoji = 2 And SinData(I, 0) = 1 And SinData(I, 9) = XTori Then
                ' Mirror of the JikuHyoji 1 pass. Segment X values are compared with the selected
                ' row's column 1, the position is matched against Y values, and crossing rows are
                ' looked up among kind 2 SinData rows by their column 2.
                For Lx = 0 To ListBox1.Items.Count - 1

                    ' Same cap as in the first orientation: the 51st entry jumps out of all loops
                    ' to the count.
                    If Lx = 50 Then
                        GoTo L55
                    End If

                    For Cn = 1 To LineCount
                        If CadData(Cn, 0) = 4 Or CadData(Cn, 0) = 41 Or CadData(Cn, 0) = 6 Then
                            '外壁用窓
                            If CadData(Cn, 8) = 1 Then
                                ' First case in this orientation: a type 4 segment whose X values
                                ' both lie on the row and whose start Y is at the position. Its
                                ' values go to columns 2 and 3.
                                If CadData(Cn, 0) = 4 And CadData(Cn, 1) >= SinData(I, 1) - SakuzuGosa _
                                   And CadData(Cn, 1) <= SinData(I, 1) + SakuzuGosa _
                        And CadData(Cn, 3) >= SinData(I, 1) - SakuzuGosa _
                        And CadData(Cn, 3) <= SinData(I, 1) + SakuzuGosa _
                                    And CadData(Cn, 2) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                    And CadData(Cn, 2) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa Then
                                    ' The crossing row is looked up among kind 2 SinData rows by
                                    ' their column 2. The last match wins, as before.
                                    For K = 1 To SinCount
                                        If SinData(K, 0) = 2 And SinData(K, 2) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                           And SinData(K, 2) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa Then
                                            KenkokuSetugo1(Lx + 1, 0) = SinData(K, 9)
                                            KenkokuSetugo1(Lx + 1, 20) = SinData(K, 18)
                                        End If
                                    Next K

                                    KenkokuSetugo1(Lx + 1, 1) = (Val(ListBox1.Items(Lx).ToString) - 500000) / 10
                                    If Miman900Chk = False Then
                                        ' The length formula uses both axes, so it gives the same
                                        ' result for segments running in either direction.
                                        SumSyahen = Fix(Sqrt((CadData(Cn, 3) - CadData(Cn, 1)) ^ 2 + (CadData(Cn, 4) - CadData(Cn, 2)) ^ 2))
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(Cn, 0)
                                                RenkabeDATAChk(1) = CadData(Cn, 1)
                                                RenkabeDATAChk(2) = CadData(Cn, 2)
                                                RenkabeDATAChk(3) = CadData(Cn, 3)
                                                RenkabeDATAChk(4) = CadData(Cn, 4)
                                                RenkabeDATAChk(5) = CadData(Cn, 8)
                                                RenkabeDATAChk(6) = CadData(Cn, 12)
                                                RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo L65
                                                End If
                                            Else
                                                GoTo L65
                                            End If
                                        End If
                                    End If
                                    ' Same numeric maximum and column 10 rule as in the first
                                    ' orientation.
                                    If Val(CadData(Cn, 13)) > Val(CadData(Cn, 9)) Then
                                        KenkokuSetugo1(Lx + 1, 2) = CadData(Cn, 13)
                                    Else
                                        KenkokuSetugo1(Lx + 1, 2) = CadData(Cn, 9)
                                    End If
                                    If CadData(Cn, 10) = 30 Then
                                        KenkokuSetugo1(Lx + 1, 3) = CadData(Cn, 10) + CadData(Cn, 11)
                                    Else
                                        KenkokuSetugo1(Lx + 1, 3) = CadData(Cn, 10)
                                    End If
L65:
                                    KenkokuSetugo1(Lx + 1, 15) = "有"
                                ElseIf (CadData(Cn, 0) = 4 And CadData(Cn, 1) >= SinData(I, 1) - SakuzuGosa _
                                   And CadData(Cn, 1) <= SinData(I, 1) + SakuzuGosa _
                        And CadData(Cn, 3) >= SinData(I, 1) - SakuzuGosa _
                        And CadData(Cn, 3) <= SinData(I, 1) + SakuzuGosa _
                                    And CadData(Cn, 4) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                    And CadData(Cn, 4) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa) Then
                                    ' Second case in this orientation: the segment ends at the
                                    ' position in Y, so its values go to columns 4 and 5.
                                    For K = 1 To SinCount
                                        If SinData(K, 0) = 2 And SinData(K, 2) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                           And SinData(K, 2) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa Then
                                            KenkokuSetugo1(Lx + 1, 0) = SinData(K, 9)
                                            KenkokuSetugo1(Lx + 1, 20) = SinData(K, 18)
                                        End If
                                    Next K
                                    KenkokuSetugo1(Lx + 1, 1) = (Val(ListBox1.Items(Lx).ToString) - 500000) / 10
                                    If Miman900Chk = False Then
                                        SumSyahen = Fix(Sqrt((CadData(Cn, 3) - CadData(Cn, 1)) ^ 2 + (CadData(Cn, 4) - CadData(Cn, 2)) ^ 2))
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(Cn, 0)
                                                RenkabeDATAChk(1) = CadData(Cn, 1)
                                                RenkabeDATAChk(2) = CadData(Cn, 2)
                                                RenkabeDATAChk(3) = CadData(Cn, 3)
                                                RenkabeDATAChk(4) = CadData(Cn, 4)
                                                RenkabeDATAChk(5) = CadData(Cn, 8)
                                                RenkabeDATAChk(6) = CadData(Cn, 12)
                                                RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo L66
                                                End If
                                            Else
                                                GoTo L66
                                            End If
                                        End If
                                    End If
                                    ' End-side values, columns 4 and 5.
                                    If Val(CadData(Cn, 13)) > Val(CadData(Cn, 9)) Then
                                        KenkokuSetugo1(Lx + 1, 4) = CadData(Cn, 13)
                                    Else
                                        KenkokuSetugo1(Lx + 1, 4) = CadData(Cn, 9)
                                    End If
                                    If CadData(Cn, 10) = 30 Then
                                        KenkokuSetugo1(Lx + 1, 5) = CadData(Cn, 10) + CadData(Cn, 11)
                                    Else
                                        KenkokuSetugo1(Lx + 1, 5) = CadData(Cn, 10)
                                    End If
L66:
                                    KenkokuSetugo1(Lx + 1, 15) = "有"
                                ElseIf (CadData(Cn, 0) = 4 Or CadData(Cn, 0) = 41) And _
                                    ((CadData(Cn, 1) >= SinData(I, 1) - SakuzuGosa _
                                      And CadData(Cn, 1) <= SinData(I, 1) + SakuzuGosa) Or _
                                     (CadData(Cn, 3) >= SinData(I, 1) - SakuzuGosa _
                                      And CadData(Cn, 3) <= SinData(I, 1) + SakuzuGosa)) And _
                                    ((CadData(Cn, 2) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                      And CadData(Cn, 2) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa) Or _
                                     (CadData(Cn, 4) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                      And CadData(Cn, 4) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa)) Then
                                    ' Loose case: either end on the row and either end at the
                                    ' position, for types 4 or 41. Only the labels, the position
                                    ' and the marker are recorded.
                                    For K = 1 To SinCount
                                        If SinData(K, 0) = 2 And SinData(K, 2) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                           And SinData(K, 2) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa Then
                                            KenkokuSetugo1(Lx + 1, 0) = SinData(K, 9)
                                            KenkokuSetugo1(Lx + 1, 20) = SinData(K, 18)
                                        End If
                                    Next K

                                    KenkokuSetugo1(Lx + 1, 1) = (Val(ListBox1.Items(Lx).ToString) - 500000) / 10
                                    KenkokuSetugo1(Lx + 1, 15) = "有"

                                ElseIf CadData(Cn, 0) = 6 And CadData(Cn, 1) >= SinData(I, 1) - SakuzuGosa _
                                 And CadData(Cn, 1) <= SinData(I, 1) + SakuzuGosa _
                                    And CadData(Cn, 2) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                    And CadData(Cn, 2) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa Then
                                    ' Type 6 case: only the start point is matched, with its X on
                                    ' the row and its Y at the position.
                                    For K = 1 To SinCount
                                        If SinData(K, 0) = 2 And SinData(K, 2) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                           And SinData(K, 2) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa Then
                                            KenkokuSetugo1(Lx + 1, 0) = SinData(K, 9)
                                            KenkokuSetugo1(Lx + 1, 20) = SinData(K, 18)
                                        End If
                                    Next K
                                    KenkokuSetugo1(Lx + 1, 1) = (Val(ListBox1.Items(Lx).ToString) - 500000) / 10
                                    KenkokuSetugo1(Lx + 1, 15) = "有"
                                End If
                            ElseIf CadData(Cn, 8) = 2 Then
                                '間仕切窓
                                If CadData(Cn, 0) = 4 And CadData(Cn, 1) >= SinData(I, 1) - SakuzuGosa _
                                   And CadData(Cn, 1) <= SinData(I, 1) + SakuzuGosa _
                        And CadData(Cn, 3) >= SinData(I, 1) - SakuzuGosa _
                        And CadData(Cn, 3) <= SinData(I, 1) + SakuzuGosa _
                                    And CadData(Cn, 2) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                    And CadData(Cn, 2) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa Then
                                    ' KenkokuSetugo2 counterpart for segments with column 8 equal
                                    ' to 2, with the same column layout as KenkokuSetugo1.
                                    For K = 1 To SinCount
                                        If SinData(K, 0) = 2 And SinData(K, 2) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                           And SinData(K, 2) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa Then
                                            KenkokuSetugo2(Lx + 1, 0) = SinData(K, 9)
                                            KenkokuSetugo2(Lx + 1, 20) = SinData(K, 18)
                                        End If
                                    Next K
                                    KenkokuSetugo2(Lx + 1, 1) = (Val(ListBox1.Items(Lx).ToString) - 500000) / 10
                                    ' Same short-segment check guarding columns 2 and 3 of the
                                    ' second table.
                                    If Miman900Chk = False Then
                                        SumSyahen = Fix(Sqrt((CadData(Cn, 3) - CadData(Cn, 1)) ^ 2 + (CadData(Cn, 4) - CadData(Cn, 2)) ^ 2))
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(Cn, 0)
                                                RenkabeDATAChk(1) = CadData(Cn, 1)
                                                RenkabeDATAChk(2) = CadData(Cn, 2)
                                                RenkabeDATAChk(3) = CadData(Cn, 3)
                                                RenkabeDATAChk(4) = CadData(Cn, 4)
                                                RenkabeDATAChk(5) = CadData(Cn, 8)
                                                RenkabeDATAChk(6) = CadData(Cn, 12)
                                                RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo L67
                                                End If
                                            Else
                                                GoTo L67
                                            End If
                                        End If
                                    End If
                                    If Val(CadData(Cn, 13)) > Val(CadData(Cn, 9)) Then
                                        KenkokuSetugo2(Lx + 1, 2) = CadData(Cn, 13)
                                    Else
                                        KenkokuSetugo2(Lx + 1, 2) = CadData(Cn, 9)
                                    End If
                                    If CadData(Cn, 10) = 30 Then
                                        KenkokuSetugo2(Lx + 1, 3) = CadData(Cn, 10) + CadData(Cn, 11)
                                    Else
                                        KenkokuSetugo2(Lx + 1, 3) = CadData(Cn, 10)
                                    End If
L67:
                                    KenkokuSetugo2(Lx + 1, 15) = "有"
                                ElseIf (CadData(Cn, 0) = 4 And CadData(Cn, 1) >= SinData(I, 1) - SakuzuGosa _
                                   And CadData(Cn, 1) <= SinData(I, 1) + SakuzuGosa _
                        And CadData(Cn, 3) >= SinData(I, 1) - SakuzuGosa _
                        And CadData(Cn, 3) <= SinData(I, 1) + SakuzuGosa _
                                    And CadData(Cn, 4) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                    And CadData(Cn, 4) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa) Then
                                    ' End-point case for the second table, columns 4 and 5.
                                    For K = 1 To SinCount
                                        If SinData(K, 0) = 2 And SinData(K, 2) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                           And SinData(K, 2) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa Then
                                            KenkokuSetugo2(Lx + 1, 0) = SinData(K, 9)
                                            KenkokuSetugo2(Lx + 1, 20) = SinData(K, 18)
                                        End If
                                    Next K
                                    KenkokuSetugo2(Lx + 1, 1) = (Val(ListBox1.Items(Lx).ToString) - 500000) / 10
                                    ' Same short-segment check guarding columns 4 and 5.
                                    If Miman900Chk = False Then
                                        SumSyahen = Fix(Sqrt((CadData(Cn, 3) - CadData(Cn, 1)) ^ 2 + (CadData(Cn, 4) - CadData(Cn, 2)) ^ 2))
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(Cn, 0)
                                                RenkabeDATAChk(1) = CadData(Cn, 1)
                                                RenkabeDATAChk(2) = CadData(Cn, 2)
                                                RenkabeDATAChk(3) = CadData(Cn, 3)
                                                RenkabeDATAChk(4) = CadData(Cn, 4)
                                                RenkabeDATAChk(5) = CadData(Cn, 8)
                                                RenkabeDATAChk(6) = CadData(Cn, 12)
                                                RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo L68
                                                End If
                                            Else
                                                GoTo L68
                                            End If
                                        End If
                                    End If
                                    If Val(CadData(Cn, 13)) > Val(CadData(Cn, 9)) Then
                                        KenkokuSetugo2(Lx + 1, 4) = CadData(Cn, 13)
                                    Else
                                        KenkokuSetugo2(Lx + 1, 4) = CadData(Cn, 9)
                                    End If
                                    If CadData(Cn, 10) = 30 Then
                                        KenkokuSetugo2(Lx + 1, 5) = CadData(Cn, 10) + CadData(Cn, 11)
                                    Else
                                        KenkokuSetugo2(Lx + 1, 5) = CadData(Cn, 10)
                                    End If
L68:
                                    KenkokuSetugo2(Lx + 1, 15) = "有"
                                ElseIf (CadData(Cn, 0) = 4 Or CadData(Cn, 0) = 41) And _
                                    ((CadData(Cn, 1) >= SinData(I, 1) - SakuzuGosa _
                                      And CadData(Cn, 1) <= SinData(I, 1) + SakuzuGosa) Or _
                                     (CadData(Cn, 3) >= SinData(I, 1) - SakuzuGosa _
                                      And CadData(Cn, 3) <= SinData(I, 1) + SakuzuGosa)) And _
                                    ((CadData(Cn, 2) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                      And CadData(Cn, 2) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa) Or _
                                     (CadData(Cn, 4) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                      And CadData(Cn, 4) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa)) Then
                                    ' Loose case for the second table in this orientation.
                                    For K = 1 To SinCount
                                        If SinData(K, 0) = 2 And SinData(K, 2) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                           And SinData(K, 2) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa Then
                                            KenkokuSetugo2(Lx + 1, 0) = SinData(K, 9)
                                            KenkokuSetugo2(Lx + 1, 20) = SinData(K, 18)
                                        End If
                                    Next K

                                    KenkokuSetugo2(Lx + 1, 1) = (Val(ListBox1.Items(Lx).ToString) - 500000) / 10
                                    KenkokuSetugo2(Lx + 1, 15) = "有"

                                ElseIf CadData(Cn, 0) = 6 And CadData(Cn, 1) >= SinData(I, 1) - SakuzuGosa _
                                 And CadData(Cn, 1) <= SinData(I, 1) + SakuzuGosa _
                                    And CadData(Cn, 2) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                    And CadData(Cn, 2) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa Then
                                    ' Type 6 start-point case for the second table in this
                                    ' orientation.
                                    For K = 1 To SinCount
                                        If SinData(K, 0) = 2 And SinData(K, 2) >= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 - SakuzuGosa _
                                           And SinData(K, 2) <= (Val(ListBox1.Items(Lx).ToString) - 500000) / 10 + SakuzuGosa Then
                                            KenkokuSetugo2(Lx + 1, 0) = SinData(K, 9)
                                            KenkokuSetugo2(Lx + 1, 20) = SinData(K, 18)
                                        End If
                                    Next K
                                    KenkokuSetugo2(Lx + 1, 1) = (Val(ListBox1.Items(Lx).ToString) - 500000) / 10
                                    KenkokuSetugo2(Lx + 1, 15) = "有"
                                End If
                            End If
                        End If
                    Next Cn
                Next Lx
            End If
        Next I
L55:
        ' Reached either after all loops finish or through the jump at the 51st entry. The row
        ' count is the number of collected positions, capped at 50. For example, 63 positions give
        ' 50, and an empty list gives 0, with both tables left all zero.
        KenkokuSetugoCount = ListBox1.Items.Count
        If KenkokuSetugoCount > 50 Then
            KenkokuSetugoCount = 50
        End If

    End Sub
End Class
