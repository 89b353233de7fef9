' Draws two layers onto the shared Graphics object g: thick green strokes for selected room
' entries in CadData, and the shapes of an imported DXF drawing in blue. Kaisu chooses which
' imported data set (DxfData1, DxfData2 or DxfData3) is drawn, and once it reaches 2 it also
' suppresses the room strokes. Both routines read coordinates from cells with Val and Int and draw
' straight onto g. Text entries flip the Y axis of g and then flip it back, so g's transform is
' the same after a call as before it.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form   'フォームであることを宣言

    '描画用のGraphicsオブジェクト

    '部屋表示処理
    Private Sub HeyaHiHyoji2()
        Dim WPen As System.Drawing.Pen
        Dim WX(4) As Integer
        Dim j As Integer
        ' The pen is created before the Kaisu check, so the early exit has to dispose it as well.
        WPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 208, 0)))

        ' At Kaisu 2 or higher no room strokes are drawn at all.
        If Kaisu >= 2 Then
            WPen.Dispose()
            Exit Sub
        End If

        If LineCount <> 0 Then
            For j1 As Integer = 1 To LineCount
                ' Only rows with column 8 equal to 2 and a type code in column 0 of 2, 5 or 500
                ' are drawn. Any other row is skipped.
                If CadData(j1, 8) = 2 And (CadData(j1, 0) = 2 Or CadData(j1, 0) = 5 Or CadData(j1, 0) = 500) Then
                    ' The width is in the units of g's current transform, so 50 gives a wide band
                    ' rather than a hairline.
                    WPen.Width = 50

                    For j = 1 To 4
                        ' Columns 1 to 4 hold x1, y1, x2 and y2. Val turns text that is not a
                        ' number into 0, so such a row draws toward the origin instead of failing.
                        WX(j) = Int(Val(CadData(j1, j)))
                    Next j

                    g.DrawLine(WPen, WX(1), WX(2), WX(3), WX(4))
                End If
            Next j1
        End If

        WPen.Dispose()
    End Sub

    '取り込んだDXF図形の処理
    Private Sub DXFHeyaHyoji()
        Dim WPen As System.Drawing.Pen
        Dim WX() As Integer
        Dim i As Integer
        Dim Font1 As System.Drawing.Font            '文字描写用のフォントオブジェクト変数
        Dim fs As Integer        '文字のフォントサイズを格納するInteger型変数
        Dim msz As String = ""  'テキスト文字列を格納するString型変数 

        Dim ScaleConst As Integer

        Dim msx As Single            '文字表示座標
        Dim msy As Single            '文字表示座標
        Dim string_format As System.Drawing.StringFormat     '文字列の書式設定用のStringFormatオブジェクト変数
        Dim sizef As System.Drawing.SizeF

        Dim Brush1 As System.Drawing.SolidBrush


        WPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 153, 255)))
        Brush1 = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(51, 153, 255)))

        ' Slots 1 to 4 are reused by every entry type: lines use 1-4, circles use 1-3 and text
        ' uses 1-2.
        ReDim WX(4)

        ' The base size of 250 suits the 1:250 scale at the initial zoom.
        ScaleConst = 250  'CADのスケール1:250を設定(初期設定時のDXF背景設定用)

        ' The size shrinks as scaleFactor grows past 0.04. For example, scaleFactor 0.1 gives
        ' Fix(250*0.04/0.1) = 100.
        If scaleFactor > 0.04 Then ScaleConst = Fix(ScaleConst * 0.04 / scaleFactor) '表示変更時のDXF背景文字大きさ設定用

        ' This font only exists so that the first text entry has something to dispose. Each text
        ' entry replaces it before drawing.
        Font1 = New System.Drawing.Font("ＭＳ Ｐゴシック", ScaleConst, FontStyle.Regular)
        string_format = New System.Drawing.StringFormat()

        ' Only one of the three imported sets is drawn per call. A Kaisu outside 1 to 3 draws
        ' nothing, but everything is still disposed.
        If Kaisu = 1 Then
            'CADの取り込みデータ１を表示

            If DxfData1count > 0 Then
                For j As Integer = 1 To DxfData1count

                    ' Column 6 picks the dash pattern 0 to 4. For any other value the pen keeps
                    ' the style from the previous entry, because WPen is shared across the loop.
                    If DxfData1(j, 6) = 0 Then WPen.DashStyle = Drawing2D.DashStyle.Solid               'パターン0
                    If DxfData1(j, 6) = 1 Then WPen.DashStyle = Drawing2D.DashStyle.Dash                'パターン1
                    If DxfData1(j, 6) = 2 Then WPen.DashStyle = Drawing2D.DashStyle.Dot                 'パターン2
                    If DxfData1(j, 6) = 3 Then WPen.DashStyle = Drawing2D.DashStyle.DashDot             'パターン3
                    If DxfData1(j, 6) = 4 Then WPen.DashStyle = Drawing2D.DashStyle.DashDotDot          'パターン4

                    ' Type 1 is a line from (col1, col2) to (col3, col4).
                    If DxfData1(j, 0) = 1 Then

                        For i = 1 To 4
                            WX(i) = Int(Val(DxfData1(j, i)))
                        Next i
                        g.DrawLine(WPen, WX(1), WX(2), WX(3), WX(4))

                    ElseIf DxfData1(j, 0) = 2 Then

                        For i = 1 To 3
                            WX(i) = Int(Val(DxfData1(j, i)))
                        Next i
                        ' Type 2 is a circle with centre (col1, col2) and radius col3, drawn
                        ' through its bounding square. For example, centre (100, 200) with radius
                        ' 30 gives the rectangle (70, 170, 60, 60).
                        g.DrawEllipse(WPen, WX(1) - WX(3), WX(2) - WX(3), WX(3) * 2, WX(3) * 2)

                    ElseIf DxfData1(j, 0) = 3 Then  '文字描写

                        ' Type 3 is text. Negating the Y scale flips the vertical axis for the
                        ' text alone, and the matching call after DrawString undoes it, since
                        ' (-1)*(-1) = 1.
                        g.ScaleTransform(1.0, -1.0)
                        fs = Int(DxfData1(j, 3))
                        ' The text height scales like ScaleConst. For example, size 20 at
                        ' scaleFactor 0.08 gives Fix(20*0.04/0.08) = 10, and anything below 1 is
                        ' raised to 1.
                        If scaleFactor > 0.04 Then fs = Fix(fs * 0.04 / scaleFactor) '表示変更時のDXF背景文字大きさ設定用
                        If fs < 1 Then fs = 1

                        ' The previous font is disposed before the reference is overwritten, so
                        ' only one font is alive at a time.
                        Font1.Dispose()
                        Font1 = New System.Drawing.Font("ＭＳ Ｐゴシック", fs, FontStyle.Regular)
                        ' For text entries, column 6 holds the string itself and not a dash
                        ' pattern.
                        msz = DxfData1(j, 6)

                        For i = 1 To 2
                            WX(i) = Int(Val(DxfData1(j, i)))
                        Next i

                        ' The layout width of 10000 stops wrapping from affecting the measured
                        ' height.
                        sizef = g.MeasureString(msz, Font1, 10000, string_format)
                        msx = WX(1)
                        ' In the flipped frame the stored y becomes -y. Subtracting the rounded
                        ' text height puts the text's bottom edge at that point, because
                        ' DrawString positions text by its top-left corner. For example, y = 1000
                        ' and height 40 give msy = -1040.
                        msy = (-WX(2) - Math.Round(sizef.Height, 0))

                        ' Strings whose length reaches DxfMojiSu are skipped, but the flip below
                        ' still runs.
                        If Len(msz) < DxfMojiSu Then g.DrawString(msz, Font1, Brush1, msx, msy)
                        g.ScaleTransform(1.0, -1.0)
                    End If
                Next j
            End If

        ElseIf Kaisu = 2 Then
            'CADの取り込みデータ2を表示

            If DxfData2count > 0 Then
                ' This branch follows the same steps as the Kaisu 1 branch, reading DxfData2
                ' instead.
                For j As Integer = 1 To DxfData2count

                    If DxfData2(j, 6) = 0 Then WPen.DashStyle = Drawing2D.DashStyle.Solid               'パターン0
                    If DxfData2(j, 6) = 1 Then WPen.DashStyle = Drawing2D.DashStyle.Dash                'パターン1
                    If DxfData2(j, 6) = 2 Then WPen.DashStyle = Drawing2D.DashStyle.Dot                 'パターン2
                    If DxfData2(j, 6) = 3 Then WPen.DashStyle = Drawing2D.DashStyle.DashDot             'パターン3
                    If DxfData2(j, 6) = 4 Then WPen.DashStyle = Drawing2D.DashStyle.DashDotDot          'パターン4

                    '上記LineStyleを指定後、Penを使用して描写
                    If DxfData2(j, 0) = 1 Then

                        For i = 1 To 4
                            WX(i) = Int(Val(DxfData2(j, i)))
                        Next i
                        g.DrawLine(WPen, WX(1), WX(2), WX(3), WX(4))

                    ElseIf DxfData2(j, 0) = 2 Then

                        For i = 1 To 3
                            WX(i) = Int(Val(DxfData2(j, i)))
                        Next i
                        g.DrawEllipse(WPen, WX(1) - WX(3), WX(2) - WX(3), WX(3) * 2, WX(3) * 2)

                    ElseIf DxfData2(j, 0) = 3 Then  '文字描写

                        '下記により文字正常描画
                        g.ScaleTransform(1.0, -1.0)

                        ' The size is assigned straight from the cell here, without the Int call
                        ' used for DxfData1.
                        fs = DxfData2(j, 3)       '文字サイズ取得           
                        If scaleFactor > 0.04 Then fs = Fix(fs * 0.04 / scaleFactor) '表示変更時のDXF背景文字大きさ設定用
                        If fs < 1 Then fs = 1

                        Font1.Dispose()
                        Font1 = New System.Drawing.Font("ＭＳ Ｐゴシック", fs, FontStyle.Regular)
                        msz = DxfData2(j, 6)        'テキスト文字列取得

                        For i = 1 To 2
                            WX(i) = Int(Val(DxfData2(j, i)))
                        Next i

                        '下記のコードで、msz変数で指定されている文字列が描写される長方形サイズを返します。
                        sizef = g.MeasureString(msz, Font1, 10000, string_format)

                        msx = WX(1)   '描写開始座標Ｘ設定
                        msy = (-WX(2) - Math.Round(sizef.Height, 0))   '描写開始座標Y設定

                        '文字描写
                        If Len(msz) < DxfMojiSu Then g.DrawString(msz, Font1, Brush1, msx, msy)

                        '取り込んだDXFの一部には文字が鏡像描写されている場合があり、改めて文字鏡像設定用（文字正常描画時も含む）
                        g.ScaleTransform(1.0, -1.0)
                    End If
                Next j
            End If

        ElseIf Kaisu = 3 Then
            'CADの取り込みデータ3を表示

            If DxfData3count > 0 Then
                ' This branch follows the same steps again for DxfData3.
                For j As Integer = 1 To DxfData3count

                    If DxfData3(j, 6) = 0 Then WPen.DashStyle = Drawing2D.DashStyle.Solid               'パターン0
                    If DxfData3(j, 6) = 1 Then WPen.DashStyle = Drawing2D.DashStyle.Dash                'パターン1
                    If DxfData3(j, 6) = 2 Then WPen.DashStyle = Drawing2D.DashStyle.Dot                 'パターン2
                    If DxfData3(j, 6) = 3 Then WPen.DashStyle = Drawing2D.DashStyle.DashDot             'パターン3
                    If DxfData3(j, 6) = 4 Then WPen.DashStyle = Drawing2D.DashStyle.DashDotDot          'パターン4

                    If DxfData3(j, 0) = 1 Then
                        For i = 1 To 4
                            WX(i) = Int(Val(DxfData3(j, i)))
                        Next i
                        g.DrawLine(WPen, WX(1), WX(2), WX(3), WX(4))

                    ElseIf DxfData3(j, 0) = 2 Then
                        For i = 1 To 3
                            WX(i) = Int(Val(DxfData3(j, i)))
                        Next i
                        ' The circle bounding box is computed the same way: (x-r, y-r, 2r, 2r).
                        g.DrawEllipse(WPen, WX(1) - WX(3), WX(2) - WX(3), WX(3) * 2, WX(3) * 2)

                    ElseIf DxfData3(j, 0) = 3 Then  '文字描写

                        '下記により文字正常描画
                        g.ScaleTransform(1.0, -1.0)

                        fs = DxfData3(j, 3)
                        If scaleFactor > 0.04 Then fs = Fix(fs * 0.04 / scaleFactor) '表示変更時のDXF背景文字大きさ設定用
                        If fs < 1 Then fs = 1

                        Font1.Dispose()
                        Font1 = New System.Drawing.Font("ＭＳ Ｐゴシック", fs, FontStyle.Regular)
                        msz = DxfData3(j, 6)

                        For i = 1 To 2
                            WX(i) = Int(Val(DxfData3(j, i)))
                        Next i

                        '文字列の描写後のサイズを取得
                        sizef = g.MeasureString(msz, Font1, 10000, string_format)

                        msx = WX(1) '描写開始座標Ｘ設定
                        ' The bottom edge of the text sits at the stored y, as in the other
                        ' branches.
                        msy = (-WX(2) - Math.Round(sizef.Height, 0))   '描写開始座標Y設定

                        '文字描写
                        If Len(msz) < DxfMojiSu Then g.DrawString(msz, Font1, Brush1, msx, msy)

                        ' This restores the Y axis before the next entry, so lines and circles
                        ' that follow are not drawn mirrored.
                        g.ScaleTransform(1.0, -1.0)
                    End If
                Next j
            End If
        End If

        ' Whichever font is current at the end, initial or last replaced, is disposed here
        ' together with the other drawing objects.
        Font1.Dispose()
        string_format.Dispose()
        Brush1.Dispose()
        WPen.Dispose()
    End Sub

End Class
