' Finds which numbered group of CadData rows encloses the point given by WX and WY, for rows with
' code 13 in column 0 (groups 1 to YukaGoseiCount) and rows with code 14 (groups 1 to
' YukaKukakuCount). For each group in turn, both methods scan rows 1 to LineCount, keep only rows
' on the current Kaisu value, and grow a bounding box in the shared fields wxx1, wxx2, wyy1 and
' wyy2. The first group whose box strictly contains the point becomes the selection, the attribute
' edit menu item is enabled and SentakuZumiChk is set. If no group contains it, the selection and
' ItijiDataCount are reset to zero. The box fields are class state, so after a call they hold the
' box of the last group that had matching rows.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each group i gets a fresh box, because wchk is reset, so no bounds carry over between
    ''' groups. Groups are tried in ascending order and the search stops at the first hit, so where
    ''' boxes overlap the lowest group number wins. If YukaGoseiCount or LineCount is zero, no loop
    ''' body runs and the method falls through to clearing the selection.
    ''' </summary>
    Private Sub YukaEriaSerch2()
        Dim SerchLine As Integer
        Dim i As Integer
        Dim wchk As Integer
        Dim wyoso As String
        ' Called before any scan, so it runs on every call whether or not a group is hit.
        Call TansenSentakuKaijo()
        For i = 1 To YukaGoseiCount
            ' wchk records whether the current group has had a matching row yet; 0 means the next
            ' match seeds the box instead of widening it.
            wchk = 0
            For SerchLine = 1 To LineCount
                ' A row belongs to group i only when column 9 equals i, column 8 equals Kaisu and
                ' column 0 equals 13. Columns 1 and 3 feed the x bounds and columns 2 and 4 the y
                ' bounds.
                If CadData(SerchLine, 9) = i And CadData(SerchLine, 8) = Kaisu And CadData(SerchLine, 0) = 13 Then
                    If wchk = 0 Then
                        ' The first matching row seeds the box, and each pair is ordered so that
                        ' wxx1 <= wxx2 and wyy1 <= wyy2 whichever way the row was stored. For
                        ' example, column 1 = 8 and column 3 = 3 give wxx1 = 3 and wxx2 = 8.
                        If CadData(SerchLine, 1) <= CadData(SerchLine, 3) Then
                            wxx1 = CadData(SerchLine, 1)
                            wxx2 = CadData(SerchLine, 3)
                        Else
                            wxx2 = CadData(SerchLine, 1)
                            wxx1 = CadData(SerchLine, 3)
                        End If

                        If CadData(SerchLine, 2) <= CadData(SerchLine, 4) Then
                            wyy1 = CadData(SerchLine, 2)
                            wyy2 = CadData(SerchLine, 4)
                        Else
                            wyy2 = CadData(SerchLine, 2)
                            wyy1 = CadData(SerchLine, 4)
                        End If
                        wchk = 1
                    Else
                        ' Later rows can only widen the box: the smaller of the row's two x values
                        ' may lower wxx1 and the larger may raise wxx2, so the result is the
                        ' minimum and maximum over all the group's rows. For example, a box of x
                        ' 3..8 and a row with x values 10 and 6 gives 3..10.
                        If CadData(SerchLine, 1) <= CadData(SerchLine, 3) Then
                            If wxx1 > CadData(SerchLine, 1) Then
                                wxx1 = CadData(SerchLine, 1)
                            End If
                            If wxx2 < CadData(SerchLine, 3) Then
                                wxx2 = CadData(SerchLine, 3)
                            End If
                        Else
                            If wxx1 > CadData(SerchLine, 3) Then
                                wxx1 = CadData(SerchLine, 3)
                            End If
                            If wxx2 < CadData(SerchLine, 1) Then
                                wxx2 = CadData(SerchLine, 1)
                            End If
                        End If

                        ' The y bounds are widened in the same way from columns 2 and 4.
                        If CadData(SerchLine, 2) <= CadData(SerchLine, 4) Then
                            If wyy1 > CadData(SerchLine, 2) Then
                                wyy1 = CadData(SerchLine, 2)
                            End If
                            If wyy2 < CadData(SerchLine, 4) Then
                                wyy2 = CadData(SerchLine, 4)
                            End If
                        Else
                            If wyy1 > CadData(SerchLine, 4) Then
                                wyy1 = CadData(SerchLine, 4)
                            End If
                            If wyy2 < CadData(SerchLine, 2) Then
                                wyy2 = CadData(SerchLine, 2)
                            End If
                        End If
                    End If
                End If
            Next
            ' A group with no matching rows leaves wchk at 0 and is skipped, so box values left
            ' from an earlier group are never tested against it.
            If wchk <> 0 Then
                ' The test is strict on every side, so a point on the box edge does not select the
                ' group. A group whose rows all share one x value, or one y value, has a
                ' zero-width box and can never be selected. For example, a box of x 0..10 and y
                ' 0..5 selects (4, 2) but not (10, 2).
                If wxx1 < WX And WX < wxx2 And wyy1 < WY And WY < wyy2 Then
                    SentakuYukaGoseiCount = i
                    For SerchLine = 1 To LineCount
                        If WorkSentakuSyile = 11 And CadData(SerchLine, 9) = SentakuYukaGoseiCount And CadData(SerchLine, 8) = Kaisu And CadData(SerchLine, 0) = 13 Then

                        End If
                    Next

                    If CadData(WWorkLine, 10) = 1 Then
                        wyoso = "①"
                    End If
                    If CadData(WWorkLine, 10) = 2 Then
                        wyoso = "②"
                    End If
                    If CadData(WWorkLine, 10) = 3 Then
                        wyoso = "③"
                    End If
                    If CadData(WWorkLine, 10) = 4 Then
                        wyoso = "④"
                    End If
                    If CadData(WWorkLine, 10) = 5 Then
                        wyoso = "⑤"
                    End If
                    If CadData(WWorkLine, 10) = 6 Then
                        wyoso = "⑥"
                    End If
                    If CadData(WWorkLine, 10) = 7 Then
                        wyoso = "⑦"
                    End If
                    If CadData(WWorkLine, 10) = 8 Then
                        wyoso = "⑧"
                    End If
                    If CadData(WWorkLine, 10) = 9 Then
                        wyoso = "⑨"
                    End If
                    If CadData(WWorkLine, 10) = 10 Then
                        wyoso = "⑩"
                    End If
                    If CadData(WWorkLine, 10) = 11 Then
                        wyoso = "⑪"
                    End If
                    If CadData(WWorkLine, 10) = 12 Then
                        wyoso = "⑫"
                    End If
                    If CadData(WWorkLine, 10) = 13 Then
                        wyoso = "⑬"
                    End If
                    If CadData(WWorkLine, 10) = 14 Then
                        wyoso = "⑭"
                    End If
                    If CadData(WWorkLine, 10) = 15 Then
                        wyoso = "⑮"
                    End If
                    If CadData(WWorkLine, 10) = 16 Then
                        wyoso = "⑯"
                    End If
                    If CadData(WWorkLine, 10) = 17 Then
                        wyoso = "⑰"
                    End If
                    If CadData(WWorkLine, 10) = 18 Then
                        wyoso = "⑱"
                    End If
                    If CadData(WWorkLine, 10) = 19 Then
                        wyoso = "⑲"
                    End If
                    If CadData(WWorkLine, 10) = 20 Then
                        wyoso = "⑳"
                    End If
                    If CadData(WWorkLine, 10) = 21 Then
                        wyoso = ""
                    End If
                    If CadData(WWorkLine, 10) = 22 Then
                        wyoso = "41"
                    End If
                    If CadData(WWorkLine, 10) = 23 Then
                        wyoso = "42"
                    End If
                    If CadData(WWorkLine, 10) = 24 Then
                        wyoso = "43"
                    End If
                    If CadData(WWorkLine, 10) = 25 Then
                        wyoso = "44"
                    End If
                    If CadData(WWorkLine, 10) = 26 Then
                        wyoso = "45"
                    End If

                    ' On a hit the method returns at once, leaving SentakuYukaGoseiCount set and
                    ' skipping the reset below.
                    Me.属性編集ToolStripMenuItem.Enabled = True
                    SentakuZumiChk = True
                    Exit Sub
                End If
            End If
        Next
        ' Reached only when no group contained the point. The menu item and SentakuZumiChk are not
        ' touched here, so they keep whatever values they had before the call.
        SentakuYukaGoseiCount = 0
        ItijiDataCount = 0

    End Sub

    ''' <summary>
    ''' Uses the same search as YukaEriaSerch2, but over rows with code 14 in column 0 and groups 1
    ''' to YukaKukakuCount, and stores the result in SentakuYukaKukakuCount. On a hit it only
    ''' enables the menu item and sets SentakuZumiChk before returning.
    ''' </summary>
    Private Sub YukaEriaSerch3()
        Dim SerchLine As Integer
        Dim i As Integer
        Dim wchk As Integer
        Call TansenSentakuKaijo()
        For i = 1 To YukaKukakuCount
            wchk = 0
            For SerchLine = 1 To LineCount
                ' Besides the group, Kaisu and code tests, a row must have column 6 equal to
                ' YukaKukakuHoko, and only the values 1 and 2 are handled. Any other
                ' YukaKukakuHoko matches no row, so every group is skipped and the selection ends
                ' up cleared.
                If YukaKukakuHoko = 1 And CadData(SerchLine, 9) = i And CadData(SerchLine, 8) = Kaisu And CadData(SerchLine, 0) = 14 And CadData(SerchLine, 6) = 1 Then
                    If wchk = 0 Then
                        If CadData(SerchLine, 1) <= CadData(SerchLine, 3) Then
                            wxx1 = CadData(SerchLine, 1)
                            wxx2 = CadData(SerchLine, 3)
                        Else
                            wxx2 = CadData(SerchLine, 1)
                            wxx1 = CadData(SerchLine, 3)
                        End If

                        If CadData(SerchLine, 2) <= CadData(SerchLine, 4) Then
                            wyy1 = CadData(SerchLine, 2)
                            wyy2 = CadData(SerchLine, 4)
                        Else
                            wyy2 = CadData(SerchLine, 2)
                            wyy1 = CadData(SerchLine, 4)
                        End If
                        wchk = 1
                    Else
                        If CadData(SerchLine, 1) <= CadData(SerchLine, 3) Then
                            If wxx1 > CadData(SerchLine, 1) Then
                                wxx1 = CadData(SerchLine, 1)
                            End If
                            If wxx2 < CadData(SerchLine, 3) Then
                                wxx2 = CadData(SerchLine, 3)
                            End If
                        Else
                            If wxx1 > CadData(SerchLine, 3) Then
                                wxx1 = CadData(SerchLine, 3)
                            End If
                            If wxx2 < CadData(SerchLine, 1) Then
                                wxx2 = CadData(SerchLine, 1)
                            End If
                        End If

                        If CadData(SerchLine, 2) <= CadData(SerchLine, 4) Then
                            If wyy1 > CadData(SerchLine, 2) Then
                                wyy1 = CadData(SerchLine, 2)
                            End If
                            If wyy2 < CadData(SerchLine, 4) Then
                                wyy2 = CadData(SerchLine, 4)
                            End If
                        Else
                            If wyy1 > CadData(SerchLine, 4) Then
                                wyy1 = CadData(SerchLine, 4)
                            End If
                            If wyy2 < CadData(SerchLine, 2) Then
                                wyy2 = CadData(SerchLine, 2)
                            End If
                        End If
                    End If
                ElseIf YukaKukakuHoko = 2 And CadData(SerchLine, 9) = i And CadData(SerchLine, 8) = Kaisu And CadData(SerchLine, 0) = 14 And CadData(SerchLine, 6) = 2 Then
                    If wchk = 0 Then
                        If CadData(SerchLine, 1) <= CadData(SerchLine, 3) Then
                            wxx1 = CadData(SerchLine, 1)
                            wxx2 = CadData(SerchLine, 3)
                        Else
                            wxx2 = CadData(SerchLine, 1)
                            wxx1 = CadData(SerchLine, 3)
                        End If

                        If CadData(SerchLine, 2) <= CadData(SerchLine, 4) Then
                            wyy1 = CadData(SerchLine, 2)
                            wyy2 = CadData(SerchLine, 4)
                        Else
                            wyy2 = CadData(SerchLine, 2)
                            wyy1 = CadData(SerchLine, 4)
                        End If
                        wchk = 1
                    Else
                        If CadData(SerchLine, 1) <= CadData(SerchLine, 3) Then
                            If wxx1 > CadData(SerchLine, 1) Then
                                wxx1 = CadData(SerchLine, 1)
                            End If
                            If wxx2 < CadData(SerchLine, 3) Then
                                wxx2 = CadData(SerchLine, 3)
                            End If
                        Else
                            If wxx1 > CadData(SerchLine, 3) Then
                                wxx1 = CadData(SerchLine, 3)
                            End If
                            If wxx2 < CadData(SerchLine, 1) Then
                                wxx2 = CadData(SerchLine, 1)
                            End If
                        End If

                        If CadData(SerchLine, 2) <= CadData(SerchLine, 4) Then
                            If wyy1 > CadData(SerchLine, 2) Then
                                wyy1 = CadData(SerchLine, 2)
                            End If
                            If wyy2 < CadData(SerchLine, 4) Then
                                wyy2 = CadData(SerchLine, 4)
                            End If
                        Else
                            If wyy1 > CadData(SerchLine, 4) Then
                                wyy1 = CadData(SerchLine, 4)
                            End If
                            If wyy2 < CadData(SerchLine, 2) Then
                                wyy2 = CadData(SerchLine, 2)
                            End If
                        End If
                    End If

                End If
            Next
            ' As in YukaEriaSerch2, groups with no matching row are skipped, and the point must
            ' lie strictly inside the box, so edge points and zero-width boxes never select.
            If wchk <> 0 Then
                If wxx1 < WX And WX < wxx2 And wyy1 < WY And WY < wyy2 Then
                    SentakuYukaKukakuCount = i
                    Me.属性編集ToolStripMenuItem.Enabled = True
                    SentakuZumiChk = True
                    Exit Sub
                End If
            End If
        Next
        ' Reached only on a miss; ItijiDataCount is cleared along with the selection, while the
        ' menu item and SentakuZumiChk keep their earlier values.
        SentakuYukaKukakuCount = 0
        ItijiDataCount = 0
    End Sub
End Class
