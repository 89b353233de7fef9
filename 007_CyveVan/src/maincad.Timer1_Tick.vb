' On each tick of Timer1, compares a snapshot held in WWWork against the current coordinates
' (WWxx1, WWxx2, WWyy1, WWyy2) and the values that matter for the active selection mode
' WorkSentakuSyile. Those values come from globals or from rows of CadData, SinData or
' KabetyoData. When any tracked value differs, the snapshot is updated first, HozonCHK is set and
' the view is rebuilt through GamenSaihyoji or YukaSentaku, so a later tick with unchanged values
' does no work. A pending origin shift flagged by GentenIDOChk is handled first and stops the
' timer. At the end HozonCHK is copied into six other flags, and nothing here ever sets it back to
' False.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Edits made elsewhere only change the globals, and this handler detects them by comparison,
    ''' so a redraw happens once per change rather than once per tick.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Two-slot buffer used by mode 8 to compare the stored and current values as strings.
        Dim WWWork_YNString(1) As String
        ' WK_ZENStaing and WK_MAEStaing hold the current and stored values for mode 2, so that
        ' comparison is also done on strings.
        Dim WK_ZENStaing As String = ""
        Dim WK_MAEStaing As String = ""
        '-----------------------------------------------------
        '       グローバルＩＤからタチメＩＤに目つけられたら
        '-----------------------------------------------------
        If GentenIDOChk Then
            ' A flagged shift of zero in both X and Y leaves the flag set and the timer running,
            ' so it is checked again on the next tick.
            If GentenIDOX <> 0 Or GentenIDOY <> 0 Then
                HozonCHK = True
                GamenSaihyoji()
                ' Lets pending window messages, including the repaint, run before the flag is
                ' cleared; disabling the timer does not end this tick, and the mode checks below
                ' still run once.
                Application.DoEvents()
                GentenIDOChk = False
                Timer1.Enabled = False
            End If
        End If
        '----------------------------------------------
        ' 壁図形選択の場合（ＣａｓｅＮｏ１）
        '----------------------------------------------
        If WorkSentakuSyile = 1 Then
            ' Or evaluates every operand, so all three CadData columns of row WWorkLine are read
            ' on each tick, and WWorkLine must index a valid row. For example, if WWWork(0) is 100
            ' and WWxx1 has become 120, the test is true, the snapshot takes 120 and the screen is
            ' redrawn; the next tick finds them equal and skips.
            If WWWork(0) <> WWxx1 Or WWWork(1) <> WWxx2 Or WWWork(2) <> WWyy1 Or WWWork(3) <> WWyy2 Or WWWork(4) <> CadData(WWorkLine, 9) Or WWWork(5) <> CadData(WWorkLine, 10) Or WWWork(6) <> CadData(WWorkLine, 11) Then
                ' The snapshot is refreshed before the redraw so the same change is not acted on
                ' again on later ticks.
                WWWork(0) = WWxx1
                WWWork(1) = WWxx2
                WWWork(2) = WWyy1
                WWWork(3) = WWyy2
                WWWork(4) = CadData(WWorkLine, 9)
                WWWork(5) = CadData(WWorkLine, 10)
                WWWork(6) = CadData(WWorkLine, 11)
                HozonCHK = True
                GamenSaihyoji()
            End If
            '----------------------------------------------
            'ゾーン名称の選択の場合（ＣａｓｅＮｏ0）
            '----------------------------------------------
        ElseIf WorkSentakuSyile = 0 Then
            If WWWork(0) <> WWxx1 Or WWWork(1) <> WWxx2 Or WWWork(2) <> WWyy1 Or WWWork(3) <> WWyy2 Or WWWork(4) <> Situmei Or WWWork(5) <> YukaZokuSei Or WWWork(6) <> SitumeiHyoji Then
                WWWork(0) = WWxx1
                WWWork(1) = WWxx2
                WWWork(2) = WWyy1
                WWWork(3) = WWyy2
                WWWork(4) = Situmei
                WWWork(5) = YukaZokuSei
                WWWork(6) = SitumeiHyoji
                HozonCHK = True
                ' Column 0 of the row decides the redraw: kind 1 gets GamenSaihyoji, and any other
                ' kind goes through YukaSentaku.
                If CadData(WWorkLine, 0) = 1 Then
                    GamenSaihyoji()
                Else
                    YukaSentaku()
                End If
            End If
            '----------------------------------------------
            ' 床高さ変えた（CaseNo6）
            '----------------------------------------------
        ElseIf WorkSentakuSyile = 6 Then
            ' Only six slots are tracked in this mode, so WWWork(6) keeps whatever an earlier mode
            ' left there.
            If WWWork(0) <> WWxx1 Or WWWork(1) <> WWxx2 Or WWWork(2) <> WWyy1 Or WWWork(3) <> WWyy2 Or WWWork(4) <> KoyaTakasa Or WWWork(5) <> TaiyoPanel Then
                WWWork(0) = WWxx1
                WWWork(1) = WWxx2
                WWWork(2) = WWyy1
                WWWork(3) = WWyy2
                WWWork(4) = KoyaTakasa
                WWWork(5) = TaiyoPanel
                HozonCHK = True
                YukaSentaku()
            End If
            '----------------------------------------------
            ' 立面形状選択の場合（ＣａｓｅＮｏ３）
            '----------------------------------------------
        ElseIf WorkSentakuSyile = 3 Then
            ' The row kind decides what is watched: kind 6 watches only the first X and Y, kind
            ' 400 watches only column 11, and any other kind is never redrawn from here.
            If CadData(WWorkLine, 0) = 6 Then
                If WWWork(0) <> WWxx1 Or WWWork(2) <> WWyy1 Then
                    WWWork(0) = WWxx1
                    WWWork(2) = WWyy1
                    HozonCHK = True
                    GamenSaihyoji()
                End If
            ElseIf CadData(WWorkLine, 0) = 400 Then  'バルコニー手摺の場合
                If WWWork(4) <> CadData(WWorkLine, 11) Then
                    WWWork(4) = CadData(WWorkLine, 11)
                    HozonCHK = True
                    GamenSaihyoji()
                End If
            End If
            '----------------------------------------------
            'その他の選択の場合（ＣａｓｅＮｏ4）
            '----------------------------------------------
        ElseIf WorkSentakuSyile = 4 Then
            ' This mode watches position only, so a change to other values alone does not trigger
            ' a redraw.
            If WWWork(0) <> WWxx1 Or WWWork(1) <> WWxx2 Or WWWork(2) <> WWyy1 Or WWWork(3) <> WWyy2 Then
                WWWork(0) = WWxx1
                WWWork(1) = WWxx2
                WWWork(2) = WWyy1
                WWWork(3) = WWyy2
                HozonCHK = True
                GamenSaihyoji()
            End If
            '----------------------------------------------
            'サッシの前の及び後ろ寸法を選択の場合（ＣａｓｅＮｏ8）
            '----------------------------------------------
        ElseIf WorkSentakuSyile = 8 Then
            ' Both sides become String before the comparison, so the test is on their text forms
            ' rather than on any numeric value.
            WWWork_YNString(0) = WWWork(4)
            WWWork_YNString(1) = CadData(WWorkLine, 5)
            If WWWork_YNString(0) <> WWWork_YNString(1) Then
                WWWork(4) = CadData(WWorkLine, 5)
                HozonCHK = True
                GamenSaihyoji()
            End If
            '-----------------------------------------------------
            '欄間を選択した場合（訂正したのか）ＣａｓｅＮｏ９
            '-----------------------------------------------------
        ElseIf WorkSentakuSyile = 9 Then
            ' Same pattern as mode 1, but the attribute slots follow CadData columns 5, 9 and 10.
            If WWWork(0) <> WWxx1 Or WWWork(1) <> WWxx2 Or WWWork(2) <> WWyy1 Or WWWork(3) <> WWyy2 Or WWWork(4) <> CadData(WWorkLine, 5) Or WWWork(5) <> CadData(WWorkLine, 9) Or WWWork(6) <> CadData(WWorkLine, 10) Then
                WWWork(0) = WWxx1
                WWWork(1) = WWxx2
                WWWork(2) = WWyy1
                WWWork(3) = WWyy2
                WWWork(4) = CadData(WWorkLine, 5)
                WWWork(5) = CadData(WWorkLine, 9)
                WWWork(6) = CadData(WWorkLine, 10)
                HozonCHK = True
                GamenSaihyoji()
            End If
            '-----------------------------------------------------
            '条件押入れ
            '----------------------------------------------------
        ElseIf WorkSentakuSyile = 10 Then
            ' The values checked match mode 0, but the redraw always goes through YukaSentaku,
            ' whatever the row kind.
            If WWWork(0) <> WWxx1 Or WWWork(1) <> WWxx2 Or WWWork(2) <> WWyy1 Or WWWork(3) <> WWyy2 Or WWWork(4) <> Situmei Or WWWork(5) <> YukaZokuSei Or WWWork(6) <> SitumeiHyoji Then
                WWWork(0) = WWxx1
                WWWork(1) = WWxx2
                WWWork(2) = WWyy1
                WWWork(3) = WWyy2
                WWWork(4) = Situmei
                WWWork(5) = YukaZokuSei
                WWWork(6) = SitumeiHyoji
                HozonCHK = True
                YukaSentaku()
            End If
            '-----------------------------------------------------
            '笠木ぞっぽ厚さ(Ｃａｓｅ11
            '-----------------------------------------------------
        ElseIf WorkSentakuSyile = 11 Then
            ' Kind 12 watches the four coordinates plus column 9, and kind 13 watches only column
            ' 10; And evaluates both sides, so the coordinate test runs even for other kinds.
            If CadData(WWorkLine, 0) = 12 And (WWWork(0) <> WWxx1 Or WWWork(1) <> WWxx2 Or WWWork(2) <> WWyy1 Or WWWork(3) <> WWyy2 Or WWWork(4) <> CadData(WWorkLine, 9)) Then
                WWWork(0) = WWxx1
                WWWork(1) = WWxx2
                WWWork(2) = WWyy1
                WWWork(3) = WWyy2
                WWWork(4) = CadData(WWorkLine, 9)
                HozonCHK = True
                GamenSaihyoji()
            ElseIf CadData(WWorkLine, 0) = 13 And WWWork(4) <> CadData(WWorkLine, 10) Then
                WWWork(4) = CadData(WWorkLine, 10)
                HozonCHK = True
                GamenSaihyoji()
            End If
            '-----------------------------------------------------
            '真壁基礎図形の場合Ｃａｓｅ2
            '-----------------------------------------------------
        ElseIf WorkSentakuSyile = 2 And WorkStyle = 6 Then
            ' Reached only when mode 2 coincides with WorkStyle 6, so mode 2 under any other
            ' WorkStyle is never checked; the value comes from column 18 of SinData row
            ' SinWorkLine rather than from CadData.
            WK_ZENStaing = SinData(SinWorkLine, 18)
            WK_MAEStaing = WWWork(4)
            If WK_MAEStaing <> WK_ZENStaing Then
                WWWork(4) = SinData(SinWorkLine, 18)
                HozonCHK = True
                GamenSaihyoji()
            End If
            '-----------------------------------------------------
            '廻り
            '-----------------------------------------------------
        ElseIf WorkSentakuSyile = 12 Then
            If WWWork(0) <> WWxx1 Or WWWork(1) <> WWxx2 Or WWWork(2) <> WWyy1 Or WWWork(3) <> WWyy2 Then
                WWWork(0) = WWxx1
                WWWork(1) = WWxx2
                WWWork(2) = WWyy1
                WWWork(3) = WWyy2
                HozonCHK = True
                GamenSaihyoji()
            End If
            '-----------------------------------------------------
            '特注建具(Ｃａｓｅ１３
            '-----------------------------------------------------
        ElseIf WorkSentakuSyile = 13 AndAlso (WWWork(0) <> WWxx1 Or WWWork(1) <> WWxx2 Or WWWork(2) <> WWyy1 Or WWWork(3) <> WWyy2 Or WWWork(4) <> KabetyoData(WWorkLine, 6)) Then
            ' For mode 13 the change test sits in the ElseIf condition itself, and AndAlso means
            ' KabetyoData is read only when the mode is 13.
            WWWork(0) = WWxx1
            WWWork(1) = WWxx2
            WWWork(2) = WWyy1
            WWWork(3) = WWyy2
            WWWork(4) = KabetyoData(WWorkLine, 6)
            HozonCHK = True
            GamenSaihyoji()
        End If

        ' These flags are overwritten from HozonCHK on every tick, whether or not anything
        ' changed. Once a change has set HozonCHK, this handler never turns them back to False.
        stuvwxy = HozonCHK
        stuuwxy = HozonCHK
        stuvvxy = HozonCHK
        stuvxxy = HozonCHK
        sttvwxy = HozonCHK
        stuwwxy = HozonCHK
    End Sub

End Class
