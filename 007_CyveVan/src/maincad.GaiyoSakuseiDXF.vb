' Checks each floor and direction for wall quantity, eccentricity and wall ratio, then writes a
' summary table of design conditions and those results to the DXF output on fileNO as TEXT and
' LINE entities. The first part fills the shared string arrays TatemonoHanteiHouhouX and
' TatemonoHanteiHouhouY with pass/fail marks and worst-floor values. The last section of the table
' reads those arrays back, so the checks must run before the output. Every entity is placed from
' the shared cursor dInjiTop, which only moves downward, and each text record is bracketed by
' DXF_Hakidasi1 and DXF_Hakidasi2. fileNO must already be open for writing, and a runtime error
' anywhere jumps to the end label, leaving the output as far as it got.
Imports System.Windows.Forms
Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing. It reads floor count, wall quantities, ratios and
    ''' option flags from class-level fields and one form control, and changes only the two result
    ''' arrays, JusokuKabeRitu and the layout cursors dInjiTop, dInjiWW1 and dInjiWW2.
    ''' </summary>
    Private Sub GaiyoSakuseiDXF()

        Dim i As Integer
        ' sStart holds the text of the next TEXT entity and is reused for every label and value in
        ' turn.
        Dim sStart As String = ""

        ' Any runtime error jumps straight to No_Kbn_Ret. A failure partway through leaves the
        ' result arrays partly filled and the table partly written.
        On Error GoTo No_Kbn_Ret

        ' Resets the result slots before any check runs. Slots 0, 1, 2, 6 and 8 are mark cells
        ' that start as "－", which is what prints when a check is not reached. Slots 3, 4, 5, 7
        ' and 9 are value cells that start empty. Without this reset, marks from an earlier call
        ' would survive whenever a branch below is skipped.
        For i = 0 To 2
            TatemonoHanteiHouhouX(i) = "－"
            TatemonoHanteiHouhouY(i) = "－"
            TatemonoHanteiHouhouX(i + 3) = ""
            TatemonoHanteiHouhouY(i + 3) = ""
        Next
        ' Slots 6 to 9 are set one by one because they do not follow the mark/value split of the
        ' loop above: 6 and 8 are marks, 7 and 9 are values.
        TatemonoHanteiHouhouX(6) = "－"
        TatemonoHanteiHouhouY(6) = "－"
        TatemonoHanteiHouhouX(7) = ""
        TatemonoHanteiHouhouY(7) = ""
        TatemonoHanteiHouhouX(8) = "－"
        TatemonoHanteiHouhouY(8) = "－"
        TatemonoHanteiHouhouX(9) = ""
        TatemonoHanteiHouhouY(9) = ""

        ' tmp tracks the running extreme (minimum or maximum) for one check, tmp2 holds the
        ' current floor's value, and tmpNG holds the floor label of that extreme. Every check
        ' below reuses all three.
        Dim tmp As Object, tmp2 As Object, tmpNG As Object
        Dim kai As Integer

        ' Floors are indexed kai+1, so kai running from 0 to Kaidate covers floors 1 to Kaidate+1.
        ' If any floor needs zero wall quantity in either direction, every check is skipped
        ' through No_Kbn03 and both arrays keep their "－"/"" contents. This also keeps the
        ' divisions by HituyoKabeRyoX and HituyoKabeRyoY below away from zero.
        For kai = 0 To Kaidate
            If HituyoKabeRyoX(kai + 1) = 0 Or HituyoKabeRyoY(kai + 1) = 0 Then GoTo No_Kbn03
        Next
        ' Slot 8 compares effective wall quantity with required quantity. It starts as pass and
        ' flips to fail on any floor whose required quantity exceeds its sum, and it never flips
        ' back.
        TatemonoHanteiHouhouX(8) = "○"

        ' tmp starts at 10, so a normal first ratio replaces it. If every ratio is 10 or more, tmp
        ' stays 10, tmpNG stays empty and no floor is named.
        tmp = 10
        tmpNG = ""
        For kai = 0 To Kaidate
            If HituyoKabeRyoX(kai + 1) > SumKabeRyoX(kai + 1) Then TatemonoHanteiHouhouX(8) = "×"

            ' The ratio is truncated to two decimals, not rounded. A sum of 123.45 over a required
            ' 100 gives 123.45, truncates to 123 and divides back to 1.23.
            tmp2 = Fix(SumKabeRyoX(kai + 1) * 100 / HituyoKabeRyoX(kai + 1)) / 100

            ' The comparison is strict, so on a tie the lower floor keeps the label. Only kai 0 to
            ' 2 have labels here.
            If tmp > tmp2 Then
                tmp = tmp2
                If kai = 0 Then tmpNG = "（１階）"
                If kai = 1 Then tmpNG = "（２階）"
                If kai = 2 Then tmpNG = "（３階）"
            End If
        Next

        ' Slot 9 holds the smallest ratio with two decimals followed by its floor label, for
        ' example "0.95（２階）".
        TatemonoHanteiHouhouX(9) = Format(tmp, "0.00") & tmpNG

        ' Slot 0 compares each floor's eccentricity ratio with KyoyoHensinRitu. Here the worst
        ' floor is the one with the largest value.
        TatemonoHanteiHouhouX(0) = "○"

        ' tmp starts at -1, so the first non-negative eccentricity becomes the maximum.
        tmp = -1
        tmpNG = ""
        For kai = 0 To Kaidate
            ' Rounds the value up to hundredths before comparing. 0.301 gives 30.1+0.9 = 31.0,
            ' which truncates to 31 and becomes 0.31. Exactly 0.30 gives 30.9, truncates to 30 and
            ' stays 0.30. With KyoyoHensinRitu at 0.30, a floor at 0.301 therefore fails while one
            ' at 0.30 passes.
            If Fix(HensinRituX(kai + 1) * 100 + 0.9) / 100 > KyoyoHensinRitu Then TatemonoHanteiHouhouX(0) = "×"

            ' The maximum is tracked on the raw value and rounded only when written to slot 3. It
            ' uses the same rounding as the comparison, so the printed figure is the one that was
            ' tested.
            If tmp < HensinRituX(kai + 1) Then
                tmp = HensinRituX(kai + 1)
                If kai = 0 Then tmpNG = "（１階）"
                If kai = 1 Then tmpNG = "（２階）"
                If kai = 2 Then tmpNG = "（３階）"
            End If
        Next

        TatemonoHanteiHouhouX(3) = Format(Fix(tmp * 100 + 0.9) / 100, "0.00") & tmpNG

        ' If eccentricity passes, no wall-ratio check runs and slots 1, 2, 4, 5, 6 and 7 keep
        ' their reset contents. Otherwise the route depends on two flags. With JisinTiikiChk and
        ' TaisinBaratukiChk both 1, a three-stage sequence fills slots 1, 2 and 4 to 7. Any other
        ' combination runs a single combined check that fills only slots 1 and 4.
        If TatemonoHanteiHouhouX(0) = "○" Then
        ElseIf JisinTiikiChk = 1 And TaisinBaratukiChk = 1 Then

            ' Stage one (slot 1) requires, on each floor, the smaller of the two JusokuRituX
            ' values divided by the larger to be at least 0.5.
            TatemonoHanteiHouhouX(1) = "○"

            ' tmp starts at 2. The ratio of smaller to larger, or the 0 used when the larger is
            ' not positive, never exceeds 1, so the first floor always sets tmp.
            tmp = 2
            tmpNG = ""
            For kai = 0 To Kaidate
                ' Puts the smaller value on top. 0.6 and 1.2 give 0.5, stored as 0.50, and equal
                ' positive values give 1.00. If the larger value is zero or negative the ratio is
                ' set to 0, which avoids dividing by it and counts as a failure below. X ratios go
                ' in column 1 of JusokuKabeRitu.
                If JusokuRituX(kai + 1, 0) <= JusokuRituX(kai + 1, 1) Then
                    If JusokuRituX(kai + 1, 1) <= 0 Then
                        JusokuKabeRitu(kai + 1, 1) = 0
                    Else
                        JusokuKabeRitu(kai + 1, 1) = Fix(JusokuRituX(kai + 1, 0) / JusokuRituX(kai + 1, 1) * 100) / 100
                    End If
                ElseIf JusokuRituX(kai + 1, 0) > JusokuRituX(kai + 1, 1) Then
                    If JusokuRituX(kai + 1, 0) <= 0 Then
                        JusokuKabeRitu(kai + 1, 1) = 0
                    Else
                        ' This is the mirror case, where column 0 is the larger, so column 1
                        ' becomes the numerator.
                        JusokuKabeRitu(kai + 1, 1) = Fix(JusokuRituX(kai + 1, 1) / JusokuRituX(kai + 1, 0) * 100) / 100
                    End If
                End If
                ' Any floor below 0.5 fails the direction. Because of the truncation above, 0.4999
                ' becomes 0.49 and fails.
                If JusokuKabeRitu(kai + 1, 1) < 0.5 Then TatemonoHanteiHouhouX(1) = "×"
                If tmp > JusokuKabeRitu(kai + 1, 1) Then
                    tmp = JusokuKabeRitu(kai + 1, 1)
                    If kai = 0 Then tmpNG = "（１階）"
                    If kai = 1 Then tmpNG = "（２階）"
                    If kai = 2 Then tmpNG = "（３階）"
                End If
            Next

            ' Slot 4 holds the worst floor's ratio with its label.
            TatemonoHanteiHouhouX(4) = Format(tmp, "0.00") & tmpNG

            ' If stage one passes, the jump goes straight to the Y checks and stages two and three
            ' never run for X. Slots 2, 5, 6 and 7 then keep their reset contents, which is what
            ' prints in the judgement table.
            If TatemonoHanteiHouhouX(1) = "○" Then GoTo No_Kbn02
            ' Stage two (slot 2) requires both JusokuRituX values on every floor to be 1 or more.
            ' The Then branch below is empty, so only the failing case does anything.
            TatemonoHanteiHouhouX(2) = "○"

            tmp = 10
            tmpNG = ""
            For kai = 0 To Kaidate
                If JusokuRituX(kai + 1, 0) >= 1 And JusokuRituX(kai + 1, 1) >= 1 Then
                Else
                    TatemonoHanteiHouhouX(2) = "×"
                End If
                ' Both end values compete for the minimum, in column 0 then column 1 order. Slot 5
                ' therefore reports the single lowest value across all floors and both ends, with
                ' the floor it came from.
                If tmp > JusokuRituX(kai + 1, 0) Then
                    tmp = JusokuRituX(kai + 1, 0)
                    If kai = 0 Then tmpNG = "（１階）"
                    If kai = 1 Then tmpNG = "（２階）"
                    If kai = 2 Then tmpNG = "（３階）"
                End If
                If tmp > JusokuRituX(kai + 1, 1) Then
                    tmp = JusokuRituX(kai + 1, 1)
                    If kai = 0 Then tmpNG = "（１階）"
                    If kai = 1 Then tmpNG = "（２階）"
                    If kai = 2 Then tmpNG = "（３階）"
                End If
            Next

            TatemonoHanteiHouhouX(5) = Format(tmp, "0.00") & tmpNG

            ' Stage three (slot 6) requires SumKabeRyoX divided by JisinjiKabeRyo, truncated to
            ' two decimals as for slot 9, to be at least 1.5 on every floor. It runs whether stage
            ' two passed or not.
            TatemonoHanteiHouhouX(6) = "○"

            tmp2 = 0
            tmp = 10
            tmpNG = ""
            For kai = 0 To Kaidate
                ' JisinjiKabeRyo is shared by both directions; only the SumKabeRyo array differs
                ' between X and Y.
                tmp2 = Fix(SumKabeRyoX(kai + 1) * 100 / JisinjiKabeRyo(kai + 1)) / 100
                If tmp2 < 1.5 Then TatemonoHanteiHouhouX(6) = "×"
                If tmp > tmp2 Then
                    tmp = tmp2
                    If kai = 0 Then tmpNG = "（１階）"
                    If kai = 1 Then tmpNG = "（２階）"
                    If kai = 2 Then tmpNG = "（３階）"
                End If
            Next

            ' Slot 7 holds the lowest of these ratios and its floor.
            TatemonoHanteiHouhouX(7) = Format(tmp, "0.00") & tmpNG
        Else

            ' The combined check fails a floor only when its end ratio is below 0.5 and at least
            ' one end is below 1. Values 0.4 and 1.1 give 0.36 with one end below 1, so the floor
            ' fails. Values 1.0 and 2.5 give 0.40, but neither end is below 1, so the floor
            ' passes.
            TatemonoHanteiHouhouX(1) = "○"

            tmp = 2
            tmpNG = ""
            For kai = 0 To Kaidate
                If JusokuRituX(kai + 1, 0) <= JusokuRituX(kai + 1, 1) Then
                    If JusokuRituX(kai + 1, 1) <= 0 Then
                        JusokuKabeRitu(kai + 1, 1) = 0
                    Else
                        JusokuKabeRitu(kai + 1, 1) = Fix(JusokuRituX(kai + 1, 0) / JusokuRituX(kai + 1, 1) * 100) / 100
                    End If
                ElseIf JusokuRituX(kai + 1, 0) > JusokuRituX(kai + 1, 1) Then
                    If JusokuRituX(kai + 1, 0) <= 0 Then
                        JusokuKabeRitu(kai + 1, 1) = 0
                    Else
                        JusokuKabeRitu(kai + 1, 1) = Fix(JusokuRituX(kai + 1, 1) / JusokuRituX(kai + 1, 0) * 100) / 100
                    End If
                End If

                ' The ratio is still stored in JusokuKabeRitu column 1 first, exactly as in stage
                ' one, so other code reading that array sees the same values on either route.
                If JusokuKabeRitu(kai + 1, 1) < 0.5 And (JusokuRituX(kai + 1, 0) < 1 Or JusokuRituX(kai + 1, 1) < 1) Then
                    TatemonoHanteiHouhouX(1) = "×"
                    ' On this route slot 4 holds no number but a list of failing floors. Floor 1
                    ' replaces the empty content and floors 2 and 3 append, so failures on floors
                    ' 1 and 3 give "（１階）（３階）". The slot stays empty when every floor passes.
                    If kai = 0 Then TatemonoHanteiHouhouX(4) = "（１階）"
                    If kai = 1 Then TatemonoHanteiHouhouX(4) = TatemonoHanteiHouhouX(4) & "（２階）"
                    If kai = 2 Then TatemonoHanteiHouhouX(4) = TatemonoHanteiHouhouX(4) & "（３階）"
                End If

            Next

        End If
' The Y direction repeats the same sequence with the Y arrays. It is reached after every X route,
' including the early jump from X stage one.
No_Kbn02:

        TatemonoHanteiHouhouY(8) = "○"

        tmp = 10
        tmpNG = ""
        For kai = 0 To Kaidate
            If HituyoKabeRyoY(kai + 1) > SumKabeRyoY(kai + 1) Then TatemonoHanteiHouhouY(8) = "×"

            ' Division by zero cannot happen here either, because the check on required quantities
            ' before the X part covers both directions.
            tmp2 = Fix(SumKabeRyoY(kai + 1) * 100 / HituyoKabeRyoY(kai + 1)) / 100

            If tmp > tmp2 Then
                tmp = tmp2
                If kai = 0 Then tmpNG = "（１階）"
                If kai = 1 Then tmpNG = "（２階）"
                If kai = 2 Then tmpNG = "（３階）"
            End If
        Next

        TatemonoHanteiHouhouY(9) = Format(tmp, "0.00") & tmpNG

        ' Slot 0 for Y uses the same round-up-to-hundredths comparison against the same
        ' KyoyoHensinRitu as X.
        TatemonoHanteiHouhouY(0) = "○"

        tmp = -1
        tmpNG = ""
        For kai = 0 To Kaidate
            If Fix(HensinRituY(kai + 1) * 100 + 0.9) / 100 > KyoyoHensinRitu Then TatemonoHanteiHouhouY(0) = "×"

            If tmp < HensinRituY(kai + 1) Then
                tmp = HensinRituY(kai + 1)
                If kai = 0 Then tmpNG = "（１階）"
                If kai = 1 Then tmpNG = "（２階）"
                If kai = 2 Then tmpNG = "（３階）"
            End If
        Next

        ' The printed maximum is rounded the same way as in the test, so it matches the mark.
        TatemonoHanteiHouhouY(3) = Format(Fix(tmp * 100 + 0.9) / 100, "0.00") & tmpNG

        ' The route is chosen by the same flag test as for X. Because X and Y are judged
        ' independently, the two directions can end up on different routes: one may stop at
        ' eccentricity while the other runs the wall-ratio stages.
        If TatemonoHanteiHouhouY(0) = "○" Then
        ElseIf JisinTiikiChk = 1 And TaisinBaratukiChk = 1 Then

            TatemonoHanteiHouhouY(1) = "○"

            tmp = 2
            tmpNG = ""
            For kai = 0 To Kaidate
                ' Y ratios go in column 0 of JusokuKabeRitu, the opposite column from X. Smaller
                ' over larger, and 0 when the larger is not positive.
                If JusokuRituY(kai + 1, 0) <= JusokuRituY(kai + 1, 1) Then
                    If JusokuRituY(kai + 1, 1) <= 0 Then
                        JusokuKabeRitu(kai + 1, 0) = 0
                    Else
                        JusokuKabeRitu(kai + 1, 0) = Fix(JusokuRituY(kai + 1, 0) / JusokuRituY(kai + 1, 1) * 100) / 100
                    End If
                ElseIf JusokuRituY(kai + 1, 0) > JusokuRituY(kai + 1, 1) Then
                    If JusokuRituY(kai + 1, 0) <= 0 Then
                        JusokuKabeRitu(kai + 1, 0) = 0
                    Else
                        JusokuKabeRitu(kai + 1, 0) = Fix(JusokuRituY(kai + 1, 1) / JusokuRituY(kai + 1, 0) * 100) / 100
                    End If
                End If
                If JusokuKabeRitu(kai + 1, 0) < 0.5 Then TatemonoHanteiHouhouY(1) = "×"
                If tmp > JusokuKabeRitu(kai + 1, 0) Then
                    tmp = JusokuKabeRitu(kai + 1, 0)
                    If kai = 0 Then tmpNG = "（１階）"
                    If kai = 1 Then tmpNG = "（２階）"
                    If kai = 2 Then tmpNG = "（３階）"
                End If
            Next

            TatemonoHanteiHouhouY(4) = Format(tmp, "0.00") & tmpNG

            ' If Y stage one passes, the jump lands at the start of the output and skips stages
            ' two and three for Y.
            If TatemonoHanteiHouhouY(1) = "○" Then GoTo No_Kbn03
            TatemonoHanteiHouhouY(2) = "○"

            tmp = 10
            tmpNG = ""
            For kai = 0 To Kaidate
                ' Stage two for Y: both end values must be 1 or more, and slot 5 takes the lowest
                ' of all of them.
                If JusokuRituY(kai + 1, 0) >= 1 And JusokuRituY(kai + 1, 1) >= 1 Then
                Else
                    TatemonoHanteiHouhouY(2) = "×"
                End If
                If tmp > JusokuRituY(kai + 1, 0) Then
                    tmp = JusokuRituY(kai + 1, 0)
                    If kai = 0 Then tmpNG = "（１階）"
                    If kai = 1 Then tmpNG = "（２階）"
                    If kai = 2 Then tmpNG = "（３階）"
                End If
                If tmp > JusokuRituY(kai + 1, 1) Then
                    tmp = JusokuRituY(kai + 1, 1)
                    If kai = 0 Then tmpNG = "（１階）"
                    If kai = 1 Then tmpNG = "（２階）"
                    If kai = 2 Then tmpNG = "（３階）"
                End If
            Next

            TatemonoHanteiHouhouY(5) = Format(tmp, "0.00") & tmpNG

            TatemonoHanteiHouhouY(6) = "○"

            tmp2 = 0
            tmp = 10
            tmpNG = ""
            For kai = 0 To Kaidate
                ' tmp2 is recomputed for each floor, so the reset to 0 above only matters if the
                ' loop does not run.
                tmp2 = Fix(SumKabeRyoY(kai + 1) * 100 / JisinjiKabeRyo(kai + 1)) / 100
                If tmp2 < 1.5 Then TatemonoHanteiHouhouY(6) = "×"
                If tmp > tmp2 Then
                    tmp = tmp2
                    If kai = 0 Then tmpNG = "（１階）"
                    If kai = 1 Then tmpNG = "（２階）"
                    If kai = 2 Then tmpNG = "（３階）"
                End If
            Next

            TatemonoHanteiHouhouY(7) = Format(tmp, "0.00") & tmpNG
        Else

            ' The combined route for Y works as for X: fail only when the ratio is below 0.5 and
            ' an end is below 1, and slot 4 collects the labels of failing floors.
            TatemonoHanteiHouhouY(1) = "○"

            tmp = 2
            tmpNG = ""
            For kai = 0 To Kaidate
                If JusokuRituY(kai + 1, 0) <= JusokuRituY(kai + 1, 1) Then
                    If JusokuRituY(kai + 1, 1) <= 0 Then
                        JusokuKabeRitu(kai + 1, 0) = 0
                    Else
                        JusokuKabeRitu(kai + 1, 0) = Fix(JusokuRituY(kai + 1, 0) / JusokuRituY(kai + 1, 1) * 100) / 100
                    End If
                ElseIf JusokuRituY(kai + 1, 0) > JusokuRituY(kai + 1, 1) Then
                    If JusokuRituY(kai + 1, 0) <= 0 Then
                        JusokuKabeRitu(kai + 1, 0) = 0
                    Else
                        JusokuKabeRitu(kai + 1, 0) = Fix(JusokuRituY(kai + 1, 1) / JusokuRituY(kai + 1, 0) * 100) / 100
                    End If
                End If

                If JusokuKabeRitu(kai + 1, 0) < 0.5 And (JusokuRituY(kai + 1, 0) < 1 Or JusokuRituY(kai + 1, 1) < 1) Then
                    TatemonoHanteiHouhouY(1) = "×"
                    If kai = 0 Then TatemonoHanteiHouhouY(4) = "（１階）"
                    If kai = 1 Then TatemonoHanteiHouhouY(4) = TatemonoHanteiHouhouY(4) & "（２階）"
                    If kai = 2 Then TatemonoHanteiHouhouY(4) = TatemonoHanteiHouhouY(4) & "（３階）"
                End If

            Next

        End If
' Output starts here. It is also reached directly when the early check found a zero required
' quantity, in which case every result cell prints its reset content.
No_Kbn03:

        ' Title row, with text height 400 instead of dMojiH and set 400 below the current top. For
        ' DxfCADType 1 the x offset is fixed at 8200. Otherwise 1600*dMojiP is taken from 18000
        ' and halved, so dMojiP 4 gives (18000-6400)/2 = 5800.
        sStart = "設計概要"
        DXF_Hakidasi1()
        ' DXF group codes: 10 and 20 are the insertion x and y, 40 is the text height, and 1 is
        ' the string itself.
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 8200)
        Else
            PrintLine(fileNO, dInjiLeft + (18000 - 1600 * dMojiP) / 2)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop - 400)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, "400")
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()
        ' Moves 600 below the title and records that y in dInjiWW1 as the top of the first table.
        ' The divider drawn after this section's last row starts from here.
        dInjiTop = dInjiTop - 600
        dInjiWW1 = dInjiTop
        DXF_Hakidasi3()
        ' Rows in this section follow one pattern: move down by dKaigyo1, print the label at x+500
        ' and the value at x+5000, move down by dKaigyo2, then call DXF_Hakidasi3 before the next
        ' row.
        dInjiTop = dInjiTop - dKaigyo1 '1文字用改行
        DXF_Hakidasi1()

        sStart = "工事名称"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        ' Komoku(0) is printed as is in the value column.
        sStart = Komoku(0)
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 5000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3()

        ' The site row is written only when Komoku(8) is not empty; otherwise the table is one row
        ' shorter and nothing is left blank.
        If Komoku(8) <> "" Then
            dInjiTop = dInjiTop - dKaigyo1 '1文字用改行
            DXF_Hakidasi1()

            sStart = "工事場所"
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 500)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, sStart)
            DXF_Hakidasi2()

            DXF_Hakidasi1()
            sStart = Komoku(8)
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 5000)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, sStart)
            DXF_Hakidasi2()
            dInjiTop = dInjiTop - dKaigyo2
            DXF_Hakidasi3()
        End If

        dInjiTop = dInjiTop - dKaigyo1 '1文字用改行
        DXF_Hakidasi1()

        sStart = "構造及び階数"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        DXF_Hakidasi1()

        ' Kaidate 0, 1 and 2 select one, two and three storeys. The same value later limits how
        ' many floor columns are printed.
        If Kaidate = 0 Then sStart = "木造　平家建"
        If Kaidate = 1 Then sStart = "木造　２階建"
        If Kaidate = 2 Then sStart = "木造　３階建"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 5000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        ' With Koya3kaiChk at 1, an extra note goes on the same row at x+7200, to the right of the
        ' storey text. Both texts share the row advance below.
        If Koya3kaiChk = 1 Then

            DXF_Hakidasi1()
            sStart = "（国交告第1540号による小屋裏利用３階建壁量係数を採用）"
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 7200)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, sStart)
            DXF_Hakidasi2()

        End If

        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3()

        dInjiTop = dInjiTop - dKaigyo1 '1文字用改行
        DXF_Hakidasi1()

        sStart = "屋根種類"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        ' YaneSyurui 0 and 1 have fixed texts. Any other value takes the snow-area text, which
        ' includes SaisinSekisetu with three decimals.
        If YaneSyurui = 0 Then
            sStart = "金属板・スレート葺などの軽い屋根"
        ElseIf YaneSyurui = 1 Then
            sStart = "土蔵造又は瓦葺などの重い屋根"
        Else
            sStart = "垂直最深積雪 " & Format(SaisinSekisetu, "0.000") & " m の多雪区域内建物（国交告第1540号による建壁量係数を採用）"
        End If
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 5000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3()

        dInjiTop = dInjiTop - dKaigyo1 '1文字用改行
        DXF_Hakidasi1()

        sStart = "地盤種別"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        ' JibanSyurui 0 and 1 select the first two ground kinds; any other value selects the
        ' third.
        If JibanSyurui = 0 Then
            sStart = "第１種地盤"
        ElseIf JibanSyurui = 1 Then
            sStart = "第２種地盤"
        Else
            sStart = "第３種地盤"
        End If
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 5000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        ' JibanBairitu shares the ground-kind row at x+8500, with one decimal.
        sStart = "地盤種別係数 = " & Format(JibanBairitu, "0.0")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 8500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3()

        ' The region-coefficient row is printed only when JisinTiikiChk is not 0. The jump also
        ' skips that row's advance, so no blank gap is left.
        If JisinTiikiChk = 0 Then GoTo No_SKK04
        dInjiTop = dInjiTop - dKaigyo1 '1文字用改行
        DXF_Hakidasi1()

        sStart = "地域係数"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        sStart = Format(JisinTiikiKeisu, "0.0")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 5000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3()
No_SKK04:

        ' The variability row follows the same rule, driven by TaisinBaratukiChk.
        If TaisinBaratukiChk = 0 Then GoTo No_SKK05
        dInjiTop = dInjiTop - dKaigyo1 '1文字用改行
        DXF_Hakidasi1()

        sStart = "真の耐震性能ばらつき"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        sStart = Format(TaisinSeinoBaratuki, "0.0")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 5000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3()
No_SKK05:

        dInjiTop = dInjiTop - dKaigyo1 '1文字用改行
        DXF_Hakidasi1()

        sStart = "風圧係数"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        ' HuatuRyoku is concatenated as is, without Format, so it prints in its default string
        ' form.
        sStart = "各階・各方向共　" & HuatuRyoku & " ㎝/㎡"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 5000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3()

        dInjiTop = dInjiTop - dKaigyo1 '1文字用改行
        DXF_Hakidasi1()

        sStart = "許容偏心率"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        ' The value is printed with two decimals, the same precision the eccentricity comparison
        ' above works in.
        sStart = Format(KyoyoHensinRitu, "0.00")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 5000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()
        ' The last row of the first section ends with DXF_Hakidasi4 instead of DXF_Hakidasi3, and
        ' a LINE entity follows directly.
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi4()

        ' Vertical divider at x+4500 between the label and value columns, from dInjiWW1 down to
        ' the current dInjiTop. Group 8 sets layer "11", 6 the line type and 62 colour 5. Groups
        ' 10/20 give the start point, 11/21 the end point, and "  0" begins the next entity.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     5")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 4500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW1)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 4500)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")

        ' A 300 gap separates the sections, and dInjiWW1 moves to the top of the per-floor table
        ' so that its dividers start here.
        dInjiTop = dInjiTop - 300
        dInjiWW1 = dInjiTop

        DXF_Hakidasi3()

        dInjiTop = dInjiTop - dKaigyo1 '1文字用改行
        DXF_Hakidasi1()

        ' Floor headers go at x+6000, +10500 and +15000, and the values below at +5700, +10200 and
        ' +14700. With Kaidate 0 only floor 1 is printed; with Kaidate 1 printing stops after
        ' floor 2.
        sStart = "１階"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 6000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        If Kaidate = 0 Then GoTo No_Kai01
        sStart = "２階"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 10500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()
        If Kaidate = 1 Then GoTo No_Kai01
        sStart = "３階"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()
No_Kai01:
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3()

        ' Diagonal from the table's top-left corner (x, dInjiWW1) to (x+4500, dInjiTop), across
        ' the label cell of the header row. It is drawn before the cursor moves on, so it spans
        ' only that row.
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
        PrintLine(fileNO, dInjiLeft + 4500)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")

        dInjiTop = dInjiTop - dKaigyo1 '1文字用改行
        DXF_Hakidasi1()

        sStart = "標準地震壁量係数(㎝/㎡)"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        ' JisinBairitu is indexed by roof kind and by Kaidate*3 plus the floor offset, so each
        ' storey count owns three consecutive columns. A two-storey building (Kaidate 1) reads
        ' columns 3 and 4 for floors 1 and 2.
        sStart = Format(JisinBairitu(YaneSyurui, Kaidate * 3), "##0.000")

        ' Pads on the left to 9 characters, so "12.500" (6 characters) becomes "   12.500".
        ' Strings of 9 or more characters are left unchanged.
        If Len(sStart) < 9 Then sStart = Space(9 - Len(sStart)) & sStart

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 5700)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        ' The same Kaidate jumps as in the header row keep value columns aligned with the floors
        ' printed there.
        If Kaidate = 0 Then GoTo No_Kai02

        sStart = Format(JisinBairitu(YaneSyurui, Kaidate * 3 + 1), "##0.000")

        If Len(sStart) < 9 Then sStart = Space(9 - Len(sStart)) & sStart

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 10200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()
        If Kaidate = 1 Then GoTo No_Kai02

        sStart = Format(JisinBairitu(YaneSyurui, Kaidate * 3 + 2), "##0.000")

        If Len(sStart) < 9 Then sStart = Space(9 - Len(sStart)) & sStart

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 14700)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()
No_Kai02:
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3()

        dInjiTop = dInjiTop - dKaigyo1 '1文字用改行
        DXF_Hakidasi1()

        sStart = "設計地震壁量係数(㎝/㎡)"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        ' JisinRyoku is indexed directly by floor number 1 to 3, unlike JisinBairitu above.
        sStart = Format(JisinRyoku(1), "##0.000")

        If Len(sStart) < 9 Then sStart = Space(9 - Len(sStart)) & sStart

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 5700)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        If Kaidate = 0 Then GoTo No_Kai03

        sStart = Format(JisinRyoku(2), "##0.000")

        If Len(sStart) < 9 Then sStart = Space(9 - Len(sStart)) & sStart

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 10200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()
        If Kaidate = 1 Then GoTo No_Kai03

        sStart = Format(JisinRyoku(3), "##0.000")

        If Len(sStart) < 9 Then sStart = Space(9 - Len(sStart)) & sStart

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 14700)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()
No_Kai03:
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3()

        dInjiTop = dInjiTop - dKaigyo1 '1文字用改行
        DXF_Hakidasi1()

        sStart = "壁量算定用床面積 (㎡)"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        ' TyokuYukaMensekiChk chooses TyokuYukaMenseki or SumYukaMenseki for every floor. The
        ' trailing space makes a two-decimal area as long as a three-decimal value: "45.60 " and
        ' "12.500" are both 6 characters, so the 9-character padding gives them equal width.
        If TyokuYukaMensekiChk = True Then
            sStart = Format(TyokuYukaMenseki(1), "0.00") & " "
        Else
            sStart = Format(SumYukaMenseki(1), "0.00") & " "
        End If

        If Len(sStart) < 9 Then sStart = Space(9 - Len(sStart)) & sStart

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 5700)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        If Kaidate = 0 Then GoTo No_Kai04

        If TyokuYukaMensekiChk = True Then
            sStart = Format(TyokuYukaMenseki(2), "0.00") & " "
        Else
            sStart = Format(SumYukaMenseki(2), "0.00") & " "
        End If

        If Len(sStart) < 9 Then sStart = Space(9 - Len(sStart)) & sStart

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 10200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        If Kaidate = 1 Then GoTo No_Kai04

        If TyokuYukaMensekiChk = True Then
            sStart = Format(TyokuYukaMenseki(3), "0.00") & " "
        Else
            sStart = Format(SumYukaMenseki(3), "0.00") & " "
        End If

        If Len(sStart) < 9 Then sStart = Space(9 - Len(sStart)) & sStart

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 14700)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()
No_Kai04:
        dInjiTop = dInjiTop - dKaigyo2
        ' dInjiWW2 marks the top of the wall-width and wall-area rows. These rows add a sub-column
        ' for Ｘ/Ｙ at x+3900, and the divider at x+3500 that separates it starts from here.
        dInjiWW2 = dInjiTop
        DXF_Hakidasi3()

        dInjiTop = dInjiTop - dKaigyo1 '1文字用改行
        DXF_Hakidasi1()

        sStart = "壁見付幅 (ｍ)"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        sStart = "Ｘ"

        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 3900)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        ' The width is the absolute distance between the two extremes divided by 1000, so 9100 and
        ' 0 give "9.100". Abs makes the order of MaxWidthX1 and MaxWidthX2 irrelevant.
        sStart = Format(Abs(MaxWidthX2(1) - MaxWidthX1(1)) / 1000, "0.000")

        If Len(sStart) < 9 Then sStart = Space(9 - Len(sStart)) & sStart

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 5700)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        If Kaidate = 0 Then GoTo No_Kai05

        sStart = Format(Abs(MaxWidthX2(2) - MaxWidthX1(2)) / 1000, "0.000")

        If Len(sStart) < 9 Then sStart = Space(9 - Len(sStart)) & sStart

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 10200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()
        If Kaidate = 1 Then GoTo No_Kai05

        sStart = Format(Abs(MaxWidthX2(3) - MaxWidthX1(3)) / 1000, "0.000")

        If Len(sStart) < 9 Then sStart = Space(9 - Len(sStart)) & sStart

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 14700)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()
No_Kai05:
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3()

        dInjiTop = dInjiTop - dKaigyo1 '1文字用改行
        DXF_Hakidasi1()

        ' The Y width row carries no label of its own; it relies on the label in the X row above.
        sStart = "Ｙ"

        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 3900)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        sStart = Format(Abs(MaxWidthY2(1) - MaxWidthY1(1)) / 1000, "0.000")

        If Len(sStart) < 9 Then sStart = Space(9 - Len(sStart)) & sStart

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 5700)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        If Kaidate = 0 Then GoTo No_Kai06

        sStart = Format(Abs(MaxWidthY2(2) - MaxWidthY1(2)) / 1000, "0.000")

        If Len(sStart) < 9 Then sStart = Space(9 - Len(sStart)) & sStart

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 10200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()
        If Kaidate = 1 Then GoTo No_Kai06

        sStart = Format(Abs(MaxWidthY2(3) - MaxWidthY1(3)) / 1000, "0.000")

        If Len(sStart) < 9 Then sStart = Space(9 - Len(sStart)) & sStart

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 14700)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()
No_Kai06:
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3()

        dInjiTop = dInjiTop - dKaigyo1 '1文字用改行
        DXF_Hakidasi1()

        sStart = "壁見付面積(㎡)"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        sStart = "Ｘ"

        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 3900)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        ' The Radio簡易計算 control, read at print time, chooses KaniMitukeMensekiX/Y over
        ' MitukeMensekiX/Y. As with floor areas, the trailing space keeps two-decimal values as
        ' wide as the three-decimal ones above.
        If Radio簡易計算.Checked = True Then
            sStart = Format(KaniMitukeMensekiX(1), "0.00") & " "
        Else
            sStart = Format(MitukeMensekiX(1), "0.00") & " "
        End If

        If Len(sStart) < 9 Then sStart = Space(9 - Len(sStart)) & sStart

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 5700)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        If Kaidate = 0 Then GoTo No_Kai07

        If Radio簡易計算.Checked = True Then
            sStart = Format(KaniMitukeMensekiX(2), "0.00") & " "
        Else
            sStart = Format(MitukeMensekiX(2), "0.00") & " "
        End If

        If Len(sStart) < 9 Then sStart = Space(9 - Len(sStart)) & sStart

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 10200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        If Kaidate = 1 Then GoTo No_Kai07

        If Radio簡易計算.Checked = True Then
            sStart = Format(KaniMitukeMensekiX(3), "0.00") & " "
        Else
            sStart = Format(MitukeMensekiX(3), "0.00") & " "
        End If

        If Len(sStart) < 9 Then sStart = Space(9 - Len(sStart)) & sStart

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 14700)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()
No_Kai07:
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3()

        dInjiTop = dInjiTop - dKaigyo1 '1文字用改行
        DXF_Hakidasi1()
        sStart = "Ｙ"

        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 3900)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        If Radio簡易計算.Checked = True Then
            sStart = Format(KaniMitukeMensekiY(1), "0.00") & " "
        Else
            sStart = Format(MitukeMensekiY(1), "0.00") & " "
        End If

        If Len(sStart) < 9 Then sStart = Space(9 - Len(sStart)) & sStart

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 5700)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        If Kaidate = 0 Then GoTo No_Kai08

        If Radio簡易計算.Checked = True Then
            sStart = Format(KaniMitukeMensekiY(2), "0.00") & " "
        Else
            sStart = Format(MitukeMensekiY(2), "0.00") & " "
        End If

        If Len(sStart) < 9 Then sStart = Space(9 - Len(sStart)) & sStart

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 10200)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        If Kaidate = 1 Then GoTo No_Kai08

        If Radio簡易計算.Checked = True Then
            sStart = Format(KaniMitukeMensekiY(3), "0.00") & " "
        Else
            sStart = Format(MitukeMensekiY(3), "0.00") & " "
        End If

        If Len(sStart) < 9 Then sStart = Space(9 - Len(sStart)) & sStart

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 14700)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()
No_Kai08:
        dInjiTop = dInjiTop - dKaigyo2
        ' The last row of the per-floor table ends with DXF_Hakidasi4 and is followed by its
        ' vertical dividers.
        DXF_Hakidasi4()

        ' Dividers for the per-floor table at x+4500, +9000 and +13500, all starting from
        ' dInjiWW1. They separate the labels from floor 1, floor 1 from floor 2, and floor 2 from
        ' floor 3, and are drawn whatever the value of Kaidate.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     5")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 4500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW1)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 4500)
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
        PrintLine(fileNO, dInjiLeft + 9000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW1)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 9000)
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
        PrintLine(fileNO, dInjiLeft + 13500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW1)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 13500)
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
        ' The fourth line, at x+3500, starts from dInjiWW2, so it splits only the wall-width and
        ' wall-area rows, between their labels and the Ｘ/Ｙ markers.
        PrintLine(fileNO, dInjiLeft + 3500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW2)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 3500)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")

        ' The same 300 gap and reset of dInjiWW1 start the judgement table.
        dInjiTop = dInjiTop - 300
        dInjiWW1 = dInjiTop

        DXF_Hakidasi3()

        dInjiTop = dInjiTop - dKaigyo1 '1文字用改行
        DXF_Hakidasi1()

        ' Each result row below prints the X mark at +10000, the X value at +11000, the Y mark at
        ' +14500 and the Y value at +15500, under direction headers at +10750 and +15250.
        sStart = "全階対象による方向別建物判定"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        sStart = "Ｘ方向"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 10750)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        sStart = "Ｙ方向"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15250)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3()

        dInjiTop = dInjiTop - dKaigyo1 '1文字用改行
        DXF_Hakidasi1()

        sStart = "有効壁量/必要壁量≧ 1.0 の確認"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 10000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        ' Slots 8 and 9 are printed in both directions for every route, because they were computed
        ' before the route split.
        PrintLine(fileNO, TatemonoHanteiHouhouX(8))
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 11000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, TatemonoHanteiHouhouX(9))
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 14500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, TatemonoHanteiHouhouY(8))
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, TatemonoHanteiHouhouY(9))
        DXF_Hakidasi2()
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3()

        dInjiTop = dInjiTop - dKaigyo1 '1文字用改行
        DXF_Hakidasi1()
        ' The label repeats KyoyoHensinRitu with two decimals, the same value printed in the first
        ' section.
        sStart = "許容偏心率 " & Format(KyoyoHensinRitu, "0.00") & " 以下の確認"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        ' The (A-1), (A-2) and (A-3) tags appear only when JisinTiikiChk and TaisinBaratukiChk are
        ' both 1, the same condition that selects the three-stage route.
        If JisinTiikiChk = 1 And TaisinBaratukiChk = 1 Then

            sStart = "(A-1)"
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 7700)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, sStart)
            DXF_Hakidasi2()

        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 10000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        ' Slot 0 mark and slot 3 rounded maximum eccentricity; the slot-3 value is filled even
        ' when the mark is a pass.
        PrintLine(fileNO, TatemonoHanteiHouhouX(0))
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 11000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, TatemonoHanteiHouhouX(3))
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 14500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, TatemonoHanteiHouhouY(0))
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, TatemonoHanteiHouhouY(3))
        DXF_Hakidasi2()
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3()

        dInjiTop = dInjiTop - dKaigyo1 '1文字用改行
        DXF_Hakidasi1()

        ' The row label follows the route taken: with both flags it describes stage one only,
        ' otherwise the combined condition. Slot 4 holds a ratio on the first route and a list of
        ' failing floors on the second.
        If JisinTiikiChk = 1 And TaisinBaratukiChk = 1 Then
            sStart = "壁率比 0.5 以上の確認"
        Else
            sStart = "壁率比 0.5 以上又は両端壁量充足率 1.0 以上の確認"
        End If
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        If JisinTiikiChk = 1 And TaisinBaratukiChk = 1 Then

            sStart = "(A-2)"
            DXF_Hakidasi1()
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, dInjiLeft + 7700)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, dMojiH)
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, sStart)
            DXF_Hakidasi2()

        End If

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 10000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, TatemonoHanteiHouhouX(1))
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 11000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, TatemonoHanteiHouhouX(4))
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 14500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, TatemonoHanteiHouhouY(1))
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, TatemonoHanteiHouhouY(4))
        DXF_Hakidasi2()

        ' Without both flags, the stage-two and stage-three row is skipped entirely, because those
        ' slots are never filled on that route.
        If JisinTiikiChk = 0 Or TaisinBaratukiChk = 0 Then GoTo No_Kbn04

        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3()

        dInjiTop = dInjiTop - dKaigyo1 '1文字用改行
        DXF_Hakidasi1()

        sStart = "両端壁量充足率 1.0 以上の確認"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        ' This row carries two labels, the second placed 525 below the first. After the first
        ' line's values are printed, dInjiTop drops by 525 so that slots 6 and 7 sit beside the
        ' second label.
        DXF_Hakidasi1()

        sStart = "有効壁量/地震時必要壁量 1.5 以上の確認"
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop - 525)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        sStart = "(A-3)"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 7700)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, sStart)
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 10000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, TatemonoHanteiHouhouX(2))
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 11000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, TatemonoHanteiHouhouX(5))
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 14500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, TatemonoHanteiHouhouY(2))
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, TatemonoHanteiHouhouY(5))
        DXF_Hakidasi2()
        dInjiTop = dInjiTop - 525

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 10000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, TatemonoHanteiHouhouX(6))
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 11000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, TatemonoHanteiHouhouX(7))
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 14500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, TatemonoHanteiHouhouY(6))
        DXF_Hakidasi2()

        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 15500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, TatemonoHanteiHouhouY(7))
        DXF_Hakidasi2()

' Final dividers at x+9000 and x+13500 run from dInjiWW1 down the whole judgement table,
' separating the label column from X and X from Y.
No_Kbn04:
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi4()

        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     5")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 9000)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW1)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 9000)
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
        PrintLine(fileNO, dInjiLeft + 13500)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW1)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 13500)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")

' The method ends here both after the last divider and after any runtime error caught by On Error.
No_Kbn_Ret:
    End Sub
End Class
