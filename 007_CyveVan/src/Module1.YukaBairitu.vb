Option Strict Off
Option Explicit On

Partial Module Module1

    '-------------------------------------------------------------
    '　床倍率の算定（性能表示　床倍率の確認）
    '　耐力壁線（TairyokuKabeSen の 9 列が 1 か 2）ごとに１行、次の耐力壁線までの床区画の値を入れる
    '　Ｘ方向は位置の大きい方から小さい方へ、Ｙ方向は小さい方から大きい方へ（表・印刷の読む順）
    '　列　0 壁線番号 1 位置 3 区画符号 4 区画面積(㎡) 5 火打本数 6 火打１本の負担面積(㎡)
    '　　　7 火打仕様番号 8 火打の床倍率 9 次の壁線までの距離(mm)
    '　　　16～18 床仕様・床倍率・長さ(mm)（１つ目） 20～22 同（２つ目）
    '　　　24 平均存在床倍率 25 必要床倍率 26 判定 27 必要接合部倍率
    '-------------------------------------------------------------
    Sub YukaBairituSantei()
        YukaBairituCount1X = YukaBairituHoko(1, 1, YukaBairituKeisan1X, TairyokuKabeSen1X, KabeSenCount1X)
        YukaBairituCount1Y = YukaBairituHoko(1, 2, YukaBairituKeisan1Y, TairyokuKabeSen1Y, KabeSenCount1Y)
        ' Both storey 2 counts are zeroed first, so when Kaidate is not 1 they read 0 instead of
        ' keeping a value from an earlier call.
        YukaBairituCount2X = 0 : YukaBairituCount2Y = 0
        If Kaidate = 1 Then
            YukaBairituCount2X = YukaBairituHoko(2, 1, YukaBairituKeisan2X, TairyokuKabeSen2X, KabeSenCount2X)
            YukaBairituCount2Y = YukaBairituHoko(2, 2, YukaBairituKeisan2Y, TairyokuKabeSen2Y, KabeSenCount2Y)
        End If
    End Sub

    ''' <summary>One storey and direction (Hoko 1:Ｘ 2:Ｙ); returns the row count.</summary>
    Private Function YukaBairituHoko(ByVal kai As Integer, ByVal Hoko As Integer, ByVal KD(,) As Object, ByVal KS(,) As Object, ByVal KSCount As Object) As Integer
        Dim i, k, n, p, Honsu As Integer
        Dim Ichi(20) As Double
        Dim Gyo(20) As Integer
        Dim P1, P2, A1, A2, Kyori, Nagasa, SumL, SumBL, Menseki, Bai, Heikin As Double
        Dim Kmin, Kmax, Umin, Umax As Double
        Dim Siyo1, Siyo2 As Object

        ' Rows 0 to 20, columns 0 to 33 of KD are zeroed, so a column never written later reads 0.
        ' For example, KD(k, 8) stays 0 when the zone has no braces.
        For k = 0 To 20
            For i = 0 To 33
                KD(k, i) = 0
            Next i
        Next k
        n = 0
        ' Concatenating "" before Val turns Nothing or an empty count into 0, so the loop does not
        ' run.
        For k = 0 To Val(KSCount & "") - 1
            ' Only rows whose column 9 is 1 or 2 are taken. The n <= 20 test caps them at 21,
            ' which fits Ichi, Gyo and KD rows 0 to 20.
            If (KS(k, 9) = 1 Or KS(k, 9) = 2) And n <= 20 Then
                ' X positions are negated so that the ascending sort puts the largest X first. For
                ' example, 0, 3640 and 7280 become -7280, -3640 and 0.
                Ichi(n) = IIf(Hoko = 1, -KS(k, 1), KS(k, 1))
                Gyo(n) = k
                n = n + 1
            End If
        Next k
        ' Gyo is reordered together with Ichi, and only the first n entries are sorted.
        If n > 1 Then Array.Sort(Ichi, Gyo, 0, n)

        For k = 0 To n - 1
            KD(k, 0) = KS(Gyo(k), 0)
            KD(k, 1) = KS(Gyo(k), 1)
            ' The empty strings let the later = "" tests work. The last wall line keeps an empty
            ' zone code.
            KD(k, 3) = "" : KD(k, 16) = "" : KD(k, 20) = ""
            ' The last wall line has no next line, so only its number and position are filled.
            If k = n - 1 Then Exit For

            P1 = Math.Min(KS(Gyo(k), 1), KS(Gyo(k + 1), 1))
            P2 = Math.Max(KS(Gyo(k), 1), KS(Gyo(k + 1), 1))
            Kyori = P2 - P1
            KD(k, 3) = IIf(Hoko = 1, "X", "Y") & (k + 1)
            KD(k, 9) = Kyori

            '区画の範囲（壁線方向）：床剛性の範囲、床のない時は２本の耐力壁線の長さの範囲
            A1 = Math.Min(KS(Gyo(k), 11), KS(Gyo(k + 1), 11))
            ' Each end of the along-line range is column 11 plus ten times column 5 of that wall
            ' line.
            A2 = Math.Max(KS(Gyo(k), 11) + KS(Gyo(k), 5) * 10, KS(Gyo(k + 1), 11) + KS(Gyo(k + 1), 5) * 10)

            '床剛性（種類13）の範囲がこの区画にかかるもの：仕様ごとの壁線方向の長さ
            SumL = 0 : SumBL = 0 : Siyo1 = "" : Siyo2 = ""
            For p = 1 To YukaGoseiCount
                Kmin = 1.0E+20 : Kmax = -1.0E+20 : Umin = 1.0E+20 : Umax = -1.0E+20
                For i = 1 To LineCount
                    ' Column 9 selects the rows of spec p. Siyo2 and Bai end up holding the last
                    ' matching row's values.
                    If CadData(i, 0) = 13 And CadData(i, 8) = kai And CadData(i, 9) = p Then
                        Kmin = Math.Min(Kmin, Math.Min(CadData(i, 3 - Hoko), CadData(i, 5 - Hoko)))
                        Kmax = Math.Max(Kmax, Math.Max(CadData(i, 3 - Hoko), CadData(i, 5 - Hoko)))
                        Umin = Math.Min(Umin, Math.Min(CadData(i, Hoko), CadData(i, Hoko + 2)))
                        Umax = Math.Max(Umax, Math.Max(CadData(i, Hoko), CadData(i, Hoko + 2)))
                        Siyo2 = CadData(i, 10)
                        Bai = Val(CadData(i, 6))
                    End If
                Next i
                ' The across-range of spec p must overlap P1 to P2 by more than SakuzuGosa. A spec
                ' with no rows keeps Kmin at 1E+20 and Kmax at -1E+20, so it fails this test.
                If Math.Min(Kmax, P2) - Math.Max(Kmin, P1) > SakuzuGosa Then
                    Nagasa = Umax - Umin
                    SumL = SumL + Nagasa
                    SumBL = SumBL + Bai * Nagasa
                    ' The first spec fills columns 16 to 18 and a second, different spec fills
                    ' columns 20 to 22. The lengths of any third spec are added into column 22.
                    If KD(k, 16) = "" Then
                        KD(k, 16) = Siyo2 & "" : KD(k, 17) = Bai : KD(k, 18) = Nagasa
                    ElseIf KD(k, 16) <> Siyo2 & "" And KD(k, 20) = "" Then
                        KD(k, 20) = Siyo2 & "" : KD(k, 21) = Bai : KD(k, 22) = Nagasa
                    ElseIf KD(k, 16) = Siyo2 & "" Then
                        KD(k, 18) = KD(k, 18) + Nagasa
                    Else
                        KD(k, 22) = KD(k, 22) + Nagasa
                    End If
                    ' The first spec that counts replaces the wall-line range with its own span.
                    ' Later specs only widen it.
                    If SumL = Nagasa Then A1 = Umin : A2 = Umax
                    A1 = Math.Min(A1, Umin) : A2 = Math.Max(A2, Umax)
                End If
            Next p
            If SumL = 0 Then KD(k, 16) = "吹抜等"

            '火打（種類12）：両端が区画の中のもの、種類が混在する時は床倍率の小さい方
            Menseki = (A2 - A1) * Kyori / 1000000
            KD(k, 4) = Fix(Menseki * 100 + 0.5) / 100
            Honsu = 0
            For i = 1 To LineCount
                If CadData(i, 0) = 12 And CadData(i, 8) = kai And YukaBairituNaka(i, Hoko, P1, P2, A1, A2) Then Honsu = Honsu + 1
            Next i
            KD(k, 5) = Honsu
            If Honsu > 0 Then
                KD(k, 6) = Fix(Menseki / Honsu * 100 + 0.5) / 100
                ' -1 marks that no brace ratio is set yet, so the first brace always sets it.
                ' After that, only a smaller HiutiYukaBairitu replaces it.
                KD(k, 8) = -1
                For i = 1 To LineCount
                    If CadData(i, 0) = 12 And CadData(i, 8) = kai And YukaBairituNaka(i, Hoko, P1, P2, A1, A2) Then
                        HiutiBangoIN = Val(CadData(i, 9))
                        HiutiMenseki = KD(k, 6)
                        HiutiSantei()
                        If KD(k, 8) < 0 Or HiutiYukaBairitu < KD(k, 8) Then
                            KD(k, 8) = HiutiYukaBairitu
                            KD(k, 7) = HiutiBangoOUT
                        End If
                    End If
                Next i
            End If

            '平均存在床倍率＝Σ(床倍率×長さ)／Σ長さ ＋ 火打の床倍率
            Heikin = KD(k, 8)
            ' For example, spec ratio 1.0 over 3000 and ratio 2.0 over 1000 give 5000 / 4000 =
            ' 1.25, which is added to the brace ratio.
            If SumL > 0 Then Heikin = Heikin + SumBL / SumL
            KD(k, 24) = Fix(Heikin * 100 + 0.5) / 100
            '必要床倍率＝α×ＣＥ×ℓ：ＣＥ（必要壁量÷200）は Seino_CE、ℓ は壁線間距離(m)
            'α は性能表示の床倍率の確認の基準から、両側を耐力壁線に挟まれた区画の 1 とする
            KD(k, 25) = Fix(Seino_CE(kai) * Kyori / 1000 * 100 + 0.5) / 100
            KD(k, 26) = IIf(KD(k, 24) >= KD(k, 25), "OK", "NG")
            '必要接合部倍率（印刷の「床梁・小屋梁の継手・仕口のチェック方法」③④）：
            '壁線間距離が４ｍを超える時 存在床倍率×距離×0.185（0.7 以下は 0.7）、その他 0.7
            KD(k, 27) = 0.7
            ' For example, 1.25 × 5 m × 0.185 = 1.156, which rounds to 1.16 and so beats 0.7.
            If Kyori > 4000 Then KD(k, 27) = Math.Max(0.7, Fix(KD(k, 24) * Kyori / 1000 * 0.185 * 100 + 0.5) / 100)
        Next k
        ' n counts wall lines, so only rows 0 to n - 2 describe zones.
        Return n
    End Function

    ''' <summary>True when both ends of CadData row i lie in the zone (P1～P2 across, A1～A2 along).</summary>
    Private Function YukaBairituNaka(ByVal i As Integer, ByVal Hoko As Integer, ByVal P1 As Double, ByVal P2 As Double, ByVal A1 As Double, ByVal A2 As Double) As Boolean
        Dim p As Integer
        ' Offsets 0 and 2 test the row's start and end point in turn. Either point falling outside
        ' P1 to P2 or A1 to A2 by more than SakuzuGosa rejects the row.
        For p = 0 To 2 Step 2
            If CadData(i, 3 - Hoko + p) < P1 - SakuzuGosa Or CadData(i, 3 - Hoko + p) > P2 + SakuzuGosa Then Return False
            If CadData(i, Hoko + p) < A1 - SakuzuGosa Or CadData(i, Hoko + p) > A2 + SakuzuGosa Then Return False
        Next p
        Return True
    End Function

End Module
