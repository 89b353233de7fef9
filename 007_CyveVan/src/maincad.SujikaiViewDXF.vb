' Writes DXF LINE entities that mark a wall's brace (筋違) as a small triangle, and keeps a
' deduplicated list of X/Y points. SujikaiViewDXF reads the current wall row CadData(KabeNumber,
' …). From its code in column 10 (or column 11 when that code is 30) and whether the wall is
' vertical, horizontal or slanted, it picks one drawing routine. Those routines write straight to
' fileNO, which must already be open. JuhukuHasiraCHKDXF is separate from that path and works on
' the class's WorkData array.
Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' Late-bound inputs and count for JuhukuHasiraCHKDXF: set WorkDataX and WorkDataY before the
    ''' call. WorkDataCount is the number of filled WorkData rows, which start at index 1.
    ''' </summary>
    Private WorkDataCount, WorkDataX, WorkDataY As Object
    ''' <summary>
    ''' JuhukuHasiraCHKDXF sets this to True but never back to False, so the caller has to clear it
    ''' before each call for it to report that the point was not already listed.
    ''' </summary>
    Private WorkDataJuhukuCHK As Boolean

    ''' <summary>
    ''' Appends the point (WorkDataX, WorkDataY) to WorkData rows 1..WorkDataCount unless an equal
    ''' pair is already stored. With rows (10,20) and (30,40), calling with (30,40) leaves the count
    ''' at 2 and the flag untouched, while (50,60) becomes row 3 and sets the flag.
    ''' </summary>
    Private Sub JuhukuHasiraCHKDXF()
        If WorkDataCount = 0 Then
            WorkDataJuhukuCHK = True   '重複データ
            WorkDataCount = 1
            WorkData(WorkDataCount, 0) = WorkDataX
            WorkData(WorkDataCount, 1) = WorkDataY
            Exit Sub
        ElseIf WorkDataCount = 2000 Then
            WorkDataJuhukuCHK = True   '重複データ
            Exit Sub
        End If

        ' Linear search by exact equality of both coordinates; a match returns early, the only
        ' path that leaves the flag as it was.
        For ix As Integer = 1 To WorkDataCount
            If WorkDataX = WorkData(ix, 0) And WorkDataY = WorkData(ix, 1) Then
                Exit Sub
            End If
        Next
        WorkDataJuhukuCHK = True   '重複データ
        WorkDataCount = WorkDataCount + 1
        WorkData(WorkDataCount, 0) = WorkDataX
        WorkData(WorkDataCount, 1) = WorkDataY
    End Sub

    ''' <summary>
    ''' Dispatches on the current wall KabeNumber. Comparing columns 1 and 3 (X of both ends) and
    ''' columns 2 and 4 (Y of both ends) separates vertical, horizontal and slanted walls.
    ''' </summary>
    Private Sub SujikaiViewDXF()

        ' Nothing is written when Kaidate is 2.
        If Kaidate = 2 Then
            Exit Sub
        End If

        '段違い
        If CadData(KabeNumber, 10) = 1 _
        Or CadData(KabeNumber, 10) = 5 _
        Or CadData(KabeNumber, 10) = 9 _
        Or CadData(KabeNumber, 10) = 12 _
        Or CadData(KabeNumber, 10) = 14 Then

            ' Equal X is tested first, so a zero-length wall with both pairs equal goes to the
            ' vertical routine.
            If CadData(KabeNumber, 1) = CadData(KabeNumber, 3) Then
                SujikaiViewDXF1()
            ElseIf CadData(KabeNumber, 2) = CadData(KabeNumber, 4) Then
                SujikaiViewDXF2()
            Else
                SujikaiViewDXF10()
            End If
        ElseIf CadData(KabeNumber, 10) = 2 _
      Or CadData(KabeNumber, 10) = 6 _
      Or CadData(KabeNumber, 10) = 10 _
      Or CadData(KabeNumber, 10) = 13 _
      Or CadData(KabeNumber, 10) = 15 Then

            If CadData(KabeNumber, 1) = CadData(KabeNumber, 3) Then
                SujikaiViewDXF3()
            ElseIf CadData(KabeNumber, 2) = CadData(KabeNumber, 4) Then
                SujikaiViewDXF4()
            Else
                SujikaiViewDXF11()
            End If
        ElseIf CadData(KabeNumber, 10) = 3 _
      Or CadData(KabeNumber, 10) = 7 _
      Or CadData(KabeNumber, 10) = 11 _
      Or CadData(KabeNumber, 10) = 18 Then

            If CadData(KabeNumber, 1) = CadData(KabeNumber, 3) Then
                SujikaiViewDXF5()
            ElseIf CadData(KabeNumber, 2) = CadData(KabeNumber, 4) Then
                SujikaiViewDXF6()
            Else
                SujikaiViewDXF12()
            End If
        Else    'すじかい有り
            ' Code 30 defers the choice to column 11, whose groups 1/4/7, 2/5/8 and 3/6/9 map onto
            ' the same three routine sets as the column-10 groups above. Any other column-10 code,
            ' or a column-11 value outside 1 to 9, writes nothing.
            If CadData(KabeNumber, 10) = 30 Then
                If CadData(KabeNumber, 11) = 1 _
                Or CadData(KabeNumber, 11) = 4 _
                Or CadData(KabeNumber, 11) = 7 Then
                    If CadData(KabeNumber, 1) = CadData(KabeNumber, 3) Then
                        SujikaiViewDXF1()
                    ElseIf CadData(KabeNumber, 2) = CadData(KabeNumber, 4) Then
                        SujikaiViewDXF2()
                    Else
                        SujikaiViewDXF10()
                    End If
                ElseIf CadData(KabeNumber, 11) = 2 _
                Or CadData(KabeNumber, 11) = 5 _
                Or CadData(KabeNumber, 11) = 8 Then
                    If CadData(KabeNumber, 1) = CadData(KabeNumber, 3) Then
                        SujikaiViewDXF3()
                    ElseIf CadData(KabeNumber, 2) = CadData(KabeNumber, 4) Then
                        SujikaiViewDXF4()
                    Else
                        SujikaiViewDXF11()
                    End If
                ElseIf CadData(KabeNumber, 11) = 3 _
                Or CadData(KabeNumber, 11) = 6 _
                Or CadData(KabeNumber, 11) = 9 Then
                    If CadData(KabeNumber, 1) = CadData(KabeNumber, 3) Then
                        SujikaiViewDXF5()
                    ElseIf CadData(KabeNumber, 2) = CadData(KabeNumber, 4) Then
                        SujikaiViewDXF6()
                    Else
                        SujikaiViewDXF12()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Vertical wall: draws a closed triangle from three LINE entities with its apex at the wall's
    ''' X and mid-height, its base DxfSankakuTakasa lower and DxfSankakuTeihen wide. With X=1000, Y
    ''' from 0 to 900, zero offsets, base 100 and height 80, the apex is (1000,450) and the base
    ''' runs from (950,370) to (1050,370).
    ''' </summary>
    Private Sub SujikaiViewDXF1()
        Dim Hougi1

        ' Hougi1 is untyped and so late-bound; / is floating division, so an odd sum yields a .5
        ' coordinate.
        Hougi1 = (CadData(KabeNumber, 2) + CadData(KabeNumber, 4)) / 2      '筋違のY座標

        ' Each entity is written as DXF group-code/value line pairs: 8 layer "3", 6 linetype, 62
        ' colour 1, 10/20 start point, 11/21 end point, all shifted by the
        ' DxfWidthX(0)/DxfWidthY(0) origin. The closing "  0" introduces whatever entity comes
        ' next, so the file must already be expecting an entity name here.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")                  '色
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")               '始点のX座標
        PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0))
        PrintLine(fileNO, " 20")               '始点のｙ座標
        PrintLine(fileNO, Hougi1 - DxfWidthY(0))
        PrintLine(fileNO, " 11")               '終点のX座標
        PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0) - (DxfSankakuTeihen / 2))
        PrintLine(fileNO, " 21")               '終点のｙ座標
        PrintLine(fileNO, Hougi1 - DxfWidthY(0) - DxfSankakuTakasa)
        PrintLine(fileNO, "  0")

        ' Second leg, the mirror of the first across the wall's X.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")                  '色
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")               '始点のX座標
        PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0))
        PrintLine(fileNO, " 20")               '始点のｙ座標
        PrintLine(fileNO, Hougi1 - DxfWidthY(0))
        PrintLine(fileNO, " 11")               '終点のX座標
        PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0) + (DxfSankakuTeihen / 2))
        PrintLine(fileNO, " 21")               '終点のｙ座標
        PrintLine(fileNO, Hougi1 - DxfWidthY(0) - DxfSankakuTakasa)
        PrintLine(fileNO, "  0")

        ' Base joining the two leg ends.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")                  '色
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")               '始点のX座標
        PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0) - (DxfSankakuTeihen / 2))
        PrintLine(fileNO, " 20")               '始点のｙ座標
        PrintLine(fileNO, Hougi1 - DxfWidthY(0) - DxfSankakuTakasa)
        PrintLine(fileNO, " 11")               '終点のX座標
        PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0) + (DxfSankakuTeihen / 2))
        PrintLine(fileNO, " 21")               '終点のｙ座標
        PrintLine(fileNO, Hougi1 - DxfWidthY(0) - DxfSankakuTakasa)
        PrintLine(fileNO, "  0")

    End Sub

    ''' <summary>
    ''' Horizontal wall: the same triangle turned so its apex sits at the wall's mid X and its Y.
    ''' The base lies DxfSankakuTakasa to the left and spans DxfSankakuTeihen/2 above and below.
    ''' </summary>
    Private Sub SujikaiViewDXF2()
        Dim Hougi1

        Hougi1 = (CadData(KabeNumber, 1) + CadData(KabeNumber, 3)) / 2      '筋違のX座標

        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")                  '色
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")               '始点のX座標
        PrintLine(fileNO, Hougi1 - DxfWidthX(0))
        PrintLine(fileNO, " 20")               '始点のｙ座標
        PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0))
        PrintLine(fileNO, " 11")               '終点のX座標
        PrintLine(fileNO, Hougi1 - DxfWidthX(0) - DxfSankakuTakasa)
        PrintLine(fileNO, " 21")               '終点のｙ座標
        PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) + (DxfSankakuTeihen / 2))
        PrintLine(fileNO, "  0")

        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")                  '色
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")               '始点のX座標
        PrintLine(fileNO, Hougi1 - DxfWidthX(0))
        PrintLine(fileNO, " 20")               '始点のｙ座標
        PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0))
        PrintLine(fileNO, " 11")               '終点のX座標
        PrintLine(fileNO, Hougi1 - DxfWidthX(0) - DxfSankakuTakasa)
        PrintLine(fileNO, " 21")               '終点のｙ座標
        PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) - (DxfSankakuTeihen / 2))
        PrintLine(fileNO, "  0")

        ' Vertical base at X minus the height, closing the triangle.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")                  '色
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")               '始点のX座標
        PrintLine(fileNO, Hougi1 - DxfWidthX(0) - DxfSankakuTakasa)
        PrintLine(fileNO, " 20")               '始点のｙ座標
        PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) - (DxfSankakuTeihen / 2))
        PrintLine(fileNO, " 11")               '終点のX座標
        PrintLine(fileNO, Hougi1 - DxfWidthX(0) - DxfSankakuTakasa)
        PrintLine(fileNO, " 21")               '終点のｙ座標
        PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) + (DxfSankakuTeihen / 2))
        PrintLine(fileNO, "  0")
    End Sub

End Class
