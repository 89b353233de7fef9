' Writes DXF entities for each joint point of the computed grid into the already open file
' `fileNO`. `KanamonoHyojiDXF` walks every grid cell. For each cell it emits a symbol TEXT, an
' optional numeric TEXT below it, and an optional dashed CIRCLE when one of the value bands
' enabled in `HDhyojiChk` matches. Positions come from the coordinate row and column of
' `Hyo3Kekka1`, shifted by `DxfWidthX(0)` and `DxfWidthY(0)`. Every entity starts by writing its
' type name as a value, so the caller must have already written a `"  0"` group code, and must
' follow the last entity with a value for the trailing `"  0"`.
Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub KanamonoHyojiDXF()
        Dim iX As Integer
        Dim iY As Integer
        Dim Moji As String = ""
        ' Nothing is written when `Kaidate` is 2, when `SetugoKekkaKeisanCHK` is False, or when
        ' `KanaHyojiCHK` is 3.
        If Kaidate = 2 Then Exit Sub
        If SetugoKekkaKeisanCHK = False Then Exit Sub
        If KanaHyojiCHK = 3 Then Exit Sub 'c0708 add
        For iX = 0 To SetugoTenX - 1
            For iY = 0 To SetugoTenY - 1
                ' Cell data in `Hyo3Kekka1` and `Hyo3Kekka2` starts at index 2. In `Hyo3Kekka1`,
                ' row 0 holds each column's X coordinate and column 0 holds each row's Y
                ' coordinate.
                If MMKai = 1 Then
                    Moji = Hyo3Kekka1(iX + 2, iY + 2)
                ElseIf MMKai = 2 Then
                    Moji = Hyo3Kekka2(iX + 2, iY + 2)
                End If
                ' An empty cell skips the point completely: no text and no circle.
                If Moji = "" Then Continue For
                '印刷位置調整時下記２行は消去（*@を削除あり）
                If FugoPrn1Chk = 0 And Microsoft.VisualBasic.Left(Moji, 1) = "*" Then Moji = Mid(Moji, 2)
                If FugoPrn2Chk = 0 And Microsoft.VisualBasic.Left(Moji, 1) = "@" Then Moji = Mid(Moji, 2)
                'c2014Up　始まり　⇒　はじめ
                If SetugoDXFChk = 1 Then
                    ' A symbol containing `"い"` skips the whole point, circle included, when
                    ' `SetugoDXFChk` is 1.
                    If InStr(Moji, "い") > 0 Then Continue For
                End If
                '
                'DXF墨下の字
                PrintLine(fileNO, "TEXT")
                PrintLine(fileNO, "  8")       'レイヤ名
                PrintLine(fileNO, "7")         'レイヤ
                PrintLine(fileNO, " 62")
                PrintLine(fileNO, "     3")
                PrintLine(fileNO, " 10")        'X
                ' The text sits 100 right of the joint and 350 below it, e.g. a column coordinate
                ' of `"5000"` with `DxfWidthX(0)` = 1000 gives X = 4100.
                PrintLine(fileNO, Val(Hyo3Kekka1(iX + 2, 0)) - DxfWidthX(0) + 100)
                PrintLine(fileNO, " 20")        'Ｙ
                PrintLine(fileNO, Val(Hyo3Kekka1(0, iY + 2)) - DxfWidthY(0) - 350)
                '
                PrintLine(fileNO, " 40")        '文字高
                PrintLine(fileNO, "250.0")      '2012.02.16
                'c2014Up　終わり
                PrintLine(fileNO, "  1")        '記号

                PrintLine(fileNO, Moji)         '記号

                PrintLine(fileNO, " 41")
                ' Group code 41 is the text width factor: 0 when `DxfCADType` is 1, otherwise 0.8.
                If DxfCADType = 1 Then '2008/1/25 プロジェクトA-04
                    PrintLine(fileNO, "0")
                Else
                    PrintLine(fileNO, "0.8") 'FORCAD 2010/10/5
                End If

                PrintLine(fileNO, " 50")
                PrintLine(fileNO, "0")
                ' This closing group code 0 is answered by the next entity's type name or by
                ' whatever the caller writes next.
                PrintLine(fileNO, "  0")
                'ここまで墨下の字

                'DXF墨出し
                If MMKai = 1 Then
                    Moji = Hyo3Kekka1(iX + 2, iY + 2)
                ElseIf MMKai = 2 Then
                    Moji = Hyo3Kekka2(iX + 2, iY + 2)
                End If
                ' A cell whose raw symbol starts with `"*"` gets no numeric text. Other cells show
                ' the matching `SetugoKekka` value formatted to two decimals.
                If Microsoft.VisualBasic.Left(Moji, 1) <> "*" Then
                    If MMKai = 1 Then
                        Moji = Format(SetugoKekka1(iX + 2, iY + 2), "0.00")
                    ElseIf MMKai = 2 Then
                        Moji = Format(SetugoKekka2(iX + 2, iY + 2), "0.00")
                    End If
                    'DXF墨出し
                    PrintLine(fileNO, "TEXT")
                    PrintLine(fileNO, "  8")       'レイヤ名
                    PrintLine(fileNO, "8")         'レイヤ
                    PrintLine(fileNO, " 62")
                    PrintLine(fileNO, "     3")
                    PrintLine(fileNO, " 10")        'X
                    PrintLine(fileNO, Val(Hyo3Kekka1(iX + 2, 0)) - DxfWidthX(0) + 100)
                    PrintLine(fileNO, " 20")        'Ｙ
                    ' This Y offset of -600 places the number one text height (250) below the
                    ' symbol line at -350, on layer `"8"`.
                    PrintLine(fileNO, Val(Hyo3Kekka1(0, iY + 2)) - DxfWidthY(0) - 600)
                    PrintLine(fileNO, " 40")        '文字高
                    PrintLine(fileNO, "250.0")      '2012.02.16
                    PrintLine(fileNO, "  1")        '記号
                    PrintLine(fileNO, Moji)         '記号
                    PrintLine(fileNO, " 41")
                    If DxfCADType = 1 Then '2008/1/25 プロジェクトA-04
                        PrintLine(fileNO, "0")
                    Else
                        PrintLine(fileNO, "0.8") 'FORCAD 2010/10/5
                    End If
                    PrintLine(fileNO, " 50")
                    PrintLine(fileNO, "0")
                    PrintLine(fileNO, "  0")
                    'ここまで墨出し
                End If
                ' The ElseIf chain tests bands from highest to lowest: above 5.6, (4.7, 5.6],
                ' (3.7, 4.7], (2.8, 3.7], (1.8, 2.8], (1.6, 1.8]. Each band needs its `HDhyojiChk`
                ' flag set to 1. The empty Then branches only select that a circle is drawn.
                ' `NchiNyuroku1` and `NchiNyuroku2` are indexed with +1 rather than +2. The top
                ' band checks only the `SetugoKekka` values. For example, `SetugoKekka1` = 3.0
                ' with `HDhyojiChk(2)` = 0 still draws a circle if `HDhyojiChk(1)` = 1 and
                ' `NchiNyuroku1` is 2.0.
                If MMKai = 1 Then  '半矢
                    If HDhyojiChk(5) = 1 And (Val(SetugoKekka1(iX + 2, iY + 2)) > 5.6 Or Val(SetugoKekka2(iX + 2, iY + 2)) > 5.6) Then '枠
                    ElseIf HDhyojiChk(4) = 1 And ((Val(SetugoKekka1(iX + 2, iY + 2)) > 4.7 And Val(SetugoKekka1(iX + 2, iY + 2)) <= 5.6) Or (Val(SetugoKekka2(iX + 2, iY + 2)) > 4.7 And Val(SetugoKekka2(iX + 2, iY + 2)) <= 5.6) Or (Val(NchiNyuroku1(iX + 1, iY + 1)) > 4.7 And Val(NchiNyuroku1(iX + 1, iY + 1)) <= 5.6) Or (Val(NchiNyuroku2(iX + 1, iY + 1)) > 4.7 And Val(NchiNyuroku2(iX + 1, iY + 1)) <= 5.6)) Then '強
                    ElseIf HDhyojiChk(3) = 1 And ((Val(SetugoKekka1(iX + 2, iY + 2)) > 3.7 And Val(SetugoKekka1(iX + 2, iY + 2)) <= 4.7) Or (Val(SetugoKekka2(iX + 2, iY + 2)) > 3.7 And Val(SetugoKekka2(iX + 2, iY + 2)) <= 4.7) Or (Val(NchiNyuroku1(iX + 1, iY + 1)) > 3.7 And Val(NchiNyuroku1(iX + 1, iY + 1)) <= 4.7) Or (Val(NchiNyuroku2(iX + 1, iY + 1)) > 3.7 And Val(NchiNyuroku2(iX + 1, iY + 1)) <= 4.7)) Then  '強
                    ElseIf HDhyojiChk(2) = 1 And ((Val(SetugoKekka1(iX + 2, iY + 2)) > 2.8 And Val(SetugoKekka1(iX + 2, iY + 2)) <= 3.7) Or (Val(SetugoKekka2(iX + 2, iY + 2)) > 2.8 And Val(SetugoKekka2(iX + 2, iY + 2)) <= 3.7) Or (Val(NchiNyuroku1(iX + 1, iY + 1)) > 2.8 And Val(NchiNyuroku1(iX + 1, iY + 1)) <= 3.7) Or (Val(NchiNyuroku2(iX + 1, iY + 1)) > 2.8 And Val(NchiNyuroku2(iX + 1, iY + 1)) <= 3.7)) Then  '強
                    ElseIf HDhyojiChk(1) = 1 And ((Val(SetugoKekka1(iX + 2, iY + 2)) > 1.8 And Val(SetugoKekka1(iX + 2, iY + 2)) <= 2.8) Or (Val(SetugoKekka2(iX + 2, iY + 2)) > 1.8 And Val(SetugoKekka2(iX + 2, iY + 2)) <= 2.8) Or (Val(NchiNyuroku1(iX + 1, iY + 1)) > 1.8 And Val(NchiNyuroku1(iX + 1, iY + 1)) <= 2.8) Or (Val(NchiNyuroku2(iX + 1, iY + 1)) > 1.8 And Val(NchiNyuroku2(iX + 1, iY + 1)) <= 2.8)) Then '一般
                    ElseIf HDhyojiChk(0) = 1 And ((Val(SetugoKekka1(iX + 2, iY + 2)) > 1.6 And Val(SetugoKekka1(iX + 2, iY + 2)) <= 1.8) Or (Val(SetugoKekka2(iX + 2, iY + 2)) > 1.6 And Val(SetugoKekka2(iX + 2, iY + 2)) <= 1.8) Or (Val(NchiNyuroku1(iX + 1, iY + 1)) > 1.6 And Val(NchiNyuroku1(iX + 1, iY + 1)) <= 1.8) Or (Val(NchiNyuroku2(iX + 1, iY + 1)) > 1.6 And Val(NchiNyuroku2(iX + 1, iY + 1)) <= 1.8)) Then '考慮
                    Else '大引
                        ' When no enabled band matches, the circle is skipped and the loop moves
                        ' to the next point.
                        Continue For
                    End If
                    ' The circle is centred exactly on the joint with no text offset, radius 350,
                    ' on layer `"15"` with linetype `HIDDEN` and color 2.
                    PrintLine(fileNO, "CIRCLE")
                    PrintLine(fileNO, "  8")       'レイヤ名
                    PrintLine(fileNO, "15")        'レイヤ
                    PrintLine(fileNO, "  6")
                    PrintLine(fileNO, "HIDDEN")     'ラインタイプ
                    PrintLine(fileNO, " 62")
                    PrintLine(fileNO, "     2")        'カラーコード
                    PrintLine(fileNO, " 10")        'X
                    PrintLine(fileNO, Val(Hyo3Kekka1(iX + 2, 0)) - DxfWidthX(0))
                    PrintLine(fileNO, " 20")        'Y
                    PrintLine(fileNO, Val(Hyo3Kekka1(0, iY + 2)) - DxfWidthY(0))
                    PrintLine(fileNO, " 40")        '円の半径
                    PrintLine(fileNO, "350")
                    PrintLine(fileNO, "  0")
                ElseIf MMKai = 2 Then  'C100 2014/09/02
                    ' For the second level, only `SetugoKekka2` and `NchiNyuroku2` are tested,
                    ' using the same band limits and flags as the first level.
                    If HDhyojiChk(5) = 1 And Val(SetugoKekka2(iX + 2, iY + 2)) > 5.6 Then '枠
                    ElseIf HDhyojiChk(4) = 1 And ((Val(SetugoKekka2(iX + 2, iY + 2)) > 4.7 And Val(SetugoKekka2(iX + 2, iY + 2)) <= 5.6) Or (Val(NchiNyuroku2(iX + 1, iY + 1)) > 4.7 And Val(NchiNyuroku2(iX + 1, iY + 1)) <= 5.6)) Then '強
                    ElseIf HDhyojiChk(3) = 1 And ((Val(SetugoKekka2(iX + 2, iY + 2)) > 3.7 And Val(SetugoKekka2(iX + 2, iY + 2)) <= 4.7) Or (Val(NchiNyuroku2(iX + 1, iY + 1)) > 3.7 And Val(NchiNyuroku2(iX + 1, iY + 1)) <= 4.7)) Then  '強
                    ElseIf HDhyojiChk(2) = 1 And ((Val(SetugoKekka2(iX + 2, iY + 2)) > 2.8 And Val(SetugoKekka2(iX + 2, iY + 2)) <= 3.7) Or (Val(NchiNyuroku2(iX + 1, iY + 1)) > 2.8 And Val(NchiNyuroku2(iX + 1, iY + 1)) <= 3.7)) Then  '強
                    ElseIf HDhyojiChk(1) = 1 And ((Val(SetugoKekka2(iX + 2, iY + 2)) > 1.8 And Val(SetugoKekka2(iX + 2, iY + 2)) <= 2.8) Or (Val(NchiNyuroku2(iX + 1, iY + 1)) > 1.8 And Val(NchiNyuroku2(iX + 1, iY + 1)) <= 2.8)) Then '一般
                    ElseIf HDhyojiChk(0) = 1 And ((Val(SetugoKekka2(iX + 2, iY + 2)) > 1.6 And Val(SetugoKekka2(iX + 2, iY + 2)) <= 1.8) Or (Val(NchiNyuroku2(iX + 1, iY + 1)) > 1.6 And Val(NchiNyuroku2(iX + 1, iY + 1)) <= 1.8)) Then '考慮
                    Else '大引
                        Continue For
                    End If
                    ' This circle is identical to the first-level circle; only the band test that
                    ' selects it differs.
                    PrintLine(fileNO, "CIRCLE")
                    PrintLine(fileNO, "  8")       'レイヤ名
                    PrintLine(fileNO, "15")        'レイヤ
                    PrintLine(fileNO, "  6")
                    PrintLine(fileNO, "HIDDEN")     'ラインタイプ
                    PrintLine(fileNO, " 62")
                    PrintLine(fileNO, "     2")        'カラーコード
                    PrintLine(fileNO, " 10")        'X
                    PrintLine(fileNO, Val(Hyo3Kekka1(iX + 2, 0)) - DxfWidthX(0))
                    PrintLine(fileNO, " 20")        'Y
                    PrintLine(fileNO, Val(Hyo3Kekka1(0, iY + 2)) - DxfWidthY(0))
                    PrintLine(fileNO, " 40")        '円の半径
                    PrintLine(fileNO, "350")
                    PrintLine(fileNO, "  0")
                End If
            Next
        Next
    End Sub
End Class
