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
            Call 数値入力位置()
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
        ElseIf WorkSentakuSyile = 8 And WWorkLine <> 0 Then                  '床区画（Timer1 が ◇ 区切りで読む列）
            CadData(WWorkLine, 5) = Text区画名称.Text
            CadData(WWorkLine, 10) = Val(Text区画面積.Text)
            CadData(WWorkLine, 11) = Val(Text最短距離２.Text) & "◇" & Val(Text最短距離１.Text)
            CadData(WWorkLine, 12) = Kugiri(Textゾーン１補正距離, Text合成ゾーン１種類, Text合成ゾーン１床倍, Text合成ゾーン１距離, Text合成ゾーン１床量, _
                                            Text合成ゾーン３種類, Text合成ゾーン３床倍, Text合成ゾーン３距離, Text合成ゾーン３床量, _
                                            Text合成ゾーン１３種類, Text合成ゾーン１３床倍, Text合成ゾーン１３距離)
            CadData(WWorkLine, 13) = Kugiri(Textゾーン２補正距離, Text合成ゾーン２種類, Text合成ゾーン２床倍, Text合成ゾーン２距離, Text合成ゾーン２床量, _
                                            Text合成ゾーン４種類, Text合成ゾーン４床倍, Text合成ゾーン４距離, Text合成ゾーン４床量, _
                                            Text合成ゾーン２４種類, Text合成ゾーン２４床倍, Text合成ゾーン２４距離)
            CadData(WWorkLine, 14) = Kugiri(Textゾーン１補正床倍, Textゾーン１補正種類)
            CadData(WWorkLine, 15) = Kugiri(Textゾーン２補正床倍, Textゾーン２補正種類) & "◇" & If(CheckBox3.Checked, "1", "0")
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

    '床区画の合成：ゾーン１と３を１３へ、２と４を２４へ、距離で重み付けした床倍率（Σ床倍×距離／Σ距離）にまとめる
    Private Sub Button合成_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button合成.Click
        Gosei(Text合成ゾーン１種類, Text合成ゾーン１床倍, Text合成ゾーン１距離, Text合成ゾーン３種類, Text合成ゾーン３床倍, Text合成ゾーン３距離, _
              Text合成ゾーン１３種類, Text合成ゾーン１３床倍, Text合成ゾーン１３距離)
        Gosei(Text合成ゾーン２種類, Text合成ゾーン２床倍, Text合成ゾーン２距離, Text合成ゾーン４種類, Text合成ゾーン４床倍, Text合成ゾーン４距離, _
              Text合成ゾーン２４種類, Text合成ゾーン２４床倍, Text合成ゾーン２４距離)
    End Sub

    Private Sub Gosei(ByVal s1 As TextBox, ByVal b1 As TextBox, ByVal k1 As TextBox, ByVal s2 As TextBox, ByVal b2 As TextBox, ByVal k2 As TextBox, _
                      ByVal s As TextBox, ByVal b As TextBox, ByVal k As TextBox)
        Dim Kyori As Single = Val(k1.Text) + Val(k2.Text)
        If Kyori = 0 Then Exit Sub
        s.Text = If(s2.Text = "", s1.Text, s1.Text & "+" & s2.Text)
        b.Text = Format((Val(b1.Text) * Val(k1.Text) + Val(b2.Text) * Val(k2.Text)) / Kyori, "0.00")
        k.Text = Format(Kyori, "0.0")
    End Sub

    '転写：合成した１３・２４を、ゾーン１・２の補正へ写す
    Private Sub Button転写_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button転写.Click
        If Text合成ゾーン１３床倍.Text <> "" Then
            Textゾーン１補正種類.Text = Text合成ゾーン１３種類.Text
            Textゾーン１補正床倍.Text = Text合成ゾーン１３床倍.Text
            Textゾーン１補正距離.Text = Text合成ゾーン１３距離.Text
        End If
        If Text合成ゾーン２４床倍.Text <> "" Then
            CheckBox3.Checked = True
            Textゾーン２補正種類.Text = Text合成ゾーン２４種類.Text
            Textゾーン２補正床倍.Text = Text合成ゾーン２４床倍.Text
            Textゾーン２補正距離.Text = Text合成ゾーン２４距離.Text
        End If
    End Sub

    Private Function Kugiri(ByVal ParamArray t() As TextBox) As String
        Return String.Join("◇", t.Select(Function(x) x.Text))
    End Function

    'チェックされたボタンの Tag（無ければ -1）
    Private Function ChkTag(ByVal ParamArray r() As RadioButton) As Integer
        For Each b As RadioButton In r
            If b.Checked Then Return Val(b.Tag)
        Next
        Return -1
    End Function

End Class
