' Fills the shared 3×3 table KabeSiyoList with up to three component rows for the wall entry at
' index MMM of KabeSiyoDB. Each row holds a Japanese label in column 0 and a two-decimal value
' string in column 1. The layout is chosen by the code in KabeSiyoDB(MMM, 1). Within a layout, the
' row contents are usually picked by the total in KabeSiyoDB(MMM, 0), or for code 30 by
' KabeSiyoDB(MMM, 2). The flags Tekkin9Chk and TutinuriKABEChk only swap a label between two
' variants and never change a value. Callers set MMM and the flags beforehand and read
' KabeSiyoList afterwards, since nothing is returned.
Partial Module Module1

    Sub SujikaiSiyoHyoji()

        ' Every cell is reset to an empty string first, including column 2, which nothing below
        ' writes. Rows a branch leaves untouched therefore read as blank instead of keeping text
        ' from the previous entry, and an unmatched code or total yields a fully or partly empty
        ' table.
        For I = 0 To 2
            For j = 0 To 2
                KabeSiyoList(I, j) = ""
            Next
        Next

        ' Outer switch on the layout code; a code with no Case here, such as 19 or 31, leaves the
        ' table entirely empty.
        Select Case KabeSiyoDB(MMM, 1)
            ' Code 1 writes nothing, so all rows stay blank.
            Case 1
            Case 2
                ' For code 2 the total selects the single-brace size, and the value written equals
                ' that total, e.g. total 1.5 gives the 30*90 label with "1.50". A total other than
                ' 1, 1.5, 2 or 3 leaves row 0 empty.
                Select Case KabeSiyoDB(MMM, 0)
                    Case 1
                        ' Tekkin9Chk only chooses between the 9φ and 15*90 labels; both carry
                        ' 1.00, so the flag changes display text and not the value.
                        If Tekkin9Chk = True Then
                            KabeSiyoList(0, 0) = "9φ　片筋かい"
                            KabeSiyoList(0, 1) = "1.00"
                        Else
                            KabeSiyoList(0, 0) = "15*90　片筋かい"
                            KabeSiyoList(0, 1) = "1.00"
                        End If

                    Case 1.5
                        KabeSiyoList(0, 0) = "30*90　片筋かい"
                        KabeSiyoList(0, 1) = "1.50"
                    Case 2
                        KabeSiyoList(0, 0) = "45*90　片筋かい"
                        KabeSiyoList(0, 1) = "2.00"
                    Case 3
                        KabeSiyoList(0, 0) = "90*90　片筋かい"
                        KabeSiyoList(0, 1) = "3.00"
                End Select

            Case 3
                ' Code 3 mirrors code 2 with cross braces at doubled values, e.g. total 4 gives
                ' the 45*90 cross brace at "4.00".
                Select Case KabeSiyoDB(MMM, 0)
                    Case 2
                        If Tekkin9Chk = True Then
                            KabeSiyoList(0, 0) = "9φ　たすき掛け筋かい"
                            KabeSiyoList(0, 1) = "2.00"
                        Else
                            KabeSiyoList(0, 0) = "15*90　たすき掛け筋かい"
                            KabeSiyoList(0, 1) = "2.00"
                        End If
                    Case 3
                        KabeSiyoList(0, 0) = "30*90　たすき掛け筋かい"
                        KabeSiyoList(0, 1) = "3.00"
                    Case 4
                        KabeSiyoList(0, 0) = "45*90　たすき掛け筋かい"
                        KabeSiyoList(0, 1) = "4.00"
                    Case 5
                        KabeSiyoList(0, 0) = "90*90　たすき掛け筋かい"
                        KabeSiyoList(0, 1) = "5.00"
                End Select
            Case 4
                ' Code 4 is a plywood row only; a total of exactly 5 switches to the double-layer
                ' label.
                If KabeSiyoDB(MMM, 0) = 5 Then
                    KabeSiyoList(0, 0) = "合板２重張り"
                Else
                    KabeSiyoList(0, 0) = "合板張り"
                End If
                ' The value is the total itself, formatted to two decimals, e.g. 2.5 gives "2.50".
                KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0), "0.00")
            Case 5, 6
                ' Codes 5 and 6 put the wall finish in row 0 at a fixed 0.50 and a single brace in
                ' row 1. TutinuriKABEChk picks the mud-plastered or lath label.
                If TutinuriKABEChk = True Then
                    KabeSiyoList(0, 0) = "土塗壁"
                    KabeSiyoList(0, 1) = "0.50"
                Else
                    KabeSiyoList(0, 0) = "木摺壁"
                    KabeSiyoList(0, 1) = "0.50"
                End If
                ' The brace matches the total minus row 0's 0.50, e.g. total 2.5 selects 45*90 at
                ' 2.00, since 0.50 + 2.00 = 2.50. Any other total leaves row 1 empty while row 0
                ' stays filled.
                Select Case KabeSiyoDB(MMM, 0)
                    Case 1.5
                        If Tekkin9Chk = True Then
                            KabeSiyoList(1, 0) = "9φ　片筋かい"
                            KabeSiyoList(1, 1) = "1.00"
                        Else
                            KabeSiyoList(1, 0) = "15*90　片筋かい"
                            KabeSiyoList(1, 1) = "1.00"

                        End If
                    Case 2
                        KabeSiyoList(1, 0) = "30*90　片筋かい"
                        KabeSiyoList(1, 1) = "1.50"
                    Case 2.5
                        KabeSiyoList(1, 0) = "45*90　片筋かい"
                        KabeSiyoList(1, 1) = "2.00"
                    Case 3.5
                        KabeSiyoList(1, 0) = "90*90　片筋かい"
                        KabeSiyoList(1, 1) = "3.00"
                End Select
            Case 7
                If TutinuriKABEChk = True Then
                    KabeSiyoList(0, 0) = "土塗壁"
                    KabeSiyoList(0, 1) = "0.50"
                Else
                    KabeSiyoList(0, 0) = "木摺壁"
                    KabeSiyoList(0, 1) = "0.50"
                End If
                ' Same pattern as codes 5 and 6, but with cross braces, e.g. total 3.5 gives 0.50
                ' + 3.00.
                Select Case KabeSiyoDB(MMM, 0)
                    Case 2.5
                        If Tekkin9Chk = True Then
                            KabeSiyoList(1, 0) = "9φ　たすき掛け筋かい"
                            KabeSiyoList(1, 1) = "2.00"
                        Else
                            KabeSiyoList(1, 0) = "15*90　たすき掛け筋かい"
                            KabeSiyoList(1, 1) = "2.00"

                        End If
                    Case 3.5
                        KabeSiyoList(1, 0) = "30*90　たすき掛け筋かい"
                        KabeSiyoList(1, 1) = "3.00"
                    Case 4.5
                        KabeSiyoList(1, 0) = "45*90　たすき掛け筋かい"
                        KabeSiyoList(1, 1) = "4.00"
                End Select
            Case 8
                ' Code 8 puts plywood first and the finish second. The plywood value is the total
                ' less the finish's 0.50, e.g. total 3 gives "2.50".
                KabeSiyoList(0, 0) = "合板張り"
                KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 0.5, "0.00")
                If TutinuriKABEChk = True Then
                    KabeSiyoList(1, 0) = "土塗壁"
                    KabeSiyoList(1, 1) = "0.50"
                Else
                    KabeSiyoList(1, 0) = "木摺壁"
                    KabeSiyoList(1, 1) = "0.50"
                End If
            Case 9, 10
                ' For codes 9 and 10 the plywood value in row 0 is the total minus the brace value
                ' written to row 1, so the two rows add up to the total. The label is set before
                ' the switch, so an unmatched total leaves row 0 with a label but an empty value.
                KabeSiyoList(0, 0) = "合板張り"
                Select Case KabeSiyoDB(MMM, 0)
                    Case 2.5
                        KabeSiyoList(1, 0) = "30*90　片筋かい"
                        KabeSiyoList(1, 1) = "1.50"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 1.5, "0.00")
                    Case 3
                        KabeSiyoList(1, 0) = "45*90　片筋かい"
                        KabeSiyoList(1, 1) = "2.00"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 2, "0.00")
                    Case 3.5
                        KabeSiyoList(1, 0) = "45*90　片筋かい"
                        KabeSiyoList(1, 1) = "2.00"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 2, "0.00")
                    ' The pairing is by total, not by size order: total 4 uses the 30*90 brace,
                    ' giving plywood 4 − 1.5 = "2.50", while 3 and 3.5 use 45*90.
                    Case 4
                        KabeSiyoList(1, 0) = "30*90　片筋かい"
                        KabeSiyoList(1, 1) = "1.50"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 1.5, "0.00")
                    Case 4.5
                        KabeSiyoList(1, 0) = "45*90　片筋かい"
                        KabeSiyoList(1, 1) = "2.00"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 2, "0.00")
                    Case 5
                        KabeSiyoList(1, 0) = "90*90　片筋かい"
                        KabeSiyoList(1, 1) = "3.00"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 3, "0.00")

                End Select
            Case 11
                ' Code 11 fixes a 30*90 cross brace at 3.00 whatever the total, so plywood gets
                ' total − 3, e.g. 4.5 gives "1.50". The subtraction has no range check.
                KabeSiyoList(0, 0) = "合板張り"
                KabeSiyoList(1, 0) = "30*90　たすき掛け筋かい"
                KabeSiyoList(1, 1) = "3.00"
                KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 3, "0.00")

            Case 12, 13
                KabeSiyoList(0, 0) = "合板張り"
                ' Codes 12 and 13 fill all three rows: plywood, the finish at 0.50, and then a
                ' brace in row 2.
                If TutinuriKABEChk = True Then
                    KabeSiyoList(1, 0) = "土塗壁"
                    KabeSiyoList(1, 1) = "0.50"
                Else
                    KabeSiyoList(1, 0) = "木摺壁"
                    KabeSiyoList(1, 1) = "0.50"
                End If
                ' The plywood value subtracts finish plus brace: 0.50 + 1.50 = 2 for 30*90, e.g.
                ' total 4 gives "2.00". For total 5 it subtracts 0.50 + 2.00 = 2.5, giving "2.50".
                Select Case KabeSiyoDB(MMM, 0)
                    Case 3
                        KabeSiyoList(2, 0) = "30*90　片筋かい"
                        KabeSiyoList(2, 1) = "1.50"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 2, "0.00")
                    Case 3.5
                        KabeSiyoList(2, 0) = "30*90　片筋かい"
                        KabeSiyoList(2, 1) = "1.50"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 2, "0.00")
                    Case 4
                        KabeSiyoList(2, 0) = "30*90　片筋かい"
                        KabeSiyoList(2, 1) = "1.50"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 2, "0.00")
                    Case 4.5
                        KabeSiyoList(2, 0) = "30*90　片筋かい"
                        KabeSiyoList(2, 1) = "1.50"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 2, "0.00")
                    Case 5
                        KabeSiyoList(2, 0) = "45*90　片筋かい"
                        KabeSiyoList(2, 1) = "2.00"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 2.5, "0.00")
                End Select
            Case 14, 15
                KabeSiyoList(0, 0) = "合板張り"
                ' Codes 14 and 15 have no finish row. Totals 3 and 3.5 pair with 30*90 and 4 to 5
                ' with 45*90, e.g. total 5 gives plywood "3.00".
                Select Case KabeSiyoDB(MMM, 0)
                    Case 3
                        KabeSiyoList(1, 0) = "30*90　片筋かい"
                        KabeSiyoList(1, 1) = "1.50"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 1.5, "0.00")
                    Case 3.5
                        KabeSiyoList(1, 0) = "30*90　片筋かい"
                        KabeSiyoList(1, 1) = "1.50"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 1.5, "0.00")
                    Case 4
                        KabeSiyoList(1, 0) = "45*90　片筋かい"
                        KabeSiyoList(1, 1) = "2.00"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 2, "0.00")
                    Case 4.5
                        KabeSiyoList(1, 0) = "45*90　片筋かい"
                        KabeSiyoList(1, 1) = "2.00"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 2, "0.00")
                    Case 5
                        KabeSiyoList(1, 0) = "45*90　片筋かい"
                        KabeSiyoList(1, 1) = "2.00"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 2, "0.00")
                End Select
            Case 16, 17
                KabeSiyoList(0, 0) = "合板張り"
                If TutinuriKABEChk = True Then
                    KabeSiyoList(1, 0) = "土塗壁"
                    KabeSiyoList(1, 1) = "0.50"
                Else
                    KabeSiyoList(1, 0) = "木摺壁"
                    KabeSiyoList(1, 1) = "0.50"
                End If
                ' Codes 16 and 17 always use 45*90 in row 2, so plywood is total − (0.50 + 2.00),
                ' e.g. total 4 gives "1.50".
                Select Case KabeSiyoDB(MMM, 0)
                    Case 3.5
                        KabeSiyoList(2, 0) = "45*90　片筋かい"
                        KabeSiyoList(2, 1) = "2.00"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 2.5, "0.00")
                    Case 4
                        KabeSiyoList(2, 0) = "45*90　片筋かい"
                        KabeSiyoList(2, 1) = "2.00"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 2.5, "0.00")
                    Case 4.5
                        KabeSiyoList(2, 0) = "45*90　片筋かい"
                        KabeSiyoList(2, 1) = "2.00"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 2.5, "0.00")
                End Select
            Case 18
                ' Code 18 fixes a 45*90 cross brace at 4.00, and plywood takes the rest, e.g.
                ' total 5 gives "1.00".
                KabeSiyoList(0, 0) = "合板張り"
                KabeSiyoList(1, 0) = "45*90　たすき掛け筋かい"
                KabeSiyoList(1, 1) = "4.00"
                KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 4, "0.00")

            Case 20
                ' Code 20 is a single finish row. Only a total of exactly 0.5 lets TutinuriKABEChk
                ' pick the label; any other total is labelled mud-plastered and shows the total
                ' itself, e.g. 1.5 gives "1.50".
                If KabeSiyoDB(MMM, 0) = 0.5 Then
                    If TutinuriKABEChk = True Then
                        KabeSiyoList(0, 0) = "土塗壁"
                        KabeSiyoList(0, 1) = "0.50"
                    Else
                        KabeSiyoList(0, 0) = "木摺壁"
                        KabeSiyoList(0, 1) = "0.50"
                    End If
                Else
                    KabeSiyoList(0, 0) = "土塗壁"
                    KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0), "0.00")
                End If

            Case 30
                ' Code 30 labels row 0 as a special wall and picks the brace from KabeSiyoDB(MMM,
                ' 2) instead of the total. The row 0 value is the total minus the brace value.
                KabeSiyoList(0, 0) = "特殊壁"
                Select Case KabeSiyoDB(MMM, 2)
                    ' Sub-code 0 adds no brace, so row 1 and the row 0 value both stay empty and
                    ' only the label remains.
                    Case 0
                    Case 1
                        KabeSiyoList(1, 0) = "30*90　片筋かい"
                        KabeSiyoList(1, 1) = "1.50"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 1.5, "0.00")
                    Case 2
                        KabeSiyoList(1, 0) = "30*90　片筋かい"
                        KabeSiyoList(1, 1) = "1.50"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 1.5, "0.00")
                    Case 3
                        KabeSiyoList(1, 0) = "30*90　たすき掛け筋かい"
                        KabeSiyoList(1, 1) = "3.00"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 3, "0.00")
                    Case 4
                        KabeSiyoList(1, 0) = "45*90　片筋かい"
                        KabeSiyoList(1, 1) = "2.00"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 2, "0.00")
                    Case 5
                        KabeSiyoList(1, 0) = "45*90　片筋かい"
                        KabeSiyoList(1, 1) = "2.00"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 2, "0.00")
                    Case 6
                        KabeSiyoList(1, 0) = "45*90　たすき掛け筋かい"
                        KabeSiyoList(1, 1) = "4.00"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 4, "0.00")
                    ' Sub-codes 1/2, 4/5 and 7/8 share a brace, e.g. sub-code 7 with total 4.5
                    ' gives 90*90 at 3.00 and the special wall at "1.50".
                    Case 7
                        KabeSiyoList(1, 0) = "90*90　片筋かい"
                        KabeSiyoList(1, 1) = "3.00"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 3, "0.00")
                    Case 8
                        KabeSiyoList(1, 0) = "90*90　片筋かい"
                        KabeSiyoList(1, 1) = "3.00"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 3, "0.00")
                    Case 9
                        KabeSiyoList(1, 0) = "90*90　たすき掛け筋かい"
                        KabeSiyoList(1, 1) = "5.00"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 5, "0.00")
                End Select

            Case 40, 41
                ' Codes 40 and 41 fix a mud-plastered wall at 1.00 regardless of TutinuriKABEChk,
                ' and the total picks the brace, e.g. total 3 gives 45*90 at 2.00, and 1.00 + 2.00
                ' matches the total.
                KabeSiyoList(0, 0) = "土塗壁"
                KabeSiyoList(0, 1) = "1.00"
                Select Case KabeSiyoDB(MMM, 0)
                    Case 2
                        If Tekkin9Chk = True Then
                            KabeSiyoList(1, 0) = "9φ　片筋かい"
                            KabeSiyoList(1, 1) = "1.00"
                        Else
                            KabeSiyoList(1, 0) = "15*90　片筋かい"
                            KabeSiyoList(1, 1) = "1.00"

                        End If
                    Case 2.5
                        KabeSiyoList(1, 0) = "30*90　片筋かい"
                        KabeSiyoList(1, 1) = "1.50"
                    Case 3
                        KabeSiyoList(1, 0) = "45*90　片筋かい"
                        KabeSiyoList(1, 1) = "2.00"
                    Case 4
                        KabeSiyoList(1, 0) = "90*90　片筋かい"
                        KabeSiyoList(1, 1) = "3.00"
                End Select

            Case 42, 43
                ' Codes 42 and 43 are the same with the wall at 1.50, e.g. total 2.5 selects the
                ' 9φ or 15*90 brace at 1.00.
                KabeSiyoList(0, 0) = "土塗壁"
                KabeSiyoList(0, 1) = "1.50"
                Select Case KabeSiyoDB(MMM, 0)
                    Case 2.5
                        If Tekkin9Chk = True Then
                            KabeSiyoList(1, 0) = "9φ　片筋かい"
                            KabeSiyoList(1, 1) = "1.00"
                        Else
                            KabeSiyoList(1, 0) = "15*90　片筋かい"
                            KabeSiyoList(1, 1) = "1.00"
                        End If
                    Case 3
                        KabeSiyoList(1, 0) = "30*90　片筋かい"
                        KabeSiyoList(1, 1) = "1.50"
                    Case 3.5
                        KabeSiyoList(1, 0) = "45*90　片筋かい"
                        KabeSiyoList(1, 1) = "2.00"
                    Case 4.5
                        KabeSiyoList(1, 0) = "90*90　片筋かい"
                        KabeSiyoList(1, 1) = "3.00"
                End Select

            Case 44
                ' Code 44 uses cross braces over a 1.00 wall, e.g. total 4 gives 30*90 cross brace
                ' at 3.00.
                KabeSiyoList(0, 0) = "土塗壁"
                KabeSiyoList(0, 1) = "1.00"
                Select Case KabeSiyoDB(MMM, 0)
                    Case 3
                        If Tekkin9Chk = True Then
                            KabeSiyoList(1, 0) = "9φ　たすき掛け筋かい"
                            KabeSiyoList(1, 1) = "2.00"
                        Else
                            KabeSiyoList(1, 0) = "15*90　たすき掛け筋かい"
                            KabeSiyoList(1, 1) = "2.00"
                        End If
                    Case 4
                        KabeSiyoList(1, 0) = "30*90　たすき掛け筋かい"
                        KabeSiyoList(1, 1) = "3.00"
                    Case 5
                        KabeSiyoList(1, 0) = "45*90　たすき掛け筋かい"
                        KabeSiyoList(1, 1) = "4.00"
                End Select

            Case 45
                ' Code 45 is code 44 with the wall at 1.50, e.g. total 3.5 gives a 9φ or 15*90
                ' cross brace at 2.00.
                KabeSiyoList(0, 0) = "土塗壁"
                KabeSiyoList(0, 1) = "1.50"
                Select Case KabeSiyoDB(MMM, 0)
                    Case 3.5
                        If Tekkin9Chk = True Then
                            KabeSiyoList(1, 0) = "9φ　たすき掛け筋かい"
                            KabeSiyoList(1, 1) = "2.00"
                        Else
                            KabeSiyoList(1, 0) = "15*90　たすき掛け筋かい"
                            KabeSiyoList(1, 1) = "2.00"
                        End If
                    Case 4.5
                        KabeSiyoList(1, 0) = "30*90　たすき掛け筋かい"
                        KabeSiyoList(1, 1) = "3.00"
                    Case 5
                        KabeSiyoList(1, 0) = "45*90　たすき掛け筋かい"
                        KabeSiyoList(1, 1) = "4.00"
                End Select

            Case 46
                ' Code 46 places plywood over a fixed 1.00 mud-plastered wall and subtracts that
                ' value, e.g. total 3 gives plywood "2.00"; code 47 does the same with 1.50.
                KabeSiyoList(0, 0) = "合板張り"
                KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 1, "0.00")
                KabeSiyoList(1, 0) = "土塗壁"
                KabeSiyoList(1, 1) = "1.00"

            Case 47
                KabeSiyoList(0, 0) = "合板張り"
                KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 1.5, "0.00")
                KabeSiyoList(1, 0) = "土塗壁"
                KabeSiyoList(1, 1) = "1.50"

            Case 48, 49
                ' Codes 48 and 49 always use a 30*90 brace in row 2, so plywood is total − (1.00 +
                ' 1.50), e.g. total 5 gives "2.50". An unmatched total leaves the plywood value
                ' empty while rows 0 and 1 keep their labels.
                KabeSiyoList(0, 0) = "合板張り"
                KabeSiyoList(1, 0) = "土塗壁"
                KabeSiyoList(1, 1) = "1.00"

                Select Case KabeSiyoDB(MMM, 0)
                    Case 3.5
                        KabeSiyoList(2, 0) = "30*90　片筋かい"
                        KabeSiyoList(2, 1) = "1.50"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 2.5, "0.00")
                    Case 4
                        KabeSiyoList(2, 0) = "30*90　片筋かい"
                        KabeSiyoList(2, 1) = "1.50"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 2.5, "0.00")
                    Case 4.5
                        KabeSiyoList(2, 0) = "30*90　片筋かい"
                        KabeSiyoList(2, 1) = "1.50"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 2.5, "0.00")
                    Case 5
                        KabeSiyoList(2, 0) = "30*90　片筋かい"
                        KabeSiyoList(2, 1) = "1.50"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 2.5, "0.00")
                End Select

            Case 50, 51
                ' Codes 50 and 51 raise the wall to 1.50, so plywood is total − 3, e.g. total 4.5
                ' gives "1.50".
                KabeSiyoList(0, 0) = "合板張り"
                KabeSiyoList(1, 0) = "土塗壁"
                KabeSiyoList(1, 1) = "1.50"
                Select Case KabeSiyoDB(MMM, 0)
                    Case 4
                        KabeSiyoList(2, 0) = "30*90　片筋かい"
                        KabeSiyoList(2, 1) = "1.50"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 3, "0.00")
                    Case 4.5
                        KabeSiyoList(2, 0) = "30*90　片筋かい"
                        KabeSiyoList(2, 1) = "1.50"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 3, "0.00")
                    Case 5
                        KabeSiyoList(2, 0) = "30*90　片筋かい"
                        KabeSiyoList(2, 1) = "1.50"
                        KabeSiyoList(0, 1) = Format(KabeSiyoDB(MMM, 0) - 3, "0.00")
                End Select
        End Select

    End Sub

End Module
