Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports Microsoft.Win32
Partial Public Class maincad
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Builds three Object arrays from the current form and module state and writes them back
        ''' to back into one binary file for the collapse-analysis program. The licence state is
        ''' read before the arrays are filled, checked repeatedly while they are filled, and read
        ''' again before the file is written. Execution starts at AAA1, which jumps back to AAA2.
        ''' </summary>
        Private Sub 倒壊解析用出力()

            ' Untyped arrays of 36001 Object slots each, indexed 0 to 36000. The slot numbers used
            ' below are the file layout the reading program expects. Moving a slot, or changing an
            ' array's size, shifts every value after it.
            Dim iDATA(36000)
            ' The second block of the file. It takes the DXF counts and tables from slot 0 upward,
            ' the optional weight block at 20299 to 22585, and the structural settings from 34000
            ' to 35628, with 35999 as the last slot written.
            Dim zDATA(36000)
            ' The third block of the file. Only the four result tables are copied into it, at 0 to
            ' 3172, 3200 to 6372, 6400 to 9572 and 9600 to 12772. Every other slot stays unset.
            Dim KekkaDATA(36000)
            ' Errorchk takes the first line of ka5work.DAT each time that file is read. DXFDATA
            ' ends up holding the bare file name used for the staging copy. PassChk records which
            ' licence route last succeeded, and the later re-checks run only while it is
            ' non-empty.
            Dim Errorchk, DXFDATA, PassChk As String
            ' Receives the third line of ka5work.DAT each time the file is read, and is compared
            ' with Datechk by calendar day.
            Dim tdate As Date
            ' Scratch string reused for the registry settings, the registry key values and the
            ' result of Dir on the destination path.
            Dim osyosya As String

            ' DXFDATA stays empty unless FileChk is 200, because only that case splits the chosen
            ' path into folder and file name.
            DXFDATA = ""
            ' PassChk must start empty. The re-checks near the end test it for non-empty, so they
            ' run only when a licence block in this same call has set it.
            PassChk = ""
            ' The wait cursor stays up while the arrays are filled and written, and is set back to
            ' Default just before the normal return at the end.
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            '倒壊解析用
            '倒壊解析用データ

            GoTo AAA1

' Reached only from AAA1, after the ten HozonkakuninChk values have been cleared.
AAA2:

            ' When PTypeChk is 1, control jumps to AAA3 and the method returns without filling or
            ' writing anything.
            If Not PTypeChk = 1 Then ' -------PTypeChk = 1(体験版)ではない

                'パスワードのチェック
BBB1:

                '読み込み開始
                If Not Dir(Application.StartupPath & "\Ka5HspCk2.exe") = "" Or _
                Not Dir(Application.StartupPath & "\Ka5HspCk1.exe") = "" Or _
                Not Dir(Application.StartupPath & "\Ka5HspCk3.exe") = "" Then


                    ' ka5work.DAT is read as three lines in a fixed order: a mode label, USBID,
                    ' and a date.
                    If Not Dir(TempPath & "ka5work.DAT") = "" Then

                        ' Reached only when at least one of the three helper executables is in the
                        ' startup folder and ka5work.DAT exists in TempPath. With no helper
                        ' present, the registry route in the Else branch runs instead. fileNO is
                        ' not declared here, so the file number is held in shared state.
                        fileNO = FreeFile()

                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)

                        ' The label read here selects which helper process must be running and
                        ' which PTypeChk value is assigned. A label matching none of the three
                        ' sends control to the Me.Close in the final Else.
                        Errorchk = LineInput(fileNO)
                        ' USBID is not declared locally, so the second line is kept in shared
                        ' state after the method returns.
                        USBID = LineInput(fileNO)
                        ' With Option Strict Off, the line is converted to a Date. A line that
                        ' cannot be parsed as a date throws here.
                        tdate = LineInput(fileNO)

                        ' Closed before the process scan, so the work file is not held open while
                        ' the loop runs.
                        FileClose(fileNO)

                        ' Each label pairs with one process and one value: "一般壁量計算" with Ka5HspCk1
                        ' and 2789100, "一般壁量計算Pro" with Ka5HspCk3 and 2789200, and "性能表示計算" with
                        ' Ka5HspCk2 and 3780268.
                        If Errorchk = "一般壁量計算" Then

                            ' ProcessName carries no ".exe" extension, so it is compared against
                            ' the bare name.
                            For Each p As Process In Process.GetProcesses()
                                ' The name comparison uses = on strings, which is case-sensitive
                                ' under the default Option Compare Binary. A process listed under
                                ' a differently cased name does not match.
                                If p.ProcessName = "Ka5HspCk1" Then

                                    ' The absolute day difference must be 0, so Datechk and tdate
                                    ' must fall on the same calendar day. A one-day gap gives 1
                                    ' and fails.
                                    If Math.Abs(DateDiff("d", Datechk, tdate)) < 1 Then
                                        ' PTypeChk takes the value paired with this label.
                                        ' Together with PassChk = "取得", it is what the repeated
                                        ' gate conditions during the fill test.
                                        PTypeChk = 2789100
                                    Else
                                        ' Me.Close does not leave this method. After it returns,
                                        ' the statements that follow still run, so PassChk and the
                                        ' ten values below are set even when the date test fails.
                                        Me.Close()
                                    End If

                                    ' "取得" is the PassChk value that the first half of the gate
                                    ' condition requires. The registry route sets "特定" for the
                                    ' second half instead.
                                    PassChk = "取得"
                                    ' These ten assignments, repeated in every successful branch,
                                    ' are what the ten checks after this block compare against.
                                    ' They are set in a different order from the checks, which
                                    ' makes no difference since every one is tested.
                                    HozonkakuninChk4 = 29
                                    HozonkakuninChk7 = 12
                                    HozonkakuninChk5 = 47
                                    HozonkakuninChk1 = 38
                                    HozonkakuninChk6 = 33
                                    HozonkakuninChk8 = 76
                                    HozonkakuninChk3 = 15
                                    HozonkakuninChk2 = 98
                                    HozonkakuninChk9 = 82
                                    HozonkakuninChk0 = 66
                                    ' The GoTo skips the Me.Close that follows the loop; that
                                    ' close runs only when no matching process was found.
                                    GoTo PROCOK1
                                End If
                            Next p

                            ' Reached only when the loop finds no Ka5HspCk1 process. PTypeChk and
                            ' PassChk are left unchanged and the ten values keep the 0 set at
                            ' AAA1, so the first of the ten checks returns from the method.
                            Me.Close()
' Shared landing point for a successful match. It leaves the If/ElseIf chain with the values set
' inside the loop.
PROCOK1:

                        ElseIf Errorchk = "一般壁量計算Pro" Then

                            For Each p As Process In Process.GetProcesses()
                                ' Same pattern as the first label, for the "Pro" label and the
                                ' Ka5HspCk3 process.
                                If p.ProcessName = "Ka5HspCk3" Then

                                    If Math.Abs(DateDiff("d", Datechk, tdate)) < 1 Then
                                        ' Value paired with "一般壁量計算Pro". It is one of the four
                                        ' PTypeChk values for which the optional weight block in
                                        ' zDATA is filled.
                                        PTypeChk = 2789200
                                    Else
                                        Me.Close()
                                    End If

                                    PassChk = "取得"
                                    HozonkakuninChk4 = 29
                                    HozonkakuninChk7 = 12
                                    HozonkakuninChk5 = 47
                                    HozonkakuninChk1 = 38
                                    HozonkakuninChk6 = 33
                                    HozonkakuninChk8 = 76
                                    HozonkakuninChk3 = 15
                                    HozonkakuninChk2 = 98
                                    HozonkakuninChk9 = 82
                                    HozonkakuninChk0 = 66
                                    GoTo PROCOK2
                                End If
                            Next p

                            ' No Ka5HspCk3 process was found, so the ten values stay 0 and the
                            ' checks after this block return without writing.
                            Me.Close()
PROCOK2:

                        ElseIf Errorchk = "性能表示計算" Then

                            For Each p As Process In Process.GetProcesses()
                                ' Same pattern again, for "性能表示計算" and the Ka5HspCk2 process.
                                If p.ProcessName = "Ka5HspCk2" Then

                                    If Math.Abs(DateDiff("d", Datechk, tdate)) < 1 Then
                                        ' 3780268 satisfies the first gate group on its own,
                                        ' without the TaiSinTokyu and TaiHuTokyu tests, as long as
                                        ' PassChk is "取得".
                                        PTypeChk = 3780268
                                    Else
                                        Me.Close()
                                    End If

                                    PassChk = "取得"
                                    HozonkakuninChk4 = 29
                                    HozonkakuninChk7 = 12
                                    HozonkakuninChk5 = 47
                                    HozonkakuninChk1 = 38
                                    HozonkakuninChk6 = 33
                                    HozonkakuninChk8 = 76
                                    HozonkakuninChk3 = 15
                                    HozonkakuninChk2 = 98
                                    HozonkakuninChk9 = 82
                                    HozonkakuninChk0 = 66
                                    GoTo PROCOK3
                                End If
                            Next p

                            ' No Ka5HspCk2 process was found. As with the other two labels, the
                            ' ten values stay at 0.
                            Me.Close()
PROCOK3:

                        Else
                            ' The first line matched none of the three labels. The ten values stay
                            ' 0, so the method returns at the first check.
                            Me.Close()

                        End If

                    Else


                        ' A helper executable exists but ka5work.DAT is missing. The ten values
                        ' stay 0 and the method returns at the first check.
                        Me.Close()

                    End If
                Else

                    ' GetSetting returns "" when the entry is absent. A non-empty value must be
                    ' valid Base64, or FromBase64String throws.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    'デコード
                    If PASSWORD1 = "" Then

                    Else
                        ' bytes is scoped to this Else block, so each registry route declares its
                        ' own copy.
                        Dim bytes As Byte() = _
                         System.Convert.FromBase64String(PASSWORD1)

                        'バイト型配列を文字列にデコード
                        PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes)
                    End If

                    ' Cleared first because Time_PASSWORD1 is shared state. If Ktsc01 is skipped,
                    ' the later pieces are appended, and without this reset they would join
                    ' whatever an earlier call left.
                    Time_PASSWORD1(0) = ""
                    ' Only 4-character values are used, and Mid$(s, 2, 2) takes their middle two
                    ' characters; for example "abcd" gives "bc". With all four present the result
                    ' is 8 characters. Any value that is missing or of another length is skipped,
                    ' which shortens the result.
                    osyosya = GetSetting("CyveVan", "Settei", "Ktsc01")
                    ' An absent setting has length 0, so a missing Ktsc01 is skipped and the next
                    ' piece becomes the first.
                    If Len(osyosya) = 4 Then


                        Time_PASSWORD1(0) = Mid$(osyosya, 2, 2)

                    End If

                    ' For example, if Ktsc01 gives "bc" and Ktsc02 is "wxyz", the value becomes
                    ' "bcxy".
                    osyosya = GetSetting("CyveVan", "Settei", "Ktsc02")
                    If Len(osyosya) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(osyosya, 2, 2)

                    End If

                    osyosya = GetSetting("CyveVan", "Settei", "Ktsc03")
                    If Len(osyosya) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(osyosya, 2, 2)

                    End If

                    osyosya = GetSetting("CyveVan", "Settei", "Ktsc04")
                    If Len(osyosya) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(osyosya, 2, 2)

                    End If

                    ' Built the same way as Time_PASSWORD1(0), but from ProNo01 to ProNo04 under
                    ' the key named by abhKbPw.
                    Time_PASSWORD1(3) = ""
                    ' Starts at the HKEY_CURRENT_USER root. OpenSubKey with one argument opens the
                    ' subkey read-only.
                    Dim reg As RegistryKey = Registry.CurrentUser

                    ' 1.2. 開く
                    reg = reg.OpenSubKey(abhKbPw)

                    ' Reset so that, when the key is absent, it stays empty instead of keeping a
                    ' value from an earlier call.
                    Time_PASSWORD1(2) = ""


                    ' PassChk is set before the key's existence is tested, so this route marks it
                    ' "特定" even when the key is absent.
                    PassChk = "特定"
                    ' OpenSubKey returns Nothing when the key is absent; Time_PASSWORD1(2) and (3)
                    ' then stay empty. A missing value reads as Nothing, and Len(Nothing) is 0, so
                    ' it is skipped.
                    If Not reg Is Nothing Then
                        ' GetValue returns Object. With Option Strict Off, the value is converted
                        ' to String on assignment.
                        osyosya = reg.GetValue("ProNo01")
                        If Len(osyosya) = 4 Then
                            ' Assigned rather than appended, so ProNo01 replaces the empty start.
                            ' If ProNo01 is skipped, ProNo02 is appended to the empty string
                            ' instead.
                            Time_PASSWORD1(3) = Mid$(osyosya, 2, 2)
                        End If
                        osyosya = reg.GetValue("ProNo02")
                        If Len(osyosya) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(osyosya, 2, 2)
                        End If
                        osyosya = reg.GetValue("ProNo03")
                        If Len(osyosya) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(osyosya, 2, 2)
                        End If
                        osyosya = reg.GetValue("ProNo04")
                        If Len(osyosya) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(osyosya, 2, 2)
                        End If
                        ' The three values are joined with "-"; for example "A", "B" and "C" give
                        ' "A-B-C".
                        Time_PASSWORD1(2) = reg.GetValue("ProNo08")
                        ' A missing ProNo09 reads as Nothing and joins as an empty string, so "A",
                        ' a missing value and "C" give "A--C".
                        osyosya = reg.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & osyosya

                        osyosya = reg.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & osyosya

                    End If

                    ' On this route the ten values are set whether or not a password was found.
                    ' The ten checks below therefore pass, and the PTypeChk = 1 test is what
                    ' decides.
                    HozonkakuninChk4 = 29
                    HozonkakuninChk7 = 12
                    HozonkakuninChk5 = 47
                    HozonkakuninChk1 = 38
                    HozonkakuninChk6 = 33
                    HozonkakuninChk8 = 76
                    HozonkakuninChk3 = 15
                    HozonkakuninChk2 = 98
                    HozonkakuninChk9 = 82
                    HozonkakuninChk0 = 66

                    ' PTypeChk is set to 1 before PasswordCHK15 runs. It stays 1 unless that call
                    ' changes it, and the PTypeChk = 1 test after this block acts on the result.
                    PTypeChk = 1
                    ' With no stored password, PasswordCHK15 is skipped and PTypeChk stays 1.
                    If Not PASSWORD1 = "" Then
                        PasswordCHK15()
                    End If

                End If
            Else
                ' PTypeChk was already 1 on entry, so the whole method returns through AAA3 with
                ' no fill and no write.
                GoTo AAA3
            End If


            ' Close does not end the method. With PTypeChk still 1, the checks and the fill still
            ' run, but the first re-check after the fill jumps to AAA3, so no file is written.
            If PTypeChk = 1 Then

                Me.Close()
            End If
            ' All ten values must equal what the licence block assigns. Any mismatch returns
            ' before any array slot is filled or any file is written.
            If HozonkakuninChk6 = 33 Then

            Else

                ' First of the ten checks. Their order differs from the assignment order, and any
                ' single mismatch is enough to return.
                Exit Sub

            End If

            If HozonkakuninChk3 = 15 Then

            Else

                Exit Sub

            End If
            If HozonkakuninChk5 = 47 Then

            Else

                Exit Sub

            End If

            If HozonkakuninChk7 = 12 Then

            Else

                Exit Sub

            End If

            If HozonkakuninChk2 = 98 Then

            Else

                Exit Sub

            End If

            If HozonkakuninChk4 = 29 Then

            Else

                Exit Sub

            End If
            If HozonkakuninChk9 = 82 Then

            Else

                Exit Sub

            End If
            If HozonkakuninChk8 = 76 Then

            Else

                Exit Sub

            End If
            If HozonkakuninChk0 = 66 Then

            Else

                Exit Sub

            End If
            If HozonkakuninChk1 = 38 Then

            Else

                Exit Sub

            End If
            ' The header slots 0, 1, 5 and 6 are filled only when FileChk is 200. Every other slot
            ' below is filled whatever FileChk is.
            If FileChk = 10 Then
                '上部構造計算書にセーブ

            ElseIf FileChk = 200 Then
                '実行委員会にファイルを書き込む


                iDATA(0) = "壁Ｃｈｅｃｋ５倒壊解析"

                'データ変換



                iDATA(1) = VERSION

                ' Slots 2 to 4 and 7 of iDATA are not assigned anywhere in this method, so they
                ' stay unset in every file.
                iDATA(5) = "sample_user"

                iDATA(6) = "Copyright(C) Sample_Author"

            End If
            '倒壊解析用

            iDATA(8) = Komoku(10)

            '倒壊解析以外でパスワードをかけた時のみセット

            If (((PTypeChk = 2789100 Or PTypeChk = 2789200) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 3780268) And PassChk = "取得" Or _
                (((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 1681963370) And PassChk = "特定" _
                Then
            Else
                ' The gate only calls Me.Close and skips nothing. iDATA(9) and every later slot
                ' are still filled when the condition is false.
                Me.Close()
            End If

            ' Komoku(11) goes to slot 9, right after Komoku(10) in slot 8.
            iDATA(9) = Komoku(11)


            ' ccc and ddd serve as counters for every loop below, including the path-splitting
            ' loop in Case 200.
            Dim ccc, ddd As Integer

            ' Komoku(0) to Komoku(9) go to slots 10 to 19. Komoku(10) and Komoku(11) sit before
            ' them, in slots 8 and 9.
            For ccc = 0 To 9
                ' For example, Komoku(0) lands in slot 10 and Komoku(9) in slot 19. Slot 20 is not
                ' assigned anywhere in this method.
                iDATA(ccc + 10) = Komoku(ccc)

            Next ccc

            '解析の警告表示用
            '東大式でもセット
            iDATA(21) = YaneSyurui ' 屋根の種類
            ' Slots 21 to 25 take the shared values as they are, with no conversion.
            iDATA(22) = Kaidate ' 屋根軸組及び仕上げ
            iDATA(23) = JibanSyurui ' 基礎の形状
            '「０：ベタ基礎」
            '「１：布基礎」
            iDATA(24) = JibanBairitu ' 基礎の形状

            iDATA(25) = HuatuRyoku ' 付圧率

            ' And binds tighter than Or, so this reads as (first group And PassChk = "取得") Or
            ' (second group And PassChk = "特定"). PassChk must therefore match the branch that set
            ' it. The same condition is repeated throughout the build.
            If (((PTypeChk = 2789100 Or PTypeChk = 2789200) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 3780268) And PassChk = "取得" Or _
                (((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 1681963370) And PassChk = "特定" _
                Then
            Else
                ' Same gate as before, repeated between groups of slots. A false result calls
                ' Me.Close and the filling continues.
                Me.Close()
            End If
            '倒壊解析用
            iDATA(26) = LineCount ' ライン数
            ' The tables copied further down use fixed loop bounds, not these counts, so every row
            ' up to each bound is written whatever the counts hold.
            iDATA(27) = Kaku4Count ' コーナーの数

            iDATA(28) = SinCount ' 柱の数

            If (((PTypeChk = 2789100 Or PTypeChk = 2789200) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 3780268) And PassChk = "取得" Or _
                (((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 1681963370) And PassChk = "特定" _
                Then
            Else
                Me.Close()
            End If

            ' Slots 29 to 32 take four more shared values unchanged.
            iDATA(29) = XSinCount ' 壁の内法寸法がセットされているＸ軸の数
            iDATA(30) = YSinCount ' 壁の内法寸法がセットされているＹ軸の数
            iDATA(31) = GRID 'グリッド線間隔
            iDATA(32) = MensekiCHK '階数
            '倒壊解析以外でパスワードをかけた時のみセット

            If (((PTypeChk = 2789100 Or PTypeChk = 2789200) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 3780268) And PassChk = "取得" Or _
                (((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 1681963370) And PassChk = "特定" _
                Then
            Else
                Me.Close()
            End If
            ' Slots 33 and 34 are copied unchanged. The flag in slot 35 is converted below.
            iDATA(33) = KyoyoHensinRitu '許容変形率

            iDATA(34) = JusokuCount '重塁の数
            ' The Boolean is stored as 1 or 0 here, while KanaKanriCHK in slot 41 is stored as it
            ' is.
            If JusokuChk = True Then
                ' The Boolean JusokuChk becomes 1 here and 0 in the Else branch.
                iDATA(35) = 1 '重塁あり:1とする
            Else
                iDATA(35) = 0
            End If

            ' Slot 36 takes OmomiChk unchanged.
            iDATA(36) = OmomiChk '重み付け有無

            If (((PTypeChk = 2789100 Or PTypeChk = 2789200) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 3780268) And PassChk = "取得" Or _
                (((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 1681963370) And PassChk = "特定" _
                Then
            Else
                Me.Close()
            End If
            ' Eleven fields joined with ";" in this exact order. The reader takes them by
            ' position, so inserting a field shifts every later one.
            iDATA(37) = TaiSinTokyu & ";" & TiikiKeisu & ";" & TasetuTiku & ";" & SekisetuHukasa & _
                ";" & TaiSinKabeRyo(0) & ";" & TaiSinKabeRyo(1) & ";" & TaiSinKabeRyo(2) & ";" & TaiSinKabeRyo(3) & _
                ";" & TaiHuTokyu & ";" & KijunHusoku & ";" & TaiHuKabeRyo '倒壊検討

            '倒壊解析用

            iDATA(38) = YukaGoseiCount
            ' Slots 38 and 39 take two counts unchanged.
            iDATA(39) = YukaKukakuCount

            ' Only YaneYukaJuryo(1) to (3) go here; elements 4 to 7 go to zDATA(35510).
            iDATA(40) = YaneYukaJuryo(1) & ";" & YaneYukaJuryo(2) & ";" & YaneYukaJuryo(3)

            ' Stored unconverted, so slot 41 holds whatever type KanaKanriCHK has.
            iDATA(41) = KanaKanriCHK

            '倒壊解析用の警告計算用データ
            If KanaKanriCHK = True Then
                ' Eleven values taken from Kanamono or from Kanamono1 depending on KanaKanriCHK.
                ' That flag is stored in slot 41, so the reader can tell which set it received.
                iDATA(42) = Kanamono(0) & ";" & Kanamono(1) & ";" & Kanamono(2) & ";" & Kanamono(3) & ";" & Kanamono(4) & ";" & Kanamono(5) & ";" & Kanamono(6) & ";" & Kanamono(7) & ";" & Kanamono(8) & ";" & Kanamono(9) & ";" & Kanamono(10)
            Else
                ' Eleven values from Kanamono1, element 0 first. The ten ";" separators give
                ' eleven fields in the order the reader expects.
                iDATA(42) = Kanamono1(0) & ";" & Kanamono1(1) & ";" & Kanamono1(2) & ";" & Kanamono1(3) & ";" & Kanamono1(4) & ";" & Kanamono1(5) & ";" & Kanamono1(6) & ";" & Kanamono1(7) & ";" & Kanamono1(8) & ";" & Kanamono1(9) & ";" & Kanamono1(10)
            End If


            ' Slot 43 joins three heights and slot 44 joins seven, each with ";" and with element
            ' 0 first.
            iDATA(43) = UtinoriTakasa(0) & ";" & UtinoriTakasa(1) & ";" & UtinoriTakasa(2)

            iDATA(44) = JUNTAITakasa(0) & ";" & JUNTAITakasa(1) & ";" & JUNTAITakasa(2) & ";" & JUNTAITakasa(3) _
                        & ";" & JUNTAITakasa(4) & ";" & JUNTAITakasa(5) & ";" & JUNTAITakasa(6)

            ' Twelve values in row-major order: (0,0), (0,1), (1,0) and so on up to (5,1).
            iDATA(45) = MenZaiSeino(0, 0) & ";" & MenZaiSeino(0, 1) & ";" & MenZaiSeino(1, 0) & _
                ";" & MenZaiSeino(1, 1) & ";" & MenZaiSeino(2, 0) & ";" & MenZaiSeino(2, 1) & _
                ";" & MenZaiSeino(3, 0) & ";" & MenZaiSeino(3, 1) & ";" & MenZaiSeino(4, 0) & _
                ";" & MenZaiSeino(4, 1) & ";" & MenZaiSeino(5, 0) & ";" & MenZaiSeino(5, 1)

            '解析の警告表示用
            iDATA(46) = TutinuriKABEChk

            If (((PTypeChk = 2789100 Or PTypeChk = 2789200) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 3780268) And PassChk = "取得" Or _
                (((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 1681963370) And PassChk = "特定" _
                Then
            Else
                Me.Close()
            End If


            '屋根小屋裏仕様 0:置き 1:なし

            iDATA(47) = YaneKobai

            '倒壊解析用

            If (((PTypeChk = 2789100 Or PTypeChk = 2789200) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 3780268) And PassChk = "取得" Or _
                (((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 1681963370) And PassChk = "特定" _
                Then
            Else
                Me.Close()
            End If

            ' Slots 47 to 50 take the selection codes as stored, with no conversion.
            iDATA(48) = NSUJIKAICHK '0:１教科書方式　1：２教科書式

            iDATA(49) = TantyuKeisanCHK '0：柱脚柱頭接合　１：柱脚接合のみ　2：柱のみ


            '倒壊解析用

            If (((PTypeChk = 2789100 Or PTypeChk = 2789200) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 3780268) And PassChk = "取得" Or _
                (((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 1681963370) And PassChk = "特定" _
                Then
            Else
                Me.Close()
            End If

            iDATA(50) = Miman900Chk '1800以下でよいか？：あたらしい種別（寸法120以下、筋かいは必ず厚45）



            '倒壊解析用

            If (((PTypeChk = 2789100 Or PTypeChk = 2789200) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 3780268) And PassChk = "取得" Or _
                (((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 1681963370) And PassChk = "特定" _
                Then
            Else
                Me.Close()
            End If


            ' KakuSunpo rows use a stride of 10, giving slots 51-54, 61-64 and 71-74. Slots 57-59
            ' below fall in the gap between the first two rows, so they do not clash.
            For ccc = 0 To 2

                For ddd = 0 To 3
                    ' For example, KakuSunpo(1, 2) goes to 51 + 10 + 2 = 63, and KakuSunpo(2, 3)
                    ' goes to 74.
                    iDATA(51 + ccc * 10 + ddd) = KakuSunpo(ccc, ddd)

                Next ddd
            Next ccc
            iDATA(57) = KaiTakasa(0) '階高さ1
            iDATA(58) = KaiTakasa(1) '階高さ2
            iDATA(59) = KaiTakasa(2) '階高さ3
            '変動有りセット

            If (((PTypeChk = 2789100 Or PTypeChk = 2789200) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 3780268) And PassChk = "取得" Or _
                (((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 1681963370) And PassChk = "特定" _
                Then
            Else
                Me.Close()
            End If

            ' Only elements 1 to 3 are exported, into slots 81-83 and 91-93; element 0 is not
            ' written.
            For ccc = 0 To 2
                ' For example, MitukeMensekiX(1) goes to slot 81 and MitukeMensekiY(3) to slot 93.
                ' Slots 84 to 90 stay unset.
                iDATA(81 + ccc) = MitukeMensekiX(ccc + 1) '見付面積X
                iDATA(91 + ccc) = MitukeMensekiY(ccc + 1) '見付面積Y

            Next ccc

            For ccc = 0 To 2
                ' JisinRyoku(1) to (3) go to slots 101 to 103. Element 0 is skipped here as well.
                iDATA(101 + ccc) = JisinRyoku(ccc + 1) '地震力
            Next ccc
            ' Sixteen values at a stride of 4, filling slots 111 to 126.
            For ccc = 0 To 3
                For ddd = 0 To 3
                    ' For example, TakakuMenseki(2, 3) goes to 111 + 8 + 3 = 122.
                    iDATA(111 + ccc * 4 + ddd) = TakakuMenseki(ccc, ddd)

                Next ddd
            Next ccc
            ' The five pair blocks below all use a stride of 2 and fill 131-138, 141-148, 151-158,
            ' 161-168 and 171-178.
            For ccc = 0 To 3
                For ddd = 0 To 1
                    ' For example, HituyoKabe1P4X(3, 1) goes to 131 + 6 + 1 = 138, the last slot
                    ' of its block. Slots 139 and 140 stay unset.
                    iDATA(131 + ccc * 2 + ddd) = HituyoKabe1P4X(ccc, ddd)

                Next ddd
            Next ccc
            For ccc = 0 To 3
                For ddd = 0 To 1
                    ' HituyoKabe1P4Y(0, 0) starts at 141, ten slots after the start of the X
                    ' block.
                    iDATA(141 + ccc * 2 + ddd) = HituyoKabe1P4Y(ccc, ddd)

                Next ddd
            Next ccc

            For ccc = 0 To 3
                For ddd = 0 To 1
                    ' For example, JusokuRituX(2, 0) goes to 151 + 4 = 155.
                    iDATA(151 + ccc * 2 + ddd) = JusokuRituX(ccc, ddd) '重塁率(横)
                Next ddd
            Next ccc

            For ccc = 0 To 3
                For ddd = 0 To 1
                    iDATA(161 + ccc * 2 + ddd) = JusokuRituY(ccc, ddd) '重塁率(縦)
                Next ddd
            Next ccc

            For ccc = 0 To 3
                For ddd = 0 To 1
                    ' JusokuKabeRitu ends at 178. Slots 179 to 199 stay unset before CadData
                    ' begins at 200.
                    iDATA(171 + ccc * 2 + ddd) = JusokuKabeRitu(ccc, ddd)
                Next ddd
            Next ccc

            ' DoEvents lets the form handle pending messages between the large copy loops, so
            ' event handlers can run partway through this method.
            Application.DoEvents()
            ' Rows 1 to 1000 fill slots 200 to 20195. Each row has a stride of 20 but only 16
            ' columns, so 4 slots per row stay empty. Row 0 is not written.
            For ccc = 1 To 1000
                For ddd = 0 To 15
                    ' For example, CadData(2, 5) goes to 180 + 40 + 5 = 225. Slots 216 to 219 are
                    ' the gap after row 1.
                    iDATA(180 + ccc * 20 + ddd) = CadData(ccc, ddd)
                Next ddd
            Next ccc
            ' Each DoEvents sits between two large loops, so the window stays responsive during
            ' the copy.
            Application.DoEvents()
            ' Columns 0 to 19 of rows 1 to 100 fill slots 22000 to 23999 with no gaps.
            For ccc = 1 To 100
                For ddd = 0 To 19
                    ' For example, SinData(2, 0) goes to 21980 + 40 = 22020. Slots 20196 to 21999
                    ' and 24000 to 25019 stay unset around this range.
                    iDATA(21980 + ccc * 20 + ddd) = SinData(ccc, ddd)
                Next ddd
            Next ccc
            Application.DoEvents()
            ' Rows 1 to 200, columns 0 to 10, land at 25020 up to 29010, with a stride of 20.
            For ccc = 1 To 200
                For ddd = 0 To 10
                    ' Each row uses 11 of its 20 slots. For example, JusokuData(1, 10) goes to
                    ' 25030, and slots 25031 to 25039 stay unset.
                    iDATA(25000 + ccc * 20 + ddd) = JusokuData(ccc, ddd)
                Next ddd
            Next ccc
            Application.DoEvents()
            ' Columns 20 to 29 use a stride of 10 plus the column number, which makes the rows
            ' contiguous. For example, row 1 column 20 is slot 30030 and row 2 column 20 is slot
            ' 30040; the range ends at 31029.
            For ccc = 1 To 100
                For ddd = 20 To 29
                    ' Columns 0 to 19 of SinData went to 22000 upward, so this loop adds columns
                    ' 20 to 29 in a separate range.
                    iDATA(30000 + ccc * 10 + ddd) = SinData(ccc, ddd)
                Next ddd
            Next ccc
            Application.DoEvents()
            ' Each DXF header is a count followed by two width and two height values: slots 0 to 4
            ' for X and 10 to 14 for Y.
            zDATA(0) = DxfDataXcount

            If (((PTypeChk = 2789100 Or PTypeChk = 2789200) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 3780268) And PassChk = "取得" Or _
                (((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 1681963370) And PassChk = "特定" _
                Then
            Else
                Me.Close()
            End If
            zDATA(1) = DxfWidthX(0)
            zDATA(2) = DxfWidthX(1)


            zDATA(3) = DxfHeightX(0)
            zDATA(4) = DxfHeightX(1)

            zDATA(10) = DxfDataYcount

            '変動なし


            If (((PTypeChk = 2789100 Or PTypeChk = 2789200) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 3780268) And PassChk = "取得" Or _
                (((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 1681963370) And PassChk = "特定" _
                Then
            Else
                Me.Close()
            End If


            zDATA(11) = DxfWidthY(0)
            zDATA(12) = DxfWidthY(1)

            zDATA(13) = DxfHeightY(0)
            zDATA(14) = DxfHeightY(1)

            '変動なし

            If (((PTypeChk = 2789100 Or PTypeChk = 2789200) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 3780268) And PassChk = "取得" Or _
                (((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 1681963370) And PassChk = "特定" _
                Then
            Else
                Me.Close()
            End If

            '倒壊でのGET

            For ccc = 1 To 1000

                ' DxfDataX fills 110 to 10109 and DxfDataY fills 10210 to 20209. Row 0 of each is
                ' not written.
                For ddd = 0 To 9
                    ' For example, DxfDataX(5, 3) goes to 100 + 50 + 3 = 153, and DxfDataY(5, 3)
                    ' goes to 10253.
                    zDATA(100 + ccc * 10 + ddd) = DxfDataX(ccc, ddd)
                    zDATA(10200 + ccc * 10 + ddd) = DxfDataY(ccc, ddd)

                Next ddd
            Next ccc

            ' The block from 20299 to 22585 is filled only for these four PTypeChk values.
            If PTypeChk = 2789200 Or PTypeChk = 3780268 Or _
               PTypeChk = 1986350000 Or PTypeChk = 1681963370 Then

                ' When both counts are 0, slot 20299 and every slot through 22585 stay unset. A
                ' value of 1 in 20299 tells the reader that the block is present.
                If MensekiCount > 0 Or KabetyoCount > 0 Then

                    zDATA(20299) = 1

                    ' Rows 0 to 100 are written, giving 20300-21309 and 21400-22409.
                    For ccc = 0 To 100
                        For ddd = 0 To 9

                            ' All 101 rows of both tables are copied whatever the counts hold. The
                            ' counts are stored separately at 22415 and 22417.
                            zDATA(20300 + ccc * 10 + ddd) = MensekiData(ccc, ddd)
                            zDATA(21400 + ccc * 10 + ddd) = KabetyoData(ccc, ddd)

                        Next ddd
                    Next ccc

                    ' Slots 22410 to 22414 and 22418 to 22419 stay unset between the tables and
                    ' the counts.
                    zDATA(22415) = MensekiCount
                    zDATA(22416) = KobetuMensekiCount
                    zDATA(22417) = KabetyoCount

                    ' The radio buttons ending in 1 to 4 map to codes 1 to 4, and the one ending
                    ' in 0 maps to 5. If no button in a group is checked, its slot stays unset.
                    If Radio屋根仕上11.Checked = True Then
                        ' The chain stops at the first checked button, tested in the order of
                        ' names ending 1, 2, 3, 4 and then 0.
                        zDATA(22420) = 1
                    ElseIf Radio屋根仕上12.Checked = True Then
                        zDATA(22420) = 2
                    ElseIf Radio屋根仕上13.Checked = True Then
                        zDATA(22420) = 3
                    ElseIf Radio屋根仕上14.Checked = True Then
                        zDATA(22420) = 4
                    ElseIf Radio屋根仕上10.Checked = True Then
                        zDATA(22420) = 5
                    End If
                    ' Same codes for the group whose names end in 2x, stored in the next slot,
                    ' 22421.
                    If Radio屋根仕上21.Checked = True Then
                        zDATA(22421) = 1
                    ElseIf Radio屋根仕上22.Checked = True Then
                        zDATA(22421) = 2
                    ElseIf Radio屋根仕上23.Checked = True Then
                        zDATA(22421) = 3
                    ElseIf Radio屋根仕上24.Checked = True Then
                        zDATA(22421) = 4
                    ElseIf Radio屋根仕上20.Checked = True Then
                        zDATA(22421) = 5
                    End If

                    ' The 屋根勾配 groups follow the same 1 to 5 scheme as the 屋根仕上 groups, in 22422
                    ' and 22423.
                    If Radio屋根勾配11.Checked = True Then
                        zDATA(22422) = 1
                    ElseIf Radio屋根勾配12.Checked = True Then
                        zDATA(22422) = 2
                    ElseIf Radio屋根勾配13.Checked = True Then
                        zDATA(22422) = 3
                    ElseIf Radio屋根勾配14.Checked = True Then
                        zDATA(22422) = 4
                    ElseIf Radio屋根勾配10.Checked = True Then
                        zDATA(22422) = 5
                    End If
                    If Radio屋根勾配21.Checked = True Then
                        zDATA(22423) = 1
                    ElseIf Radio屋根勾配22.Checked = True Then
                        zDATA(22423) = 2
                    ElseIf Radio屋根勾配23.Checked = True Then
                        zDATA(22423) = 3
                    ElseIf Radio屋根勾配24.Checked = True Then
                        zDATA(22423) = 4
                    ElseIf Radio屋根勾配20.Checked = True Then
                        zDATA(22423) = 5
                    End If

                    ' For 軒の出 the numbering is shifted: the button ending in 0 maps to 1 and the
                    ' one ending in 4 maps to 5.
                    If Radio軒の出10.Checked = True Then
                        zDATA(22424) = 1
                    ElseIf Radio軒の出11.Checked = True Then
                        zDATA(22424) = 2
                    ElseIf Radio軒の出12.Checked = True Then
                        zDATA(22424) = 3
                    ElseIf Radio軒の出13.Checked = True Then
                        zDATA(22424) = 4
                    ElseIf Radio軒の出14.Checked = True Then
                        zDATA(22424) = 5
                    End If
                    ' Same shifted numbering for the 2x group of 軒の出, stored in 22425.
                    If Radio軒の出20.Checked = True Then
                        zDATA(22425) = 1
                    ElseIf Radio軒の出21.Checked = True Then
                        zDATA(22425) = 2
                    ElseIf Radio軒の出22.Checked = True Then
                        zDATA(22425) = 3
                    ElseIf Radio軒の出23.Checked = True Then
                        zDATA(22425) = 4
                    ElseIf Radio軒の出24.Checked = True Then
                        zDATA(22425) = 5
                    End If

                    ' The outer-wall groups have four codes, and the button ending in 0 maps to 4.
                    If Radio外壁仕上11.Checked = True Then
                        zDATA(22426) = 1
                    ElseIf Radio外壁仕上12.Checked = True Then
                        zDATA(22426) = 2
                    ElseIf Radio外壁仕上13.Checked = True Then
                        zDATA(22426) = 3
                    ElseIf Radio外壁仕上10.Checked = True Then
                        zDATA(22426) = 4
                    End If
                    If Radio外壁仕上21.Checked = True Then
                        zDATA(22427) = 1
                    ElseIf Radio外壁仕上22.Checked = True Then
                        zDATA(22427) = 2
                    ElseIf Radio外壁仕上23.Checked = True Then
                        zDATA(22427) = 3
                    ElseIf Radio外壁仕上20.Checked = True Then
                        zDATA(22427) = 4
                    End If

                    ' The inner-wall and floor groups have three codes, and the button ending in 0
                    ' maps to 3.
                    If Radio内壁仕上11.Checked = True Then
                        zDATA(22428) = 1
                    ElseIf Radio内壁仕上12.Checked = True Then
                        zDATA(22428) = 2
                    ElseIf Radio内壁仕上10.Checked = True Then
                        zDATA(22428) = 3
                    End If
                    If Radio内壁仕上21.Checked = True Then
                        zDATA(22429) = 1
                    ElseIf Radio内壁仕上22.Checked = True Then
                        zDATA(22429) = 2
                    ElseIf Radio内壁仕上20.Checked = True Then
                        zDATA(22429) = 3
                    End If

                    If Radio床仕上11.Checked = True Then
                        zDATA(22430) = 1
                    ElseIf Radio床仕上12.Checked = True Then
                        zDATA(22430) = 2
                    ElseIf Radio床仕上10.Checked = True Then
                        zDATA(22430) = 3
                    End If
                    If Radio床仕上21.Checked = True Then
                        zDATA(22431) = 1
                    ElseIf Radio床仕上22.Checked = True Then
                        zDATA(22431) = 2
                    ElseIf Radio床仕上20.Checked = True Then
                        zDATA(22431) = 3
                    End If


                    ' The groups whose names end in 3x come after all the 1x and 2x pairs, at
                    ' 22432 to 22437, rather than interleaved with them.
                    If Radio屋根仕上31.Checked = True Then
                        zDATA(22432) = 1
                    ElseIf Radio屋根仕上32.Checked = True Then
                        zDATA(22432) = 2
                    ElseIf Radio屋根仕上33.Checked = True Then
                        zDATA(22432) = 3
                    ElseIf Radio屋根仕上34.Checked = True Then
                        zDATA(22432) = 4
                    ElseIf Radio屋根仕上30.Checked = True Then
                        zDATA(22432) = 5
                    End If

                    If Radio屋根勾配31.Checked = True Then
                        zDATA(22433) = 1
                    ElseIf Radio屋根勾配32.Checked = True Then
                        zDATA(22433) = 2
                    ElseIf Radio屋根勾配33.Checked = True Then
                        zDATA(22433) = 3
                    ElseIf Radio屋根勾配34.Checked = True Then
                        zDATA(22433) = 4
                    ElseIf Radio屋根勾配30.Checked = True Then
                        zDATA(22433) = 5
                    End If

                    If Radio軒の出30.Checked = True Then
                        zDATA(22434) = 1
                    ElseIf Radio軒の出31.Checked = True Then
                        zDATA(22434) = 2
                    ElseIf Radio軒の出32.Checked = True Then
                        zDATA(22434) = 3
                    ElseIf Radio軒の出33.Checked = True Then
                        zDATA(22434) = 4
                    ElseIf Radio軒の出34.Checked = True Then
                        zDATA(22434) = 5
                    End If

                    If Radio外壁仕上31.Checked = True Then
                        zDATA(22435) = 1
                    ElseIf Radio外壁仕上32.Checked = True Then
                        zDATA(22435) = 2
                    ElseIf Radio外壁仕上33.Checked = True Then
                        zDATA(22435) = 3
                    ElseIf Radio外壁仕上30.Checked = True Then
                        zDATA(22435) = 4
                    End If

                    If Radio内壁仕上31.Checked = True Then
                        zDATA(22436) = 1
                    ElseIf Radio内壁仕上32.Checked = True Then
                        zDATA(22436) = 2
                    ElseIf Radio内壁仕上30.Checked = True Then
                        zDATA(22436) = 3
                    End If


                    If Radio床仕上31.Checked = True Then
                        zDATA(22437) = 1
                    ElseIf Radio床仕上32.Checked = True Then
                        zDATA(22437) = 2
                    ElseIf Radio床仕上30.Checked = True Then
                        zDATA(22437) = 3
                    End If

                    '１階用

                    zDATA(22440) = Text屋根仕上重量11.Text
                    ' Text values go in exactly as typed, so a box holding non-numeric text is
                    ' stored unchanged and no number check happens here.
                    zDATA(22441) = Text屋根仕上重量12.Text
                    zDATA(22442) = Text屋根仕上重量13.Text
                    zDATA(22443) = Text屋根勾配係数1.Text


                    ' The slots run consecutively through the fields in the order written here.
                    ' The reader relies on that position, not on the control names.
                    zDATA(22444) = Text軒の出係数1.Text
                    zDATA(22445) = Text屋根単位重量1.Text
                    zDATA(22446) = Text屋根面積1.Text
                    zDATA(22447) = Text屋根重量1.Text
                    zDATA(22448) = Text屋根採用重量1.Text
                    zDATA(22449) = Text小屋裏荷重1.Text
                    zDATA(22450) = Text小屋裏積載1.Text
                    zDATA(22451) = Text小屋裏面積1.Text
                    zDATA(22452) = Text小屋裏重量1.Text
                    zDATA(22453) = Text外壁仕上重量11.Text
                    zDATA(22454) = Text外壁仕上重量12.Text
                    zDATA(22455) = Text外壁仕上重量13.Text
                    zDATA(22456) = Text外壁長1.Text
                    zDATA(22457) = Text外壁開口率1.Text
                    zDATA(22458) = Text外壁面積1.Text
                    zDATA(22459) = Text外壁重量1.Text
                    zDATA(22460) = Text外壁採用重量1.Text

                    zDATA(22461) = Text内壁仕上重量11.Text
                    zDATA(22462) = Text内壁仕上重量12.Text
                    zDATA(22463) = Text内壁仕上重量13.Text
                    zDATA(22464) = Text内壁長1.Text
                    zDATA(22465) = Text内壁開口率1.Text
                    zDATA(22466) = Text内壁面積1.Text
                    zDATA(22467) = Text内壁重量1.Text
                    zDATA(22468) = Text内壁採用重量1.Text
                    zDATA(22469) = Text床仕上重量11.Text
                    zDATA(22470) = Text床仕上重量12.Text
                    zDATA(22471) = Text床仕上重量13.Text
                    zDATA(22472) = Text床面積1.Text
                    zDATA(22473) = Text床積載荷重1.Text
                    zDATA(22474) = Text床重量1.Text
                    zDATA(22475) = Text床採用重量1.Text
                    ' The バル fields sit at base + 36 to base + 40 for the first two sets: 22476 to
                    ' 22480 and 22526 to 22530.
                    zDATA(22476) = Textバル荷重1.Text
                    zDATA(22477) = Textバル積載1.Text
                    zDATA(22478) = Textバル面積1.Text
                    zDATA(22479) = Textバル重量1.Text
                    zDATA(22480) = Textバル採用重量1.Text


                    ' The text boxes are stored as entered strings, not as numbers. Each floor
                    ' starts 50 slots after the previous one: 22440, 22490, 22540. Floor 3 has no
                    ' balcony fields, so its two opening areas sit at 22576 and 22577 rather than
                    ' at base + 41.
                    zDATA(22481) = Text外壁開口面積1.Text
                    zDATA(22482) = Text内壁開口面積1.Text

                    '２階用

                    zDATA(22490) = Text屋根仕上重量21.Text
                    ' The second set starts at 22490, 50 after the first, with every field at the
                    ' same offset. For example, Text屋根面積2 sits at 22496, matching Text屋根面積1 at
                    ' 22446.
                    zDATA(22491) = Text屋根仕上重量22.Text
                    zDATA(22492) = Text屋根仕上重量23.Text
                    zDATA(22493) = Text屋根勾配係数2.Text
                    zDATA(22494) = Text軒の出係数2.Text
                    zDATA(22495) = Text屋根単位重量2.Text
                    zDATA(22496) = Text屋根面積2.Text
                    zDATA(22497) = Text屋根重量2.Text
                    zDATA(22498) = Text屋根採用重量2.Text
                    zDATA(22499) = Text小屋裏荷重2.Text
                    zDATA(22500) = Text小屋裏積載2.Text
                    zDATA(22501) = Text小屋裏面積2.Text
                    zDATA(22502) = Text小屋裏重量2.Text
                    zDATA(22503) = Text外壁仕上重量21.Text
                    zDATA(22504) = Text外壁仕上重量22.Text
                    zDATA(22505) = Text外壁仕上重量23.Text
                    zDATA(22506) = Text外壁長2.Text
                    zDATA(22507) = Text外壁開口率2.Text
                    zDATA(22508) = Text外壁面積2.Text
                    zDATA(22509) = Text外壁重量2.Text
                    zDATA(22510) = Text外壁採用重量2.Text

                    zDATA(22511) = Text内壁仕上重量21.Text
                    zDATA(22512) = Text内壁仕上重量22.Text
                    zDATA(22513) = Text内壁仕上重量23.Text
                    zDATA(22514) = Text内壁長2.Text
                    zDATA(22515) = Text内壁開口率2.Text
                    zDATA(22516) = Text内壁面積2.Text
                    zDATA(22517) = Text内壁重量2.Text
                    zDATA(22518) = Text内壁採用重量2.Text
                    zDATA(22519) = Text床仕上重量21.Text
                    zDATA(22520) = Text床仕上重量22.Text
                    zDATA(22521) = Text床仕上重量23.Text
                    zDATA(22522) = Text床面積2.Text
                    zDATA(22523) = Text床積載荷重2.Text
                    zDATA(22524) = Text床重量2.Text
                    zDATA(22525) = Text床採用重量2.Text
                    zDATA(22526) = Textバル荷重2.Text
                    zDATA(22527) = Textバル積載2.Text
                    zDATA(22528) = Textバル面積2.Text
                    zDATA(22529) = Textバル重量2.Text
                    zDATA(22530) = Textバル採用重量2.Text

                    zDATA(22531) = Text外壁開口面積2.Text
                    zDATA(22532) = Text内壁開口面積2.Text

                    '３階用

                    zDATA(22540) = Text屋根仕上重量31.Text
                    zDATA(22541) = Text屋根仕上重量32.Text
                    zDATA(22542) = Text屋根仕上重量33.Text
                    zDATA(22543) = Text屋根勾配係数3.Text
                    zDATA(22544) = Text軒の出係数3.Text
                    zDATA(22545) = Text屋根単位重量3.Text
                    zDATA(22546) = Text屋根面積3.Text
                    zDATA(22547) = Text屋根重量3.Text
                    zDATA(22548) = Text屋根採用重量3.Text
                    zDATA(22549) = Text小屋裏荷重3.Text
                    zDATA(22550) = Text小屋裏積載3.Text
                    zDATA(22551) = Text小屋裏面積3.Text
                    zDATA(22552) = Text小屋裏重量3.Text
                    zDATA(22553) = Text外壁仕上重量31.Text
                    zDATA(22554) = Text外壁仕上重量32.Text
                    zDATA(22555) = Text外壁仕上重量33.Text
                    zDATA(22556) = Text外壁長3.Text
                    zDATA(22557) = Text外壁開口率3.Text
                    zDATA(22558) = Text外壁面積3.Text
                    zDATA(22559) = Text外壁重量3.Text
                    zDATA(22560) = Text外壁採用重量3.Text

                    zDATA(22561) = Text内壁仕上重量31.Text
                    zDATA(22562) = Text内壁仕上重量32.Text
                    zDATA(22563) = Text内壁仕上重量33.Text
                    zDATA(22564) = Text内壁長3.Text
                    zDATA(22565) = Text内壁開口率3.Text
                    zDATA(22566) = Text内壁面積3.Text
                    zDATA(22567) = Text内壁重量3.Text
                    zDATA(22568) = Text内壁採用重量3.Text
                    zDATA(22569) = Text床仕上重量31.Text
                    zDATA(22570) = Text床仕上重量32.Text
                    zDATA(22571) = Text床仕上重量33.Text
                    zDATA(22572) = Text床面積3.Text
                    zDATA(22573) = Text床積載荷重3.Text
                    zDATA(22574) = Text床重量3.Text
                    zDATA(22575) = Text床採用重量3.Text

                    zDATA(22576) = Text外壁開口面積3.Text
                    zDATA(22577) = Text内壁開口面積3.Text

                    ' These six slots hold Booleans taken straight from Checked.
                    zDATA(22580) = Check外壁開口面積率1.Checked
                    zDATA(22581) = Check外壁開口面積率2.Checked
                    zDATA(22582) = Check外壁開口面積率3.Checked
                    zDATA(22583) = Check内壁開口面積率1.Checked
                    zDATA(22584) = Check内壁開口面積率2.Checked
                    zDATA(22585) = Check内壁開口面積率3.Checked


                End If
            End If


            '上部構造関係用

            zDATA(34000) = NanameSinCount

            ' Slot 34000 holds the count, so rows start at 1. Rows 1 to 20 fill 34010 to 34209.
            For ccc = 1 To 20
                For ddd = 0 To 9
                    zDATA(34000 + ccc * 10 + ddd) = NanameSinData(ccc, ddd)

                Next ddd
            Next ccc
            '上部構造関係用のデータ


            For ccc = 0 To 19
                ' Rows 0 to 19 fill 34500 to 34699.
                For ddd = 0 To 9
                    zDATA(34500 + ccc * 10 + ddd) = KabeYoso(ccc, ddd)
                Next ddd
            Next ccc
            ' Scalar settings from 35000 onward. Slots 35002 to 35004, 35009 and 35012 are not
            ' assigned.
            zDATA(35000) = JisinTiikiKeisu
            zDATA(35001) = TaisinSeinoBaratuki
            zDATA(35005) = Koya3kaiChk
            zDATA(35006) = SaisinSekisetu
            zDATA(35007) = NiigataHekiryoChk
            zDATA(35008) = SeinoTaisinBaratukiChk
            zDATA(35010) = JibanSyubetuKeisuChk
            zDATA(35011) = Seino_YaneSyurui


            ' Stored as 1 or 0; the menu item in 35103 is stored as a Boolean.
            If Check枠組壁工法.Checked Then
                zDATA(35013) = 1
            Else
                zDATA(35013) = 0
            End If

            ' XJikumei, YJikumei and SinGenten go to 35100 to 35102 unchanged, followed by the
            ' menu item's Checked state.
            zDATA(35100) = XJikumei
            zDATA(35101) = YJikumei
            zDATA(35102) = SinGenten
            zDATA(35103) = 任意軸名ToolStripMenuItem.Checked
            ' Slots 35110, 35111 and 35120 take three flags unchanged. Slots 35112 to 35119 stay
            ' unset.
            zDATA(35110) = L1HasiraCHK
            zDATA(35111) = TutiKABEBairituChk

            zDATA(35120) = YukaBairituChk
            ' Row r of TokuYukaSiyo lands at 35121 + 2r for column 0 and 35122 + 2r for column 1.
            ' For example, TokuYukaSiyo(3, 0) is slot 35127 and TokuYukaSiyo(4, 1) is slot 35130.
            zDATA(35121) = TokuYukaSiyo(0, 0) '土間スラブ

            zDATA(35122) = TokuYukaSiyo(0, 1)

            zDATA(35123) = TokuYukaSiyo(1, 0) '特殊
            If (((PTypeChk = 2789100 Or PTypeChk = 2789200) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 3780268) And PassChk = "取得" Or _
                (((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 1681963370) And PassChk = "特定" _
                Then
            Else
                Me.Close()
            End If


            zDATA(35124) = TokuYukaSiyo(1, 1)

            zDATA(35125) = TokuYukaSiyo(2, 0) '特殊

            zDATA(35126) = TokuYukaSiyo(2, 1)

            zDATA(35127) = TokuYukaSiyo(3, 0) '特殊
            If (((PTypeChk = 2789100 Or PTypeChk = 2789200) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 3780268) And PassChk = "取得" Or _
                (((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 1681963370) And PassChk = "特定" _
                Then
            Else
                Me.Close()
            End If
            zDATA(35128) = TokuYukaSiyo(3, 1)

            zDATA(35129) = TokuYukaSiyo(4, 0) '特殊

            zDATA(35130) = TokuYukaSiyo(4, 1)

            If (((PTypeChk = 2789100 Or PTypeChk = 2789200) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 3780268) And PassChk = "取得" Or _
                (((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 1681963370) And PassChk = "特定" _
                Then
            Else
                Me.Close()
            End If


            ' Slots 35500 to 35503 take the four Danper values unchanged.
            zDATA(35500) = DanperName
            zDATA(35501) = DanperBairitu
            zDATA(35502) = DanperUMUchk
            zDATA(35503) = DanperBairitu1


            ' Four fields joined by ";", elements 4 to 7. Together with slot 40 of iDATA,
            ' YaneYukaJuryo(1) to (7) are all written, and element 0 is left out.
            zDATA(35510) = YaneYukaJuryo(4) & ";" & YaneYukaJuryo(5) & ";" & YaneYukaJuryo(6) & ";" & YaneYukaJuryo(7)

            ' Slot 35511 takes YaneYukaJuryoChk unchanged.
            zDATA(35511) = YaneYukaJuryoChk

            If (((PTypeChk = 2789100 Or PTypeChk = 2789200) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 3780268) And PassChk = "取得" Or _
                (((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 1681963370) And PassChk = "特定" _
                Then
            Else
                Me.Close()
            End If

            '重要
            zDATA(35590) = TyokuYukaMensekiChk '床面積(0:外周寸法計算　1：直接入力)
            ' Stored as 1 or 0.
            If CheckＤＦ床面積.Checked Then '外周寸法計算による「ＤＦ床面積か？」
                ' Checked gives 1 and unchecked gives 0.
                zDATA(35591) = 1
            Else
                zDATA(35591) = 0
            End If


            ' Slot 35592 takes YukamensekiKoryoChk unchanged, next to the two floor-area flags.
            zDATA(35592) = YukamensekiKoryoChk

            If (((PTypeChk = 2789100 Or PTypeChk = 2789200) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 3780268) And PassChk = "取得" Or _
                (((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Or _
                PTypeChk = 1681963370) And PassChk = "特定" _
                Then
            Else
                Me.Close()
            End If

            ' Floor ccc uses base 35600 + (ccc - 1) * 10 with nine fields. For example, the floor
            ' 2 floor area is stored at 35610, and floor 3 ends at 35628.
            For ccc = 1 To 3
                zDATA(35600 + (ccc - 1) * 10) = TyokuYukaMenseki(ccc) '開口部検討用：床面積
                zDATA(35601 + (ccc - 1) * 10) = TyokuBalMenseki(ccc) '開口部検討用：バルコニー面積
                zDATA(35602 + (ccc - 1) * 10) = TyokuKoyaMenseki(ccc) '開口部検討用：小屋裏　面積
                zDATA(35603 + (ccc - 1) * 10) = TyokuOHMenseki(ccc) '開口部検討用：出幅面積
                zDATA(35604 + (ccc - 1) * 10) = TyokuPochMenseki(ccc) '開口部検討用：ポーチ面積
                zDATA(35605 + (ccc - 1) * 10) = TyokuHukiMenseki(ccc) '開口部検討用：吹抜面積
                zDATA(35606 + (ccc - 1) * 10) = TyokuKoryoMenseki(ccc) '開口部検討用：公庫用床面積
                zDATA(35607 + (ccc - 1) * 10) = TyokuSinseiMenseki(ccc) '開口部検討用：確認申請用床面積
                zDATA(35608 + (ccc - 1) * 10) = TyokuKoryoHoseiMenseki(ccc) '開口部検討用：公庫用補正床面積
            Next ccc


            ' Four 53×53 tables at a row stride of 60. The first table fills 0 to 3172 (52 * 60 +
            ' 52), and the others start at 3200, 6400 and 9600, so no table reaches the next.
            For ccc = 0 To 52
                For ddd = 0 To 52
                    ' For example, SetugoKekka2(1, 2) goes to 3200 + 60 + 2 = 3262. Columns 53 to
                    ' 59 of every row stay unset.
                    KekkaDATA(ccc * 60 + ddd) = SetugoKekka1(ccc, ddd)
                    KekkaDATA(3200 + ccc * 60 + ddd) = SetugoKekka2(ccc, ddd)
                    KekkaDATA(6400 + ccc * 60 + ddd) = Hyo3Kekka1(ccc, ddd)
                    KekkaDATA(9600 + ccc * 60 + ddd) = Hyo3Kekka2(ccc, ddd)
                Next ddd
            Next ccc

            '上部構造関係用
            Application.DoEvents()

            ' Slot 35999 marks the file as "体験版" only when PTypeChk is 1.
            If PTypeChk = 1 Then
                zDATA(35999) = "体験版"
            Else

                zDATA(35999) = ""
            End If


            ' This re-check needs PassChk to be non-empty, which the first licence block sets.
            ' Otherwise control jumps to AAA3 and nothing is written.
            If Not PTypeChk = 1 And Not PassChk = "" Then

                ' Cleared so that this re-check has to set it again. A failed branch leaves it
                ' empty, and the check before each write then jumps to AAA3.
                PassChk = ""
                If Not Dir(Application.StartupPath & "\Ka5HspCk2.exe") = "" Or _
                Not Dir(Application.StartupPath & "\Ka5HspCk1.exe") = "" Or _
                Not Dir(Application.StartupPath & "\Ka5HspCk3.exe") = "" Then


                    If Not Dir(TempPath & "ka5work.DAT") = "" Then
                        PassChk = ""

                        ' Same three-line work file as the first check. Reading it again picks up
                        ' its current contents.
                        fileNO = FreeFile()

                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)

                        Errorchk = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        tdate = LineInput(fileNO)

                        FileClose(fileNO)

                        If Errorchk = "一般壁量計算" Then

                            For Each p As Process In Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk1" Then

                                    If Math.Abs(DateDiff("d", Datechk, tdate)) < 1 Then
                                        ' Same label-to-value pairs as the first check.
                                        PTypeChk = 2789100
                                    Else
                                        Me.Close()
                                    End If
                                    ' From here on, PassChk only has to be non-empty. The gate
                                    ' conditions that required "取得" or "特定" are not evaluated
                                    ' again after the fill.
                                    PassChk = "壁量計算"
                                    GoTo PROCOK4
                                End If

                            Next p
                            ' In this branch, a missing process leaves PTypeChk at 1 instead of
                            ' closing. The PTypeChk = 1 test after the block then acts on it.
                            PTypeChk = 1
PROCOK4:

                        ElseIf Errorchk = "一般壁量計算Pro" Then

                            For Each p As Process In Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk3" Then

                                    If Math.Abs(DateDiff("d", Datechk, tdate)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Me.Close()
                                    End If
                                    PassChk = "壁量計算"
                                    GoTo PROCOK5
                                End If
                            Next p

                            ' A missing Ka5HspCk3 process closes the form but leaves PTypeChk
                            ' unchanged. PassChk stays empty, so the check before the write jumps
                            ' to AAA3.
                            Me.Close()
PROCOK5:

                        ElseIf Errorchk = "性能表示計算" Then

                            For Each p As Process In Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk2" Then

                                    If Math.Abs(DateDiff("d", Datechk, tdate)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Me.Close()
                                    End If
                                    PassChk = "壁量計算"
                                    GoTo PROCOK6
                                End If
                            Next p

                            Me.Close()
PROCOK6:

                        Else
                            ' Unknown label: PassChk stays empty, so the check before the write
                            ' returns through AAA3.
                            Me.Close()

                        End If

                    Else


                        ' Same outcome when the work file is missing: PassChk stays empty and the
                        ' next check returns through AAA3.
                        Me.Close()

                    End If
                Else

                    ' Second registry route, built the same way as the first but ending with
                    ' PasswordCHK17 instead of PasswordCHK15.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    'デコード
                    If PASSWORD1 = "" Then

                    Else
                        Dim bytes As Byte() = _
                         System.Convert.FromBase64String(PASSWORD1)

                        'バイト型配列を文字列にデコード
                        PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes)
                    End If

                    ' Cleared here and set to "壁量計算" again below, after the shared pieces are
                    ' rebuilt.
                    PassChk = ""
                    Time_PASSWORD1(0) = ""

                    ' Time_PASSWORD1(0) is rebuilt from the four settings exactly as in the first
                    ' route, starting from the empty value set on the line above.
                    osyosya = GetSetting("CyveVan", "Settei", "Ktsc01")
                    If Len(osyosya) = 4 Then


                        Time_PASSWORD1(0) = Mid$(osyosya, 2, 2)

                    End If

                    osyosya = GetSetting("CyveVan", "Settei", "Ktsc02")
                    If Len(osyosya) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(osyosya, 2, 2)

                    End If

                    osyosya = GetSetting("CyveVan", "Settei", "Ktsc03")
                    If Len(osyosya) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(osyosya, 2, 2)

                    End If

                    osyosya = GetSetting("CyveVan", "Settei", "Ktsc04")
                    If Len(osyosya) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(osyosya, 2, 2)

                    End If

                    Time_PASSWORD1(3) = ""
                    Dim reg As RegistryKey = Registry.CurrentUser

                    ' 1.2. 開く
                    reg = reg.OpenSubKey(abhKbPw)

                    Time_PASSWORD1(2) = ""


                    ' The later re-checks require PassChk to be non-empty, so it must be set
                    ' before this path ends.
                    PassChk = "壁量計算"
                    If Not reg Is Nothing Then
                        osyosya = reg.GetValue("ProNo01")
                        If Len(osyosya) = 4 Then
                            Time_PASSWORD1(3) = Mid$(osyosya, 2, 2)
                        End If
                        osyosya = reg.GetValue("ProNo02")
                        If Len(osyosya) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(osyosya, 2, 2)
                        End If
                        osyosya = reg.GetValue("ProNo03")
                        If Len(osyosya) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(osyosya, 2, 2)
                        End If
                        osyosya = reg.GetValue("ProNo04")
                        If Len(osyosya) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(osyosya, 2, 2)
                        End If
                        Time_PASSWORD1(2) = reg.GetValue("ProNo08")
                        osyosya = reg.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & osyosya
                        osyosya = reg.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & osyosya

                    End If


                    ' Reset to 1 again, so only PasswordCHK17 can change it. Left at 1, it makes
                    ' the check before each write jump to AAA3.
                    PTypeChk = 1
                    If Not PASSWORD1 = "" Then
                        PasswordCHK17()
                    End If

                End If
            Else
                GoTo AAA3
            End If

            ' Me.Close does not return from the method, so with PTypeChk at 1 the code below still
            ' runs until the next check jumps to AAA3.
            If PTypeChk = 1 Then

                Me.Close()
            End If

            ' Only Case 200 fills ltmp11, the destination used by both write paths.
            Dim ltmp11 As String = ""

            ' Only case 200 assigns ltmp11, WallstatDRIVE and DXFDATA.
            Select Case FileChk
                ' Cases 2, 3 and 10 do nothing, and any other FileChk value matches no case. In
                ' all of them, ltmp11 stays empty and WallstatDRIVE and DXFDATA keep their earlier
                ' values.
                Case 2

                Case 200
                    ' ltmp11 keeps the path as chosen, forward slashes included. Only the copy in
                    ' ltmp3 is normalised.
                    ltmp11 = SaveFileDialog1.FileName

                    Dim ltmp3 As String

                    ' WallstatDRIVE is shared state, so it is cleared before the folder part is
                    ' collected.
                    WallstatDRIVE = ""

                    ' Replacing "/" with "\" lets the split below treat both separators alike. For
                    ' example, "C:/a/plan.dat" becomes "C:\a\plan.dat".
                    ltmp3 = Replace(SaveFileDialog1.FileName, "/", "\")

                    ' Each pass moves one leading "dir\" segment into WallstatDRIVE, until no
                    ' segments remain. For example, "C:\a\b\plan.dat" leaves "plan.dat" in ltmp3 and
                    ' "C:\a\b\" in WallstatDRIVE.
                    For ccc = 0 To Len(ltmp3)

                        ' The loop allows Len(ltmp3) + 1 passes, which is enough because each pass
                        ' removes at least one character.
                        If InStr(ltmp3, "\") > 0 Then
                            WallstatDRIVE = WallstatDRIVE & VB.Left(ltmp3, InStr(ltmp3, "\"))
                            ltmp3 = Mid(ltmp3, InStr(ltmp3, "\") + 1)

                        Else
                            ' Exits once no separator remains, leaving only the file name in
                            ' ltmp3.
                            Exit For
                        End If
                    Next ccc

                    ' This drops the trailing "\" collected above, so "C:\a\b\" becomes "C:\a\b".
                    WallstatDRIVE = VB.Left(WallstatDRIVE, Len(WallstatDRIVE) - 1)

                    ' The chosen path must contain at least one "\" or "/". With none,
                    ' WallstatDRIVE is empty and the Left call above gets a length of -1, which
                    ' throws. Otherwise DXFDATA takes the bare file name used for the staging
                    ' copy.
                    DXFDATA = ltmp3

                Case 3

                Case 10

            End Select

            ' Dir returns a name only when the destination exists, so an existing file there is
            ' removed before either write path runs.
            osyosya = Dir(ltmp11)

            If Not osyosya = "" Then

                System.IO.File.Delete(ltmp11)

            End If

            ' stPath first holds the Templates folder, which is used only to test that the folder
            ' exists. It is later replaced by the full staging file path.
            Dim stPath As String                '設定フォルダパス

            '設定フォルダパスの取得
            stPath = System.Environment.GetFolderPath( _
            Environment.SpecialFolder.Templates)

            ' When the Templates folder exists and the flags allow it, the file is first built
            ' there and then copied to the chosen path. Otherwise the branch after BBB writes it
            ' straight to the chosen path.
            If Directory.Exists(stPath) And (HozonHenkoChk2 = True Or HozonHenkoChk = False) Then

AAA:


                ' This check relies on PassChk having been set by the previous re-check. If it is
                ' empty, the method returns before writing.
                If Not PTypeChk = 1 And Not PassChk = "" Then

                    ' Third check, on the staging path. It clears PassChk and, on success, sets it
                    ' to "フォルダーの確認".
                    PassChk = ""
                    If Not Dir(Application.StartupPath & "\Ka5HspCk2.exe") = "" Or _
                    Not Dir(Application.StartupPath & "\Ka5HspCk1.exe") = "" Or _
                    Not Dir(Application.StartupPath & "\Ka5HspCk3.exe") = "" Then


                        If Not Dir(TempPath & "ka5work.DAT") = "" Then
                            PassChk = ""

                            fileNO = FreeFile()

                            ' Third read of the same work file, in the same three-line order.
                            FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)

                            Errorchk = LineInput(fileNO)
                            USBID = LineInput(fileNO)
                            tdate = LineInput(fileNO)

                            FileClose(fileNO)

                            If Errorchk = "一般壁量計算" Then

                                For Each p As Process In Process.GetProcesses()
                                    If p.ProcessName = "Ka5HspCk1" Then

                                        If Math.Abs(DateDiff("d", Datechk, tdate)) < 1 Then
                                            PTypeChk = 2789100
                                        Else
                                            Me.Close()
                                        End If

                                        PassChk = "フォルダーの確認"
                                        GoTo PROCOK7
                                    End If
                                Next p
                                PTypeChk = 1
PROCOK7:

                            ElseIf Errorchk = "一般壁量計算Pro" Then

                                For Each p As Process In Process.GetProcesses()
                                    If p.ProcessName = "Ka5HspCk3" Then

                                        If Math.Abs(DateDiff("d", Datechk, tdate)) < 1 Then
                                            PTypeChk = 2789200
                                        Else
                                            Me.Close()
                                        End If
                                        PassChk = "フォルダーの確認"
                                        GoTo PROCOK8
                                    End If
                                Next p

                                Me.Close()
PROCOK8:

                            ElseIf Errorchk = "性能表示計算" Then

                                For Each p As Process In Process.GetProcesses()
                                    If p.ProcessName = "Ka5HspCk2" Then

                                        If Math.Abs(DateDiff("d", Datechk, tdate)) < 1 Then
                                            PTypeChk = 3780268
                                        Else
                                            Me.Close()
                                        End If
                                        PassChk = "フォルダーの確認"
                                        GoTo PROCOK9
                                    End If
                                Next p

                                Me.Close()
PROCOK9:

                            Else
                                Me.Close()

                            End If

                        Else


                            Me.Close()

                        End If
                    Else

                        ' Same registry route as the previous re-check, ending in PasswordCHK17.
                        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                        'デコード
                        If PASSWORD1 = "" Then

                        Else
                            Dim bytes As Byte() = _
                             System.Convert.FromBase64String(PASSWORD1)

                            'バイト型配列を文字列にデコード
                            PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes)
                        End If

                        PassChk = ""
                        Time_PASSWORD1(0) = ""
                        osyosya = GetSetting("CyveVan", "Settei", "Ktsc01")
                        If Len(osyosya) = 4 Then


                            Time_PASSWORD1(0) = Mid$(osyosya, 2, 2)

                        End If
                        osyosya = GetSetting("CyveVan", "Settei", "Ktsc02")
                        If Len(osyosya) = 4 Then
                            Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(osyosya, 2, 2)

                        End If
                        osyosya = GetSetting("CyveVan", "Settei", "Ktsc03")
                        If Len(osyosya) = 4 Then
                            Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(osyosya, 2, 2)

                        End If
                        osyosya = GetSetting("CyveVan", "Settei", "Ktsc04")
                        If Len(osyosya) = 4 Then
                            Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(osyosya, 2, 2)

                        End If

                        Time_PASSWORD1(3) = ""
                        Dim reg As RegistryKey = Registry.CurrentUser

                        ' 1.2. 開く
                        reg = reg.OpenSubKey(abhKbPw)

                        Time_PASSWORD1(2) = ""


                        PassChk = "フォルダーの確認"
                        If Not reg Is Nothing Then
                            osyosya = reg.GetValue("ProNo01")
                            If Len(osyosya) = 4 Then
                                Time_PASSWORD1(3) = Mid$(osyosya, 2, 2)
                            End If
                            osyosya = reg.GetValue("ProNo02")
                            If Len(osyosya) = 4 Then
                                Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(osyosya, 2, 2)
                            End If
                            osyosya = reg.GetValue("ProNo03")
                            If Len(osyosya) = 4 Then
                                Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(osyosya, 2, 2)
                            End If
                            osyosya = reg.GetValue("ProNo04")
                            If Len(osyosya) = 4 Then
                                Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(osyosya, 2, 2)
                            End If
                            Time_PASSWORD1(2) = reg.GetValue("ProNo08")
                            osyosya = reg.GetValue("ProNo09")
                            Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & osyosya
                            osyosya = reg.GetValue("ProNo10")
                            Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & osyosya

                        End If


                        PTypeChk = 1
                        If Not PASSWORD1 = "" Then
                            PasswordCHK17()
                        End If

                    End If
                Else
                    GoTo AAA3
                End If

                If PTypeChk = 1 Then

                    Me.Close()
                End If
                ' The staging file sits in the user's Templates folder under the same name as the
                ' chosen file.
                stPath = System.Environment.GetFolderPath(Environment.SpecialFolder.Templates) & "\" & DXFDATA


                ' Binary mode does not truncate an existing file. Without this delete, bytes from
                ' a longer earlier file would remain past the new end.
                If Not Dir(stPath) = "" Then
                    '上書きの確認

                    System.IO.File.Delete(stPath)
                End If


                ' FreeFile is called again because the work-file handle was closed above. fileNO
                ' is reused for the output file.
                fileNO = FreeFile()

                ' Opened for writing only. The delete above ensures the file starts empty.
                FileOpen(fileNO, stPath, OpenMode.Binary, OpenAccess.Write)
                ' The three arrays are written in this order with no separator. The reader must
                ' read them back in the same order and at the same sizes.
                FilePut(fileNO, iDATA)
                ' zDATA follows iDATA directly and KekkaDATA follows zDATA, so each array's
                ' position in the file depends on the size of the ones before it.
                FilePut(fileNO, zDATA)
                FilePut(fileNO, KekkaDATA)
                FileClose(fileNO)

                ' Clears the destination before the staging file is copied onto it.
                If Not Dir(ltmp11) = "" Then
                    '上書きの確認

                    System.IO.File.Delete(ltmp11)

                End If

                ' Both routes leave exactly one copy, at ltmp11, and remove the staging file
                ' afterwards.
                If HozonHenkoChk2 = True Then

                    ' File.Copy with overwrite set to True replaces the destination even if a file
                    ' appeared there after the delete above.
                    System.IO.File.Copy(stPath, ltmp11, True)
                    ' The staging file is removed once the copy is done.
                    System.IO.File.Delete(stPath)

                Else
                    ' FileCopy from the Visual Basic runtime copies the staging file to ltmp11,
                    ' and Kill then removes the staging file.
                    FileCopy(stPath, ltmp11)
                    Kill(stPath)

                End If


            Else
BBB:

                ' Direct-write path. It runs the same licence re-check, which depends on PassChk
                ' having been set earlier in this method.
                If Not PTypeChk = 1 And Not PassChk = "" Then

                    ' This check neither clears nor sets PassChk, so it keeps the value the
                    ' earlier re-check left.
                    If Not Dir(Application.StartupPath & "\Ka5HspCk2.exe") = "" Or _
                    Not Dir(Application.StartupPath & "\Ka5HspCk1.exe") = "" Or _
                    Not Dir(Application.StartupPath & "\Ka5HspCk3.exe") = "" Then


                        If Not Dir(TempPath & "ka5work.DAT") = "" Then

                            fileNO = FreeFile()

                            FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)

                            Errorchk = LineInput(fileNO)
                            USBID = LineInput(fileNO)
                            tdate = LineInput(fileNO)


                            FileClose(fileNO)

                            If Errorchk = "一般壁量計算" Then

                                For Each p As Process In Process.GetProcesses()
                                    If p.ProcessName = "Ka5HspCk1" Then

                                        If Math.Abs(DateDiff("d", Datechk, tdate)) < 1 Then
                                            PTypeChk = 2789100
                                        Else
                                            Me.Close()
                                        End If
                                        GoTo PROCOK10
                                    End If
                                Next p

                                ' As in the earlier re-checks, a missing process here sets
                                ' PTypeChk to 1, which the test after the block acts on.
                                PTypeChk = 1
PROCOK10:

                            ElseIf Errorchk = "一般壁量計算Pro" Then

                                For Each p As Process In Process.GetProcesses()
                                    If p.ProcessName = "Ka5HspCk3" Then

                                        If Math.Abs(DateDiff("d", Datechk, tdate)) < 1 Then
                                            PTypeChk = 2789200
                                        Else
                                            Me.Close()
                                        End If
                                        GoTo PROCOK11

                                    End If
                                Next p

                                Me.Close()
PROCOK11:

                            ElseIf Errorchk = "性能表示計算" Then

                                For Each p As Process In Process.GetProcesses()
                                    If p.ProcessName = "Ka5HspCk2" Then

                                        If Math.Abs(DateDiff("d", Datechk, tdate)) < 1 Then
                                            PTypeChk = 3780268
                                        Else
                                            Me.Close()
                                        End If
                                        GoTo PROCOK12
                                    End If
                                Next p

                                Me.Close()
PROCOK12:

                            Else
                                Me.Close()

                            End If

                        Else


                            Me.Close()

                        End If
                    Else

                        ' Registry route for the direct path. It ends in PasswordCHK16 and leaves
                        ' PassChk untouched.
                        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                        'デコード
                        If PASSWORD1 = "" Then

                        Else
                            Dim bytes As Byte() = _
                             System.Convert.FromBase64String(PASSWORD1)

                            'バイト型配列を文字列にデコード
                            PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes)
                        End If

                        Time_PASSWORD1(0) = ""
                        osyosya = GetSetting("CyveVan", "Settei", "Ktsc01")
                        If Len(osyosya) = 4 Then


                            Time_PASSWORD1(0) = Mid$(osyosya, 2, 2)

                        End If

                        osyosya = GetSetting("CyveVan", "Settei", "Ktsc02")
                        If Len(osyosya) = 4 Then
                            Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(osyosya, 2, 2)

                        End If

                        osyosya = GetSetting("CyveVan", "Settei", "Ktsc03")
                        If Len(osyosya) = 4 Then
                            Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(osyosya, 2, 2)

                        End If

                        osyosya = GetSetting("CyveVan", "Settei", "Ktsc04")
                        If Len(osyosya) = 4 Then
                            Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(osyosya, 2, 2)

                        End If

                        Time_PASSWORD1(3) = ""
                        Dim reg As RegistryKey = Registry.CurrentUser

                        ' 1.2. 開く
                        reg = reg.OpenSubKey(abhKbPw)

                        Time_PASSWORD1(2) = ""


                        If Not reg Is Nothing Then
                            osyosya = reg.GetValue("ProNo01")
                            If Len(osyosya) = 4 Then
                                Time_PASSWORD1(3) = Mid$(osyosya, 2, 2)
                            End If
                            osyosya = reg.GetValue("ProNo02")
                            If Len(osyosya) = 4 Then
                                Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(osyosya, 2, 2)
                            End If
                            osyosya = reg.GetValue("ProNo03")
                            If Len(osyosya) = 4 Then
                                Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(osyosya, 2, 2)
                            End If
                            osyosya = reg.GetValue("ProNo04")
                            If Len(osyosya) = 4 Then
                                Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(osyosya, 2, 2)
                            End If
                            Time_PASSWORD1(2) = reg.GetValue("ProNo08")
                            osyosya = reg.GetValue("ProNo09")
                            Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & osyosya
                            osyosya = reg.GetValue("ProNo10")
                            Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & osyosya

                        End If


                        PTypeChk = 1
                        If Not PASSWORD1 = "" Then
                            PasswordCHK16()
                        End If

                    End If
                Else
                    GoTo AAA3
                End If

                If PTypeChk = 1 Then

                    Me.Close()
                End If

                ' Deleted first because binary mode would otherwise keep any trailing bytes of an
                ' older, longer file.
                If Dir(ltmp11) <> "" Then
                    '上書きの確認

                    System.IO.File.Delete(ltmp11)

                End If

                ' A fresh file number is taken because the work file may have been opened and
                ' closed on the route above.
                fileNO = FreeFile()


                ' Opens the chosen destination directly. ltmp11 is the path as picked in the
                ' dialog, forward slashes included.
                FileOpen(fileNO, ltmp11, OpenMode.Binary, OpenAccess.Write)

                ' Same order and sizes as the staging path, so both paths write the same layout.
                FilePut(fileNO, iDATA)
                FilePut(fileNO, zDATA)
                FilePut(fileNO, KekkaDATA)
                FileClose(fileNO)


            End If

            ' Reached only after one of the two write paths has finished.
            System.Windows.Forms.Cursor.Current = Cursors.Default

            ' Keeps execution from falling through into AAA1 after a completed write.
            Exit Sub

' Real entry point of the method. The ten values are cleared so the checks after the licence block
' pass only if that block set them again during this call.
AAA1:

            HozonkakuninChk1 = 0
            HozonkakuninChk2 = 0
            HozonkakuninChk3 = 0
            HozonkakuninChk4 = 0
            HozonkakuninChk5 = 0
            HozonkakuninChk6 = 0
            HozonkakuninChk7 = 0
            HozonkakuninChk8 = 0
            HozonkakuninChk9 = 0
            HozonkakuninChk0 = 0

            ' Jumps back to the start of the licence block at AAA2, with the ten values now at 0.
            GoTo AAA2

' Target for the early exits. The method returns here without writing a file.
AAA3:

        Exit Sub

    End Sub


End Class
