' Writes one floor's table of roof-area rows to an open DXF file as text entities. MM picks the
' data set, YukaSyuturyokuData2 or YukaSyuturyokuData3, and YukaMaisu(MM) gives the row count.
' DXF_Hakidasi3 is called once up front. After that, each text is written on fileNO as DXF group
' codes 10, 20, 40 and 1 (X, Y, height, string), with DXF_Hakidasi1 called before and
' DXF_Hakidasi2 after. The vertical cursor dInjiTop is shared state: it is lowered on entry, each
' printed row sits a further dKaigyo3 below it, and on exit it is left at the totals line so later
' output continues underneath. The shared text height dMojiH is also overwritten inside the loop.
Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' Needs fileNO open for output, since every PrintLine writes to it. MM is expected to be 2 or
    ''' 3, because only those values select a data array, skip filtered rows and advance icount.
    ''' </summary>
    Private Sub KabeRyoKeisansyoDXF3()
        Dim i As Integer
        ' Counts rows actually printed, not rows scanned. It, not i, sets each row's Y position,
        ' so skipped rows leave no gap in the table.
        Dim icount As Integer
        Dim moji1 As String = ""
        Dim moji2 As String = ""

        ' Lowers the shared cursor by dKaigyo2 from wherever earlier output left it, and later by
        ' 150 more, below whatever DXF_Hakidasi3 writes.
        dInjiTop = dInjiTop - dKaigyo2
        '-------------------------------------------------------------------------------
        'DXFファイル基本部
        '-------------------------------------------------------------------------------
        DXF_Hakidasi3()

        '-------------------------------------------------------------------------------

        dInjiTop = dInjiTop - 150

        ' Starting at zero puts the first printed row one pitch below the cursor. With dInjiTop
        ' 10000 and dKaigyo3 300, printed rows 1, 2 and 3 sit at Y 9700, 9400 and 9100.
        icount = 0

        ' Rows are 1-based, so index 0 of the data arrays is not read. If YukaMaisu(MM) is below
        ' 1, the body never runs and only the totals line is written.
        For i = 1 To YukaMaisu(MM)

            '-------------------------------------------------------------------------------
            '計算詳細部
            '-------------------------------------------------------------------------------

            If MM = 2 Then
                ' Column 9 acts as a print filter. Rows whose value is below 2 are skipped
                ' entirely, including the shared columns written after this If block.
                If YukaSyuturyokuData2(i, 9) < 2 Then
                    Continue For
                End If

                ' Incremented only after the filter passes, so icount tracks printed lines.
                icount = icount + 1

                ' Column 5 selects the row layout. Value 2 writes columns 0 and 1 as numbers, 10
                ' does the same with an optional height note first, and any other value writes
                ' column 1 as raw text.
                If YukaSyuturyokuData2(i, 5) = 2 Then
                    DXF_Hakidasi1()
                    ' Column 0 is divided by 1000 and shown with three decimals and at least one
                    ' integer digit: 1234 becomes "1.234" and 500 becomes "0.500".
                    moji1 = Format(YukaSyuturyokuData2(i, 0) / 1000, "##0.000")
                    ' Left-pads to nine characters so numbers right-align in their column: "1.234"
                    ' (5 characters) gets 4 spaces. Strings already nine or more characters long
                    ' are left unchanged.
                    If Len(moji1) < 9 Then
                        moji1 = Space(9 - Len(moji1)) + moji1
                    End If
                    ' Standard DXF group codes follow: 10 and 20 give the insertion X and Y, 40
                    ' the text height, and 1 the string itself. Each code line is followed by its
                    ' value line.
                    PrintLine(fileNO, " 10")               ' 番号
                    PrintLine(fileNO, dInjiLeft + 500)
                    PrintLine(fileNO, " 20")               ' 番号
                    ' Every entity of the row uses this same Y, so all columns of one printed row
                    ' line up horizontally.
                    PrintLine(fileNO, dInjiTop - icount * dKaigyo3)
                    PrintLine(fileNO, " 40")               ' 高さ
                    PrintLine(fileNO, dMojiH)
                    PrintLine(fileNO, "  1")               ' 文字
                    PrintLine(fileNO, moji1)

                    DXF_Hakidasi2()
                    DXF_Hakidasi1()
                    moji1 = Format(YukaSyuturyokuData2(i, 1) / 1000, "##0.000")
                    If Len(moji1) < 9 Then
                        moji1 = Space(9 - Len(moji1)) + moji1
                    End If
                    PrintLine(fileNO, " 10")               ' 番号
                    ' Column 1 goes 2300 units right of column 0. The later columns keep that 2300
                    ' step (5100, 7400, 9700, 12000, 14300), and the label sits at 16800.
                    PrintLine(fileNO, dInjiLeft + 2800)
                    PrintLine(fileNO, " 20")               ' 番号
                    PrintLine(fileNO, dInjiTop - icount * dKaigyo3)
                    PrintLine(fileNO, " 40")               ' 高さ
                    PrintLine(fileNO, dMojiH)
                    PrintLine(fileNO, "  1")               ' 文字
                    PrintLine(fileNO, moji1)

                    DXF_Hakidasi2()
                ElseIf YukaSyuturyokuData2(i, 5) = 10 Then
                    ' The height note is added only when the text in column 8 contains 小屋裏,
                    ' matched by InStr anywhere in the string.
                    If InStr(YukaSyuturyokuData2(i, 8), "小屋裏") > 0 Then
                        ' In this MM branch the note is also limited to rows whose column 2 is
                        ' below 99999999, the value that prints as a blank cell further down.
                        If YukaSyuturyokuData2(i, 2) < 99999999 Then
                            DXF_Hakidasi1()
                            ' The note uses a smaller height, 180, and sits at the left margin
                            ' (+100), in front of the numeric columns, on the row's Y.
                            dMojiH = 180
                            moji1 = "h= " & MaxKoyaTakasa(1)
                            PrintLine(fileNO, " 10")               ' 番号
                            PrintLine(fileNO, dInjiLeft + 100)
                            PrintLine(fileNO, " 20")               ' 番号
                            PrintLine(fileNO, dInjiTop - icount * dKaigyo3)
                            PrintLine(fileNO, " 40")               ' 高さ
                            PrintLine(fileNO, dMojiH)
                            PrintLine(fileNO, "  1")               ' 文字
                            PrintLine(fileNO, moji1)
                            ' Height goes back to 250 before the rest of the row is written. When
                            ' the note is skipped, dMojiH keeps whatever value it already had.
                            dMojiH = 250
                            DXF_Hakidasi2()
                        End If
                    End If
                    DXF_Hakidasi1()
                    moji1 = Format(YukaSyuturyokuData2(i, 0) / 1000, "##0.000")
                    If Len(moji1) < 9 Then
                        moji1 = Space(9 - Len(moji1)) + moji1
                    End If
                    PrintLine(fileNO, " 10")               ' 番号
                    PrintLine(fileNO, dInjiLeft + 500)
                    PrintLine(fileNO, " 20")               ' 番号
                    PrintLine(fileNO, dInjiTop - icount * dKaigyo3)
                    PrintLine(fileNO, " 40")               ' 高さ
                    PrintLine(fileNO, dMojiH)
                    PrintLine(fileNO, "  1")               ' 文字
                    PrintLine(fileNO, moji1)

                    DXF_Hakidasi2()
                    DXF_Hakidasi1()
                    moji1 = Format(YukaSyuturyokuData2(i, 1) / 1000, "##0.000")
                    If Len(moji1) < 9 Then
                        moji1 = Space(9 - Len(moji1)) + moji1
                    End If
                    PrintLine(fileNO, " 10")               ' 番号
                    PrintLine(fileNO, dInjiLeft + 2800)
                    PrintLine(fileNO, " 20")               ' 番号
                    PrintLine(fileNO, dInjiTop - icount * dKaigyo3)
                    PrintLine(fileNO, " 40")               ' 高さ
                    PrintLine(fileNO, dMojiH)
                    PrintLine(fileNO, "  1")               ' 文字
                    PrintLine(fileNO, moji1)

                    DXF_Hakidasi2()
                Else
                    ' Fallback layout: column 1 is printed as is, with no division by 1000 and no
                    ' numeric format, starting at the left margin.
                    DXF_Hakidasi1()
                    moji1 = YukaSyuturyokuData2(i, 1)
                    If Len(moji1) < 9 Then
                        moji1 = Space(9 - Len(moji1)) + moji1
                    End If
                    PrintLine(fileNO, " 10")               ' 番号
                    PrintLine(fileNO, dInjiLeft + 100)
                    PrintLine(fileNO, " 20")               ' 番号
                    PrintLine(fileNO, dInjiTop - icount * dKaigyo3)
                    PrintLine(fileNO, " 40")               ' 高さ
                    ' A literal height of 200 is written here instead of dMojiH, so this text's
                    ' size ignores the shared height.
                    PrintLine(fileNO, 200)
                    PrintLine(fileNO, "  1")               ' 文字
                    PrintLine(fileNO, moji1)

                    DXF_Hakidasi2()
                End If
            ElseIf MM = 3 Then
                ' Same filter and counting as the MM = 2 branch, applied to the second data array.
                If YukaSyuturyokuData3(i, 9) < 2 Then
                    Continue For
                End If

                icount = icount + 1

                If YukaSyuturyokuData3(i, 5) = 2 Then
                    DXF_Hakidasi1()
                    moji1 = Format(YukaSyuturyokuData3(i, 0) / 1000, "##0.000")
                    If Len(moji1) < 9 Then
                        moji1 = Space(9 - Len(moji1)) + moji1
                    End If
                    PrintLine(fileNO, " 10")               ' 番号
                    PrintLine(fileNO, dInjiLeft + 500)
                    PrintLine(fileNO, " 20")               ' 番号
                    PrintLine(fileNO, dInjiTop - icount * dKaigyo3)
                    PrintLine(fileNO, " 40")               ' 高さ
                    PrintLine(fileNO, dMojiH)
                    PrintLine(fileNO, "  1")               ' 文字
                    PrintLine(fileNO, moji1)

                    DXF_Hakidasi2()
                    DXF_Hakidasi1()
                    moji1 = Format(YukaSyuturyokuData3(i, 1) / 1000, "##0.000")
                    If Len(moji1) < 9 Then
                        moji1 = Space(9 - Len(moji1)) + moji1
                    End If
                    PrintLine(fileNO, " 10")               ' 番号
                    PrintLine(fileNO, dInjiLeft + 2800)
                    PrintLine(fileNO, " 20")               ' 番号
                    PrintLine(fileNO, dInjiTop - icount * dKaigyo3)
                    PrintLine(fileNO, " 40")               ' 高さ
                    PrintLine(fileNO, dMojiH)
                    PrintLine(fileNO, "  1")               ' 文字
                    PrintLine(fileNO, moji1)

                    DXF_Hakidasi2()
                ElseIf YukaSyuturyokuData3(i, 5) = 10 Then
                    ' Unlike the MM = 2 branch, this note depends only on column 8 and not on
                    ' column 2.
                    If InStr(YukaSyuturyokuData3(i, 8), "小屋裏") > 0 Then
                        DXF_Hakidasi1()
                        dMojiH = 180
                        moji1 = "h= " & MaxKoyaTakasa(1)
                        PrintLine(fileNO, " 10")               ' 番号
                        PrintLine(fileNO, dInjiLeft + 100)
                        PrintLine(fileNO, " 20")               ' 番号
                        PrintLine(fileNO, dInjiTop - icount * dKaigyo3)
                        PrintLine(fileNO, " 40")               ' 高さ
                        PrintLine(fileNO, dMojiH)
                        PrintLine(fileNO, "  1")               ' 文字
                        PrintLine(fileNO, moji1)
                        DXF_Hakidasi2()
                    End If
                    ' Set unconditionally, so after a kind-10 row here every later entity uses
                    ' height 250, whether or not the note was written.
                    dMojiH = 250
                    DXF_Hakidasi1()
                    moji1 = Format(YukaSyuturyokuData3(i, 0) / 1000, "##0.000")
                    If Len(moji1) < 9 Then
                        moji1 = Space(9 - Len(moji1)) + moji1
                    End If
                    PrintLine(fileNO, " 10")               ' 番号
                    PrintLine(fileNO, dInjiLeft + 500)
                    PrintLine(fileNO, " 20")               ' 番号
                    PrintLine(fileNO, dInjiTop - icount * dKaigyo3)
                    PrintLine(fileNO, " 40")               ' 高さ
                    PrintLine(fileNO, dMojiH)
                    PrintLine(fileNO, "  1")               ' 文字
                    PrintLine(fileNO, moji1)

                    DXF_Hakidasi2()
                    DXF_Hakidasi1()
                    moji1 = Format(YukaSyuturyokuData3(i, 1) / 1000, "##0.000")
                    If Len(moji1) < 9 Then
                        moji1 = Space(9 - Len(moji1)) + moji1
                    End If
                    PrintLine(fileNO, " 10")               ' 番号
                    PrintLine(fileNO, dInjiLeft + 2800)
                    PrintLine(fileNO, " 20")               ' 番号
                    PrintLine(fileNO, dInjiTop - icount * dKaigyo3)
                    PrintLine(fileNO, " 40")               ' 高さ
                    PrintLine(fileNO, dMojiH)
                    PrintLine(fileNO, "  1")               ' 文字
                    PrintLine(fileNO, moji1)

                    DXF_Hakidasi2()
                Else
                    DXF_Hakidasi1()
                    ' Column 1 is taken raw, as in the MM = 2 fallback.
                    moji1 = YukaSyuturyokuData3(i, 1)
                    If Len(moji1) < 9 Then
                        moji1 = Space(9 - Len(moji1)) + moji1
                    End If
                    PrintLine(fileNO, " 10")               ' 番号
                    PrintLine(fileNO, dInjiLeft + 100)
                    PrintLine(fileNO, " 20")               ' 番号
                    PrintLine(fileNO, dInjiTop - icount * dKaigyo3)
                    PrintLine(fileNO, " 40")               ' 高さ
                    PrintLine(fileNO, 200)
                    PrintLine(fileNO, "  1")               ' 文字
                    PrintLine(fileNO, moji1)

                    DXF_Hakidasi2()
                End If
            End If

            ' From here on, the columns are written for every row not skipped above, whatever its
            ' kind. Column 4 is formatted without division, so 2.5 becomes "2.500".
            If MM = 2 Then
                moji1 = Format(YukaSyuturyokuData2(i, 4), "##0.000")
            ElseIf MM = 3 Then
                moji1 = Format(YukaSyuturyokuData3(i, 4), "##0.000")
            End If
            ' The entity is opened after the text has been chosen, and padding follows the same
            ' nine-character rule.
            DXF_Hakidasi1()
            If Len(moji1) < 9 Then
                moji1 = Space(9 - Len(moji1)) + moji1
            End If
            PrintLine(fileNO, " 10")               ' 番号
            ' X 5100 is reused by the area total on the totals line, just as 9700 and 14300 are
            ' reused for the SumNX and SumNY totals.
            PrintLine(fileNO, dInjiLeft + 5100)
            PrintLine(fileNO, " 20")               ' 番号
            PrintLine(fileNO, dInjiTop - icount * dKaigyo3)
            PrintLine(fileNO, " 40")               ' 高さ
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")               ' 文字
            PrintLine(fileNO, moji1)

            DXF_Hakidasi2()

            If MM = 2 Then
                ' For MM = 2, the value 99999999 in columns 2, 6, 3 and 7 gives an empty string,
                ' which padding turns into nine spaces, so the cell shows blank. Other values are
                ' divided by 1000 only in columns 2 and 3.
                If YukaSyuturyokuData2(i, 2) = 99999999 Then
                    moji1 = ""
                Else
                    moji1 = Format(YukaSyuturyokuData2(i, 2) / 1000, "##0.000")
                End If
            ElseIf MM = 3 Then
                ' The MM = 3 branches format these columns directly, with no test for 99999999.
                moji1 = Format(YukaSyuturyokuData3(i, 2) / 1000, "##0.000")
            End If
            DXF_Hakidasi1()
            If Len(moji1) < 9 Then
                moji1 = Space(9 - Len(moji1)) + moji1
            End If
            PrintLine(fileNO, " 10")               ' 番号
            ' Column 2 in thousandths goes at 7400, column 6 as is at 9700, column 3 in
            ' thousandths at 12000, and column 7 as is at 14300.
            PrintLine(fileNO, dInjiLeft + 7400)
            PrintLine(fileNO, " 20")               ' 番号
            PrintLine(fileNO, dInjiTop - icount * dKaigyo3)
            PrintLine(fileNO, " 40")               ' 高さ
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")               ' 文字
            PrintLine(fileNO, moji1)

            DXF_Hakidasi2()

            If MM = 2 Then
                If YukaSyuturyokuData2(i, 6) = 99999999 Then
                    moji1 = ""
                Else
                    moji1 = Format(YukaSyuturyokuData2(i, 6), "##0.000")
                End If
            ElseIf MM = 3 Then
                moji1 = Format(YukaSyuturyokuData3(i, 6), "##0.000")
            End If
            DXF_Hakidasi1()
            If Len(moji1) < 9 Then
                moji1 = Space(9 - Len(moji1)) + moji1
            End If
            PrintLine(fileNO, " 10")               ' 番号
            PrintLine(fileNO, dInjiLeft + 9700)
            PrintLine(fileNO, " 20")               ' 番号
            PrintLine(fileNO, dInjiTop - icount * dKaigyo3)
            PrintLine(fileNO, " 40")               ' 高さ
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")               ' 文字
            PrintLine(fileNO, moji1)

            DXF_Hakidasi2()

            If MM = 2 Then
                If YukaSyuturyokuData2(i, 3) = 99999999 Then
                    moji1 = ""
                Else
                    moji1 = Format(YukaSyuturyokuData2(i, 3) / 1000, "##0.000")
                End If
            ElseIf MM = 3 Then
                moji1 = Format(YukaSyuturyokuData3(i, 3) / 1000, "##0.000")
            End If
            DXF_Hakidasi1()
            If Len(moji1) < 9 Then
                moji1 = Space(9 - Len(moji1)) + moji1
            End If
            PrintLine(fileNO, " 10")               ' 番号
            PrintLine(fileNO, dInjiLeft + 12000)
            PrintLine(fileNO, " 20")               ' 番号
            PrintLine(fileNO, dInjiTop - icount * dKaigyo3)
            PrintLine(fileNO, " 40")               ' 高さ
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")               ' 文字
            PrintLine(fileNO, moji1)

            DXF_Hakidasi2()

            If MM = 2 Then
                If YukaSyuturyokuData2(i, 7) = 99999999 Then
                    moji1 = ""
                Else
                    moji1 = Format(YukaSyuturyokuData2(i, 7), "##0.000")
                End If
            ElseIf MM = 3 Then
                moji1 = Format(YukaSyuturyokuData3(i, 7), "##0.000")
            End If
            DXF_Hakidasi1()
            If Len(moji1) < 9 Then
                moji1 = Space(9 - Len(moji1)) + moji1
            End If
            PrintLine(fileNO, " 10")               ' 番号
            PrintLine(fileNO, dInjiLeft + 14300)
            PrintLine(fileNO, " 20")               ' 番号
            PrintLine(fileNO, dInjiTop - icount * dKaigyo3)
            PrintLine(fileNO, " 40")               ' 高さ
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")               ' 文字
            PrintLine(fileNO, moji1)

            DXF_Hakidasi2()

            ' The last column is a short label built from columns 5 and 8 (and also column 7 for
            ' MM = 2), written without padding.
            If MM = 2 Then
                moji2 = YukaSyuturyokuData2(i, 8)
                ' Kind 2 gives "□ " plus the name. Names longer than three characters are cut to
                ' their first three, so "ABCDE" gives "□ ABC".
                If YukaSyuturyokuData2(i, 5) = 2 And moji2 = "Bal" Then
                    moji1 = "□ Bal"
                ElseIf YukaSyuturyokuData2(i, 5) = 2 And moji2 <> "Bal" Then
                    If Len(moji2) > 3 Then
                        moji1 = "□ " & Strings.Left(moji2, 3)
                    Else
                        moji1 = "□ " & moji2
                    End If
                ElseIf YukaSyuturyokuData2(i, 5) = 10 And YukaSyuturyokuData2(i, 7) = 99999999 Then
                    ' Checked before the general kind-10 case, so a kind-10 row whose column 7 is
                    ' 99999999 gets the star instead of a name. This test exists only in the MM =
                    ' 2 branch.
                    moji1 = "★"
                ElseIf YukaSyuturyokuData2(i, 5) = 10 Then
                    ' Other kind-10 rows get one of two fixed labels, depending on whether column
                    ' 8 contains 小屋裏.
                    If InStr(YukaSyuturyokuData2(i, 8), "小屋裏") > 0 Then
                        moji1 = "小屋裏"
                    Else
                        moji1 = "太陽光Ｐ"
                    End If
                Else
                    ' Every other kind gets "⊿ " plus at most three characters of column 8.
                    If Len(moji2) > 3 Then
                        moji1 = "⊿ " & Strings.Left(moji2, 3)
                    Else
                        moji1 = "⊿ " & moji2
                    End If
                End If
            ElseIf MM = 3 Then
                ' Same label rules as MM = 2, without the star case.
                moji2 = YukaSyuturyokuData3(i, 8)
                If YukaSyuturyokuData3(i, 5) = 2 And moji2 = "Bal" Then
                    moji1 = "□ Bal"
                ElseIf YukaSyuturyokuData3(i, 5) = 2 And moji2 <> "Bal" Then
                    If Len(moji2) > 3 Then
                        moji1 = "□ " & Strings.Left(moji2, 3)
                    Else
                        moji1 = "□ " & moji2
                    End If
                ElseIf YukaSyuturyokuData3(i, 5) = 10 Then
                    If InStr(YukaSyuturyokuData3(i, 8), "小屋裏") > 0 Then
                        moji1 = "小屋裏"
                    Else
                        moji1 = "太陽光Ｐ"
                    End If
                Else
                    If Len(moji2) > 3 Then
                        moji1 = "⊿ " & Strings.Left(moji2, 3)
                    Else
                        moji1 = "⊿ " & moji2
                    End If
                End If
            End If
            ' The label goes at X 16800, the rightmost column, using the current dMojiH.
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")               ' 番号
            PrintLine(fileNO, dInjiLeft + 16800)
            PrintLine(fileNO, " 20")               ' 番号
            PrintLine(fileNO, dInjiTop - icount * dKaigyo3)
            PrintLine(fileNO, " 40")               ' 高さ
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")               ' 文字
            PrintLine(fileNO, moji1)

            DXF_Hakidasi2()

        Next

        ' Moves the shared cursor past all printed rows plus a 550 gap. With 4 printed rows,
        ' dKaigyo3 300 and dInjiTop 9850, the totals line lands at 9850 - 1200 - 550 = 8100, and
        ' the cursor stays there after return.
        dInjiTop = dInjiTop - (icount * dKaigyo3) - 550
        ' The totals line starts with this label at the left margin. Its entities use dInjiTop
        ' directly instead of a row offset.
        moji1 = "この階重心算定屋根面積"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")               ' 番号
        PrintLine(fileNO, dInjiLeft + 100)
        PrintLine(fileNO, " 20")               ' 番号
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")               ' 高さ
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")               ' 文字
        PrintLine(fileNO, moji1)

        DXF_Hakidasi2()

        DXF_Hakidasi1()
        ' TyokuYukaMensekiChk chooses which per-floor area array feeds the total, and
        ' SumYukaMensekiDSub(MM) is added either way. The result has two decimals, unlike the
        ' three used in the rows.
        If TyokuYukaMensekiChk Then
            moji1 = Format(TyokuYukaMenseki(MM) + SumYukaMensekiDSub(MM), "###0.00")
        Else
            moji1 = Format(SumYukaMenseki(MM) + SumYukaMensekiDSub(MM), "###0.00")
        End If
        ' "###0.00" keeps at least one integer digit, so 0.5 prints as "0.50" and is padded to "
        ' 0.50".
        If Len(moji1) < 9 Then
            moji1 = Space(9 - Len(moji1)) + moji1
        End If

        PrintLine(fileNO, " 10")               ' 番号
        PrintLine(fileNO, dInjiLeft + 5100)
        PrintLine(fileNO, " 20")               ' 番号
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")               ' 高さ
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")               ' 文字
        PrintLine(fileNO, moji1)

        DXF_Hakidasi2()

        DXF_Hakidasi1()
        ' The sum of SumNX(MM) and SumNXDSub(MM), with three decimals, placed at 9700 under the
        ' column 6 values.
        moji1 = Format(SumNX(MM) + SumNXDSub(MM), "###0.000")
        If Len(moji1) < 9 Then
            moji1 = Space(9 - Len(moji1)) + moji1
        End If
        PrintLine(fileNO, " 10")               ' 番号
        PrintLine(fileNO, dInjiLeft + 9700)
        PrintLine(fileNO, " 20")               ' 番号
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")               ' 高さ
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")               ' 文字
        PrintLine(fileNO, moji1)

        DXF_Hakidasi2()

        DXF_Hakidasi1()
        ' The sum of SumNY(MM) and SumNYDSub(MM), placed at 14300 under the column 7 values. This
        ' is the last entity the method writes.
        moji1 = Format(SumNY(MM) + SumNYDSub(MM), "###0.000")
        If Len(moji1) < 9 Then
            moji1 = Space(9 - Len(moji1)) + moji1
        End If
        PrintLine(fileNO, " 10")               ' 番号
        PrintLine(fileNO, dInjiLeft + 14300)
        PrintLine(fileNO, " 20")               ' 番号
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")               ' 高さ
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")               ' 文字
        PrintLine(fileNO, moji1)

        DXF_Hakidasi2()

    End Sub
End Class
