' Computes, for levels 1 to 3, a pair JusinX/JusinY by dividing accumulated moment sums
' (SumNX/SumNY and their Sub and DSub variants) by an accumulated area, then scaling by 1000 and
' truncating. Four switches choose the formulas: OmomiChk decides whether the YukaJuryo factors
' weight each term, and YukamensekiKoryoChk, Kaidate and TyokuYukaMensekiChk pick which area terms
' are used. Flags read from column 9 of YukaSyuturyokuData2/3 add a further choice. Lower levels
' add the Sub terms of the levels above them, so level 1 gathers the most. All inputs are shared
' class members that must be filled before the call, and JusinX and JusinY are the only shared
' members it writes.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '床面積検討2
    Private Sub YukaMensekiSantei2()

        ' Declared As Object, so the arithmetic on these arrays is late-bound. Index 0 exists but
        ' is never used, because every loop runs from 1 to 3.
        Dim YukaMX(3), YukaMY(3), YukaMenseki(3) As Object
        Dim i As Integer
        Dim NobFlg1, NobFlg2 As Boolean

        ' Any level not assigned by the branch taken below keeps 0 here. The final loop then skips
        ' that level, so its JusinX and JusinY are left unchanged.
        For i = 1 To 3
            YukaMX(i) = 0
            YukaMY(i) = 0
            YukaMenseki(i) = 0
        Next i

        ' The weighted branch multiplies each level's own terms by YukaJuryo(1) and the terms
        ' carried down from higher levels by YukaJuryo(0). The unweighted Else branch further down
        ' uses the same term structure with no factors.
        If OmomiChk = True Then

            ' When this is set, each area formula includes the KoryoHosei correction terms. When
            ' it is clear, the DSub variants and the NobFlg2 special case for the top level are
            ' used instead.
            If YukamensekiKoryoChk = True Then

                ' With Kaidate = 2, level 2 is computed first from level 3's contribution, then
                ' level 1 from levels 2 and 3. Kaidate = 1 computes only level 1, from level 2's
                ' contribution. Any other value leaves every level at 0.
                If Kaidate = 2 Then

                    ' The flags must be reset before each scan because each scan reads a different
                    ' table. A stale NobFlg1 from the level-3 table would otherwise decide level
                    ' 1's formula.
                    NobFlg1 = False
                    NobFlg2 = False
                    ' The scan covers every row, with no early exit. One row whose column 9 equals
                    ' 1 is enough to set NobFlg1, and rows with 1 and with 2 can both set their
                    ' flags. If YukaMaisu(3) is 0, the loop does not run and both flags stay
                    ' False.
                    For i = 1 To YukaMaisu(3)
                        If YukaSyuturyokuData3(i, 9) = 1 Then
                            NobFlg1 = True
                        ElseIf YukaSyuturyokuData3(i, 9) = 2 Then
                            NobFlg2 = True
                        End If
                    Next i
                    ' The level-2 moment is its own sum weighted by YukaJuryo(1) plus level 3's
                    ' Sub sum weighted by YukaJuryo(0). For example, SumNX(2)=10, YukaJuryo(1)=2,
                    ' SumNXSub(3)=4 and YukaJuryo(0)=3 give 10*2+4*3=32.
                    YukaMX(2) = SumNX(2) * YukaJuryo(1) + SumNXSub(3) * YukaJuryo(0)
                    YukaMY(2) = SumNY(2) * YukaJuryo(1) + SumNYSub(3) * YukaJuryo(0)

                    ' In this weighted branch, NobFlg1 takes priority over TyokuYukaMensekiChk.
                    ' When NobFlg1 is set, level 3 contributes its Sub area rather than its Tyoku
                    ' or Sum areas.
                    If NobFlg1 = True Then

                        YukaMenseki(2) = (TyokuYukaMenseki(2) + TyokuKoryoHoseiMenseki(2) - TyokuKoyaMenseki(2)) * YukaJuryo(1) + SumYukaMensekiSub(3) * YukaJuryo(0)
                    ElseIf TyokuYukaMensekiChk = True Then

                        ' The Tyoku values replace the Sum values on both levels. The upper level
                        ' subtracts TyokuKoryoMenseki, while the own level subtracts
                        ' TyokuKoyaMenseki.
                        YukaMenseki(2) = (TyokuYukaMenseki(2) + TyokuKoryoHoseiMenseki(2) - TyokuKoyaMenseki(2)) * YukaJuryo(1) + (TyokuYukaMenseki(3) + TyokuKoryoHoseiMenseki(3) - TyokuKoryoMenseki(3)) * YukaJuryo(0)
                    Else
                        ' This is the default when neither NobFlg1 nor TyokuYukaMensekiChk
                        ' applies. KoyauraSakujoMenseki is subtracted on both levels, and
                        ' SumKoryoMenseki is removed from the upper level only.
                        YukaMenseki(2) = (SumYukaMenseki(2) + SumKoryoHoseiMenseki(2) - KoyauraSakujoMenseki(2)) * YukaJuryo(1) + (SumYukaMenseki(3) + SumKoryoHoseiMenseki(3) - SumKoryoMenseki(3) - KoyauraSakujoMenseki(3)) * YukaJuryo(0)
                    End If

                    ' The flags are rescanned from the level-2 table so that level 1's formula
                    ' depends on the rows of the level directly above it.
                    NobFlg1 = False
                    NobFlg2 = False
                    For i = 1 To YukaMaisu(2)
                        If YukaSyuturyokuData2(i, 9) = 1 Then
                            NobFlg1 = True
                        ElseIf YukaSyuturyokuData2(i, 9) = 2 Then
                            NobFlg2 = True
                        End If
                    Next i
                    ' Level 1 adds the Sub sums of both levels 2 and 3, each weighted by
                    ' YukaJuryo(0). For example, 10*2 + 4*3 + 1*3 = 35 with YukaJuryo(1)=2 and
                    ' YukaJuryo(0)=3.
                    YukaMX(1) = SumNX(1) * YukaJuryo(1) + SumNXSub(2) * YukaJuryo(0) + SumNXSub(3) * YukaJuryo(0)
                    YukaMY(1) = SumNY(1) * YukaJuryo(1) + SumNYSub(2) * YukaJuryo(0) + SumNYSub(3) * YukaJuryo(0)

                    If NobFlg1 = True Then
                        YukaMenseki(1) = (TyokuYukaMenseki(1) + TyokuKoryoHoseiMenseki(1) - TyokuKoyaMenseki(1)) * YukaJuryo(1) + SumYukaMensekiSub(2) * YukaJuryo(0) + SumYukaMensekiSub(3) * YukaJuryo(0)
                    ElseIf TyokuYukaMensekiChk = True Then
                        ' Level 3's Tyoku term drops TyokuKoryoHoseiMenseki here, unlike its form
                        ' in the level-2 formula above.
                        YukaMenseki(1) = (TyokuYukaMenseki(1) + TyokuKoryoHoseiMenseki(1) - TyokuKoyaMenseki(1)) * YukaJuryo(1) + (TyokuYukaMenseki(2) + TyokuKoryoHoseiMenseki(2) - TyokuKoryoMenseki(2)) * YukaJuryo(0) + (TyokuYukaMenseki(3) - TyokuKoryoMenseki(3)) * YukaJuryo(0)
                    Else
                        YukaMenseki(1) = (SumYukaMenseki(1) + SumKoryoHoseiMenseki(1) - KoyauraSakujoMenseki(1)) * YukaJuryo(1) + (SumYukaMenseki(2) + SumKoryoHoseiMenseki(2) - SumKoryoMenseki(2)) * YukaJuryo(0) + (SumYukaMenseki(3) - SumKoryoMenseki(3)) * YukaJuryo(0)
                    End If

                ElseIf Kaidate = 1 Then

                    ' In the single-step case, only the level-2 table is scanned and only index 1
                    ' receives values. Levels 2 and 3 stay 0 and are skipped at the end.
                    NobFlg1 = False
                    NobFlg2 = False
                    For i = 1 To YukaMaisu(2)
                        If YukaSyuturyokuData2(i, 9) = 1 Then
                            NobFlg1 = True
                        ElseIf YukaSyuturyokuData2(i, 9) = 2 Then
                            NobFlg2 = True
                        End If
                    Next i
                    YukaMX(1) = SumNX(1) * YukaJuryo(1) + SumNXSub(2) * YukaJuryo(0)
                    YukaMY(1) = SumNY(1) * YukaJuryo(1) + SumNYSub(2) * YukaJuryo(0)

                    ' The NobFlg1 branch and the Else branch produce the same value. The Tyoku
                    ' values are used only when no row has 1 in column 9 and TyokuYukaMensekiChk
                    ' is set.
                    If NobFlg1 = True Then
                        YukaMenseki(1) = SumYukaMensekiSub(2) * YukaJuryo(0) + (SumYukaMenseki(1) + SumKoryoHoseiMenseki(1) - KoyauraSakujoMenseki(1)) * YukaJuryo(1)
                    ElseIf TyokuYukaMensekiChk = True Then
                        YukaMenseki(1) = (TyokuYukaMenseki(2) - TyokuKoryoMenseki(2)) * YukaJuryo(0) + (TyokuYukaMenseki(1) + TyokuKoryoHoseiMenseki(1) - TyokuKoyaMenseki(1)) * YukaJuryo(1)
                    Else
                        YukaMenseki(1) = SumYukaMensekiSub(2) * YukaJuryo(0) + (SumYukaMenseki(1) + SumKoryoHoseiMenseki(1) - KoyauraSakujoMenseki(1)) * YukaJuryo(1)
                    End If

                End If
            Else

                If Kaidate = 2 Then
                    NobFlg1 = False
                    NobFlg2 = False
                    For i = 1 To YukaMaisu(3)
                        If YukaSyuturyokuData3(i, 9) = 1 Then
                            NobFlg1 = True
                        ElseIf YukaSyuturyokuData3(i, 9) = 2 Then
                            NobFlg2 = True
                        End If
                    Next i
                    ' When a level-3 row has 2 in column 9, level 3 gets its own unweighted
                    ' totals, even inside the weighted branch. This is the only path that gives
                    ' level 3 a nonzero area and therefore a JusinX/JusinY result.
                    If NobFlg2 = True Then
                        YukaMX(3) = SumNX(3) + SumNXDSub(3)
                        YukaMY(3) = SumNY(3) + SumNYDSub(3)
                        YukaMenseki(3) = SumYukaMenseki(3) + SumKoryoMenseki(3)
                    End If

                    ' Level 2's own term adds the DSub sums before weighting. Level 3 still
                    ' contributes only its Sub sums.
                    YukaMX(2) = (SumNX(2) + SumNXDSub(2)) * YukaJuryo(1) + SumNXSub(3) * YukaJuryo(0)
                    YukaMY(2) = (SumNY(2) + SumNYDSub(2)) * YukaJuryo(1) + SumNYSub(3) * YukaJuryo(0)

                    ' Here TyokuYukaMensekiChk is tested first, and NobFlg1 is checked only inside
                    ' it. The Sum-based formula is therefore used whenever the check is off or
                    ' NobFlg1 is set.
                    If TyokuYukaMensekiChk = True Then
                        If NobFlg1 = True Then
                            YukaMenseki(2) = (SumYukaMenseki(2) + SumYukaMensekiDSub(2) - KoyauraSakujoMenseki(2)) * YukaJuryo(1) + (SumYukaMensekiSub(3) - KoyauraSakujoMenseki(3)) * YukaJuryo(0)
                        Else
                            YukaMenseki(2) = (TyokuYukaMenseki(2) + TyokuKoryoMenseki(2) - TyokuKoyaMenseki(2)) * YukaJuryo(1) + (TyokuYukaMenseki(3) - TyokuKoyaMenseki(3)) * YukaJuryo(0)
                        End If

                    Else
                        YukaMenseki(2) = (SumYukaMenseki(2) + SumYukaMensekiDSub(2) - KoyauraSakujoMenseki(2)) * YukaJuryo(1) + (SumYukaMensekiSub(3) - KoyauraSakujoMenseki(3)) * YukaJuryo(0)
                    End If

                    ' The flags are reset again so that level 1's choice depends only on the
                    ' level-2 table.
                    NobFlg1 = False
                    NobFlg2 = False
                    For i = 1 To YukaMaisu(2)
                        If YukaSyuturyokuData2(i, 9) = 1 Then
                            NobFlg1 = True
                        ElseIf YukaSyuturyokuData2(i, 9) = 2 Then
                            NobFlg2 = True
                        End If
                    Next i
                    YukaMX(1) = SumNX(1) * YukaJuryo(1) + SumNXSub(2) * YukaJuryo(0) + SumNXSub(3) * YukaJuryo(0)
                    YukaMY(1) = SumNY(1) * YukaJuryo(1) + SumNYSub(2) * YukaJuryo(0) + SumNYSub(3) * YukaJuryo(0)

                    ' The Tyoku form for level 1 adds the raw TyokuYukaMenseki of levels 2 and 3
                    ' with no deductions. The Sum form uses the Sub areas of those levels.
                    If TyokuYukaMensekiChk = True Then
                        If NobFlg1 = True Then
                            YukaMenseki(1) = (SumYukaMenseki(1) - KoyauraSakujoMenseki(1)) * YukaJuryo(1) + SumYukaMensekiSub(2) * YukaJuryo(0) + SumYukaMensekiSub(3) * YukaJuryo(0)
                        Else
                            YukaMenseki(1) = (TyokuYukaMenseki(1) - TyokuKoyaMenseki(1)) * YukaJuryo(1) + TyokuYukaMenseki(2) * YukaJuryo(0) + TyokuYukaMenseki(3) * YukaJuryo(0)
                        End If
                    Else
                        YukaMenseki(1) = (SumYukaMenseki(1) - KoyauraSakujoMenseki(1)) * YukaJuryo(1) + SumYukaMensekiSub(2) * YukaJuryo(0) + SumYukaMensekiSub(3) * YukaJuryo(0)
                    End If

                ElseIf Kaidate = 1 Then

                    NobFlg1 = False
                    NobFlg2 = False
                    For i = 1 To YukaMaisu(2)
                        If YukaSyuturyokuData2(i, 9) = 1 Then
                            NobFlg1 = True
                        ElseIf YukaSyuturyokuData2(i, 9) = 2 Then
                            NobFlg2 = True
                        End If
                    Next i
                    ' This applies the same top-level special case as the three-level branch, here
                    ' for level 2: its area and moments are set unweighted, so JusinX(2)/JusinY(2)
                    ' can be computed.
                    If NobFlg2 = True Then
                        YukaMX(2) = SumNX(2) + SumNXDSub(2)
                        YukaMY(2) = SumNY(2) + SumNYDSub(2)
                        YukaMenseki(2) = SumYukaMenseki(2) + SumKoryoMenseki(2)
                    End If
                    ' These moments are overwritten on every pass, while the NobFlg2 result above
                    ' affects only index 2.
                    YukaMX(1) = SumNX(1) * YukaJuryo(1) + SumNXSub(2) * YukaJuryo(0)
                    YukaMY(1) = SumNY(1) * YukaJuryo(1) + SumNYSub(2) * YukaJuryo(0)

                    If TyokuYukaMensekiChk = True Then
                        If NobFlg1 = True Then
                            YukaMenseki(1) = SumYukaMensekiSub(2) * YukaJuryo(0) + (SumYukaMenseki(1) - KoyauraSakujoMenseki(1)) * YukaJuryo(1)
                        Else
                            YukaMenseki(1) = TyokuYukaMenseki(2) * YukaJuryo(0) + (TyokuYukaMenseki(1) - TyokuKoyaMenseki(1)) * YukaJuryo(1)
                        End If
                    Else
                        YukaMenseki(1) = SumYukaMensekiSub(2) * YukaJuryo(0) + (SumYukaMenseki(1) - KoyauraSakujoMenseki(1)) * YukaJuryo(1)
                    End If

                End If
            End If
        Else
            ' The unweighted branch repeats the structure of the weighted one with no YukaJuryo
            ' factors. It is equivalent to setting both factors to 1.
            If YukamensekiKoryoChk = True Then
                If Kaidate = 2 Then
                    NobFlg1 = False
                    NobFlg2 = False
                    For i = 1 To YukaMaisu(3)
                        If YukaSyuturyokuData3(i, 9) = 1 Then
                            NobFlg1 = True
                        ElseIf YukaSyuturyokuData3(i, 9) = 2 Then
                            NobFlg2 = True
                        End If
                    Next i
                    ' For example, SumNX(2)=10 and SumNXSub(3)=4 give a level-2 moment of 14.
                    YukaMX(2) = SumNX(2) + SumNXSub(3)
                    YukaMY(2) = SumNY(2) + SumNYSub(3)
                    ' NobFlg1 has priority over TyokuYukaMensekiChk, as in the weighted branch.
                    If NobFlg1 = True Then
                        YukaMenseki(2) = (TyokuYukaMenseki(2) + TyokuKoryoHoseiMenseki(2) - TyokuKoyaMenseki(2)) + SumYukaMensekiSub(3)
                    ElseIf TyokuYukaMensekiChk = True Then
                        YukaMenseki(2) = (TyokuYukaMenseki(2) + TyokuKoryoHoseiMenseki(2) - TyokuKoyaMenseki(2)) + (TyokuYukaMenseki(3) + TyokuKoryoHoseiMenseki(3) - TyokuKoryoMenseki(3))
                    Else
                        YukaMenseki(2) = (SumYukaMenseki(2) + SumKoryoHoseiMenseki(2) - KoyauraSakujoMenseki(2)) + (SumYukaMenseki(3) + SumKoryoHoseiMenseki(3) - SumKoryoMenseki(3) - KoyauraSakujoMenseki(3))
                    End If

                    ' The flags are reset so that the level-2 table alone decides level 1's
                    ' formula.
                    NobFlg1 = False
                    NobFlg2 = False
                    For i = 1 To YukaMaisu(2)
                        If YukaSyuturyokuData2(i, 9) = 1 Then
                            NobFlg1 = True
                        ElseIf YukaSyuturyokuData2(i, 9) = 2 Then
                            NobFlg2 = True
                        End If
                    Next i
                    ' Level 1 adds the raw Sub moment sums of both upper levels.
                    YukaMX(1) = SumNX(1) + SumNXSub(2) + SumNXSub(3)
                    YukaMY(1) = SumNY(1) + SumNYSub(2) + SumNYSub(3)
                    If NobFlg1 = True Then
                        YukaMenseki(1) = (TyokuYukaMenseki(1) + TyokuKoryoHoseiMenseki(1) - TyokuKoyaMenseki(1)) + SumYukaMensekiSub(2) + SumYukaMensekiSub(3)
                    ElseIf TyokuYukaMensekiChk = True Then
                        YukaMenseki(1) = (TyokuYukaMenseki(1) + TyokuKoryoHoseiMenseki(1) - TyokuKoyaMenseki(1)) + (TyokuYukaMenseki(2) + TyokuKoryoHoseiMenseki(2) - TyokuKoryoMenseki(2)) + (TyokuYukaMenseki(3) - TyokuKoryoMenseki(3))
                    Else
                        YukaMenseki(1) = (SumYukaMenseki(1) + SumKoryoHoseiMenseki(1) - KoyauraSakujoMenseki(1)) + (SumYukaMenseki(2) + SumKoryoHoseiMenseki(2) - SumKoryoMenseki(2)) + (SumYukaMenseki(3) - SumKoryoMenseki(3))
                    End If

                ElseIf Kaidate = 1 Then

                    ' For a single step, only level 1 receives values here. Levels 2 and 3 remain
                    ' 0 and keep their previous JusinX/JusinY.
                    NobFlg1 = False
                    NobFlg2 = False
                    For i = 1 To YukaMaisu(2)
                        If YukaSyuturyokuData2(i, 9) = 1 Then
                            NobFlg1 = True
                        ElseIf YukaSyuturyokuData2(i, 9) = 2 Then
                            NobFlg2 = True
                        End If
                    Next i
                    YukaMX(1) = SumNX(1) + SumNXSub(2)
                    YukaMY(1) = SumNY(1) + SumNYSub(2)
                    ' The first and last formulas are identical, so the result changes only in the
                    ' TyokuYukaMensekiChk case without NobFlg1.
                    If NobFlg1 = True Then
                        YukaMenseki(1) = SumYukaMensekiSub(2) + (SumYukaMenseki(1) + SumKoryoHoseiMenseki(1) - KoyauraSakujoMenseki(1))
                    ElseIf TyokuYukaMensekiChk = True Then
                        YukaMenseki(1) = (TyokuYukaMenseki(2) - TyokuKoryoMenseki(2)) + (TyokuYukaMenseki(1) + TyokuKoryoHoseiMenseki(1) - TyokuKoyaMenseki(1))
                    Else
                        YukaMenseki(1) = SumYukaMensekiSub(2) + (SumYukaMenseki(1) + SumKoryoHoseiMenseki(1) - KoyauraSakujoMenseki(1))
                    End If

                End If
            Else
                If Kaidate = 2 Then
                    NobFlg1 = False
                    NobFlg2 = False
                    For i = 1 To YukaMaisu(3)
                        If YukaSyuturyokuData3(i, 9) = 1 Then
                            NobFlg1 = True
                        ElseIf YukaSyuturyokuData3(i, 9) = 2 Then
                            NobFlg2 = True
                        End If
                    Next i
                    ' When any level-3 row has 2 in column 9, level 3 gets its own totals, so its
                    ' JusinX/JusinY are recomputed at the end.
                    If NobFlg2 = True Then
                        YukaMX(3) = SumNX(3) + SumNXDSub(3)
                        YukaMY(3) = SumNY(3) + SumNYDSub(3)
                        YukaMenseki(3) = SumYukaMenseki(3) + SumKoryoMenseki(3)
                    End If
                    ' Level 2's own moment includes its DSub sum, plus level 3's Sub sum.
                    YukaMX(2) = (SumNX(2) + SumNXDSub(2)) + SumNXSub(3)
                    YukaMY(2) = (SumNY(2) + SumNYDSub(2)) + SumNYSub(3)

                    ' Tyoku values are used only when this check is set and NobFlg1 is clear.
                    ' Otherwise the Sum-based formula applies.
                    If TyokuYukaMensekiChk = True Then

                        If NobFlg1 = True Then
                            YukaMenseki(2) = (SumYukaMenseki(2) + SumYukaMensekiDSub(2) - KoyauraSakujoMenseki(2)) + (SumYukaMensekiSub(3) - KoyauraSakujoMenseki(3))
                        Else
                            YukaMenseki(2) = (TyokuYukaMenseki(2) + TyokuKoryoMenseki(2) - TyokuKoyaMenseki(2)) + (TyokuYukaMenseki(3) - TyokuKoyaMenseki(3))
                        End If
                    Else
                        YukaMenseki(2) = (SumYukaMenseki(2) + SumYukaMensekiDSub(2) - KoyauraSakujoMenseki(2)) + (SumYukaMensekiSub(3) - KoyauraSakujoMenseki(3))
                    End If

                    ' The flags are reset before scanning the level-2 table for level 1's
                    ' decision.
                    NobFlg1 = False
                    NobFlg2 = False
                    For i = 1 To YukaMaisu(2)
                        If YukaSyuturyokuData2(i, 9) = 1 Then
                            NobFlg1 = True
                        ElseIf YukaSyuturyokuData2(i, 9) = 2 Then
                            NobFlg2 = True
                        End If
                    Next i
                    ' Level 1 adds the raw Sub moment sums of both upper levels.
                    YukaMX(1) = SumNX(1) + SumNXSub(2) + SumNXSub(3)
                    YukaMY(1) = SumNY(1) + SumNYSub(2) + SumNYSub(3)
                    ' The Tyoku form subtracts TyokuKoyaMenseki only from level 1. The Sum form
                    ' subtracts KoyauraSakujoMenseki only from level 1.
                    If TyokuYukaMensekiChk = True Then
                        If NobFlg1 = True Then
                            YukaMenseki(1) = (SumYukaMenseki(1) - KoyauraSakujoMenseki(1)) + SumYukaMensekiSub(2) + SumYukaMensekiSub(3)
                        Else
                            YukaMenseki(1) = (TyokuYukaMenseki(1) - TyokuKoyaMenseki(1)) + TyokuYukaMenseki(2) + TyokuYukaMenseki(3)
                        End If
                    Else
                        YukaMenseki(1) = (SumYukaMenseki(1) - KoyauraSakujoMenseki(1)) + SumYukaMensekiSub(2) + SumYukaMensekiSub(3)
                    End If

                ElseIf Kaidate = 1 Then
                    NobFlg1 = False
                    NobFlg2 = False
                    For i = 1 To YukaMaisu(2)
                        If YukaSyuturyokuData2(i, 9) = 1 Then
                            NobFlg1 = True
                        ElseIf YukaSyuturyokuData2(i, 9) = 2 Then
                            NobFlg2 = True
                        End If
                    Next i
                    ' A level-2 row with 2 in column 9 gives level 2 its own totals and therefore
                    ' its own result.
                    If NobFlg2 = True Then
                        YukaMX(2) = SumNX(2) + SumNXDSub(2)
                        YukaMY(2) = SumNY(2) + SumNYDSub(2)
                        YukaMenseki(2) = SumYukaMenseki(2) + SumKoryoMenseki(2)
                    End If
                    YukaMX(1) = SumNX(1) + SumNXSub(2)
                    YukaMY(1) = SumNY(1) + SumNYSub(2)
                    ' The NobFlg1 case and the Else case produce the same value.
                    If TyokuYukaMensekiChk = True Then

                        If NobFlg1 = True Then
                            YukaMenseki(1) = SumYukaMensekiSub(2) + (SumYukaMenseki(1) - KoyauraSakujoMenseki(1))
                        Else
                            YukaMenseki(1) = TyokuYukaMenseki(2) + (TyokuYukaMenseki(1) - TyokuKoyaMenseki(1))
                        End If
                    Else
                        YukaMenseki(1) = SumYukaMensekiSub(2) + (SumYukaMenseki(1) - KoyauraSakujoMenseki(1))
                    End If
                End If
            End If
        End If

        ' Only levels with a positive area are updated. A level at 0 keeps its previous
        ' JusinX/JusinY, which prevents division by zero.
        For i = 1 To 3
            If YukaMenseki(i) > 0 Then
                ' The moment is scaled by 1000 before dividing, and Fix truncates toward zero. For
                ' example, 12.5*1000/5 gives 2500, and a quotient of -1234.7 becomes -1234.
                JusinX(i) = Fix(YukaMX(i) * 1000 / YukaMenseki(i))
                JusinY(i) = Fix(YukaMY(i) * 1000 / YukaMenseki(i))
            End If
        Next i

    End Sub

End Class
