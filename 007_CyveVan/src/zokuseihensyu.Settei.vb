Partial Public Class zokuseihensyu

    '設定：編集した属性を選択中の要素へ書き戻す（Timer1 が CadData・SinData から表示した対応の逆）
    Private Sub Button設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button設定.Click
        Dim n, syu As Integer

        ' ZokuseiHensyuChk = 1 is tested before any mode, so the bulk brace-beam conversion
        ' replaces every other write-back. HozonCHK and the redraw at the end still run.
        If ZokuseiHensyuChk = 1 Then                                '火打一括変換
            Call HiutihariHenkan()
        ElseIf WorkStyle = 35 Then                                  '数値入力（Load が SutiNyurokuData から表示した値）
            ' ChkTag returns -1 when neither direction is checked, so slot 0 keeps its earlier
            ' value.
            n = ChkTag(RadioButtonＸ方向, RadioButtonＹ方向)
            If n >= 0 Then SutiNyurokuData(0) = n
            n = KabeTag()                                           '0～9 倍率、10 特殊壁、11～30 特殊Ａ～Ｔ
            ' Tag 35 stores 5 and Tag 43 stores 13. When no multiplier button is checked, KabeTag
            ' returns -1 and slot 5 is left unchanged.
            If n >= 30 Then SutiNyurokuData(5) = n - 30
            ' Only the free special wall (Tag 40) also keeps the typed multiplier, in slot 14.
            If n = 40 Then SutiNyurokuData(14) = Val(TextBox1.Text)
            n = ChkTag(Radio筋かい無, Radio筋かい30, Radio筋かい302, Radio筋かい45, Radio筋かい452, Radio筋かい90, Radio筋かい902)
            If n >= 0 Then SutiNyurokuData(15) = n
            ' Val of a blank box is 0, so an empty length or adjustment is stored as zero.
            SutiNyurokuData(3) = Val(TextＸ方向長.Text)
            SutiNyurokuData(4) = Val(TextＹ方向長.Text)
            SutiNyurokuData(21) = Val(TextＸ方向増減.Text)
            SutiNyurokuData(22) = Val(TextＹ方向増減.Text)
            If CheckBox1.Checked = True Then
                SutiNyurokuData(20) = 1
                ' This must run before 数値入力位置, because that routine skips ZahyoHenko when slot 20
                ' is 1 and relies on the rotated corners already being computed.
                Call 回転値算定()
            Else
                SutiNyurokuData(20) = 0
            End If
            Call 数値入力位置()
        ElseIf WorkSentakuSyile = 2 And WorkStyle = 6 Then         '任意軸名
            ' A SinWorkLine of 0 or less means no grid line is picked, and nothing is written.
            If SinWorkLine > 0 Then SinData(SinWorkLine, 18) = Text任意軸名.Text
        ElseIf (WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 10) And (SentakuKaku4Count > 0 Or SentakuKaku3Count > 0 Or SentakuTakakuYukaCount > 0) Then
            '床・小屋裏・用途：選択した四角形・三角形・多角形の各行（選択時に Situmei 等へ読んだ列）へ戻す
            If SentakuKaku3Count = 0 And SentakuTakakuYukaCount = 0 Then Call Okisa()
            If WorkSentakuSyile = 0 Then
                ' syu is the column 0 element type that quadrilateral rows must match: 2 for
                ' rooms, 10 for attics and 21 for use areas.
                syu = 2
                Situmei = Combo部屋名.Text
                SitumeiHyoji = If(Check部屋名非表示.Checked, 1, 0)
                YukaZokuSei = If(Radio面積考慮有重心考慮無.Checked, 1, If(Radio面積重心考慮無.Checked, 2, 0))
            ElseIf WorkSentakuSyile = 6 Then
                syu = 10
                ' Timer1 shows KoyaTakasa multiplied by 1000, so "1200" is stored as 1.2.
                KoyaTakasa = Val(Text物置高.Text) / 1000
                TaiyoPanel = If(Radio小屋太陽２.Checked, 1, 0)
            Else
                syu = 21
                ' Situmei carries the use flag here, "1" for balcony, matching Timer1's Situmei =
                ' "1" test.
                Situmei = If(Radio用途バルコニー.Checked, "1", "0")
            End If
            For n = 1 To LineCount
                ' The Ors group three alternatives, each also needing column 8 = Kaisu. Triangles
                ' need type 5, or 51 in use mode, plus column 9 = SentakuKaku3Count. Polygons need
                ' type 500 plus SentakuTakakuYukaCount. Quadrilaterals need type syu, column 9 =
                ' SentakuKaku4Count and column 11 = 0.
                If CadData(n, 8) = Kaisu And (SentakuKaku3Count > 0 And CadData(n, 9) = SentakuKaku3Count And CadData(n, 0) = If(syu = 21, 51, 5) Or _
                    SentakuTakakuYukaCount > 0 And CadData(n, 9) = SentakuTakakuYukaCount And CadData(n, 0) = 500 Or _
                    SentakuKaku3Count = 0 And SentakuTakakuYukaCount = 0 And CadData(n, 9) = SentakuKaku4Count And CadData(n, 0) = syu And CadData(n, 11) = 0) Then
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
            ' Each column below is written in the ◇ layout that Timer1 splits when the record is
            ' shown.
            CadData(WWorkLine, 5) = Text区画名称.Text
            CadData(WWorkLine, 10) = Val(Text区画面積.Text)
            ' The order is reversed on purpose: Timer1 puts the left part into 最短距離２. Two blank
            ' boxes give "0◇0".
            CadData(WWorkLine, 11) = Val(Text最短距離２.Text) & "◇" & Val(Text最短距離１.Text)
            ' Twelve parts in Timer1's order: the correction distance, four values each for zones
            ' 1 and 3, then three for zone 13.
            CadData(WWorkLine, 12) = Kugiri(Textゾーン１補正距離, Text合成ゾーン１種類, Text合成ゾーン１床倍, Text合成ゾーン１距離, Text合成ゾーン１床量, _
                                            Text合成ゾーン３種類, Text合成ゾーン３床倍, Text合成ゾーン３距離, Text合成ゾーン３床量, _
                                            Text合成ゾーン１３種類, Text合成ゾーン１３床倍, Text合成ゾーン１３距離)
            CadData(WWorkLine, 13) = Kugiri(Textゾーン２補正距離, Text合成ゾーン２種類, Text合成ゾーン２床倍, Text合成ゾーン２距離, Text合成ゾーン２床量, _
                                            Text合成ゾーン４種類, Text合成ゾーン４床倍, Text合成ゾーン４距離, Text合成ゾーン４床量, _
                                            Text合成ゾーン２４種類, Text合成ゾーン２４床倍, Text合成ゾーン２４距離)
            CadData(WWorkLine, 14) = Kugiri(Textゾーン１補正床倍, Textゾーン１補正種類)
            ' A third part of "0" makes Timer1 blank and disable the zone 2 correction on the next
            ' read. "1" keeps it enabled.
            CadData(WWorkLine, 15) = Kugiri(Textゾーン２補正床倍, Textゾーン２補正種類) & "◇" & If(CheckBox3.Checked, "1", "0")
        ElseIf WorkSentakuSyile = 13 And WWorkLine <> 0 Then                  '布基礎仕様（壁長さ属性編集が読む列）
            ' 1 is single-storey, 2 is two storeys or more, and 0 means neither button is checked.
            KabetyoData(WWorkLine, 6) = If(Radio布平家部.Checked, 1, If(Radio布２階建以上.Checked, 2, 0))
        ElseIf WWorkLine <> 0 Then
            ' Endpoints are written back before the attribute edits, for the line modes that show
            ' the size group.
            If WorkSentakuSyile = 1 Or WorkSentakuSyile = 4 Or WorkSentakuSyile = 9 Or WorkSentakuSyile = 12 Then Call Okisa()
            If WorkSentakuSyile = 1 And CadData(WWorkLine, 0) = 4 Then      '壁倍率
                n = KabeTag()
                ' For example, Tag 35 gives Max(-5, 0) = 0 and Tag 43 gives 3.
                If n >= 30 Then CadData(WWorkLine, 13) = 0 : CadData(WWorkLine, 15) = Math.Max(n - 40, 0) '13 列（２階の倍率）は特殊Ａ～Ｔのみ、15 列は特殊Ａ～Ｔの番号
                If n >= 30 And n < 40 Then
                    ' KabeBairitu and KabeColor are written from shared state as they stand.
                    CadData(WWorkLine, 9) = KabeBairitu
                    CadData(WWorkLine, 7) = KabeColor
                    ' And binds tighter than Or, so the last test is column 10 = 30 together with
                    ' column 11 Mod 3 = 2. For example, a special wall with brace code 5 gives 5
                    ' Mod 3 = 2, so syu = 2; otherwise syu = 1.
                    syu = If(CadData(WWorkLine, 10) = 2 Or CadData(WWorkLine, 10) = 6 Or CadData(WWorkLine, 10) = 30 And Val(CadData(WWorkLine, 11)) Mod 3 = 2, 2, 1)
                    ' The index is n - 29: Tag 30 gives 20, Tag 34 gives 4, Tag 36 gives syu + 4,
                    ' Tag 37 and Tag 39 give 3, and Tag 38 gives 7.
                    CadData(WWorkLine, 10) = Choose(n - 29, 20, syu, syu, syu, 4, syu, syu + 4, 3, 7, 3) '筋かい種類算定 の 10 列（syu は元の行の筋かいの向き）
                ElseIf n >= 40 Then                                         '特殊壁（15 列：0 任意倍率、1～20 特殊Ａ～Ｔ）
                    CadData(WWorkLine, 10) = 30
                    CadData(WWorkLine, 7) = 20
                    If n = 40 Then                                          '任意倍率は壁線入力と同じく小数２桁
                        ' Adding 0.01 before truncating absorbs float error. For example, 2.345
                        ' gives 234.51, which Fix cuts to 234, so 2.34.
                        CadData(WWorkLine, 9) = Fix(Val(TextBox1.Text) * 100 + 0.01) / 100
                    Else                                                    '特殊Ａ～Ｔは盤面の壁と同じく 壁倍率算定 の倍率・２階の倍率・筋かい（盤面の SujikaiSyurui は戻す）
                        ' n - 1 passes Tags 41 to 60 as 40 to 59.
                        syu = SujikaiSyurui : maincad.壁倍率算定(n - 1, Nothing)
                        CadData(WWorkLine, 9) = KabeBairitu : CadData(WWorkLine, 13) = KabeBairitu2
                        CadData(WWorkLine, 11) = SujikaiSyurui : SujikaiSyurui = syu
                    End If
                End If
                If Radio筋かい変更有.Checked Then                           '筋かい：Radio特壁筋かい と同じ番号、向き（1/2,4/5,7/8）はそのまま
                    ' The Tag + 1 indexes Choose, so Tags 0 to 6 give codes 0, 1, 3, 4, 6, 7 and
                    ' 9. With nothing checked, the index is 0, Choose returns Nothing and n
                    ' becomes 0.
                    n = Choose(ChkTag(Radio筋かい無, Radio筋かい30, Radio筋かい302, Radio筋かい45, Radio筋かい452, Radio筋かい90, Radio筋かい902) + 1, 0, 1, 3, 4, 6, 7, 9)
                    ' A row already holding the paired direction keeps it. For example, new code 4
                    ' on a row with 5 leaves 5.
                    If Not ((n = 1 Or n = 4 Or n = 7) And CadData(WWorkLine, 11) = n + 1) Then CadData(WWorkLine, 11) = n
                End If
            ElseIf WorkSentakuSyile = 3 And CadData(WWorkLine, 0) = 400 Then '接合金物
                n = ChkTag(Radio接金065, Radio接金10, Radio接金14, Radio接金16, Radio接金18, Radio接金28, Radio接金37, Radio接金47, Radio接金56)
                ' Tag 0 and "none" (-1) write nothing. The Tag indexes the same row 0 columns of
                ' KanaITIRAN that Timer1 compares with column 10.
                If n > 0 Then CadData(WWorkLine, 10) = KanaITIRAN(0, n)
            ElseIf WorkSentakuSyile = 9 Then                                '準耐力壁・性能壁
                n = ChkTag(RadioButton準壁1, RadioButton準壁2, RadioButton準壁3, RadioButton準壁4, RadioButton準壁5, RadioButton準壁6)
                ' This is stored one above the Tag, matching Timer1's "column - 1" test. Tag 0
                ' becomes 1.
                If n >= 0 Then CadData(WWorkLine, 10) = n + 1
                n = ChkTag(Radio性能壁準耐, Radio性能壁掃出, Radio性能壁腰大, Radio性能壁腰中, Radio性能壁小窓)
                If n >= 0 Then CadData(WWorkLine, 9) = n + 1
            ElseIf WorkSentakuSyile = 11 And CadData(WWorkLine, 0) = 12 Then '火打梁
                n = ChkTag(Radio火打金１, Radio火打金２, Radio火打金３, Radio火打木１, Radio火打木２, Radio火打木３)
                ' The Tag is stored as is, since Timer1 reads values 0 to 5 directly.
                If n >= 0 Then CadData(WWorkLine, 9) = n
            ElseIf WorkSentakuSyile = 11 And CadData(WWorkLine, 0) = 13 Then '水平構面の面材（Tag＋1）
                n = ChkTag(Radio面材１, Radio面材２, Radio面材３, Radio面材４, Radio面材５, Radio面材６, Radio面材７, Radio面材８, Radio面材９, Radio面材１０, _
                           Radio面材１１, Radio面材１２, Radio面材１３, Radio面材１４, Radio面材１５, Radio面材１６, Radio面材１７, Radio面材１８, Radio面材１９, _
                           Radio面材２０, Radio面材０, Radio面材４１, Radio面材４２, Radio面材４３, Radio面材４４, Radio面材４５)
                ' This is stored one above the Tag. For example, Tag 20 becomes 21, which Timer1
                ' shows as 面材０.
                If n >= 0 Then CadData(WWorkLine, 10) = n + 1
            End If
        End If

        ' The save flag is set on every click, even when no branch changed a value.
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
        ' If both distances are blank or zero, the outputs are left untouched, which avoids
        ' dividing by zero.
        Dim Kyori As Single = Val(k1.Text) + Val(k2.Text)
        If Kyori = 0 Then Exit Sub
        ' The kinds are joined with "+", or s1 is used alone when s2 is empty.
        s.Text = If(s2.Text = "", s1.Text, s1.Text & "+" & s2.Text)
        ' For example, 床倍 2.0 over 3 and 1.0 over 1 gives (6 + 1) / 4 = "1.75", and the distance
        ' shows "4.0".
        b.Text = Format((Val(b1.Text) * Val(k1.Text) + Val(b2.Text) * Val(k2.Text)) / Kyori, "0.00")
        k.Text = Format(Kyori, "0.0")
    End Sub

    '転写：合成した１３・２４を、ゾーン１・２の補正へ写す
    Private Sub Button転写_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button転写.Click
        ' Zone 1 is copied only when a composite 床倍 exists.
        If Text合成ゾーン１３床倍.Text <> "" Then
            Textゾーン１補正種類.Text = Text合成ゾーン１３種類.Text
            Textゾーン１補正床倍.Text = Text合成ゾーン１３床倍.Text
            Textゾーン１補正距離.Text = Text合成ゾーン１３距離.Text
        End If
        If Text合成ゾーン２４床倍.Text <> "" Then
            ' Checking CheckBox3 makes Button設定 store the zone 2 flag as "1".
            CheckBox3.Checked = True
            Textゾーン２補正種類.Text = Text合成ゾーン２４種類.Text
            Textゾーン２補正床倍.Text = Text合成ゾーン２４床倍.Text
            Textゾーン２補正距離.Text = Text合成ゾーン２４距離.Text
        End If
    End Sub

    '大きさ・基準座標：ZahyoSantei が基準点ごとに表示した長さと基準座標から、線（WWorkLine）又は四角形の端点を戻す
    Private Sub Okisa()
        Dim fx, fy, dx, dy, x1, y1 As Double
        Dim i, j As Integer
        Dim Gyaku, Xsaki, Ysaki As Boolean
        ' And binds tighter than Or: mode 0 on a non-type-1 row, or modes 6 or 10, are treated as
        ' shapes.
        Dim Yuka As Boolean = WorkSentakuSyile = 0 And CadData(WWorkLine, 0) <> 1 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 10

        ' Nothing is moved while rotating, when the size group is hidden, or when a base box is
        ' blank.
        If Group大きさ.Visible = False Or TextＸ座標基準.Text = "" Or TextＹ座標基準.Text = "" Or KaitenChk = True Then Exit Sub
        '基準点の位置（WWxx1→WWxx2、WWyy1→WWyy2 の割合）
        fx = Choose(Kijunten + 1, 0.5, 0.5, 0.5, 0, 1, 1, 0, 0, 0)
        fy = Choose(Kijunten + 1, 0.5, 1, 0, 0.5, 0.5, 1, 0, 0, 0)
        ' For 6 and 8, the corner depends on whether the element is a shape and on the line's Y
        ' direction.
        If Kijunten = 6 Then
            fx = If(Yuka Or WWyy2 <= WWyy1, 1, 0) : fy = If(Yuka, If(WWorkLine <> 0, 1, 0), If(WWyy2 > WWyy1, 0, 1))
        ElseIf Kijunten = 8 Then
            fx = If(Yuka Or WWyy2 <= WWyy1, 0, 1) : fy = If(Yuka, If(WWorkLine <> 0, 0, 1), If(WWyy2 > WWyy1, 1, 0))
        End If
        ' The sign keeps the original direction. For example, WWxx1 = 1000, WWxx2 = 0 and a length
        ' of 910 give dx = -910.
        dx = (Val(TextＸ方向長.Text) + Val(TextＸ方向増減.Text)) * If(WWxx2 < WWxx1, -1, 1)
        dy = (Val(TextＹ方向長.Text) + Val(TextＹ方向増減.Text)) * If(WWyy2 < WWyy1, -1, 1)
        ' For example, base 500, offset 0, fx 0.5 and dx 1000 give x1 = 0, so the new ends are 0
        ' and 1000.
        x1 = Val(TextＸ座標基準.Text) + Val(TextＸ座標オフセット.Text) - fx * dx
        y1 = Val(TextＹ座標基準.Text) + Val(TextＹ座標オフセット.Text) - fy * dy
        '表示は小数１桁なので、それより小さい違いは変更としない
        If Math.Abs(x1 - WWxx1) < 0.05 And Math.Abs(y1 - WWyy1) < 0.05 And Math.Abs(x1 + dx - WWxx2) < 0.05 And Math.Abs(y1 + dy - WWyy2) < 0.05 Then Exit Sub

        For i = 1 To LineCount
            If Not Yuka Then
                If i <> WWorkLine Then Continue For
            ElseIf Not (CadData(i, 9) = SentakuKaku4Count And CadData(i, 8) = Kaisu And CadData(i, 11) = 0 And CadData(i, 0) = Choose(WorkSentakuSyile \ 4 + 1, 2, 10, 21)) Then
                Continue For
            End If
            ' Gyaku is True when the stored row begins at the WWxx2 end, so its ends are swapped
            ' below.
            Gyaku = Not (CadData(i, 1) = WWxx1 And CadData(i, 2) = WWyy1)     '線の始点が WWxx2 側
            For j = 1 To 3 Step 2
                ' Each shape corner keeps the side it was on; a line's start (j = 1) and end (j =
                ' 3) swap when Gyaku is True.
                If Yuka Then                                            '四角形は各座標が WWxx1/2・WWyy1/2 のどちらか
                    Xsaki = CadData(i, j) <> WWxx1 : Ysaki = CadData(i, j + 1) <> WWyy1
                Else
                    Xsaki = (j = 3) Xor Gyaku : Ysaki = Xsaki
                End If
                CadData(i, j) = If(Xsaki, x1 + dx, x1)
                CadData(i, j + 1) = If(Ysaki, y1 + dy, y1)
            Next
        Next
        ' Updating WW makes Timer1's Work comparison differ, so the boxes refresh from the new
        ' ends.
        WWxx1 = x1 : WWxx2 = x1 + dx : WWyy1 = y1 : WWyy2 = y1 + dy
    End Sub

    Private Function Kugiri(ByVal ParamArray t() As TextBox) As String
        ' The box texts are joined in argument order; an empty string gives an empty part between
        ' separators.
        Return String.Join("◇", t.Select(Function(x) x.Text))
    End Function

    '壁倍率グループでチェックされたボタンの Tag（30～39 倍率、40 特殊壁、41～60 特殊Ａ～Ｔ。無ければ -1）
    Private Function KabeTag() As Integer
        ' Controls lists only direct children of the group, so buttons nested in an inner
        ' container are not seen.
        Return ChkTag(Group壁倍率.Controls.OfType(Of RadioButton)().ToArray())
    End Function

    'チェックされたボタンの Tag（無ければ -1）
    Private Function ChkTag(ByVal ParamArray r() As RadioButton) As Integer
        ' The first checked button in argument order wins. Val turns a non-numeric Tag into 0.
        For Each b As RadioButton In r
            If b.Checked Then Return Val(b.Tag)
        Next
        Return -1
    End Function

End Class
