' Overwrite-save command for the open file, plus a reset/new command and a button forwarder.
' 上書保存操作 checks the file name, write mode and user confirmation, then disables the controls of the
' active view. Before saving it settles a licence mode in PTypeChk, either from a work file tied
' to a running helper process or from registry values checked by PasswordCHK17. It then tidies the
' data, saves through savefileALL and re-enables the same controls at GOTOEXIT. PasswordCHK16
' derives PTypeChk and two offset values from the stored password and registry strings. 新規作成操作
' either clears the DXF data of the current axis view or resets the form through FileNew.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports System.Drawing.Text
Imports System.IO

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The three checks that can exit early all come before any control is disabled, so those exits
    ''' need no re-enabling. Once the controls are disabled, the paths that skip saving (grade
    ''' restriction, missing drive) jump to GOTOEXIT so the same controls are turned back on.
    ''' </summary>
    Private Sub 上書保存操作()

        Dim Keytext As String
        Dim BasePass As String
        Dim dateSTR As DateTime
        Dim myProcess As System.Diagnostics.Process
        Dim Time_PASSWORD As String

        Time_PASSWORD = ""
        ' The name must end in "kkbn", so "a.kkbn" passes and "a.txt" fails. An empty name fails
        ' the first test, and Right on an empty string simply returns "".
        If FileName = "" Or Microsoft.VisualBasic.Right(FileName, 4) <> "kkbn" Then
            MessageBox.Show("ファイル名が無い又は拡張子が違っている為" + vbCr + "上書き保存できません。" + vbCr + vbCr + "名前を付けて保存して下さい。", "保存不能", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' When HAYAIMONOGATI is False the file was opened read-only, as the message states, so
        ' overwriting is refused.
        If HAYAIMONOGATI = False Then
            MessageBox.Show("読込専用として開いていますので、上書き保存はできません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Button2 is the default, so pressing Enter answers No and cancels the save.
        If MessageBox.Show("上書き保存します。" + vbCr + vbCr + "よろしいですか？", "確　認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        FileChk = 3

        ' JikuHyoji 0 disables the whole menu bar and the input panels, 4 disables only
        ' TabControl1, and any other value disables nothing. The block at GOTOEXIT mirrors these
        ' same branches.
        If JikuHyoji = 0 Then
            ファイルToolStripMenuItem.Enabled = False
            読込履歴ToolStripMenuItem.Enabled = False
            編集ToolStripMenuItem.Enabled = False
            通り芯編集ToolStripMenuItem.Enabled = False
            表示ToolStripMenuItem.Enabled = False
            印刷ToolStripMenuItem.Enabled = False
            ツールToolStripMenuItem.Enabled = False
            環境設定ToolStripMenuItem.Enabled = False
            ヘルプToolStripMenuItem.Enabled = False
            ' Lets the greyed-out menu repaint before the panels are disabled and the longer work
            ' below begins.
            Application.DoEvents()
            Panel入力状態.Enabled = False
            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
            ToolStrip1.Enabled = False
            main_bord.Enabled = False
            StatusStrip1.Visible = False
        ElseIf JikuHyoji = 4 Then
            TabControl1.Enabled = False
        End If

        '一般計算モードの判定
        If PTypeChk <> 1 Then

            ' If any of the three helper executables sits in the startup folder, the mode comes
            ' from the work file. Otherwise it comes from the registry branch below.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or _
                       Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or _
                       Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then

                ' The work file is read as three lines in order: key text, USBID, then a date.
                ' Without the file the mode falls back to 1.
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    Keytext = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ' Option Strict Off lets the text line convert implicitly to DateTime, and
                    ' text that does not parse as a date throws here.
                    dateSTR = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each key text is paired with one helper process name. If that process is
                    ' running and its date matches Datechk, PTypeChk gets the mode value; if it
                    ' runs with a different date the form is closed; if no such process is found
                    ' PTypeChk becomes 1.
                    If Keytext = "一般壁量計算" Then
                        For Each myProcess In System.Diagnostics.Process.GetProcesses
                            If myProcess.ProcessName = "Ka5HspCk1" Then
                                ' The work-file date must be less than one day away from Datechk
                                ' as counted by DateDiff, so in practice the difference must be
                                ' zero days.
                                If Math.Abs(DateDiff("d", Datechk, dateSTR)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                ' Leaves the process loop at the first match, which also skips the
                                ' fallback assignment of 1 below.
                                GoTo ProcessChkEnd1
                            End If
                        Next
                        ' Reached only when no running process carried the expected name.
                        PTypeChk = 1
ProcessChkEnd1:

                    ElseIf Keytext = "一般壁量計算Pro" Then
                        For Each myProcess In System.Diagnostics.Process.GetProcesses
                            If myProcess.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, dateSTR)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo ProcessChkEnd2
                            End If
                        Next
                        PTypeChk = 1
ProcessChkEnd2:
                    ElseIf Keytext = "性能表示計算" Then

                        For Each myProcess In System.Diagnostics.Process.GetProcesses
                            If myProcess.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, dateSTR)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo ProcessChkEnd3
                            End If
                        Next
                        PTypeChk = 1
ProcessChkEnd3:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If


            Else
                ' The stored value is Base64 text. It is decoded to UTF-8 here, and text that is
                ' not valid Base64 throws FormatException.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 <> "" Then
                    Dim Dec() As Byte
                    Dec = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(Dec)
                End If

                ' Slot 0 is built from the middle two characters of each four-character Ktsc
                ' value, so "A12B" contributes "12". Values of any other length add nothing, which
                ' gives at most eight characters.
                Time_PASSWORD1(0) = ""
                BasePass = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(BasePass) = 4 Then
                    Time_PASSWORD1(0) = Mid(BasePass, 2, 2)
                End If
                BasePass = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(BasePass) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(BasePass, 2, 2)
                End If
                BasePass = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(BasePass) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(BasePass, 2, 2)
                End If
                BasePass = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(BasePass) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(BasePass, 2, 2)
                End If

                ' Slot 3 is built from ProNo01 to ProNo04 in the same way as slot 0. If the subkey
                ' is missing, slots 2 and 3 both stay "".
                Time_PASSWORD1(3) = ""
                Dim regkey As RegistryKey
                regkey = Registry.CurrentUser
                regkey = regkey.OpenSubKey(abhKbPw)

                Time_PASSWORD1(2) = ""
                If regkey Is Nothing Then
                Else
                    BasePass = CType(regkey.GetValue("ProNo01"), String)
                    If Len(BasePass) = 4 Then
                        Time_PASSWORD1(3) = Mid(BasePass, 2, 2)
                    End If
                    BasePass = CType(regkey.GetValue("ProNo02"), String)
                    If Len(BasePass) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(BasePass, 2, 2)
                    End If
                    BasePass = CType(regkey.GetValue("ProNo03"), String)
                    If Len(BasePass) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(BasePass, 2, 2)
                    End If
                    BasePass = CType(regkey.GetValue("ProNo04"), String)
                    If Len(BasePass) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(BasePass, 2, 2)
                    End If

                    ' Slot 2 joins ProNo08, ProNo09 and ProNo10 with hyphens, so the values "P",
                    ' "Q", "R" give "P-Q-R". A missing value concatenates as empty.
                    Time_PASSWORD1(2) = CType(regkey.GetValue("ProNo08"), String)
                    BasePass = CType(regkey.GetValue("ProNo09"), String)
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + BasePass
                    BasePass = CType(regkey.GetValue("ProNo10"), String)
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + BasePass
                End If

                ' Starts from 1 so the form closes unless PasswordCHK17 raises the mode from the
                ' decoded password.
                PTypeChk = 1

                If PASSWORD1 <> "" Then
                    PasswordCHK17()

                End If

                If PTypeChk = 1 Then
                    Me.Close()
                End If


            End If
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        ' PTypeChk 1 means no mode was established, so the save stops here.
        If PTypeChk = 1 Then
            Exit Sub
        End If

        ' Only the four listed modes are barred from saving when either grade value is above 1.
        ' The other mode values that can be assigned above fall through, and the jump to GOTOEXIT
        ' restores the controls without saving.
        If (PTypeChk = 2789100 Or PTypeChk = 2789200 Or _
            PTypeChk = 1986250000 Or PTypeChk = 1986350000) _
            And (TaiSinTokyu > 1 Or TaiHuTokyu > 1) Then
            MsgBox("ユーザー登録内容より、性能表示等級２・３は、保存できません。", MsgBoxStyle.Exclamation, "確認")
            GoTo GOTOEXIT
        End If

        ' Clears HozonCHK and copies False into the six related flags before the save runs.
        HozonCHK = False
        stuvwxy = HozonCHK
        stuuwxy = HozonCHK
        stuvvxy = HozonCHK
        stuvxxy = HozonCHK
        sttvwxy = HozonCHK
        stuwwxy = HozonCHK

        GaiyoSetteiCHK = False

        '保存前にデータの整理
        TatemonogaiDataChk()
        ' Both tidy-up routines run before the drive check, so the data is reorganised even when
        ' the save is later abandoned.
        DataSeiri()


        HozonTime = 0
        'ＰＣ名：ドライブチェック
        If System.IO.Directory.Exists(DATADRIVE) Then
        Else
            ' A missing or disconnected DATADRIVE folder skips savefileALL, and the user is told
            ' to use Save As instead.
            MessageBox.Show("設定されていたドライブ・フォルダが、見つかりません。" + vbCr + "ネットワークドライブの場合、そのドライブに接続されていません。" + vbCr + vbCr + "「名前を付けて保存」より、別の場所に保存し手下さい。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            GoTo GOTOEXIT
        End If

        savefileALL()

        ' The title shows Komoku(0) or the file name, depending on FormNameChk.
        If FormNameChk = False Then
            Me.Text = "壁Ｃｈｅｃｋ５　　　" & Komoku(0)
        Else
            Me.Text = "壁Ｃｈｅｃｋ５　　　" & FileName
        End If

GOTOEXIT:

        If JikuHyoji = 0 Then
            ファイルToolStripMenuItem.Enabled = True
            ' The load-history menu is re-enabled only when KOJIFOLDACount is above zero, so an
            ' empty history stays greyed out.
            If KOJIFOLDACount > 0 Then
                読込履歴ToolStripMenuItem.Enabled = True
            End If
            編集ToolStripMenuItem.Enabled = True
            通り芯編集ToolStripMenuItem.Enabled = True
            表示ToolStripMenuItem.Enabled = True
            印刷ToolStripMenuItem.Enabled = True
            ツールToolStripMenuItem.Enabled = True
            環境設定ToolStripMenuItem.Enabled = True
            ヘルプToolStripMenuItem.Enabled = True
            Application.DoEvents()
            Panel入力状態.Enabled = True
            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
            ToolStrip1.Enabled = True
            main_bord.Enabled = True
            StatusStrip1.Visible = True
        ElseIf JikuHyoji = 4 Then
            TabControl1.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' First requires slots 0 and 3 to match, then requires PASSWORD1 to carry one of two prefixes
    ''' and one of three suffixes. The body between them is turned into a number and compared with
    ''' both slots, and a match sets PTypeChk plus WsKtnoJc and XsKtnoGc. When the prefix or suffix
    ''' does not match, PTypeChk is left as the caller set it.
    ''' </summary>
    Private Sub PasswordCHK16()

        Dim Keta As String
        Dim KetaB As String

        '改ざんチェック
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            PTypeChk = 1
            Exit Sub
        End If

        Dim DXF_INP_Pass As String
        Dim DXF_INP_PassA As String

        KetaB = ""
        DXF_INP_Pass = ""
        DXF_INP_PassA = ""
        'パスワードは改ざん防止のため二重に取り込む
        If ((Microsoft.VisualBasic.Left(PASSWORD1, 5) = _
            abcKbPw) Or _
            (Microsoft.VisualBasic.Left(PASSWORD1, 5) = _
            RbcKbPw)) AndAlso _
            (((Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw) Or (Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw) Or (Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw))) Then

            ' With the first two suffixes the body is used directly. The third suffix also needs
            ' slot 2 to end in abfKbPw, and every other combination leaves through the end label
            ' without changing PTypeChk.
            If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Or Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
            ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw And _
                Microsoft.VisualBasic.Right(Time_PASSWORD1(2), 3) = abfKbPw Then
            Else
                GoTo PasswordCHK16END
            End If

            ' Drops the five-character prefix. Each branch below then cuts the text off before the
            ' first occurrence of its suffix.
            DXF_INP_PassA = Mid(PASSWORD1, 6)

            If Microsoft.VisualBasic.Right(DXF_INP_PassA, 3) = abdKbPw Then
                DXF_INP_Pass = Microsoft.VisualBasic.Left(DXF_INP_PassA, InStr(DXF_INP_PassA, abdKbPw) - 1)
                DXF_INP_PassA = DXF_INP_Pass
                DXF_INP_Pass = ""
            ElseIf Microsoft.VisualBasic.Right(DXF_INP_PassA, 3) = RbdKbPw Then
                DXF_INP_Pass = Microsoft.VisualBasic.Left(DXF_INP_PassA, InStr(DXF_INP_PassA, RbdKbPw) - 1)
                DXF_INP_PassA = DXF_INP_Pass
                DXF_INP_Pass = ""
            ElseIf Microsoft.VisualBasic.Right(DXF_INP_PassA, 3) = abeKbPw Then
                DXF_INP_Pass = Microsoft.VisualBasic.Left(DXF_INP_PassA, InStr(DXF_INP_PassA, abeKbPw) - 1)
                DXF_INP_PassA = DXF_INP_Pass
                DXF_INP_Pass = ""

                'パスワードの比較
                Dim WWWW1 As String
                Dim WWWW2 As String
                Dim WWWW3 As String

                ' Skips the first eight characters of slot 2, keeps the text before abfKbPw, and
                ' swaps the parts around the first hyphen, so "X-Y" becomes "Y-X". The result must
                ' equal the password body.
                WWWW3 = Mid(Time_PASSWORD1(2), 9)
                WWWW1 = Microsoft.VisualBasic.Left(WWWW3, InStr(WWWW3, abfKbPw) - 1)
                WWWW2 = Mid(WWWW1, InStr(WWWW1, "-") + 1)
                WWWW3 = WWWW2 & "-" _
                     & Microsoft.VisualBasic.Left(WWWW1, InStr(WWWW1, "-") - 1)

                WWWW1 = ""
                WWWW2 = ""
                If DXF_INP_PassA <> WWWW3 Then
                    PTypeChk = 1
                    Exit Sub
                End If

            End If

            Dim I As Integer
            ' Removes every hyphen, so "12-34" becomes "1234".
            For I = 1 To Len(DXF_INP_PassA)

                Keta = Mid(DXF_INP_PassA, I, 1)

                If Keta <> "-" Then
                    DXF_INP_Pass = DXF_INP_Pass + Keta
                End If

            Next I
            DXF_INP_PassA = ""

            KetaB = ""
            ' Reads each pair of digits as a character code, so "49" becomes "1". A pair that is
            ' not numeric makes CInt throw.
            For I = 1 To Len(DXF_INP_Pass) Step 2
                DXF_INP_PassA = DXF_INP_PassA + ChrW(CInt(Mid(DXF_INP_Pass, I, 2)))
            Next I
            ' Val reads the leading number and halves it, and Trim strips the leading space that
            ' Str adds, so "2468" becomes "1234".
            DXF_INP_PassA = Trim$(Str(Val(DXF_INP_PassA) / 2))
            ' Reorders the two-digit groups 1-2, 5-6, 7-8, 3-4, so "12345678" becomes "12567834".
            KetaB = KetaB + Mid(DXF_INP_PassA, 1, 2)
            KetaB = KetaB + Mid(DXF_INP_PassA, 5, 2)
            KetaB = KetaB + Mid(DXF_INP_PassA, 7, 2)
            KetaB = KetaB + Mid(DXF_INP_PassA, 3, 2)

            ' Subtracts a different constant depending on which suffix the password carries.
            If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Then
                DXF_INP_Pass = Trim$(Str(Val(KetaB) - SaTpmA))
            ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
                DXF_INP_Pass = Trim$(Str(Val(KetaB) - RaTpmA))
            ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw Then
                DXF_INP_Pass = Trim$(Str(Val(KetaB) - GtcMeW))
            End If

            ' Left-pads with zeros to eight characters, so "1234" becomes "00001234".
            If Len(DXF_INP_Pass) < 8 Then
                For I = 1 To 8 - Len(DXF_INP_Pass)
                    DXF_INP_Pass = "0" + DXF_INP_Pass
                Next I
            End If

            DXF_INP_PassA = ""
            ' Reorders the groups 1-2, 7-8, 5-6, 3-4, so "12345678" becomes "12785634". The result
            ' is then tripled and padded to eight characters again.
            DXF_INP_PassA = DXF_INP_PassA + Mid(DXF_INP_Pass, 1, 2)
            DXF_INP_PassA = DXF_INP_PassA + Mid(DXF_INP_Pass, 7, 2)
            DXF_INP_PassA = DXF_INP_PassA + Mid(DXF_INP_Pass, 5, 2)
            DXF_INP_PassA = DXF_INP_PassA + Mid(DXF_INP_Pass, 3, 2)
            DXF_INP_PassA = Trim$(Str(Val(DXF_INP_PassA) * 3))

            If Len(DXF_INP_PassA) < 8 Then
                For I = 1 To 8 - Len(DXF_INP_PassA)
                    DXF_INP_PassA = "0" + DXF_INP_PassA
                Next I
            End If

            ' The derived value must equal both registry-built slots, which were already required
            ' to be equal at the start.
            If DXF_INP_PassA = Time_PASSWORD1(0) And _
                DXF_INP_PassA = Time_PASSWORD1(3) Then

                If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Then
                    PTypeChk = 1986250000
                    ' Both extra values are PTypeChk offset by 9321 and 8374, so they always move
                    ' together with the mode.
                    WsKtnoJc = PTypeChk + 9321
                    XsKtnoGc = PTypeChk + 8374
                ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
                    PTypeChk = 1986350000
                    WsKtnoJc = PTypeChk + 9321
                    XsKtnoGc = PTypeChk + 8374
                ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw And _
                    Microsoft.VisualBasic.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                    PTypeChk = 1681963370
                    WsKtnoJc = PTypeChk + 9321
                    XsKtnoGc = PTypeChk + 8374
                Else
                    PTypeChk = 1
                End If
            Else
                ' On a mismatch the derived values are zeroed together with the mode.
                PTypeChk = 1
                WsKtnoJc = 0
                XsKtnoGc = 0
            End If
        End If

PasswordCHK16END:

    End Sub

    ''' <summary>
    ''' While DXF data is shown, this clears only the current axis view's DXF count. Views 1 and 2
    ''' with nothing loaded return early, and other views do nothing. Otherwise it resets the form
    ''' to a new, empty state through FileNew.
    ''' </summary>
    Private Sub 新規作成操作()

        Dim HIDE_TX1 As String = ""
        If DXF_HyojiChk = True Then

            If JikuHyoji = 1 Then
                If DxfDataXcount = 0 Then
                    Exit Sub
                End If
            ElseIf JikuHyoji = 2 Then
                If DxfDataYcount = 0 Then
                    Exit Sub
                End If
            Else
                GoTo DxfDataJudge
            End If

            If MessageBox.Show("表示されているＤＸＦＤＡＴＡを削除します。" + vbCr + vbCr + "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            If JikuHyoji = 1 Then
                DxfDataXcount = 0
            ElseIf JikuHyoji = 2 Then
                DxfDataYcount = 0
            End If

            GamenSaiHyoji3()
        Else

            If MessageBox.Show("新規にＤＡＴＡを作成できるように、" + vbCr + "デフォルト状態にします。" + vbCr + vbCr + "よろしいですか？", "情報", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ' In write mode the KanriPCname file is deleted. Dir with the Hidden attribute finds
            ' hidden and normal files alike, and the attribute is set back to Normal before
            ' File.Delete.
            If HAYAIMONOGATI Then
                HIDE_TX1 = Dir(KanriPCname, FileAttribute.Hidden)
                If HIDE_TX1 = "" Then
                Else
                    SetAttr(KanriPCname, FileAttribute.Normal)
                    File.Delete(KanriPCname)
                End If
            End If

            HAYAIMONOGATI = False
            KanriPCname = ""
            YomikomiFileName = ""

            StatusStrip1.Visible = False
            属性編集ToolStripMenuItem.Enabled = False

            SentakuZumiChk = False

            ' Resets zoom from the standard magnification, so HyojunBairitu 10 gives 0.073, and
            ' moves the origin back to 0, 0.
            scaleFactor = HyojunBairitu * 0.005 + 0.023
            GentenX = 0.0#
            GentenY = 0.0#

            ToolStrip概要.Checked = False
            ToolStrip１階.Checked = False
            ToolStrip２階.Checked = False
            ToolStrip３階.Checked = False
            ToolStrip計算結果.Checked = False
            ToolStripＸ方向軸組.Checked = False
            ToolStripＹ方向軸組.Checked = False
            ToolStrip斜め軸組.Checked = False

            ' GamenHyojiChk stays True only while FileNew runs.
            GamenHyojiChk = True

            FileNew()

            GamenHyojiChk = False

        End If

DxfDataJudge:
    End Sub

    ''' <summary>
    ''' Forwards the button click to the property-move setup routine.
    ''' </summary>
    Private Sub Button属性移動設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button属性移動設定.Click
        線分等属性移動設定()
    End Sub

End Class
