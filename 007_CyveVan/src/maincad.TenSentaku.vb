' Manages the selection state of drawing records in the shared CadData table, where column 0 holds
' a record kind and column 7 a state code, with 5 marking a selected record. TenSentaku finds the
' first point record whose stored coordinates equal WX and WY, sets it to 5 and paints a highlight
' directly on the graphics object g. TenSentakuKaijo and TansenSentakuKaijo return selected
' records to kind-specific state codes. The first repaints each point itself, and the second
' leaves the repaint to GamenSaihyoji. TenSentaku clears the earlier point selection before it
' searches, so a new search does not leave a previously marked point selected.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '********************************************************************************
    '　通し番号の選択解除
    '********************************************************************************
    Private Sub TansenSentakuKaijo()
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim s As String = ""

        ' Mode 12 works on the MensekiData table instead and sets column 9 of every row to 1;
        ' MensekiData rows are indexed from 0, while CadData rows run from 1 to LineCount.
        If WorkSentakuSyile = 12 Then
            For i = 0 To MensekiCount - 1
                MensekiData(i, 9) = 1
            Next i
        Else
            For i = 1 To LineCount
                ' Only rows in state 5 change, and the new state depends on the kind in column 0.
                ' For example, a kind 4 row whose column 9 is 3 becomes 3 * 2 + 9 = 15, unless its
                ' column 10 is 30, which gives 20.
                If CadData(i, 7) = 5 And CadData(i, 0) = 4 Then
                    If CadData(i, 10) = 30 Then
                        CadData(i, 7) = 20
                    Else
                        CadData(i, 7) = CadData(i, 9) * 2 + 9
                    End If
                ElseIf CadData(i, 7) = 5 And CadData(i, 0) = 1 Then
                    CadData(i, 7) = 6
                ElseIf CadData(i, 7) = 5 And CadData(i, 0) = 41 Then
                    ' Kind 41 takes 35 plus column 10, so a column 10 of 2 gives state 37.
                    CadData(i, 7) = CadData(i, 10) + 35
                ElseIf CadData(i, 7) = 5 And CadData(i, 0) = 12 Then
                    CadData(i, 7) = 25
                ElseIf CadData(i, 7) = 5 And CadData(i, 0) = 13 Then
                    CadData(i, 7) = 28
                ElseIf CadData(i, 7) = 5 And CadData(i, 0) = 14 Then
                    ' Kind 14 is reset only when column 6 matches YukaKukakuHoko as 1 or as 2;
                    ' otherwise the row stays at state 5.
                    If YukaKukakuHoko = 1 And CadData(i, 6) = 1 Then
                        CadData(i, 7) = 44
                    ElseIf YukaKukakuHoko = 2 And CadData(i, 6) = 2 Then
                        CadData(i, 7) = 45
                    End If
                End If
            Next i
        End If
        ' The redraw comes after every state change so the screen reflects the reset codes.
        GamenSaihyoji()
    End Sub

    '********************************************************************************
    '　点の選択
    '********************************************************************************
    Private Sub TenSentaku()
        Dim WS(4) As Integer

        ' With no records there is nothing to search, and the screen is not redrawn.
        If LineCount = 0 Then Exit Sub

        ' The redraw comes first, so TenSentakuKaijo then paints the old selection in its
        ' unselected colours over the fresh picture before a new point is looked for.
        GamenSaihyoji()         '画面再表示
        TenSentakuKaijo()       '既存の点選択解除
        TanTen()                '複数点選択解除

        Dim i As Integer
        Dim c_SBrush As New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim c_Pen As New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim Hakken As Boolean = False

        ' This branch searches only kind 8 records, matched by exact equality with WX and WY, and
        ' it skips the Kaisu filter that the other branch applies.
        If MigiSentakuChk = True Then
            For i = 1 To LineCount
                If CadData(i, 0) = 8 And CadData(i, 1) = WX And CadData(i, 2) = WY Then
                    CadData(i, 7) = 5
                    ' Int floors the stored coordinates for drawing. A point at 1000.6, 2000 gets
                    ' a 500-wide circle whose box starts at 750, 1750.
                    WS(1) = Int(Val(CadData(i, 1)))
                    WS(2) = Int(Val(CadData(i, 2)))
                    c_Pen.Dispose()
                    c_Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
                    g.DrawEllipse(c_Pen, WS(1) - 250, WS(2) - 250, 500, 500)
                    ' In work style 6, the matched row index and its coordinates are kept in the
                    ' WW fields.
                    If WorkStyle = 6 Then
                        WWorkLine = i
                        WWxx1 = CadData(i, 1)
                        WWyy1 = CadData(i, 2)
                    End If
                    Hakken = True
                    ' Only the first matching record is selected.
                    Exit For
                End If
            Next i
        Else
            For i = 1 To LineCount
                If CadData(i, 0) = 400 And CadData(i, 8) = Kaisu And CadData(i, 1) = WX And CadData(i, 2) = WY Then
                    CadData(i, 7) = 5
                    WS(1) = Int(Val(CadData(i, 1)))
                    WS(2) = Int(Val(CadData(i, 2)))
                    c_SBrush.Dispose()
                    c_SBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                    g.FillEllipse(c_SBrush, WS(1) - 100, WS(2) - 100, 200, 200)
                    If WorkStyle = 6 Then
                        WWorkLine = i
                        WWxx1 = CadData(i, 1)
                        WWyy1 = CadData(i, 2)
                    End If
                    Hakken = True
                    Exit For
                End If
            Next i
            ' Kind 6 records are tried only when no kind 400 record matched, so a circle point
            ' wins over a square point at the same position and Kaisu.
            If Hakken = False Then
                For i = 1 To LineCount
                    If CadData(i, 0) = 6 And CadData(i, 8) = Kaisu And CadData(i, 1) = WX And CadData(i, 2) = WY Then
                        CadData(i, 7) = 5
                        WS(1) = Int(Val(CadData(i, 1)))
                        WS(2) = Int(Val(CadData(i, 2)))
                        c_SBrush.Dispose()
                        c_SBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        g.FillRectangle(c_SBrush, WS(1) - 80, WS(2) - 80, 160, 160)
                        If WorkStyle = 6 Then
                            WWorkLine = i
                            WWxx1 = CadData(i, 1)
                            WWyy1 = CadData(i, 2)
                        End If
                        Hakken = True
                        Exit For
                    End If
                Next i
            End If
        End If
        ' The menu item, SentakuZumiChk and WorkLine change only on a match; with no match they
        ' keep their earlier values.
        If Hakken = True Then
            属性編集ToolStripMenuItem.Enabled = True
            SentakuZumiChk = True          '点が選択されていたらTrue
            WorkLine = 0
        End If
        ' Any brush or pen replaced during drawing was already disposed before its replacement, so
        ' these calls release only the current objects.
        c_SBrush.Dispose()
        c_Pen.Dispose()
    End Sub

    '********************************************************************************
    '　点の選択解除
    '********************************************************************************
    Private Sub TenSentakuKaijo()
        Dim i As Integer = 0
        Dim WS(4) As Integer
        Dim c_SBrush As New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim c_Pen As New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))

        ' Each selected point of kind 6, 400 or 8 gets its own unselected code and is repainted
        ' with the same shape and size as its highlight, covering it without a full redraw. Other
        ' kinds stay at state 5.
        For i = 1 To LineCount
            If CadData(i, 7) = 5 And CadData(i, 0) = 6 Then
                CadData(i, 7) = 26
                WS(1) = Int(Val(CadData(i, 1)))
                WS(2) = Int(Val(CadData(i, 2)))
                c_SBrush.Dispose()
                c_SBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 153, 153)))
                g.FillRectangle(c_SBrush, WS(1) - 80, WS(2) - 80, 160, 160)

            ElseIf CadData(i, 7) = 5 And CadData(i, 0) = 400 Then
                CadData(i, 7) = 18
                WS(1) = Int(Val(CadData(i, 1)))
                WS(2) = Int(Val(CadData(i, 2)))
                c_SBrush.Dispose()
                c_SBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 255)))
                g.FillEllipse(c_SBrush, WS(1) - 100, WS(2) - 100, 200, 200)

            ElseIf CadData(i, 7) = 5 And CadData(i, 0) = 8 Then
                CadData(i, 7) = 27
                WS(1) = Int(Val(CadData(i, 1)))
                WS(2) = Int(Val(CadData(i, 2)))
                c_Pen.Dispose()
                c_Pen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                g.DrawEllipse(c_Pen, WS(1) - 250, WS(2) - 250, 500, 500)
            End If
        Next i
        c_SBrush.Dispose()
        c_Pen.Dispose()
    End Sub

End Class
