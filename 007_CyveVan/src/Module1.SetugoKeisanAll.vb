Option Strict Off
Option Explicit On

Partial Module Module1

    '告示表三（印刷の 告示表三 と同じ）：Ｎ値の上限と接合耐力(kN)。5.6超は KanaITIRAN(0, 10)、耐力はＮ×5.3
    Private ReadOnly SetugoNJogen() As Double = {0, 0.65, 1.0, 1.4, 1.6, 1.8, 2.8, 3.7, 4.7, 5.6}
    ''' <summary>
    ''' The two tables run in parallel by index 0 to 9. SetugoKanamono picks the first index whose N
    ''' limit is not below N.
    ''' </summary>
    Private ReadOnly SetugoTairyoku() As Double = {0, 3.4, 5.1, 7.5, 8.5, 10, 15, 20, 25, 30}

    '--------------------------------------------------------------------
    '　接合部Ｎ値計算：一通りの柱 1 ～ KenkokuSetugoCount
    '　（KenkokuSetugo1＝１階、KenkokuSetugo2＝２階）
    '　列6 A 壁倍率の差、7 α 筋かい補正、8 B、9 L、10 Ｎ＝(A＋α)×B－L、
    '　11 １階のＮ１＋Ｎ２、12 接合耐力、13 告示表三
    '--------------------------------------------------------------------
    Sub SetugoKeisanAll()
        Dim i As Integer
        Dim Sumi1, Sumi2 As Boolean

        '出隅柱（CadData 種類9）の入力が有れば隅角部指定（SetugoDesumi）
        SumiKakuChk = False
        ' Any kind-9 row, on either floor, switches every later corner test to the explicit corner
        ' rows.
        For i = 1 To LineCount
            If CadData(i, 0) = 9 Then SumiKakuChk = True
        Next

        For i = 1 To KenkokuSetugoCount
            ' A is the absolute difference of columns 2 and 4. For example, 2.5 and 1.0 give 1.5.
            ' Nchi50upChk is only ever set to True here.
            KenkokuSetugo1(i, 6) = Math.Abs(Val(KenkokuSetugo1(i, 2)) - Val(KenkokuSetugo1(i, 4)))
            KenkokuSetugo2(i, 6) = Math.Abs(Val(KenkokuSetugo2(i, 2)) - Val(KenkokuSetugo2(i, 4)))
            'Ｎ値が特殊壁倍率＞５（CadData 13列）を取った（設計概要の特殊壁倍率＞５の対応）
            If Math.Max(Math.Max(Val(KenkokuSetugo1(i, 2)), Val(KenkokuSetugo1(i, 4))), Math.Max(Val(KenkokuSetugo2(i, 2)), Val(KenkokuSetugo2(i, 4)))) > 5 Then Nchi50upChk = True
        Next

        '筋かい補正（２階、その中で１階）
        SetugoKeisanAllahosei2()

        ' For JikuHyoji = 3, columns 8 and 9 come from the Naname routines. These routines run
        ' after SumiKakuChk is set above, and NanameL reads that flag.
        If JikuHyoji = 3 Then
            'ななめ軸組
            If SumiKakuChk Then
                NanameDesumiARI()
            Else
                NanameDesumiNASHI()
            End If
            NanameL()
        Else
            For i = 1 To KenkokuSetugoCount
                Sumi1 = SetugoDesumi(KenkokuSetugo1, i, 1)
                Sumi2 = SetugoDesumi(KenkokuSetugo2, i, 2)
                ' B is 0.8 at a corner column and 0.5 otherwise. The floor-2 L is 0.4 at a corner
                ' and 0.6 elsewhere.
                KenkokuSetugo1(i, 8) = IIf(Sumi1, 0.8, 0.5)
                KenkokuSetugo2(i, 8) = IIf(Sumi2, 0.8, 0.5)
                KenkokuSetugo2(i, 9) = IIf(Sumi2, 0.4, 0.6)
                ' The floor-1 L depends on the floor-2 mark in column 15. A floor-2 corner gives
                ' 1.2 only when L1HasiraCHK is off.
                If CStr(KenkokuSetugo2(i, 15)) <> "有" Then
                    KenkokuSetugo1(i, 9) = IIf(Sumi1, 0.4, 0.6)
                ElseIf Sumi1 Then
                    KenkokuSetugo1(i, 9) = 0.6
                ElseIf Sumi2 And L1HasiraCHK = False Then
                    KenkokuSetugo1(i, 9) = 1.2
                Else
                    KenkokuSetugo1(i, 9) = 1
                End If
            Next
        End If

        For i = 1 To KenkokuSetugoCount
            If CStr(KenkokuSetugo2(i, 15)) = "有" Then
                KenkokuSetugo2(i, 10) = SetugoN(KenkokuSetugo2, i)
                SetugoKanamono(KenkokuSetugo2, i, KenkokuSetugo2(i, 10))
            End If
            ' Floor 1 passes column 11, not column 10, to SetugoKanamono, after N1N2Keisan runs
            ' with KeisanNo1 and KeisanNo2 set to i.
            If CStr(KenkokuSetugo1(i, 15)) = "有" Then
                KenkokuSetugo1(i, 10) = SetugoN(KenkokuSetugo1, i)
                KeisanNo1 = i
                KeisanNo2 = i
                N1N2Keisan()
                SetugoKanamono(KenkokuSetugo1, i, KenkokuSetugo1(i, 11))
            End If
        Next
    End Sub

    'Ｎ＝(A＋α)×B－L、小数第２位まで
    Private Function SetugoN(ByVal Setugo(,) As Object, ByVal i As Integer) As Double
        ' For example, A = 1.5, α = 0, B = 0.5 and L = 0.6 give 0.75 − 0.6 = 0.15.
        Return Math.Round((Val(Setugo(i, 6)) + Val(Setugo(i, 7))) * Val(Setugo(i, 8)) - Val(Setugo(i, 9)), 2)
    End Function

    'Ｎ値から告示表三の金物と接合耐力
    Private Sub SetugoKanamono(ByVal Setugo(,) As Object, ByVal i As Integer, ByVal N As Double)
        Dim k As Integer
        For k = 0 To 9
            ' The 0.000001 margin keeps an N of exactly 0.65 at index 1. N = 1.5 passes 1.4 and
            ' stops at 1.6, which gives 8.5. Any N ≤ 0 takes index 0.
            If N <= SetugoNJogen(k) + 0.000001 Then
                Setugo(i, 12) = SetugoTairyoku(k)
                Setugo(i, 13) = KanaITIRAN(0, k)
                Exit Sub
            End If
        Next
        ' Above 5.6, the capacity is proportional. For example, N = 6.0 gives 31.8.
        Setugo(i, 12) = N * 5.3
        Setugo(i, 13) = KanaITIRAN(0, 10)
    End Sub

    '出隅柱：隅角部指定（CadData 種類9）の有る柱、指定しない時は通りの壁の両端の柱
    Private Function SetugoDesumi(ByVal Setugo(,) As Object, ByVal i As Integer, ByVal Kai As Integer) As Boolean
        Dim r As Integer
        Dim X, Y As Double
        Dim Haba As Object

        ' JikuHyoji = 1 reads column 1 as X and column 16 as Y with the X widths. Any other value
        ' swaps the two columns and uses the Y widths.
        If JikuHyoji = 1 Then
            X = Val(Setugo(i, 1))
            Y = Val(Setugo(i, 16))
            Haba = IIf(Kai = 1, XWidth1, XWidth2)
        Else
            X = Val(Setugo(i, 16))
            Y = Val(Setugo(i, 1))
            Haba = IIf(Kai = 1, YWidth1, YWidth2)
        End If

        ' When corner rows exist, only kind-9 rows on the same floor (column 8 = Kai) decide, and
        ' the width-end test below is skipped.
        If SumiKakuChk Then
            For r = 1 To LineCount
                If CadData(r, 0) = 9 And CadData(r, 8) = Kai And _
                    X >= CadData(r, 1) - SakuzuGosa And X <= CadData(r, 1) + SakuzuGosa And _
                    Y >= CadData(r, 2) - SakuzuGosa And Y <= CadData(r, 2) + SakuzuGosa Then
                    Return True
                End If
            Next
            Return False
        End If
        '壁の無い階の柱は出隅とする
        If Haba(0) = Haba(1) Then Return True
        ' Column 1 is compared with the width ends whatever JikuHyoji is, and a match within
        ' SakuzuGosa of either end counts as a corner.
        Return (Val(Setugo(i, 1)) >= Haba(0) - SakuzuGosa And Val(Setugo(i, 1)) <= Haba(0) + SakuzuGosa) Or _
            (Val(Setugo(i, 1)) >= Haba(1) - SakuzuGosa And Val(Setugo(i, 1)) <= Haba(1) + SakuzuGosa)
    End Function

End Module
