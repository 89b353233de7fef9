Partial Public Class kankyo

    '-------------------------------------------------------------------------------
    '　処理概要：文字列選択（テキスト全選択ＯＮのとき、入ったテキストをまとめて反転）
    '　引　数　：sender：イベント生成元
    '　　　　　：e：イベント
    '-------------------------------------------------------------------------------
    Private Sub Textグリッド寸法_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            Textグリッド寸法.Enter, Text仕様１金物１.Enter, Text仕様１金物１０.Enter, Text仕様１金物１１.Enter, Text仕様１金物２.Enter, Text仕様１金物３.Enter, _
            Text仕様１金物４.Enter, Text仕様１金物５.Enter, Text仕様１金物６.Enter, Text仕様１金物７.Enter, Text仕様１金物８.Enter, Text仕様１金物９.Enter, _
            Text仕様２金物１.Enter, Text仕様２金物１０.Enter, Text仕様２金物１１.Enter, Text仕様２金物２.Enter, Text仕様２金物３.Enter, Text仕様２金物４.Enter, _
            Text仕様２金物５.Enter, Text仕様２金物６.Enter, Text仕様２金物７.Enter, Text仕様２金物８.Enter, Text仕様２金物９.Enter, Text仕様２金符1.Enter, _
            Text仕様２金符10.Enter, Text仕様２金符11.Enter, Text仕様２金符2.Enter, Text仕様２金符3.Enter, Text仕様２金符4.Enter, Text仕様２金符5.Enter, _
            Text仕様２金符6.Enter, Text仕様２金符7.Enter, Text仕様２金符8.Enter, Text仕様２金符9.Enter, Text作図誤差.Enter, Text制震分割.Enter, _
            Text制震基点.Enter, Text制震幅.Enter, Text制震高.Enter, Text吸着距離.Enter, Text多雪最深積雪.Enter, Text天井平家.Enter, Text天井１階.Enter, _
            Text天井２階.Enter, Text小窓高.Enter, Text掃出高.Enter, Text斜め壁誤差.Enter, Text新基準軽い屋根.Enter, Text新基準軽い階床.Enter, _
            Text新基準重い屋根.Enter, Text新基準重い階床.Enter, Text旧基準一般床.Enter, Text旧基準軽い屋根.Enter, Text旧基準重い屋根.Enter, Text横架平家.Enter, _
            Text横架１階.Enter, Text横架２階.Enter, Text準１倍率.Enter, Text準１材質.Enter, Text準２倍率.Enter, Text準３倍率.Enter, Text準３材質.Enter, _
            Text準４倍率.Enter, Text準４材質.Enter, Text準５倍率.Enter, Text準５材質.Enter, Text第１種地盤係数.Enter, Text第２種地盤係数.Enter, _
            Text第３種地盤係数.Enter, Text腰窓中.Enter, Text腰窓大.Enter, Text自動保存時間.Enter, Text表示座標.Enter, Text階高平家.Enter, _
            Text階高１階.Enter, Text階高２階.Enter, Text静岡地震係数.Enter, Text静岡性能ばらつき.Enter, TextＤＸＦ文字制限.Enter, TextＤＸＦ柱幅.Enter, _
            TextＤＸＦ筋かい底辺.Enter, TextＤＸＦ筋かい高.Enter

        ' TextSentakuChk is the whole-selection switch and is checked on each entry. When it is
        ' False, focus arrives with the control's own caret placement and m_bFlag is left
        ' untouched, so the MouseDown handler below does nothing either.
        If TextSentakuChk = True Then
            ' sender is typed as Object, so SelectAll is a late-bound call and every control in
            ' the Handles list must expose it. After a Tab or other keyboard entry, this selection
            ' is what the user sees. After a click, the click itself places the caret and would
            ' replace it, which is why the mouse button is checked next.
            sender.SelectAll()

            'ボタンが押された状態であるか調べる
            If Control.MouseButtons <> System.Windows.Forms.MouseButtons.None Then
                'フラグをセットする
                m_bFlag = True
            End If
        End If

    End Sub

    'クリックで入ったときは、続くMouseDownでもう一度まとめて反転する
    Private Sub Textグリッド寸法_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
            Textグリッド寸法.MouseDown, Text仕様１金物１.MouseDown, Text仕様１金物１０.MouseDown, Text仕様１金物１１.MouseDown, Text仕様１金物２.MouseDown, _
            Text仕様１金物３.MouseDown, Text仕様１金物４.MouseDown, Text仕様１金物５.MouseDown, Text仕様１金物６.MouseDown, Text仕様１金物７.MouseDown, _
            Text仕様１金物８.MouseDown, Text仕様１金物９.MouseDown, Text仕様２金物１.MouseDown, Text仕様２金物１０.MouseDown, Text仕様２金物１１.MouseDown, _
            Text仕様２金物２.MouseDown, Text仕様２金物３.MouseDown, Text仕様２金物４.MouseDown, Text仕様２金物５.MouseDown, Text仕様２金物６.MouseDown, _
            Text仕様２金物７.MouseDown, Text仕様２金物８.MouseDown, Text仕様２金物９.MouseDown, Text仕様２金符1.MouseDown, Text仕様２金符10.MouseDown, _
            Text仕様２金符11.MouseDown, Text仕様２金符2.MouseDown, Text仕様２金符3.MouseDown, Text仕様２金符4.MouseDown, Text仕様２金符5.MouseDown, _
            Text仕様２金符6.MouseDown, Text仕様２金符7.MouseDown, Text仕様２金符8.MouseDown, Text仕様２金符9.MouseDown, Text作図誤差.MouseDown, _
            Text制震分割.MouseDown, Text制震基点.MouseDown, Text制震幅.MouseDown, Text制震高.MouseDown, Text吸着距離.MouseDown, _
            Text多雪最深積雪.MouseDown, Text天井平家.MouseDown, Text天井１階.MouseDown, Text天井２階.MouseDown, Text小窓高.MouseDown, _
            Text掃出高.MouseDown, Text斜め壁誤差.MouseDown, Text新基準軽い屋根.MouseDown, Text新基準軽い階床.MouseDown, Text新基準重い屋根.MouseDown, _
            Text新基準重い階床.MouseDown, Text旧基準一般床.MouseDown, Text旧基準軽い屋根.MouseDown, Text旧基準重い屋根.MouseDown, Text横架平家.MouseDown, _
            Text横架１階.MouseDown, Text横架２階.MouseDown, Text準１倍率.MouseDown, Text準１材質.MouseDown, Text準２倍率.MouseDown, _
            Text準３倍率.MouseDown, Text準３材質.MouseDown, Text準４倍率.MouseDown, Text準４材質.MouseDown, Text準５倍率.MouseDown, _
            Text準５材質.MouseDown, Text第１種地盤係数.MouseDown, Text第２種地盤係数.MouseDown, Text第３種地盤係数.MouseDown, Text腰窓中.MouseDown, _
            Text腰窓大.MouseDown, Text自動保存時間.MouseDown, Text表示座標.MouseDown, Text階高平家.MouseDown, Text階高１階.MouseDown, _
            Text階高２階.MouseDown, Text静岡地震係数.MouseDown, Text静岡性能ばらつき.MouseDown, TextＤＸＦ文字制限.MouseDown, TextＤＸＦ柱幅.MouseDown, _
            TextＤＸＦ筋かい底辺.MouseDown, TextＤＸＦ筋かい高.MouseDown

        ' m_bFlag is one field shared by every listed box and is set only by the Enter handler
        ' while a button is down. A MouseDown on a box that already has focus therefore leaves the
        ' caret where the user clicked and allows ordinary drag selection.
        If m_bFlag Then 'フラグがたっている場合
            ' This is the same late-bound call as in the Enter handler, repeated on the press that
            ' brought focus in by mouse.
            sender.SelectAll()
            ' Clearing here limits the re-selection to the first press after entering. Later
            ' clicks in the same box place the caret normally until Enter sets the flag again.
            m_bFlag = False 'フラグをクリア
        End If

    End Sub

End Class
