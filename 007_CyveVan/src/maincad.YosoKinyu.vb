' Draws twenty wall-specification tables, labelled Ａ to Ｔ, onto a new bitmap that becomes the
' image of Picture特殊壁. Each table reads one row of KabeYoso: columns 0–2 are the element names,
' 3–5 their values and 6 the total. Columns 8–13 and the TokusyuKabe…Chk flags decide when
' bracketed extra values and red highlighting appear. All drawing goes through the class field g,
' which is pointed at the new bitmap and disposed once every table is drawn.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub YosoKinyu()

        Picture特殊壁.Refresh()
        Dim b As Bitmap
        Dim font As New Font("ＭＳ ゴシック", 9, FontStyle.Regular)
        Dim pstr As String
        Dim i As Integer, poy As Object, pox1 As Object, stw As Single, sth As Single
        Dim sf As New StringFormat
        Dim sz As SizeF

        ' Boxes narrower or shorter than 10 pixels, including zero-sized ones, are left untouched,
        ' so no bitmap is created for them.
        If Picture特殊壁.Width < 10 Then Exit Sub
        If Picture特殊壁.Height < 10 Then Exit Sub
        b = New Bitmap(Picture特殊壁.Width, Picture特殊壁.Height)
        ' The old image is disposed only after the new bitmap is assigned, so the box never holds
        ' a disposed image. Each call frees the bitmap from the previous call.
        Dim oldImage As Image = Picture特殊壁.Image
        Picture特殊壁.Image = b
        If oldImage IsNot Nothing Then oldImage.Dispose()
        g = Graphics.FromImage(Picture特殊壁.Image)
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit

        For i = 0 To 19

            ' Each table is 108 pixels tall: a header row of 20, three element rows of 20 and a
            ' total row of 28. Tables start 114 apart, so table 19 spans y=2180 to 2288, and
            ' whatever lies below the box height is clipped by the bitmap.
            poy = 14 + i * 114
            ' pox1 keeps the table's top edge so the vertical borders drawn after the total row
            ' can span the whole table.
            pox1 = poy
            g.DrawLine(Pens.Black, 7, poy, 720, poy) : poy += 10
            pstr = "壁 仕 様"
            ' The default StringFormat with a 1000-pixel layout width is used only to measure.
            ' Every string is placed by hand from the measured size.
            sz = g.MeasureString(pstr, font, 1000, sf)
            ' Centres the text on x=57. A 40-pixel-wide string starts at 57-20=37, and sth centres
            ' it vertically on poy the same way.
            stw = 57 - Int(sz.Width / 2)
            sth = poy - Int(sz.Height / 2)
            g.DrawString(pstr, font, Brushes.Black, stw, sth)

            ' The header label uses 9pt, the letter 10.5pt, and the rest of the table 9pt again.
            ' Each switch disposes the previous font, and the 9pt font from the end of this
            ' sequence is the one the next iteration's header uses.
            font.Dispose()
            font = New Font("ＭＳ ゴシック", 10.5, FontStyle.Regular)
            If i = 0 Then pstr = "Ａ"
            If i = 1 Then pstr = "Ｂ"
            If i = 2 Then pstr = "Ｃ"
            If i = 3 Then pstr = "Ｄ"
            If i = 4 Then pstr = "Ｅ"
            If i = 5 Then pstr = "Ｆ"
            If i = 6 Then pstr = "Ｇ"
            If i = 7 Then pstr = "Ｈ"
            If i = 8 Then pstr = "Ｉ"
            If i = 9 Then pstr = "Ｊ"
            If i = 10 Then pstr = "Ｋ"
            If i = 11 Then pstr = "Ｌ"
            If i = 12 Then pstr = "Ｍ"
            If i = 13 Then pstr = "Ｎ"
            If i = 14 Then pstr = "Ｏ"
            If i = 15 Then pstr = "Ｐ"
            If i = 16 Then pstr = "Ｑ"
            If i = 17 Then pstr = "Ｒ"
            If i = 18 Then pstr = "Ｓ"
            If i = 19 Then pstr = "Ｔ"

            sz = g.MeasureString(pstr, font, 1000, sf)
            ' The letter is left-aligned at the fixed x=120, the same column as the element names
            ' below.
            stw = 120
            sth = poy - Int(sz.Height / 2)
            ' The letter turns red when the total in column 6 is above zero. Val reads only a
            ' leading number, so text without one counts as 0 and stays black.
            If Val(KabeYoso(i, 6)) > 0 Then
                g.DrawString(pstr, font, Brushes.Red, stw, sth)
            Else
                g.DrawString(pstr, font, Brushes.Black, stw, sth)
            End If

            font.Dispose()
            font = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)
            pstr = "壁倍率"
            sz = g.MeasureString(pstr, font, 1000, sf)
            stw = 544 - Int(sz.Width / 2)
            sth = poy - Int(sz.Height / 2)
            g.DrawString(pstr, font, Brushes.Black, stw, sth)

            ' A value of 1 in column 9 switches on this bracketed heading and the bracketed
            ' per-element values from columns 10–12 in the rows below.
            If Val(KabeYoso(i, 9)) = 1 Then
                pstr = "(Ｎ値用倍率)"
                sz = g.MeasureString(pstr, font, 1000, sf)
                ' Right-aligned so the text ends at x=670. A 70-pixel string starts at 600.
                stw = 670 - Int(sz.Width)
                sth = poy - Int(sz.Height / 2)
                g.DrawString(pstr, font, Brushes.Black, stw, sth)
            End If

            ' Row step pattern: half a row down to the divider, draw it, then half a row down to
            ' the next text centre.
            poy += 10
            g.DrawLine(Pens.Black, 7, poy, 720, poy) : poy += 10
            pstr = "要素１"
            sz = g.MeasureString(pstr, font, 1000, sf)
            stw = 57 - Int(sz.Width / 2)
            sth = poy - Int(sz.Height / 2)
            g.DrawString(pstr, font, Brushes.Black, stw, sth)
            pstr = KabeYoso(i, 0)
            sz = g.MeasureString(pstr, font, 1000, sf)
            stw = 120
            sth = poy - Int(sz.Height / 2)
            g.DrawString(pstr, font, Brushes.Blue, stw, sth)
            ' The element value appears only when greater than zero. It is right-aligned to x=554
            ' and shows two decimals, so 1.5 prints as "1.50".
            If KabeYoso(i, 3) > 0 Then
                pstr = Format(KabeYoso(i, 3), "0.00")
                sz = g.MeasureString(pstr, font, 1000, sf)
                stw = 554 - Int(sz.Width)
                sth = poy - Int(sz.Height / 2)
                g.DrawString(pstr, font, Brushes.Blue, stw, sth)
            End If

            ' The bracketed value ends at x=650, between the value column at 554 and the bracketed
            ' heading at 670.
            If (Val(KabeYoso(i, 9)) = 1) And (Val(KabeYoso(i, 10)) > 0) Then
                pstr = "(" & Format(Val(KabeYoso(i, 10)), "0.00") & ")"
                sz = g.MeasureString(pstr, font, 1000, sf)
                stw = 650 - Int(sz.Width)
                sth = poy - Int(sz.Height / 2)
                g.DrawString(pstr, font, Brushes.Blue, stw, sth)
            End If

            ' Element 2 repeats element 1's layout using columns 1, 4 and 11.
            poy += 10
            g.DrawLine(Pens.Black, 7, poy, 720, poy) : poy += 10
            pstr = "要素２"
            sz = g.MeasureString(pstr, font, 1000, sf)
            stw = 57 - Int(sz.Width / 2)
            sth = poy - Int(sz.Height / 2)
            g.DrawString(pstr, font, Brushes.Black, stw, sth)
            pstr = KabeYoso(i, 1)
            sz = g.MeasureString(pstr, font, 1000, sf)
            stw = 120
            sth = poy - Int(sz.Height / 2)
            g.DrawString(pstr, font, Brushes.Blue, stw, sth)
            If KabeYoso(i, 4) > 0 Then
                pstr = Format(KabeYoso(i, 4), "0.00")
                sz = g.MeasureString(pstr, font, 1000, sf)
                stw = 554 - Int(sz.Width)
                sth = poy - Int(sz.Height / 2)
                g.DrawString(pstr, font, Brushes.Blue, stw, sth)
            End If
            If (Val(KabeYoso(i, 9)) = 1) And (Val(KabeYoso(i, 11)) > 0) Then
                pstr = "(" & Format(Val(KabeYoso(i, 11)), "0.00") & ")"
                sz = g.MeasureString(pstr, font, 1000, sf)
                stw = 650 - Int(sz.Width)
                sth = poy - Int(sz.Height / 2)
                g.DrawString(pstr, font, Brushes.Blue, stw, sth)
            End If

            ' Element 3 uses columns 2, 5 and 12.
            poy += 10
            g.DrawLine(Pens.Black, 7, poy, 720, poy) : poy += 10
            pstr = "要素３"
            sz = g.MeasureString(pstr, font, 1000, sf)
            stw = 57 - Int(sz.Width / 2)
            sth = poy - Int(sz.Height / 2)
            g.DrawString(pstr, font, Brushes.Black, stw, sth)
            pstr = KabeYoso(i, 2)
            sz = g.MeasureString(pstr, font, 1000, sf)
            stw = 120
            sth = poy - Int(sz.Height / 2)
            g.DrawString(pstr, font, Brushes.Blue, stw, sth)
            If KabeYoso(i, 5) > 0 Then
                pstr = Format(KabeYoso(i, 5), "0.00")
                sz = g.MeasureString(pstr, font, 1000, sf)
                stw = 554 - Int(sz.Width)
                sth = poy - Int(sz.Height / 2)
                g.DrawString(pstr, font, Brushes.Blue, stw, sth)
            End If
            If (Val(KabeYoso(i, 9)) = 1) And (Val(KabeYoso(i, 12)) > 0) Then
                pstr = "(" & Format(Val(KabeYoso(i, 12)), "0.00") & ")"
                sz = g.MeasureString(pstr, font, 1000, sf)
                stw = 650 - Int(sz.Width)
                sth = poy - Int(sz.Height / 2)
                g.DrawString(pstr, font, Brushes.Blue, stw, sth)
            End If
            poy += 10
            g.DrawLine(Pens.Black, 7, poy, 720, poy)
            ' The x=107 divider separates the label column from the content. It stops at the
            ' bottom of element 3, so the total row has no divider there.
            g.DrawLine(Pens.Black, 107, pox1, 107, poy) : poy += 14
            pstr = "合　計"
            sz = g.MeasureString(pstr, font, 1000, sf)
            stw = 467 - Int(sz.Width / 2)
            sth = poy - Int(sz.Height / 2)
            g.DrawString(pstr, font, Brushes.Black, stw, sth)
            ' The total row shows no number when column 6 is zero or less.
            If Val(KabeYoso(i, 6)) > 0 Then
                ' First case: the Ｎ flag is on, column 8 exceeds 5 and column 9 is 0. The total is
                ' shown in red with column 8 in brackets.
                If (TokusyuKabeNkeisanChk = True) And (Val(KabeYoso(i, 8)) > 5) And (Val(KabeYoso(i, 9)) = 0) Then
                    pstr = Format(Val(KabeYoso(i, 6)), "0.00")
                    sz = g.MeasureString(pstr, font, 1000, sf)
                    ' The width is measured before the annotation is appended, so the number stays
                    ' right-aligned at 554 and the bracketed text runs to the right. A 28-pixel
                    ' "2.50" starts at 526, followed by " (Ｎ値計算用 6.00)".
                    stw = 554 - Int(sz.Width)
                    sth = poy - Int(sz.Height / 2)
                    ' The bracket label depends on the two flags: both set, only H, only J, or
                    ' neither.
                    If (TokusyuKabeHkeisanChk = True) And (TokusyuKabeJkeisanChk = True) Then
                        pstr += " (Ｎ値・偏心・充足用 " & Format(Val(KabeYoso(i, 8)), "0.00") & ")"
                    ElseIf (TokusyuKabeHkeisanChk = True) Then
                        pstr += " (Ｎ値・偏心計算用 " & Format(Val(KabeYoso(i, 8)), "0.00") & ")"
                    ElseIf (TokusyuKabeJkeisanChk = True) Then
                        pstr += " (Ｎ値・充足計算用 " & Format(Val(KabeYoso(i, 8)), "0.00") & ")"
                    Else
                        pstr += " (Ｎ値計算用 " & Format(Val(KabeYoso(i, 8)), "0.00") & ")"
                    End If
                    g.DrawString(pstr, font, Brushes.Red, stw, sth)
                ElseIf (Val(KabeYoso(i, 9)) = 1) And (Val(KabeYoso(i, 6)) < Val(KabeYoso(i, 13))) Then
                    pstr = Format(Val(KabeYoso(i, 6)), "0.00")
                    sz = g.MeasureString(pstr, font, 1000, sf)
                    stw = 554 - Int(sz.Width)
                    sth = poy - Int(sz.Height / 2)
                    If (TokusyuKabeHkeisanChk = True) And (TokusyuKabeJkeisanChk = True) Then
                        pstr += " (Ｎ値・偏心・充足用 " & Format(Val(KabeYoso(i, 13)), "0.00") & ")"
                    ElseIf (TokusyuKabeHkeisanChk = True) Then
                        pstr += " (Ｎ値・偏心計算用 " & Format(Val(KabeYoso(i, 13)), "0.00") & ")"
                    ElseIf (TokusyuKabeJkeisanChk = True) Then
                        pstr += " (Ｎ値・充足計算用 " & Format(Val(KabeYoso(i, 13)), "0.00") & ")"
                    Else
                        pstr += " (Ｎ値計算用 " & Format(Val(KabeYoso(i, 13)), "0.00") & ")"
                    End If
                    g.DrawString(pstr, font, Brushes.Red, stw, sth)
                Else
                    ' Otherwise the total alone is drawn in blue.
                    pstr = Format(Val(KabeYoso(i, 6)), "0.00")
                    sz = g.MeasureString(pstr, font, 1000, sf)
                    stw = 554 - Int(sz.Width)
                    sth = poy - Int(sz.Height / 2)
                    g.DrawString(pstr, font, Brushes.Blue, stw, sth)

                End If
            End If


            ' The bottom border sits 28 pixels below the divider above the total row.
            poy += 14
            g.DrawLine(Pens.Black, 7, poy, 720, poy)
            g.DrawLine(Pens.Black, 7, pox1, 7, poy)
            g.DrawLine(Pens.Black, 440, poy - 27, 440, poy)
            ' The x=494 line runs the full table height, just left of the 壁倍率 heading and the
            ' value column.
            g.DrawLine(Pens.Black, 494, pox1, 494, poy)
            g.DrawLine(Pens.Black, 720, pox1, 720, poy)

        Next i

        ' g is a class field. The Graphics and the font are released; the bitmap stays as the box image.
        g.Dispose()
        font.Dispose()

    End Sub

End Class
