Option Strict Off
Option Explicit On

Imports CyveVan.Module1

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------------------
    '　機能：1/4床の多角形（TakakuX/Y(1～n)）を JusokuData へ
    '　備考：列0 は 1 左右（Ｙ方向ボタン）・2 上下（Ｘ方向ボタン）、列9 は 0 左・1 右・2 下・3 上（壁率比床削除と同じ）。
    '　　　　どちら側かは、頂点の平均が建物の中心線（MaxWidth の中点）のどちらにあるかで決める
    '----------------------------------------------------------------------
    Private Sub 四分床入力(ByVal n As Integer)
        Dim i As Integer
        ' Syurui is 1 when WorkStyle is 22 and 2 otherwise. It decides both which coordinate is
        ' averaged and which pair of side codes can be stored.
        Dim Syurui As Integer = IIf(WorkStyle = 22, 1, 2)
        Dim Heikin As Double = 0
        ' A polygon of n vertices needs n free rows. If they don't fit, nothing is written, the
        ' flags stay unchanged and only a beep is given.
        If JusokuCount + n > UBound(JusokuData) Then
            Console.Beep()
            Exit Sub
        End If
        For i = 1 To n
            ' Each term is divided by n, so Heikin is the mean of the vertices. With n of 0 the
            ' loop is skipped and Heikin stays 0.
            Heikin = Heikin + IIf(Syurui = 1, TakakuX(i), TakakuY(i)) / n
        Next
        If Syurui = 1 Then
            ' Heikin * 2 is compared with the sum of the two bounds, which is the same as
            ' comparing Heikin with their midpoint. With bounds 0 and 10 and vertices at X 6 and
            ' 8, 14 > 10 gives 1; a tie gives 0.
            JusokuKobetuCount = IIf(Heikin * 2 > MaxWidthX1(Kaisu) + MaxWidthX2(Kaisu), 1, 0)
        Else
            JusokuKobetuCount = IIf(Heikin * 2 > MaxWidthY1(Kaisu) + MaxWidthY2(Kaisu), 3, 2)
        End If
        ' Each row stores one edge from vertex i to the next vertex. i Mod n + 1 wraps the last
        ' vertex back to the first, so with n = 4 and i = 4 the edge ends at vertex 1.
        For i = 1 To n
            JusokuCount = JusokuCount + 1
            JusokuData(JusokuCount, 0) = Syurui
            ' The value is truncated to one decimal with a 0.1 margin on the tenths scale. 3.46
            ' gives 3.4, while 3.395 gives 34.05, which becomes 3.4.
            JusokuData(JusokuCount, 1) = Int(TakakuX(i) * 10 + 0.1) / 10
            JusokuData(JusokuCount, 2) = Int(TakakuY(i) * 10 + 0.1) / 10
            JusokuData(JusokuCount, 3) = Int(TakakuX(i Mod n + 1) * 10 + 0.1) / 10
            JusokuData(JusokuCount, 4) = Int(TakakuY(i Mod n + 1) * 10 + 0.1) / 10
            JusokuData(JusokuCount, 8) = Kaisu
            JusokuData(JusokuCount, 9) = JusokuKobetuCount
        Next
        JusokuChk = True
        HozonCHK = True
        ToolStrip戻る.Enabled = True
        戻るToolStripMenuItem.Enabled = True
        GamenSaihyoji()
    End Sub

    '----------------------------------------------------------------------
    '　機能：斜め軸芯（PX1,PY1 → PX3,PY3）を NanameSinData へ
    '　備考：列0 は 3 横長（始点Ｘ固定、Ｘの小さい方が始点）・4 縦長（Ｙの小さい方が始点）
    '----------------------------------------------------------------------
    Private Sub 斜め軸芯入力()
        ' The line counts as horizontal when its X extent is at least its Y extent, so an exact
        ' diagonal from (0,0) to (5,5) becomes type 3.
        Dim Syurui As Integer = IIf(Math.Abs(PX3 - PX1) >= Math.Abs(PY3 - PY1), 3, 4)
        Dim Gyaku As Boolean = IIf(Syurui = 3, PX1 > PX3, PY1 > PY3)
        drawFlag = False
        ' drawFlag is already cleared before this test, so a full table still ends the drawing.
        If NanameSinCount >= UBound(NanameSinData) Then
            Console.Beep()
            Exit Sub
        End If
        NanameSinCount = NanameSinCount + 1
        NanameSinData(NanameSinCount, 0) = Syurui
        NanameSinData(NanameSinCount, 1) = Int(IIf(Gyaku, PX3, PX1) * 10 + 0.1) / 10
        NanameSinData(NanameSinCount, 2) = Int(IIf(Gyaku, PY3, PY1) * 10 + 0.1) / 10
        NanameSinData(NanameSinCount, 3) = Int(IIf(Gyaku, PX1, PX3) * 10 + 0.1) / 10
        NanameSinData(NanameSinCount, 4) = Int(IIf(Gyaku, PY1, PY3) * 10 + 0.1) / 10
        HozonCHK = True
        GamenSaihyoji()
    End Sub

    '----------------------------------------------------------------------
    '　機能：表示座標範囲線（対角２点の四角）を KyokaiData(1～4) へ、KyokaiData(1, 0) = 1000 が入力済みの印
    '----------------------------------------------------------------------
    Private Sub 境界線入力()
        Dim i As Integer
        ' Corners 0 to 3 come from the two diagonal points. Index 4 repeats the first corner, so
        ' that row 4 closes the rectangle back to the start.
        Dim X() As Double = {PX1, WX, WX, PX1, PX1}
        Dim Y() As Double = {PY1, PY1, WY, WY, PY1}
        drawFlag = False
        For i = 1 To 4
            KyokaiData(i, 1) = Int(X(i - 1) * 10 + 0.1) / 10
            KyokaiData(i, 2) = Int(Y(i - 1) * 10 + 0.1) / 10
            KyokaiData(i, 3) = Int(X(i) * 10 + 0.1) / 10
            KyokaiData(i, 4) = Int(Y(i) * 10 + 0.1) / 10
        Next
        KyokaiData(1, 0) = 1000
        表示座標範囲線削除ToolStripMenuItem.Enabled = True
        HozonCHK = True
        GamenSaihyoji()
    End Sub

    '----------------------------------------------------------------------
    '　機能：床数値移動（選択で右クリック）。床を選び、移動量は Panel属性移動 の「設定」（線分等属性移動設定）で
    '----------------------------------------------------------------------
    Private Sub 床数値移動()
        ' YukaSentaku sets SentakuZumiChk. The panel opens only when a floor was selected.
        YukaSentaku()
        If SentakuZumiChk = False Then Exit Sub
        Text属性移動Ｘ.Text = "" : Text属性移動Ｙ.Text = ""
        Label座標.Visible = False : Text属性移動座標Ｘ.Visible = False : Text属性移動座標Ｙ.Visible = False
        Panel属性移動.Size = New Size(210, 103)
        Button属性移動設定.Visible = True
        Panel属性移動.Visible = True
    End Sub

End Class
