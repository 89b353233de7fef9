Partial Public Class zokuseihensyu

    'テキストに入る時、テキスト全選択が有効ならまとめて反転する
    Private Sub Text全選択_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TextBox1.Enter, Textゾーン２補正床倍.Enter, Textゾーン２補正種類.Enter, Textゾーン２補正距離.Enter, Text任意軸名.Enter, Text区画名称.Enter, Text合成ゾーン１床倍.Enter, _
        Text合成ゾーン１床量.Enter, Text合成ゾーン１種類.Enter, Text合成ゾーン１距離.Enter, Text合成ゾーン２床倍.Enter, Text合成ゾーン２床量.Enter, Text合成ゾーン２種類.Enter, Text合成ゾーン２距離.Enter, _
        Text合成ゾーン３床倍.Enter, Text合成ゾーン３種類.Enter, Text回転角度.Enter, Text壁線方向距離変更.Enter, Text斜め軸増減.Enter, Text斜め軸長.Enter, Text最短距離２.Enter, _
        Text火打Ｘオフセット.Enter, Text火打Ｙオフセット.Enter, Text物置高.Enter, TextＸ座標オフセット.Enter, TextＸ座標基準.Enter, TextＸ方向増減.Enter, TextＸ方向長.Enter, _
        TextＹ座標オフセット.Enter, TextＹ座標基準.Enter, TextＹ方向増減.Enter, TextＹ方向長.Enter
        ' When whole-text selection is off, the default caret behaviour is left alone and m_bFlag
        ' is not touched.
        If TextSentakuChk = False Then Exit Sub
        sender.SelectAll()
        'ボタンが押された状態であるか調べる
        If Control.MouseButtons <> System.Windows.Forms.MouseButtons.None Then
            m_bFlag = True                          'MouseDownイベントがキャンセルされたときのフラグをセット
        End If
    End Sub

    'テキストをクリックしたときの処理。クリックするとテキストがまとめて反転する
    Private Sub Text全選択_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
        TextBox1.MouseDown, Textゾーン２補正床倍.MouseDown, Textゾーン２補正種類.MouseDown, Textゾーン２補正距離.MouseDown, Text任意軸名.MouseDown, Text区画名称.MouseDown, _
        Text合成ゾーン１床倍.MouseDown, Text合成ゾーン１床量.MouseDown, Text合成ゾーン１種類.MouseDown, Text合成ゾーン１距離.MouseDown, Text合成ゾーン２床倍.MouseDown, _
        Text合成ゾーン２床量.MouseDown, Text合成ゾーン２種類.MouseDown, Text合成ゾーン２距離.MouseDown, Text合成ゾーン３床倍.MouseDown, Text合成ゾーン３種類.MouseDown, Text回転角度.MouseDown, _
        Text壁線方向距離変更.MouseDown, Text斜め軸増減.MouseDown, Text斜め軸長.MouseDown, Text最短距離２.MouseDown, Text火打Ｘオフセット.MouseDown, Text火打Ｙオフセット.MouseDown, _
        Text物置高.MouseDown, TextＸ座標オフセット.MouseDown, TextＸ座標基準.MouseDown, TextＸ方向増減.MouseDown, TextＸ方向長.MouseDown, TextＹ座標オフセット.MouseDown, _
        TextＹ座標基準.MouseDown, TextＹ方向増減.MouseDown, TextＹ方向長.MouseDown
        ' The selection is redone only once per entry. Clearing the flag lets later clicks inside
        ' the box position the caret normally.
        If m_bFlag = True Then                  '前のクリックがキャンセルされた
            sender.SelectAll()
            m_bFlag = False
        End If
    End Sub

End Class
