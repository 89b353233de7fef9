' Turns the base, offset, length and adjustment text boxes into a start and end point in WWork,
' and resets the selection value held in drawing data. ZahyoHenko picks one of three formula sets
' from WWorkLine and WorkSentakuSyile, then a case from Kijunten. It writes WWork(0) X start,
' WWork(1) X end, WWork(2) Y start and WWork(3) Y end. Except on the WWorkLine path, it then sets
' the offset and adjustment boxes back to "0.0". TansenSentakuKaijo and TansenSentakuKaijo1 walk
' CadData rows 1 to LineCount, and each rewrites column 7 for rows holding 5 with a different
' column 0 value.
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------------------------------
    '表示文字座標,寸法表示用　座標変換関数
    Private Sub ZahyoHenko()
        ' Val reads each box up to the first character it cannot parse, so empty or non-numeric
        ' text counts as 0 and raises no error. A Kijunten outside 0 to 8 matches no case and
        ' leaves WWork holding its earlier values.
        If WWorkLine <> 0 Then '引出線の時
            Select Case Kijunten    '指示点が
                Case 0 '開始点の時
                    ' When WWyy1 is not less than WWyy2, the X start and end swap so that WWork(0)
                    ' is the larger X, while Y stays the same. Example: base 100, offset 10,
                    ' length 40, adjustment 0 gives X 90 and 130 here, or 130 and 90 in the Else
                    ' part.
                    If WWyy1 < WWyy2 Then
                        WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2 '表示文字列開始点のＸ座標
                        WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2 '表示文字列終了点のＸ座標
                        WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2 '表示文字列開始点のＹ座標
                        WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2 '表示文字列終了点のＹ座標
                    Else
                        WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2 '表示文字列開始点のＸ座標
                        WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2 '表示文字列終了点のＸ座標
                        WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2 '表示文字列開始点のＹ座標
                        WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2 '表示文字列終了点のＹ座標
                    End If
                ' Unlike case 0, Y runs the full length below the shifted base instead of half on
                ' each side. Example: base 50, offset 0, length 20, adjustment 4 gives Y start 26
                ' and Y end 50.
                Case 1 '終了点の時
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2 '表示文字列開始点のＸ座標
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2 '表示文字列終了点のＸ座標
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) '表示文字列開始点のＹ座標
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) '表示文字列終了点のＹ座標
                Case 2 'スタート座標の時
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2 '表示文字列開始点のＸ座標
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2 '表示文字列終了点のＸ座標
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) '表示文字列開始点のＹ座標
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) '表示文字列終了点のＹ座標
                Case 3 'エンド座標の時
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) '表示文字列開始点のＸ座標
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) '表示文字列終了点のＸ座標
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2 '表示文字列開始点のＹ座標
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2 '表示文字列終了点のＹ座標
                ' Cases 4 to 6 end X at the shifted base and case 7 starts X there, with the full
                ' length on the other side. Only the Y formulas tell cases 4, 5 and 6 apart.
                Case 4 '上から下の時
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) '表示文字列開始点のＸ座標
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) '表示文字列終了点のＸ座標
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2 '表示文字列開始点のＹ座標
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2 '表示文字列終了点のＹ座標
                Case 5 '下から上の時
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) '表示文字列開始点のＸ座標
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) '表示文字列終了点のＸ座標
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) '表示文字列開始点のＹ座標
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) '表示文字列終了点のＹ座標
                ' Here Y start sits above Y end by the full length, the reverse of case 6 in the
                ' later Select block.
                Case 6 '右から左の時
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) '表示文字列開始点のＸ座標
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) '表示文字列終了点のＸ座標
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) '表示文字列開始点のＹ座標
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) '表示文字列終了点のＹ座標
                Case 7 '左から右の時
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) '表示文字列開始点のＸ座標
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) '表示文字列終了点のＸ座標
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) '表示文字列開始点のＹ座標
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) '表示文字列終了点のＹ座標
                ' Y end is computed below Y start, so WWork(3) is smaller than WWork(2) whenever
                ' length plus adjustment is positive.
                Case 8 '左上の時
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) '表示文字列開始点のＸ座標
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) '表示文字列終了点のＸ座標
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) '表示文字列開始点のＹ座標
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) '表示文字列終了点のＹ座標
            End Select
            ' Returning here skips the reset at the end of the method, so the offset and
            ' adjustment boxes keep their values after a WWorkLine call.
            Exit Sub
        ElseIf WorkSentakuSyile = 1 Or WorkSentakuSyile = 9 Then   'テキストまたはテキスト根記入
            Select Case Kijunten    '指示点が
                Case 1 '上から下の時
                    WWork(0) = Val(TextＸ座標基準.Text)
                    WWork(1) = Val(TextＸ座標基準.Text)
                    ' Each case collapses one axis to the base point and stretches the other by
                    ' length plus adjustment. Example: base Y 200, length 30, adjustment -5 gives
                    ' Y start 175 and Y end 200.
                    WWork(2) = Val(TextＹ座標基準.Text) - Val(TextＹ方向長.Text) - Val(TextＹ方向増減.Text)
                    WWork(3) = Val(TextＹ座標基準.Text)
                Case 2 '下から上の時
                    WWork(0) = Val(TextＸ座標基準.Text)
                    WWork(1) = Val(TextＸ座標基準.Text)
                    WWork(2) = Val(TextＹ座標基準.Text)
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)
                Case 3 '左から右の時
                    WWork(0) = Val(TextＸ座標基準.Text)
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)
                    WWork(2) = Val(TextＹ座標基準.Text)
                    WWork(3) = Val(TextＹ座標基準.Text)
                Case 4 '右から左の時
                    ' X start lies left of the base by length plus adjustment, which keeps
                    ' WWork(0) no greater than WWork(1) when that sum is positive.
                    WWork(0) = Val(TextＸ座標基準.Text) - Val(TextＸ方向長.Text) - Val(TextＸ方向増減.Text)
                    WWork(1) = Val(TextＸ座標基準.Text)
                    WWork(2) = Val(TextＹ座標基準.Text)
                    WWork(3) = Val(TextＹ座標基準.Text)
            End Select
        Else
            ' Same nine Kijunten cases as the WWorkLine path, with offsets applied. Case 0 has no
            ' WWyy1/WWyy2 swap, case 6 runs Y in the opposite direction, and control falls through
            ' to the reset below.
            Select Case Kijunten    '指示点が
                Case 0 '開始点の時
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2 '表示文字列開始点のＸ座標
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2 '表示文字列終了点のＸ座標
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2 '表示文字列開始点のＹ座標
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2 '表示文字列終了点のＹ座標
                Case 1 '終了点の時
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2 '表示文字列開始点のＸ座標
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2 '表示文字列終了点のＸ座標
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) '表示文字列開始点のＹ座標
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) '表示文字列終了点のＹ座標
                Case 2 'スタート座標の時
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2 '表示文字列開始点のＸ座標
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) / 2 '表示文字列終了点のＸ座標
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) '表示文字列開始点のＹ座標
                    ' Adding length and adjustment without parentheses gives the same sum as the
                    ' parenthesised form in the WWorkLine path.
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text) '表示文字列終了点のＹ座標
                Case 3 'エンド座標の時
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) '表示文字列開始点のＸ座標
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text) '表示文字列終了点のＸ座標
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2 '表示文字列開始点のＹ座標
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2 '表示文字列終了点のＹ座標
                Case 4 '上から下の時
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) '表示文字列開始点のＸ座標
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) '表示文字列終了点のＸ座標
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2 '表示文字列開始点のＹ座標
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) / 2 '表示文字列終了点のＹ座標
                Case 5 '下から上の時
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) '表示文字列開始点のＸ座標
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) '表示文字列終了点のＸ座標
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) '表示文字列開始点のＹ座標
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) '表示文字列終了点のＹ座標
                ' Y goes upward from the shifted base to base plus the full length, while X still
                ' ends at the base.
                Case 6 '右から左の時
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) '表示文字列開始点のＸ座標
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) '表示文字列終了点のＸ座標
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) '表示文字列開始点のＹ座標
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) '表示文字列終了点のＹ座標
                Case 7 '左から右の時
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) '表示文字列開始点のＸ座標
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) '表示文字列終了点のＸ座標
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) '表示文字列開始点のＹ座標
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) + (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) '表示文字列終了点のＹ座標
                Case 8 '左上の時
                    WWork(0) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) '表示文字列開始点のＸ座標
                    WWork(1) = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) + (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) '表示文字列終了点のＸ座標
                    WWork(2) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) '表示文字列開始点のＹ座標
                    WWork(3) = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) '表示文字列終了点のＹ座標
            End Select
        End If
        ' Clearing the offset and adjustment boxes after they are folded into WWork stops a second
        ' call from adding them again. The base and length boxes keep their text.
        TextＸ座標オフセット.Text = "0.0"
        TextＹ座標オフセット.Text = "0.0"
        TextＸ方向増減.Text = "0.0"
        TextＹ方向増減.Text = "0.0"
    End Sub
    ''' <summary>
    ''' With WorkSentakuSyile 13 it clears column 9 of KabetyoData. Otherwise it puts back column 7
    ''' of CadData rows that hold 5, for column 0 values 4 and 1 only.
    ''' </summary>
    Private Sub TansenSentakuKaijo()
        Dim i As Integer
        If WorkSentakuSyile = 13 Then    '壁倍率文字列の時
            ' KabetyoData rows are counted from 0 to KabetyoCount - 1, while CadData below runs
            ' from 1 to LineCount inclusive. A count of 0 runs neither loop.
            For i = 0 To KabetyoCount - 1
                KabetyoData(i, 9) = 0
            Next i
        Else
            For i = 1 To LineCount
                ' Only rows whose column 7 equals 5 change, so a second call finds nothing left to
                ' rewrite.
                If CadData(i, 7) = 5 And CadData(i, 0) = 4 Then '選択色の折線の時
                    ' Column 10 equal to 30 gets a fixed 20. Otherwise the value comes from column
                    ' 9; for example, column 9 of 3 gives 3 * 2 + 9 = 15.
                    If CadData(i, 10) = 30 Then
                        CadData(i, 7) = 20
                    Else
                        CadData(i, 7) = CadData(i, 9) * 2 + 9
                    End If
                ElseIf CadData(i, 7) = 5 And CadData(i, 0) = 1 Then '選択色の文字列の時
                    ' Rows with any other column 0 value keep 5 here, including 41, which
                    ' TansenSentakuKaijo1 handles.
                    CadData(i, 7) = 6
                End If
            Next i
        End If
    End Sub
    ''' <summary>
    ''' Restores column 7 for rows with column 0 equal to 41, which TansenSentakuKaijo skips, so
    ''' both have to run to restore both kinds. It ignores WorkSentakuSyile and never touches
    ''' KabetyoData.
    ''' </summary>
    Private Sub TansenSentakuKaijo1()
        Dim i As Integer
        For i = 1 To LineCount
            If CadData(i, 7) = 5 And CadData(i, 0) = 41 Then '選択色の寸法の時
                ' The new value is column 10 plus 35. For example, column 10 of 2 gives 37.
                CadData(i, 7) = CadData(i, 10) + 35
            End If
        Next i
    End Sub
End Class
