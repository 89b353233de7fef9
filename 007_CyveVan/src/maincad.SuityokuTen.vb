' Snaps the working point WX/WY to a spot on the line the user has picked: TyuTen takes its
' midpoint, and SuityokuTen takes the foot of the perpendicular dropped from the cursor point
' (PX1/PY1 or PX3/PY3) onto it. SenjoTen only checks that something is picked. Each routine first
' calls LineSarch, which fills the three selection indices below. It then reads endpoints from
' CadData, MensekiData or KabetyoData, or, when the back-data menu item is checked, from the
' DxfData table chosen by Kaisu. When nothing usable is picked, the routine beeps and leaves WX/WY
' as they were.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row index of the picked line in CadData, or in a DxfData table in back-data mode; the code
    ''' treats 0 as nothing picked.
    ''' </summary>
    Dim WorkLine As Integer
    ''' <summary>
    ''' Row index into MensekiData; -1 means no row is picked.
    ''' </summary>
    Dim MWorkLine As Integer
    ''' <summary>
    ''' Row index into KabetyoData; -1 means no row is picked.
    ''' </summary>
    Dim KWorkLine As Integer

    '--- Ver1.2.0 2021.12.01 一覧表修正
    '点入力処理
    Private Sub TyuTen()
        Dim i As Integer
        Dim j As Double

        ' LineSarch must run first so that the three indices describe the current pick.
        Call LineSarch()

        ' In back-data mode only WorkLine and DxfData are used, and the routine returns here
        ' either way. If Kaisu is not 1, 2 or 3, WX/WY keep their old values and no beep sounds.
        If バックデータ表示ToolStripMenuItem.Checked = True Then
            If WorkLine > 0 Then
                If Kaisu = 1 Then
                    ' The midpoint is truncated toward zero to one decimal. For example, x ends 1
                    ' and 4.35 give 2.675, Fix(26.75) is 26, and the result is 2.6.
                    WX = Fix(((DxfData1(WorkLine, 1) + DxfData1(WorkLine, 3)) / 2) * 10) / 10
                    WY = Fix(((DxfData1(WorkLine, 2) + DxfData1(WorkLine, 4)) / 2) * 10) / 10
                ElseIf Kaisu = 2 Then
                    WX = Fix(((DxfData2(WorkLine, 1) + DxfData2(WorkLine, 3)) / 2) * 10) / 10
                    WY = Fix(((DxfData2(WorkLine, 2) + DxfData2(WorkLine, 4)) / 2) * 10) / 10
                ElseIf Kaisu = 3 Then
                    WX = Fix(((DxfData3(WorkLine, 1) + DxfData3(WorkLine, 3)) / 2) * 10) / 10
                    WY = Fix(((DxfData3(WorkLine, 2) + DxfData3(WorkLine, 4)) / 2) * 10) / 10
                End If
            Else
                Console.Beep()
            End If
            Exit Sub
        End If

        ' Exactly one source may be picked. Any other mix, whether none or several, falls through
        ' to the beep.
        If WorkLine > 0 And MWorkLine = -1 And KWorkLine = -1 Then
            WX = Fix(((CadData(WorkLine, 1) + CadData(WorkLine, 3)) / 2) * 10) / 10
            WY = Fix(((CadData(WorkLine, 2) + CadData(WorkLine, 4)) / 2) * 10) / 10
        ElseIf WorkLine = 0 And MWorkLine > -1 And KWorkLine = -1 Then
            ' MensekiData stores its endpoints in columns 1, 2 and 4, 5, not in columns 1 to 4 as
            ' CadData does.
            WX = Fix(((MensekiData(MWorkLine, 1) + MensekiData(MWorkLine, 4)) / 2) * 10) / 10
            WY = Fix(((MensekiData(MWorkLine, 2) + MensekiData(MWorkLine, 5)) / 2) * 10) / 10
        ElseIf WorkLine = 0 And MWorkLine = -1 And KWorkLine > -1 Then
            WX = Fix(((KabetyoData(KWorkLine, 1) + KabetyoData(KWorkLine, 4)) / 2) * 10) / 10
            WY = Fix(((KabetyoData(KWorkLine, 2) + KabetyoData(KWorkLine, 5)) / 2) * 10) / 10
        Else
            Console.Beep()
        End If

    End Sub

    '--- Ver1.2.2 2021.12.27 選択旗上げ機能追加
    '旗上げ点入力
    Private Sub SenjoTen()

        ' This routine only refreshes the selection and beeps when none of the three sources is
        ' picked. It sets no coordinate.
        Call LineSarch()

        If WorkLine = 0 And MWorkLine = -1 And KWorkLine = -1 Then
            Console.Beep()
            Exit Sub
        End If
    End Sub
    '--- END Ver1.2.2 2021.12.27 選択旗上げ機能追加

    Private Sub SuityokuTen()
        Dim i, aa, bb, cc, dd, ee, ff, j, k As Double
        Dim x1, y1, x2, y2 As Double
        Dim dx, dy, dL2 As Double
        Dim p, q, r, s As Double
        Dim pp, qq, rr, ss As Double

        x1 = 0 : y1 = 0 : x2 = 0 : y2 = 0

        ' LineSarch must run before the indices are read.
        LineSarch()

        '判定用定数
        k = 0.000001


        ' In back-data mode, if Kaisu is not 1 to 3, the endpoints stay 0, so dL2 is 0 and the
        ' short-line test below beeps.
        If バックデータ表示ToolStripMenuItem.Checked = True Then
            If WorkLine > 0 Then
                If Kaisu = 1 Then
                    x1 = DxfData1(WorkLine, 1)
                    x2 = DxfData1(WorkLine, 3)
                    y1 = DxfData1(WorkLine, 2)
                    y2 = DxfData1(WorkLine, 4)
                ElseIf Kaisu = 2 Then
                    x1 = DxfData2(WorkLine, 1)
                    x2 = DxfData2(WorkLine, 3)
                    y1 = DxfData2(WorkLine, 2)
                    y2 = DxfData2(WorkLine, 4)
                ElseIf Kaisu = 3 Then
                    x1 = DxfData3(WorkLine, 1)
                    x2 = DxfData3(WorkLine, 3)
                    y1 = DxfData3(WorkLine, 2)
                    y2 = DxfData3(WorkLine, 4)
                End If

                'swap
                If y2 < y1 Then

                    ' Swaps the endpoints so that y1 <= y2.
                    pp = x1 : qq = x2
                    x1 = qq : x2 = pp

                    rr = y1 : ss = y2
                    y1 = ss : y2 = rr

                End If

                'L(x1,y1) x2,y2
                dx = x2 - x1
                dy = y2 - y1

                ' The squared length is tested against k = 1e-6, which rejects lines shorter than
                ' 0.001. This also keeps the denominator i below from being zero.
                dL2 = dx ^ 2 + dy ^ 2

                '線が短い場合
                If dL2 < k Then
                    Console.Beep()
                    Exit Sub
                Else
                    '線を求める
                    ' a, b, c:注目線の線Aの係数
                    ' d, e, f:計算線の線Bの係数

                    aa = -dy
                    ' aa*x + cc*y + ee = 0 is the picked line. Putting in (x1,y1) gives -dy*x1 +
                    ' dx*y1 + x1*dy - y1*dx = 0.
                    cc = dx
                    ee = x1 * dy - y1 * dx
                    '移動後座標
                    If drawFlag = True Then
                        ' The cursor point is truncated toward zero to 0.1 before use, but the
                        ' foot point written to WX/WY is not truncated.
                        p = Fix(PX1 * 10) / 10 : q = Fix(PY1 * 10) / 10
                    Else
                        p = Fix(PX3 * 10) / 10 : q = Fix(PY3 * 10) / 10
                    End If

                    '移動後座標を通る垂線
                    bb = cc
                    ' bb*x + dd*y + ff = 0 has normal (dx,dy), which runs along the picked line,
                    ' so this line is its perpendicular through (p,q).
                    dd = -aa
                    ff = aa * q - cc * p
                    '分母
                    i = aa * dd - bb * cc
                    '交点座標
                    r = (cc * ff - dd * ee) / i
                    ' Cramer's rule on the two lines, with i = -(dx²+dy²). For the line
                    ' (0,0)-(10,0) and p=3.2, q=5: i=-100, ff=-32, r=(10*-32)/-100=3.2, s=0.
                    s = (bb * ee - aa * ff) / i

                    ' The foot point may lie beyond the segment's ends, because the whole infinite
                    ' line is used.
                    WX = r
                    WY = s

                End If
            Else
                Console.Beep()
                Exit Sub
            End If

        Else
            ' The CAD branch does the same math as above and requires exactly one of the three
            ' sources to be picked.
            If WorkLine > 0 And MWorkLine = -1 And KWorkLine = -1 Then

                x1 = CadData(WorkLine, 1)
                x2 = CadData(WorkLine, 3)
                y1 = CadData(WorkLine, 2)
                y2 = CadData(WorkLine, 4)
                'swap
                If y2 < y1 Then

                    pp = x1 : qq = x2
                    x1 = qq : x2 = pp

                    rr = y1 : ss = y2
                    y1 = ss : y2 = rr

                End If

                'L(x1,y1) x2,y2
                dx = x2 - x1
                dy = y2 - y1

                dL2 = dx ^ 2 + dy ^ 2

                '線が短い場合
                If dL2 < k Then
                    Console.Beep()
                    Exit Sub
                Else
                    '線を求める
                    ' a, b, c:注目線の線Aの係数
                    ' d, e, f:計算線の線Bの係数

                    aa = -dy
                    cc = dx
                    ee = x1 * dy - y1 * dx
                    '移動後座標
                    If drawFlag = True Then
                        p = Fix(PX1 * 10) / 10 : q = Fix(PY1 * 10) / 10
                    Else
                        p = Fix(PX3 * 10) / 10 : q = Fix(PY3 * 10) / 10
                    End If

                    '移動後座標を通る垂線
                    bb = cc
                    dd = -aa
                    ff = aa * q - cc * p
                    '分母
                    i = aa * dd - bb * cc
                    '交点座標
                    r = (cc * ff - dd * ee) / i
                    s = (bb * ee - aa * ff) / i

                    WX = r
                    WY = s

                End If
            ElseIf WorkLine = 0 And MWorkLine > -1 And KWorkLine = -1 Then

                ' Endpoints come from MensekiData columns 1, 2 and 4, 5.
                x1 = MensekiData(MWorkLine, 1)
                x2 = MensekiData(MWorkLine, 4)
                y1 = MensekiData(MWorkLine, 2)
                y2 = MensekiData(MWorkLine, 5)

                'swap
                If y2 < y1 Then

                    pp = x1 : qq = x2
                    x1 = qq : x2 = pp

                    rr = y1 : ss = y2
                    y1 = ss : y2 = rr

                End If

                'L(x1,y1) x2,y2
                dx = x2 - x1
                dy = y2 - y1

                dL2 = dx ^ 2 + dy ^ 2

                '線が短い場合
                If dL2 < k Then
                    Console.Beep()
                    Exit Sub
                Else
                    '線を求める
                    ' a, b, c:注目線の線Aの係数
                    ' d, e, f:計算線の線Bの係数

                    aa = -dy
                    cc = dx
                    ee = x1 * dy - y1 * dx
                    '移動後座標
                    If drawFlag = True Then
                        p = Fix(PX1 * 10) / 10 : q = Fix(PY1 * 10) / 10
                    Else
                        p = Fix(PX3 * 10) / 10 : q = Fix(PY3 * 10) / 10
                    End If

                    '移動後座標を通る垂線
                    bb = cc
                    dd = -aa
                    ff = aa * q - cc * p
                    '分母
                    i = aa * dd - bb * cc
                    '交点座標
                    r = (cc * ff - dd * ee) / i
                    s = (bb * ee - aa * ff) / i

                    WX = r
                    WY = s

                End If

            ElseIf WorkLine = 0 And MWorkLine = -1 And KWorkLine > -1 Then

                ' Endpoints come from KabetyoData columns 1, 2 and 4, 5. The rest of this branch
                ' repeats the projection above.
                x1 = KabetyoData(KWorkLine, 1)
                x2 = KabetyoData(KWorkLine, 4)
                y1 = KabetyoData(KWorkLine, 2)
                y2 = KabetyoData(KWorkLine, 5)

                'swap
                If y2 < y1 Then

                    pp = x1 : qq = x2
                    x1 = qq : x2 = pp

                    rr = y1 : ss = y2
                    y1 = ss : y2 = rr

                End If

                'L(x1,y1) x2,y2
                dx = x2 - x1
                dy = y2 - y1

                dL2 = dx ^ 2 + dy ^ 2

                '線が短い場合
                If dL2 < k Then
                    Console.Beep()
                    Exit Sub
                Else
                    '線を求める
                    ' a, b, c:注目線の線Aの係数
                    ' d, e, f:計算線の線Bの係数

                    aa = -dy
                    cc = dx
                    ee = x1 * dy - y1 * dx
                    '移動後座標
                    If drawFlag = True Then
                        p = Fix(PX1 * 10) / 10 : q = Fix(PY1 * 10) / 10
                    Else
                        p = Fix(PX3 * 10) / 10 : q = Fix(PY3 * 10) / 10
                    End If

                    '移動後座標を通る垂線
                    bb = cc
                    dd = -aa
                    ff = aa * q - cc * p
                    '分母
                    i = aa * dd - bb * cc
                    '交点座標
                    r = (cc * ff - dd * ee) / i
                    s = (bb * ee - aa * ff) / i

                    WX = r
                    WY = s

                End If
            Else
                ' Nothing, or more than one source, is picked, so WX/WY are left unchanged.
                Console.Beep()
            End If
        End If

    End Sub

End Class
