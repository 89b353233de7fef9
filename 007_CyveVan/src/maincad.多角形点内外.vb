' Hit-tests the cursor point (WX, WY) against drawing data on the current floor Kaisu, held in the
' form's shared arrays. Results go into shared fields, not return values. 多角形点内外 gathers each
' numbered polygon's vertices into aaaX/aaaY, casts a horizontal ray to the right from the point,
' and counts how many edges it crosses; an odd count means the point is inside. WorkSentakuSyile
' picks which polygon kind and which table are searched. HariSakujo instead looks for a type-7
' segment near the point and moves that one row from CadData into ItijiData before calling
' DataSeiri. Both read WX and WY, so these must be set before either is called.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class maincad
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' The result goes to WorkLine, which is left unchanged when nothing is hit. In modes 11, 8 and
	''' 0 it is the last matching CadData row of the hit polygon; in mode 12 it is the group number.
	''' Those modes read CadData rows 1..LineCount, where column 0 is the kind code, column 8 the
	''' floor, column 9 the polygon number and columns 1-2 the vertex. Mode 12 reads MensekiData
	''' from row 0, with the floor in column 0 and the group in column 8. The first polygon found to
	''' contain the point wins.
	''' </summary>
	Private Sub 多角形点内外()
		Dim AX, AY, BX, BY, CX, CY, DX, DY, X, Y, ax1, ay1, ax2, ay2, bx1, by1, bx2, by2 As Double
		Dim W_Renamed, A, B, C, D, E, F, T, KFF, M As Double
		Dim Kai, Kai2, g, g2, sx, sy, symin, symax, josuu, K, LN As Integer
		Dim k2 As Integer

		' Tolerance on the crossing determinant. Below it an edge is treated as parallel to the
		' ray and skipped, which drops every horizontal edge.
		KFF = 0.000001
		symin = 0
		symax = 0
		' w is a form-level value, separate from the local W_Renamed. It is the board width
		' divided by scaleFactor, and symin/symax derive a span around GentenX from it.
		w = VB.Int(main_bord.Width / scaleFactor)
        symin = VB.Int(-w / 2 - w * GentenX)
        symax = VB.Int(w / 2 - w * GentenX)

		AX = 0 : BX = 0 : AY = 0 : BY = 0

        If WorkSentakuSyile = 11 Then
            If LineCount > 0 And YukaGoseiCount > 0 Then
                ' Polygons are numbered 1..YukaGoseiCount. For each number, kind-13 rows on floor
                ' Kaisu are collected in row order, so consecutive rows form the edges.
                For K = 1 To YukaGoseiCount '選択階
                    g = 0
                    For Kai = 1 To LineCount 'データ数カウント
                        If CadData(Kai, 9) = K And CadData(Kai, 8) = Kaisu And CadData(Kai, 0) = 13 Then
                            aaaX(g) = Val(CadData(Kai, 1))
                            aaaY(g) = Val(CadData(Kai, 2))
                            ' g2 keeps the last matching row. If a polygon has no rows, g stays 0,
                            ' the edge loop does nothing and the count stays 0, while g2 keeps its
                            ' earlier value.
                            g2 = Kai  ' データ行　記録
                            g = g + 1
                        End If
                    Next Kai

                    ' Copying the first vertex after the last closes the ring, so the loop over
                    ' 0..g-1 also tests the edge from the last vertex back to the first.
                    aaaX(g) = aaaX(0)
                    aaaY(g) = aaaY(0)

                    ' The ray runs from the point (AX, AY) to x = 100000 at the same height;
                    ' crossings beyond that x are not counted.
                    AX = WX
                    AY = WY

                    BX = 100000
                    BY = WY

                    ' Both lines are written as A·x + D·y + T = 0. For the ray A is 0 because it
                    ' is horizontal, D is its length, and T works out to -WY·D.
                    W_Renamed = BX - AX
                    X = BY - AY
                    A = -X
                    D = W_Renamed
                    T = AX * BY - BX * AY

                    josuu = 0  ' 交点数；

                    For Kai = 0 To g - 1 '上記2線の当たり
                        ax1 = aaaX(Kai)
                        ay1 = aaaY(Kai)
                        ax2 = aaaX(Kai + 1)
                        ay2 = aaaY(Kai + 1)

                        ' The edge is written as C·x + F·y + E = 0. CX = A·F - C·D then reduces to
                        ' (ay2 - ay1)·D, which is nonzero only when the edge is not horizontal.
                        W_Renamed = ax2 - ax1
                        M = ay2 - ay1
                        C = -M
                        F = W_Renamed
                        E = ax1 * ay2 - ax2 * ay1
                        CX = A * F - C * D

                        If Math.Abs(CX) >= KFF Then
                            ' Cramer's rule gives the crossing point, truncated toward zero to one
                            ' decimal and kept in slot 30 of the same arrays that hold the
                            ' vertices. Example: point (5,5) and edge (10,0)-(10,10) give D =
                            ' 99995, E = 100, F = 0 and CX = 10·99995, so x = 99995·100/(10·99995)
                            ' = 10 and y = 5.
                            aaaX(30) = Fix((D * E - F * T) / CX * 10) / 10
                            aaaY(30) = Fix((C * T - A * E) / CX * 10) / 10

                            ' The crossing must lie on the edge itself. The y test is half-open,
                            ' including the lower end and excluding the upper. Where the boundary
                            ' passes through a vertex going steadily up or down, only one of the
                            ' two edges meeting there counts it.
                            If aaaX(Kai) = aaaX(Kai + 1) Then
                                If aaaY(Kai) <= aaaY(Kai + 1) And aaaY(Kai) <= aaaY(30) And aaaY(30) < aaaY(Kai + 1) Then
                                ElseIf aaaY(Kai) > aaaY(Kai + 1) And aaaY(Kai) > aaaY(30) And aaaY(30) >= aaaY(Kai + 1) Then
                                Else
                                    GoTo aaaa
                                End If
                            Else
                                ' For non-vertical edges the x range is checked inclusively at
                                ' both ends. GoTo aaaa skips counting when the crossing falls
                                ' outside the edge.
                                If aaaX(Kai) <= aaaX(Kai + 1) And aaaX(Kai) <= aaaX(30) And aaaX(30) <= aaaX(Kai + 1) Then
                                    If aaaY(Kai) <= aaaY(Kai + 1) And aaaY(Kai) <= aaaY(30) And aaaY(30) < aaaY(Kai + 1) Then
                                    ElseIf aaaY(Kai) > aaaY(Kai + 1) And aaaY(Kai) > aaaY(30) And aaaY(30) >= aaaY(Kai + 1) Then
                                    Else
                                        GoTo aaaa
                                    End If
                                ElseIf aaaX(Kai) > aaaX(Kai + 1) And aaaX(Kai) >= aaaX(30) And aaaX(30) >= aaaX(Kai + 1) Then
                                    If aaaY(Kai) <= aaaY(Kai + 1) And aaaY(Kai) <= aaaY(30) And aaaY(30) < aaaY(Kai + 1) Then
                                    ElseIf aaaY(Kai) > aaaY(Kai + 1) And aaaY(Kai) > aaaY(30) And aaaY(30) >= aaaY(Kai + 1) Then
                                    Else
                                        GoTo aaaa
                                    End If
                                Else
                                    GoTo aaaa
                                End If
                            End If

                            ' Only crossings strictly right of the point count. Continuing the
                            ' example: x = 10 > 5 adds one, the left edge at x = 0 adds none, and
                            ' both horizontal edges were skipped, so josuu = 1.
                            If aaaX(30) > AX And aaaX(30) < BX Then
                                josuu = josuu + 1
                            End If
aaaa:
                        End If
                    Next Kai

                    ' An odd count means inside. Only counts 1 through 19 are listed, so a count
                    ' of 21 or more is treated like an even one.
                    If josuu = 1 Or josuu = 3 Or josuu = 5 Or josuu = 7 Or josuu = 9 Or josuu = 11 Or josuu = 13 Or josuu = 15 Or josuu = 17 Or josuu = 19 Then
                        ' Exit For stops at the first polygon, in ascending number order, that
                        ' contains the point.
                        WorkLine = g2
                        Exit For
                    End If

                Next K '選択階 openの

            End If
        ElseIf WorkSentakuSyile = 8 Then 'ZOOM OPEN
            ' Same test as mode 11, but over kind-14 rows, and a row must also have column 6 equal
            ' to YukaKukakuHoko.
            If LineCount > 0 And YukaKukakuCount > 0 Then
                For K = 1 To YukaKukakuCount '選択階
                    g = 0

                    For Kai = 1 To LineCount 'データ数カウント
                        If CadData(Kai, 9) = K And CadData(Kai, 8) = Kaisu And CadData(Kai, 6) = YukaKukakuHoko And CadData(Kai, 0) = 14 Then
                            aaaX(g) = Val(CadData(Kai, 1))
                            aaaY(g) = Val(CadData(Kai, 2))
                            g2 = Kai  ' データ行　記録
                            g = g + 1
                        End If
                    Next Kai

                    aaaX(g) = aaaX(0)
                    aaaY(g) = aaaY(0)

                    AX = WX
                    AY = WY

                    BX = 100000
                    BY = WY

                    W_Renamed = BX - AX
                    X = BY - AY
                    A = -X
                    D = W_Renamed
                    T = AX * BY - BX * AY

                    josuu = 0  ' 交点数；

                    For Kai = 0 To g - 1 '上記2線の当たり
                        ax1 = aaaX(Kai)
                        ay1 = aaaY(Kai)
                        ax2 = aaaX(Kai + 1)
                        ay2 = aaaY(Kai + 1)

                        W_Renamed = ax2 - ax1
                        M = ay2 - ay1
                        C = -M
                        F = W_Renamed
                        E = ax1 * ay2 - ax2 * ay1
                        CX = A * F - C * D

                        If Math.Abs(CX) >= KFF Then
                            aaaX(30) = Fix((D * E - F * T) / CX * 10) / 10
                            aaaY(30) = Fix((C * T - A * E) / CX * 10) / 10

                            If aaaX(Kai) = aaaX(Kai + 1) Then
                                If aaaY(Kai) <= aaaY(Kai + 1) And aaaY(Kai) <= aaaY(30) And aaaY(30) < aaaY(Kai + 1) Then
                                ElseIf aaaY(Kai) > aaaY(Kai + 1) And aaaY(Kai) > aaaY(30) And aaaY(30) >= aaaY(Kai + 1) Then
                                Else
                                    GoTo aaaa8
                                End If
                            Else
                                If aaaX(Kai) <= aaaX(Kai + 1) And aaaX(Kai) <= aaaX(30) And aaaX(30) <= aaaX(Kai + 1) Then
                                    If aaaY(Kai) <= aaaY(Kai + 1) And aaaY(Kai) <= aaaY(30) And aaaY(30) < aaaY(Kai + 1) Then
                                    ElseIf aaaY(Kai) > aaaY(Kai + 1) And aaaY(Kai) > aaaY(30) And aaaY(30) >= aaaY(Kai + 1) Then
                                    Else
                                        GoTo aaaa8
                                    End If
                                ElseIf aaaX(Kai) > aaaX(Kai + 1) And aaaX(Kai) >= aaaX(30) And aaaX(30) >= aaaX(Kai + 1) Then
                                    If aaaY(Kai) <= aaaY(Kai + 1) And aaaY(Kai) <= aaaY(30) And aaaY(30) < aaaY(Kai + 1) Then
                                    ElseIf aaaY(Kai) > aaaY(Kai + 1) And aaaY(Kai) > aaaY(30) And aaaY(30) >= aaaY(Kai + 1) Then
                                    Else
                                        GoTo aaaa8
                                    End If
                                Else
                                    GoTo aaaa8
                                End If
                            End If

                            If aaaX(30) > AX And aaaX(30) < BX Then
                                josuu = josuu + 1
                            End If
aaaa8:
                        End If
                    Next Kai

                    If josuu = 1 Or josuu = 3 Or josuu = 5 Or josuu = 7 Or josuu = 9 Or josuu = 11 Or josuu = 13 Or josuu = 15 Or josuu = 17 Or josuu = 19 Then
                        WorkLine = g2
                        Exit For
                    End If

                Next K '選択階 openの

            End If
            'ZOOM CLOSE
        ElseIf WorkSentakuSyile = 0 Then
            If LineCount > 0 And TakakuYukaCount > 0 Then


                ' Searched from the highest number down, so where polygons overlap, the one with
                ' the largest number is chosen.
                For K = TakakuYukaCount To 1 Step -1  'MAX降順
                    'ここはデータがない時にも、上と同様に処理させなければならない、２７０９２２

                    g = 0
                    For Kai = 1 To LineCount 'データ数カウント
                        ' Only kind-500 rows form these polygons; the same code selects the rows
                        ' that are moved out below.
                        If CadData(Kai, 9) = K And CadData(Kai, 8) = Kaisu And CadData(Kai, 0) = 500 Then
                            aaaX(g) = Val(CadData(Kai, 1))
                            aaaY(g) = Val(CadData(Kai, 2))
                            g2 = Kai  ' データ行　記録

                            g = g + 1
                        End If
                    Next Kai

                    aaaX(g) = aaaX(0)
                    aaaY(g) = aaaY(0)
                    ' wxx1..wyy2 are form-level fields and receive the first two vertices of every
                    ' polygon examined. After the loop they hold the hit polygon's vertices, or
                    ' polygon 1's when nothing was hit.
                    wxx1 = aaaX(0)
                    wyy1 = aaaY(0)
                    wxx2 = aaaX(1)
                    wyy2 = aaaY(1)


                    AX = WX
                    AY = WY

                    BX = 100000
                    BY = WY

                    W_Renamed = BX - AX
                    X = BY - AY
                    A = -X
                    D = W_Renamed
                    T = AX * BY - BX * AY

                    josuu = 0  ' 交点数；

                    For Kai = 0 To g - 1 '上記2線の当たり
                        ax1 = aaaX(Kai)
                        ay1 = aaaY(Kai)
                        ax2 = aaaX(Kai + 1)
                        ay2 = aaaY(Kai + 1)

                        W_Renamed = ax2 - ax1
                        M = ay2 - ay1
                        C = -M
                        F = W_Renamed
                        E = ax1 * ay2 - ax2 * ay1
                        CX = A * F - C * D

                        If Math.Abs(CX) >= KFF Then
                            aaaX(30) = Fix((D * E - F * T) / CX * 10) / 10
                            aaaY(30) = Fix((C * T - A * E) / CX * 10) / 10
                            'ここも同じで個数を数えるのに範囲を広げるのは完結してればＯＫだがしていないのだ
                            If aaaX(Kai) = aaaX(Kai + 1) Then
                                If aaaY(Kai) <= aaaY(Kai + 1) And aaaY(Kai) <= aaaY(30) And aaaY(30) < aaaY(Kai + 1) Then
                                ElseIf aaaY(Kai) > aaaY(Kai + 1) And aaaY(Kai) > aaaY(30) And aaaY(30) >= aaaY(Kai + 1) Then
                                Else
                                    GoTo aaaa0
                                End If
                            Else
                                If aaaX(Kai) <= aaaX(Kai + 1) And aaaX(Kai) <= aaaX(30) And aaaX(30) <= aaaX(Kai + 1) Then
                                    If aaaY(Kai) <= aaaY(Kai + 1) And aaaY(Kai) <= aaaY(30) And aaaY(30) < aaaY(Kai + 1) Then
                                    ElseIf aaaY(Kai) > aaaY(Kai + 1) And aaaY(Kai) > aaaY(30) And aaaY(30) >= aaaY(Kai + 1) Then
                                    Else
                                        GoTo aaaa0
                                    End If
                                ElseIf aaaX(Kai) > aaaX(Kai + 1) And aaaX(Kai) >= aaaX(30) And aaaX(30) >= aaaX(Kai + 1) Then
                                    If aaaY(Kai) <= aaaY(Kai + 1) And aaaY(Kai) <= aaaY(30) And aaaY(30) < aaaY(Kai + 1) Then
                                    ElseIf aaaY(Kai) > aaaY(Kai + 1) And aaaY(Kai) > aaaY(30) And aaaY(30) >= aaaY(Kai + 1) Then
                                    Else
                                        GoTo aaaa0
                                    End If
                                Else
                                    GoTo aaaa0
                                End If
                            End If

                            If aaaX(30) > AX And aaaX(30) < BX Then
                                josuu = josuu + 1
                            End If
aaaa0:
                        End If
                    Next Kai

                    If josuu = 1 Or josuu = 3 Or josuu = 5 Or josuu = 7 Or josuu = 9 Or josuu = 11 Or josuu = 13 Or josuu = 15 Or josuu = 17 Or josuu = 19 Then
                        ' Besides WorkLine, the polygon number is kept in SentakuTakakuYukaCount,
                        ' and SentakuZumiChk is raised.
                        WorkLine = g2
                        SentakuTakakuYukaCount = K
                        SentakuZumiChk = True
                        Exit For
                    End If

                Next K '選択階 openの

            End If

            ' This block runs whenever SentakuTakakuYukaCount is positive, and that includes a
            ' number stored before this call when no polygon is hit now.
            If (WorkStyle = 4 Or WorkStyle = 5) And SentakuTakakuYukaCount > 0 Then

                ' VB names are not case-sensitive, so G is the same variable as g above.
                G = 0

                ' Each row of the selected polygon is copied, columns 0..15, into ItijiData from
                ' index 1 upward and blanked in CadData. While 多角床選択表示Paint runs, the polygon
                ' therefore exists only in ItijiData, with ItijiDataCount holding the number of
                ' rows taken.
                For Kai = 1 To LineCount 'データ数カウント
                    If CadData(Kai, 9) = SentakuTakakuYukaCount And CadData(Kai, 8) = Kaisu And CadData(Kai, 0) = 500 Then
                        G = G + 1
                        For k2 = 0 To 15
                            ItijiData(G, k2) = CadData(Kai, k2)
                            CadData(Kai, k2) = 0
                        Next k2
                    End If
                Next Kai

                ItijiDataCount = G
                Call 多角床選択表示Paint()

            End If
        ElseIf WorkSentakuSyile = 12 Then  'MENSEKI MULTI 15/02/07
            ' Groups KabeNumber..KobetuMensekiCount are tested in ascending order; vertices are
            ' taken from MensekiData columns 1-2.
            If MensekiCount > 0 And KobetuMensekiCount > 0 Then

                For K = KabeNumber To KobetuMensekiCount '選択階
                    G = 0
                    For Kai = 0 To MensekiCount - 1 'データ数カウント

                        If MensekiData(Kai, 8) = K And MensekiData(Kai, 0) = Kaisu Then
                            aaaX(G) = Val(MensekiData(Kai, 1))
                            aaaY(G) = Val(MensekiData(Kai, 2))
                            g2 = K
                            G = G + 1
                        End If

                    Next Kai

                    aaaX(G) = aaaX(0)
                    aaaY(G) = aaaY(0)

                    AX = WX
                    AY = WY

                    BX = 100000
                    BY = WY

                    W_Renamed = BX - AX
                    X = BY - AY
                    A = -X
                    D = W_Renamed
                    T = AX * BY - BX * AY

                    josuu = 0  ' 交点数；

                    For Kai = 0 To G - 1 '上記2線の当たり

                        ax1 = aaaX(Kai)
                        ay1 = aaaY(Kai)
                        ax2 = aaaX(Kai + 1)
                        ay2 = aaaY(Kai + 1)

                        W_Renamed = ax2 - ax1
                        M = ay2 - ay1
                        C = -M
                        F = W_Renamed
                        E = ax1 * ay2 - ax2 * ay1
                        CX = A * F - C * D

                        If Math.Abs(CX) >= KFF Then

                            aaaX(30) = Fix((D * E - F * T) / CX * 10) / 10
                            aaaY(30) = Fix((C * T - A * E) / CX * 10) / 10

                            If aaaX(Kai) = aaaX(Kai + 1) Then
                                If aaaY(Kai) <= aaaY(Kai + 1) And aaaY(Kai) <= aaaY(30) And aaaY(30) < aaaY(Kai + 1) Then
                                ElseIf aaaY(Kai) > aaaY(Kai + 1) And aaaY(Kai) > aaaY(30) And aaaY(30) >= aaaY(Kai + 1) Then
                                Else
                                    GoTo aaaaZZ
                                End If
                            Else
                                If aaaX(Kai) <= aaaX(Kai + 1) And aaaX(Kai) <= aaaX(30) And aaaX(30) <= aaaX(Kai + 1) Then
                                    If aaaY(Kai) <= aaaY(Kai + 1) And aaaY(Kai) <= aaaY(30) And aaaY(30) < aaaY(Kai + 1) Then
                                    ElseIf aaaY(Kai) > aaaY(Kai + 1) And aaaY(Kai) > aaaY(30) And aaaY(30) >= aaaY(Kai + 1) Then
                                    Else
                                        GoTo aaaaZZ
                                    End If
                                ElseIf aaaX(Kai) > aaaX(Kai + 1) And aaaX(Kai) >= aaaX(30) And aaaX(30) >= aaaX(Kai + 1) Then
                                    If aaaY(Kai) <= aaaY(Kai + 1) And aaaY(Kai) <= aaaY(30) And aaaY(30) < aaaY(Kai + 1) Then
                                    ElseIf aaaY(Kai) > aaaY(Kai + 1) And aaaY(Kai) > aaaY(30) And aaaY(30) >= aaaY(Kai + 1) Then
                                    Else
                                        GoTo aaaaZZ
                                    End If
                                Else
                                    GoTo aaaaZZ
                                End If
                            End If

                            If aaaX(30) > AX And aaaX(30) < BX Then '2024/0407
                                josuu = josuu + 1
                            End If
aaaaZZ:

                        End If

                    Next Kai

                    If josuu = 1 Or josuu = 3 Or josuu = 5 Or josuu = 7 Or josuu = 9 Or josuu = 11 Or josuu = 13 Or josuu = 15 Or josuu = 17 Or josuu = 19 Then
                        ' This mode stores the group number K in WorkLine, not a row index.
                        WorkLine = K
                        Exit For
                    End If

                Next K

            End If

        End If

	End Sub
	''' <summary>
	''' Takes the first type-7 row on floor Kaisu, in row order, whose segment box widened by 60 on
	''' every side strictly contains (WX, WY). That row moves into ItijiData row 1, TansenSakujoChk
	''' is set, ItijiDataCount becomes 1 and DataSeiri is called. If no row qualifies,
	''' ItijiDataCount becomes 0 and the console beeps.
	''' </summary>
	Private Sub HariSakujo()
		Dim Kai As Integer
		' These are declared As Object, so with Option Strict Off the additions and comparisons
		' below are resolved at run time from the values read out of CadData.
		Dim X1, X2, Y1, Y2, XX1, XX2, YY1, YY2 As Object

		For Kai = 1 To LineCount
			If CadData(Kai, 8) = Kaisu And CadData(Kai, 0) = 7 Then

				' The margin of 60 is applied once the pair is ordered below.
				wxx1 = CadData(Kai, 1)
				wyy1 = CadData(Kai, 2)
				wxx2 = CadData(Kai, 3)
				wyy2 = CadData(Kai, 4)

				' Ordering each pair gives min-60 and max+60 whichever end comes first. Example:
				' segment (100,200)-(0,200) gives X from -60 to 160 and Y from 140 to 260, so the
				' point (50,230) is a hit although it is 30 off the line. A horizontal or vertical
				' segment still gets a band 120 wide.
				If wxx1 < wxx2 Then
					XX1 = wxx1 - 60
					XX2 = wxx2 + 60
				Else
					XX2 = wxx1 + 60
					XX1 = wxx2 - 60
				End If

				If wyy1 < wyy2 Then
					YY1 = wyy1 - 60
					YY2 = wyy2 + 60
				Else
					YY2 = wyy1 + 60
					YY1 = wyy2 - 60
				End If

				' All four comparisons are strict, so a point lying exactly on the widened box
				' edge is not a hit.
				If XX1 < WX And WX < XX2 And YY1 < WY And WY < YY2 Then
					Dim i As Integer
					For i = 0 To 15
						ItijiData(1, i) = CadData(Kai, i)
						' Blanking all 16 columns, the kind code included, means the row no longer
						' matches kind 7 in later scans.
						CadData(Kai, i) = 0
					Next
					TansenSakujoChk = True
					ItijiDataCount = 1
					Call DataSeiri()
					' Leaving right after DataSeiri means at most one segment is taken per call.
					Exit Sub
				End If

			End If
		Next Kai

		' Reached only when no segment matched; ItijiDataCount is reset to 0 so it reports that
		' nothing was taken.
		ItijiDataCount = 0
		Console.Beep()

	End Sub

End Class
