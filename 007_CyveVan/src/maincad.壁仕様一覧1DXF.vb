' Writes a wall-specification table into an open DXF file as text and LINE entities, built from
' the loaded CAD rows. It first collects distinct wall specifications from CadData rows of kind 4
' into the shared KabeSiyoDB table and marks in KabeSiyoDBichi which floors each one appears on.
' It then writes a title, four column headers, one row per specification sorted by wall ratio,
' blank filler rows up to 22, and finally the outer frame and column dividers. The cursor dInjiTop
' moves downward as output is written, and dInjiWW1 keeps the table top so the vertical lines,
' drawn last, can span from there to the final bottom. fileNO must already be open and dInjiLeft
' and dInjiTop set before the call.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports VB = Microsoft.VisualBasic


Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing; it leaves KabeSiyoCount, KabeSiyoDB, KabeSiyoDBichi,
    ''' MMM and dInjiTop changed for code that runs afterwards.
    ''' </summary>
    Private Sub 壁仕様一覧1DXF()
        'Dxf壁仕様一覧

        Dim UcAr As Single
        Dim i, j, ii, KabeCount, UcCol As Integer
        Dim Ichi, KabeCount2 As Integer
        Dim SS As String
        ' UC keeps one entry per printed row, from index 1: column 0 is the ratio and columns 1 to
        ' 6 are the three KabeSiyoList pairs, so repeats can be recognized at the duplicate check.
        ' At most 30 entries are ever used.
        Dim UC(50, 6) As String
        ' buKaisu is set to 0 below and never changed here, so the initialization block before the
        ' row loop always runs.
        Dim buKaisu As Object, KabeKai As Integer


        For i = 0 To 50
            For j = 0 To 6
                UC(i, j) = ""
            Next
        Next

        ' Text height 250 and width factor 0.8 apply to every cell; dMojiP enters the x-centering
        ' math only when DxfCADType is not 1.
        dMojiH = 250
        dMojiP = 0.8

        buKaisu = 0

        KabeSiyoCount = 0

        For i = 0 To 50
            For j = 0 To 2
                KabeSiyoDBichi(i, j) = 0
            Next
        Next

        ' First pass registers each distinct triple of columns 9, 10 and 11 from rows whose column
        ' 0 is 4; a triple already present jumps to S1 and the row is skipped. Column 9 is what
        ' the ratio column later prints.
        For i = 1 To LineCount

            If CadData(i, 0) = 4 Then

                If KabeSiyoCount > 0 Then


                    For j = 1 To KabeSiyoCount
                        If KabeSiyoDB(j, 0) = CadData(i, 9) And KabeSiyoDB(j, 1) = CadData(i, 10) And KabeSiyoDB(j, 2) = CadData(i, 11) Then
                            GoTo S1
                        End If
                    Next

                End If

                SS = CadData(i, 10)


                ' A row whose column 10 is "30" with a positive column 15 is not registered,
                ' though the same triple can still be registered from another row.
                If SS = "30" And Val(CadData(i, 15)) > 0 Then Continue For



                ' Capped at 30: when a 31st distinct triple appears, the count is set back to 30
                ' and the scan stops, so later rows are not examined.
                KabeSiyoCount = KabeSiyoCount + 1
                If KabeSiyoCount > 30 Then
                    KabeSiyoCount = 30
                    Exit For
                End If
                KabeSiyoDB(KabeSiyoCount, 0) = CadData(i, 9)
                KabeSiyoDB(KabeSiyoCount, 1) = CadData(i, 10)
                KabeSiyoDB(KabeSiyoCount, 2) = CadData(i, 11)
S1:
            End If
        Next

        ' With nothing registered the floor pass is skipped, but the title, headers, blank rows
        ' and frame are still written.
        If KabeSiyoCount = 0 Then

            GoTo S3
        End If
        ' Second pass: for every kind-4 row, column 8 of 1, 2 or 3 sets floor flag 0, 1 or 2 of
        ' each matching entry; other values set nothing. A spec used on floors 1 and 3 ends with
        ' flags 1, 0, 1 and prints as "1F 3F ".
        For i = 1 To LineCount

            If CadData(i, 0) = 4 Then


                For j = 1 To KabeSiyoCount
                    If KabeSiyoDB(j, 0) = CadData(i, 9) And KabeSiyoDB(j, 1) = CadData(i, 10) And KabeSiyoDB(j, 2) = CadData(i, 11) Then

                        If CadData(i, 8) = 1 Then
                            KabeSiyoDBichi(j, 0) = 1
                        ElseIf CadData(i, 8) = 2 Then
                            KabeSiyoDBichi(j, 1) = 1
                        ElseIf CadData(i, 8) = 3 Then
                            KabeSiyoDBichi(j, 2) = 1
                        End If

                    End If
                Next
            End If
        Next
S3:
        ' Groups 10, 20, 40 and 1 are the DXF x, y, text height and string. Title x is a fixed
        ' 7600 for DxfCADType 1, otherwise (18000 - 2800 * 0.8) / 2 = 7880, where 2800 is the
        ' seven title characters times height 400, centered in the 18000-wide table.
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 7600.0#)
        Else
            PrintLine(fileNO, dInjiLeft + ((18000 - 2800 * dMojiP) / 2))
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop - 400)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, "400")

        PrintLine(fileNO, "  1")
        PrintLine(fileNO, "耐力壁仕様一覧")
        DXF_Hakidasi2()


        ' dInjiWW1 records the y 600 below the title as the upper end of every vertical line drawn
        ' at the end.
        dInjiTop = dInjiTop - 600
        dInjiWW1 = dInjiTop
        DXF_Hakidasi3()
        dInjiTop = dInjiTop - dKaigyo1
        '壁倍率
        DXF_Hakidasi1()
        SS = "壁倍率"
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 1750 - Len(SS) * dMojiH / 2)
        Else
            PrintLine(fileNO, dInjiLeft + 1750 - Len(SS) * dMojiH * dMojiP / 2)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, SS)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        SS = "壁仕様"
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 7250 - Len(SS) * dMojiH / 2)
        Else
            PrintLine(fileNO, dInjiLeft + 7250 - Len(SS) * dMojiH * dMojiP / 2)
        End If

        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, SS)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        SS = "内　訳"
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 12750 - Len(SS) * dMojiH / 2)
        Else
            PrintLine(fileNO, dInjiLeft + 12750 - Len(SS) * dMojiH * dMojiP / 2)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, SS)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        SS = "使用階"
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 16250 - Len(SS) * dMojiH / 2)
        Else
            PrintLine(fileNO, dInjiLeft + 16250 - Len(SS) * dMojiH * dMojiP / 2)
        End If

        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, SS)
        DXF_Hakidasi2()

        UcCol = 0

        ' UcAr is the ratio being searched for, Ichi the last matched index, and KabeCount2 the
        ' number of entries in UC.
        If buKaisu = 0 Then
            UcAr = 0.5
            Ichi = 0
            KabeKai = 0
            KabeCount2 = 0
            KabeCount = 1

        End If

        ' Each iteration takes the next entry in ascending ratio order. It searches after Ichi for
        ' UcAr; when nothing matches it raises UcAr by 0.5, resets Ichi to 0 and searches again.
        ' Ratios 2.0, 1.0, 2.0 come out as entries 2, 1, 3. Ratios off the 0.5 grid or above 5.0
        ' are never printed.
        For i = 1 To KabeSiyoCount
S0:

            For j = Ichi + 1 To KabeSiyoCount

                If KabeSiyoDB(j, 0) = UcAr Then

                    Ichi = j
                    MMM = j
                    GoTo S2

                End If
            Next

            UcAr = UcAr + 0.5
            Ichi = 0
            ' Reaching 5.5 ends the whole loop, even if iterations remain.
            If UcAr = 5.5 Then Exit For
            GoTo S0
S2:
            ' MMM passes the matched index to SujikaiSiyoHyoji; the duplicate check and the cells
            ' below read KabeSiyoList after this call.
            SujikaiSiyoHyoji()



            ' If the ratio and all six KabeSiyoList strings equal a row already printed, KabeKai
            ' counts it and S4 skips drawing, so UcCol does not advance. Entries registered from
            ' different triples can still collapse here.
            If KabeCount2 <> 0 Then
                For ii = 1 To KabeCount2

                    If UC(ii, 0) = KabeSiyoDB(Ichi, 0) And UC(ii, 1) = KabeSiyoList(0, 0) And UC(ii, 2) = KabeSiyoList(0, 1) And UC(ii, 3) = KabeSiyoList(1, 0) And UC(ii, 4) = KabeSiyoList(1, 1) And UC(ii, 5) = KabeSiyoList(2, 0) And UC(ii, 6) = KabeSiyoList(2, 1) Then
                        KabeKai = KabeKai + 1
                        GoTo S4
                    End If
                Next
            End If

            KabeCount2 = KabeCount2 + 1
            UC(KabeCount2, 0) = KabeSiyoDB(Ichi, 0)
            UC(KabeCount2, 1) = KabeSiyoList(0, 0)
            UC(KabeCount2, 2) = KabeSiyoList(0, 1)
            UC(KabeCount2, 3) = KabeSiyoList(1, 0)
            UC(KabeCount2, 4) = KabeSiyoList(1, 1)
            UC(KabeCount2, 5) = KabeSiyoList(2, 0)
            UC(KabeCount2, 6) = KabeSiyoList(2, 1)


            ' Moves down dKaigyo2, draws the row separator at that y, then drops 400 to the
            ' baseline of the row's text.
            dInjiTop = dInjiTop - dKaigyo2

            DXF_Hakidasi31()
            dInjiTop = dInjiTop - 400
            DXF_Hakidasi1()
            ' The ratio cell centers with a quarter rather than a half: "2.50" gives 1750 - 4 *
            ' 250 / 4 = 1500, or 1550 with 0.8.
            SS = Format(KabeSiyoDB(Ichi, 0), "0.00")
            PrintLine(fileNO, " 10")
            If DxfCADType = 1 Then
                PrintLine(fileNO, dInjiLeft + 1750 - Len(SS) * dMojiH / 4)
            Else
                PrintLine(fileNO, dInjiLeft + 1750 - Len(SS) * dMojiH * dMojiP / 4)
            End If

            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, SS)
            DXF_Hakidasi2()


            ' The floor cell sits at a fixed x of 15950, not centered, and is written even when no
            ' flag is set, with an empty string.
            DXF_Hakidasi1()
            SS = ""

            If KabeSiyoDBichi(Ichi, 0) = 1 Then
                SS = "1F "
            End If
            If KabeSiyoDBichi(Ichi, 1) = 1 Then
                SS = SS & "2F "
            End If
            If KabeSiyoDBichi(Ichi, 2) = 1 Then
                SS = SS & "3F "
            End If


            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 15950)


            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, SS)
            DXF_Hakidasi2()

            ' When 枠組壁工法 is checked, the spec and breakdown text is skipped, but dInjiTop still
            ' drops 2 * dKaigyo3, the same as the two line steps in the other branch, so row
            ' height stays equal.
            If Check枠組壁工法.Checked = True Then GoTo 表示済
            ' Three spec lines follow: column 0 strings are left-aligned at 4500 and column 1
            ' strings are centered on 12750. An empty string writes nothing, but the line spacing
            ' is still applied.
            SS = KabeSiyoList(0, 0)

            If SS <> "" Then
                DXF_Hakidasi1()
                PrintLine(fileNO, " 10")
                PrintLine(fileNO, dInjiLeft + 4500)
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, SS)
                DXF_Hakidasi2()
            End If

            ' When all three breakdown strings are empty, the first breakdown cell shows the ratio
            ' in "0.00" form, so that column is not blank.
            If KabeSiyoList(0, 1) = "" And KabeSiyoList(1, 1) = "" And KabeSiyoList(2, 1) = "" Then
                SS = Format(KabeSiyoDB(Ichi, 0), "0.00")
            Else
                SS = KabeSiyoList(0, 1)
            End If

            If SS <> "" Then
                DXF_Hakidasi1()
                PrintLine(fileNO, " 10")
                If DxfCADType = 1 Then
                    PrintLine(fileNO, dInjiLeft + 12750 - Len(SS) * dMojiH / 4)
                Else
                    PrintLine(fileNO, dInjiLeft + 12750 - Len(SS) * dMojiH * dMojiP / 4)
                End If

                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, SS)
                DXF_Hakidasi2()
            End If

            dInjiTop = dInjiTop - dKaigyo3

            SS = KabeSiyoList(1, 0)

            If SS <> "" Then
                DXF_Hakidasi1()
                PrintLine(fileNO, " 10")
                PrintLine(fileNO, dInjiLeft + 4500)
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, SS)
                DXF_Hakidasi2()
            End If


            SS = KabeSiyoList(1, 1)

            If SS <> "" Then
                DXF_Hakidasi1()
                PrintLine(fileNO, " 10")
                If DxfCADType = 1 Then
                    PrintLine(fileNO, dInjiLeft + 12750 - Len(SS) * dMojiH / 4)
                Else
                    PrintLine(fileNO, dInjiLeft + 12750 - Len(SS) * dMojiH * dMojiP / 4)
                End If
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, SS)
                DXF_Hakidasi2()
            End If
            dInjiTop = dInjiTop - dKaigyo3

            SS = KabeSiyoList(2, 0)

            If SS <> "" Then
                DXF_Hakidasi1()
                PrintLine(fileNO, " 10")

                PrintLine(fileNO, dInjiLeft + 4500)
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, SS)
                DXF_Hakidasi2()
            End If


            SS = KabeSiyoList(2, 1)

            If SS <> "" Then
                DXF_Hakidasi1()
                PrintLine(fileNO, " 10")
                If DxfCADType = 1 Then
                    PrintLine(fileNO, dInjiLeft + 12750 - Len(SS) * dMojiH / 4)
                Else
                    PrintLine(fileNO, dInjiLeft + 12750 - Len(SS) * dMojiH * dMojiP / 4)
                End If
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, SS)
                DXF_Hakidasi2()
            End If


            GoTo S5
表示済:
            dInjiTop = dInjiTop - dKaigyo3 * 2
S5:

            ' UcCol counts only the rows drawn; at 22 the loop stops, so the table holds at most
            ' 22 rows.
            UcCol = UcCol + 1

            If UcCol = 22 Then
                Exit For
            End If

S4:
        Next
        ' Closes the last row 150 lower, then pads with blank rows 900 apart up to 22 row slots;
        ' for example, 5 drawn rows get 17 fillers.
        dInjiTop = dInjiTop - 150
        DXF_Hakidasi31()
        If UcCol < 22 Then
            For j = 1 To 22 - UcCol
                dInjiTop = dInjiTop - 900
                DXF_Hakidasi31()

            Next
        End If


        ' "LINE" is written without its own "  0" group, so the preceding output must end with
        ' one; each LINE here ends with "  0" for the next entity. Groups 8, 6 and 62 set layer
        ' "11", the linetype and color 5 for outer edges or 4 for dividers; 10/20 and 11/21 are
        ' the start and end points. This is the bottom edge across the full 18100 width.
        PrintLine(fileNO, "LINE")    '線を書く
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     5")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 18100)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        ' Left border, from the table top in dInjiWW1 down to the final bottom.
        PrintLine(fileNO, "LINE")    '線を書く
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     5")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW1)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        ' Divider between the ratio and spec columns.
        PrintLine(fileNO, "LINE")    '線を書く
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 3500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW1)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 3500)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        ' Divider between the spec and breakdown columns.
        PrintLine(fileNO, "LINE")    '線を書く
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 11000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW1)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 11000)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        ' Divider between the breakdown and floor columns.
        PrintLine(fileNO, "LINE")    '線を書く
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 14500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW1)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 14500)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        ' Right border at 18100; the trailing "  0" leaves the file waiting for the next entity
        ' name.
        PrintLine(fileNO, "LINE")    '線を書く
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     5")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 18100)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW1)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 18100)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")

    End Sub

End Class
