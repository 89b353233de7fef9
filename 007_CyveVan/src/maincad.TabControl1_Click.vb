' Handles clicks on the main tab control and prepares whichever page is now selected. Printing is
' switched off first and comes back on only when the building-weight page (index 6) finishes, so
' every other page leaves it disabled. The wall-spec (3) and building-weight (6) pages first
' settle PTypeChk, either from a work file plus a running checker process or from registry values
' passed to PasswordCHK21, and close the form when the result is 1. PTypeChk then selects a
' reduced or a full layout for those pages. TatemonoJChk, 基礎形式Chk and the 重…chk snapshot arrays
' keep their values between clicks, so some steps on the weight page happen once and are then
' remembered.
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.ApplicationServices
Imports System
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.DateTime
Imports System.Security.Cryptography
Imports Microsoft.Win32

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub TabControl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        PrintSentakuChk = False
        印刷ToolStripMenuItem.Enabled = False
        ToolStrip印刷.Enabled = False

        ' Both groups belong to the floor-area page, so they are hidden for every page and shown
        ' again only in the index 2 branch.
        GroupBox49.Visible = False
        Group壁率比面積.Visible = False
        If TabControl1.SelectedIndex = 0 Then '設計概要

            ' The panel is selected before the optional weight check and focused after it, so
            ' focus ends on this page's panel.
            Panel設計概要.Select()
            If TatemonoJChk = True Then
                建物重量検査2()
            End If
            Panel設計概要.Focus()

        ElseIf TabControl1.SelectedIndex = 1 Then '性能表示

            Panel性能表示.Select()
            If TatemonoJChk = True Then
                建物重量検査2()
            End If
            Panel性能表示.Focus()

        ElseIf TabControl1.SelectedIndex = 2 Then '床面積

            ' The wall-ratio test below reads SumYukaMenseki only after this whole sequence of
            ' area routines has run.
            YukaMensekiSantei()
            TyokuNyuryokuYukaMenseki()
            JusokuKoyauraMenseki()
            JusokuBalconyMenseki()
            JusokuBal3Menseki()
            JusokuKAIBETUMenseki()
            TyokuNyuryokuKaberituMenseki()

            ' When floors 1 to 3 all total zero there is no area to compare, so the wall-ratio
            ' group is disabled and its checkbox cleared. Any nonzero floor re-enables the group
            ' but leaves the checkbox as it was.
            If SumYukaMenseki(1) = 0 And SumYukaMenseki(2) = 0 And SumYukaMenseki(3) = 0 Then
                Group壁率比面積.Enabled = False
                CheckＤＦ壁率比面積.Checked = False
            Else
                Group壁率比面積.Enabled = True
            End If

            ' Direct-input floor areas are kept only while each one matches its computed label.
            ' The first floor that differs by more than 0.4 clears TyokuYukaMensekiChk and
            ' unchecks the box.
            If CheckＤＦ床面積.Checked = True Then
                ' The typed value is truncated to two decimals. The label value gets 0.9 hundredth
                ' added before truncation, so any fraction of at least 0.001 rounds up. Example:
                ' typed 52.999 gives 52.99; label "52.991" gives Fix(5299.1+0.9)/100 = 53.00; the
                ' difference is 0.01, so the box stays checked. A label of "53.50" gives a
                ' difference of 0.51, which clears it.
                If Math.Abs(CDbl(CDec(Fix(Numeric１階床面積.Value * 100) / 100)) - (Fix(Val(LabelＤＦ１階床面積.Text) * 100 + 0.9) / 100)) > 0.4 Then
                    TyokuYukaMensekiChk = False : CheckＤＦ床面積.Checked = False
                ElseIf Kaidate <> 0 Then
                    If Math.Abs(CDbl(CDec(Fix(Numeric２階床面積.Value * 100) / 100)) - (Fix(Val(LabelＤＦ２階床面積.Text) * 100 + 0.9) / 100)) > 0.4 Then
                        TyokuYukaMensekiChk = False : CheckＤＦ床面積.Checked = False
                    ElseIf Kaidate <> 1 Then
                        If Math.Abs(CDbl(CDec(Fix(Numeric３階床面積.Value * 100) / 100)) - (Fix(Val(LabelＤＦ３階床面積.Text) * 100 + 0.9) / 100)) > 0.4 Then
                            TyokuYukaMensekiChk = False : CheckＤＦ床面積.Checked = False
                        End If
                    End If
                End If
            End If

            GroupBox49.Visible = True
            Group壁率比面積.Visible = True

            Panel床面積.Focus()

        ElseIf TabControl1.SelectedIndex = 3 Then '壁仕様

            ' The check runs only when PTypeChk is not 1. A code set by an earlier successful
            ' check is therefore re-verified on each visit, while a value of 1 skips straight to
            ' the reduced layout.
            If PTypeChk <> 1 Then
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                    If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                        Dim LINE01 As String
                        Dim USBDate As Date
                        fileNO = FreeFile()
                        ' The file is read as exactly three lines: a type string, USBID and a date
                        ' that must parse with CDate.
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        LINE01 = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        USBDate = CDate(LineInput(fileNO))
                        FileClose(fileNO)
                        ' Each recognised type string pairs with one checker process name. If that
                        ' process is running and USBDate differs from Datechk by less than one day
                        ' as DateDiff counts it, PTypeChk gets that type's code. If the process is
                        ' running but the dates are further apart, the form is closed.
                        If LINE01 = "一般壁量計算" Then
                            For Each proc2 As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                                If proc2.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, USBDate)) < 1 Then
                                        PTypeChk = 2789100
                                        GoTo PROC_END1
                                    Else
                                        ' Close does not end this handler; execution continues
                                        ' through the layout code below with PTypeChk unchanged.
                                        Me.Close()
                                        GoTo PROC_END1
                                    End If
                                End If
                            Next
                            ' Reached only when the loop finds no process with the expected name.
                            PTypeChk = 1
PROC_END1:
                        ElseIf LINE01 = "一般壁量計算Pro" Then
                            For Each proc2 As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                                If proc2.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, USBDate)) < 1 Then
                                        PTypeChk = 2789200
                                        GoTo PROC_END2
                                    Else
                                        Me.Close()
                                        GoTo PROC_END2
                                    End If
                                End If
                            Next
                            PTypeChk = 1
PROC_END2:
                        ElseIf LINE01 = "性能表示計算" Then
                            For Each proc2 As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                                If proc2.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, USBDate)) < 1 Then
                                        PTypeChk = 3780268
                                        GoTo PROC_END3
                                    Else
                                        Me.Close()
                                        GoTo PROC_END3
                                    End If
                                End If
                            Next
                            PTypeChk = 1
PROC_END3:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' When the stored setting is non-empty it is Base64-decoded and read as UTF-8
                    ' into PASSWORD1. An empty setting stays empty.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                    Else
                        Dim bufA As Byte() = Convert.FromBase64String(PASSWORD1)
                        PASSWORD1 = System.Text.Encoding.UTF8.GetString(bufA)
                    End If

                    Dim TimeSet As String

                    ' Time_PASSWORD1(0) is built from four settings. Each one contributes its
                    ' characters 2 and 3 only when it is exactly four characters long; for example
                    ' "X12Y" adds "12". A missing or odd-length setting adds nothing, so the
                    ' result is 0 to 8 characters.
                    Time_PASSWORD1(0) = ""

                    TimeSet = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                    If Len(TimeSet) = 4 Then
                        Time_PASSWORD1(0) = Mid(TimeSet, 2, 2)
                    End If

                    TimeSet = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                    If Len(TimeSet) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(TimeSet, 2, 2)
                    End If

                    TimeSet = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                    If Len(TimeSet) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(TimeSet, 2, 2)
                    End If

                    TimeSet = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                    If Len(TimeSet) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(TimeSet, 2, 2)
                    End If

                    ' Time_PASSWORD1(3) is built the same way from values ProNo01 to ProNo04 under
                    ' the current-user subkey abhKbPw. If the subkey does not exist, both index 3
                    ' and index 2 stay empty.
                    Time_PASSWORD1(3) = ""

                    Dim regKey As RegistryKey
                    regKey = Registry.CurrentUser

                    Dim subKey As RegistryKey
                    subKey = regKey.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If subKey Is Nothing Then
                    Else
                        TimeSet = CStr(subKey.GetValue("ProNo01"))
                        If Len(TimeSet) = 4 Then
                            Time_PASSWORD1(3) = Mid(TimeSet, 2, 2)
                        End If
                        TimeSet = CStr(subKey.GetValue("ProNo02"))
                        If Len(TimeSet) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(TimeSet, 2, 2)
                        End If
                        TimeSet = CStr(subKey.GetValue("ProNo03"))
                        If Len(TimeSet) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(TimeSet, 2, 2)
                        End If
                        TimeSet = CStr(subKey.GetValue("ProNo04"))
                        If Len(TimeSet) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(TimeSet, 2, 2)
                        End If

                        ' Index 2 joins ProNo08, ProNo09 and ProNo10 with "-". If the key exists
                        ' but these values are absent, they act as empty text and the result is
                        ' "--".
                        Time_PASSWORD1(2) = CStr(subKey.GetValue("ProNo08"))
                        TimeSet = CStr(subKey.GetValue("ProNo09"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & TimeSet
                        TimeSet = CStr(subKey.GetValue("ProNo10"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & TimeSet

                    End If

                    ' PTypeChk is forced to 1 before the check, so only PasswordCHK21 can change
                    ' it. An empty PASSWORD1 skips that call and always closes the form.
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then Call PasswordCHK21()
                    If PTypeChk = 1 Then Me.Close()
                End If

                ' Repeats the test for the work-file path, which has no close of its own when it
                ' ends at 1.
                If PTypeChk = 1 Then Me.Close()
            End If

            ' PTypeChk values 1, 2789100 and 1986250000 get the reduced wall-spec panel: height
            ' 245, the notice list hidden, and the N-value multipliers disabled and cleared. Any
            ' other value, such as 2789200 or 3780268 from the checks above, gets the full
            ' 394-high panel.
            If PTypeChk = 1 Or PTypeChk = 2789100 Or PTypeChk = 1986250000 Then
                Panel壁仕様設定.Height = 245
                Label333.Visible = False
                List告示壁倍率.Visible = False

                CheckＮ値用倍率.Enabled = False
                TextＮ値倍率１.Enabled = False
                TextＮ値倍率２.Enabled = False
                TextＮ値倍率３.Enabled = False
                LabelＮ値倍率計.Enabled = False
                Label336.Enabled = False

                TextＮ値倍率１.Text = ""
                TextＮ値倍率２.Text = ""
                TextＮ値倍率３.Text = ""
                LabelＮ値倍率計.Text = ""
            Else
                Panel壁仕様設定.Height = 394
                Label333.Visible = True
                List告示壁倍率.Visible = True

                CheckＮ値用倍率.Enabled = True
                TextＮ値倍率１.Enabled = True
                TextＮ値倍率２.Enabled = True
                ' The third N-value multiplier is enabled only while the brace-switch box is
                ' unchecked. Otherwise it keeps whatever enabled state it already had.
                If Check筋かい切替.Checked = False Then
                    TextＮ値倍率３.Enabled = True
                End If
                LabelＮ値倍率計.Enabled = True
                Label336.Enabled = True
            End If

            ' YosoKinyu runs after the layout and enabled states are settled.
            Call YosoKinyu()

            Panel壁仕様設定.Top = 70
            ' Centres each panel horizontally with a 3-pixel shift to the left. Example: form
            ' width 1000 and panel width 800 give (200 / 2) - 3 = 97.
            Panel壁仕様設定.Left = Int((Me.Width - Panel壁仕様設定.Width) / 2 - 3)
            Panel壁仕様複写.Top = 70
            Panel壁仕様複写.Left = Int((Me.Width - Panel壁仕様複写.Width) / 2 - 3)

            If TatemonoJChk = True Then
                建物重量検査2()
            End If

            ' The framing-method box selects which notice title appears. Under that method the
            ' brace switch and GroupBox55 are hidden.
            If Check枠組壁工法.Checked = True Then
                Label333.Text = "平成13年国交告第1541号"
                Check筋かい切替.Visible = False
                GroupBox55.Visible = False
            Else
                Label333.Text = "昭和56年建告第1100号"
                Check筋かい切替.Visible = True
                GroupBox55.Visible = True
            End If

            告示壁倍率ファイル()
            ' Focus goes to the special-wall picture after the notice file routine has run.
            Picture特殊壁.Focus()
        ElseIf TabControl1.SelectedIndex = 4 Then '耐震診断
            If TatemonoJChk = True Then
                建物重量検査2()
            End If

        ElseIf TabControl1.SelectedIndex = 5 Then '制震
            If TatemonoJChk = True Then
                建物重量検査2()
            End If

            Panel制震太陽.Focus()

        ElseIf TabControl1.SelectedIndex = 6 Then '建物重量
            ' Same licence decision as the wall-spec page, with its own jump labels. Whichever
            ' page is opened first sets PTypeChk for both.
            If PTypeChk <> 1 Then
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                    If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                        Dim LINE01 As String
                        Dim USBDate As Date
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        LINE01 = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        USBDate = CDate(LineInput(fileNO))
                        FileClose(fileNO)
                        If LINE01 = "一般壁量計算" Then
                            For Each proc2 As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                                If proc2.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, USBDate)) < 1 Then
                                        PTypeChk = 2789100
                                        GoTo PROC_END4
                                    Else
                                        Me.Close()
                                        GoTo PROC_END4
                                    End If
                                End If
                            Next
                            PTypeChk = 1
PROC_END4:
                        ElseIf LINE01 = "一般壁量計算Pro" Then
                            For Each proc2 As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                                If proc2.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, USBDate)) < 1 Then
                                        PTypeChk = 2789200
                                        GoTo PROC_END5
                                    Else
                                        Me.Close()
                                        GoTo PROC_END5
                                    End If
                                End If
                            Next
                            PTypeChk = 1
PROC_END5:
                        ElseIf LINE01 = "性能表示計算" Then
                            For Each proc2 As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                                If proc2.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, USBDate)) < 1 Then
                                        PTypeChk = 3780268
                                        GoTo PROC_END6
                                    Else
                                        Me.Close()
                                        GoTo PROC_END6
                                    End If
                                End If
                            Next
                            PTypeChk = 1
PROC_END6:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                    Else
                        Dim bufA As Byte() = Convert.FromBase64String(PASSWORD1)
                        PASSWORD1 = System.Text.Encoding.UTF8.GetString(bufA)
                    End If


                    Dim TimeSet As String

                    Time_PASSWORD1(0) = ""

                    TimeSet = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                    If Len(TimeSet) = 4 Then
                        Time_PASSWORD1(0) = Mid(TimeSet, 2, 2)
                    End If

                    TimeSet = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                    If Len(TimeSet) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(TimeSet, 2, 2)
                    End If

                    TimeSet = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                    If Len(TimeSet) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(TimeSet, 2, 2)
                    End If

                    TimeSet = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                    If Len(TimeSet) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(TimeSet, 2, 2)
                    End If

                    Time_PASSWORD1(3) = ""

                    Dim regKey As RegistryKey
                    regKey = Registry.CurrentUser

                    Dim subKey As RegistryKey
                    subKey = regKey.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If subKey Is Nothing Then
                    Else
                        TimeSet = CStr(subKey.GetValue("ProNo01"))
                        If Len(TimeSet) = 4 Then
                            Time_PASSWORD1(3) = Mid(TimeSet, 2, 2)
                        End If
                        TimeSet = CStr(subKey.GetValue("ProNo02"))
                        If Len(TimeSet) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(TimeSet, 2, 2)
                        End If
                        TimeSet = CStr(subKey.GetValue("ProNo03"))
                        If Len(TimeSet) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(TimeSet, 2, 2)
                        End If
                        TimeSet = CStr(subKey.GetValue("ProNo04"))
                        If Len(TimeSet) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(TimeSet, 2, 2)
                        End If

                        Time_PASSWORD1(2) = CStr(subKey.GetValue("ProNo08"))
                        TimeSet = CStr(subKey.GetValue("ProNo09"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & TimeSet
                        TimeSet = CStr(subKey.GetValue("ProNo10"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & TimeSet

                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then Call PasswordCHK21()
                    If PTypeChk = 1 Then Me.Close()
                End If

                If PTypeChk = 1 Then Me.Close()
            End If

            ' The reduced weight layout shows only floor-1 inputs. It hides the floor 2 and 3
            ' groups and the balcony groups, clears all bearing results, and moves the foundation
            ' groups to fixed positions inside an 896-high panel.
            If PTypeChk = 1 Or PTypeChk = 2789100 Or PTypeChk = 1986250000 Then
                Groupバルコニー重量1.Visible = False

                Group屋根重量2.Visible = False
                Group外壁重量2.Visible = False
                Group内壁重量2.Visible = False
                Group床重量2.Visible = False
                Groupバルコニー重量2.Visible = False

                Group屋根重量3.Visible = False
                Group外壁重量3.Visible = False
                Group内壁重量3.Visible = False
                Group床重量3.Visible = False

                Text地耐力重量0.Text = ""
                Text地耐力重量1.Text = ""
                Text地耐力重量2.Text = ""
                Text地耐力重量3.Text = ""
                Text地耐力床面1.Text = ""
                Text地耐力床面2.Text = ""
                Text地耐力床面3.Text = ""
                Text地耐力平家.Text = ""
                Text地耐力その他.Text = ""
                Text地耐力重量計.Text = ""

                Text布地耐力平家均.Text = ""
                Text布地耐力平家重.Text = ""
                Text布地耐力平家長.Text = ""
                Text布必要地耐力平家.Text = ""
                Text布地耐力その他均.Text = ""
                Text布地耐力その他重.Text = ""
                Text布地耐力その他長.Text = ""
                Text布必要地耐力その他.Text = ""
                Text布地耐力その他均.Enabled = False
                Text布地耐力その他重.Enabled = False
                Text布地耐力その他長.Enabled = False
                Text布必要地耐力その他.Enabled = False
                ' The integer 0 is implicitly converted to the text "0" for these two boxes.
                Text布基礎２階長.Text = 0
                Text布基礎２階重.Text = 0
                Text布基礎２階長.Enabled = False
                Text布基礎２階重.Enabled = False

                Text地耐力階高２階.Enabled = False
                Text地耐力階高３階.Enabled = False
                Group外壁重量1.Text = "１階外壁重量"
                Group内壁重量1.Text = "１階内壁重量"
                Group床重量1.Text = "１階床重量"
                Panel詳細建物重量.Height = 896
                Groupベタ基礎.Top = 388
                Group布基礎重量.Top = 528
                Groupベタ基礎概算必要地耐力.Top = 669

                Text地耐力重量0.Enabled = True
                Text地耐力重量1.Enabled = True
                Text地耐力重量2.Enabled = False
                Text地耐力重量3.Enabled = False
                Text地耐力床面1.Enabled = True
                Text地耐力床面2.Enabled = False
                Text地耐力床面3.Enabled = False
                Text地耐力平家.Enabled = True
                Text地耐力その他.Enabled = False

                ' When strip-foundation estimation is checked, the floor-1 weight tooltip leaves
                ' out floor weight, and the slab estimate group is disabled.
                If Check布基礎概算.Checked = True Then
                    ToolTip1.SetToolTip(Text地耐力重量1, "Ｒ階屋根重量＋１階外壁重量＋１階内壁重量")
                Else
                    ToolTip1.SetToolTip(Text地耐力重量1, "Ｒ階屋根重量＋１階外壁重量＋１階内壁重量＋１階床重量")
                End If
                ToolTip1.SetToolTip(Text地耐力重量2, "")
                ToolTip1.SetToolTip(Text地耐力重量3, "")
                ToolTip1.SetToolTip(Text地耐力平家, "平家部地耐力＝（１階重量＋基礎重量）／１階床面積")
                ToolTip1.SetToolTip(Text地耐力その他, "")

                ToolTip1.SetToolTip(Text布地耐力平家均, "１階重量／１階床面積")
                ToolTip1.SetToolTip(Text布地耐力その他均, "")
                ToolTip1.SetToolTip(Text布地耐力平家重, "１階重量＋平家部基礎重量")
                ToolTip1.SetToolTip(Text布地耐力その他重, "")
                ToolTip1.SetToolTip(Text布地耐力平家長, "平家部基礎長")
                ToolTip1.SetToolTip(Text布地耐力その他長, "")
                ToolTip1.SetToolTip(Text布必要地耐力平家, "重量／平家部基礎長")
                ToolTip1.SetToolTip(Text布必要地耐力その他, "")
                If Check布基礎概算.Checked = True Then
                    Groupベタ基礎概算.Enabled = False
                End If

                Button小屋裏面積計算1.Enabled = False
                Text小屋裏面積1.Enabled = False
                Button屋根面積計算1.Enabled = False
                Text屋根面積1.Enabled = False
                Button外壁長計算1.Enabled = False
                Text外壁長1.Enabled = False
                Button内壁長計算1.Enabled = False
                Text内壁長1.Enabled = False
                Button床面積計算1.Enabled = False
                Text床面積1.Enabled = False
                ' The measurement inputs are disabled and loaded with fixed values: 70.00 for
                ' areas and 40.00 for wall lengths, except 10.00 for the attic area.
                Text屋根面積1.Text = "70.00"
                Text小屋裏面積1.Text = "10.00"
                Text外壁長1.Text = "40.00"
                Text内壁長1.Text = "40.00"
                Text床面積1.Text = "70.00"
                Textベタ基礎外立長.Enabled = False
                Textベタ基礎内立長.Enabled = False
                Textベタ基礎面.Enabled = False
                Textベタ基礎外立長.Text = "40.00"
                Textベタ基礎内立長.Text = "40.00"
                Textベタ基礎面.Text = "70.00"
                Text布基礎平家長.Enabled = False
                Text布基礎２階長.Enabled = False
                Text布基礎無し長.Enabled = False
                Text布基礎平家長.Text = "70.00"
                Button布基礎壁長計算.Enabled = False
            Else

                ' The full layout recomputes floor areas, then compares four area arrays for
                ' floors 1 to 3 against their 重…chk snapshots. The comparison runs only when a
                ' floor-1 bearing area and 重床面積(1) are both positive.
                Call YukaMensekiSantei()

                Dim KS As Integer
                Dim CHT As Integer

                If Val(Text地耐力床面1.Text) > 0 And Val(重床面積(1)) > 0 Then
                    KS = 0
                    For CHT = 1 To 3
                        If Val(重床面積chk(CHT)) <> Val(重床面積(CHT)) Then
                            KS = 1
                        End If
                        If Val(重ＢＡＬ面積chk(CHT)) <> Val(重ＢＡＬ面積(CHT)) Then
                            KS = 1
                        End If
                        If Val(重小屋裏面積chk(CHT)) <> Val(重小屋裏面積(CHT)) Then
                            KS = 1
                        End If
                        If Val(重太陽Ｐ面積chk(CHT)) <> Val(重太陽Ｐ面積(CHT)) Then
                            KS = 1
                        End If
                    Next

                    ' Any difference shows the message once and copies the current values into the
                    ' snapshots. The same change therefore does not warn again on the next visit.
                    If KS = 1 Then
                        MessageBox.Show("床面積等が、変更されているようです。" & vbCr & vbCr & "再度、各部の計算が必要です。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        For CHT = 1 To 3
                            重床面積chk(CHT) = 重床面積(CHT)
                            重ＢＡＬ面積chk(CHT) = 重ＢＡＬ面積(CHT)
                            重小屋裏面積chk(CHT) = 重小屋裏面積(CHT)
                            重太陽Ｐ面積chk(CHT) = 重太陽Ｐ面積(CHT)
                        Next
                    End If
                End If

                Button小屋裏面積計算1.Enabled = True
                Text小屋裏面積1.Enabled = True
                Button屋根面積計算1.Enabled = True
                Text屋根面積1.Enabled = True
                Button外壁長計算1.Enabled = True
                Text外壁長1.Enabled = True
                Button内壁長計算1.Enabled = True
                Text内壁長1.Enabled = True
                Button床面積計算1.Enabled = True
                Text床面積1.Enabled = True

                Textベタ基礎外立長.Enabled = True
                Textベタ基礎内立長.Enabled = True
                Textベタ基礎面.Enabled = True
                Text布基礎平家長.Enabled = True
                Text布基礎２階長.Enabled = True
                Text布基礎無し長.Enabled = True
                Button布基礎壁長計算.Enabled = True

                ' 建物重量検査1 runs only on the first full-layout visit. Setting TatemonoJChk
                ' afterwards makes the other pages run 建物重量検査2 from then on.
                If TatemonoJChk = False Then
                    Call 建物重量検査1()
                End If
                TatemonoJChk = True

            End If

            ' Kaidate 0 hides the "other part" bearing fields and clears both upper storey
            ' heights. Value 1 labels them for the two-storey part and value 2 for the
            ' three-storey part.
            If Kaidate = 0 Then
                Label289.Visible = False
                Text地耐力その他.Visible = False
                Label287.Visible = False
                Text布地耐力その他均.Visible = False
                Text布地耐力その他重.Visible = False
                Text布地耐力その他長.Visible = False
                Text布必要地耐力その他.Visible = False
                Text地耐力階高２階.Text = ""
                Text地耐力階高３階.Text = ""
            ElseIf Kaidate = 1 Then
                Label289.Visible = True
                Label289.Text = "２階建部分"
                Text地耐力その他.Visible = True
                Label287.Visible = True
                Label287.Text = "２階建部分"
                Text布地耐力その他均.Visible = True
                Text布地耐力その他重.Visible = True
                Text布地耐力その他長.Visible = True
                Text布必要地耐力その他.Visible = True
                Text地耐力階高３階.Text = ""
                ' The single-storey column is shown when every roof weight is zero, or when the
                ' top floor's roof weight is nonzero. It is hidden when the top floor's roof
                ' weight is zero but a lower one is not; for example roof1 = 5 and roof2 = 0 with
                ' Kaidate 1 hides it.
                If Val(Text屋根採用重量1.Text) = 0 And Val(Text屋根採用重量2.Text) = 0 Then
                    Label290.Visible = True
                    Text地耐力平家.Visible = True
                    Label285.Visible = True
                    Text布地耐力平家均.Visible = True
                    Text布地耐力平家重.Visible = True
                    Text布地耐力平家長.Visible = True
                    Text布必要地耐力平家.Visible = True
                ElseIf Val(Text屋根採用重量2.Text) = 0 Then
                    Label290.Visible = False
                    Text地耐力平家.Visible = False
                    Label285.Visible = False
                    Text布地耐力平家均.Visible = False
                    Text布地耐力平家重.Visible = False
                    Text布地耐力平家長.Visible = False
                    Text布必要地耐力平家.Visible = False
                Else
                    Label290.Visible = True
                    Text地耐力平家.Visible = True
                    Label285.Visible = True
                    Text布地耐力平家均.Visible = True
                    Text布地耐力平家重.Visible = True
                    Text布地耐力平家長.Visible = True
                    Text布必要地耐力平家.Visible = True
                End If
            ElseIf Kaidate = 2 Then
                Label289.Visible = True
                Label289.Text = "３階建部分"
                Text地耐力その他.Visible = True
                Label287.Visible = True
                Label287.Text = "３階建部分"
                Text布地耐力その他均.Visible = True
                Text布地耐力その他重.Visible = True
                Text布地耐力その他長.Visible = True
                Text布必要地耐力その他.Visible = True
                If Val(Text屋根採用重量1.Text) = 0 And Val(Text屋根採用重量2.Text) = 0 And Val(Text屋根採用重量3.Text) = 0 Then
                    Label290.Visible = True
                    Text地耐力平家.Visible = True
                    Label285.Visible = True
                    Text布地耐力平家均.Visible = True
                    Text布地耐力平家重.Visible = True
                    Text布地耐力平家長.Visible = True
                    Text布必要地耐力平家.Visible = True
                ElseIf Val(Text屋根採用重量3.Text) = 0 Then
                    Label290.Visible = False
                    Text地耐力平家.Visible = False
                    Label285.Visible = False
                    Text布地耐力平家均.Visible = False
                    Text布地耐力平家重.Visible = False
                    Text布地耐力平家長.Visible = False
                    Text布必要地耐力平家.Visible = False
                Else
                    Label290.Visible = True
                    Text地耐力平家.Visible = True
                    Label285.Visible = True
                    Text布地耐力平家均.Visible = True
                    Text布地耐力平家重.Visible = True
                    Text布地耐力平家長.Visible = True
                    Text布必要地耐力平家.Visible = True
                End If
            End If

            ' Each floor up to Kaidate must carry the same solar-panel load as Text太陽Ｐ重量. An empty
            ' branch means a mismatch, which falls through to the message below; full agreement
            ' jumps to CONTIN. Example with Kaidate 1: weight 10, load1 10 and load2 12 show the
            ' message.
            If Val(Text太陽Ｐ重量.Text) <> Val(Text太陽Ｐ荷重1.Text) Then
            ElseIf Kaidate = 0 Then
                GoTo CONTIN
            ElseIf Val(Text太陽Ｐ重量.Text) <> Val(Text太陽Ｐ荷重2.Text) Then
            ElseIf Kaidate = 1 Then
                GoTo CONTIN
            ElseIf Val(Text太陽Ｐ重量.Text) <> Val(Text太陽Ｐ荷重3.Text) Then
            Else
                GoTo CONTIN
            End If
            MessageBox.Show("太陽光Ｐ荷重が、" & vbCr & "「太陽光Ｐ・制震金具」の内容と違っています。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

CONTIN:
            ' The foundation-type prompt appears only while 基礎形式Chk is False and the total weight
            ' is zero. Yes picks slab and No picks strip. Because the flag is set right after, the
            ' prompt is asked once.
            If 基礎形式Chk = False And Val(Text地耐力重量計.Text) = 0 Then
                If MessageBox.Show("次の基礎形式から選択" & vbCr & vbCr &
                       "ベタ基礎：　はい" & vbCr &
                       "布基礎　：　いいえ" + vbCr + vbCr +
                       "下部の「布基礎　必要地耐力」ボタンより切替可能", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    Check布基礎概算.Checked = False
                Else
                    Check布基礎概算.Checked = True
                    ' After choosing strip foundation, the hint lists two wall attributes for
                    ' Kaidate 0 and adds the two-storey option when Kaidate is above 0.
                    If Kaidate = 0 Then
                        MessageBox.Show("「属性編集」で、１階部分の壁（外壁・内壁）を" & vbCr & "次の内容で設定できます。" & vbCr & vbCr & "平家建部分の布基礎を設ける壁" & vbCr & "布基礎を設けない壁", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    End If
                    If Kaidate > 0 Then
                        MessageBox.Show("「属性編集」で、１階部分の壁（外壁・内壁）を" & vbCr & "次の内容で設定できます。" & vbCr & vbCr & "平家建部分の布基礎を設ける壁" & vbCr & "２階建部分の布基礎を設ける壁" & vbCr & "布基礎を設けない壁", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    End If
                End If
            End If
            基礎形式Chk = True

            ' Printing is re-enabled only here, after the weight page is fully prepared.
            PrintSentakuChk = True
            印刷ToolStripMenuItem.Enabled = True
            ToolStrip印刷.Enabled = True
            Panel詳細建物重量.Focus()

        End If

    End Sub

End Class
