' Writes the required-wall-quantity part of a calculation sheet as DXF text and line entities to
' the open file fileNO, moving down the page by lowering the shared Y position dInjiTop. Each text
' item is a run of 10/20/40/1 group codes placed between DXF_Hakidasi1 and DXF_Hakidasi2 calls.
' Every row after the title first lowers dInjiTop by dKaigyo2, calls DXF_Hakidasi3, then lowers it
' by dKaigyo1 before its text. Rows hold a label at dInjiLeft+500, then an X-direction cell and a
' Y-direction cell, with values read from arrays indexed by MM. After the last row, two vertical
' lines run from the header row's Y, kept in dInjiWW2, down to the final dInjiTop.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '********************************************************************************
    '           壁量計算書
    '********************************************************************************
    Private Sub KabeRyoKeisansyoDXF1()

        Dim tmp As String = ""

        dInjiTop = dInjiTop - 400  '最初に２つ加算した記入位置を計算書出力位置に戻す

        dInjiWW1 = (dInjiTop)
        Call DXF_Hakidasi3()
        ' The title's baseline sits dKaigyo1 below the position saved in dInjiWW1, and every later
        ' row repeats this drop after its own dKaigyo2 gap.
        dInjiTop = dInjiTop - dKaigyo1
        Call DXF_Hakidasi1()

        tmp = "必要壁量計算"
        ' In DXF, group code 10 is the text's X insertion point, 20 its Y, 40 its height and 1 the
        ' string, and each code line must be followed directly by its value line.
        PrintLine(fileNO, " 10") '文字ポジション
        If DxfCADType = 1 Then '
            ' Centres the title in an 18000-wide band: with Len 6 and dMojiH 250 the estimated
            ' width is 1500, so X = dInjiLeft + (18000 - 1500) / 2 = dInjiLeft + 8250.
            PrintLine(fileNO, dInjiLeft + (18000 - (Len(tmp) * dMojiH)) / 2) '文字ポジション
        Else
            ' For every other CAD type the width estimate is also multiplied by dMojiP, so the
            ' same string starts further left when dMojiP is above 1.
            PrintLine(fileNO, dInjiLeft + (18000 - (Len(tmp) * dMojiH * dMojiP)) / 2) '文字ポジション
        End If
        PrintLine(fileNO, " 20") '文字ポジション
        PrintLine(fileNO, dInjiTop) '文字ポジション
        PrintLine(fileNO, " 40") '文字高さ
        PrintLine(fileNO, dMojiH) '文字高さ
        PrintLine(fileNO, "  1") '入力内容
        PrintLine(fileNO, tmp) '入力内容
        Call DXF_Hakidasi2()
        ''----------------------------------------------------
        dInjiTop = dInjiTop - dKaigyo2
        ' Taken before the dKaigyo1 drop, so the vertical lines drawn at the end start at the top
        ' of the header row, not at its text baseline.
        dInjiWW2 = (dInjiTop)
        Call DXF_Hakidasi3()
        dInjiTop = dInjiTop - dKaigyo1
        Call DXF_Hakidasi1()

        tmp = "Ｘ方向"
        PrintLine(fileNO, " 10") '文字ポジション
        If DxfCADType = 1 Then '
            ' Centres on dInjiLeft+7500: with Len 3 and dMojiH 250 the half width is 375, giving
            ' dInjiLeft + 7125.
            PrintLine(fileNO, dInjiLeft + 7500 - (Len(tmp) * dMojiH) / 2) '文字ポジション
        Else
            PrintLine(fileNO, dInjiLeft + 7500 - (Len(tmp) * dMojiH * dMojiP) / 2) '文字ポジション
        End If
        PrintLine(fileNO, " 20") '文字ポジション
        PrintLine(fileNO, dInjiTop) '文字ポジション
        PrintLine(fileNO, " 40") '文字高さ
        PrintLine(fileNO, dMojiH) '文字高さ
        PrintLine(fileNO, "  1") '入力内容
        PrintLine(fileNO, tmp) '入力内容
        Call DXF_Hakidasi2()

        ' The Y heading shares the X heading's baseline because dInjiTop is not changed between
        ' them.
        Call DXF_Hakidasi1()

        tmp = "Ｙ方向"
        PrintLine(fileNO, " 10") '文字ポジション
        If DxfCADType = 1 Then '
            ' Centred on dInjiLeft+14500 with the same half-width rule as the X heading.
            PrintLine(fileNO, dInjiLeft + 14500 - (Len(tmp) * dMojiH) / 2) '文字ポジション
        Else
            PrintLine(fileNO, dInjiLeft + 14500 - (Len(tmp) * dMojiH * dMojiP) / 2) '文字ポジション
        End If
        PrintLine(fileNO, " 20") '文字ポジション
        PrintLine(fileNO, dInjiTop) '文字ポジション
        PrintLine(fileNO, " 40") '文字高さ
        PrintLine(fileNO, dMojiH) '文字高さ
        PrintLine(fileNO, "  1") '入力内容
        PrintLine(fileNO, tmp) '入力内容
        Call DXF_Hakidasi2()

        dInjiTop = dInjiTop - dKaigyo2
        Call DXF_Hakidasi3()
        dInjiTop = dInjiTop - dKaigyo1
        Call DXF_Hakidasi1()

        tmp = "壁見付面積(㎡)"
        PrintLine(fileNO, " 10") '文字ポジション
        ' Row labels are left-aligned at a fixed offset, so no width estimate is needed.
        PrintLine(fileNO, dInjiLeft + 500) '文字ポジション
        PrintLine(fileNO, " 20") '文字ポジション
        PrintLine(fileNO, dInjiTop) '文字ポジション
        PrintLine(fileNO, " 40") '文字高さ
        PrintLine(fileNO, dMojiH) '文字高さ
        PrintLine(fileNO, "  1") '入力内容
        PrintLine(fileNO, tmp) '入力内容
        Call DXF_Hakidasi2()

        ' The simplified-calculation radio button picks the area arrays, and the same test recurs
        ' in the wind rows, so the area row and the wind formulas always show the same areas.
        If Radio簡易計算.Checked = True Then
            tmp = Format(KaniMitukeMensekiX(MM), "0.00")
        Else
            tmp = Format(MitukeMensekiX(MM), "0.00")
        End If
        Call DXF_Hakidasi1()

        ' Right-aligns numbers by left-padding to 9 characters: 123.45 formats as "123.45" (6
        ' characters) and gains 3 spaces, while longer strings are left untruncated.
        If Len(tmp) < 9 Then tmp = Space(9 - Len(tmp)) + tmp

        PrintLine(fileNO, " 10") '文字ポジション
        PrintLine(fileNO, dInjiLeft + 8700) '文字ポジション
        PrintLine(fileNO, " 20") '文字ポジション
        PrintLine(fileNO, dInjiTop) '文字ポジション
        PrintLine(fileNO, " 40") '文字高さ
        PrintLine(fileNO, dMojiH) '文字高さ
        PrintLine(fileNO, "  1") '入力内容
        PrintLine(fileNO, tmp) '入力内容
        Call DXF_Hakidasi2()

        If Radio簡易計算.Checked = True Then
            tmp = Format(KaniMitukeMensekiY(MM), "0.00")
        Else
            tmp = Format(MitukeMensekiY(MM), "0.00")
        End If
        Call DXF_Hakidasi1()

        If Len(tmp) < 9 Then tmp = Space(9 - Len(tmp)) + tmp

        PrintLine(fileNO, " 10") '文字ポジション
        PrintLine(fileNO, dInjiLeft + 15700) '文字ポジション
        PrintLine(fileNO, " 20") '文字ポジション
        PrintLine(fileNO, dInjiTop) '文字ポジション
        PrintLine(fileNO, " 40") '文字高さ
        PrintLine(fileNO, dMojiH) '文字高さ
        PrintLine(fileNO, "  1") '入力内容
        PrintLine(fileNO, tmp) '入力内容
        Call DXF_Hakidasi2()
        '-----------------------------------------------
        dInjiTop = dInjiTop - dKaigyo2
        Call DXF_Hakidasi3()
        dInjiTop = dInjiTop - dKaigyo1
        Call DXF_Hakidasi1()

        tmp = "風圧時必要壁量(㎝)"
        PrintLine(fileNO, " 10") '文字ポジション
        PrintLine(fileNO, dInjiLeft + 500) '文字ポジション
        PrintLine(fileNO, " 20") '文字ポジション
        PrintLine(fileNO, dInjiTop) '文字ポジション
        PrintLine(fileNO, " 40") '文字高さ
        PrintLine(fileNO, dMojiH) '文字高さ
        PrintLine(fileNO, "  1") '入力内容
        PrintLine(fileNO, tmp) '入力内容
        Call DXF_Hakidasi2()

        If Radio簡易計算.Checked = True Then
            tmp = Format(KaniMitukeMensekiX(MM), "0.00")
        Else
            tmp = Format(MitukeMensekiX(MM), "0.00")
        End If
        ' The area is padded to 6 characters before the multiplier is appended: 45.5 gives " 45.50
        ' X 0.50 =" when HuatuRyoku is "0.5".
        If Len(tmp) < 6 Then
            ' Val reads only the leading numeric part of HuatuRyoku, so text that does not start
            ' with a number prints as 0.00.
            tmp = Space(6 - Len(tmp)) + tmp + " X " + Format(Val(HuatuRyoku), "0.00") + " ="
        Else
            tmp = tmp + " X " + Format(Val(HuatuRyoku), "0.00") + " ="
        End If
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10") '文字ポジション
        PrintLine(fileNO, dInjiLeft + 4500) '文字ポジション
        PrintLine(fileNO, " 20") '文字ポジション
        PrintLine(fileNO, dInjiTop) '文字ポジション
        PrintLine(fileNO, " 40") '文字高さ
        PrintLine(fileNO, dMojiH) '文字高さ
        PrintLine(fileNO, "  1") '入力内容
        PrintLine(fileNO, tmp) '入力内容
        Call DXF_Hakidasi2()


        ' The product printed after the formula is read from HuatujiKabeRyoX(MM); this method does
        ' not multiply the two shown factors itself.
        tmp = Format(HuatujiKabeRyoX(MM), "0.00")
        If Len(tmp) < 9 Then tmp = Space(9 - Len(tmp)) + tmp
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10") '文字ポジション
        PrintLine(fileNO, dInjiLeft + 8700) '文字ポジション
        PrintLine(fileNO, " 20") '文字ポジション
        PrintLine(fileNO, dInjiTop) '文字ポジション
        PrintLine(fileNO, " 40") '文字高さ
        PrintLine(fileNO, dMojiH) '文字高さ
        PrintLine(fileNO, "  1") '入力内容
        PrintLine(fileNO, tmp) '入力内容
        Call DXF_Hakidasi2()
        '--------------------------------------------
        If Radio簡易計算.Checked = True Then
            tmp = Format(KaniMitukeMensekiY(MM), "0.00")
        Else
            tmp = Format(MitukeMensekiY(MM), "0.00")
        End If
        If Len(tmp) < 6 Then
            tmp = Space(6 - Len(tmp)) + tmp + " X " + Format(Val(HuatuRyoku), "0.00") + " ="
        Else
            tmp = tmp + " X " + Format(Val(HuatuRyoku), "0.00") + " ="
        End If
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10") '文字ポジション
        ' The Y formula starts at 11600, just right of the vertical line drawn at 11100, which
        ' mirrors the X formula at 4500 beside the line at 4000.
        PrintLine(fileNO, dInjiLeft + 11600) '文字ポジション
        PrintLine(fileNO, " 20") '文字ポジション
        PrintLine(fileNO, dInjiTop) '文字ポジション
        PrintLine(fileNO, " 40") '文字高さ
        PrintLine(fileNO, dMojiH) '文字高さ
        PrintLine(fileNO, "  1") '入力内容
        PrintLine(fileNO, tmp) '入力内容
        Call DXF_Hakidasi2()
        '-----------------------------------------------------------------
        tmp = Format(HuatujiKabeRyoY(MM), "0.00")
        If Len(tmp) < 9 Then tmp = Space(9 - Len(tmp)) + tmp
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10") '文字ポジション
        PrintLine(fileNO, dInjiLeft + 15700) '文字ポジション
        PrintLine(fileNO, " 20") '文字ポジション
        PrintLine(fileNO, dInjiTop) '文字ポジション
        PrintLine(fileNO, " 40") '文字高さ
        PrintLine(fileNO, dMojiH) '文字高さ
        PrintLine(fileNO, "  1") '入力内容
        PrintLine(fileNO, tmp) '入力内容
        Call DXF_Hakidasi2()
        '----------------------------------------------------
        dInjiTop = dInjiTop - dKaigyo2
        Call DXF_Hakidasi3()
        dInjiTop = dInjiTop - dKaigyo1
        Call DXF_Hakidasi1()

        tmp = "地震時必要壁量(㎝)"
        PrintLine(fileNO, " 10") '文字ポジション
        PrintLine(fileNO, dInjiLeft + 500) '文字ポジション
        PrintLine(fileNO, " 20") '文字ポジション
        PrintLine(fileNO, dInjiTop) '文字ポジション
        PrintLine(fileNO, " 40") '文字高さ
        PrintLine(fileNO, dMojiH) '文字高さ
        PrintLine(fileNO, "  1") '入力内容
        PrintLine(fileNO, tmp) '入力内容
        Call DXF_Hakidasi2()

        ' The floor-area source is chosen once per formula, but both X and Y use the same area and
        ' the same JisinRyoku(MM), so the two earthquake formulas are identical.
        If TyokuYukaMensekiChk = True Then
            tmp = Format(TyokuYukaMenseki(MM), "0.00")
        Else
            tmp = Format(SumYukaMenseki(MM), "0.00")
        End If
        If Len(tmp) < 6 Then
            tmp = Space(6 - Len(tmp)) + tmp + " X " + Format(JisinRyoku(MM), "0.00") + " ="
        Else
            tmp = tmp + " X " + Format(JisinRyoku(MM), "0.00") + " ="
        End If
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10") '文字ポジション
        PrintLine(fileNO, dInjiLeft + 4500) '文字ポジション
        PrintLine(fileNO, " 20") '文字ポジション
        PrintLine(fileNO, dInjiTop) '文字ポジション
        PrintLine(fileNO, " 40") '文字高さ
        PrintLine(fileNO, dMojiH) '文字高さ
        PrintLine(fileNO, "  1") '入力内容
        PrintLine(fileNO, tmp) '入力内容
        Call DXF_Hakidasi2()

        ' Earthquake demand comes from the single array JisinjiKabeRyo, so the same value is
        ' printed in both the X cell and the Y cell.
        tmp = Format(JisinjiKabeRyo(MM), "0.00")
        If Len(tmp) < 9 Then tmp = Space(9 - Len(tmp)) + tmp
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10") '文字ポジション
        PrintLine(fileNO, dInjiLeft + 8700) '文字ポジション
        PrintLine(fileNO, " 20") '文字ポジション
        PrintLine(fileNO, dInjiTop) '文字ポジション
        PrintLine(fileNO, " 40") '文字高さ
        PrintLine(fileNO, dMojiH) '文字高さ
        PrintLine(fileNO, "  1") '入力内容
        PrintLine(fileNO, tmp) '入力内容
        Call DXF_Hakidasi2()
        '--------------------------------------------
        If TyokuYukaMensekiChk = True Then
            tmp = Format(TyokuYukaMenseki(MM), "0.00")
        Else
            tmp = Format(SumYukaMenseki(MM), "0.00")
        End If
        If Len(tmp) < 6 Then
            tmp = Space(6 - Len(tmp)) + tmp + " X " + Format(JisinRyoku(MM), "0.00") + " ="
        Else
            tmp = tmp + " X " + Format(JisinRyoku(MM), "0.00") + " ="
        End If

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10") '文字ポジション
        PrintLine(fileNO, dInjiLeft + 11600) '文字ポジション
        PrintLine(fileNO, " 20") '文字ポジション
        PrintLine(fileNO, dInjiTop) '文字ポジション
        PrintLine(fileNO, " 40") '文字高さ
        PrintLine(fileNO, dMojiH) '文字高さ
        PrintLine(fileNO, "  1") '入力内容
        PrintLine(fileNO, tmp) '入力内容
        Call DXF_Hakidasi2()
        '-----------------------------------------------------------------
        tmp = Format(JisinjiKabeRyo(MM), "0.00")
        If Len(tmp) < 9 Then tmp = Space(9 - Len(tmp)) + tmp
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10") '文字ポジション
        PrintLine(fileNO, dInjiLeft + 15700) '文字ポジション
        PrintLine(fileNO, " 20") '文字ポジション
        PrintLine(fileNO, dInjiTop) '文字ポジション
        PrintLine(fileNO, " 40") '文字高さ
        PrintLine(fileNO, dMojiH) '文字高さ
        PrintLine(fileNO, "  1") '入力内容
        PrintLine(fileNO, tmp) '入力内容
        Call DXF_Hakidasi2()
        '----------------------------------------------------
        dInjiTop = dInjiTop - dKaigyo2
        Call DXF_Hakidasi3()
        dInjiTop = dInjiTop - dKaigyo1
        Call DXF_Hakidasi1()

        tmp = "設計必要壁量(㎝)"
        PrintLine(fileNO, " 10") '文字ポジション
        PrintLine(fileNO, dInjiLeft + 500) '文字ポジション
        PrintLine(fileNO, " 20") '文字ポジション
        PrintLine(fileNO, dInjiTop) '文字ポジション
        PrintLine(fileNO, " 40") '文字高さ
        PrintLine(fileNO, dMojiH) '文字高さ
        PrintLine(fileNO, "  1") '入力内容
        PrintLine(fileNO, tmp) '入力内容
        Call DXF_Hakidasi2()

        ' Design demand is the only result row besides the wind row with separate X and Y arrays.
        tmp = Format(HituyoKabeRyoX(MM), "0.00")
        If Len(tmp) < 9 Then tmp = Space(9 - Len(tmp)) + tmp
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10") '文字ポジション
        PrintLine(fileNO, dInjiLeft + 8700) '文字ポジション
        PrintLine(fileNO, " 20") '文字ポジション
        PrintLine(fileNO, dInjiTop) '文字ポジション
        PrintLine(fileNO, " 40") '文字高さ
        PrintLine(fileNO, dMojiH) '文字高さ
        PrintLine(fileNO, "  1") '入力内容
        PrintLine(fileNO, tmp) '入力内容
        Call DXF_Hakidasi2()

        tmp = Format(HituyoKabeRyoY(MM), "0.00")
        If Len(tmp) < 9 Then tmp = Space(9 - Len(tmp)) + tmp
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10") '文字ポジション
        PrintLine(fileNO, dInjiLeft + 15700) '文字ポジション
        PrintLine(fileNO, " 20") '文字ポジション
        PrintLine(fileNO, dInjiTop) '文字ポジション
        PrintLine(fileNO, " 40") '文字高さ
        PrintLine(fileNO, dMojiH) '文字高さ
        PrintLine(fileNO, "  1") '入力内容
        PrintLine(fileNO, tmp) '入力内容
        Call DXF_Hakidasi2()

        ' This last drop sets the bottom end of both vertical lines, so it must stay before the
        ' LINE entities that read dInjiTop.
        dInjiTop = dInjiTop - dKaigyo2
        ' The first LINE name is written right after this call with no 0 group code of its own
        ' here, unlike the second LINE, which is preceded by one.
        Call DXF_Hakidasi4()

        ' In DXF, group code 8 gives the layer ("11"), 6 the linetype and 62 the colour number.
        PrintLine(fileNO, "LINE") '図形名 
        PrintLine(fileNO, "  8") '文字レイヤー名
        PrintLine(fileNO, "11") '文字レイヤー名            
        PrintLine(fileNO, "  6") '線種
        PrintLine(fileNO, "CONTINUOUS") '線種
        PrintLine(fileNO, " 62") '文字色
        PrintLine(fileNO, "     5") '文字色

        ' Codes 10/20 are the start point and 11/21 the end point; equal X values make a vertical
        ' line from dInjiWW2 down to dInjiTop, separating the labels from the X formulas at 4500.
        PrintLine(fileNO, " 10") '開始点Ｘ座標
        PrintLine(fileNO, dInjiLeft + 4000) '

        PrintLine(fileNO, " 20") '始
        PrintLine(fileNO, dInjiWW2) '終
        PrintLine(fileNO, " 11") '開始点Ｘ座標
        PrintLine(fileNO, dInjiLeft + 4000) '

        PrintLine(fileNO, " 21") '始
        PrintLine(fileNO, dInjiTop) '終

        ' A 0 group code ends the first LINE entity and must precede the next entity name.
        PrintLine(fileNO, "  0") '図形名 
        PrintLine(fileNO, "LINE") '図形名 
        PrintLine(fileNO, "  8") '文字レイヤー名
        PrintLine(fileNO, "11") '文字レイヤー名            
        PrintLine(fileNO, "  6") '線種
        PrintLine(fileNO, "CONTINUOUS") '線種
        PrintLine(fileNO, " 62") '文字色
        PrintLine(fileNO, "     5") '文字色

        PrintLine(fileNO, " 10") '開始点Ｘ座標
        ' The second line at 11100 lies between the X result column at 8700 and the Y formulas at
        ' 11600.
        PrintLine(fileNO, dInjiLeft + 11100) '

        PrintLine(fileNO, " 20") '始
        PrintLine(fileNO, dInjiWW2) '終
        PrintLine(fileNO, " 11") '開始点Ｘ座標
        PrintLine(fileNO, dInjiLeft + 11100) '

        PrintLine(fileNO, " 21") '始
        PrintLine(fileNO, dInjiTop) '終

        ' The section ends with a 0 group code, so the next value written to fileNO must be an
        ' entity or section name.
        PrintLine(fileNO, "  0") '図形名 
    End Sub


End Class
