' Selects CadData rows that fall strictly inside a rectangle spanned by the corner points (PX1,
' PY1) and (PX3, PY3), working only on the form's shared arrays and flags. When WorkSentakuSyile
' is 3 it gathers distinct line endpoints into SankakuData; otherwise it copies qualifying rows
' into ItijiData. Copied rows are either marked in place (WorkStyle 112) or moved out by zeroing
' the source row, and DataSeiri is then called on them. A non-empty result sets EriaSerchChk,
' while an empty one redraws the screen and beeps, so callers must set the corners, LineCount,
' Kaisu and the mode fields first.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of these acts as an on/off switch for one row type in EriaSerch3: rows of type 6, 8, 9
    ''' or 400 are picked only while TA, TS, SU or KA respectively equals 100.
    ''' </summary>
    Dim TA, TS, SU, KA As Integer

    Private Sub EriaSerch3()


        ' J counts the rows copied into ItijiData and is also the 1-based row index written into
        ' it.
        Dim I, p, J As Integer

        ' fcount counts distinct endpoints found, starting from the default 0, and can grow past
        ' 100 even though only the first 100 are stored.
        Dim fcount As Integer
        ' Cleared here so that the later check sees a positive count only when this call actually
        ' copied rows.
        ItijiDataCount = 0
        '------------------ｆ領域内のデータサーチ-----------------2012/04/06
        If PX1 < PX3 Then
            wxx1 = PX1
            wxx2 = PX3
        Else
            wxx1 = PX3
            wxx2 = PX1
        End If
        If PY1 < PY3 Then
            wyy1 = PY1
            wyy2 = PY3
        Else
            wyy1 = PY3
            wyy2 = PY1
        End If

        ' WWorkLine will hold the index of the first row marked in WorkStyle 112.
        J = 0 : WWorkLine = 0
        For I = 1 To LineCount
            ' Point collection and row selection are exclusive, so after the loop at most one of
            ' fcount and J is non-zero.
            If WorkSentakuSyile = 3 Then

                ' WorkStyle 110 tests the start point (columns 1, 2) before the end point (columns
                ' 3, 4); every other style tests the end point first, which changes the order of
                ' SankakuData.
                If WorkStyle = 110 Then
                    ' Only type-1 rows on layer Kaisu count, and only while the auxiliary-line
                    ' menu item is checked; the comparisons are strict, so a point lying exactly
                    ' on the rectangle edge is left out.
                    If CadData(I, 8) = Kaisu _
                    And (補助線表示ToolStripMenuItem.Checked = True _
                    And CadData(I, 0) = 1) _
                    And wxx1 < CadData(I, 1) _
                    And wxx2 > CadData(I, 1) _
                    And wyy1 < CadData(I, 2) _
                    And wyy2 > CadData(I, 2) Then
                        ' The first match is stored directly, since there is nothing yet to
                        ' compare it with.
                        If fcount = 0 Then
                            fcount = fcount + 1
                            ' Writes stop at slot 100, but fcount keeps rising and is only clamped
                            ' after the loop.
                            If fcount <= 100 Then
                                SankakuData(fcount, 1) = CadData(I, 1)
                                SankakuData(fcount, 2) = CadData(I, 2)
                            End If
                        Else
                            ' Linear duplicate check: if an identical X,Y pair is already stored,
                            ' the label skips the add, so each point appears once.
                            For p = 1 To fcount
                                If SankakuData(p, 1) = CadData(I, 1) _
                                And SankakuData(p, 2) = CadData(I, 2) Then
                                    GoTo Tugi21
                                End If
                            Next

                            fcount = fcount + 1
                            If fcount <= 100 Then
                                SankakuData(fcount, 1) = CadData(I, 1)
                                SankakuData(fcount, 2) = CadData(I, 2)
                            End If
                        End If
Tugi21:
                    End If

                    ' Same test as above, applied to the end point of the same row, so one row can
                    ' add two points.
                    If CadData(I, 8) = Kaisu _
                    And (補助線表示ToolStripMenuItem.Checked = True _
                    And CadData(I, 0) = 1) _
                    And wxx1 < CadData(I, 3) _
                    And wxx2 > CadData(I, 3) _
                    And wyy1 < CadData(I, 4) _
                    And wyy2 > CadData(I, 4) Then

                        If fcount = 0 Then
                            fcount = fcount + 1
                            If fcount <= 100 Then
                                SankakuData(fcount, 1) = CadData(I, 3)
                                SankakuData(fcount, 2) = CadData(I, 4)
                            End If
                        Else
                            For p = 1 To fcount
                                If SankakuData(p, 1) = CadData(I, 3) _
                                And SankakuData(p, 2) = CadData(I, 4) Then
                                    GoTo Tugi211
                                End If
                            Next

                            fcount = fcount + 1
                            If fcount <= 100 Then
                                SankakuData(fcount, 1) = CadData(I, 3)
                                SankakuData(fcount, 2) = CadData(I, 4)
                            End If
                        End If
Tugi211:

                    End If
                Else
                    ' Non-110 order: end point first, then start point below.
                    If CadData(I, 8) = Kaisu _
                    And (補助線表示ToolStripMenuItem.Checked = True _
                    And CadData(I, 0) = 1) _
                    And wxx1 < CadData(I, 3) _
                    And wxx2 > CadData(I, 3) _
                    And wyy1 < CadData(I, 4) _
                    And wyy2 > CadData(I, 4) Then
                        If fcount = 0 Then
                            fcount = fcount + 1
                            If fcount <= 100 Then
                                SankakuData(fcount, 1) = CadData(I, 3)
                                SankakuData(fcount, 2) = CadData(I, 4)
                            End If
                        Else
                            For p = 1 To fcount
                                If SankakuData(p, 1) = CadData(I, 3) _
                                And SankakuData(p, 2) = CadData(I, 4) Then
                                    GoTo Tugi212
                                End If
                            Next

                            fcount = fcount + 1
                            If fcount <= 100 Then
                                SankakuData(fcount, 1) = CadData(I, 3)
                                SankakuData(fcount, 2) = CadData(I, 4)
                            End If
                        End If
Tugi212:

                    End If

                    If CadData(I, 8) = Kaisu _
                    And (補助線表示ToolStripMenuItem.Checked = True _
                    And CadData(I, 0) = 1) _
                    And wxx1 < CadData(I, 1) _
                    And wxx2 > CadData(I, 1) _
                    And wyy1 < CadData(I, 2) _
                    And wyy2 > CadData(I, 2) Then

                        If fcount = 0 Then
                            fcount = fcount + 1
                            If fcount <= 100 Then
                                SankakuData(fcount, 1) = CadData(I, 1)
                                SankakuData(fcount, 2) = CadData(I, 2)
                            End If
                        Else
                            For p = 1 To fcount
                                If SankakuData(p, 1) = CadData(I, 1) _
                                And SankakuData(p, 2) = CadData(I, 2) Then
                                    GoTo Tugi213
                                End If
                            Next

                            fcount = fcount + 1
                            If fcount <= 100 Then
                                SankakuData(fcount, 1) = CadData(I, 1)
                                SankakuData(fcount, 2) = CadData(I, 2)
                            End If
                        End If
Tugi213:

                    End If
                End If

            Else
                ' The types form an ElseIf chain, so the first matching type decides; type 8 is
                ' checked without the Kaisu layer condition, unlike 6, 9 and 400.
                If CadData(I, 8) = Kaisu And _
                   CadData(I, 0) = 6 And _
                   wxx1 < CadData(I, 1) And _
                   wxx2 > CadData(I, 1) And _
                   wyy1 < CadData(I, 2) And _
                   wyy2 > CadData(I, 2) Then
                    ' A matching row is selected only when its switch is 100; otherwise control
                    ' falls through to the skip below.
                    If TA = 100 Then
                        GoTo Tugi23
                    End If
                ElseIf CadData(I, 0) = 8 And _
                   wxx1 < CadData(I, 1) And _
                   wxx2 > CadData(I, 1) And _
                   wyy1 < CadData(I, 2) And _
                   wyy2 > CadData(I, 2) Then
                    If TS = 100 Then
                        GoTo Tugi23
                    End If
                ElseIf CadData(I, 8) = Kaisu And _
                   CadData(I, 0) = 9 And _
                   wxx1 < CadData(I, 1) And _
                   wxx2 > CadData(I, 1) And _
                   wyy1 < CadData(I, 2) And _
                   wyy2 > CadData(I, 2) Then
                    If SU = 100 Then
                        GoTo Tugi23
                    End If
                ElseIf CadData(I, 8) = Kaisu And _
                   CadData(I, 0) = 400 And _
                   wxx1 < CadData(I, 1) And _
                   wxx2 > CadData(I, 1) And _
                   wyy1 < CadData(I, 2) And _
                   wyy2 > CadData(I, 2) Then
                    If KA = 100 Then
                        GoTo Tugi23
                    End If
                End If

                ' Rows that are not selected bypass the copy block.
                GoTo Tugi22
Tugi23:
                J = J + 1
                ' WorkStyle 112 keeps the row in CadData, marks column 7 with 5 and copies all 16
                ' columns (0 to 15).
                If WorkStyle = 112 Then
                    CadData(I, 7) = 5
                    ' Only the first marked row index is kept, because later rows find WWorkLine
                    ' already non-zero.
                    If WWorkLine = 0 Then WWorkLine = I
                    For p = 0 To 15
                        ItijiData(J, p) = CadData(I, p)
                    Next
                Else
                    ' Any other style moves the row: it is copied, then all 16 columns of the
                    ' source are set to 0.
                    For p = 0 To 15
                        ItijiData(J, p) = CadData(I, p)
                        CadData(I, p) = 0
                    Next
                End If

Tugi22:
            End If
        Next
        ' Moved rows are handed to DataSeiri with their count.
        If (fcount = 0) And (J > 0) Then
            ItijiDataCount = J
            Call DataSeiri()
        ElseIf (fcount > 0) And (J = 0) Then
            '-----------------------------20100811
            If fcount > 100 Then fcount = 100
            ' Point mode ends here with the count clamped to 100, e.g. 130 points found gives
            ' SankakuDataCount = 100, and skips the redraw and beep below.
            SankakuDataCount = fcount
            EriaSerchChk = True
            Exit Sub
            '-----------------------------20100811
        End If

        ' This check uses ItijiDataCount as it stands after DataSeiri.
        If ItijiDataCount > 0 Then
            EriaSerchChk = True
            '------------------------- 2011/12/27-------------------
            If WorkSentakuSyile = 1 And SetugoKekkaKeisanCHK = True Then
                ' After a selection in mode 1 while SetugoKekkaKeisanCHK is set, the flag is
                ' cleared, KanaHyojiCHK is set to 3 and the hardware display and list menu items
                ' are unchecked and disabled.
                SetugoKekkaKeisanCHK = False
                KanaHyojiCHK = 3
                金物平面表示ToolStripMenuItem.Checked = False
                金物Ｎ値平面表示ToolStripMenuItem.Checked = False
                金物い平面表示無ToolStripMenuItem.Checked = False
                金物平面表示ToolStripMenuItem.Enabled = False
                金物Ｎ値平面表示ToolStripMenuItem.Enabled = False
                金物い平面表示無ToolStripMenuItem.Enabled = False
                金物数量一覧ToolStripMenuItem.Enabled = False
            End If
        Else
            ' Nothing was selected, so the screen is redrawn and a beep signals the empty result.
            GamenSaihyoji()
            Console.Beep()
        End If
    End Sub

End Class
