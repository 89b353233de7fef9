' Draws one printed page that tabulates up to twenty special wall types, lettered Ａ to Ｔ, from the
' shared KabeYoso table, then runs a license lock check that may close this form. The page is
' built top to bottom with the shared cursor InjiTop: first the title, then the header row, then
' one block per wall type, then the vertical grid lines, then an optional footnote. The floor
' column is derived by scanning the shared CadData lines for walls of each type. The module-level
' string W is reused as scratch text for every label. Any runtime error jumps to a handler at the
' end that stamps "Print Error" on the page.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' g is the page's Graphics; every position is an offset from PLeft and PTop. Column edges are
    ''' at 0, 15, 40, 140, 160 and 180, and each row block is 11 units tall (2 down to its rule,
    ''' then three 3-unit text lines).
    ''' </summary>
    Private Sub 特殊壁仕様一覧(g As Graphics)
        Dim PSL As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim SB As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim InsatuFontSize As Single = 9
        Dim PrintFont As New Font(InsatuFont, InsatuFontSize, FontStyle.Regular)
        Dim sf As New StringFormat     ' 書式設定用
        Dim s As SizeF                 ' 文字列のサイズを返す
        Dim ix, iy As Single           ' 文字列表示位置
        Dim TBsp(30, 6) As String
        Dim XX(2) As Object
        ' 配列に値設定（エラー時未設定とする）
        On Error GoTo ErrTokusyuKabeShiyou
        For i = 0 To 30
            For j = 0 To 6
                TBsp(i, j) = ""
            Next
        Next
        ' A Font's size cannot be changed after it is made, so every size switch disposes the old
        ' Font and creates a new one; the same pattern recurs below.
        InsatuFontSize = 12
        PrintFont.Dispose()
        PrintFont = New Font(InsatuFont, InsatuFontSize, FontStyle.Regular)
        W = "特 殊 壁 仕 様 一 覧"
        s = g.MeasureString(W, PrintFont, 3000, sf)
        ' Centres the title across the 180-unit table width; a 60-unit-wide title gives ix = PLeft
        ' + 60.
        ix = PLeft + (180 - s.Width) / 2
        iy = PTop + 2
        g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
        InsatuFontSize = 8
        PrintFont.Dispose()
        PrintFont = New Font(InsatuFont, InsatuFontSize, FontStyle.Regular)
        PSL.Width = 0.1
        ' InjiWW1 keeps the top edge of the table so the vertical rules drawn after the loop can
        ' run from it down to the final InjiTop.
        InjiTop = PTop + 10
        InjiWW1 = InjiTop
        g.DrawLine(PSL, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3

        W = "名　称"
        s = g.MeasureString(W, PrintFont, 5000, sf)
        ' Each header is centred on its column's midpoint (7.5 for 0–15, 27.5 for 15–40, 90 for
        ' 40–140, 150 for 140–160, 170 for 160–180), and vertically centred on InjiTop by
        ' subtracting half the measured height.
        ix = (PLeft + 7.5) - s.Width / 2
        iy = InjiTop - s.Height / 2
        g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
        W = "壁倍率"
        s = g.MeasureString(W, PrintFont, 5000, sf)
        ix = (PLeft + 27.5) - s.Width / 2
        iy = InjiTop - s.Height / 2
        g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
        W = "壁仕様"
        s = g.MeasureString(W, PrintFont, 5000, sf)
        ix = (PLeft + 90) - s.Width / 2
        iy = InjiTop - s.Height / 2
        g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
        W = "内　訳"
        s = g.MeasureString(W, PrintFont, 5000, sf)
        ix = (PLeft + 150) - s.Width / 2
        iy = InjiTop - s.Height / 2
        g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
        W = "使用階"
        s = g.MeasureString(W, PrintFont, 5000, sf)
        ix = (PLeft + 170) - s.Width / 2
        iy = InjiTop - s.Height / 2
        g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
        ' Row i prints KabeYoso row i. It always draws the row rule and letter even when the row
        ' holds no data, so the table keeps twenty blocks.
        For i = 0 To 19
            InjiTop = InjiTop + 2
            g.DrawLine(PSL, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3
            If i = 0 Then
                W = "Ａ"
            End If
            If i = 1 Then
                W = "Ｂ"
            End If
            If i = 2 Then
                W = "Ｃ"
            End If
            If i = 3 Then
                W = "Ｄ"
            End If
            If i = 4 Then
                W = "Ｅ"
            End If
            If i = 5 Then
                W = "Ｆ"
            End If
            If i = 6 Then
                W = "Ｇ"
            End If
            If i = 7 Then
                W = "Ｈ"
            End If
            If i = 8 Then
                W = "Ｉ"
            End If
            If i = 9 Then
                W = "Ｊ"
            End If
            If i = 10 Then
                W = "Ｋ"
            End If
            If i = 11 Then
                W = "Ｌ"
            End If
            If i = 12 Then
                W = "Ｍ"
            End If
            If i = 13 Then
                W = "Ｎ"
            End If
            If i = 14 Then
                W = "Ｏ"
            End If
            If i = 15 Then
                W = "Ｐ"
            End If
            If i = 16 Then
                W = "Ｑ"
            End If
            If i = 17 Then
                W = "Ｒ"
            End If
            If i = 18 Then
                W = "Ｓ"
            End If
            If i = 19 Then
                W = "Ｔ"
            End If
            ' W holds the letter chosen for this i by the If chain above; each i from 0 to 19 sets
            ' exactly one letter.
            s = g.MeasureString(W, PrintFont, 5000, sf)
            ix = (PLeft + 7.5) - s.Width / 2
            iy = InjiTop - s.Height / 2
            g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
            ' Floor column: runs only when the wall type has a positive value in column 6 and
            ' there are CAD lines to scan. XX holds one flag for each of floors 1 to 3.
            If KabeYoso(i, 6) > 0 And LineCount > 0 Then
                XX(0) = 0
                XX(1) = 0
                XX(2) = 0
                For j = 1 To LineCount
                    ' A CadData line counts when column 0 is 4, column 10 is 30 and column 15
                    ' equals i + 1, the 1-based type number. Column 8 then gives the floor; values
                    ' other than 1 to 3 are ignored.
                    If CadData(j, 0) = 4 AndAlso (CadData(j, 10) = 30 And CadData(j, 15) = i + 1) Then
                        If CadData(j, 8) = 1 Then
                            XX(0) = 1
                        ElseIf CadData(j, 8) = 2 Then
                            XX(1) = 1
                        ElseIf CadData(j, 8) = 3 Then
                            XX(2) = 1
                        End If
                    End If
                Next
                ' Flags for floors 1 and 3 give "1F 3F ". With no matching lines the empty string
                ' is still drawn, left-aligned at 165.5 rather than centred.
                W = ""
                If XX(0) = 1 Then
                    W = "1F "
                End If
                If XX(1) = 1 Then
                    W = W + "2F "
                End If
                If XX(2) = 1 Then
                    W = W + "3F "
                End If
                s = g.MeasureString(W, PrintFont, 5000, sf)
                ix = PLeft + 165.5
                iy = InjiTop - s.Height / 2
                g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
            End If
            ' Multiplier column, three cases. The first two print column 6 on the top line, a
            ' 6-point label 3 units lower and a second value 6 units lower. The first case's
            ' second value is column 8; the second case's is column 13. Otherwise only column 6 is
            ' printed. Example: column 6 "2.5", column 8 "6", column 9 "0", with both N-value
            ' flags set, prints "2.50", a label and "6.00".
            If Val(KabeYoso(i, 6)) > 0 Then
                If TokusyuKabeNkeisanChk = True And _
                    Val(KabeYoso(i, 8)) > 5 And _
                    Nchi50upChk = True And _
                    Val(KabeYoso(i, 9)) = 0 Then
                    W = Format(Val(KabeYoso(i, 6)), "0.00")
                    s = g.MeasureString(W, PrintFont, 5000, sf)
                    ix = (PLeft + 27.5) - s.Width / 2
                    iy = InjiTop - s.Height / 2
                    g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
                    InsatuFontSize = 6
                    PrintFont.Dispose()
                    PrintFont = New Font(InsatuFont, InsatuFontSize, FontStyle.Regular)
                    ' The label branches are tested in order. The first needs both calculation
                    ' flags, both checkboxes and at least one set floor flag in each of
                    ' Bairitu50upChk and Jusoku50upChk. Since it implies the second and third
                    ' conditions, it must come first. The plain "N値計算用" label is the fallback.
                    If TokusyuKabeHkeisanChk = True And _
                        TokusyuKabeJkeisanChk = True And _
                        Check偏心率.Checked = True And _
                        Check壁率比.Checked = True And _
                        (Bairitu50upChk(0) = True Or Bairitu50upChk(1) = True Or Bairitu50upChk(2) = True) And _
                        (Jusoku50upChk(0) = True Or Jusoku50upChk(1) = True Or Jusoku50upChk(2) = True) Then
                        W = "N値・偏心・充足用 "
                        s = g.MeasureString(W, PrintFont, 5000, sf)
                        ix = (PLeft + 27.5) - s.Width / 2
                        iy = InjiTop + 3 - s.Height / 2
                        g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
                    ElseIf TokusyuKabeHkeisanChk = True And _
                        Check偏心率.Checked = True And (Bairitu50upChk(0) = True Or Bairitu50upChk(1) = True Or Bairitu50upChk(2) = True) Then
                        W = "N値・偏心計算用 "
                        s = g.MeasureString(W, PrintFont, 5000, sf)
                        ix = (PLeft + 27.5) - s.Width / 2
                        iy = InjiTop + 3 - s.Height / 2
                        g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
                    ElseIf TokusyuKabeJkeisanChk = True And _
                        Check壁率比.Checked = True And (Jusoku50upChk(0) = True Or Jusoku50upChk(1) = True Or Jusoku50upChk(2) = True) Then
                        W = "N値・充足計算用 "
                        s = g.MeasureString(W, PrintFont, 5000, sf)
                        ix = (PLeft + 27.5) - s.Width / 2
                        iy = InjiTop + 3 - s.Height / 2
                        g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
                    Else
                        W = "N値計算用 "
                        s = g.MeasureString(W, PrintFont, 5000, sf)
                        ix = (PLeft + 27.5) - s.Width / 2
                        iy = InjiTop + 3 - s.Height / 2
                        g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
                    End If
                    ' Restores the 8-point font so the spec and breakdown columns and later rows
                    ' are not drawn at label size.
                    InsatuFontSize = 8
                    PrintFont.Dispose()
                    PrintFont = New Font(InsatuFont, InsatuFontSize, FontStyle.Regular)
                    W = Format(Val(KabeYoso(i, 8)), "0.00")
                    s = g.MeasureString(W, PrintFont, 5000, sf)
                    ix = (PLeft + 27.5) - s.Width / 2
                    iy = InjiTop + 6 - s.Height / 2
                    g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
                ElseIf Val(KabeYoso(i, 9)) = 1 And Val(KabeYoso(i, 6)) < Val(KabeYoso(i, 13)) And Nchi50upChk = True Then
                    W = Format((KabeYoso(i, 6)), "0.00")
                    s = g.MeasureString(W, PrintFont, 5000, sf)
                    ix = (PLeft + 27.5) - s.Width / 2
                    iy = InjiTop - s.Height / 2
                    g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
                    InsatuFontSize = 6
                    PrintFont.Dispose()
                    PrintFont = New Font(InsatuFont, InsatuFontSize, FontStyle.Regular)
                    If TokusyuKabeHkeisanChk = True And _
                        TokusyuKabeJkeisanChk = True And _
                        Check偏心率.Checked = True And _
                        Check壁率比.Checked = True And _
                        (Bairitu50upChk(0) = True Or Bairitu50upChk(1) = True Or Bairitu50upChk(2) = True) And _
                        (Jusoku50upChk(0) = True Or Jusoku50upChk(1) = True Or Jusoku50upChk(2) = True) Then
                        W = "N値・偏心・充足用 "
                        s = g.MeasureString(W, PrintFont, 5000, sf)
                        ix = (PLeft + 27.5) - s.Width / 2
                        iy = InjiTop + 3 - s.Height / 2
                        g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
                    ElseIf TokusyuKabeHkeisanChk = True And _
                        Check偏心率.Checked = True And (Bairitu50upChk(0) = True Or Bairitu50upChk(1) = True Or Bairitu50upChk(2) = True) Then
                        W = "N値・偏心計算用 "
                        s = g.MeasureString(W, PrintFont, 5000, sf)
                        ix = (PLeft + 27.5) - s.Width / 2
                        iy = InjiTop + 3 - s.Height / 2
                        g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
                    ElseIf TokusyuKabeJkeisanChk = True And _
                        Check壁率比.Checked = True And (Jusoku50upChk(0) = True Or Jusoku50upChk(1) = True Or Jusoku50upChk(2) = True) Then
                        W = "N値・充足計算用 "
                        s = g.MeasureString(W, PrintFont, 5000, sf)
                        ix = (PLeft + 27.5) - s.Width / 2
                        iy = InjiTop + 3 - s.Height / 2
                        g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
                    Else
                        W = "N値計算用 "
                        s = g.MeasureString(W, PrintFont, 5000, sf)
                        ix = (PLeft + 27.5) - s.Width / 2
                        iy = InjiTop + 3 - s.Height / 2
                        g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
                    End If
                    InsatuFontSize = 8
                    PrintFont.Dispose()
                    PrintFont = New Font(InsatuFont, InsatuFontSize, FontStyle.Regular)
                    W = Format(Val(KabeYoso(i, 13)), "0.00")
                    s = g.MeasureString(W, PrintFont, 5000, sf)
                    ix = (PLeft + 27.5) - s.Width / 2
                    iy = InjiTop + 6 - s.Height / 2
                    g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
                Else
                    W = Format(Val(KabeYoso(i, 6)), "0.00")
                    s = g.MeasureString(W, PrintFont, 5000, sf)
                    ix = (PLeft + 27.5) - s.Width / 2
                    iy = InjiTop - s.Height / 2
                    g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
                End If
            Else
                W = ""
            End If
            ' Spec column: the three text lines in columns 0, 1 and 2 are drawn left-aligned at
            ' PLeft + 45 on successive 3-unit lines. Empty lines are skipped but still take their
            ' space.
            W = KabeYoso(i, 0)
            If W <> "" Then
                s = g.MeasureString(W, PrintFont, 5000, sf)
                ix = PLeft + 45
                iy = InjiTop - s.Height / 2
                g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
            End If
            ' Breakdown column pairs: column 3 with the first text line, 4 with the second and 5
            ' with the third. When column 9 is 1 and the matching column 10, 11 or 12 is positive,
            ' that value is appended in brackets, e.g. "1.50 (2.00)".
            If Val(KabeYoso(i, 3)) > 0 Then
                W = Format(Val(KabeYoso(i, 3)), "0.00")
                If Val(KabeYoso(i, 9)) = 1 And Val(KabeYoso(i, 10)) > 0 Then
                    W = W + " (" + Format(Val(KabeYoso(i, 10)), "0.00") + ")"
                End If
                s = g.MeasureString(W, PrintFont, 5000, sf)
                ix = (PLeft + 150) - s.Width / 2
                iy = InjiTop - s.Height / 2
                g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
            End If
            ' Moves to the next sub-line. After the third, the next row adds 2 more before drawing
            ' its rule, so a block totals 11 units.
            InjiTop += 3
            W = KabeYoso(i, 1)
            If W <> "" Then
                s = g.MeasureString(W, PrintFont, 5000, sf)
                ix = PLeft + 45
                iy = InjiTop - s.Height / 2
                g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
            End If
            If Val(KabeYoso(i, 4)) > 0 Then
                W = (Format(Val(KabeYoso(i, 4)), "0.00"))
                If (Val(KabeYoso(i, 9)) = 1) And (Val(KabeYoso(i, 11)) > 0) Then
                    W = W + " (" + Format(Val(KabeYoso(i, 11)), "0.00") + ")"
                End If
                s = g.MeasureString(W, PrintFont, 5000, sf)
                ix = (PLeft + 150) - s.Width / 2
                iy = InjiTop - s.Height / 2
                g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
            End If
            InjiTop += 3
            W = KabeYoso(i, 2)
            If W <> "" Then
                s = g.MeasureString(W, PrintFont, 5000, sf)
                ix = PLeft + 45
                iy = InjiTop - s.Height / 2
                g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
            End If
            If Val(KabeYoso(i, 5)) > 0 Then
                W = Format(KabeYoso(i, 5), "0.00")
                If (Val(KabeYoso(i, 9)) = 1) And (Val(KabeYoso(i, 12)) > 0) Then
                    W = W + " (" + Format(Val(KabeYoso(i, 12)), "0.00") + ")"
                End If
                s = g.MeasureString(W, PrintFont, 5000, sf)
                ix = (PLeft + 150) - s.Width / 2
                iy = InjiTop - s.Height / 2
                g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
            End If
        Next i
        ' Closing rule under the last row, then the six vertical lines at the column edges,
        ' spanning from InjiWW1 so they also cross the header row.
        InjiTop = InjiTop + 2
        g.DrawLine(PSL, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(PSL, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(PSL, PLeft + 15, InjiWW1, PLeft + 15, InjiTop)
        g.DrawLine(PSL, PLeft + 40, InjiWW1, PLeft + 40, InjiTop)
        g.DrawLine(PSL, PLeft + 140, InjiWW1, PLeft + 140, InjiTop)
        g.DrawLine(PSL, PLeft + 160, InjiWW1, PLeft + 160, InjiTop)
        g.DrawLine(PSL, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        PSL.Dispose()
        SB.Dispose()
        ' The footnote prints only when the current floor MMkai has its flag set in
        ' Bairitu50upChk along with TokusyuKabeHkeisanChk. The empty branches fall through to it,
        ' and every other case jumps past it.
        If MMkai = 1 And TokusyuKabeHkeisanChk = True And Bairitu50upChk(0) = True Then
        ElseIf MMkai = 2 And TokusyuKabeHkeisanChk = True And Bairitu50upChk(1) = True Then
        ElseIf MMkai = 3 And TokusyuKabeHkeisanChk = True And Bairitu50upChk(2) = True Then
        Else
            GoTo TokusyuKabeShiyou2
        End If
        ' The footnote is right-aligned to the table's right edge: ix = PLeft + 180 minus the text
        ' width.
        InjiTop = InjiTop + 3
        W = "内訳欄()内数値は、Ｎ値用壁倍率を表示する"
        s = g.MeasureString(W, PrintFont, 3000, sf)
        ix = (PLeft + 180) - s.Width
        iy = InjiTop - s.Height / 2
        g.DrawString(W, PrintFont, Brushes.Black, ix, iy)
' Reached both after the footnote and when it is skipped, so the 8-point font is disposed on
' either path.
TokusyuKabeShiyou2:
        PrintFont.Dispose()
        ' ***************************************
        ' 検討時はロック解除しない
        ' ***************************************
        If PTypeChk = 1 Then
        Else
            ' When PTypeChk is not 1, the form stays open only if one check passes; otherwise it
            ' falls through to Close(). Helper executables in the startup folder are looked for in
            ' the order 2, 3, 1. The first one found decides: only a running process of that name
            ' is searched for, and the registry check runs only when none of the three files
            ' exist.
            Dim Process1 As System.Diagnostics.Process
            '=======================================================
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Then
                '次に起動しようとしているアプリケーションが起動していないかを調べる
                For Each Process1 In System.Diagnostics.Process.GetProcesses()
                    ' ProcessName carries no ".exe" extension, so the bare name is compared.
                    ' Finding it returns at once, leaving the form open.
                    If Process1.ProcessName = "Ka5HspCk2" Then
                        Return
                    End If
                Next
            ElseIf Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                '次に起動しようとしているアプリケーションが起動していないかを調べる
                For Each Process1 In System.Diagnostics.Process.GetProcesses()
                    If Process1.ProcessName = "Ka5HspCk3" Then
                        Return
                    End If
                Next
            ElseIf Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Then
                '次に起動しようとしているアプリケーションが起動していないかを調べる
                For Each Process1 In System.Diagnostics.Process.GetProcesses()
                    If Process1.ProcessName = "Ka5HspCk1" Then
                        Return
                    End If
                Next
            Else
                '=====================================================================================
                ' ロック
                '=====================================================================================
                W = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If W <> "" Then
                    ' The stored value is Base64 text holding UTF-8. It passes when its first 5
                    ' characters equal one of two stored values and its last 3 equal one of three.
                    Dim b As Byte() = Convert.FromBase64String(W)
                    W = System.Text.Encoding.UTF8.GetString(b)
                    If Strings.Left(W, 5) = abcKbPw Or Strings.Left(W, 5) = RbcKbPw Then
                        If Strings.Right(W, 3) = abdKbPw Or Strings.Right(W, 3) = RbdKbPw Or Strings.Right(W, 3) = abeKbPw Then
                            Return
                        End If
                    End If
                End If
            End If
            ' Form.Close on this insatu form. The page is already drawn by this point; only the
            ' Return paths above keep the form open.
            Close()
        End If
        ' Keeps the normal path from falling into the error handler below.
        Exit Sub
' The error handler stamps "Print Error" in 72-point bold silver, centred on x = 105 (not offset
' from PLeft) and 140 below PTop. It has no Resume, so after an error the footnote and lock check
' never run.
ErrTokusyuKabeShiyou:
        InsatuFontSize = 72
        PrintFont.Dispose()
        PrintFont = New Font("ＭＳ ゴシック", InsatuFontSize, FontStyle.Bold)
        W = "Print Error"
        s = g.MeasureString(W, PrintFont, 5000, sf)
        ix = 105 - s.Width / 2
        iy = (PTop + 140) - s.Height / 2
        g.DrawString(W, PrintFont, Brushes.Silver, ix, iy)
        PrintFont.Dispose()
        PSL.Dispose()
        SB.Dispose()
    End Sub

End Class
