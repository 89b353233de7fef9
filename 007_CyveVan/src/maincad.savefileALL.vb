' Saves the current model of the maincad form into a binary file made of two fixed-size Object
' arrays, DataA and DataB, in which every value has its own slot number. The single method
' savefileALL first runs an access check, either through a helper process and a work file in
' TempPath or through registry settings and a PasswordCHK routine. It then copies shared fields,
' arrays and control values into the slots. The check is repeated before the target path is chosen
' and again before writing, and guards scattered through the copying call Me.Close when PTypeChk
' and PDSTR do not form an accepted pair. The file is written either straight to the target or
' first into the user's Templates folder and then copied over.
Option Explicit On

Imports System.IO.File
Imports Microsoft.VisualBasic.Interaction
Imports Microsoft.VisualBasic
Imports System.Diagnostics.Process
Imports System.Text
Imports Microsoft.Win32

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes DataA and then DataB with FilePut, so a loader has to read them back in that order
    ''' into arrays of the same 36001-element size. The slot numbers used below are the file layout,
    ''' and moving any of them breaks files already saved. The method depends on form-level state
    ''' set before the call, such as FileChk, DATADRIVE, FileName, Datechk and SaveFileDialog1. It
    ''' also changes shared state: PTypeChk, the ten HozonkakuninChk fields, USBID, DATADRIVE or
    ''' K2DATADRIVE, FileName, JibanSyubetuKeisuChk, and blank entries of the Kanamono, Kanamono1
    ''' and KanaITIRAN arrays.
    ''' </summary>
    Private Sub savefileALL()

        Dim buf1 As String           '汎用
        Dim WorkDate As Date
        Dim AA As System.Diagnostics.Process

        Dim PassByte() As Byte
        Dim r As RegistryKey
        Dim RK1 As RegistryKey
        Dim io As Integer           'ループ（補助）
        Dim IIU As Integer           'ループ（補助）
        Dim path2 As String

        ' Both arrays cover indices 0 to 36000 and are filled sparsely, and any slot not assigned
        ' below is written as Nothing. In DataA, header and settings occupy 0 to 76 and small
        ' tables 81 to 178. CadData starts at 200, SinData at 22000, JusokuData at 25020, and
        ' SinData columns 20 to 29 at 30030.
        Dim DataA(36000) As Object '
        Dim DataB(36000) As Object '

        ' PDSTR records which check branch last passed. The helper-process branch and the registry
        ' branch each set their own marker string, and the guards further down accept each
        ' PTypeChk group only together with its own marker. The later checks clear it and set new
        ' markers.
        Dim PDSTR As String
        Dim D1STR As String

        ' shkn receives the first line of the work file, shkt the result of Dir when testing
        ' whether a file exists, and shkc the full path of the file to write.
        Dim shkn, shkt, shkc As String

        PDSTR = ""

        ' The wait cursor is set here and restored only at ssKABEend, so every Exit Sub before
        ' that label leaves the wait cursor in place.
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' All ten check fields start at zero, so they reach their expected values only when one of
        ' the check branches below assigns them. A branch that skips that assignment makes the
        ' comparisons after the check end the method without saving anything.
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

        If PTypeChk = 1 Then
            ' Leaving here when PTypeChk is already 1 means nothing is saved in that state and the
            ' check fields stay at zero.
            Exit Sub '体験版の時は、ログインしなくてよい
        End If

        ' The helper branch is taken when at least one of the three Ka5HspCk executables is in the
        ' application folder. Only when none of them is present does the registry and password
        ' branch in the Else part run.
        If Not (Dir(Application.StartupPath & "\Ka5HspCk2.exe", Microsoft.VisualBasic.FileAttribute.Normal) = "") _
            Or Not (Dir(Application.StartupPath & "\Ka5HspCk1.exe", Microsoft.VisualBasic.FileAttribute.Normal) = "") _
            Or Not (Dir(Application.StartupPath & "\Ka5HspCk3.exe", Microsoft.VisualBasic.FileAttribute.Normal) = "") Then

            ' The work file must hold three lines in this order: a product string, the value kept
            ' in USBID, and a date the implicit conversion to Date can read. A missing line makes
            ' LineInput throw, and a third line that is not a date makes the conversion throw.
            If Dir(TempPath & "ka5work.DAT", Microsoft.VisualBasic.FileAttribute.Normal) <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                shkn = LineInput(fileNO)
                USBID = LineInput(fileNO)
                WorkDate = LineInput(fileNO)
                FileClose(fileNO)
                ' Each of the three product strings is paired with one helper process name and one
                ' PTypeChk code. A product string that matches none of them falls to the last Else
                ' and closes the form.
                If shkn = "一般壁量計算" Then
                    ' The loop stops at the first running process with the expected name. The date
                    ' test passes only when DateDiff counts less than one day between Datechk and
                    ' the work-file date, in either direction. For example, a result of 0 sets
                    ' PTypeChk, while 1 or -1 goes to Me.Close.
                    For Each AA In System.Diagnostics.Process.GetProcesses
                        If AA.ProcessName = "Ka5HspCk1" Then
                            If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                PTypeChk = 2789100
                            Else
                                ' Me.Close only asks the form to close and then returns, so
                                ' execution carries on into the following lines. This holds here
                                ' and at every other Me.Close in this method.
                                Me.Close()
                            End If
                            ' The marker and the ten fixed check values are set as soon as a
                            ' matching process is found, whatever the date test gave. A failed
                            ' date test therefore still passes the check comparisons further down.
                            PDSTR = "取得"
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
                            ' The GoTo skips the Me.Close below the loop, so reaching that Close
                            ' means no running process had the expected name.
                            GoTo kakuninss1
                        End If
                    Next
                    Me.Close()
kakuninss1:
                ElseIf shkn = "一般壁量計算Pro" Then
                    ' Same pattern as the first product string, with Ka5HspCk3 and its own
                    ' PTypeChk code.
                    For Each AA In System.Diagnostics.Process.GetProcesses
                        If AA.ProcessName = "Ka5HspCk3" Then
                            If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                PTypeChk = 2789200
                            Else
                                Me.Close()
                            End If
                            PDSTR = "取得"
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
                            GoTo kakuninss2
                        End If
                    Next
                    Me.Close()
kakuninss2:
                ElseIf shkn = "性能表示計算" Then
                    ' Same pattern again, with Ka5HspCk2 and its own PTypeChk code.
                    For Each AA In System.Diagnostics.Process.GetProcesses
                        If AA.ProcessName = "Ka5HspCk2" Then
                            If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                PTypeChk = 3780268
                            Else
                                Me.Close()
                            End If
                            PDSTR = "取得"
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
                            GoTo kakuninss3
                        End If
                    Next
                    Me.Close()
kakuninss3:
                Else
                    Me.Close()

                End If

            Else
                ' When helper executables are present but the work file is missing, the form is
                ' closed and the check fields stay at zero, so the method ends at the check
                ' comparisons further down.
                Me.Close()
            End If
        Else
            ' Registry branch. The stored password is Base64 text holding UTF-8 bytes. An empty
            ' setting is kept as it is, while a non-empty value that is not valid Base64 makes
            ' FromBase64String throw a FormatException.
            PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
            If PASSWORD1 = "" Then
            Else
                PassByte = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(PassByte)
            End If

            ' Time_PASSWORD1(0) is built from four settings, taking characters 2 and 3 of each
            ' value that is exactly four characters long. For example, values "a12b", "c34d",
            ' "e56f" and "g78h" give "12345678". A value of any other length is skipped, so the
            ' result can be shorter than eight characters or empty.
            Time_PASSWORD1(0) = ""
            buf1 = Microsoft.VisualBasic.Interaction.GetSetting("CyveVan", "Settei", "Ktsc01", "")
            If Len(buf1) = 4 Then
                Time_PASSWORD1(0) = Mid$(buf1, 2, 2)
            End If
            buf1 = Microsoft.VisualBasic.Interaction.GetSetting("CyveVan", "Settei", "Ktsc02", "")
            If Len(buf1) = 4 Then
                Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(buf1, 2, 2)
            End If
            buf1 = Microsoft.VisualBasic.Interaction.GetSetting("CyveVan", "Settei", "Ktsc03", "")
            If Len(buf1) = 4 Then
                Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(buf1, 2, 2)
            End If
            buf1 = Microsoft.VisualBasic.Interaction.GetSetting("CyveVan", "Settei", "Ktsc04", "")
            If Len(buf1) = 4 Then
                Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(buf1, 2, 2)
            End If

            ' Time_PASSWORD1(3) is built the same way from ProNo01 to ProNo04 under the abhKbPw
            ' key of HKEY_CURRENT_USER. When that key does not exist, OpenSubKey returns Nothing
            ' and both this value and Time_PASSWORD1(2) stay empty.
            Time_PASSWORD1(3) = ""
            r = Registry.CurrentUser
            RK1 = r.OpenSubKey(abhKbPw)
            Time_PASSWORD1(2) = ""
            PDSTR = "特定"
            If RK1 Is Nothing Then
            Else
                ' A missing registry value converts to a string of length 0, so it fails the
                ' four-character test and adds nothing.
                buf1 = CStr(RK1.GetValue("ProNo01"))
                If Len(buf1) = 4 Then
                    Time_PASSWORD1(3) = Mid$(buf1, 2, 2)
                End If
                buf1 = CStr(RK1.GetValue("ProNo02"))
                If Len(buf1) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(buf1, 2, 2)
                End If
                buf1 = CStr(RK1.GetValue("ProNo03"))
                If Len(buf1) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(buf1, 2, 2)
                End If
                buf1 = CStr(RK1.GetValue("ProNo04"))
                If Len(buf1) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(buf1, 2, 2)
                End If

                ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens. For example,
                ' "A", "B" and "C" give "A-B-C", and three missing values give "--".
                Time_PASSWORD1(2) = CStr(RK1.GetValue("ProNo08"))
                buf1 = CStr(RK1.GetValue("ProNo09"))
                Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & buf1
                buf1 = CStr(RK1.GetValue("ProNo10"))
                Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & buf1
            End If

            ' In this branch the check values are set before the password test and regardless of
            ' its result.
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

            ' PTypeChk is reset to 1, and within this branch only PasswordCHK15 can change it.
            ' That routine runs only when a password is stored, so with no stored password
            ' PTypeChk stays 1 and the form is asked to close below.
            PTypeChk = 1

            If PASSWORD1 <> "" Then
                PasswordCHK15()
            End If

        End If


        '体験版である。？
        If PTypeChk = 1 Then
            ' Because Close returns, the method goes on to build the arrays in this state. The
            ' save is then stopped by the PTypeChk test at the start of the second check.
            Me.Close()
        End If

        '★★チェックデジット
        If HozonkakuninChk6 <> 33 Then Exit Sub
        ' Together with the comparison above it, these ten tests end the method unless every check
        ' field holds the value that the check branches assign. A field still at its starting
        ' zero, for example after the missing work file case, stops the save here.
        If HozonkakuninChk3 <> 15 Then Exit Sub
        If HozonkakuninChk5 <> 47 Then Exit Sub
        If HozonkakuninChk7 <> 12 Then Exit Sub
        If HozonkakuninChk2 <> 98 Then Exit Sub
        If HozonkakuninChk4 <> 29 Then Exit Sub
        If HozonkakuninChk9 <> 82 Then Exit Sub
        If HozonkakuninChk8 <> 76 Then Exit Sub
        If HozonkakuninChk0 <> 66 Then Exit Sub
        If HozonkakuninChk1 <> 38 Then Exit Sub

        ' FileChk 10 writes a different product title and a fixed version string into slots 0 and
        ' 1. Every other FileChk value writes the default title and VERSION. Slots 5 and 6 hold
        ' fixed text.
        If FileChk = 10 Then
            DataA(0) = "壁ＣｈｅｃｋⅡ"
            DataA(1) = "Ver 2.98"
        Else
            DataA(0) = "壁Ｃｈｅｃｋ５"
            DataA(1) = VERSION
        End If
        DataA(5) = "example_user"
        DataA(6) = "Copyright(C) Example_Author"

        DataA(8) = Komoku(10)
        ' This guard is repeated throughout the method. And binds tighter than Or, so each side
        ' reads as (first or second code And TaiSinTokyu = 1 And TaiHuTokyu = 1) Or third code,
        ' and that result must also match PDSTR. For example, 3780268 with TaiSinTokyu 0 passes
        ' when PDSTR holds the helper marker, while 2789100 with TaiHuTokyu 0 fails both sides and
        ' reaches Me.Close.
        If ((PTypeChk = 2789100 Or PTypeChk = 2789200) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 3780268) And PDSTR = "取得" Then
        ElseIf ((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 1681963370) And PDSTR = "特定" Then
        Else
            Me.Close()
        End If
        ' Slot 9 takes Komoku(11) and slots 10 to 19 take Komoku(0) to Komoku(9). Komoku(10)
        ' already went to slot 8, so slot 20 stays empty.
        DataA(9) = Komoku(11)
        For io = 0 To 9
            DataA(io + 10) = Komoku(io)
        Next
        DataA(21) = YaneSyurui
        DataA(22) = Kaidate
        DataA(23) = JibanSyurui
        DataA(24) = JibanBairitu
        DataA(25) = HuatuRyoku
        If ((PTypeChk = 2789100 Or PTypeChk = 2789200) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 3780268) And PDSTR = "取得" Then
        ElseIf ((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 1681963370) And PDSTR = "特定" Then
        Else
            Me.Close()
        End If

        ' Slots 26 to 31 hold counts and the grid setting as raw values, with no conversion.
        DataA(26) = LineCount
        DataA(27) = Kaku4Count
        DataA(28) = SinCount

        If ((PTypeChk = 2789100 Or PTypeChk = 2789200) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 3780268) And PDSTR = "取得" Then
        ElseIf ((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 1681963370) And PDSTR = "特定" Then
        Else
            Me.Close()
        End If

        DataA(29) = XSinCount
        DataA(30) = YSinCount
        DataA(31) = GRID

        DataA(32) = MensekiCHK
        If ((PTypeChk = 2789100 Or PTypeChk = 2789200) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 3780268) And PDSTR = "取得" Then
        ElseIf ((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 1681963370) And PDSTR = "特定" Then
        Else
            Me.Close()
        End If


        DataA(33) = KyoyoHensinRitu
        DataA(34) = JusokuCount
        ' The Boolean JusokuChk is stored as the number 1 or 0, not as a Boolean.
        If JusokuChk = True Then
            DataA(35) = 1
        Else
            DataA(35) = 0
        End If
        DataA(36) = OmomiChk

        '43: UtinoriTakasa, 44:JUNTAITakasa
        If ((PTypeChk = 2789100 Or PTypeChk = 2789200) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 3780268) And PDSTR = "取得" Then
        ElseIf ((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 1681963370) And PDSTR = "特定" Then
        Else
            Me.Close()
        End If
        ' Slot 37 packs eleven values separated by ";". Splitting on ";" gives TaiSinTokyu at
        ' index 0, then TiikiKeisu, TasetuTiku and SekisetuHukasa, TaiSinKabeRyo(0) to (3) at
        ' indices 4 to 7, TaiHuTokyu at 8, KijunHusoku at 9 and TaiHuKabeRyo at 10.
        DataA(37) = "" & TaiSinTokyu & ";" & TiikiKeisu & ";" & TasetuTiku & ";" & SekisetuHukasa & ";" & _
            TaiSinKabeRyo(0) & ";" & TaiSinKabeRyo(1) & ";" & TaiSinKabeRyo(2) & ";" & TaiSinKabeRyo(3) & ";" & _
            TaiHuTokyu & ";" & KijunHusoku & ";" & TaiHuKabeRyo

        DataA(38) = YukaGoseiCount
        DataA(39) = YukaKukakuCount
        ' Only entries 1 to 3 of YaneYukaJuryo go to slot 40. Entries 4 to 7 are stored in DataB
        ' slot 35510, and entry 0 is not saved.
        DataA(40) = "" & YaneYukaJuryo(1) & ";" & YaneYukaJuryo(2) & ";" & YaneYukaJuryo(3)
        DataA(41) = KanaKanriCHK
        ' Empty entries are replaced by a single space in the shared Kanamono and Kanamono1 arrays
        ' themselves, so saving changes those arrays as a side effect. This also keeps every field
        ' of the joined string non-empty.
        If Kanamono(0) = "" Then Kanamono(0) = " "
        If Kanamono(1) = "" Then Kanamono(1) = " "
        If Kanamono(2) = "" Then Kanamono(2) = " "
        If Kanamono(3) = "" Then Kanamono(3) = " "
        If Kanamono(4) = "" Then Kanamono(4) = " "
        If Kanamono(5) = "" Then Kanamono(5) = " "
        If Kanamono(6) = "" Then Kanamono(6) = " "
        If Kanamono(7) = "" Then Kanamono(7) = " "
        If Kanamono(8) = "" Then Kanamono(8) = " "
        If Kanamono(9) = "" Then Kanamono(9) = " "
        If Kanamono(10) = "" Then Kanamono(10) = " "

        If Kanamono1(0) = "" Then Kanamono1(0) = " "
        If Kanamono1(1) = "" Then Kanamono1(1) = " "
        If Kanamono1(2) = "" Then Kanamono1(2) = " "
        If Kanamono1(3) = "" Then Kanamono1(3) = " "
        If Kanamono1(4) = "" Then Kanamono1(4) = " "
        If Kanamono1(5) = "" Then Kanamono1(5) = " "
        If Kanamono1(6) = "" Then Kanamono1(6) = " "
        If Kanamono1(7) = "" Then Kanamono1(7) = " "
        If Kanamono1(8) = "" Then Kanamono1(8) = " "
        If Kanamono1(9) = "" Then Kanamono1(9) = " "
        If Kanamono1(10) = "" Then Kanamono1(10) = " "

        '42: Kanamono;Kanamono1 （内の順で保存・取得を行う事に注意）
        If KanaKanriCHK = True Then
            ' Slot 42 receives only one of the two lists, chosen by KanaKanriCHK. Both lists join
            ' eleven entries, so slot 42 splits into eleven fields whichever list was used.
            DataA(42) = "" & Kanamono(0) & ";" & Kanamono(1) & ";" & Kanamono(2) & ";" & Kanamono(3) & ";" & Kanamono(4) & ";" & Kanamono(5) & ";" & Kanamono(6) & ";" & Kanamono(7) & ";" & Kanamono(8) & ";" & Kanamono(9) & ";" & Kanamono(10)
        Else
            DataA(42) = "" & Kanamono1(0) & ";" & Kanamono1(1) & ";" & Kanamono1(2) & ";" & Kanamono1(3) & ";" & Kanamono1(4) & ";" & Kanamono1(5) & ";" & Kanamono1(6) & ";" & Kanamono1(7) & ";" & Kanamono1(8) & ";" & Kanamono1(9) & ";" & Kanamono1(10)
        End If
        ' Slot 43 joins three heights and slot 44 seven. Slot 45 joins MenZaiSeino row by row as
        ' (0,0), (0,1), (1,0) and so on up to (5,1), which gives twelve fields.
        DataA(43) = "" & UtinoriTakasa(0) & ";" & UtinoriTakasa(1) & ";" & UtinoriTakasa(2)
        DataA(44) = "" & JUNTAITakasa(0) & ";" & JUNTAITakasa(1) & ";" & JUNTAITakasa(2) & ";" & JUNTAITakasa(3) & ";" & JUNTAITakasa(4) & ";" & JUNTAITakasa(5) & ";" & JUNTAITakasa(6)
        DataA(45) = "" & MenZaiSeino(0, 0) & ";" & MenZaiSeino(0, 1) & ";" & MenZaiSeino(1, 0) & ";" & MenZaiSeino(1, 1) & ";" & MenZaiSeino(2, 0) & ";" & MenZaiSeino(2, 1) & ";" & MenZaiSeino(3, 0) & ";" & MenZaiSeino(3, 1) & ";" & MenZaiSeino(4, 0) & ";" & MenZaiSeino(4, 1) & ";" & MenZaiSeino(5, 0) & ";" & MenZaiSeino(5, 1)
        DataA(46) = TutinuriKABEChk

        If ((PTypeChk = 2789100 Or PTypeChk = 2789200) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 3780268) And PDSTR = "取得" Then
        ElseIf ((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 1681963370) And PDSTR = "特定" Then
        Else
            Me.Close()
        End If
        DataA(47) = YaneKobai

        If ((PTypeChk = 2789100 Or PTypeChk = 2789200) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 3780268) And PDSTR = "取得" Then
        ElseIf ((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 1681963370) And PDSTR = "特定" Then
        Else
            Me.Close()
        End If

        DataA(48) = NSUJIKAICHK
        DataA(49) = TantyuKeisanCHK

        If ((PTypeChk = 2789100 Or PTypeChk = 2789200) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 3780268) And PDSTR = "取得" Then
        ElseIf ((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 1681963370) And PDSTR = "特定" Then
        Else
            Me.Close()
        End If

        DataA(50) = Miman900Chk

        '60行（開口算定表データ）
        If ((PTypeChk = 2789100 Or PTypeChk = 2789200) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 3780268) And PDSTR = "取得" Then
        ElseIf ((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 1681963370) And PDSTR = "特定" Then
        Else
            Me.Close()
        End If
        ' Row io starts at 51 + io * 10. For example, io = 1 with IIU = 3 goes to slot 64. Slots 71
        ' and 72 of the third row are taken by the two counts below, so KakuSunpo(2, 0) and (2, 1)
        ' are kept in 75 and 76.
        For io = 0 To 2
            For IIU = 0 To 3
                DataA(51 + io * 10 + IIU) = KakuSunpo(io, IIU)
            Next
        Next

        ' KaiTakasa(0) to (2) fill slots 57 to 59, in the gap after the first KakuSunpo row at 51
        ' to 54.
        DataA(57) = KaiTakasa(0)
        DataA(58) = KaiTakasa(1)
        DataA(59) = KaiTakasa(2)

        If ((PTypeChk = 2789100 Or PTypeChk = 2789200) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 3780268) And PDSTR = "取得" Then
        ElseIf ((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 1681963370) And PDSTR = "特定" Then
        Else
            Me.Close()
        End If

        '金物表データ
        If KanaITIRAN(3, 0) = "" Then KanaITIRAN(3, 0) = " "
        ' Row 3 of KanaITIRAN gets the same blank-to-space replacement, again changing the shared
        ' array.
        If KanaITIRAN(3, 1) = "" Then KanaITIRAN(3, 1) = " "
        If KanaITIRAN(3, 2) = "" Then KanaITIRAN(3, 2) = " "
        If KanaITIRAN(3, 3) = "" Then KanaITIRAN(3, 3) = " "
        If KanaITIRAN(3, 4) = "" Then KanaITIRAN(3, 4) = " "
        If KanaITIRAN(3, 5) = "" Then KanaITIRAN(3, 5) = " "
        If KanaITIRAN(3, 6) = "" Then KanaITIRAN(3, 6) = " "
        If KanaITIRAN(3, 7) = "" Then KanaITIRAN(3, 7) = " "
        If KanaITIRAN(3, 8) = "" Then KanaITIRAN(3, 8) = " "
        If KanaITIRAN(3, 9) = "" Then KanaITIRAN(3, 9) = " "
        If KanaITIRAN(3, 10) = "" Then KanaITIRAN(3, 10) = " "

        If KanaKanriCHK = False Then 'KanaITIRAN(1,2,3)を使用している
            ' Slot 67 is filled only when KanaKanriCHK is False and is otherwise written as
            ' Nothing. This is the reverse of the choice made for slot 42.
            DataA(67) = "" & KanaITIRAN(3, 0) & ";" & KanaITIRAN(3, 1) & ";" & KanaITIRAN(3, 2) & ";" & KanaITIRAN(3, 3) & ";" & KanaITIRAN(3, 4) & ";" & KanaITIRAN(3, 5) & ";" & KanaITIRAN(3, 6) & ";" & KanaITIRAN(3, 7) & ";" & KanaITIRAN(3, 8) & ";" & KanaITIRAN(3, 9) & ";" & KanaITIRAN(3, 10)
        End If
        DataA(70) = Tekkin9Chk
        DataA(71) = TakakuYukaCount
        DataA(72) = Kaku3Count
        DataA(75) = KakuSunpo(2, 0)
        DataA(76) = KakuSunpo(2, 1)

        ' These arrays are read from index 1, so element io + 1 goes to slot base + io. For
        ' example, MitukeMensekiX(1) lands in slot 81 and MitukeMensekiX(3) in slot 83, and
        ' element 0 is not saved.
        For io = 0 To 2
            DataA(81 + io) = MitukeMensekiX(io + 1)
            DataA(91 + io) = MitukeMensekiY(io + 1)
        Next
        For io = 0 To 2
            DataA(101 + io) = JisinRyoku(io + 1)
        Next

        For io = 0 To 3
            For IIU = 0 To 3
                ' TakakuMenseki is stored row by row, four slots per row, across slots 111 to 126.
                ' For example, TakakuMenseki(2, 3) goes to 111 + 8 + 3 = 122.
                DataA(111 + io * 4 + IIU) = TakakuMenseki(io, IIU)
            Next
        Next

        For io = 0 To 3
            For IIU = 0 To 1
                ' Each of these five 4-by-2 tables gets its own block of ten slots but uses only
                ' eight of them. For example, HituyoKabe1P4X(3, 1) goes to 131 + 6 + 1 = 138,
                ' leaving 139 and 140 empty.
                DataA(131 + io * 2 + IIU) = HituyoKabe1P4X(io, IIU)
            Next
        Next
        For io = 0 To 3
            For IIU = 0 To 1
                DataA(141 + io * 2 + IIU) = HituyoKabe1P4Y(io, IIU)
            Next
        Next
        For io = 0 To 3
            For IIU = 0 To 1
                DataA(151 + io * 2 + IIU) = JusokuRituX(io, IIU)
            Next
        Next
        For io = 0 To 3
            For IIU = 0 To 1
                DataA(161 + io * 2 + IIU) = JusokuRituY(io, IIU)
            Next
        Next
        For io = 0 To 3
            For IIU = 0 To 1
                DataA(171 + io * 2 + IIU) = JusokuKabeRitu(io, IIU)
            Next
        Next

        ' DoEvents lets the message loop run between the large copy blocks, so UI events can be
        ' handled while the arrays are only partly filled.
        System.Windows.Forms.Application.DoEvents()

        ' CadData rows 1 to 1000 each get 20 slots, of which 16 are used. Row 1 fills 200 to 215
        ' and row 1000 fills 20180 to 20195. Row 0 is not saved, and slots 16 to 19 of each row
        ' stay empty.
        For io = 1 To 1000
            For IIU = 0 To 15
                DataA(180 + io * 20 + IIU) = CadData(io, IIU)
            Next
        Next

        System.Windows.Forms.Application.DoEvents()

        ' SinData columns 0 to 19 use a 20-slot stride starting at 21980 + 20. Row 1 fills 22000
        ' to 22019 and row 100 fills 23980 to 23999.
        For io = 1 To 100
            For IIU = 0 To 19
                DataA(21980 + io * 20 + IIU) = SinData(io, IIU)
            Next
        Next

        System.Windows.Forms.Application.DoEvents()

        ' JusokuData's eleven columns sit in a 20-slot stride. Row 1 fills 25020 to 25030 and row
        ' 200 fills 29000 to 29010.
        For io = 1 To 200
            For IIU = 0 To 10
                DataA(25000 + io * 20 + IIU) = JusokuData(io, IIU)
            Next
        Next

        System.Windows.Forms.Application.DoEvents()

        ' The column number is added as it is, so this block starts at 30000 + 10 + 20. Row 1,
        ' column 20 goes to 30030, and row 100, column 29 goes to 31029. Ten columns in a ten-slot
        ' stride leave no gaps between rows.
        For io = 1 To 100
            For IIU = 20 To 29
                DataA(30000 + io * 10 + IIU) = SinData(io, IIU)
            Next
        Next

        'DXFデータ
        System.Windows.Forms.Application.DoEvents()

        ' DataB slot 0 holds the X count and slots 1 to 4 the X widths and heights. Slot 10 and
        ' slots 11 to 14 hold the same values for Y.
        DataB(0) = DxfDataXcount
        If ((PTypeChk = 2789100 Or PTypeChk = 2789200) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 3780268) And PDSTR = "取得" Then
        ElseIf ((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 1681963370) And PDSTR = "特定" Then
        Else
            Me.Close()
        End If

        DataB(1) = DxfWidthX(0)
        DataB(2) = DxfWidthX(1)
        DataB(3) = DxfHeightX(0)
        DataB(4) = DxfHeightX(1)

        DataB(10) = DxfDataYcount
        If ((PTypeChk = 2789100 Or PTypeChk = 2789200) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 3780268) And PDSTR = "取得" Then
        ElseIf ((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 1681963370) And PDSTR = "特定" Then
        Else
            Me.Close()
        End If

        DataB(11) = DxfWidthY(0)
        DataB(12) = DxfWidthY(1)
        DataB(13) = DxfHeightY(0)
        DataB(14) = DxfHeightY(1)

        If ((PTypeChk = 2789100 Or PTypeChk = 2789200) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 3780268) And PDSTR = "取得" Then
        ElseIf ((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 1681963370) And PDSTR = "特定" Then
        Else
            Me.Close()
        End If

        ' Both DXF tables use a ten-slot stride from row 1. DxfDataX row 1 fills 110 to 119 and
        ' row 1000 fills 10100 to 10109, while DxfDataY row 1 fills 10210 to 10219 and row 1000
        ' fills 20200 to 20209.
        For io = 1 To 1000
            For IIU = 0 To 9
                DataB(100 + io * 10 + IIU) = DxfDataX(io, IIU)
                DataB(10200 + io * 10 + IIU) = DxfDataY(io, IIU)
            Next
        Next

        '■DATAＢの面積と訂正記号
        For io = 0 To 100
            For IIU = 0 To 9
                ' Row 0 is included here. MensekiData row io goes to 20300 + io * 10, so rows 0
                ' and 100 land at 20300 and 21300. KabetyoData fills 21400 to 22409 in the same
                ' way.
                DataB(20300 + io * 10 + IIU) = MensekiData(io, IIU)
                DataB(21400 + io * 10 + IIU) = KabetyoData(io, IIU)
            Next
        Next
        DataB(22415) = MensekiCount
        DataB(22416) = KobetuMensekiCount
        DataB(22417) = KabetyoCount

        ' Each radio group stores the position of the first checked button tested, as a number
        ' from 1 up. If no button in a group is checked, its slot stays Nothing. In these roof
        ' groups the button ending in 0 is tested last and stored as 5.
        If Me.Radio屋根仕上11.Checked = True Then
            DataB(22420) = 1
        ElseIf Me.Radio屋根仕上12.Checked = True Then
            DataB(22420) = 2
        ElseIf Me.Radio屋根仕上13.Checked = True Then
            DataB(22420) = 3
        ElseIf Me.Radio屋根仕上14.Checked = True Then
            DataB(22420) = 4
        ElseIf Me.Radio屋根仕上10.Checked = True Then
            DataB(22420) = 5
        End If
        If Me.Radio屋根仕上21.Checked = True Then
            DataB(22421) = 1
        ElseIf Me.Radio屋根仕上22.Checked = True Then
            DataB(22421) = 2
        ElseIf Me.Radio屋根仕上23.Checked = True Then
            DataB(22421) = 3
        ElseIf Me.Radio屋根仕上24.Checked = True Then
            DataB(22421) = 4
        ElseIf Me.Radio屋根仕上20.Checked = True Then
            DataB(22421) = 5
        End If
        If Me.Radio屋根勾配11.Checked = True Then
            DataB(22422) = 1
        ElseIf Me.Radio屋根勾配12.Checked = True Then
            DataB(22422) = 2
        ElseIf Me.Radio屋根勾配13.Checked = True Then
            DataB(22422) = 3
        ElseIf Me.Radio屋根勾配14.Checked = True Then
            DataB(22422) = 4
        ElseIf Me.Radio屋根勾配10.Checked = True Then
            DataB(22422) = 5
        End If
        If Me.Radio屋根勾配21.Checked = True Then
            DataB(22423) = 1
        ElseIf Me.Radio屋根勾配22.Checked = True Then
            DataB(22423) = 2
        ElseIf Me.Radio屋根勾配23.Checked = True Then
            DataB(22423) = 3
        ElseIf Me.Radio屋根勾配24.Checked = True Then
            DataB(22423) = 4
        ElseIf Me.Radio屋根勾配20.Checked = True Then
            DataB(22423) = 5
        End If
        ' The eaves groups use a different order. The button ending in 0 is tested first and
        ' stored as 1, and the one ending in 4 is stored as 5.
        If Me.Radio軒の出10.Checked = True Then
            DataB(22424) = 1
        ElseIf Me.Radio軒の出11.Checked = True Then
            DataB(22424) = 2
        ElseIf Me.Radio軒の出12.Checked = True Then
            DataB(22424) = 3
        ElseIf Me.Radio軒の出13.Checked = True Then
            DataB(22424) = 4
        ElseIf Me.Radio軒の出14.Checked = True Then
            DataB(22424) = 5
        End If
        If Me.Radio軒の出20.Checked = True Then
            DataB(22425) = 1
        ElseIf Me.Radio軒の出21.Checked = True Then
            DataB(22425) = 2
        ElseIf Me.Radio軒の出22.Checked = True Then
            DataB(22425) = 3
        ElseIf Me.Radio軒の出23.Checked = True Then
            DataB(22425) = 4
        ElseIf Me.Radio軒の出24.Checked = True Then
            DataB(22425) = 5
        End If
        ' The outer wall groups have four choices, with the button ending in 0 stored as 4. The
        ' inner wall and floor groups below have three, with the button ending in 0 stored as 3.
        If Me.Radio外壁仕上11.Checked = True Then
            DataB(22426) = 1
        ElseIf Me.Radio外壁仕上12.Checked = True Then
            DataB(22426) = 2
        ElseIf Me.Radio外壁仕上13.Checked = True Then
            DataB(22426) = 3
        ElseIf Me.Radio外壁仕上10.Checked = True Then
            DataB(22426) = 4
        End If
        If Me.Radio外壁仕上21.Checked = True Then
            DataB(22427) = 1
        ElseIf Me.Radio外壁仕上22.Checked = True Then
            DataB(22427) = 2
        ElseIf Me.Radio外壁仕上23.Checked = True Then
            DataB(22427) = 3
        ElseIf Me.Radio外壁仕上20.Checked = True Then
            DataB(22427) = 4
        End If
        If Me.Radio内壁仕上11.Checked = True Then
            DataB(22428) = 1
        ElseIf Me.Radio内壁仕上12.Checked = True Then
            DataB(22428) = 2
        ElseIf Me.Radio内壁仕上10.Checked = True Then
            DataB(22428) = 3
        End If
        If Me.Radio内壁仕上21.Checked = True Then
            DataB(22429) = 1
        ElseIf Me.Radio内壁仕上22.Checked = True Then
            DataB(22429) = 2
        ElseIf Me.Radio内壁仕上20.Checked = True Then
            DataB(22429) = 3
        End If
        If Me.Radio床仕上11.Checked = True Then
            DataB(22430) = 1
        ElseIf Me.Radio床仕上12.Checked = True Then
            DataB(22430) = 2
        ElseIf Me.Radio床仕上10.Checked = True Then
            DataB(22430) = 3
        End If
        If Me.Radio床仕上21.Checked = True Then
            DataB(22431) = 1
        ElseIf Me.Radio床仕上22.Checked = True Then
            DataB(22431) = 2
        ElseIf Me.Radio床仕上20.Checked = True Then
            DataB(22431) = 3
        End If

        ' The third-level groups repeat the mappings of the first two levels, in the same code
        ' order, in slots 22432 to 22437.
        If Me.Radio屋根仕上31.Checked = True Then
            DataB(22432) = 1
        ElseIf Me.Radio屋根仕上32.Checked = True Then
            DataB(22432) = 2
        ElseIf Me.Radio屋根仕上33.Checked = True Then
            DataB(22432) = 3
        ElseIf Me.Radio屋根仕上34.Checked = True Then
            DataB(22432) = 4

        ElseIf Me.Radio屋根仕上30.Checked = True Then
            DataB(22432) = 5
        End If
        If Me.Radio屋根勾配31.Checked = True Then
            DataB(22433) = 1
        ElseIf Me.Radio屋根勾配32.Checked = True Then
            DataB(22433) = 2
        ElseIf Me.Radio屋根勾配33.Checked = True Then
            DataB(22433) = 3
        ElseIf Me.Radio屋根勾配34.Checked = True Then
            DataB(22433) = 4

        ElseIf Me.Radio屋根勾配30.Checked = True Then
            DataB(22433) = 5
        End If
        If Me.Radio軒の出30.Checked = True Then
            DataB(22434) = 1
        ElseIf Me.Radio軒の出31.Checked = True Then
            DataB(22434) = 2
        ElseIf Me.Radio軒の出32.Checked = True Then
            DataB(22434) = 3
        ElseIf Me.Radio軒の出33.Checked = True Then
            DataB(22434) = 4

        ElseIf Me.Radio軒の出34.Checked = True Then
            DataB(22434) = 5
        End If
        If Me.Radio外壁仕上31.Checked = True Then
            DataB(22435) = 1
        ElseIf Me.Radio外壁仕上32.Checked = True Then
            DataB(22435) = 2
        ElseIf Me.Radio外壁仕上33.Checked = True Then
            DataB(22435) = 3

        ElseIf Me.Radio外壁仕上30.Checked = True Then
            DataB(22435) = 4
        End If
        If Me.Radio内壁仕上31.Checked = True Then
            DataB(22436) = 1
        ElseIf Me.Radio内壁仕上32.Checked = True Then
            DataB(22436) = 2

        ElseIf Me.Radio内壁仕上30.Checked = True Then
            DataB(22436) = 3
        End If
        If Me.Radio床仕上31.Checked = True Then
            DataB(22437) = 1
        ElseIf Me.Radio床仕上32.Checked = True Then
            DataB(22437) = 2

        ElseIf Me.Radio床仕上30.Checked = True Then
            DataB(22437) = 3
        End If

        ' Text boxes are stored as their raw Text strings, without parsing, so a loader gets back
        ' exactly what was typed. Level 2 repeats level 1's field order with an offset of 50,
        ' running from 22490 to 22535.
        DataB(22440) = Me.Text屋根仕上重量11.Text
        DataB(22441) = Me.Text屋根仕上重量12.Text
        DataB(22442) = Me.Text屋根仕上重量13.Text
        DataB(22443) = Me.Text屋根勾配係数1.Text
        DataB(22444) = Me.Text軒の出係数1.Text
        DataB(22445) = Me.Text屋根単位重量1.Text
        DataB(22446) = Me.Text屋根面積1.Text
        DataB(22447) = Me.Text屋根重量1.Text
        DataB(22448) = Me.Text屋根採用重量1.Text
        DataB(22449) = Me.Text小屋裏荷重1.Text
        DataB(22450) = Me.Text小屋裏積載1.Text
        DataB(22451) = Me.Text小屋裏面積1.Text
        DataB(22452) = Me.Text小屋裏重量1.Text
        DataB(22453) = Me.Text外壁仕上重量11.Text
        DataB(22454) = Me.Text外壁仕上重量12.Text
        DataB(22455) = Me.Text外壁仕上重量13.Text
        DataB(22456) = Me.Text外壁長1.Text
        DataB(22457) = Me.Text外壁開口率1.Text
        DataB(22458) = Me.Text外壁面積1.Text
        DataB(22459) = Me.Text外壁重量1.Text
        DataB(22460) = Me.Text外壁採用重量1.Text
        DataB(22461) = Me.Text内壁仕上重量11.Text
        DataB(22462) = Me.Text内壁仕上重量12.Text
        DataB(22463) = Me.Text内壁仕上重量13.Text
        DataB(22464) = Me.Text内壁長1.Text
        DataB(22465) = Me.Text内壁開口率1.Text
        DataB(22466) = Me.Text内壁面積1.Text
        DataB(22467) = Me.Text内壁重量1.Text
        DataB(22468) = Me.Text内壁採用重量1.Text
        DataB(22469) = Me.Text床仕上重量11.Text
        DataB(22470) = Me.Text床仕上重量12.Text
        DataB(22471) = Me.Text床仕上重量13.Text
        DataB(22472) = Me.Text床面積1.Text
        DataB(22473) = Me.Text床積載荷重1.Text
        DataB(22474) = Me.Text床重量1.Text
        DataB(22475) = Me.Text床採用重量1.Text
        DataB(22476) = Me.Textバル荷重1.Text
        DataB(22477) = Me.Textバル積載1.Text
        DataB(22478) = Me.Textバル面積1.Text
        DataB(22479) = Me.Textバル重量1.Text
        DataB(22480) = Me.Textバル採用重量1.Text
        DataB(22481) = Me.Text外壁開口面積1.Text
        DataB(22482) = Me.Text内壁開口面積1.Text
        DataB(22483) = Me.Text太陽Ｐ荷重1.Text
        DataB(22484) = Me.Text太陽Ｐ面積1.Text
        DataB(22485) = Me.Text太陽Ｐ重量1.Text

        DataB(22490) = Me.Text屋根仕上重量21.Text
        DataB(22491) = Me.Text屋根仕上重量22.Text
        DataB(22492) = Me.Text屋根仕上重量23.Text
        DataB(22493) = Me.Text屋根勾配係数2.Text
        DataB(22494) = Me.Text軒の出係数2.Text
        DataB(22495) = Me.Text屋根単位重量2.Text
        DataB(22496) = Me.Text屋根面積2.Text
        DataB(22497) = Me.Text屋根重量2.Text
        DataB(22498) = Me.Text屋根採用重量2.Text
        DataB(22499) = Me.Text小屋裏荷重2.Text
        DataB(22500) = Me.Text小屋裏積載2.Text
        DataB(22501) = Me.Text小屋裏面積2.Text
        DataB(22502) = Me.Text小屋裏重量2.Text
        DataB(22503) = Me.Text外壁仕上重量21.Text
        DataB(22504) = Me.Text外壁仕上重量22.Text
        DataB(22505) = Me.Text外壁仕上重量23.Text
        DataB(22506) = Me.Text外壁長2.Text
        DataB(22507) = Me.Text外壁開口率2.Text
        DataB(22508) = Me.Text外壁面積2.Text
        DataB(22509) = Me.Text外壁重量2.Text
        DataB(22510) = Me.Text外壁採用重量2.Text
        DataB(22511) = Me.Text内壁仕上重量21.Text
        DataB(22512) = Me.Text内壁仕上重量22.Text
        DataB(22513) = Me.Text内壁仕上重量23.Text
        DataB(22514) = Me.Text内壁長2.Text
        DataB(22515) = Me.Text内壁開口率2.Text
        DataB(22516) = Me.Text内壁面積2.Text
        DataB(22517) = Me.Text内壁重量2.Text
        DataB(22518) = Me.Text内壁採用重量2.Text
        DataB(22519) = Me.Text床仕上重量21.Text
        DataB(22520) = Me.Text床仕上重量22.Text
        DataB(22521) = Me.Text床仕上重量23.Text
        DataB(22522) = Me.Text床面積2.Text
        DataB(22523) = Me.Text床積載荷重2.Text
        DataB(22524) = Me.Text床重量2.Text
        DataB(22525) = Me.Text床採用重量2.Text
        DataB(22526) = Me.Textバル荷重2.Text
        DataB(22527) = Me.Textバル積載2.Text
        DataB(22528) = Me.Textバル面積2.Text
        DataB(22529) = Me.Textバル重量2.Text
        DataB(22530) = Me.Textバル採用重量2.Text
        DataB(22531) = Me.Text外壁開口面積2.Text
        DataB(22532) = Me.Text内壁開口面積2.Text
        DataB(22533) = Me.Text太陽Ｐ荷重2.Text
        DataB(22534) = Me.Text太陽Ｐ面積2.Text
        DataB(22535) = Me.Text太陽Ｐ重量2.Text

        ' Level 3 follows level 1's order with an offset of 100 up to slot 22575. It has no
        ' balcony fields, stores its opening areas at 22576 and 22577, and stores its solar-panel
        ' fields at 22586 to 22588.
        DataB(22540) = Me.Text屋根仕上重量31.Text
        DataB(22541) = Me.Text屋根仕上重量32.Text
        DataB(22542) = Me.Text屋根仕上重量33.Text
        DataB(22543) = Me.Text屋根勾配係数3.Text
        DataB(22544) = Me.Text軒の出係数3.Text
        DataB(22545) = Me.Text屋根単位重量3.Text
        DataB(22546) = Me.Text屋根面積3.Text
        DataB(22547) = Me.Text屋根重量3.Text
        DataB(22548) = Me.Text屋根採用重量3.Text
        DataB(22549) = Me.Text小屋裏荷重3.Text
        DataB(22550) = Me.Text小屋裏積載3.Text
        DataB(22551) = Me.Text小屋裏面積3.Text
        DataB(22552) = Me.Text小屋裏重量3.Text
        DataB(22553) = Me.Text外壁仕上重量31.Text
        DataB(22554) = Me.Text外壁仕上重量32.Text
        DataB(22555) = Me.Text外壁仕上重量33.Text
        DataB(22556) = Me.Text外壁長3.Text
        DataB(22557) = Me.Text外壁開口率3.Text
        DataB(22558) = Me.Text外壁面積3.Text
        DataB(22559) = Me.Text外壁重量3.Text
        DataB(22560) = Me.Text外壁採用重量3.Text

        DataB(22561) = Me.Text内壁仕上重量31.Text
        DataB(22562) = Me.Text内壁仕上重量32.Text
        DataB(22563) = Me.Text内壁仕上重量33.Text
        DataB(22564) = Me.Text内壁長3.Text
        DataB(22565) = Me.Text内壁開口率3.Text
        DataB(22566) = Me.Text内壁面積3.Text
        DataB(22567) = Me.Text内壁重量3.Text
        DataB(22568) = Me.Text内壁採用重量3.Text
        DataB(22569) = Me.Text床仕上重量31.Text
        DataB(22570) = Me.Text床仕上重量32.Text
        DataB(22571) = Me.Text床仕上重量33.Text
        DataB(22572) = Me.Text床面積3.Text
        DataB(22573) = Me.Text床積載荷重3.Text
        DataB(22574) = Me.Text床重量3.Text
        DataB(22575) = Me.Text床採用重量3.Text
        DataB(22576) = Me.Text外壁開口面積3.Text
        DataB(22577) = Me.Text内壁開口面積3.Text

        ' Unlike the numeric flags elsewhere, these checkbox states are stored as Boolean values.
        DataB(22580) = Me.Check外壁開口面積率1.Checked
        DataB(22581) = Me.Check外壁開口面積率2.Checked
        DataB(22582) = Me.Check外壁開口面積率3.Checked
        DataB(22583) = Me.Check内壁開口面積率1.Checked
        DataB(22584) = Me.Check内壁開口面積率2.Checked
        DataB(22585) = Me.Check内壁開口面積率3.Checked

        DataB(22586) = Me.Text太陽Ｐ荷重3.Text
        DataB(22587) = Me.Text太陽Ｐ面積3.Text
        DataB(22588) = Me.Text太陽Ｐ重量3.Text
        ' The foundation and bearing fields leave some slots unused, namely 22604 to 22609, 22649,
        ' 22653 and 22657.
        DataB(22590) = Me.Textベタ基礎外立厚.Text
        DataB(22591) = Me.Textベタ基礎外立高.Text
        DataB(22592) = Me.Textベタ基礎外立長.Text
        DataB(22593) = Me.Textベタ基礎外立重.Text
        DataB(22594) = Me.Textベタ基礎内立厚.Text
        DataB(22595) = Me.Textベタ基礎内立高.Text
        DataB(22596) = Me.Textベタ基礎内立長.Text
        DataB(22597) = Me.Textベタ基礎内立重.Text
        DataB(22598) = Me.Textベタ基礎厚.Text
        DataB(22599) = Me.Textベタ基礎面.Text
        DataB(22600) = Me.Textベタ基礎重.Text
        DataB(22601) = Me.Textベタ基礎コン重.Text
        DataB(22602) = Me.Textベタ基礎採用重量.Text
        DataB(22603) = Me.Textベタ基礎合計重量.Text
        DataB(22610) = Me.Text地耐力重量0.Text
        DataB(22611) = Me.Text地耐力重量1.Text
        DataB(22612) = Me.Text地耐力重量2.Text
        DataB(22613) = Me.Text地耐力重量3.Text
        DataB(22614) = Me.Text地耐力床面1.Text
        DataB(22615) = Me.Text地耐力床面2.Text
        DataB(22616) = Me.Text地耐力床面3.Text
        DataB(22617) = Me.Text地耐力平家.Text
        DataB(22618) = Me.Text地耐力その他.Text
        DataB(22619) = Me.Text地耐力重量計.Text
        DataB(22620) = Me.Text布基礎立壁厚.Text
        DataB(22621) = Me.Text布基礎立壁高1.Text
        DataB(22622) = Me.Text布基礎立壁高2.Text
        DataB(22623) = Me.Text布基礎ベース巾.Text
        DataB(22624) = Me.Text布基礎コン重.Text
        DataB(22625) = Me.Text布基礎土コン重.Text
        DataB(22626) = Me.Text布基礎単位重.Text
        DataB(22627) = Me.Text布基礎平家長.Text
        DataB(22628) = Me.Text布基礎２階長.Text
        DataB(22629) = Me.Text布基礎無し長.Text
        DataB(22630) = Me.Text布基礎平家重.Text
        DataB(22631) = Me.Text布基礎２階重.Text
        DataB(22632) = Me.Text布基礎無し重.Text
        DataB(22633) = Me.Text布基礎合計重.Text
        DataB(22634) = Me.Text布地耐力平家均.Text
        DataB(22635) = Me.Text布地耐力平家重.Text
        DataB(22636) = Me.Text布地耐力平家長.Text
        DataB(22637) = Me.Text布必要地耐力平家.Text
        DataB(22638) = Me.Text布地耐力その他均.Text
        DataB(22639) = Me.Text布地耐力その他重.Text
        DataB(22640) = Me.Text布地耐力その他長.Text
        DataB(22641) = Me.Text布必要地耐力その他.Text
        DataB(22642) = Me.Check布基礎概算.Checked
        DataB(22643) = Me.Text地耐力階高１階.Text
        DataB(22644) = Me.Text地耐力階高２階.Text
        DataB(22645) = Me.Text地耐力階高３階.Text
        DataB(22646) = Me.Text屋根積載1.Text
        DataB(22647) = Me.Text屋根積載2.Text
        DataB(22648) = Me.Text屋根積載3.Text
        DataB(22650) = Me.Text太陽Ｐ重量.Text
        DataB(22651) = Me.Text屋根重量軽.Text
        DataB(22652) = Me.Text外壁重量軽.Text
        DataB(22654) = Me.Text面積採用軽.Text
        DataB(22655) = Me.Text屋根重量重.Text
        DataB(22656) = Me.Text外壁重量重.Text
        DataB(22658) = Me.Text面積採用重.Text

        ' NanameSinData rows 1 to 20 fill 34010 to 34209, and the row count sits in 34000 just
        ' before them.
        DataB(34000) = NanameSinCount
        For io = 1 To 20
            For IIU = 0 To 9
                '■ＤＡＴＡＢ（34000Ｎ～）：斜め軸筋交いデータ
                DataB(34000 + io * 10 + IIU) = NanameSinData(io, IIU)
            Next
        Next
        For io = 0 To 19 '耐力壁一般データセット
            For IIU = 0 To 9
                ' Columns 0 to 9 of KabeYoso rows 0 to 19 fill 34500 to 34699.
                DataB(34500 + io * 10 + IIU) = KabeYoso(io, IIU) '34500〜34699
            Next
        Next
        For io = 0 To 19
            For IIU = 10 To 19
                ' Here the column number 10 to 19 is added as it is. KabeYoso(0, 10) therefore
                ' goes to 34710 and KabeYoso(19, 19) to 34909, leaving 34700 to 34709 empty.
                DataB(34700 + io * 10 + IIU) = KabeYoso(io, IIU)
            Next
        Next

        ''★壁量計算-1
        DataB(35000) = JisinTiikiKeisu
        DataB(35001) = TaisinSeinoBaratuki
        DataB(35005) = Koya3kaiChk
        DataB(35006) = SaisinSekisetu
        DataB(35007) = NiigataHekiryoChk
        DataB(35008) = SeinoTaisinBaratukiChk
        '35010:JibanSyubetuKeisuChk 地盤種別係数について
        If Check性能耐震地盤種別.Checked = True Then
            ' Saving also updates the shared JibanSyubetuKeisuChk, and after it
            ' WJibanSyubetuKeisuChk, from the checkbox before the value is stored.
            JibanSyubetuKeisuChk = 1
        Else
            JibanSyubetuKeisuChk = 0
        End If
        WJibanSyubetuKeisuChk = JibanSyubetuKeisuChk
        DataB(35010) = JibanSyubetuKeisuChk
        DataB(35011) = Seino_YaneSyurui ' 0: 本体ボタン以外, 1: 本体ボタン
        '35013:枠組壁工法について
        If Check枠組壁工法.Checked = True Then
            ' The checkbox is stored as the number 1 or 0.
            DataB(35013) = 1
        Else
            DataB(35013) = 0
        End If

        DataB(35100) = XJikumei
        DataB(35101) = YJikumei
        DataB(35102) = SinGenten
        ' The menu item's checked state is stored as a Boolean, unlike the numeric flags next to
        ' it.
        DataB(35103) = 任意軸名ToolStripMenuItem.Checked
        DataB(35110) = L1HasiraCHK
        DataB(35111) = TutiKABEBairituChk

        DataB(35120) = YukaBairituChk
        '■床倍率
        DataB(35121) = TokuYukaSiyo(0, 0)
        ' TokuYukaSiyo entries are stored in pairs, with (row, col) going to 35121 + row * 2 +
        ' col. For example, (2, 1) lands at 35126 and (4, 1) at 35130.
        DataB(35122) = TokuYukaSiyo(0, 1)
        DataB(35123) = TokuYukaSiyo(1, 0)
        '35124:TokuYukaSiyo(1, 1)
        If ((PTypeChk = 2789100 Or PTypeChk = 2789200) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 3780268) And PDSTR = "取得" Then
        ElseIf ((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 1681963370) And PDSTR = "特定" Then
        Else
            Me.Close()
        End If
        DataB(35124) = TokuYukaSiyo(1, 1)
        DataB(35125) = TokuYukaSiyo(2, 0)
        DataB(35126) = TokuYukaSiyo(2, 1)
        DataB(35127) = TokuYukaSiyo(3, 0)
        If ((PTypeChk = 2789100 Or PTypeChk = 2789200) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 3780268) And PDSTR = "取得" Then
        ElseIf ((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 1681963370) And PDSTR = "特定" Then
        Else
            Me.Close()
        End If
        DataB(35128) = TokuYukaSiyo(3, 1)
        DataB(35129) = TokuYukaSiyo(4, 0)
        DataB(35130) = TokuYukaSiyo(4, 1) '33条据わり書き出し用
        ''壁量計算-1（配列）
        If ((PTypeChk = 2789100 Or PTypeChk = 2789200) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 3780268) And PDSTR = "取得" Then
        ElseIf ((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 1681963370) And PDSTR = "特定" Then
        Else
            Me.Close()
        End If

        '■ダンパー
        DataB(35500) = DanperName
        DataB(35501) = DanperBairitu
        DataB(35502) = DanperUMUchk
        DataB(35503) = DanperBairitu1

        '■杭耐震チェック
        DataB(35510) = "" & YaneYukaJuryo(4) & ";" & YaneYukaJuryo(5) & ";" & YaneYukaJuryo(6) & ";" & YaneYukaJuryo(7) '
        DataB(35511) = YaneYukaJuryoChk

        If ((PTypeChk = 2789100 Or PTypeChk = 2789200) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 3780268) And PDSTR = "取得" Then
        ElseIf ((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 1681963370) And PDSTR = "特定" Then
        Else
            Me.Close()
        End If

        DataB(35519) = TyokuKaberituMensekiChk

        ' MaxKaberituMenseki uses a ten-slot stride per row, with four slots used. For example,
        ' (3, 3) goes to 35520 + 30 + 3 = 35553.
        For io = 0 To 3
            For IIU = 0 To 3
                DataB(35520 + io * 10 + IIU) = MaxKaberituMenseki(io, IIU) '耐力壁直交検査・・直交耐力壁を使った場合の、断面欠損率（最大）データ
            Next
        Next
        DataB(35590) = TyokuYukaMensekiChk '床のローラー載荷載荷用の床面積及び載荷荷重検査

        If CheckＤＦ床面積.Checked = True Then
            DataB(35591) = 1 '直接入力かどうか（True:直接入力、Fales:間接入力）
        Else
            DataB(35591) = 0 '直接入力かどうか（True:直接入力、Fales:間接入力）
        End If
        DataB(35592) = YukamensekiKoryoChk

        If ((PTypeChk = 2789100 Or PTypeChk = 2789200) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 3780268) And PDSTR = "取得" Then
        ElseIf ((PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1 Or PTypeChk = 1681963370) And PDSTR = "特定" Then
        Else
            Me.Close()
        End If

        'TyokuYukaMenseki(0~2), TyokuBalMenseki(0~2), TyokuKoyaMenseki(0~2), TyokuOHMenseki(0~2), TyokuPochMenseki(0~2), TyokuHukiMenseki(0~2), TyokuKoryoMenseki(0~2), TyokuSinseiMenseki(0~2), TyokuKoryoHoseiMenseki(0~2)
        For io = 1 To 3
            ' Each level io from 1 to 3 gets a ten-slot block starting at 35600 + (io - 1) * 10,
            ' holding nine fields. Level 2's first value lands at 35610 and its ninth at 35618,
            ' and the tenth slot of each block stays empty.
            DataB(35600 + ((io - 1) * 10)) = TyokuYukaMenseki(io) '床面積
            DataB(35601 + ((io - 1) * 10)) = TyokuBalMenseki(io) 'バルコニー面積
            DataB(35602 + ((io - 1) * 10)) = TyokuKoyaMenseki(io) '小屋裏面積
            DataB(35603 + ((io - 1) * 10)) = TyokuOHMenseki(io) 'オーバーハング面積
            DataB(35604 + ((io - 1) * 10)) = TyokuPochMenseki(io) 'ポーチ面積
            DataB(35605 + ((io - 1) * 10)) = TyokuHukiMenseki(io) '吹抜面積
            DataB(35606 + ((io - 1) * 10)) = TyokuKoryoMenseki(io) '考慮床面積
            DataB(35607 + ((io - 1) * 10)) = TyokuSinseiMenseki(io) '申請面積
            DataB(35608 + ((io - 1) * 10)) = TyokuKoryoHoseiMenseki(io) '考慮補正面積
        Next

        For io = 0 To 4
            For IIU = 0 To 4
                ' KyokaiData rows 0 to 4 use a ten-slot stride with five columns. Row 4, column 4
                ' goes to 35744.
                DataB(35700 + io * 10 + IIU) = KyokaiData(io, IIU)
            Next
        Next
        System.Windows.Forms.Application.DoEvents()

        If PTypeChk = 1 Then
            ' Slot 35999 receives a marker string only when PTypeChk is 1, and an empty string
            ' otherwise.
            DataB(35999) = "体験版"
        Else
            DataB(35999) = ""
        End If

        ' Second check. It runs only when PTypeChk is not 1 and the first check left PDSTR
        ' non-empty; otherwise the method ends here and the built arrays are discarded unwritten.
        ' PDSTR is then cleared so that only this check's own marker counts from here on.
        If Not (PTypeChk <> 1 And PDSTR <> "") Then Exit Sub
        PDSTR = ""
        If Not (Dir(Application.StartupPath & "\Ka5HspCk2.exe", Microsoft.VisualBasic.FileAttribute.Normal) = "") _
            Or Not (Dir(Application.StartupPath & "\Ka5HspCk1.exe", Microsoft.VisualBasic.FileAttribute.Normal) = "") _
            Or Not (Dir(Application.StartupPath & "\Ka5HspCk3.exe", Microsoft.VisualBasic.FileAttribute.Normal) = "") Then

            ' Same work-file and process test as before. A pass now sets a new marker but leaves
            ' the ten check fields as they are, since they are not compared again.
            If Dir(TempPath & "ka5work.DAT", Microsoft.VisualBasic.FileAttribute.Normal) <> "" Then
                PDSTR = ""
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                shkn = LineInput(fileNO)
                USBID = LineInput(fileNO)
                WorkDate = LineInput(fileNO)
                FileClose(fileNO)
                If shkn = "一般壁量計算" Then
                    For Each AA In System.Diagnostics.Process.GetProcesses
                        If AA.ProcessName = "Ka5HspCk1" Then
                            If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                PTypeChk = 2789100
                            Else
                                Me.Close()
                            End If
                            PDSTR = "壁量計算"
                            GoTo aakuninss1
                        End If
                    Next
                    ' For the first product string, a missing process here sets PTypeChk to 1
                    ' instead of closing at once. The PTypeChk test after this block then asks the
                    ' form to close.
                    PTypeChk = 1
aakuninss1:
                ElseIf shkn = "一般壁量計算Pro" Then
                    For Each AA In System.Diagnostics.Process.GetProcesses
                        If AA.ProcessName = "Ka5HspCk3" Then
                            If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                PTypeChk = 2789200
                            Else
                                Me.Close()
                            End If
                            PDSTR = "壁量計算"
                            GoTo aakuninss2
                        End If
                    Next
                    Me.Close()
aakuninss2:
                ElseIf shkn = "性能表示計算" Then
                    For Each AA In System.Diagnostics.Process.GetProcesses
                        If AA.ProcessName = "Ka5HspCk2" Then
                            If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                PTypeChk = 3780268
                            Else
                                Me.Close()
                            End If
                            PDSTR = "壁量計算"
                            GoTo aakuninss3
                        End If
                    Next
                    Me.Close()
aakuninss3:
                Else
                    Me.Close()
                End If
            Else
                Me.Close()
            End If
        Else
            ' Registry branch of the second check. It rebuilds the same Time_PASSWORD1 values and,
            ' if a password is stored, calls PasswordCHK17 instead of PasswordCHK15.
            PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
            If PASSWORD1 = "" Then
            Else
                PassByte = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(PassByte)
            End If
            PDSTR = ""

            Time_PASSWORD1(0) = ""
            buf1 = Microsoft.VisualBasic.Interaction.GetSetting("CyveVan", "Settei", "Ktsc01", "")
            If Len(buf1) = 4 Then
                Time_PASSWORD1(0) = Mid$(buf1, 2, 2)
            End If
            buf1 = Microsoft.VisualBasic.Interaction.GetSetting("CyveVan", "Settei", "Ktsc02", "")
            If Len(buf1) = 4 Then
                Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(buf1, 2, 2)
            End If
            buf1 = Microsoft.VisualBasic.Interaction.GetSetting("CyveVan", "Settei", "Ktsc03", "")
            If Len(buf1) = 4 Then
                Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(buf1, 2, 2)
            End If
            buf1 = Microsoft.VisualBasic.Interaction.GetSetting("CyveVan", "Settei", "Ktsc04", "")
            If Len(buf1) = 4 Then
                Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(buf1, 2, 2)
            End If

            Time_PASSWORD1(3) = ""
            r = Registry.CurrentUser
            RK1 = r.OpenSubKey(abhKbPw)
            Time_PASSWORD1(2) = ""
            ' The marker is set before the password test, so PDSTR is non-empty even when no
            ' password is stored. In that case PTypeChk stays 1 and only the Close below reacts to
            ' it.
            PDSTR = "壁量計算"
            If RK1 Is Nothing Then
            Else
                buf1 = CStr(RK1.GetValue("ProNo01"))
                If Len(buf1) = 4 Then
                    Time_PASSWORD1(3) = Mid$(buf1, 2, 2)
                End If
                buf1 = CStr(RK1.GetValue("ProNo02"))
                If Len(buf1) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(buf1, 2, 2)
                End If
                buf1 = CStr(RK1.GetValue("ProNo03"))
                If Len(buf1) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(buf1, 2, 2)
                End If
                buf1 = CStr(RK1.GetValue("ProNo04"))
                If Len(buf1) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(buf1, 2, 2)
                End If

                Time_PASSWORD1(2) = CStr(RK1.GetValue("ProNo08"))
                buf1 = CStr(RK1.GetValue("ProNo09"))
                Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & buf1
                buf1 = CStr(RK1.GetValue("ProNo10"))
                Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & buf1
            End If

            PTypeChk = 1
            If PASSWORD1 <> "" Then
                PasswordCHK17()
            End If
        End If

        If PTypeChk = 1 Then
            Me.Close()
        End If

        shkc = ""
        ' FileChk 2 takes the path from SaveFileDialog1 and splits it into DATADRIVE and FileName
        ' for later overwrite saves.
        If FileChk = 2 Then
            shkc = SaveFileDialog1.FileName
            DATADRIVE = ""
            ' The chosen path is split at each backslash (or "/", as Mono's dialog gives) into the
            ' folder, kept without its trailing backslash, and the bare file name. For example,
            ' "C:\a\b.kkbn" gives DATADRIVE "C:\a" and FileName "b.kkbn".
            path2 = Microsoft.VisualBasic.Replace(SaveFileDialog1.FileName, "/", "\")
            ' The loop bound is computed once, from the starting length. Each pass removes at
            ' least one character, so Len + 1 passes are always enough to strip every separator.
            For io = 0 To Len(path2)
                If InStr(path2, "\") > 0 Then
                    DATADRIVE = DATADRIVE & Microsoft.VisualBasic.Left(path2, InStr(path2, "\"))
                    path2 = Microsoft.VisualBasic.Mid(path2, InStr(path2, "\") + 1)
                Else
                    Exit For
                End If
            Next

            ' The path must contain at least one backslash or "/". Otherwise Len(DATADRIVE) - 1 is
            ' -1 and Left raises an exception.
            DATADRIVE = Microsoft.VisualBasic.Left(DATADRIVE, Len(DATADRIVE) - 1)
            FileName = path2

        ElseIf FileChk = 3 Then
            ' The automatic save writes AUTOSAVE.kkbn in KihonFolder straight away, deleting any
            ' earlier one first, and makes the AUTO open menu item visible. The GoTo then skips
            ' the target deletion, the Templates staging and the third check.
            If KidoPCdai = 1 And TimerHozonChk = True Then
                shkc = KihonFolder & "\AUTOSAVE.kkbn"
                shkt = Dir(shkc)   ' ファイル名取り出し
                If shkt <> "" Then System.IO.File.Delete(shkc)
                fileNO = FreeFile()
                FileOpen(fileNO, shkc, OpenMode.Binary, OpenAccess.Write)
                FilePut(fileNO, DataA)
                FilePut(fileNO, DataB)
                FileClose(fileNO)
                AUTO開くToolStripMenuItem.Visible = True
                GoTo ssKABEend
            Else
                ' A manual overwrite save reuses DATADRIVE and FileName as they were left by an
                ' earlier save.
                shkc = DATADRIVE & "\" & FileName
            End If

        ElseIf FileChk = 10 Then
            ' FileChk 10 keeps its own folder in K2DATADRIVE but shares FileName with the other
            ' save kinds.
            shkc = SaveFileDialog1.FileName
            K2DATADRIVE = ""
            path2 = Microsoft.VisualBasic.Replace(SaveFileDialog1.FileName, "/", "\")
            For io = 0 To Len(path2)
                If InStr(path2, "\") > 0 Then
                    K2DATADRIVE = K2DATADRIVE & Microsoft.VisualBasic.Left(path2, InStr(path2, "\"))
                    path2 = Microsoft.VisualBasic.Mid(path2, InStr(path2, "\") + 1)
                Else
                    Exit For
                End If
            Next

            K2DATADRIVE = Microsoft.VisualBasic.Left(K2DATADRIVE, Len(K2DATADRIVE) - 1)
            FileName = path2
        End If

        ' Any existing file at the target path is deleted before either write branch runs.
        shkt = Dir(shkc)
        If shkt <> "" Then System.IO.File.Delete(shkc)

        '一時フォルダパス(路)を設定する(テンプレート)
        D1STR = System.Environment.GetFolderPath(Environment.SpecialFolder.Templates)

        ' The file is staged through the Templates folder when that folder exists and either
        ' HozonHenkoChk2 is True or HozonHenkoChk is False. In every other case it is written
        ' directly to the target in the Else branch.
        If System.IO.Directory.Exists(D1STR) And (HozonHenkoChk2 = True Or HozonHenkoChk = False) Then

            ' Third check, which must come before the write. It has the same shape as the second,
            ' with its own marker and PasswordCHK17. Here too a missing first-product process sets
            ' PTypeChk to 1, and the Close below reacts to that.
            If Not (PTypeChk <> 1 And PDSTR <> "") Then Exit Sub
            If Not (Dir(Application.StartupPath & "\Ka5HspCk2.exe", Microsoft.VisualBasic.FileAttribute.Normal) = "") _
                Or Not (Dir(Application.StartupPath & "\Ka5HspCk1.exe", Microsoft.VisualBasic.FileAttribute.Normal) = "") _
                Or Not (Dir(Application.StartupPath & "\Ka5HspCk3.exe", Microsoft.VisualBasic.FileAttribute.Normal) = "") Then

                If Dir(TempPath & "ka5work.DAT", Microsoft.VisualBasic.FileAttribute.Normal) <> "" Then
                    PDSTR = ""
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    shkn = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    WorkDate = LineInput(fileNO)
                    FileClose(fileNO)
                    If shkn = "一般壁量計算" Then
                        For Each AA In System.Diagnostics.Process.GetProcesses
                            If AA.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                PDSTR = "フォルダーの確認"
                                GoTo ftakunin1
                            End If
                        Next
                        PTypeChk = 1
ftakunin1:
                    ElseIf shkn = "一般壁量計算Pro" Then
                        For Each AA In System.Diagnostics.Process.GetProcesses
                            If AA.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                PDSTR = "フォルダーの確認"
                                GoTo ftakunin2
                            End If
                        Next
                        Me.Close()
ftakunin2:
                    ElseIf shkn = "性能表示計算" Then
                        For Each AA In System.Diagnostics.Process.GetProcesses
                            If AA.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                PDSTR = "フォルダーの確認"
                                GoTo ftakunin3
                            End If
                        Next
                        Me.Close()
ftakunin3:
                    Else
                        Me.Close()
                    End If

                Else
                    Me.Close()
                End If
            Else
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                Else
                    PassByte = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(PassByte)
                End If
                PDSTR = ""

                Time_PASSWORD1(0) = ""
                buf1 = Microsoft.VisualBasic.Interaction.GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(buf1) = 4 Then
                    Time_PASSWORD1(0) = Mid$(buf1, 2, 2)
                End If
                buf1 = Microsoft.VisualBasic.Interaction.GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(buf1) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(buf1, 2, 2)
                End If
                buf1 = Microsoft.VisualBasic.Interaction.GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(buf1) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(buf1, 2, 2)
                End If
                buf1 = Microsoft.VisualBasic.Interaction.GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(buf1) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(buf1, 2, 2)
                End If

                Time_PASSWORD1(3) = ""
                RK1 = Registry.CurrentUser
                RK1 = RK1.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                PDSTR = "フォルダーの確認"
                If RK1 Is Nothing Then
                Else
                    buf1 = CStr(RK1.GetValue("ProNo01"))
                    If Len(buf1) = 4 Then
                        Time_PASSWORD1(3) = Mid$(buf1, 2, 2)
                    End If
                    buf1 = CStr(RK1.GetValue("ProNo02"))
                    If Len(buf1) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(buf1, 2, 2)
                    End If
                    buf1 = CStr(RK1.GetValue("ProNo03"))
                    If Len(buf1) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(buf1, 2, 2)
                    End If
                    buf1 = CStr(RK1.GetValue("ProNo04"))
                    If Len(buf1) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(buf1, 2, 2)
                    End If

                    Time_PASSWORD1(2) = CStr(RK1.GetValue("ProNo08"))
                    buf1 = CStr(RK1.GetValue("ProNo09"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & buf1
                    buf1 = CStr(RK1.GetValue("ProNo10"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & buf1
                End If

                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK17()
                End If

            End If

            If PTypeChk = 1 Then
                Me.Close()
            End If

            ' The staging file takes the bare FileName inside the Templates folder, and a leftover
            ' file of that name is removed first. The complete file therefore exists there before
            ' anything is copied to the target.
            D1STR = System.Environment.GetFolderPath(Environment.SpecialFolder.Templates) & "\" & FileName
            If Dir(D1STR, Microsoft.VisualBasic.FileAttribute.Normal) <> "" Then System.IO.File.Delete(D1STR)

            fileNO = FreeFile()
            FileOpen(fileNO, D1STR, OpenMode.Binary, OpenAccess.Write)
            FilePut(fileNO, DataA)
            FilePut(fileNO, DataB)
            FileClose(fileNO)

            If Dir(shkc, Microsoft.VisualBasic.FileAttribute.Normal) <> "" Then System.IO.File.Delete(shkc)

            ' Both ways copy the staged file to shkc and then remove it. HozonHenkoChk2 chooses
            ' between File.Copy with overwrite plus File.Delete, and FileCopy plus Kill.
            If HozonHenkoChk2 = True Then
                System.IO.File.Copy(D1STR, shkc, True)
                System.IO.File.Delete(D1STR)
            Else
                FileCopy(D1STR, shkc)
                Microsoft.VisualBasic.FileSystem.Kill(D1STR)
            End If

        Else

            ' Direct-write branch, with the same check using PasswordCHK16. Its helper part does
            ' not set PDSTR, so the marker from the second check stays in place.
            If Not (PTypeChk <> 1 And PDSTR <> "") Then Exit Sub
            If Not (Dir(Application.StartupPath & "\Ka5HspCk2.exe", Microsoft.VisualBasic.FileAttribute.Normal) = "") _
                Or Not (Dir(Application.StartupPath & "\Ka5HspCk1.exe", Microsoft.VisualBasic.FileAttribute.Normal) = "") _
                Or Not (Dir(Application.StartupPath & "\Ka5HspCk3.exe", Microsoft.VisualBasic.FileAttribute.Normal) = "") Then

                If Dir(TempPath & "ka5work.DAT", Microsoft.VisualBasic.FileAttribute.Normal) <> "" Then

                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    shkn = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    WorkDate = LineInput(fileNO)
                    FileClose(fileNO)
                    If shkn = "一般壁量計算" Then
                        For Each AA In System.Diagnostics.Process.GetProcesses
                            If AA.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                GoTo hzkakunin1
                            End If
                        Next
                        ' For the first product string, a missing process sets PTypeChk to 1. That
                        ' leads to the Close after this block, but the write below still follows
                        ' it.
                        PTypeChk = 1
hzkakunin1:
                    ElseIf shkn = "一般壁量計算Pro" Then
                        For Each AA In System.Diagnostics.Process.GetProcesses
                            If AA.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo hzkakunin2
                            End If
                        Next
                        Me.Close()
hzkakunin2:
                    ElseIf shkn = "性能表示計算" Then
                        For Each AA In System.Diagnostics.Process.GetProcesses
                            If AA.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo hzkakunin3
                            End If
                        Next
                        Me.Close()
hzkakunin3:
                    Else
                        Me.Close()
                    End If

                Else
                    Me.Close()
                End If
            Else
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                Else
                    PassByte = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(PassByte)
                End If

                Time_PASSWORD1(0) = ""
                buf1 = Microsoft.VisualBasic.Interaction.GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(buf1) = 4 Then
                    Time_PASSWORD1(0) = Mid$(buf1, 2, 2)
                End If
                buf1 = Microsoft.VisualBasic.Interaction.GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(buf1) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(buf1, 2, 2)
                End If
                buf1 = Microsoft.VisualBasic.Interaction.GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(buf1) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(buf1, 2, 2)
                End If
                buf1 = Microsoft.VisualBasic.Interaction.GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(buf1) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(buf1, 2, 2)
                End If

                Time_PASSWORD1(3) = ""
                RK1 = Registry.CurrentUser
                RK1 = RK1.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If RK1 Is Nothing Then
                Else
                    buf1 = CStr(RK1.GetValue("ProNo01"))
                    If Len(buf1) = 4 Then
                        Time_PASSWORD1(3) = Mid$(buf1, 2, 2)
                    End If
                    buf1 = CStr(RK1.GetValue("ProNo02"))
                    If Len(buf1) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(buf1, 2, 2)
                    End If
                    buf1 = CStr(RK1.GetValue("ProNo03"))
                    If Len(buf1) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(buf1, 2, 2)
                    End If
                    buf1 = CStr(RK1.GetValue("ProNo04"))
                    If Len(buf1) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(buf1, 2, 2)
                    End If

                    Time_PASSWORD1(2) = CStr(RK1.GetValue("ProNo08"))
                    buf1 = CStr(RK1.GetValue("ProNo09"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & buf1
                    buf1 = CStr(RK1.GetValue("ProNo10"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & buf1
                End If

                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK16()
                End If

            End If

            If PTypeChk = 1 Then
                Me.Close()
            End If

            ' The target is deleted again if it exists, then rewritten in binary mode with DataA
            ' followed by DataB.
            If Dir(shkc, Microsoft.VisualBasic.FileAttribute.Normal) <> "" Then System.IO.File.Delete(shkc)
            fileNO = FreeFile()
            FileOpen(fileNO, shkc, OpenMode.Binary, OpenAccess.Write)
            FilePut(fileNO, DataA)
            FilePut(fileNO, DataB)
            FileClose(fileNO)

        End If
ssKABEend:

        ' Only paths that reach this label, either the automatic save or the end of either write
        ' branch, restore the default cursor.
        Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub
    End Sub

End Class
