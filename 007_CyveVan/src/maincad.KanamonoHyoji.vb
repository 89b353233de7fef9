' Draws annotations for the current floor (Kaisu) onto the shared Graphics g, working in one of
' two modes. When SetugoKekkaKeisanCHK is False it labels CadData rows of type 400. Otherwise it
' walks the SetugoTenX by SetugoTenY grid of result tables and draws up to three things per point:
' the code text from Hyo3Kekka1 or Hyo3Kekka2, an optional numeric value, and a filled circle
' whose drawing depends on the HDhyojiChk range flags. Point positions always come from the header
' row and column of Hyo3Kekka1, so the grid tables must already be filled before the call.
Partial Public Class maincad
    Inherits Form

#Region "壁倍率計算"

    Private Sub KanamonoHyoji()
        Dim i As Integer
        Dim j As Integer
        Dim X(4) As Integer
        Dim DrawFont As Font
        Dim fontbr As SolidBrush
        Dim myPen As System.Drawing.Pen
        Dim INForStr As String = ""
        Dim qX As Single
        Dim qY As Single
        Dim strFormat As StringFormat
        Dim FontSize As Integer

        Dim strSize As SizeF

        ' Every brush, pen and font replaced below is disposed before it is reassigned, and the
        ' final set is disposed at the end, so each path leaves only one live instance of each.
        fontbr = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 255)))
        myPen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))

        ' The font shrinks in inverse proportion to scaleFactor above 0.04; for example,
        ' scaleFactor 0.08 gives Fix(220 * 0.04 / 0.08) = 110, while 0.04 or less keeps 220.
        FontSize = 220
        If scaleFactor > 0.04 Then FontSize = Fix(FontSize * 0.04 / scaleFactor)


        DrawFont = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Bold)
        strFormat = New StringFormat

        If SetugoKekkaKeisanCHK = False Then

            DrawFont.Dispose()
            DrawFont = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Bold)

            ' Only rows whose column 8 matches the current Kaisu and whose column 0 is 400 are
            ' labelled, with the text from column 10.
            For i = 1 To LineCount
                If CadData(i, 8) = Kaisu And CadData(i, 0) = 400 Then
                    INForStr = CadData(i, 10)
                    ' Mirroring y makes qY = -X(2) + 100 land at y = X(2) - 100 in the unmirrored
                    ' space. The second ScaleTransform(1, -1) undoes the mirror, because scaling
                    ' by -1 twice gives the identity.
                    g.ScaleTransform(1, -1)
                    fontbr.Dispose()
                    fontbr = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
                    X(1) = Int(Val(CadData(i, 1)))
                    X(2) = Int(Val(CadData(i, 2)))
                    strSize = g.MeasureString(INForStr, DrawFont, 3000, strFormat)
                    qX = X(1) + 100
                    qY = -X(2) + 100
                    g.DrawString(INForStr, DrawFont, fontbr, qX, qY)
                    g.ScaleTransform(1, -1)
                End If
            Next
        Else


            ' Mode 3 draws nothing for the grid, so the resources are released here because the
            ' shared cleanup at the end is skipped.
            If KanaHyojiCHK = 3 Then
                fontbr.Dispose()
                DrawFont.Dispose()
                myPen.Dispose()
                strFormat.Dispose()
                Exit Sub
            End If

            For i = 0 To SetugoTenX - 1
                For j = 0 To SetugoTenY - 1
                    ' Each grid point starts in red regular text; a leading "@" below switches
                    ' that point to blue bold.
                    fontbr.Dispose()
                    fontbr = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                    DrawFont.Dispose()
                    DrawFont = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Regular)
                    If Kaisu = 1 Then
                        INForStr = Hyo3Kekka1(i + 2, j + 2)
                        ' A leading "*" is dropped when FugoPrn1Chk is 0. Because this runs before
                        ' the "@" test, "*@A" becomes "@A" and is then treated as an "@" entry.
                        If FugoPrn1Chk = 0 And Microsoft.VisualBasic.Left(INForStr, 1) = "*" Then
                            INForStr = Mid(INForStr, 2)
                        End If
                        If Microsoft.VisualBasic.Left(INForStr, 1) = "@" Then
                            If FugoPrn2Chk = 0 Then
                                INForStr = Mid(INForStr, 2)
                            End If
                            fontbr.Dispose()
                            fontbr = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 255)))
                            DrawFont.Dispose()
                            DrawFont = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Bold)
                        End If
                    ElseIf Kaisu = 2 Then
                        INForStr = Hyo3Kekka2(i + 2, j + 2)
                        If FugoPrn1Chk = 0 And Microsoft.VisualBasic.Left(INForStr, 1) = "*" Then
                            INForStr = Mid(INForStr, 2)
                        End If
                        If Microsoft.VisualBasic.Left(INForStr, 1) = "@" Then
                            If FugoPrn2Chk = 0 Then
                                INForStr = Mid(INForStr, 2)
                            End If
                            fontbr.Dispose()
                            fontbr = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 255)))
                            DrawFont.Dispose()
                            DrawFont = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Bold)
                        End If
                    End If
                    ' When SetugoHeimenChk is 1, points whose text contains "い" get no label,
                    ' value or circle at all.
                    If SetugoHeimenChk <> 1 Or InStr(INForStr, "い") = 0 Then
                        If INForStr = "-" Then
                            INForStr = "???"
                        End If
                        g.ScaleTransform(1, -1)
                        ' Column 0 of Hyo3Kekka1 holds the x coordinate of row i + 2 and row 0
                        ' holds the y of column j + 2; these are used for both floors. For
                        ' example, headers 1000 and 2000 put the label at y = 1900 in the
                        ' unmirrored space.
                        X(1) = Int(Val(Hyo3Kekka1(i + 2, 0)))
                        X(2) = Int(Val(Hyo3Kekka1(0, j + 2)))
                        strSize = g.MeasureString(INForStr, DrawFont, 3000, strFormat)
                        qX = X(1) + 100
                        qY = -X(2) + 100
                        g.DrawString(INForStr, DrawFont, fontbr, qX, qY)
                        g.ScaleTransform(1, -1)

                        fontbr.Dispose()
                        fontbr = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                        DrawFont.Dispose()
                        DrawFont = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Regular)
                        ' Mode 2 also prints the point's value in red, formatted to two decimals.
                        ' It sits at qY offset 400 instead of 100, so it lands 300 units further
                        ' along y than the code label, and zero values are skipped through KEP.
                        If KanaHyojiCHK = 2 Then
                            If Kaisu = 1 Then
                                INForStr = Format(SetugoKekka1(i + 2, j + 2), "0.00")
                            ElseIf Kaisu = 2 Then
                                INForStr = Format(SetugoKekka2(i + 2, j + 2), "0.00")
                            End If
                            If INForStr = "0.00" Then GoTo KEP
                            g.ScaleTransform(1, -1)
                            X(1) = Int(Val(Hyo3Kekka1(i + 2, 0)))
                            X(2) = Int(Val(Hyo3Kekka1(0, j + 2)))
                            strSize = g.MeasureString(INForStr, DrawFont, 3000, strFormat)
                            qX = X(1) + 100
                            qY = -X(2) + 400
                            g.DrawString(INForStr, DrawFont, fontbr, qX, qY)
                            g.ScaleTransform(1, -1)
                        End If
KEP:

                        ' Circle defaults are a black outline with a grey fill; only the floor 1
                        ' branch can override them.
                        myPen.Dispose()
                        myPen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
                        fontbr.Dispose()
                        fontbr = New SolidBrush(ColorTranslator.FromOle(RGB(128, 128, 128)))

                        If Kaisu = 1 Then
                            ' The first flag whose range holds wins, and values are tested against
                            ' the bands (1.6,1.8], (1.8,2.8], (2.8,3.7], (3.7,4.7], (4.7,5.6] and
                            ' above 5.6. For example, 3.0 falls in the HDhyojiChk(2) band. And
                            ' binds tighter than Or, so each clause pairs one value with its own
                            ' bounds. NchiNyuroku is read at (i + 1, j + 1), one less than the
                            ' other tables, and is not tested for the top band. If no enabled band
                            ' matches, no circle is drawn.
                            If HDhyojiChk(5) = 1 And (Val(SetugoKekka1(i + 2, j + 2)) > 5.6 Or Val(SetugoKekka2(i + 2, j + 2)) > 5.6) Then
                                GoTo SP1
                            ElseIf HDhyojiChk(4) = 1 And (Val(SetugoKekka1(i + 2, j + 2)) > 4.7 And Val(SetugoKekka1(i + 2, j + 2)) <= 5.6 Or Val(SetugoKekka2(i + 2, j + 2)) > 4.7 And Val(SetugoKekka2(i + 2, j + 2)) <= 5.6 Or Val(NchiNyuroku1(i + 1, j + 1)) > 4.7 And Val(NchiNyuroku1(i + 1, j + 1)) <= 5.6 Or Val(NchiNyuroku2(i + 1, j + 1)) > 4.7 And Val(NchiNyuroku2(i + 1, j + 1)) <= 5.6) Then
                            ElseIf HDhyojiChk(3) = 1 And (Val(SetugoKekka1(i + 2, j + 2)) > 3.7 And Val(SetugoKekka1(i + 2, j + 2)) <= 4.7 Or Val(SetugoKekka2(i + 2, j + 2)) > 3.7 And Val(SetugoKekka2(i + 2, j + 2)) <= 4.7 Or Val(NchiNyuroku1(i + 1, j + 1)) > 3.7 And Val(NchiNyuroku1(i + 1, j + 1)) <= 4.7 Or Val(NchiNyuroku2(i + 1, j + 1)) > 3.7 And Val(NchiNyuroku2(i + 1, j + 1)) <= 4.7) Then
                            ElseIf HDhyojiChk(2) = 1 And (Val(SetugoKekka1(i + 2, j + 2)) > 2.8 And Val(SetugoKekka1(i + 2, j + 2)) <= 3.7 Or Val(SetugoKekka2(i + 2, j + 2)) > 2.8 And Val(SetugoKekka2(i + 2, j + 2)) <= 3.7 Or Val(NchiNyuroku1(i + 1, j + 1)) > 2.8 And Val(NchiNyuroku1(i + 1, j + 1)) <= 3.7 Or Val(NchiNyuroku2(i + 1, j + 1)) > 2.8 And Val(NchiNyuroku2(i + 1, j + 1)) <= 3.7) Then
                            ElseIf HDhyojiChk(1) = 1 And (Val(SetugoKekka1(i + 2, j + 2)) > 1.8 And Val(SetugoKekka1(i + 2, j + 2)) <= 2.8 Or Val(SetugoKekka2(i + 2, j + 2)) > 1.8 And Val(SetugoKekka2(i + 2, j + 2)) <= 2.8 Or Val(NchiNyuroku1(i + 1, j + 1)) > 1.8 And Val(NchiNyuroku1(i + 1, j + 1)) <= 2.8 Or Val(NchiNyuroku2(i + 1, j + 1)) > 1.8 And Val(NchiNyuroku2(i + 1, j + 1)) <= 2.8) Then
                            ElseIf HDhyojiChk(0) = 1 And (Val(SetugoKekka1(i + 2, j + 2)) > 1.6 And Val(SetugoKekka1(i + 2, j + 2)) <= 1.8 Or Val(SetugoKekka2(i + 2, j + 2)) > 1.6 And Val(SetugoKekka2(i + 2, j + 2)) <= 1.8 Or Val(NchiNyuroku1(i + 1, j + 1)) > 1.6 And Val(NchiNyuroku1(i + 1, j + 1)) <= 1.8 Or Val(NchiNyuroku2(i + 1, j + 1)) > 1.6 And Val(NchiNyuroku2(i + 1, j + 1)) <= 1.8) Then
                            Else
                                GoTo Nashi1
                            End If
SP1:
                            ' On floor 1, a point whose code cell is empty gets a red outline and
                            ' a pink fill instead of the defaults.
                            If Hyo3Kekka1(i + 2, j + 2) = "" Then
                                myPen.Dispose()
                                myPen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                fontbr.Dispose()
                                fontbr = New SolidBrush(ColorTranslator.FromOle(RGB(255, 204, 255)))
                            End If
                            X(1) = Int(Val(Hyo3Kekka1(i + 2, 0)))
                            X(2) = Int(Val(Hyo3Kekka1(0, j + 2)))
                            ' The circle is drawn after the mirror has been undone, so it uses
                            ' X(2) directly and is centred on the point with a diameter of 340.
                            g.FillEllipse(fontbr, X(1) - 170, X(2) - 170, 340, 340)
                            g.DrawEllipse(myPen, X(1) - 170, X(2) - 170, 340, 340)
Nashi1:
                        ElseIf Kaisu = 2 Then
                            ' Floor 2 tests only SetugoKekka2 and NchiNyuroku2, and always uses
                            ' the grey and black defaults.
                            If HDhyojiChk(5) = 1 And Val(SetugoKekka2(i + 2, j + 2)) > 5.6 Then
                            ElseIf HDhyojiChk(4) = 1 And (Val(SetugoKekka2(i + 2, j + 2)) > 4.7 And Val(SetugoKekka2(i + 2, j + 2)) <= 5.6 Or Val(NchiNyuroku2(i + 1, j + 1)) > 4.7 And Val(NchiNyuroku2(i + 1, j + 1)) <= 5.6) Then
                            ElseIf HDhyojiChk(3) = 1 And (Val(SetugoKekka2(i + 2, j + 2)) > 3.7 And Val(SetugoKekka2(i + 2, j + 2)) <= 4.7 Or Val(NchiNyuroku2(i + 1, j + 1)) > 3.7 And Val(NchiNyuroku2(i + 1, j + 1)) <= 4.7) Then
                            ElseIf HDhyojiChk(2) = 1 And (Val(SetugoKekka2(i + 2, j + 2)) > 2.8 And Val(SetugoKekka2(i + 2, j + 2)) <= 3.7 Or Val(NchiNyuroku2(i + 1, j + 1)) > 2.8 And Val(NchiNyuroku2(i + 1, j + 1)) <= 3.7) Then
                            ElseIf HDhyojiChk(1) = 1 And (Val(SetugoKekka2(i + 2, j + 2)) > 1.8 And Val(SetugoKekka2(i + 2, j + 2)) <= 2.8 Or Val(NchiNyuroku2(i + 1, j + 1)) > 1.8 And Val(NchiNyuroku2(i + 1, j + 1)) <= 2.8) Then
                            ElseIf HDhyojiChk(0) = 1 And (Val(SetugoKekka2(i + 2, j + 2)) > 1.6 And Val(SetugoKekka2(i + 2, j + 2)) <= 1.8 Or Val(NchiNyuroku2(i + 1, j + 1)) > 1.6 And Val(NchiNyuroku2(i + 1, j + 1)) <= 1.8) Then
                            Else
                                GoTo Nashi2
                            End If
                            X(1) = Int(Val(Hyo3Kekka1(i + 2, 0)))
                            X(2) = Int(Val(Hyo3Kekka1(0, j + 2)))
                            g.FillEllipse(fontbr, X(1) - 170, X(2) - 170, 340, 340)
                            g.DrawEllipse(myPen, X(1) - 170, X(2) - 170, 340, 340)
Nashi2:
                        End If

                    End If
                Next
            Next
        End If

        ' Shared cleanup for both modes; the KanaHyojiCHK = 3 path has already released these and
        ' returned.
        fontbr.Dispose()
        DrawFont.Dispose()
        myPen.Dispose()
        strFormat.Dispose()

    End Sub

#End Region


End Class
