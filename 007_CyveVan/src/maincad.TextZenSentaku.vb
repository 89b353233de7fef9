Partial Public Class maincad

    '-------------------------------------------------------------------------------
    '　処理概要：文字列選択（テキスト全選択ＯＮのとき、入ったテキストをまとめて反転）
    '　引　数　：sender：イベント生成元
    '　　　　　：e：イベント
    '-------------------------------------------------------------------------------
    Private Sub Text100_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            Text100.Enter, Text101.Enter, Text102.Enter, Text103.Enter, Text200.Enter, Text201.Enter, Text202.Enter, _
            Text203.Enter, Text300.Enter, Text301.Enter, Text302.Enter, Text303.Enter, Textばらつき.Enter, Textバル採用重量1.Enter, _
            Textバル採用重量2.Enter, Textバル積載1.Enter, Textバル積載2.Enter, Textバル荷重1.Enter, Textバル荷重2.Enter, Textバル重量1.Enter, _
            Textバル重量2.Enter, Textバル面積1.Enter, Textバル面積2.Enter, Textベタ基礎コン重.Enter, Textベタ基礎内立厚.Enter, Textベタ基礎内立重.Enter, _
            Textベタ基礎内立長.Enter, Textベタ基礎内立高.Enter, Textベタ基礎厚.Enter, Textベタ基礎合計重量.Enter, Textベタ基礎外立厚.Enter, _
            Textベタ基礎外立重.Enter, Textベタ基礎外立長.Enter, Textベタ基礎外立高.Enter, Textベタ基礎採用重量.Enter, Textベタ基礎重.Enter, Textベタ基礎面.Enter, _
            Text内壁仕上重量11.Enter, Text内壁仕上重量12.Enter, Text内壁仕上重量13.Enter, Text内壁仕上重量21.Enter, Text内壁仕上重量22.Enter, _
            Text内壁仕上重量23.Enter, Text内壁仕上重量31.Enter, Text内壁仕上重量32.Enter, Text内壁仕上重量33.Enter, Text内壁採用重量1.Enter, _
            Text内壁採用重量2.Enter, Text内壁採用重量3.Enter, Text内壁重量1.Enter, Text内壁重量2.Enter, Text内壁重量3.Enter, Text内壁長1.Enter, _
            Text内壁長2.Enter, Text内壁長3.Enter, Text内壁開口率1.Enter, Text内壁開口率2.Enter, Text内壁開口率3.Enter, Text内壁開口面積1.Enter, _
            Text内壁開口面積2.Enter, Text内壁開口面積3.Enter, Text内壁面積1.Enter, Text内壁面積2.Enter, Text内壁面積3.Enter, Text制震壁量１.Enter, _
            Text制震壁量２.Enter, Text制震金具名.Enter, Text単位グリッド.Enter, Text地耐力その他.Enter, Text地耐力平家.Enter, Text地耐力床面1.Enter, _
            Text地耐力床面2.Enter, Text地耐力床面3.Enter, Text地耐力重量0.Enter, Text地耐力重量1.Enter, Text地耐力重量2.Enter, Text地耐力重量3.Enter, _
            Text地耐力重量計.Enter, Text地耐力階高１階.Enter, Text地耐力階高２階.Enter, Text地耐力階高３階.Enter, Text地震地域係数.Enter, Text壁仕倍率１.Enter, _
            Text壁仕倍率２.Enter, Text壁仕倍率３.Enter, Text壁仕要素１.Enter, Text壁仕要素２.Enter, Text壁仕要素３.Enter, Text外壁仕上重量11.Enter, _
            Text外壁仕上重量12.Enter, Text外壁仕上重量13.Enter, Text外壁仕上重量21.Enter, Text外壁仕上重量22.Enter, Text外壁仕上重量23.Enter, _
            Text外壁仕上重量31.Enter, Text外壁仕上重量32.Enter, Text外壁仕上重量33.Enter, Text外壁採用重量1.Enter, Text外壁採用重量2.Enter, _
            Text外壁採用重量3.Enter, Text外壁重量1.Enter, Text外壁重量2.Enter, Text外壁重量3.Enter, Text外壁長1.Enter, Text外壁長2.Enter, _
            Text外壁長3.Enter, Text外壁開口率1.Enter, Text外壁開口率2.Enter, Text外壁開口率3.Enter, Text外壁開口面積1.Enter, Text外壁開口面積2.Enter, _
            Text外壁開口面積3.Enter, Text外壁面積1.Enter, Text外壁面積2.Enter, Text外壁面積3.Enter, Text天井平家.Enter, Text天井１階.Enter, _
            Text天井２階.Enter, Text小屋裏積載1.Enter, Text小屋裏積載2.Enter, Text小屋裏積載3.Enter, Text小屋裏荷重1.Enter, Text小屋裏荷重2.Enter, _
            Text小屋裏荷重3.Enter, Text小屋裏重量1.Enter, Text小屋裏重量2.Enter, Text小屋裏重量3.Enter, Text小屋裏面積1.Enter, Text小屋裏面積2.Enter, _
            Text小屋裏面積3.Enter, Text小窓高.Enter, Text屋根仕上重量11.Enter, Text屋根仕上重量12.Enter, Text屋根仕上重量13.Enter, _
            Text屋根仕上重量21.Enter, Text屋根仕上重量22.Enter, Text屋根仕上重量23.Enter, Text屋根仕上重量31.Enter, Text屋根仕上重量32.Enter, _
            Text屋根仕上重量33.Enter, Text屋根勾配係数1.Enter, Text屋根勾配係数2.Enter, Text屋根勾配係数3.Enter, Text屋根単位重量1.Enter, _
            Text屋根単位重量2.Enter, Text屋根単位重量3.Enter, Text屋根採用重量1.Enter, Text屋根採用重量2.Enter, Text屋根採用重量3.Enter, Text屋根積載1.Enter, _
            Text屋根積載2.Enter, Text屋根積載3.Enter, Text屋根重量1.Enter, Text屋根重量2.Enter, Text屋根重量3.Enter, Text屋根面積1.Enter, _
            Text屋根面積2.Enter, Text屋根面積3.Enter, Text属性移動座標Ｘ.Enter, Text属性移動座標Ｙ.Enter, Text属性移動Ｘ.Enter, Text属性移動Ｙ.Enter, _
            Text工事名称.Enter, Text工事場所.Enter, Text布地耐力その他均.Enter, Text布地耐力その他重.Enter, Text布地耐力その他長.Enter, Text布地耐力平家均.Enter, _
            Text布地耐力平家重.Enter, Text布地耐力平家長.Enter, Text布基礎コン重.Enter, Text布基礎ベース巾.Enter, Text布基礎単位重.Enter, Text布基礎合計重.Enter, _
            Text布基礎土コン重.Enter, Text布基礎平家重.Enter, Text布基礎平家長.Enter, Text布基礎無し重.Enter, Text布基礎無し長.Enter, Text布基礎立壁厚.Enter, _
            Text布基礎立壁高1.Enter, Text布基礎立壁高2.Enter, Text布基礎２階重.Enter, Text布基礎２階長.Enter, Text布必要地耐力その他.Enter, _
            Text布必要地耐力平家.Enter, Text床仕上重量11.Enter, Text床仕上重量12.Enter, Text床仕上重量13.Enter, Text床仕上重量21.Enter, _
            Text床仕上重量22.Enter, Text床仕上重量23.Enter, Text床仕上重量31.Enter, Text床仕上重量32.Enter, Text床仕上重量33.Enter, Text床倍率1.Enter, _
            Text床倍率2.Enter, Text床倍率3.Enter, Text床倍率4.Enter, Text床倍率5.Enter, Text床倍率仕様1.Enter, Text床倍率仕様2.Enter, _
            Text床倍率仕様3.Enter, Text床倍率仕様4.Enter, Text床倍率仕様5.Enter, Text床採用重量1.Enter, Text床採用重量2.Enter, Text床採用重量3.Enter, _
            Text床積載荷重1.Enter, Text床積載荷重2.Enter, Text床積載荷重3.Enter, Text床重量1.Enter, Text床重量2.Enter, Text床重量3.Enter, _
            Text床面積1.Enter, Text床面積2.Enter, Text床面積3.Enter, Text掃出高.Enter, Text提出年月日.Enter, Text横架平家.Enter, Text横架１階.Enter, _
            Text横架２階.Enter, Text準１倍率.Enter, Text準１材質.Enter, Text準２倍率.Enter, Text準３倍率.Enter, Text準３材質.Enter, Text準４倍率.Enter, _
            Text準４材質.Enter, Text準５倍率.Enter, Text準５材質.Enter, Text筋かい面Ｘ１.Enter, Text筋かい面Ｘ２.Enter, Text筋かい面Ｘ３.Enter, _
            Text筋かい面Ｙ１.Enter, Text筋かい面Ｙ２.Enter, Text筋かい面Ｙ３.Enter, Text耐風屋根勾配.Enter, Text腰窓中.Enter, Text腰窓大.Enter, _
            Text設計事名１.Enter, Text設計事名２.Enter, Text設計事登録.Enter, Text設計住所１.Enter, Text設計住所２.Enter, Text設計氏名.Enter, _
            Text設計資格.Enter, Text設計郵便.Enter, Text設計電話.Enter, Text軒の出係数1.Enter, Text軒の出係数2.Enter, Text軒の出係数3.Enter, _
            Text階高平家.Enter, Text階高１階.Enter, Text階高２階.Enter, Text１種地盤.Enter, Text２種地盤.Enter, Text３種地盤.Enter

        ' Every listed field shares this handler, so the setting decides for all of them at once.
        ' When TextSentakuChk is off, nothing is selected and m_bFlag stays untouched, so the
        ' MouseDown handler below has nothing to act on. When it is on, the whole text is selected
        ' each time focus enters a field, whether by Tab, Enter-key moves from the KeyPress
        ' handlers, or a click.
        If TextSentakuChk = True Then
            ' sender is typed Object, so SelectAll is resolved at run time, and each control wired
            ' to this handler must provide it. A control named in the Handles list without a
            ' SelectAll method would fail here only when it receives focus, not when the code is
            ' built.
            sender.SelectAll()

            'ボタンが押された状態であるか調べる
            If Control.MouseButtons <> System.Windows.Forms.MouseButtons.None Then
                'フラグをセットする
                m_bFlag = True
            End If
        End If

    End Sub

    'クリックで入ったときは、続くMouseDownでもう一度まとめて反転する
    Private Sub Text100_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
            Text100.MouseDown, Text101.MouseDown, Text102.MouseDown, Text103.MouseDown, Text200.MouseDown, _
            Text201.MouseDown, Text202.MouseDown, Text203.MouseDown, Text300.MouseDown, Text301.MouseDown, _
            Text302.MouseDown, Text303.MouseDown, Textばらつき.MouseDown, Textバル採用重量1.MouseDown, Textバル採用重量2.MouseDown, _
            Textバル積載1.MouseDown, Textバル積載2.MouseDown, Textバル荷重1.MouseDown, Textバル荷重2.MouseDown, Textバル重量1.MouseDown, _
            Textバル重量2.MouseDown, Textバル面積1.MouseDown, Textバル面積2.MouseDown, Textベタ基礎コン重.MouseDown, Textベタ基礎内立厚.MouseDown, _
            Textベタ基礎内立重.MouseDown, Textベタ基礎内立長.MouseDown, Textベタ基礎内立高.MouseDown, Textベタ基礎厚.MouseDown, _
            Textベタ基礎合計重量.MouseDown, Textベタ基礎外立厚.MouseDown, Textベタ基礎外立重.MouseDown, Textベタ基礎外立長.MouseDown, _
            Textベタ基礎外立高.MouseDown, Textベタ基礎採用重量.MouseDown, Textベタ基礎重.MouseDown, Textベタ基礎面.MouseDown, _
            Text内壁仕上重量11.MouseDown, Text内壁仕上重量12.MouseDown, Text内壁仕上重量13.MouseDown, Text内壁仕上重量21.MouseDown, _
            Text内壁仕上重量22.MouseDown, Text内壁仕上重量23.MouseDown, Text内壁仕上重量31.MouseDown, Text内壁仕上重量32.MouseDown, _
            Text内壁仕上重量33.MouseDown, Text内壁採用重量1.MouseDown, Text内壁採用重量2.MouseDown, Text内壁採用重量3.MouseDown, _
            Text内壁重量1.MouseDown, Text内壁重量2.MouseDown, Text内壁重量3.MouseDown, Text内壁長1.MouseDown, Text内壁長2.MouseDown, _
            Text内壁長3.MouseDown, Text内壁開口率1.MouseDown, Text内壁開口率2.MouseDown, Text内壁開口率3.MouseDown, Text内壁開口面積1.MouseDown, _
            Text内壁開口面積2.MouseDown, Text内壁開口面積3.MouseDown, Text内壁面積1.MouseDown, Text内壁面積2.MouseDown, Text内壁面積3.MouseDown, _
            Text制震壁量１.MouseDown, Text制震壁量２.MouseDown, Text制震金具名.MouseDown, Text単位グリッド.MouseDown, Text地耐力その他.MouseDown, _
            Text地耐力平家.MouseDown, Text地耐力床面1.MouseDown, Text地耐力床面2.MouseDown, Text地耐力床面3.MouseDown, Text地耐力重量0.MouseDown, _
            Text地耐力重量1.MouseDown, Text地耐力重量2.MouseDown, Text地耐力重量3.MouseDown, Text地耐力重量計.MouseDown, Text地耐力階高１階.MouseDown, _
            Text地耐力階高２階.MouseDown, Text地耐力階高３階.MouseDown, Text地震地域係数.MouseDown, Text壁仕倍率１.MouseDown, Text壁仕倍率２.MouseDown, _
            Text壁仕倍率３.MouseDown, Text壁仕要素１.MouseDown, Text壁仕要素２.MouseDown, Text壁仕要素３.MouseDown, Text外壁仕上重量11.MouseDown, _
            Text外壁仕上重量12.MouseDown, Text外壁仕上重量13.MouseDown, Text外壁仕上重量21.MouseDown, Text外壁仕上重量22.MouseDown, _
            Text外壁仕上重量23.MouseDown, Text外壁仕上重量31.MouseDown, Text外壁仕上重量32.MouseDown, Text外壁仕上重量33.MouseDown, _
            Text外壁採用重量1.MouseDown, Text外壁採用重量2.MouseDown, Text外壁採用重量3.MouseDown, Text外壁重量1.MouseDown, Text外壁重量2.MouseDown, _
            Text外壁重量3.MouseDown, Text外壁長1.MouseDown, Text外壁長2.MouseDown, Text外壁長3.MouseDown, Text外壁開口率1.MouseDown, _
            Text外壁開口率2.MouseDown, Text外壁開口率3.MouseDown, Text外壁開口面積1.MouseDown, Text外壁開口面積2.MouseDown, _
            Text外壁開口面積3.MouseDown, Text外壁面積1.MouseDown, Text外壁面積2.MouseDown, Text外壁面積3.MouseDown, Text天井平家.MouseDown, _
            Text天井１階.MouseDown, Text天井２階.MouseDown, Text小屋裏積載1.MouseDown, Text小屋裏積載2.MouseDown, Text小屋裏積載3.MouseDown, _
            Text小屋裏荷重1.MouseDown, Text小屋裏荷重2.MouseDown, Text小屋裏荷重3.MouseDown, Text小屋裏重量1.MouseDown, Text小屋裏重量2.MouseDown, _
            Text小屋裏重量3.MouseDown, Text小屋裏面積1.MouseDown, Text小屋裏面積2.MouseDown, Text小屋裏面積3.MouseDown, Text小窓高.MouseDown, _
            Text屋根仕上重量11.MouseDown, Text屋根仕上重量12.MouseDown, Text屋根仕上重量13.MouseDown, Text屋根仕上重量21.MouseDown, _
            Text屋根仕上重量22.MouseDown, Text屋根仕上重量23.MouseDown, Text屋根仕上重量31.MouseDown, Text屋根仕上重量32.MouseDown, _
            Text屋根仕上重量33.MouseDown, Text屋根勾配係数1.MouseDown, Text屋根勾配係数2.MouseDown, Text屋根勾配係数3.MouseDown, _
            Text屋根単位重量1.MouseDown, Text屋根単位重量2.MouseDown, Text屋根単位重量3.MouseDown, Text屋根採用重量1.MouseDown, _
            Text屋根採用重量2.MouseDown, Text屋根採用重量3.MouseDown, Text屋根積載1.MouseDown, Text屋根積載2.MouseDown, Text屋根積載3.MouseDown, _
            Text屋根重量1.MouseDown, Text屋根重量2.MouseDown, Text屋根重量3.MouseDown, Text屋根面積1.MouseDown, Text屋根面積2.MouseDown, _
            Text屋根面積3.MouseDown, Text属性移動座標Ｘ.MouseDown, Text属性移動座標Ｙ.MouseDown, Text属性移動Ｘ.MouseDown, Text属性移動Ｙ.MouseDown, _
            Text工事名称.MouseDown, Text工事場所.MouseDown, Text布地耐力その他均.MouseDown, Text布地耐力その他重.MouseDown, Text布地耐力その他長.MouseDown, _
            Text布地耐力平家均.MouseDown, Text布地耐力平家重.MouseDown, Text布地耐力平家長.MouseDown, Text布基礎コン重.MouseDown, _
            Text布基礎ベース巾.MouseDown, Text布基礎単位重.MouseDown, Text布基礎合計重.MouseDown, Text布基礎土コン重.MouseDown, Text布基礎平家重.MouseDown, _
            Text布基礎平家長.MouseDown, Text布基礎無し重.MouseDown, Text布基礎無し長.MouseDown, Text布基礎立壁厚.MouseDown, Text布基礎立壁高1.MouseDown, _
            Text布基礎立壁高2.MouseDown, Text布基礎２階重.MouseDown, Text布基礎２階長.MouseDown, Text布必要地耐力その他.MouseDown, _
            Text布必要地耐力平家.MouseDown, Text床仕上重量11.MouseDown, Text床仕上重量12.MouseDown, Text床仕上重量13.MouseDown, _
            Text床仕上重量21.MouseDown, Text床仕上重量22.MouseDown, Text床仕上重量23.MouseDown, Text床仕上重量31.MouseDown, _
            Text床仕上重量32.MouseDown, Text床仕上重量33.MouseDown, Text床倍率1.MouseDown, Text床倍率2.MouseDown, Text床倍率3.MouseDown, _
            Text床倍率4.MouseDown, Text床倍率5.MouseDown, Text床倍率仕様1.MouseDown, Text床倍率仕様2.MouseDown, Text床倍率仕様3.MouseDown, _
            Text床倍率仕様4.MouseDown, Text床倍率仕様5.MouseDown, Text床採用重量1.MouseDown, Text床採用重量2.MouseDown, Text床採用重量3.MouseDown, _
            Text床積載荷重1.MouseDown, Text床積載荷重2.MouseDown, Text床積載荷重3.MouseDown, Text床重量1.MouseDown, Text床重量2.MouseDown, _
            Text床重量3.MouseDown, Text床面積1.MouseDown, Text床面積2.MouseDown, Text床面積3.MouseDown, Text掃出高.MouseDown, _
            Text提出年月日.MouseDown, Text横架平家.MouseDown, Text横架１階.MouseDown, Text横架２階.MouseDown, Text準１倍率.MouseDown, _
            Text準１材質.MouseDown, Text準２倍率.MouseDown, Text準３倍率.MouseDown, Text準３材質.MouseDown, Text準４倍率.MouseDown, _
            Text準４材質.MouseDown, Text準５倍率.MouseDown, Text準５材質.MouseDown, Text筋かい面Ｘ１.MouseDown, Text筋かい面Ｘ２.MouseDown, _
            Text筋かい面Ｘ３.MouseDown, Text筋かい面Ｙ１.MouseDown, Text筋かい面Ｙ２.MouseDown, Text筋かい面Ｙ３.MouseDown, Text耐風屋根勾配.MouseDown, _
            Text腰窓中.MouseDown, Text腰窓大.MouseDown, Text設計事名１.MouseDown, Text設計事名２.MouseDown, Text設計事登録.MouseDown, _
            Text設計住所１.MouseDown, Text設計住所２.MouseDown, Text設計氏名.MouseDown, Text設計資格.MouseDown, Text設計郵便.MouseDown, _
            Text設計電話.MouseDown, Text軒の出係数1.MouseDown, Text軒の出係数2.MouseDown, Text軒の出係数3.MouseDown, Text階高平家.MouseDown, _
            Text階高１階.MouseDown, Text階高２階.MouseDown, Text１種地盤.MouseDown, Text２種地盤.MouseDown, Text３種地盤.MouseDown

        ' m_bFlag is one field shared by all the listed fields. It is set only by the Enter
        ' handler above, and only when a mouse button was down as focus arrived. A click in a
        ' field that already has focus therefore finds the flag false and leaves the caret where
        ' the click put it, so the user can still edit part of the text. Focus that arrives by
        ' keyboard also leaves the flag false, because the Enter handler's selection is enough
        ' there.
        If m_bFlag Then 'フラグがたっている場合
            ' This repeats the selection made on Enter, for the case where focus arrived by mouse.
            sender.SelectAll()
            ' Clearing the flag makes the select-all happen at most once per mouse entry. The
            ' second and later clicks in the same field then position the caret normally instead
            ' of reselecting everything.
            m_bFlag = False 'フラグをクリア
        End If

    End Sub

End Class
