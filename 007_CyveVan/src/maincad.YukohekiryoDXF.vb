' Writes the effective wall quantity report to the DXF file open as fileNO, as a sequence of TEXT
' entities laid out on an 18000-unit-wide sheet. A shared vertical cursor, dInjiTop, drives the
' layout and only moves downward. The sheet is built in order: a title, column headers, one row
' per wall with X-direction walls in the left half and Y-direction walls in the right half, a
' totals row, and an optional note. A second table then compares required and effective wall
' quantities and gives their ratio to JisinjiKabeRyo. Each text's group codes are written between
' DXF_Hakidasi1 and DXF_Hakidasi2, and the rules between blocks come from DXF_Hakidasi3 and
' DXF_Hakidasi5.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in one pass with no return value. It reads the per-set wall arrays, counts and totals
    ''' without changing them, and changes the shared fields dInjiTop, dInjiWW1, dInjiWW2, dMojiH
    ''' and MM. fileNO must already be open for output, because every PrintLine writes to it.
    ''' </summary>
    Private Sub YukohekiryoDXF()
        ' i is reused: it is the row counter in both wall loops, and afterwards it holds the
        ' larger of the two wall counts to size the cursor step.
        Dim i As Integer
        Dim moji As String = ""
        Dim moji2 As String = ""
        ' moji3 holds the mark number read from column 13 of a wall row, and moji2 holds the
        ' letter that number maps to.
        Dim moji3 As Integer
        ' Any runtime error jumps to DXFError at the very end, which just leaves the sub. Entities
        ' already printed stay in the file, and the caller gets no signal that the report stopped
        ' early.
        On Error GoTo DXFError

        ' MM picks which numbered array set (1, 2 or 3) and which element of the per-set arrays is
        ' printed. Every If MM = n below handles only 1, 2 and 3, so any other value leaves moji
        ' holding whatever it held before.
        MM = MMKai

        ' Leaves a 300-unit gap above the title block. dInjiWW1 records the block's top edge and
        ' is not read again inside this method.
        dInjiTop = dInjiTop - 300
        dInjiWW1 = dInjiTop
        ' The cursor is lowered by dKaigyo1 after each rule, so the text baseline sits one line
        ' step below the frame line drawn at the previous cursor position.
        DXF_Hakidasi3() '図面枠描画
        dInjiTop = dInjiTop - dKaigyo1
        DXF_Hakidasi1()

        moji = "有効壁量計算"
        ' DXF group codes are written as code/value line pairs: 10 is the insertion x, 20 the
        ' insertion y, 40 the text height and 1 the string itself. The lines from DXF_Hakidasi1
        ' and DXF_Hakidasi2 surround these pairs for every text in this method.
        PrintLine(fileNO, " 10")
        ' Centres the title across the 18000 width. For DxfCADType 1 each character counts as
        ' dMojiH wide; for other types the width is scaled by dMojiP. Example: the 6-character
        ' title at dMojiH 250 lands (18000 − 1500) / 2 = 8250 right of dInjiLeft. Len counts
        ' characters, so each full-width character counts as one.
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + (18000 - (Len(moji) * dMojiH)) / 2)
        Else
            PrintLine(fileNO, dInjiLeft + ((18000 - (Len(moji) * dMojiH * dMojiP)) / 2))
        End If

        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        ' dInjiWW2 marks the top of the direction header row, and like dInjiWW1 it is only set
        ' here.
        dInjiTop = dInjiTop - dKaigyo2
        dInjiWW2 = dInjiTop
        DXF_Hakidasi3() '図面枠描画
        dInjiTop = dInjiTop - dKaigyo1
        DXF_Hakidasi1()
        moji = "Ｘ方向"
        PrintLine(fileNO, " 10")
        ' 4500 and 13500 are the centres of the X (left) and Y (right) halves. The type-1 branch
        ' subtracts the full estimated label width while the other branch subtracts half, so the
        ' same label lands at different x depending on DxfCADType.
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 4500 - Len(moji) * dMojiH)
        Else
            PrintLine(fileNO, dInjiLeft + 4500 - ((Len(moji) * dMojiH * dMojiP) / 2))
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        moji = "Ｙ方向"
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 13500 - Len(moji) * dMojiH)
        Else
            PrintLine(fileNO, dInjiLeft + 13500 - ((Len(moji) * dMojiH * dMojiP) / 2))
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()

        ' Each header band follows the same pattern: drop by dKaigyo2, draw a rule, drop by
        ' dKaigyo1, then write the texts on that baseline.
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3() '図面枠描画
        dInjiTop = dInjiTop - dKaigyo1
        DXF_Hakidasi1()
        ' Column header row. Each left-half x has a right-half twin 9000 further right (300→9400,
        ' 1400→10400, 2400→11400, 3300→12300, 4700→13700), so the X and Y tables mirror each
        ' other.
        moji = "Ｙ座標"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        moji = "Ｘ座標"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 9400)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        ' The same label is printed twice, once per half, reusing moji between the two entities.
        moji = "倍率"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 1400)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 10400)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        moji = "壁長"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 2400)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 11400)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        moji = "壁量"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 3300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 12300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()

        ' Product-column headers: "Ｌx･Ｙ" heads the X table at 4700 and "Ｌy･Ｘ" heads the Y table at
        ' 13700, which the data column 4 values are printed under.
        moji = "Ｌx･Ｙ"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 4700)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()

        moji = "Ｌy･Ｘ"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 13700)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        ' Single-letter distance headers ("Ｙ" for the X table, "Ｘ" for the Y table) sit at the
        ' same x as the overbars below. The second pair of product labels at 7500 and 16500 heads
        ' the column 6 values.
        moji = "Ｙ"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 6200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        moji = "Ｘ"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        moji = "Ｌx･Ｙ"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 7500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        moji = "Ｌy･Ｘ"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 16500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()

        ' "＿" is drawn 300 above the header baseline at the same x as the single-letter header, so
        ' it sits over that letter as a bar.
        moji = "＿"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 6200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop + 300)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        ' The leading full-width space and two half-width spaces push the bar right, so it lands
        ' over the end of the "Ｌx･Ｙ" label at 7500 rather than its start.
        moji = "　  ＿"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 7500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop + 300)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        moji = "＿"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop + 300)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        moji = "　  ＿"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 16500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop + 300)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()

        ' Superscript "2" for the product header. It is written without DXF_Hakidasi1, so its
        ' entity header is spelled out inline: type TEXT, layer (code 8) "12", colour (code 62) 1.
        ' It uses a fixed height of 150 and is raised 150 above the baseline. Its x depends on
        ' DxfCADType because the two branches place the preceding label differently.
        moji = "2"
        PrintLine(fileNO, "TEXT")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "12")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 8250)
        Else
            PrintLine(fileNO, dInjiLeft + 8100)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop + 150)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, 150)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()

        ' The same superscript for the Y table, offset 9000 from the X table's one in both
        ' CAD-type branches (8250→17250, 8100→17100).
        PrintLine(fileNO, "TEXT")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "12")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 17250)
        Else
            PrintLine(fileNO, dInjiLeft + 17100)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop + 150)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, 150)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()

        ' The units row sits one dKaigyo3 below the header row, which is the same step the data
        ' rows use.
        dInjiTop = dInjiTop - dKaigyo3
        DXF_Hakidasi1()
        moji = "(m)"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        moji = "(m)"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 9400)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        moji = "(㎝)"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 2400)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        moji = "(㎝)"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 11400)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        ' The wall quantity column (3300 and 12300) is labelled with its length symbol and unit
        ' here, and the 壁量 header above it supplies the name.
        moji = "Ｌx(㎝)"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 3300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        moji = "Ｌy(㎝)"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 12300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        ' The distance column is annotated as the coordinate minus a reference value, in each
        ' half.
        moji = "=Ｙ-Ｙs"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 6000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        moji = "=Ｘ-Ｘs"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()

        ' Closes the header band with a rule before the data rows.
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3() '図面枠描画

        ' Data rows use height 200 and start 150 lower. Row i is placed at dInjiTop − i × dKaigyo3
        ' and the cursor is not moved inside the loops, so rows stack by index; with dKaigyo3 =
        ' 400, row 3 sits 1200 below the start.
        dMojiH = 200
        dInjiTop = dInjiTop - 150
        ' One row per X-direction wall, with 1-based rows; a count of 0 skips the loop. Printed
        ' columns: 0 is divided by 1000 under "(m)", 1 is the multiplier, 2 is divided by 10 under
        ' "(㎝)", 3 is the wall quantity, 4 is the product, 5 is divided by 1000 and 6 by
        ' 1,000,000.
        For i = 1 To KabeMaisuDataX(MM)
            If MM = 1 Then moji = Format(KabeSyuturyokuData1X(i, 0) / 1000, "0.000")
            If MM = 2 Then moji = Format(KabeSyuturyokuData2X(i, 0) / 1000, "0.000")
            If MM = 3 Then moji = Format(KabeSyuturyokuData3X(i, 0) / 1000, "0.000")
            ' Right-aligns by left-padding to a fixed character count. Example: 1234 / 1000
            ' formats as "1.234" (5 characters) and gets 2 spaces to reach 7. Strings already at
            ' or beyond the width are left as they are.
            If Len(moji) < 7 Then
                moji = Space(7 - Len(moji)) & moji
            End If
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 100)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (i * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, moji)
            DXF_Hakidasi2()
            ' The multiplier column is printed without padding, so it aligns on its left edge.
            If MM = 1 Then moji = Format(KabeSyuturyokuData1X(i, 1), "0.00")
            If MM = 2 Then moji = Format(KabeSyuturyokuData2X(i, 1), "0.00")
            If MM = 3 Then moji = Format(KabeSyuturyokuData3X(i, 1), "0.00")
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 1400)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (i * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, moji)
            DXF_Hakidasi2()

            ' The length value is divided by 10 before formatting to two decimals and padded to 6
            ' characters. Example: 910 becomes "91.00" (5 characters) plus 1 space.
            If MM = 1 Then moji = Format(KabeSyuturyokuData1X(i, 2) / 10, "0.00")
            If MM = 2 Then moji = Format(KabeSyuturyokuData2X(i, 2) / 10, "0.00")
            If MM = 3 Then moji = Format(KabeSyuturyokuData3X(i, 2) / 10, "0.00")

            If Len(moji) < 6 Then
                moji = Space(6 - Len(moji)) & moji
            End If
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 2200)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (i * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, moji)
            DXF_Hakidasi2()
            If MM = 1 Then moji = Format(KabeSyuturyokuData1X(i, 3), "0.00")
            If MM = 2 Then moji = Format(KabeSyuturyokuData2X(i, 3), "0.00")
            If MM = 3 Then moji = Format(KabeSyuturyokuData3X(i, 3), "0.00")
            If Len(moji) < 7 Then
                moji = Space(7 - Len(moji)) & moji
            End If
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 3200)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (i * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, moji)
            DXF_Hakidasi2()

            ' Resets the mark so a letter from the previous wall does not carry over to a wall
            ' that has none.
            moji2 = ""
            moji3 = 0
            If MM = 1 Then
                ' In VB, And binds tighter than Or. A mark is therefore read from column 13 when
                ' either the flag is set and column 11 exceeds 5, or column 11 exceeds column 1
                ' whether or not the flag is set. Val reads the cells as numbers.
                If TokusyuKabeHkeisanChk = True And Val(KabeSyuturyokuData1X(i, 11)) > 5 Or Val(KabeSyuturyokuData1X(i, 11)) > Val(KabeSyuturyokuData1X(i, 1)) Then moji3 = Val(KabeSyuturyokuData1X(i, 13))
                moji = Format(KabeSyuturyokuData1X(i, 4), "0.000")
            End If
            If MM = 2 Then
                If TokusyuKabeHkeisanChk = True And Val(KabeSyuturyokuData2X(i, 11)) > 5 Or Val(KabeSyuturyokuData2X(i, 11)) > Val(KabeSyuturyokuData2X(i, 1)) Then moji3 = Val(KabeSyuturyokuData2X(i, 13))
                moji = Format(KabeSyuturyokuData2X(i, 4), "0.000")
            End If
            If MM = 3 Then
                If TokusyuKabeHkeisanChk = True And Val(KabeSyuturyokuData3X(i, 11)) > 5 Or Val(KabeSyuturyokuData3X(i, 11)) > Val(KabeSyuturyokuData3X(i, 1)) Then moji3 = Val(KabeSyuturyokuData3X(i, 13))
                moji = Format(KabeSyuturyokuData3X(i, 4), "0.000")
            End If
            ' Maps mark numbers 1 through 20 to the letters A through T. Any other positive value
            ' leaves moji2 empty, so the value prints without a prefix.
            If moji3 > 0 Then
                If moji3 = 1 Then moji2 = "A"
                If moji3 = 2 Then moji2 = "B"
                If moji3 = 3 Then moji2 = "C"
                If moji3 = 4 Then moji2 = "D"
                If moji3 = 5 Then moji2 = "E"
                If moji3 = 6 Then moji2 = "F"
                If moji3 = 7 Then moji2 = "G"
                If moji3 = 8 Then moji2 = "H"
                If moji3 = 9 Then moji2 = "I"
                If moji3 = 10 Then moji2 = "J"
                If moji3 = 11 Then moji2 = "K"
                If moji3 = 12 Then moji2 = "L"
                If moji3 = 13 Then moji2 = "M"
                If moji3 = 14 Then moji2 = "N"
                If moji3 = 15 Then moji2 = "O"
                If moji3 = 16 Then moji2 = "P"
                If moji3 = 17 Then moji2 = "Q"
                If moji3 = 18 Then moji2 = "R"
                If moji3 = 19 Then moji2 = "S"
                If moji3 = 20 Then moji2 = "T"
                moji = moji2 & moji
            End If
            ' Pads after any prefix is added, so marked and unmarked values share a right edge.
            ' Example: "12.345" gets 6 spaces, while "A12.345" gets 5.
            If Len(moji) < 12 Then
                moji = Space(12 - Len(moji)) & moji
            End If
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 4400)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (i * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, moji)
            DXF_Hakidasi2()
            ' Column 5 is divided by 1000 and padded to 7, under the distance header.
            If MM = 1 Then moji = Format(KabeSyuturyokuData1X(i, 5) / 1000, "0.000")
            If MM = 2 Then moji = Format(KabeSyuturyokuData2X(i, 5) / 1000, "0.000")
            If MM = 3 Then moji = Format(KabeSyuturyokuData3X(i, 5) / 1000, "0.000")
            If Len(moji) < 7 Then
                moji = Space(7 - Len(moji)) & moji
            End If
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 6100)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (i * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, moji)
            DXF_Hakidasi2()
            ' Column 6 is scaled by 1,000,000. It receives the same letter as column 4 because
            ' moji2 and moji3 still hold this row's mark.
            If MM = 1 Then moji = Format(KabeSyuturyokuData1X(i, 6) / 1000000, "0.000")
            If MM = 2 Then moji = Format(KabeSyuturyokuData2X(i, 6) / 1000000, "0.000")
            If MM = 3 Then moji = Format(KabeSyuturyokuData3X(i, 6) / 1000000, "0.000")
            If moji3 > 0 Then moji = moji2 & moji
            If Len(moji) < 12 Then
                moji = Space(12 - Len(moji)) & moji
            End If
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 7400)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (i * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, moji)
            DXF_Hakidasi2()
        Next i

        ' Same layout for Y-direction walls, shifted about 9000 to the right. Row i of the Y table
        ' shares a baseline with row i of the X table, so the two lists run side by side.
        For i = 1 To KabeMaisuDataY(MM)
            If MM = 1 Then moji = Format(KabeSyuturyokuData1Y(i, 0) / 1000, "0.000")
            If MM = 2 Then moji = Format(KabeSyuturyokuData2Y(i, 0) / 1000, "0.000")
            If MM = 3 Then moji = Format(KabeSyuturyokuData3Y(i, 0) / 1000, "0.000")
            If Len(moji) < 7 Then
                moji = Space(7 - Len(moji)) & moji
            End If
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 9200)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (i * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, moji)
            DXF_Hakidasi2()
            If MM = 1 Then moji = Format(KabeSyuturyokuData1Y(i, 1), "0.00")
            If MM = 2 Then moji = Format(KabeSyuturyokuData2Y(i, 1), "0.00")
            If MM = 3 Then moji = Format(KabeSyuturyokuData3Y(i, 1), "0.00")
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 10400)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (i * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, moji)
            DXF_Hakidasi2()

            If MM = 1 Then moji = Format(KabeSyuturyokuData1Y(i, 2) / 10, "0.00")
            If MM = 2 Then moji = Format(KabeSyuturyokuData2Y(i, 2) / 10, "0.00")
            If MM = 3 Then moji = Format(KabeSyuturyokuData3Y(i, 2) / 10, "0.00")

            If Len(moji) < 6 Then
                moji = Space(6 - Len(moji)) & moji
            End If
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 11200)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (i * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, moji)
            DXF_Hakidasi2()
            If MM = 1 Then moji = Format(KabeSyuturyokuData1Y(i, 3), "0.00")
            If MM = 2 Then moji = Format(KabeSyuturyokuData2Y(i, 3), "0.00")
            If MM = 3 Then moji = Format(KabeSyuturyokuData3Y(i, 3), "0.00")
            If Len(moji) < 7 Then
                moji = Space(7 - Len(moji)) & moji
            End If
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 12200)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (i * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, moji)
            DXF_Hakidasi2()

            moji2 = ""
            moji3 = 0
            If MM = 1 Then
                ' Same mark rule as the X table, with the same And-before-Or grouping, applied to
                ' the Y arrays.
                If TokusyuKabeHkeisanChk = True And Val(KabeSyuturyokuData1Y(i, 11)) > 5 Or Val(KabeSyuturyokuData1Y(i, 11)) > Val(KabeSyuturyokuData1Y(i, 1)) Then moji3 = Val(KabeSyuturyokuData1Y(i, 13))
                moji = Format(KabeSyuturyokuData1Y(i, 4), "0.000")
            End If
            If MM = 2 Then
                If TokusyuKabeHkeisanChk = True And Val(KabeSyuturyokuData2Y(i, 11)) > 5 Or Val(KabeSyuturyokuData2Y(i, 11)) > Val(KabeSyuturyokuData2Y(i, 1)) Then moji3 = Val(KabeSyuturyokuData2Y(i, 13))
                moji = Format(KabeSyuturyokuData2Y(i, 4), "0.000")
            End If
            If MM = 3 Then
                If TokusyuKabeHkeisanChk = True And Val(KabeSyuturyokuData3Y(i, 11)) > 5 Or Val(KabeSyuturyokuData3Y(i, 11)) > Val(KabeSyuturyokuData3Y(i, 1)) Then moji3 = Val(KabeSyuturyokuData3Y(i, 13))
                moji = Format(KabeSyuturyokuData3Y(i, 4), "0.000")
            End If
            If moji3 > 0 Then
                If moji3 = 1 Then moji2 = "A"
                If moji3 = 2 Then moji2 = "B"
                If moji3 = 3 Then moji2 = "C"
                If moji3 = 4 Then moji2 = "D"
                If moji3 = 5 Then moji2 = "E"
                If moji3 = 6 Then moji2 = "F"
                If moji3 = 7 Then moji2 = "G"
                If moji3 = 8 Then moji2 = "H"
                If moji3 = 9 Then moji2 = "I"
                If moji3 = 10 Then moji2 = "J"
                If moji3 = 11 Then moji2 = "K"
                If moji3 = 12 Then moji2 = "L"
                If moji3 = 13 Then moji2 = "M"
                If moji3 = 14 Then moji2 = "N"
                If moji3 = 15 Then moji2 = "O"
                If moji3 = 16 Then moji2 = "P"
                If moji3 = 17 Then moji2 = "Q"
                If moji3 = 18 Then moji2 = "R"
                If moji3 = 19 Then moji2 = "S"
                If moji3 = 20 Then moji2 = "T"
                moji = moji2 & moji
            End If
            If Len(moji) < 12 Then
                moji = Space(12 - Len(moji)) & moji
            End If
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 13400)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (i * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, moji)
            DXF_Hakidasi2()
            If MM = 1 Then moji = Format(KabeSyuturyokuData1Y(i, 5) / 1000, "0.000")
            If MM = 2 Then moji = Format(KabeSyuturyokuData2Y(i, 5) / 1000, "0.000")
            If MM = 3 Then moji = Format(KabeSyuturyokuData3Y(i, 5) / 1000, "0.000")
            If Len(moji) < 7 Then
                moji = Space(7 - Len(moji)) & moji
            End If
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 15100)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (i * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, moji)
            DXF_Hakidasi2()
            ' Column 6 for Y walls, prefixed with this row's mark letter when one was found.
            If MM = 1 Then moji = Format(KabeSyuturyokuData1Y(i, 6) / 1000000, "0.000")
            If MM = 2 Then moji = Format(KabeSyuturyokuData2Y(i, 6) / 1000000, "0.000")
            If MM = 3 Then moji = Format(KabeSyuturyokuData3Y(i, 6) / 1000000, "0.000")
            If moji3 > 0 Then moji = moji2 & moji
            If Len(moji) < 12 Then
                moji = Space(12 - Len(moji)) & moji
            End If
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 16400)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (i * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, moji)
            DXF_Hakidasi2()
        Next i
        ' Advances the cursor past the longer of the two lists. Example: with 5 X walls and 8 Y
        ' walls, it drops dKaigyo2 + 8 × dKaigyo3, so neither list overlaps the next block.
        If KabeMaisuDataX(MM) < KabeMaisuDataY(MM) Then
            i = KabeMaisuDataY(MM)
        Else
            i = KabeMaisuDataX(MM)
        End If
        dInjiTop = dInjiTop - dKaigyo2 - (i * dKaigyo3)
        DXF_Hakidasi3() '図面枠描画

        ' The totals band uses height 250 for its labels; the values further down drop back to
        ' 200.
        dMojiH = 250
        dInjiTop = dInjiTop - dKaigyo1
        ' "合計" is printed at the start of each half.
        moji = "合計"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 9500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        ' Sum labels sit over the wall quantity, product and squared-product columns of each half.
        moji = "∑Ｌx"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 3300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        moji = "∑Ｌy"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 12300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        moji = "∑Ｌx･Ｙ"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 4600)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        moji = "∑Ｌy･Ｘ"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 13600)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        moji = "∑(Ｌx･Ｙ )"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 7400)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        moji = "∑(Ｌy･Ｘ )"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 16400)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()

        ' Overbars for the squared-sum labels, drawn 300 above the baseline with padding that
        ' shifts the bar toward the end of the label.
        moji = "　　  ＿"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 7500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop + 300)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 16500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop + 300)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()


        ' Superscript "2" for the squared-sum labels. The x offsets differ from the header ones
        ' (8530 and 8300) because the label text here is longer.
        moji = "2"
        PrintLine(fileNO, "TEXT")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "12")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 8530)
        Else
            PrintLine(fileNO, dInjiLeft + 8300)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop + 150)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, 150)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()

        PrintLine(fileNO, "TEXT")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "12")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 17530)
        Else
            PrintLine(fileNO, dInjiLeft + 17300)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop + 150)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, 150)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()

        ' The totals values sit 300 below the labels, at height 200.
        dMojiH = 200
        dInjiTop = dInjiTop - 300
        ' The total wall quantity is formatted to two decimals and padded to 7. The product total
        ' is divided by 1000 and the squared total by 1,000,000, each padded to 10.
        moji = Format(SumKabeRyoX(MM), "0.00")
        If Len(moji) < 7 Then moji = Space(7 - Len(moji)) & moji
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 3200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        moji = Format(SumKabeKryoriX(MM) / 1000, "0.000")
        If Len(moji) < 10 Then moji = Space(10 - Len(moji)) & moji
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 4400)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        moji = Format(SumKabeNejiriX(MM) / 1000000, "0.000")
        If Len(moji) < 10 Then moji = Space(10 - Len(moji)) & moji
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 7400)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        moji = Format(SumKabeRyoY(MM), "0.00")
        If Len(moji) < 7 Then moji = Space(7 - Len(moji)) & moji
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 12200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        moji = Format(SumKabeKryoriY(MM) / 1000, "0.000")
        If Len(moji) < 10 Then moji = Space(10 - Len(moji)) & moji
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 13400)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        moji = Format(SumKabeNejiriY(MM) / 1000000, "0.000")
        If Len(moji) < 10 Then moji = Space(10 - Len(moji)) & moji
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 16400)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()

        '50%以上の壁量計算
        If (MMKai = 1 And TokusyuKabeHkeisanChk = True And Bairitu50upChk(0) = True) Or
                    (MMKai = 2 And TokusyuKabeHkeisanChk = True And Bairitu50upChk(1) = True) Or
                    (MMKai = 3 And TokusyuKabeHkeisanChk = True And Bairitu50upChk(2) = True) Then
            ' Prints only when the special-wall flag is set and the checkbox for the current set
            ' is ticked (index MMKai − 1). Each bracketed total appears one line lower, and only
            ' when it exceeds the plain total for that direction.
            dMojiH = 200
            dInjiTop = dInjiTop - 300
            If SumKabeRyo50upX(MM) > SumKabeRyoX(MM) Then
                ' On the X side the closing bracket is appended after padding, so only "[" plus
                ' the number is measured. On the Y side the whole bracketed string is padded.
                ' Example: "[12.34" (6 characters) gets 1 space and then "]", while "[12.34]" is
                ' already 7 and gets none.
                moji = "[" & Format(SumKabeRyo50upX(MM), "0.00")
                If Len(moji) < 7 Then moji = Space(7 - Len(moji)) & moji
                DXF_Hakidasi1()
                PrintLine(fileNO, " 10")
                PrintLine(fileNO, dInjiLeft + 3200)
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                moji = moji & "]"
                PrintLine(fileNO, moji)
                DXF_Hakidasi2()
            End If
            If SumKabeRyo50upY(MM) > SumKabeRyoY(MM) Then
                moji = "[" & Format(SumKabeRyo50upY(MM), "0.00") & "]"
                If Len(moji) < 7 Then moji = Space(7 - Len(moji)) & moji
                DXF_Hakidasi1()
                PrintLine(fileNO, " 10")
                PrintLine(fileNO, dInjiLeft + 12200)
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, moji)
                DXF_Hakidasi2()
            End If
        End If

        ' DXF_Hakidasi5, not DXF_Hakidasi3, draws the frame that closes this first table.
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi5() '図面枠描画

        ' Repeats the condition above using MM instead of MMKai. The two are equal because MM was
        ' copied from MMKai at the start. When the condition fails, the jump to L1 skips the
        ' explanatory note.
        If Not ((MM = 1 And TokusyuKabeHkeisanChk = True And Bairitu50upChk(0) = True) Or
                        (MM = 2 And TokusyuKabeHkeisanChk = True And Bairitu50upChk(1) = True) Or
                        (MM = 3 And TokusyuKabeHkeisanChk = True And Bairitu50upChk(2) = True)) Then GoTo L1
        dMojiH = 200
        dInjiTop = dInjiTop - 300
        ' The note's wording depends on PTypeChk. The three listed values select the wording for
        ' special multipliers above 5, and every other value selects the N-value multiplier
        ' wording.
        If PTypeChk = 1 Or PTypeChk = 2789100 Or PTypeChk = 1986250000 Then
            moji = "[]付壁量及びA～T付数値は、特殊壁倍率>5を採用し偏心率を算定する"
        Else
            moji = "[]付壁量及びA～T付数値は、Ｎ値用壁倍率を採用し偏心率を算定する"
        End If
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 10000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
L1:

        '施行令46条4項
        dInjiTop = dInjiTop - 300
        ' Starts the second table with a fresh block top in dInjiWW1 and restores the label height
        ' to 250.
        dInjiWW1 = dInjiTop
        DXF_Hakidasi3() '図面枠描画
        dMojiH = 250
        dInjiTop = dInjiTop - dKaigyo1
        DXF_Hakidasi1()

        ' Centred with the same formula as the first title. This 13-character string at dMojiH 250
        ' gives (18000 − 3250) / 2 = 7375 right of dInjiLeft for CAD type 1.
        moji = "施行令４６条４項 壁量計算"
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + (18000 - (Len(moji) * dMojiH)) / 2)
        Else
            PrintLine(fileNO, dInjiLeft + ((18000 - (Len(moji) * dMojiH * dMojiP)) / 2))
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        dInjiTop = dInjiTop - dKaigyo2
        dInjiWW2 = dInjiTop
        DXF_Hakidasi3() '図面枠描画
        dInjiTop = dInjiTop - dKaigyo1
        DXF_Hakidasi1()
        ' The headers in this table use fixed x positions with no CAD-type branch. The right half
        ' again mirrors the left, offset by 9000.
        moji = "Ｘ方向"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        moji = "Ｙ方向"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 9300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        moji = "設計必要壁量(㎝)"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 4750)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 13750)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        moji = "有効壁量(㎝)"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 2000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 11000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        moji = "判定"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 7800)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 16800)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()

        ' Closes the header band and lowers the cursor to the value baseline.
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3() '図面枠描画
        dInjiTop = dInjiTop - dKaigyo1

        ' Required wall quantities are printed to two decimals and padded to 9 characters.
        moji = Format(HituyoKabeRyoX(MM), "0.00")
        If Len(moji) < 9 Then moji = Space(9 - Len(moji)) & moji
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 4900)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        moji = Format(HituyoKabeRyoY(MM), "0.00")
        If Len(moji) < 9 Then moji = Space(9 - Len(moji)) & moji
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 13900)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        ' The sign sits at 4200, between the effective value (2000) and the required value (4900),
        ' so the line reads effective, sign, required. Example: required 100 and effective 120
        ' give ">". "=" appears only on exact equality of the two values.
        If HituyoKabeRyoX(MM) < SumKabeRyoX(MM) Then
            moji = ">"
        ElseIf HituyoKabeRyoX(MM) = SumKabeRyoX(MM) Then
            moji = "="
        Else
            moji = "<"
        End If
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 4200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        If HituyoKabeRyoY(MM) < SumKabeRyoY(MM) Then
            moji = ">"
        ElseIf HituyoKabeRyoY(MM) = SumKabeRyoY(MM) Then
            moji = "="
        Else
            moji = "<"
        End If
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 13200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()

        ' Effective quantities reuse SumKabeRyoX and SumKabeRyoY, the same totals printed in the
        ' first table.
        moji = Format(SumKabeRyoX(MM), "0.00")
        If Len(moji) < 9 Then moji = Space(9 - Len(moji)) & moji
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 2000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        moji = Format(SumKabeRyoY(MM), "0.00")
        If Len(moji) < 9 Then moji = Space(9 - Len(moji)) & moji
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 11000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        ' OK when required ≤ effective, so an exact match shows "=" and "OK". Example: required
        ' 150 against effective 120 gives "<" and "NG".
        If HituyoKabeRyoX(MM) <= SumKabeRyoX(MM) Then
            moji = "OK"
        Else
            moji = "NG"
        End If
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 7900)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        If HituyoKabeRyoY(MM) <= SumKabeRyoY(MM) Then
            moji = "OK"
        Else
            moji = "NG"
        End If
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 16900)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()

        ' The last band shows each direction's effective quantity over the single seismic
        ' requirement JisinjiKabeRyo(MM).
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3() '図面枠描画
        dInjiTop = dInjiTop - dKaigyo1
        moji = "有効壁量/地震時必要壁量"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 9300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        ' Both directions are divided by the same JisinjiKabeRyo(MM), printed as "effective /
        ' required" to two decimals.
        moji = Format(SumKabeRyoX(MM), "0.00") & " / " & Format(JisinjiKabeRyo(MM), "0.00")
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 3700)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        moji = Format(SumKabeRyoY(MM), "0.00") & " / " & Format(JisinjiKabeRyo(MM), "0.00")
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 12700)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        ' The "=" signs sit at 7600 and 16600, just left of the ratio values.
        moji = "="
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 7600)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 16600)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        ' The ratio is truncated, not rounded, to two decimals. Example: 123.456 / 100 × 100 =
        ' 123.456, which Fix makes 123, then divided by 100 gives "1.23"; a ratio of 1.239 also
        ' shows "1.23".
        moji = Format(Fix(((SumKabeRyoX(MM) * 100) / JisinjiKabeRyo(MM))) / 100, "0.00")
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 8000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        moji = Format(Fix(((SumKabeRyoY(MM) * 100) / JisinjiKabeRyo(MM))) / 100, "0.00")
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 17000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, moji)
        DXF_Hakidasi2()
        ' DXF_Hakidasi5 draws the closing frame for the second table.
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi5() '図面枠描画

        ' Keeps the normal path from reaching DXFError. Since nothing follows that label, both
        ' paths end the sub in the same place.
        Exit Sub
DXFError:
    End Sub
End Class
