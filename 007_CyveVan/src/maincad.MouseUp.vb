Option Strict Off
Option Explicit On

Imports CyveVan.Module1

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' HojoLine is 0 while no line has been picked yet. It is cleared after every edit and on
    ''' right-click, so the next click starts a fresh pick.
    ''' </summary>
    Dim HojoLine As Integer             '補助線編集で指定した補助線
    ''' <summary>
    ''' HeikoLine is 0 while the routine is waiting for the line to offset; after a pick it holds
    ''' that CadData row until the copy or move is done or cancelled.
    ''' </summary>
    Dim HeikoLine As Integer            '平行複写で指定した線

    '----------------------------------------------------------------------
    '　機能：盤面クリック（マウスアップ）
    'return：None
    '　備考：WorkStyle・WorkSentakuSyile ごとの入力を確定する。右クリックは各状態の解除
    '----------------------------------------------------------------------
    Private Sub main_bord_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles main_bord.MouseUp
        ' w1 and h1 are the plan coordinates of the board's left and top edges, and they are
        ' passed on so helpers can convert plan points back to pixels.
        Dim w1 As Integer
        Dim h1 As Integer

        ' MouseDown と同じ座標変換
        w = Int(main_bord.Width / scaleFactor)
        h = Int(main_bord.Height / scaleFactor)
        ' Worked example: Width 800, scaleFactor 0.08 and GentenX 0 give w = 10000 and w1 = -5000,
        ' so a click at e.X = 400 lands at WX = 400 / 0.08 - 5000 = 0.
        w1 = Int((0 - w) / 2 - w * GentenX)
        h1 = Int(h / 2 + h * GentenY)
        WX = e.X / scaleFactor + w1
        ' Screen y grows downward while plan y grows upward, which is why the y value is
        ' subtracted from the top edge h1.
        WY = h1 - e.Y / scaleFactor

        ' A right button cancels or confirms the current state. Any other non-left button is
        ' ignored.
        If e.Button = MouseButtons.Right Then
            右クリック解除(w1, h1)
            Exit Sub
        ElseIf e.Button <> MouseButtons.Left Then
            Exit Sub
        End If
        ' Spec reading is checked before every other mode, so while it is on no drawing input
        ' happens.
        If SiyoYomikomiChk = True Then    '仕様読込：指示した壁の仕様を属性編集へ読むだけ
            壁仕様読込()
            Exit Sub
        End If

        ' Two-point move: the first click stores PX1 and PY1, and the second click gives the shift
        ' from that point to the new one.
        If DXF_IdoChk = True Then                                       '２点移動
            PointStyleSelect()
            If drawFlag = False Then
                始点設定(w1, h1)
            Else
                GentenIDOX = WX - PX1
                GentenIDOY = WY - PY1
                drawFlag = False
                DXF_2ten_IDO()
                GamenSaihyoji()
            End If
            Exit Sub
        End If
        ' 原点移動のクリックは MouseDown で受ける
        If FromZokuseiHensyu1 = 1 And GenTenSousaCHK = True Then Exit Sub
        ' Line editing is checked before the WorkStyle dispatch, so it overrides whatever drawing
        ' mode is current.
        If HojoHensyu > 0 Then
            補助線編集(w1, h1)
            Exit Sub
        End If

        ' WorkStyle values not listed here make a left click do nothing.
        Select Case WorkStyle
            Case 0, 8 To 17, 20, 25 To 30, 34, 40 To 59                 '補助線・壁・梁・準耐力壁
                PointStyleSelect()
                If drawFlag = False Then
                    始点設定(w1, h1)
                ElseIf WX <> PX1 Or WY <> PY1 Then
                    PX3 = WX
                    PY3 = WY
                    線入力()
                End If
            Case 3, 300                                                 '四角床・表示座標範囲線
                PointStyleSelect()
                If drawFlag = False Then
                    始点設定(w1, h1)
                ElseIf WX <> PX1 And WY <> PY1 Then
                    If WorkStyle = 300 Then 境界線入力() Else 四角床入力()
                End If
            Case 7                                                      '三角床
                PointStyleSelect()
                ' Sankaku is the next triangle slot. After the third click it reaches 3 and the
                ' triangle is written; 三角床入力 resets it to 0.
                SankakuX(Sankaku) = WX
                SankakuY(Sankaku) = WY
                Sankaku = Sankaku + 1
                If Sankaku < 3 Then
                    始点設定(w1, h1)
                Else
                    三角床入力()
                End If
            Case 31                                                     '多角床・床剛性
                ' Polygon points are taken only in selections 0 and 11.
                If WorkSentakuSyile = 0 Or WorkSentakuSyile = 11 Then 多角点追加(w1, h1)
            Case 19, 23, 24, 36, 200                                    '単柱・通し柱・出隅柱・制震金具・入力接合金物
                PointStyleSelect()
                柱入力()
            Case 32                                                     '火打（種類・角・距離は OffsetBord）
                PointStyleSelect()
                火打入力()
            Case 21, 22                                                 '通り芯・床区画
                If WorkSentakuSyile = 2 Then
                    ToriSinSakusei()
                ElseIf WorkSentakuSyile = 8 Or WorkSentakuSyile = 5 Then    '床区画・1/4床
                    多角点追加(w1, h1)
                End If
            Case 1                                                      '単線削除
                ' The flag is cleared before deleting; the delete routines may set it again, and
                ' right-click uses it to restore.
                TansenSakujoChk = False
                If WorkSentakuSyile = 2 Then
                    ToriSinSakujo()
                ElseIf WorkSentakuSyile = 4 Then
                    HariSakujo()
                ElseIf WorkSentakuSyile = 13 Then
                    単線削除()
                ElseIf WorkSentakuSyile = 5 Then                        '1/4床（最後の１つを消せば JusokuChk も落とす）
                    JusokuSakujo()
                    If JusokuCount = 0 Then JusokuChk = False
                Else
                    TansenSakujo()
                End If
                HozonCHK = True
                GamenSaihyoji()
            Case 2, 110, 112                                            'エリア削除・三角編集・選択２（エリアで囲む）
                ' Without a pending first corner the click does nothing. Only area delete (2)
                ' marks the drawing as needing a save.
                If drawFlag = False Then Exit Sub
                EriaSakujo()
                drawFlag = False
                If WorkStyle = 2 Then HozonCHK = True
            Case 6                                                      '選択 → 属性編集
                選択()
            Case 4, 5                                                   '移動・複写
                移動複写(w1, h1)
            Case 18                                                     '平行複写・移動
                平行複写(w1, h1)
            Case 111                                                    '計測（２点間の距離）
                PointStyleSelect()
                If drawFlag = False Then
                    始点設定(w1, h1)
                Else
                    ' The distance is shown to one decimal. E.g. from (0,0) to (3000,4000) it
                    ' shows "5000.0". Nothing is stored.
                    Label計測表示.Text = Format(Math.Sqrt((WX - PX1) ^ 2 + (WY - PY1) ^ 2), "0.0")
                    drawFlag = False
                    GamenSaihyoji()
                End If
            Case 120 To 123                                             '面積ライン（多角形）
                If WorkSentakuSyile = 12 Then 多角点追加(w1, h1)
            Case 124, 125                                               '壁長ライン（外壁・内壁）
                ' Wall-length lines are taken only in selection 13.
                If WorkSentakuSyile <> 13 Then Exit Sub
                PointStyleSelect()
                If drawFlag = False Then
                    始点設定(w1, h1)
                ElseIf (WX <> PX1 Or WY <> PY1) And KabetyoCount <= UBound(KabetyoData) Then
                    KabetyoData(KabetyoCount, 0) = Kaisu
                    KabetyoData(KabetyoCount, 1) = PX1
                    KabetyoData(KabetyoCount, 2) = PY1
                    ' Int(v × 10 + 0.1) / 10 truncates to one decimal, and the 0.1 absorbs float
                    ' error just under a tenth. E.g. 1234.56 becomes 1234.5, and 1234.49999 also
                    ' becomes 1234.5.
                    KabetyoData(KabetyoCount, 4) = Int(WX * 10 + 0.1) / 10
                    KabetyoData(KabetyoCount, 5) = Int(WY * 10 + 0.1) / 10
                    KabetyoData(KabetyoCount, 6) = 1
                    KabetyoData(KabetyoCount, 7) = IIf(WorkStyle = 124, 2, 1)
                    KabetyoData(KabetyoCount, 9) = 0
                    KabetyoCount = KabetyoCount + 1
                    drawFlag = False
                    HozonCHK = True
                    GamenSaihyoji()
                End If
            Case 33                                                     '耐力壁線の軸名
                TairyokusenZokuHen()
            Case 35                                                     '数値入力の位置（形は属性編集の「入力」で決まり、続けて置ける）
                ' Numeric placement needs a pending point. Setting ptEnd.X back to the off-board
                ' marker leaves drawFlag as it is, so further copies can be placed.
                If drawFlag = False Then Exit Sub
                If WorkSentakuSyile <> 6 Then Situmei = Situmei1
                YukaKabeSutiNyuryoku()
                ptEnd.X = -500000
        End Select
    End Sub

    ''' <summary>
    ''' The first point of a segment: snapped WX, WY go to PX1, PY1 and the rubber line starts there.
    ''' </summary>
    Private Sub 始点設定(ByVal w1 As Integer, ByVal h1 As Integer)
        ' PX1 and PY1 hold the unrounded snapped point; callers round it only when they write to
        ' CadData.
        PX1 = WX
        PY1 = WY
        ' This is the inverse of the MouseUp transform. E.g. WX 0, w1 -5000 and scaleFactor 0.08
        ' give ptStart.X = 400.
        ptStart.X = (WX - w1) * scaleFactor
        ptStart.Y = (h1 - WY) * scaleFactor
        ' The end point is parked far outside the board as a marker that no second point has been
        ' given yet.
        ptEnd.X = -500000
        ptEnd.Y = -500000
        drawFlag = True
    End Sub

    '----------------------------------------------------------------------
    '　機能：右クリック（取消・確定・終了）
    '----------------------------------------------------------------------
    Private Sub 右クリック解除(ByVal w1 As Integer, ByVal h1 As Integer)
        ' Only the first matching branch runs, so the order of these tests decides which state a
        ' right-click ends.
        If DXF_IdoChk = True Then                                       '２点移動の終了
            DXF_IdoChk = False
            ファイルToolStripMenuItem.Enabled = True : 読込履歴ToolStripMenuItem.Enabled = True
            編集ToolStripMenuItem.Enabled = True : 通り芯編集ToolStripMenuItem.Enabled = True
            表示ToolStripMenuItem.Enabled = True : 印刷ToolStripMenuItem.Enabled = True
            ツールToolStripMenuItem.Enabled = True : 環境設定ToolStripMenuItem.Enabled = True
            GroupBox1.Enabled = True : GroupBox2.Enabled = True
            ToolStrip新規作成.Enabled = True : ToolStrip開く.Enabled = True : ToolStrip保存.Enabled = True
            ToolStrip印刷.Enabled = True : ToolStrip概要.Enabled = True : ToolStrip計算結果.Enabled = True
            ToolStripＸ方向軸組.Enabled = True : ToolStripＹ方向軸組.Enabled = True : ToolStrip斜め軸組.Enabled = True
            ToolStripStatusLabel1.Text = Word1
            ToolStripStatusLabel2.Text = Word2
        ElseIf HojoHensyu > 0 Then                                      '補助線延長・連結の終了
            ' Ending line edit clears both the mode and the picked line, and re-enables the
            ' controls turned off for it. Undo is disabled here.
            HojoHensyu = 0
            HojoLine = 0
            ファイルToolStripMenuItem.Enabled = True : 読込履歴ToolStripMenuItem.Enabled = True
            編集ToolStripMenuItem.Enabled = True : 通り芯編集ToolStripMenuItem.Enabled = True
            表示ToolStripMenuItem.Enabled = True : 印刷ToolStripMenuItem.Enabled = True
            ツールToolStripMenuItem.Enabled = True : 環境設定ToolStripMenuItem.Enabled = True
            ヘルプToolStripMenuItem.Enabled = True
            GroupBox1.Enabled = True : GroupBox2.Enabled = True
            Panel属性移動.Enabled = True : ListBox8.Enabled = True : List室名一覧.Enabled = True
            Button接合金物一覧.Enabled = True : Group壁種類.Enabled = True : Group小屋太陽Ｐ.Enabled = True
            Group特筋かい.Enabled = True : Group壁仕様.Enabled = True : Panel筋かい表.Enabled = True
            戻るToolStripMenuItem.Enabled = False : ToolStrip戻る.Enabled = False
            ToolStripStatusLabel1.Text = Word1
        ElseIf (WorkStyle = 31 Or WorkSentakuSyile = 8 Or WorkSentakuSyile = 12 Or WorkSentakuSyile = 5) And TakakuNyurokuChk Then    '閉じる前の点で確定
            多角点追加(w1, h1)
            多角床入力()
        ElseIf (WorkStyle = 4 Or WorkStyle = 5) And IdoHukusyaChk Then '移動・複写の取消
            ' Branches that exit here skip the common reset at the end, so drawFlag and Sankaku
            ' stay as the called routine left them.
            ToriyameIdoCopy()
            Exit Sub
        ElseIf WorkStyle = 18 Then                                      '平行複写の解除
            HeikoLine = 0
            drawFlag = False
            If OffsetFormChk Then OffSetBordHyoji()
        ElseIf (WorkStyle = 1 Or WorkStyle = 2) And (TansenSakujoChk Or EriaSerchChk) And ItijiDataCount > 0 Then   '削除後の復帰
            TansenSakujoChk = False
            ToriyameIdoCopy()
            Exit Sub
        ElseIf (WorkStyle = 21 Or WorkStyle = 22) And WorkSentakuSyile = 2 Then '軸名の赤・緑切替
            TorisinColorHen()
        ElseIf WorkStyle = 33 Then
            TairyokusenColorHen()
        ElseIf WorkStyle = 36 And HeikoHukusyaChk Then                 '制震金具の終了
            SeisinKanamonoInput()
        ElseIf WorkStyle = 6 And (WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 10) Then
            床数値移動()
            Exit Sub
        End If
        ' The common reset drops any pending first point and triangle progress, then redraws.
        drawFlag = False
        bDown = False
        Sankaku = 0
        GamenSaihyoji()
    End Sub

    '----------------------------------------------------------------------
    '　機能：補助線・壁・梁・準耐力壁の書込（PX1,PY1 → PX3,PY3）
    '----------------------------------------------------------------------
    Private Sub 線入力()
        ' drawFlag is cleared first, so the segment is abandoned even when input is refused below.
        drawFlag = False
        If WorkStyle = 0 And WorkSentakuSyile = 2 Then                  '斜め軸芯
            斜め軸芯入力()
            Exit Sub
        End If
        ' CadData holds at most 1000 rows, numbered from 1, so a full table refuses new lines.
        If LineCount = 1000 Then
            MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If WorkStyle = 0 Or WorkStyle = 20 Then                         '補助線・部屋線消去・梁
            LineCount = LineCount + 1
            ' Column 0 is 7 for style 20; otherwise it is 11 in selection 7 and 1 for anything
            ' else.
            CadData(LineCount, 0) = IIf(WorkStyle = 20, 7, IIf(WorkSentakuSyile = 7, 11, 1))
            LineNyuryoku()
            CadData(LineCount, 5) = 0
            CadData(LineCount, 6) = 1
            CadData(LineCount, 7) = 6
            CadData(LineCount, 8) = Kaisu
        ElseIf WorkStyle >= 25 And WorkStyle <= 30 Then                 '準耐力壁（面材 1～6・開口）
            Kaiko = HMKaiko
            ' Styles 25 to 30 map to MenZai 1 to 6. E.g. style 27 gives 3.
            MenZai = WorkStyle - 24
            LineCount = LineCount + 1
            CadData(LineCount, 0) = 41
            LineNyuryoku()
            CadData(LineCount, 12) = 方向判定()
            CadData(LineCount, 6) = 0
            CadData(LineCount, 7) = KabeColor
            CadData(LineCount, 8) = Kaisu
            CadData(LineCount, 9) = Kaiko
            CadData(LineCount, 10) = MenZai
            JUNKabeBairituKeisan()
            JUNKabeRyoSantei()
        Else                                                            '耐力壁
            ' When 壁線書込 returns False nothing was written, so the routine redraws and leaves
            ' without marking a save or enabling undo.
            If Not 壁線書込() Then
                GamenSaihyoji()
                Exit Sub
            End If
            KabeSeiri()
        End If
        ' The straightness check runs only for non-auxiliary lines and only when the option is on.
        If 壁100誤差通知Chk And WorkStyle <> 0 Then 水平垂直線確認()
        HozonCHK = True
        ToolStrip戻る.Enabled = True
        戻るToolStripMenuItem.Enabled = True
        GamenSaihyoji()
    End Sub

    ''' <summary>Direction code of column 12: 1 level, 2 plumb, 3 slant wider than tall, 4 slant taller.</summary>
    Private Function 方向判定() As Integer
        ' Ends are compared after truncating to 0.1, so PY1 100.04 and PY3 100.08 both become
        ' 100.0 and the line counts as level. A slant with dx 3000 and dy 1000 gives 3; equal
        ' spans also give 3.
        If Int(PY1 * 10) / 10 = Int(PY3 * 10) / 10 Then
            Return 1
        ElseIf Int(PX1 * 10) / 10 = Int(PX3 * 10) / 10 Then
            Return 2
        ElseIf Math.Abs(PX1 - PX3) >= Math.Abs(PY1 - PY3) Then
            Return 3
        End If
        Return 4
    End Function

    '----------------------------------------------------------------------
    '　機能：四角床（対角２点）。床・小屋裏・バルコニーの書込は YukaKabeSutiNyuryoku
    '----------------------------------------------------------------------
    Private Sub 四角床入力()
        Dim Hozon(3) As Object
        Dim i As Integer
        ' 数値入力の形状指定を外して対角２点の四角として渡す
        For i = 0 To 3
            Hozon(i) = SutiNyurokuData(16 + i)
            SutiNyurokuData(16 + i) = 0
        Next
        ' The second corner is passed as an offset from the first, and WX and WY are reset to the
        ' first corner. E.g. (1000,2000) then (4640,5000) give WWxx2 3640 and WWyy2 3000.
        WWxx1 = 0 : WWyy1 = 0
        WWxx2 = WX - PX1 : WWyy2 = WY - PY1
        WX = PX1 : WY = PY1
        If WorkSentakuSyile <> 6 Then Situmei = Situmei1
        YukaKabeSutiNyuryoku()
        For i = 0 To 3
            SutiNyurokuData(16 + i) = Hozon(i)
        Next
        drawFlag = False
        ToolStrip戻る.Enabled = True
        戻るToolStripMenuItem.Enabled = True
    End Sub

    '----------------------------------------------------------------------
    '　機能：三角床（３点 SankakuX/Y(0～2)）
    '----------------------------------------------------------------------
    Private Sub 三角床入力()
        Dim i As Integer
        Dim ZZ As Integer
        ' Type 51 is used in selection 10 and 5 otherwise. Column 10 follows the same choice as 34
        ' or 8.
        Dim Syurui As Integer = IIf(WorkSentakuSyile = 10, 51, 5)
        Sankaku = 0
        drawFlag = False
        ' A triangle needs three rows, so 997 is the last count that still fits under 1000.
        If LineCount > 997 Then
            MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Situmei = Situmei1
        ' Each triangle takes a new number in column 9, which groups its three rows.
        Kaku3Count = Kaku3Count + 1
        For i = 0 To 2
            LineCount = LineCount + 1
            CadData(LineCount, 0) = Syurui
            ' Each edge runs from point i to point (i + 1) Mod 3, giving 0→1, 1→2 and 2→0, which
            ' closes the triangle.
            CadData(LineCount, 1) = Int(SankakuX(i) * 10 + 0.1) / 10
            CadData(LineCount, 2) = Int(SankakuY(i) * 10 + 0.1) / 10
            CadData(LineCount, 3) = Int(SankakuX((i + 1) Mod 3) * 10 + 0.1) / 10
            CadData(LineCount, 4) = Int(SankakuY((i + 1) Mod 3) * 10 + 0.1) / 10
            CadData(LineCount, 5) = Situmei
            CadData(LineCount, 6) = 1
            CadData(LineCount, 7) = 7
            CadData(LineCount, 8) = Kaisu
            CadData(LineCount, 9) = Kaku3Count
            CadData(LineCount, 10) = IIf(Syurui = 51, 34, 8)
            CadData(LineCount, 14) = SitumeiHyoji1
            CadData(LineCount, 15) = YukaZokuSei
        Next
        YukaJuhukuUMU = False
        ' The overlap test runs only when JuhukuUMUChk is on.
        If JuhukuUMUChk = True Then YukaJuhukuCHK()
        If YukaJuhukuUMU = True Then
            If MessageBox.Show("床が重複しています。" & vbCr & vbCr & "今の入力を無効にしますか？", "床重複チェック", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                ' On Yes, every column of the rows with this type, number and floor is zeroed,
                ' then DataSeiri is called. Kaku3Count is not lowered.
                For i = 1 To LineCount
                    If CadData(i, 0) = Syurui And CadData(i, 9) = Kaku3Count And CadData(i, 8) = Kaisu Then
                        For ZZ = 0 To 15
                            CadData(i, ZZ) = 0
                        Next
                    End If
                Next
                DataSeiri()
            End If
            YukaJuhukuUMU = False
        End If
        HozonCHK = True
        ToolStrip戻る.Enabled = True
        戻るToolStripMenuItem.Enabled = True
        GamenSaihyoji()
        YukaMensekiSantei()
    End Sub

    '----------------------------------------------------------------------
    '　機能：多角床の頂点（TakakuX/Y(1～TakakuCount-1)、TakakuCount は次の空き）
    '----------------------------------------------------------------------
    Private Sub 多角点追加(ByVal w1 As Integer, ByVal h1 As Integer)
        PointStyleSelect()
        ' The first vertex starts the polygon at index 1.
        If TakakuNyurokuChk = False Then
            TakakuNyurokuChk = True
            TakakuCount = 1
        End If
        ' 閉じるための１点を残す
        If TakakuCount >= UBound(TakakuX) Then
            Console.Beep()
            Exit Sub
        End If
        If TakakuCount > 1 Then
            ' A repeated click on the previous vertex is ignored, so no zero-length edge is
            ' stored.
            If TakakuX(TakakuCount - 1) = WX And TakakuY(TakakuCount - 1) = WY Then Exit Sub
        End If
        TakakuX(TakakuCount) = WX
        TakakuY(TakakuCount) = WY
        TakakuCount = TakakuCount + 1
        始点設定(w1, h1)
        ' ptTakaku keeps the screen start of each vertex.
        ptTakaku(TakakuCount - 1) = ptStart                             '戻るで線の始点に戻す
    End Sub

    Private Sub 多角床入力()
        Dim i As Integer
        ' TakakuCount is the next free index, so it is one more than the vertex count. E.g. four
        ' clicks leave it at 5 and give n = 4.
        Dim n As Integer = TakakuCount - 1
        Dim Syurui As Integer = 500
        Dim Bango As Integer
        ' Polygon state is cleared before the checks, so a rejected polygon is discarded, not kept
        ' for more points.
        TakakuNyurokuChk = False
        TakakuCount = 0
        drawFlag = False
        ' At least three vertices are needed, plus room for one row per edge.
        If n < 3 Or LineCount + n > 1000 Then
            Console.Beep()
            Exit Sub
        End If
        If WorkSentakuSyile = 5 Then                                    '1/4床
            四分床入力(n)
            Exit Sub
        End If
        If WorkSentakuSyile = 12 Then                                   '面積ライン（MensekiData は 0 行目から、種類 1 床・2 屋根・3 小屋裏・4 バルコニー）
            ' MensekiData rows start at 0, so the total must stay within UBound + 1.
            If MensekiCount + n > UBound(MensekiData) + 1 Then
                Console.Beep()
                Exit Sub
            End If
            KobetuMensekiCount = KobetuMensekiCount + 1
            For i = 1 To n
                MensekiData(MensekiCount, 0) = Kaisu
                MensekiData(MensekiCount, 1) = Int(TakakuX(i) * 10 + 0.1) / 10
                MensekiData(MensekiCount, 2) = Int(TakakuY(i) * 10 + 0.1) / 10
                ' i Mod n + 1 wraps the last vertex back to the first. E.g. n = 4 and i = 4 give
                ' vertex 1.
                MensekiData(MensekiCount, 4) = Int(TakakuX(i Mod n + 1) * 10 + 0.1) / 10
                MensekiData(MensekiCount, 5) = Int(TakakuY(i Mod n + 1) * 10 + 0.1) / 10
                ' Choose maps styles 120, 121, 122 and 123 to area types 1, 2, 4 and 3.
                MensekiData(MensekiCount, 7) = Choose(WorkStyle - 119, 1, 2, 4, 3)
                MensekiData(MensekiCount, 8) = KobetuMensekiCount
                MensekiData(MensekiCount, 9) = 1
                MensekiCount = MensekiCount + 1
            Next
            HozonCHK = True
            ToolStrip戻る.Enabled = True
            戻るToolStripMenuItem.Enabled = True
            GamenSaihyoji()
            Exit Sub
        End If
        Situmei = Situmei1
        If WorkSentakuSyile = 11 Then                                   '床剛性
            Syurui = 13
            YukaGoseiCount = YukaGoseiCount + 1
            Bango = YukaGoseiCount
        ElseIf WorkSentakuSyile = 8 Then                                '床区画（名称 X1,X2… / Y1,Y2…、面積）
            Syurui = 14
            YukaKukakuCount = YukaKukakuCount + 1
            Bango = YukaKukakuCount
            Situmei = IIf(WorkStyle = 21, "X", "Y")
            ' The name is X or Y followed by one more than the number of distinct zone numbers
            ' already on this floor with the same column 7 code. E.g. two existing X zones give
            ' "X3".
            Situmei = Situmei & (Enumerable.Range(1, LineCount).Where(Function(j) CadData(j, 0) = 14 And CadData(j, 8) = Kaisu And CadData(j, 7) = IIf(WorkStyle = 21, 44, 45)).Select(Function(j) CadData(j, 9)).Distinct().Count() + 1)
            ' The ring is closed for a moment by copying vertex 1 to slot n + 1, so the area
            ' routine sees a closed polygon; TakakuCount is reset afterwards.
            TakakuX(n + 1) = TakakuX(1)
            TakakuY(n + 1) = TakakuY(1)
            TakakuCount = n + 1
            多角床面積重心算定()
            TakakuCount = 0
        Else
            TakakuYukaCount = TakakuYukaCount + 1
            Bango = TakakuYukaCount
        End If
        For i = 1 To n
            LineCount = LineCount + 1
            CadData(LineCount, 0) = Syurui
            CadData(LineCount, 1) = Int(TakakuX(i) * 10 + 0.1) / 10
            CadData(LineCount, 2) = Int(TakakuY(i) * 10 + 0.1) / 10
            CadData(LineCount, 3) = Int(TakakuX(i Mod n + 1) * 10 + 0.1) / 10
            CadData(LineCount, 4) = Int(TakakuY(i Mod n + 1) * 10 + 0.1) / 10
            CadData(LineCount, 5) = Situmei
            CadData(LineCount, 6) = 1
            CadData(LineCount, 7) = 7
            CadData(LineCount, 8) = Kaisu
            CadData(LineCount, 9) = Bango
            CadData(LineCount, 10) = 8
            CadData(LineCount, 14) = SitumeiHyoji1
            CadData(LineCount, 15) = YukaZokuSei
            If Syurui = 14 Then
                CadData(LineCount, 7) = IIf(WorkStyle = 21, 44, 45)
                ' The area is truncated to two decimals. E.g. 12.3456 gives 12.34.
                CadData(LineCount, 10) = Fix(TakakuYukaMENSEKI * 100) / 100
            ElseIf Syurui = 13 Then
                ' Floor-stiffness rows keep only geometry, floor and number; their name, colour
                ' and attribute columns are zeroed.
                For Each c In {5, 7, 10, 14, 15}
                    CadData(LineCount, c) = 0
                Next
            End If
        Next
        ' WorkYukaLineCount passes the edge count on to the recalculation that follows for
        ' ordinary polygon floors.
        WorkYukaLineCount = n
        If Syurui = 500 Then 多角床面積重心再計算()
        GamenSaihyoji()
        HozonCHK = True
        ToolStrip戻る.Enabled = True
        戻るToolStripMenuItem.Enabled = True
        YukaMensekiSantei()
    End Sub

    '----------------------------------------------------------------------
    '　機能：柱（単柱 6・通し柱 8・出隅柱 9）。通し柱・出隅柱は柱か壁端のある所だけ
    '----------------------------------------------------------------------
    Private Sub 柱入力()
        Dim i As Integer
        Dim Syurui As Integer
        Dim Ari As Boolean = False
        Select Case WorkStyle
            Case 19                                                     '単柱はオフセット（Panel属性移動）を足した位置
                Syurui = 6
                ' Only single columns take the offset typed in the panel, truncated to 0.1. Val
                ' gives 0 for non-numeric text.
                WX = WX + Fix(Val(Text属性移動Ｘ.Text) * 10) / 10
                WY = WY + Fix(Val(Text属性移動Ｙ.Text) * 10) / 10
            Case 23 : Syurui = 8
            Case 24 : Syurui = 9
            Case 200 : Syurui = 400                                     '入力接合金物
            ' From the dispatch, only style 36 reaches this branch.
            Case Else : Syurui = 200                                    '制震金具（方向 DanperNo）
        End Select
        For i = 1 To LineCount
            ' A row at this point on the same floor with the same type is a duplicate. For type
            ' 200 the DanperNo must also match, so dampers in different directions can share a
            ' point.
            If CadData(i, 8) = Kaisu And 点一致(i, 1) Then
                If CadData(i, 0) = Syurui And (Syurui <> 200 OrElse CadData(i, 10) = DanperNo) Then
                    Console.Beep()                                      '同じ柱がある
                    Exit Sub
                End If
                ' An existing column, or the start of a wall, at the point counts as support. The
                ' ElseIf also accepts the far end of a wall.
                If CadData(i, 0) = 6 Or CadData(i, 0) = 4 Or CadData(i, 0) = 41 Then Ari = True
            ElseIf CadData(i, 8) = Kaisu And (CadData(i, 0) = 4 Or CadData(i, 0) = 41) And 点一致(i, 3) Then
                Ari = True
            End If
        Next
        ' Single columns (6) need no support; every other type does.
        If Syurui <> 6 And Ari = False Then
            Console.Beep()                                              '柱がないところは入力不可
            Exit Sub
        End If
        If LineCount = 1000 Then
            MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        LineCount = LineCount + 1
        CadData(LineCount, 0) = Syurui
        CadData(LineCount, 1) = Int(WX * 10 + 0.1) / 10
        CadData(LineCount, 2) = Int(WY * 10 + 0.1) / 10
        ' A point item is stored as a zero-length row whose two ends are equal.
        CadData(LineCount, 3) = CadData(LineCount, 1)
        CadData(LineCount, 4) = CadData(LineCount, 2)
        CadData(LineCount, 8) = Kaisu
        If Syurui = 200 Then CadData(LineCount, 10) = DanperNo
        HozonCHK = True
        ToolStrip戻る.Enabled = True
        戻るToolStripMenuItem.Enabled = True
        GamenSaihyoji()
    End Sub

    '----------------------------------------------------------------------
    '　機能：火打（角点 WX,WY から OffsetBord の角 HiutiNO・距離 OsetHiuti へ、火打設定の下書きと同じ形）
    '----------------------------------------------------------------------
    Private Sub 火打入力()
        ' HiutiNO gives the signs: 0 → (+,+), 1 → (+,−), 2 → (−,−), 3 → (−,+). E.g. 0 with corner
        ' (0,0) and no offset gives a row from (747,153) to (153,747).
        Dim sx As Integer = IIf(HiutiNO < 2, 1, -1)
        Dim sy As Integer = IIf(HiutiNO = 0 Or HiutiNO = 3, 1, -1)
        If LineCount = 1000 Then
            MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        LineCount = LineCount + 1
        CadData(LineCount, 0) = 12
        CadData(LineCount, 1) = Int((WX + OsetHiuti(0) + sx * 747) * 10 + 0.1) / 10
        CadData(LineCount, 2) = Int((WY + OsetHiuti(1) + sy * 153) * 10 + 0.1) / 10
        CadData(LineCount, 3) = Int((WX + OsetHiuti(0) + sx * 153) * 10 + 0.1) / 10
        CadData(LineCount, 4) = Int((WY + OsetHiuti(1) + sy * 747) * 10 + 0.1) / 10
        CadData(LineCount, 7) = 25
        CadData(LineCount, 8) = Kaisu
        CadData(LineCount, 9) = HiutiSyurui
        HozonCHK = True
        GamenSaihyoji()
    End Sub

    ''' <summary>True when the end at columns c, c+1 of row i lies within SakuzuGosa of WX, WY.</summary>
    Private Function 点一致(ByVal i As Integer, ByVal c As Integer) As Boolean
        ' The tolerance is inclusive and each axis is tested on its own, so the match area is a
        ' square, not a circle.
        Return Math.Abs(CadData(i, c) - WX) <= SakuzuGosa And Math.Abs(CadData(i, c + 1) - WY) <= SakuzuGosa
    End Function

    '----------------------------------------------------------------------
    '　機能：選択して属性編集を開く
    '----------------------------------------------------------------------
    Private Sub 選択()
        ' WWorkLine is reset so the fallback below can tell that no line was picked.
        WWorkLine = 0
        Select Case WorkSentakuSyile
            Case 2
                ToriSinSentaku()
            Case 3
                TenSentaku()
            Case 4
                HariSentaku()
            Case 13
                単線選択()
            Case Else
                TansenSentaku()
                ' In a single-line If, everything after Then belongs to it. Floor selection is
                ' tried only when no line was picked in floor modes, and YukaSentaku runs only if
                ' YukaSentaku2 did not set SentakuZumiChk.
                If WWorkLine = 0 And (WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 10) Then YukaSentaku2() : If SentakuZumiChk = False Then YukaSentaku()
        End Select
        ' 何も選ばれていなければ属性編集は開かない
        属性編集()
    End Sub

    '----------------------------------------------------------------------
    '　機能：移動・複写（エリアで囲む → 基準点 → 移動先）
    '----------------------------------------------------------------------
    Private Sub 移動複写(ByVal w1 As Integer, ByVal h1 As Integer)
        Dim i As Integer
        Dim j As Integer
        Dim Yuka As Boolean = (WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 10)
        Dim Bango As Integer
        bDown = False
        ' There are three phases: pick items, click a base point, click the destination.
        ' IdoHukusyaChk and drawFlag tell them apart.
        If IdoHukusyaChk = False Then
            If drawFlag = False Then Exit Sub
            PX3 = WX
            PY3 = WY
            ' Floors are picked by a single click; other items by the area from the pending corner
            ' to here.
            If Yuka Then                                                '床はクリックで持ち上げる
                TansenSakujo()
                TansenSakujoChk = False
            Else
                EriaSerch()
            End If
            drawFlag = False
            ' The routine moves on to the base-point phase only when something was picked.
            If ItijiDataCount > 0 Then
                IdoHukusyaChk = True
                ToolStripStatusLabel1.Text = "　基準点を左クリック　取り消しは、右クリック"
            End If
            GamenSaihyoji()
        ElseIf drawFlag = False Then
            PointStyleSelect()
            始点設定(w1, h1)
            ' 移動先の下書き（基準点からのずれ）
            For i = 1 To Math.Min(ItijiDataCount, 50)
                ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
            Next
            KakudaiKaisu = 0
        Else
            PointStyleSelect()
            ' Copy writes the originals back here before the moved set is added, so it reserves
            ' twice the picked count.
            If LineCount + ItijiDataCount * IIf(WorkStyle = 5, 2, 1) > 1000 Then
                MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' A copied floor gets a new number chosen by the type of the first picked row. For
            ' other types Bango stays 0 and column 9 is untouched.
            If WorkStyle = 5 And Yuka Then                              '複写した床は新しい番号
                Select Case ItijiData(1, 0)
                    Case 2, 10, 21 : Kaku4Count = Kaku4Count + 1 : Bango = Kaku4Count
                    Case 5, 51 : Kaku3Count = Kaku3Count + 1 : Bango = Kaku3Count
                    Case 500 : TakakuYukaCount = TakakuYukaCount + 1 : Bango = TakakuYukaCount
                End Select
            End If
            For i = 1 To ItijiDataCount
                ' For a copy, each original row is written back to CadData before its shifted
                ' version is made.
                If WorkStyle = 5 Then                                   '複写元を戻す
                    For j = 0 To 15
                        CadData(LineCount + 1, j) = ItijiData(i, j)
                    Next
                    LineCount = LineCount + 1
                End If
                ' Each point is shifted by the base-to-destination offset. E.g. base (1000,1000)
                ' and destination (1910,1000) add 910 to x.
                ItijiData(i, 1) = ItijiData(i, 1) + WX - PX1
                ItijiData(i, 3) = ItijiData(i, 3) + WX - PX1
                ItijiData(i, 2) = ItijiData(i, 2) + WY - PY1
                ItijiData(i, 4) = ItijiData(i, 4) + WY - PY1
                ' Type 500 rows also carry a point in columns 12 and 13, which must move with the
                ' outline.
                If ItijiData(i, 0) = 500 Then
                    ItijiData(i, 12) = ItijiData(i, 12) + WX - PX1
                    ItijiData(i, 13) = ItijiData(i, 13) + WY - PY1
                End If
                If Bango > 0 Then ItijiData(i, 9) = Bango
            Next
            ToriyameIdoCopy()
            KabeSeiri()
            HozonCHK = True
        End If
    End Sub

    '----------------------------------------------------------------------
    '　機能：平行複写・移動（線を指定 → 側をクリック、距離は Oset）
    '----------------------------------------------------------------------
    Private Sub 平行複写(ByVal w1 As Integer, ByVal h1 As Integer)
        Dim j As Integer
        ' The first click picks the line. WorkLine 0 means no line was near, so nothing is stored.
        If HeikoLine = 0 Then
            LineSarch()
            If WorkLine = 0 Then
                Console.Beep()
                Exit Sub
            End If
            HeikoLine = WorkLine
            始点設定(w1, h1)
            Exit Sub
        End If
        ' A positive offset Oset and room for one more row are both needed; a move needs no new
        ' row, but the check applies anyway.
        If Val(Oset) <= 0 Or LineCount = 1000 Then
            Console.Beep()
            Exit Sub
        End If
        WorkLine = HeikoLine
        ' The new end points are read from wxx1 to wyy2 right after this call.
        HeikoHukusya()
        ' With CopyMoveChk 0 the row is duplicated and the copy is moved; otherwise the original
        ' row itself is changed.
        If CopyMoveChk = 0 Then                                         '複写
            LineCount = LineCount + 1
            For j = 0 To 15
                CadData(LineCount, j) = CadData(HeikoLine, j)
            Next
            WorkLine = LineCount
        End If
        CadData(WorkLine, 1) = Int(wxx1 * 10 + 0.1) / 10
        CadData(WorkLine, 2) = Int(wyy1 * 10 + 0.1) / 10
        CadData(WorkLine, 3) = Int(wxx2 * 10 + 0.1) / 10
        CadData(WorkLine, 4) = Int(wyy2 * 10 + 0.1) / 10
        HeikoLine = 0
        drawFlag = False
        ' Only type 4 rows trigger wall tidying.
        If CadData(WorkLine, 0) = 4 Then KabeSeiri()
        HozonCHK = True
        GamenSaihyoji()
    End Sub

    '----------------------------------------------------------------------
    '　機能：補助線の延長・短縮（HojoHensyu 1）と連結（HojoHensyu 2）
    '　備考：延長は指定補助線の近い端をクリック位置の線上の点へ、連結は２本の近い端を交点へ
    '----------------------------------------------------------------------
    Private Sub 補助線編集(ByVal w1 As Integer, ByVal h1 As Integer)
        Dim dx, dy, t, dx2, dy2, d As Double
        ' In join mode every click searches for a line; in extend mode only the first click does,
        ' and the second click is a snapped point.
        If HojoLine = 0 Or HojoHensyu = 2 Then
            LineSarch()
            If WorkLine = 0 Then
                Console.Beep()
                Exit Sub
            End If
            If HojoLine = 0 Then
                HojoLine = WorkLine
                始点設定(w1, h1)
                Exit Sub
            End If
            ' Picking the same line again does nothing, and HojoLine stays set.
            If WorkLine = HojoLine Then Exit Sub
        Else
            PointStyleSelect()
        End If
        ' A snapshot is taken before any endpoint changes, which matches the undo items enabled at
        ' the end.
        TempCad保存()
        dx = CadData(HojoLine, 3) - CadData(HojoLine, 1)
        dy = CadData(HojoLine, 4) - CadData(HojoLine, 2)
        If HojoHensyu = 1 Then
            ' t projects the click onto the picked line. E.g. line (0,0)-(1000,0) and click
            ' (1500,300) give t = 1.5 and the point (1500,0).
            t = ((WX - CadData(HojoLine, 1)) * dx + (WY - CadData(HojoLine, 2)) * dy) / (dx * dx + dy * dy)
        Else
            ' ２本の直線の交点（平行なら連結しない）
            dx2 = CadData(WorkLine, 3) - CadData(WorkLine, 1)
            dy2 = CadData(WorkLine, 4) - CadData(WorkLine, 2)
            ' d is the cross product of the two directions; 0 means the lines are parallel and no
            ' join is made.
            d = dx * dy2 - dy * dx2
            If d = 0 Then
                Console.Beep()
                HojoLine = 0
                drawFlag = False
                Exit Sub
            End If
            ' E.g. HojoLine (0,0)-(1000,0) and WorkLine (500,-100)-(500,100) give d = 200000 and t
            ' = 0.5, so both lines meet at (500,0).
            t = ((CadData(WorkLine, 1) - CadData(HojoLine, 1)) * dy2 - (CadData(WorkLine, 2) - CadData(HojoLine, 2)) * dx2) / d
            WX = CadData(HojoLine, 1) + dx * t
            WY = CadData(HojoLine, 2) + dy * t
            補助線端移動(WorkLine)
        End If
        ' This point is the same intersection in join mode. It is recomputed so both modes share
        ' the code that moves HojoLine's end.
        WX = CadData(HojoLine, 1) + dx * t
        WY = CadData(HojoLine, 2) + dy * t
        補助線端移動(HojoLine)
        HojoLine = 0
        drawFlag = False
        HozonCHK = True
        戻るToolStripMenuItem.Enabled = True
        ToolStrip戻る.Enabled = True
        GamenSaihyoji()
    End Sub

    ''' <summary>Moves the end of row i nearer to WX, WY onto WX, WY.</summary>
    Private Sub 補助線端移動(ByVal i As Integer)
        Dim c As Integer = 1
        ' Squared distances are compared. The end point is moved only when it is strictly nearer,
        ' so a tie moves the start.
        If (CadData(i, 3) - WX) ^ 2 + (CadData(i, 4) - WY) ^ 2 < (CadData(i, 1) - WX) ^ 2 + (CadData(i, 2) - WY) ^ 2 Then c = 3
        CadData(i, c) = Int(WX * 10 + 0.1) / 10
        CadData(i, c + 1) = Int(WY * 10 + 0.1) / 10
    End Sub

End Class
