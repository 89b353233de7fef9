Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws only after PTypeChk passes the gates at the top; a failed check ends the method
    ''' through Exit Sub before anything is drawn. The drawing then runs in three passes:
    ''' wall-related lines from CadData, floor-area lines with their centred labels, and axis labels
    ''' with dash-dot lines from SinData. The two drawing passes are skipped when LineCount is zero
    ''' or SinCount is zero. The Y axis is flipped only briefly for each text call, so the line
    ''' coordinates are used exactly as stored.
    ''' </summary>
    Private Sub 性能表示床区画図２(ByVal g As System.Drawing.Graphics)
        '性能表示計算書　床区画図（トレーシングペーパーと同じもの）を描く
        '通りピッチなどの情報は CadData() にラインデータ、SinData() にテキストデータ
        Dim W1 As String
        Dim cnt As Integer
        Dim y As Integer
        Dim x As Integer
        ' Starts as a black pen. The floor-area pass replaces it with a coloured or grey pen, and
        ' the axis pass resets it to black.
        Dim Pen As Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Brs As SolidBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Font_size As Single = 9
        ' This 9-point font is replaced before any text is drawn: size 2500 bold for area labels
        ' and size 1000 for axis labels.
        Dim Font_yp As Font = New Font(InsatuFont, Font_size, FontStyle.Regular) '書く文字列のフォントを指定（文字サイズ）
        Dim sf As System.Drawing.StringFormat = New System.Drawing.StringFormat
        ' Only indices 1 to 4 are used, holding x1, y1, x2, y2, or just x, y for single points.
        ' Values pass through Int(Val(...)), so "1234.7" becomes 1234 and -2.5 becomes -3.
        Dim pointd(4) As Single
        Dim PROSESUCHK As Process

        ' All the checks below leave a value in PTypeChk. The gate at the "If PTypeChk = 3780268"
        ' test then decides from that value whether the method goes on to draw.
        If PTypeChk <> 1 Then

            ' Dir returns "" when the file is absent. If any one of the three executables exists,
            ' the work-file route is taken; otherwise the registry route in the Else branch is
            ' taken.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or _
                Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or _
                Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then

                ' With no work file present, PTypeChk falls to 1, which fails the drawing gate
                ' further down.
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    ' The work file is read strictly in order: a mode string first, then the value
                    ' stored in USBID, then a line converted implicitly to Date.
                    W1 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Dim dtx As Date = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each accepted mode string pairs with one process name and one PTypeChk
                    ' value. Any other string sets PTypeChk to 1.
                    If W1 = "一般壁量計算" Then
                        ' Scans every running process for the one matching this mode. The first
                        ' match decides the result, and the GoTo then skips the fallback
                        ' assignment.
                        For Each PROSESUCHK In Process.GetProcesses
                            If PROSESUCHK.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff in days must be 0 in either direction. For example,
                                ' Datechk and dtx on the same calendar day pass, while dates a day
                                ' apart give 1 and call Me.Close() instead. Close does not leave
                                ' this method, so execution carries on to the gate.
                                If Math.Abs(DateDiff("d", Datechk, dtx)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                GoTo ProcChkEnd1
                            End If
                        Next
                        ' Reached only when the loop finds no matching process.
                        PTypeChk = 1
ProcChkEnd1:
                    ElseIf W1 = "一般壁量計算Pro" Then

                        For Each PROSESUCHK In Process.GetProcesses
                            If PROSESUCHK.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, dtx)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo ProcChkEnd2
                            End If
                        Next
                        PTypeChk = 1
ProcChkEnd2:
                    ElseIf W1 = "性能表示計算" Then
                        For Each PROSESUCHK In Process.GetProcesses
                            If PROSESUCHK.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, dtx)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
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
                '以下にパスワードCHK。時間とパスワードコードから解除コードを作る必要あり

                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                ' Me.Close() does not return from here. An empty setting would then reach
                ' FromBase64String with "", which decodes to an empty array.
                If PASSWORD1 = "" Then Me.Close()
                ' The stored setting is Base64 text. It is decoded to bytes and read as UTF-8
                ' before PasswordCHK32 sees it, and text that is not valid Base64 makes
                ' FromBase64String throw.
                Dim bc1() As Byte = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bc1)

                ' Builds Time_PASSWORD1(0) from Ktsc01 to Ktsc04 in that order. Each value exactly
                ' 4 characters long adds its 2nd and 3rd characters, so "A7QZ" adds "7Q", and
                ' values of any other length add nothing.
                Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)

                Time_PASSWORD1(3) = ""

                ' Time_PASSWORD1(3) and (2) stay empty when the CurrentUser subkey named by
                ' abhKbPw cannot be opened.
                Dim Reg2 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                Reg2 = Reg2.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""

                If Reg2 Is Nothing Then
                Else
                    W = Reg2.GetValue("ProNo01")
                    ' ProNo01 to ProNo04 feed Time_PASSWORD1(3) with the same 4-character,
                    ' middle-two rule used for the Ktsc values.
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                    W = Reg2.GetValue("ProNo02")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = Reg2.GetValue("ProNo03")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = Reg2.GetValue("ProNo04")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with "-" between them,
                    ' for example "a-b-c".
                    Time_PASSWORD1(2) = Reg2.GetValue("ProNo08")
                    W = Reg2.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = Reg2.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If

                ' PTypeChk is reset to 1 before PasswordCHK32 runs. If that call leaves it
                ' unchanged, the form is closed and the gate below rejects the value.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK32()
                End If
                If PTypeChk = 1 Then Me.Close()
            End If

            ' First gate. 3780268 and 1681963370 pass straight on. 2789100, 2789200, 1986250000
            ' and 1986350000 pass only when Siyoban5 is non-empty and PrintkakuninChk9 is 42.
            ' Every other value leaves without drawing.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
            ElseIf (PTypeChk = 2789100 Or PTypeChk = 2789200 Or _
                    PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                    Siyoban5 <> "" And PrintkakuninChk9 = 42 Then
                '本来ならばこれは全てのバルク等のバルクプロジェクト番号だけにすべきだけど
                'バルク以外には描画停止とするか
            Else
                Exit Sub
            End If

            ' Only the first pair of values is checked a second time. The same sources are read
            ' again, but the registry route calls PasswordCHK31 instead of PasswordCHK32.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then

                If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or _
                   Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or _
                   Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then

                    If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        W1 = LineInput(fileNO)
                        USBID = LineInput(fileNO)

                        Dim dtx As Date = LineInput(fileNO)
                        FileClose(fileNO)

                        ' In this second pass the first two modes set 2789100 or 2789200. Neither
                        ' passes the final test, so only the third mode, or PasswordCHK31, can let
                        ' drawing continue.
                        If W1 = "一般壁量計算" Then
                            For Each PROSESUCHK In Process.GetProcesses
                                If PROSESUCHK.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, dtx)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo ProcChkEnd4
                                End If
                            Next
                            PTypeChk = 1
ProcChkEnd4:
                        ElseIf W1 = "一般壁量計算Pro" Then
                            For Each PROSESUCHK In Process.GetProcesses
                                If PROSESUCHK.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, dtx)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo ProcChkEnd5
                                End If
                            Next
                            PTypeChk = 1
ProcChkEnd5:
                        ElseIf W1 = "性能表示計算" Then
                            For Each PROSESUCHK In Process.GetProcesses
                                If PROSESUCHK.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, dtx)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo ProcChkEnd6
                                End If
                            Next
                            PTypeChk = 1
ProcChkEnd6:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If

                Else
                    '以下にパスワードCHK。時間とパスワードコードから解除コードを作る必要あり

                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    ' As in the first pass, Close does not stop the method. PTypeChk is reset to 1
                    ' after this block in any case.
                    If PASSWORD1 = "" Then Me.Close()
                    Dim bc1() As Byte = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bc1)

                    Time_PASSWORD1(0) = ""
                    W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                    If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)
                    W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                    If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                    If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                    If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)

                    Time_PASSWORD1(3) = ""

                    Dim Reg2 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                    Reg2 = Reg2.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""

                    If Reg2 Is Nothing Then
                    Else
                        W = Reg2.GetValue("ProNo01")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                        W = Reg2.GetValue("ProNo02")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        W = Reg2.GetValue("ProNo03")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        W = Reg2.GetValue("ProNo04")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        Time_PASSWORD1(2) = Reg2.GetValue("ProNo08")
                        W = Reg2.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = Reg2.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If

                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        ' PasswordCHK31 is expected to replace PTypeChk. If it stays at 1, the
                        ' Exit Sub below ends the method.
                        PasswordCHK31()
                    End If
                End If

                ' Second gate: only 3780268 or 1681963370 let the drawing code below run.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then

                Else
                    Exit Sub
                End If
            End If
        End If


        ' The floor-area pass sits inside this block as well, so a LineCount of zero draws neither
        ' walls nor floor areas.
        If LineCount <> 0 Then '壁線分を描く
            For cnt = 1 To LineCount
                ' A CadData row is used only when column 8 equals the current floor MMkai. Column
                ' 0 selects the kind: 4 for wall, 41 for brace, 6 for point. Columns 1 to 4 hold
                ' the coordinates.
                If CadData(cnt, 8) = MMkai And CadData(cnt, 0) = 4 Then '壁線
                    ' This width of 80 persists on the shared pen until the floor-area pass sets
                    ' 100.
                    Pen.Width = 80
                    For y = 1 To 4
                        pointd(y) = Int(Val(CadData(cnt, y)))
                    Next
                    g.DrawLine(Pen, pointd(1), pointd(2), pointd(3), pointd(4))
                    ' Marks each wall end with a 160-by-160 filled square centred on the endpoint.
                    ' Offsetting by 80, half the side, keeps it centred: an end at (1000, 2000)
                    ' fills from (920, 1920).
                    g.FillRectangle(Brushes.Black, pointd(1) - 80, pointd(2) - 80, 160, 160)
                    g.FillRectangle(Brushes.Black, pointd(3) - 80, pointd(4) - 80, 160, 160)

                ElseIf CadData(cnt, 8) = MMkai And CadData(cnt, 0) = 41 Then '筋交
                    For y = 1 To 4
                        pointd(y) = Int(Val(CadData(cnt, y)))
                    Next
                    ' Braces get only the two end squares and no connecting line.
                    g.FillRectangle(Brushes.Black, pointd(1) - 80, pointd(2) - 80, 160, 160)
                    g.FillRectangle(Brushes.Black, pointd(3) - 80, pointd(4) - 80, 160, 160)
                ElseIf CadData(cnt, 8) = MMkai And CadData(cnt, 0) = 6 Then '通点
                    For y = 1 To 2
                        pointd(y) = Int(Val(CadData(cnt, y)))
                    Next
                    g.FillRectangle(Brushes.Black, pointd(1) - 80, pointd(2) - 80, 160, 160)
                End If
            Next
            ' Area numbers run from 1 to YukaKukakuCount. Each area collects its type-14 lines
            ' whose column 9 equals the number and whose column 6 matches YukaKukakuHoko, so only
            ' one direction is drawn.
            For cnt = 1 To YukaKukakuCount
                '床区画を描く　今見る床区画に含まれる床線を探し、一番上、一番下、一番左、一番右を得る。

                W = ""
                ' CHKZ1 marks whether a line has been found yet for this area. The first match
                ' sets the bounding box outright and later matches widen it. If nothing matches,
                ' no label is drawn.
                Dim CHKZ1 As Integer = 0
                For y = 1 To LineCount
                    'ただ今見ている水平方向の床区画(リストデータのラベルと一致)に一致する（床番号)床線なら
                    If YukaKukakuHoko = 1 And CadData(y, 9) = cnt And _
                        CadData(y, 8) = MMkai And CadData(y, 0) = 14 And _
                        CadData(y, 6) = 1 Then '幅
                        ' The pen and brush are recreated for every matched line, in blue when
                        ' colour printing is checked, otherwise a grey pen with a black brush. The
                        ' brush left at the end of the loop is the one used for the label.
                        Pen.Dispose()
                        Brs.Dispose()
                        If Checkカラー印刷.Checked Then
                            Pen = New Pen(ColorTranslator.FromOle(RGB(51, 153, 255)))
                            Brs = New SolidBrush(ColorTranslator.FromOle(RGB(51, 153, 255)))
                        Else
                            Pen = New Pen(ColorTranslator.FromOle(RGB(128, 128, 128)))
                            Brs = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
                        End If

                        Pen.Width = 100
                        For x = 1 To 4
                            pointd(x) = Int(Val(CadData(y, x)))
                        Next
                        g.DrawLine(Pen, pointd(1), pointd(2), pointd(3), pointd(4))

                        '床線からxx,yyの値を読みx1 x2 y1 y2の内部変数を作る
                        If CHKZ1 = 0 Then
                            ' Orders each line's ends so that wxx1 is at most wxx2 and wyy1 is at
                            ' most wyy2, whichever way round the line was stored.
                            If CadData(y, 1) <= CadData(y, 3) Then
                                wxx1 = CadData(y, 1)
                                wxx2 = CadData(y, 3)
                            Else
                                wxx2 = CadData(y, 1)
                                wxx1 = CadData(y, 3)
                            End If
                            If CadData(y, 2) <= CadData(y, 4) Then
                                wyy1 = CadData(y, 2)
                                wyy2 = CadData(y, 4)
                            Else
                                wyy2 = CadData(y, 2)
                                wyy1 = CadData(y, 4)
                            End If
                            CHKZ1 = 1
                        Else
                            ' Widens the box. For example, a first line from (5000,2000) to
                            ' (3000,2000) gives x 3000–5000 and y 2000–2000. A second line from
                            ' (2000,4000) to (6000,4000) makes it x 2000–6000 and y 2000–4000.
                            If CadData(y, 1) <= CadData(y, 3) Then
                                If wxx1 > CadData(y, 1) Then wxx1 = CadData(y, 1)
                                If wxx2 < CadData(y, 3) Then wxx2 = CadData(y, 3)
                            Else
                                If wxx1 > CadData(y, 3) Then wxx1 = CadData(y, 3)
                                If wxx2 < CadData(y, 1) Then wxx2 = CadData(y, 1)
                            End If

                            If CadData(y, 2) <= CadData(y, 4) Then
                                If wyy1 > CadData(y, 2) Then wyy1 = CadData(y, 2)
                                If wyy2 < CadData(y, 4) Then wyy2 = CadData(y, 4)
                            Else
                                If wyy1 > CadData(y, 4) Then wyy1 = CadData(y, 4)
                                If wyy2 < CadData(y, 2) Then wyy2 = CadData(y, 2)
                            End If
                        End If

                        ' The label is column 5 of the last matching line, so if several lines
                        ' carry different text, the last one in CadData order wins.
                        W = CadData(y, 5)
                    ElseIf YukaKukakuHoko = 2 And CadData(y, 9) = cnt And _
                        CadData(y, 8) = MMkai And CadData(y, 0) = 14 And _
                        CadData(y, 6) = 2 Then '幅
                        ' Same steps as the direction-1 branch, applied to lines whose column 6 is
                        ' 2 when YukaKukakuHoko is 2.
                        Pen.Dispose()
                        Brs.Dispose()
                        If Checkカラー印刷.Checked Then
                            Pen = New Pen(ColorTranslator.FromOle(RGB(51, 153, 255)))
                            Brs = New SolidBrush(ColorTranslator.FromOle(RGB(51, 153, 255)))
                        Else
                            Pen = New Pen(ColorTranslator.FromOle(RGB(128, 128, 128)))
                            Brs = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
                        End If
                        Pen.Width = 100
                        For x = 1 To 4
                            pointd(x) = Int(Val(CadData(y, x)))
                        Next
                        g.DrawLine(Pen, pointd(1), pointd(2), pointd(3), pointd(4))

                        If CHKZ1 = 0 Then
                            If CadData(y, 1) <= CadData(y, 3) Then
                                wxx1 = CadData(y, 1)
                                wxx2 = CadData(y, 3)
                            Else
                                wxx2 = CadData(y, 1)
                                wxx1 = CadData(y, 3)
                            End If
                            If CadData(y, 2) <= CadData(y, 4) Then
                                wyy1 = CadData(y, 2)
                                wyy2 = CadData(y, 4)
                            Else
                                wyy2 = CadData(y, 2)
                                wyy1 = CadData(y, 4)
                            End If
                            CHKZ1 = 1
                        Else
                            If CadData(y, 1) <= CadData(y, 3) Then
                                If wxx1 > CadData(y, 1) Then wxx1 = CadData(y, 1)
                                If wxx2 < CadData(y, 3) Then wxx2 = CadData(y, 3)
                            Else
                                If wxx1 > CadData(y, 3) Then wxx1 = CadData(y, 3)
                                If wxx2 < CadData(y, 1) Then wxx2 = CadData(y, 1)
                            End If

                            If CadData(y, 2) <= CadData(y, 4) Then
                                If wyy1 > CadData(y, 2) Then wyy1 = CadData(y, 2)
                                If wyy2 < CadData(y, 4) Then wyy2 = CadData(y, 4)
                            Else
                                If wyy1 > CadData(y, 4) Then wyy1 = CadData(y, 4)
                                If wyy2 < CadData(y, 2) Then wyy2 = CadData(y, 2)
                            End If
                        End If
                        W = CadData(y, 5)
                    End If
                Next

                'pointd()とxx1 xx2 yy1 yy2から、今見てる床区画ラベルの中身の文字と中心を得、文字を置く

                If CHKZ1 <> 0 Then
                    ' Flips the Y axis so the text is not drawn upside down. The second flip below
                    ' restores the transform for later drawing, so the two calls must stay paired.
                    g.ScaleTransform(1, -1) 'X軸＆Y軸を変換.
                    ' Area labels use a large bold font of size 2500 in the drawing's own units.
                    ' The previous font is disposed first.
                    Font_size = 2500
                    Font_yp.Dispose()
                    Font_yp = New Font(InsatuFont, Font_size, FontStyle.Bold) '書く文字列のフォントを指定（文字サイズ）
                    ' The label centre is the middle of the bounding box. With the example box
                    ' above, the centre is (4000, 3000).
                    pointd(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                    pointd(2) = Int((Val(wyy1) + Val(wyy2)) / 2)

                    ' Measures within a layout width of 3000, so longer text wraps and the
                    ' measured height grows.
                    Dim MS As SizeF = g.MeasureString(W, Font_yp, 3000, sf)

                    Dim xx1 As Single = pointd(1) - Math.Round(MS.Width / 2, 0)
                    ' In the flipped system the centre's y becomes -pointd(2). Subtracting half
                    ' the height centres the text, so a centre y of 3000 and a height of 3300 give
                    ' -4650.
                    Dim yy2 As Single = -pointd(2) - Math.Round(MS.Height / 2, 0)

                    g.DrawString(W, Font_yp, Brs, xx1, yy2)
                    g.ScaleTransform(1, -1) 'X軸＆Y軸を変換.
                End If
            Next
        End If

        ' Axis labels use a size-1000 proportional font: the P-gothic face when InsatuFont is the
        ' gothic face, otherwise the P-mincho face.
        If SinCount <> 0 Then 'テキストデータがある時に描く
            Font_size = 1000
            Font_yp.Dispose()
            If InsatuFont = "ＭＳ ゴシック" Then
                Font_yp = New Font("ＭＳ Ｐゴシック", Font_size, FontStyle.Regular) '書く文字列のフォントを指定（文字サイズ）
            Else
                Font_yp = New Font("ＭＳ Ｐ明朝", Font_size, FontStyle.Regular) '書く文字列のフォントを指定（文字サイズ）
            End If
            For cnt = 1 To SinCount
                ' Column 0 of SinData selects the axis kind: 1 for an X axis placed at column 1, 2
                ' for a Y axis placed at column 2.
                If SinData(cnt, 0) = 1 Then 'X通り芯とY通り芯の印刷
                    Brs.Dispose()
                    Brs = New SolidBrush(Color.Black)
                    ' Label text is chosen in this order. The custom-name menu takes column 18,
                    ' with "0" meaning blank. The default menu gives "X" plus the number in column
                    ' 9. Otherwise XJikumei decides: 0 adds the prefix, 3 gives the bare number,
                    ' and any other value converts through JikumeiHenko.
                    If maincad.任意軸名ToolStripMenuItem.Checked Then
                        If SinData(cnt, 18) = "0" Then
                            W = ""
                        Else
                            W = SinData(cnt, 18)
                        End If
                    ElseIf maincad.デフォルトToolStripMenuItem.Checked Then
                        W = "X" & SinData(cnt, 9)
                    Else
                        If XJikumei = 0 Then
                            W = "X" & SinData(cnt, 9)
                        ElseIf XJikumei = 3 Then
                            W = SinData(cnt, 9)
                        Else
                            ' JikumeiHenko reads JikumeiHoko and JikumeiSuji and leaves its result
                            ' in JikuNameHen, so both must be set before the call. CInt throws if
                            ' column 9 is not numeric.
                            JikumeiHoko = 1
                            JikumeiSuji = CInt(SinData(cnt, 9))
                            JikumeiHenko()
                            W = JikuNameHen
                        End If
                    End If

                    g.ScaleTransform(1, -1) 'X軸＆Y軸を変換.
                    Dim MS As SizeF = g.MeasureString(W, Font_yp, 4000, sf)
                    ' Centres the label on the axis x position and places it 50 above ww_height in
                    ' the flipped system. For example, with ww_height 10000 and a text height of
                    ' 1300, the top edge is at 8650.
                    Dim xx1 As Single = Int(Val(SinData(cnt, 1))) - Math.Round(MS.Width / 2, 0)
                    Dim yy2 As Single = Int(ww_height) - Math.Round(MS.Height, 0) - 50
                    g.DrawString(W, Font_yp, Brs, xx1, yy2)
                    g.ScaleTransform(1, -1) 'X軸＆Y軸を変換.

                    ' Resets the colour left over from the floor-area pass and switches to a
                    ' width-50 dash-dot pen. The pen keeps these settings for every later axis
                    ' line.
                    Pen.Color = Color.Black

                    Pen.Width = 50
                    Pen.DashStyle = Drawing2D.DashStyle.DashDot

                    ' Axis lines run across the floor-area direction: X-axis lines are drawn only
                    ' when YukaKukakuHoko is 2. Column 10 enables a line on floor 1 and column 11
                    ' on floor 2.
                    If YukaKukakuHoko = 2 Then
                        If MMkai = 1 And SinData(cnt, 10) = 1 Then
                            pointd(1) = Int(Val(SinData(cnt, 1)))
                            ' The line spans from 800 inside -ww_height up to ww_height, so its
                            ' lower end stops short of the drawing edge.
                            pointd(2) = Int(-ww_height + 800)
                            pointd(3) = Int(Val(SinData(cnt, 1)))

                            pointd(4) = Int(ww_height)
                            g.DrawLine(Pen, pointd(1), pointd(2), pointd(3), pointd(4))
                        ElseIf MMkai = 2 And SinData(cnt, 11) = 1 Then
                            pointd(1) = Int(Val(SinData(cnt, 1)))
                            pointd(2) = Int(-ww_height + 800)
                            pointd(3) = Int(Val(SinData(cnt, 1)))

                            pointd(4) = Int(ww_height)
                            g.DrawLine(Pen, pointd(1), pointd(2), pointd(3), pointd(4))
                        End If
                    End If

                ElseIf SinData(cnt, 0) = 2 Then
                    ' Y-axis labels follow the same naming rules with the "Y" prefix, YJikumei,
                    ' and JikumeiHoko set to 2.
                    Brs.Dispose()
                    Brs = New SolidBrush(Color.Black)

                    If maincad.任意軸名ToolStripMenuItem.Checked Then
                        If SinData(cnt, 18) = "0" Then
                            W = ""
                        Else
                            W = SinData(cnt, 18)
                        End If
                    ElseIf maincad.デフォルトToolStripMenuItem.Checked Then
                        W = "Y" & SinData(cnt, 9)
                    Else
                        If YJikumei = 0 Then
                            W = "Y" & SinData(cnt, 9)
                        ElseIf YJikumei = 3 Then
                            W = SinData(cnt, 9)
                        Else
                            JikumeiHoko = 2
                            JikumeiSuji = CInt(SinData(cnt, 9))
                            JikumeiHenko()
                            W = JikuNameHen
                        End If
                    End If

                    g.ScaleTransform(1, -1) 'X軸＆Y軸を変換.
                    Dim MS As SizeF = g.MeasureString(W, Font_yp, 4000, sf)
                    ' Right-aligns the label so that it ends 150 before ww_width. For example,
                    ' with ww_width 12000 and a text width of 900, xx1 is 10950.
                    Dim xx1 As Single = Int(ww_width) - 150 - Math.Round(MS.Width, 0)
                    ' Centres the label vertically on the axis y position in the flipped system.
                    Dim yy2 As Single = -Int(Val(SinData(cnt, 2))) - Math.Round(MS.Height / 2, 0)
                    g.DrawString(W, Font_yp, Brs, xx1, yy2)
                    g.ScaleTransform(1, -1) 'X軸＆Y軸を変換.

                    Pen.Color = Color.Black

                    Pen.Width = 50
                    Pen.DashStyle = Drawing2D.DashStyle.DashDot

                    ' Y-axis lines are drawn only when YukaKukakuHoko is 1, running from -ww_width
                    ' to 800 short of ww_width, on floors enabled by column 10 or 11.
                    If YukaKukakuHoko = 1 Then
                        If MMkai = 1 And SinData(cnt, 10) = 1 Then
                            pointd(1) = Int(-ww_width)
                            pointd(2) = Int(Val(SinData(cnt, 2)))
                            pointd(3) = Int(ww_width - 800)
                            pointd(4) = Int(Val(SinData(cnt, 2)))
                            g.DrawLine(Pen, pointd(1), pointd(2), pointd(3), pointd(4))
                        ElseIf MMkai = 2 And SinData(cnt, 11) = 1 Then
                            pointd(1) = Int(-ww_width)
                            pointd(2) = Int(Val(SinData(cnt, 2)))
                            pointd(3) = Int(ww_width - 800)
                            pointd(4) = Int(Val(SinData(cnt, 2)))
                            g.DrawLine(Pen, pointd(1), pointd(2), pointd(3), pointd(4))
                        End If
                    End If

                End If

            Next
        End If

    End Sub

End Class
