' This Load handler turns one window into one of several panels, chosen by the shared value
' Sankozu. Mode 1 is a wall layout or centre-of-gravity check, modes 10 and 11 edit grid-line text
' or coordinates, mode 30 counts damper fittings, and mode 100 lists floor diaphragm ratings. It
' stops maincad.Timer2, stacks every group at fixed positions, and restores a saved window
' position or size, where a stored zero means the default. It then shows only the controls for the
' chosen mode. Mode 30 tallies CadData rows and mode 100 fills ListView3, and every path finishes
' by setting SankoFormChk to True.
Partial Public Class SankozuSansyo
    Inherits System.Windows.Forms.Form

    Private Sub SankozuSansyo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The main window's Timer2 is switched off before any layout work, and this handler never
        ' turns it back on.
        maincad.Timer2.Enabled = False

        ' Both arrays have indices 0 and 1 and are used only by mode 30 as counters. Because they
        ' are Object, their elements start as Nothing until the reset loop sets them to 0, and +=
        ' then runs late-bound.
        Dim KabekinKaisu(1), KabekinJikake(1) As Object
        Dim i As Integer = 0

        ' Several groups share the spot (2,3) and overlap. Each mode branch below sets Visible =
        ' True only on its own groups, so these fixed positions rely on one set being shown at a
        ' time.
        Group重心剛心.Left = 2
        Group重心剛心.Top = 3

        Group直下率.Left = 2
        Group直下率.Top = 3

        ' The table panel sits at Top 80, below the two corner groups at Top 3, so the wall check
        ' layout can show all three together.
        Panel隅部判定表.Left = 2
        Panel隅部判定表.Top = 80

        Group隅部両方向.Left = 100
        Group隅部両方向.Top = 3

        Group隅部片方向.Left = 206
        Group隅部片方向.Top = 3

        Group計算.Left = 258
        Group計算.Top = 3

        Group階数.Left = 312
        Group階数.Top = 3

        Panel制震金具表.Left = 2
        Panel制震金具表.Top = 3

        Group水平構面仕様.Left = 4
        Group水平構面仕様.Top = 3
        ' A width of 768 fits inside the 785-pixel window that mode 100 sets.
        Group水平構面仕様.Width = 768

        '通り芯文字の編集
        Me.DataGridView任意Ｘ.Columns(0).ReadOnly = True
        ' Column 0 of each grid is read-only, so only column 1 is edited. Mode 11 later renames
        ' these two columns to grid-line name and coordinate.
        Me.DataGridView任意Ｙ.Columns(0).ReadOnly = True

        Group任意文字Ｘ.Left = 5
        Group任意文字Ｘ.Top = 5

        Group任意文字Ｙ.Left = 304
        Group任意文字Ｙ.Top = 5

        ' Both buttons sit at Top 161, inside the 223-pixel height that modes 10 and 11 use.
        Button設定.Left = 196
        Button設定.Top = 161
        Button戻る.Left = 330
        Button戻る.Top = 161

        ' These two values are reset on every load. Only mode 100 assigns them (1 and 2.0), so
        ' every other mode leaves them at zero.
        SuiheiyukaNo = 0
        SuiheiyukaNo2 = 0

        ' Modes 1, 10, 11 and 30 share the stored position in SankozuGamen, and a stored 0 means
        ' open 10 px right of and 30 px below maincad. For example, maincad at (200,100) with both
        ' entries 0 opens at (210,130). Nonzero entries pass through Val, so they may be held as
        ' text.
        If Sankozu = 1 Or Sankozu = 10 Or Sankozu = 11 Or Sankozu = 30 Then

            If SankozuGamen(0) = 0 Then
                Me.Left = maincad.Left + 10
            Else
                Me.Left = Val(SankozuGamen(0))
            End If

            If SankozuGamen(1) = 0 Then
                Me.Top = maincad.Top + 30
            Else
                Me.Top = Val(SankozuGamen(1))
            End If


        ElseIf Sankozu = 100 Then
            ' Mode 100 takes its position from row 18 of KoFormSettei instead, with the same rule
            ' that 0 means an offset from maincad.
            If KoFormSettei(18, 0) = 0 Then
                Me.Left = maincad.Left + 10
            Else
                Me.Left = KoFormSettei(18, 0)
            End If

            If KoFormSettei(18, 1) = 0 Then
                Me.Top = maincad.Top + 30
            Else
                Me.Top = KoFormSettei(18, 1)
            End If

            Me.Width = 785


            ' A stored height of 0 gives the default window height of 290 with a 250-pixel group.
            ' Otherwise the group is made 40 px shorter than the stored height, so a stored 500
            ' gives a 460-pixel group that stays inside the window.
            If SankozuGamen2(2) = 0 Then
                Me.Height = 175 + 115
                Group水平構面仕様.Height = 175 + 75
            Else
                Me.Height = Val(SankozuGamen2(2))
                Group水平構面仕様.Height = Me.Height - 40
            End If

        End If


        ' Mode 1 has two layouts, chosen by SetugoKekkaHyoji. A value of 1 shows the floor, 直下率
        ' and corner groups plus the table in a 396 by 281 window. Any other value shows the
        ' calculation choice and the centre-of-gravity group in a 396 by 221 window.
        If Sankozu = 1 Then
            If SetugoKekkaHyoji = 1 Then
                Me.Text = "耐力壁配置確認"
                Me.Width = 396
                Me.Height = 22 + 22 + 218 + 19
                Group階数.Visible = True
                Group直下率.Visible = True
                Group隅部両方向.Visible = True
                Group隅部片方向.Visible = True
                Panel隅部判定表.Visible = True
            Else
                Me.Text = "重心・剛心の基点からの距離"
                Me.Width = 396
                Me.Height = 22 + 22 + 177
                Group計算.Visible = True
                Group階数.Visible = True
                Group重心剛心.Visible = True

                ' The performance calculation option is disabled only when both TaiSinTokyu and
                ' TaiHuTokyu equal 1. The preselection just below sets Checked on its own, without
                ' looking at Enabled.
                If TaiSinTokyu = 1 And TaiHuTokyu = 1 Then
                    Radio性能表示計算.Enabled = False
                End If

                ' A WorkSentakuSyile from 8 to 11 inclusive preselects the performance
                ' calculation. Any other value, including 0, preselects the general calculation.
                If WorkSentakuSyile >= 8 And WorkSentakuSyile <= 11 Then
                    Radio性能表示計算.Checked = True
                Else
                    Radio一般計算.Checked = True
                End If
            End If

            ' Kaidate limits which floors can be chosen: 0 disables the 2F and 3F radios, and 1
            ' disables only 3F. Any other value leaves all three enabled.
            If Kaidate = 0 Then

                Radio２階.Enabled = False
                Radio３階.Enabled = False
            ElseIf Kaidate = 1 Then

                Radio３階.Enabled = False
            End If

            ' The radio matching the current Kaisu is checked. A Kaisu outside 1 to 3 leaves no
            ' floor checked by this code.
            If Kaisu = 1 Then
                Radio１階.Checked = True
            End If

            If Kaisu = 2 Then
                Radio２階.Checked = True
            End If

            If Kaisu = 3 Then
                Radio３階.Checked = True
            End If

            ' The corner-note label appears only when NanameKabeUMU is True.
            If NanameKabeUMU = True Then
                Label隅部注意書.Visible = True
            End If

        ElseIf Sankozu = 10 Then
            ' Mode 10 keeps the grids' designer headings and fills them through 通り芯表示 after its
            ' controls are made visible.
            Me.Text = "通り芯任意文字編集"
            Me.Width = 612
            Me.Height = 223
            Group任意文字Ｘ.Visible = True
            Group任意文字Ｙ.Visible = True
            Button設定.Visible = True
            Button戻る.Visible = True

            通り芯表示()

        ElseIf Sankozu = 11 Then
            ' Mode 11 reuses the same two groups and grids. It retitles them for coordinate
            ' editing and then fills them through 座標表示 instead of 通り芯表示.
            Me.Text = "通り芯座標編集"
            Me.Width = 612
            Me.Height = 223
            Group任意文字Ｘ.Visible = True
            Group任意文字Ｙ.Visible = True
            Button設定.Visible = True
            Button戻る.Visible = True
            Me.DataGridView任意Ｘ.Columns(0).HeaderText = "通り芯名"
            Me.DataGridView任意Ｘ.Columns(1).HeaderText = "Ｘ座標"
            Me.DataGridView任意Ｙ.Columns(0).HeaderText = "通り芯名"
            Me.DataGridView任意Ｙ.Columns(1).HeaderText = "Ｙ座標"
            Group任意文字Ｘ.Text = "Ｘ通り座標変更"
            Group任意文字Ｙ.Text = "Ｙ通り座標変更"

            座標表示()

        ElseIf Sankozu = 30 Then
            Me.Text = "制震金具"
            ' This gives a 396 by 109 window that holds only the damper table panel.
            Me.Width = 22 + 374
            Me.Height = 22 + 87
            Panel制震金具表.Visible = True
            ' The counters must be reset to 0 here, since their Object elements would otherwise be
            ' Nothing when += first runs.
            For i = 0 To 1
                KabekinKaisu(i) = 0
                KabekinJikake(i) = 0
            Next

            ' Rows 1 to LineCount of CadData are scanned, and row 0 is never read. A row counts
            ' only when column 0 is 200 and column 8 equals the current Kaisu.
            For i = 1 To LineCount
                If CadData(i, 8) = Kaisu And CadData(i, 0) = 200 Then

                    ' Column 10 sorts rows into four bins in pairs: 0 or 2, 1 or 3, 4 or 6, and 5
                    ' or 7. The first value of each pair and the second land in the same counter,
                    ' and any other code is not counted.
                    If CadData(i, 10) = 0 Or CadData(i, 10) = 2 Then
                        KabekinJikake(0) += 1

                    ElseIf CadData(i, 10) = 1 Or CadData(i, 10) = 3 Then
                        KabekinKaisu(0) += 1

                    ElseIf CadData(i, 10) = 4 Or CadData(i, 10) = 6 Then
                        KabekinJikake(1) += 1

                    ElseIf CadData(i, 10) = 5 Or CadData(i, 10) = 7 Then
                        KabekinKaisu(1) += 1

                    End If
                End If
            Next

            ' DanperBairitu is shown divided by 100, and the second label shows twice that value.
            ' For example, 150 displays as 1.50 and 3.00.
            Label制震１倍率.Text = Format(DanperBairitu / 100, "0.00")
            Label制震２倍率.Text = Format((DanperBairitu * 2) / 100, "0.00")

            ' KabekinKaisu feeds the X labels and KabekinJikake feeds the Y labels. Index 0 fills
            ' the first-rate row and index 1 the double-rate row.
            Label制震Ｘ１箇所.Text = KabekinKaisu(0)
            Label制震Ｙ１箇所.Text = KabekinJikake(0)

            Label制震Ｘ２箇所.Text = KabekinKaisu(1)
            Label制震Ｙ２箇所.Text = KabekinJikake(1)

        ElseIf Sankozu = 100 Then
            Me.Text = "水平構面床倍率一覧"
            ' Unlike the other modes, this one becomes a resizable window with its own taskbar
            ' entry, and Check最前面 starts checked. With the group anchored to the top, bottom and
            ' left, its height follows window resizes while its width stays at 768.
            Me.ShowInTaskbar = True
            Me.ShowIcon = True
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            Group水平構面仕様.Visible = True
            Check最前面.Checked = True
            Group水平構面仕様.Anchor = (AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left)

            ' Entry ① is the starting selection. Its 2.0 matches the rating in row ① and shows as
            ' 2.00 in Label12.
            Label仕様番号.Text = "①"
            SuiheiyukaNo = 1
            SuiheiyukaNo2 = 2.0
            Label12.Text = Format(SuiheiyukaNo2, "0.00")

            ' The first column is 1 px wide because each item's own text is the empty string from
            ' Items.Add(""). The visible number, specification and rating therefore live in the
            ' three sub-items added after each item.
            ListView3.Columns.Add("", 1, HorizontalAlignment.Left)
            ListView3.Columns.Add("番号", 50, HorizontalAlignment.Center)
            ListView3.Columns.Add("　　　　　水平構面仕様", 610, HorizontalAlignment.Left)
            ListView3.Columns.Add("床倍率", 75, HorizontalAlignment.Center)

            ' The standard rows are built only when YukaBairituChk is False, and they are
            ' addressed by index, so they must be added in this order. When it is True, the list
            ' starts empty and any custom rows below become its first rows.
            If YukaBairituChk = False Then
                ListView3.Items.Add("")
                ListView3.Items(0).SubItems.Add("①")
                ListView3.Items(0).SubItems.Add("構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@340以下落し込み、N50@150以下")
                ListView3.Items(0).SubItems.Add("2.00")
                ListView3.Items.Add("")
                ListView3.Items(1).SubItems.Add("②")
                ListView3.Items(1).SubItems.Add("構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@340以下半欠き、N50@150以下")
                ListView3.Items(1).SubItems.Add("1.60")
                ListView3.Items.Add("")
                ListView3.Items(2).SubItems.Add("③")
                ListView3.Items(2).SubItems.Add("構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@340以下転ばし、N50@150以下")
                ListView3.Items(2).SubItems.Add("1.00")
                ListView3.Items.Add("")
                ListView3.Items(3).SubItems.Add("④")
                ListView3.Items(3).SubItems.Add("構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@500以下落し込み、N50@150以下")
                ListView3.Items(3).SubItems.Add("1.40")
                ListView3.Items.Add("")
                ListView3.Items(4).SubItems.Add("⑤")
                ListView3.Items(4).SubItems.Add("構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@500以下半欠き、N50@150以下")
                ListView3.Items(4).SubItems.Add("1.12")
                ListView3.Items.Add("")
                ListView3.Items(5).SubItems.Add("⑥")
                ListView3.Items(5).SubItems.Add("構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@500以下転ばし、N50@150以下")
                ListView3.Items(5).SubItems.Add("0.70")
                ListView3.Items.Add("")
                ListView3.Items(6).SubItems.Add("⑦")
                ListView3.Items(6).SubItems.Add("構造用合板24mm以上、根太なし直張り4周釘打ち、N75@150以下")
                ListView3.Items(6).SubItems.Add("3.00")
                ListView3.Items.Add("")
                ListView3.Items(7).SubItems.Add("⑧")
                ListView3.Items(7).SubItems.Add("構造用合板24mm以上、根太なし直張り川の字釘打ち、N75@150以下")
                ListView3.Items(7).SubItems.Add("1.20")
                ListView3.Items.Add("")
                ListView3.Items(8).SubItems.Add("⑨")
                ListView3.Items(8).SubItems.Add("幅180杉板12mm以上、根太@340以下落し込み、N50@150以下")
                ListView3.Items(8).SubItems.Add("0.39")
                ListView3.Items.Add("")
                ListView3.Items(9).SubItems.Add("⑩")
                ListView3.Items(9).SubItems.Add("幅180杉板12mm以上、根太@340以下半欠き、N50@150以下")
                ListView3.Items(9).SubItems.Add("0.36")
                ListView3.Items.Add("")
                ListView3.Items(10).SubItems.Add("⑪")
                ListView3.Items(10).SubItems.Add("幅180杉板12mm以上、根太@340以下転ばし、N50@150以下")
                ListView3.Items(10).SubItems.Add("0.30")
                ListView3.Items.Add("")
                ListView3.Items(11).SubItems.Add("⑫")
                ListView3.Items(11).SubItems.Add("幅180杉板12mm以上、根太@500以下落し込み、N50@150以下")
                ListView3.Items(11).SubItems.Add("0.26")
                ListView3.Items.Add("")
                ListView3.Items(12).SubItems.Add("⑬")
                ListView3.Items(12).SubItems.Add("幅180杉板12mm以上、根太@500以下半欠き、N50@150以下")
                ListView3.Items(12).SubItems.Add("0.24")
                ListView3.Items.Add("")
                ListView3.Items(13).SubItems.Add("⑭")
                ListView3.Items(13).SubItems.Add("幅180杉板12mm以上、根太@500以下転ばし、N50@150以下")
                ListView3.Items(13).SubItems.Add("0.20")
                ListView3.Items.Add("")
                ListView3.Items(14).SubItems.Add("⑮")
                ListView3.Items(14).SubItems.Add("3寸勾配以下、構造用合板9mm以上又は構造用ﾊﾟﾈﾙ1･2･3級、垂木@500以下転ばし、N50@150以下")
                ListView3.Items(14).SubItems.Add("0.70")
                ListView3.Items.Add("")
                ListView3.Items(15).SubItems.Add("⑯")
                ListView3.Items(15).SubItems.Add("5寸勾配以下、構造用合板9mm以上又は構造用ﾊﾟﾈﾙ1･2･3級、垂木@500以下転ばし、N50@150以下")
                ListView3.Items(15).SubItems.Add("0.70")
                ListView3.Items.Add("")
                ListView3.Items(16).SubItems.Add("⑰")
                ListView3.Items(16).SubItems.Add("矩勾配以下、構造用合板9mm以上又は構造用ﾊﾟﾈﾙ1･2･3級、垂木@500以下転ばし、N50@150以下")
                ListView3.Items(16).SubItems.Add("0.50")
                ListView3.Items.Add("")
                ListView3.Items(17).SubItems.Add("⑱")
                ListView3.Items(17).SubItems.Add("3寸勾配以下、幅180杉板9mm以上、垂木@500以下転ばし、N50@150以下")
                ListView3.Items(17).SubItems.Add("0.20")
                ListView3.Items.Add("")
                ListView3.Items(18).SubItems.Add("⑲")
                ListView3.Items(18).SubItems.Add("5寸勾配以下、幅180杉板9mm以上、垂木@500以下転ばし、N50@150以下")
                ListView3.Items(18).SubItems.Add("0.20")
                ListView3.Items.Add("")
                ListView3.Items(19).SubItems.Add("⑳")
                ListView3.Items(19).SubItems.Add("矩勾配以下、幅180杉板9mm以上、垂木@500以下転ばし、N50@150以下")
                ListView3.Items(19).SubItems.Add("0.10")

                ' Row 20 is a spacer, made of single spaces, between rows ① to ⑳ and rows 21 to
                ' 38.
                ListView3.Items.Add("")
                ListView3.Items(20).SubItems.Add(" ")
                ListView3.Items(20).SubItems.Add(" ")
                ListView3.Items(20).SubItems.Add(" ")

                ListView3.Items.Add("")
                ListView3.Items(21).SubItems.Add("21")
                ListView3.Items(21).SubItems.Add("火打金物ＨＢ、平均負担面積2.5㎡以下、梁背240以上")
                ListView3.Items(21).SubItems.Add("0.80")
                ListView3.Items.Add("")
                ListView3.Items(22).SubItems.Add("22")
                ListView3.Items(22).SubItems.Add("火打金物ＨＢ、平均負担面積2.5㎡以下、梁背150以上")
                ListView3.Items(22).SubItems.Add("0.60")
                ListView3.Items.Add("")
                ListView3.Items(23).SubItems.Add("23")
                ListView3.Items(23).SubItems.Add("火打金物ＨＢ、平均負担面積2.5㎡以下、梁背105以上")
                ListView3.Items(23).SubItems.Add("0.50")
                ListView3.Items.Add("")
                ListView3.Items(24).SubItems.Add("24")
                ListView3.Items(24).SubItems.Add("火打金物ＨＢ、平均負担面積3.3㎡以下、梁背240以上")
                ListView3.Items(24).SubItems.Add("0.48")
                ListView3.Items.Add("")
                ListView3.Items(25).SubItems.Add("25")
                ListView3.Items(25).SubItems.Add("火打金物ＨＢ、平均負担面積3.3㎡以下、梁背150以上")
                ListView3.Items(25).SubItems.Add("0.36")
                ListView3.Items.Add("")
                ListView3.Items(26).SubItems.Add("26")
                ListView3.Items(26).SubItems.Add("火打金物ＨＢ、平均負担面積3.3㎡以下、梁背105以上")
                ListView3.Items(26).SubItems.Add("0.30")
                ListView3.Items.Add("")
                ListView3.Items(27).SubItems.Add("27")
                ListView3.Items(27).SubItems.Add("火打金物ＨＢ、平均負担面積5.0㎡以下、梁背240以上")
                ListView3.Items(27).SubItems.Add("0.24")
                ListView3.Items.Add("")
                ListView3.Items(28).SubItems.Add("28")
                ListView3.Items(28).SubItems.Add("火打金物ＨＢ、平均負担面積5.0㎡以下、梁背150以上")
                ListView3.Items(28).SubItems.Add("0.18")
                ListView3.Items.Add("")
                ListView3.Items(29).SubItems.Add("29")
                ListView3.Items(29).SubItems.Add("火打金物ＨＢ、平均負担面積5.0㎡以下、梁背105以上")
                ListView3.Items(29).SubItems.Add("0.15")

                ListView3.Items.Add("")
                ' Rows 30 to 38 repeat the area and beam-depth grades and ratings of rows 21 to 29
                ' for the wooden brace.
                ListView3.Items(30).SubItems.Add("30")
                ListView3.Items(30).SubItems.Add("木製火打90*90、隅長750以上、平均負担面積2.5㎡以下、梁背240以上")
                ListView3.Items(30).SubItems.Add("0.80")
                ListView3.Items.Add("")
                ListView3.Items(31).SubItems.Add("31")
                ListView3.Items(31).SubItems.Add("木製火打90*90、隅長750以上、平均負担面積2.5㎡以下、梁背150以上")
                ListView3.Items(31).SubItems.Add("0.60")
                ListView3.Items.Add("")
                ListView3.Items(32).SubItems.Add("32")
                ListView3.Items(32).SubItems.Add("木製火打90*90、隅長750以上、平均負担面積2.5㎡以下、梁背105以上")
                ListView3.Items(32).SubItems.Add("0.50")
                ListView3.Items.Add("")
                ListView3.Items(33).SubItems.Add("33")
                ListView3.Items(33).SubItems.Add("木製火打90*90、隅長750以上、平均負担面積3.3㎡以下、梁背240以上")
                ListView3.Items(33).SubItems.Add("0.48")
                ListView3.Items.Add("")
                ListView3.Items(34).SubItems.Add("34")
                ListView3.Items(34).SubItems.Add("木製火打90*90、隅長750以上、平均負担面積3.3㎡以下、梁背150以上")
                ListView3.Items(34).SubItems.Add("0.36")
                ListView3.Items.Add("")
                ListView3.Items(35).SubItems.Add("35")
                ListView3.Items(35).SubItems.Add("木製火打90*90、隅長750以上、平均負担面積3.3㎡以下、梁背105以上")
                ListView3.Items(35).SubItems.Add("0.30")
                ListView3.Items.Add("")
                ListView3.Items(36).SubItems.Add("36")
                ListView3.Items(36).SubItems.Add("木製火打90*90、隅長750以上、平均負担面積5.0㎡以下、梁背240以上")
                ListView3.Items(36).SubItems.Add("0.24")
                ListView3.Items.Add("")
                ListView3.Items(37).SubItems.Add("37")
                ListView3.Items(37).SubItems.Add("木製火打90*90、隅長750以上、平均負担面積5.0㎡以下、梁背150以上")
                ListView3.Items(37).SubItems.Add("0.18")
                ListView3.Items.Add("")
                ListView3.Items(38).SubItems.Add("38")
                ListView3.Items(38).SubItems.Add("木製火打90*90、隅長750以上、平均負担面積5.0㎡以下、梁背105以上")
                ListView3.Items(38).SubItems.Add("0.15")
            End If

            ' The custom block runs if any of the five TokuYukaSiyo slots has a non-empty name or
            ' a rating that Val reads as above 0. In that case all five rows 41 to 45 are added,
            ' empty slots included. Otherwise control jumps straight to the final flag.
            For i = 0 To 4
                If TokuYukaSiyo(i, 0) <> "" Or Val(TokuYukaSiyo(i, 1)) > 0 Then
                    GoTo TokushuLabel
                End If
            Next
            GoTo SankoFormLabel

' Each row below is filled as the last item in the list. After the standard rows a blank
' spacer is added, and the custom entries show as numbers 41–45.
TokushuLabel:
            ListView3.Items.Add("")
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(" ")
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(" ")
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(" ")

            ListView3.Items.Add("")
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add("41")
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(TokuYukaSiyo(0, 0))
            ' A rating is printed only when Val gives more than 0, so "1.5" shows as 1.50. A slot
            ' holding zero or non-numeric text gets a single space, so each row still has all four
            ' columns.
            If Val(TokuYukaSiyo(0, 1)) > 0 Then
                ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(Format(Val(TokuYukaSiyo(0, 1)), "0.00"))
            Else
                ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(" ")
            End If

            ListView3.Items.Add("")
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add("42")
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(TokuYukaSiyo(1, 0))
            If Val(TokuYukaSiyo(1, 1)) > 0 Then
                ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(Format(Val(TokuYukaSiyo(1, 1)), "0.00"))
            Else
                ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(" ")
            End If

            ListView3.Items.Add("")
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add("43")
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(TokuYukaSiyo(2, 0))
            If Val(TokuYukaSiyo(2, 1)) > 0 Then
                ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(Format(Val(TokuYukaSiyo(2, 1)), "0.00"))
            Else
                ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(" ")
            End If

            ListView3.Items.Add("")
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add("44")
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(TokuYukaSiyo(3, 0))
            If Val(TokuYukaSiyo(3, 1)) > 0 Then
                ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(Format(Val(TokuYukaSiyo(3, 1)), "0.00"))
            Else
                ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(" ")
            End If

            ListView3.Items.Add("")
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add("45")
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(TokuYukaSiyo(4, 0))
            If Val(TokuYukaSiyo(4, 1)) > 0 Then
                ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(Format(Val(TokuYukaSiyo(4, 1)), "0.00"))
            Else
                ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(" ")
            End If

        End If

SankoFormLabel:
        ' Every mode, and both GoTo targets, reach this line, so the flag is set each time the
        ' form loads.
        SankoFormChk = True

    End Sub

End Class
