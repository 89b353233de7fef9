' Writes one storey's eccentricity-ratio check sheet into the already open file fileNO as DXF TEXT
' and LINE entities. The sheet has a title, a section heading, two columns headed X and Y, formula
' rows with computed values, and a final judgement table. Every text entity is wrapped by
' DXF_Hakidasi1 before and DXF_Hakidasi2 after it, DXF_Hakidasi3 sits between rows, and dInjiTop
' moves down by dKaigyo1 and dKaigyo2 as rows are added. Values come from the arrays JusinX/Y,
' GosinX/Y, HensinKyoriX/Y, SumKabeNejiriX/Y, DanryokuHankeiX/Y and HensinRituX/Y at index MM, and
' KyoyoHensinRitu is the limit behind the OK or NG verdict. The shared fields dInjiTop, dInjiWW1,
' dInjiWW2 and dInjiWW3 keep their changed values on return, so later drawing starts below this
' sheet.
Imports VB = Microsoft.VisualBasic

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every coordinate is built from dInjiLeft (left edge) and dInjiTop (current baseline, which
    ''' decreases down the sheet). The layout assumes a band 18000 units wide: headings are centred
    ''' with (18000 - width) / 2, and the X and Y columns are centred on 4500 and 13500. With
    ''' DxfCADType = 1, text width is estimated as character count times dMojiH; any other value
    ''' also multiplies by dMojiP.
    ''' </summary>
    Private Sub HensinPrintDXF()
        Dim tmpシ文字列 As String = ""
        Dim tmpシハネ_確認 As String = ""
        ' Any runtime error jumps to the label just before End Sub. The routine then returns
        ' without reporting, leaving the entities written so far in the file and dInjiTop wherever
        ' it had reached.
        On Error GoTo DXF_Err_Renamed

        ' Only MM values 1, 2 and 3 set a title (first, second or third floor eccentricity
        ' calculation). For any other value the title text stays empty, but the entity is still
        ' written.
        If MM = 1 Then
            tmpシ文字列 = "１階偏心率計算"
        End If
        If MM = 2 Then
            tmpシ文字列 = "２階偏心率計算"
        End If
        If MM = 3 Then
            tmpシ文字列 = "３階偏心率計算"
        End If

        Call DXF_Hakidasi1()
        ' DXF group codes: 10 and 20 give the insertion point, 40 the text height and 1 the text
        ' string.
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        If DxfCADType = 1 Then
            ' Type 1 places the title at a fixed offset, and the other branch centres it assuming
            ' a width of 2800 times dMojiP. For example, with dMojiP = 1 the x is dInjiLeft +
            ' (18000 - 2800) / 2 = dInjiLeft + 7600, the same as the fixed position.
            PrintLine(fileNO, dInjiLeft + 7600)             '@積算ｼｰﾄ改造に伴うU107 9/27
        Else
            PrintLine(fileNO, dInjiLeft + ((18000 - (2800 * dMojiP)) / 2))         'Ｚ形or E2DＡ自動調整
        End If

        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        ' The title uses its own fixed height of 400 rather than dMojiH, and sits 400 below the
        ' starting dInjiTop.
        PrintLine(fileNO, dInjiTop - 400)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, "400")
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()

        dInjiTop = dInjiTop - 600
        ' dInjiWW1 stores the Y at the top of the calculation block in a shared field, so the
        ' value outlives this call.
        dInjiWW1 = dInjiTop
        Call DXF_Hakidasi3()
        ' Row pattern: DXF_Hakidasi3 at the current Y, then the row's baseline dKaigyo1 below it,
        ' then a further drop of dKaigyo2 after the row before the next DXF_Hakidasi3.
        dInjiTop = dInjiTop - dKaigyo1


        Call DXF_Hakidasi1()
        tmpシ文字列 = "施行令８２条の３ 偏心率計算"
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        If DxfCADType = 1 Then
            ' Len counts each full-width or half-width character as one. The 14-character heading
            ' with dMojiH = 300 is 4200 wide, so x = dInjiLeft + (18000 - 4200) / 2 = dInjiLeft +
            ' 6900.
            PrintLine(fileNO, dInjiLeft + ((18000 - (Len(tmpシ文字列) * dMojiH)) / 2))         'Ｚ形or E2DＡ自動調整
        Else
            PrintLine(fileNO, dInjiLeft + ((18000 - (Len(tmpシ文字列) * dMojiH * dMojiP)) / 2))         'Ｚ形or E2DＡ自動調整
        End If
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()

        dInjiTop = dInjiTop - dKaigyo2
        ' dInjiWW2 keeps the Y just below the heading row. The first vertical LINE, written after
        ' the eccentric-distance rows, runs from here down, so this must be set before dInjiTop
        ' moves on.
        dInjiWW2 = dInjiTop
        Call DXF_Hakidasi3()
        dInjiTop = dInjiTop - dKaigyo1


        Call DXF_Hakidasi1()
        tmpシ文字列 = "Ｘ方向"
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        If DxfCADType = 1 Then                          'Ｚ形 or  E2DA自動
            ' Centred on 4500, the middle of the left half: "Ｘ方向" is 3 characters, so with dMojiH
            ' = 300 and type 1 the x is dInjiLeft + 4500 - 450 = dInjiLeft + 4050.
            PrintLine(fileNO, dInjiLeft + 4500 - ((Len(tmpシ文字列) * dMojiH) / 2))         'Ｚ形 or  E2DA自動
        Else                                    'CAD概算 A1,A2,A3,A3N自動
            PrintLine(fileNO, dInjiLeft + 4500 - ((Len(tmpシ文字列) * dMojiH * dMojiP) / 2))         'CAD概算 A1,A2,A3,A3N自動
        End If
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()

        Call DXF_Hakidasi1()
        tmpシ文字列 = "Ｙ方向"
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        If DxfCADType = 1 Then                          'Ｚ形 or  E2DA自動
            ' Same centring as the X heading, but on 13500, the middle of the right half.
            PrintLine(fileNO, dInjiLeft + 13500 - ((Len(tmpシ文字列) * dMojiH) / 2))
        Else                                    'CAD概算 A1,A2,A3,A3N自動
            PrintLine(fileNO, dInjiLeft + 13500 - ((Len(tmpシ文字列) * dMojiH * dMojiP) / 2))
        End If
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()

        dInjiTop = dInjiTop - dKaigyo2


        Call DXF_Hakidasi3()
        dInjiTop = dInjiTop - dKaigyo1


        ' Chooses which centroid formula is printed. The area form ∑(A·Y)/∑A is used when Kaidate
        ' is 0, when Kaidate is 1 with MM = 2, or when Kaidate is 2 with MM = 3; every other case
        ' prints the weight form ∑W·y/∑W. Only the label changes, and JusinY(MM) is printed either
        ' way.
        If Kaidate = 0 Or (Kaidate = 1 And MM = 2) Or (Kaidate = 2 And MM = 3) Then
            tmpシ文字列 = "重　　心　　Ｙg＝∑(Ａ･Ｙ)/∑Ａ"
        Else
            tmpシ文字列 = "重　　心　　Ｙg＝∑Ｗ･y/∑Ｗ"
        End If

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        ' Rows use a fixed grid: left label at +500 with its value at +7000, right label at +9600
        ' with its value at +16000, and the divider line at +9100 between them.
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()


        ' The value is divided by 1000 and labelled m. For example, JusinY = 12345 gives "12.345
        ' m", which is 8 characters, so the next step left-pads it with 2 spaces to 10 and the
        ' digits line up in the value column.
        tmpシ文字列 = Format(JusinY(MM) / 1000, "##0.000") & " m"
        If Len(tmpシ文字列) < 10 Then
            ' Format "##0.000" keeps at least one integer digit, so 500 prints as "0.500 m" and is
            ' padded to 10 characters like the others.
            tmpシ文字列 = Space(10 - Len(tmpシ文字列)) & tmpシ文字列
        End If

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 7000)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()

        ' The same Kaidate and MM rule as the Yg row picks the Xg formula text.
        If Kaidate = 0 Or (Kaidate = 1 And MM = 2) Or (Kaidate = 2 And MM = 3) Then
            tmpシ文字列 = "重　　心　　Ｘg＝∑(Ａ･Ｘ)/∑Ａ"
        Else
            tmpシ文字列 = "重　　心　　Ｘg＝∑Ｗ･x/∑Ｗ"
        End If

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 9600)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()

        tmpシ文字列 = Format(JusinX(MM) / 1000, "##0.000") & " m"
        If Len(tmpシ文字列) < 10 Then
            tmpシ文字列 = Space(10 - Len(tmpシ文字列)) & tmpシ文字列
        End If

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 16000)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()


        dInjiTop = dInjiTop - dKaigyo2

        Call DXF_Hakidasi3()
        dInjiTop = dInjiTop - dKaigyo1


        ' The stiffness-centre rows print GosinY and GosinX with the same metre formatting and
        ' 10-character padding as the centroid rows.
        tmpシ文字列 = "剛　　心　　Ｙs＝∑(Ｌx・Ｙ)/∑Ｌx"

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()


        tmpシ文字列 = Format(GosinY(MM) / 1000, "0.000") & " m"
        If Len(tmpシ文字列) < 10 Then
            tmpシ文字列 = Space(10 - Len(tmpシ文字列)) & tmpシ文字列
        End If

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 7000)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()



        tmpシ文字列 = "剛　　心　　Ｘs＝∑(Ｌy・Ｘ)/∑Ｌy"

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 9600)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()

        tmpシ文字列 = Format(GosinX(MM) / 1000, "0.000") & " m"
        If Len(tmpシ文字列) < 10 Then
            tmpシ文字列 = Space(10 - Len(tmpシ文字列)) & tmpシ文字列
        End If

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 16000)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()

        dInjiTop = dInjiTop - dKaigyo2

        Call DXF_Hakidasi3()
        dInjiTop = dInjiTop - dKaigyo1

        ' The left (X-direction) column prints HensinKyoriX beside the ey label, and the right
        ' column prints HensinKyoriY beside ex. Each array is therefore placed by its direction
        ' column, not by the symbol in the label.
        tmpシ文字列 = "偏心距離　　ｅｙ＝|Ｙg - Ｙs|"

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()

        tmpシ文字列 = Format(HensinKyoriX(MM) / 1000, "0.000") & " m"
        If Len(tmpシ文字列) < 10 Then
            tmpシ文字列 = Space(10 - Len(tmpシ文字列)) & tmpシ文字列
        End If

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 7000)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()


        tmpシ文字列 = "偏心距離　　ｅｘ＝|Ｘg - Ｘs|"

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 9600)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()

        tmpシ文字列 = Format(HensinKyoriY(MM) / 1000, "0.000") & " m"
        If Len(tmpシ文字列) < 10 Then
            tmpシ文字列 = Space(10 - Len(tmpシ文字列)) & tmpシ文字列
        End If

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 16000)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()


        dInjiTop = dInjiTop - dKaigyo2
        ' dInjiWW3 keeps the Y at the end of the eccentric-distance rows in a shared field.
        dInjiWW3 = dInjiTop
        Call DXF_Hakidasi3()

        ' Vertical divider on layer 11 with continuous linetype and colour 5, at x = dInjiLeft +
        ' 9100. It runs from dInjiWW2 (below the X/Y heading) to the current dInjiTop; group codes
        ' 11 and 21 give its end point.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     5")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 9100)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW2)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 9100)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        ' Group code 0 ends this entity's data; in DXF it is followed by the next entity's type
        ' name.
        PrintLine(fileNO, "  0")

        dInjiTop = dInjiTop - dKaigyo1

        ' The Kr formula is drawn in three parts: the main text here, a line of full-width
        ' underscores 300 above it, and two small "2" texts used as exponents.
        tmpシ文字列 = "ねじり剛性　Ｋr＝∑(Ｌx・Ｙ )＋∑(Ｌy・Ｘ )"

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()

        ' Mostly spaces with two "＿" marks, drawn 300 above the formula baseline so the marks sit
        ' over characters of that line.
        tmpシ文字列 = "　　　　　　　 　　 　 　＿  　　 　 　＿"

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop + 300)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()

        tmpシ文字列 = "2"

        ' Written directly instead of through DXF_Hakidasi1, so this text gets layer 12, colour 1
        ' and a fixed height of 150, raised 150 above the baseline. Its x offset depends on
        ' DxfCADType: 3900 for type 1, 3200 otherwise.
        PrintLine(fileNO, "TEXT")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "12")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then                                             'Ｚ形 or  E2DA自動
            PrintLine(fileNO, dInjiLeft + 3900)
        Else                                    'CAD概算 A1,A2,A3,A3N自動
            PrintLine(fileNO, dInjiLeft + 3200)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop + 150)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, 150)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, tmpシ文字列)       '途中文字列書き出し

        Call DXF_Hakidasi2()

        tmpシ文字列 = "2"
        PrintLine(fileNO, "TEXT")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "12")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        ' Second exponent: x offset 5700 for type 1, 4600 otherwise.
        If DxfCADType = 1 Then                                             'Ｚ形 or  E2DA自動
            PrintLine(fileNO, dInjiLeft + 5700)                       '4800 → 5700   '@積算ｼｰﾄ改造に伴うU107 9/27
        Else                                    'CAD概算 A1,A2,A3,A3N自動
            PrintLine(fileNO, dInjiLeft + 4600)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop + 150)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, 150)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, tmpシ文字列)       '途中文字列書き出し

        Call DXF_Hakidasi2()


        ' Kr is the sum of both directions' totals divided by 1,000,000, printed without a unit or
        ' padding. For example, 2,500,000,000 + 1,500,000,000 gives "4000.000". It is placed at
        ' +9000, not in the +7000/+16000 value columns.
        tmpシ文字列 = Format((SumKabeNejiriX(MM) + SumKabeNejiriY(MM)) / 1000000, "0.000")

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 9000)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()


        dInjiTop = dInjiTop - dKaigyo2
        ' dInjiWW2 is reset below the Kr row, so the second vertical divider covers only the
        ' radius and ratio rows, and the Kr row has no divider through it.
        dInjiWW2 = dInjiTop

        Call DXF_Hakidasi3()
        dInjiTop = dInjiTop - dKaigyo1

        ' The elastic-radius rows print DanryokuHankeiX and DanryokuHankeiY with the same /1000, "
        ' m" and 10-character padding as above.
        tmpシ文字列 = "弾力半径　　ｒex＝√(Ｋr/∑Ｌx)"

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()

        tmpシ文字列 = Format(DanryokuHankeiX(MM) / 1000, "0.000") & " m"
        If Len(tmpシ文字列) < 10 Then
            tmpシ文字列 = Space(10 - Len(tmpシ文字列)) & tmpシ文字列
        End If

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 7000)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()

        tmpシ文字列 = "弾力半径　　ｒey＝√(Ｋr/∑Ｌy)"

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 9600)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()

        tmpシ文字列 = Format(DanryokuHankeiY(MM) / 1000, "0.000") & " m"
        If Len(tmpシ文字列) < 10 Then
            tmpシ文字列 = Space(10 - Len(tmpシ文字列)) & tmpシ文字列
        End If

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 16000)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()


        dInjiTop = dInjiTop - dKaigyo2

        Call DXF_Hakidasi3()
        dInjiTop = dInjiTop - dKaigyo1


        tmpシ文字列 = "偏 心 率　　Ｒex＝ｅy/ｒex"

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()

        ' Rounds up to two decimals with Fix(x * 100 + 0.9) / 100. For x = 0.1234: 12.34 + 0.9 =
        ' 13.24, Fix gives 13, result 0.13. For x = 0.1205: 12.95 truncates to 12, result 0.12.
        ' Printed with "0.000", the third decimal is always 0, and the text is padded to 8
        ' characters.
        tmpシ文字列 = Format(Fix(HensinRituX(MM) * 100 + 0.9) / 100, "0.000")
        If Len(tmpシ文字列) < 8 Then
            tmpシ文字列 = Space(8 - Len(tmpシ文字列)) & tmpシ文字列
        End If

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 7000)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()

        tmpシ文字列 = "偏 心 率　　Ｒey＝ｅx/ｒey"

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 9600)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()

        tmpシ文字列 = Format(Fix(HensinRituY(MM) * 100 + 0.9) / 100, "0.000")
        If Len(tmpシ文字列) < 8 Then
            tmpシ文字列 = Space(8 - Len(tmpシ文字列)) & tmpシ文字列
        End If

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 16000)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()


        dInjiTop = dInjiTop - dKaigyo2

        ' Here DXF_Hakidasi4 is called where the other rows call DXF_Hakidasi3, and the second
        ' divider line follows it.
        Call DXF_Hakidasi4()

        ' Second divider at x = dInjiLeft + 9100, from dInjiWW2 (below the Kr row) down to the
        ' current Y.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     5")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 9100)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW2)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft + 9100)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")

        ' An extra 300-unit gap separates the calculation block from the judgement block. dInjiWW1
        ' is then reset to the judgement block's top.
        dInjiTop = dInjiTop - 300

        dInjiWW1 = dInjiTop
        Call DXF_Hakidasi3()

        dInjiTop = dInjiTop - dKaigyo1

        ' The judgement heading is centred across the full 18000 width with the same formula as
        ' the section heading.
        tmpシ文字列 = "判　　定"

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + ((18000 - (Len(tmpシ文字列) * dMojiH)) / 2))         'Ｚ形or E2DＡ自動調整
        Else
            PrintLine(fileNO, dInjiLeft + ((18000 - (Len(tmpシ文字列) * dMojiH * dMojiP)) / 2))         'Ｚ形or E2DＡ自動調整
        End If
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()

        dInjiTop = dInjiTop - dKaigyo2
        dInjiWW2 = dInjiTop

        Call DXF_Hakidasi3()
        dInjiTop = dInjiTop - dKaigyo1


        Call DXF_Hakidasi1()
        tmpシ文字列 = "Ｘ方向"
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 4500 - ((Len(tmpシ文字列) * dMojiH) / 2))         'Ｚ形 or  E2DA自動
        Else
            PrintLine(fileNO, dInjiLeft + 4500 - ((Len(tmpシ文字列) * dMojiH * dMojiP) / 2))         'CAD概算 A1,A2,A3,A3N自動
        End If
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()

        Call DXF_Hakidasi1()
        tmpシ文字列 = "Ｙ方向"
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 13500 - ((Len(tmpシ文字列) * dMojiH) / 2))
        Else
            PrintLine(fileNO, dInjiLeft + 13500 - ((Len(tmpシ文字列) * dMojiH * dMojiP) / 2))
        End If
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()

        dInjiTop = dInjiTop - dKaigyo2


        Call DXF_Hakidasi3()
        dInjiTop = dInjiTop - dKaigyo1

        ' The "偏 心 率" label is written at +500 and then twice at +9600, with identical text and
        ' position.
        tmpシ文字列 = "偏 心 率"
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 500)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 9600)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 9600)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()


        ' Same round-up as the ratio rows but formatted "0.00": 0.1234 prints "0.13", padded to 8
        ' characters.
        tmpシ文字列 = Format(Fix(HensinRituX(MM) * 100 + 0.9) / 100, "0.00")
        If Len(tmpシ文字列) < 8 Then
            tmpシ文字列 = Space(8 - Len(tmpシ文字列)) & tmpシ文字列
        End If

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 3800)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()


        ' The rounded value, not the raw ratio, is compared with KyoyoHensinRitu, and a value
        ' equal to the limit counts as OK and prints "<". With a limit of 0.30, a raw 0.2915
        ' rounds to 0.30 and passes, while 0.305 rounds to 0.31 and fails.
        If (Fix(HensinRituX(MM) * 100 + 0.9) / 100) > KyoyoHensinRitu Then
            tmpシ文字列 = ">"
            tmpシハネ_確認 = "NG"
        Else
            tmpシ文字列 = "<"
            tmpシハネ_確認 = "OK"
        End If

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        ' X judgement row: rounded ratio at +3800, comparison sign at +5700, limit at +6100,
        ' verdict at +8300. The Y row uses the same offsets shifted by 9000: 12800, 14700, 15100
        ' and 17300.
        PrintLine(fileNO, dInjiLeft + 5700)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()

        ' The limit is formatted "0.00" and padded to 8 characters like the ratio, so both
        ' right-align.
        tmpシ文字列 = Format(KyoyoHensinRitu, "0.00")
        If Len(tmpシ文字列) < 8 Then
            tmpシ文字列 = Space(8 - Len(tmpシ文字列)) & tmpシ文字列
        End If

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 6100)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 8300)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        ' tmpシハネ_確認 holds "OK" or "NG" from the X comparison above, and is reassigned by the Y
        ' comparison before the Y verdict is written.
        PrintLine(fileNO, tmpシハネ_確認)

        Call DXF_Hakidasi2()

        tmpシ文字列 = Format(Fix(HensinRituY(MM) * 100 + 0.9) / 100, "0.00")
        If Len(tmpシ文字列) < 8 Then
            tmpシ文字列 = Space(8 - Len(tmpシ文字列)) & tmpシ文字列
        End If

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 12800)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()

        ' Same round-then-compare rule for the Y direction.
        If Fix(HensinRituY(MM) * 100 + 0.9) / 100 > KyoyoHensinRitu Then
            tmpシ文字列 = ">"
            tmpシハネ_確認 = "NG"
        Else
            tmpシ文字列 = "<"
            tmpシハネ_確認 = "OK"
        End If

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 14700)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()

        tmpシ文字列 = Format(KyoyoHensinRitu, "0.00")
        If Len(tmpシ文字列) < 8 Then
            tmpシ文字列 = Space(8 - Len(tmpシ文字列)) & tmpシ文字列
        End If

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 15100)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシ文字列)

        Call DXF_Hakidasi2()

        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")                         '基点（左下）ｘ座標
        PrintLine(fileNO, dInjiLeft + 17300)
        PrintLine(fileNO, " 20")                         '基点（左下）ｙ座標
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")                              'DXF文字
        PrintLine(fileNO, tmpシハネ_確認)

        Call DXF_Hakidasi2()

        ' Moves below the last row before DXF_Hakidasi5; dInjiTop keeps this final value for
        ' whatever draws next.
        dInjiTop = dInjiTop - dKaigyo2

        Call DXF_Hakidasi5()

        ' The normal path leaves here, so the error label is reached only through On Error.
        Exit Sub
DXF_Err_Renamed:
    End Sub


End Class
