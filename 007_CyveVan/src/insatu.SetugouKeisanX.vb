' Checks at start-up whether the form may stay open, then finds which drawn members meet a chosen
' reference line at each ListBox1 position and records their data in KenkokuSetugo1 or
' KenkokuSetugo2. The check runs only while PTypeChk is not 1. It has two paths: a helper process
' plus a same-day date read from a work file, or registry values passed to PasswordCHK39. Any path
' that leaves PTypeChk at 1 asks the form to close. The matching part runs nested loops over
' SinData, the first 50 ListBox1 entries and CadData, compares coordinates within SakuzuGosa, and
' may call RenkabeChk for short members. It ends by setting KenkokuSetugoCount to the same 50-row
' cap.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Text
Imports Microsoft.Win32
Imports System.Runtime.InteropServices

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Me.Close requests a close but does not return from this Sub, so the matching loops below
    ''' still run after a close request.
    ''' </summary>
    Private Sub SetugouKeisanX()

        ' Holds the first line of the work file, which decides the helper process name to look
        ' for.
        Dim DimensionDQ As String
        ' Holds the third line of the work file, parsed by CDate; text that is not a valid date
        ' makes CDate throw here.
        Dim wkdate As Date
        ' Declared as Object and used late-bound (Option Strict Off) as the upper bound of the k
        ' loop.
        Dim Zcode As Object
        ' i walks the reference rows of SinData, k the ListBox1 positions, j the CadData lines,
        ' and m walks SinData again to find the crossing row at a position.
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim m As Integer

        ' When PTypeChk is already 1 on entry, the whole check is skipped and only the matching
        ' runs.
        If PTypeChk <> 1 Then
            ' If any of the three helper executables sits beside the application, the work-file
            ' path is used; otherwise the registry path in the Else branch runs.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or _
                Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or _
                Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then

                ' Without the work file, PTypeChk becomes 1 and the test at the end of this block
                ' closes the form.
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    ' FreeFile picks an unused file number; the file must have at least three
                    ' lines, or LineInput raises an end-of-file error.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    DimensionDQ = LineInput(fileNO)
                    ' The second line goes into the shared USBID field.
                    USBID = LineInput(fileNO)
                    wkdate = CDate(LineInput(fileNO))
                    FileClose(fileNO)

                    ' Each of the three known first lines maps to one process name and one
                    ' PTypeChk code; any other text sets PTypeChk to 1.
                    If DimensionDQ = "一般壁量計算" Then
                        ' Scans every running process for the name tied to this first line;
                        ' ProcessName carries no file extension.
                        For Each hProcess As Process In Process.GetProcesses
                            If hProcess.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries, so the file
                                ' date must fall on the same day as Datechk, in either direction.
                                ' For example, 23:59 and 00:01 on the next day differ by 1 and
                                ' lead to Close.
                                If Math.Abs(VB.DateAndTime.DateDiff("d", Datechk, wkdate)) >= 1 Then
                                    Me.Close()
                                Else
                                    ' Process found on the same day: PTypeChk takes a code other
                                    ' than 1, so the close test at the end of the block does not
                                    ' fire.
                                    PTypeChk = 2789100
                                End If
                                ' Jumps past the PTypeChk = 1 below so the value set in the loop
                                ' is kept; only the first process with the name is examined.
                                GoTo ProcChkEnd1
                            End If
                        Next
                        ' Reached only when no running process had the expected name.
                        PTypeChk = 1
ProcChkEnd1:
                    ElseIf DimensionDQ = "一般壁量計算Pro" Then
                        ' Same pattern as the first case, with its own process name and PTypeChk
                        ' code.
                        For Each hProcess As Process In Process.GetProcesses
                            If hProcess.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(VB.DateAndTime.DateDiff("d", Datechk, wkdate)) >= 1 Then
                                    Me.Close()
                                Else
                                    PTypeChk = 2789200
                                End If
                                GoTo ProcChkEnd2
                            End If
                        Next
                        PTypeChk = 1
ProcChkEnd2:
                    ElseIf DimensionDQ = "性能表示計算" Then
                        ' Same pattern again, for the third first-line value.
                        For Each hProcess As Process In Process.GetProcesses
                            If hProcess.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(VB.DateAndTime.DateDiff("d", Datechk, wkdate)) >= 1 Then
                                    Me.Close()
                                Else
                                    PTypeChk = 3780268
                                End If
                                GoTo ProcChkEnd3
                            End If
                        Next
                        PTypeChk = 1
ProcChkEnd3:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else

                ' Registry path: reads a setting through GetSetting with the names held in
                ' RG1REED, RG2REED and RG3REED, defaulting to an empty string.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                ' Because Close does not leave the method, an empty value still flows on to the
                ' decode below.
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                ' Text that is not valid Base64 makes FromBase64String throw a FormatException
                ' here; the decoded bytes are read back as UTF-8.
                Dim result4 As Byte() = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(result4)

                ' Time_PASSWORD1(0) joins characters 2 and 3 of the settings Ktsc01 to Ktsc04,
                ' taken only from values exactly four characters long. Four such values give an
                ' eight-character string; a missing or wrong-length value adds nothing.
                Time_PASSWORD1(0) = ""
                ' W is a shared field, reused here as a scratch string for each value read.
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)

                ' Time_PASSWORD1(3) is built the same way from ProNo01 to ProNo04 under the
                ' current-user subkey named by abhKbPw.
                Time_PASSWORD1(3) = ""
                Dim regkey1 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                ' OpenSubKey returns Nothing when the subkey is absent, which leaves entries 2 and
                ' 3 as empty strings.
                regkey1 = regkey1.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If regkey1 Is Nothing Then
                Else

                    ' GetValue returns Nothing for a missing value; Len(Nothing) is 0, so that
                    ' piece is skipped.
                    W = regkey1.GetValue("ProNo01")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                    W = regkey1.GetValue("ProNo02")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = regkey1.GetValue("ProNo03")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = regkey1.GetValue("ProNo04")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)

                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens, so values
                    ' A, B and C give "A-B-C"; missing values leave empty segments between the
                    ' hyphens.
                    Time_PASSWORD1(2) = regkey1.GetValue("ProNo08")
                    W = regkey1.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = regkey1.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                End If

                ' PTypeChk is reset to 1 first, so it stays 1 and the form closes unless
                ' PasswordCHK39 changes it.
                PTypeChk = 1
                ' PasswordCHK39 is skipped when the decoded setting is empty, so PTypeChk stays 1.
                If PASSWORD1 <> "" Then Call PasswordCHK39()
                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If
            ' Covers the work-file path as well: any branch there that set PTypeChk to 1 requests
            ' the close here.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        ' Caps the positions processed at 50; KenkokuSetugoCount gets the same cap at the end, so
        ' the two agree.
        If ListBox1.Items.Count > 50 Then
            Zcode = 50
        Else
            Zcode = ListBox1.Items.Count
        End If

        ' Runs only when JikuHyoji is 1, for each SinData row of type 2 whose column 9 equals
        ' YTori. That row's column 2 is the reference value that CadData y-values (columns 2 and
        ' 4) must be within SakuzuGosa of.
        For i = 1 To SinCount
            If JikuHyoji = 1 And SinData(i, 0) = 2 And SinData(i, 9) = YTori Then
                ' Each ListBox1 entry is decoded as (Val - 500000) / 10, so "512345" gives 1234.5.
                ' CadData x-values (column 1 or 3) and SinData column 1 must lie within SakuzuGosa
                ' of it. Results go to row k + 1, so rows 1 to Zcode are filled.
                For k = 0 To Zcode - 1
                    ' A later CadData line that also matches overwrites the same result row, so
                    ' the last matching line wins for each column it writes.
                    For j = 1 To LineCount
                        ' Only CadData types 4, 41 and 6 are examined. Column 8 picks the target
                        ' array: 1 writes KenkokuSetugo1, 2 writes KenkokuSetugo2, and any other
                        ' value is ignored.
                        If CadData(j, 0) = 4 Or CadData(j, 0) = 41 Or CadData(j, 0) = 6 Then
                            ' On each side the four cases are tried in order and at most one
                            ' applies per line. They are: type 4 lying on the reference with its
                            ' start at the position; type 4 on the reference with its end at the
                            ' position; type 4 or 41 with either endpoint matching both; type 6
                            ' with its start matching both.
                            If CadData(j, 8) = 1 Then
                                'e1深い側?/
                                If CadData(j, 0) = 4 And _
                                    (CadData(j, 2) >= (SinData(i, 2) - SakuzuGosa) And CadData(j, 2) <= (SinData(i, 2) + SakuzuGosa)) And _
                                    (CadData(j, 4) >= (SinData(i, 2) - SakuzuGosa) And CadData(j, 4) <= (SinData(i, 2) + SakuzuGosa)) And _
                                    CadData(j, 1) >= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) - SakuzuGosa) And CadData(j, 1) <= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) + SakuzuGosa) Then
                                    '筋と筋交い交点判定

                                    For m = 1 To SinCount
                                        ' Finds the type 1 SinData rows at the decoded position
                                        ' and copies their columns 9 and 18 into result columns 0
                                        ' and 20. When several rows match the last wins; when none
                                        ' match, those columns keep earlier values.
                                        If SinData(m, 0) = 1 And _
                                            (SinData(m, 1) >= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) - SakuzuGosa) _
                                                 And SinData(m, 1) <= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) + SakuzuGosa)) Then

                                            KenkokuSetugo1(k + 1, 0) = SinData(m, 9)
                                            KenkokuSetugo1(k + 1, 20) = SinData(m, 18)

                                        End If
                                    Next
                                    ' Column 1 stores the decoded position itself.
                                    KenkokuSetugo1(k + 1, 1) = (Val(ListBox1.Items(k).ToString) - 500000) / 10
                                    ' Fix truncates the member length. From (1000,2000) to
                                    ' (1300,2400) gives Sqrt(300^2+400^2) = 500, which is below
                                    ' 899, so the continuity check applies. From (1000,2000) to
                                    ' (1600,2800) gives 1000, so the check is skipped and the
                                    ' heights are always recorded.
                                    If Miman900Chk = False Then
                                        SumSyahen = Fix(Math.Sqrt(((CadData(j, 3) - CadData(j, 1)) ^ 2) + ((CadData(j, 4) - CadData(j, 2)) ^ 2)))
                                        If SumSyahen < 899 Then
                                            ' A short member records heights only when DFRenkabe
                                            ' is True and RenkabeChk leaves Renkabe True;
                                            ' otherwise control jumps to the label and only column
                                            ' 15 is written.
                                            If DFRenkabe = True Then
                                                'DXFP：壁属性と連続壁追加選択で複数壁連続チェックを実施しない場合は抜ける
                                                RenkabeDATAChk(0) = CadData(j, 0)
                                                RenkabeDATAChk(1) = CadData(j, 1)
                                                RenkabeDATAChk(2) = CadData(j, 2)
                                                RenkabeDATAChk(3) = CadData(j, 3)
                                                RenkabeDATAChk(4) = CadData(j, 4)
                                                RenkabeDATAChk(5) = CadData(j, 8)
                                                RenkabeDATAChk(6) = CadData(j, 12)
                                                ' RenkabeDATAChk is filled just above from this
                                                ' line's type, endpoints and columns 8 and 12 before
                                                ' the call, and the outcome is read from the shared
                                                ' Renkabe flag.
                                                Call RenkabeChk()
                                                If Not Renkabe Then
                                                    GoTo RenkabeSkip1
                                                End If
                                            Else
                                                GoTo RenkabeSkip1
                                            End If
                                        End If
                                    End If

                                    '頭貫高さ
                                    If Val(CadData(j, 13)) > Val(CadData(j, 9)) Then
                                        ' The comparison goes through Val, but the raw column
                                        ' value is stored; the larger of columns 13 and 9 becomes
                                        ' the start-side height in column 2.
                                        KenkokuSetugo1(k + 1, 2) = CadData(j, 13)
                                    Else
                                        KenkokuSetugo1(k + 1, 2) = CadData(j, 9)
                                    End If
                                    ' When column 10 is exactly 30, column 11 is added, so 30 and
                                    ' 15 give 45, while 40 is stored as it is.
                                    If CadData(j, 10) = 30 Then
                                        KenkokuSetugo1(k + 1, 3) = CadData(j, 10) + CadData(j, 11)
                                    Else
                                        KenkokuSetugo1(k + 1, 3) = CadData(j, 10)
                                    End If
' Both the normal path and the skip jumps reach this label, so column 15 is set for every member
' matched by this case.
RenkabeSkip1:
                                    '飾筋有
                                    KenkokuSetugo1(k + 1, 15) = "有"

                                ElseIf CadData(j, 0) = 4 And _
                                     ((CadData(j, 2) >= (SinData(i, 2) - SakuzuGosa) And CadData(j, 2) <= (SinData(i, 2) + SakuzuGosa)) And _
                                     (CadData(j, 4) >= (SinData(i, 2) - SakuzuGosa) And CadData(j, 4) <= (SinData(i, 2) + SakuzuGosa))) And _
                                      (CadData(j, 3) >= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) - SakuzuGosa) And CadData(j, 3) <= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) + SakuzuGosa)) Then
                                    '筋と筋交い交点判定

                                    For m = 1 To SinCount
                                        ' End-point case: same crossing lookup as the start-point
                                        ' case.
                                        If SinData(m, 0) = 1 And _
                                            (SinData(m, 1) >= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) - SakuzuGosa) _
                                                 And SinData(m, 1) <= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) + SakuzuGosa)) Then

                                            KenkokuSetugo1(k + 1, 0) = SinData(m, 9)
                                            KenkokuSetugo1(k + 1, 20) = SinData(m, 18)

                                        End If
                                    Next

                                    ' Same steps as the start-point case, but the heights go to
                                    ' columns 4 and 5, so a member meeting the position at its end
                                    ' fills the other pair.
                                    KenkokuSetugo1(k + 1, 1) = (Val(ListBox1.Items(k).ToString) - 500000) / 10
                                    If Miman900Chk = False Then
                                        SumSyahen = Fix(Math.Sqrt(((CadData(j, 3) - CadData(j, 1)) ^ 2) + ((CadData(j, 4) - CadData(j, 2)) ^ 2)))
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = True Then
                                                'DXFP：壁属性と連続壁追加選択で複数壁連続チェックを実施しない場合は抜ける
                                                RenkabeDATAChk(0) = CadData(j, 0)
                                                RenkabeDATAChk(1) = CadData(j, 1)
                                                RenkabeDATAChk(2) = CadData(j, 2)
                                                RenkabeDATAChk(3) = CadData(j, 3)
                                                RenkabeDATAChk(4) = CadData(j, 4)
                                                RenkabeDATAChk(5) = CadData(j, 8)
                                                RenkabeDATAChk(6) = CadData(j, 12)
                                                Call RenkabeChk()
                                                If Not Renkabe Then
                                                    GoTo RenkabeSkip2
                                                End If
                                            Else
                                                GoTo RenkabeSkip2
                                            End If
                                        End If
                                    End If

                                    '頭貫高さ
                                    If Val(CadData(j, 13)) > Val(CadData(j, 9)) Then
                                        ' The larger of columns 13 and 9, compared through Val, is
                                        ' stored raw as the end-side height.
                                        KenkokuSetugo1(k + 1, 4) = CadData(j, 13)
                                    Else
                                        KenkokuSetugo1(k + 1, 4) = CadData(j, 9)
                                    End If
                                    If CadData(j, 10) = 30 Then
                                        ' The same rule of adding column 11 when column 10 is 30,
                                        ' stored in column 5.
                                        KenkokuSetugo1(k + 1, 5) = CadData(j, 10) + CadData(j, 11)
                                    Else
                                        KenkokuSetugo1(k + 1, 5) = CadData(j, 10)
                                    End If
' Jump target of the two skips in this case; column 15 is still written.
RenkabeSkip2:
                                    KenkokuSetugo1(k + 1, 15) = "有"

                                ElseIf (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And _
                                       (((CadData(j, 2) >= (SinData(i, 2) - SakuzuGosa) And CadData(j, 2) <= (SinData(i, 2) + SakuzuGosa)) And _
                                         CadData(j, 1) >= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) - SakuzuGosa) And CadData(j, 1) <= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) + SakuzuGosa)) Or _
                                       ((CadData(j, 4) >= (SinData(i, 2) - SakuzuGosa) And CadData(j, 4) <= (SinData(i, 2) + SakuzuGosa)) And _
                                         CadData(j, 3) >= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) - SakuzuGosa) And CadData(j, 3) <= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) + SakuzuGosa))) Then

                                    ' Type 4 or 41 with either endpoint on both the reference and
                                    ' the position. Only the crossing data, the position and
                                    ' column 15 are written, with no length check and no heights.
                                    For m = 1 To SinCount
                                        If SinData(m, 0) = 1 And _
                                            (SinData(m, 1) >= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) - SakuzuGosa) _
                                                 And SinData(m, 1) <= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) + SakuzuGosa)) Then

                                            KenkokuSetugo1(k + 1, 0) = SinData(m, 9)
                                            KenkokuSetugo1(k + 1, 20) = SinData(m, 18)

                                        End If
                                    Next
                                    KenkokuSetugo1(k + 1, 1) = (Val(ListBox1.Items(k).ToString) - 500000) / 10
                                    KenkokuSetugo1(k + 1, 15) = "有"
                                ElseIf CadData(j, 0) = 6 And _
                                          (CadData(j, 2) >= (SinData(i, 2) - SakuzuGosa) And CadData(j, 2) <= (SinData(i, 2) + SakuzuGosa)) And _
                                           CadData(j, 1) >= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) - SakuzuGosa) And CadData(j, 1) <= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) + SakuzuGosa) Then

                                    ' Type 6 is matched by its start point only and records the
                                    ' same items as the case above.
                                    For m = 1 To SinCount
                                        If SinData(m, 0) = 1 And _
                                            (SinData(m, 1) >= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) - SakuzuGosa) _
                                                 And SinData(m, 1) <= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) + SakuzuGosa)) Then

                                            KenkokuSetugo1(k + 1, 0) = SinData(m, 9)
                                            KenkokuSetugo1(k + 1, 20) = SinData(m, 18)

                                        End If
                                    Next
                                    KenkokuSetugo1(k + 1, 1) = (Val(ListBox1.Items(k).ToString) - 500000) / 10
                                    KenkokuSetugo1(k + 1, 15) = "有"

                                End If
                            ElseIf CadData(j, 8) = 2 Then
                                'e2 浅い側
                                If CadData(j, 0) = 4 And _
                                    (CadData(j, 2) >= (SinData(i, 2) - SakuzuGosa) And CadData(j, 2) <= (SinData(i, 2) + SakuzuGosa)) And _
                                    (CadData(j, 4) >= (SinData(i, 2) - SakuzuGosa) And CadData(j, 4) <= (SinData(i, 2) + SakuzuGosa)) And _
                                    CadData(j, 1) >= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) - SakuzuGosa) And CadData(j, 1) <= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) + SakuzuGosa) Then
                                    '筋と筋交い交点判定

                                    For m = 1 To SinCount
                                        ' The KenkokuSetugo2 side repeats the four cases
                                        ' unchanged, writing into the same columns of the second
                                        ' array.
                                        If SinData(m, 0) = 1 And _
                                            (SinData(m, 1) >= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) - SakuzuGosa) _
                                                 And SinData(m, 1) <= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) + SakuzuGosa)) Then

                                            KenkokuSetugo2(k + 1, 0) = SinData(m, 9)
                                            KenkokuSetugo2(k + 1, 20) = SinData(m, 18)

                                        End If
                                    Next
                                    ' Position stored in column 1 of the second array.
                                    KenkokuSetugo2(k + 1, 1) = (Val(ListBox1.Items(k).ToString) - 500000) / 10
                                    ' Same length rule as the first side, with the 899 limit and
                                    ' the DFRenkabe and Renkabe gate.
                                    If Miman900Chk = False Then
                                        SumSyahen = Fix(Math.Sqrt(((CadData(j, 3) - CadData(j, 1)) ^ 2) + ((CadData(j, 4) - CadData(j, 2)) ^ 2)))
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = True Then
                                                'DXFP：壁属性と連続壁追加選択で複数壁連続チェックを実施しない場合は抜ける
                                                RenkabeDATAChk(0) = CadData(j, 0)
                                                RenkabeDATAChk(1) = CadData(j, 1)
                                                RenkabeDATAChk(2) = CadData(j, 2)
                                                RenkabeDATAChk(3) = CadData(j, 3)
                                                RenkabeDATAChk(4) = CadData(j, 4)
                                                RenkabeDATAChk(5) = CadData(j, 8)
                                                RenkabeDATAChk(6) = CadData(j, 12)
                                                Call RenkabeChk()
                                                If Not Renkabe Then
                                                    GoTo RenkabeSkip3
                                                End If
                                            Else
                                                GoTo RenkabeSkip3
                                            End If
                                        End If
                                    End If

                                    '頭貫高さ
                                    If Val(CadData(j, 13)) > Val(CadData(j, 9)) Then
                                        ' Start-side heights for this side go to columns 2 and 3.
                                        KenkokuSetugo2(k + 1, 2) = CadData(j, 13)
                                    Else
                                        KenkokuSetugo2(k + 1, 2) = CadData(j, 9)
                                    End If
                                    If CadData(j, 10) = 30 Then
                                        KenkokuSetugo2(k + 1, 3) = CadData(j, 10) + CadData(j, 11)
                                    Else
                                        KenkokuSetugo2(k + 1, 3) = CadData(j, 10)
                                    End If
' Jump target of the skips above; column 15 is always written afterwards.
RenkabeSkip3:
                                    '飾筋有
                                    KenkokuSetugo2(k + 1, 15) = "有"
                                ElseIf CadData(j, 0) = 4 And _
                                    ((CadData(j, 2) >= (SinData(i, 2) - SakuzuGosa) And CadData(j, 2) <= (SinData(i, 2) + SakuzuGosa)) And _
                                    (CadData(j, 4) >= (SinData(i, 2) - SakuzuGosa) And CadData(j, 4) <= (SinData(i, 2) + SakuzuGosa))) And _
                                     (CadData(j, 3) >= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) - SakuzuGosa) And CadData(j, 3) <= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) + SakuzuGosa)) Then
                                    '筋と筋交い交点判定

                                    For m = 1 To SinCount
                                        ' End-point case for this side: same crossing lookup.
                                        If SinData(m, 0) = 1 And _
                                            (SinData(m, 1) >= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) - SakuzuGosa) _
                                                 And SinData(m, 1) <= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) + SakuzuGosa)) Then

                                            KenkokuSetugo2(k + 1, 0) = SinData(m, 9)
                                            KenkokuSetugo2(k + 1, 20) = SinData(m, 18)

                                        End If
                                    Next
                                    KenkokuSetugo2(k + 1, 1) = (Val(ListBox1.Items(k).ToString) - 500000) / 10
                                    If Miman900Chk = False Then
                                        ' Same truncated length test; short members may skip the
                                        ' heights.
                                        SumSyahen = Fix(Math.Sqrt(((CadData(j, 3) - CadData(j, 1)) ^ 2) + ((CadData(j, 4) - CadData(j, 2)) ^ 2)))
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = True Then
                                                'DXFP：壁属性と連続壁追加選択で複数壁連続チェックを実施しない場合は抜ける
                                                RenkabeDATAChk(0) = CadData(j, 0)
                                                RenkabeDATAChk(1) = CadData(j, 1)
                                                RenkabeDATAChk(2) = CadData(j, 2)
                                                RenkabeDATAChk(3) = CadData(j, 3)
                                                RenkabeDATAChk(4) = CadData(j, 4)
                                                RenkabeDATAChk(5) = CadData(j, 8)
                                                RenkabeDATAChk(6) = CadData(j, 12)
                                                Call RenkabeChk()
                                                If Not Renkabe Then
                                                    GoTo RenkabeSkip4
                                                End If
                                            Else
                                                GoTo RenkabeSkip4
                                            End If
                                        End If
                                    End If

                                    '頭貫高さ
                                    If Val(CadData(j, 13)) > Val(CadData(j, 9)) Then
                                        ' End-side heights for this side go to columns 4 and 5.
                                        KenkokuSetugo2(k + 1, 4) = CadData(j, 13)
                                    Else
                                        KenkokuSetugo2(k + 1, 4) = CadData(j, 9)
                                    End If
                                    If CadData(j, 10) = 30 Then
                                        KenkokuSetugo2(k + 1, 5) = CadData(j, 10) + CadData(j, 11)
                                    Else
                                        KenkokuSetugo2(k + 1, 5) = CadData(j, 10)
                                    End If
' Jump target for this case's skips.
RenkabeSkip4:
                                    KenkokuSetugo2(k + 1, 15) = "有"

                                ElseIf (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And _
                                        (((CadData(j, 2) >= (SinData(i, 2) - SakuzuGosa) And CadData(j, 2) <= (SinData(i, 2) + SakuzuGosa)) And _
                                          CadData(j, 1) >= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) - SakuzuGosa) And CadData(j, 1) <= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) + SakuzuGosa)) Or _
                                        ((CadData(j, 4) >= (SinData(i, 2) - SakuzuGosa) And CadData(j, 4) <= (SinData(i, 2) + SakuzuGosa)) And _
                                          CadData(j, 3) >= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) - SakuzuGosa) And CadData(j, 3) <= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) + SakuzuGosa))) Then

                                    ' Either-endpoint case for type 4 or 41 on this side; no
                                    ' heights are written.
                                    For m = 1 To SinCount
                                        If SinData(m, 0) = 1 And _
                                            (SinData(m, 1) >= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) - SakuzuGosa) _
                                                 And SinData(m, 1) <= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) + SakuzuGosa)) Then

                                            KenkokuSetugo2(k + 1, 0) = SinData(m, 9)
                                            KenkokuSetugo2(k + 1, 20) = SinData(m, 18)

                                        End If
                                    Next
                                    KenkokuSetugo2(k + 1, 1) = (Val(ListBox1.Items(k).ToString) - 500000) / 10
                                    KenkokuSetugo2(k + 1, 15) = "有"
                                ElseIf CadData(j, 0) = 6 And _
                                      (CadData(j, 2) >= (SinData(i, 2) - SakuzuGosa) And CadData(j, 2) <= (SinData(i, 2) + SakuzuGosa)) And _
                                       CadData(j, 1) >= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) - SakuzuGosa) And CadData(j, 1) <= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) + SakuzuGosa) Then

                                    ' Type 6 start-point case on this side.
                                    For m = 1 To SinCount
                                        If SinData(m, 0) = 1 And _
                                            (SinData(m, 1) >= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) - SakuzuGosa) _
                                                 And SinData(m, 1) <= (((Val(ListBox1.Items(k).ToString) - 500000) / 10) + SakuzuGosa)) Then

                                            KenkokuSetugo2(k + 1, 0) = SinData(m, 9)
                                            KenkokuSetugo2(k + 1, 20) = SinData(m, 18)

                                        End If
                                    Next
                                    KenkokuSetugo2(k + 1, 1) = (Val(ListBox1.Items(k).ToString) - 500000) / 10
                                    KenkokuSetugo2(k + 1, 15) = "有"
                                End If
                            End If
                        End If
                    Next
                Next

            End If
        Next

        ' Counts every ListBox1 item and caps the count at 50, matching Zcode, even when no row
        ' matched anything.
        KenkokuSetugoCount = ListBox1.Items.Count
        If KenkokuSetugoCount > 50 Then KenkokuSetugoCount = 50

    End Sub

End Class
