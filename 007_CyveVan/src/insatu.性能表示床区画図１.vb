' Draws the storey heading of a floor-section plan page onto a print Graphics, but first runs a
' gate that works out the shared module value PTypeChk. When PTypeChk is not yet 1, the value
' comes either from a work file plus a matching running helper process, or from registry values
' passed to PasswordCHK36 and later PasswordCHK34. Only certain PTypeChk codes let control reach
' the drawing. Every other outcome of the gate jumps to Sirouto6, where the drawing resources are
' disposed. Close() may be called midway, but the method keeps running afterwards.
Imports CyveVan.Module1
Imports Microsoft.Win32

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' g is the page's Graphics; PLeft and PTop give the page origin, and MMkai picks the storey
    ''' text.
    ''' </summary>
    Private Sub 性能表示床区画図１(ByVal g As System.Drawing.Graphics)

        Dim p As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Font As Font
        Dim FontHeight As Single
        Dim Brush As SolidBrush
        Brush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))

        '床伏印刷用フォント
        FontHeight = 9.0!
        ' The 9-point font is created before the gate, so the Sirouto6 exit always has a Font to
        ' dispose, even when the title is never drawn.
        Font = New Font(InsatuFont, FontHeight, FontStyle.Regular)

        Dim StringDesign As New StringFormat  '文字列書式指定インスタンス生成
        Dim SizeF As SizeF '範囲指定用構造体（文字列の大きさ）
        Dim p1 As Process
        Dim pX As Single, pY As Single

        ' When PTypeChk is already 1 on entry, the whole gate is skipped and the title is drawn
        ' directly.
        If PTypeChk <> 1 Then
            Dim Timeerkai As String
            Dim DTdate As Date

            ' The helper-file route is used when any one of the three executables is in the
            ' startup folder; otherwise the registry route below is used.
            If Not Dir(Application.StartupPath & "\Ka5HspCk2.exe") = "" Or
                Not Dir(Application.StartupPath & "\Ka5HspCk1.exe") = "" Or
                Not Dir(Application.StartupPath & "\Ka5HspCk3.exe") = "" Then
                ' This parses as (Dir(...) = "") = False, so the block runs only when the work
                ' file exists.
                If Dir(TempPath & "ka5work.DAT") = "" = False Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input, OpenAccess.Default,
                        OpenShare.Default)
                    ' The work file is read as three lines in fixed order: a mode label, the value
                    ' kept in USBID, and a date. A missing line, or a date CDate cannot parse,
                    ' raises an exception.
                    Timeerkai = LineInput(fileNO)
                    USBID = LineInput(fileNO)   'USBｶｷｺﾐstr
                    '日付を取得
                    DTdate = CDate(LineInput(fileNO))
                    FileClose(fileNO)

                    ' Each mode label is paired with one helper process name, and the loop
                    ' searches the running processes for that name.
                    If Timeerkai = "一般壁量計算" Then
                        For Each p1 In Process.GetProcesses
                            If p1.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries, so the result
                                ' is below 1 only on the same calendar day; 23:59 against 00:01
                                ' the next day gives 1 and fails.
                                If Math.Abs(DateDiff("d", Datechk, DTdate)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    ' Close() does not leave this method; execution carries on to
                                    ' the label with PTypeChk unchanged.
                                    Close()
                                End If
                                ' The jump skips the reset to 1 below. Leaving the loop normally
                                ' means no matching process was running, so PTypeChk becomes 1.
                                GoTo Password_overasu1
                            End If
                        Next
                        PTypeChk = 1
Password_overasu1:
                    ElseIf Timeerkai = "一般壁量計算Pro" Then
                        For Each p1 In Process.GetProcesses
                            If p1.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, DTdate)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Close()
                                End If
                                GoTo Password_overasu3
                            End If
                        Next
                        PTypeChk = 1
Password_overasu3:
                    ElseIf Timeerkai = "性能表示計算" Then
                        For Each p1 In Process.GetProcesses
                            If p1.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, DTdate)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Close()
                                End If
                                GoTo Password_overasu2
                            End If
                        Next
                        PTypeChk = 1
Password_overasu2:
                    Else
                        ' An unrecognised label, or a missing work file, also ends with PTypeChk
                        ' at 1.
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' An empty setting leads to Close() but not to an exit. FromBase64String of ""
                ' then gives an empty array, so PASSWORD1 stays empty and no check runs. Text that
                ' is not valid Base64 throws FormatException.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Close()
                End If
                Dim decByte() As Byte
                'Base64形式の文字列をバイト型配列に変換する
                decByte = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(decByte)
                ' Time_PASSWORD1(0) joins characters 2 and 3 of Ktsc01 to Ktsc04 in order. A value
                ' whose length is not exactly 4 adds nothing, so the result is 0 to 8 characters;
                ' for example "wxyz" adds "xy".
                Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc01")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc02")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc03")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc04")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                Time_PASSWORD1(3) = ""
                'レジストリの操作はMicrosoft.Win32名前空間を使用します。
                '書き込みの場合はOpenSubKeyメソッドの第2引数にtrueを指定します。
                Dim regkey As RegistryKey = Registry.CurrentUser
                ' OpenSubKey opens the key read-only and returns Nothing when it is missing;
                ' Time_PASSWORD1(2) and (3) then stay empty.
                regkey = regkey.OpenSubKey(abhKbPw)

                Time_PASSWORD1(2) = ""
                If regkey Is Nothing Then
                Else
                    ' GetValue returns Nothing for an absent value, and Len(Nothing) is 0, so
                    ' absent values are skipped like wrong-length ones.
                    W = regkey.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = regkey.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = regkey.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = regkey.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens; an absent
                    ' value leaves an empty part, as in "a-b-".
                    Time_PASSWORD1(2) = regkey.GetValue("ProNo08")
                    W = regkey.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = regkey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If

                ' PTypeChk is reset so that it stays 1, and the form is closed, unless
                ' PasswordCHK36 sets another value.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK36()
                End If
                If PTypeChk = 1 Then Close()
            End If
            ' Codes 3780268 and 1681963370 pass unconditionally. The other four listed codes pass
            ' only when Siyoban5 is non-empty and PrintkakuninChk9 is 42. Any other value skips
            ' the drawing.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
            ElseIf (PTypeChk = 2789100 Or PTypeChk = 2789200 _
                Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) _
                And Siyoban5 <> "" And PrintkakuninChk9 = 42 Then
            Else
                GoTo Sirouto6
            End If
            ' Only the first two codes are checked a second time. The same derivation repeats with
            ' PasswordCHK34, and a helper result of 2789100 or 2789200 here fails the test at the
            ' end of this block.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
                If Not Dir(Application.StartupPath & "\Ka5HspCk2.exe") = "" Or
                    Not Dir(Application.StartupPath & "\Ka5HspCk1.exe") = "" Or
                    Not Dir(Application.StartupPath & "\Ka5HspCk3.exe") = "" Then
                    If Dir(TempPath & "ka5work.DAT") = "" = False Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input, OpenAccess.Default,
                            OpenShare.Default)
                        Timeerkai = LineInput(fileNO)
                        USBID = LineInput(fileNO)   'USBｶｷｺﾐstr
                        '日付を取得
                        DTdate = CDate(LineInput(fileNO))
                        FileClose(fileNO)

                        If Timeerkai = "一般壁量計算" Then
                            For Each p1 In Process.GetProcesses
                                If p1.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, DTdate)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Close()
                                    End If
                                    GoTo Password_overasu4
                                End If
                            Next
                            PTypeChk = 1
Password_overasu4:
                        ElseIf Timeerkai = "一般壁量計算Pro" Then
                            For Each p1 In Process.GetProcesses
                                If p1.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, DTdate)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Close()
                                    End If
                                    GoTo Password_overasu6
                                End If
                            Next
                            PTypeChk = 1
Password_overasu6:
                        ElseIf Timeerkai = "性能表示計算" Then
                            For Each p1 In Process.GetProcesses
                                If p1.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, DTdate)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Close()
                                    End If
                                    GoTo Password_overasu5
                                End If
                            Next
                            PTypeChk = 1
Password_overasu5:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' Unlike the first pass, no Close() follows a failed check here; failure is
                    ' handled by the jump to Sirouto6 below.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Close()
                    End If
                    Dim decByte() As Byte
                    'Base64形式の文字列をバイト型配列に変換する
                    decByte = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(decByte)
                    Time_PASSWORD1(0) = ""
                    W = GetSetting("CyveVan", "Settei", "Ktsc01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    End If
                    Time_PASSWORD1(3) = ""
                    'レジストリの操作はMicrosoft.Win32名前空間を使用します。
                    '書き込みの場合はOpenSubKeyメソッドの第2引数にtrueを指定します。
                    Dim regkey As RegistryKey = Registry.CurrentUser
                    regkey = regkey.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If regkey Is Nothing Then
                    Else
                        W = regkey.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = regkey.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = regkey.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = regkey.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = regkey.GetValue("ProNo08")
                        W = regkey.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = regkey.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If

                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        Call PasswordCHK34()
                    End If

                End If
                ' After the second pass, the value must again be one of the two codes accepted
                ' directly by the first gate.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
                Else
                    GoTo Sirouto6
                End If
            End If
        End If
        '床伏印刷用フォント
        Font.Dispose()
        ' The 9-point font was disposed just before, so only this 12-point font is live when
        ' Sirouto6 disposes Font.
        FontHeight = 12.0!
        Font = New Font(InsatuFont, FontHeight, FontStyle.Regular)

        ' When MMkai is neither 1 nor 2, W keeps its earlier shared value and that text is drawn.
        If MMkai = 1 Then W = "１階 床区画平面図"
        If MMkai = 2 Then W = "２階 床区画平面図"


        ' The text is measured with a 1000-unit layout width and centred in a 170-unit band
        ' starting at PLeft; a width of 70 gives pX = PLeft + 50.
        SizeF = g.MeasureString(W, Font, 1000, StringDesign)
        ' Math.Round(x, 0) rounds halves to even, so an offset of 12.5 becomes 12 and 13.5 becomes
        ' 14.
        pX = PLeft + Math.Round((170 - SizeF.Width) / 2, 0)
        ' The title sits 2 units below the page top so it does not touch the upper edge.
        pY = PTop + 2
        g.DrawString(W, Font, Brushes.Black, pX, pY)
' Both the drawing path and every failed gate meet here, so the StringFormat, the current Font,
' the brush and the pen are disposed once on each path.
Sirouto6:
        StringDesign.Dispose()
        Font.Dispose()
        Brush.Dispose()
        p.Dispose()

    End Sub

End Class
