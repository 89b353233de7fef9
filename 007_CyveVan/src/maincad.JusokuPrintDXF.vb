' Builds one page of a wall-balance report as DXF group-code/value pairs written to the open file
' fileNO. It first derives the list lengths, the X- and Y-direction sufficiency verdicts and the
' smaller-over-larger ratios for index MM, storing them in shared arrays, then writes the text
' items. Vertical placement follows the shared cursor dInjiTop, which each row lowers by dKaigyo1,
' dKaigyo2 or dKaigyo3. Horizontal positions are fixed offsets from dInjiLeft on an 18000-wide
' page split into a left half and a right half shifted by about 9000. Each text item is framed by
' DXF_Hakidasi1 and DXF_Hakidasi2, and DXF_Hakidasi3 is called at row boundaries. A GoTo-driven
' block picks the area rows, then the wall lists, totals, a divider LINE and the wall-ratio
' verdict follow before JusokuPrintDXF1 is called.
Partial Public Class maincad
    Inherits Form

    Private Sub JusokuPrintDXF()

        ' s(0) and s(1) carry the left-half and right-half area of the row being written; most
        ' area blocks compute them, but at L3 the value left by an earlier block is reused, so
        ' reordering the blocks changes which numbers print. Declared As Object, so the arithmetic
        ' and Format calls on them are late-bound.
        Dim s(1) As Object
        Dim ii As Integer
        ' ccc starts as the symbol number read from column 5 of a wall row and becomes a
        ' zero-based KabeYoso row index once it is known to lie in 1..20.
        Dim ccc As Integer
        ' kigoNo holds the symbol number (1 to 20) shown as a letter before a wall row's factor
        ' and amount; zero means no letter, and it is reset for each row.
        Dim kigoNo As Integer

        ' msg is reused for every string written; msg2 holds the letter prefix of the current wall
        ' row.
        Dim msg As String = ""
        Dim msg2 As String = ""
        '２．番号化

        For ii = 1 To 50
            ' Each scan finds the length of a zero-terminated list: rows are read from 1 upward,
            ' and the first row whose column 1 is zero ends the list, so the count is ii - 1.
            ' Example: rows 1 to 3 non-zero and row 4 zero give a count of 3. If rows 1 to 50 are
            ' all non-zero, Exit For is never reached and the count keeps its previous value. All
            ' twelve lists are counted whatever MM is; index 1, 2 or 3 of each count array matches
            ' the Data1, Data2 or Data3 arrays.
            If KabeJusokuData1UX(ii, 1) = 0 Then
                JusokuUXcount(1) = ii - 1
                Exit For
            End If
        Next
        For ii = 1 To 50
            If KabeJusokuData1DX(ii, 1) = 0 Then
                JusokuDXcount(1) = ii - 1
                Exit For
            End If
        Next
        For ii = 1 To 50
            If KabeJusokuData1LY(ii, 1) = 0 Then
                JusokuLYcount(1) = ii - 1
                Exit For
            End If
        Next
        For ii = 1 To 50
            If KabeJusokuData1RY(ii, 1) = 0 Then
                JusokuRYcount(1) = ii - 1
                Exit For
            End If
        Next
        For ii = 1 To 50
            ' Same scans for the second set of lists, stored at index 2 of the count arrays.
            If KabeJusokuData2UX(ii, 1) = 0 Then
                JusokuUXcount(2) = ii - 1
                Exit For
            End If
        Next
        For ii = 1 To 50
            If KabeJusokuData2DX(ii, 1) = 0 Then
                JusokuDXcount(2) = ii - 1
                Exit For
            End If
        Next
        For ii = 1 To 50
            If KabeJusokuData2LY(ii, 1) = 0 Then
                JusokuLYcount(2) = ii - 1
                Exit For
            End If
        Next
        For ii = 1 To 50
            If KabeJusokuData2RY(ii, 1) = 0 Then
                JusokuRYcount(2) = ii - 1
                Exit For
            End If
        Next
        For ii = 1 To 50
            ' Same scans for the third set of lists, stored at index 3.
            If KabeJusokuData3UX(ii, 1) = 0 Then
                JusokuUXcount(3) = ii - 1
                Exit For
            End If
        Next
        For ii = 1 To 50
            If KabeJusokuData3DX(ii, 1) = 0 Then
                JusokuDXcount(3) = ii - 1
                Exit For
            End If
        Next
        For ii = 1 To 50
            If KabeJusokuData3LY(ii, 1) = 0 Then
                JusokuLYcount(3) = ii - 1
                Exit For
            End If
        Next
        For ii = 1 To 50
            If KabeJusokuData3RY(ii, 1) = 0 Then
                JusokuRYcount(3) = ii - 1
                Exit For
            End If
        Next


        ' Where a MaxTakakuMenseki column for this MM is zero, the matching required amount and
        ' sufficiency ratio are forced to zero before any verdict is formed: column 3 pairs with X
        ' index 1, column 2 with X index 0, column 0 with Y index 0 and column 1 with Y index 1.
        ' The totals row later prints column 3 beside X index 1 on the left half and column 2
        ' beside X index 0 on the right, so these pairings must stay in step.
        If MaxTakakuMenseki(MM, 3) = 0 Then
            HituyoKabe1P4X(MM, 1) = 0
            JusokuRituX(MM, 1) = 0
        End If
        If MaxTakakuMenseki(MM, 2) = 0 Then
            HituyoKabe1P4X(MM, 0) = 0
            JusokuRituX(MM, 0) = 0
        End If
        If MaxTakakuMenseki(MM, 0) = 0 Then
            HituyoKabe1P4Y(MM, 0) = 0
            JusokuRituY(MM, 0) = 0
        End If
        If MaxTakakuMenseki(MM, 1) = 0 Then
            HituyoKabe1P4Y(MM, 1) = 0
            JusokuRituY(MM, 1) = 0
        End If

        ' The Y-direction verdict goes to JusokuKabeHantei(MM, 0). Both Y ratios must be at least
        ' 1 for the "at least 1" text, so a side zeroed above always yields the "below 1" text.
        ' When TatemonoHanteiHouhouY(0) is "○", the text is marked （参考） as reference only instead
        ' of ending in OK or NG.
        If TatemonoHanteiHouhouY(0) = "○" Then
            If JusokuRituY(MM, 0) >= 1 And JusokuRituY(MM, 1) >= 1 Then
                JusokuKabeHantei(MM, 0) = "両端壁量充足率１以上 （参考）"
            Else
                JusokuKabeHantei(MM, 0) = "両端壁量充足率１未満 （参考）"
            End If
        Else
            If JusokuRituY(MM, 0) >= 1 And JusokuRituY(MM, 1) >= 1 Then
                JusokuKabeHantei(MM, 0) = "両端壁量充足率１以上　OK"
            Else
                JusokuKabeHantei(MM, 0) = "両端壁量充足率１未満　NG"
            End If
        End If

        ' Ratio of the smaller Y sufficiency ratio to the larger, truncated rather than rounded to
        ' two decimals by Fix(x * 100) / 100. Example: 0.7 and 0.9 give 0.777… → 77 → 0.77. A
        ' divisor of zero or less gives 0 instead of a division, and equal positive values give
        ' 1.00.
        If JusokuRituY(MM, 0) <= JusokuRituY(MM, 1) Then
            If JusokuRituY(MM, 1) <= 0 Then
                JusokuKabeRitu(MM, 0) = 0
            Else
                JusokuKabeRitu(MM, 0) = Fix(JusokuRituY(MM, 0) / JusokuRituY(MM, 1) * 100) / 100
            End If
        ElseIf JusokuRituY(MM, 0) > JusokuRituY(MM, 1) Then
            ' Here index 0 is the larger value, so it becomes the divisor and gets the same zero
            ' guard.
            If JusokuRituY(MM, 0) <= 0 Then
                JusokuKabeRitu(MM, 0) = 0
            Else
                JusokuKabeRitu(MM, 0) = Fix(JusokuRituY(MM, 1) / JusokuRituY(MM, 0) * 100) / 100
            End If
        End If

        ' The X-direction verdict follows the same rules using TatemonoHanteiHouhouX(0) and is
        ' stored at JusokuKabeHantei(MM, 1). Only this X verdict and the X ratio below are printed
        ' by this method; the Y results stay in the shared arrays.
        If TatemonoHanteiHouhouX(0) = "○" Then
            If JusokuRituX(MM, 0) >= 1 And JusokuRituX(MM, 1) >= 1 Then
                JusokuKabeHantei(MM, 1) = "両端壁量充足率１以上 （参考）"
            Else
                JusokuKabeHantei(MM, 1) = "両端壁量充足率１未満 （参考）"
            End If
        Else
            If JusokuRituX(MM, 0) >= 1 And JusokuRituX(MM, 1) >= 1 Then
                JusokuKabeHantei(MM, 1) = "両端壁量充足率１以上　OK"
            Else
                JusokuKabeHantei(MM, 1) = "両端壁量充足率１未満　NG"
            End If
        End If
        ' X ratio, smaller over larger truncated to two decimals and stored at JusokuKabeRitu(MM,
        ' 1); it is the value compared with 0.50 at the bottom of the page.
        If JusokuRituX(MM, 0) <= JusokuRituX(MM, 1) Then
            If JusokuRituX(MM, 1) <= 0 Then
                JusokuKabeRitu(MM, 1) = 0
            Else
                JusokuKabeRitu(MM, 1) = Fix(JusokuRituX(MM, 0) / JusokuRituX(MM, 1) * 100) / 100
            End If
        ElseIf JusokuRituX(MM, 0) > JusokuRituX(MM, 1) Then
            If JusokuRituX(MM, 0) <= 0 Then
                JusokuKabeRitu(MM, 1) = 0
            Else
                JusokuKabeRitu(MM, 1) = Fix(JusokuRituX(MM, 1) / JusokuRituX(MM, 0) * 100) / 100
            End If
        End If
        ' Page title chosen by MM; for any MM other than 1, 2 or 3 msg stays empty and the title
        ' is written as an empty string.
        If MM = 1 Then msg = "１階壁率比計算"
        If MM = 2 Then msg = "２階壁率比計算"
        If MM = 3 Then msg = "３階壁率比計算"

        ' Title text: x is centred across the 18000-unit page by subtracting an assumed text width
        ' of 2800 (scaled by dMojiP unless DxfCADType is 1) and halving the rest. With DxfCADType
        ' 1 this gives x = dInjiLeft + 7600; the text sits 400 below the cursor with height 400.
        DXF_Hakidasi1()
        ' Each group-code line (" 10" x, " 20" y, " 40" height, "  1" string) is followed by its
        ' value on the next line; the pairs must keep this order and count, or codes and values
        ' fall out of step in the file.
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + (18000 - 2800) / 2)
        Else
            PrintLine(fileNO, dInjiLeft + (18000 - 2800 * dMojiP) / 2)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop - 400)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, "400")
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        ' The title takes 600 units of height; dInjiWW1 records the cursor just below it.
        dInjiTop = dInjiTop - 600
        dInjiWW1 = dInjiTop
        DXF_Hakidasi3()
        dInjiTop = dInjiTop - dKaigyo1

        ' Subheading centred with its width estimated as character count times dMojiH. Example:
        ' this 13-character string with dMojiH of 200 and DxfCADType 1 gives x = dInjiLeft +
        ' (18000 - 2600) / 2 = dInjiLeft + 7700.
        msg = "建告１３５２号 壁率比計算"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + (18000 - Len(msg) * dMojiH) / 2)
        Else
            PrintLine(fileNO, dInjiLeft + (18000 - Len(msg) * dMojiH * dMojiP) / 2)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        ' dInjiWW2 is set here and again after the direction heading; the later value is the top
        ' of the vertical divider drawn near the end.
        dInjiTop = dInjiTop - dKaigyo2
        dInjiWW2 = dInjiTop
        DXF_Hakidasi3()
        dInjiTop = dInjiTop - dKaigyo1
        ' Direction heading, centred the same way as the subheading.
        msg = "Ｘ方向"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + (18000 - Len(msg) * dMojiH) / 2)
        Else
            PrintLine(fileNO, dInjiLeft + (18000 - Len(msg) * dMojiH * dMojiP) / 2)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        dInjiTop = dInjiTop - dKaigyo2
        dInjiWW2 = dInjiTop
        DXF_Hakidasi3()
        dInjiTop = dInjiTop - dKaigyo1
        DXF_Hakidasi1()
        ' Group labels: "上" is centred on offset 4500, the middle of the left half, and "下" on
        ' 13500, the middle of the right half. Each is one character, so only half of one
        ' character width is subtracted.
        msg = "上"
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 4500 - dMojiH / 2)
        Else
            PrintLine(fileNO, dInjiLeft + 4500 - dMojiH * dMojiP / 2)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        msg = "下"
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 13500 - dMojiH / 2)
        Else
            PrintLine(fileNO, dInjiLeft + 13500 - dMojiH * dMojiP / 2)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        dInjiTop = dInjiTop - dKaigyo2

        DXF_Hakidasi3()
        dInjiTop = dInjiTop - dKaigyo1

        ' Header row of the area table. The left half uses offsets 500, 2300/2600, 4300/4500 and
        ' 6100/6200, and the right half repeats them shifted by 9000 to 9100 (9600, 11300/11600,
        ' 13300/13500, 15100/15200), so a new column must be added in both halves.
        msg = "1/4 床面積"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 9600)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        msg = "(㎡)"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 2600)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 11600)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        msg = "地震力倍率"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 4500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 13500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()

        ' Heading for the required wall amount; values under it are padded to 7 characters, one
        ' more than the area and factor columns.
        msg = "必要壁量(㎝)"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 6100)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15100)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        ' After the header row the cursor drops by dKaigyo2, DXF_Hakidasi3 is called, and the
        ' cursor drops by dKaigyo1 before the first data row; the same sequence closes every table
        ' section below.
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3()
        dInjiTop = dInjiTop - dKaigyo1
        ' First area row. For MM 1 and 2, the index-0 entry of JusikuKaiMenseki1/2 selects which
        ' halves print: the left half (column 3) only when that value is not positive, and the
        ' right half (column 2) only when its value is not positive. With both positive the row is
        ' skipped via L2 without moving the cursor. With only column 3 positive, just s(1) is
        ' computed and control jumps to L0 for the right half.
        If MM = 1 Then
            If JusikuKaiMenseki1(0, 3) > 0 And JusikuKaiMenseki1(0, 2) > 0 Then
                GoTo L2
            Else
                If JusikuKaiMenseki1(0, 3) > 0 Then
                    ' Area = MaxTakakuMenseki minus the JusikuKoyaMenseki and JusikuKoyaMensekiTA1
                    ' entries of the same column, rounded half-up to two decimals by Fix(x * 100 +
                    ' 0.5) / 100 for non-negative x. Example: 45.678 → 4567.8 + 0.5 → Fix 4568 →
                    ' 45.68.
                    s(1) = Fix((MaxTakakuMenseki(1, 2) - JusikuKoyaMenseki(1, 2) - JusikuKoyaMensekiTA1(2, 2) - JusikuKoyaMensekiTA1(3, 2)) * 100 + 0.5) / 100
                    GoTo L0
                Else
                    ' Column 3 not positive: both halves are computed, and the right half may
                    ' still be skipped at L0.
                    s(0) = Fix((MaxTakakuMenseki(1, 3) - JusikuKoyaMenseki(1, 3) - JusikuKoyaMensekiTA1(2, 3) - JusikuKoyaMensekiTA1(3, 3)) * 100 + 0.5) / 100
                    s(1) = Fix((MaxTakakuMenseki(1, 2) - JusikuKoyaMenseki(1, 2) - JusikuKoyaMensekiTA1(2, 2) - JusikuKoyaMensekiTA1(3, 2)) * 100 + 0.5) / 100
                End If
            End If
        ElseIf MM = 2 Then
            ' Same selection for MM 2 using JusikuKaiMenseki2; besides JusikuKoyaMenseki, only the
            ' row-3 entry of JusikuKoyaMensekiTA2 is deducted.
            If JusikuKaiMenseki2(0, 3) > 0 And JusikuKaiMenseki2(0, 2) > 0 Then
                GoTo L2
            Else
                If JusikuKaiMenseki2(0, 3) > 0 Then
                    s(1) = Fix((MaxTakakuMenseki(2, 2) - JusikuKoyaMenseki(2, 2) - JusikuKoyaMensekiTA2(3, 2)) * 100 + 0.5) / 100
                    GoTo L0
                Else
                    s(0) = Fix((MaxTakakuMenseki(2, 3) - JusikuKoyaMenseki(2, 3) - JusikuKoyaMensekiTA2(3, 3)) * 100 + 0.5) / 100
                    s(1) = Fix((MaxTakakuMenseki(2, 2) - JusikuKoyaMenseki(2, 2) - JusikuKoyaMensekiTA2(3, 2)) * 100 + 0.5) / 100
                End If
            End If
        ElseIf MM = 3 Then
            ' MM 3 has no selection: both halves print in this single row, only JusikuKoyaMenseki
            ' is deducted, and after L1 control jumps straight to the attic row at L7.
            s(0) = Fix((MaxTakakuMenseki(3, 3) - JusikuKoyaMenseki(3, 3)) * 100 + 0.5) / 100
            s(1) = Fix((MaxTakakuMenseki(3, 2) - JusikuKoyaMenseki(3, 2)) * 100 + 0.5) / 100
        End If
        ' Row label for the left half; the same label is repeated for the right half at L0.
        If MM = 1 Then
            msg = "平　家　建"
        ElseIf MM = 2 Then
            msg = "２階建２階"
        ElseIf MM = 3 Then
            msg = "３階建３階"
        End If
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()

        ' Right-aligns to 6 characters by left-padding with spaces, since each text is placed at a
        ' fixed x. Example: 3.5 formats to "3.50" (4 characters) and gains two spaces; longer
        ' strings are left as they are and extend to the right.
        msg = Format(s(0), "0.00")
        If Len(msg) < 6 Then
            msg = Space(6 - Len(msg)) & msg
        End If
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 2300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        ' Factor for this row: SonotaJisinRyoku(MM, 0) for MM 1 and 2, and JisinRyoku(MM) for MM
        ' 3.
        If MM = 1 Then
            msg = Format(SonotaJisinRyoku(1, 0), "0.00")
        ElseIf MM = 2 Then
            msg = Format(SonotaJisinRyoku(2, 0), "0.00")
        ElseIf MM = 3 Then
            msg = Format(JisinRyoku(MM), "0.00")
        End If
        If Len(msg) < 6 Then
            msg = Space(6 - Len(msg)) & msg
        End If
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 4300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        ' Required amount = factor × area, rounded half-up to two decimals. Example: factor 1.17
        ' and area 45.68 give 53.4456 → 5344.56 + 0.5 → Fix 5345 → 53.45, then padded to 7
        ' characters.
        If MM = 1 Then
            msg = Format(Fix(SonotaJisinRyoku(1, 0) * s(0) * 100 + 0.5) / 100, "0.00")
        ElseIf MM = 2 Then
            msg = Format(Fix(SonotaJisinRyoku(2, 0) * s(0) * 100 + 0.5) / 100, "0.00")
        ElseIf MM = 3 Then
            msg = Format(Fix(JisinRyoku(MM) * s(0) * 100 + 0.5) / 100, "0.00")
        End If
        If Len(msg) < 7 Then
            msg = Space(7 - Len(msg)) & msg
        End If
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 6200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
' Right half of the first row. For MM 1 and 2 it is skipped to L1 when the column-2 value of the
' index-0 entry is positive; the label matches the left half.
L0:
        If MM = 1 Then
            If JusikuKaiMenseki1(0, 2) > 0 Then
                GoTo L1
            End If
            msg = "平　家　建"
        ElseIf MM = 2 Then
            If JusikuKaiMenseki2(0, 2) > 0 Then
                GoTo L1
            End If
            msg = "２階建２階"
        ElseIf MM = 3 Then
            msg = "３階建３階"
        End If
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 9600)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()

        ' For MM 1 to 3, s(1) was set either before the jump to L0 or together with s(0), so it is
        ' assigned on every path that reaches this point.
        msg = Format(s(1), "0.00")
        If Len(msg) < 6 Then
            msg = Space(6 - Len(msg)) & msg
        End If
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 11300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        ' Same factor and rounded product as the left half, applied to s(1).
        If MM = 1 Then
            msg = Format(SonotaJisinRyoku(1, 0), "0.00")
        ElseIf MM = 2 Then
            msg = Format(SonotaJisinRyoku(2, 0), "0.00")
        ElseIf MM = 3 Then
            msg = Format(JisinRyoku(MM), "0.00")
        End If
        If Len(msg) < 6 Then
            msg = Space(6 - Len(msg)) & msg
        End If
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 13300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        If MM = 1 Then
            msg = Format(Fix(SonotaJisinRyoku(1, 0) * s(1) * 100 + 0.5) / 100, "0.00")
        ElseIf MM = 2 Then
            msg = Format(Fix(SonotaJisinRyoku(2, 0) * s(1) * 100 + 0.5) / 100, "0.00")
        ElseIf MM = 3 Then
            msg = Format(Fix(JisinRyoku(MM) * s(1) * 100 + 0.5) / 100, "0.00")
        End If
        If Len(msg) < 7 Then
            msg = Space(7 - Len(msg)) & msg
        End If
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
' The first row moves the cursor by dKaigyo3 whenever any part of it was written. MM 3 has no
' further storey rows and continues at the attic row.
L1:
        dInjiTop = dInjiTop - dKaigyo3
        If MM = 3 Then GoTo L7

' Second area row, reached directly when both index-0 values are positive, or by falling through
' from the first row. For non-negative values its halves are the complement of the first row's:
' left when column 3 is non-zero and right when column 2 is non-zero. When both are zero, control
' skips to L5 without moving the cursor.
L2:
        If MM = 1 Then
            If JusikuKaiMenseki1(0, 3) = 0 And JusikuKaiMenseki1(0, 2) = 0 Then
                GoTo L5
            Else
                ' Column 3 zero with column 2 non-zero: control jumps to the right half. s(1)
                ' still holds the first row's value, which that row computed with the same formula
                ' in its both-halves branch.
                If JusikuKaiMenseki1(0, 3) = 0 Then
                    GoTo L3
                Else
                    ' Both halves use the same deductions as the first row, so the same area
                    ' appears in one row or the other depending on the index-0 values.
                    s(0) = Fix((MaxTakakuMenseki(1, 3) - JusikuKoyaMenseki(1, 3) - JusikuKoyaMensekiTA1(2, 3) - JusikuKoyaMensekiTA1(3, 3)) * 100 + 0.5) / 100
                    s(1) = Fix((MaxTakakuMenseki(1, 2) - JusikuKoyaMenseki(1, 2) - JusikuKoyaMensekiTA1(2, 2) - JusikuKoyaMensekiTA1(3, 2)) * 100 + 0.5) / 100
                End If
            End If
        ElseIf MM = 2 Then
            If JusikuKaiMenseki2(0, 3) = 0 And JusikuKaiMenseki2(0, 2) = 0 Then
                GoTo L5
            Else
                If JusikuKaiMenseki2(0, 3) = 0 Then
                    GoTo L3
                Else
                    s(0) = Fix((MaxTakakuMenseki(2, 3) - JusikuKoyaMenseki(2, 3) - JusikuKoyaMensekiTA2(3, 3)) * 100 + 0.5) / 100
                    s(1) = Fix((MaxTakakuMenseki(2, 2) - JusikuKoyaMenseki(2, 2) - JusikuKoyaMensekiTA2(3, 2)) * 100 + 0.5) / 100
                End If
            End If
        End If
        ' Labels for this row: "２階建１階" for MM 1 and "３階建２階" for MM 2.
        If MM = 1 Then
            msg = "２階建１階"
        ElseIf MM = 2 Then
            msg = "３階建２階"
        End If
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()

        msg = Format(s(0), "0.00")
        If Len(msg) < 6 Then
            msg = Space(6 - Len(msg)) & msg
        End If
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 2300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        ' This row uses factor column 1 of SonotaJisinRyoku instead of column 0, for both the
        ' shown factor and the product.
        If MM = 1 Then
            msg = Format(SonotaJisinRyoku(1, 1), "0.00")
        ElseIf MM = 2 Then
            msg = Format(SonotaJisinRyoku(2, 1), "0.00")
        End If
        If Len(msg) < 6 Then
            msg = Space(6 - Len(msg)) & msg
        End If
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 4300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        If MM = 1 Then
            msg = Format(Fix(SonotaJisinRyoku(1, 1) * s(0) * 100 + 0.5) / 100, "0.00")
        ElseIf MM = 2 Then
            msg = Format(Fix(SonotaJisinRyoku(2, 1) * s(0) * 100 + 0.5) / 100, "0.00")
        End If
        If Len(msg) < 7 Then
            msg = Space(7 - Len(msg)) & msg
        End If
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 6200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
' Right half of the second row, skipped when the column-2 value of the index-0 entry is zero.
L3:
        If MM = 1 Then
            If JusikuKaiMenseki1(0, 2) = 0 Then
                GoTo L4
            End If
            msg = "２階建１階"
        ElseIf MM = 2 Then
            If JusikuKaiMenseki2(0, 2) = 0 Then
                GoTo L4
            End If
            msg = "３階建２階"
        End If
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 9600)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()

        msg = Format(s(1), "0.00")
        If Len(msg) < 6 Then
            msg = Space(6 - Len(msg)) & msg
        End If
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 11300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        If MM = 1 Then
            msg = Format(SonotaJisinRyoku(1, 1), "0.00")
        ElseIf MM = 2 Then
            msg = Format(SonotaJisinRyoku(2, 1), "0.00")
        End If
        If Len(msg) < 6 Then
            msg = Space(6 - Len(msg)) & msg
        End If
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 13300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        If MM = 1 Then
            msg = Format(Fix(SonotaJisinRyoku(1, 1) * s(1) * 100 + 0.5) / 100, "0.00")
        ElseIf MM = 2 Then
            msg = Format(Fix(SonotaJisinRyoku(2, 1) * s(1) * 100 + 0.5) / 100, "0.00")
        End If
        If Len(msg) < 7 Then
            msg = Space(7 - Len(msg)) & msg
        End If
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
' Advances after the second row. It is reached only when at least column 3 was non-zero, even if
' the right half was skipped.
L4:
        dInjiTop = dInjiTop - dKaigyo3
' Third area row, written only for MM 1: MM 2 skips the block, and MM 3 has already jumped to L7.
' It uses the index-1 entry of JusikuKaiMenseki1 and deducts only JusikuKoyaMenseki, without the
' TA1 terms used by the rows above.
L5:
        If MM <> 2 Then
            If MM = 1 Then
                ' Both columns zero: no row and no cursor move.
                If JusikuKaiMenseki1(1, 3) = 0 And JusikuKaiMenseki1(1, 2) = 0 Then
                    GoTo L7
                Else
                    ' Column 3 zero: only s(1) is computed, and control jumps past both the
                    ' zero-area check and the left half to L6.
                    If JusikuKaiMenseki1(1, 3) = 0 Then
                        s(1) = Fix((MaxTakakuMenseki(1, 2) - JusikuKoyaMenseki(1, 2)) * 100 + 0.5) / 100
                        GoTo L6
                    Else
                        s(0) = Fix((MaxTakakuMenseki(1, 3) - JusikuKoyaMenseki(1, 3)) * 100 + 0.5) / 100
                        s(1) = Fix((MaxTakakuMenseki(1, 2) - JusikuKoyaMenseki(1, 2)) * 100 + 0.5) / 100
                    End If
                End If
            End If
            ' Skips the row when both computed areas come out as zero even though the
            ' JusikuKaiMenseki1 entries were non-zero; in that case the cursor does not move.
            If s(0) = 0 And s(1) = 0 Then GoTo L7

            ' Left half only for a non-zero area; its factor is SonotaJisinRyoku(1, 2).
            If s(0) <> 0 Then
                msg = "３階建１階"
                DXF_Hakidasi1()
                PrintLine(fileNO, " 10")
                PrintLine(fileNO, dInjiLeft + 500)
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, msg)
                DXF_Hakidasi2()

                msg = Format(s(0), "0.00")
                If Len(msg) < 6 Then
                    msg = Space(6 - Len(msg)) & msg
                End If
                DXF_Hakidasi1()
                PrintLine(fileNO, " 10")
                PrintLine(fileNO, dInjiLeft + 2300)
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, msg)
                DXF_Hakidasi2()
                ' The factor column and the product both use SonotaJisinRyoku(1, 2), the third
                ' factor column.
                msg = Format(SonotaJisinRyoku(1, 2), "0.00")
                If Len(msg) < 6 Then
                    msg = Space(6 - Len(msg)) & msg
                End If
                DXF_Hakidasi1()
                PrintLine(fileNO, " 10")
                PrintLine(fileNO, dInjiLeft + 4300)
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, msg)
                DXF_Hakidasi2()
                msg = Format(Fix(SonotaJisinRyoku(1, 2) * s(0) * 100 + 0.5) / 100, "0.00")
                If Len(msg) < 7 Then
                    msg = Space(7 - Len(msg)) & msg
                End If
                DXF_Hakidasi1()
                PrintLine(fileNO, " 10")
                PrintLine(fileNO, dInjiLeft + 6200)
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, msg)
                DXF_Hakidasi2()
            End If

' The right half is decided by JusikuKaiMenseki1(1, 2) rather than by s(1), so a non-zero entry
' prints even when its area is 0.00.
L6:
            If JusikuKaiMenseki1(1, 2) <> 0 Then
                msg = "３階建１階"
                DXF_Hakidasi1()
                PrintLine(fileNO, " 10")
                PrintLine(fileNO, dInjiLeft + 9600)
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, msg)
                DXF_Hakidasi2()

                msg = Format(s(1), "0.00")
                If Len(msg) < 6 Then
                    msg = Space(6 - Len(msg)) & msg
                End If
                DXF_Hakidasi1()
                PrintLine(fileNO, " 10")
                PrintLine(fileNO, dInjiLeft + 11300)
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, msg)
                DXF_Hakidasi2()
                msg = Format(SonotaJisinRyoku(1, 2), "0.00")
                If Len(msg) < 6 Then
                    msg = Space(6 - Len(msg)) & msg
                End If
                DXF_Hakidasi1()
                PrintLine(fileNO, " 10")
                PrintLine(fileNO, dInjiLeft + 13300)
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, msg)
                DXF_Hakidasi2()
                msg = Format(Fix(SonotaJisinRyoku(1, 2) * s(1) * 100 + 0.5) / 100, "0.00")
                If Len(msg) < 7 Then
                    msg = Space(7 - Len(msg)) & msg
                End If
                DXF_Hakidasi1()
                PrintLine(fileNO, " 10")
                PrintLine(fileNO, dInjiLeft + 15200)
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, msg)
                DXF_Hakidasi2()
            End If
            ' The cursor advances once for this row whenever the zero checks above were passed,
            ' even if only one half was written.
            dInjiTop = dInjiTop - dKaigyo3
        End If
' Attic row: s(0) and s(1) are the plain sums of the JusikuKoyaMenseki terms deducted in the first
' two rows for MM 1 and 2, and in the single row for MM 3. They are not rounded first; Format
' rounds them only for the text. The row is skipped without moving the cursor when both sums are
' zero.
L7:
        If MM = 1 Then
            s(0) = JusikuKoyaMenseki(1, 3) + JusikuKoyaMensekiTA1(2, 3) + JusikuKoyaMensekiTA1(3, 3)
            s(1) = JusikuKoyaMenseki(1, 2) + JusikuKoyaMensekiTA1(2, 2) + JusikuKoyaMensekiTA1(3, 2)
        ElseIf MM = 2 Then
            s(0) = JusikuKoyaMenseki(2, 3) + JusikuKoyaMensekiTA2(3, 3)
            s(1) = JusikuKoyaMenseki(2, 2) + JusikuKoyaMensekiTA2(3, 2)
        ElseIf MM = 3 Then
            s(0) = JusikuKoyaMenseki(3, 3)
            s(1) = JusikuKoyaMenseki(3, 2)
        End If
        If s(0) = 0 And s(1) = 0 Then GoTo L8
        If s(0) <> 0 Then
            msg = "小屋裏等"
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 500)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, msg)
            DXF_Hakidasi2()

            msg = Format(s(0), "0.00")
            If Len(msg) < 6 Then
                msg = Space(6 - Len(msg)) & msg
            End If
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 2300)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, msg)
            DXF_Hakidasi2()
            ' The attic factor is chosen as follows. For MM 1: column 0 when the index-0 and
            ' index-1 column-3 entries are both zero, column 1 when only the index-1 entry is
            ' zero, otherwise column 2. For MM 2: column 0 or 1 by the index-0 entry. For MM 3:
            ' JisinRyoku(3).
            If MM = 1 Then
                If JusikuKaiMenseki1(0, 3) = 0 And JusikuKaiMenseki1(1, 3) = 0 Then
                    msg = Format(SonotaJisinRyoku(1, 0), "0.00")
                ElseIf JusikuKaiMenseki1(1, 3) = 0 Then
                    msg = Format(SonotaJisinRyoku(1, 1), "0.00")
                Else
                    msg = Format(SonotaJisinRyoku(1, 2), "0.00")
                End If
            ElseIf MM = 2 Then
                If JusikuKaiMenseki2(0, 3) = 0 Then
                    msg = Format(SonotaJisinRyoku(2, 0), "0.00")
                Else
                    msg = Format(SonotaJisinRyoku(2, 1), "0.00")
                End If
            ElseIf MM = 3 Then
                msg = Format(JisinRyoku(MM), "0.00")
            End If
            If Len(msg) < 6 Then
                msg = Space(6 - Len(msg)) & msg
            End If
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 4300)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, msg)
            DXF_Hakidasi2()
            ' The product repeats the factor choice made for the display just above in a separate
            ' branch, so a change to one branch must be mirrored in the other.
            If MM = 1 Then
                If JusikuKaiMenseki1(0, 3) = 0 And JusikuKaiMenseki1(1, 3) = 0 Then
                    msg = Format(Fix(SonotaJisinRyoku(1, 0) * s(0) * 100 + 0.5) / 100, "0.00")
                ElseIf JusikuKaiMenseki1(1, 3) = 0 Then
                    msg = Format(Fix(SonotaJisinRyoku(1, 1) * s(0) * 100 + 0.5) / 100, "0.00")
                Else
                    msg = Format(Fix(SonotaJisinRyoku(1, 2) * s(0) * 100 + 0.5) / 100, "0.00")
                End If
            ElseIf MM = 2 Then
                If JusikuKaiMenseki2(0, 3) = 0 Then
                    msg = Format(Fix(SonotaJisinRyoku(2, 0) * s(0) * 100 + 0.5) / 100, "0.00")
                Else
                    msg = Format(Fix(SonotaJisinRyoku(2, 1) * s(0) * 100 + 0.5) / 100, "0.00")
                End If
            ElseIf MM = 3 Then
                msg = Format(Fix(JisinRyoku(MM) * s(0) * 100 + 0.5) / 100, "0.00")
            End If

            If Len(msg) < 7 Then
                msg = Space(7 - Len(msg)) & msg
            End If
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 6200)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, msg)
            DXF_Hakidasi2()
        End If
        ' The right half mirrors the left, with column 2 of JusikuKaiMenseki1/2 choosing the
        ' factor.
        If s(1) <> 0 Then
            msg = "小屋裏等"
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 9600)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, msg)
            DXF_Hakidasi2()

            msg = Format(s(1), "0.00")
            If Len(msg) < 6 Then
                msg = Space(6 - Len(msg)) & msg
            End If
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 11300)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, msg)
            DXF_Hakidasi2()
            If MM = 1 Then
                If JusikuKaiMenseki1(0, 2) = 0 And JusikuKaiMenseki1(1, 2) = 0 Then
                    msg = Format(SonotaJisinRyoku(1, 0), "0.00")
                ElseIf JusikuKaiMenseki1(1, 2) = 0 Then
                    msg = Format(SonotaJisinRyoku(1, 1), "0.00")
                Else
                    msg = Format(SonotaJisinRyoku(1, 2), "0.00")
                End If
            ElseIf MM = 2 Then
                If JusikuKaiMenseki2(0, 2) = 0 Then
                    msg = Format(SonotaJisinRyoku(2, 0), "0.00")
                Else
                    msg = Format(SonotaJisinRyoku(2, 1), "0.00")
                End If
            ElseIf MM = 3 Then
                msg = Format(JisinRyoku(MM), "0.00")
            End If
            If Len(msg) < 6 Then
                msg = Space(6 - Len(msg)) & msg
            End If
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 13300)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, msg)
            DXF_Hakidasi2()
            If MM = 1 Then
                If JusikuKaiMenseki1(0, 2) = 0 And JusikuKaiMenseki1(1, 2) = 0 Then
                    msg = Format(Fix(SonotaJisinRyoku(1, 0) * s(1) * 100 + 0.5) / 100, "0.00")
                ElseIf JusikuKaiMenseki1(1, 2) = 0 Then
                    msg = Format(Fix(SonotaJisinRyoku(1, 1) * s(1) * 100 + 0.5) / 100, "0.00")
                Else
                    msg = Format(Fix(SonotaJisinRyoku(1, 2) * s(1) * 100 + 0.5) / 100, "0.00")
                End If
            ElseIf MM = 2 Then
                If JusikuKaiMenseki2(0, 2) = 0 Then
                    msg = Format(Fix(SonotaJisinRyoku(2, 0) * s(1) * 100 + 0.5) / 100, "0.00")
                Else
                    msg = Format(Fix(SonotaJisinRyoku(2, 1) * s(1) * 100 + 0.5) / 100, "0.00")
                End If
            ElseIf MM = 3 Then
                msg = Format(Fix(JisinRyoku(MM) * s(1) * 100 + 0.5) / 100, "0.00")
            End If
            If Len(msg) < 7 Then
                msg = Space(7 - Len(msg)) & msg
            End If
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 15200)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, msg)
            DXF_Hakidasi2()
        End If
        ' Advances after the attic row; this step is skipped along with the row when both sums
        ' were zero.
        dInjiTop = dInjiTop - dKaigyo3
' Totals row, written on every path. It shows the MaxTakakuMenseki columns for this MM in the area
' columns and HituyoKabe1P4X(MM, 1) left and (MM, 0) right as required amounts, possibly zeroed at
' the start. The factor columns stay empty.
L8:
        msg = "合　　　計"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 9600)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()

        ' Column 3 goes to the left half and column 2 to the right, the same pairing used for the
        ' zeroing at the start.
        msg = Format(MaxTakakuMenseki(MM, 3), "0.00")
        If Len(msg) < 6 Then
            msg = Space(6 - Len(msg)) & msg
        End If


        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 2300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()

        msg = Format(MaxTakakuMenseki(MM, 2), "0.00")
        If Len(msg) < 6 Then
            msg = Space(6 - Len(msg)) & msg
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 11300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()

        msg = Format(HituyoKabe1P4X(MM, 1), "0.00")
        If Len(msg) < 7 Then
            msg = Space(7 - Len(msg)) & msg
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 6200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()

        msg = Format(HituyoKabe1P4X(MM, 0), "0.00")
        If Len(msg) < 7 Then
            msg = Space(7 - Len(msg)) & msg
        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3()
        dInjiTop = dInjiTop - dKaigyo1
        ' Existing-wall heading, centred on the middle of each half as character count × dMojiH /
        ' 2 (times dMojiP unless DxfCADType is 1). Example: 4 characters at dMojiH 200 give x =
        ' dInjiLeft + 4500 - 400 = dInjiLeft + 4100.
        msg = "存在壁量"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 4500 - Len(msg) * dMojiH / 2)
        Else
            PrintLine(fileNO, dInjiLeft + 4500 - Len(msg) * dMojiH * dMojiP / 2)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 13500 - Len(msg) * dMojiH / 2)
        Else
            PrintLine(fileNO, dInjiLeft + 13500 - Len(msg) * dMojiH * dMojiP / 2)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3()
        dInjiTop = dInjiTop - dKaigyo1

        ' Column headings for the wall lists; each right-half offset is the left one plus 9000.
        msg = "Ｙ座標"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 2300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 11300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()

        msg = "倍率"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 3700)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 12700)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()

        msg = "壁長"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 4900)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 13900)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        msg = "壁量"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 6500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        ' Unit line one dKaigyo3 lower: (m) under the coordinate, and (㎝) under both wall length
        ' and wall amount.
        dInjiTop = dInjiTop - dKaigyo3
        msg = "(m)"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 2300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 11300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()

        msg = "(㎝)"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 4900)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 13900)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 6500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3()
        ' The first list row lands at 150 plus one dKaigyo3 below the line just closed.
        dInjiTop = dInjiTop - 150
        ' Left-half list. The cursor is not moved inside the loop; row ii is placed at dInjiTop -
        ' ii * dKaigyo3, so the right-hand DX list shares the same y values row by row. A count of
        ' zero skips the loop.
        For ii = 1 To JusokuUXcount(MM)
            ' Column 0 is divided by 1000 and shown with three decimals under the (m) heading.
            ' Example: 4550 becomes "4.550", 5 characters, padded by one space.
            If MM = 1 Then msg = Format(KabeJusokuData1UX(ii, 0) / 1000, "0.000")
            If MM = 2 Then msg = Format(KabeJusokuData2UX(ii, 0) / 1000, "0.000")
            If MM = 3 Then msg = Format(KabeJusokuData3UX(ii, 0) / 1000, "0.000")
            If Len(msg) < 6 Then
                msg = Space(6 - Len(msg)) & msg
            End If
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 2000)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (ii * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, msg)
            DXF_Hakidasi2()
            ' Prefix state is reset for each row so a letter never carries over to the next wall.
            msg = ""
            msg2 = ""
            kigoNo = 0
            If MM = 1 Then
                ' Column 5 holds a symbol number; only 1 to 20 is accepted, and it is then lowered
                ' by one to index KabeYoso.
                ccc = Val(KabeJusokuData1UX(ii, 5))
                If ccc >= 1 And ccc <= 20 Then
                    ccc = ccc - 1
                    ' And binds tighter than Or, so the letter is shown when either
                    ' TokusyuKabeJkeisanChk is set and the column-1 factor exceeds 5, or KabeYoso
                    ' column 13 exceeds column 6 for that symbol. Neither And nor Or
                    ' short-circuits, so every operand is evaluated.
                    If TokusyuKabeJkeisanChk = True And Val(KabeJusokuData1UX(ii, 1)) > 5 Or Val(KabeYoso(ccc, 13)) > Val(KabeYoso(ccc, 6)) Then
                        kigoNo = Val(KabeJusokuData1UX(ii, 5))
                    End If
                End If
                ' Column 1 is the factor, shown with two decimals.
                msg = Format(KabeJusokuData1UX(ii, 1), "0.00")
            End If
            If MM = 2 Then
                ccc = Val(KabeJusokuData2UX(ii, 5))
                If ccc >= 1 And ccc <= 20 Then
                    ccc = ccc - 1
                    If TokusyuKabeJkeisanChk = True And Val(KabeJusokuData2UX(ii, 1)) > 5 Or Val(KabeYoso(ccc, 13)) > Val(KabeYoso(ccc, 6)) Then
                        kigoNo = Val(KabeJusokuData2UX(ii, 5))
                    End If
                End If
                msg = Format(KabeJusokuData2UX(ii, 1), "0.00")
            End If
            If MM = 3 Then
                ccc = Val(KabeJusokuData3UX(ii, 5))
                If ccc >= 1 And ccc <= 20 Then
                    ccc = ccc - 1
                    If TokusyuKabeJkeisanChk = True And Val(KabeJusokuData3UX(ii, 1)) > 5 Or Val(KabeYoso(ccc, 13)) > Val(KabeYoso(ccc, 6)) Then
                        kigoNo = Val(KabeJusokuData3UX(ii, 5))
                    End If
                End If
                msg = Format(KabeJusokuData3UX(ii, 1), "0.00")
            End If
            ' Symbol numbers 1 to 20 map to the letters A to T followed by a space; the same
            ' prefix is placed before the wall amount later in the row.
            If kigoNo > 0 Then
                If kigoNo = 1 Then msg2 = "A "
                If kigoNo = 2 Then msg2 = "B "
                If kigoNo = 3 Then msg2 = "C "
                If kigoNo = 4 Then msg2 = "D "
                If kigoNo = 5 Then msg2 = "E "
                If kigoNo = 6 Then msg2 = "F "
                If kigoNo = 7 Then msg2 = "G "
                If kigoNo = 8 Then msg2 = "H "
                If kigoNo = 9 Then msg2 = "I "
                If kigoNo = 10 Then msg2 = "J "
                If kigoNo = 11 Then msg2 = "K "
                If kigoNo = 12 Then msg2 = "L "
                If kigoNo = 13 Then msg2 = "M "
                If kigoNo = 14 Then msg2 = "N "
                If kigoNo = 15 Then msg2 = "O "
                If kigoNo = 16 Then msg2 = "P "
                If kigoNo = 17 Then msg2 = "Q "
                If kigoNo = 18 Then msg2 = "R "
                If kigoNo = 19 Then msg2 = "S "
                If kigoNo = 20 Then msg2 = "T "
                msg = msg2 & msg
            End If

            ' Pads to 7 characters. Example: symbol 3 with factor 2.5 gives "C 2.50", six
            ' characters, which gains one leading space.
            If Len(msg) < 7 Then
                msg = Space(7 - Len(msg)) & msg
            End If
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 3400)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (ii * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, msg)
            DXF_Hakidasi2()
            ' Column 2 is divided by 10 under the (㎝) heading. Example: 9100 becomes "910.00",
            ' padded to 7 characters.
            If MM = 1 Then msg = Format(KabeJusokuData1UX(ii, 2) / 10, "0.00")
            If MM = 2 Then msg = Format(KabeJusokuData2UX(ii, 2) / 10, "0.00")
            If MM = 3 Then msg = Format(KabeJusokuData3UX(ii, 2) / 10, "0.00")
            If Len(msg) < 7 Then
                msg = Space(7 - Len(msg)) & msg
            End If
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 4600)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (ii * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, msg)
            DXF_Hakidasi2()
            msg = ""
            ' Column 3 is the wall amount; it carries the same letter prefix as the factor and is
            ' padded to 9 characters. Example: "C 455.00" (8 characters) gains one space.
            If MM = 1 Then msg = Format(KabeJusokuData1UX(ii, 3), "0.00")
            If MM = 2 Then msg = Format(KabeJusokuData2UX(ii, 3), "0.00")
            If MM = 3 Then msg = Format(KabeJusokuData3UX(ii, 3), "0.00")
            If kigoNo > 0 Then
                msg = msg2 & msg
            End If
            If Len(msg) < 9 Then
                msg = Space(9 - Len(msg)) & msg
            End If
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 6200)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (ii * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, msg)
            DXF_Hakidasi2()
        Next
        ' Right-half list from the DX arrays, with the same columns shifted right (11000, 12400,
        ' 13600, 15200) and the same row spacing, so both lists line up.
        For ii = 1 To JusokuDXcount(MM)
            If MM = 1 Then msg = Format(KabeJusokuData1DX(ii, 0) / 1000, "0.000")
            If MM = 2 Then msg = Format(KabeJusokuData2DX(ii, 0) / 1000, "0.000")
            If MM = 3 Then msg = Format(KabeJusokuData3DX(ii, 0) / 1000, "0.000")
            If Len(msg) < 6 Then
                msg = Space(6 - Len(msg)) & msg
            End If
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 11000)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (ii * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, msg)
            DXF_Hakidasi2()
            msg = ""
            msg2 = ""
            kigoNo = 0
            If MM = 1 Then
                ccc = Val(KabeJusokuData1DX(ii, 5))
                If ccc >= 1 And ccc <= 20 Then
                    ccc = ccc - 1
                    ' Same letter test as the left list, applied to the DX row.
                    If TokusyuKabeJkeisanChk = True And Val(KabeJusokuData1DX(ii, 1)) > 5 Or Val(KabeYoso(ccc, 13)) > Val(KabeYoso(ccc, 6)) Then
                        kigoNo = Val(KabeJusokuData1DX(ii, 5))
                    End If
                End If
                msg = Format(KabeJusokuData1DX(ii, 1), "0.00")
            End If
            If MM = 2 Then
                ccc = Val(KabeJusokuData2DX(ii, 5))
                If ccc >= 1 And ccc <= 20 Then
                    ccc = ccc - 1
                    If TokusyuKabeJkeisanChk = True And Val(KabeJusokuData2DX(ii, 1)) > 5 Or Val(KabeYoso(ccc, 13)) > Val(KabeYoso(ccc, 6)) Then
                        kigoNo = Val(KabeJusokuData2DX(ii, 5))
                    End If
                End If
                msg = Format(KabeJusokuData2DX(ii, 1), "0.00")
            End If
            If MM = 3 Then
                ccc = Val(KabeJusokuData3DX(ii, 5))
                If ccc >= 1 And ccc <= 20 Then
                    ccc = ccc - 1
                    If TokusyuKabeJkeisanChk = True And Val(KabeJusokuData3DX(ii, 1)) > 5 Or Val(KabeYoso(ccc, 13)) > Val(KabeYoso(ccc, 6)) Then
                        kigoNo = Val(KabeJusokuData3DX(ii, 5))
                    End If
                End If
                msg = Format(KabeJusokuData3DX(ii, 1), "0.00")
            End If
            If kigoNo > 0 Then
                If kigoNo = 1 Then msg2 = "A "
                If kigoNo = 2 Then msg2 = "B "
                If kigoNo = 3 Then msg2 = "C "
                If kigoNo = 4 Then msg2 = "D "
                If kigoNo = 5 Then msg2 = "E "
                If kigoNo = 6 Then msg2 = "F "
                If kigoNo = 7 Then msg2 = "G "
                If kigoNo = 8 Then msg2 = "H "
                If kigoNo = 9 Then msg2 = "I "
                If kigoNo = 10 Then msg2 = "J "
                If kigoNo = 11 Then msg2 = "K "
                If kigoNo = 12 Then msg2 = "L "
                If kigoNo = 13 Then msg2 = "M "
                If kigoNo = 14 Then msg2 = "N "
                If kigoNo = 15 Then msg2 = "O "
                If kigoNo = 16 Then msg2 = "P "
                If kigoNo = 17 Then msg2 = "Q "
                If kigoNo = 18 Then msg2 = "R "
                If kigoNo = 19 Then msg2 = "S "
                If kigoNo = 20 Then msg2 = "T "
                msg = msg2 & msg
            End If

            If Len(msg) < 7 Then
                msg = Space(7 - Len(msg)) & msg
            End If
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 12400)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (ii * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, msg)
            DXF_Hakidasi2()
            If MM = 1 Then msg = Format(KabeJusokuData1DX(ii, 2) / 10, "0.00")
            If MM = 2 Then msg = Format(KabeJusokuData2DX(ii, 2) / 10, "0.00")
            If MM = 3 Then msg = Format(KabeJusokuData3DX(ii, 2) / 10, "0.00")
            If Len(msg) < 7 Then
                msg = Space(7 - Len(msg)) & msg
            End If
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 13600)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (ii * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, msg)
            DXF_Hakidasi2()
            msg = ""
            If MM = 1 Then msg = Format(KabeJusokuData1DX(ii, 3), "0.00")
            If MM = 2 Then msg = Format(KabeJusokuData2DX(ii, 3), "0.00")
            If MM = 3 Then msg = Format(KabeJusokuData3DX(ii, 3), "0.00")
            If kigoNo > 0 Then
                msg = msg2 & msg
            End If
            If Len(msg) < 9 Then
                msg = Space(9 - Len(msg)) & msg
            End If
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 15200)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop - (ii * dKaigyo3))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, msg)
            DXF_Hakidasi2()
        Next
        ' After both lists, the cursor moves past the longer one. Example: 3 left rows and 5 right
        ' rows move it by 150 + 5 × dKaigyo3, which leaves it 150 below the last right-hand row.
        If JusokuUXcount(MM) < JusokuDXcount(MM) Then
            ii = JusokuDXcount(MM)
        Else
            ii = JusokuUXcount(MM)
        End If
        dInjiTop = dInjiTop - 150 - ii * dKaigyo3
        DXF_Hakidasi3()
        dInjiTop = dInjiTop - dKaigyo1
        ' Existing-wall totals: SumKabe1P4X(MM, 1) on the left and (MM, 0) on the right, in the
        ' same 7-character column as the required amounts.
        msg = "存在壁量合計 (㎝)"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 2200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 11200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        msg = Format(SumKabe1P4X(MM, 1), "0.00")
        If Len(msg) < 7 Then
            msg = Space(7 - Len(msg)) & msg
        End If
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 6200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        msg = Format(SumKabe1P4X(MM, 0), "0.00")
        If Len(msg) < 7 Then
            msg = Space(7 - Len(msg)) & msg
        End If
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3()
        dInjiTop = dInjiTop - dKaigyo1

        ' Sufficiency ratios JusokuRituX(MM, 1) left and (MM, 0) right; these are the values that
        ' may have been zeroed at the start and were compared with 1 for the X verdict.
        msg = "壁量充足率"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 2200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 11200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        msg = Format(JusokuRituX(MM, 1), "0.00")
        If Len(msg) < 7 Then
            msg = Space(7 - Len(msg)) & msg
        End If
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 6200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        msg = Format(JusokuRituX(MM, 0), "0.00")
        If Len(msg) < 7 Then
            msg = Space(7 - Len(msg)) & msg
        End If
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        ' Bottom of the two-half table; the divider below ends at this y.
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3()

        '/////直線//////
        PrintLine(fileNO, "LINE")
        ' Group-code pairs of the LINE entity: 8 layer "11", 6 linetype CONTINUOUS, 62 colour
        ' number 5, then 10/20 start point and 11/21 end point.
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     5")
        PrintLine(fileNO, " 10")
        ' Vertical divider at offset 9100, between the left-half columns and the right-half
        ' columns starting at 9600. It runs from dInjiWW2 down to the current cursor.
        PrintLine(fileNO, dInjiLeft + 9100)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW2)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 9100)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        ' Group code 0 introduces the next entity; its value is expected from the output that
        ' follows.
        PrintLine(fileNO, "  0")
        dInjiTop = dInjiTop - dKaigyo1

        ' Wall-ratio row, X direction only: JusokuKabeRitu(MM, 1) is compared with 0.50 and marked
        ' （参考） when TatemonoHanteiHouhouX(0) is "○", or OK/NG otherwise. Example: 0.42 gives "0.42
        ' < 0.50  NG".
        msg = "壁率比"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 2200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()

        If TatemonoHanteiHouhouX(0) = "○" Then
            If JusokuKabeRitu(MM, 1) >= 0.5 Then
                msg = Format(JusokuKabeRitu(MM, 1), "0.00") & " ≧ 0.50 （参考）"
            Else
                msg = Format(JusokuKabeRitu(MM, 1), "0.00") & " < 0.50 （参考）"
            End If
        Else
            If JusokuKabeRitu(MM, 1) >= 0.5 Then
                msg = Format(JusokuKabeRitu(MM, 1), "0.00") & " ≧ 0.50  OK"
            Else
                msg = Format(JusokuKabeRitu(MM, 1), "0.00") & " < 0.50  NG"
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
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        ' At offset 9200 the X sufficiency verdict is shown only when the ratio is below 0.50;
        ' otherwise an empty string is written there.
        If JusokuKabeRitu(MM, 1) >= 0.5 Then
            msg = ""
        Else
            msg = JusokuKabeHantei(MM, 1)
        End If
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 9200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, msg)
        DXF_Hakidasi2()
        ' The page closes with two DXF_Hakidasi3 calls 100 units apart.
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3()
        dInjiTop = dInjiTop - 100
        DXF_Hakidasi3()

        ' JusokuPrintDXF1 is called with dInjiTop left at the end of this page, and with the
        ' Y-direction ratio and verdict computed above stored but not printed here.
        JusokuPrintDXF1()

    End Sub

End Class
