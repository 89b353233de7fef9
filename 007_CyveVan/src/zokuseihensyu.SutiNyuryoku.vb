Partial Public Class zokuseihensyu

    '----------------------------------------------------------------------
    '　機能：数値入力の「入力」で、形を盤面の位置指定待ちにする
    '　備考：YukaKabeSutiNyuryoku は WWxx1～WWyy2（回転は SutiNyurokuZahyo）を、MouseMove の下書きは
    '　　　　ptSakuzu(0～SutiNyurokuDataCount-1) を、左クリック点からのずれとして読む
    '----------------------------------------------------------------------
    Private Sub 数値入力位置()
        Dim i, k As Integer
        Dim Kado(3) As PointF
        ' Clearing WWorkLine keeps the Button設定 branches that need a selected record from running
        ' while placing.
        WWorkLine = 0
        If SutiNyurokuData(20) <> 1 Then ZahyoHenko() '回転値算定は済
        WWxx1 = WWork(0) : WWxx2 = WWork(1)
        WWyy1 = WWork(2) : WWyy2 = WWork(3)
        ' 角は 回転値算定 と同じ順（左上・右上・右下・左下）
        Kado(0) = New PointF(WWxx1, WWyy2) : Kado(1) = New PointF(WWxx2, WWyy2)
        Kado(2) = New PointF(WWxx2, WWyy1) : Kado(3) = New PointF(WWxx1, WWyy1)
        ' A non-zero slot 17 replaces the axis-aligned corners with the rotated ones.
        If SutiNyurokuData(17) <> 0 Then
            For i = 0 To 3
                Kado(i) = New PointF(SutiNyurokuZahyo(i, 0), SutiNyurokuZahyo(i, 1))
            Next
        End If
        If WorkSentakuSyile = 1 Or WorkSentakuSyile = 9 Then          '壁：始点と終点
            SutiNyurokuDataCount = 2
            Kado(0) = New PointF(WWxx1, WWyy1) : Kado(1) = New PointF(WWxx2, WWyy2)
        ElseIf WorkSentakuSyile = 0 And SutiNyurokuData(16) > 0 Then  '三角（Ｌ1・L2・一ｗ1・コの字1 は角 2・1・3・0 を除く）
            SutiNyurokuDataCount = 3
            k = 0
            For i = 0 To 3
                ' For example, slot 16 = 2 drops corner 1 and packs corners 0, 2 and 3 into Kado(0
                ' to 2).
                If i <> Choose(SutiNyurokuData(16), 2, 1, 3, 0) Then
                    Kado(k) = Kado(i)
                    k = k + 1
                End If
            Next
        Else
            SutiNyurokuDataCount = 4
        End If
        For i = 0 To SutiNyurokuDataCount - 1
            ' Corners are scaled to pixels, and Y is negated for screen coordinates that grow
            ' downward.
            ptSakuzu(i).X = Int(Kado(i).X * scaleFactor)
            ptSakuzu(i).Y = -Int(Kado(i).Y * scaleFactor)
        Next
        ptEnd.X = -500000
        ptEnd.Y = -500000
        drawFlag = True
    End Sub

End Class
