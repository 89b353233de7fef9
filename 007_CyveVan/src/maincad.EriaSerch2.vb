Option Strict Off
Option Explicit On

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '柱入力のエリア選択：範囲内の柱等（6, 9, 400 はこの階、8 通し柱はどの階でも）を ItijiData に取り出す
    '（EriaSerch3 はこの後、柱入力では補助線の点だけを集める）
    Private Sub EriaSerch2()
        Dim I, p, J As Integer
        ' The two corners are sorted into X min, X max, Y min, Y max, so a drag in any direction
        ' works. PX1 = 50 and PX3 = 10 give an X range of 10 to 50.
        Dim Eria() As Double = {Math.Min(PX1, PX3), Math.Max(PX1, PX3), Math.Min(PY1, PY3), Math.Max(PY1, PY3)}

        J = 0 : WWorkLine = 0
        For I = 1 To LineCount
            ' Only the point in columns 1 and 2 is tested, and the test is strict, so an item
            ' lying exactly on the range edge is not taken.
            If Not (Eria(0) < CadData(I, 1) And Eria(1) > CadData(I, 1) And Eria(2) < CadData(I, 2) And Eria(3) > CadData(I, 2)) Then Continue For
            If Not (CadData(I, 0) = 8 Or (CadData(I, 8) = Kaisu And (CadData(I, 0) = 6 Or CadData(I, 0) = 9 Or CadData(I, 0) = 400))) Then Continue For
            J = J + 1
            ' Under WorkStyle 112, items stay in CadData, are marked with 5 in column 7, and
            ' WWorkLine keeps the first index. Otherwise each item is moved out and its CadData
            ' row is zeroed.
            If WorkStyle = 112 Then
                CadData(I, 7) = 5
                If WWorkLine = 0 Then WWorkLine = I
                For p = 0 To 15
                    ItijiData(J, p) = CadData(I, p)
                Next
            Else
                For p = 0 To 15
                    ItijiData(J, p) = CadData(I, p)
                    CadData(I, p) = 0
                Next
            End If
        Next I
        ' The taken rows sit in ItijiData rows 1 to J.
        ItijiDataCount = J
        ' DataSeiri runs only when CadData rows were zeroed.
        If J > 0 And WorkStyle <> 112 Then DataSeiri()
    End Sub

    '交差選択（右下から左上へのなぞり）：EriaSerch が取った範囲内の線に、範囲の枠と交わる
    '壁線（4）と補助線（1、表示中）を加える。ItijiDataCount 行目の次から ItijiData に入れる
    Private Sub EriaKotenSerch()
        Dim mj, mji As Integer
        Dim Tori As Boolean = False
        Dim Eria() As Double = {Math.Min(PX1, PX3), Math.Max(PX1, PX3), Math.Min(PY1, PY3), Math.Max(PY1, PY3)}

        For mj = 1 To LineCount
            If CadData(mj, 8) <> Kaisu Then Continue For
            If Not (CadData(mj, 0) = 4 Or (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1)) Then Continue For
            ' Lines already marked 5 under WorkStyle 112 are skipped, so rows taken earlier are
            ' not added twice.
            If WorkStyle = 112 And CadData(mj, 7) = 5 Then Continue For
            If SenbunEriaKosa(Eria, CadData(mj, 1), CadData(mj, 2), CadData(mj, 3), CadData(mj, 4)) = False Then Continue For

            ' New rows are appended after the rows that ItijiData already holds.
            ItijiDataCount = ItijiDataCount + 1
            If WorkStyle = 112 Then
                CadData(mj, 7) = 5
                If WWorkLine = 0 Then WWorkLine = mj
                For mji = 0 To 15
                    ItijiData(ItijiDataCount, mji) = CadData(mj, mji)
                Next mji
            Else
                For mji = 0 To 15
                    ItijiData(ItijiDataCount, mji) = CadData(mj, mji)
                    CadData(mj, mji) = 0
                Next mji
                Tori = True
            End If
        Next mj

        If Tori Then DataSeiri()
    End Sub

    ' 線分 (x1,y1)-(x2,y2) が範囲 Eria（X小, X大, Y小, Y大）と交わるか（範囲の線分クリップ）
    Private Function SenbunEriaKosa(ByVal Eria() As Double, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double) As Boolean
        ' This is parametric clipping. The segment runs from t = 0 to t = 1, and each range edge
        ' narrows the window t0 to t1. For (0,5)-(20,5) against {10,30,0,10}, the X min edge gives
        ' r = 0.5, so t0 = 0.5, and the result is True.
        Dim t0 As Double = 0, t1 As Double = 1
        Dim dx As Double = x2 - x1, dy As Double = y2 - y1
        Dim p() As Double = {-dx, dx, -dy, dy}
        Dim q() As Double = {x1 - Eria(0), Eria(1) - x1, y1 - Eria(2), Eria(3) - y1}
        For k As Integer = 0 To 3
            If p(k) = 0 Then
                ' A segment parallel to an edge lies wholly outside it when q is below zero.
                If q(k) < 0 Then Return False
            Else
                Dim r As Double = q(k) / p(k)
                If p(k) < 0 Then
                    If r > t1 Then Return False
                    If r > t0 Then t0 = r
                Else
                    If r < t0 Then Return False
                    If r < t1 Then t1 = r
                End If
            End If
        Next k
        ' True is also returned for a segment lying wholly inside the range, or only touching an
        ' edge, because the comparisons are strict.
        Return True
    End Function

End Class
