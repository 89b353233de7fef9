' Snaps a picked point (WX, WY) onto an intersection of drawn lines in two phases that share
' class-level state. KohTenSerch first fills KotenData with the crossing points of pairs of lines
' and leaves the row count in KotenCount. In grid mode 4 it instead fills ListBox5 and ListBox6
' with grid-line X and Y values, and under some display settings it hands off to a composite or
' DXF variant. KohTen then moves WX and WY onto a stored point inside a square of half-width Gosa
' around them, beeping when there is none. Both phases branch on the same WorkSentakuSyile value,
' and the snap only sees lines that were present when the search last ran.
Option Strict Off
Option Explicit On
Partial Public Class maincad
    Inherits Form

#Region "交点座標を取得"
    '-----------------------------
    '   交点座標を取得
    '-----------------------------
    Dim KotenCount As Integer
    ''' <summary>
    ''' KotenCount is the number of filled rows in KotenData, counted from row 1. ItijiDataCount is
    ''' the number of rows in ItijiData; the searches append those rows after the LineCount rows of
    ''' CadData, so temporary lines also produce intersections.
    ''' </summary>
    Dim ItijiDataCount As Integer
    ''' <summary>
    ''' Snaps WX and WY to the nearest stored intersection inside the Gosa box, reading what
    ''' KohTenSerch last stored for the same WorkSentakuSyile.
    ''' </summary>
    Private Sub KohTen()
        Dim I, J, K, L, M, MM
        ' Each candidate row holds X, Y and its distance from the picked point; only rows 1 to 20
        ' are used.
        Dim KotenTemp(200, 2)

        If WorkSentakuSyile = 4 Then
            ToriSinKohTen()
            Exit Sub
        End If

        On Error GoTo AmariTen01
        K = 0
        M = 0
        If KotenCount = 0 Then Exit Sub
        If KotenCount > 4000 Then KotenCount = 4000   '念のため追加
        For I = 1 To KotenCount
            ' The test is a square box, not a circle. With Gosa 5 and the pick at (100, 100), a
            ' point at (104, 104) is accepted although it is about 5.66 away.
            If (WX - Gosa) <= KotenData(I, 0) And KotenData(I, 0) <= (WX + Gosa) _
                And (WY - Gosa) <= KotenData(I, 1) And KotenData(I, 1) <= (WY + Gosa) Then
                K = K + 1
                KotenTemp(K, 0) = KotenData(I, 0)
                KotenTemp(K, 1) = KotenData(I, 1)
                KotenTemp(K, 2) = Math.Sqrt((WX - KotenData(I, 0)) ^ 2 + (WY - KotenData(I, 1)) ^ 2)
                ' Collecting stops at the 20th hit, so when more points fall in the box only the
                ' first 20 in table order compete for nearest.
                If K = 20 Then GoTo AmariTen00
            End If
        Next I
AmariTen00:
        If K = 0 Then GoTo AmariTen02
        '一番近い交点近くを拾う
        For I = 1 To K
            ' Running minimum over the candidates. The distances were computed from the original
            ' pick before WX and WY are overwritten here, and the strict > keeps the earlier row
            ' on a tie.
            If I = 1 Then
                WX = KotenTemp(I, 0)
                WY = KotenTemp(I, 1)
                M = KotenTemp(I, 2)
            Else
                If M > KotenTemp(I, 2) Then
                    WX = KotenTemp(I, 0)
                    WY = KotenTemp(I, 1)
                    M = KotenTemp(I, 2)
                End If
            End If
        Next I
        Exit Sub
AmariTen02:
        ' No stored point fell in the box, so WX and WY are left unchanged and only a beep is
        ' given.
        Console.Beep()
        Exit Sub
AmariTen01:
        ' Any runtime error during the scan or the selection ends here with a warning dialog
        ' instead of propagating.
        MessageBox.Show("交点部分がオーバーフローしました。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub
#End Region

#Region "交点を探す"
    '-----------------------------
    '   交点を探す
    '-----------------------------
    Private Sub KohTenSerch()
        Dim X1, Y1, X2, Y2, X3, Y3, X4, Y4 As Double
        Dim aa, bb, cc, dd, ee, jj, kk, ll, mm, nn As Double
        Dim I, J As Integer
        Dim Det As Double
        Dim TenX, TenY As Double
        X1 = 0 : Y1 = 0 : X2 = 0 : Y2 = 0
        X3 = 0 : Y3 = 0 : X4 = 0 : Y4 = 0
        ' Working table: columns 1 to 8 of CadData come first, then ItijiData. Column 8 holds the
        ' floor number compared with Kaisu, and the combined row total must stay within 2000.
        Dim CadDataTemp(2000, 8)
        '-----------
        '   交点
        '-----------
        If WorkSentakuSyile = 4 Then
            ' In grid mode only the grid-line lists are rebuilt; KotenData and KotenCount are left
            ' as they were.
            ToriSinKohTenSerch()
            Exit Sub
        End If

        ' The table is emptied before the branches below, so the composite and DXF variants also
        ' start from an empty table.
        For I = 0 To 4000
            For J = 0 To 1
                KotenData(I, J) = 0
            Next J
        Next I
        KotenCount = 0

        ' The composite search runs only on floor 1 with that menu item unchecked, and it replaces
        ' the current-floor search below.
        If WorkSentakuSyile = 11 And 床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Checked = False And Kaisu = 1 Then
            KohTenSerchGosei()
            Exit Sub
        End If
        If バックデータ表示ToolStripMenuItem.Checked Then
            KohTenSerchDXF()
            Exit Sub
        End If
        If 一般バックデータ表示ToolStripMenuItem.Checked Then
            KohTenSerchDXF()
            Exit Sub
        End If
        '微小点
        Dim Gosaten As Double = 0.000001
        If LineCount > 0 Then
            For I = 1 To LineCount
                For J = 1 To 8
                    CadDataTemp(I, J) = CadData(I, J)
                Next J
            Next I
        End If
        If ItijiDataCount <> 0 Then
            For I = 1 To ItijiDataCount
                For J = 1 To 8
                    CadDataTemp(LineCount + I, J) = ItijiData(I, J)
                Next J
            Next I
        End If
        Dim WLineCount
        WLineCount = LineCount + ItijiDataCount
        ' Fewer than two lines cannot cross.
        If WLineCount = 0 Or WLineCount = 1 Then Exit Sub
        ' Each unordered pair is tested once: the outer index stops at the next-to-last row and
        ' the inner one only looks at rows after it.
        For I = 1 To (WLineCount - 1)
            '現在の回数と同じか
            If CadDataTemp(I, 8) = Kaisu Then
                '120220追加1
                If 補助線表示ToolStripMenuItem.Checked = False And CadDataTemp(I, 0) = 1 Then Continue For
                '線分の定数
                X1 = CadDataTemp(I, 1) : Y1 = CadDataTemp(I, 2)
                X2 = CadDataTemp(I, 3) : Y2 = CadDataTemp(I, 4)
                aa = X2 - X1 : bb = Y2 - Y1
                ' The first segment's line is written as cc*x + dd*y = -ee, where cc = -(Y2-Y1),
                ' dd = X2-X1 and ee is the cross product X1*Y2 - X2*Y1.
                cc = -bb : dd = aa : ee = X1 * Y2 - X2 * Y1
                For J = 1 To (WLineCount - I)
                    '二番目も同じ回数か
                    If CadDataTemp(I + J, 8) = Kaisu Then
                        '120220追加1
                        If 補助線表示ToolStripMenuItem.Checked = False And CadDataTemp(I + J, 0) = 1 Then GoTo SinKeep
                        '線分のデータを設定
                        X3 = CadDataTemp(I + J, 1) : Y3 = CadDataTemp(I + J, 2)
                        X4 = CadDataTemp(I + J, 3) : Y4 = CadDataTemp(I + J, 4)
                        jj = X4 - X3 : kk = Y4 - Y3
                        ' The second segment uses the same form: ll*x + mm*y = -nn.
                        ll = -kk : mm = jj : nn = X3 * Y4 - X4 * Y3
                        '線分の判定
                        Det = cc * mm - ll * dd
                        ' Det is zero when the two lines are parallel or a segment has zero
                        ' length. Below 0.000001 the pair is skipped rather than divided by.
                        If Math.Abs(Det) < Gosaten Then GoTo SinKeep     'ゼロに近かったら次の線分を調べる
                        ' Cramer's rule, then truncation toward zero to one decimal by
                        ' Fix(v*10)/10. Take (0,0)-(10,0) and (5,-5)-(5,5): cc 0, dd 10, ee 0, ll
                        ' -10, mm 0 and nn 50 give Det 100, TenX = 500/100 = 5 and TenY = 0. A
                        ' value of 12.37 would become 12.3, and -12.37 would become -12.3.
                        TenX = Fix((dd * nn - mm * ee) / Det * 10) / 10
                        TenY = Fix((ll * ee - cc * nn) / Det * 10) / 10
                        '1が2より小さいとき
                        If CadDataTemp(I, 1) < CadDataTemp(I, 3) Then
                            '交点が両端部でない
                            If TenX <= CadDataTemp(I, 1) Or CadDataTemp(I, 3) <= TenX Then
                                ' On each axis where a segment's endpoints differ, the point must
                                ' lie strictly between them; an axis where they are equal is not
                                ' tested. A point on an endpoint, such as a T-junction or a shared
                                ' corner, is dropped. In the example, both segments pass.
                                GoTo SinKeep
                            End If
                        ElseIf CadDataTemp(I, 1) > CadDataTemp(I, 3) Then
                            '交点が両端部でない
                            If TenX <= CadDataTemp(I, 3) Or CadDataTemp(I, 1) <= TenX Then
                                GoTo SinKeep
                            End If
                        End If
                        If CadDataTemp(I, 2) < CadDataTemp(I, 4) Then
                            '交点が両端部でない
                            If TenY <= CadDataTemp(I, 2) Or CadDataTemp(I, 4) <= TenY Then
                                GoTo SinKeep1
                            End If
                        ElseIf CadDataTemp(I, 2) > CadDataTemp(I, 4) Then
                            '交点が両端部でない
                            If TenY <= CadDataTemp(I, 4) Or CadDataTemp(I, 2) <= TenY Then
                                GoTo SinKeep1
                            End If
                        End If
                        '2が1より小さいとき
                        If CadDataTemp(I + J, 1) < CadDataTemp(I + J, 3) Then
                            '交点が両端部でない
                            If TenX <= CadDataTemp(I + J, 1) Or CadDataTemp(I + J, 3) <= TenX Then
                                GoTo SinKeep2
                            End If
                        ElseIf CadDataTemp(I + J, 1) > CadDataTemp(I + J, 3) Then
                            '交点が両端部でない
                            If TenX <= CadDataTemp(I + J, 3) Or CadDataTemp(I + J, 1) <= TenX Then
                                GoTo SinKeep2
                            End If
                        End If
                        If CadDataTemp(I + J, 2) < CadDataTemp(I + J, 4) Then
                            '交点が両端部でない
                            If TenY <= CadDataTemp(I + J, 2) Or CadDataTemp(I + J, 4) <= TenY Then
                                GoTo SinKeep3
                            End If
                        ElseIf CadDataTemp(I + J, 2) > CadDataTemp(I + J, 4) Then
                            '交点が両端部でない
                            If TenY <= CadDataTemp(I + J, 4) Or CadDataTemp(I + J, 2) <= TenY Then
                                GoTo SinKeep3
                            End If
                        End If
                        ' The cap is tested before the count rises, so KotenCount stops at 4000, the
                        ' last row written.
                        If KotenCount >= 4000 Then Exit Sub
                        KotenCount += 1
                        ' Column 0 holds X and column 1 holds Y. A point where three lines cross
                        ' is stored once per qualifying pair, so duplicates can occur.
                        KotenData(KotenCount, 0) = TenX
                        KotenData(KotenCount, 1) = TenY
                    End If
' All four labels sit together before Next J, so every rejection simply moves on to the next
' partner line.
SinKeep:            'New 次のデータ
SinKeep1:
SinKeep2:
SinKeep3:
                Next J
            End If
        Next I
    End Sub
#End Region

#Region "通り芯交点を取得"
    '-----------------------------
    '   通り芯交点を取得
    '-----------------------------
    Private Sub ToriSinKohTen()
        ' Takes the first X in ListBox5 within Gosa of WX, then the first Y in ListBox6 within
        ' Gosa of WY. This is the first match in list order, not the nearest, and an X with no
        ' matching Y moves on to the next X.
        Dim I, J
        On Error GoTo AmariTen03
        For I = 0 To ListBox5.Items.Count - 1
            ' Coordinates are read back from the list items with Val, so they are exactly what
            ' ToriSinKohTenSerch added.
            If (WX - Gosa) <= Val(ListBox5.Items(I).ToString()) And Val(ListBox5.Items(I).ToString()) <= (WX + Gosa) Then
                For J = 0 To ListBox6.Items.Count - 1
                    If (WY - Gosa) <= Val(ListBox6.Items(J).ToString()) And Val(ListBox6.Items(J).ToString()) <= (WY + Gosa) Then
                        WX = Val(ListBox5.Items(I).ToString())
                        WY = Val(ListBox6.Items(J).ToString())
                        Exit Sub
                    End If
                Next J
            End If
        Next I
        ' No X and Y pair matched, so WX and WY stay unchanged.
        Console.Beep()
        Exit Sub
' A runtime error during the scan exits here silently, with no beep.
AmariTen03:
    End Sub
#End Region

#Region "通り芯交点を探す"
    '-----------------------------
    '   通り芯交点を探す
    '-----------------------------
    Private Sub ToriSinKohTenSerch()
        ' The two list boxes serve as the store for grid coordinates. A SinData row of type 1
        ' contributes its column-1 value as an X, a row of type 2 its column-2 value as a Y, and
        ' other types are skipped.
        Dim I As Integer
        ' The lists are cleared first, so repeated searches do not accumulate duplicate entries.
        ListBox5.Items.Clear()
        ListBox6.Items.Clear()
        For I = 1 To SinCount
            '端点
            If SinData(I, 0) = 1 Then
                ListBox5.Items.Add(SinData(I, 1))
            ElseIf SinData(I, 0) = 2 Then
                ListBox6.Items.Add(SinData(I, 2))
            End If
        Next I
    End Sub
#End Region

#Region "交点を探す(合成)"
    '-----------------------------
    '   交点を探す(合成)
    '-----------------------------
    Private Sub KohTenSerchGosei()
        ' Pair search reached only from KohTenSerch on floor 1. It filters by line type and floor
        ' instead of the current floor, and it works on CadData itself.
        Dim X1, Y1, X2, Y2, X3, Y3, X4, Y4 As Double
        Dim aa, bb, cc, dd, ee, jj, kk, ll, mm, nn As Double
        Dim I, J As Integer
        Dim Det As Double
        Dim TenX, TenY As Double
        X1 = 0 : Y1 = 0 : X2 = 0 : Y2 = 0
        X3 = 0 : Y3 = 0 : X4 = 0 : Y4 = 0
        ' Only the count is reset here; the table rows were already emptied by the caller.
        KotenCount = 0
        '-----------
        '   交点
        '-----------
        '微小点
        Dim Gosaten As Double = 0.000001
        If ItijiDataCount <> 0 Then
            For I = 1 To ItijiDataCount
                For J = 1 To 8
                    ' ItijiData is written straight into CadData after row LineCount rather than
                    ' into a copy, so those CadData rows are overwritten on every run.
                    CadData(LineCount + I, J) = ItijiData(I, J)
                Next J
            Next I
        End If
        Dim WLineCount
        WLineCount = LineCount + ItijiDataCount
        If WLineCount = 0 Or WLineCount = 1 Then Exit Sub
        For I = 1 To (WLineCount - 1)
            ' A line takes part when its type in column 0 is 1 or it is on floor 1, or when it is
            ' type 2, 5 or 500 on floor 1 or 2. A type-5 line on floor 2 is included; a type-3
            ' line on floor 2 is not.
            If (CadData(I, 0) = 1 Or CadData(I, 8) = 1) Or ((CadData(I, 0) = 2 Or CadData(I, 0) = 5 Or CadData(I, 0) = 500) And (CadData(I, 8) = 1 Or CadData(I, 8) = 2)) Then
                '120220追加1
                If 補助線表示ToolStripMenuItem.Checked = False And CadData(I, 0) = 1 Then Continue For
                '線分の定数
                X1 = CadData(I, 1) : Y1 = CadData(I, 2)
                X2 = CadData(I, 3) : Y2 = CadData(I, 4)
                aa = X2 - X1 : bb = Y2 - Y1
                ' The line equations, the Cramer solution, the truncation and the strict
                ' in-between tests are the same as in KohTenSerch.
                cc = -bb : dd = aa : ee = X1 * Y2 - X2 * Y1
                For J = 1 To (WLineCount - I)
                    ' The partner line must pass the same type and floor filter.
                    If (CadData(I + J, 0) = 1 Or CadData(I + J, 8) = 1) Or ((CadData(I + J, 0) = 2 Or CadData(I + J, 0) = 5 Or CadData(I + J, 0) = 500) And (CadData(I + J, 8) = 1 Or CadData(I + J, 8) = 2)) Then
                        '120220追加1
                        If 補助線表示ToolStripMenuItem.Checked = False And CadData(I + J, 0) = 1 Then GoTo SinKeep
                        '線分のデータを設定
                        X3 = CadData(I + J, 1) : Y3 = CadData(I + J, 2)
                        X4 = CadData(I + J, 3) : Y4 = CadData(I + J, 4)
                        jj = X4 - X3 : kk = Y4 - Y3
                        ll = -kk : mm = jj : nn = X3 * Y4 - X4 * Y3
                        '線分の判定
                        Det = cc * mm - ll * dd
                        If Math.Abs(Det) < Gosaten Then GoTo SinKeep     'ゼロに近かったら次の線分を調べる
                        TenX = Fix((dd * nn - mm * ee) / Det * 10) / 10
                        TenY = Fix((ll * ee - cc * nn) / Det * 10) / 10
                        '1が2より小さいとき
                        If CadData(I, 1) < CadData(I, 3) Then
                            '交点が両端部でない
                            If TenX <= CadData(I, 1) Or CadData(I, 3) <= TenX Then
                                GoTo SinKeep
                            End If
                        ElseIf CadData(I, 1) > CadData(I, 3) Then
                            '交点が両端部でない
                            If TenX <= CadData(I, 3) Or CadData(I, 1) <= TenX Then
                                GoTo SinKeep
                            End If
                        End If
                        If CadData(I, 2) < CadData(I, 4) Then
                            '交点が両端部でない
                            If TenY <= CadData(I, 2) Or CadData(I, 4) <= TenY Then
                                GoTo SinKeep1
                            End If
                        ElseIf CadData(I, 2) > CadData(I, 4) Then
                            '交点が両端部でない
                            If TenY <= CadData(I, 4) Or CadData(I, 2) <= TenY Then
                                GoTo SinKeep1
                            End If
                        End If
                        '2が1より小さいとき
                        If CadData(I + J, 1) < CadData(I + J, 3) Then
                            '交点が両端部でない
                            If TenX <= CadData(I + J, 1) Or CadData(I + J, 3) <= TenX Then
                                GoTo SinKeep2
                            End If
                        ElseIf CadData(I + J, 1) > CadData(I + J, 3) Then
                            '交点が両端部でない
                            If TenX <= CadData(I + J, 3) Or CadData(I + J, 1) <= TenX Then
                                GoTo SinKeep2
                            End If
                        End If
                        If CadData(I + J, 2) < CadData(I + J, 4) Then
                            '交点が両端部でない
                            If TenY <= CadData(I + J, 2) Or CadData(I + J, 4) <= TenY Then
                                GoTo SinKeep3
                            End If
                        ElseIf CadData(I + J, 2) > CadData(I + J, 4) Then
                            '交点が両端部でない
                            If TenY <= CadData(I + J, 4) Or CadData(I + J, 2) <= TenY Then
                                GoTo SinKeep3
                            End If
                        End If
                        ' The same 4000-row cap applies as in the current-floor search.
                        If KotenCount >= 4000 Then Exit Sub
                        KotenCount += 1
                        KotenData(KotenCount, 0) = TenX
                        KotenData(KotenCount, 1) = TenY
                    End If
SinKeep:            'New 次のデータ
SinKeep1:
SinKeep2:
SinKeep3:
                Next J
            End If
        Next I
    End Sub
#End Region

End Class
