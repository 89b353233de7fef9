' Draws the effective wall quantity table (有効壁量計算) for one floor, selected by MMkai, onto a print
' Graphics. The table has a title, X-direction and Y-direction halves with two heading rows, up to
' 70 wall rows per direction taken from that floor's KabeSyuturyokuData arrays, and totals. Extra
' total lines, bracketed totals and a closing note are added when certain sums or flags call for
' them, and the frame is drawn last. The shared cursor InjiTop is read and advanced throughout,
' and InjiWW1–3 hold y positions that the final frame lines need. After drawing, a check may close
' the form, and any runtime error diverts to a "Print Error" stamp.
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Text

Partial Public Class insatu
    Inherits Form

    ''' <summary>
    ''' Starts at the caller's InjiTop and leaves it just under the frame, or under the closing
    ''' note, so the next section can follow. MMkai must be 1, 2 or 3, because every value is picked
    ''' by three separate If tests on it and any other number matches none of them.
    ''' </summary>
    Private Sub 有効壁量算定(ByVal g As Graphics)
        Dim myPen As Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim MyFont As Font
        Dim FontSize As Single
        FontSize = 9
        ' Headings and totals use 9 pt, superscripts 7 pt and rows 8 pt. Each change of size
        ' builds a new Font from InsatuFont.
        MyFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        Dim p As Process
        Dim jj As Single
        Dim postision As Single
        Dim i As Integer
        Dim StringF As New StringFormat()
        Dim mSize As SizeF
        Dim LineUtiA(4) As Single
        Dim Hanten(3) As Boolean
        Dim PlusMinus(3) As Boolean
        Dim Item3 As String = ""
        Dim Item4 As String = ""
        Dim Item As String = ""
        Dim Item2 As Integer

        ' Any runtime error after this point jumps to PrintErr, including a bad setting string in
        ' the check at the end. Whatever was already drawn stays on the page.
        On Error GoTo PrintErr

        ' A 0.1-wide pen draws hairlines in g's page unit. Every coordinate here is in that unit,
        ' and the table spans PLeft to PLeft + 182.
        myPen.Width = 0.1
        InjiTop = InjiTop + 5
        ' InjiWW1 keeps the y of this top rule so the outer verticals drawn at the end start here.
        InjiWW1 = InjiTop
        g.DrawLine(myPen, CSng(PLeft), InjiTop, CSng(PLeft + 182), InjiTop)
        InjiTop = InjiTop + 3

        FontSize = 9
        MyFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        ' W is a shared string field used as scratch for every text drawn. The title is centred
        ' over a 180-wide area: a 30-wide measurement places it at PLeft + 75.
        W = "有効壁量計算"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = PLeft + (180 - mSize.Width) / 2
        ' Each label is centred vertically on InjiTop by subtracting half its measured height.
        ' Most texts below follow the same pattern.
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)

        InjiTop = InjiTop + 3
        ' InjiWW2 marks where the centre divider at PLeft + 91 begins. The title row therefore
        ' spans the full width, while everything under it is split into X and Y halves.
        InjiWW2 = InjiTop
        g.DrawLine(myPen, CSng(PLeft), InjiTop, CSng(PLeft + 182), InjiTop)
        InjiTop = InjiTop + 3

        ' The direction captions are centred on PLeft + 45 and PLeft + 135, the middles of the two
        ' halves.
        W = "Ｘ方向"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = PLeft + 45 - (mSize.Width / 2)
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        W = "Ｙ方向"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = PLeft + 135 - (mSize.Width / 2)
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        InjiTop = InjiTop + 3
        ' InjiWW3 first marks the line between the captions and the column headings. That line is
        ' drawn once the headings are done, and the field is later reused for the line above the
        ' totals.
        InjiWW3 = InjiTop
        InjiTop = InjiTop + 3
        ' Headings are right-aligned by subtracting the measured width from the column's right
        ' edge. Each Y-half column sits 91 right of its X-half twin: 12 pairs with 103 and 21 with
        ' 112.
        W = "Ｙ座標"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = PLeft + 12 - (mSize.Width)
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        W = "Ｘ座標"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = PLeft + 103 - (mSize.Width)
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)

        W = "倍率"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 21) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 112) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        W = "壁長"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 32) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        postision = (PLeft + 123) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        W = "壁量"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 44) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        postision = (PLeft + 135) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        W = "Ｌx･Ｙ"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 61) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        W = "Ｌy･Ｘ"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 152) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        ' Ｙ and Ｘ at edges 70 and 161 get a "＿" drawn 3 higher at the same edge, which renders as
        ' a bar over the letter. The =Ｙ-Ｙs and =Ｘ-Ｘs texts in the next heading row define that
        ' barred value.
        W = "Ｙ"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 70) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        W = "Ｘ"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 161) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)


        W = "Ｌx･Ｙ"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 88) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        W = "Ｌy･Ｘ"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 179) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        ' The same bar is set over the last letter of the Ｌx･Ｙ and Ｌy･Ｘ headings ending at 88 and
        ' 179. With the small 2 added next, those become the squared barred-term columns.
        W = "＿"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 70) - mSize.Width
        jj = InjiTop - 3 - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        postision = (PLeft + 161) - mSize.Width
        jj = InjiTop - 3 - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        postision = (PLeft + 88) - mSize.Width
        jj = InjiTop - 3 - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        postision = (PLeft + 179) - mSize.Width
        jj = InjiTop - 3 - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)

        ' The 7 pt "2" is placed by its left edge at 87 and 178, just inside the end of those
        ' headings. Its bottom sits 1 below InjiTop, so it reads as a superscript.
        FontSize = 7
        MyFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        W = "2"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 87)
        jj = InjiTop + 1 - mSize.Height
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 178)
        jj = InjiTop + 1 - mSize.Height
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)

        FontSize = 9
        MyFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        ' The second heading row, 4 lower, carries units and formulas under the same right edges.
        InjiTop = InjiTop + 4
        W = "(m)"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 12) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        postision = (PLeft + 103) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)

        W = "(㎝)"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 32) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        postision = (PLeft + 122) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        W = "Ｌx(㎝)"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 47) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        W = "Ｌy(㎝)"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 138) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        ' The formula texts are left-aligned from PLeft + 62 and PLeft + 153, so they start just
        ' past the barred-coordinate edges instead of ending at one.
        W = "=Ｙ-Ｙs"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = PLeft + 62
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        W = "=Ｘ-Ｘs"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = PLeft + 153
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)

        ' This closes the header with a rule under the unit row. The rule at InjiWW3, between the
        ' captions and the headings, is drawn next.
        InjiTop = InjiTop + 3
        g.DrawLine(myPen, CSng(PLeft), InjiTop, CSng(PLeft + 182), InjiTop)
        g.DrawLine(myPen, CSng(PLeft), InjiWW3, CSng(PLeft + 182), InjiWW3)

        FontSize = 8
        MyFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        ' Rows are drawn at InjiTop + i * 3, so backing up 1.5 first puts row 1 at 1.5 below the
        ' header rule. Row 10 lands at +28.5.
        InjiTop = InjiTop - 1.5
        ' Each pass prints one X-direction wall, and a count of zero or less skips the loop.
        ' Column 0 is divided by 1000 to match the (m) heading, so 4550 prints as 4.550.
        For i = 1 To KabeMaisuDataX(MMkai)
            If MMkai = 1 Then W = Format(KabeSyuturyokuData1X(i, 0) / 1000, "0.000")
            If MMkai = 2 Then W = Format(KabeSyuturyokuData2X(i, 0) / 1000, "0.000")
            If MMkai = 3 Then W = Format(KabeSyuturyokuData3X(i, 0) / 1000, "0.000")
            ' The leading blanks are measured together with the digits. Subtracting the full width
            ' therefore still ends the text at the column edge.
            If Len(W) < 10 Then W = Space(10 - Len(W)) & W
            mSize = g.MeasureString(W, MyFont, 1000, StringF)
            postision = (PLeft + 12) - mSize.Width
            jj = InjiTop + (i * 3)
            g.DrawString(W, MyFont, Brushes.Black, postision, jj)


            ' Column 1 goes under the 倍率 heading with two decimals.
            If MMkai = 1 Then W = Format(KabeSyuturyokuData1X(i, 1), "0.00")
            If MMkai = 2 Then W = Format(KabeSyuturyokuData2X(i, 1), "0.00")
            If MMkai = 3 Then W = Format(KabeSyuturyokuData3X(i, 1), "0.00")
            If Len(W) < 10 Then W = Space(10 - Len(W)) & W
            mSize = g.MeasureString(W, MyFont, 1000, StringF)
            postision = (PLeft + 21) - mSize.Width
            jj = InjiTop + (i * 3)
            g.DrawString(W, MyFont, Brushes.Black, postision, jj)

            ' A wall whose column 7 holds 7 shows 制震 in the wall length column. Otherwise column 2
            ' is divided by 10 for the (㎝) heading, so 2500 prints as 250.00.
            If MMkai = 1 Then
                If KabeSyuturyokuData1X(i, 7) = 7 Then
                    W = "制震"
                Else
                    W = Format(KabeSyuturyokuData1X(i, 2) / 10, "0.00")
                End If
            End If
            If MMkai = 2 Then
                If KabeSyuturyokuData2X(i, 7) = 7 Then
                    W = "制震"
                Else
                    W = Format(KabeSyuturyokuData2X(i, 2) / 10, "0.00")
                End If
            End If
            If MMkai = 3 Then
                If KabeSyuturyokuData3X(i, 7) = 7 Then
                    W = "制震"
                Else
                    W = Format(KabeSyuturyokuData3X(i, 2) / 10, "0.00")
                End If
            End If

            ' This pad counts with VBStrings.LenB and has no length test, unlike the Len-guarded
            ' pads of the other columns.
            W = Space(10 - VBStrings.LenB(W)) & W
            mSize = g.MeasureString(W, MyFont, 1000, StringF)
            postision = (PLeft + 32) - mSize.Width
            jj = InjiTop + (i * 3)
            g.DrawString(W, MyFont, Brushes.Black, postision, jj)

            ' Column 3 goes under the 壁量 heading with two decimals.
            If MMkai = 1 Then W = Format(KabeSyuturyokuData1X(i, 3), "0.00")
            If MMkai = 2 Then W = Format(KabeSyuturyokuData2X(i, 3), "0.00")
            If MMkai = 3 Then W = Format(KabeSyuturyokuData3X(i, 3), "0.00")
            If Len(W) < 10 Then W = Space(10 - Len(W)) & W
            mSize = g.MeasureString(W, MyFont, 1000, StringF)
            postision = (PLeft + 44) - mSize.Width
            jj = InjiTop + (i * 3)
            g.DrawString(W, MyFont, Brushes.Black, postision, jj)

            ' Item and Item2 are reset for each row so a letter from an earlier wall never carries
            ' over.
            Item = ""
            Item2 = 0
            If MMkai = 1 Then
                ' And binds tighter than Or. A letter is therefore taken when
                ' TokusyuKabeHkeisanChk is set and column 11 exceeds 5, or, whatever the flag,
                ' when column 11 exceeds column 1. Example: with the flag off, column 11 = 3 and
                ' column 1 = 2.5, the letter index comes from column 13.
                If TokusyuKabeHkeisanChk = True And Val(KabeSyuturyokuData1X(i, 11)) > 5 Or Val(KabeSyuturyokuData1X(i, 11)) > Val(KabeSyuturyokuData1X(i, 1)) Then Item2 = Val(KabeSyuturyokuData1X(i, 13))
                W = Format(KabeSyuturyokuData1X(i, 4), "0.000")
            End If
            If MMkai = 2 Then
                If TokusyuKabeHkeisanChk = True And Val(KabeSyuturyokuData2X(i, 11)) > 5 Or Val(KabeSyuturyokuData2X(i, 11)) > Val(KabeSyuturyokuData2X(i, 1)) Then Item2 = Val(KabeSyuturyokuData2X(i, 13))
                W = Format(KabeSyuturyokuData2X(i, 4), "0.000")
            End If
            If MMkai = 3 Then
                If TokusyuKabeHkeisanChk = True And Val(KabeSyuturyokuData3X(i, 11)) > 5 Or Val(KabeSyuturyokuData3X(i, 11)) > Val(KabeSyuturyokuData3X(i, 1)) Then Item2 = Val(KabeSyuturyokuData3X(i, 13))
                W = Format(KabeSyuturyokuData3X(i, 4), "0.000")
            End If

            ' Indexes 1 to 20 become A to T, the letters named in the closing note. Any other
            ' positive index leaves Item empty, so nothing is prefixed. The same letter is later
            ' put before the squared value of the row.
            If Item2 > 0 Then
                If Item2 = 1 Then Item = "A"
                If Item2 = 2 Then Item = "B"
                If Item2 = 3 Then Item = "C"
                If Item2 = 4 Then Item = "D"
                If Item2 = 5 Then Item = "E"
                If Item2 = 6 Then Item = "F"
                If Item2 = 7 Then Item = "G"
                If Item2 = 8 Then Item = "H"
                If Item2 = 9 Then Item = "I"
                If Item2 = 10 Then Item = "J"
                If Item2 = 11 Then Item = "K"
                If Item2 = 12 Then Item = "L"
                If Item2 = 13 Then Item = "M"
                If Item2 = 14 Then Item = "N"
                If Item2 = 15 Then Item = "O"
                If Item2 = 16 Then Item = "P"
                If Item2 = 17 Then Item = "Q"
                If Item2 = 18 Then Item = "R"
                If Item2 = 19 Then Item = "S"
                If Item2 = 20 Then Item = "T"
                W = Item & W
            End If

            ' The prefixed value is padded and right-aligned like the others, so the letter sits
            ' just left of the digits at edge 61.
            If Len(W) < 10 Then W = Space(10 - Len(W)) & W
            mSize = g.MeasureString(W, MyFont, 1000, StringF)
            postision = (PLeft + 61) - mSize.Width
            jj = InjiTop + (i * 3)
            g.DrawString(W, MyFont, Brushes.Black, postision, jj)

            ' Column 5 fills the barred-coordinate column, in thousandths like the coordinate
            ' column.
            If MMkai = 1 Then W = Format(KabeSyuturyokuData1X(i, 5) / 1000, "0.000")
            If MMkai = 2 Then W = Format(KabeSyuturyokuData2X(i, 5) / 1000, "0.000")
            If MMkai = 3 Then W = Format(KabeSyuturyokuData3X(i, 5) / 1000, "0.000")
            If Len(W) < 10 Then W = Space(10 - Len(W)) & W
            mSize = g.MeasureString(W, MyFont, 1000, StringF)
            postision = (PLeft + 73) - mSize.Width
            jj = InjiTop + (i * 3)
            g.DrawString(W, MyFont, Brushes.Black, postision, jj)

            ' Column 6 is divided by 1,000,000 for the squared column, so 12,345,678 prints as
            ' 12.346. Its pad is 15 and its edge of PLeft + 90.5 stays just left of the divider at
            ' 91.
            If MMkai = 1 Then W = Format(KabeSyuturyokuData1X(i, 6) / 1000000, "0.000")
            If MMkai = 2 Then W = Format(KabeSyuturyokuData2X(i, 6) / 1000000, "0.000")
            If MMkai = 3 Then W = Format(KabeSyuturyokuData3X(i, 6) / 1000000, "0.000")
            If Item2 > 0 Then W = Item & W
            If Len(W) < 15 Then W = Space(15 - Len(W)) & W
            mSize = g.MeasureString(W, MyFont, 1000, StringF)
            postision = (PLeft + 90.5) - mSize.Width
            jj = InjiTop + (i * 3)
            g.DrawString(W, MyFont, Brushes.Black, postision, jj)
            ' At most 70 rows are printed per direction. The space reserved after both loops
            ' relies on this cap.
            If i = 70 Then Exit For
        Next
        ' The Y-direction loop repeats the X one column for column, 91 further right. It uses the
        ' same row positions, so X and Y walls with the same index share a line.
        For i = 1 To KabeMaisuDataY(MMkai)
            If MMkai = 1 Then W = Format(KabeSyuturyokuData1Y(i, 0) / 1000, "0.000")
            If MMkai = 2 Then W = Format(KabeSyuturyokuData2Y(i, 0) / 1000, "0.000")
            If MMkai = 3 Then W = Format(KabeSyuturyokuData3Y(i, 0) / 1000, "0.000")
            If Len(W) < 10 Then W = Space(10 - Len(W)) & W
            mSize = g.MeasureString(W, MyFont, 1000, StringF)
            postision = (PLeft + 103) - mSize.Width
            jj = InjiTop + (i * 3)
            g.DrawString(W, MyFont, Brushes.Black, postision, jj)

            If MMkai = 1 Then W = Format(KabeSyuturyokuData1Y(i, 1), "0.00")
            If MMkai = 2 Then W = Format(KabeSyuturyokuData2Y(i, 1), "0.00")
            If MMkai = 3 Then W = Format(KabeSyuturyokuData3Y(i, 1), "0.00")
            If Len(W) < 10 Then W = Space(10 - Len(W)) & W
            mSize = g.MeasureString(W, MyFont, 1000, StringF)
            postision = (PLeft + 112) - mSize.Width
            jj = InjiTop + (i * 3)
            g.DrawString(W, MyFont, Brushes.Black, postision, jj)
            ' Same 制震 substitution as the X half, taken from the Y arrays of the floor.
            If MMkai = 1 Then
                If KabeSyuturyokuData1Y(i, 7) = 7 Then
                    W = "制震"
                Else
                    W = Format(KabeSyuturyokuData1Y(i, 2) / 10, "0.00")
                End If
            End If
            If MMkai = 2 Then
                If KabeSyuturyokuData2Y(i, 7) = 7 Then
                    W = "制震"
                Else
                    W = Format(KabeSyuturyokuData2Y(i, 2) / 10, "0.00")
                End If
            End If
            If MMkai = 3 Then
                If KabeSyuturyokuData3Y(i, 7) = 7 Then
                    W = "制震"
                Else
                    W = Format(KabeSyuturyokuData3Y(i, 2) / 10, "0.00")
                End If
            End If

            W = Space(10 - VBStrings.LenB(W)) & W
            mSize = g.MeasureString(W, MyFont, 1000, StringF)
            postision = (PLeft + 123) - mSize.Width
            jj = InjiTop + (i * 3)
            g.DrawString(W, MyFont, Brushes.Black, postision, jj)

            If MMkai = 1 Then W = Format(KabeSyuturyokuData1Y(i, 3), "0.00")
            If MMkai = 2 Then W = Format(KabeSyuturyokuData2Y(i, 3), "0.00")
            If MMkai = 3 Then W = Format(KabeSyuturyokuData3Y(i, 3), "0.00")
            If Len(W) < 10 Then W = Space(10 - Len(W)) & W
            mSize = g.MeasureString(W, MyFont, 1000, StringF)
            postision = (PLeft + 135) - mSize.Width
            jj = InjiTop + (i * 3)
            g.DrawString(W, MyFont, Brushes.Black, postision, jj)

            Item = ""
            Item2 = 0
            If MMkai = 1 Then
                ' Same precedence as the X half: (flag And column 11 > 5) Or column 11 > column 1.
                If TokusyuKabeHkeisanChk = True And Val(KabeSyuturyokuData1Y(i, 11)) > 5 Or Val(KabeSyuturyokuData1Y(i, 11)) > Val(KabeSyuturyokuData1Y(i, 1)) Then Item2 = Val(KabeSyuturyokuData1Y(i, 13))
                W = Format(KabeSyuturyokuData1Y(i, 4), "0.000")
            End If
            If MMkai = 2 Then
                If TokusyuKabeHkeisanChk = True And Val(KabeSyuturyokuData2Y(i, 11)) > 5 Or Val(KabeSyuturyokuData2Y(i, 11)) > Val(KabeSyuturyokuData2Y(i, 1)) Then Item2 = Val(KabeSyuturyokuData2Y(i, 13))
                W = Format(KabeSyuturyokuData2Y(i, 4), "0.000")
            End If
            If MMkai = 3 Then
                If TokusyuKabeHkeisanChk = True And Val(KabeSyuturyokuData3Y(i, 11)) > 5 Or Val(KabeSyuturyokuData3Y(i, 11)) > Val(KabeSyuturyokuData3Y(i, 1)) Then Item2 = Val(KabeSyuturyokuData3Y(i, 13))
                W = Format(KabeSyuturyokuData3Y(i, 4), "0.000")
            End If

            If Item2 > 0 Then
                If Item2 = 1 Then Item = "A"
                If Item2 = 2 Then Item = "B"
                If Item2 = 3 Then Item = "C"
                If Item2 = 4 Then Item = "D"
                If Item2 = 5 Then Item = "E"
                If Item2 = 6 Then Item = "F"
                If Item2 = 7 Then Item = "G"
                If Item2 = 8 Then Item = "H"
                If Item2 = 9 Then Item = "I"
                If Item2 = 10 Then Item = "J"
                If Item2 = 11 Then Item = "K"
                If Item2 = 12 Then Item = "L"
                If Item2 = 13 Then Item = "M"
                If Item2 = 14 Then Item = "N"
                If Item2 = 15 Then Item = "O"
                If Item2 = 16 Then Item = "P"
                If Item2 = 17 Then Item = "Q"
                If Item2 = 18 Then Item = "R"
                If Item2 = 19 Then Item = "S"
                If Item2 = 20 Then Item = "T"
                W = Item & W
            End If

            If Len(W) < 10 Then W = Space(10 - Len(W)) & W
            mSize = g.MeasureString(W, MyFont, 1000, StringF)
            postision = (PLeft + 152) - mSize.Width
            jj = InjiTop + (i * 3)
            g.DrawString(W, MyFont, Brushes.Black, postision, jj)

            If MMkai = 1 Then W = Format(KabeSyuturyokuData1Y(i, 5) / 1000, "0.000")
            If MMkai = 2 Then W = Format(KabeSyuturyokuData2Y(i, 5) / 1000, "0.000")
            If MMkai = 3 Then W = Format(KabeSyuturyokuData3Y(i, 5) / 1000, "0.000")
            If Len(W) < 10 Then W = Space(10 - Len(W)) & W
            mSize = g.MeasureString(W, MyFont, 1000, StringF)
            postision = (PLeft + 164) - mSize.Width
            jj = InjiTop + (i * 3)
            g.DrawString(W, MyFont, Brushes.Black, postision, jj)

            ' Shares Item with the barred-term column of this row, so both values carry the same
            ' letter.
            If MMkai = 1 Then W = Format(KabeSyuturyokuData1Y(i, 6) / 1000000, "0.000")
            If MMkai = 2 Then W = Format(KabeSyuturyokuData2Y(i, 6) / 1000000, "0.000")
            If MMkai = 3 Then W = Format(KabeSyuturyokuData3Y(i, 6) / 1000000, "0.000")
            If Item2 > 0 Then W = Item & W
            If Len(W) < 15 Then W = Space(15 - Len(W)) & W
            mSize = g.MeasureString(W, MyFont, 1000, StringF)
            postision = (PLeft + 181.5) - mSize.Width
            jj = InjiTop + (i * 3)
            g.DrawString(W, MyFont, Brushes.Black, postision, jj)
            If i = 70 Then Exit For
        Next

        ' This moves InjiTop below the longer list by 5 + rows * 3. A capped list takes 5 + 70 * 3
        ' = 215, and 12 X walls with 15 Y walls give 5 + 45 = 50. InjiWW3 takes that y and becomes
        ' the rule above the totals.
        If KabeMaisuDataX(MMkai) >= 70 Or KabeMaisuDataY(MMkai) >= 70 Then
            InjiTop = InjiTop + 215
            InjiWW3 = InjiTop
        Else

            If KabeMaisuDataX(MMkai) < KabeMaisuDataY(MMkai) Then
                i = KabeMaisuDataY(MMkai)
            Else
                i = KabeMaisuDataX(MMkai)
            End If
            InjiTop = InjiTop + 5 + (i * 3)
            InjiWW3 = InjiTop
        End If

        FontSize = 9
        MyFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        InjiTop = InjiTop + 3
        ' 合計 labels each half. The Σ headings below share right edges with the row columns and
        ' reuse the bar and superscript for the squared column.
        W = "合計"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = PLeft + 5
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)

        postision = PLeft + 96
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)


        W = "∑Ｌx"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 42) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        W = "∑(Ｌx･Ｙ)"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 63) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        W = "∑Ｌy"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 132) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        W = "∑(Ｌy･Ｘ)"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 153) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        W = "∑(Ｌx･Ｙ )"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 90) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        W = "∑(Ｌy･Ｘ )"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 180) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        W = "＿"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 87) - mSize.Width
        jj = InjiTop - 3 - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)

        postision = (PLeft + 177) - mSize.Width
        jj = InjiTop - 3 - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)

        FontSize = 7
        MyFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        ' Unlike the header superscripts, these 2s are right-aligned at 88 and 178.
        W = "2"
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 88) - mSize.Width
        jj = InjiTop + 1 - mSize.Height
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        postision = (PLeft + 178) - mSize.Width
        jj = InjiTop + 1 - mSize.Height
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)

        FontSize = 9
        MyFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        InjiTop = InjiTop + 4
        ' The wall totals are printed as they are, Σ(L·y) divided by 1000 to the rows' unit and the
        ' last total in each half divided by 1,000,000, as in the rows.
        W = Format(SumKabeRyoX(MMkai), "0.00")
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 44) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)

        W = Format(SumKabeKryoriX(MMkai) / 1000, "0.000")
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 62) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)

        W = Format(SumKabeNejiriX(MMkai) / 1000000, "0.000")
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 90) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)

        W = Format(SumKabeRyoY(MMkai), "0.00")
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 134) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        W = Format(SumKabeKryoriY(MMkai) / 1000, "0.000")
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 152) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)

        W = Format(SumKabeNejiriY(MMkai) / 1000000, "0.000")
        mSize = g.MeasureString(W, MyFont, 1000, StringF)
        postision = (PLeft + 180) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)

        ' An extra line, labelled 水平抵抗力用, appears only when SumKabeRyoX1 or SumKabeRyoY1 exceeds
        ' the plain sum of its direction. A half whose sum is not larger stays blank on that line.
        If SumKabeRyoX1(MMkai) > SumKabeRyoX(MMkai) Or SumKabeRyoY1(MMkai) > SumKabeRyoY(MMkai) Then
            InjiTop = InjiTop + 4

            If SumKabeRyoX1(MMkai) > SumKabeRyoX(MMkai) Then
                W = "水平抵抗力用"
                mSize = g.MeasureString(W, MyFont, 1000, StringF)
                postision = (PLeft + 5)
                jj = InjiTop - mSize.Height / 2
                g.DrawString(W, MyFont, Brushes.Black, postision, jj)

                ' The width is measured before ")" is appended, so the digits end at the same edge
                ' as the total above and the parenthesis hangs past it.
                W = "(" & Format(SumKabeRyoX1(MMkai), "0.00")
                mSize = g.MeasureString(W, MyFont, 1000, StringF)
                postision = (PLeft + 44) - mSize.Width
                jj = InjiTop - mSize.Height / 2
                W = "(" & Format(SumKabeRyoX1(MMkai), "0.00") & ")"
                g.DrawString(W, MyFont, Brushes.Black, postision, jj)
            End If

            ' Same rule for the Y half, at edges 96 and 134.
            If SumKabeRyoY1(MMkai) > SumKabeRyoY(MMkai) Then
                W = "水平抵抗力用"
                mSize = g.MeasureString(W, MyFont, 1000, StringF)
                postision = (PLeft + 96)
                jj = InjiTop - mSize.Height / 2
                g.DrawString(W, MyFont, Brushes.Black, postision, jj)

                W = "(" & Format(SumKabeRyoY1(MMkai), "0.00")
                mSize = g.MeasureString(W, MyFont, 1000, StringF)
                postision = (PLeft + 134) - mSize.Width
                jj = InjiTop - mSize.Height / 2
                W = "(" & Format(SumKabeRyoY1(MMkai), "0.00") & ")"
                g.DrawString(W, MyFont, Brushes.Black, postision, jj)

            End If

        End If
        ' Bairitu50upChk is indexed MMkai - 1. The bracketed totals and the closing note print
        ' only when TokusyuKabeHkeisanChk is set as well.
        If MMkai = 1 And TokusyuKabeHkeisanChk = True And Bairitu50upChk(0) = True Then GoTo TENBO_KOTO
        If MMkai = 2 And TokusyuKabeHkeisanChk = True And Bairitu50upChk(1) = True Then GoTo TENBO_KOTO
        If MMkai = 3 And TokusyuKabeHkeisanChk = True And Bairitu50upChk(2) = True Then GoTo TENBO_KOTO
        GoTo TENBO_NAKUTEMO
' The bracketed totals go 4 lower, each half only when SumKabeRyo50upX or SumKabeRyo50upY exceeds
' its plain sum. The "]" overhangs in the same way as the parenthesis above.
TENBO_KOTO:
        InjiTop = InjiTop + 4
        If SumKabeRyo50upX(MMkai) > SumKabeRyoX(MMkai) Then
            W = "[" & Format(SumKabeRyo50upX(MMkai), "0.00")
            mSize = g.MeasureString(W, MyFont, 1000, StringF)
            postision = (PLeft + 44) - mSize.Width
            jj = InjiTop - mSize.Height / 2
            W = W & "]"
            g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        End If
        If SumKabeRyo50upY(MMkai) > SumKabeRyoY(MMkai) Then
            W = "[" & Format(SumKabeRyo50upY(MMkai), "0.00")
            mSize = g.MeasureString(W, MyFont, 1000, StringF)
            postision = (PLeft + 134) - mSize.Width
            jj = InjiTop - mSize.Height / 2
            W = W & "]"
            g.DrawString(W, MyFont, Brushes.Black, postision, jj)
        End If
TENBO_NAKUTEMO:

        ' The frame closes 3 below the last printed line. Int drops the fraction of each
        ' coordinate, so a y of 187.6 is drawn at 187.
        InjiTop = InjiTop + 3
        LineUtiA(1) = Int(PLeft)
        LineUtiA(2) = Int(InjiTop)
        LineUtiA(3) = Int(PLeft + 182)
        LineUtiA(4) = Int(InjiTop)
        g.DrawLine(myPen, LineUtiA(1), LineUtiA(2), LineUtiA(3), LineUtiA(4))
        LineUtiA(1) = Int(PLeft)
        LineUtiA(2) = Int(InjiWW1)
        LineUtiA(3) = Int(PLeft)
        LineUtiA(4) = Int(InjiTop)
        g.DrawLine(myPen, LineUtiA(1), LineUtiA(2), LineUtiA(3), LineUtiA(4))
        LineUtiA(1) = Int(PLeft + 182)
        LineUtiA(2) = Int(InjiWW1)
        LineUtiA(3) = Int(PLeft + 182)
        LineUtiA(4) = Int(InjiTop)
        g.DrawLine(myPen, LineUtiA(1), LineUtiA(2), LineUtiA(3), LineUtiA(4))
        ' The divider at PLeft + 91 starts at InjiWW2, keeping the title row whole. The rule at
        ' InjiWW3 now separates the rows from the totals.
        LineUtiA(1) = Int(PLeft + 91)
        LineUtiA(2) = Int(InjiWW2)
        LineUtiA(3) = Int(PLeft + 91)
        LineUtiA(4) = Int(InjiTop)
        g.DrawLine(myPen, LineUtiA(1), LineUtiA(2), LineUtiA(3), LineUtiA(4))
        LineUtiA(1) = Int(PLeft)
        LineUtiA(2) = Int(InjiWW3)
        LineUtiA(3) = Int(PLeft + 182)
        LineUtiA(4) = Int(InjiWW3)
        g.DrawLine(myPen, LineUtiA(1), LineUtiA(2), LineUtiA(3), LineUtiA(4))
        ' This repeats the test made before the bracketed totals, so the note under the frame
        ' appears exactly when those totals could be printed.
        If MMkai = 1 And TokusyuKabeHkeisanChk = True And Bairitu50upChk(0) = True Then GoTo TENBO_KOTO2
        If MMkai = 2 And TokusyuKabeHkeisanChk = True And Bairitu50upChk(1) = True Then GoTo TENBO_KOTO2
        If MMkai = 3 And TokusyuKabeHkeisanChk = True And Bairitu50upChk(2) = True Then GoTo TENBO_KOTO2
        GoTo TENBO_NAKUTEMO2
TENBO_KOTO2:
        InjiTop = InjiTop + 3
        ' A PTypeChk of 1 or either of two other fixed values selects the wording about special
        ' wall multipliers above 5. Any other value selects the N-value multiplier wording. Both
        ' versions say the bracketed amounts and the A–T values are used for the eccentricity
        ' ratio.
        If PTypeChk = 1 Or PTypeChk = 2789100 Or PTypeChk = 1986250000 Then
            W = "[]付壁量及びA～T付数値は、特殊壁倍率>5を採用し偏心率を算定する"
        Else
            W = "[]付壁量及びA～T付数値は、Ｎ値用壁倍率を採用し偏心率を算定する"
        End If
        ' A 3000-wide layout keeps the sentence on one line, and it is right-aligned at PLeft +
        ' 180.
        mSize = g.MeasureString(W, MyFont, 3000, StringF)
        postision = (PLeft + 180) - mSize.Width
        jj = InjiTop - mSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, postision, jj)


TENBO_NAKUTEMO2:

        ' For PTypeChk other than 1, the startup folder is checked for Ka5HspCk2.exe, then
        ' Ka5HspCk3.exe, then Ka5HspCk1.exe. Only the first file found matters, and the method
        ' returns if a process of that name is running.
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Then
                For Each p In Process.GetProcesses
                    If p.ProcessName = "Ka5HspCk2" Then Exit Sub
                Next
            ElseIf Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                For Each p In Process.GetProcesses
                    If p.ProcessName = "Ka5HspCk3" Then Exit Sub
                Next
            ElseIf Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Then
                For Each p In Process.GetProcesses
                    If p.ProcessName = "Ka5HspCk1" Then Exit Sub
                Next
            Else
                ' With none of those files present, a setting is read by GetSetting with the
                ' RG1REED–RG3REED keys, Base64-decoded and read as UTF-8. The method returns only
                ' if the first 5 characters match abcKbPw or RbcKbPw and the last 3 match abdKbPw,
                ' RbdKbPw or abeKbPw.
                W = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If W <> "" Then
                    Dim Buffer As Byte()
                    Buffer = Convert.FromBase64String(W)
                    W = Encoding.UTF8.GetString(Buffer)
                    If Strings.Left(W, 5) = abcKbPw Or Strings.Left(W, 5) = RbcKbPw Then
                        If Strings.Right(W, 3) = abdKbPw Or Strings.Right(W, 3) = RbdKbPw Or Strings.Right(W, 3) = abeKbPw Then
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Reached when no test returns early. The table is already drawn when the form closes.
            Me.Close()
        End If
        ' Exits before the handler so a normal run never reaches PrintErr.
        Exit Sub

PrintErr:
        ' Stamps "Print Error" in 72 pt bold silver, centred on x = 105 with its middle at PTop +
        ' 140, over whatever was drawn before the error.
        FontSize = 72
        MyFont = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
        W = "Print Error"
        mSize = g.MeasureString(W, MyFont, 5000, StringF)
        postision = 105 - (mSize.Width / 2)
        jj = PTop + 140 - (mSize.Height / 2)
        g.DrawString(W, MyFont, Brushes.Silver, postision, jj)
    End Sub

End Class
