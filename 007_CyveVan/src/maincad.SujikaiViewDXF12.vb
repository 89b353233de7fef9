' Writes part of a DXF cross-section for the record at row KabeNumber of CadData. It builds two
' triangles that share an apex at the midpoint of the segment from (CadData 1,2) to (CadData 3,4),
' one on each side, and appends them as six LINE entities to the open file fileNO. Column 12
' selects the layout; DxfSankakuTeihen gives the base and DxfSankakuTakasa the height. Every point
' is shifted by DxfWidthX(0) and DxfWidthY(0) as it is written. Each entity opens with "LINE" and
' ends with "  0", so the caller must write a "  0" before this runs, and whatever the caller
' writes next follows the final "  0".
Partial Public Class maincad
    Inherits Form

    '***************************************************************
    '　断面図(DXF出力)：横架材（４：三角架台、３：三角釣）
    '***************************************************************
    Private Sub SujikaiViewDXF12()

        ' Index 0 is the shared apex, 1 and 2 are the base corners of the upper triangle, and 3
        ' and 4 are the base corners of the lower one.
        Dim tTurizainI_X(4)
        Dim tTurizainI_Y(4)

        ' wK1 is the tangent of the segment's angle, and wK2 and wK3 are its cosine and sine, used
        ' as a rotation for the base and height offsets.
        Dim wK1, wK2, wK3

        ' Layout 4 measures the angle from the Y axis (dx/dy), so a vertical segment gives no
        ' rotation.
        If CadData(KabeNumber, 12) = 4 Then          '三角架台
            tTurizainI_X(0) = (CadData(KabeNumber, 1) + CadData(KabeNumber, 3)) / 2
            tTurizainI_Y(0) = (CadData(KabeNumber, 2) + CadData(KabeNumber, 4)) / 2

            wK1 = (CadData(KabeNumber, 3) - CadData(KabeNumber, 1)) / (CadData(KabeNumber, 4) - CadData(KabeNumber, 2))
            wK2 = Math.Cos(Math.Atan(wK1))
            wK3 = Math.Sin(Math.Atan(wK1))

            ' 右上
            tTurizainI_X(1) = (DxfSankakuTeihen / 2 * wK2) - (DxfSankakuTakasa * wK3) + tTurizainI_X(0)
            ' Example: with a vertical segment, midpoint (0,0), base 200 and height 100, wK1=0,
            ' wK2=1 and wK3=0, so point 1 is (100,-100) and point 2 is (-100,-100).
            tTurizainI_Y(1) = (-DxfSankakuTeihen / 2 * wK3) - (DxfSankakuTakasa * wK2) + tTurizainI_Y(0)

            ' 左上 
            tTurizainI_X(2) = (-DxfSankakuTeihen / 2 * wK2) - (DxfSankakuTakasa * wK3) + tTurizainI_X(0)
            tTurizainI_Y(2) = (DxfSankakuTeihen / 2 * wK3) - (DxfSankakuTakasa * wK2) + tTurizainI_Y(0)

            '前中心線
            '右
            tTurizainI_X(3) = (DxfSankakuTeihen / 2 * wK2) + (DxfSankakuTakasa * wK3) + tTurizainI_X(0)
            ' The same base offset with the height term flipped mirrors points 1 and 2 across the
            ' base line; in the example, point 3 is (100,100) and point 4 is (-100,100).
            tTurizainI_Y(3) = (-DxfSankakuTeihen / 2 * wK3) + (DxfSankakuTakasa * wK2) + tTurizainI_Y(0)
            '左
            tTurizainI_X(4) = (-DxfSankakuTeihen / 2 * wK2) + (DxfSankakuTakasa * wK3) + tTurizainI_X(0)
            tTurizainI_Y(4) = (DxfSankakuTeihen / 2 * wK3) + (DxfSankakuTakasa * wK2) + tTurizainI_Y(0)

        ElseIf CadData(KabeNumber, 12) = 3 Then          '三角釣
            ' Layout 3 measures the angle from the X axis (dy/dx), so a horizontal segment gives
            ' no rotation and the height runs along the segment instead of across it.
            tTurizainI_X(0) = (CadData(KabeNumber, 1) + CadData(KabeNumber, 3)) / 2
            tTurizainI_Y(0) = (CadData(KabeNumber, 2) + CadData(KabeNumber, 4)) / 2

            wK1 = (CadData(KabeNumber, 4) - CadData(KabeNumber, 2)) / (CadData(KabeNumber, 3) - CadData(KabeNumber, 1))
            wK2 = Math.Cos(Math.Atan(wK1))
            wK3 = Math.Sin(Math.Atan(wK1))

            '左下
            tTurizainI_X(1) = (-DxfSankakuTakasa * wK2) - ((DxfSankakuTeihen / 2) * wK3) + tTurizainI_X(0)
            ' Example: with a horizontal segment, midpoint (0,0), base 200 and height 100, point 1
            ' is (-100,100) and point 2 is (-100,-100), so this triangle opens to the left.
            tTurizainI_Y(1) = (-DxfSankakuTakasa * wK3) + ((DxfSankakuTeihen / 2) * wK2) + tTurizainI_Y(0)
            '右上
            tTurizainI_X(2) = (-DxfSankakuTakasa * wK2) + ((DxfSankakuTeihen / 2) * wK3) + tTurizainI_X(0)
            tTurizainI_Y(2) = (-DxfSankakuTakasa * wK3) - ((DxfSankakuTeihen / 2) * wK2) + tTurizainI_Y(0)

            '前中心線
            '左
            tTurizainI_X(3) = (DxfSankakuTakasa * wK2) - ((DxfSankakuTeihen / 2) * wK3) + tTurizainI_X(0)
            ' Point 3 is (100,100) and point 4 is (100,-100) in the same example, which mirrors
            ' the first triangle to the right of the apex.
            tTurizainI_Y(3) = (DxfSankakuTakasa * wK3) + ((DxfSankakuTeihen / 2) * wK2) + tTurizainI_Y(0)
            '右
            tTurizainI_X(4) = (DxfSankakuTakasa * wK2) + ((DxfSankakuTeihen / 2) * wK3) + tTurizainI_X(0)
            tTurizainI_Y(4) = (DxfSankakuTakasa * wK3) - ((DxfSankakuTeihen / 2) * wK2) + tTurizainI_Y(0)

        End If

        ' 上部横架材
        PrintLine(fileNO, "LINE")                                       'ＳＴＡＲＴ
        ' Group codes follow DXF: 8 is the layer ("3"), 6 the linetype, 62 the color number, 10/20
        ' the start X/Y, 11/21 the end X/Y, and "  0" marks the start of the next entity.
        PrintLine(fileNO, "  8")                                          '(レイヤーコード)
        PrintLine(fileNO, "3")                                              '(コマンド)
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        ' Coordinates are written as computed values, minus the DxfWidth origin offsets, so the
        ' drawing is placed relative to that origin.
        PrintLine(fileNO, tTurizainI_X(0) - DxfWidthX(0))
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, tTurizainI_Y(0) - DxfWidthY(0))
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, tTurizainI_X(1) - DxfWidthX(0))
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, tTurizainI_Y(1) - DxfWidthY(0))
        PrintLine(fileNO, "  0")                                          ' (ＥＮＤ)

        ' Second side of the upper triangle, from the apex to point 2.
        PrintLine(fileNO, "LINE")                                       'ＳＴＡＲＴ
        PrintLine(fileNO, "  8")                                          '(レイヤーコード)
        PrintLine(fileNO, "3")                                              '(コマンド)
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, tTurizainI_X(0) - DxfWidthX(0))
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, tTurizainI_Y(0) - DxfWidthY(0))
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, tTurizainI_X(2) - DxfWidthX(0))
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, tTurizainI_Y(2) - DxfWidthY(0))
        PrintLine(fileNO, "  0")                                          ' (ＥＮＤ)

        ' Closes the upper triangle by joining its two base corners.
        PrintLine(fileNO, "LINE")                                       'ＳＴＡＲＴ
        PrintLine(fileNO, "  8")                                          '(レイヤーコード)
        PrintLine(fileNO, "3")                                              '(コマンド)
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, tTurizainI_X(1) - DxfWidthX(0))
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, tTurizainI_Y(1) - DxfWidthY(0))
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, tTurizainI_X(2) - DxfWidthX(0))
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, tTurizainI_Y(2) - DxfWidthY(0))
        PrintLine(fileNO, "  0")                                          ' (ＥＮＤ)


        ' 下部横架材
        PrintLine(fileNO, "LINE")                                       'ＳＴＡＲＴ
        ' Lower triangle: same three-line pattern as above, using points 3 and 4.
        PrintLine(fileNO, "  8")                                          '(レイヤーコード)
        PrintLine(fileNO, "3")                                              '(コマンド)
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, tTurizainI_X(0) - DxfWidthX(0))
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, tTurizainI_Y(0) - DxfWidthY(0))
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, tTurizainI_X(3) - DxfWidthX(0))
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, tTurizainI_Y(3) - DxfWidthY(0))
        PrintLine(fileNO, "  0")                                          ' (ＥＮＤ)

        PrintLine(fileNO, "LINE")                                       'ＳＴＡＲＴ
        PrintLine(fileNO, "  8")                                          '(レイヤーコード)
        PrintLine(fileNO, "3")                                              '(コマンド)
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, tTurizainI_X(0) - DxfWidthX(0))
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, tTurizainI_Y(0) - DxfWidthY(0))
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, tTurizainI_X(4) - DxfWidthX(0))
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, tTurizainI_Y(4) - DxfWidthY(0))
        PrintLine(fileNO, "  0")                                          ' (ＥＮＤ)

        ' Joins the lower triangle's base corners. The trailing "  0" written after this entity is
        ' what lets the caller's next entity or section end follow directly.
        PrintLine(fileNO, "LINE")                                       'ＳＴＡＲＴ
        PrintLine(fileNO, "  8")                                          '(レイヤーコード)
        PrintLine(fileNO, "3")                                              '(コマンド)
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, tTurizainI_X(3) - DxfWidthX(0))
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, tTurizainI_Y(3) - DxfWidthY(0))
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, tTurizainI_X(4) - DxfWidthX(0))
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, tTurizainI_Y(4) - DxfWidthY(0))
        PrintLine(fileNO, "  0")                                          ' (ＥＮＤ)

    End Sub
End Class
