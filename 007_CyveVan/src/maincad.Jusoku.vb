Option Strict Off
Option Explicit On

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '*********************************************************************************
    '     四分割法（平12建告1352号）
    '     各階の建物の範囲（MaxWidth）の両端1/4を側端部分とし、その床面積、必要壁量、
    '     存在壁量、壁量充足率を求める
    '     側端部分の番号  0:左(X小) 1:右(X大) 2:下(Y小) 3:上(Y大)
    '     必要壁量の係数は側端部分ごとに、その上にある階の数で決める（告示：階数は側端部分ごとに独立して計算）
    '       SonotaJisinRyoku(1,0):平家建 (1,1):２階建１階 (1,2):３階建１階 (2,0):２階建２階 (2,1):３階建２階
    '       JusikuKaiMenseki1(0,番号):１階の側端部分にある２階の床面積 (1,番号):同じく３階  JusikuKaiMenseki2(0,番号):２階の側端部分にある３階
    '*********************************************************************************
    Private Sub JusokuKAIBETUMenseki()
        Dim i, kai, s, n As Integer
        Dim px(20), py(20) As Double
        ' Obi holds the band range for each floor and side. JusokuObi writes into it; the array is
        ' passed ByVal, but an array is a reference, so those writes land in this same array.
        Dim Obi(3, 3, 1) As Double
        Dim Tbl(,) As Object
        Dim Ryo, Keisu, Bai As Double
        Dim Ue, f As Integer

        For kai = 0 To 3
            For s = 0 To 3
                MaxTakakuMenseki(kai, s) = 0 : JusokuTakakuMenseki(kai, s) = 0 : TakakuMenseki(kai, s) = 0
            Next s
            For s = 0 To 1
                SumKabe1P4X(kai, s) = 0 : SumKabe1P4Y(kai, s) = 0
                HituyoKabe1P4X(kai, s) = 0 : HituyoKabe1P4Y(kai, s) = 0
                JusokuRituX(kai, s) = 0 : JusokuRituY(kai, s) = 0
            Next s
        Next kai
        ReDim Jusoku50upChk(2)
        For s = 0 To 3
            JusikuKaiMenseki1(0, s) = 0 : JusikuKaiMenseki1(1, s) = 0 : JusikuKaiMenseki2(0, s) = 0 : JusikuKaiMenseki2(1, s) = 0
        Next s
        '側端部分ごとの係数（設計概要の地震時壁量係数と同じ算定）
        For i = 0 To 2
            For s = 0 To 2
                SonotaJisinRyoku(i, s) = 0
            Next s
        Next i
        SonotaJisinRyoku(1, 0) = JisinKeisu(0)
        SonotaJisinRyoku(1, 1) = JisinKeisu(3)
        SonotaJisinRyoku(2, 0) = JisinKeisu(4)
        SonotaJisinRyoku(1, 2) = JisinKeisu(6)
        SonotaJisinRyoku(2, 1) = JisinKeisu(7)
        ' JusokuGyo appends at the first row whose column 1 is empty. Without this clearing, every
        ' run would add rows after the previous run's rows.
        For i = 0 To 100
            For s = 0 To 5
                KabeJusokuData1UX(i, s) = 0 : KabeJusokuData1DX(i, s) = 0 : KabeJusokuData1LY(i, s) = 0 : KabeJusokuData1RY(i, s) = 0
                KabeJusokuData2UX(i, s) = 0 : KabeJusokuData2DX(i, s) = 0 : KabeJusokuData2LY(i, s) = 0 : KabeJusokuData2RY(i, s) = 0
                KabeJusokuData3UX(i, s) = 0 : KabeJusokuData3DX(i, s) = 0 : KabeJusokuData3LY(i, s) = 0 : KabeJusokuData3RY(i, s) = 0
            Next s
        Next i

        For kai = 1 To 3
            ' A floor with zero width in X or Y is skipped. Its results keep the zeros set above,
            ' and JusokuObi is never called with a zero-width range.
            If MaxWidthX1(kai) = MaxWidthX2(kai) Or MaxWidthY1(kai) = MaxWidthY2(kai) Then Continue For
            JusokuObi(kai, Obi)

            '側端部分の床面積（床面積に算入する床、小屋裏物置等は JusokuKoyauraMenseki、バルコニーは JusokuBalconyMenseki・JusokuBal3Menseki の値を加える）と、その上の階の床
            For i = 1 To LineCount
                If (CadData(i, 0) <> 2 And CadData(i, 0) <> 5 And CadData(i, 0) <> 500) Then Continue For
                ' Lines on this floor or on a higher floor up to 3 are kept. The higher ones are
                ' used later to count the floors above each side.
                f = Val(CadData(i, 8))
                If f < kai Or f > 3 Then Continue For
                ' Appending "" turns an empty cell into an empty string before it is compared.
                Select Case CadData(i, 5) & ""
                    Case "Bal", "OH", "oh", "Oh", "ＯＨ", "ｏｈ", "Ｏｈ", "ポーチ", "ﾎﾟｰﾁ", "吹抜"
                        Continue For
                End Select
                n = YukaTen(i, px, py)
                ' YukaTen's result is used as the vertex count. Fewer than three points cannot
                ' enclose an area.
                If n < 3 Then Continue For
                For s = 0 To 3
                    ' s \ 2 gives 0 for sides 0 and 1, which clips on X, and 1 for sides 2 and 3,
                    ' which clips on Y. Dividing by 1,000,000 turns mm² into m². For example, a
                    ' 3640 × 2730 mm floor lying wholly in the band adds 9.9372.
                    Ryo = ObiMenseki(px, py, n, s \ 2, Obi(kai, s, 0), Obi(kai, s, 1)) / 1000000
                    If f = kai Then
                        MaxTakakuMenseki(kai, s) = MaxTakakuMenseki(kai, s) + Ryo
                    ElseIf kai = 1 Then
                        ' On floor 1, a line on floor 2 goes to index 0 and a line on floor 3 goes
                        ' to index 1. On floor 2, only floor 3 can be above, so it uses
                        ' JusikuKaiMenseki2(0, s).
                        JusikuKaiMenseki1(f - 2, s) = JusikuKaiMenseki1(f - 2, s) + Ryo
                    Else
                        JusikuKaiMenseki2(0, s) = JusikuKaiMenseki2(0, s) + Ryo
                    End If
                Next s
            Next i
            '充足率計算用エリア（四分床入力：JusokuData の１行が多角形の１辺、8列 階、9列 側端部分の番号）の面積
            n = 0
            For i = 1 To JusokuCount
                If Val(JusokuData(i, 8)) <> kai Then Continue For
                px(n) = Val(JusokuData(i, 1)) : py(n) = Val(JusokuData(i, 2)) : n = n + 1
                ' An edge whose end returns to the first vertex closes the polygon. Reaching 21
                ' vertices, the capacity of px, also closes it.
                If (Val(JusokuData(i, 3)) = px(0) And Val(JusokuData(i, 4)) = py(0)) Or n > 20 Then
                    s = Val(JusokuData(i, 9))
                    ' The bounds Double.MinValue to Double.MaxValue make ObiKiri keep every
                    ' vertex, so the whole entered polygon counts for side s.
                    TakakuMenseki(kai, s) = TakakuMenseki(kai, s) + ObiMenseki(px, py, n, 0, Double.MinValue, Double.MaxValue) / 1000000
                    n = 0
                End If
            Next i
            '床の部分（JusokuTakakuMenseki）、エリアを入力した図面（JusokuChk）はエリアの面積（TakakuMenseki）に、小屋裏物置等・バルコニーを加える
            For s = 0 To 3
                ' Both areas are truncated to 0.01 m². The added 0.001 absorbs float error, so
                ' 12.3399999 becomes 12.34 while 12.345 still becomes 12.34.
                JusokuTakakuMenseki(kai, s) = Fix(MaxTakakuMenseki(kai, s) * 100 + 0.001) / 100
                TakakuMenseki(kai, s) = Fix(TakakuMenseki(kai, s) * 100 + 0.001) / 100
                MaxTakakuMenseki(kai, s) = IIf(JusokuChk, TakakuMenseki(kai, s), JusokuTakakuMenseki(kai, s)) + JusikuKoyaMenseki(kai, s) + JusikuBalMenseki(kai, s)
                ' Attic storage on floors 2 and 3 over each side of floor 1 is added here. It is
                ' filled by JusokuKaitenKoyauraMenseki, which must therefore run first.
                If kai = 1 Then MaxTakakuMenseki(kai, s) = MaxTakakuMenseki(kai, s) + JusikuKoyaMensekiTA1(2, s) + JusikuKoyaMensekiTA1(3, s)
                If kai = 2 Then MaxTakakuMenseki(kai, s) = MaxTakakuMenseki(kai, s) + JusikuKoyaMensekiTA2(3, s)
            Next s

            '必要壁量 = 側端部分の床面積 × その部分の階数による係数(cm/㎡)
            For s = 0 To 3
                If kai = 1 Then
                    ' Ue counts the floors above this side: 2 if floor 3 has area there, otherwise
                    ' 1 if floor 2 has area there, otherwise 0.
                    If JusikuKaiMenseki1(1, s) > 0 Then Ue = 2 Else If JusikuKaiMenseki1(0, s) > 0 Then Ue = 1 Else Ue = 0
                    Keisu = SonotaJisinRyoku(1, Ue)
                ElseIf kai = 2 Then
                    If JusikuKaiMenseki2(0, s) > 0 Then Keisu = SonotaJisinRyoku(2, 1) Else Keisu = SonotaJisinRyoku(2, 0)
                Else
                    Keisu = JisinRyoku(3)
                End If
                ' The 0.9 rounds up unless the excess below 0.01 is under 0.001. For example,
                ' 307.503 gives Fix(30751.2) / 100 = 307.51, but 307.5005 stays 307.50.
                Ryo = Fix(MaxTakakuMenseki(kai, s) * Keisu * 100 + 0.9) / 100
                ' The left and right sides (0, 1) give the Y requirement. The bottom and top sides
                ' (2, 3) give the X requirement at index s - 2.
                If s < 2 Then HituyoKabe1P4Y(kai, s) = Ryo Else HituyoKabe1P4X(kai, s - 2) = Ryo
            Next s

            '存在壁量：壁量一覧（KabeRyoSantei）の壁で、側端部分の中にあるもの
            For s = 0 To 3
                If s < 2 Then Tbl = KabeHyo(kai, 2) Else Tbl = KabeHyo(kai, 1)
                For i = 1 To 100
                    ' Table rows end at the first wall whose multiplier (column 1) is zero.
                    If Val(Tbl(i, 1)) = 0 Then Exit For
                    ' Only a wall whose coordinate (column 0) lies inside the band, ends included,
                    ' counts for this side.
                    If Tbl(i, 0) < Obi(kai, s, 0) Or Tbl(i, 0) > Obi(kai, s, 1) Then Continue For
                    '特殊壁で充足率を５超の倍率で算定する場合は入力倍率（11列）
                    Bai = Tbl(i, 1)
                    ' Both statements after Then run only when the condition holds. The floor's
                    ' flag stays set for the rest of the run.
                    If TokusyuKabeJkeisanChk = True And Tbl(i, 11) > Tbl(i, 1) Then Bai = Tbl(i, 11) : Jusoku50upChk(kai - 1) = True
                    ' Multiplier times length, truncated to 0.01 after scaling. For example, 2.5 ×
                    ' 91 gives Fix(2275) / 100 = 22.75.
                    Ryo = Fix(Bai * Tbl(i, 2) * 10) / 100
                    Select Case s
                        Case 0 : SumKabe1P4Y(kai, 0) = SumKabe1P4Y(kai, 0) + Ryo
                        Case 1 : SumKabe1P4Y(kai, 1) = SumKabe1P4Y(kai, 1) + Ryo
                        Case 2 : SumKabe1P4X(kai, 0) = SumKabe1P4X(kai, 0) + Ryo
                        Case 3 : SumKabe1P4X(kai, 1) = SumKabe1P4X(kai, 1) + Ryo
                    End Select
                    JusokuGyo(kai, s, Tbl(i, 0), Bai, Tbl(i, 2), Ryo, Tbl(i, 7), Tbl(i, 13))
                Next i
            Next s

            '壁量充足率 = 存在壁量 / 必要壁量
            For s = 0 To 1
                ' The ratio is truncated to two decimals, so 40 / 30 gives 1.33. A zero
                ' requirement leaves the ratio at the 0 set above.
                If HituyoKabe1P4X(kai, s) <> 0 Then JusokuRituX(kai, s) = Fix(SumKabe1P4X(kai, s) / HituyoKabe1P4X(kai, s) * 100) / 100
                If HituyoKabe1P4Y(kai, s) <> 0 Then JusokuRituY(kai, s) = Fix(SumKabe1P4Y(kai, s) / HituyoKabe1P4Y(kai, s) * 100) / 100
            Next s
        Next kai
    End Sub

    ''' <summary>
    ''' JusokuKoyauraMenseki の続き：寸法入力・回転した小屋裏物置／太陽光Ｐ（10、11列<>0）の側端部分にある面積を、
    ''' その階（JusikuKoyaMenseki）、その下の１階（TA1）・２階（TA2）の側端部分ごとに加える。
    ''' 小屋裏物置は 高さ/2.1、太陽光Ｐは TaiyoPanelRitu を乗じる（直交の四角形と同じ）。
    ''' </summary>
    Private Sub JusokuKaitenKoyauraMenseki()
        Dim i, kai, f, s, n As Integer
        Dim px(20), py(20) As Double
        Dim Obi(3, 3, 1) As Double
        Dim mnsk, w, a As Double

        ' Any other roof type leaves mnsk at 0, so solar panels then add no area.
        If YaneSyurui = 0 Then
            mnsk = TaiyoPanelRitu1 / 100
        ElseIf YaneSyurui = 1 Then
            mnsk = TaiyoPanelRitu2 / 100
        End If
        For kai = 1 To 3
            ' Obi is local here, so the bands are rebuilt with the same skip rule as the main
            ' routine.
            If MaxWidthX1(kai) <> MaxWidthX2(kai) And MaxWidthY1(kai) <> MaxWidthY2(kai) Then JusokuObi(kai, Obi)
        Next kai

        For i = 1 To LineCount
            If CadData(i, 0) <> 10 Or Val(CadData(i, 11)) = 0 Then Continue For
            f = Val(CadData(i, 8))
            If f < 1 Or f > 3 Then Continue For
            n = YukaTen(i, px, py)
            If n < 3 Then Continue For
            ' Column 15 = 1 selects the panel ratio. Otherwise the weight is height / 2.1, so a
            ' height of 1.4 weighs 0.6667.
            If CadData(i, 15) = 1 Then w = mnsk Else w = MaxKoyaTakasa(f) / 2.1
            ' The item counts on its own floor and on every floor below it.
            For kai = 1 To f
                If MaxWidthX1(kai) = MaxWidthX2(kai) Or MaxWidthY1(kai) = MaxWidthY2(kai) Then Continue For
                For s = 0 To 3
                    ' The area in mm² times w is truncated after dividing by 100, then divided by
                    ' 10000. For example, 5,000,000 mm² with w = 0.5 gives 2.5 m².
                    a = Fix(ObiMenseki(px, py, n, s \ 2, Obi(kai, s, 0), Obi(kai, s, 1)) * w / 100) / 10000
                    If kai = f Then
                        ' Values are only added here, never cleared, so the totals must be zeroed
                        ' before this runs.
                        JusikuKoyaMenseki(f, s) = JusikuKoyaMenseki(f, s) + a
                    ElseIf kai = 1 Then
                        JusikuKoyaMensekiTA1(f, s) = JusikuKoyaMensekiTA1(f, s) + a
                    Else
                        JusikuKoyaMensekiTA2(f, s) = JusikuKoyaMensekiTA2(f, s) + a
                    End If
                Next s
            Next kai
        Next i
    End Sub

    ''' <summary>地震時壁量係数 JisinBairitu(屋根, k) に地域係数・ばらつき・地盤の係数を乗じた値（JisinBairituHyoji と同じ）。</summary>
    Private Function JisinKeisu(ByVal k As Integer) As Double
        ' The product of the four factors is rounded up to 0.001 with the same 0.9 rule. For
        ' example, 0.1234 gives Fix(124.3) / 1000 = 0.124.
        Return Fix(Val(WJisinTiikiKeisu) * Val(WTaisinSeinoBaratuki) * Val(WJibanBairitu) * JisinBairitu(Val(WYaneSyurui), k) * 1000 + 0.9) / 1000
    End Function

    ''' <summary>各階の側端部分の範囲 Obi(階, 番号, 0:から 1:まで)。</summary>
    Private Sub JusokuObi(ByVal kai As Integer, ByVal Obi(,,) As Double)
        Dim W, D As Double
        ' Each side band is a quarter of the floor's extent. X from 0 to 9100 gives W = 2275, so
        ' side 0 spans 0 to 2275 and side 1 spans 6825 to 9100.
        W = (MaxWidthX2(kai) - MaxWidthX1(kai)) / 4
        D = (MaxWidthY2(kai) - MaxWidthY1(kai)) / 4
        Obi(kai, 0, 0) = MaxWidthX1(kai) : Obi(kai, 0, 1) = MaxWidthX1(kai) + W
        Obi(kai, 1, 0) = MaxWidthX2(kai) - W : Obi(kai, 1, 1) = MaxWidthX2(kai)
        Obi(kai, 2, 0) = MaxWidthY1(kai) : Obi(kai, 2, 1) = MaxWidthY1(kai) + D
        Obi(kai, 3, 0) = MaxWidthY2(kai) - D : Obi(kai, 3, 1) = MaxWidthY2(kai)
    End Sub

    ''' <summary>側端部分の壁一覧に１行加える（0:座標 1:倍率 2:長さ 3:壁量 4:色 5:特殊壁の番号 1～20（A～T））。</summary>
    Private Sub JusokuGyo(ByVal kai As Integer, ByVal s As Integer, ByVal Zahyo As Object, ByVal Bai As Object, ByVal L As Object, ByVal Ryo As Double, ByVal Iro As Object, ByVal Bango As Object)
        Dim Tbl(,) As Object = Nothing
        Dim i As Integer
        ' Floor × 10 + side picks the table. Any key not listed, including floor 3 side 3, falls
        ' to KabeJusokuData3UX.
        Select Case kai * 10 + s
            Case 10 : Tbl = KabeJusokuData1LY
            Case 11 : Tbl = KabeJusokuData1RY
            Case 12 : Tbl = KabeJusokuData1DX
            Case 13 : Tbl = KabeJusokuData1UX
            Case 20 : Tbl = KabeJusokuData2LY
            Case 21 : Tbl = KabeJusokuData2RY
            Case 22 : Tbl = KabeJusokuData2DX
            Case 23 : Tbl = KabeJusokuData2UX
            Case 30 : Tbl = KabeJusokuData3LY
            Case 31 : Tbl = KabeJusokuData3RY
            Case 32 : Tbl = KabeJusokuData3DX
            Case Else : Tbl = KabeJusokuData3UX
        End Select
        ' If rows 1 to 99 are all filled, the loop ends with i = 100, and row 100 is overwritten
        ' by each further wall.
        For i = 1 To 99
            If Val(Tbl(i, 1)) = 0 Then Exit For
        Next i
        Tbl(i, 0) = Zahyo : Tbl(i, 1) = Bai : Tbl(i, 2) = L : Tbl(i, 3) = Ryo : Tbl(i, 4) = Iro : Tbl(i, 5) = Bango
    End Sub

    ''' <summary>
    ''' 多角形（頂点 px, py を n 個）のうち、軸 Jiku（0:X 1:Y）の座標が a1 から a2 の帯にある部分の面積（mm2）。
    ''' </summary>
    Private Function ObiMenseki(ByVal px() As Double, ByVal py() As Double, ByVal n As Integer, ByVal Jiku As Integer, ByVal a1 As Double, ByVal a2 As Double) As Double
        Dim P As New List(Of PointF)
        For i As Integer = 0 To n - 1
            P.Add(New PointF(px(i), py(i)))
        Next i
        ' Clipping keeps coordinates ≥ a1 and then ≤ a2, leaving the part inside the band.
        P = ObiKiri(P, Jiku, a1, 1)
        P = ObiKiri(P, Jiku, a2, -1)
        Dim Wa As Double = 0
        For i As Integer = 0 To P.Count - 1
            Dim k As Integer = (i + 1) Mod P.Count
            ' This is the shoelace sum. CDbl keeps the products in double precision, and Abs makes
            ' the vertex direction irrelevant. An empty clip skips the loop and returns 0.
            Wa = Wa + CDbl(P(i).X) * P(k).Y - CDbl(P(k).X) * P(i).Y
        Next i
        Return Math.Abs(Wa) / 2
    End Function

    ' 多角形を 座標 × Muki >= a × Muki の側で切る
    Private Function ObiKiri(ByVal P As List(Of PointF), ByVal Jiku As Integer, ByVal a As Double, ByVal Muki As Integer) As List(Of PointF)
        Dim Q As New List(Of PointF)
        For i As Integer = 0 To P.Count - 1
            Dim p1 As PointF = P(i), p2 As PointF = P((i + 1) Mod P.Count)
            Dim c1 As Double = If(Jiku = 0, p1.X, p1.Y), c2 As Double = If(Jiku = 0, p2.X, p2.Y)
            ' Muki = 1 keeps the side at or above a, and Muki = -1 keeps the side at or below it.
            Dim In1 As Boolean = c1 * Muki >= a * Muki, In2 As Boolean = c2 * Muki >= a * Muki
            If In1 Then Q.Add(p1)
            If In1 <> In2 Then
                ' In1 differing from In2 guarantees c1 ≠ c2, so this never divides by zero. An
                ' edge from x = 0 to x = 4 cut at 1 gives t = 0.25.
                Dim t As Double = (a - c1) / (c2 - c1)
                Q.Add(New PointF(p1.X + t * (p2.X - p1.X), p1.Y + t * (p2.Y - p1.Y)))
            End If
        Next i
        Return Q
    End Function

End Class
