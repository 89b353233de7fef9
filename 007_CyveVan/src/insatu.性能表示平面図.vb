' Draws the capacity-display floor-plan sheet for one storey: a centred title, then a seven-row,
' three-column table of quasi-load-bearing wall specifications and base wall ratios taken from
' MenZaiSeino. Drawing happens only after a gate leaves PTypeChk at an accepted value. The gate
' either reads a header work file and looks for a matching running companion process, or reads
' stored registry values and calls PasswordCHK23 or PasswordCHK33. Both routes report their result
' only through the shared field PTypeChk, which later checks read. Any rejected value jumps to
' LINE06, where the font, pen and brush are disposed.
Imports System.Drawing.Imaging
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.IO.Ports


Partial Public Class insatu
    Inherits System.Windows.Forms.Form
#Region "印刷・性能表示"
    ''' <summary>
    ''' Coordinates are in whatever page unit g already uses. The title is placed from PLeft/PTop,
    ''' while the table position comes from HeimenBairitu and PrOffsetX/PrOffsetY, independent of
    ''' PLeft/PTop.
    ''' </summary>
    Private Sub 性能表示平面図(ByVal g As Graphics)

        ' Table width: the horizontal rules run from zuX to zuX + 116, and the right border sits
        ' at the same offset.
        Const HANKEI = 116
        Dim pn3 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim i As Integer
        Dim SB3 As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FontSize3 As Single
        Dim FontStyle3 As Font
        FontSize3 = 9
        ' This 9-point font is swapped for a 12-point one for the title and then back to 9 points.
        ' Each swap disposes the previous Font first, so the single Dispose at LINE06 frees the
        ' last one on both the drawing path and the early jump.
        FontStyle3 = New Font(InsatuFont, FontSize3, FontStyle.Regular)
        '
        Dim strF As New StringFormat()
        Dim aryP(4) As Single
        Dim xx As Single
        Dim yy As Single
        Dim msize As SizeF
        Dim ss As String = ""
        ' Declared without a type, so the arithmetic on them below is late-bound on whatever
        ' number the placement branch stores.
        Dim zuX
        Dim zuY

        ' When PTypeChk already equals 1, this whole block is skipped, including every jump to
        ' LINE06, and the sheet is drawn.
        If PTypeChk <> 1 Then           '印刷対象
            ' If any one of the three companion executables sits in the startup folder, the
            ' work-file route is used; otherwise the registry route at the Else below.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                ' The work file is read as three lines in fixed order: model name, a value kept in
                ' USBID, and a date. CDate throws if the third line cannot be parsed as a date.
                If Dir(TempPath & "ka5work.DAT") <> "" Then             'ヘッダーファイルあり
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    Dim pmodel As String = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Dim paYear As Date = CDate(LineInput(fileNO))
                    FileClose(fileNO)
                    ' For each known model name, one specific process name is searched. On a match
                    ' whose file date is on the same calendar day as Datechk, the model's code
                    ' goes into PTypeChk and the GoTo skips the fallback to 1.
                    If pmodel = "一般壁量計算" Then     '一般壁量計算
                        For Each pProcess As Process In Process.GetProcesses()
                            If pProcess.ProcessName = "Ka5HspCk1" Then      '一般壁量
                                ' DateDiff with "d" counts day boundaries, so < 1 means a
                                ' difference of exactly 0. For example, 23:59 and 00:01 the next
                                ' day give 1 and fail.
                                If Math.Abs(DateDiff("d", Datechk, paYear)) < 1 Then
                                    PTypeChk = 2789100
                                    GoTo LINE00
                                Else
                                    ' Close does not leave this method: execution jumps past the
                                    ' fallback, and PTypeChk keeps its previous value.
                                    Me.Close()
                                    GoTo LINE00
                                End If
                            End If
                        Next
                        ' Reached only when no running process has the wanted name.
                        PTypeChk = 1        '強制終了
LINE00:
                    ElseIf pmodel = "一般壁量計算Pro" Then     '一般壁量計算
                        For Each pProcess As Process In Process.GetProcesses()
                            If pProcess.ProcessName = "Ka5HspCk3" Then      '一般壁量PRO
                                If Math.Abs(DateDiff("d", Datechk, paYear)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo LINE01
                                Else
                                    Me.Close()
                                    GoTo LINE01
                                End If
                            End If
                        Next
                        PTypeChk = 1        '強制終了
LINE01:
                    ElseIf pmodel = "性能表示計算" Then     '性能表示計算
                        For Each pProcess As Process In Process.GetProcesses()
                            If pProcess.ProcessName = "Ka5HspCk2" Then      '性能表示計算
                                If Math.Abs(DateDiff("d", Datechk, paYear)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo LINE02
                                Else
                                    Me.Close()
                                    GoTo LINE02
                                End If
                            End If
                        Next
                        PTypeChk = 1        '強制終了
LINE02:
                    Else
                        ' A model name other than the three known ones also ends with PTypeChk =
                        ' 1.
                        PTypeChk = 1        '強制終了
                    End If
                Else
                    ' No work file present ends with PTypeChk = 1.
                    PTypeChk = 1        '強制終了
                End If
            Else
                ' Close on an empty value does not stop this method, so the Base64 decode below
                ' still runs. A value that is not valid Base64 throws there.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim at() As Byte = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(at)
                '
                Time_PASSWORD1(0) = ""
                ' Each of the four settings adds its middle two characters only when it is exactly
                ' four characters long. For example, "x12y" adds "12". Other lengths are skipped
                ' silently, so the result can hold 0 to 8 characters.
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Mid(W, 2, 2)        '月日
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)        '年
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)        '時間
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)        '時間
                End If
                '
                Dim regkey As RegistryKey
                ' Same extraction from the current-user subkey abhKbPw into Time_PASSWORD1(3). If
                ' the subkey is missing, both (3) and (2) stay empty.
                Time_PASSWORD1(3) = ""
                regkey = Registry.CurrentUser
                regkey = regkey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If regkey Is Nothing Then
                Else
                    W = regkey.GetValue("ProNo01")
                    If Len(W) = 4 Then                      'プログラム起動時間
                        Time_PASSWORD1(3) = Mid(W, 2, 2)        '月日
                    End If
                    W = regkey.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)        '年
                    End If
                    W = regkey.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)        '時間
                    End If
                    W = regkey.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)        '時間
                    End If
                    Time_PASSWORD1(2) = regkey.GetValue("ProNo08")          'プログラムID
                    W = regkey.GetValue("ProNo09")                          'プログラムID
                    ' Time_PASSWORD1(2) becomes the three values ProNo08, ProNo09 and ProNo10
                    ' joined by hyphens, e.g. "A-B-C".
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = regkey.GetValue("ProNo10")                          'プログラムID
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' Reset so that only PasswordCHK23 can leave a value other than 1; PTypeChk is
                ' read right after the call.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK23()        '２又は３プログラム使用
                End If
                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If
            ' First gate. The codes 3780268 and 1681963370 continue to the second check below. The
            ' four other codes pass only when Siyoban5 is non-empty and PrintkakuninChk9 = 42.
            ' Anything else, including 1, skips drawing.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
                '印刷データあり
            ElseIf (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And Siyoban5 <> "" And PrintkakuninChk9 = 42 Then
                '印刷データあり
            Else
                GoTo LINE06
            End If

            ' The same check is repeated for the first two codes, except that its registry route
            ' calls PasswordCHK33. A work-file match that stores 2789100 or 2789200 here is then
            ' rejected at the test after this block.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                    If Dir(TempPath & "ka5work.DAT") <> "" Then             'ヘッダーファイルあり
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        Dim pmodel As String = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        Dim paYear As Date = CDate(LineInput(fileNO))
                        FileClose(fileNO)
                        If pmodel = "一般壁量計算" Then     '一般壁量計算
                            For Each pProcess As Process In Process.GetProcesses()
                                If pProcess.ProcessName = "Ka5HspCk1" Then      '一般壁量
                                    If Math.Abs(DateDiff("d", Datechk, paYear)) < 1 Then
                                        PTypeChk = 2789100
                                        GoTo LINE03
                                    Else
                                        Me.Close()
                                        GoTo LINE03
                                    End If
                                End If
                            Next
                            PTypeChk = 1        '強制終了
LINE03:
                        ElseIf pmodel = "一般壁量計算Pro" Then     '一般壁量計算
                            For Each pProcess As Process In Process.GetProcesses()
                                If pProcess.ProcessName = "Ka5HspCk3" Then      '一般壁量PRO
                                    If Math.Abs(DateDiff("d", Datechk, paYear)) < 1 Then
                                        PTypeChk = 2789200
                                        GoTo LINE04
                                    Else
                                        Me.Close()
                                        GoTo LINE04
                                    End If
                                End If
                            Next
                            PTypeChk = 1        '強制終了
LINE04:
                        ElseIf pmodel = "性能表示計算" Then     '性能表示計算
                            For Each pProcess As Process In Process.GetProcesses()
                                If pProcess.ProcessName = "Ka5HspCk2" Then      '性能表示計算
                                    If Math.Abs(DateDiff("d", Datechk, paYear)) < 1 Then
                                        PTypeChk = 3780268
                                        GoTo LINE05
                                    Else
                                        Me.Close()
                                        GoTo LINE05
                                    End If
                                End If
                            Next
                            PTypeChk = 1        '強制終了
LINE05:
                        Else
                            PTypeChk = 1        '強制終了
                        End If
                    Else
                        PTypeChk = 1        '強制終了
                    End If
                Else
                    ' Identical to the first registry route up to the call at its end.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim at() As Byte = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(at)
                    '
                    Time_PASSWORD1(0) = ""
                    W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Mid(W, 2, 2)        '月日
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)        '年
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)        '時間
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)        '時間
                    End If
                    '
                    Dim regkey As RegistryKey
                    Time_PASSWORD1(3) = ""
                    regkey = Registry.CurrentUser
                    regkey = regkey.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If regkey Is Nothing Then
                    Else
                        W = regkey.GetValue("ProNo01")
                        If Len(W) = 4 Then                      'プログラム起動時間
                            Time_PASSWORD1(3) = Mid(W, 2, 2)        '月日
                        End If
                        W = regkey.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)        '年
                        End If
                        W = regkey.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)        '時間
                        End If
                        W = regkey.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)        '時間
                        End If
                        Time_PASSWORD1(2) = regkey.GetValue("ProNo08")          'プログラムID
                        W = regkey.GetValue("ProNo09")                          'プログラムID
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = regkey.GetValue("ProNo10")                          'プログラムID
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then         '３がUSBキーを使けてないプログラム
                        Call PasswordCHK33()
                    End If
                End If
                ' After the repeat, only these two codes let drawing go on.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then     '３がUSBキーを使けてないプログラム
                Else
                    GoTo LINE06
                End If
            End If
        End If

        ''印刷データあり

        '見だし
        FontSize3 = 12.0#
        FontStyle3.Dispose()
        FontStyle3 = New Font(InsatuFont, FontSize3, FontStyle.Regular)
        ' If MMkai is neither 1 nor 2, W is not set here, and the title shows whatever W last
        ' held.
        If MMkai = 1 Then
            W = "１階 準耐力壁等配置平面図"
        End If
        If MMkai = 2 Then
            W = "２階 準耐力壁等配置平面図"
        End If
        msize = g.MeasureString(W, FontStyle3, 1000, strF)
        ' Centres the title across a width of 170. For example, a measured width of 60 gives PLeft
        ' + 55.
        xx = PLeft + Math.Round(((170 - msize.Width) / 2), 0)
        yy = PTop + 2
        g.DrawString(W, FontStyle3, Brushes.Black, xx, yy)

        '項目部分
        FontSize3 = 9
        FontStyle3.Dispose()
        FontStyle3 = New Font(InsatuFont, FontSize3, FontStyle.Regular)
        '平面図部分
        pn3.Width = 0.1          'ボールペン
        ' HeimenBairitu = 1 puts the table at base point (47, 225); any other value puts it at
        ' (265, 8). Offsets up to 5 are subtracted; larger ones are capped. For example, PrOffsetX
        ' = 3 gives zuX = 44, while 8 gives 42, the same as 5.
        If HeimenBairitu = 1 Then           '左上図
            If PrOffsetX <= 5 Then
                zuX = 47 - PrOffsetX    '元平面図start  x
            Else
                zuX = 42    '元平面図start  x
            End If
            If PrOffsetY <= 5 Then
                zuY = 225 - PrOffsetY    '元平面図start  y
            Else
                zuY = 220    '元平面図start  y
            End If
        Else
            If PrOffsetX <= 5 Then
                zuX = 265 - PrOffsetX    '元平面図start  x
            Else
                zuX = 260    '元平面図start  x
            End If
            If PrOffsetY <= 5 Then
                zuY = 8 - PrOffsetY    '元平面図start  y
            Else
                zuY = 3    '元平面図start  y
            End If
        End If
        ' Eight rules spaced 5 apart make seven rows from zuY to zuY + 35. The verticals at
        ' offsets 0, 17, 91 and 116 form the code, specification and ratio columns.
        For i = 0 To 7
            g.DrawLine(pn3, zuX, zuY + (i * 5), zuX + HANKEI, zuY + (i * 5))
        Next
        'ｙ軸
        g.DrawLine(pn3, zuX, zuY, zuX, zuY + 35)
        '枠部
        g.DrawLine(pn3, zuX + 17, zuY, zuX + 17, zuY + 35)
        '枠部
        g.DrawLine(pn3, zuX + 91, zuY, zuX + 91, zuY + 35)
        '枠部
        g.DrawLine(pn3, zuX + HANKEI, zuY, zuX + HANKEI, zuY + 35)
        ' Row labels are centred horizontally at zuX + 9. Every cell's text is centred vertically
        ' on zuY + 3 + 5·i.
        For i = 0 To 6
            If i = 0 Then W = "符号"
            If i = 1 Then W = "①"
            If i = 2 Then W = "②"
            If i = 3 Then W = "③"
            If i = 4 Then W = "④"
            If i = 5 Then W = "⑤"
            If i = 6 Then W = "⑥"
            msize = g.MeasureString(W, FontStyle3, 2000, strF)
            xx = zuX + 9 - Math.Round(msize.Width / 2, 0)
            yy = zuY + 3 + (i * 5) - Math.Round(msize.Height / 2, 0)
            g.DrawString(W, FontStyle3, Brushes.Black, xx, yy)
        Next
        ' Rows 1–5 show the names in MenZaiSeino(0..4, 0), left-aligned at zuX + 20.
        For i = 0 To 6
            If i = 0 Then W = "準耐力壁等の仕様"
            If i = 1 Then W = MenZaiSeino(0, 0)
            If i = 2 Then W = MenZaiSeino(1, 0)
            If i = 3 Then W = MenZaiSeino(2, 0)
            If i = 4 Then W = MenZaiSeino(3, 0)
            If i = 5 Then W = MenZaiSeino(4, 0)
            ' Row 6 turns the combination code in MenZaiSeino(5, 0) into a pair label, e.g. "24"
            ' gives "② + ④". Any other code leaves the cell blank.
            If i = 6 Then
                W = ""
                If MenZaiSeino(5, 0) = "13" Then W = "① + ③"
                If MenZaiSeino(5, 0) = "14" Then W = "① + ④"
                If MenZaiSeino(5, 0) = "15" Then W = "① + ⑤"
                If MenZaiSeino(5, 0) = "23" Then W = "② + ③"
                If MenZaiSeino(5, 0) = "24" Then W = "② + ④"
                If MenZaiSeino(5, 0) = "25" Then W = "② + ⑤"
            End If
            msize = g.MeasureString(W, FontStyle3, 2000, strF)
            xx = zuX + 20
            yy = zuY + 3 + (i * 5) - Math.Round(msize.Height / 2, 0)
            g.DrawString(W, FontStyle3, Brushes.Black, xx, yy)
        Next
        ' A ratio cell is blank when the name in column 0 of the same MenZaiSeino row is empty.
        ' Otherwise column 1 is shown with two decimals, e.g. 2.5 gives "2.50".
        For i = 0 To 6
            If i = 0 Then W = "基準壁倍率"
            If i = 1 Then
                ss = MenZaiSeino(0, 0)
                If ss = "" Then
                    W = ""
                Else
                    W = Format(MenZaiSeino(0, 1), "0.00")
                End If
            End If
            If i = 2 Then
                ss = MenZaiSeino(1, 0)
                If ss = "" Then
                    W = ""
                Else
                    W = Format(MenZaiSeino(1, 1), "0.00")
                End If
            End If
            If i = 3 Then
                ss = MenZaiSeino(2, 0)
                If ss = "" Then
                    W = ""
                Else
                    W = Format(MenZaiSeino(2, 1), "0.00")
                End If
            End If
            If i = 4 Then
                ss = MenZaiSeino(3, 0)
                If ss = "" Then
                    W = ""
                Else
                    W = Format(MenZaiSeino(3, 1), "0.00")
                End If
            End If
            If i = 5 Then
                ss = MenZaiSeino(4, 0)
                If ss = "" Then
                    W = ""
                Else
                    W = Format(MenZaiSeino(4, 1), "0.00")
                End If
            End If
            If i = 6 Then
                ss = MenZaiSeino(5, 0)
                If ss = "" Then
                    W = ""
                Else
                    W = Format(MenZaiSeino(5, 1), "0.00")
                End If
            End If
            msize = g.MeasureString(W, FontStyle3, 3000, strF)
            ' The header is centred on zuX + 104 and the values on zuX + 107. Both centre points
            ' fall inside the last column (91 to 116).
            If i = 0 Then
                xx = zuX + 104 - Math.Round(msize.Width / 2, 0)
            Else
                xx = zuX + 107 - Math.Round(msize.Width / 2, 0)
            End If
            yy = zuY + 3 + (i * 5) - Math.Round(msize.Height / 2, 0)
            g.DrawString(W, FontStyle3, Brushes.Black, xx, yy)
        Next

        '外
LINE06:
        ' Reached both after drawing and from every rejecting GoTo, so the objects created at the
        ' top are disposed on each path that reaches the end of the method.
        FontStyle3.Dispose()
        pn3.Dispose()
        SB3.Dispose()
    End Sub
#End Region
End Class
