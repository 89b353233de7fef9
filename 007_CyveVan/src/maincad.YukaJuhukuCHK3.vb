' Tests whether a floor-type row on the current level reaches inside the shape held in SankakuX,
' and sets YukaJuhukuUMU to True on the first hit. For each qualifying CadData row, it draws a
' horizontal line through the Y of each endpoint. It intersects that line with the sides joining
' corners 0–1, 1–2 and 2–3. After two crossings, it checks whether the endpoint's X lies strictly
' between them, narrowed by JuhukuGosa. The flag is only ever set here and never cleared, and aaaX
' and aaaY slots 0–4 are overwritten as working storage.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "床の壁垂れ垂壁チェック"

    Private Sub YukaJuhukuCHK3()
        '床の壁垂れ垂壁チェック(三角形判定2)
        Dim Looper As Integer
        Dim S11X, S11Y, S12X, S12Y As Double
        Dim MP1X, MP1Y, MP2X, MP2Y As Double
        Dim Ka1, KiX1, KiY1, Ka2, KiX2, KiY2, Kb1, Kb2, Kc1, Kc2, SKaY1 As Double
        Dim HanteiKoten(1), HanteiKotenY(1) As Double
        Dim Hantei2 As Double
        Dim KotenCnt2, Lcnt1 As Integer
        Dim Lcnt4 As Integer
        Dim SenX1, SenX2 As Integer

        S11X = 0 : S11Y = 0 : S12X = 0 : S12Y = 0
        MP1X = 0 : MP1Y = 0 : MP2X = 0 : MP2Y = 0
        ' A determinant below this size is treated as zero, meaning the side is parallel to the
        ' probe line.
        Hantei2 = 0.000001

        '実行判定
        If JuhukuYukaSeiri = 41 Or JuhukuYukaSeiri = 42 Then Exit Sub
        '台形による仮想壁図での判定
        If JuhukuYukaSeiri = 0 And (WorkStyle = 3 Or (WorkStyle = 35 And SutiNyurokuData(16) = 0)) Then Exit Sub
        If Kaku4Count + Kaku3Count < 1 Then Exit Sub

        w = Int(main_bord.Width / scaleFactor)

        ' The probe runs from X -100000 to 100000, so only its height matters; crossings are then
        ' bounded by each side's own extent. The corners are copied once before the scan, and slot
        ' 4 serves as scratch for each crossing.
        SenX1 = -100000 : SenX2 = 100000
        '台形入力の時は、一中心上には現在の図形は無いので判定に引っかかることは無い。
        aaaX(0) = SankakuX(0) : aaaY(0) = SankakuY(0)
        aaaX(1) = SankakuX(1) : aaaY(1) = SankakuY(1)
        aaaX(2) = SankakuX(2) : aaaY(2) = SankakuY(2)
        aaaX(3) = SankakuX(3) : aaaY(3) = SankakuY(3)

        For Looper = 1 To LineCount
            ' Rows qualify when column 8 equals Kaisu and the type in column 0 is 2, 21, 5 or 51.
            ' When JuhukuYukaSeiri is 0 with WorkStyle 7, or 35 with SutiNyurokuData(16) above 0,
            ' a type 5 or 51 row whose column 9 equals Kaku3Count stops the whole scan, so no
            ' later row is tested.
            If CadData(Looper, 8) = Kaisu And (CadData(Looper, 0) = 2 Or CadData(Looper, 0) = 21 Or CadData(Looper, 0) = 5 Or CadData(Looper, 0) = 51) Then
                '2(床データ)なので必ず1回ループする。
                If JuhukuYukaSeiri = 0 And (WorkStyle = 7 Or (WorkStyle = 35 And SutiNyurokuData(16) > 0)) And (CadData(Looper, 0) = 5 Or CadData(Looper, 0) = 51) And CadData(Looper, 9) = Kaku3Count Then Exit For
                ' With JuhukuYukaSeiri 30, the type 5 or 51 row whose column 9 equals
                ' JuhukuKobetuNo is skipped.
                If JuhukuYukaSeiri = 30 And (CadData(Looper, 0) = 5 Or CadData(Looper, 0) = 51) And CadData(Looper, 9) = JuhukuKobetuNo Then
                Else
                    ' Pass 0 tests the endpoint (column 1, column 2) and pass 1 the endpoint
                    ' (column 3, column 4), each using its Y as the probe height.
                    For Lcnt4 = 0 To 1
                        S11X = SenX1 : S11Y = CadData(Looper, 2 + Lcnt4 * 2)
                        S12X = SenX2 : S12Y = CadData(Looper, 2 + Lcnt4 * 2)
                        '中心上に直線を引きます。その直線を４角とクロスポイント判定を行います。
                        KiX1 = S12X - S11X
                        ' Lines are kept as Ka*x + Kb*y + Kc = 0 with Ka = -dy and Kb = dx. For
                        ' this horizontal probe at height y, that gives Ka1 = 0, Kb1 = 200000 and
                        ' Kc1 = -200000*y.
                        KiY1 = S12Y - S11Y
                        Ka1 = -KiY1
                        Kb1 = KiX1
                        Kc1 = S11X * S12Y - S12X * S11Y

                        'クロスポイント判定
                        KotenCnt2 = 0
                        ' Each endpoint starts with no crossings, and at most two are stored.
                        HanteiKoten(0) = 0 : HanteiKotenY(0) = 0
                        HanteiKoten(1) = 0 : HanteiKotenY(1) = 0
                        Lcnt1 = 0
                        Do
                            ' Side Lcnt1 runs from corner Lcnt1 to corner Lcnt1+1, so the loop
                            ' covers sides 0–1, 1–2 and 2–3; no side from corner 3 back to corner
                            ' 0 is tested.
                            MP1X = aaaX(Lcnt1 + 0) : MP1Y = aaaY(Lcnt1 + 0)
                            MP2X = aaaX(Lcnt1 + 1) : MP2Y = aaaY(Lcnt1 + 1)
                            KiX2 = MP2X - MP1X
                            KiY2 = MP2Y - MP1Y
                            Ka2 = -KiY2
                            Kb2 = KiX2
                            Kc2 = MP1X * MP2Y - MP2X * MP1Y
                            ' Against the horizontal probe, this determinant reduces to 200000
                            ' times the side's dy, so it is near zero only for horizontal sides,
                            ' which are passed over.
                            SKaY1 = Ka1 * Kb2 - Ka2 * Kb1

                            'Zero割対応
                            If Math.Abs(SKaY1) < Hantei2 Then
                            Else
                                ' Cramer's rule gives the crossing, truncated toward zero to one
                                ' decimal: 12.37 becomes 12.3 and -12.37 becomes -12.3.
                                aaaX(4) = Fix((Kb1 * Kc2 - Kb2 * Kc1) / SKaY1 * 10) / 10
                                aaaY(4) = Fix((Ka2 * Kc1 - Ka1 * Kc2) / SKaY1 * 10) / 10

                                'A分岐
                                If aaaX(Lcnt1 + 0) = aaaX(Lcnt1 + 1) Then
                                    ' Each side includes the corner it starts from and excludes the one it ends
                                    ' at, so a crossing exactly on a corner counts once.
                                    If aaaY(Lcnt1 + 0) <= aaaY(Lcnt1 + 1) And aaaY(Lcnt1 + 0) <= aaaY(4) And aaaY(4) < aaaY(Lcnt1 + 1) Then
                                    ElseIf aaaY(Lcnt1 + 0) > aaaY(Lcnt1 + 1) And aaaY(Lcnt1 + 0) >= aaaY(4) And aaaY(4) > aaaY(Lcnt1 + 1) Then
                                    Else : GoTo SANKAKUNOKOUCHOKU2YUKAJUUHUU
                                    End If
                                Else
                                    ' For a sloped side, the crossing must lie within the side's X
                                    ' range with both ends included, and within its Y range from
                                    ' the start corner up to but not including the end corner. A
                                    ' crossing failing any check goes to the next side uncounted.
                                    If aaaX(Lcnt1 + 0) <= aaaX(Lcnt1 + 1) And aaaX(Lcnt1 + 0) <= aaaX(4) And aaaX(4) <= aaaX(Lcnt1 + 1) Then
                                        If aaaY(Lcnt1 + 0) <= aaaY(Lcnt1 + 1) And aaaY(Lcnt1 + 0) <= aaaY(4) And aaaY(4) < aaaY(Lcnt1 + 1) Then
                                        ElseIf aaaY(Lcnt1 + 0) > aaaY(Lcnt1 + 1) And aaaY(Lcnt1 + 0) >= aaaY(4) And aaaY(4) > aaaY(Lcnt1 + 1) Then
                                        Else : GoTo SANKAKUNOKOUCHOKU2YUKAJUUHUU
                                        End If
                                    ElseIf aaaX(Lcnt1 + 0) > aaaX(Lcnt1 + 1) And aaaX(Lcnt1 + 0) >= aaaX(4) And aaaX(4) >= aaaX(Lcnt1 + 1) Then
                                        If aaaY(Lcnt1 + 0) <= aaaY(Lcnt1 + 1) And aaaY(Lcnt1 + 0) <= aaaY(4) And aaaY(4) < aaaY(Lcnt1 + 1) Then
                                        ElseIf aaaY(Lcnt1 + 0) > aaaY(Lcnt1 + 1) And aaaY(Lcnt1 + 0) >= aaaY(4) And aaaY(4) > aaaY(Lcnt1 + 1) Then
                                        Else : GoTo SANKAKUNOKOUCHOKU2YUKAJUUHUU
                                        End If
                                    Else
                                        GoTo SANKAKUNOKOUCHOKU2YUKAJUUHUU
                                    End If
                                End If

                                '交点データセット
                                HanteiKoten(KotenCnt2) = aaaX(4) : HanteiKotenY(KotenCnt2) = aaaY(4)
                                ' KotenCnt2 is both the slot for the next crossing and the number
                                ' found so far.
                                KotenCnt2 = KotenCnt2 + 1

                                '交点が、二箇所有る場合は、左右の勾配、または垂れ壁を判定します。
                                If KotenCnt2 = 2 Then
                                    ' The endpoint X must fall strictly inside the span between
                                    ' the two crossing Xs, narrowed by JuhukuGosa at each end,
                                    ' whichever crossing lies left. With crossings at 100 and 300
                                    ' and JuhukuGosa 5, X must be above 105 and below 295.
                                    If Lcnt4 = 0 Then
                                        '左下垂れ壁判定
                                        If HanteiKoten(0) < HanteiKoten(1) Then
                                            If CadData(Looper, 1) > HanteiKoten(0) + JuhukuGosa And _
                                               CadData(Looper, 1) < HanteiKoten(1) - JuhukuGosa Then
                                                ' The first hit ends the whole check, leaving the
                                                ' remaining endpoints and rows unexamined.
                                                YukaJuhukuUMU = True : Exit Sub
                                            End If
                                        Else
                                            If CadData(Looper, 1) < HanteiKoten(0) - JuhukuGosa And _
                                                CadData(Looper, 1) > HanteiKoten(1) + JuhukuGosa Then
                                                YukaJuhukuUMU = True : Exit Sub
                                            End If
                                        End If
                                    ElseIf Lcnt4 = 1 Then
                                        'β
                                        '右下垂れ壁判定
                                        If HanteiKoten(0) < HanteiKoten(1) Then
                                            ' The same span test as for pass 0, applied to the X
                                            ' in column 3.
                                            If CadData(Looper, 3) > HanteiKoten(0) + JuhukuGosa And _
                                               CadData(Looper, 3) < HanteiKoten(1) - JuhukuGosa Then
                                                YukaJuhukuUMU = True : Exit Sub
                                            End If
                                        Else
                                            If CadData(Looper, 3) < HanteiKoten(0) - JuhukuGosa And _
                                                CadData(Looper, 3) > HanteiKoten(1) + JuhukuGosa Then
                                                YukaJuhukuUMU = True : Exit Sub
                                            End If
                                        End If
                                    End If
                                    ' Stopping at two crossings keeps a third from indexing past
                                    ' HanteiKoten(1); the next endpoint starts over with none.
                                    Exit Do
                                End If
                            End If
' Every side, whether counted, rejected or parallel, ends here before the next one.
SANKAKUNOKOUCHOKU2YUKAJUUHUU:
                            Lcnt1 = Lcnt1 + 1
                        Loop While Lcnt1 <= 2
                    Next Lcnt4
                End If
            End If
        Next Looper
    End Sub
#End Region
End Class
