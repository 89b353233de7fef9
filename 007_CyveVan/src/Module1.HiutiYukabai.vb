Option Strict Off
Option Explicit On

Partial Module Module1

    '-------------------------------------------------------------
    '　選択した床区画（WWorkLine の区画番号・階・方向の床区画線）の角
    '　HekisenNO 角の数、hekisenZahyo(1～4, 1) X、(1～4, 2) Y
    '-------------------------------------------------------------
    Sub YukaKukakuHyojiCount()
        Dim i, k, p As Integer
        Dim X, Y As Double

        ' HekisenNO and hekisenZahyo are filled from scratch on each call. Both ends of every
        ' kind-14 row that shares columns 9 and 8 and direction column 6 with WWorkLine are taken
        ' as corner candidates.
        HekisenNO = 0
        YukaKukakuHoko = CadData(WWorkLine, 6)
        For i = 1 To LineCount
            If CadData(i, 0) = 14 And CadData(i, 9) = CadData(WWorkLine, 9) And CadData(i, 8) = CadData(WWorkLine, 8) And CadData(i, 6) = YukaKukakuHoko Then
                For p = 0 To 1
                    X = CadData(i, 1 + p * 2)
                    Y = CadData(i, 2 + p * 2)
                    ' At most the first four stored corners are compared. For a rectangle drawn as
                    ' four lines, the eight endpoints meet in pairs, so HekisenNO ends at 4.
                    For k = 1 To Math.Min(HekisenNO, 4)
                        ' A point within SakuzuGosa of a stored corner on both axes is the same
                        ' corner, so it is skipped without being counted.
                        If Math.Abs(hekisenZahyo(k, 1) - X) <= SakuzuGosa And Math.Abs(hekisenZahyo(k, 2) - Y) <= SakuzuGosa Then GoTo Onaji
                    Next
                    HekisenNO = HekisenNO + 1
                    ' HekisenNO keeps counting past four distinct points, but only the first four
                    ' coordinates are stored, which keeps the array inside its 1 to 4 rows.
                    If HekisenNO <= 4 Then
                        hekisenZahyo(HekisenNO, 1) = X
                        hekisenZahyo(HekisenNO, 2) = Y
                    End If
Onaji:
                Next
            End If
        Next
    End Sub

    '-------------------------------------------------------------
    '　選択した床区画の火打床倍率（HiutiSantei）を属性編集の欄に表示
    '　区画面積＝区画線の範囲、火打梁（種類12）は両端が範囲内の同じ階のもの
    '　種類が混在する時は床倍率の小さい方
    '-------------------------------------------------------------
    Sub HiutiYukabaiKeisan()
        Dim i As Integer
        Dim X1, X2, Y1, Y2, Menseki As Double
        Dim Honsu As Integer
        Dim Bango As Object = ""
        Dim Bairitu As Double = -1

        ' The ±100000 sentinels start an empty bounding box that the matching outline rows widen.
        X1 = 100000 : Y1 = 100000 : X2 = -100000 : Y2 = -100000
        For i = 1 To LineCount
            If CadData(i, 0) = 14 And CadData(i, 9) = CadData(WWorkLine, 9) And CadData(i, 8) = CadData(WWorkLine, 8) And CadData(i, 6) = CadData(WWorkLine, 6) Then
                X1 = Math.Min(X1, Math.Min(CadData(i, 1), CadData(i, 3)))
                X2 = Math.Max(X2, Math.Max(CadData(i, 1), CadData(i, 3)))
                Y1 = Math.Min(Y1, Math.Min(CadData(i, 2), CadData(i, 4)))
                Y2 = Math.Max(Y2, Math.Max(CadData(i, 2), CadData(i, 4)))
            End If
        Next
        ' If no outline row matched, X2 stays below X1, and the sub returns without changing any
        ' label.
        If X2 < X1 Then Exit Sub
        ' This is the bounding-box area divided by 1,000,000. For example, a 3640 × 2730 box gives
        ' 9.9372.
        Menseki = (X2 - X1) * (Y2 - Y1) / 1000000

        For i = 1 To LineCount
            ' Kind-12 members on the same floor (column 8) are counted when both ends lie inside
            ' the box widened by SakuzuGosa. Column 6 and column 9 are not tested here.
            If CadData(i, 0) = 12 And CadData(i, 8) = CadData(WWorkLine, 8) And _
                Math.Min(CadData(i, 1), CadData(i, 3)) >= X1 - SakuzuGosa And Math.Max(CadData(i, 1), CadData(i, 3)) <= X2 + SakuzuGosa And _
                Math.Min(CadData(i, 2), CadData(i, 4)) >= Y1 - SakuzuGosa And Math.Max(CadData(i, 2), CadData(i, 4)) <= Y2 + SakuzuGosa Then
                Honsu = Honsu + 1
            End If
        Next

        For i = 1 To LineCount
            ' Each counted member is rated with HiutiSantei on an equal share of the area. The
            ' lowest HiutiYukaBairitu and its HiutiBangoOUT are kept, and Bairitu = -1 means that
            ' nothing has been rated yet.
            If Honsu > 0 And CadData(i, 0) = 12 And CadData(i, 8) = CadData(WWorkLine, 8) And _
                Math.Min(CadData(i, 1), CadData(i, 3)) >= X1 - SakuzuGosa And Math.Max(CadData(i, 1), CadData(i, 3)) <= X2 + SakuzuGosa And _
                Math.Min(CadData(i, 2), CadData(i, 4)) >= Y1 - SakuzuGosa And Math.Max(CadData(i, 2), CadData(i, 4)) <= Y2 + SakuzuGosa Then
                HiutiBangoIN = Val(CadData(i, 9))
                HiutiMenseki = Menseki / Honsu
                HiutiSantei()
                If Bairitu < 0 Or HiutiYukaBairitu < Bairitu Then
                    Bairitu = HiutiYukaBairitu
                    Bango = HiutiBangoOUT
                End If
            End If
        Next

        With My.Forms.zokuseihensyu
            .Label区画面積.Text = Format(Menseki, "0.00")
            .Label本数.Text = Honsu
            ' With no members, the share, number and factor labels are blanked, while the area and
            ' the count of 0 are still shown.
            If Honsu > 0 Then
                .Label負担面積.Text = Format(Menseki / Honsu, "0.00")
                .Label仕様番号.Text = Bango
                .Label床倍率.Text = Format(Bairitu, "0.00")
            Else
                .Label負担面積.Text = ""
                .Label仕様番号.Text = ""
                .Label床倍率.Text = ""
            End If
        End With
    End Sub

End Module
