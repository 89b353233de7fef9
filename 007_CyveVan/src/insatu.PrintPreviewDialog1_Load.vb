' Decides, each time the print preview dialog loads, whether its print button is enabled. It first
' clears ten check fields, then, unless PTypeChk is already 1, sets PTypeChk in one of two ways.
' If a Ka5HspCk helper executable sits beside the application, it uses the ka5work.DAT file in
' TempPath, a running helper process and a same-day date. Otherwise it reads a registry password
' and key fragments and calls PasswordCHK21. A result of 3780268 or 1681963370 repeats that work,
' ending in PasswordCHK25, before the check fields and PTypeChk set the button. A second handler
' links the contents-print box, page-print box and start-number box.
Imports Microsoft.Win32
Imports System.Text
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads and writes class-level state shared with the rest of insatu (PTypeChk, Datechk,
    ''' TempPath, USBID, Time_PASSWORD1, TaiSinTokyu, TaiHuTokyu), so the button state reflects
    ''' whatever those hold when the dialog loads.
    ''' </summary>
    Private Sub PrintPreviewDialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewDialog1.Load
        Dim AA As String = ""

        ' Clearing all ten fields first means the checks near the end pass only if a branch in
        ' this run assigns them. When PTypeChk is already 1, no branch runs, the fields keep their
        ' default value and the Sub exits before the tool strip is touched.
        PrintkakuninChk1 = Nothing
        PrintkakuninChk2 = Nothing
        PrintkakuninChk3 = Nothing
        PrintkakuninChk4 = Nothing
        PrintkakuninChk5 = Nothing
        PrintkakuninChk6 = Nothing
        PrintkakuninChk7 = Nothing
        PrintkakuninChk8 = Nothing
        PrintkakuninChk9 = Nothing
        PrintkakuninChk0 = Nothing
        ' Only a PTypeChk of exactly 1 skips the determination; any other value, including an
        ' unset one, runs it.
        If PTypeChk <> 1 Then

            ' Any one of the three helper executables in the startup folder selects the work-file
            ' and process path; otherwise the Else branch reads the password from the registry.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                '２．４など今までのHASPでも良い。
                If Dir(TempPath & "ka5work.DAT") = "" Then
                    ' Without the work file the type falls to 1, and the check fields stay
                    ' cleared.
                    PTypeChk = 1
                Else
                    Dim DatechkTemp As Date

                    ' 入力用
                    fileNO = FreeFile()
                    ' The work file is read as three lines in order: product name into AA, an ID
                    ' into USBID, and a date converted implicitly from text to Date. A file with
                    ' fewer than three lines makes LineInput raise an error.
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)

                    AA = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    DatechkTemp = LineInput(fileNO)

                    FileClose(fileNO)

                    ' The product name picks the helper process that must be running: Ka5HspCk1
                    ' here, Ka5HspCk3 for the Pro name and Ka5HspCk2 for the third name. A name
                    ' matching none of the three reaches the Else at the third test and sets
                    ' PTypeChk to 1.
                    If AA = "一般壁量計算" Then

                        Dim p As Process
                        For Each p In System.Diagnostics.Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk1" Then

                                ' DateDiff with "d" counts calendar-day boundaries, so an absolute
                                ' value below 1 means the same calendar day. For example, 10:00
                                ' and 23:00 on one day give 0 and are accepted, while 23:00 and
                                ' 01:00 the next day give 1.
                                If Math.Abs(DateDiff("d", Datechk, DatechkTemp)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    ' Closing the form does not leave this Sub; the check fields
                                    ' below are still assigned and the GoTo still runs.
                                    Me.Close()
                                End If

                                ' These ten values are the ones the checks near the end compare
                                ' against; every branch that sets them uses the same values, and
                                ' their order does not matter.
                                PrintkakuninChk2 = 75
                                PrintkakuninChk8 = 35
                                PrintkakuninChk3 = 91
                                PrintkakuninChk7 = 78
                                PrintkakuninChk5 = 24
                                PrintkakuninChk0 = 69
                                PrintkakuninChk6 = 46
                                PrintkakuninChk1 = 31
                                PrintkakuninChk9 = 51
                                PrintkakuninChk4 = 13

                                ' The loop is left at the first matching process. The assignment
                                ' of 1 just after the loop is reached only when no running process
                                ' has the name.
                                GoTo m100
                            End If
                        Next
                        PTypeChk = 1
m100:
                        ' The labels chain m100 to m200 to m300, so a handled product name skips
                        ' the later product tests. For example, the Pro name fails the first test,
                        ' finds Ka5HspCk3, gets 2789200 and jumps via m200 to m300.
                        GoTo m200
                    End If

                    If AA = "一般壁量計算Pro" Then

                        Dim p As Process
                        For Each p In System.Diagnostics.Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk3" Then

                                If Math.Abs(DateDiff("d", Datechk, DatechkTemp)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If

                                PrintkakuninChk2 = 75
                                PrintkakuninChk8 = 35
                                PrintkakuninChk3 = 91
                                PrintkakuninChk7 = 78
                                PrintkakuninChk5 = 24
                                PrintkakuninChk0 = 69
                                PrintkakuninChk6 = 46
                                PrintkakuninChk1 = 31
                                PrintkakuninChk9 = 51
                                PrintkakuninChk4 = 13

                                GoTo m200
                            End If
                        Next
                        PTypeChk = 1
m200:
                        GoTo m300
                    End If

                    If AA = "性能表示計算" Then

                        Dim p As Process
                        For Each p In System.Diagnostics.Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk2" Then

                                If Math.Abs(DateDiff("d", Datechk, DatechkTemp)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If

                                PrintkakuninChk2 = 75
                                PrintkakuninChk8 = 35
                                PrintkakuninChk3 = 91
                                PrintkakuninChk7 = 78
                                PrintkakuninChk5 = 24
                                PrintkakuninChk0 = 69
                                PrintkakuninChk6 = 46
                                PrintkakuninChk1 = 31
                                PrintkakuninChk9 = 51
                                PrintkakuninChk4 = 13

                                GoTo m300
                            End If
                        Next
                        PTypeChk = 1
m300:
                        '旧壁量計算
                    Else
                        PTypeChk = 1
                    End If
                End If


            Else

                ' In the registry path the check fields are set unconditionally, before the
                ' password is read, so the final checks pass whenever this branch runs and
                ' printing then rests on PTypeChk alone.
                PrintkakuninChk2 = 75
                PrintkakuninChk8 = 35
                PrintkakuninChk3 = 91
                PrintkakuninChk7 = 78
                PrintkakuninChk5 = 24
                PrintkakuninChk0 = 69
                PrintkakuninChk6 = 46
                PrintkakuninChk1 = 31
                PrintkakuninChk9 = 51
                PrintkakuninChk4 = 13

                ' The password is stored under the section and key names held in RG1REED, RG2REED
                ' and RG3REED as Base64 of UTF-8 text, which the next two lines decode.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If

                Dim aabb() As Byte = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(aabb)

                ' Element 0 is built from settings Ktsc01 to Ktsc04. Each contributes its 2nd and
                ' 3rd characters only when it is exactly four characters long; for example, "A12B"
                ' adds "12". Other lengths are skipped, so the result is 0 to 8 characters.
                Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = CStr(Mid$(W, 2, 2))
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = CStr(Time_PASSWORD1(0)) & CStr(Mid$(W, 2, 2))
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = CStr(Time_PASSWORD1(0)) & CStr(Mid$(W, 2, 2))
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = CStr(Time_PASSWORD1(0)) & CStr(Mid$(W, 2, 2))
                End If

                Time_PASSWORD1(3) = ""
                Dim reg As RegistryKey = Registry.CurrentUser
                ' OpenSubKey opens the key read-only and returns Nothing when it does not exist;
                ' elements 2 and 3 then stay empty.
                reg = reg.OpenSubKey(abhKbPw)

                Time_PASSWORD1(2) = ""
                If reg Is Nothing Then
                Else

                    ' Element 3 is built from ProNo01 to ProNo04 by the same four-character rule
                    ' as element 0.
                    W = CStr(reg.GetValue("ProNo01"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = CStr(Mid$(W, 2, 2))
                    End If
                    W = CStr(reg.GetValue("ProNo02"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = CStr(Time_PASSWORD1(3)) & CStr(Mid$(W, 2, 2))
                    End If
                    W = CStr(reg.GetValue("ProNo03"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = CStr(Time_PASSWORD1(3)) & CStr(Mid$(W, 2, 2))
                    End If
                    W = CStr(reg.GetValue("ProNo04"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = CStr(Time_PASSWORD1(3)) & CStr(Mid$(W, 2, 2))
                    End If

                    ' Element 2 joins ProNo08, ProNo09 and ProNo10 with hyphens, with no length
                    ' check. Missing values convert to empty text, so all three missing gives
                    ' "--".
                    Time_PASSWORD1(2) = CStr(reg.GetValue("ProNo08"))
                    W = CStr(reg.GetValue("ProNo09"))
                    Time_PASSWORD1(2) = CStr(Time_PASSWORD1(2)) & "-" & W
                    W = CStr(reg.GetValue("ProNo10"))
                    Time_PASSWORD1(2) = CStr(Time_PASSWORD1(2)) & "-" & W
                End If

                ' PTypeChk is reset to 1 before the password routine, so it stays 1 unless
                ' PasswordCHK21 assigns another value, and the routine is called only for a
                ' non-empty decoded password.
                PTypeChk = 1

                If PASSWORD1 <> "" Then
                    Call PasswordCHK21()
                End If
            End If
        End If


        ' This second pass runs only when the first pass ends at one of these two values. It does
        ' not assign the check fields, so they keep what the first pass set, and its registry path
        ' ends in PasswordCHK25 instead of PasswordCHK21.
        If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then

            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                '２．４など今までのHASPでも良い。

                If Dir(TempPath & "ka5work.DAT") = "" Then
                    PTypeChk = 1
                Else
                    Dim DatechkTemp As Date

                    ' 入力用
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)

                    AA = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    DatechkTemp = LineInput(fileNO)

                    FileClose(fileNO)

                    If AA = "一般壁量計算" Then

                        Dim p As Process
                        For Each p In System.Diagnostics.Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk1" Then

                                ' Same same-calendar-day rule as in the first pass, against the
                                ' freshly read file date.
                                If Math.Abs(DateDiff("d", Datechk, DatechkTemp)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If

                                GoTo m10
                            End If
                        Next
                        PTypeChk = 1
m10:
                        GoTo m20
                    End If

                    If AA = "一般壁量計算Pro" Then

                        Dim p As Process
                        For Each p In System.Diagnostics.Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk3" Then

                                If Math.Abs(DateDiff("d", Datechk, DatechkTemp)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If

                                GoTo m20
                            End If
                        Next
                        PTypeChk = 1
m20:
                        GoTo m30
                    End If

                    If AA = "性能表示計算" Then

                        Dim p As Process
                        For Each p In System.Diagnostics.Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk2" Then

                                If Math.Abs(DateDiff("d", Datechk, DatechkTemp)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If

                                GoTo m30
                            End If
                        Next
                        PTypeChk = 1
m30:
                        '旧壁量計算
                    Else
                        PTypeChk = 1
                    End If

                End If

            Else

                ' The registry values are read again because the first pass may have taken the
                ' work-file path and left the password and Time_PASSWORD1 elements unset.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim aabb() As Byte = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(aabb)

                Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = CStr(Mid$(W, 2, 2))
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = CStr(Time_PASSWORD1(0)) & CStr(Mid$(W, 2, 2))
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = CStr(Time_PASSWORD1(0)) & CStr(Mid$(W, 2, 2))
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = CStr(Time_PASSWORD1(0)) & CStr(Mid$(W, 2, 2))
                End If

                Time_PASSWORD1(3) = ""
                Dim reg As RegistryKey = Registry.CurrentUser
                reg = reg.OpenSubKey(abhKbPw)

                Time_PASSWORD1(2) = ""
                If reg Is Nothing Then
                Else

                    W = CStr(reg.GetValue("ProNo01"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = CStr(Mid$(W, 2, 2))
                    End If
                    W = CStr(reg.GetValue("ProNo02"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = CStr(Time_PASSWORD1(3)) & CStr(Mid$(W, 2, 2))
                    End If
                    W = CStr(reg.GetValue("ProNo03"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = CStr(Time_PASSWORD1(3)) & CStr(Mid$(W, 2, 2))
                    End If
                    W = CStr(reg.GetValue("ProNo04"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = CStr(Time_PASSWORD1(3)) & CStr(Mid$(W, 2, 2))
                    End If

                    Time_PASSWORD1(2) = CStr(reg.GetValue("ProNo08"))
                    W = CStr(reg.GetValue("ProNo09"))
                    Time_PASSWORD1(2) = CStr(Time_PASSWORD1(2)) & "-" & W
                    W = CStr(reg.GetValue("ProNo10"))
                    Time_PASSWORD1(2) = CStr(Time_PASSWORD1(2)) & "-" & W
                End If
                ' As in the first pass, 1 stands unless PasswordCHK25 assigns another value.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK25()
                End If

            End If
        End If

        ' Where the dialog has no tool strip of that name (Mono), the first button of its tool bar,
        ' the print button, is disabled here and enabled below only by the same rule as the strip.
        Dim previewToolBar As ToolBar = PrintPreviewDialog1.Controls.OfType(Of ToolBar)().FirstOrDefault()
        If previewToolBar IsNot Nothing Then previewToolBar.Buttons(0).Enabled = False

        ' Each check value must equal the one assigned in a licensed branch. Any mismatch leaves
        ' the Sub before the toolbar is touched, so the print button keeps the dialog's default
        ' state (under Mono, the disabled state set above). The values are set only when a matching helper process is found, or in the
        ' registry branch.
        If PrintkakuninChk5 <> 24 Then
            Exit Sub
        End If

        If PrintkakuninChk2 <> 75 Then
            Exit Sub
        End If

        If PrintkakuninChk6 <> 46 Then
            Exit Sub
        End If

        If PrintkakuninChk1 <> 31 Then
            Exit Sub
        End If

        If PrintkakuninChk9 <> 51 Then
            Exit Sub
        End If

        If PrintkakuninChk0 <> 69 Then
            Exit Sub
        End If

        If PrintkakuninChk7 <> 78 Then
            Exit Sub
        End If

        If PrintkakuninChk3 <> 91 Then
            Exit Sub
        End If

        If PrintkakuninChk8 <> 35 Then
            Exit Sub
        End If

        If PrintkakuninChk4 <> 13 Then
            Exit Sub
        End If

        ' "toolStrip1" and "printToolStripButton" are the names used inside the Framework's
        ' PrintPreviewDialog. If the strip is not found, TryCast gives Nothing and the tool bar's
        ' button is set at the end instead.
        Dim ts As ToolStrip = TryCast(PrintPreviewDialog1.Controls("toolStrip1"), ToolStrip)
        ' With the strip found, the four general values enable printing only when TaiSinTokyu or
        ' TaiHuTokyu equals 1, while 3780268 and 1681963370 enable it regardless. For example,
        ' 2789100 with both flags 0 disables the button, and 3780268 with both flags 0 enables it.
        If Not ts Is Nothing Then
            If (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 Or TaiHuTokyu = 1) Then
                ts.Items("printToolStripButton").Enabled = True
            Else
                ts.Items("printToolStripButton").Enabled = False
            End If
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
                ts.Items("printToolStripButton").Enabled = True
            End If
        End If

        ' The same rule is applied again here; the tool bar fallback in the ElseIf is used only
        ' when the strip is not found.
        If Not ts Is Nothing Then
            '一般　（認定までは性能表示計算のPro）
            If (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 Or TaiHuTokyu = 1) Then
                ts.Items("printToolStripButton").Enabled = True
            Else
                ts.Items("printToolStripButton").Enabled = False
            End If
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
                ts.Items("printToolStripButton").Enabled = True
            End If
        ElseIf previewToolBar IsNot Nothing Then
            ' And binds tighter than Or, so this expression gives the same result as the strip
            ' rule above. For example, 1986350000 with TaiHuTokyu equal to 1 gives True.
            previewToolBar.Buttons(0).Enabled = ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 Or TaiHuTokyu = 1)) Or PTypeChk = 3780268 Or PTypeChk = 1681963370
        End If
    End Sub

    ''' <summary>
    ''' Checking contents print forces page printing on and locks it, and locks the start number at
    ''' 1. Unchecking unlocks both but also clears page print, so it does not return to its earlier
    ''' state.
    ''' </summary>
    Private Sub Check目次印刷_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check目次印刷.CheckedChanged
        If Check目次印刷.Checked = True Then
            Checkページ印刷.Checked = True
            Checkページ印刷.Enabled = False

            Label11.Enabled = False
            Text印刷開始番号.Enabled = False
            ' The Integer 1 is converted implicitly to the text "1".
            Text印刷開始番号.Text = 1
        Else
            Checkページ印刷.Checked = False
            Checkページ印刷.Enabled = True

            Label11.Enabled = True
            Text印刷開始番号.Enabled = True
        End If

    End Sub
End Class
