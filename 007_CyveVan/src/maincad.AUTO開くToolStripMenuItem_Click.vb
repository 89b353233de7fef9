' Reloads the automatically saved drawing, handles mouse dragging of floating panels and of an
' oversized picture panel inside its scrolling container, and scans drawn lines for short
' horizontal members. The reload handler first settles PTypeChk. It does this either from a work
' file paired with a running checker process, or from registry values passed to PasswordCHK15, and
' closes the form when the value stays 1. It then disables the UI, calls FileNew and data_read,
' and re-enables part of it. The drag handlers share IsDragging and DiffPoint, which are set
' elsewhere when a drag starts. Sujikai900MimanX reports through three flags.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '変数定義---------------------------------------------------------------------------------------------------------------------------

    Private Sub AUTO開くToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AUTO開くToolStripMenuItem.Click
        '----------------------------------------------

        Dim line As String = ""
        Dim line1 As String = ""
        Dim FILEDATE As DateTime

        ' When HozonCHK is True the prompt warns about unsaved data; No is the default button, so
        ' pressing Enter abandons the reload and leaves the current drawing untouched.
        If (HozonCHK = True) Then

            If MessageBox.Show("保存されていないＤＡＴＡが有ります。" + ControlChars.Cr + ControlChars.Cr + "続けますか？", "確　認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

        End If

        ListBox8.Visible = False

        '-------------------------------------------------------------------
        '↓リモートアクセス用 Processを取得
        If PTypeChk <> 1 Then

            ' The work-file route is taken when at least one of the three checker executables sits
            ' in the startup folder; otherwise the registry route further down is used.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                ' ka5work.DAT must hold at least three lines: a mode name, a value kept in USBID,
                ' and a date. LineInput throws at end of file, and the third line is converted
                ' implicitly to DateTime, so a non-date line raises an exception.
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()                 'Get unused filenumber
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    line = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    FILEDATE = LineInput(fileNO)

                    Call FileClose(fileNO)

                    ' The first line picks which checker process must be running. Each branch
                    ' scans all processes by name. On a match it keeps its own code in PTypeChk
                    ' only when DateDiff in days between Datechk and FILEDATE is zero in either
                    ' direction; otherwise it calls Me.Close.
                    If line = "一般壁量計算" Then
                        ' 起動中のアプリケーションのプロセスを取得する 
                        Dim ProcFound As Boolean = False
                        For Each p As Process In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, FILEDATE)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                ProcFound = True
                                Exit For
                            End If
                        Next p
                        ' No process with the expected name leaves PTypeChk at 1, which the check
                        ' after this block treats as not granted and closes the form.
                        If ProcFound = False Then
                            PTypeChk = 1
                        End If

                    ElseIf line = "一般壁量計算Pro" Then
                        Dim ProcFound As Boolean = False
                        For Each p As Process In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, FILEDATE)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                ProcFound = True
                                Exit For
                            End If
                        Next p
                        If ProcFound = False Then
                            PTypeChk = 1
                        End If

                    ElseIf line = "性能表示計算" Then
                        Dim ProcFound As Boolean = False
                        For Each p As Process In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, FILEDATE)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                ProcFound = True
                                Exit For
                            End If
                        Next p
                        If ProcFound = False Then
                            PTypeChk = 1
                        End If

                    Else
                        ' An unrecognised mode name on the first line is handled like a missing
                        ' process.
                        PTypeChk = 1

                    End If
                Else
                    PTypeChk = 1

                End If

            Else
                ' PASSWORD1 is read from the application settings under the names held in RG1REED,
                ' RG2REED and RG3REED. When non-empty it is decoded from Base64 to UTF-8 text; a
                ' value that is not valid Base64 makes FromBase64String throw.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                Else
                    Dim byts As Byte()
                    byts = Convert.FromBase64String(PASSWORD1)
                    '文字列にデコードする
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(byts)
                End If

                ' Time_PASSWORD1(0) is built from characters 2 and 3 of each Ktsc setting, and
                ' only values exactly four characters long count. For example "a12b", "c34d",
                ' "e56f", "g78h" give "12345678"; a missing or wrongly sized value is skipped and
                ' the result is shorter.
                Time_PASSWORD1(0) = ""
                Dim stItem As String
                stItem = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(stItem) = 4 Then
                    Time_PASSWORD1(0) = Mid(stItem, 2, 2)
                End If
                stItem = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(stItem) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(stItem, 2, 2)
                End If
                stItem = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(stItem) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(stItem, 2, 2)
                End If
                stItem = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(stItem) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(stItem, 2, 2)
                End If

                ' Time_PASSWORD1(3) applies the same middle-two-character rule to ProNo01 to
                ' ProNo04 under the current-user key named by abhKbPw. Both it and
                ' Time_PASSWORD1(2) stay empty when that key does not exist.
                Time_PASSWORD1(3) = ""
                Dim keyName2 As String
                Dim key2 As Microsoft.Win32.RegistryKey

                '読み込むレジストリキーを開く
                keyName2 = abhKbPw
                key2 = Microsoft.Win32.Registry.CurrentUser
                key2 = key2.OpenSubKey(keyName2)
                Time_PASSWORD1(2) = ""

                If key2 Is Nothing Then
                Else
                    stItem = key2.GetValue("ProNo01")
                    If Len(stItem) = 4 Then
                        Time_PASSWORD1(3) = Mid(stItem, 2, 2)
                    End If
                    stItem = key2.GetValue("ProNo02")
                    If Len(stItem) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(stItem, 2, 2)
                    End If
                    stItem = key2.GetValue("ProNo03")
                    If Len(stItem) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(stItem, 2, 2)
                    End If
                    stItem = key2.GetValue("ProNo04")
                    If Len(stItem) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(stItem, 2, 2)
                    End If

                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens; an absent
                    ' value contributes empty text while its hyphen remains.
                    Time_PASSWORD1(2) = key2.GetValue("ProNo08")

                    stItem = key2.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & stItem

                    stItem = key2.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & stItem

                End If

                ' PTypeChk is reset to 1 before PasswordCHK15, so on this route only that routine
                ' can change it; with no stored password it stays 1 and the form is closed.
                PTypeChk = 1

                If PASSWORD1 = "" Then
                Else
                    Call PasswordCHK15()
                End If

                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If

            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If
        '-------------------------------------------------------------------

        FileChk = 100

        ' The autosave timer, the menus and the input areas are disabled while the drawing is
        ' cleared and reloaded. DoEvents processes pending messages so the disabled state is
        ' painted before the long work starts.
        Timer2.Enabled = False

        Me.ファイルToolStripMenuItem.Enabled = False
        Me.読込履歴ToolStripMenuItem.Enabled = False
        Me.編集ToolStripMenuItem.Enabled = False
        Me.通り芯編集ToolStripMenuItem.Enabled = False
        Me.表示ToolStripMenuItem.Enabled = False
        Me.印刷ToolStripMenuItem.Enabled = False
        Me.ツールToolStripMenuItem.Enabled = False
        Me.環境設定ToolStripMenuItem.Enabled = False
        Me.ヘルプToolStripMenuItem.Enabled = False

        Application.DoEvents()
        Me.Panel入力状態.Enabled = False
        Me.GroupBox1.Enabled = False
        Me.GroupBox2.Enabled = False
        Application.DoEvents()

        Me.ToolStrip1.Enabled = False
        Me.main_bord.Enabled = False
        Me.TabControl1.Enabled = False
        '-----------------------------------------------------------
        scaleFactor = (HyojunBairitu * 0.005) + 0.023 ' Input scale factor
        ' scaleFactor, set just above from HyojunBairitu, gives 0.5 + 0.023 = 0.523 for a value of
        ' 100. The drawing origin is reset to 0,0 before the reload.
        GentenX = 0
        GentenY = 0

        ' All view toggle buttons are unchecked so no view is shown as selected for the new data.
        Me.ToolStrip概要.Checked = False
        Me.ToolStrip１階.Checked = False
        Me.ToolStrip２階.Checked = False
        Me.ToolStrip３階.Checked = False
        Me.ToolStrip計算結果.Checked = False
        Me.ToolStripＸ方向軸組.Checked = False
        Me.ToolStripＹ方向軸組.Checked = False
        Me.ToolStrip斜め軸組.Checked = False

        ' GamenHyojiChk is held True only around FileNew and is False again before data_read fills
        ' the cleared data.
        GamenHyojiChk = True
        Call FileNew()
        GamenHyojiChk = False

        Call data_read()


        ' After loading, FileName is AUTOSAVE.kkbn rather than the name of any previously open
        ' file.
        FileName = "AUTOSAVE.kkbn"

        ' Only part of the UI is re-enabled here. 読込履歴 returns only when KOJIFOLDACount is
        ' positive, while 編集, 通り芯編集, 表示, 印刷 and Panel入力状態 stay disabled.
        Me.ファイルToolStripMenuItem.Enabled = True
        If KOJIFOLDACount > 0 Then
            Me.読込履歴ToolStripMenuItem.Enabled = True
        End If
        Me.ツールToolStripMenuItem.Enabled = True
        Me.環境設定ToolStripMenuItem.Enabled = True
        Me.ヘルプToolStripMenuItem.Enabled = True

        Me.GroupBox1.Enabled = True
        Me.GroupBox2.Enabled = True
        Me.ToolStrip1.Enabled = True
        Me.main_bord.Enabled = True
        Me.TabControl1.Enabled = True

        ' The autosave timer follows JidoHozonChk, and TimerHozonChk and HozonTime are cleared so
        ' timing starts afresh for the reloaded data.
        If JidoHozonChk = True Then
            Me.Timer2.Enabled = True
        Else
            Me.Timer2.Enabled = False
        End If

        TimerHozonChk = False
        HozonTime = 0

        Panel設計概要.Focus()

    End Sub

    ''' <summary>
    ''' The two wall-spec panels share this handler and are told apart by Tag 1 or 2. While
    ''' IsDragging, the new location is the old location plus the pointer position minus DiffPoint.
    ''' For example, a panel at (100,50) with DiffPoint (10,5) and the pointer at (25,5) moves to
    ''' (115,50).
    ''' </summary>
    Private Sub Panel壁仕様_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel壁仕様複写.MouseMove, Panel壁仕様設定.MouseMove
        'パネルをドラックで動かす
        'ドラッグ中か調べる
        Dim NewX As Integer
        Dim NewY As Integer

        Select Case sender.tag
            Case 1
                If IsDragging Then
                    'MOUSEが動いた距離を計算し、
                    'パネルの位置を変更する
                    NewX = Panel壁仕様設定.Location.X + e.X - DiffPoint.X
                    NewY = Panel壁仕様設定.Location.Y + e.Y - DiffPoint.Y
                    Panel壁仕様設定.Location = New Point(NewX, NewY)
                End If

            Case 2
                If IsDragging Then
                    'MOUSEが動いた距離を計算し、
                    'パネルの位置を変更する
                    NewX = Panel壁仕様複写.Location.X + e.X - DiffPoint.X
                    NewY = Panel壁仕様複写.Location.Y + e.Y - DiffPoint.Y
                    Panel壁仕様複写.Location = New Point(NewX, NewY)

                End If


        End Select

    End Sub

    ''' <summary>
    ''' Only a left-button release ends the drag. Both panels' cursors are reset whichever one was
    ''' moved, and IsDragging is shared with the other drag handlers here.
    ''' </summary>
    Private Sub Panel壁仕様_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel壁仕様複写.MouseUp, Panel壁仕様設定.MouseUp
        'ドラッグ中でなくする
        If e.Button = MouseButtons.Left Then
            IsDragging = False
            Panel壁仕様設定.Cursor = Cursors.Default
            Panel壁仕様複写.Cursor = Cursors.Default
        End If

    End Sub


    ''' <summary>
    ''' Select can scroll the container to bring the focused control into view. The vertical scroll
    ''' value is therefore captured first and reapplied afterwards, while the horizontal position is
    ''' set to 0.
    ''' </summary>
    Private Sub ShigutiMainBord_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShigutiMainBord.MouseEnter
        Dim Y1 As Single

        Y1 = ShigutiMainBord.VerticalScroll.Value
        ShigutiSubBord.Select()
        ShigutiMainBord.AutoScrollPosition = New Point(0, Y1)

    End Sub

    Private Sub ShigutiSubBord_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShigutiSubBord.MouseEnter
        Dim Y1 As Single

        Y1 = ShigutiMainBord.VerticalScroll.Value
        ShigutiSubBord.Select()
        ShigutiMainBord.AutoScrollPosition = New Point(0, Y1)

    End Sub
    ''' <summary>
    ''' Restores the default cursor when the pointer leaves the inner panel.
    ''' </summary>
    Private Sub ShigutiSubBord_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShigutiSubBord.MouseLeave

        ShigutiSubBord.Cursor = Cursors.Default

    End Sub

    Private Sub sub_Bord_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sub_bord.MouseEnter
        Me.sub_bord.Focus()

    End Sub

    ''' <summary>
    ''' Dragging works only when the inner panel is larger than the container in at least one
    ''' direction. Each larger axis is clamped between the container size minus the panel size and
    ''' 0, and an axis that fits is pinned at 0. For example, with width 1500 in a 1000 container, a
    ''' computed NewX of 120 becomes 0 and −700 becomes −500.
    ''' </summary>
    Private Sub ShigutiSubBord_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ShigutiSubBord.MouseMove
        If Me.ShigutiSubBord.Width > Me.ShigutiMainBord.Width Or Me.ShigutiSubBord.Height > Me.ShigutiMainBord.Height Then
            'パネルをドラックで動かす
            'ドラッグ中か調べる
            Dim NewX As Integer
            Dim NewY As Integer

            If IsDragging Then
                'MOUSEが動いた距離を計算し、
                'PictureBoxの位置を変更する
                If Me.ShigutiSubBord.Width > Me.ShigutiMainBord.Width Then
                    NewX = Me.ShigutiSubBord.Location.X + e.X - DiffPoint.X
                    If NewX > 0 Then
                        NewX = 0
                    End If
                    If Me.ShigutiSubBord.Width + NewX < Me.ShigutiMainBord.Width Then
                        NewX = Me.ShigutiMainBord.Width - Me.ShigutiSubBord.Width
                    End If
                Else
                    NewX = 0
                End If
                If Me.ShigutiSubBord.Height > Me.ShigutiMainBord.Height Then
                    NewY = Me.ShigutiSubBord.Location.Y + e.Y - DiffPoint.Y
                    If NewY > 0 Then
                        NewY = 0
                    End If
                    If Me.ShigutiSubBord.Height + NewY < Me.ShigutiMainBord.Height Then
                        NewY = Me.ShigutiMainBord.Height - Me.ShigutiSubBord.Height
                    End If
                Else
                    NewY = 0
                End If

                ' The container's AutoScrollPosition is set to the negated offset so its
                ' scrollbars track the dragged panel; AutoScrollPosition is assigned with positive
                ' values.
                Me.ShigutiSubBord.Location = New System.Drawing.Point(NewX, NewY)
                If NewX = 0 And NewY = 0 Then
                    Me.ShigutiMainBord.AutoScrollPosition = New System.Drawing.Point(0, 0)

                ElseIf NewX = 0 Then
                    Me.ShigutiMainBord.AutoScrollPosition = New Point(0, 0 - NewY)

                ElseIf NewY = 0 Then
                    Me.ShigutiMainBord.AutoScrollPosition = New System.Drawing.Point(0 - NewX, 0)

                Else
                    Me.ShigutiMainBord.AutoScrollPosition = New System.Drawing.Point(0 - NewX, 0 - NewY)

                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' This uses the same size condition as MouseMove, so when the panel fits the container a
    ''' release leaves IsDragging unchanged.
    ''' </summary>
    Private Sub ShigutiSubBord_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ShigutiSubBord.MouseUp
        If Me.ShigutiSubBord.Width > Me.ShigutiMainBord.Width Or Me.ShigutiSubBord.Height > Me.ShigutiMainBord.Height Then

            'ドラッグ中でなくする
            If e.Button = MouseButtons.Left Then
                IsDragging = False
                Me.ShigutiSubBord.Cursor = Cursors.Default
            End If
        End If


    End Sub


    ''' <summary>
    ''' The three flags are cleared first, so each call reflects only the current CadData rows 1 to
    ''' LineCount. Column 8 of a qualifying row picks the flag: 1, 2 or 3. Any other value sets
    ''' nothing.
    ''' </summary>
    Private Sub Sujikai900MimanX()


        Dim i As Integer

        Sujikai900MimanChkX1 = False
        Sujikai900MimanChkX2 = False
        Sujikai900MimanChkX3 = False
        If LineCount > 0 Then

            For i = 1 To LineCount
                ' A row qualifies when column 0 is 4, it is horizontal (equal columns 2 and 4),
                ' and its truncated length is below 899. Endpoints (0,0) and (898.5,0) give
                ' Fix(898.5) = 898 and count, while a length of 899 does not.
                If CadData(i, 0) = 4 And CadData(i, 2) = CadData(i, 4) And Fix(Math.Sqrt(((CadData(i, 3) - CadData(i, 1)) ^ 2) + ((CadData(i, 4) - CadData(i, 2)) ^ 2))) < 899 Then
                    ' Column 10 must be one of the listed codes; 4, 8, 16 and 17 are not among
                    ' them.
                    If CadData(i, 10) = 1 Or CadData(i, 10) = 2 Or CadData(i, 10) = 3 Or CadData(i, 10) = 5 Or CadData(i, 10) = 6 Or CadData(i, 10) = 7 Or CadData(i, 10) = 9 Or CadData(i, 10) = 10 Or CadData(i, 10) = 11 Or CadData(i, 10) = 12 Or CadData(i, 10) = 13 Or CadData(i, 10) = 14 Or CadData(i, 10) = 15 Or CadData(i, 10) = 18 Then
                        If CadData(i, 8) = 1 Then
                            Sujikai900MimanChkX1 = True
                        ElseIf CadData(i, 8) = 2 Then
                            Sujikai900MimanChkX2 = True
                        ElseIf CadData(i, 8) = 3 Then
                            Sujikai900MimanChkX3 = True
                        End If

                    ElseIf CadData(i, 10) = 30 And (CadData(i, 11) = 1 Or CadData(i, 11) = 2 Or CadData(i, 11) = 3 Or CadData(i, 11) = 4 Or CadData(i, 11) = 5 Or CadData(i, 11) = 6 Or CadData(i, 11) = 7 Or CadData(i, 11) = 8 Or CadData(i, 11) = 9) Then
                        If CadData(i, 8) = 1 Then
                            Sujikai900MimanChkX1 = True
                        ElseIf CadData(i, 8) = 2 Then
                            Sujikai900MimanChkX2 = True
                        ElseIf CadData(i, 8) = 3 Then
                            Sujikai900MimanChkX3 = True
                        End If
                    End If
                End If

            Next
        End If

    End Sub

End Class
