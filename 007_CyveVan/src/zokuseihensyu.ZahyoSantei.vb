' Recomputes the form's size and reference-point text boxes from the selection extents WWxx1,
' WWxx2, WWyy1 and WWyy2, and marks the reference point on main_bord with a temporary circle.
' ZahyoSantei first erases the previous circle by drawing over it in white, at the coordinates
' still held in the reference text boxes. It then writes new lengths and a reference point chosen
' by Kijunten, zeroes the offset and increment boxes, and draws a blue circle at the new point.
' Whether erasing and drawing happen depends on WorkSentakuSyile and on whether the selection
' differs from the one remembered in SentakuKabeNo or SentakuYukaZahyo, so those fields carry
' state between calls.
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    Private Sub ZahyoSantei()

        ' And binds tighter than Or, so the exit is taken when either of the first two counts is
        ' positive, or when SentakuKaku4Count is positive together with KaitenChk being True.
        If SentakuKaku3Count > 0 Or SentakuTakakuYukaCount > 0 Or SentakuKaku4Count > 0 And KaitenChk = True Then
            Exit Sub
        End If
        Dim CenterPoint(2) As Integer             '入力された基準座標（円の中心）
        Dim ZahyoPen As New Pen(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim YukaZahyoHenkou As Boolean = SentakuYukaZahyo(1) <> WWxx1 Or SentakuYukaZahyo(2) <> WWxx2 Or SentakuYukaZahyo(3) <> WWyy1 Or SentakuYukaZahyo(4) <> WWyy2

        gZO = maincad.main_bord.CreateGraphics()
        wZO = maincad.main_bord.Width
        hZO = maincad.main_bord.Height
        ' Puts the origin at the board centre shifted by the fractions GentenX and GentenY of its
        ' size, for example width 800 and GentenX 0.1 give an x shift of 400 + 80 = 480; the
        ' negative y scale makes y grow upward.
        gZO.TranslateTransform(wZO / 2 + wZO * GentenX, hZO / 2 + hZO * GentenY)
        gZO.ScaleTransform(scaleFactor, -scaleFactor)

        ''最後の記事を消す処理（白で丸を書く）
        '座標表示用の仮の円を消す
        CenterPoint(1) = Int(Val(TextＸ座標基準.Text))
        CenterPoint(2) = Int(Val(TextＹ座標基準.Text))

        ZahyoPen.Width = 50
        ' Modes 1 and 9 only erase when the same line is selected again and the text no longer
        ' equals the midpoint; a new line is simply remembered.
        If WorkSentakuSyile = 1 Or WorkSentakuSyile = 9 Then
            If WWorkLine <> SentakuKabeNo Then
                SentakuKabeNo = WWorkLine
            Else
                ' Compares formatted strings, so WWxx1 = 100 and WWxx2 = 205 must match the text
                ' "152.5" exactly; when both match, nothing is erased.
                If TextＸ座標基準.Text = Format((WWxx1 + WWxx2) / 2, "0.0") And TextＹ座標基準.Text = Format((WWyy1 + WWyy2) / 2, "0.0") Then
                Else
                    ZahyoPen.Dispose()
                    ZahyoPen = New Pen(ColorTranslator.FromOle(RGB(255, 255, 255)))
                    ZahyoPen.Width = 50                 '0からセットしないと、指定通りにセットされない？
                    gZO.DrawEllipse(ZahyoPen, CenterPoint(1) - 50, CenterPoint(2) - 50, 100, 100)                     'x座標・y座標位置に円を書く
                End If
            End If
        ElseIf WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 10 Then
            ' A changed floor selection is only stored; the white erasing circle is drawn only
            ' when the same extents arrive again.
            If SentakuYukaZahyo(1) <> WWxx1 Or SentakuYukaZahyo(2) <> WWxx2 Or SentakuYukaZahyo(3) <> WWyy1 Or SentakuYukaZahyo(4) <> WWyy2 Then
                SentakuYukaZahyo(1) = WWxx1
                SentakuYukaZahyo(2) = WWxx2
                SentakuYukaZahyo(3) = WWyy1
                SentakuYukaZahyo(4) = WWyy2
            Else
                ZahyoPen.Dispose()
                ZahyoPen = New Pen(ColorTranslator.FromOle(RGB(255, 255, 255)))
                ZahyoPen.Width = 50                 '0からセットしないと、指定通りにセットされない？
                gZO.DrawEllipse(ZahyoPen, CenterPoint(1) - 50, CenterPoint(2) - 50, 100, 100)                     'x座標・y座標位置に円を書く
            End If
        End If
        ' Every case sets both lengths to absolute differences; only the reference point varies.
        ' For case 0 with x from 100 to 300 and y from 50 to 150, the boxes become 200.0, 100.0
        ' and reference 200.0, 100.0. A Kijunten outside 0 to 8 leaves these four boxes unchanged.
        Select Case Kijunten
            Case 0
                '基準点が左下
                TextＸ方向長.Text = Format(Math.Abs(WWxx1 - WWxx2), "0.0")
                TextＹ方向長.Text = Format(Math.Abs(WWyy1 - WWyy2), "0.0")
                TextＸ座標基準.Text = Format((WWxx1 + WWxx2) / 2, "0.0")
                TextＹ座標基準.Text = Format((WWyy1 + WWyy2) / 2, "0.0")
            Case 1
                '基準点が左上
                TextＸ方向長.Text = Format(Math.Abs(WWxx1 - WWxx2), "0.0")
                TextＹ方向長.Text = Format(Math.Abs(WWyy1 - WWyy2), "0.0")
                TextＸ座標基準.Text = Format((WWxx1 + WWxx2) / 2, "0.0")
                TextＹ座標基準.Text = Format(WWyy2, "0.0")
            Case 2
                '基準点が右下
                TextＸ方向長.Text = Format(Math.Abs(WWxx1 - WWxx2), "0.0")
                TextＹ方向長.Text = Format(Math.Abs(WWyy1 - WWyy2), "0.0")
                TextＸ座標基準.Text = Format((WWxx1 + WWxx2) / 2, "0.0")
                TextＹ座標基準.Text = Format(WWyy1, "0.0")
            Case 3
                '基準点が右上
                TextＸ方向長.Text = Format(Math.Abs(WWxx1 - WWxx2), "0.0")
                TextＹ方向長.Text = Format(Math.Abs(WWyy1 - WWyy2), "0.0")
                TextＸ座標基準.Text = Format(WWxx1, "0.0")
                TextＹ座標基準.Text = Format((WWyy1 + WWyy2) / 2, "0.0")
            Case 4
                '基準点が下中央
                TextＸ方向長.Text = Format(Math.Abs(WWxx1 - WWxx2), "0.0")
                TextＹ方向長.Text = Format(Math.Abs(WWyy1 - WWyy2), "0.0")
                TextＸ座標基準.Text = Format(WWxx2, "0.0")
                TextＹ座標基準.Text = Format((WWyy1 + WWyy2) / 2, "0.0")
            Case 5
                '基準点が上中央
                TextＸ方向長.Text = Format(Math.Abs(WWxx1 - WWxx2), "0.0")
                TextＹ方向長.Text = Format(Math.Abs(WWyy1 - WWyy2), "0.0")
                TextＸ座標基準.Text = Format(WWxx2, "0.0")
                TextＹ座標基準.Text = Format(WWyy2, "0.0")
            Case 6
                '基準点が同様に設定してきた場合
                TextＸ方向長.Text = Format(Math.Abs(WWxx1 - WWxx2), "0.0")
                TextＹ方向長.Text = Format(Math.Abs(WWyy1 - WWyy2), "0.0")
                ' Grouped as (WorkSentakuSyile = 0 And CadData(WWorkLine, 0) <> 1) Or 6 Or 10; Or
                ' does not short-circuit, so CadData is read with WWorkLine in every mode.
                If WorkSentakuSyile = 0 And CadData(WWorkLine, 0) <> 1 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 10 Then
                    If WWorkLine <> 0 Then
                        '最初に入力した開口→２つめ
                        TextＸ座標基準.Text = Format(WWxx2, "0.0")
                        TextＹ座標基準.Text = Format(WWyy2, "0.0")
                    Else
                        TextＸ座標基準.Text = Format(WWxx2, "0.0")
                        TextＹ座標基準.Text = Format(WWyy1, "0.0")
                    End If
                Else
                    ' Outside those modes the reference is taken from the end whose y is lower:
                    ' (WWxx1, WWyy1) when WWyy2 is greater, otherwise (WWxx2, WWyy2).
                    If WWyy2 > WWyy1 Then
                        TextＸ座標基準.Text = Format(WWxx1, "0.0")
                        TextＹ座標基準.Text = Format(WWyy1, "0.0")
                    Else
                        TextＸ座標基準.Text = Format(WWxx2, "0.0")
                        TextＹ座標基準.Text = Format(WWyy2, "0.0")
                    End If
                End If
            Case 7
                '基準点が左下
                TextＸ方向長.Text = Format(Math.Abs(WWxx1 - WWxx2), "0.0")
                TextＹ方向長.Text = Format(Math.Abs(WWyy1 - WWyy2), "0.0")
                TextＸ座標基準.Text = Format(WWxx1, "0.0")
                TextＹ座標基準.Text = Format(WWyy1, "0.0")
            Case 8
                '基準点が同様に設定してきた場合
                TextＸ方向長.Text = Format(Math.Abs(WWxx1 - WWxx2), "0.0")
                TextＹ方向長.Text = Format(Math.Abs(WWyy1 - WWyy2), "0.0")
                ' Same grouping as case 6, but each branch picks the opposite endpoint from case
                ' 6.
                If WorkSentakuSyile = 0 And CadData(WWorkLine, 0) <> 1 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 10 Then
                    If WWorkLine <> 0 Then
                        '最初に入力した開口→２つめ
                        TextＸ座標基準.Text = Format(WWxx1, "0.0")
                        TextＹ座標基準.Text = Format(WWyy1, "0.0")
                    Else
                        TextＸ座標基準.Text = Format(WWxx1, "0.0")
                        TextＹ座標基準.Text = Format(WWyy2, "0.0")
                    End If
                Else
                    If WWyy2 > WWyy1 Then
                        TextＸ座標基準.Text = Format(WWxx2, "0.0")
                        TextＹ座標基準.Text = Format(WWyy2, "0.0")
                    Else
                        TextＸ座標基準.Text = Format(WWxx1, "0.0")
                        TextＹ座標基準.Text = Format(WWyy1, "0.0")
                    End If
                End If
        End Select
        ' Each recalculation restarts the offset and increment boxes from zero.
        TextＸ座標オフセット.Text = "0.0"
        TextＹ座標オフセット.Text = "0.0"
        TextＸ方向増減.Text = "0.0"
        TextＹ方向増減.Text = "0.0"
        Text斜め軸増減.Text = "0.0"

        '座標表示用の仮の円を書く

        ZahyoPen.Dispose()
        ZahyoPen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
        CenterPoint(1) = Int(Val(TextＸ座標基準.Text))
        CenterPoint(2) = Int(Val(TextＹ座標基準.Text))

        ZahyoPen.Width = 50                         '0からセットしないと、指定通りにセットされない？
        ' Modes 1 and 9 get no blue circle here.
        If WorkSentakuSyile = 1 Or WorkSentakuSyile = 9 Then
        ElseIf WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 10 Then
            If YukaZahyoHenkou Then
                If KaitenChk = False Then                   '回転により数量を切りなおすときは仮のポインタは消さない
                    gZO.DrawEllipse(ZahyoPen, CenterPoint(1) - 50, CenterPoint(2) - 50, 100, 100)                 'x座標・y座標位置に円を書く
                End If
            End If
        End If
        ZahyoPen.Dispose()
        gZO.Dispose()

    End Sub

End Class
