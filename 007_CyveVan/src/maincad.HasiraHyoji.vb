' Draws an elevation-style view along one grid line onto gSub, working in three passes over the
' same SinData rows and CadData entries. The first pass outlines the ends of type 4, 41 and 6
' entries in one of three vertical bands chosen by CadData(j,8). For band-fitting type 4 entries
' it also records a row in ItijiData and calls SujikaiHyoji. The second pass fills red bars at
' type 8 points, with a height set by which bands have an entry at that point and by Kaidate. The
' third pass fills blue bars at type 9 points.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '新規版伏図用

    Private Sub HasiraHyoji()        '柱基礎  壁

        Dim i As Integer
        Dim j As Integer
        Dim n As Integer
        ' R is reused for every shape in all three passes. Each branch sets every field it relies
        ' on, or keeps Y, Width and Height from the line just above, before it draws.
        Dim R As Rectangle
        ' These three flags are reset for each type 8 entry. They record whether any type 4, 41 or
        ' 6 entry in band 1, band 2 or band 3 (CadData(i,8) = 1, 2, 3) touches that entry's point.
        Dim Kaburi As Integer
        Dim Kaburi41 As Integer
        Dim KaburiX As Integer

        ' The light grey set here is never used for drawing, because every branch replaces pn900
        ' with the blue pen before its first DrawRectangle.
        Dim pn900 As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(240, 240, 240)))
        ' HP1 and the hp1 written in later passes are one variable, since Visual Basic names
        ' ignore case. It is replaced with a red or blue brush before each FillRectangle, so this
        ' pale start colour never reaches the screen.
        Dim HP1 As New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))


        '一時データのクリア
        For n = 0 To 1000
            ' Zeroes rows 0 to 1000 and columns 0 to 15 of the shared ItijiData table. Rows left
            ' over from an earlier call therefore cannot mix with the rows added below. Columns 5,
            ' 6, 8 and 14 are never written in this method, so they stay at 0.
            For i = 0 To 15
                ItijiData(n, i) = 0
            Next i
        Next n

        ' Filled rows start at index 1, because the count is raised before each write. Row 0 stays
        ' all zero.
        ItijiDataCount = 0


        ' First pass. It finds the grid line to display in SinData and outlines the ends of
        ' wall-type entries (types 4, 41 and 6) that lie along it.
        For n = 1 To SinCount

            '通り芯が「X」が優先される場合
            If JikuHyoji = 1 And SinData(n, 0) = 2 And SinData(n, 9) = YTori Then

                ' Every CadData entry from 1 to LineCount is tested against grid line n. The
                ' tolerance SakuzuGosa is inclusive on both sides, so with SinData(n,2) = 3640 and
                ' SakuzuGosa = 5, values from 3635 to 3645 count as on the line.
                For j = 1 To LineCount
                    ' Only types 4, 41 and 6 enter the band branches. CadData(j,8) then picks the
                    ' band, and any value other than 1, 2 or 3 draws nothing.
                    If CadData(j, 0) = 4 Or CadData(j, 0) = 41 Or CadData(j, 0) = 6 Then
                        ' Band 1 covers drawing Y 500 to 3000. The branch order inside matters. An
                        ' entry with both ends on the line takes the first matching branch. An
                        ' entry with only one end on the line falls to the start-only or end-only
                        ' branch, which draws a single outline.
                        If CadData(j, 8) = 1 Then
                            If CadData(j, 0) = 4 And CadData(j, 2) >= (SinData(n, 2) - SakuzuGosa) And CadData(j, 2) <= (SinData(n, 2) + SakuzuGosa) _
                                            And CadData(j, 4) >= (SinData(n, 2) - SakuzuGosa) And CadData(j, 4) <= (SinData(n, 2) + SakuzuGosa) Then


                                ' The colour &H33,&H0,&HCC is the same RGB(51,0,204) that fills
                                ' the type 9 bars in the third pass.
                                pn900 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(&H33, &H0, &HCC)))  '青linecolor


                                ' The outline is 100 wide and centred on the start X. With
                                ' CadData(j,1) = 1000 it covers X 950 to 1050 and Y 500 to 3000.
                                ' Int(Val(...)) rounds a fractional coordinate down before the
                                ' subtraction.
                                R.X = Int(Val(CadData(j, 1))) - 50   'x始点
                                R.Y = 500   'Y始点
                                R.Width = 100   'Xのサイズ
                                R.Height = 2500 'Yのサイズ

                                gSub.DrawRectangle(pn900, R)

                                ' Only X changes, so the second outline reuses the band's Y and
                                ' size and marks the end point.
                                R.X = Int(Val(CadData(j, 3))) - 50
                                gSub.DrawRectangle(pn900, R)


                                '一時データに値設定

                                ItijiDataCount = ItijiDataCount + 1


                                ' The two X values are stored in ascending order, each moved 100
                                ' inward, whichever way the entry was drawn. For ends 2820 and
                                ' 1000 the Else branch stores 1100 and 2720. The Y pair 550 to
                                ' 2950 sits 50 inside the band 1 outline.
                                If Val(CadData(j, 1)) < Val(CadData(j, 3)) Then
                                    ItijiData(ItijiDataCount, 1) = Val(CadData(j, 1)) + 100
                                    ItijiData(ItijiDataCount, 2) = 550
                                    ItijiData(ItijiDataCount, 3) = Val(CadData(j, 3)) - 100
                                    ItijiData(ItijiDataCount, 4) = 2950
                                Else
                                    ItijiData(ItijiDataCount, 1) = Val(CadData(j, 3)) + 100
                                    ItijiData(ItijiDataCount, 2) = 550
                                    ItijiData(ItijiDataCount, 3) = Val(CadData(j, 1)) - 100
                                    ItijiData(ItijiDataCount, 4) = 2950
                                End If

                                ' Column 0 keeps the CadData index, so code reading ItijiData can
                                ' get back to the source entry.
                                ItijiData(ItijiDataCount, 0) = j

                                ' Columns 7, 9 to 13 and 15 are copied unchanged from the same
                                ' CadData columns. Only the position columns 1 to 4 are rewritten.
                                ItijiData(ItijiDataCount, 7) = CadData(j, 7)    '兼用フラグ

                                ItijiData(ItijiDataCount, 9) = CadData(j, 9)
                                ItijiData(ItijiDataCount, 10) = CadData(j, 10)
                                ItijiData(ItijiDataCount, 11) = CadData(j, 11)
                                ItijiData(ItijiDataCount, 12) = CadData(j, 12)
                                ItijiData(ItijiDataCount, 13) = CadData(j, 13)
                                ItijiData(ItijiDataCount, 15) = CadData(j, 15)      '脚長1FLAG  1:あり  0:なし

                                ' ItijiHyoji is pointed at the row just written before the length
                                ' check and before SujikaiHyoji, so it always names the newest
                                ' row.
                                ItijiHyoji = ItijiDataCount

                                ' When Miman900Chk is True the length test is skipped, and every
                                ' type 4 entry that fits in the band reaches SujikaiHyoji.
                                If Miman900Chk = False Then

                                    ' SumSyahen is the straight-line length of the entry, with the
                                    ' fraction cut off by Fix. From (0,0) to (600,600) it is
                                    ' Fix(848.52) = 848, which is below 899, so the test below
                                    ' applies. From (0,0) to (900,0) it is 900, which goes
                                    ' straight on.
                                    SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2))

                                    If SumSyahen < 899 Then

                                        ' A short entry with DFRenkabe False moves to the next j,
                                        ' past SujikaiHyoji. Its ItijiData row and both outlines
                                        ' have already been made and are kept.
                                        If DFRenkabe = False Then
                                            Continue For
                                        Else
                                            ' RenkabeDATAChk is filled in a fixed slot order:
                                            ' type, start X, start Y, end X, end Y, band (column
                                            ' 8) and column 12. RenkabeChk is called only after
                                            ' all seven slots are set.
                                            RenkabeDATAChk(0) = CadData(j, 0)           'データ種別
                                            RenkabeDATAChk(1) = CadData(j, 1)           ' SX
                                            RenkabeDATAChk(2) = CadData(j, 2)     ' SY
                                            RenkabeDATAChk(3) = CadData(j, 3)           ' EX
                                            RenkabeDATAChk(4) = CadData(j, 4)     ' EY
                                            RenkabeDATAChk(5) = CadData(j, 8)           '線色
                                            RenkabeDATAChk(6) = CadData(j, 12)          'バネ指定

                                            ' The outcome of RenkabeChk is read from the shared
                                            ' Renkabe flag right after the call, so nothing may
                                            ' run between the two.
                                            Call RenkabeChk()

                                            ' A False result skips SujikaiHyoji for this entry. A
                                            ' True result lets the short entry through as if it
                                            ' had passed the length test.
                                            If Renkabe = False Then
                                                Continue For
                                            End If
                                        End If

                                    End If

                                End If

                                ' SujikaiHyoji runs only for type 4 entries whose ends both lie on
                                ' the line, and only after ItijiHyoji points at their new row.
                                Call SujikaiHyoji()

                            ElseIf CadData(j, 0) = 41 And CadData(j, 2) >= (SinData(n, 2) - SakuzuGosa) And CadData(j, 2) <= (SinData(n, 2) + SakuzuGosa) _
                                            And CadData(j, 4) >= (SinData(n, 2) - SakuzuGosa) And CadData(j, 4) <= (SinData(n, 2) + SakuzuGosa) Then

                                ' Type 41 entries with both ends on the line get the same two
                                ' outlines as type 4 but add no ItijiData row and never reach
                                ' SujikaiHyoji.
                                pn900 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(&H33, &H0, &HCC)))  '青linecolor


                                R.X = Int(Val(CadData(j, 1))) - 50   'x始点
                                R.Y = 500   'Y始点
                                R.Width = 100   'Xのサイズ
                                R.Height = 2500 'Yのサイズ

                                gSub.DrawRectangle(pn900, R)

                                R.X = Int(Val(CadData(j, 3))) - 50

                                gSub.DrawRectangle(pn900, R)

                            ElseIf (CadData(j, 0) = 4 Or CadData(j, 0) = 41 Or CadData(j, 0) = 6) And CadData(j, 2) >= (SinData(n, 2) - SakuzuGosa) And CadData(j, 2) <= (SinData(n, 2) + SakuzuGosa) Then
                                ' This branch fires when only the start Y is on the line. It also
                                ' catches type 6 entries with both ends on the line, since type 6
                                ' is not in the two branches above it. Either way it draws one
                                ' outline, at the start X only.
                                pn900 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(&H33, &H0, &HCC)))  '青linecolor

                                R.X = Int(Val(CadData(j, 1))) - 50   'x始点
                                R.Y = 500   'Y始点
                                R.Width = 100   'Xのサイズ
                                R.Height = 2500 'Yのサイズ

                                gSub.DrawRectangle(pn900, R)

                            ElseIf (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And CadData(j, 4) >= (SinData(n, 2) - SakuzuGosa) And CadData(j, 4) <= (SinData(n, 2) + SakuzuGosa) Then

                                ' Type 6 is left out here, so a type 6 entry whose end alone lies
                                ' on the line draws nothing.
                                pn900 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(&H33, &H0, &HCC)))  '青linecolor

                                R.X = Int(Val(CadData(j, 3))) - 50   'x始点
                                R.Y = 500   'Y始点
                                R.Width = 100   'Xのサイズ
                                R.Height = 2500 'Yのサイズ

                                gSub.DrawRectangle(pn900, R)

                            End If

                        ElseIf CadData(j, 8) = 2 Then


                            ' Band 2 (CadData(j,8) = 2) follows the same logic as band 1 but is
                            ' placed lower, from Y 3300 to 6000.
                            If CadData(j, 0) = 4 And CadData(j, 2) >= (SinData(n, 2) - SakuzuGosa) And CadData(j, 2) <= (SinData(n, 2) + SakuzuGosa) _
                                            And CadData(j, 4) >= (SinData(n, 2) - SakuzuGosa) And CadData(j, 4) <= (SinData(n, 2) + SakuzuGosa) Then


                                pn900 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(&H33, &H0, &HCC)))  '青linecolor


                                R.X = Int(Val(CadData(j, 1))) - 50   'x始点
                                ' A 2700-high outline from 3300 ends at 6000. That leaves a 300
                                ' gap below band 1, which ends at 3000.
                                R.Y = 3300  'Y始点
                                R.Width = 100   'Xのサイズ
                                R.Height = 2700 'Yのサイズ

                                gSub.DrawRectangle(pn900, R)

                                R.X = Int(Val(CadData(j, 3))) - 50

                                gSub.DrawRectangle(pn900, R)

                                '一時データに値設定

                                ItijiDataCount = ItijiDataCount + 1


                                ' The band 2 row takes Y 3350 to 5950, 50 inside the outline. X is
                                ' ordered and moved inward as in band 1: ends 500 and 4140 store
                                ' 600 and 4040.
                                If Val(CadData(j, 1)) < Val(CadData(j, 3)) Then
                                    ItijiData(ItijiDataCount, 1) = Val(CadData(j, 1)) + 100
                                    ItijiData(ItijiDataCount, 2) = 3350
                                    ItijiData(ItijiDataCount, 3) = Val(CadData(j, 3)) - 100
                                    ItijiData(ItijiDataCount, 4) = 5950
                                Else
                                    ItijiData(ItijiDataCount, 1) = Val(CadData(j, 3)) + 100
                                    ItijiData(ItijiDataCount, 2) = 3350
                                    ItijiData(ItijiDataCount, 3) = Val(CadData(j, 1)) - 100
                                    ItijiData(ItijiDataCount, 4) = 5950
                                End If

                                ' The same back-reference and column copy as band 1, so readers of
                                ' ItijiData cannot tell the bands apart except by columns 2 and 4.
                                ItijiData(ItijiDataCount, 0) = j

                                ItijiData(ItijiDataCount, 7) = CadData(j, 7)    '兼用フラグ

                                ItijiData(ItijiDataCount, 9) = CadData(j, 9)
                                ItijiData(ItijiDataCount, 10) = CadData(j, 10)
                                ItijiData(ItijiDataCount, 11) = CadData(j, 11)
                                ItijiData(ItijiDataCount, 12) = CadData(j, 12)
                                ItijiData(ItijiDataCount, 13) = CadData(j, 13)
                                ItijiData(ItijiDataCount, 15) = CadData(j, 15)      '脚長1FLAG  1:あり  0:なし

                                ItijiHyoji = ItijiDataCount

                                ' The short-entry filter is the same here, so a band 2 entry under
                                ' 899 long with DFRenkabe False keeps its ItijiData row but skips
                                ' SujikaiHyoji.
                                If Miman900Chk = False Then

                                    SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2))

                                    If SumSyahen < 899 Then

                                        If DFRenkabe = False Then
                                            Continue For
                                        Else
                                            RenkabeDATAChk(0) = CadData(j, 0)           'データ種別
                                            RenkabeDATAChk(1) = CadData(j, 1)           ' SX
                                            RenkabeDATAChk(2) = CadData(j, 2)     ' SY
                                            RenkabeDATAChk(3) = CadData(j, 3)           ' EX
                                            RenkabeDATAChk(4) = CadData(j, 4)     ' EY
                                            RenkabeDATAChk(5) = CadData(j, 8)           '線色
                                            RenkabeDATAChk(6) = CadData(j, 12)          'バネ指定

                                            Call RenkabeChk()

                                            If Renkabe = False Then
                                                Continue For
                                            End If
                                        End If

                                    End If

                                End If

                                ' Reached only by band 2 type 4 entries that passed the filter,
                                ' with ItijiHyoji on their row.
                                Call SujikaiHyoji()

                            ElseIf CadData(j, 0) = 41 And CadData(j, 2) >= (SinData(n, 2) - SakuzuGosa) And CadData(j, 2) <= (SinData(n, 2) + SakuzuGosa) _
                                            And CadData(j, 4) >= (SinData(n, 2) - SakuzuGosa) And CadData(j, 4) <= (SinData(n, 2) + SakuzuGosa) Then

                                ' Band 2 type 41 entry lying fully on the line: two outlines only.
                                pn900 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(&H33, &H0, &HCC)))  '青linecolor


                                R.X = Int(Val(CadData(j, 1))) - 50   'x始点
                                R.Y = 3300  'Y始点
                                R.Width = 100   'Xのサイズ
                                R.Height = 2700 'Yのサイズ

                                gSub.DrawRectangle(pn900, R)

                                R.X = Int(Val(CadData(j, 3))) - 50


                                gSub.DrawRectangle(pn900, R)

                            ElseIf (CadData(j, 0) = 4 Or CadData(j, 0) = 41 Or CadData(j, 0) = 6) And CadData(j, 2) >= (SinData(n, 2) - SakuzuGosa) And CadData(j, 2) <= (SinData(n, 2) + SakuzuGosa) Then
                                ' Band 2 start-only match, which also catches full-length type 6
                                ' entries: one outline at the start X.
                                pn900 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(&H33, &H0, &HCC)))  '青linecolor

                                R.X = Int(Val(CadData(j, 1))) - 50   'x始点
                                R.Y = 3300  'Y始点
                                R.Width = 100   'Xのサイズ
                                R.Height = 2700 'Yのサイズ

                                gSub.DrawRectangle(pn900, R)
                            ElseIf (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And CadData(j, 4) >= (SinData(n, 2) - SakuzuGosa) And CadData(j, 4) <= (SinData(n, 2) + SakuzuGosa) Then

                                ' Band 2 end-only match for types 4 and 41: one outline at the end
                                ' X.
                                pn900 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(&H33, &H0, &HCC)))  '青linecolor

                                R.X = Int(Val(CadData(j, 3))) - 50   'x始点
                                R.Y = 3300  'Y始点
                                R.Width = 100   'Xのサイズ
                                R.Height = 2700 'Yのサイズ

                                gSub.DrawRectangle(pn900, R)

                            End If

                        ElseIf CadData(j, 8) = 3 Then

                            '色が黄色の場合

                            If CadData(j, 0) = 4 And CadData(j, 2) >= (SinData(n, 2) - SakuzuGosa) And CadData(j, 2) <= (SinData(n, 2) + SakuzuGosa) _
                                            And CadData(j, 4) >= (SinData(n, 2) - SakuzuGosa) And CadData(j, 4) <= (SinData(n, 2) + SakuzuGosa) Then


                                ' Band 3 (CadData(j,8) = 3) covers Y 6300 to 9000, 300 below band
                                ' 2.
                                pn900 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(&H33, &H0, &HCC)))  '青linecolor


                                R.X = Int(Val(CadData(j, 1))) - 50   'x始点
                                ' With CadData(j,1) = 2730 the first band 3 outline covers X 2680
                                ' to 2780 and Y 6300 to 9000.
                                R.Y = 6300  'Y始点
                                R.Width = 100   'Xのサイズ
                                R.Height = 2700 'Yのサイズ

                                gSub.DrawRectangle(pn900, R)


                                R.X = Int(Val(CadData(j, 3))) - 50

                                gSub.DrawRectangle(pn900, R)
                                '一時データに値設定
                                ItijiDataCount = ItijiDataCount + 1


                                ' The band 3 row takes Y 6350 to 8950. X is ordered and moved 100
                                ' inward, as in the other bands.
                                If Val(CadData(j, 1)) < Val(CadData(j, 3)) Then
                                    ItijiData(ItijiDataCount, 1) = Val(CadData(j, 1)) + 100
                                    ItijiData(ItijiDataCount, 2) = 6350
                                    ItijiData(ItijiDataCount, 3) = Val(CadData(j, 3)) - 100
                                    ItijiData(ItijiDataCount, 4) = 8950
                                Else
                                    ItijiData(ItijiDataCount, 1) = Val(CadData(j, 3)) + 100
                                    ItijiData(ItijiDataCount, 2) = 6350
                                    ItijiData(ItijiDataCount, 3) = Val(CadData(j, 1)) - 100
                                    ItijiData(ItijiDataCount, 4) = 8950
                                End If

                                ' Column 0 again holds the CadData index of this band 3 entry.
                                ItijiData(ItijiDataCount, 0) = j

                                ItijiData(ItijiDataCount, 7) = CadData(j, 7)    '兼用フラグ

                                ItijiData(ItijiDataCount, 9) = CadData(j, 9)
                                ItijiData(ItijiDataCount, 10) = CadData(j, 10)
                                ItijiData(ItijiDataCount, 11) = CadData(j, 11)
                                ItijiData(ItijiDataCount, 12) = CadData(j, 12)
                                ItijiData(ItijiDataCount, 13) = CadData(j, 13)
                                ItijiData(ItijiDataCount, 15) = CadData(j, 15)      '脚長1FLAG  1:あり  0:なし

                                ItijiHyoji = ItijiDataCount

                                ' The length filter and Renkabe check run here in the same way as
                                ' for bands 1 and 2.
                                If Miman900Chk = False Then

                                    ' This length uses the raw columns 1 to 4 without Val, unlike
                                    ' the rectangle and ItijiData positions.
                                    SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2))

                                    If SumSyahen < 899 Then

                                        If DFRenkabe = False Then
                                            Continue For
                                        Else
                                            RenkabeDATAChk(0) = CadData(j, 0)           'データ種別
                                            RenkabeDATAChk(1) = CadData(j, 1)           ' SX
                                            RenkabeDATAChk(2) = CadData(j, 2)     ' SY
                                            RenkabeDATAChk(3) = CadData(j, 3)           ' EX
                                            RenkabeDATAChk(4) = CadData(j, 4)     ' EY
                                            RenkabeDATAChk(5) = CadData(j, 8)           '線色
                                            RenkabeDATAChk(6) = CadData(j, 12)          'バネ指定

                                            Call RenkabeChk()

                                            If Renkabe = False Then
                                                Continue For
                                            End If
                                        End If

                                    End If

                                End If

                                ' The last place in the X branch where SujikaiHyoji is called.
                                Call SujikaiHyoji()

                            ElseIf CadData(j, 0) = 41 And CadData(j, 2) >= (SinData(n, 2) - SakuzuGosa) And CadData(j, 2) <= (SinData(n, 2) + SakuzuGosa) _
                                            And CadData(j, 4) >= (SinData(n, 2) - SakuzuGosa) And CadData(j, 4) <= (SinData(n, 2) + SakuzuGosa) Then

                                pn900 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(&H33, &H0, &HCC)))  '青linecolor


                                ' Band 3 type 41 fully on the line: two outlines, no ItijiData
                                ' row.
                                R.X = Int(Val(CadData(j, 1))) - 50   'x始点
                                R.Y = 6300  'Y始点
                                R.Width = 100   'Xのサイズ
                                R.Height = 2700 'Yのサイズ

                                gSub.DrawRectangle(pn900, R)

                                R.X = Int(Val(CadData(j, 3))) - 50


                                gSub.DrawRectangle(pn900, R)

                            ElseIf (CadData(j, 0) = 4 Or CadData(j, 0) = 41 Or CadData(j, 0) = 6) And CadData(j, 2) >= (SinData(n, 2) - SakuzuGosa) And CadData(j, 2) <= (SinData(n, 2) + SakuzuGosa) Then
                                pn900 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(&H33, &H0, &HCC)))  '青linecolor

                                ' Band 3 start-only match, which also catches full-length type 6
                                ' entries.
                                R.X = Int(Val(CadData(j, 1))) - 50   'x始点
                                R.Y = 6300  'Y始点
                                R.Width = 100   'Xのサイズ
                                R.Height = 2700 'Yのサイズ

                                gSub.DrawRectangle(pn900, R)
                            ElseIf (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And CadData(j, 4) >= (SinData(n, 2) - SakuzuGosa) And CadData(j, 4) <= (SinData(n, 2) + SakuzuGosa) Then

                                pn900 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(&H33, &H0, &HCC)))  '青linecolor

                                ' Band 3 end-only match for types 4 and 41.
                                R.X = Int(Val(CadData(j, 3))) - 50   'x始点
                                R.Y = 6300  'Y始点
                                R.Width = 100   'Xのサイズ
                                R.Height = 2700 'Yのサイズ

                                gSub.DrawRectangle(pn900, R)
                            End If

                        End If

                    End If

                Next

                ' Leaves the SinData loop after the first row that matches the X test. Only one
                ' grid line is drawn in this pass, even if later rows would match too.
                Exit For

            End If

            '通り芯が「Y」が優先される場合
            If JikuHyoji = 2 And SinData(n, 0) = 1 And SinData(n, 9) = XTori Then

                ' Y-priority branch. The match uses X (columns 1 and 3 against SinData(n,1)),
                ' while the horizontal drawing position comes from the Y columns 2 and 4. The same
                ' bands and widths apply. There is no Exit For after it, so every SinData row that
                ' meets the Y test is processed.
                For j = 1 To LineCount

                    If CadData(j, 0) = 4 Or CadData(j, 0) = 41 Or CadData(j, 0) = 6 Then


                        ' The band choice again comes from CadData(j,8) and only covers the values
                        ' 1, 2 and 3.
                        If CadData(j, 8) = 1 Then
                            ' Both X ends must lie within SakuzuGosa of SinData(n,1). With
                            ' SinData(n,1) = 0 and SakuzuGosa = 5, an entry from X 3 to X -2
                            ' qualifies.
                            If CadData(j, 0) = 4 And CadData(j, 1) >= (SinData(n, 1) - SakuzuGosa) And CadData(j, 1) <= (SinData(n, 1) + SakuzuGosa) _
                                            And CadData(j, 3) >= (SinData(n, 1) - SakuzuGosa) And CadData(j, 3) <= (SinData(n, 1) + SakuzuGosa) Then

                                ' The pen is set to the same blue here as in the X branch.
                                pn900 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(&H33, &H0, &HCC)))  '青linecolor

                                ' Here the outline is centred on the entry's start Y. A start Y of
                                ' 1820 gives X 1770 to 1870 in the drawing.
                                R.X = Int(Val(CadData(j, 2))) - 50   'x始点
                                R.Y = 500   'Y始点
                                R.Width = 100   'Xのサイズ
                                R.Height = 2500 'Yのサイズ

                                gSub.DrawRectangle(pn900, R)

                                ' The second outline is centred on the end Y, column 4.
                                R.X = Int(Val(CadData(j, 4))) - 50

                                gSub.DrawRectangle(pn900, R)

                                '一時データに値設定

                                ItijiDataCount = ItijiDataCount + 1


                                ' The ItijiData X pair is built from Y columns 2 and 4, ordered
                                ' and moved inward. Y values 3640 and 0 store 100 and 3540.
                                If Val(CadData(j, 2)) < Val(CadData(j, 4)) Then
                                    ItijiData(ItijiDataCount, 1) = Val(CadData(j, 2)) + 100
                                    ItijiData(ItijiDataCount, 2) = 550
                                    ItijiData(ItijiDataCount, 3) = Val(CadData(j, 4)) - 100
                                    ItijiData(ItijiDataCount, 4) = 2950
                                Else
                                    ItijiData(ItijiDataCount, 1) = Val(CadData(j, 4)) + 100
                                    ItijiData(ItijiDataCount, 2) = 550
                                    ItijiData(ItijiDataCount, 3) = Val(CadData(j, 2)) - 100
                                    ItijiData(ItijiDataCount, 4) = 2950
                                End If

                                ' The CadData index and the copied columns are the same as in the
                                ' X branch. Only the source of columns 1 and 3 differs.
                                ItijiData(ItijiDataCount, 0) = j

                                ItijiData(ItijiDataCount, 7) = CadData(j, 7)    '兼用フラグ

                                ItijiData(ItijiDataCount, 9) = CadData(j, 9)
                                ItijiData(ItijiDataCount, 10) = CadData(j, 10)
                                ItijiData(ItijiDataCount, 11) = CadData(j, 11)
                                ItijiData(ItijiDataCount, 12) = CadData(j, 12)
                                ItijiData(ItijiDataCount, 13) = CadData(j, 13)
                                ItijiData(ItijiDataCount, 15) = CadData(j, 15)      '脚長1FLAG  1:あり  0:なし

                                ' ItijiHyoji is set to this row before SujikaiHyoji, as in the X
                                ' branch.
                                ItijiHyoji = ItijiDataCount

                                If Miman900Chk = False Then

                                    ' The length is direction-independent, so the 899 threshold
                                    ' means the same thing for entries along X and along Y.
                                    SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2))

                                    If SumSyahen < 899 Then

                                        If DFRenkabe = False Then
                                            Continue For
                                        Else
                                            RenkabeDATAChk(0) = CadData(j, 0)           'データ種別
                                            ' RenkabeDATAChk still takes columns 1 to 4 in stored
                                            ' order, not swapped like the drawing positions.
                                            RenkabeDATAChk(1) = CadData(j, 1)           ' SX
                                            RenkabeDATAChk(2) = CadData(j, 2)     ' SY
                                            RenkabeDATAChk(3) = CadData(j, 3)           ' EX
                                            RenkabeDATAChk(4) = CadData(j, 4)     ' EY
                                            RenkabeDATAChk(5) = CadData(j, 8)           '線色
                                            RenkabeDATAChk(6) = CadData(j, 12)          'バネ指定

                                            ' Renkabe is read right after this call, as in the X
                                            ' branch.
                                            Call RenkabeChk()

                                            If Renkabe = False Then
                                                Continue For
                                            End If
                                        End If

                                    End If

                                End If

                                ' SujikaiHyoji runs for band 1 type 4 entries on the Y line that
                                ' passed the filter.
                                Call SujikaiHyoji()

                            ElseIf CadData(j, 0) = 41 And CadData(j, 1) >= (SinData(n, 1) - SakuzuGosa) And CadData(j, 1) <= (SinData(n, 1) + SakuzuGosa) _
                                            And CadData(j, 3) >= (SinData(n, 1) - SakuzuGosa) And CadData(j, 3) <= (SinData(n, 1) + SakuzuGosa) Then

                                ' Band 1 type 41 entry lying fully on the Y line: two outlines at
                                ' its start Y and end Y.
                                pn900 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(&H33, &H0, &HCC)))  '青linecolor

                                R.X = Int(Val(CadData(j, 2))) - 50   'x始点
                                R.Y = 500   'Y始点
                                R.Width = 100   'Xのサイズ
                                R.Height = 2500 'Yのサイズ

                                gSub.DrawRectangle(pn900, R)

                                R.X = Int(Val(CadData(j, 4))) - 50


                                gSub.DrawRectangle(pn900, R)


                            ElseIf (CadData(j, 0) = 4 Or CadData(j, 0) = 41 Or CadData(j, 0) = 6) And CadData(j, 1) >= (SinData(n, 1) - SakuzuGosa) And CadData(j, 1) <= (SinData(n, 1) + SakuzuGosa) Then

                                pn900 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(&H33, &H0, &HCC)))  '青linecolor

                                ' Start X only on the line, or a full-length type 6 entry: one
                                ' outline at the start Y.
                                R.X = Int(Val(CadData(j, 2))) - 50   'x始点
                                R.Y = 500   'Y始点
                                R.Width = 100   'Xのサイズ
                                R.Height = 2500 'Yのサイズ

                                gSub.DrawRectangle(pn900, R)


                            ElseIf (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And CadData(j, 3) >= (SinData(n, 1) - SakuzuGosa) And CadData(j, 3) <= (SinData(n, 1) + SakuzuGosa) Then

                                pn900 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(&H33, &H0, &HCC)))  '青linecolor

                                ' End X only on the line, types 4 and 41: one outline at the end
                                ' Y.
                                R.X = Int(Val(CadData(j, 4))) - 50   'x始点
                                R.Y = 500   'Y始点
                                R.Width = 100   'Xのサイズ
                                R.Height = 2500 'Yのサイズ

                                gSub.DrawRectangle(pn900, R)
                            End If
                        ElseIf CadData(j, 8) = 2 Then

                            ' Band 2 of the Y branch.
                            If CadData(j, 0) = 4 And CadData(j, 1) >= (SinData(n, 1) - SakuzuGosa) And CadData(j, 1) <= (SinData(n, 1) + SakuzuGosa) _
                                            And CadData(j, 3) >= (SinData(n, 1) - SakuzuGosa) And CadData(j, 3) <= (SinData(n, 1) + SakuzuGosa) Then

                                pn900 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(&H33, &H0, &HCC)))  '青linecolor

                                ' Band 2 placement is Y 3300 to 6000, centred on the start Y.
                                R.X = Int(Val(CadData(j, 2))) - 50   'x始点
                                R.Y = 3300  'Y始点
                                R.Width = 100   'Xのサイズ
                                R.Height = 2700 'Yのサイズ

                                gSub.DrawRectangle(pn900, R)

                                R.X = Int(Val(CadData(j, 4))) - 50

                                gSub.DrawRectangle(pn900, R)

                                '一時データに値設定

                                ItijiDataCount = ItijiDataCount + 1


                                ' The band 2 row takes Y 3350 to 5950, with X built from the
                                ' ordered Y ends moved inward.
                                If Val(CadData(j, 2)) < Val(CadData(j, 4)) Then
                                    ItijiData(ItijiDataCount, 1) = Val(CadData(j, 2)) + 100
                                    ItijiData(ItijiDataCount, 2) = 3350
                                    ItijiData(ItijiDataCount, 3) = Val(CadData(j, 4)) - 100
                                    ItijiData(ItijiDataCount, 4) = 5950
                                Else
                                    ItijiData(ItijiDataCount, 1) = Val(CadData(j, 4)) + 100
                                    ItijiData(ItijiDataCount, 2) = 3350
                                    ItijiData(ItijiDataCount, 3) = Val(CadData(j, 2)) - 100
                                    ItijiData(ItijiDataCount, 4) = 5950
                                End If

                                ' Back-reference and column copy for the band 2 row.
                                ItijiData(ItijiDataCount, 0) = j

                                ItijiData(ItijiDataCount, 7) = CadData(j, 7)    '兼用フラグ

                                ItijiData(ItijiDataCount, 9) = CadData(j, 9)
                                ItijiData(ItijiDataCount, 10) = CadData(j, 10)
                                ItijiData(ItijiDataCount, 11) = CadData(j, 11)
                                ItijiData(ItijiDataCount, 12) = CadData(j, 12)
                                ItijiData(ItijiDataCount, 13) = CadData(j, 13)
                                ItijiData(ItijiDataCount, 15) = CadData(j, 15)      '脚長1FLAG  1:あり  0:なし

                                ItijiHyoji = ItijiDataCount

                                ' The length filter applies to band 2 entries on the Y line too.
                                If Miman900Chk = False Then

                                    SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2))

                                    If SumSyahen < 899 Then

                                        If DFRenkabe = False Then
                                            Continue For
                                        Else
                                            RenkabeDATAChk(0) = CadData(j, 0)           'データ種別
                                            RenkabeDATAChk(1) = CadData(j, 1)           ' SX
                                            RenkabeDATAChk(2) = CadData(j, 2)     ' SY
                                            RenkabeDATAChk(3) = CadData(j, 3)           ' EX
                                            RenkabeDATAChk(4) = CadData(j, 4)     ' EY
                                            RenkabeDATAChk(5) = CadData(j, 8)           '線色
                                            RenkabeDATAChk(6) = CadData(j, 12)          'バネ指定

                                            Call RenkabeChk()

                                            If Renkabe = False Then
                                                Continue For
                                            End If
                                        End If

                                    End If

                                End If

                                ' SujikaiHyoji runs for band 2 type 4 entries on the Y line.
                                Call SujikaiHyoji()

                            ElseIf CadData(j, 0) = 41 And CadData(j, 1) >= (SinData(n, 1) - SakuzuGosa) And CadData(j, 1) <= (SinData(n, 1) + SakuzuGosa) _
                                            And CadData(j, 3) >= (SinData(n, 1) - SakuzuGosa) And CadData(j, 3) <= (SinData(n, 1) + SakuzuGosa) Then

                                ' Band 2 type 41 entry fully on the Y line: outlines only.
                                pn900 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(&H33, &H0, &HCC)))  '青linecolor

                                R.X = Int(Val(CadData(j, 2))) - 50   'x始点
                                R.Y = 3300  'Y始点
                                R.Width = 100   'Xのサイズ
                                R.Height = 2700 'Yのサイズ

                                gSub.DrawRectangle(pn900, R)

                                R.X = Int(Val(CadData(j, 4))) - 50


                                gSub.DrawRectangle(pn900, R)

                            ElseIf (CadData(j, 0) = 4 Or CadData(j, 0) = 41 Or CadData(j, 0) = 6) And CadData(j, 1) >= (SinData(n, 1) - SakuzuGosa) And CadData(j, 1) <= (SinData(n, 1) + SakuzuGosa) Then

                                ' Band 2 start-only or full-length type 6: one outline.
                                pn900 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(&H33, &H0, &HCC)))  '青linecolor

                                R.X = Int(Val(CadData(j, 2))) - 50   'x始点
                                R.Y = 3300  'Y始点
                                R.Width = 100   'Xのサイズ
                                R.Height = 2700 'Yのサイズ

                                gSub.DrawRectangle(pn900, R)

                            ElseIf (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And CadData(j, 3) >= (SinData(n, 1) - SakuzuGosa) And CadData(j, 3) <= (SinData(n, 1) + SakuzuGosa) Then

                                pn900 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(&H33, &H0, &HCC)))  '青linecolor

                                ' Band 2 end-only, types 4 and 41: one outline at the end Y.
                                R.X = Int(Val(CadData(j, 4))) - 50   'x始点
                                R.Y = 3300  'Y始点
                                R.Width = 100   'Xのサイズ
                                R.Height = 2700 'Yのサイズ

                                gSub.DrawRectangle(pn900, R)

                            End If

                        ElseIf CadData(j, 8) = 3 Then

                            ' Band 3 of the Y branch.
                            If CadData(j, 0) = 4 And CadData(j, 1) >= (SinData(n, 1) - SakuzuGosa) And CadData(j, 1) <= (SinData(n, 1) + SakuzuGosa) _
                                            And CadData(j, 3) >= (SinData(n, 1) - SakuzuGosa) And CadData(j, 3) <= (SinData(n, 1) + SakuzuGosa) Then

                                pn900 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(&H33, &H0, &HCC)))  '青linecolor

                                ' Band 3 placement is Y 6300 to 9000, centred on the start Y.
                                R.X = Int(Val(CadData(j, 2))) - 50   'x始点
                                R.Y = 6300  'Y始点
                                R.Width = 100   'Xのサイズ
                                R.Height = 2700 'Yのサイズ

                                gSub.DrawRectangle(pn900, R)

                                R.X = Int(Val(CadData(j, 4))) - 50

                                gSub.DrawRectangle(pn900, R)
                                '一時データに値設定
                                ItijiDataCount = ItijiDataCount + 1


                                ' The band 3 row takes Y 6350 to 8950.
                                If Val(CadData(j, 2)) < Val(CadData(j, 4)) Then
                                    ItijiData(ItijiDataCount, 1) = Val(CadData(j, 2)) + 100
                                    ItijiData(ItijiDataCount, 2) = 6350
                                    ItijiData(ItijiDataCount, 3) = Val(CadData(j, 4)) - 100
                                    ItijiData(ItijiDataCount, 4) = 8950
                                Else
                                    ItijiData(ItijiDataCount, 1) = Val(CadData(j, 4)) + 100
                                    ItijiData(ItijiDataCount, 2) = 6350
                                    ItijiData(ItijiDataCount, 3) = Val(CadData(j, 2)) - 100
                                    ItijiData(ItijiDataCount, 4) = 8950
                                End If

                                ' Back-reference for the band 3 row.
                                ItijiData(ItijiDataCount, 0) = j

                                ItijiData(ItijiDataCount, 7) = CadData(j, 7)    '兼用フラグ

                                ItijiData(ItijiDataCount, 9) = CadData(j, 9)
                                ItijiData(ItijiDataCount, 10) = CadData(j, 10)
                                ItijiData(ItijiDataCount, 11) = CadData(j, 11)
                                ItijiData(ItijiDataCount, 12) = CadData(j, 12)
                                ItijiData(ItijiDataCount, 13) = CadData(j, 13)
                                ItijiData(ItijiDataCount, 15) = CadData(j, 15)      '脚長1FLAG  1:あり  0:なし

                                ItijiHyoji = ItijiDataCount

                                ' Length filter for band 3 entries on the Y line.
                                If Miman900Chk = False Then

                                    SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2))

                                    If SumSyahen < 899 Then

                                        If DFRenkabe = False Then
                                            Continue For
                                        Else
                                            RenkabeDATAChk(0) = CadData(j, 0)           'データ種別
                                            RenkabeDATAChk(1) = CadData(j, 1)           ' SX
                                            RenkabeDATAChk(2) = CadData(j, 2)     ' SY
                                            RenkabeDATAChk(3) = CadData(j, 3)           ' EX
                                            RenkabeDATAChk(4) = CadData(j, 4)     ' EY
                                            RenkabeDATAChk(5) = CadData(j, 8)           '線色
                                            RenkabeDATAChk(6) = CadData(j, 12)          'バネ指定

                                            Call RenkabeChk()

                                            If Renkabe = False Then
                                                Continue For
                                            End If
                                        End If

                                    End If

                                End If

                                ' SujikaiHyoji runs for band 3 type 4 entries on the Y line.
                                Call SujikaiHyoji()

                            ElseIf CadData(j, 0) = 41 And CadData(j, 1) >= (SinData(n, 1) - SakuzuGosa) And CadData(j, 1) <= (SinData(n, 1) + SakuzuGosa) _
                                            And CadData(j, 3) >= (SinData(n, 1) - SakuzuGosa) And CadData(j, 3) <= (SinData(n, 1) + SakuzuGosa) Then

                                pn900 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(&H33, &H0, &HCC)))  '青linecolor

                                ' Band 3 type 41 entry fully on the Y line: outlines only.
                                R.X = Int(Val(CadData(j, 2))) - 50   'x始点
                                R.Y = 6300  'Y始点
                                R.Width = 100   'Xのサイズ
                                R.Height = 2700 'Yのサイズ

                                gSub.DrawRectangle(pn900, R)

                                R.X = Int(Val(CadData(j, 4))) - 50


                                gSub.DrawRectangle(pn900, R)

                            ElseIf (CadData(j, 0) = 4 Or CadData(j, 0) = 41 Or CadData(j, 0) = 6) And CadData(j, 1) >= (SinData(n, 1) - SakuzuGosa) And CadData(j, 1) <= (SinData(n, 1) + SakuzuGosa) Then

                                pn900 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(&H33, &H0, &HCC)))  '青linecolor

                                ' Band 3 start-only or full-length type 6: one outline.
                                R.X = Int(Val(CadData(j, 2))) - 50   'x始点
                                R.Y = 6300  'Y始点
                                R.Width = 100   'Xのサイズ
                                R.Height = 2700 'Yのサイズ

                                gSub.DrawRectangle(pn900, R)
                            ElseIf (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And CadData(j, 3) >= (SinData(n, 1) - SakuzuGosa) And CadData(j, 3) <= (SinData(n, 1) + SakuzuGosa) Then

                                pn900 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(&H33, &H0, &HCC)))  '青linecolor

                                ' Band 3 end-only, types 4 and 41: one outline.
                                R.X = Int(Val(CadData(j, 4))) - 50   'x始点
                                R.Y = 6300  'Y始点
                                R.Width = 100   'Xのサイズ
                                R.Height = 2700 'Yのサイズ

                                gSub.DrawRectangle(pn900, R)

                            End If

                        End If

                    End If

                Next

            End If

        Next

        ' Second pass. It runs after every wall outline has been drawn and places red bars at type
        ' 8 points on the same grid line. Each bar's height depends on which bands have a wall
        ' entry meeting that point.
        For n = 1 To SinCount

            '通り芯が「X」が優先される場合
            If JikuHyoji = 1 And SinData(n, 0) = 2 And SinData(n, 9) = YTori Then

                ' The same grid-line choice as the first pass. The X branch stops after its first
                ' match at the Exit For below.
                For j = 1 To LineCount
                    ' A type 8 entry is placed by its start point only. It is on the line when its
                    ' start Y is within SakuzuGosa of SinData(n,2).
                    If CadData(j, 0) = 8 And CadData(j, 2) >= (SinData(n, 2) - SakuzuGosa) And CadData(j, 2) <= (SinData(n, 2) + SakuzuGosa) Then
                        ' All three flags must be cleared for each type 8 entry. Otherwise a match
                        ' found for an earlier point would make a bar for this one.
                        Kaburi = 0
                        Kaburi41 = 0
                        KaburiX = 0

                        ' A full scan of CadData for each type 8 entry, so the cost grows with
                        ' LineCount squared. A flag, once set, stays set for the rest of the scan.
                        For i = 1 To LineCount
                            ' Band 1 test: a type 4 or 41 entry whose start or end point, or a
                            ' type 6 entry whose start point, lies within SakuzuGosa of the type 8
                            ' point in both X and Y.
                            If CadData(i, 8) = 1 And (CadData(i, 0) = 4 Or CadData(i, 0) = 41) _
                                And CadData(i, 1) >= (CadData(j, 1) - SakuzuGosa) And CadData(i, 1) <= (CadData(j, 1) + SakuzuGosa) _
                                And CadData(i, 2) >= (CadData(j, 2) - SakuzuGosa) And CadData(i, 2) <= (CadData(j, 2) + SakuzuGosa) Then
                                Kaburi = 1
                            ElseIf CadData(i, 8) = 1 And (CadData(i, 0) = 4 Or CadData(i, 0) = 41) _
                                And CadData(i, 3) >= (CadData(j, 1) - SakuzuGosa) And CadData(i, 3) <= (CadData(j, 1) + SakuzuGosa) _
                                And CadData(i, 4) >= (CadData(j, 2) - SakuzuGosa) And CadData(i, 4) <= (CadData(j, 2) + SakuzuGosa) Then
                                Kaburi = 1
                            ElseIf CadData(i, 8) = 1 And CadData(i, 0) = 6 _
                                And CadData(i, 1) >= (CadData(j, 1) - SakuzuGosa) And CadData(i, 1) <= (CadData(j, 1) + SakuzuGosa) _
                                And CadData(i, 2) >= (CadData(j, 2) - SakuzuGosa) And CadData(i, 2) <= (CadData(j, 2) + SakuzuGosa) Then
                                Kaburi = 1
                            End If

                            ' The same point test for band 2 entries (CadData(i,8) = 2) sets
                            ' Kaburi41.
                            If CadData(i, 8) = 2 And (CadData(i, 0) = 4 Or CadData(i, 0) = 41) _
                                And CadData(i, 1) >= (CadData(j, 1) - SakuzuGosa) And CadData(i, 1) <= (CadData(j, 1) + SakuzuGosa) _
                                And CadData(i, 2) >= (CadData(j, 2) - SakuzuGosa) And CadData(i, 2) <= (CadData(j, 2) + SakuzuGosa) Then
                                Kaburi41 = 1
                            ElseIf CadData(i, 8) = 2 And (CadData(i, 0) = 4 Or CadData(i, 0) = 41) _
                                And CadData(i, 3) >= (CadData(j, 1) - SakuzuGosa) And CadData(i, 3) <= (CadData(j, 1) + SakuzuGosa) _
                                And CadData(i, 4) >= (CadData(j, 2) - SakuzuGosa) And CadData(i, 4) <= (CadData(j, 2) + SakuzuGosa) Then
                                Kaburi41 = 1
                            ElseIf CadData(i, 8) = 2 And CadData(i, 0) = 6 _
                                And CadData(i, 1) >= (CadData(j, 1) - SakuzuGosa) And CadData(i, 1) <= (CadData(j, 1) + SakuzuGosa) _
                                And CadData(i, 2) >= (CadData(j, 2) - SakuzuGosa) And CadData(i, 2) <= (CadData(j, 2) + SakuzuGosa) Then
                                Kaburi41 = 1
                            End If

                            ' The same point test for band 3 entries sets KaburiX.
                            If CadData(i, 8) = 3 And (CadData(i, 0) = 4 Or CadData(i, 0) = 41) _
                                And CadData(i, 1) >= (CadData(j, 1) - SakuzuGosa) And CadData(i, 1) <= (CadData(j, 1) + SakuzuGosa) _
                                And CadData(i, 2) >= (CadData(j, 2) - SakuzuGosa) And CadData(i, 2) <= (CadData(j, 2) + SakuzuGosa) Then
                                KaburiX = 1
                            ElseIf CadData(i, 8) = 3 And (CadData(i, 0) = 4 Or CadData(i, 0) = 41) _
                                And CadData(i, 3) >= (CadData(j, 1) - SakuzuGosa) And CadData(i, 3) <= (CadData(j, 1) + SakuzuGosa) _
                                And CadData(i, 4) >= (CadData(j, 2) - SakuzuGosa) And CadData(i, 4) <= (CadData(j, 2) + SakuzuGosa) Then
                                KaburiX = 1
                            ElseIf CadData(i, 8) = 3 And CadData(i, 0) = 6 _
                                And CadData(i, 1) >= (CadData(j, 1) - SakuzuGosa) And CadData(i, 1) <= (CadData(j, 1) + SakuzuGosa) _
                                And CadData(i, 2) >= (CadData(j, 2) - SakuzuGosa) And CadData(i, 2) <= (CadData(j, 2) + SakuzuGosa) Then
                                KaburiX = 1
                            End If
                        Next i

                        ' With Kaidate = 1 only bands 1 and 2 count. Both present gives one bar
                        ' from Y 500 to 6000. Band 2 alone gives 3000 to 6000. Band 1 alone gives
                        ' 500 to 3300. Neither gives nothing.
                        If Kaidate = 1 And Kaburi = 1 And Kaburi41 = 1 Then
                            ' The bar is filled solid red, 120 wide and centred on the type 8
                            ' point.
                            hp1 = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))

                            ' With CadData(j,1) = 910 the bar covers X 850 to 970.
                            R.X = Int(Val(CadData(j, 1))) - 60   'x始点
                            R.Y = 500 'Y始点
                            R.Width = 120   'Xのサイズ
                            R.Height = 5500 'Yのサイズ

                            gSub.FillRectangle(hp1, R)
                        ElseIf Kaidate = 1 And Kaburi = 0 And Kaburi41 = 1 Then
                            ' Band 2 only: the bar starts at 3000, the bottom of the band 1
                            ' outline, and ends at 6000.
                            hp1 = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))

                            R.X = Int(Val(CadData(j, 1))) - 60   'x始点
                            R.Y = 3000 'Y始点
                            R.Width = 120   'Xのサイズ
                            R.Height = 3000 'Yのサイズ

                            gSub.FillRectangle(hp1, R)
                        ElseIf Kaidate = 1 And Kaburi = 1 And Kaburi41 = 0 Then
                            ' Band 1 only: the bar runs from 500 to 3300, the top of band 2.
                            hp1 = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))

                            R.X = Int(Val(CadData(j, 1))) - 60   'x始点
                            R.Y = 500 'Y始点
                            R.Width = 120   'Xのサイズ
                            R.Height = 2800 'Yのサイズ

                            gSub.FillRectangle(hp1, R)


                        ElseIf Kaidate = 2 And Kaburi = 1 And Kaburi41 = 1 And KaburiX = 1 Then
                            ' Kaidate = 2 with all three bands present: one bar from 500 to 9000.
                            hp1 = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                            R.X = Int(Val(CadData(j, 1))) - 60   'x始点
                            R.Y = 500 'Y始点
                            R.Width = 120   'Xのサイズ
                            R.Height = 8500 'Yのサイズ

                            gSub.FillRectangle(hp1, R)

                        ElseIf Kaidate = 2 And Kaburi = 0 And Kaburi41 = 1 And KaburiX = 1 Then
                            ' Bands 2 and 3 without band 1: from 3000 to 9000.
                            hp1 = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                            R.X = Int(Val(CadData(j, 1))) - 60   'x始点
                            R.Y = 3000 'Y始点
                            R.Width = 120   'Xのサイズ
                            R.Height = 6000 'Yのサイズ

                            gSub.FillRectangle(hp1, R)


                        ElseIf Kaidate = 2 And Kaburi = 1 And Kaburi41 = 1 And KaburiX = 0 Then
                            ' Bands 1 and 2 without band 3: from 500 to 6000, the same as the
                            ' two-band case of Kaidate = 1.
                            hp1 = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                            R.X = Int(Val(CadData(j, 1))) - 60   'x始点
                            R.Y = 500 'Y始点
                            R.Width = 120   'Xのサイズ
                            R.Height = 5500 'Yのサイズ

                            gSub.FillRectangle(hp1, R)

                        ElseIf Kaidate = 2 And Kaburi = 1 And Kaburi41 = 0 And KaburiX = 1 Then
                            ' Bands 1 and 3 without band 2 draw two separate pieces, 500 to 3300
                            ' and 6000 to 9000. Cases not listed here, such as band 3 alone or
                            ' band 1 alone with Kaidate = 2, draw no bar.
                            hp1 = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                            R.X = Int(Val(CadData(j, 1))) - 60   'x始点
                            R.Y = 500 'Y始点
                            R.Width = 120   'Xのサイズ
                            R.Height = 2800 'Yのサイズ

                            gSub.FillRectangle(hp1, R)
                            ' Only Y and Height change, so the second piece keeps the X and width
                            ' of the first.
                            R.Y = 6000 'Y始点
                            R.Height = 3000 'Yのサイズ

                            gSub.FillRectangle(hp1, R)
                        End If

                    End If
                Next

                ' The X branch draws bars for one grid line only and then leaves the SinData loop.
                Exit For

            End If

            '通り芯が「Y」が優先される場合
            If JikuHyoji = 2 And SinData(n, 0) = 1 And SinData(n, 9) = XTori Then

                ' Y-priority branch of the bar pass. It has no Exit For, so every matching SinData
                ' row is handled.
                For j = 1 To LineCount

                    ' Here a type 8 entry is on the line when its start X is within SakuzuGosa of
                    ' SinData(n,1).
                    If CadData(j, 0) = 8 And CadData(j, 1) >= (SinData(n, 1) - SakuzuGosa) And CadData(j, 1) <= (SinData(n, 1) + SakuzuGosa) Then
                        ' The flags are cleared for each type 8 entry, as in the X branch.
                        Kaburi = 0
                        Kaburi41 = 0
                        KaburiX = 0

                        ' The point test compares both coordinates, so it is the same as in the X
                        ' branch no matter which axis is displayed.
                        For i = 1 To LineCount
                            If CadData(i, 8) = 1 And (CadData(i, 0) = 4 Or CadData(i, 0) = 41) _
                                And CadData(i, 1) >= (CadData(j, 1) - SakuzuGosa) And CadData(i, 1) <= (CadData(j, 1) + SakuzuGosa) _
                                And CadData(i, 2) >= (CadData(j, 2) - SakuzuGosa) And CadData(i, 2) <= (CadData(j, 2) + SakuzuGosa) Then
                                Kaburi = 1
                            ElseIf CadData(i, 8) = 1 And (CadData(i, 0) = 4 Or CadData(i, 0) = 41) _
                                And CadData(i, 3) >= (CadData(j, 1) - SakuzuGosa) And CadData(i, 3) <= (CadData(j, 1) + SakuzuGosa) _
                                And CadData(i, 4) >= (CadData(j, 2) - SakuzuGosa) And CadData(i, 4) <= (CadData(j, 2) + SakuzuGosa) Then
                                Kaburi = 1
                            ElseIf CadData(i, 8) = 1 And CadData(i, 0) = 6 _
                                And CadData(i, 1) >= (CadData(j, 1) - SakuzuGosa) And CadData(i, 1) <= (CadData(j, 1) + SakuzuGosa) _
                                And CadData(i, 2) >= (CadData(j, 2) - SakuzuGosa) And CadData(i, 2) <= (CadData(j, 2) + SakuzuGosa) Then
                                Kaburi = 1
                            End If

                            If CadData(i, 8) = 2 And (CadData(i, 0) = 4 Or CadData(i, 0) = 41) _
                                And CadData(i, 1) >= (CadData(j, 1) - SakuzuGosa) And CadData(i, 1) <= (CadData(j, 1) + SakuzuGosa) _
                                And CadData(i, 2) >= (CadData(j, 2) - SakuzuGosa) And CadData(i, 2) <= (CadData(j, 2) + SakuzuGosa) Then
                                Kaburi41 = 1
                            ElseIf CadData(i, 8) = 2 And (CadData(i, 0) = 4 Or CadData(i, 0) = 41) _
                                And CadData(i, 3) >= (CadData(j, 1) - SakuzuGosa) And CadData(i, 3) <= (CadData(j, 1) + SakuzuGosa) _
                                And CadData(i, 4) >= (CadData(j, 2) - SakuzuGosa) And CadData(i, 4) <= (CadData(j, 2) + SakuzuGosa) Then
                                Kaburi41 = 1
                            ElseIf CadData(i, 8) = 2 And CadData(i, 0) = 6 _
                                And CadData(i, 1) >= (CadData(j, 1) - SakuzuGosa) And CadData(i, 1) <= (CadData(j, 1) + SakuzuGosa) _
                                And CadData(i, 2) >= (CadData(j, 2) - SakuzuGosa) And CadData(i, 2) <= (CadData(j, 2) + SakuzuGosa) Then
                                Kaburi41 = 1
                            End If

                            If CadData(i, 8) = 3 And (CadData(i, 0) = 4 Or CadData(i, 0) = 41) _
                                And CadData(i, 1) >= (CadData(j, 1) - SakuzuGosa) And CadData(i, 1) <= (CadData(j, 1) + SakuzuGosa) _
                                And CadData(i, 2) >= (CadData(j, 2) - SakuzuGosa) And CadData(i, 2) <= (CadData(j, 2) + SakuzuGosa) Then
                                KaburiX = 1
                            ElseIf CadData(i, 8) = 3 And (CadData(i, 0) = 4 Or CadData(i, 0) = 41) _
                                And CadData(i, 3) >= (CadData(j, 1) - SakuzuGosa) And CadData(i, 3) <= (CadData(j, 1) + SakuzuGosa) _
                                And CadData(i, 4) >= (CadData(j, 2) - SakuzuGosa) And CadData(i, 4) <= (CadData(j, 2) + SakuzuGosa) Then
                                KaburiX = 1
                            ElseIf CadData(i, 8) = 3 And CadData(i, 0) = 6 _
                                And CadData(i, 1) >= (CadData(j, 1) - SakuzuGosa) And CadData(i, 1) <= (CadData(j, 1) + SakuzuGosa) _
                                And CadData(i, 2) >= (CadData(j, 2) - SakuzuGosa) And CadData(i, 2) <= (CadData(j, 2) + SakuzuGosa) Then
                                KaburiX = 1
                            End If
                        Next i

                        ' The Kaidate and flag combinations match the X branch. Only the
                        ' horizontal position differs.
                        If Kaidate = 1 And Kaburi = 1 And Kaburi41 = 1 Then
                            hp1 = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))

                            ' The bar is centred on the type 8 point's Y, column 2, because the
                            ' displayed axis runs along plan Y.
                            R.X = Int(Val(CadData(j, 2))) - 60   'x始点
                            R.Y = 500 'Y始点
                            R.Width = 120   'Xのサイズ
                            R.Height = 5500 'Yのサイズ

                            gSub.FillRectangle(hp1, R)
                        ElseIf Kaidate = 1 And Kaburi = 0 And Kaburi41 = 1 Then
                            ' Band 2 only with Kaidate = 1: from 3000 to 6000.
                            hp1 = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))

                            R.X = Int(Val(CadData(j, 2))) - 60   'x始点
                            R.Y = 3000 'Y始点
                            R.Width = 120   'Xのサイズ
                            R.Height = 3000 'Yのサイズ

                            gSub.FillRectangle(hp1, R)
                        ElseIf Kaidate = 1 And Kaburi = 1 And Kaburi41 = 0 Then
                            ' Band 1 only with Kaidate = 1: from 500 to 3300.
                            hp1 = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))

                            R.X = Int(Val(CadData(j, 2))) - 60   'x始点
                            R.Y = 500 'Y始点
                            R.Width = 120   'Xのサイズ
                            R.Height = 2800 'Yのサイズ

                            gSub.FillRectangle(hp1, R)


                        ElseIf Kaidate = 2 And Kaburi = 1 And Kaburi41 = 1 And KaburiX = 1 Then
                            ' All three bands with Kaidate = 2: from 500 to 9000.
                            hp1 = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                            R.X = Int(Val(CadData(j, 2))) - 60   'x始点
                            R.Y = 500 'Y始点
                            R.Width = 120   'Xのサイズ
                            R.Height = 8500 'Yのサイズ

                            gSub.FillRectangle(hp1, R)

                        ElseIf Kaidate = 2 And Kaburi = 0 And Kaburi41 = 1 And KaburiX = 1 Then
                            ' Bands 2 and 3 without band 1: from 3000 to 9000.
                            hp1 = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                            R.X = Int(Val(CadData(j, 2))) - 60   'x始点
                            R.Y = 3000 'Y始点
                            R.Width = 120   'Xのサイズ
                            R.Height = 6000 'Yのサイズ

                            gSub.FillRectangle(hp1, R)


                        ElseIf Kaidate = 2 And Kaburi = 1 And Kaburi41 = 1 And KaburiX = 0 Then
                            ' Bands 1 and 2 without band 3: from 500 to 6000.
                            hp1 = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                            R.X = Int(Val(CadData(j, 2))) - 60   'x始点
                            R.Y = 500 'Y始点
                            R.Width = 120   'Xのサイズ
                            R.Height = 5500 'Yのサイズ

                            gSub.FillRectangle(hp1, R)

                        ElseIf Kaidate = 2 And Kaburi = 1 And Kaburi41 = 0 And KaburiX = 1 Then
                            ' Bands 1 and 3 without band 2: the two pieces are drawn here and
                            ' below.
                            hp1 = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                            R.X = Int(Val(CadData(j, 2))) - 60   'x始点
                            R.Y = 500 'Y始点
                            R.Width = 120   'Xのサイズ
                            R.Height = 2800 'Yのサイズ

                            gSub.FillRectangle(hp1, R)
                            ' The second piece, from 6000 to 9000, keeps the X from CadData(j,2).
                            R.Y = 6000 'Y始点
                            R.Height = 3000 'Yのサイズ

                            gSub.FillRectangle(hp1, R)

                        End If

                    End If
                Next

            End If

        Next

        ' Third pass. It fills blue bars for type 9 entries, so they are drawn over the red bars
        ' and the outlines from the earlier passes.
        For n = 1 To SinCount

            '通り芯が「X」が優先される場合
            If JikuHyoji = 1 And SinData(n, 0) = 2 And SinData(n, 9) = YTori Then

                ' A type 9 entry is placed by its start point, and its band comes from
                ' CadData(j,8). Any value other than 1, 2 or 3 is not drawn.
                For j = 1 To LineCount
                    ' Band 1: start Y on the grid line within SakuzuGosa.
                    If CadData(j, 0) = 9 And CadData(j, 8) = 1 And CadData(j, 2) >= (SinData(n, 2) - SakuzuGosa) And CadData(j, 2) <= (SinData(n, 2) + SakuzuGosa) Then

                        ' RGB(51,0,204) is the same blue as the &H33,&H0,&HCC outline pen.
                        hp1 = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))

                        ' A 120-wide bar from Y 500 to 3000, the full band 1 height.
                        R.X = Int(Val(CadData(j, 1))) - 60   'x始点
                        R.Y = 500 'Y始点
                        R.Width = 120   'Xのサイズ
                        R.Height = 2500 'Yのサイズ

                        gSub.FillRectangle(hp1, R)

                    ElseIf CadData(j, 0) = 9 And CadData(j, 8) = 2 _
                        And CadData(j, 2) >= (SinData(n, 2) - SakuzuGosa) And CadData(j, 2) <= (SinData(n, 2) + SakuzuGosa) Then
                        ' Band 2: from Y 3300 to 6000.
                        hp1 = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
                        R.X = Int(Val(CadData(j, 1))) - 60   'x始点
                        R.Y = 3300 'Y始点
                        R.Width = 120   'Xのサイズ
                        R.Height = 2700 'Yのサイズ

                        gSub.FillRectangle(hp1, R)
                    ElseIf CadData(j, 0) = 9 And CadData(j, 8) = 3 _
                        And CadData(j, 2) >= (SinData(n, 2) - SakuzuGosa) And CadData(j, 2) <= (SinData(n, 2) + SakuzuGosa) Then

                        ' Band 3: from Y 6300 to 9000.
                        hp1 = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
                        R.X = Int(Val(CadData(j, 1))) - 60   'x始点
                        R.Y = 6300 'Y始点
                        R.Width = 120   'Xのサイズ
                        R.Height = 2700 'Yのサイズ

                        gSub.FillRectangle(hp1, R)

                    End If


                Next

                ' Stops after the first grid line that matches the X test, as in the other passes.
                Exit For

                '通り芯が「Y」が優先される場合
            ElseIf JikuHyoji = 2 And SinData(n, 0) = 1 And SinData(n, 9) = XTori Then

                ' Y branch of the type 9 pass. It is joined by ElseIf, and every matching SinData
                ' row is handled.
                For j = 1 To LineCount

                    ' Band 1: start X on the grid line within SakuzuGosa.
                    If CadData(j, 0) = 9 And CadData(j, 8) = 1 And CadData(j, 1) >= (SinData(n, 1) - SakuzuGosa) And CadData(j, 1) <= (SinData(n, 1) + SakuzuGosa) Then

                        hp1 = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))

                        ' Positioned by the start Y, column 2, as in the other Y branches.
                        R.X = Int(Val(CadData(j, 2))) - 60   'x始点
                        R.Y = 500 'Y始点
                        R.Width = 120   'Xのサイズ
                        R.Height = 2500 'Yのサイズ

                        gSub.FillRectangle(hp1, R)

                    ElseIf CadData(j, 0) = 9 And CadData(j, 8) = 2 _
                        And CadData(j, 1) >= (SinData(n, 1) - SakuzuGosa) And CadData(j, 1) <= (SinData(n, 1) + SakuzuGosa) Then

                        ' Band 2 bar placed by start Y.
                        hp1 = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
                        R.X = Int(Val(CadData(j, 2))) - 60   'x始点
                        R.Y = 3300 'Y始点
                        R.Width = 120   'Xのサイズ
                        R.Height = 2700 'Yのサイズ

                        gSub.FillRectangle(hp1, R)

                    ElseIf CadData(j, 0) = 9 And CadData(j, 8) = 3 _
                        And CadData(j, 1) >= (SinData(n, 1) - SakuzuGosa) And CadData(j, 1) <= (SinData(n, 1) + SakuzuGosa) Then

                        ' Band 3 bar placed by start Y.
                        hp1 = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
                        R.X = Int(Val(CadData(j, 2))) - 60   'x始点
                        R.Y = 6300 'Y始点
                        R.Width = 120   'Xのサイズ
                        R.Height = 2700 'Yのサイズ

                        gSub.FillRectangle(hp1, R)

                    End If


                Next

            End If

        Next

    End Sub

End Class
