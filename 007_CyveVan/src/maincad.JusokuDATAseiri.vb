' Two routines share this form's tables and counts. The first compacts the JusokuData table by
' removing rows whose first column is zero. The second draws the imported DXF entities (lines,
' circles and text) from either DxfDataX or DxfDataY onto the gSub graphics surface. In every
' table, rows start at 1 and the matching count gives the last used row. JikuHyoji chooses which
' DXF table is drawn, and scaleFactor shrinks the text as it grows.
Imports System.Drawing.Printing

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows keep their order, so with JusokuCount = 4 and first-column values 5, 0, 7, 0, rows 1
    ''' and 2 end up holding the old rows 1 and 3, and JusokuCount becomes 2.
    ''' </summary>
    Private Sub JusokuDATAseiri()

        Dim i, j, cnt As Integer
        ' Scratch copy with no declared element type, cleared to 0 so that unused slots hold a
        ' defined value. Only columns 0 to 10 of it are ever filled.
        Dim JusData(1000, 15)

        For i = 0 To 1000
            For j = 0 To 15
                JusData(i, j) = 0
            Next j
        Next i

        cnt = 0

        ' Row 0 is skipped. A row is kept only when its first column is non-zero, and kept rows
        ' are packed from index 1 upward.
        For i = 1 To JusokuCount
            If JusokuData(i, 0) <> 0 Then
                cnt = cnt + 1
                For j = 0 To 10
                    JusData(cnt, j) = JusokuData(i, j)
                Next j
            End If
        Next i

        ' The table is wiped before the copy back so that leftover tail rows past the new count
        ' read as empty. Columns above 10 are left as they were.
        For i = 0 To 100
            For j = 0 To 10
                JusokuData(i, j) = 0
            Next j
        Next i

        ' When every row was empty, cnt stays 0 and the table is left fully cleared.
        If cnt <> 0 Then
            For i = 1 To cnt
                For j = 0 To 10
                    JusokuData(i, j) = JusData(i, j)
                Next j
            Next i
        End If

        JusokuCount = cnt

    End Sub
    ''' <summary>
    ''' Column 0 of each row picks the entity kind, column 5 a colour code from 1 to 6, and column 6
    ''' either a line-style code or the text to print.
    ''' </summary>
    Private Sub DXFHyoji()
        Dim b(4) As Single   '座標
        Dim i, j As Integer
        Dim f1 As System.Drawing.Font   '文字のフォント
        Dim fonthight As Integer
        Dim strTemp As System.Drawing.SizeF
        ' Default pen and brush are used until a row carries a colour code from 1 to 6. A row with
        ' any other code reuses whatever pen and brush the previous row left behind.
        Dim p As New Pen(ColorTranslator.FromOle(RGB(240, 240, 240)))    '通り心
        Dim w As Single
        Dim h As Single
        Dim String1 As String = ""
        Dim sf As New System.Drawing.StringFormat
        Dim sb As System.Drawing.SolidBrush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(0, 125, 0))) '文字
        fonthight = 250
        ' Text shrinks once the zoom factor passes 0.04. For example, scaleFactor 0.08 gives
        ' Fix(250 × 0.04 / 0.08) = 125.
        If scaleFactor > 0.04 Then
            fonthight = Fix((fonthight * 0.04) / scaleFactor)
        End If
        f1 = New System.Drawing.Font("ＭＳ Ｐゴシック", fonthight, FontStyle.Regular)

        If JikuHyoji = 1 And DxfDataXcount > 0 Then
            For i = 1 To DxfDataXcount
                If DxfDataX(i, 5) >= 1 And DxfDataX(i, 5) <= 6 Then
                    ' The old pen and brush are released only when the colour branches below are
                    ' about to replace them.
                    p.Dispose()
                    sb.Dispose()
                End If
                If DxfDataX(i, 5) = 1 Then
                    p = New Pen(Brushes.Blue)
                    sb = New System.Drawing.SolidBrush(Color.Blue)
                End If
                If DxfDataX(i, 5) = 2 Then
                    p = New Pen(Brushes.Green)
                    sb = New System.Drawing.SolidBrush(Color.Green)
                End If
                If DxfDataX(i, 5) = 3 Then
                    p = New Pen(Brushes.Cyan)
                    sb = New System.Drawing.SolidBrush(Color.Cyan)
                End If
                If DxfDataX(i, 5) = 4 Then
                    p = New Pen(Brushes.Red)
                    sb = New System.Drawing.SolidBrush(Color.Red)
                End If
                If DxfDataX(i, 5) = 5 Then
                    p = New Pen(Brushes.Magenta)
                    sb = New System.Drawing.SolidBrush(Color.Magenta)
                End If
                If DxfDataX(i, 5) = 6 Then
                    p = New Pen(Brushes.Yellow)
                    sb = New System.Drawing.SolidBrush(Color.Yellow)
                End If
                String1 = ""
                String1 = DxfDataX(i, 6)

                ' A code outside "0" to "4" keeps the dash style already on the pen.
                If String1 = "0" Then p.DashStyle = Drawing2D.DashStyle.Solid
                If String1 = "1" Then p.DashStyle = Drawing2D.DashStyle.Dash
                If String1 = "2" Then p.DashStyle = Drawing2D.DashStyle.Dot
                If String1 = "3" Then p.DashStyle = Drawing2D.DashStyle.DashDot
                If String1 = "4" Then p.DashStyle = Drawing2D.DashStyle.DashDotDot

                ' Width comes from the per-colour flag at index colour − 1. A flag of 1 gives a
                ' thick 50-unit pen; anything else gives width 1.
                If DxfDataX(i, 5) >= 1 AndAlso DxfLineHaba(DxfDataX(i, 5) - 1) = 1 Then
                    p.Width = 50
                Else
                    p.Width = 1
                End If
                If DxfDataX(i, 0) = 1 Then  '直線
                    For j = 1 To 4
                        ' Columns 1 to 4 hold x1, y1, x2, y2 as text, and Val parses them.
                        b(j) = Val(DxfDataX(i, j))
                    Next j
                    gSub.DrawLine(p, b(1), b(2), b(3), b(4))
                ElseIf DxfDataX(i, 0) = 2 Then       '円
                    For j = 1 To 3
                        b(j) = Val(DxfDataX(i, j))
                    Next j
                    ' Columns 1 to 3 hold the centre x, centre y and radius. The bounding box
                    ' starts at the centre minus the radius and is twice the radius wide.
                    gSub.DrawEllipse(p, b(1) - b(3), b(2) - b(3), b(3) * 2, b(3) * 2)
                ElseIf DxfDataX(i, 0) = 3 Then      '文字
                    ' The Y axis is flipped so the text is not drawn mirrored. The second flip
                    ' below restores the transform for later rows.
                    gSub.ScaleTransform(1, -1)
                    ' Column 3 holds the text height, scaled the same way as the default font and
                    ' then clamped to at least 1.
                    fonthight = DxfDataX(i, 3)
                    If scaleFactor > 0.04 Then
                        fonthight = Fix((fonthight * 0.04) / scaleFactor)
                    End If
                    If fonthight < 1 Then fonthight = 1
                    f1.Dispose()
                    f1 = New System.Drawing.Font("ＭＳ Ｐゴシック", fonthight, FontStyle.Regular)
                    For j = 1 To 2
                        b(j) = Val(DxfDataX(i, j))
                    Next j
                    String1 = DxfDataX(i, 6)
                    strTemp = gSub.MeasureString(String1, f1, 10000, sf)
                    w = b(1)
                    ' Under the flip, a point (x, y) lands at (x, −y). Drawing at −height − b(2)
                    ' therefore puts the text's bottom edge at the entity's y position.
                    h = -strTemp.Height - b(2)
                    ' Strings at or above the DxfMojiSu length limit are measured but not drawn.
                    If Len(String1) < DxfMojiSu Then
                        gSub.DrawString(String1, f1, sb, w, h)
                    End If
                    gSub.ScaleTransform(1, -1)

                End If

            Next i
        ElseIf JikuHyoji = 2 And DxfDataYcount > 0 Then
            ' Same drawing rules as the DxfDataX branch, applied to the second table.
            For i = 1 To DxfDataYcount
                If DxfDataY(i, 5) = 1 Then
                    p = New Pen(Brushes.Blue)
                    sb = New System.Drawing.SolidBrush(Color.Blue)
                End If
                If DxfDataY(i, 5) = 2 Then
                    p = New Pen(Brushes.Green)
                    sb = New System.Drawing.SolidBrush(Color.Green)
                End If
                If DxfDataY(i, 5) = 3 Then
                    p = New Pen(Brushes.Cyan)
                    sb = New System.Drawing.SolidBrush(Color.Cyan)
                End If
                If DxfDataY(i, 5) = 4 Then
                    p = New Pen(Brushes.Red)
                    sb = New System.Drawing.SolidBrush(Color.Red)
                End If
                If DxfDataY(i, 5) = 5 Then
                    p = New Pen(Brushes.Magenta)
                    sb = New System.Drawing.SolidBrush(Color.Magenta)
                End If
                If DxfDataY(i, 5) = 6 Then
                    p = New Pen(Brushes.Yellow)
                    sb = New System.Drawing.SolidBrush(Color.Yellow)
                End If
                String1 = ""
                String1 = DxfDataY(i, 6)

                If String1 = "0" Then p.DashStyle = Drawing2D.DashStyle.Solid
                If String1 = "1" Then p.DashStyle = Drawing2D.DashStyle.Dash
                If String1 = "2" Then p.DashStyle = Drawing2D.DashStyle.Dot
                If String1 = "3" Then p.DashStyle = Drawing2D.DashStyle.DashDot
                If String1 = "4" Then p.DashStyle = Drawing2D.DashStyle.DashDotDot

                If DxfDataY(i, 5) >= 1 AndAlso DxfLineHaba(DxfDataY(i, 5) - 1) = 1 Then
                    p.Width = 50
                Else
                    p.Width = 1
                End If
                If DxfDataY(i, 0) = 1 Then  '直線
                    For j = 1 To 4
                        b(j) = Val(DxfDataY(i, j))
                    Next j
                    gSub.DrawLine(p, b(1), b(2), b(3), b(4))
                ElseIf DxfDataY(i, 0) = 2 Then       '円
                    For j = 1 To 3
                        b(j) = Val(DxfDataY(i, j))
                    Next j
                    gSub.DrawEllipse(p, b(1) - b(3), b(2) - b(3), b(3) * 2, b(3) * 2)
                ElseIf DxfDataY(i, 0) = 3 Then      '文字
                    gSub.ScaleTransform(1, -1)
                    fonthight = DxfDataY(i, 3)
                    If scaleFactor > 0.04 Then
                        fonthight = Fix((fonthight * 0.04) / scaleFactor)
                    End If
                    If fonthight < 1 Then fonthight = 1
                    f1 = New System.Drawing.Font("ＭＳ Ｐゴシック", fonthight, FontStyle.Regular)

                    For j = 1 To 2
                        b(j) = Val(DxfDataY(i, j))
                    Next j
                    String1 = DxfDataY(i, 6)
                    strTemp = gSub.MeasureString(String1, f1, 10000, sf)
                    w = b(1)
                    h = -strTemp.Height - b(2)
                    If Len(String1) < DxfMojiSu Then
                        gSub.DrawString(String1, f1, sb, w, h)
                    End If
                    gSub.ScaleTransform(1, -1)
                End If

            Next i

        End If
        ' Only the objects held at the end are released here.
        p.Dispose()
        sb.Dispose()
        f1.Dispose()
    End Sub
End Class
