Option Strict Off
Option Explicit On

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '*********************************************************************************
    '     床面積算定
    '     床（2:四角形, 5:三角形, 500:多角形）、小屋裏物置・太陽光Ｐ（10）を階ごとに集計し、
    '     床面積一覧、重心、地震時・風圧時の必要壁量を求める
    '     壁量用床面積＝その階の床（Bal・OH・ポーチ・吹抜を含む）＋算入する小屋裏物置＋太陽光Ｐ×TaiyoPanelRitu
    '     床属性（15列） 0:床面積・重心計算共考慮 1:床面積考慮・重心計算考慮なし（下階へ渡さない）
    '       2:床面積・重心計算共考慮なし（考慮無床面積、この階の重心だけ DSub。外面線で仮計算のときは床面積に含める）
    '*********************************************************************************
    Private Sub YukaMensekiSantei()
        Dim i, j, k, kai, n As Integer
        Dim px(20), py(20) As Double
        Dim Menseki, A2, Cx, Cy, c As Double
        Dim Nama As String
        Dim Koyaura(3), KoyauraH(3), Heya(3), Taiyo(3), Ritu, Sumi, X1, X2, Y1, Y2 As Double
        Dim Hani(3), Sanyu As Boolean

        For i = 0 To 3
            SumYukaMenseki(i) = 0 : SumBalMenseki(i) = 0 : SumOHMenseki(i) = 0
            SumPochMenseki(i) = 0 : SumHukiMenseki(i) = 0
            SumKoyauraMenseki(i) = 0 : KoyauraMenseki(i) = 0 : MaxKoyaTakasa(i) = 0
            SumNX(i) = 0 : SumNY(i) = 0 : YukaMaisu(i) = 0
            JisinjiKabeRyo(i) = 0 : HuatujiKabeRyoX(i) = 0 : HuatujiKabeRyoY(i) = 0
            MaxWidthX1(i) = 0 : MaxWidthX2(i) = 0 : MaxWidthY1(i) = 0 : MaxWidthY2(i) = 0
            Koyaura(i) = 0 : KoyauraH(i) = 0 : Hani(i) = False
            SumKoyauraSakujoMenseki(i) = 0 : SumKoryoMenseki(i) = 0 : SumKoryoHoseiMenseki(i) = 0
            SumYukaMensekiSub(i) = 0 : SumNXSub(i) = 0 : SumNYSub(i) = 0
            SumYukaMensekiDSub(i) = 0 : SumNXDSub(i) = 0 : SumNYDSub(i) = 0
            重床面積(i) = 0 : 重太陽Ｐ面積(i) = 0 : Heya(i) = 0 : Taiyo(i) = 0
        Next i
        ' A roof type other than 0 or 1 leaves Ritu at 0, so solar panels then add nothing to the
        ' wall-quantity area. The setting is a percentage, so 50 becomes 0.5.
        If YaneSyurui = 0 Then Ritu = TaiyoPanelRitu1 / 100 Else If YaneSyurui = 1 Then Ritu = TaiyoPanelRitu2 / 100
        ' Rows 0 to 100 and columns 0 to 9 of all three list tables are zeroed, so rows from an
        ' earlier, longer run cannot remain.
        For i = 0 To 100
            For j = 0 To 9
                YukaSyuturyokuData1(i, j) = 0
                YukaSyuturyokuData2(i, j) = 0
                YukaSyuturyokuData3(i, j) = 0
            Next j
        Next i

        For i = 1 To LineCount
            If CadData(i, 0) <> 2 And CadData(i, 0) <> 5 And CadData(i, 0) <> 10 And CadData(i, 0) <> 500 Then Continue For
            kai = Val(CadData(i, 8))
            ' Val gives 0 for a blank or non-numeric storey, so such rows are skipped along with
            ' storeys above 3.
            If kai < 1 Or kai > 3 Then Continue For

            ' YukaTen returns 0 for every row except the first of its shape's group. This way each
            ' shape is measured once, though it is drawn as several rows.
            n = YukaTen(i, px, py)
            If n < 3 Then Continue For

            '多角形の面積と図心（座標mm）
            A2 = 0 : Cx = 0 : Cy = 0
            ' A2 sums to twice the signed area. For the rectangle
            ' (0,0),(2000,0),(2000,1000),(0,1000) the c terms are 0, 2e6, 2e6 and 0, so A2 is 4e6.
            For j = 0 To n - 1
                k = (j + 1) Mod n
                c = px(j) * py(k) - px(k) * py(j)
                A2 = A2 + c
                Cx = Cx + (px(j) + px(k)) * c
                Cy = Cy + (py(j) + py(k)) * c
            Next j
            ' Collinear or repeated points give A2 = 0. Skipping them avoids dividing by zero in
            ' the centroid.
            If A2 = 0 Then Continue For
            X1 = px(0) : X2 = px(0) : Y1 = py(0) : Y2 = py(0)
            For j = 1 To n - 1
                X1 = Math.Min(X1, px(j)) : X2 = Math.Max(X2, px(j))
                Y1 = Math.Min(Y1, py(j)) : Y2 = Math.Max(Y2, py(j))
            Next j
            ' Dividing by the signed A2 gives the right centroid for clockwise and anticlockwise
            ' vertex order alike. The rectangle above gives Cx = 12e9 / 12e6 = 1000.
            Cx = Cx / (3 * A2) : Cy = Cy / (3 * A2)
            ' Square millimetres become square metres, truncated to four decimals. 1,234,567 mm²
            ' gives 12345.67, truncated to 12345, which becomes 1.2345 m².
            Menseki = Fix(Math.Abs(A2) / 2 / 100) / 10000     '㎡ 小数４桁
            Sanyu = False

            If CadData(i, 0) = 10 Then
                If Val(CadData(i, 15)) = 1 Then
                    Nama = "太陽光Ｐ"
                    ' Only the panel share scaled by Ritu goes to Taiyo. 重太陽Ｐ面積 receives the full
                    ' area.
                    Taiyo(kai) = Taiyo(kai) + Fix(Math.Abs(A2) / 2 * Ritu / 100) / 10000
                    重太陽Ｐ面積(kai) = 重太陽Ｐ面積(kai) + Menseki
                Else
                    '小屋裏物置：水平投影面積と高さ
                    Nama = "小屋裏物置"
                    Koyaura(kai) = Koyaura(kai) + Menseki
                    ' Each attic area is weighted by height / 2.1. For example, 3 m² at height 1.4
                    ' gives 2 m².
                    KoyauraH(kai) = KoyauraH(kai) + Menseki * Val(CadData(i, 5)) / 2.1
                    If MaxKoyaTakasa(kai) < Val(CadData(i, 5)) Then MaxKoyaTakasa(kai) = Val(CadData(i, 5))
                End If
            Else
                ' Appending "" turns a Nothing cell into an empty string before the name tests.
                Nama = CadData(i, 5) & ""
                Select Case Nama
                    Case "Bal"
                        SumBalMenseki(kai) = SumBalMenseki(kai) + Menseki
                    Case "OH", "oh", "Oh", "ＯＨ", "ｏｈ", "Ｏｈ"
                        SumOHMenseki(kai) = SumOHMenseki(kai) + Menseki
                    Case "ポーチ", "ﾎﾟｰﾁ"
                        SumPochMenseki(kai) = SumPochMenseki(kai) + Menseki
                    Case "吹抜"
                        SumHukiMenseki(kai) = SumHukiMenseki(kai) + Menseki
                    Case Else
                        ' Only names outside the listed balcony, OH, porch and void cases count as
                        ' rooms. They feed Heya and the building extent.
                        Heya(kai) = Heya(kai) + Menseki
                        '建物の範囲（四分割法・偏心率用）
                        If Hani(kai) = False Then
                            MaxWidthX1(kai) = X1 : MaxWidthX2(kai) = X2 : MaxWidthY1(kai) = Y1 : MaxWidthY2(kai) = Y2
                            Hani(kai) = True
                        End If
                        MaxWidthX1(kai) = Math.Min(MaxWidthX1(kai), X1) : MaxWidthX2(kai) = Math.Max(MaxWidthX2(kai), X2)
                        MaxWidthY1(kai) = Math.Min(MaxWidthY1(kai), Y1) : MaxWidthY2(kai) = Math.Max(MaxWidthY2(kai), Y2)
                End Select
                ' 重床面積 counts every type 2, 5 and 500 floor except "Bal", so OH, porch and void
                ' areas are included.
                If Nama <> "Bal" Then 重床面積(kai) = 重床面積(kai) + Menseki
                If Val(CadData(i, 15)) = 2 Then SumKoryoMenseki(kai) = SumKoryoMenseki(kai) + Menseki
                ' Attribute-2 floors always add to SumKoryoMenseki. With YukamensekiKoryoChk set,
                ' they also join the main area and centroid totals.
                If Val(CadData(i, 15)) = 2 And YukamensekiKoryoChk = False Then
                    SumYukaMensekiDSub(kai) = SumYukaMensekiDSub(kai) + Menseki
                    ' Moments are kept in m²·m (centroid mm / 1000). Multiplying by 1000 when the
                    ' centroid is formed returns it in millimetres.
                    SumNXDSub(kai) = SumNXDSub(kai) + Menseki * Cx / 1000
                    SumNYDSub(kai) = SumNYDSub(kai) + Menseki * Cy / 1000
                Else
                    SumYukaMenseki(kai) = SumYukaMenseki(kai) + Menseki
                    SumNX(kai) = SumNX(kai) + Menseki * Cx / 1000
                    SumNY(kai) = SumNY(kai) + Menseki * Cy / 1000
                End If
                '下階の重心算定に加える床（属性0）
                If Val(CadData(i, 15)) = 0 Then
                    Sanyu = True
                    SumYukaMensekiSub(kai) = SumYukaMensekiSub(kai) + Menseki
                    SumNXSub(kai) = SumNXSub(kai) + Menseki * Cx / 1000
                    SumNYSub(kai) = SumNYSub(kai) + Menseki * Cy / 1000
                End If
            End If

            '床面積一覧（0:幅 1:奥行/三角形・多角形の頂点 2:重心X 3:重心Y 4:面積 5:種類 6:面積×X 7:面積×Y 8:室名 9:集計区分）
            If YukaMaisu(kai) >= 100 Then Continue For
            ' Row 0 of each list table stays empty and rows start at 1. Shapes past the 100th on a
            ' storey still count in the totals but are not listed.
            YukaMaisu(kai) = YukaMaisu(kai) + 1
            Dim Gyo(9) As Object
            ' Triangles and polygons list their vertices in metres as text with width 0. The other
            ' types list bounding-box width and depth in millimetres.
            If CadData(i, 0) = 5 Or CadData(i, 0) = 500 Then
                Gyo(0) = 0 : Gyo(1) = ""
                For j = 0 To n - 1
                    Gyo(1) = Gyo(1) & "(" & px(j) / 1000 & "," & py(j) / 1000 & ")"
                Next j
            Else
                Gyo(0) = X2 - X1
                Gyo(1) = Y2 - Y1
            End If
            Gyo(2) = Fix(Cx) : Gyo(3) = Fix(Cy) : Gyo(4) = Menseki : Gyo(5) = CadData(i, 0)
            Gyo(6) = Fix(Menseki * Cx) / 1000 : Gyo(7) = Fix(Menseki * Cy) / 1000
            Gyo(8) = Nama
            '9: 2=下階の重心算定に加える, 1=加えない
            If Sanyu Then Gyo(9) = 2 Else Gyo(9) = 1
            For j = 0 To 9
                Select Case kai
                    Case 1 : YukaSyuturyokuData1(YukaMaisu(1), j) = Gyo(j)
                    Case 2 : YukaSyuturyokuData2(YukaMaisu(2), j) = Gyo(j)
                    Case 3 : YukaSyuturyokuData3(YukaMaisu(3), j) = Gyo(j)
                End Select
            Next j
        Next i

        ' Each storey is finished only after every row has been accumulated, because the attic
        ' rule needs the storey's full room area.
        For kai = 1 To 3
            重ＢＡＬ面積(kai) = SumBalMenseki(kai) : 重小屋裏面積(kai) = Koyaura(kai)
            '小屋裏物置：その階の床面積の1/8を超える場合、高さ/2.1を乗じた面積を加える（平12建告1351号）
            If Koyaura(kai) > Heya(kai) / 8 Then
                KoyauraMenseki(kai) = Fix(KoyauraH(kai) * 100) / 100
            End If

            ' A storey with no floor area keeps whatever JusinX and JusinY held before.
            If SumYukaMenseki(kai) > 0 Then
                JusinX(kai) = Fix(SumNX(kai) * 1000 / SumYukaMenseki(kai))
                JusinY(kai) = Fix(SumNY(kai) * 1000 / SumYukaMenseki(kai))
            End If
            '小屋裏物置等（重心には入らないので YukaMensekiSantei2 が KoyauraSakujoMenseki を差し引く）
            SumKoyauraMenseki(kai) = KoyauraMenseki(kai) + Taiyo(kai)
            KoyauraSakujoMenseki(kai) = SumKoyauraMenseki(kai)
            SumYukaMenseki(kai) = SumYukaMenseki(kai) + SumKoyauraMenseki(kai)
            SumYukaMensekiB(kai) = SumYukaMenseki(kai)
            '考慮無置換面積：上の階の考慮無床面積 ×（1－上の階の係数／この階の係数）
            If YukamensekiKoryoChk = True And kai < 3 Then
                ' Storey 3 has none above it. For example, 10 m² upstairs with factors 0.15 above
                ' and 0.3 here gives 10 × (1 − 0.5) = 5 m².
                If SumKoryoMenseki(kai + 1) > 0 Then SumKoryoHoseiMenseki(kai) = SumKoryoMenseki(kai + 1) * (1 - JisinRyoku(kai + 1) / JisinRyoku(kai))
            End If

            '地震時必要壁量 = 床面積 × 係数(cm/㎡)、風圧時必要壁量 = 見付面積 × 係数(cm/㎡)
            If TyokuYukaMensekiChk = True Then
                Sumi = TyokuYukaMenseki(kai)
            Else
                Sumi = SumYukaMenseki(kai)
            End If
            ' Adding 0.9 after scaling by 100 rounds up unless the extra is under a tenth of a
            ' hundredth. For example, 14.535786 becomes 1454.4786, truncated to 1454, so 14.54.
            JisinjiKabeRyo(kai) = Fix(Sumi * JisinRyoku(kai) * 100 + 0.9) / 100
            If Radio簡易計算.Checked = True Then
                HuatujiKabeRyoX(kai) = Fix(KaniMitukeMensekiX(kai) * Val(HuatuRyoku) * 100) / 100
                HuatujiKabeRyoY(kai) = Fix(KaniMitukeMensekiY(kai) * Val(HuatuRyoku) * 100) / 100
            Else
                HuatujiKabeRyoX(kai) = Fix(MitukeMensekiX(kai) * Val(HuatuRyoku) * 100) / 100
                HuatujiKabeRyoY(kai) = Fix(MitukeMensekiY(kai) * Val(HuatuRyoku) * 100) / 100
            End If
        Next kai

        '重心：上の階の床を含めて求め直す（２階建・３階建）
        YukaMensekiSantei2()
        '性能表示の地震時・風圧時壁量（KabeRyoSantei の KabeRyoCheck が必要壁量とする）
        Seino_YukaMensekiSantei()

        ' The flag is set only after both follow-up calculations have returned.
        YukaMensekiSanteiCHK = True
    End Sub

    ''' <summary>
    ''' 行 i が床図形（種類・番号・階が同じ行の組）の最初の行なら、その頂点を周の順に px, py に入れて数を返す。
    ''' 最初の行でなければ 0。辺は終点から次の辺へつないでたどる（２点入力の四角床の辺は左・右・下・上の順で書かれる）。
    ''' </summary>
    Private Function YukaTen(ByVal i As Integer, ByVal px() As Double, ByVal py() As Double) As Integer
        Dim j, k, n As Integer
        ' Each call gets a fresh array of LineCount + 1 flags. Edges already joined into the chain
        ' are never reused.
        Dim Tukatta(LineCount) As Boolean
        ' Rows match when they share type, column 9 number and storey.
        For j = 1 To i - 1
            If CadData(j, 0) = CadData(i, 0) And CadData(j, 9) = CadData(i, 9) And CadData(j, 8) = CadData(i, 8) Then Return 0
        Next j
        px(0) = Val(CadData(i, 1)) : py(0) = Val(CadData(i, 2)) : px(1) = Val(CadData(i, 3)) : py(1) = Val(CadData(i, 4))
        n = 1 : j = i + 1
        ' Stopping at n = 20 keeps writes within px(20) and py(20).
        Do While j <= LineCount And n < 20
            If Tukatta(j) = False And CadData(j, 0) = CadData(i, 0) And CadData(j, 9) = CadData(i, 9) And CadData(j, 8) = CadData(i, 8) Then
                ' k = 0 matches the row's start to the current end vertex and k = 2 matches its
                ' end. Edges drawn in either direction therefore join.
                For k = 0 To 2 Step 2
                    If Val(CadData(j, 1 + k)) = px(n) And Val(CadData(j, 2 + k)) = py(n) Then
                        Tukatta(j) = True
                        ' The closing vertex is not stored again, so four edges of a rectangle
                        ' return 4.
                        If Val(CadData(j, 3 - k)) = px(0) And Val(CadData(j, 4 - k)) = py(0) Then Return n + 1
                        n = n + 1 : px(n) = Val(CadData(j, 3 - k)) : py(n) = Val(CadData(j, 4 - k))
                        ' Setting j to i restarts the scan just after row i, because the next edge
                        ' may lie earlier in the data.
                        j = i
                        Exit For
                    End If
                Next k
            End If
            j = j + 1
        Loop
        ' A chain that never closes returns the vertices found so far. The shoelace loop still
        ' joins the last vertex to the first.
        Return n + 1
    End Function

End Class
