' Draws the per-floor room and wall overlays onto the form's shared Graphics object g, reading
' line records from the CadData table and keeping only rows whose column 8 equals the current
' floor value Kaisu. Rectangular rooms (record kind 21, grouped by column 9) and triangular rooms
' (kind 51) are filled and outlined, and rows whose column 5 is 1 also get a centered "Bal" label.
' Other routines redraw those room rows as dotted lines, or draw kind-11 rows as thick red or
' background-colored lines. Every text draw flips the Y axis with ScaleTransform(1, -1) and flips
' it back right after, so each pair must stay together to leave g's transform as it was. A last
' routine decodes three Base64 fields in place.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For each rectangle group 1..Kaku4Count it scans every line for matching rows, builds a
    ''' bounding box from the first four in the shared wxx1/wxx2/wyy1/wyy2 fields, and draws that
    ''' box; then it does the same for triangle groups 1..Kaku3Count using the shared aaaX/aaaY
    ''' arrays.
    ''' </summary>
    Private Sub JUNHeyaHyoji()
        ' ipoint(0) counts the rows matched for the current group; jpoint and kpoint hold integer
        ' triangle vertices at indices 0 to 3.
        Dim ipoint(4), jpoint(3), kpoint(3), i, j, k As Integer
        Dim hFont As Font
        Dim Pf As Pen
        Dim Br As SolidBrush
        Dim Rect As System.Drawing.Rectangle
        ' Placeholder triangle; it is always replaced before FillPolygon uses it.
        Dim ypoints() As Point = {New Point(-3000, -3000), New Point(-1000, -3000), New Point(-2500, -500)}
        Dim StrDraw As String = ""
        Dim hs3 As StringFormat
        Dim sSize As SizeF
        Dim strx, stry As Single
        ' Label font size is 250 at scaleFactor 0.04 or below and shrinks in inverse proportion
        ' above it, e.g. scaleFactor 0.08 gives Fix(250*0.04/0.08) = 125.
        k = 250
        If scaleFactor > 0.04 Then
            k = Fix(k * 0.04 / scaleFactor)
        End If
        hFont = New Font("ＭＳ ゴシック", k, FontStyle.Regular)
        hs3 = New StringFormat() ' StringFormatオブジェクトの作成
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Pf = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Br = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        If LineCount > 0 And Kaku4Count > 0 Then
            For i = 1 To Kaku4Count
                ' Resetting the count per group makes each group's box start from its own first
                ' row.
                ipoint(0) = 0
                For j = 1 To LineCount
                    ' Only rows with 0 in column 11 take part in rectangles; triangles have no
                    ' such filter.
                    If CadData(j, 9) = i And CadData(j, 8) = Kaisu And CadData(j, 0) = 21 And CadData(j, 11) = 0 Then
                        ipoint(0) = ipoint(0) + 1
                        ' The first row seeds the box with its endpoints ordered so that wxx1 <=
                        ' wxx2 and wyy1 <= wyy2.
                        If ipoint(0) = 1 Then
                            If Val(CadData(j, 1)) <= Val(CadData(j, 3)) Then
                                wxx1 = Val(CadData(j, 1))
                                wxx2 = Val(CadData(j, 3))
                            Else
                                wxx2 = Val(CadData(j, 1))
                                wxx1 = Val(CadData(j, 3))
                            End If
                            If Val(CadData(j, 2)) <= Val(CadData(j, 4)) Then
                                wyy1 = Val(CadData(j, 2))
                                wyy2 = Val(CadData(j, 4))
                            Else
                                wyy2 = Val(CadData(j, 2))
                                wyy1 = Val(CadData(j, 4))
                            End If
                        ElseIf ipoint(0) = 2 Or ipoint(0) = 3 Or ipoint(0) = 4 Then
                            If Val(CadData(j, 1)) <= Val(CadData(j, 3)) Then
                                If wxx1 > Val(CadData(j, 1)) Then
                                    wxx1 = Val(CadData(j, 1))
                                End If
                                If wxx2 < Val(CadData(j, 3)) Then
                                    wxx2 = Val(CadData(j, 3))
                                End If
                            Else
                                If wxx1 > Val(CadData(j, 3)) Then
                                    wxx1 = Val(CadData(j, 3))
                                End If
                                If wxx2 < Val(CadData(j, 1)) Then
                                    wxx2 = Val(CadData(j, 1))
                                End If
                            End If
                            If Val(CadData(j, 2)) <= Val(CadData(j, 4)) Then
                                If wyy1 > Val(CadData(j, 2)) Then
                                    wyy1 = Val(CadData(j, 2))
                                End If
                                If wyy2 < Val(CadData(j, 4)) Then
                                    wyy2 = Val(CadData(j, 4))
                                End If
                            Else
                                If wyy1 > Val(CadData(j, 4)) Then
                                    wyy1 = Val(CadData(j, 4))
                                End If
                                If wyy2 < Val(CadData(j, 2)) Then
                                    wyy2 = Val(CadData(j, 2))
                                End If
                            End If
                        End If
                        ' Drawing happens only when the fourth row arrives, so a group with fewer
                        ' than four rows draws nothing, and that fourth row's column 5 picks the
                        ' fill color and the label.
                        If ipoint(0) = 4 Then
                            Rect.X = Int(Val(wxx1))
                            Rect.Y = Int(Val(wyy1))
                            ' The box is already ordered, so Abs only guarantees a non-negative
                            ' size; Int floors the values.
                            Rect.Width = Int(Math.Abs(Val(wxx1) - Val(wxx2)))
                            Rect.Height = Int(Math.Abs(Val(wyy1) - Val(wyy2)))
                            ' The old brush is disposed before each replacement so no GDI brush is
                            ' left undisposed in the loop.
                            Br.Dispose()
                            If CadData(j, 5) = 1 Then
                                Br = New SolidBrush(ColorTranslator.FromOle(RGB(255, 255, 235)))
                            Else
                                Br = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 245)))
                            End If
                            ' The fill depends on the menu check state, but the outline is always
                            ' drawn.
                            If 床入力時塗床表示ToolStripMenuItem.Checked Then
                                g.FillRectangle(Br, Rect)
                            End If
                            Br.Dispose()
                            ' The brush is reset to the outline color so the label text matches
                            ' the border.
                            Br = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
                            Pf.Dispose()
                            Pf = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                            g.DrawRectangle(Pf, Rect)
                            If CadData(j, 5) = 1 Then
                                StrDraw = "Bal"
                                ' While Y is flipped, the label's y must be negated; e.g. center
                                ' (500, 300) with a 60x20 text box gives strx 470 and stry -310.
                                g.ScaleTransform(1, -1)
                                ipoint(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                                ipoint(2) = Int((Val(wyy1) + Val(wyy2)) / 2)
                                sSize = g.MeasureString(StrDraw, hFont, 3000, hs3) ' 文字の「長方形」情報の取得
                                strx = ipoint(1) - Math.Round(sSize.Width / 2, 0)
                                stry = -ipoint(2) - Math.Round(sSize.Height / 2, 0)
                                g.DrawString(StrDraw, hFont, Br, strx, stry) ' 文字を表示する
                                ' The second flip undoes the first; later drawing relies on g
                                ' being back in its prior orientation.
                                g.ScaleTransform(1, -1)
                            End If
                        End If
                    End If
                Next
            Next
        End If

        If LineCount > 0 And Kaku3Count > 0 Then
            For i = 1 To Kaku3Count
                ipoint(0) = 0
                For j = 1 To LineCount
                    If CadData(j, 9) = i And CadData(j, 8) = Kaisu And CadData(j, 0) = 51 Then
                        ipoint(0) = ipoint(0) + 1
                        ' The first row's start point is stored as vertex 0 and again as vertex 3;
                        ' only columns 1 and 2 of each row are used.
                        If ipoint(0) = 1 Then
                            aaaX(0) = CadData(j, 1)
                            aaaY(0) = CadData(j, 2)
                            aaaX(3) = CadData(j, 1)
                            aaaY(3) = CadData(j, 2)
                        ElseIf ipoint(0) = 2 Then
                            aaaX(1) = CadData(j, 1)
                            aaaY(1) = CadData(j, 2)
                        Else
                            If ipoint(0) = 3 Then
                                aaaX(2) = CadData(j, 1)
                                aaaY(2) = CadData(j, 2)
                            End If
                            ' k is reused as a loop index here, which is harmless because hFont
                            ' already holds the font size.
                            For k = 0 To 3
                                jpoint(k) = Int(Val(aaaX(k)))
                                kpoint(k) = Int(Val(aaaY(k)))
                            Next k
                            ypoints = New Point() {New Point(jpoint(0), kpoint(0)), New Point(jpoint(1), kpoint(1)), New Point(jpoint(2), kpoint(2))}

                            Pf.Dispose()
                            Br.Dispose()
                            If CadData(j, 5) = 1 Then
                                Pf = New Pen(ColorTranslator.FromOle(RGB(255, 255, 235)))
                                Br = New SolidBrush(ColorTranslator.FromOle(RGB(255, 255, 235)))
                            Else
                                Pf = New Pen(ColorTranslator.FromOle(RGB(245, 255, 245)))
                                Br = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 245)))
                            End If
                            ' The fill color follows column 5 of the current row, as in the
                            ' rectangle branch.
                            g.FillPolygon(Br, ypoints, Drawing2D.FillMode.Winding)
                            Pf.Dispose()
                            Pf = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                            g.DrawPolygon(Pf, ypoints)

                            If CadData(j, 5) = 1 Then
                                StrDraw = "Bal"
                                g.ScaleTransform(1, -1)
                                Br.Dispose()
                                Br = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
                                ' The label sits at the centroid, e.g. vertices (0,0), (300,0),
                                ' (0,150) give (100, 50).
                                jpoint(0) = Int((Val(aaaX(0)) + Val(aaaX(1)) + Val(aaaX(2))) / 3)
                                kpoint(0) = Int((Val(aaaY(0)) + Val(aaaY(1)) + Val(aaaY(2))) / 3)
                                sSize = g.MeasureString(StrDraw, hFont, 3000, hs3) ' 文字の「長方形」情報の取得
                                strx = jpoint(0) - Math.Round(sSize.Width / 2, 0)
                                stry = -kpoint(0) - Math.Round(sSize.Height / 2, 0)
                                g.DrawString(StrDraw, hFont, Br, strx, stry) ' 文字を表示する
                                g.ScaleTransform(1, -1)
                            End If
                        End If
                    End If
                Next
            Next
        End If
        ' These dispose whichever pen and brush were created last, along with the shared format
        ' and font.
        Pf.Dispose()
        Br.Dispose()
        hs3.Dispose()
        hFont.Dispose()
    End Sub
    ''' <summary>
    ''' Draws every kind-21 or kind-51 row on the current floor as a gray dotted segment from
    ''' (column 1, column 2) to (column 3, column 4), without grouping.
    ''' </summary>
    Private Sub JUNHeyaHiHyoji()
        Dim Pf As Pen
        Dim i, j As Integer
        Dim ipoint(4) As Integer
        Pf = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
        If LineCount = 0 Then
            Exit Sub
        End If
        For i = 1 To LineCount
            If CadData(i, 8) = Kaisu Then
                If CadData(i, 0) = 21 Or CadData(i, 0) = 51 Then
                    For j = 1 To 4
                        ' Int floors toward negative infinity, e.g. "12.7" gives 12 and "-12.7"
                        ' gives -13.
                        ipoint(j) = Int(Val(CadData(i, j)))
                    Next j
                    Pf.DashStyle = Drawing2D.DashStyle.Dot
                    g.DrawLine(Pf, ipoint(1), ipoint(2), ipoint(3), ipoint(4))
                End If
            End If
        Next i
    End Sub
    Private Sub HeyaSyokyoHyoji()
        Dim Pf As Pen
        Dim i, j As Integer
        Dim ipoint(4) As Integer
        Pf = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
        Pf.Width = 60
        If LineCount <= 0 Then
            Exit Sub
        End If
        For i = 1 To LineCount
            If CadData(i, 8) = Kaisu And CadData(i, 0) = 11 Then
                For j = 1 To 4
                    ipoint(j) = Int(Val(CadData(i, j)))
                Next j
                g.DrawLine(Pf, ipoint(1), ipoint(2), ipoint(3), ipoint(4))
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Redraws the same kind-11 segments 40 units wide in the light color that also starts as the
    ''' room fill brush.
    ''' </summary>
    Private Sub HeyaSyokyoHiHyoji1()
        Dim KabePf As Pen
        Dim i, j As Integer
        Dim ipoint(4) As Integer
        KabePf = New Pen(ColorTranslator.FromOle(RGB(245, 255, 255)))
        KabePf.Width = 40
        If LineCount <= 0 Then
            Exit Sub
        End If
        For i = 1 To LineCount
            If CadData(i, 8) = Kaisu And CadData(i, 0) = 11 Then
                For j = 1 To 4
                    ipoint(j) = Int(Val(CadData(i, j)))
                Next j
                g.DrawLine(KabePf, ipoint(1), ipoint(2), ipoint(3), ipoint(4))
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Same as the previous routine, but the 40-wide lines are pure white.
    ''' </summary>
    Private Sub HeyaSyokyoHiHyoji2()
        Dim KabePf As Pen
        Dim i, j As Integer
        Dim ipoint(4) As Integer
        KabePf = New Pen(ColorTranslator.FromOle(RGB(255, 255, 255)))
        KabePf.Width = 40
        If LineCount <= 0 Then
            Exit Sub
        End If
        For i = 1 To LineCount
            If CadData(i, 8) = Kaisu And CadData(i, 0) = 11 Then
                For j = 1 To 4
                    ipoint(j) = Int(Val(CadData(i, j)))
                Next j
                g.DrawLine(KabePf, ipoint(1), ipoint(2), ipoint(3), ipoint(4))
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Draws kind-11 rows 40 wide in white for a chosen floor instead of always the current one.
    ''' </summary>
    Private Sub HeyaSyokyoHiHyoji3()
        Dim KabePf As Pen
        Dim i, j, KaisuNo As Integer
        Dim ipoint(4) As Integer
        KabePf = New Pen(ColorTranslator.FromOle(RGB(255, 255, 255)))
        KabePf.Width = 40

        ' When GenHasiraKabeNo is 2 and GenHasiraKabeHyoji is False, the floor below or above is
        ' used, depending on which radio button is checked. If neither is checked, KaisuNo keeps
        ' its default 0, so only rows with floor 0 match.
        If GenHasiraKabeNo = 2 And GenHasiraKabeHyoji = False Then
            If RadioButton下階.Checked = True Then
                KaisuNo = Kaisu - 1
            ElseIf RadioButton上階.Checked = True Then
                KaisuNo = Kaisu + 1
            End If
        Else
            KaisuNo = Kaisu
        End If

        If LineCount <= 0 Then Return
        For i = 1 To LineCount
            If CadData(i, 8) = KaisuNo And CadData(i, 0) = 11 Then
                For j = 1 To 4
                    ipoint(j) = Int(Val(CadData(i, j)))
                Next j
                g.DrawLine(KabePf, ipoint(1), ipoint(2), ipoint(3), ipoint(4))
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Draws each diagonal axis line in blue, 80 units wide, and labels it with its 1-based index
    ''' in bold red at the line's midpoint.
    ''' </summary>
    Private Sub NanameJikuHyoji()
        Dim Pf As Pen
        Dim HPf As SolidBrush
        Dim ipoint(4) As Integer
        Dim StrDraw As String
        Dim i, k, j As Integer
        Dim hFont As Font
        Dim strx, stry As Single
        Dim hs3 As StringFormat
        Dim sSize As SizeF

        Pf = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
        HPf = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))

        ' Uses the same inverse scaling rule as the room labels, starting from 500.
        k = 500
        If scaleFactor > 0.04 Then
            k = Fix(k * 0.04 / scaleFactor)
        End If
        hFont = New Font("ＭＳ ゴシック", k, FontStyle.Bold)

        StrDraw = ""
        hs3 = New StringFormat()
        'StringFormatオブジェクトの作成
        If NanameSinCount > 0 Then
            For i = 1 To NanameSinCount
                For j = 1 To 4
                    ipoint(j) = Int(Val(NanameSinData(i, j)))
                Next j
                Pf.Width = 80
                g.DrawLine(Pf, ipoint(1), ipoint(2), ipoint(3), ipoint(4))

                ' The integer index is converted implicitly to text, e.g. 3 becomes "3".
                StrDraw = i
                g.ScaleTransform(1, -1)

                ' ipoint(0) and ipoint(1) are reused for the midpoint; overwriting ipoint(1) is
                ' fine because the line has already been drawn.
                ipoint(0) = Int((Val(NanameSinData(i, 1)) + Val(NanameSinData(i, 3))) / 2)
                ipoint(1) = Int((Val(NanameSinData(i, 2)) + Val(NanameSinData(i, 4))) / 2)
                sSize = g.MeasureString(StrDraw, hFont, 3000, hs3)
                strx = ipoint(0) - Math.Round(sSize.Width / 2, 0)
                stry = -ipoint(1) - Math.Round(sSize.Height / 2, 0)
                g.DrawString(StrDraw, hFont, HPf, strx, stry)
                g.ScaleTransform(1, -1)
            Next i
        End If
    End Sub
    ''' <summary>
    ''' Each field is set to a fixed Base64 literal and then replaced by its decoded UTF-8 text, so
    ''' repeated calls always give the same result instead of decoding already decoded text.
    ''' </summary>
    Private Sub WorAqp()
        RG1REED = "S2FiZUNoazU="
        RG2REED = "VXNlcg=="
        RG3REED = "UGFzc3dvcmQx"
        Dim base64String As String
        Dim Base64Bytes As Byte()
        base64String = RG1REED
        ' FromBase64String throws FormatException if a literal is not valid Base64.
        Base64Bytes = System.Convert.FromBase64String(base64String)
        RG1REED = System.Text.Encoding.UTF8.GetString(Base64Bytes)
        base64String = RG2REED
        Base64Bytes = System.Convert.FromBase64String(base64String)
        RG2REED = System.Text.Encoding.UTF8.GetString(Base64Bytes)
        base64String = RG3REED
        Base64Bytes = System.Convert.FromBase64String(base64String)
        RG3REED = System.Text.Encoding.UTF8.GetString(Base64Bytes)
    End Sub
End Class
