' Draws an elevation view onto gSub for one diagonal wall run, the row NTori of NanameSinData.
' CadData lines whose ends lie on that run, within SakuzuGosa, get outlined markers at their
' positions along the run. Kind 4 lines with both ends on the run are also recorded as ItijiData
' rows, with ItijiHyoji set to the newest row, and are then passed to SujikaiHyoji, after an
' optional length check that goes through RenkabeDATAChk, RenkabeChk and the shared Renkabe flag.
' Kind 3 runs measure position along X and kind 4 runs along Y, so every test and drawing
' coordinate swaps axes between the two halves. Later passes fill red bars for kind 8 points when
' Kaidate is 1, and blue bars for kind 9 points, with column 8 of each CadData row choosing the
' lower band at Y 500 or the upper band at Y 3300.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in three passes over CadData rows 1 to LineCount: height lines first, then kind 8
    ''' points, then kind 9 points. Only the first pass writes ItijiData or calls other methods; the
    ''' later two only draw.
    ''' </summary>
    Private Sub HasiraHyojiNaname()
        Dim i, j, k As Integer
        Dim NanameKeisya As Single
        Dim NanameKuroPen As Pen
        Dim NanameBrush As SolidBrush
        ' HS and HK are reset for each kind 8 point and set to 1 when a band 1 or band 2 height
        ' line touches that point.
        Dim HS, HK As Integer
        ' The pen and brush are created once and recoloured before every draw call, so these
        ' starting colours never reach the drawing; both are disposed at the end of the method.
        NanameKuroPen = New Pen(ColorTranslator.FromOle(RGB(240, 240, 240)))
        NanameBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))

        ' Clears every cell of ItijiData, so rows from an earlier call cannot be mistaken for rows
        ' written by this one.
        For i = 0 To 1000
            For j = 0 To 15
                ItijiData(i, j) = 0
            Next j
        Next i
        ' The count restarts at 0 and is raised before each write, so the first row recorded in
        ' this call is row 1 and row 0 stays cleared.
        ItijiDataCount = 0


        ' A kind 3 run is treated as a function of X, y = (x - x1) * slope + y1, with its start in
        ' columns 1 and 2 and its end in columns 3 and 4. Run kinds other than 3 and 4 skip all
        ' three passes and leave only the cleared ItijiData.
        If NanameSinData(NTori, 0) = 3 Then '雑壁
            ' Slope is dy/dx. Example: a run from (1000, 2000) to (3000, 3000) gives (3000 - 2000)
            ' / (3000 - 1000) = 0.5. The kind 8 and kind 9 passes reuse this value for kind 3
            ' runs.
            NanameKeisya = (NanameSinData(NTori, 4) - NanameSinData(NTori, 2)) / (NanameSinData(NTori, 3) - NanameSinData(NTori, 1))

            For i = 1 To LineCount
                ' Coarse filter: the line's start X or end X must fall inside the run's X span
                ' widened by SakuzuGosa on both sides. With a run from X 1000 to 3000 and a
                ' tolerance of 5, X values from 995 to 3005 pass.
                If (CadData(i, 0) = 4 Or CadData(i, 0) = 41 Or CadData(i, 0) = 6) And _
                   (CadData(i, 1) >= NanameSinData(NTori, 1) - SakuzuGosa And _
                    CadData(i, 1) <= NanameSinData(NTori, 3) + SakuzuGosa) Or _
                   (CadData(i, 3) >= NanameSinData(NTori, 1) - SakuzuGosa And _
                    CadData(i, 3) <= NanameSinData(NTori, 3) + SakuzuGosa) Then '高ライン開始または終了が雑壁左右範囲内の時
                    ' Column 8 picks the band. Band 1 markers sit in the lower band, starting at Y
                    ' 500 and 2500 high. Band 2 markers sit in the upper band, starting at Y 3300.
                    If CadData(i, 8) = 1 Then  '分類=図面時
                        ' The ElseIf chain takes the first match. A kind 4 line with both ends on
                        ' the run is recorded and passed on. A kind 41 line with both ends on the
                        ' run gets two outlines. Otherwise a line with only its start on the run
                        ' gets one outline, and failing that, a line with only its end on the run
                        ' gets one. An end is on the run when its Y lies within SakuzuGosa of the
                        ' run's Y at that X. With slope 0.5 from (1000, 2000), X 2000 expects Y
                        ' 2500.
                        If (CadData(i, 0) = 4 And _
                            CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) - SakuzuGosa And _
                            CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) + SakuzuGosa And _
                            CadData(i, 4) >= (CadData(i, 3) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) - SakuzuGosa And _
                            CadData(i, 4) <= (CadData(i, 3) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) + SakuzuGosa) Then '高ライン1ラインの時

                            ' The same pen is reused for every marker, so the colour is set again
                            ' before each draw.
                            NanameKuroPen.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            Dim r1 As Rectangle
                            ' Each marker is 100 wide and centred on the end's X, so X 2000 gives
                            ' a rectangle from 1950 to 2050. Int(Val(...)) turns the stored value
                            ' into a whole number, rounding down.
                            r1.X = Int(Val(CadData(i, 1))) - 50 '図面切断位置
                            r1.Y = 500
                            r1.Width = 100
                            r1.Height = 2500
                            gSub.DrawRectangle(NanameKuroPen, r1)

                            ' The same rectangle is moved to the end X, so both ends of the line
                            ' are marked.
                            r1.X = Int(Val(CadData(i, 3))) - 50 '図面切断位置
                            gSub.DrawRectangle(NanameKuroPen, r1)

                            ' The row index is raised before the row is filled, so ItijiDataCount
                            ' always names the last written row.
                            ItijiDataCount = ItijiDataCount + 1
                            ' Stores the span along the run in ascending order, with 100 taken off
                            ' each side so it begins clear of the two 50-wide half markers. Ends
                            ' at 4000 and 1500 take the Else path and give column 1 = 1600 and
                            ' column 3 = 3900.
                            If Val(CadData(i, 1)) < Val(CadData(i, 3)) Then
                                ItijiData(ItijiDataCount, 1) = Val(CadData(i, 1)) + 100
                                ' Columns 2 and 4 hold the vertical span of the lower band, 550 to
                                ' 2950, which is 50 inside the markers' 500 to 3000.
                                ItijiData(ItijiDataCount, 2) = 550 '550
                                ItijiData(ItijiDataCount, 3) = Val(CadData(i, 3)) - 100
                                ItijiData(ItijiDataCount, 4) = 2950 '高550+2400
                            Else
                                ItijiData(ItijiDataCount, 1) = Val(CadData(i, 3)) + 100
                                ItijiData(ItijiDataCount, 2) = 550 '550
                                ItijiData(ItijiDataCount, 3) = Val(CadData(i, 1)) - 100
                                ItijiData(ItijiDataCount, 4) = 2950 '高550+2400
                            End If
                            ' Column 0 links the row back to its CadData row. The other listed
                            ' columns are copied as they stand. Columns 5, 6, 8 and 14 are not
                            ' written, so they stay 0 from the clearing loop.
                            ItijiData(ItijiDataCount, 0) = i
                            ItijiData(ItijiDataCount, 7) = CadData(i, 7) '基準点
                            ItijiData(ItijiDataCount, 9) = CadData(i, 9) '1000mm以下の壁色
                            ItijiData(ItijiDataCount, 10) = CadData(i, 10) '900mm以上1000mm以下の色
                            ItijiData(ItijiDataCount, 11) = CadData(i, 11) '900mm以上1000mm以下の色
                            ItijiData(ItijiDataCount, 12) = CadData(i, 12) '900mm以上1000mm以下の色
                            ItijiData(ItijiDataCount, 13) = CadData(i, 13) '900mm以上1000mm以下の色
                            ItijiData(ItijiDataCount, 15) = CadData(i, 15) '面積チェック

                            ' ItijiHyoji is set to the new row before any check that can skip the
                            ' line, so it holds this row even when SujikaiHyoji is not called.
                            ItijiHyoji = ItijiDataCount
                            ' When Miman900Chk is False, short lines are filtered. The straight
                            ' length between the two ends, truncated by Fix, is compared with 899.
                            If Miman900Chk = False Then
                                ' Example: ends (0, 0) and (300, 400) give Sqrt(90000 + 160000) =
                                ' 500, which is below 899 and goes on to the checks below. Ends
                                ' (0, 0) and (600, 800) give 1000 and go straight to SujikaiHyoji.
                                SumSyahen = Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))
                                If SumSyahen < 899 Then
                                    ' With DFRenkabe False, a short line is skipped at once.
                                    ' Continue For moves on to the next CadData row, and the
                                    ' ItijiData row written above stays in the table even though
                                    ' SujikaiHyoji is not called.
                                    If DFRenkabe = False Then
                                        Continue For
                                    End If
                                    ' The line's kind, its ends, its band and column 12 are handed
                                    ' to RenkabeChk through RenkabeDATAChk. RenkabeChk answers
                                    ' through the shared Renkabe flag, which is read straight
                                    ' after the call.
                                    RenkabeDATAChk(0) = CadData(i, 0) '分類
                                    RenkabeDATAChk(1) = CadData(i, 1) '始点X
                                    RenkabeDATAChk(2) = CadData(i, 2) '始点Y
                                    RenkabeDATAChk(3) = CadData(i, 3) '終点X
                                    RenkabeDATAChk(4) = CadData(i, 4) '終点Y
                                    RenkabeDATAChk(5) = CadData(i, 8)
                                    RenkabeDATAChk(6) = CadData(i, 12)
                                    RenkabeChk()
                                    ' A short line reaches SujikaiHyoji only if RenkabeChk left
                                    ' Renkabe True; otherwise the loop moves on.
                                    If Renkabe = False Then
                                        Continue For
                                    End If
                                End If
                            End If

                            ' Called once for each recorded line that passes the filters, after
                            ' ItijiData and ItijiHyoji are up to date for it.
                            SujikaiHyoji()

                        ElseIf CadData(i, 0) = 41 And _
                            CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) - SakuzuGosa And _
                            CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) + SakuzuGosa And _
                            CadData(i, 4) >= (CadData(i, 3) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) - SakuzuGosa And _
                            CadData(i, 4) <= (CadData(i, 3) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) + SakuzuGosa Then  '選択高ライン

                            ' Kind 41 lines with both ends on the run are outlined at both ends
                            ' but are never recorded or passed on.
                            NanameKuroPen.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            Dim r1 As Rectangle
                            r1.X = Int(Val(CadData(i, 1))) - 50 '図面切断位置
                            r1.Y = 500
                            r1.Width = 100
                            r1.Height = 2500
                            gSub.DrawRectangle(NanameKuroPen, r1)

                            r1.X = Int(Val(CadData(i, 3))) - 50 '図面切断位置
                            gSub.DrawRectangle(NanameKuroPen, r1)

                        ElseIf (CadData(i, 0) = 4 Or CadData(i, 0) = 41 Or CadData(i, 0) = 6) And _
                            CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) - SakuzuGosa And _
                            CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) + SakuzuGosa Then
                            '選択高ライン以外

                            NanameKuroPen.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            ' Only the start lies on the run, for kinds 4, 41 or 6, so one marker
                            ' goes at the start X. A kind 6 line whose end is also on the run
                            ' lands here as well, because the earlier branches accept only kinds 4
                            ' and 41.
                            Dim r1 As Rectangle
                            r1.X = Int(Val(CadData(i, 1))) - 50 '図面切断位置
                            r1.Y = 500
                            r1.Width = 100
                            r1.Height = 2500
                            gSub.DrawRectangle(NanameKuroPen, r1)

                        ElseIf (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And _
                            CadData(i, 4) >= (CadData(i, 3) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) - SakuzuGosa And _
                            CadData(i, 4) <= (CadData(i, 3) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) + SakuzuGosa Then

                            NanameKuroPen.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            ' Only the end lies on the run. Kind 6 is not tested at the end, so a
                            ' kind 6 line with only its end on the run draws nothing.
                            Dim r1 As Rectangle
                            r1.X = Int(Val(CadData(i, 3))) - 50 '図面切断位置
                            r1.Y = 500
                            r1.Width = 100
                            r1.Height = 2500
                            gSub.DrawRectangle(NanameKuroPen, r1)
                        End If


                    ElseIf CadData(i, 8) = 2 Then '天井高と同じ
                        ' Band 2 repeats the band 1 logic. Its markers sit in the upper band,
                        ' starting at Y 3300 and 2700 high, and its recorded spans run from 3350
                        ' to 5950.
                        If CadData(i, 0) = 4 And _
                           CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) - SakuzuGosa And _
                           CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) + SakuzuGosa And _
                           CadData(i, 4) >= (CadData(i, 3) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) - SakuzuGosa And _
                           CadData(i, 4) <= (CadData(i, 3) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) + SakuzuGosa Then  '高ライン開始と終了が囲まれた時

                            NanameKuroPen.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            Dim r1 As Rectangle
                            ' The upper-band marker covers Y 3300 to 6000, centred on the start X
                            ' like the lower-band one.
                            r1.X = Int(Val(CadData(i, 1))) - 50 '図面切断位置
                            r1.Y = 3300
                            r1.Width = 100
                            r1.Height = 2700
                            gSub.DrawRectangle(NanameKuroPen, r1)

                            r1.X = Int(Val(CadData(i, 3))) - 50 '図面切断位置
                            gSub.DrawRectangle(NanameKuroPen, r1)

                            ' The row is recorded exactly as in band 1 except for the vertical
                            ' span in columns 2 and 4.
                            ItijiDataCount = ItijiDataCount + 1
                            If Val(CadData(i, 1)) < Val(CadData(i, 3)) Then
                                ItijiData(ItijiDataCount, 1) = Val(CadData(i, 1)) + 100
                                ' The vertical span, 3350 to 5950, is 50 inside the upper-band
                                ' marker's 3300 to 6000.
                                ItijiData(ItijiDataCount, 2) = 3350
                                ItijiData(ItijiDataCount, 3) = Val(CadData(i, 3)) - 100
                                ItijiData(ItijiDataCount, 4) = 5950
                            Else
                                ItijiData(ItijiDataCount, 1) = Val(CadData(i, 3)) + 100
                                ItijiData(ItijiDataCount, 2) = 3350
                                ItijiData(ItijiDataCount, 3) = Val(CadData(i, 1)) - 100
                                ItijiData(ItijiDataCount, 4) = 5950
                            End If
                            ItijiData(ItijiDataCount, 0) = i
                            ItijiData(ItijiDataCount, 7) = CadData(i, 7) '基準点
                            ItijiData(ItijiDataCount, 9) = CadData(i, 9) '1000mm以下の壁色
                            ItijiData(ItijiDataCount, 10) = CadData(i, 10) '900mm以上1000mm以下の色
                            ItijiData(ItijiDataCount, 11) = CadData(i, 11) '900mm以上1000mm以下の色
                            ItijiData(ItijiDataCount, 12) = CadData(i, 12) '900mm以上1000mm以下の色
                            ItijiData(ItijiDataCount, 13) = CadData(i, 13) '900mm以上1000mm以下の色
                            ItijiData(ItijiDataCount, 15) = CadData(i, 15) '面積チェック
                            ItijiHyoji = ItijiDataCount
                            ' Same short-line filter as band 1, with the same use of
                            ' RenkabeDATAChk, RenkabeChk and Renkabe.
                            If Miman900Chk = False Then
                                SumSyahen = Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))
                                If SumSyahen < 899 Then
                                    If DFRenkabe = False Then
                                        Continue For
                                    End If
                                    RenkabeDATAChk(0) = CadData(i, 0) '分類
                                    RenkabeDATAChk(1) = CadData(i, 1) '始点X
                                    RenkabeDATAChk(2) = CadData(i, 2) '始点Y
                                    RenkabeDATAChk(3) = CadData(i, 3) '終点X
                                    RenkabeDATAChk(4) = CadData(i, 4) '終点Y
                                    RenkabeDATAChk(5) = CadData(i, 8)
                                    RenkabeDATAChk(6) = CadData(i, 12)
                                    RenkabeChk()
                                    If Renkabe = False Then
                                        Continue For
                                    End If
                                End If
                            End If

                            ' Reached only when the line is long enough, when Miman900Chk is True,
                            ' or when RenkabeChk accepted it.
                            SujikaiHyoji()

                        ElseIf CadData(i, 0) = 41 And _
                            CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) - SakuzuGosa And _
                            CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) + SakuzuGosa And _
                            CadData(i, 4) >= (CadData(i, 3) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) - SakuzuGosa And _
                            CadData(i, 4) <= (CadData(i, 3) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) + SakuzuGosa Then  '選択高ライン

                            ' Outline only, as for kind 41 in band 1; nothing is recorded.
                            NanameKuroPen.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            Dim r1 As Rectangle
                            r1.X = Int(Val(CadData(i, 1))) - 50 '図面切断位置
                            r1.Y = 3300
                            r1.Width = 100
                            r1.Height = 2700
                            gSub.DrawRectangle(NanameKuroPen, r1)

                            r1.X = Int(Val(CadData(i, 3))) - 50 '図面切断位置
                            gSub.DrawRectangle(NanameKuroPen, r1)

                        ElseIf (CadData(i, 0) = 4 Or CadData(i, 0) = 41 Or CadData(i, 0) = 6) And _
                            CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) - SakuzuGosa And _
                            CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) + SakuzuGosa Then
                            '選択高ライン以外

                            NanameKuroPen.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            Dim r1 As Rectangle
                            ' One upper-band marker at the start X, for a line whose start alone
                            ' is on the run.
                            r1.X = Int(Val(CadData(i, 1))) - 50 '図面切断位置
                            r1.Y = 3300
                            r1.Width = 100
                            r1.Height = 2700
                            gSub.DrawRectangle(NanameKuroPen, r1)

                        ElseIf (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And _
                            CadData(i, 4) >= (CadData(i, 3) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) - SakuzuGosa And _
                            CadData(i, 4) <= (CadData(i, 3) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) + SakuzuGosa Then

                            NanameKuroPen.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            Dim r1 As Rectangle
                            ' One upper-band marker at the end X; kind 6 is again excluded from
                            ' this end-only case.
                            r1.X = Int(Val(CadData(i, 3))) - 50 '図面切断位置
                            r1.Y = 3300
                            r1.Width = 100
                            r1.Height = 2700
                            gSub.DrawRectangle(NanameKuroPen, r1)

                        End If
                    End If
                End If

            Next i


        ElseIf NanameSinData(NTori, 0) = 4 Then '最大雑壁時
            ' A kind 4 run is treated as a function of Y, x = (y - y1) * slope + x1, so the slope
            ' is dx/dy. Example: a run from (2000, 1000) to (3000, 3000) gives (3000 - 2000) /
            ' (3000 - 1000) = 0.5.
            NanameKeisya = (NanameSinData(NTori, 3) - NanameSinData(NTori, 1)) / (NanameSinData(NTori, 4) - NanameSinData(NTori, 2))
            For i = 1 To LineCount '最大雑壁時
                ' Coarse filter on the run's Y span widened by SakuzuGosa, mirroring the X test
                ' used for kind 3 runs.
                If (CadData(i, 0) = 4 Or CadData(i, 0) = 41 Or CadData(i, 0) = 6) And _
                   (CadData(i, 2) >= NanameSinData(NTori, 2) - SakuzuGosa And _
                    CadData(i, 2) <= NanameSinData(NTori, 4) + SakuzuGosa) Or _
                   (CadData(i, 4) >= NanameSinData(NTori, 2) - SakuzuGosa And _
                    CadData(i, 4) <= NanameSinData(NTori, 4) + SakuzuGosa) Then '高ライン開始または終了が雑壁上下範囲内の時
                    If CadData(i, 8) = 1 Then  '分類=図面時
                        ' An end is on the run when its X lies within SakuzuGosa of the run's X at
                        ' that end's Y. With slope 0.5 from (2000, 1000), Y 2000 expects X 2500.
                        ' The branch order and outcomes match the kind 3 half.
                        If (CadData(i, 0) = 4 And _
                            CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) - SakuzuGosa And _
                            CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) + SakuzuGosa And _
                            CadData(i, 3) >= (CadData(i, 4) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) - SakuzuGosa And _
                            CadData(i, 3) <= (CadData(i, 4) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) + SakuzuGosa) Then '高ライン開始と終了がws範囲内の時

                            NanameKuroPen.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            Dim r1 As Rectangle
                            ' Position in the elevation now comes from the Y columns 2 and 4, so
                            ' markers sit at the ends' Y values. Y 2000 gives a rectangle from
                            ' 1950 to 2050.
                            r1.X = Int(Val(CadData(i, 2))) - 50 '図面切断位置
                            r1.Y = 500
                            r1.Width = 100
                            r1.Height = 2500
                            gSub.DrawRectangle(NanameKuroPen, r1)

                            r1.X = Int(Val(CadData(i, 4))) - 50 '図面切断位置
                            gSub.DrawRectangle(NanameKuroPen, r1)

                            ItijiDataCount = ItijiDataCount + 1
                            ' The recorded span is ordered by Y and trimmed by 100 at each side,
                            ' like the X span for kind 3 runs. Y ends at 1200 and 3200 give 1300
                            ' and 3100.
                            If Val(CadData(i, 2)) < Val(CadData(i, 4)) Then
                                ItijiData(ItijiDataCount, 1) = Val(CadData(i, 2)) + 100
                                ItijiData(ItijiDataCount, 2) = 550 '550
                                ItijiData(ItijiDataCount, 3) = Val(CadData(i, 4)) - 100
                                ItijiData(ItijiDataCount, 4) = 2950 '高550+2400
                            Else
                                ItijiData(ItijiDataCount, 1) = Val(CadData(i, 4)) + 100
                                ItijiData(ItijiDataCount, 2) = 550 '550
                                ItijiData(ItijiDataCount, 3) = Val(CadData(i, 2)) - 100
                                ItijiData(ItijiDataCount, 4) = 2950 '高550+2400
                            End If
                            ItijiData(ItijiDataCount, 0) = i
                            ItijiData(ItijiDataCount, 7) = CadData(i, 7) '基準点
                            ItijiData(ItijiDataCount, 9) = CadData(i, 9) '1000mm以下の壁色
                            ItijiData(ItijiDataCount, 10) = CadData(i, 10) '900mm以上1000mm以下の色
                            ItijiData(ItijiDataCount, 11) = CadData(i, 11) '900mm以上1000mm以下の色
                            ItijiData(ItijiDataCount, 12) = CadData(i, 12) '900mm以上1000mm以下の色
                            ItijiData(ItijiDataCount, 13) = CadData(i, 13) '900mm以上1000mm以下の色
                            ItijiData(ItijiDataCount, 15) = CadData(i, 15) '面積チェック
                            ItijiHyoji = ItijiDataCount
                            If Miman900Chk = False Then
                                ' The length check still uses the full two-dimensional length of
                                ' the line, not just its extent along Y.
                                SumSyahen = Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))
                                If SumSyahen < 899 Then
                                    If DFRenkabe = False Then
                                        Continue For
                                    End If
                                    ' RenkabeDATAChk receives the raw CadData columns in the same
                                    ' layout as for kind 3 runs, with X in slots 1 and 3 and Y in
                                    ' slots 2 and 4.
                                    RenkabeDATAChk(0) = CadData(i, 0) '分類
                                    RenkabeDATAChk(1) = CadData(i, 1) '始点X
                                    RenkabeDATAChk(2) = CadData(i, 2) '始点Y
                                    RenkabeDATAChk(3) = CadData(i, 3) '終点X
                                    RenkabeDATAChk(4) = CadData(i, 4) '終点Y
                                    RenkabeDATAChk(5) = CadData(i, 8)
                                    RenkabeDATAChk(6) = CadData(i, 12)
                                    RenkabeChk()
                                    If Renkabe = False Then
                                        Continue For
                                    End If
                                End If
                            End If

                            ' Called once for each recorded line that passes the filters, as in
                            ' the kind 3 half.
                            SujikaiHyoji()

                        ElseIf CadData(i, 0) = 41 And _
                            CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) - SakuzuGosa And _
                            CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) + SakuzuGosa And _
                            CadData(i, 3) >= (CadData(i, 4) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) - SakuzuGosa And _
                            CadData(i, 3) <= (CadData(i, 4) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) + SakuzuGosa Then  '選択高ライン

                            NanameKuroPen.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            Dim r1 As Rectangle
                            ' Kind 41 with both ends on the run: two outlines at the end Y values,
                            ' nothing recorded.
                            r1.X = Int(Val(CadData(i, 2))) - 50 '図面切断位置
                            r1.Y = 500
                            r1.Width = 100
                            r1.Height = 2500
                            gSub.DrawRectangle(NanameKuroPen, r1)

                            r1.X = Int(Val(CadData(i, 4))) - 50 '図面切断位置
                            gSub.DrawRectangle(NanameKuroPen, r1)

                        ElseIf (CadData(i, 0) = 4 Or CadData(i, 0) = 41 Or CadData(i, 0) = 6) And _
                            CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) - SakuzuGosa And _
                            CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) + SakuzuGosa Then
                            '選択高ライン以外

                            NanameKuroPen.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            Dim r1 As Rectangle
                            ' Start alone on the run: one marker at the start Y.
                            r1.X = Int(Val(CadData(i, 2))) - 50 '図面切断位置
                            r1.Y = 500
                            r1.Width = 100
                            r1.Height = 2500
                            gSub.DrawRectangle(NanameKuroPen, r1)

                        ElseIf (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And _
                            CadData(i, 3) >= (CadData(i, 4) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) - SakuzuGosa And _
                            CadData(i, 3) <= (CadData(i, 4) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) + SakuzuGosa Then

                            NanameKuroPen.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            Dim r1 As Rectangle
                            ' End alone on the run, kinds 4 and 41 only: one marker at the end Y.
                            r1.X = Int(Val(CadData(i, 4))) - 50 '図面切断位置
                            r1.Y = 500
                            r1.Width = 100
                            r1.Height = 2500
                            gSub.DrawRectangle(NanameKuroPen, r1)

                        End If
                    ElseIf CadData(i, 8) = 2 Then '天井高と同じ
                        ' Band 2 for kind 4 runs: the same tests along Y, drawing in the upper
                        ' band from Y 3300.
                        If CadData(i, 0) = 4 And _
                            CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) - SakuzuGosa And _
                            CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) + SakuzuGosa And _
                            CadData(i, 3) >= (CadData(i, 4) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) - SakuzuGosa And _
                            CadData(i, 3) <= (CadData(i, 4) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) + SakuzuGosa Then  '高ライン開始と終了が囲まれた時

                            NanameKuroPen.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            Dim r1 As Rectangle
                            r1.X = Int(Val(CadData(i, 2))) - 50 '図面切断位置
                            r1.Y = 3300
                            r1.Width = 100
                            r1.Height = 2700
                            gSub.DrawRectangle(NanameKuroPen, r1)

                            r1.X = Int(Val(CadData(i, 4))) - 50 '図面切断位置
                            gSub.DrawRectangle(NanameKuroPen, r1)

                            ' The recorded span is ordered by Y, with the vertical span 3350 to
                            ' 5950.
                            ItijiDataCount = ItijiDataCount + 1
                            If Val(CadData(i, 2)) < Val(CadData(i, 4)) Then
                                ItijiData(ItijiDataCount, 1) = Val(CadData(i, 2)) + 100
                                ItijiData(ItijiDataCount, 2) = 3350
                                ItijiData(ItijiDataCount, 3) = Val(CadData(i, 4)) - 100
                                ItijiData(ItijiDataCount, 4) = 5950
                            Else
                                ItijiData(ItijiDataCount, 1) = Val(CadData(i, 4)) + 100
                                ItijiData(ItijiDataCount, 2) = 3350
                                ItijiData(ItijiDataCount, 3) = Val(CadData(i, 2)) - 100
                                ItijiData(ItijiDataCount, 4) = 5950
                            End If
                            ItijiData(ItijiDataCount, 0) = i
                            ItijiData(ItijiDataCount, 7) = CadData(i, 7) '基準点
                            ItijiData(ItijiDataCount, 9) = CadData(i, 9) '1000mm以下の壁色
                            ItijiData(ItijiDataCount, 10) = CadData(i, 10) '900mm以上1000mm以下の色
                            ItijiData(ItijiDataCount, 11) = CadData(i, 11) '900mm以上1000mm以下の色
                            ItijiData(ItijiDataCount, 12) = CadData(i, 12) '900mm以上1000mm以下の色
                            ItijiData(ItijiDataCount, 13) = CadData(i, 13) '900mm以上1000mm以下の色
                            ItijiData(ItijiDataCount, 15) = CadData(i, 15) '面積チェック
                            ItijiHyoji = ItijiDataCount
                            If Miman900Chk = False Then
                                ' Same length filter as the other branches, measured on the full
                                ' line.
                                SumSyahen = Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))
                                If SumSyahen < 899 Then
                                    If DFRenkabe = False Then
                                        Continue For
                                    End If
                                    RenkabeDATAChk(0) = CadData(i, 0) '分類
                                    RenkabeDATAChk(1) = CadData(i, 1) '始点X
                                    RenkabeDATAChk(2) = CadData(i, 2) '始点Y
                                    RenkabeDATAChk(3) = CadData(i, 3) '終点X
                                    RenkabeDATAChk(4) = CadData(i, 4) '終点Y
                                    RenkabeDATAChk(5) = CadData(i, 8)
                                    RenkabeDATAChk(6) = CadData(i, 12)
                                    RenkabeChk()
                                    If Renkabe = False Then
                                        Continue For
                                    End If
                                End If
                            End If

                            ' Reached only after the same filters as the other recording branches.
                            SujikaiHyoji() '複数区間表示

                        ElseIf CadData(i, 0) = 41 And _
                            CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) - SakuzuGosa And _
                            CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) + SakuzuGosa And _
                            CadData(i, 3) >= (CadData(i, 4) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) - SakuzuGosa And _
                            CadData(i, 3) <= (CadData(i, 4) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) + SakuzuGosa Then  '選択高ライン

                            NanameKuroPen.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            Dim r1 As Rectangle
                            ' Outline at both end Y values for a kind 41 line; not recorded.
                            r1.X = Int(Val(CadData(i, 2))) - 50 '図面切断位置
                            r1.Y = 3300
                            r1.Width = 100
                            r1.Height = 2700
                            gSub.DrawRectangle(NanameKuroPen, r1)

                            r1.X = Int(Val(CadData(i, 4))) - 50 '図面切断位置
                            gSub.DrawRectangle(NanameKuroPen, r1)

                        ElseIf (CadData(i, 0) = 4 Or CadData(i, 0) = 41 Or CadData(i, 0) = 6) And _
                            CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) - SakuzuGosa And _
                            CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) + SakuzuGosa Then
                            '選択高ライン以外

                            NanameKuroPen.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            Dim r1 As Rectangle
                            ' Upper-band marker at the start Y only.
                            r1.X = Int(Val(CadData(i, 2))) - 50 '図面切断位置
                            r1.Y = 3300
                            r1.Width = 100
                            r1.Height = 2700
                            gSub.DrawRectangle(NanameKuroPen, r1)

                        ElseIf (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And _
                            CadData(i, 3) >= (CadData(i, 4) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) - SakuzuGosa And _
                            CadData(i, 3) <= (CadData(i, 4) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) + SakuzuGosa Then

                            NanameKuroPen.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                            Dim r1 As Rectangle
                            ' Upper-band marker at the end Y only.
                            r1.X = Int(Val(CadData(i, 4))) - 50 '図面切断位置
                            r1.Y = 3300
                            r1.Width = 100
                            r1.Height = 2700
                            gSub.DrawRectangle(NanameKuroPen, r1)

                        End If
                    End If
                End If
            Next i
        End If


        ' Second pass: a kind 8 row whose start lies on the run within SakuzuGosa gets a filled
        ' red bar, but only when Kaidate is 1. For kind 3 runs it reuses NanameKeisya from the
        ' first pass.
        If NanameSinData(NTori, 0) = 3 Then '雑壁
            For i = 1 To LineCount '段違い有り

                '高ラインが区間開始終了の時また横ラインが区間開始終了の時
                If CadData(i, 0) = 8 And _
                   CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) - SakuzuGosa And _
                   CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) + SakuzuGosa Then
                    ' The flags start at 0 for each kind 8 point, so a touch found for one point
                    ' does not carry over to the next.
                    HS = 0
                    HK = 0
                    k = 0
                    ' Scans every CadData row for a height line touching the point within
                    ' SakuzuGosa on both X and Y. Kinds 4 and 41 may touch with either end, and
                    ' kind 6 only with its start. Band 1 lines set HS, band 2 lines set HK, and a
                    ' flag once set stays 1 for the rest of the scan, so several touching lines
                    ' act like one.
                    For j = 1 To LineCount
                        If CadData(j, 8) = 1 And (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And _
                           CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And _
                           CadData(j, 1) <= CadData(i, 1) + SakuzuGosa And _
                           CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And _
                           CadData(j, 2) <= CadData(i, 2) + SakuzuGosa Then
                            HS = 1 '高ラインが見つかった時
                        ElseIf CadData(j, 8) = 1 And (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And _
                           CadData(j, 3) >= CadData(i, 1) - SakuzuGosa And _
                           CadData(j, 3) <= CadData(i, 1) + SakuzuGosa And _
                           CadData(j, 4) >= CadData(i, 2) - SakuzuGosa And _
                           CadData(j, 4) <= CadData(i, 2) + SakuzuGosa Then
                            HS = 1 '高ラインが見つかった時
                        ElseIf CadData(j, 8) = 1 And CadData(j, 0) = 6 And _
                           CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And _
                           CadData(j, 1) <= CadData(i, 1) + SakuzuGosa And _
                           CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And _
                           CadData(j, 2) <= CadData(i, 2) + SakuzuGosa Then
                            HS = 1 '高ラインが見つかった時
                        End If

                        ' Checked separately from the HS chain above, using the same matching
                        ' rules for band 2 lines.
                        If CadData(j, 8) = 2 And (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And _
                           CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And _
                           CadData(j, 1) <= CadData(i, 1) + SakuzuGosa And _
                           CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And _
                           CadData(j, 2) <= CadData(i, 2) + SakuzuGosa Then '最大900以上高さ3000ラインが見つかった時
                            HK = 1
                        ElseIf CadData(j, 8) = 2 And (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And _
                           CadData(j, 3) >= CadData(i, 1) - SakuzuGosa And _
                           CadData(j, 3) <= CadData(i, 1) + SakuzuGosa And _
                           CadData(j, 4) >= CadData(i, 2) - SakuzuGosa And _
                           CadData(j, 4) <= CadData(i, 2) + SakuzuGosa Then '最大900以上高さ3000ラインが見つかった時
                            HK = 1
                        ElseIf CadData(j, 8) = 2 And CadData(j, 0) = 6 And _
                           CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And _
                           CadData(j, 1) <= CadData(i, 1) + SakuzuGosa And _
                           CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And _
                           CadData(j, 2) <= CadData(i, 2) + SakuzuGosa Then '最大900以上高さ3000ラインが見つかった時
                            HK = 1
                        End If

                    Next j

                    ' Bar height depends on which bands meet the point. Both bands give one bar
                    ' from Y 500 to 6000, band 2 alone gives Y 3000 to 6000, and band 1 alone
                    ' gives Y 500 to 3300. If Kaidate is not 1, or no height line touches the
                    ' point, nothing is drawn.
                    If Kaidate = 1 And HS = 1 And HK = 1 Then
                        NanameBrush.Color = ColorTranslator.FromOle(RGB(255, 0, 0))
                        Dim r1 As Rectangle
                        ' Each bar is 120 wide and centred on the point's X, so X 2000 fills 1940
                        ' to 2060, slightly wider than the 100-wide outline markers.
                        r1.X = Int(Val(CadData(i, 1))) - 60 '図面切断位置
                        r1.Y = 500
                        r1.Width = 120
                        r1.Height = 5500
                        gSub.FillRectangle(NanameBrush, r1)
                    ElseIf Kaidate = 1 And HS = 0 And HK = 1 Then
                        NanameBrush.Color = ColorTranslator.FromOle(RGB(255, 0, 0))
                        Dim r1 As Rectangle
                        r1.X = Int(Val(CadData(i, 1))) - 60 '図面切断位置
                        r1.Y = 3000
                        r1.Width = 120
                        r1.Height = 3000
                        gSub.FillRectangle(NanameBrush, r1)
                    ElseIf Kaidate = 1 And HS = 1 And HK = 0 Then
                        NanameBrush.Color = ColorTranslator.FromOle(RGB(255, 0, 0))
                        Dim r1 As Rectangle
                        r1.X = Int(Val(CadData(i, 1))) - 60 '図面切断位置
                        r1.Y = 500
                        r1.Width = 120
                        r1.Height = 2800
                        gSub.FillRectangle(NanameBrush, r1)
                    End If
                End If
            Next i
        ElseIf NanameSinData(NTori, 0) = 4 Then
            ' Recomputed for kind 4 runs with the same formula as in the first pass, so the value
            ' is unchanged.
            NanameKeisya = (NanameSinData(NTori, 3) - NanameSinData(NTori, 1)) / (NanameSinData(NTori, 4) - NanameSinData(NTori, 2))
            ' Kind 4 version: the point's X is tested against the run at the point's Y, and the
            ' bar is placed by the point's Y.
            For i = 1 To LineCount '段違い有り

                '高ラインが区間開始終了の時また横ラインが区間開始終了の時
                If CadData(i, 0) = 8 And _
                   CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) - SakuzuGosa And _
                   CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) + SakuzuGosa Then
                    HS = 0
                    HK = 0
                    k = 0
                    ' The neighbour scan compares raw X and Y exactly as for kind 3 runs, because
                    ' matching a point does not depend on the run's direction.
                    For j = 1 To LineCount
                        If CadData(j, 8) = 1 And (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And _
                           CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And _
                           CadData(j, 1) <= CadData(i, 1) + SakuzuGosa And _
                           CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And _
                           CadData(j, 2) <= CadData(i, 2) + SakuzuGosa Then
                            HS = 1 '高ラインが見つかった時
                        ElseIf CadData(j, 8) = 1 And (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And _
                           CadData(j, 3) >= CadData(i, 1) - SakuzuGosa And _
                           CadData(j, 3) <= CadData(i, 1) + SakuzuGosa And _
                           CadData(j, 4) >= CadData(i, 2) - SakuzuGosa And _
                           CadData(j, 4) <= CadData(i, 2) + SakuzuGosa Then
                            HS = 1 '高ラインが見つかった時
                        ElseIf CadData(j, 8) = 1 And CadData(j, 0) = 6 And _
                           CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And _
                           CadData(j, 1) <= CadData(i, 1) + SakuzuGosa And _
                           CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And _
                           CadData(j, 2) <= CadData(i, 2) + SakuzuGosa Then
                            HS = 1 '高ラインが見つかった時
                        End If

                        If CadData(j, 8) = 2 And (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And _
                           CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And _
                           CadData(j, 1) <= CadData(i, 1) + SakuzuGosa And _
                           CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And _
                           CadData(j, 2) <= CadData(i, 2) + SakuzuGosa Then '最大900以上高さ3000ラインが見つかった時
                            HK = 1
                        ElseIf CadData(j, 8) = 2 And (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And _
                           CadData(j, 3) >= CadData(i, 1) - SakuzuGosa And _
                           CadData(j, 3) <= CadData(i, 1) + SakuzuGosa And _
                           CadData(j, 4) >= CadData(i, 2) - SakuzuGosa And _
                           CadData(j, 4) <= CadData(i, 2) + SakuzuGosa Then '最大900以上高さ3000ラインが見つかった時
                            HK = 1
                        ElseIf CadData(j, 8) = 2 And CadData(j, 0) = 6 And _
                           CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And _
                           CadData(j, 1) <= CadData(i, 1) + SakuzuGosa And _
                           CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And _
                           CadData(j, 2) <= CadData(i, 2) + SakuzuGosa Then '最大900以上高さ3000ラインが見つかった時
                            HK = 1
                        End If

                    Next j

                    ' Same height choice as for kind 3 runs: both bands give 500 to 6000, band 2
                    ' alone gives 3000 to 6000, and band 1 alone gives 500 to 3300.
                    If Kaidate = 1 And HS = 1 And HK = 1 Then
                        NanameBrush.Color = ColorTranslator.FromOle(RGB(255, 0, 0))
                        Dim r1 As Rectangle
                        ' Position comes from column 2, the point's Y. Y 2000 fills 1940 to 2060.
                        r1.X = Int(Val(CadData(i, 2))) - 60 '図面切断位置
                        r1.Y = 500
                        r1.Width = 120
                        r1.Height = 5500
                        gSub.FillRectangle(NanameBrush, r1)
                    ElseIf Kaidate = 1 And HS = 0 And HK = 1 Then
                        NanameBrush.Color = ColorTranslator.FromOle(RGB(255, 0, 0))
                        Dim r1 As Rectangle
                        r1.X = Int(Val(CadData(i, 2))) - 60 '図面切断位置
                        r1.Y = 3000
                        r1.Width = 120
                        r1.Height = 3000
                        gSub.FillRectangle(NanameBrush, r1)
                    ElseIf Kaidate = 1 And HS = 1 And HK = 0 Then
                        NanameBrush.Color = ColorTranslator.FromOle(RGB(255, 0, 0))
                        Dim r1 As Rectangle
                        r1.X = Int(Val(CadData(i, 2))) - 60 '図面切断位置
                        r1.Y = 500
                        r1.Width = 120
                        r1.Height = 2800
                        gSub.FillRectangle(NanameBrush, r1)
                    End If
                End If
            Next i
        End If
        ' Third pass: each kind 9 row whose start lies on the run gets a filled blue bar 120 wide,
        ' in the band named by its column 8. Rows with any other band value are not drawn.
        If NanameSinData(NTori, 0) = 3 Then '雑壁
            For i = 1 To LineCount  '横段違い
                If (CadData(i, 0) = 9 And CadData(i, 8) = 1) And _
                   CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) - SakuzuGosa And _
                   CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) + SakuzuGosa Then

                    ' A band 1 bar spans Y 500 to 3000, the same height as the band 1 outline
                    ' markers.
                    NanameBrush.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                    Dim r1 As Rectangle
                    r1.X = Int(Val(CadData(i, 1))) - 60 '図面切断位置
                    r1.Y = 500
                    r1.Width = 120
                    r1.Height = 2500
                    gSub.FillRectangle(NanameBrush, r1)
                ElseIf (CadData(i, 0) = 9 And CadData(i, 8) = 2) And _
                   CadData(i, 2) >= (CadData(i, 1) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) - SakuzuGosa And _
                   CadData(i, 2) <= (CadData(i, 1) - NanameSinData(NTori, 1)) * NanameKeisya + NanameSinData(NTori, 2) + SakuzuGosa Then

                    ' A band 2 bar spans Y 3300 to 6000, the same height as the band 2 outline
                    ' markers.
                    NanameBrush.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                    Dim r1 As Rectangle
                    r1.X = Int(Val(CadData(i, 1))) - 60 '図面切断位置
                    r1.Y = 3300
                    r1.Width = 120
                    r1.Height = 2700
                    gSub.FillRectangle(NanameBrush, r1)
                End If
            Next i
        ElseIf NanameSinData(NTori, 0) = 4 Then '最大雑壁
            ' For kind 4 runs the same test is made along Y, reusing NanameKeisya from the second
            ' pass.
            For i = 1 To LineCount  '横段違い
                If (CadData(i, 0) = 9 And CadData(i, 8) = 1) And _
                   CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) - SakuzuGosa And _
                   CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) + SakuzuGosa Then

                    NanameBrush.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                    Dim r1 As Rectangle
                    ' Position comes from the point's Y. A band 1 bar spans Y 500 to 3000.
                    r1.X = Int(Val(CadData(i, 2))) - 60 '図面切断位置
                    r1.Y = 500
                    r1.Width = 120
                    r1.Height = 2500
                    gSub.FillRectangle(NanameBrush, r1)
                ElseIf (CadData(i, 0) = 9 And CadData(i, 8) = 2) And _
                   CadData(i, 1) >= (CadData(i, 2) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) - SakuzuGosa And _
                   CadData(i, 1) <= (CadData(i, 2) - NanameSinData(NTori, 2)) * NanameKeisya + NanameSinData(NTori, 1) + SakuzuGosa Then

                    NanameBrush.Color = ColorTranslator.FromOle(RGB(51, 0, 204))
                    Dim r1 As Rectangle
                    ' A band 2 bar spans Y 3300 to 6000, placed by the point's Y.
                    r1.X = Int(Val(CadData(i, 2))) - 60 '図面切断位置
                    r1.Y = 3300
                    r1.Width = 120
                    r1.Height = 2700
                    gSub.FillRectangle(NanameBrush, r1)
                End If
            Next i
        End If
        ' Releases the pen and brush created at the start; neither is used after this point.
        NanameKuroPen.Dispose()
        NanameBrush.Dispose()
    End Sub

End Class
