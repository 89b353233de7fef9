' Writes one storey's Y-direction wall-quantity table, chosen by MM (1 to 3), into the
' already-open file fileNO as DXF text records and one vertical line. Each text item is a run of
' group-code/value lines (10 and 20 for the insertion point, 40 for height, 1 for the string)
' placed between DXF_Hakidasi1 and DXF_Hakidasi2 calls. The page has a left half centred on
' dInjiLeft + 4500 and a right half centred on dInjiLeft + 13500, and the shared cursor dInjiTop
' moves down by dKaigyo1, dKaigyo2 and dKaigyo3 steps, with DXF_Hakidasi3 between sections. The
' table runs from floor areas, seismic multipliers and required wall length, through a per-wall
' listing, to the totals, the sufficiency rate and the wall-ratio verdict. Which storey rows
' appear is decided by GoTo jumps on the JusikuKaiMenseki1/2 flags and on computed areas.
Option Strict Off
Option Explicit On
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Preconditions: fileNO must be open for output, and dInjiLeft, dInjiTop, dMojiH, dMojiP, the
    ''' dKaigyo steps, MM and every area, multiplier and wall array it reads must already be filled.
    ''' The method has side effects on shared state: it leaves dInjiTop below the last printed line,
    ''' dInjiWW2 at the top of the divider, and dMojiH at 200.
    ''' </summary>
    Private Sub JusokuPrintDXF1()

        ' Slot 0 holds the left-half value and slot 1 the right-half value. The pair is refilled
        ' for each storey row and again for the attic row, so a jump into a later block depends on
        ' whatever was last stored here.
        Dim DDT(1) As Object
        Dim IC As Integer
        Dim IC1 As Integer
        ' Holds the letter prefix found for the current wall row, so the same letter can go on
        ' both the multiplier column and the wall-quantity column of that row.
        Dim TMsng1 As String
        ' Holds the wall code (1 to 20) that marks the current row, or 0 when the row is not
        ' marked. It is reset for every row of both wall lists.
        Dim KType As Integer
        Dim buf As String

        buf = ""
        TMsng1 = ""

        ' DXF Y grows upward, so subtracting from dInjiTop moves the cursor down the sheet.
        ' dKaigyo1 is taken before each text baseline, and dKaigyo2 after it, before the section
        ' break.
        dInjiTop = dInjiTop - dKaigyo1

        ' The title is centred across the full 18000-unit width, assuming each character is dMojiH
        ' wide. For example, with "Ｙ方向" (3 characters) and dMojiH = 250, X = dInjiLeft + (18000 -
        ' 750) / 2 = dInjiLeft + 8625.
        buf = "Ｙ方向"

        DXF_Hakidasi1()
        ' In DXF, group code 10 precedes the X of the insertion point, 20 the Y, 40 the text
        ' height and 1 the string itself. Each code and each value goes on its own line, which is
        ' why every value gets a separate PrintLine.
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + (18000 - Len(buf) * dMojiH) / 2)
        Else
            ' For CAD types other than 1, a character's width is taken as dMojiH scaled by dMojiP,
            ' so the centring offset shrinks or grows with that factor.
            PrintLine(fileNO, dInjiLeft + (18000 - Len(buf) * dMojiH * dMojiP) / 2)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        ' dInjiWW2 keeps the Y just under the title. It is the top end of the vertical divider
        ' drawn near the end of the method, so it must be captured here and not changed before
        ' that line is written.
        dInjiTop = dInjiTop - dKaigyo2
        dInjiWW2 = dInjiTop

        ' A section break comes between the title and the 左/右 heading. The same dKaigyo2,
        ' DXF_Hakidasi3, dKaigyo1 pattern separates every section below.
        DXF_Hakidasi3()

        dInjiTop = dInjiTop - dKaigyo1

        '左

        DXF_Hakidasi1()
        ' The single character is centred on the left-half centre line by subtracting half of one
        ' character width. For example, with dMojiH = 250 and CAD type 1, X = dInjiLeft + 4500 -
        ' 125 = dInjiLeft + 4375.
        buf = "左"
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 4500 - (dMojiH / 2))
        Else
            PrintLine(fileNO, dInjiLeft + 4500 - (dMojiH * dMojiP / 2))
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        '右

        DXF_Hakidasi1()
        ' This mirrors the 左 heading around the right-half centre at 13500, which is 9000 units to
        ' the right.
        buf = "右"
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 13500 - (dMojiH / 2))
        Else
            PrintLine(fileNO, dInjiLeft + 13500 - (dMojiH * dMojiP / 2))
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        dInjiTop = dInjiTop - dKaigyo2

        DXF_Hakidasi3()

        dInjiTop = dInjiTop - dKaigyo1

        '床面積

        buf = "1/4 床面積"
        ' Each column heading is written twice, once in the left half and once in the right half.
        ' The right-half copy sits about 9000 to 9100 units further right, the same offset the
        ' data values use further down.
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 9600)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        ' The square-metre unit label is placed just after the floor-area heading in each half:
        ' 2600 on the left and 11600 on the right.
        buf = "(㎡)"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 2600)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()


        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 11600)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        ' The multiplier heading sits at 4500 and 13500, and the required-wall heading below sits
        ' at 6100 and 15100. The numbers in each storey row are placed a little left of these
        ' positions (4300 and 6200, mirrored), because the numbers are right-padded strings.
        buf = "地震力倍率"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 4500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 13500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        buf = "必要壁量(㎝)"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 6100)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15100)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        dInjiTop = dInjiTop - dKaigyo2

        DXF_Hakidasi3()

        ' This is the baseline of the first storey row. Later rows go down by dKaigyo3 only when a
        ' row is actually printed on at least one side.
        dInjiTop = dInjiTop - dKaigyo1

        ' The first storey row (平家建, ２階建２階 or ３階建３階) is printed per side. It appears on a side
        ' only where JusikuKaiMenseki(0, side) is 0. If both sides are non-zero, the row and its
        ' line advance are skipped. If only the left side is non-zero, the code works out both
        ' areas and then jumps to the right half at 9050.
        If MM = 1 Then
            If JusikuKaiMenseki1(0, 0) > 0 And JusikuKaiMenseki1(0, 1) > 0 Then GoTo 9150
            ' The area for a single-storey ground floor is the MaxTakakuMenseki figure minus the
            ' attic area JusikuKoyaMenseki and the two TA1 rows, rounded to 2 decimals by
            ' Fix(x*100 + 0.5)/100. For example, 45.678 gives Fix(4568.3) = 4568, which becomes
            ' 45.68. Because Fix truncates toward zero, a negative difference rounds toward zero
            ' instead.
            DDT(0) = Fix(((MaxTakakuMenseki(1, 0) - JusikuKoyaMenseki(1, 0) - JusikuKoyaMensekiTA1(2, 0) - JusikuKoyaMensekiTA1(3, 0)) * 100 + 0.5)) / 100
            DDT(1) = Fix(((MaxTakakuMenseki(1, 1) - JusikuKoyaMenseki(1, 1) - JusikuKoyaMensekiTA1(2, 1) - JusikuKoyaMensekiTA1(3, 1)) * 100 + 0.5)) / 100
            ' Both areas are already stored at this point, so jumping to 9050 skips only the left
            ' half of this row; the right half still reads DDT(1).
            If JusikuKaiMenseki1(0, 0) > 0 Then GoTo 9050
        ElseIf MM = 2 Then
            If JusikuKaiMenseki2(0, 0) > 0 And JusikuKaiMenseki2(0, 1) > 0 Then GoTo 9150
            ' For MM = 2 only the row-3 TA2 term is taken off besides the attic area.
            DDT(0) = Fix(((MaxTakakuMenseki(2, 0) - JusikuKoyaMenseki(2, 0) - JusikuKoyaMensekiTA2(3, 0)) * 100 + 0.5)) / 100
            DDT(1) = Fix(((MaxTakakuMenseki(2, 1) - JusikuKoyaMenseki(2, 1) - JusikuKoyaMensekiTA2(3, 1)) * 100 + 0.5)) / 100
            If JusikuKaiMenseki2(0, 0) > 0 Then GoTo 9050
        ElseIf MM = 3 Then
            ' MM = 3 has no flag test and no TA terms, so this row is printed on both sides
            ' whenever MM = 3.
            DDT(0) = Fix(((MaxTakakuMenseki(3, 0) - JusikuKoyaMenseki(3, 0)) * 100 + 0.5)) / 100
            DDT(1) = Fix(((MaxTakakuMenseki(3, 1) - JusikuKoyaMenseki(3, 1)) * 100 + 0.5)) / 100
        End If

        ' The row label depends only on MM; which side it appears on was decided by the jumps
        ' above.
        If MM = 1 Then
            buf = "平　家　建"
        ElseIf MM = 2 Then
            buf = "２階建２階"
        ElseIf MM = 3 Then
            buf = "３階建３階"
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        ' Values are left-padded with spaces to a width of 6 characters, so a result like "5.20"
        ' prints as "  5.20". Values of 6 characters or more are left as they are.
        buf = Format(DDT(0), "0.00")
        If Len(buf) < 6 Then
            buf = Space(6 - Len(buf)) & buf
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 2300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        ' The multiplier column uses SonotaJisinRyoku(MM, 0) for MM = 1 and 2, and JisinRyoku(3)
        ' for the top storey.
        If MM = 1 Then
            buf = Format(SonotaJisinRyoku(1, 0), "0.00")
        ElseIf MM = 2 Then
            buf = Format(SonotaJisinRyoku(2, 0), "0.00")
        ElseIf MM = 3 Then
            buf = Format(JisinRyoku(MM), "0.00")
        End If
        If Len(buf) < 6 Then
            buf = Space(6 - Len(buf)) & buf
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 4300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        ' The required wall length is the multiplier times the area just printed, rounded the same
        ' way and padded to 7 characters. For example, 0.29 × 45.68 = 13.2472, which gives
        ' Fix(1325.22) = 1325 and prints as "  13.25".
        If MM = 1 Then
            buf = Format(Fix(((SonotaJisinRyoku(1, 0) * DDT(0) * 100) + 0.5)) / 100, "0.00")
        ElseIf MM = 2 Then
            buf = Format(Fix(((SonotaJisinRyoku(2, 0) * DDT(0) * 100) + 0.5)) / 100, "0.00")
        ElseIf MM = 3 Then
            buf = Format(Fix(((JisinRyoku(MM) * DDT(0) * 100) + 0.5)) / 100, "0.00")
        End If
        If Len(buf) < 7 Then
            buf = Space(7 - Len(buf)) & buf
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 6200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

9050:

        ' This is the right half of the first storey row. For MM = 1 and 2 it is skipped when the
        ' right-side flag is non-zero; MM = 3 always prints it.
        If MM = 1 Then
            If JusikuKaiMenseki1(0, 1) > 0 Then GoTo 9100
            buf = "平　家　建"
        ElseIf MM = 2 Then
            If JusikuKaiMenseki2(0, 1) > 0 Then GoTo 9100
            buf = "２階建２階"
        ElseIf MM = 3 Then
            buf = "３階建３階"
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 9600)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        ' Same layout as the left half, with each column moved right: area at 11300, multiplier at
        ' 13300, required length at 15200.
        buf = Format(DDT(1), "0.00")
        If Len(buf) < 6 Then
            buf = Space(6 - Len(buf)) & buf
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 11300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        If MM = 1 Then
            buf = Format(SonotaJisinRyoku(1, 0), "0.00")
        ElseIf MM = 2 Then
            buf = Format(SonotaJisinRyoku(2, 0), "0.00")
        ElseIf MM = 3 Then
            buf = Format(JisinRyoku(MM), "0.00")
        End If
        If Len(buf) < 6 Then
            buf = Space(6 - Len(buf)) & buf
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 13300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        ' This is computed from DDT(1) the same way as the left-half product, so each side's
        ' required length follows from its own area.
        If MM = 1 Then
            buf = Format(Fix(((SonotaJisinRyoku(1, 0) * DDT(1) * 100) + 0.5)) / 100, "0.00")
        ElseIf MM = 2 Then
            buf = Format(Fix(((SonotaJisinRyoku(2, 0) * DDT(1) * 100) + 0.5)) / 100, "0.00")
        ElseIf MM = 3 Then
            buf = Format(Fix(((JisinRyoku(MM) * DDT(1) * 100) + 0.5)) / 100, "0.00")
        End If
        If Len(buf) < 7 Then
            buf = Space(7 - Len(buf)) & buf
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

9100:

        ' The row advance is shared by both halves. Skipping straight to 9150 from the first test
        ' also skips this advance, so no empty line is left.
        dInjiTop = dInjiTop - dKaigyo3

        ' The top storey of a three-storey building has only this row, so MM = 3 goes straight to
        ' the attic row.
        If MM = 3 Then GoTo 9300

9150:
        ' The second storey row (２階建１階 or ３階建２階) is the counterpart of the first: on each side it
        ' appears only where JusikuKaiMenseki(0, side) is non-zero. If both flags are zero, this
        ' row and its advance are skipped.
        If MM = 1 Then
            If JusikuKaiMenseki1(0, 0) = 0 And JusikuKaiMenseki1(0, 1) = 0 Then GoTo 9200
            ' When the left flag is zero, control goes to the right half with DDT(1) as computed
            ' at the first row. That computation was not skipped, because the both-non-zero test
            ' there was false.
            If JusikuKaiMenseki1(0, 0) = 0 Then GoTo 9155
            ' The areas are recomputed here because the path from the both-non-zero test jumped
            ' past the first computation, so DDT may not hold this floor's values yet.
            DDT(0) = Fix(((MaxTakakuMenseki(1, 0) - JusikuKoyaMenseki(1, 0) - JusikuKoyaMensekiTA1(2, 0) - JusikuKoyaMensekiTA1(3, 0)) * 100 + 0.5)) / 100
            DDT(1) = Fix(((MaxTakakuMenseki(1, 1) - JusikuKoyaMenseki(1, 1) - JusikuKoyaMensekiTA1(2, 1) - JusikuKoyaMensekiTA1(3, 1)) * 100 + 0.5)) / 100
        ElseIf MM = 2 Then
            If JusikuKaiMenseki2(0, 0) = 0 And JusikuKaiMenseki2(0, 1) = 0 Then GoTo 9200
            If JusikuKaiMenseki2(0, 0) = 0 Then GoTo 9155
            DDT(0) = Fix(((MaxTakakuMenseki(2, 0) - JusikuKoyaMenseki(2, 0) - JusikuKoyaMensekiTA2(3, 0)) * 100 + 0.5)) / 100
            DDT(1) = Fix(((MaxTakakuMenseki(2, 1) - JusikuKoyaMenseki(2, 1) - JusikuKoyaMensekiTA2(3, 1)) * 100 + 0.5)) / 100
        End If

        If MM = 1 Then
            buf = "２階建１階"
        ElseIf MM = 2 Then
            buf = "３階建２階"
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        buf = Format(DDT(0), "0.00")
        If Len(buf) < 6 Then
            buf = Space(6 - Len(buf)) & buf
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 2300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        ' This row uses column 1 of SonotaJisinRyoku. The first storey row used column 0, so each
        ' building type reads its own multiplier.
        If MM = 1 Then
            buf = Format(SonotaJisinRyoku(1, 1), "0.00")
        ElseIf MM = 2 Then
            buf = Format(SonotaJisinRyoku(2, 1), "0.00")
        End If
        If Len(buf) < 6 Then
            buf = Space(6 - Len(buf)) & buf
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 4300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        ' Required length = column-1 multiplier × left area, rounded to 2 decimals and padded to 7
        ' characters.
        If MM = 1 Then
            buf = Format(Fix(((SonotaJisinRyoku(1, 1) * DDT(0) * 100) + 0.5)) / 100, "0.00")
        ElseIf MM = 2 Then
            buf = Format(Fix(((SonotaJisinRyoku(2, 1) * DDT(0) * 100) + 0.5)) / 100, "0.00")
        End If
        If Len(buf) < 7 Then
            buf = Space(7 - Len(buf)) & buf
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 6200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

9155:
        ' This is the right half of the second storey row. It is skipped when the right-side flag
        ' is zero, and the jump still lands on the shared row advance at 9170.
        If MM = 1 Then
            If JusikuKaiMenseki1(0, 1) = 0 Then GoTo 9170
            buf = "２階建１階"
        ElseIf MM = 2 Then
            If JusikuKaiMenseki2(0, 1) = 0 Then GoTo 9170
            buf = "３階建２階"
        End If
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 9600)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        buf = Format(DDT(1), "0.00")
        If Len(buf) < 6 Then
            buf = Space(6 - Len(buf)) & buf
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 11300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        ' The right half reads the same column-1 multiplier as the left half; only the area
        ' differs.
        If MM = 1 Then
            buf = Format(SonotaJisinRyoku(1, 1), "0.00")
        ElseIf MM = 2 Then
            buf = Format(SonotaJisinRyoku(2, 1), "0.00")
        End If
        If Len(buf) < 6 Then
            buf = Space(6 - Len(buf)) & buf
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 13300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        If MM = 1 Then
            buf = Format(Fix(((SonotaJisinRyoku(1, 1) * DDT(1) * 100) + 0.5)) / 100, "0.00")
        ElseIf MM = 2 Then
            buf = Format(Fix(((SonotaJisinRyoku(2, 1) * DDT(1) * 100) + 0.5)) / 100, "0.00")
        End If
        If Len(buf) < 7 Then
            buf = Space(7 - Len(buf)) & buf
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

9170:

        ' This advance runs whenever the 9150 block was entered past its both-zero test, even if
        ' one half printed nothing.
        dInjiTop = dInjiTop - dKaigyo3

9200:
        ' In practice only MM = 1 gets inside this block. MM = 3 already jumped to 9300, and MM =
        ' 2 falls through from 9170 and is excluded by this test.
        If MM <> 2 Then
            If MM = 1 Then
                ' The third row uses the second flag row, JusikuKaiMenseki1(1, side). Its area
                ' takes off only the attic area, not the TA1 terms used for the other ground-floor
                ' rows.
                If JusikuKaiMenseki1(1, 0) = 0 And JusikuKaiMenseki1(1, 1) = 0 Then GoTo 9300
                DDT(0) = Fix(((MaxTakakuMenseki(1, 0) - JusikuKoyaMenseki(1, 0)) * 100 + 0.5)) / 100
                DDT(1) = Fix(((MaxTakakuMenseki(1, 1) - JusikuKoyaMenseki(1, 1)) * 100 + 0.5)) / 100
                If JusikuKaiMenseki1(1, 0) = 0 Then GoTo 9250
            End If
            ' On top of the flag test, zero areas also suppress output. With both areas zero there
            ' is no row and no advance. A zero left area drops only the left half.
            If DDT(0) = 0 And DDT(1) = 0 Then GoTo 9300
            If DDT(0) = 0 Then GoTo 9250

            buf = "３階建１階"
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 500)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, buf)
            DXF_Hakidasi2()

            buf = Format(DDT(0), "0.00")
            If Len(buf) < 6 Then
                buf = Space(6 - Len(buf)) & buf
            End If

            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 2300)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, buf)
            DXF_Hakidasi2()

            ' The multiplier for this row is column 2 of SonotaJisinRyoku(1, ·). It matches the
            ' column chosen for the attic row when JusikuKaiMenseki1(1, side) is non-zero.
            buf = Format(SonotaJisinRyoku(1, 2), "0.00")
            If Len(buf) < 6 Then
                buf = Space(6 - Len(buf)) & buf
            End If

            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 4300)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, buf)
            DXF_Hakidasi2()

            buf = Format(Fix(((SonotaJisinRyoku(1, 2) * DDT(0) * 100) + 0.5)) / 100, "0.00")
            If Len(buf) < 7 Then
                buf = Space(7 - Len(buf)) & buf
            End If

            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 6200)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, buf)
            DXF_Hakidasi2()

9250:
            ' The right half is gated only by its flag, not by DDT(1) being zero, so a zero area
            ' can still print here if the flag is set.
            If JusikuKaiMenseki1(1, 1) = 0 Then GoTo 9260

            buf = "３階建１階"
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 9600)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, buf)
            DXF_Hakidasi2()

            buf = Format(DDT(1), "0.00")
            If Len(buf) < 6 Then
                buf = Space(6 - Len(buf)) & buf
            End If

            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 11300)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, buf)
            DXF_Hakidasi2()

            buf = Format(SonotaJisinRyoku(1, 2), "0.00")
            If Len(buf) < 6 Then
                buf = Space(6 - Len(buf)) & buf
            End If

            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 13300)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, buf)
            DXF_Hakidasi2()

            buf = Format(Fix(((SonotaJisinRyoku(1, 2) * DDT(1) * 100) + 0.5)) / 100, "0.00")
            If Len(buf) < 7 Then
                buf = Space(7 - Len(buf)) & buf
            End If

            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 15200)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, buf)
            DXF_Hakidasi2()

9260:
            ' This advance is reached after the left half, the right half, or both, so the attic
            ' row always starts on a fresh line.
            dInjiTop = dInjiTop - dKaigyo3
        End If

        '小屋裏等　左右階

9300:
        ' The attic row reuses DDT for the attic-type areas: exactly the terms that were
        ' subtracted from the storey areas above, added here without rounding. For example, 3.3 +
        ' 1.2 + 0 gives 4.5.
        If MM = 1 Then
            DDT(0) = JusikuKoyaMenseki(1, 0) + JusikuKoyaMensekiTA1(2, 0) + JusikuKoyaMensekiTA1(3, 0)
            DDT(1) = JusikuKoyaMenseki(1, 1) + JusikuKoyaMensekiTA1(2, 1) + JusikuKoyaMensekiTA1(3, 1)
        ElseIf MM = 2 Then
            DDT(0) = JusikuKoyaMenseki(2, 0) + JusikuKoyaMensekiTA2(3, 0)
            DDT(1) = JusikuKoyaMenseki(2, 1) + JusikuKoyaMensekiTA2(3, 1)
        ElseIf MM = 3 Then
            DDT(0) = JusikuKoyaMenseki(3, 0)
            DDT(1) = JusikuKoyaMenseki(3, 1)
        End If

        ' With no attic area on either side, the attic row and its advance are left out and
        ' control goes to the totals. A zero left area prints only the right half.
        If DDT(0) = 0 And DDT(1) = 0 Then GoTo 9400
        If DDT(0) = 0 Then GoTo 9303

        buf = "小屋裏等"

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        buf = Format(DDT(0), "0.00")
        If Len(buf) < 6 Then
            buf = Space(6 - Len(buf)) & buf
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 2300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        ' The multiplier follows the storey row printed on the same side. For MM = 1: both flag
        ' rows zero gives column 0 (平家建); only the second flag row zero gives column 1 (２階建１階);
        ' otherwise column 2 (３階建１階). For MM = 2 the first flag picks column 0 or column 1.
        If MM = 1 Then
            If JusikuKaiMenseki1(0, 0) = 0 And JusikuKaiMenseki1(1, 0) = 0 Then
                buf = Format(SonotaJisinRyoku(1, 0), "0.00")
            ElseIf JusikuKaiMenseki1(1, 0) = 0 Then
                buf = Format(SonotaJisinRyoku(1, 1), "0.00")
            Else
                buf = Format(SonotaJisinRyoku(1, 2), "0.00")
            End If
        ElseIf MM = 2 Then
            If JusikuKaiMenseki2(0, 0) = 0 Then
                buf = Format(SonotaJisinRyoku(2, 0), "0.00")
            Else
                buf = Format(SonotaJisinRyoku(2, 1), "0.00")
            End If
        ElseIf MM = 3 Then
            buf = Format(JisinRyoku(MM), "0.00")
        End If
        If Len(buf) < 6 Then
            buf = Space(6 - Len(buf)) & buf
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 4300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        ' The product uses the same multiplier selection as the column just printed, so the
        ' displayed multiplier and the required length always agree.
        If MM = 1 Then
            If JusikuKaiMenseki1(0, 0) = 0 And JusikuKaiMenseki1(1, 0) = 0 Then
                buf = Format(Fix(((SonotaJisinRyoku(1, 0) * DDT(0) * 100) + 0.5)) / 100, "0.00")
            ElseIf JusikuKaiMenseki1(1, 0) = 0 Then
                buf = Format(Fix(((SonotaJisinRyoku(1, 1) * DDT(0) * 100) + 0.5)) / 100, "0.00")
            Else
                buf = Format(Fix(((SonotaJisinRyoku(1, 2) * DDT(0) * 100) + 0.5)) / 100, "0.00")
            End If
        ElseIf MM = 2 Then
            If JusikuKaiMenseki2(0, 0) = 0 Then
                buf = Format(Fix(((SonotaJisinRyoku(2, 0) * DDT(0) * 100) + 0.5)) / 100, "0.00")
            Else
                buf = Format(Fix(((SonotaJisinRyoku(2, 1) * DDT(0) * 100) + 0.5)) / 100, "0.00")
            End If
        ElseIf MM = 3 Then
            buf = Format(Fix(((JisinRyoku(MM) * DDT(0) * 100) + 0.5)) / 100, "0.00")
        End If
        If Len(buf) < 7 Then
            buf = Space(7 - Len(buf)) & buf
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 6200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

9303:
        ' This is the right half of the attic row. It is skipped only when the right attic area is
        ' zero.
        If DDT(1) = 0 Then GoTo 9304

        buf = "小屋裏等"

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 9600)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        buf = Format(DDT(1), "0.00")
        If Len(buf) < 6 Then
            buf = Space(6 - Len(buf)) & buf
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 11300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        ' The right-side multiplier is chosen from the right-side flags (column index 1),
        ' independently of the left side.
        If MM = 1 Then
            If JusikuKaiMenseki1(0, 1) = 0 And JusikuKaiMenseki1(1, 1) = 0 Then
                buf = Format(SonotaJisinRyoku(1, 0), "0.00")
            ElseIf JusikuKaiMenseki1(1, 1) = 0 Then
                buf = Format(SonotaJisinRyoku(1, 1), "0.00")
            Else
                buf = Format(SonotaJisinRyoku(1, 2), "0.00")
            End If
        ElseIf MM = 2 Then
            If JusikuKaiMenseki2(0, 1) = 0 Then
                buf = Format(SonotaJisinRyoku(2, 0), "0.00")
            Else
                buf = Format(SonotaJisinRyoku(2, 1), "0.00")
            End If
        ElseIf MM = 3 Then
            buf = Format(JisinRyoku(MM), "0.00")
        End If
        If Len(buf) < 6 Then
            buf = Space(6 - Len(buf)) & buf
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 13300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        If MM = 1 Then
            If JusikuKaiMenseki1(0, 1) = 0 And JusikuKaiMenseki1(1, 1) = 0 Then
                buf = Format(Fix(((SonotaJisinRyoku(1, 0) * DDT(1) * 100) + 0.5)) / 100, "0.00")
            ElseIf JusikuKaiMenseki1(1, 1) = 0 Then
                buf = Format(Fix(((SonotaJisinRyoku(1, 1) * DDT(1) * 100) + 0.5)) / 100, "0.00")
            Else
                buf = Format(Fix(((SonotaJisinRyoku(1, 2) * DDT(1) * 100) + 0.5)) / 100, "0.00")
            End If
        ElseIf MM = 2 Then
            If JusikuKaiMenseki2(0, 1) = 0 Then
                buf = Format(Fix(((SonotaJisinRyoku(2, 0) * DDT(1) * 100) + 0.5)) / 100, "0.00")
            Else
                buf = Format(Fix(((SonotaJisinRyoku(2, 1) * DDT(1) * 100) + 0.5)) / 100, "0.00")
            End If
        ElseIf MM = 3 Then
            buf = Format(Fix(((JisinRyoku(MM) * DDT(1) * 100) + 0.5)) / 100, "0.00")
        End If
        If Len(buf) < 7 Then
            buf = Space(7 - Len(buf)) & buf
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

9304:
        ' This advance is skipped when both attic areas were zero, because the jump above goes
        ' straight to 9400.
        dInjiTop = dInjiTop - dKaigyo3

9400:
        '合計

        buf = "合　　　計"

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()


        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 9600)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        ' The area total per side comes straight from MaxTakakuMenseki(MM, side), not from adding
        ' up the rows printed above.
        buf = Format(MaxTakakuMenseki(MM, 0), "0.00")
        If Len(buf) < 6 Then
            buf = Space(6 - Len(buf)) & buf
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 2300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        buf = Format(MaxTakakuMenseki(MM, 1), "0.00")
        If Len(buf) < 6 Then
            buf = Space(6 - Len(buf)) & buf
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 11300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        ' The required-length total comes from HituyoKabe1P4Y, not from the per-row products.
        ' Rounding in each row means the two need not match exactly.
        buf = Format(HituyoKabe1P4Y(MM, 0), "0.00")
        If Len(buf) < 7 Then
            buf = Space(7 - Len(buf)) & buf
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 6200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        buf = Format(HituyoKabe1P4Y(MM, 1), "0.00")
        If Len(buf) < 7 Then
            buf = Space(7 - Len(buf)) & buf
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        '存在壁量

        dInjiTop = dInjiTop - dKaigyo2

        DXF_Hakidasi3()

        dInjiTop = dInjiTop - dKaigyo1

        ' 存在壁量 is centred on each half's centre line using its full length: 4 characters × dMojiH
        ' / 2. For example, with dMojiH = 250 and CAD type 1, X = dInjiLeft + 4500 - 500.
        buf = "存在壁量"

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 4500 - (Len(buf) * dMojiH / 2))
        Else
            PrintLine(fileNO, dInjiLeft + 4500 - (Len(buf) * dMojiH * dMojiP / 2))
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()


        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 13500 - (Len(buf) * dMojiH / 2))
        Else
            PrintLine(fileNO, dInjiLeft + 13500 - (Len(buf) * dMojiH * dMojiP / 2))
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        dInjiTop = dInjiTop - dKaigyo2

        DXF_Hakidasi3()

        dInjiTop = dInjiTop - dKaigyo1

        ' Column headings for the wall list: X coordinate, multiplier, wall length and wall
        ' quantity. Each is mirrored 9000 units to the right for the right-hand list.
        buf = "Ｘ座標"

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 2300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 11300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        buf = "倍率"

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 3700)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 12700)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        buf = "壁長"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 4900)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 13900)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        buf = "壁量"

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 6500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        ' The unit line goes one dKaigyo3 step below the headings. Units are given only for the
        ' coordinate (m) and the two length columns (㎝).
        dInjiTop = dInjiTop - dKaigyo3

        buf = "(m)"

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 2300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 11300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        ' The same "(㎝)" string is written under both the 壁長 and 壁量 headings in each half, so it
        ' is emitted four times.
        buf = "(㎝)"

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 4900)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 13900)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()


        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 6500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        dInjiTop = dInjiTop - dKaigyo2

        DXF_Hakidasi3()

        ' The wall rows are positioned from this fixed baseline without moving dInjiTop. Row IC
        ' sits IC × dKaigyo3 below it, so the first row is one step down and the cursor is moved
        ' past all rows only after both lists.
        dInjiTop = dInjiTop - 150

        ' This lists every wall on the left side of storey MM. A count of 0 writes nothing, and
        ' the loop reads rows 1 to the count from the matching KabeJusokuData array.
        For IC = 1 To JusokuLYcount(MM)
            If MM = 1 Then
                ' Column 0 is divided by 1000 and printed with 3 decimals under the metre heading.
                ' For example, a stored 3640 prints as "3.640".
                buf = Format(KabeJusokuData1LY(IC, 0) / 1000, "0.000")
            End If
            If MM = 2 Then
                buf = Format(KabeJusokuData2LY(IC, 0) / 1000, "0.000")
            End If
            If MM = 3 Then
                buf = Format(KabeJusokuData3LY(IC, 0) / 1000, "0.000")
            End If
            If Len(buf) < 6 Then
                buf = Space(6 - Len(buf)) & buf
            End If

            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 2000)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (IC * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, buf)
            DXF_Hakidasi2()

            '存在壁量変数

            buf = ""
            ' These are cleared for every row so that a letter found for the previous wall is
            ' never carried onto this one.
            TMsng1 = ""
            KType = 0

            If MM = 1 Then
                ' Column 5 holds the wall code. Only codes 1 to 20 are checked; they become
                ' zero-based KabeYoso rows by subtracting 1. Any other code leaves the row
                ' unmarked.
                IC1 = Val(KabeJusokuData1LY(IC, 5))
                If IC1 >= 1 And IC1 <= 20 Then
                    IC1 = IC1 - 1
                    ' And binds tighter than Or, and neither short-circuits. The row is marked
                    ' either when TokusyuKabeJkeisanChk is set and the row's multiplier (column 1)
                    ' exceeds 5, or whenever KabeYoso column 13 for that code exceeds column 6.
                    If TokusyuKabeJkeisanChk And Val(KabeJusokuData1LY(IC, 1)) > 5 Or Val(KabeYoso(IC1, 13)) > Val(KabeYoso(IC1, 6)) Then
                        KType = Val(KabeJusokuData1LY(IC, 5))
                    End If
                End If
                ' The multiplier from column 1 is formatted here, and the letter is added in front
                ' of it afterwards.
                buf = Format(KabeJusokuData1LY(IC, 1), "0.00")
            End If
            If MM = 2 Then
                IC1 = Val(KabeJusokuData2LY(IC, 5))
                If IC1 >= 1 And IC1 <= 20 Then
                    IC1 = IC1 - 1
                    ' Same precedence as the MM = 1 left-side test above: the KabeYoso comparison alone
                    ' can mark the wall.
                    If TokusyuKabeJkeisanChk And Val(KabeJusokuData2LY(IC, 1)) > 5 Or Val(KabeYoso(IC1, 13)) > Val(KabeYoso(IC1, 6)) Then
                        KType = Val(KabeJusokuData2LY(IC, 5))
                    End If
                End If
                buf = Format(KabeJusokuData2LY(IC, 1), "0.00")
            End If
            If MM = 3 Then
                IC1 = Val(KabeJusokuData3LY(IC, 5))
                If IC1 >= 1 And IC1 <= 20 Then
                    IC1 = IC1 - 1
                    ' Same precedence as the MM = 1 left-side test above: the KabeYoso comparison alone
                    ' can mark the wall.
                    If TokusyuKabeJkeisanChk And Val(KabeJusokuData3LY(IC, 1)) > 5 Or Val(KabeYoso(IC1, 13)) > Val(KabeYoso(IC1, 6)) Then
                        KType = Val(KabeJusokuData3LY(IC, 5))
                    End If
                End If
                buf = Format(KabeJusokuData3LY(IC, 1), "0.00")
            End If

            ' Code k maps to the k-th letter followed by a space. For example, code 3 gives "C ",
            ' so a multiplier "2.50" becomes "C 2.50". KType is only ever set to a value from 1 to
            ' 20, so some letter is always chosen.
            If KType > 0 Then
                If KType = 1 Then TMsng1 = "A "
                If KType = 2 Then TMsng1 = "B "
                If KType = 3 Then TMsng1 = "C "
                If KType = 4 Then TMsng1 = "D "
                If KType = 5 Then TMsng1 = "E "
                If KType = 6 Then TMsng1 = "F "
                If KType = 7 Then TMsng1 = "G "
                If KType = 8 Then TMsng1 = "H "
                If KType = 9 Then TMsng1 = "I "
                If KType = 10 Then TMsng1 = "J "
                If KType = 11 Then TMsng1 = "K "
                If KType = 12 Then TMsng1 = "L "
                If KType = 13 Then TMsng1 = "M "
                If KType = 14 Then TMsng1 = "N "
                If KType = 15 Then TMsng1 = "O "
                If KType = 16 Then TMsng1 = "P "
                If KType = 17 Then TMsng1 = "Q "
                If KType = 18 Then TMsng1 = "R "
                If KType = 19 Then TMsng1 = "S "
                If KType = 20 Then TMsng1 = "T "
                buf = TMsng1 & buf
            End If

            ' The multiplier column is padded to 7 characters, so "C 2.50" (6 characters) gets one
            ' leading space and an unmarked "2.50" gets three.
            If Len(buf) < 7 Then
                buf = Space(7 - Len(buf)) & buf
            End If

            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 3400)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (IC * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, buf)
            DXF_Hakidasi2()

            If MM = 1 Then
                ' Column 2 is divided by 10 for the 壁長 (㎝) column. For example, 910 prints as "
                ' 91.00".
                buf = Format(KabeJusokuData1LY(IC, 2) / 10, "0.00")
            End If
            If MM = 2 Then
                buf = Format(KabeJusokuData2LY(IC, 2) / 10, "0.00")
            End If
            If MM = 3 Then
                buf = Format(KabeJusokuData3LY(IC, 2) / 10, "0.00")
            End If
            If Len(buf) < 7 Then
                buf = Space(7 - Len(buf)) & buf
            End If

            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 4600)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (IC * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, buf)
            DXF_Hakidasi2()

            buf = ""

            If MM = 1 Then
                buf = Format(KabeJusokuData1LY(IC, 3), "0.00")
            End If
            If MM = 2 Then
                buf = Format(KabeJusokuData2LY(IC, 3), "0.00")
            End If
            If MM = 3 Then
                buf = Format(KabeJusokuData3LY(IC, 3), "0.00")
            End If
            ' The same letter is put in front of the wall quantity so that a marked wall is
            ' flagged in both columns of its row.
            If KType > 0 Then
                buf = TMsng1 & buf
            End If
            ' The wall-quantity column is 9 characters wide. For example, "C 227.50" (8
            ' characters) gets one leading space.
            If Len(buf) < 9 Then
                buf = Space(9 - Len(buf)) & buf
            End If

            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 6200)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (IC * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, buf)
            DXF_Hakidasi2()

        Next IC

        ' The right-hand list uses the same baseline and row spacing as the left, so row IC of
        ' each list sits on the same line. Its columns are moved right to 11000, 12400, 13600 and
        ' 15200.
        For IC = 1 To JusokuRYcount(MM)
            If MM = 1 Then
                buf = Format(KabeJusokuData1RY(IC, 0) / 1000, "0.000")
            End If
            If MM = 2 Then
                buf = Format(KabeJusokuData2RY(IC, 0) / 1000, "0.000")
            End If
            If MM = 3 Then
                buf = Format(KabeJusokuData3RY(IC, 0) / 1000, "0.000")
            End If

            If Len(buf) < 6 Then
                buf = Space(6 - Len(buf)) & buf
            End If

            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 11000)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (IC * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, buf)
            DXF_Hakidasi2()

            '存在壁量変数

            buf = ""
            TMsng1 = ""
            KType = 0

            If MM = 1 Then
                ' This is the same code lookup and marking rule as the left-hand list, applied to
                ' the right-side data for MM = 1.
                IC1 = Val(KabeJusokuData1RY(IC, 5))
                If IC1 >= 1 And IC1 <= 20 Then
                    IC1 = IC1 - 1
                    ' Same precedence as the MM = 1 left-side test above: the KabeYoso comparison alone
                    ' can mark the wall.
                    If TokusyuKabeJkeisanChk And Val(KabeJusokuData1RY(IC, 1)) > 5 Or Val(KabeYoso(IC1, 13)) > Val(KabeYoso(IC1, 6)) Then
                        KType = Val(KabeJusokuData1RY(IC, 5))
                    End If
                End If
                buf = Format(KabeJusokuData1RY(IC, 1), "0.00")
            End If
            If MM = 2 Then
                IC1 = Val(KabeJusokuData2RY(IC, 5))
                If IC1 >= 1 And IC1 <= 20 Then
                    IC1 = IC1 - 1
                    ' Same precedence as the MM = 1 left-side test above: the KabeYoso comparison alone
                    ' can mark the wall.
                    If TokusyuKabeJkeisanChk And Val(KabeJusokuData2RY(IC, 1)) > 5 Or Val(KabeYoso(IC1, 13)) > Val(KabeYoso(IC1, 6)) Then
                        KType = Val(KabeJusokuData2RY(IC, 5))
                    End If
                End If
                buf = Format(KabeJusokuData2RY(IC, 1), "0.00")
            End If
            If MM = 3 Then
                IC1 = Val(KabeJusokuData3RY(IC, 5))
                If IC1 >= 1 And IC1 <= 20 Then
                    IC1 = IC1 - 1
                    ' Same precedence as the MM = 1 left-side test above: the KabeYoso comparison alone
                    ' can mark the wall.
                    If TokusyuKabeJkeisanChk And Val(KabeJusokuData3RY(IC, 1)) > 5 Or Val(KabeYoso(IC1, 13)) > Val(KabeYoso(IC1, 6)) Then
                        KType = Val(KabeJusokuData3RY(IC, 5))
                    End If
                End If
                buf = Format(KabeJusokuData3RY(IC, 1), "0.00")
            End If

            ' The letter mapping matches the left-hand list: code k gives the k-th letter from A
            ' to T.
            If KType > 0 Then
                If KType = 1 Then TMsng1 = "A "
                If KType = 2 Then TMsng1 = "B "
                If KType = 3 Then TMsng1 = "C "
                If KType = 4 Then TMsng1 = "D "
                If KType = 5 Then TMsng1 = "E "
                If KType = 6 Then TMsng1 = "F "
                If KType = 7 Then TMsng1 = "G "
                If KType = 8 Then TMsng1 = "H "
                If KType = 9 Then TMsng1 = "I "
                If KType = 10 Then TMsng1 = "J "
                If KType = 11 Then TMsng1 = "K "
                If KType = 12 Then TMsng1 = "L "
                If KType = 13 Then TMsng1 = "M "
                If KType = 14 Then TMsng1 = "N "
                If KType = 15 Then TMsng1 = "O "
                If KType = 16 Then TMsng1 = "P "
                If KType = 17 Then TMsng1 = "Q "
                If KType = 18 Then TMsng1 = "R "
                If KType = 19 Then TMsng1 = "S "
                If KType = 20 Then TMsng1 = "T "
                buf = TMsng1 & buf
            End If

            If Len(buf) < 7 Then
                buf = Space(7 - Len(buf)) & buf
            End If

            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 12400)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (IC * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, buf)
            DXF_Hakidasi2()

            If MM = 1 Then
                buf = Format(KabeJusokuData1RY(IC, 2) / 10, "0.00")
            End If
            If MM = 2 Then
                buf = Format(KabeJusokuData2RY(IC, 2) / 10, "0.00")
            End If
            If MM = 3 Then
                buf = Format(KabeJusokuData3RY(IC, 2) / 10, "0.00")
            End If
            If Len(buf) < 7 Then
                buf = Space(7 - Len(buf)) & buf
            End If

            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 13600)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (IC * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, buf)
            DXF_Hakidasi2()

            buf = ""

            If MM = 1 Then
                buf = Format(KabeJusokuData1RY(IC, 3), "0.00")
            End If
            If MM = 2 Then
                buf = Format(KabeJusokuData2RY(IC, 3), "0.00")
            End If
            If MM = 3 Then
                buf = Format(KabeJusokuData3RY(IC, 3), "0.00")
            End If
            If KType > 0 Then
                buf = TMsng1 & buf
            End If
            If Len(buf) < 9 Then
                buf = Space(9 - Len(buf)) & buf
            End If

            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 15200)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (IC * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, buf)
            DXF_Hakidasi2()
        Next IC

        ' The cursor moves past the longer of the two lists. For example, with 5 left walls and 7
        ' right walls, dInjiTop drops by 150 + 7 × dKaigyo3. IC is reused here only as a holder
        ' for that count.
        If JusokuLYcount(MM) < JusokuRYcount(MM) Then
            IC = JusokuRYcount(MM)
        Else
            IC = JusokuLYcount(MM)
        End If

        ' Together with the 150 taken before the lists, this leaves a 150-unit margin above and
        ' below the wall rows.
        dInjiTop = dInjiTop - 150 - (IC * dKaigyo3)

        DXF_Hakidasi3()

        dInjiTop = dInjiTop - dKaigyo1

        ' The totals label is written in both halves. The SumKabe1P4Y values go at 6200 and 15200,
        ' under the wall-quantity columns.
        buf = "存在壁量合計 (㎝)"

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 2200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()


        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 11200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        buf = Format(SumKabe1P4Y(MM, 0), "0.00")
        If Len(buf) < 7 Then
            buf = Space(7 - Len(buf)) & buf
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 6200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        buf = Format(SumKabe1P4Y(MM, 1), "0.00")
        If Len(buf) < 7 Then
            buf = Space(7 - Len(buf)) & buf
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        dInjiTop = dInjiTop - dKaigyo2

        '壁量充足率
        DXF_Hakidasi3()

        dInjiTop = dInjiTop - dKaigyo1

        ' The sufficiency rate JusokuRituY for each side is printed in the same column positions
        ' as the totals above it.
        buf = "壁量充足率"

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 2200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()


        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 11200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        buf = Format(JusokuRituY(MM, 0), "0.00")
        If Len(buf) < 7 Then
            buf = Space(7 - Len(buf)) & buf
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 6200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        buf = Format(JusokuRituY(MM, 1), "0.00")
        If Len(buf) < 7 Then
            buf = Space(7 - Len(buf)) & buf
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        dInjiTop = dInjiTop - dKaigyo2

        ' A DXF LINE entity is written on layer "11", linetype CONTINUOUS, colour 5. It runs from
        ' (dInjiLeft + 9100, dInjiWW2) down to the current dInjiTop and divides the two halves.
        ' Codes 11 and 21 give the end point, and the final "  0" is the group code that opens
        ' whatever entity is written next.
        DXF_Hakidasi4()
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     5")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 9100)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW2)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 9100)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")

        ' The wall-ratio row is written after the divider ends, so its text can run across the
        ' centre line.
        dInjiTop = dInjiTop - dKaigyo1

        buf = "壁率比"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 2200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        ' When TatemonoHanteiHouhouY(0) is "○", the ratio is shown for reference only. Otherwise
        ' it gets an OK or NG against 0.50. For example, 0.42 prints "0.42 < 0.50  NG", and 0.50
        ' prints "0.50 ≧ 0.50  OK".
        If TatemonoHanteiHouhouY(0) = "○" Then
            If JusokuKabeRitu(MM, 0) >= 0.5 Then
                buf = Format(JusokuKabeRitu(MM, 0), "0.00") & " ≧ 0.50 （参考）"
            Else
                buf = Format(JusokuKabeRitu(MM, 0), "0.00") & " < 0.50 （参考）"
            End If
        Else
            If JusokuKabeRitu(MM, 0) >= 0.5 Then
                buf = Format(JusokuKabeRitu(MM, 0), "0.00") & " ≧ 0.50  OK"
            Else
                buf = Format(JusokuKabeRitu(MM, 0), "0.00") & " < 0.50  NG"
            End If
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 5000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        ' The judgement text JusokuKabeHantei is printed only when the ratio is below 0.50,
        ' whichever way the verdict was labelled. At 0.50 or above, an empty string is still
        ' written as a text record.
        If JusokuKabeRitu(MM, 0) >= 0.5 Then
            buf = ""
        Else
            buf = JusokuKabeHantei(MM, 0)
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 9200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

        dInjiTop = dInjiTop - dKaigyo2

        DXF_Hakidasi4()

        ' This changes the shared text height, so the footnote below and any text written later by
        ' other code use 200 until something resets it.
        dMojiH = 200
        dInjiTop = dInjiTop - 300

        buf = ""

        '特殊
        If (MM = 1 And TokusyuKabeJkeisanChk And Jusoku50upChk(0)) Then GoTo 30000
        If (MM = 2 And TokusyuKabeJkeisanChk And Jusoku50upChk(1)) Then GoTo 30000
        If Not (MM = 3 And TokusyuKabeJkeisanChk And Jusoku50upChk(2)) Then GoTo 30001

30000:
        ' PTypeChk equal to one of the three listed values selects the wording for the special
        ' wall multiplier above 5. Every other value selects the N値 wording. Both explain what the
        ' A～T letters on the wall rows mean.
        If PTypeChk = 1 Or PTypeChk = 2789100 Or PTypeChk = 1986250000 Then
            buf = "A～T付数値は、特殊壁倍率>5を採用し充足率を算定する"
        Else
            buf = "A～T付数値は、Ｎ値用壁倍率を採用し充足率を算定する"
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 10000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, buf)
        DXF_Hakidasi2()

30001:

        Exit Sub
    End Sub

End Class
