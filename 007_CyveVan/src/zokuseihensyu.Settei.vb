Partial Public Class zokuseihensyu

    '設定：編集した属性を選択中の要素へ書き戻す（Timer1 が CadData・SinData から表示した対応の逆）
    Private Sub Button設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button設定.Click
        Dim n, syu As Integer

        If ZokuseiHensyuChk = 1 Then                                '火打一括変換
            Call HiutihariHenkan()
        ElseIf WorkStyle = 35 Then                                  '数値入力（Load が SutiNyurokuData から表示した値）
            n = ChkTag(RadioButtonＸ方向, RadioButtonＹ方向)
            If n >= 0 Then SutiNyurokuData(0) = n
            n = ChkTag(RadioButton壁05, RadioButton壁10, RadioButton壁15, RadioButton壁20, RadioButton壁25, _
                       RadioButton壁30, RadioButton壁35, RadioButton壁40, RadioButton壁45, RadioButton壁50)
            If n >= 30 Then SutiNyurokuData(5) = n - 30
            SutiNyurokuData(3) = Val(TextＸ方向長.Text)
            SutiNyurokuData(4) = Val(TextＹ方向長.Text)
            SutiNyurokuData(21) = Val(TextＸ方向増減.Text)
            SutiNyurokuData(22) = Val(TextＹ方向増減.Text)
            If CheckBox1.Checked = True Then
                SutiNyurokuData(20) = 1
                Call 回転値算定()
            Else
                SutiNyurokuData(20) = 0
            End If
        ElseIf WorkSentakuSyile = 2 And WorkStyle = 6 Then         '任意軸名
            If SinWorkLine > 0 Then SinData(SinWorkLine, 18) = Text任意軸名.Text
        ElseIf (WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 10) And SentakuKaku4Count > 0 Then
            '床・小屋裏・用途：選択した四角形の各行（選択時に Situmei 等へ読んだ列）へ戻す
            If WorkSentakuSyile = 0 Then
                syu = 2
                Situmei = Combo部屋名.Text
                SitumeiHyoji = If(Check部屋名非表示.Checked, 1, 0)
                YukaZokuSei = If(Radio面積考慮有重心考慮無.Checked, 1, If(Radio面積重心考慮無.Checked, 2, 0))
            ElseIf WorkSentakuSyile = 6 Then
                syu = 10
                KoyaTakasa = Val(Text物置高.Text) / 1000
                TaiyoPanel = If(Radio小屋太陽２.Checked, 1, 0)
            Else
                syu = 21
                Situmei = If(Radio用途バルコニー.Checked, "1", "0")
            End If
            For n = 1 To LineCount
                If CadData(n, 9) = SentakuKaku4Count And CadData(n, 0) = syu And CadData(n, 8) = Kaisu And CadData(n, 11) = 0 Then
                    If WorkSentakuSyile = 6 Then
                        CadData(n, 5) = KoyaTakasa
                        CadData(n, 15) = TaiyoPanel
                    Else
                        CadData(n, 5) = Situmei
                        If WorkSentakuSyile = 0 Then
                            CadData(n, 14) = SitumeiHyoji
                            CadData(n, 15) = YukaZokuSei
                        End If
                    End If
                End If
            Next
        ElseIf WWorkLine <> 0 Then
            If WorkSentakuSyile = 1 And CadData(WWorkLine, 0) = 4 Then      '壁倍率
                n = ChkTag(RadioButton壁05, RadioButton壁10, RadioButton壁15, RadioButton壁20, RadioButton壁25, _
                           RadioButton壁30, RadioButton壁35, RadioButton壁40, RadioButton壁45, RadioButton壁50)
                If n >= 30 Then
                    CadData(WWorkLine, 9) = KabeBairitu
                    CadData(WWorkLine, 7) = KabeColor
                End If
            ElseIf WorkSentakuSyile = 3 And CadData(WWorkLine, 0) = 400 Then '接合金物
                n = ChkTag(Radio接金065, Radio接金10, Radio接金14, Radio接金16, Radio接金18, Radio接金28, Radio接金37, Radio接金47, Radio接金56)
                If n > 0 Then CadData(WWorkLine, 10) = KanaITIRAN(0, n)
            ElseIf WorkSentakuSyile = 9 Then                                '準耐力壁・性能壁
                n = ChkTag(RadioButton準壁1, RadioButton準壁2, RadioButton準壁3, RadioButton準壁4, RadioButton準壁5, RadioButton準壁6)
                If n >= 0 Then CadData(WWorkLine, 10) = n + 1
                n = ChkTag(Radio性能壁準耐, Radio性能壁掃出, Radio性能壁腰大, Radio性能壁腰中, Radio性能壁小窓)
                If n >= 0 Then CadData(WWorkLine, 9) = n + 1
            ElseIf WorkSentakuSyile = 11 And CadData(WWorkLine, 0) = 12 Then '火打梁
                n = ChkTag(Radio火打金１, Radio火打金２, Radio火打金３, Radio火打木１, Radio火打木２, Radio火打木３)
                If n >= 0 Then CadData(WWorkLine, 9) = n
            ElseIf WorkSentakuSyile = 11 And CadData(WWorkLine, 0) = 13 Then '水平構面の面材（Tag＋1）
                n = ChkTag(Radio面材１, Radio面材２, Radio面材３, Radio面材４, Radio面材５, Radio面材６, Radio面材７, Radio面材８, Radio面材９, Radio面材１０, _
                           Radio面材１１, Radio面材１２, Radio面材１３, Radio面材１４, Radio面材１５, Radio面材１６, Radio面材１７, Radio面材１８, Radio面材１９, _
                           Radio面材２０, Radio面材０, Radio面材４１, Radio面材４２, Radio面材４３, Radio面材４４, Radio面材４５)
                If n >= 0 Then CadData(WWorkLine, 10) = n + 1
            End If
        End If

        HozonCHK = True
        maincad.GamenSaihyoji()
    End Sub

    'チェックされたボタンの Tag（無ければ -1）
    Private Function ChkTag(ByVal ParamArray r() As RadioButton) As Integer
        For Each b As RadioButton In r
            If b.Checked Then Return Val(b.Tag)
        Next
        Return -1
    End Function

End Class
