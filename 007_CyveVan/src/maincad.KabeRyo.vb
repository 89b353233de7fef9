Option Strict Off
Option Explicit On

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '*********************************************************************************
    '     壁量算定（耐力壁）
    '     壁線（4）の倍率×長さを階・方向別に集計し、壁量一覧、剛心、ねじり、
    '     弾力半径、偏心率を求める
    '*********************************************************************************
    Private Sub KabeRyoSantei()
        Dim i, kai, ii As Integer
        Dim Nagasa, Lx, Ly, Bairitu, RyoX, RyoY As Double

        ' Index 0 of each per-floor array is cleared too, though only floors 1 to 3 are filled
        ' below.
        For i = 0 To 3
            SumKabeRyoX(i) = 0 : SumKabeRyoY(i) = 0
            SumKabeRyoX1(i) = 0 : SumKabeRyoY1(i) = 0
            SumKabeRyo50upX(i) = 0 : SumKabeRyo50upY(i) = 0
            SumKabeKryoriX(i) = 0 : SumKabeKryoriY(i) = 0
            SumKabeNejiriX(i) = 0 : SumKabeNejiriY(i) = 0
            KabeMaisuDataX(i) = 0 : KabeMaisuDataY(i) = 0
            GosinX(i) = 0 : GosinY(i) = 0
            DanryokuHankeiX(i) = 0 : DanryokuHankeiY(i) = 0
            HensinKyoriX(i) = 0 : HensinKyoriY(i) = 0
            HensinRituX(i) = 0 : HensinRituY(i) = 0
        Next i
        ' ReDim without Preserve resets the array to three False entries, one per floor at index
        ' kai - 1, which KabeGyoTuika sets.
        ReDim Bairitu50upChk(2)
        ' Rows 0 to 100 and columns 0 to 15 of all six tables are cleared, since KabeGyoTuika
        ' fills rows 1 to 100 and KabeNejiri reads them back.
        For i = 0 To 100
            For ii = 0 To 15
                KabeSyuturyokuData1X(i, ii) = 0 : KabeSyuturyokuData1Y(i, ii) = 0
                KabeSyuturyokuData2X(i, ii) = 0 : KabeSyuturyokuData2Y(i, ii) = 0
                KabeSyuturyokuData3X(i, ii) = 0 : KabeSyuturyokuData3Y(i, ii) = 0
            Next ii
        Next i

        ' Only type-4 entities on floors 1 to 3 with a positive multiplier (column 9) and a
        ' non-zero length are counted.
        For i = 1 To LineCount
            If CadData(i, 0) <> 4 Then Continue For
            kai = Val(CadData(i, 8))
            If kai < 1 Or kai > 3 Then Continue For
            Bairitu = Val(CadData(i, 9))
            If Bairitu <= 0 Then Continue For

            Nagasa = Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2)
            If Nagasa = 0 Then Continue For
            '斜め壁は水平長 L・(dx/L)^2 , L・(dy/L)^2 を各方向に計上
            Lx = Fix(Nagasa * ((CadData(i, 3) - CadData(i, 1)) / Nagasa) ^ 2)
            ' The two parts add up to the length before truncation: a wall from (0,0) to
            ' (3000,4000) has length 5000, so Lx = 5000 * 0.6^2 = 1800 and Ly = 3200.
            Ly = Fix(Nagasa * ((CadData(i, 4) - CadData(i, 2)) / Nagasa) ^ 2)

            ' An exactly horizontal wall always counts; a slanted wall's projection counts only
            ' when it reaches NanameGosa. X walls use the mid Y as arm and the smaller X as start.
            If Lx > 0 And (CadData(i, 2) = CadData(i, 4) Or Lx >= NanameGosa) Then
                KabeGyoTuika(i, kai, 1, Lx, Bairitu, (CadData(i, 2) + CadData(i, 4)) / 2, Math.Min(CadData(i, 1), CadData(i, 3)))
            End If
            If Ly > 0 And (CadData(i, 1) = CadData(i, 3) Or Ly >= NanameGosa) Then
                KabeGyoTuika(i, kai, 2, Ly, Bairitu, (CadData(i, 1) + CadData(i, 3)) / 2, Math.Min(CadData(i, 2), CadData(i, 4)))
            End If
        Next i

        For kai = 1 To 3
            '偏心の壁量（特殊壁で偏心を５超の倍率で算定する場合は [ ] の壁量）
            RyoX = SumKabeRyoX(kai) : RyoY = SumKabeRyoY(kai)
            ' This matches KabeGyoTuika, which adds moments from the 50up quantity under the same
            ' flag, so the centre divides like by like.
            If TokusyuKabeHkeisanChk = True Then RyoX = SumKabeRyo50upX(kai) : RyoY = SumKabeRyo50upY(kai)
            '剛心（Ｘ方向の壁はＹ座標、Ｙ方向の壁はＸ座標を腕とする）
            If RyoX <> 0 Then GosinY(kai) = Fix(SumKabeKryoriX(kai) / RyoX)
            ' Fix truncates toward zero, e.g. moments 30500 over quantity 10 give 3050.
            If RyoY <> 0 Then GosinX(kai) = Fix(SumKabeKryoriY(kai) / RyoY)

            '捩れ集計
            For ii = 1 To KabeMaisuDataX(kai)
                ' This must run after the centre is set. Only stored rows take part, at most 100
                ' per floor and direction, while the sums above include every wall.
                KabeNejiri(kai, 1, ii, GosinY(kai))
            Next ii
            For ii = 1 To KabeMaisuDataY(kai)
                KabeNejiri(kai, 2, ii, GosinX(kai))
            Next ii

            ' These stay at 5000 unless the matching radius below is non-zero.
            KyoyoHensinKyoriX(kai) = 5000
            KyoyoHensinKyoriY(kai) = 5000
            ' Both radii divide the combined X and Y torsion sum by that direction's quantity.
            If RyoX <> 0 Then DanryokuHankeiX(kai) = Fix(Math.Sqrt((SumKabeNejiriX(kai) + SumKabeNejiriY(kai)) / RyoX))
            If RyoY <> 0 Then DanryokuHankeiY(kai) = Fix(Math.Sqrt((SumKabeNejiriX(kai) + SumKabeNejiriY(kai)) / RyoY))

            '偏心率 = 偏心距離 / 弾力半径（壁のない階は０）
            If SumKabeRyoX(kai) <> 0 Or SumKabeRyoY(kai) <> 0 Then
                ' The X distance compares Y coordinates, because X walls take their Y as the arm.
                HensinKyoriX(kai) = Math.Abs(GosinY(kai) - JusinY(kai))
                HensinKyoriY(kai) = Math.Abs(GosinX(kai) - JusinX(kai))
            End If
            If DanryokuHankeiX(kai) <> 0 Then
                ' The rate is truncated to three decimals: distance 300 and radius 948 give
                ' Fix(316.45) / 1000 = 0.316.
                HensinRituX(kai) = Fix(HensinKyoriX(kai) * 1000 / DanryokuHankeiX(kai)) / 1000
                KyoyoHensinKyoriX(kai) = Fix(KyoyoHensinRitu * DanryokuHankeiX(kai))
            End If
            If DanryokuHankeiY(kai) <> 0 Then
                HensinRituY(kai) = Fix(HensinKyoriY(kai) * 1000 / DanryokuHankeiY(kai)) / 1000
                KyoyoHensinKyoriY(kai) = Fix(KyoyoHensinRitu * DanryokuHankeiY(kai))
            End If
        Next kai

        ' The flag is set before KabeRyoCheck runs.
        KabeRyoSanteiCHK = True
        '必要壁量（地震時・風圧時の大きい方）
        KabeRyoCheck()
    End Sub

    ''' <summary>
    ''' 壁量一覧に１行加え、合計に計上する。Hoko 1:Ｘ方向（腕はＹ） 2:Ｙ方向（腕はＸ）
    ''' 0:座標 1:倍率 2:長さ 3:壁量 4:Ｌ・座標 5:剛心からの距離 6:ねじり 7:色 11:入力倍率（特殊壁の５超・Ｎ値用の倍率 CadData 13列） 13:特殊壁の番号 1～20（A～T）
    ''' 壁倍率は５を上限とする（令46条）。入力倍率の壁量は SumKabeRyo50up に計上し、特殊壁で偏心を５超の倍率で算定する場合は偏心に用いる。
    ''' </summary>
    Private Sub KabeGyoTuika(ByVal i As Integer, ByVal kai As Integer, ByVal Hoko As Integer, ByVal L As Double, ByVal Bairitu As Double, ByVal Ude As Double, ByVal Kaisi As Double)
        Dim Ryo, Ryo1, Ryo50, Bairitu2 As Double
        Dim Gyo As Integer

        ' Column 13 can raise the multiplier but never lower it below Bairitu.
        Bairitu2 = Math.Max(Bairitu, Val(CadData(i, 13)))
        ' Example: multiplier 7 and length 1820 give Ryo1 = Fix(5 * 1820 * 10) / 100 = 910 and
        ' Ryo50 = 1274.
        Ryo1 = Fix(Math.Min(Bairitu, 5) * L * 10) / 100
        Ryo50 = Fix(Bairitu2 * L * 10) / 100
        If TokusyuKabeHkeisanChk = True Then Ryo = Ryo50 Else Ryo = Ryo1
        If TokusyuKabeHkeisanChk = True And Bairitu2 > Math.Min(Bairitu, 5) Then Bairitu50upChk(kai - 1) = True

        If Hoko = 1 Then
            ' Both quantity totals take the capped Ryo1, while the moment sum uses Ryo, which
            ' follows the flag.
            SumKabeRyoX1(kai) = SumKabeRyoX1(kai) + Ryo1
            SumKabeRyoX(kai) = SumKabeRyoX(kai) + Ryo1
            SumKabeRyo50upX(kai) = SumKabeRyo50upX(kai) + Ryo50
            SumKabeKryoriX(kai) = SumKabeKryoriX(kai) + Fix(Ryo * Ude)
            ' The totals are added before this cap, so a wall past the 100th still counts in the
            ' centre but gets no row.
            If KabeMaisuDataX(kai) >= 100 Then Exit Sub
            KabeMaisuDataX(kai) = KabeMaisuDataX(kai) + 1
            Gyo = KabeMaisuDataX(kai)
        Else
            SumKabeRyoY1(kai) = SumKabeRyoY1(kai) + Ryo1
            SumKabeRyoY(kai) = SumKabeRyoY(kai) + Ryo1
            SumKabeRyo50upY(kai) = SumKabeRyo50upY(kai) + Ryo50
            SumKabeKryoriY(kai) = SumKabeKryoriY(kai) + Fix(Ryo * Ude)
            If KabeMaisuDataY(kai) >= 100 Then Exit Sub
            KabeMaisuDataY(kai) = KabeMaisuDataY(kai) + 1
            Gyo = KabeMaisuDataY(kai)
        End If

        ' Column 4 holds the moment divided by 1000. Columns 5 and 6 stay 0 until KabeNejiri fills
        ' them.
        Dim Atai() As Object = {Ude, Math.Min(Bairitu, 5), L, Ryo1, Fix(Ryo * Ude) / 1000, 0, 0, CadData(i, 7), Kaisi, 0, 0, Bairitu2, 0, Val(CadData(i, 15)), 0, 0}
        ' The returned array is the shared table itself, so these writes go straight into it.
        Dim Tbl(,) As Object = KabeHyo(kai, Hoko)
        For ii As Integer = 0 To 15
            Tbl(Gyo, ii) = Atai(ii)
        Next ii
    End Sub

    ''' <summary>階・方向（1:Ｘ 2:Ｙ）の壁量一覧。</summary>
    Private Function KabeHyo(ByVal kai As Integer, ByVal Hoko As Integer) As Object(,)
        ' The key joins floor and direction, e.g. floor 2 in Y gives 22. Any other key, including
        ' floors outside 1 to 3, returns the floor-3 Y table.
        Select Case kai * 10 + Hoko
            Case 11 : Return KabeSyuturyokuData1X
            Case 12 : Return KabeSyuturyokuData1Y
            Case 21 : Return KabeSyuturyokuData2X
            Case 22 : Return KabeSyuturyokuData2Y
            Case 31 : Return KabeSyuturyokuData3X
            Case Else : Return KabeSyuturyokuData3Y
        End Select
    End Function

    ''' <summary>剛心からの距離(5)と ねじり剛性 壁量×距離^2(6) を行に入れ、階・方向の合計に加える。特殊壁で偏心を５超の倍率で算定する場合は入力倍率(11)の壁量。</summary>
    Private Sub KabeNejiri(ByVal kai As Integer, ByVal Hoko As Integer, ByVal Gyo As Integer, ByVal Gosin As Double)
        Dim Tbl(,) As Object = KabeHyo(kai, Hoko)
        ' Under the flag the quantity is rebuilt from columns 11 and 2 in the same way as Ryo50.
        Dim Ryo As Double = Tbl(Gyo, 3)
        If TokusyuKabeHkeisanChk = True Then Ryo = Fix(Tbl(Gyo, 11) * Tbl(Gyo, 2) * 10) / 100
        ' The signed distance loses its sign when squared. Example: quantity 910 at distance 1000
        ' gives Fix(910 * 1000000 / 1000) * 1000 = 910000000, always a multiple of 1000.
        Tbl(Gyo, 5) = Tbl(Gyo, 0) - Gosin
        Tbl(Gyo, 6) = Fix(Ryo * Tbl(Gyo, 5) ^ 2 / 1000) * 1000
        If Hoko = 1 Then
            SumKabeNejiriX(kai) = SumKabeNejiriX(kai) + Tbl(Gyo, 6)
        Else
            SumKabeNejiriY(kai) = SumKabeNejiriY(kai) + Tbl(Gyo, 6)
        End If
    End Sub

End Class
