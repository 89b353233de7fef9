' Computes extra floor areas from the four-sided and three-sided shapes drawn in CadData, lists
' each shape's size and area per floor, then derives the storey ratio, seismic and wind wall
' quantities and their coefficients for one or two storeys. For each shape number, the shape pass
' scans every CAD row and sums raw areas per floor index. After each shape it converts that sum to
' a truncated floor total. Those totals are added to SumYukaMenseki, which must already be set,
' before the ratio and the K1 and K2 factors are taken. All inputs and results are maincad fields
' shared with the rest of the form.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ApplicationServices
Partial Public Class maincad
    Inherits System.Windows.Forms.Form
	
	'*********************************************************************************
	'     壁量計算サブルーチン群　(仕上補正を行わない)
	'
	'*********************************************************************************

    Private Sub Seino_YukaMensekiSantei()

        ' Any runtime error, such as a column 8 floor index outside 0 to 3, jumps to err_ at the
        ' end, so the steps after it are skipped and their results keep their old or reset values.
        On Error GoTo err_

        Dim i, j, k As Integer
        Dim AA As Object
        ' Running raw area per floor index 0 to 3, in units of the coordinate product divided by
        ' 10000. It is local, so floor totals start from zero on each call.
        Dim iSum(3) As Object

        For i = 0 To 3
            Seino_SumYukaMenseki(i) = 0
            Seino_JUNYukaMenseki(i) = 0
            Seino_YukaMaisu(i) = 0
            iSum(i) = 0
        Next i

        ' Rows 0 to 20 are cleared. Writes start at row 1 because each floor counter is
        ' incremented before it is used as the row index.
        For i = 0 To 20
            For j = 0 To 4
                Seino_YukaSyuturyokuData1(i, j) = 0
                Seino_YukaSyuturyokuData2(i, j) = 0
            Next j
        Next i

        ' With no CAD rows the sub returns here, with areas and listing counts zeroed but the
        ' ratio, wall quantities and coefficients left from the previous call.
        If LineCount = 0 Then
            Exit Sub
        End If


        '各壁量の計上方法
        '床面積は、その階の床または小屋裏、天井裏の仕上を問わず、壁等の中心線
        '　で囲まれる部分の水平投影面積による。
        '小屋裏、天井裏等に物置等を設け、小屋裏、天井裏等の内部空間を床面積に
        '　算入する場合には、その部分についても床面積を計上する。

        If Kaku4Count <> 0 Then
            ' Shape number j matches rows whose column 9 equals j and whose column 0 is 21.
            For j = 1 To Kaku4Count



                ' k counts only this shape's rows in CAD order, so the shape's fourth matching row
                ' triggers the area step even if other rows fall between them.
                k = 0
                For i = 1 To LineCount

                    ' Rows with a nonzero column 11 take their size from columns 12 and 13 of the
                    ' fourth row instead of from the edge coordinates.
                    If CadData(i, 9) = j And _
                        CadData(i, 0) = 21 And _
                        CadData(i, 11) <> 0 _
                    Then

                        k = k + 1

                        If k = 1 Then

                            ' The first row seeds the box from its own start point and the
                            ' following row's end point, but the area in this branch does not use
                            ' the box.
                            wxx1 = CadData(i, 1)
                            wxx2 = CadData(i + 1, 3)
                            wyy1 = CadData(i, 2)
                            wyy2 = CadData(i + 1, 4)

                        ElseIf k = 2 Or k = 3 Or k = 4 Then

                            If k = 4 Then


                                ' The threshold is a raw product of 10000, so 90 by 100 (9000) is
                                ' erased. Only this fourth row is zeroed, and Exit For leaves the
                                ' row scan, so the shape adds nothing and the next shape number
                                ' starts.
                                If (CadData(i, 12) * CadData(i, 13)) / 10000 < 1 Then  '0.5坪以下はデータを消去
                                    For ii As Integer = 0 To 15
                                        CadData(i, ii) = 0
                                    Next ii
                                    Exit For
                                End If

                                ' When column 5 is 1 the piece is labelled a balcony, and only 40
                                ' percent of its area counts toward the floor.
                                If CadData(i, 5) = 1 Then
                                    iSum(CadData(i, 8)) = iSum(CadData(i, 8)) + CadData(i, 12) * CadData(i, 13) * 0.4 / 10000
                                Else
                                    iSum(CadData(i, 8)) = iSum(CadData(i, 8)) + CadData(i, 12) * CadData(i, 13) / 10000
                                End If

                                ' The floor total is recomputed from the running sum after each
                                ' shape and truncated to two decimals of area/1,000,000. For
                                ' example, 3640 by 2730 gives 9,937,200, so iSum is 993.72 and the
                                ' total is 9.93.
                                Seino_JUNYukaMenseki(CadData(i, 8)) = Fix(iSum(CadData(i, 8))) / 100

                                ' Only floor indexes 1 and 2 get listing rows. A shape on index 0
                                ' or 3 still adds to iSum but is not listed.
                                Select Case CadData(i, 8)

                                    Case 1
                                        Seino_YukaMaisu(1) = Seino_YukaMaisu(1) + 1
                                        ' Listing columns are: 0 and 1 the two sizes, 2 the area,
                                        ' 3 the shape type code, and 4 the balcony label or empty
                                        ' text.
                                        Seino_YukaSyuturyokuData1(Seino_YukaMaisu(1), 0) = CadData(i, 12)
                                        Seino_YukaSyuturyokuData1(Seino_YukaMaisu(1), 1) = CadData(i, 13)
                                        Seino_YukaSyuturyokuData1(Seino_YukaMaisu(1), 3) = CadData(i, 0)

                                        If CadData(i, 5) = 1 Then
                                            Seino_YukaSyuturyokuData1(Seino_YukaMaisu(1), 4) = "ﾊﾞﾙｺﾆｰ"
                                            ' The listed area is truncated to three decimals of
                                            ' area/1,000,000, finer than the floor total.
                                            ' 9,937,200 lists as 9.937, and as a balcony 3,974,880
                                            ' lists as 3.974.
                                            Seino_YukaSyuturyokuData1(Seino_YukaMaisu(1), 2) = Fix(CadData(i, 12) * CadData(i, 13) * 0.4 / 1000) / 1000

                                        Else
                                            Seino_YukaSyuturyokuData1(Seino_YukaMaisu(1), 4) = ""
                                            Seino_YukaSyuturyokuData1(Seino_YukaMaisu(1), 2) = Fix(CadData(i, 12) * CadData(i, 13) / 1000) / 1000
                                        End If

                                    Case 2

                                        ' The record is the same as for floor 1, but it goes to
                                        ' the second-floor table.
                                        Seino_YukaMaisu(2) = Seino_YukaMaisu(2) + 1
                                        Seino_YukaSyuturyokuData2(Seino_YukaMaisu(2), 0) = CadData(i, 12)
                                        Seino_YukaSyuturyokuData2(Seino_YukaMaisu(2), 1) = CadData(i, 13)
                                        Seino_YukaSyuturyokuData2(Seino_YukaMaisu(2), 3) = CadData(i, 0)
                                        If CadData(i, 5) = 1 Then
                                            Seino_YukaSyuturyokuData2(Seino_YukaMaisu(2), 4) = "ﾊﾞﾙｺﾆｰ"
                                            Seino_YukaSyuturyokuData2(Seino_YukaMaisu(2), 2) = Fix(CadData(i, 12) * CadData(i, 13) * 0.4 / 1000) / 1000
                                        Else
                                            Seino_YukaSyuturyokuData2(Seino_YukaMaisu(2), 4) = ""
                                            Seino_YukaSyuturyokuData2(Seino_YukaMaisu(2), 2) = Fix(CadData(i, 12) * CadData(i, 13) / 1000) / 1000
                                        End If


                                End Select

                            End If

                        End If

                    ElseIf CadData(i, 9) = j And _
                        CadData(i, 0) = 21 And _
                        CadData(i, 11) = 0 _
                    Then

                        k = k + 1

                        If k = 1 Then

                            ' Each edge's endpoints are ordered so that wxx1 and wyy1 hold the
                            ' minimum and wxx2 and wyy2 the maximum.
                            If CadData(i, 1) <= CadData(i, 3) Then
                                wxx1 = CadData(i, 1)
                                wxx2 = CadData(i, 3)
                            Else
                                wxx2 = CadData(i, 1)
                                wxx1 = CadData(i, 3)
                            End If

                            If CadData(i, 2) <= CadData(i, 4) Then
                                wyy1 = CadData(i, 2)
                                wyy2 = CadData(i, 4)
                            Else
                                wyy2 = CadData(i, 2)
                                wyy1 = CadData(i, 4)
                            End If

                        ElseIf k = 2 Or k = 3 Or k = 4 Then

                            ' Later rows only widen the box. For example, edges (0,0)-(3640,0) and
                            ' (3640,0)-(3640,2730) give a 3640 by 2730 box.
                            If CadData(i, 1) <= CadData(i, 3) Then
                                If wxx1 > CadData(i, 1) Then
                                    wxx1 = CadData(i, 1)
                                End If
                                If wxx2 < CadData(i, 3) Then
                                    wxx2 = CadData(i, 3)
                                End If
                            Else
                                If wxx1 > CadData(i, 3) Then
                                    wxx1 = CadData(i, 3)
                                End If
                                If wxx2 < CadData(i, 1) Then
                                    wxx2 = CadData(i, 1)
                                End If
                            End If

                            If CadData(i, 2) <= CadData(i, 4) Then
                                If wyy1 > CadData(i, 2) Then
                                    wyy1 = CadData(i, 2)
                                End If
                                If wyy2 < CadData(i, 4) Then
                                    wyy2 = CadData(i, 4)
                                End If
                            Else
                                If wyy1 > CadData(i, 4) Then
                                    wyy1 = CadData(i, 4)
                                End If
                                If wyy2 < CadData(i, 2) Then
                                    wyy2 = CadData(i, 2)
                                End If
                            End If

                            If k = 4 Then

                                ' The box area faces the same 10000 raw threshold, zeroing and
                                ' early exit as the sized branch.
                                If Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) / 10000 < 1 Then  '0.5坪以下はデータを消去
                                    For ii As Integer = 0 To 15
                                        CadData(i, ii) = 0
                                    Next ii
                                    Exit For
                                End If

                                ' The same 40 percent balcony weighting and per-floor accumulation
                                ' apply here, using the box area.
                                If CadData(i, 5) = 1 Then
                                    iSum(CadData(i, 8)) = iSum(CadData(i, 8)) + Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * 0.4 / 10000
                                Else
                                    iSum(CadData(i, 8)) = iSum(CadData(i, 8)) + Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) / 10000
                                End If

                                Seino_JUNYukaMenseki(CadData(i, 8)) = Fix(iSum(CadData(i, 8))) / 100

                                Select Case CadData(i, 8)

                                    Case 1
                                        Seino_YukaMaisu(1) = Seino_YukaMaisu(1) + 1
                                        ' The listed sizes are the box width and height.
                                        Seino_YukaSyuturyokuData1(Seino_YukaMaisu(1), 0) = Math.Abs(wxx2 - wxx1)
                                        Seino_YukaSyuturyokuData1(Seino_YukaMaisu(1), 1) = Math.Abs(wyy2 - wyy1)
                                        Seino_YukaSyuturyokuData1(Seino_YukaMaisu(1), 3) = CadData(i, 0)

                                        If CadData(i, 5) = 1 Then
                                            Seino_YukaSyuturyokuData1(Seino_YukaMaisu(1), 4) = "ﾊﾞﾙｺﾆｰ"
                                            Seino_YukaSyuturyokuData1(Seino_YukaMaisu(1), 2) = Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * 0.4 / 1000) / 1000
                                        Else
                                            Seino_YukaSyuturyokuData1(Seino_YukaMaisu(1), 4) = ""
                                            Seino_YukaSyuturyokuData1(Seino_YukaMaisu(1), 2) = Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) / 1000) / 1000
                                        End If

                                    Case 2

                                        Seino_YukaMaisu(2) = Seino_YukaMaisu(2) + 1
                                        Seino_YukaSyuturyokuData2(Seino_YukaMaisu(2), 0) = Math.Abs(wxx2 - wxx1)
                                        Seino_YukaSyuturyokuData2(Seino_YukaMaisu(2), 1) = Math.Abs(wyy2 - wyy1)
                                        Seino_YukaSyuturyokuData2(Seino_YukaMaisu(2), 3) = CadData(i, 0)
                                        If CadData(i, 5) = 1 Then
                                            Seino_YukaSyuturyokuData2(Seino_YukaMaisu(2), 4) = "ﾊﾞﾙｺﾆｰ"
                                            Seino_YukaSyuturyokuData2(Seino_YukaMaisu(2), 2) = Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * 0.4 / 1000) / 1000
                                        Else
                                            Seino_YukaSyuturyokuData2(Seino_YukaMaisu(2), 4) = ""
                                            Seino_YukaSyuturyokuData2(Seino_YukaMaisu(2), 2) = Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) / 1000) / 1000
                                        End If

                                End Select

                            End If

                        End If

                    End If

                Next i
            Next j
        End If


        If Kaku3Count <> 0 Then

            ' Shape number j collects rows whose column 0 is 51, and each row's start point in
            ' columns 1 and 2 becomes one vertex.
            For j = 1 To Kaku3Count

                k = 0

                For i = 1 To LineCount


                    If CadData(i, 9) = j And CadData(i, 0) = 51 Then

                        k = k + 1

                        If k = 1 Then

                            ' The first vertex is also stored in slot 3, so the shared point
                            ' arrays end on the starting vertex.
                            aaaX(0) = CadData(i, 1)
                            aaaY(0) = CadData(i, 2)
                            aaaX(3) = CadData(i, 1)
                            aaaY(3) = CadData(i, 2)

                        ElseIf k = 2 Then

                            aaaX(1) = CadData(i, 1)
                            aaaY(1) = CadData(i, 2)

                        Else

                            ' The area step runs on the third row and on any later row of the same
                            ' shape, but only the third row sets the last vertex.
                            If k = 3 Then
                                aaaX(2) = CadData(i, 1)
                                aaaY(2) = CadData(i, 2)
                            End If

                            ' Half the absolute cross product of the two edge vectors from vertex
                            ' 0 gives the area, truncated to an integer. For example, (0,0),
                            ' (4000,0), (0,3000) give 12,000,000 / 2 = 6,000,000.
                            AA = Fix(Math.Abs((aaaX(1) - aaaX(0)) * (aaaY(2) - aaaY(0)) - (aaaX(2) - aaaX(0)) * (aaaY(1) - aaaY(0))) / 2)

                            ' Below a raw area of 10000, the triggering row is zeroed and the scan
                            ' for this shape stops, so nothing is added.
                            If AA < 10000 Then '0.5坪以下はデータを消去

                                For ii As Integer = 0 To 15
                                    CadData(i, ii) = 0
                                Next ii
                                Exit For

                            End If


                            ' Balconies are weighted at 40 percent here too, so 6,000,000 adds 600
                            ' to iSum, or 240 for a balcony.
                            If CadData(i, 5) = 1 Then
                                iSum(CadData(i, 8)) = iSum(CadData(i, 8)) + (AA * 0.4 / 10000)
                            Else
                                iSum(CadData(i, 8)) = iSum(CadData(i, 8)) + (AA / 10000)
                            End If


                            ' The floor total is truncated from a running sum that mixes
                            ' four-sided and three-sided pieces on the same floor index.
                            Seino_JUNYukaMenseki(CadData(i, 8)) = Fix(iSum(CadData(i, 8))) / 100

                            Select Case CadData(i, 8)

                                Case 1
                                    Seino_YukaMaisu(1) = Seino_YukaMaisu(1) + 1
                                    ' A triangle has no single width, so column 0 is 0 and column
                                    ' 1 holds the three vertices as text in coordinates divided by
                                    ' 1000, for example (0,0)(4,0)(0,3).
                                    Seino_YukaSyuturyokuData1(Seino_YukaMaisu(1), 0) = 0
                                    Seino_YukaSyuturyokuData1(Seino_YukaMaisu(1), 1) = "(" & aaaX(0) / 1000 & "," & aaaY(0) / 1000 & ")" & _
                                    "(" & aaaX(1) / 1000 & "," & aaaY(1) / 1000 & ")" & "(" & aaaX(2) / 1000 & "," & aaaY(2) / 1000 & ")"

                                    Seino_YukaSyuturyokuData1(Seino_YukaMaisu(1), 3) = CadData(i, 0)

                                    If CadData(i, 5) = 1 Then
                                        Seino_YukaSyuturyokuData1(Seino_YukaMaisu(1), 4) = "ﾊﾞﾙｺﾆｰ"
                                        Seino_YukaSyuturyokuData1(Seino_YukaMaisu(1), 2) = Fix(AA * 0.4 / 1000) / 1000
                                    Else
                                        Seino_YukaSyuturyokuData1(Seino_YukaMaisu(1), 4) = ""
                                        ' Truncated to three decimals, an area of 6,000,000 lists
                                        ' as 6.
                                        Seino_YukaSyuturyokuData1(Seino_YukaMaisu(1), 2) = Fix(AA / 1000) / 1000
                                    End If

                                Case 2

                                    Seino_YukaMaisu(2) = Seino_YukaMaisu(2) + 1
                                    Seino_YukaSyuturyokuData2(Seino_YukaMaisu(2), 0) = 0
                                    Seino_YukaSyuturyokuData2(Seino_YukaMaisu(2), 1) = "(" & aaaX(0) / 1000 & "," & aaaY(0) / 1000 & ")" & _
                                    "(" & aaaX(1) / 1000 & "," & aaaY(1) / 1000 & ")" & "(" & aaaX(2) / 1000 & "," & aaaY(2) / 1000 & ")"

                                    Seino_YukaSyuturyokuData2(Seino_YukaMaisu(2), 3) = CadData(i, 0)
                                    If CadData(i, 5) = 1 Then
                                        Seino_YukaSyuturyokuData2(Seino_YukaMaisu(2), 4) = "ﾊﾞﾙｺﾆｰ"
                                        Seino_YukaSyuturyokuData2(Seino_YukaMaisu(2), 2) = Fix(AA * 0.4 / 1000) / 1000
                                    Else
                                        Seino_YukaSyuturyokuData2(Seino_YukaMaisu(2), 4) = ""
                                        Seino_YukaSyuturyokuData2(Seino_YukaMaisu(2), 2) = Fix(AA / 1000) / 1000
                                    End If

                            End Select

                        End If

                    End If

                Next i
            Next j
        End If

        ' The totals combine SumYukaMenseki, which this sub only reads, with the extra areas found
        ' above.
        Seino_SumYukaMenseki(1) = SumYukaMenseki(1) + Seino_JUNYukaMenseki(1)
        Seino_SumYukaMenseki(2) = SumYukaMenseki(2) + Seino_JUNYukaMenseki(2)

        ' For two storeys, Rf is the upper-to-lower area ratio truncated to two decimals, and K1
        ' and K2 are truncated the same way. With Rf 0.5, K1 is 0.7 and K2 is 1.3 + 0.14 = 1.44.
        If Kaidate = 1 Then
            Seino_Rf = Fix(Seino_SumYukaMenseki(2) / Seino_SumYukaMenseki(1) * 100) / 100
            Seino_K1 = Fix((0.4 + 0.6 * Seino_Rf) * 100) / 100
            ' Below 0.1, K2 is held at 2, the same value the formula gives at exactly 0.1 (1.3 +
            ' 0.7). This also keeps 0.07/Rf from dividing by zero when the upper floor has no
            ' area.
            If Seino_Rf < 0.1 Then
                Seino_K2 = 2
            Else
                Seino_K2 = Fix((1.3 + 0.07 / Seino_Rf) * 100) / 100
            End If

        End If


        ' Only indices 1 and 2 are reset. A Kaidate other than 0 or 1 leaves these at zero and
        ' does not touch Seino_JisinjiKabeRyo.
        For i = 1 To 2
            Seino_TanJisinKaberyo(i) = 0
            Seino_CE(i) = 0
        Next i

        ' When TasetuTiku is 1, floor 1 uses TaiSinKabeRyo(0) alone and floor 2 uses (2) alone;
        ' otherwise (1) and (3) are added in. JibanBairitu is multiplied in only when
        ' JibanSyubetuKeisuChk is 1.
        If TasetuTiku = 1 Then
            ' When SeinoTaisinBaratukiChk is nonzero, TaisinSeinoBaratuki becomes an extra factor
            ' on each unit quantity.
            If SeinoTaisinBaratukiChk = 0 Then
                If Kaidate = 0 Then
                    If JibanSyubetuKeisuChk = 1 Then
                        Seino_TanJisinKaberyo(1) = TaiSinKabeRyo(0) * TiikiKeisu * JibanBairitu
                    Else
                        Seino_TanJisinKaberyo(1) = TaiSinKabeRyo(0) * TiikiKeisu
                    End If
                    ' The floor quantity uses the unrounded unit quantity, which is rounded only
                    ' afterwards, so swapping these lines changes the result. Fix(x*100 + 0.9)/100
                    ' rounds a positive value up once the excess over a hundredth reaches a
                    ' thousandth: 14.852 becomes 14.86, but 14.8505 stays 14.85.
                    Seino_JisinjiKabeRyo(1) = Fix(Seino_SumYukaMenseki(1) * Seino_TanJisinKaberyo(1) * 100 + 0.9) / 100

                    ' The unit quantity is rounded half up to four decimals.
                    Seino_TanJisinKaberyo(1) = Fix(Seino_TanJisinKaberyo(1) * 10000 + 0.5) / 10000
                    ' CE is half the rounded unit quantity, raised to the next whole number when
                    ' its fraction is at least 0.1, then divided by 100. So 16.4 gives 8.2 + 0.9 =
                    ' 9.1 and CE 0.09, while 15.4 gives 7.7 + 0.9 = 8.6 and CE 0.08.
                    Seino_CE(1) = Fix(Seino_TanJisinKaberyo(1) / 2 + 0.9) / 100

                ElseIf Kaidate = 1 Then
                    If JibanSyubetuKeisuChk = 1 Then
                        ' K1 scales the floor 1 quantity and K2 the floor 2 quantity.
                        Seino_TanJisinKaberyo(1) = TaiSinKabeRyo(0) * Seino_K1 * TiikiKeisu * JibanBairitu
                        Seino_TanJisinKaberyo(2) = TaiSinKabeRyo(2) * Seino_K2 * TiikiKeisu * JibanBairitu
                    Else
                        Seino_TanJisinKaberyo(1) = TaiSinKabeRyo(0) * Seino_K1 * TiikiKeisu
                        Seino_TanJisinKaberyo(2) = TaiSinKabeRyo(2) * Seino_K2 * TiikiKeisu
                    End If
                    Seino_JisinjiKabeRyo(1) = Fix(Seino_SumYukaMenseki(1) * Seino_TanJisinKaberyo(1) * 100 + 0.9) / 100
                    Seino_JisinjiKabeRyo(2) = Fix(Seino_SumYukaMenseki(2) * Seino_TanJisinKaberyo(2) * 100 + 0.9) / 100
                    Seino_TanJisinKaberyo(1) = Fix(Seino_TanJisinKaberyo(1) * 10000 + 0.5) / 10000
                    Seino_TanJisinKaberyo(2) = Fix(Seino_TanJisinKaberyo(2) * 10000 + 0.5) / 10000
                    Seino_CE(1) = Fix(Seino_TanJisinKaberyo(1) / 2 + 0.9) / 100
                    Seino_CE(2) = Fix(Seino_TanJisinKaberyo(2) / 2 + 0.9) / 100
                End If

            Else
                ' This path repeats the one above, with TaisinSeinoBaratuki in every unit
                ' quantity.
                If Kaidate = 0 Then
                    If JibanSyubetuKeisuChk = 1 Then
                        Seino_TanJisinKaberyo(1) = TaiSinKabeRyo(0) * TiikiKeisu * TaisinSeinoBaratuki * JibanBairitu
                    Else
                        Seino_TanJisinKaberyo(1) = TaiSinKabeRyo(0) * TiikiKeisu * TaisinSeinoBaratuki
                    End If

                    Seino_JisinjiKabeRyo(1) = Fix(Seino_SumYukaMenseki(1) * Seino_TanJisinKaberyo(1) * 100 + 0.9) / 100

                    Seino_TanJisinKaberyo(1) = Fix(Seino_TanJisinKaberyo(1) * 10000 + 0.5) / 10000
                    Seino_CE(1) = Fix(Seino_TanJisinKaberyo(1) / 2 + 0.9) / 100
                ElseIf Kaidate = 1 Then
                    If JibanSyubetuKeisuChk = 1 Then
                        Seino_TanJisinKaberyo(1) = TaiSinKabeRyo(0) * Seino_K1 * TiikiKeisu * TaisinSeinoBaratuki * JibanBairitu
                        Seino_TanJisinKaberyo(2) = TaiSinKabeRyo(2) * Seino_K2 * TiikiKeisu * TaisinSeinoBaratuki * JibanBairitu
                    Else
                        Seino_TanJisinKaberyo(1) = TaiSinKabeRyo(0) * Seino_K1 * TiikiKeisu * TaisinSeinoBaratuki
                        Seino_TanJisinKaberyo(2) = TaiSinKabeRyo(2) * Seino_K2 * TiikiKeisu * TaisinSeinoBaratuki
                    End If

                    Seino_JisinjiKabeRyo(1) = Fix(Seino_SumYukaMenseki(1) * Seino_TanJisinKaberyo(1) * 100 + 0.9) / 100
                    Seino_JisinjiKabeRyo(2) = Fix(Seino_SumYukaMenseki(2) * Seino_TanJisinKaberyo(2) * 100 + 0.9) / 100
                    Seino_TanJisinKaberyo(1) = Fix(Seino_TanJisinKaberyo(1) * 10000 + 0.5) / 10000
                    Seino_TanJisinKaberyo(2) = Fix(Seino_TanJisinKaberyo(2) * 10000 + 0.5) / 10000
                    Seino_CE(1) = Fix(Seino_TanJisinKaberyo(1) / 2 + 0.9) / 100
                    Seino_CE(2) = Fix(Seino_TanJisinKaberyo(2) / 2 + 0.9) / 100
                End If
            End If
        Else
            If Kaidate = 0 Then
                If JibanSyubetuKeisuChk = 1 Then
                    Seino_TanJisinKaberyo(1) = (TaiSinKabeRyo(0) + TaiSinKabeRyo(1)) * TiikiKeisu * JibanBairitu
                Else
                    Seino_TanJisinKaberyo(1) = (TaiSinKabeRyo(0) + TaiSinKabeRyo(1)) * TiikiKeisu
                End If
                Seino_JisinjiKabeRyo(1) = Fix(Seino_SumYukaMenseki(1) * Seino_TanJisinKaberyo(1) * 100 + 0.9) / 100

                Seino_TanJisinKaberyo(1) = Fix(Seino_TanJisinKaberyo(1) * 10000 + 0.5) / 10000
                Seino_CE(1) = Fix(Seino_TanJisinKaberyo(1) / 2 + 0.9) / 100

            ElseIf Kaidate = 1 Then

                If JibanSyubetuKeisuChk = 1 Then
                    ' Here K1 scales only TaiSinKabeRyo(0) on floor 1, while K2 scales the sum of
                    ' (2) and (3) on floor 2.
                    Seino_TanJisinKaberyo(1) = (TaiSinKabeRyo(0) * Seino_K1 + TaiSinKabeRyo(1)) * TiikiKeisu * JibanBairitu
                    Seino_TanJisinKaberyo(2) = (TaiSinKabeRyo(2) + TaiSinKabeRyo(3)) * Seino_K2 * TiikiKeisu * JibanBairitu
                Else
                    Seino_TanJisinKaberyo(1) = (TaiSinKabeRyo(0) * Seino_K1 + TaiSinKabeRyo(1)) * TiikiKeisu
                    Seino_TanJisinKaberyo(2) = (TaiSinKabeRyo(2) + TaiSinKabeRyo(3)) * Seino_K2 * TiikiKeisu
                End If

                Seino_JisinjiKabeRyo(1) = Fix(Seino_SumYukaMenseki(1) * Seino_TanJisinKaberyo(1) * 100 + 0.9) / 100
                Seino_JisinjiKabeRyo(2) = Fix(Seino_SumYukaMenseki(2) * Seino_TanJisinKaberyo(2) * 100 + 0.9) / 100
                Seino_TanJisinKaberyo(1) = Fix(Seino_TanJisinKaberyo(1) * 10000 + 0.5) / 10000
                Seino_TanJisinKaberyo(2) = Fix(Seino_TanJisinKaberyo(2) * 10000 + 0.5) / 10000
                Seino_CE(1) = Fix(Seino_TanJisinKaberyo(1) / 2 + 0.9) / 100
                Seino_CE(2) = Fix(Seino_TanJisinKaberyo(2) / 2 + 0.9) / 100

            End If
        End If

        ' Wind quantities for indices 1 to 3 use the simplified projected areas when the radio
        ' button is checked and the detailed ones otherwise. Each is multiplied by TaiHuKabeRyo
        ' and truncated to two decimals.
        If Radio簡易計算.Checked = True Then
            For i = 1 To 3
                Seino_HuatujiKabeRyoX(i) = Fix(KaniMitukeMensekiX(i) * TaiHuKabeRyo * 100) / 100
                Seino_HuatujiKabeRyoY(i) = Fix(KaniMitukeMensekiY(i) * TaiHuKabeRyo * 100) / 100
            Next i
        Else
            For i = 1 To 3
                Seino_HuatujiKabeRyoX(i) = Fix(MitukeMensekiX(i) * TaiHuKabeRyo * 100) / 100
                Seino_HuatujiKabeRyoY(i) = Fix(MitukeMensekiY(i) * TaiHuKabeRyo * 100) / 100
            Next i
        End If

        Seino_CW(1) = 0
        Seino_CW(2) = 0

        ' A single storey puts TaiHuatuKeisu2 in CW(1). Two storeys use TaiHuatuKeisu1 for floor 1
        ' and TaiHuatuKeisu2 for floor 2.
        If Kaidate = 0 Then
            Seino_CW(1) = TaiHuatuKeisu2
        ElseIf Kaidate = 1 Then
            Seino_CW(1) = TaiHuatuKeisu1
            Seino_CW(2) = TaiHuatuKeisu2
        End If

' Errors and normal completion both end here, and no error is reported.
err_:
    End Sub

End Class
