' Draws one floor's joint-hardware table onto a print page, after a gate that checks the working
' environment and may close the form. Columns are X-axis positions and rows are Y-axis positions,
' and each cell shows a code, an N-value, grey shading, an inner frame or a cross. When there are
' 26 or more columns, the method loops back through NEXTPrint to draw a second half-table, but
' only if it fits on the page. It then draws a hardware summary strip and repeats the gate. All
' layout state (InjiTop, PrintSetugo, PrintSetugoKaisi, PrintSetugoChk, the scale factors) lives
' in shared fields that later calls read and change, and any runtime error jumps to a handler that
' stamps "Print Error" on the page.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' g is the page surface, and every coordinate below is in its page units. The table body is
    ''' always laid out 165 units wide from PLeft, and 250 is used as the lowest y a second block
    ''' may reach. MMkai selects floor 1 or floor 2 data.
    ''' </summary>
    Private Sub 接合金物一覧表(ByVal g As Graphics)
        Dim i As Integer, j As Integer
        ' Only indices 1 to 4 are used, as x1, y1, x2, y2 for lines or as x, y, width, height for
        ' rectangles.
        Dim xa(4) As Single
        Dim pn As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FSize As Single = 9
        Dim fc As New Font(InsatuFont, FSize, FontStyle.Regular)
        Dim bc As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Strs As New StringFormat
        Dim SIZE As SizeF
        Dim kk As Integer, k As Integer, I1 As Integer, I2 As Integer
        Dim In1 As String, File_time As Date
        Dim pw As Single, ph As Single
        Dim PData As System.Diagnostics.Process
        ' Pkansi starts False so the legend is drawn above the first block, and it is set True
        ' before looping back so a second block has no legend. PCHK is tested later to skip the
        ' summary strip.
        Dim PCHK As Object = 0, Pkansi As Boolean = False
        Dim pwBytes() As Byte
        Dim regKey As Microsoft.Win32.RegistryKey
        ' Any runtime error from here on jumps to _1100. That includes a bad date in the work
        ' file, a non-Base64 registry value or an out-of-range array index, and the handler stamps
        ' an error banner instead of the table.
        On Error GoTo _1100
        ' The gate runs whenever PTypeChk is not already 1. A result of 1 means the check failed,
        ' and every failing path calls Me.Close.
        If PTypeChk <> 1 Then
            ' The path taken depends on whether any of the three helper executables sits beside
            ' the application. If one does, the work file and running processes are checked. If
            ' none does, an encoded registry value is checked instead.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                ' The work file holds three lines in this order: a mode label, the USBID value and
                ' a timestamp. If the file is missing, PTypeChk becomes 1.
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    In1 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ' CDate throws when the third line is not a date, and that sends control to
                    ' the error handler.
                    File_time = CDate(LineInput(fileNO))
                    FileClose(fileNO)
                    ' The mode label decides which helper process must be running. If no process
                    ' with that name is found, the loop ends and PTypeChk becomes 1.
                    If In1 = "一般壁量計算" Then
                        For Each PData In System.Diagnostics.Process.GetProcesses
                            If PData.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries, so only a
                                ' timestamp on the same day as Datechk gives 0. For example, 23:59
                                ' and 00:01 of the next day differ by 1 and fail. On failure,
                                ' Me.Close is called but PTypeChk is left as it was.
                                If Math.Abs(DateDiff("d", Datechk, File_time)) < 1 Then
                                    PTypeChk = 2789100
                                    GoTo _200
                                End If
                                ' Me.Close does not leave this method. Execution continues at the
                                ' label and then on into drawing.
                                Me.Close()
                                GoTo _200
                            End If
                        Next
                        PTypeChk = 1
_200:
                    ElseIf In1 = "一般壁量計算Pro" Then
                        For Each PData In System.Diagnostics.Process.GetProcesses
                            If PData.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, File_time)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo _210
                                End If
                                Me.Close()
                                GoTo _210
                            End If
                        Next
                        PTypeChk = 1
_210:
                    ElseIf In1 = "性能表示計算" Then
                        For Each PData In System.Diagnostics.Process.GetProcesses
                            If PData.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, File_time)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo _220
                                End If
                                Me.Close()
                                GoTo _220
                            End If
                        Next
                        PTypeChk = 1
_220:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' Registry path: the stored value is Base64 text that decodes to a UTF-8 string.
                ' An empty value closes the form and decodes to an empty string, while text that
                ' is not Base64 raises an error that goes to _1100.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                pwBytes = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(pwBytes)
                Time_PASSWORD1(0) = ""
                ' Time_PASSWORD1(0) is built by joining characters 2 and 3 of each of the four
                ' Ktsc settings, skipping any setting that is not exactly 4 characters. For
                ' example, "a12b" adds "12", so four valid settings give 8 characters.
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                Time_PASSWORD1(3) = ""
                ' The HKCU subkey named by abhKbPw is opened read-only. If it is absent, regKey is
                ' Nothing and both Time_PASSWORD1(2) and Time_PASSWORD1(3) stay empty.
                regKey = Microsoft.Win32.Registry.CurrentUser
                regKey = regKey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If regKey IsNot Nothing Then
                    ' ProNo01 to ProNo04 are sliced the same way as the Ktsc settings, taking the
                    ' middle two of four characters from each into Time_PASSWORD1(3).
                    W = CStr(regKey.GetValue("ProNo01"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = CStr(regKey.GetValue("ProNo02"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(regKey.GetValue("ProNo03"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(regKey.GetValue("ProNo04"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens. For
                    ' example, "A", "B" and "C" give "A-B-C", and missing values leave empty parts
                    ' such as "A--".
                    Time_PASSWORD1(2) = CStr(regKey.GetValue("ProNo08"))
                    W = CStr(regKey.GetValue("ProNo09"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = CStr(regKey.GetValue("ProNo10"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' PTypeChk is preset to the failing value 1. It stays 1 unless PasswordCHK17
                ' changes this shared field, and the test right after closes the form when it is
                ' still 1.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK17()
                End If
                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If
            ' This second test covers the work-file path, where the mode branches leave PTypeChk
            ' at 1 when no matching process was found.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If
        ' PrinterEndChk False means another half-table may still follow. The paging branches below
        ' set it True once the last block is being drawn.
        PrinterEndChk = False
        FSize = 12
        fc.Dispose()
        fc = New Font(InsatuFont, FSize, FontStyle.Regular)
        W = "接 合 部 一 覧 表"
        SIZE = g.MeasureString(W, fc, 3000, Strs)                         '文字の大きさを求める
        ' The title is centred over the 165-unit table: PLeft plus half of the space left beside
        ' the measured text.
        pw = PLeft + ((165 - SIZE.Width) / 2)                       '文字の左始点位置
        ph = PTop + 2                                               '文字のtop位置
        g.DrawString(W, fc, Brushes.Black, pw, ph)                  '文字書込み
        FSize = 9
        fc.Dispose()
        fc = New Font(InsatuFont, FSize, FontStyle.Regular)
        ' InjiTop is the running vertical cursor. Each drawing step moves it down, and later
        ' blocks and the summary start from where it stops.
        InjiTop = PTop + 6
' NEXTPrint is re-entered once, with Pkansi True, to draw the second half of a wide table under
' the first.
NEXTPrint:
        ' PrintSetugo is reset to the full column count on every pass, so the branches below
        ' depend on PrintSetugoChk to know which half is being drawn.
        PrintSetugo = CInt(HyoList1Count)
        If PrintSetugo < 26 And PrintSetugoChk = 0 Then
            PrintSetugoKaisi = 0
            PrinterEndChk = True
        ElseIf PrintSetugo >= 26 And PrintSetugoChk = 0 Then
            PrintSetugo = Fix(PrintSetugo / 2 + 0.6)
            PrintSetugoKaisi = 0
            PrintSetugoChk = 1
        ElseIf PrintSetugo >= 26 And PrintSetugo < 51 And PrintSetugoChk = 1 Then
            PrinterEndChk = True
            PrintSetugoChk = 0
            PrintSetugoKaisi = Fix(PrintSetugo / 2 + 0.6)
            TateLine = Fix(PrintSetugo / 2 + 0.6)
            YokoBairitu = 165 / (15 + 15 * TateLine)
            GoTo _50
        End If
        ' The horizontal scale fits the label column plus one 15-unit column per axis into 165. Up
        ' to 10 columns keep scale 1 (11 × 15 = 165). For 20 columns the scale is 165/315 ≈ 0.524,
        ' and for 25 or more it is fixed at 165/390 for 25 columns.
        If PrintSetugo < 11 Then
            TateLine = 10
            YokoBairitu = 1
        ElseIf PrintSetugo < 26 Then
            TateLine = PrintSetugo
            YokoBairitu = 165 / (15 + 15 * PrintSetugo)
        ElseIf PrintSetugo >= 26 Then
            TateLine = 25
            YokoBairitu = 0.4230769230769231
        End If
_50:
        ' Rows are 10 units tall and must fit in 220 units. For example, 30 rows give a vertical
        ' scale of 220/300 ≈ 0.733, while 22 or fewer rows keep 1.
        If (HyoList2Count * 10) <= 220 Then
            TateBairitu = 1
        Else
            TateBairitu = 220 / (HyoList2Count * 10)
        End If
        ' HyoBairitu takes the smaller of the two scales. It is used only to shrink the cell font,
        ' so text never outgrows the tighter direction.
        If YokoBairitu > TateBairitu Then
            HyoBairitu = TateBairitu
        Else
            HyoBairitu = YokoBairitu
        End If
        InjiTop = InjiTop + 8
        If Pkansi = False Then
            If MMkai = 1 Then           '表３のシリアルコード番号
                W = "*"
                ' The height of "*" is measured once as a line height, so each legend line can be
                ' centred vertically on InjiTop.
                SIZE = g.MeasureString(W, fc, 2000, Strs)                         '文字の大きさを求める
                If KanaKanriCHK = True Then
                    If Kaidate = 0 Then
                        W = "１階柱　　上段：表三の符号　　下段：柱Ｎ値"
                    Else
                        W = "１階柱　　上段：表三の符号　　下段：柱Ｎ値　　　 *：２階からの補正"
                    End If
                Else
                    If Kaidate = 0 Then
                        W = "１階柱　　上　段：金物符号　　下段：柱Ｎ値"
                    Else
                        W = "１階柱　　上　段：金物符号　　下段：柱Ｎ値　　　 *：２階からの補正"
                    End If
                End If
                pw = PLeft + 10                                                                 '文字の左始点位置
                ph = InjiTop - (SIZE.Height / 2)                                                '文字のtop位置
                g.DrawString(W, fc, Brushes.Black, pw, ph)                                      '文字書込み
                Dim Ryo1 As Integer = 0, Ryo2 As Integer = 0
                ' CadData rows with type 9 turn on the double-frame legend text, and type 8 rows
                ' turn on the grey legend text. When neither type appears, the second legend line
                ' is skipped.
                For kk = 1 To LineCount
                    If CadData(kk, 0) = 9 Then
                        Ryo1 = 1
                    ElseIf CadData(kk, 0) = 8 Then
                        Ryo2 = 1
                    End If
                Next kk
                If Ryo1 = 1 And Ryo2 = 1 Then
                    ' On floor 1 the grey text appears only for Kaidate 1, which matches the grey
                    ' fill below being drawn only when Kaidate is 1.
                    If Kaidate = 0 Then
                        If KanaNyurokuChk1 = True Then
                            W = "　　　　　出隅柱：２重枠　　　×：ホールダウン金物　 @：入力による補正値"
                        Else
                            W = "　　　　　出隅柱：２重枠　　　×：ホールダウン金物"
                        End If
                    ElseIf Kaidate = 1 Then
                        If KanaNyurokuChk1 = True Then
                            W = "　　　　　通し柱：グレー色　　出隅柱：２重枠　　×：ホールダウン金物　 @：入力による補正値"
                        Else
                            W = "　　　　　通し柱：グレー色　　出隅柱：２重枠　　×：ホールダウン金物"
                        End If
                    End If
                ElseIf Ryo1 = 1 And Ryo2 = 0 Then
                    If KanaNyurokuChk1 = True Then
                        W = "　　　　　出隅柱：２重枠　　　×：ホールダウン金物　 @：入力による補正値"
                    Else
                        W = "　　　　　出隅柱：２重枠　　　×：ホールダウン金物"
                    End If
                ElseIf Ryo1 = 0 And Ryo2 = 1 Then
                    If KanaNyurokuChk1 = True Then
                        W = "　　　　　通し柱：グレー色　　×：ホールダウン金物　 @：入力による補正値"
                    Else
                        W = "　　　　　通し柱：グレー色　　×：ホールダウン金物"
                    End If
                Else
                    GoTo _700
                End If
                InjiTop = InjiTop + 4
                pw = PLeft + 10                                                                                                     '文字の左始点位置
                ph = InjiTop - (SIZE.Height / 2)                                                                                    '文字のtop位置
                g.DrawString(W, fc, Brushes.Black, pw, ph)                  '文字書込み
            ElseIf MMkai = 2 Then
                W = "*"
                SIZE = g.MeasureString(W, fc, 2000, Strs)                         '文字の大きさを求める
                If KanaKanriCHK = True Then
                    W = "２階柱　　上段：表三の符号　　下段：柱Ｎ値"
                Else
                    W = "２階柱　　上　段：金物符号　　下段：柱Ｎ値"
                End If
                pw = PLeft + 10                                                                 '文字の左始点位置
                ph = InjiTop - (SIZE.Height / 2)                                                '文字のtop位置
                g.DrawString(W, fc, Brushes.Black, pw, ph)       '文字書込み
                Dim Ryo1 As Integer = 0, Ryo2 As Integer = 0
                For kk = 1 To LineCount
                    If CadData(kk, 0) = 9 Then
                        Ryo1 = 1
                    ElseIf CadData(kk, 0) = 8 Then
                        Ryo2 = 1
                    End If
                Next kk
                If Ryo1 = 1 And Ryo2 = 1 Then
                    If KanaNyurokuChk2 = True Then
                        W = "　　　　　通し柱：グレー色　　出隅柱：２重枠　　×：ホールダウン金物　 @：入力による補正値"
                    Else
                        W = "　　　　　通し柱：グレー色　　出隅柱：２重枠　　×：ホールダウン金物"
                    End If
                ElseIf Ryo1 = 1 And Ryo2 = 0 Then
                    If KanaNyurokuChk2 = True Then
                        W = "　　　　　出隅柱：２重枠　　×：ホールダウン金物　 @：入力による補正値"
                    Else
                        W = "　　　　　出隅柱：２重枠　　×：ホールダウン金物"
                    End If
                ElseIf Ryo1 = 0 And Ryo2 = 1 Then
                    If KanaNyurokuChk2 = True Then
                        W = "　　　　　通し柱：グレー色　　×：ホールダウン金物　 @：入力による補正値"
                    Else
                        W = "　　　　　通し柱：グレー色　　×：ホールダウン金物"
                    End If
                Else
                    GoTo _700
                End If
                InjiTop = InjiTop + 4
                pw = PLeft + 10                                                                                                     '文字の左始点位置
                ph = InjiTop - (SIZE.Height / 2)                                                                                    '文字のtop位置
                g.DrawString(W, fc, Brushes.Black, pw, ph)                  '文字書込み
            End If
_700:
            InjiTop = InjiTop + 3
        End If
_1000:
        ' InjiWW1 records the top of the grid so that the vertical rules drawn at the end can span
        ' the whole block.
        InjiWW1 = InjiTop
        pn.Width = 0.1
        ' Cell text uses 9 points times HyoBairitu. For example, a scale of 0.647 gives about 5.8
        ' points.
        FSize = 9 * HyoBairitu
        fc.Dispose()
        fc = New Font(InsatuFont, FSize, FontStyle.Regular)
        ' Grey fill marks cells whose ToshiHasira entry is "有". Column I1 starts at (I1 -
        ' PrintSetugoKaisi) × 15 × scale from PLeft, so the first 15 × scale is left for the row
        ' labels. Rows start 6 units below the grid top, under the header row.
        If Kaidate = 1 Then
            For I1 = 1 + PrintSetugoKaisi To PrintSetugo
                For I2 = 1 To HyoList2Count
                    If ToshiHasira(I1, I2) = "有" Then
                        bc.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
                        xa(1) = PLeft + ((I1 - PrintSetugoKaisi) * 15 * YokoBairitu)                     '始点位置ｘ
                        xa(2) = InjiTop + 6 + ((I2 - 1) * 10 * TateBairitu)                             '始点位置ｙ
                        xa(3) = 15 * YokoBairitu                                                        '長さｘ
                        xa(4) = 10 * TateBairitu                                                        '長さｙ
                        g.FillRectangle(bc, xa(1), xa(2), xa(3), xa(4))                                 '四角書込
                    End If
                Next I2
            Next I1
        End If
        ' The inner frame is inset one scaled unit from the cell edges: it starts at 16 instead of
        ' 15 and is 13 wide instead of 15, and it starts at 7 instead of 6 and is 8 tall instead
        ' of 10. Together with the cell border this reads as a double frame.
        If MMkai = 1 Then
            For I1 = 1 + PrintSetugoKaisi To PrintSetugo
                For I2 = 1 To HyoList2Count
                    If SumiHashira1(I1, I2) = "有" Then
                        pn.Color = Color.Black
                        xa(1) = PLeft + (16 * YokoBairitu) + ((I1 - PrintSetugoKaisi - 1) * 15 * YokoBairitu)           '四角始点位置ｘ
                        xa(2) = InjiTop + 7 + ((I2 - 1) * 10 * TateBairitu)                                             '四角始点位置ｙ
                        xa(3) = 13 * YokoBairitu                                                                        '四角の長さｘ
                        xa(4) = 8 * TateBairitu                                                                         '四角の長さｙ
                        g.DrawRectangle(pn, xa(1), xa(2), xa(3), xa(4))                                                 '四角書込
                    End If
                Next I2
            Next I1
        ElseIf MMkai = 2 Then
            For I1 = 1 + PrintSetugoKaisi To PrintSetugo
                For I2 = 1 To HyoList2Count
                    If SumiHashira2(I1, I2) = "有" Then
                        pn.Color = Color.Black
                        xa(1) = PLeft + (16 * YokoBairitu) + ((I1 - PrintSetugoKaisi - 1) * 15 * YokoBairitu)           '四角始点位置ｘ
                        xa(2) = InjiTop + 7 + ((I2 - 1) * 10 * TateBairitu)                                             '四角始点位置ｙ
                        xa(3) = 13 * YokoBairitu                                                                        '四角の長さｘ
                        xa(4) = 8 * TateBairitu                                                                         '四角の長さｙ
                        g.DrawRectangle(pn, xa(1), xa(2), xa(3), xa(4))                                                 '四角書込
                    End If
                Next I2
            Next I1
        End If
        If MMkai = 1 Then                                                                       '表三が必要と判断された接合部のチェックを出力する
            For I1 = 1 To 50
                For I2 = 1 To 50
                    ' Values at indices 2 to 51 of both result tables are truncated in place to
                    ' two decimals. For example, 3.789 × 100 = 378.9, Fix gives 378 and the stored
                    ' value is 3.78. Repeating this on the second pass leaves the values
                    ' unchanged.
                    SetugoKekka1(I1 + 1, I2 + 1) = Fix(Val(SetugoKekka1(I1 + 1, I2 + 1)) * 100) / 100
                    SetugoKekka2(I1 + 1, I2 + 1) = Fix(Val(SetugoKekka2(I1 + 1, I2 + 1)) * 100) / 100
                Next I2
            Next I1
            ' A cell gets a cross when its value falls in any enabled HDhyojiChk band: 0 is (1.6,
            ' 1.8], 1 is (1.8, 2.8], 2 is (2.8, 3.7], 3 is (3.7, 4.7], 4 is (4.7, 5.6] and 5 is
            ' above 5.6. Upper bounds are inclusive, so 2.80 falls in band 1, not band 2.
            For I1 = 1 + PrintSetugoKaisi To PrintSetugo
                For I2 = 1 To HyoList2Count
                    If HDhyojiChk(5) = 1 Then
                        ' Band 5 looks only at the calculated values, using the second table only
                        ' where Hyo3Kekka1 has a code. NchiNyuroku values are not considered in
                        ' this band.
                        If Val(SetugoKekka1(I1 + 1, I2 + 1)) > 5.6 Or (Hyo3Kekka1(I1 + 1, I2 + 1) <> "" And Val(SetugoKekka2(I1 + 1, I2 + 1)) > 5.6) Then
                            GoTo _1200                                                                                  '表示金物が5.6より大きい場合
                        End If
                    End If
                    If HDhyojiChk(4) = 1 Then
                        ' And binds tighter than Or in Visual Basic, so this reads as four
                        ' alternatives: the calculated value in range, the second value in range
                        ' when Hyo3Kekka1 has a code, NchiNyuroku1 in range, or NchiNyuroku2 in
                        ' range. Every operand is evaluated.
                        If (Val(SetugoKekka1(I1 + 1, I2 + 1)) > 4.7 And Val(SetugoKekka1(I1 + 1, I2 + 1)) <= 5.6 Or
                            (Hyo3Kekka1(I1 + 1, I2 + 1) <> "" And Val(SetugoKekka2(I1 + 1, I2 + 1)) > 4.7 And Val(SetugoKekka2(I1 + 1, I2 + 1)) <= 5.6)) Or Val(NchiNyuroku1(I1, I2)) > 4.7 And Val(NchiNyuroku1(I1, I2)) <= 5.6 Or Val(NchiNyuroku2(I1, I2)) > 4.7 And Val(NchiNyuroku2(I1, I2)) <= 5.6 Then
                            GoTo _1200                                                                                  '表示金物が4.7超５.6以下の場合
                        End If
                    End If
                    If HDhyojiChk(3) = 1 Then
                        If (Val(SetugoKekka1(I1 + 1, I2 + 1)) > 3.7 And Val(SetugoKekka1(I1 + 1, I2 + 1)) <= 4.7 Or
                            (Hyo3Kekka1(I1 + 1, I2 + 1) <> "" And Val(SetugoKekka2(I1 + 1, I2 + 1)) > 3.7 And Val(SetugoKekka2(I1 + 1, I2 + 1)) <= 4.7)) Or Val(NchiNyuroku1(I1, I2)) > 3.7 And Val(NchiNyuroku1(I1, I2)) <= 4.7 Or Val(NchiNyuroku2(I1, I2)) > 3.7 And Val(NchiNyuroku2(I1, I2)) <= 4.7 Then
                            GoTo _1200                                                                                  '表示金物が3.7超４.7以下の場合
                        End If
                    End If
                    If HDhyojiChk(2) = 1 Then
                        If (Val(SetugoKekka1(I1 + 1, I2 + 1)) > 2.8 And Val(SetugoKekka1(I1 + 1, I2 + 1)) <= 3.7 Or
                            (Hyo3Kekka1(I1 + 1, I2 + 1) <> "" And Val(SetugoKekka2(I1 + 1, I2 + 1)) > 2.8 And Val(SetugoKekka2(I1 + 1, I2 + 1)) <= 3.7)) Or Val(NchiNyuroku1(I1, I2)) > 2.8 And Val(NchiNyuroku1(I1, I2)) <= 3.7 Or Val(NchiNyuroku2(I1, I2)) > 2.8 And Val(NchiNyuroku2(I1, I2)) <= 3.7 Then
                            GoTo _1200                                                                                  '表示金物が2.8超3.7以下の場合
                        End If
                    End If
                    If HDhyojiChk(1) = 1 Then
                        If (Val(SetugoKekka1(I1 + 1, I2 + 1)) > 1.8 And Val(SetugoKekka1(I1 + 1, I2 + 1)) <= 2.8 Or
                            (Hyo3Kekka1(I1 + 1, I2 + 1) <> "" And Val(SetugoKekka2(I1 + 1, I2 + 1)) > 1.8 And Val(SetugoKekka2(I1 + 1, I2 + 1)) <= 2.8)) Or Val(NchiNyuroku1(I1, I2)) > 1.8 And Val(NchiNyuroku1(I1, I2)) <= 2.8 Or Val(NchiNyuroku2(I1, I2)) > 1.8 And Val(NchiNyuroku2(I1, I2)) <= 2.8 Then
                            GoTo _1200                                                                                  '表示金物が1.8超2.8以下の場合
                        End If
                    End If
                    If HDhyojiChk(0) = 1 Then
                        If (Val(SetugoKekka1(I1 + 1, I2 + 1)) > 1.6 And Val(SetugoKekka1(I1 + 1, I2 + 1)) <= 1.8 Or
                            (Hyo3Kekka1(I1 + 1, I2 + 1) <> "" And Val(SetugoKekka2(I1 + 1, I2 + 1)) > 1.6 And Val(SetugoKekka2(I1 + 1, I2 + 1)) <= 1.8)) Or Val(NchiNyuroku1(I1, I2)) > 1.6 And Val(NchiNyuroku1(I1, I2)) <= 1.8 Or Val(NchiNyuroku2(I1, I2)) > 1.6 And Val(NchiNyuroku2(I1, I2)) <= 1.8 Then
                            GoTo _1200                                                                                  '表示金物が1.6超1.8以下の場合
                        End If
                    End If
                    GoTo _1500
' Both diagonals of the cell are drawn, top-left to bottom-right and then bottom-left to
' top-right. The x start is the same cell edge used for the grey fill, because 15 + (I1 -
' PrintSetugoKaisi - 1) × 15 equals (I1 - PrintSetugoKaisi) × 15.
_1200:
                    pn.Color = Color.Black
                    xa(1) = PLeft + (15 * YokoBairitu) + ((I1 - PrintSetugoKaisi - 1) * 15 * YokoBairitu)                           '始点位置ｘ
                    xa(2) = InjiTop + 6 + ((I2 - 1) * 10 * TateBairitu)                                                             '始点位置ｙ
                    xa(3) = PLeft + (15 * YokoBairitu) + ((I1 - PrintSetugoKaisi) * 15 * YokoBairitu)                               '終点位置ｘ
                    xa(4) = InjiTop + 6 + (I2 * 10 * TateBairitu)                                                                   '終点位置ｙ
                    g.DrawLine(pn, xa(1), xa(2), xa(3), xa(4))                                                                      '線書込
                    xa(1) = PLeft + (15 * YokoBairitu) + ((I1 - PrintSetugoKaisi - 1) * 15 * YokoBairitu)                           '始点位置ｘ
                    xa(2) = InjiTop + 6 + (I2 * 10 * TateBairitu)                                                                   '始点位置ｙ
                    xa(3) = PLeft + (15 * YokoBairitu) + ((I1 - PrintSetugoKaisi) * 15 * YokoBairitu)                               '終点位置ｘ
                    xa(4) = InjiTop + 6 + ((I2 - 1) * 10 * TateBairitu)                                                             '終点位置ｙ
                    g.DrawLine(pn, xa(1), xa(2), xa(3), xa(4))                                                                      '線書込
_1500:
                Next I2
            Next I1
        ElseIf MMkai = 2 Then                                                                   '表三が必要と判断された接合部のチェックを出力する
            ' On floor 2 only the second result table is truncated and tested. There is no
            ' table-three condition, and only NchiNyuroku2 counts as an entered value.
            For I1 = 1 To 50
                For I2 = 1 To 50
                    SetugoKekka2(I1 + 1, I2 + 1) = Fix(Val(SetugoKekka2(I1 + 1, I2 + 1)) * 100) / 100
                Next I2
            Next I1
            For I1 = 1 + PrintSetugoKaisi To PrintSetugo
                For I2 = 1 To HyoList2Count
                    If HDhyojiChk(5) = 1 Then
                        If (Val(SetugoKekka2(I1 + 1, I2 + 1)) > 5.6) Then
                            GoTo _3200                                                                                  '表示金物が5.6より大きい場合
                        End If
                    End If
                    If HDhyojiChk(4) = 1 Then
                        If (Val(SetugoKekka2(I1 + 1, I2 + 1)) > 4.7 And Val(SetugoKekka2(I1 + 1, I2 + 1)) <= 5.6) Or Val(NchiNyuroku2(I1, I2)) > 4.7 And Val(NchiNyuroku2(I1, I2)) <= 5.6 Then
                            GoTo _3200                                                                                  '表示金物が4.7超５.6以下の場合
                        End If
                    End If
                    If HDhyojiChk(3) = 1 Then
                        If (Val(SetugoKekka2(I1 + 1, I2 + 1)) > 3.7 And Val(SetugoKekka2(I1 + 1, I2 + 1)) <= 4.7) Or Val(NchiNyuroku2(I1, I2)) > 3.7 And Val(NchiNyuroku2(I1, I2)) <= 4.7 Then
                            GoTo _3200                                                                                  '表示金物が3.7超４.7以下の場合
                        End If
                    End If
                    If HDhyojiChk(2) = 1 Then
                        If (Val(SetugoKekka2(I1 + 1, I2 + 1)) > 2.8 And Val(SetugoKekka2(I1 + 1, I2 + 1)) <= 3.7) Or Val(NchiNyuroku2(I1, I2)) > 2.8 And Val(NchiNyuroku2(I1, I2)) <= 3.7 Then
                            GoTo _3200                                                                                  '表示金物が2.8超3.7以下の場合
                        End If
                    End If
                    If HDhyojiChk(1) = 1 Then
                        If (Val(SetugoKekka2(I1 + 1, I2 + 1)) > 1.8 And Val(SetugoKekka2(I1 + 1, I2 + 1)) <= 2.8) Or Val(NchiNyuroku2(I1, I2)) > 1.8 And Val(NchiNyuroku2(I1, I2)) <= 2.8 Then
                            GoTo _3200                                                                                  '表示金物が1.8超2.8以下の場合
                        End If
                    End If
                    If HDhyojiChk(0) = 1 Then
                        If (Val(SetugoKekka2(I1 + 1, I2 + 1)) > 1.6 And Val(SetugoKekka2(I1 + 1, I2 + 1)) <= 1.8) Or Val(NchiNyuroku2(I1, I2)) > 1.6 And Val(NchiNyuroku2(I1, I2)) <= 1.8 Then
                            GoTo _3200                                                                                  '表示金物が1.6超1.8以下の場合
                        End If
                    End If
                    GoTo _3500
_3200:
                    pn.Color = Color.Black
                    xa(1) = PLeft + (15 * YokoBairitu) + ((I1 - PrintSetugoKaisi - 1) * 15 * YokoBairitu)                           '始点位置ｘ
                    xa(2) = InjiTop + 6 + ((I2 - 1) * 10 * TateBairitu)                                                             '始点位置ｙ
                    xa(3) = PLeft + (15 * YokoBairitu) + ((I1 - PrintSetugoKaisi) * 15 * YokoBairitu)                               '終点位置ｘ
                    xa(4) = InjiTop + 6 + (I2 * 10 * TateBairitu)                                                                   '終点位置ｙ
                    g.DrawLine(pn, xa(1), xa(2), xa(3), xa(4))                                                                      '線書込
                    xa(1) = PLeft + (15 * YokoBairitu) + ((I1 - PrintSetugoKaisi - 1) * 15 * YokoBairitu)                           '始点位置ｘ
                    xa(2) = InjiTop + 6 + (I2 * 10 * TateBairitu)                                                                   '始点位置ｙ
                    xa(3) = PLeft + (15 * YokoBairitu) + ((I1 - PrintSetugoKaisi) * 15 * YokoBairitu)                               '終点位置ｘ
                    xa(4) = InjiTop + 6 + ((I2 - 1) * 10 * TateBairitu)                                                             '終点位置ｙ
                    g.DrawLine(pn, xa(1), xa(2), xa(3), xa(4))                                                                      '線書込
_3500:
                Next I2
            Next I1
        End If
        ' Header row: a rule at the grid top, axis names 3 units below it, and a rule 3 units
        ' below that. This gives the header its 6-unit height, which matches the +6 offset used
        ' for the cells above.
        xa(1) = PLeft
        xa(2) = InjiTop
        xa(3) = PLeft + 165
        xa(4) = InjiTop
        g.DrawLine(pn, xa(1), xa(2), xa(3), xa(4))                                                              '線書込
        InjiTop = InjiTop + 3
        If HyoList1Count <> 0 Then
            For I1 = 1 + PrintSetugoKaisi To PrintSetugo
                ' Axis label modes: with the arbitrary-name menu checked, the name is the field-18
                ' entry of the last SinData row of kind 1 whose field 9 equals the number after
                ' the label's first character. With the default menu checked, the raw label is
                ' used. Otherwise XJikumei decides.
                If My.Forms.maincad.任意軸名ToolStripMenuItem.Checked = True Then
                    ' Mid from position 2 drops the leading character. For example, "X3" gives 3,
                    ' and an empty or non-numeric label gives 0, which prints nothing.
                    If Val(Mid(SetugoKekka1(I1 + 1, 1), 2)) > 0 Then
                        W = ""
                        For k = 1 To SinCount
                            If SinData(k, 0) = 1 And SinData(k, 9) = Val(Mid(SetugoKekka1(I1 + 1, 1), 2)) Then
                                W = SinData(k, 18)
                            End If
                        Next k
                    Else
                        W = ""
                    End If
                ElseIf My.Forms.maincad.デフォルトToolStripMenuItem.Checked = True Then
                    W = SetugoKekka1(I1 + 1, 1)
                Else
                    If XJikumei = 0 Then
                        W = SetugoKekka1(I1 + 1, 1)
                    Else
                        If XJikumei = 3 Then
                            If SetugoKekka1(I1 + 1, 1) = "" Then
                                W = ""
                            Else
                                W = Mid(SetugoKekka1(I1 + 1, 1), 2)
                            End If
                        Else
                            If SetugoKekka1(I1 + 1, 1) = "" Then
                                W = ""
                            Else
                                ' JikumeiHenko works through shared fields: it reads the direction
                                ' in JikumeiHoko (1 for X) and the number in JikumeiSuji, and the
                                ' converted name is then read back from JikuNameHen.
                                JikumeiHoko = 1
                                JikumeiSuji = Val(Mid(SetugoKekka1(I1 + 1, 1), 2))
                                JikumeiHenko()
                                W = JikuNameHen
                            End If
                        End If
                    End If
                End If
                SIZE = g.MeasureString(W, fc, 3000, Strs)                                               '文字の大きさを求める
                ' Text is centred in the column. The centre is PLeft + (column + 0.5) × 15 ×
                ' scale. For example, column 1 at scale 1 centres at PLeft + 22.5, the middle of
                ' the strip from 15 to 30.
                pw = (PLeft + ((I1 - PrintSetugoKaisi + 1) * 15 * YokoBairitu)) - ((SIZE.Width + (15 * YokoBairitu)) / 2)             '文字の左始点位置
                ph = InjiTop - (SIZE.Height / 2)                                                                                '文字のtop位置
                g.DrawString(W, fc, Brushes.Black, pw, ph)                                                                      '文字書込み
            Next I1
        End If
        InjiTop = InjiTop + 3
        xa(1) = PLeft
        xa(2) = InjiTop
        xa(3) = PLeft + 165
        xa(4) = InjiTop
        g.DrawLine(pn, xa(1), xa(2), xa(3), xa(4))                                                              '線書込
        ' Each row is 3 + 4 + 3 = 10 units times the vertical scale, which matches the cell height
        ' used for shading and crosses. Codes sit at 3 units, the row name is centred at 5 units
        ' and N-values sit at 7 units.
        For I2 = 1 To HyoList2Count
            InjiTop = InjiTop + (3 * TateBairitu)
            If My.Forms.maincad.任意軸名ToolStripMenuItem.Checked = True Then
                If Val(Mid(SetugoKekka1(1, I2 + 1), 2)) > 0 Then
                    W = ""
                    For k = 1 To SinCount
                        If SinData(k, 0) = 2 And SinData(k, 9) = Val(Mid(SetugoKekka1(1, I2 + 1), 2)) Then
                            W = SinData(k, 18)
                        End If
                    Next k
                Else
                    W = ""
                End If
            ElseIf My.Forms.maincad.デフォルトToolStripMenuItem.Checked = True Then
                W = SetugoKekka1(1, I2 + 1)
            Else
                If YJikumei = 0 Then
                    W = SetugoKekka1(1, I2 + 1)
                Else
                    If YJikumei = 3 Then
                        If SetugoKekka1(1, I2 + 1) = "" Then
                            W = ""
                        Else
                            W = Mid(SetugoKekka1(1, I2 + 1), 2)
                        End If
                    Else
                        If SetugoKekka1(1, I2 + 1) = "" Then
                            W = ""
                        Else
                            JikumeiHoko = 2
                            JikumeiSuji = Val(Mid(SetugoKekka1(1, I2 + 1), 2))
                            JikumeiHenko()
                            W = JikuNameHen
                        End If
                    End If
                End If
            End If
            SIZE = g.MeasureString(W, fc, 3000, Strs)                                           '文字の大きさを求める
            ' The row name is centred at 7.5 × scale, the middle of the label column.
            pw = (PLeft + (7.5 * YokoBairitu)) - (SIZE.Width / 2)                               '文字の左始点位置
            ph = ((InjiTop) + (2 * TateBairitu)) - (SIZE.Height / 2)                            '文字のtop位置
            g.DrawString(W, fc, Brushes.Black, pw, ph)                                          '文字書込み
            If HyoList1Count <> 0 Then
                For I1 = 1 + PrintSetugoKaisi To PrintSetugo
                    If MMkai = 1 Then
                        W = Hyo3Kekka1(I1 + 1, I2 + 1)                                                              '表示用符号
                    ElseIf MMkai = 2 Then
                        W = Hyo3Kekka2(I1 + 1, I2 + 1)                                                              '表示用符号
                    End If
                    ' A "-" code is printed as "???" so it stands out in the table.
                    If W = "-" Then
                        W = "???"
                    End If
                    SIZE = g.MeasureString(W, fc, 3000, Strs)                                               '文字の大きさを求める
                    pw = (PLeft + ((I1 - PrintSetugoKaisi + 1) * 15 * YokoBairitu)) - ((SIZE.Width + (15 * YokoBairitu)) / 2)             '文字の左始点位置
                    ph = InjiTop - (SIZE.Height / 2)                                                                                '文字のtop位置
                    g.DrawString(W, fc, Brushes.Black, pw, ph)                                                                      '文字書込み
                Next I1
            End If
            InjiTop = InjiTop + (4 * TateBairitu)
            If HyoList1Count <> 0 Then
                For I1 = 1 + PrintSetugoKaisi To PrintSetugo
                    If MMkai = 1 Then
                        ' The N-value is left blank when the cell has no code or its code starts
                        ' with "*". Otherwise it is printed with two decimals.
                        If Hyo3Kekka1(I1 + 1, I2 + 1) = "" Then
                            W = ""
                        ElseIf Strings.Left(Hyo3Kekka1(I1 + 1, I2 + 1), 1) = "*" Then
                            W = ""
                        Else
                            W = Format(SetugoKekka1(I1 + 1, I2 + 1), "0.00")
                        End If
                    ElseIf MMkai = 2 Then
                        If Hyo3Kekka2(I1 + 1, I2 + 1) = "" Then
                            W = ""
                        ElseIf Strings.Left(Hyo3Kekka2(I1 + 1, I2 + 1), 1) = "*" Then
                            W = ""
                        Else
                            W = Format(SetugoKekka2(I1 + 1, I2 + 1), "0.00")
                        End If
                    End If
                    SIZE = g.MeasureString(W, fc, 3000, Strs)                                                               '文字の大きさを求める
                    ' N-values are right-aligned, ending 3 scaled units inside the column's right
                    ' edge. For example, column 1 at scale 1 ends at PLeft + 27.
                    pw = (PLeft + ((I1 - PrintSetugoKaisi + 1) * 15 * YokoBairitu)) - (3 * YokoBairitu) - SIZE.Width        '文字の左始点位置
                    ph = InjiTop - (SIZE.Height / 2)                                                                        '文字のtop位置
                    g.DrawString(W, fc, Brushes.Black, pw, ph)                                                              '文字書込み
                Next I1
            End If
            ' The last row has no rule inside the loop. The closing rule after the loop moves down
            ' the remaining 3 units and draws it.
            If I2 < HyoList2Count Then
                InjiTop = InjiTop + (3 * TateBairitu)
                xa(1) = PLeft
                xa(2) = InjiTop
                xa(3) = PLeft + 165
                xa(4) = InjiTop
                g.DrawLine(pn, xa(1), xa(2), xa(3), xa(4))                                                              '線書込
            End If
        Next I2
        InjiTop = InjiTop + (3 * TateBairitu)
        xa(1) = PLeft
        xa(2) = InjiTop
        xa(3) = PLeft + 165
        xa(4) = InjiTop
        g.DrawLine(pn, xa(1), xa(2), xa(3), xa(4))                                                              '線書込
        ' The vertical rules run from InjiWW1 to the bottom of the block: both outer borders, and
        ' then TateLine inner rules at each multiple of 15 × scale. With 10 columns at scale 1,
        ' the inner rules fall at 15 to 150 and the border at 165.
        xa(1) = PLeft
        xa(2) = InjiWW1
        xa(3) = PLeft
        xa(4) = InjiTop
        g.DrawLine(pn, xa(1), xa(2), xa(3), xa(4))                                                      '縦線ひく
        xa(1) = PLeft + 165
        xa(2) = InjiWW1
        xa(3) = PLeft + 165
        xa(4) = InjiTop
        g.DrawLine(pn, xa(1), xa(2), xa(3), xa(4))                                                              '縦線ひく
        For I1 = 1 To TateLine
            xa(1) = PLeft + (I1 * 15 * YokoBairitu)
            xa(2) = InjiWW1
            xa(3) = PLeft + (I1 * 15 * YokoBairitu)
            xa(4) = InjiTop
            g.DrawLine(pn, xa(1), xa(2), xa(3), xa(4))                                                          '縦線ひく
        Next I1
        ' InjiWW2 is the height of the block just drawn. The second half is drawn only when more
        ' columns remain and the same height plus a 15-unit gap still ends by 250. Otherwise,
        ' PrintSetugoChk stays 1 for the next pass through NEXTPrint.
        InjiWW2 = InjiTop - InjiWW1
        If PrinterEndChk = False And (InjiTop + InjiWW2 + 15) <= 250 Then
            Pkansi = True
        Else
            GoTo _11000
        End If
        GoTo NEXTPrint
_11000:
        If PCHK = 1 Then
            GoTo _20000
        End If
        ' A checked Check金物数量 skips the hardware summary strip.
        If Check金物数量.Checked = True Then
            GoTo _20000                                         ' 金物数量の印刷が不要
        End If
        ' The summary strip has 11 columns taken from KanaITIRAN: row 0 holds the hardware codes,
        ' and row 1 or 2 holds the floor's counts. Its width is 165 × YokoBairitu, so it shares
        ' the current column pitch but can be narrower than the table above it.
        InjiTop = InjiTop + 3
        InjiWW3 = InjiTop
        xa(1) = PLeft
        xa(2) = InjiTop
        xa(3) = PLeft + (165 * YokoBairitu)
        xa(4) = InjiTop
        g.DrawLine(pn, xa(1), xa(2), xa(3), xa(4))                                                              '線書込
        InjiTop = InjiTop + 3
        For I1 = 0 To 10
            W = KanaITIRAN(0, I1)
            If W = "-" Then
                W = "???"
            End If
            SIZE = g.MeasureString(W, fc, 3000, Strs)                                           '文字の大きさを求める
            ' Column I1 is centred at PLeft + (I1 + 0.5) × 15 × scale. The strip therefore starts
            ' at PLeft itself, with no label column.
            pw = (PLeft + ((I1 + 1) * 15 * YokoBairitu)) - ((SIZE.Width + (15 * YokoBairitu)) / 2)           '文字の左始点位置
            ph = InjiTop - (SIZE.Height / 2)                                                                            '文字のtop位置
            g.DrawString(W, fc, Brushes.Black, pw, ph)                                                                  '文字書込み
        Next I1
        InjiTop = InjiTop + 3
        xa(1) = PLeft
        xa(2) = InjiTop
        xa(3) = PLeft + (165 * YokoBairitu)
        xa(4) = InjiTop
        g.DrawLine(pn, xa(1), xa(2), xa(3), xa(4))                                                              '線書込
        InjiTop = InjiTop + 3
        If MMkai = 1 Then
            For I1 = 0 To 10
                W = KanaITIRAN(1, I1)
                SIZE = g.MeasureString(W, fc, 3000, Strs)                                           '文字の大きさを求める
                pw = (PLeft + ((I1 + 1) * 15 * YokoBairitu)) - ((SIZE.Width + (15 * YokoBairitu)) / 2)           '文字の左始点位置
                ph = InjiTop - (SIZE.Height / 2)                                                                            '文字のtop位置
                g.DrawString(W, fc, Brushes.Black, pw, ph)                                                                  '文字書込み
            Next I1
        ElseIf MMkai = 2 Then
            For I1 = 0 To 10
                W = KanaITIRAN(2, I1)
                SIZE = g.MeasureString(W, fc, 3000, Strs)                                           '文字の大きさを求める
                pw = (PLeft + ((I1 + 1) * 15 * YokoBairitu)) - ((SIZE.Width + (15 * YokoBairitu)) / 2)           '文字の左始点位置
                ph = InjiTop - (SIZE.Height / 2)                                                                            '文字のtop位置
                g.DrawString(W, fc, Brushes.Black, pw, ph)                                                                  '文字書込み
            Next I1
        End If
        InjiTop = InjiTop + 3
        xa(1) = PLeft
        xa(2) = InjiTop
        xa(3) = PLeft + (165 * YokoBairitu)
        xa(4) = InjiTop
        g.DrawLine(pn, xa(1), xa(2), xa(3), xa(4))                                                              '線書込
        xa(1) = PLeft
        xa(2) = InjiWW3
        xa(3) = PLeft
        xa(4) = InjiTop
        g.DrawLine(pn, xa(1), xa(2), xa(3), xa(4))                                                              '縦線ひく
        xa(1) = PLeft + (165 * YokoBairitu)
        xa(2) = InjiWW3
        xa(3) = PLeft + (165 * YokoBairitu)
        xa(4) = InjiTop
        g.DrawLine(pn, xa(1), xa(2), xa(3), xa(4))                                                              '縦線ひく
        For I1 = 1 To 10
            xa(1) = PLeft + (I1 * 15 * YokoBairitu)
            xa(2) = InjiWW3
            xa(3) = PLeft + (I1 * 15 * YokoBairitu)
            xa(4) = InjiTop
            g.DrawLine(pn, xa(1), xa(2), xa(3), xa(4))                                                          '縦線ひく
        Next I1
        InjiTop = InjiTop + 3
        W = "*"
        SIZE = g.MeasureString(W, fc, 2000, Strs)                                                       '文字の大きさを求める
        ' The footnote names KanaITIRAN(0, 0) as the hardware used for any column left unmarked.
        W = "表示なき柱の接合金物は、" & KanaITIRAN(0, 0) & "とする。"
        SIZE = g.MeasureString(W, fc, 3000, Strs)                                                       '文字の大きさを求める
        pw = PLeft                                                                                      '文字の左始点位置
        ph = InjiTop - (SIZE.Height / 2)                                                                '文字のtop位置
        g.DrawString(W, fc, Brushes.Black, pw, ph)                                                      '文字書込み
_20000:
        ' The same gate runs again after drawing. Helper executables are tried in the order Ck2,
        ' Ck3, Ck1, and only the first one that exists decides which process must be running. A
        ' running process ends the method with Exit Sub.
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Then
                For Each PData In System.Diagnostics.Process.GetProcesses '起動処理中
                    If PData.ProcessName = "Ka5HspCk2" Then
                        Exit Sub
                    End If
                Next
            ElseIf Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                For Each PData In System.Diagnostics.Process.GetProcesses '起動処理中
                    If PData.ProcessName = "Ka5HspCk3" Then
                        Exit Sub
                    End If
                Next
            ElseIf Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Then
                For Each PData In System.Diagnostics.Process.GetProcesses '起動処理中
                    If PData.ProcessName = "Ka5HspCk1" Then
                        Exit Sub
                    End If
                Next
            Else
                W = GetSetting(RG1REED, RG2REED, RG3REED)
                If W <> "" Then
                    Dim btData() As Byte = System.Convert.FromBase64String(W)
                    W = System.Text.Encoding.UTF8.GetString(btData)
                    ' On the registry route, the decoded string passes when its first 5 characters
                    ' match one of two stored values and its last 3 characters match one of three.
                    ' Anything else falls through to Me.Close.
                    If (Microsoft.VisualBasic.Left(W, 5) = abcKbPw Or Microsoft.VisualBasic.Left(W, 5) = RbcKbPw) AndAlso
                        (Microsoft.VisualBasic.Right(W, 3) = abdKbPw Or Microsoft.VisualBasic.Right(W, 3) = RbdKbPw Or Microsoft.VisualBasic.Right(W, 3) = abeKbPw) Then
                        Exit Sub
                    End If
                End If
            End If
            Me.Close()                 'PASSWARDエラーで終了
        End If
        GoTo _30000
' Error handler: a 72-point bold banner is centred at x = 105 and 140 units below PTop. It is
' drawn over whatever was already on the page, and then the method falls through to disposal.
_1100:
        FSize = 72                                                                                      'フォントサイズの指定
        fc.Dispose()
        fc = New Font("ＭＳ ゴシック", FSize, FontStyle.Bold)
        W = "Print Error"
        SIZE = g.MeasureString(W, fc, 5000, Strs)                                                       '文字の大きさを求める
        pw = 105 - (SIZE.Width / 2)                                                                     '文字の左始点位置
        ph = (PTop + 140) - (SIZE.Height / 2)                                                           '文字のtop位置
        g.DrawString(W, fc, Brushes.Silver, pw, ph)                                                     '文字書込み

' The font, pen and brush are created in this method and released here on both the normal path and
' the error path.
_30000:
        fc.Dispose()
        pn.Dispose()
        bc.Dispose()
    End Sub
End Class
