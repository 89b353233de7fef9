' Picks the floor shape or beam-like line under the cursor from the shared CadData table. In that
' table, column 0 holds the record type, column 8 the level compared with Kaisu, and columns 7 and
' 10 the display state. YukaSentaku clears the selection counters and redraws, then tries
' unrotated quads, rotated quads, triangles and polygons in turn, stopping at the first hit. For a
' hit it flags the rows, copies the search box and attribute columns into shared fields, and
' enables the attribute-edit menu. HariSentaku highlights the first type-7 line near the cursor
' after HariSentakuKaijo clears earlier highlights, and any failed pick beeps.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub YukaSentaku()
        Dim I As Integer
        ' With no triangle, quad or polygon floors there is nothing to pick, so the existing
        ' selection state is left as it was.
        If Kaku3Count = 0 And Kaku4Count = 0 And TakakuYukaCount = 0 Then
            Exit Sub
        End If
        KaitenChk = False
        ' The counters start at zero so that a search routine only marks a hit by setting one of
        ' them to the record id that column 9 is compared against.
        SentakuKaku3Count = 0
        SentakuKaku4Count = 0
        SentakuZumiChk = False
        SentakuTakakuYukaCount = 0
        GamenSaihyoji()
        ' When WorkStyle is 110 both quad searches are skipped and control falls through to the
        ' triangle search at label0.
        If WorkStyle <> 110 Then
            YukaEriaSerch()
            If SentakuKaku4Count = 0 And SentakuKaku3Count = 0 Then
            Else
                For I = 1 To LineCount
                    ' A row matches when column 9 equals the quad id, column 8 is the current
                    ' level and column 11 is zero (unrotated). The record type depends on
                    ' WorkSentakuSyile: 2 for 0, 10 for 6, 21 for 10. For example, with mode 6 and
                    ' SentakuKaku4Count 3, only type-10 rows numbered 3 on this level are flagged.
                    If WorkSentakuSyile = 0 And CadData(I, 9) = SentakuKaku4Count And CadData(I, 0) = 2 And CadData(I, 8) = Kaisu And CadData(I, 11) = 0 Then
                        ' Setting 5 and 4 in columns 7 and 10 marks the row as selected; the
                        ' polygon branch below writes 7 and 8 to rows it leaves unselected.
                        CadData(I, 7) = 5
                        CadData(I, 10) = (4)
                        ' The search box left in wxx1..wyy2 becomes the selection box; label1
                        ' zeroes it again if the pick fails.
                        WWxx1 = wxx1
                        WWyy1 = wyy1
                        WWyy2 = wyy2
                        WWxx2 = wxx2
                        Situmei = CadData(I, 5)
                        SitumeiHyoji = CadData(I, 14)
                        YukaZokuSei = CadData(I, 15)
                    ElseIf WorkSentakuSyile = 6 And CadData(I, 9) = SentakuKaku4Count And CadData(I, 0) = 10 And CadData(I, 8) = Kaisu And CadData(I, 11) = 0 Then
                        CadData(I, 7) = 5
                        CadData(I, 10) = (4)
                        WWxx1 = wxx1
                        WWyy1 = wyy1
                        WWyy2 = wyy2
                        WWxx2 = wxx2
                        KoyaTakasa = CadData(I, 5)
                        ' In mode 6 the attribute text in column 15 is converted with Val instead
                        ' of being copied into YukaZokuSei.
                        TaiyoPanel = Val(CadData(I, 15))
                    ElseIf WorkSentakuSyile = 10 And CadData(I, 9) = SentakuKaku4Count And CadData(I, 0) = 21 And CadData(I, 8) = Kaisu And CadData(I, 11) = 0 Then
                        CadData(I, 7) = 5
                        CadData(I, 10) = (4)
                        WWxx1 = wxx1
                        WWyy1 = wyy1
                        WWyy2 = wyy2
                        WWxx2 = wxx2
                        Situmei = CadData(I, 5)
                        SitumeiHyoji = CadData(I, 14)
                        YukaZokuSei = CadData(I, 15)
                    End If
                Next I
                属性編集ToolStripMenuItem.Enabled = True
                SentakuZumiChk = True
                ' Jumping to label1 skips the rotated, triangle and polygon searches once an
                ' unrotated quad is found.
                GoTo label1
            End If
            ' This is the same match as above but for rows whose column 11 is nonzero. KaitenChk
            ' records that the hit was a rotated shape.
            YukaEriaSerch4()
            If SentakuKaku4Count = 0 And SentakuKaku3Count = 0 Then
                ' When no rotated quad is found either, control goes on to the triangle search.
                GoTo label0
            End If
            For I = 1 To LineCount
                If WorkSentakuSyile = 0 And CadData(I, 9) = SentakuKaku4Count And CadData(I, 0) = 2 And CadData(I, 8) = Kaisu And CadData(I, 11) <> 0 Then
                    KaitenChk = True
                    CadData(I, 7) = 5
                    CadData(I, 10) = (4)
                    WWxx1 = wxx1
                    WWyy1 = wyy1
                    WWyy2 = wyy2
                    WWxx2 = wxx2
                    Situmei = CadData(I, 5)
                    SitumeiHyoji = CadData(I, 14)
                    YukaZokuSei = CadData(I, 15)
                ElseIf WorkSentakuSyile = 6 And CadData(I, 9) = SentakuKaku4Count And CadData(I, 0) = 10 And CadData(I, 8) = Kaisu And CadData(I, 11) <> 0 Then
                    KaitenChk = True
                    CadData(I, 7) = 5
                    CadData(I, 10) = (4)
                    WWxx1 = wxx1
                    WWyy1 = wyy1
                    WWyy2 = wyy2
                    WWxx2 = wxx2
                    ' Unlike the unrotated mode-6 branch, TaiyoPanel is not read here.
                    KoyaTakasa = CadData(I, 5)
                ElseIf WorkSentakuSyile = 10 And CadData(I, 9) = SentakuKaku4Count And CadData(I, 0) = 21 And CadData(I, 8) = Kaisu And CadData(I, 11) <> 0 Then
                    KaitenChk = True
                    CadData(I, 7) = 5
                    CadData(I, 10) = (4)
                    WWxx1 = wxx1
                    WWyy1 = wyy1
                    WWyy2 = wyy2
                    WWxx2 = wxx2
                    Situmei = CadData(I, 5)
                    SitumeiHyoji = CadData(I, 14)
                    YukaZokuSei = CadData(I, 15)
                End If
            Next I
            属性編集ToolStripMenuItem.Enabled = True
            SentakuZumiChk = True
            GoTo label1
        End If
label0:
        Situmei2 = ""
        YukaEriaSerch1()
        If SentakuKaku4Count = 0 And SentakuKaku3Count = 0 Then
        Else
            ' Triangle rows are flagged only if SentakuZumiChk is already True at this point,
            ' which this method set False earlier. Mode 0 uses type 5, mode 10 uses type 51, and
            ' mode 6 has no triangle branch.
            If WorkSentakuSyile = 0 And SentakuZumiChk = True Then
                For I = 1 To LineCount
                    If CadData(I, 9) = SentakuKaku3Count And CadData(I, 0) = 5 And CadData(I, 8) = Kaisu Then
                        CadData(I, 7) = 5
                        CadData(I, 10) = (4)
                        WWxx1 = wxx1
                        WWyy1 = wyy1
                        WWyy2 = wyy2
                        WWxx2 = wxx2
                        Situmei = CadData(I, 5)
                        SitumeiHyoji = CadData(I, 14)
                        YukaZokuSei = CadData(I, 15)
                    End If
                Next I
            ElseIf WorkSentakuSyile = 10 And SentakuZumiChk = True Then
                For I = 1 To LineCount
                    If CadData(I, 9) = SentakuKaku3Count And CadData(I, 0) = 51 And CadData(I, 8) = Kaisu Then
                        CadData(I, 7) = 5
                        CadData(I, 10) = (4)
                        WWxx1 = wxx1
                        WWyy1 = wyy1
                        WWyy2 = wyy2
                        WWxx2 = wxx2
                        Situmei = CadData(I, 5)
                        SitumeiHyoji = CadData(I, 14)
                        YukaZokuSei = CadData(I, 15)
                    End If
                Next I
            End If
            属性編集ToolStripMenuItem.Enabled = True
            SentakuZumiChk = True
            GoTo label1
        End If
        ' Polygon floors are searched only in mode 0; modes 6 and 10, and any other value, reach
        ' label1 with no polygon checked.
        If WorkSentakuSyile = 6 Or WorkSentakuSyile = 10 Then
        ElseIf WorkSentakuSyile = 0 Then
            多角形点内外()
            ' 多角形点内外 leaves the hit polygon's id in SentakuTakakuYukaCount, and zero means the
            ' point lay in no polygon.
            If SentakuTakakuYukaCount <> 0 Then
                For I = 1 To LineCount
                    ' &H1F4 is record type 500. The matching rows are selected and every other
                    ' type-500 row, on any level, is reset to 7 and 8, so at most one polygon id
                    ' shows as selected.
                    If CadData(I, 9) = SentakuTakakuYukaCount And CadData(I, 0) = &H1F4 And CadData(I, 8) = Kaisu Then
                        CadData(I, 7) = 5
                        CadData(I, 10) = (4)
                        WWxx1 = wxx1
                        WWyy1 = wyy1
                        WWyy2 = wyy2
                        WWxx2 = wxx2
                        Situmei = CadData(I, 5)
                        SitumeiHyoji = CadData(I, 14)
                        YukaZokuSei = CadData(I, 15)
                    ElseIf CadData(I, 0) = &H1F4 Then
                        CadData(I, 7) = 7
                        CadData(I, 10) = 8
                    End If
                Next I
                多角床選択表示Paint()
                属性編集ToolStripMenuItem.Enabled = True
                SentakuZumiChk = True
            End If
        End If
label1:
        ' In mode 10 a nonzero triangle id counts as a selection even when the flag was not set
        ' above.
        If WorkSentakuSyile = 10 And SentakuKaku3Count > 0 Then SentakuZumiChk = True
        If SentakuKaku4Count = 0 And SentakuKaku3Count = 0 And SentakuTakakuYukaCount = 0 Then SentakuZumiChk = False
        If SentakuZumiChk <> True Then
            ' On failure the copied box is cleared so later code does not act on stale extents,
            ' and the beep signals the miss.
            WWxx1 = 0 : WWyy1 = 0 : WWyy2 = 0 : WWxx2 = 0
            Console.Beep()
        End If
    End Sub
    ''' <summary>
    ''' YukaSentaku2 runs the rotated-quad, triangle and polygon searches in that order and stops as
    ''' soon as one sets SentakuZumiChk. It flags no rows and copies no attributes itself.
    ''' </summary>
    Private Sub YukaSentaku2()
        If Kaku3Count = 0 And Kaku4Count = 0 And TakakuYukaCount = 0 Then
            Exit Sub
        End If
        KaitenChk = False
        SentakuKaku3Count = 0
        SentakuKaku4Count = 0
        SentakuTakakuYukaCount = 0
        SentakuZumiChk = False
        GamenSaihyoji()
        YukaEriaSerch4()
        If SentakuZumiChk Then GoTo label1
        Situmei2 = ""
        YukaEriaSerch1()
        If SentakuZumiChk Then GoTo label1
        多角形点内外()
label1:
        If SentakuZumiChk Then
        Else
            Console.Beep()
        End If
    End Sub
    Private Sub HariSentaku()
        If LineCount = 0 Then
            Exit Sub
        Else
            ' Earlier line highlights are cleared before the new pick; an empty table returns
            ' before anything is redrawn.
            HariSentakuKaijo()
        End If
        GamenSaihyoji()
        Dim C As New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim BR As New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim i As Integer
        For i = 1 To LineCount
            If CadData(i, 8) = Kaisu And CadData(i, 0) = 7 Then
                ' The line's bounding box is padded by 60 on each side. For example, endpoints
                ' (100,200)-(400,200) give x 40..460 and y 140..260, so a cursor at (250,250)
                ' hits.
                wxx1 = Math.Min(Val(CadData(i, 1)), Val(CadData(i, 3))) - 60
                wyy1 = Math.Min(Val(CadData(i, 2)), Val(CadData(i, 4))) - 60
                wxx2 = Math.Max(Val(CadData(i, 1)), Val(CadData(i, 3))) + 60
                wyy2 = Math.Max(Val(CadData(i, 2)), Val(CadData(i, 4))) + 60
                ' The comparisons are strict, so a cursor exactly on the padded border is not a
                ' hit.
                If (wxx1 < WX) And (WX < wxx2) And (wyy1 < WY) And (WY < wyy2) Then
                    CadData(i, 7) = 5
                    CadData(i, 10) = (4)
                    Dim rect As Rectangle
                    If Val(CadData(i, 1)) < Val(CadData(i, 3)) Then
                        ' For the same endpoints the highlight is X 40, Y 140, Width 300+120=420
                        ' and Height 0+120=120, matching the hit box.
                        rect.X = (Int(Val(CadData(i, 1))) - 60)
                    Else
                        rect.X = (Int(Val(CadData(i, 3))) - 60)
                    End If
                    If Val(CadData(i, 2)) < Val(CadData(i, 4)) Then
                        rect.Y = (Int(Val(CadData(i, 2))) - 60)
                    Else
                        rect.Y = (Int(Val(CadData(i, 4))) - 60)
                    End If
                    rect.Width = (Int(Math.Abs(Val(CadData(i, 1)) - Val(CadData(i, 3)))) + 120)
                    rect.Height = (Int(Math.Abs(Val(CadData(i, 2)) - Val(CadData(i, 4)))) + 120)
                    ' The old brush and pen are disposed before being replaced, and label1
                    ' disposes whichever objects are current on both exit paths.
                    BR.Dispose()
                    BR = New SolidBrush(ColorTranslator.FromOle(RGB(255, 204, 255)))
                    g.FillRectangle(BR, rect)
                    C.Dispose()
                    C = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                    g.DrawRectangle(C, rect)
                    ' Here the WW fields take the raw endpoints rather than the padded box, and
                    ' WWorkLine keeps the row index.
                    WWxx1 = CadData(i, 1)
                    WWyy1 = CadData(i, 2)
                    WWxx2 = CadData(i, 3)
                    WWyy2 = CadData(i, 4)
                    WWorkLine = i
                    ' The first matching row in table order wins; later rows are not tested.
                    GoTo label2
                End If
            End If
        Next
        ' When no line is near the cursor, the method beeps and skips enabling the menu.
        Console.Beep()
        GoTo label1
label2:
        属性編集ToolStripMenuItem.Enabled = True
        SentakuZumiChk = True
label1:
        C.Dispose()
        BR.Dispose()
    End Sub
    ''' <summary>
    ''' HariSentakuKaijo resets every type-7 row on all levels, not just the current one, to 31 and
    ''' 0.
    ''' </summary>
    Private Sub HariSentakuKaijo()
        Dim I As Integer
        For I = 1 To LineCount
            If CadData(I, 0) = 7 Then
                CadData(I, 7) = 31
                CadData(I, 10) = 0
            End If
        Next I
    End Sub
End Class
