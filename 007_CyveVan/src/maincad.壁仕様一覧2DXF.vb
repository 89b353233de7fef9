' Writes a special-wall specification table into the open DXF output `fileNO` as TEXT and LINE
' group-code pairs: a title, five column headers, twenty rows labelled Ａ to Ｔ filled from KabeYoso
' and CadData, and then the frame lines. Placement follows the shared cursor dInjiTop, which is
' lowered step by step and is left at the table's bottom edge when the method returns. dInjiWW1
' keeps the table's top so the closing vertical lines can span the full height. Every text item is
' bracketed by DXF_Hakidasi1 and DXF_Hakidasi2, and only its position, height and string codes are
' written here. DxfCADType chooses whether dMojiP scales the estimated text width used for
' centring.
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs fileNO open for output, KabeYoso with at least 20 rows and indexes up to column 13,
    ''' and CadData readable for rows 1 to LineCount up to column 15.
    ''' </summary>
    Private Sub 壁仕様一覧2DXF()
        Dim i, ii As Integer
        Dim KabeData(30, 6) As String
        Dim HanniFlg(2) As Object
        Dim M As String = ""
        'DXF吐き出し準備
        For i = 0 To 30
            For ii = 0 To 6
                KabeData(i, ii) = ""
            Next
        Next
        'DXF吐き出し
        DXF_Hakidasi1()
        ' DXF group codes come in pairs: 10 and 20 are the insertion x and y, 40 the text height
        ' and 1 the string. With DxfCADType 1 the title sits at a fixed 7600. Otherwise its x is
        ' (18000 - 2800 × dMojiP) / 2, which also gives 7600 when dMojiP is 1, so dMojiP scales
        ' the title's assumed width of 2800.
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 7600.0)
        Else
            PrintLine(fileNO, dInjiLeft + (18000 - (2800 * dMojiP)) / 2)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop - (400))
        ' The title uses a fixed height of 400 instead of dMojiH, and its baseline is 400 below
        ' the starting cursor.
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, "400")
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, "特殊壁仕様一覧")
        DXF_Hakidasi2()
        '罫線
        dInjiTop = dInjiTop - 600
        ' Recorded after the 600 drop and before the headers; every vertical line drawn at the end
        ' starts from this y, so this assignment must stay ahead of any further change to
        ' dInjiTop.
        dInjiWW1 = dInjiTop
        DXF_Hakidasi3()
        dInjiTop = dInjiTop - dKaigyo1

        DXF_Hakidasi1()
        M = "名　称"
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 750 - ((Len(M) * dMojiH) / 2))
        Else
            PrintLine(fileNO, dInjiLeft + 750 - ((Len(M) * dMojiH * dMojiP) / 2))
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, M)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        M = "壁倍率"
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 2750 - ((Len(M) * dMojiH) / 2))
        Else
            PrintLine(fileNO, dInjiLeft + 2750 - ((Len(M) * dMojiH * dMojiP) / 2))
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, M)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        M = "壁仕様"
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 8500 - ((Len(M) * dMojiH) / 2))
        Else
            PrintLine(fileNO, dInjiLeft + 8500 - ((Len(M) * dMojiH * dMojiP) / 2))
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, M)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        M = "内　訳"
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 14250 - ((Len(M) * dMojiH) / 2))
        Else
            PrintLine(fileNO, dInjiLeft + 14250 - ((Len(M) * dMojiH * dMojiP) / 2))
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, M)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        M = "使用階"
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 16750 - ((Len(M) * dMojiH) / 2))
        Else
            PrintLine(fileNO, dInjiLeft + 16750 - ((Len(M) * dMojiH * dMojiP) / 2))
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, M)
        DXF_Hakidasi2()
        '罫線（文字の下）
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi31()


        ' Always exactly twenty rows. Row i reads KabeYoso(i, …) and matches CadData lines whose
        ' column 15 equals i + 1, so row Ａ pairs with value 1. Rows without data still get their
        ' label and separator.
        For i = 0 To 19
            dInjiTop = dInjiTop - 400
            '　文字
            DXF_Hakidasi1()
            ' Full-width letters Ａ to Ｔ, one per index 0 to 19. The loop bounds guarantee that
            ' each pass sets M.
            If i = 0 Then M = "Ａ"
            If i = 1 Then M = "Ｂ"
            If i = 2 Then M = "Ｃ"
            If i = 3 Then M = "Ｄ"
            If i = 4 Then M = "Ｅ"
            If i = 5 Then M = "Ｆ"
            If i = 6 Then M = "Ｇ"
            If i = 7 Then M = "Ｈ"
            If i = 8 Then M = "Ｉ"
            If i = 9 Then M = "Ｊ"
            If i = 10 Then M = "Ｋ"
            If i = 11 Then M = "Ｌ"
            If i = 12 Then M = "Ｍ"
            If i = 13 Then M = "Ｎ"
            If i = 14 Then M = "Ｏ"
            If i = 15 Then M = "Ｐ"
            If i = 16 Then M = "Ｑ"
            If i = 17 Then M = "Ｒ"
            If i = 18 Then M = "Ｓ"
            If i = 19 Then M = "Ｔ"
            PrintLine(fileNO, " 10")
            If DxfCADType = 1 Then
                PrintLine(fileNO, dInjiLeft + 750 - ((Len(M) * dMojiH) / 2))
            Else
                PrintLine(fileNO, dInjiLeft + 750 - ((Len(M) * dMojiH * dMojiP) / 2))
            End If
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, M)
            DXF_Hakidasi2()
            '　耐力壁
            If KabeYoso(i, 6) > 0 And LineCount > 0 Then
                DXF_Hakidasi1()
                HanniFlg(0) = 0
                HanniFlg(1) = 0
                HanniFlg(2) = 0
                For ii = 1 To LineCount
                    ' A line counts when column 0 is 4, column 10 is 30 and column 15 matches the
                    ' row. Column 8 values 1, 2 and 3 set the three floor flags, and other values
                    ' are ignored. Several lines on the same floor just set the same flag again.
                    If CadData(ii, 0) = 4 AndAlso (CadData(ii, 10) = 30 And CadData(ii, 15) = i + 1) Then
                        If CadData(ii, 8) = 1 Then
                            HanniFlg(0) = 1
                        ElseIf CadData(ii, 8) = 2 Then
                            HanniFlg(1) = 1
                        ElseIf CadData(ii, 8) = 3 Then
                            HanniFlg(2) = 1
                        End If
                    End If
                Next
                ' For example, matches on floors 1 and 3 give "1F 3F " with a trailing space. With
                ' no match the empty string is still written as a text entity. This cell sits at a
                ' fixed x of 16450 and is not centred.
                M = ""
                If HanniFlg(0) = 1 Then M = "1F "
                If HanniFlg(1) = 1 Then M = M & "2F "
                If HanniFlg(2) = 1 Then M = M & "3F "
                PrintLine(fileNO, " 10")
                PrintLine(fileNO, dInjiLeft + 16450)
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, M)
                DXF_Hakidasi2()
            End If
            '　壁倍率
            If KabeYoso(i, 6) > 0 Then
                ' The first two branches write the ratio and an N-value text, taken from column 8
                ' or, for a wall with its own N-value ratio, column 13. The last branch writes the
                ' ratio alone.
                If TokusyuKabeNkeisanChk And KabeYoso(i, 8) > 5 And Nchi50upChk Then
                    DXF_Hakidasi1()
                    ' Value cells subtract a quarter of the estimated width instead of half. For
                    ' example, "2.50" with dMojiH 200 starts at 2750 - 200 = 2550, whereas the
                    ' header rule would give 2350.
                    M = Format(KabeYoso(i, 6), "0.00")
                    PrintLine(fileNO, " 10")
                    If DxfCADType = 1 Then
                        PrintLine(fileNO, dInjiLeft + 2750 - ((Len(M) * dMojiH) / 4))
                    Else
                        PrintLine(fileNO, dInjiLeft + 2750 - ((Len(M) * dMojiH * dMojiP) / 4))
                    End If
                    PrintLine(fileNO, " 20")
                    PrintLine(fileNO, dInjiTop)
                    PrintLine(fileNO, " 40")
                    PrintLine(fileNO, dMojiH)
                    PrintLine(fileNO, "  1")
                    PrintLine(fileNO, M)
                    DXF_Hakidasi2()
                    DXF_Hakidasi1()
                    ' The N-value line is written at left + 1900, 600 below the row baseline, so
                    ' it appears under the ratio inside the same column.
                    M = "N値計算用 " & Format(KabeYoso(i, 8), "0.00")
                    PrintLine(fileNO, " 10")
                    PrintLine(fileNO, dInjiLeft + 1900)
                    PrintLine(fileNO, " 20")
                    PrintLine(fileNO, dInjiTop - 600)
                    PrintLine(fileNO, " 40")
                    PrintLine(fileNO, dMojiH)
                    PrintLine(fileNO, "  1")
                    PrintLine(fileNO, M)
                    DXF_Hakidasi2()
                ElseIf Val(KabeYoso(i, 9)) = 1 And Val(KabeYoso(i, 6)) < Val(KabeYoso(i, 13)) And Nchi50upChk Then
                    DXF_Hakidasi1()
                    M = Format(KabeYoso(i, 6), "0.00")
                    PrintLine(fileNO, " 10")
                    If DxfCADType = 1 Then
                        PrintLine(fileNO, dInjiLeft + 2750 - ((Len(M) * dMojiH) / 4))
                    Else
                        PrintLine(fileNO, dInjiLeft + 2750 - ((Len(M) * dMojiH * dMojiP) / 4))
                    End If
                    PrintLine(fileNO, " 20")
                    PrintLine(fileNO, dInjiTop)
                    PrintLine(fileNO, " 40")
                    PrintLine(fileNO, dMojiH)
                    PrintLine(fileNO, "  1")
                    PrintLine(fileNO, M)
                    DXF_Hakidasi2()
                    DXF_Hakidasi1()
                    M = "N値計算用 " & Format(KabeYoso(i, 13), "0.00")
                    PrintLine(fileNO, " 10")
                    PrintLine(fileNO, dInjiLeft + 1900)
                    PrintLine(fileNO, " 20")
                    PrintLine(fileNO, dInjiTop - 600)
                    PrintLine(fileNO, " 40")
                    PrintLine(fileNO, dMojiH)
                    PrintLine(fileNO, "  1")
                    PrintLine(fileNO, M)
                    DXF_Hakidasi2()
                Else
                    DXF_Hakidasi1()
                    M = Format(KabeYoso(i, 6), "0.00")
                    PrintLine(fileNO, " 10")
                    If DxfCADType = 1 Then
                        PrintLine(fileNO, dInjiLeft + 2750 - ((Len(M) * dMojiH) / 4))
                    Else
                        PrintLine(fileNO, dInjiLeft + 2750 - ((Len(M) * dMojiH * dMojiP) / 4))
                    End If
                    PrintLine(fileNO, " 20")
                    PrintLine(fileNO, dInjiTop)
                    PrintLine(fileNO, " 40")
                    PrintLine(fileNO, dMojiH)
                    PrintLine(fileNO, "  1")
                    PrintLine(fileNO, M)
                    DXF_Hakidasi2()
                End If
            Else
                M = ""
            End If
            '　仕様の内訳
            M = KabeYoso(i, 0)
            If M <> "" Then
                DXF_Hakidasi1()
                PrintLine(fileNO, " 10")
                PrintLine(fileNO, dInjiLeft + 4500)
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, M)
                DXF_Hakidasi2()
            End If
            '　筋交い
            If Val(KabeYoso(i, 3)) > 0 Then
                M = Format(KabeYoso(i, 3), "0.00")
                DXF_Hakidasi1()
                PrintLine(fileNO, " 10")
                If DxfCADType = 1 Then
                    PrintLine(fileNO, dInjiLeft + 14250 - ((Len(M) * dMojiH) / 4))
                Else
                    PrintLine(fileNO, dInjiLeft + 14250 - ((Len(M) * dMojiH * dMojiP) / 4))
                End If
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, M)
                DXF_Hakidasi2()
            End If
            '　ボード
            dInjiTop = dInjiTop - dKaigyo3
            M = KabeYoso(i, 1)
            If M <> "" Then
                DXF_Hakidasi1()
                PrintLine(fileNO, " 10")
                PrintLine(fileNO, dInjiLeft + 4500)
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, M)
                DXF_Hakidasi2()
            End If
            If Val(KabeYoso(i, 4)) > 0 Then
                M = Format(KabeYoso(i, 4), "0.00")
                DXF_Hakidasi1()
                PrintLine(fileNO, " 10")
                If DxfCADType = 1 Then
                    PrintLine(fileNO, dInjiLeft + 14250 - ((Len(M) * dMojiH) / 4))
                Else
                    PrintLine(fileNO, dInjiLeft + 14250 - ((Len(M) * dMojiH * dMojiP) / 4))
                End If
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, M)
                DXF_Hakidasi2()
            End If
            '　その他面材
            dInjiTop = dInjiTop - dKaigyo3
            ' Third line of the row: the other-panel name from column 2 and its value from column
            ' 5, following the same empty and zero rules as the lines above.
            M = KabeYoso(i, 2)
            If M <> "" Then
                DXF_Hakidasi1()
                PrintLine(fileNO, " 10")
                PrintLine(fileNO, dInjiLeft + 4500)
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, M)
                DXF_Hakidasi2()
            End If
            If Val(KabeYoso(i, 5)) > 0 Then
                M = Format(KabeYoso(i, 5), "0.00")
                DXF_Hakidasi1()
                PrintLine(fileNO, " 10")
                If DxfCADType = 1 Then
                    PrintLine(fileNO, dInjiLeft + 14250 - ((Len(M) * dMojiH) / 4))
                Else
                    PrintLine(fileNO, dInjiLeft + 14250 - ((Len(M) * dMojiH * dMojiP) / 4))
                End If
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, M)
                DXF_Hakidasi2()
            End If
            ' Separators are drawn only between rows. After row Ｔ the bottom frame line takes
            ' their place. Each row therefore uses 400 + 2 × dKaigyo3 + 150 of height, except the
            ' last, which ends 150 lower without a separator.
            If i < 19 Then
                dInjiTop = dInjiTop - 150
                DXF_Hakidasi31()
            End If
        Next
        '罫線
        dInjiTop = dInjiTop - 150
        ' Each LINE entity is written as layer (8) "11", linetype (6) CONTINUOUS and colour (62),
        ' then start point 10/20 and end point 11/21, followed by a "  0" code that introduces the
        ' next entity. This first one is the bottom edge, from x = left to left + 18100.
        PrintLine(fileNO, "LINE")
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
        ' All vertical lines run from dInjiWW1 down to the final cursor. Colour 5 is used for the
        ' outer frame (x = 0 and 18100), and colour 4 for the inner dividers at 1500, 4000, 13000
        ' and 15500.
        PrintLine(fileNO, "LINE")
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
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 1500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW1)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 1500)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 4000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW1)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 4000)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 13000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW1)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 13000)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     4")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW1)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 15500)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LINE")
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
        ' The method ends right after a "  0" group code, so whatever is written to fileNO next
        ' must begin with an entity or section name.
        PrintLine(fileNO, "  0")
    End Sub

End Class
