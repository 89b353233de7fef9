Partial Class keisan_kekka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the result screen for one floor, chosen by the Tag of the clicked radio button. The
    ''' ordinary path fills summary tables, verdict labels and per-wall lists, then calls
    ''' JusokuHyoji. The damper path (SeinoCHK) fills a reduced set and merges damper walls into the
    ''' wall lists.
    ''' </summary>
    Private Sub Radio階選択_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio３階.CheckedChanged, Radio２階.CheckedChanged, Radio１階.CheckedChanged
        ' i serves two indexing schemes: 0-based ListView row positions in the display loops and
        ' 1-based wall positions in the staging loops. Each For restarts it, so no value carries
        ' from one loop to the next.
        Dim i As Integer
        ' WWW1 keeps only the first field of a staged entry, the offset value. The later fields
        ' are read directly from WWW as it is shortened field by field.
        Dim WWW1 As String
        ' STD has slots 0 to 20. The tables use indices up to 18, and the clearing loops cover all
        ' 21.
        Dim STD(20) As String

        ' RT is an Integer local, so it starts at 0 on every call. That default is what makes an
        ' unmatched Tag fall back to the first floor.
        Dim RT As Integer
        ' Kigo starts empty and is assigned only inside the lettering chains, so its value
        ' persists across rows and floors within one call.
        Dim Kigo As String = ""

        ' All three buttons are reset first, so only the chosen floor keeps the Popup style.
        Radio１階.FlatStyle = FlatStyle.Standard
        Radio２階.FlatStyle = FlatStyle.Standard
        Radio３階.FlatStyle = FlatStyle.Standard

        ' Tag is compared late-bound. Tags 1, 2 and 3 give RT 0, 1 and 2, and every per-floor
        ' array below is read at RT + 1. Any other tag leaves RT at 0, so the first floor is shown
        ' without a highlighted button.
        If sender.tag = 1 Then
            ' The handler does not test the sender's Checked value. CheckedChanged is raised both
            ' for the button losing its check and for the one gaining it, so one click can run
            ' this handler twice, once per floor. Wherever the later run draws, it replaces what
            ' the earlier run drew.
            Radio１階.FlatStyle = FlatStyle.Popup
            ' RT 0 selects index 1 in every per-floor array read below, the first floor's slot.
            RT = 0
            ' The first floor has no ratio shown in these labels. TyokaKabeRitu and
            ' TyokaHasiraRitu are read only at indices 1 and 2.
            Label42.Text = "----" : Label43.Text = "----" : Label44.Text = "----"
        ElseIf sender.tag = 2 Then
            Radio２階.FlatStyle = FlatStyle.Popup
            RT = 1
            ' The X and Y wall ratios for the second floor are read at index RT, here 1, not at RT
            ' + 1 like the per-floor arrays further down.
            Label42.Text = Format(TyokaKabeRituX(1), "0.00") : Label43.Text = Format(TyokaKabeRituY(1), "0.00")
            ' When maincad.Check枠組壁工法 is checked, Label44 shows "----" instead of TyokaHasiraRitu.
            If maincad.Check枠組壁工法.Checked = False Then
                ' TyokaHasiraRitu(1) is shown only when maincad.Check枠組壁工法 is unchecked, and it is
                ' formatted to two decimals like the wall ratios.
                Label44.Text = Format(TyokaHasiraRitu(1), "0.00")
            Else
                ' Label44 is written in each of the three tag branches, either with a ratio or
                ' with "----", so it does not keep a figure from the previously shown floor.
                Label44.Text = "----"
            End If
        ElseIf sender.tag = 3 Then
            ' The third floor mirrors the second and reads the same three ratio arrays at index 2.
            Radio３階.FlatStyle = FlatStyle.Popup
            RT = 2
            Label42.Text = Format(TyokaKabeRituX(2), "0.00") : Label43.Text = Format(TyokaKabeRituY(2), "0.00")
            If maincad.Check枠組壁工法.Checked = False Then
                Label44.Text = Format(TyokaHasiraRitu(2), "0.00")
            Else
                Label44.Text = "----"
            End If
        End If

        '＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝
        '＝＝＝＝　庁の設定表示
        '＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝

        If SeinoCHK = True Then

            ' With SeinoCHK set, all ordinary tables and the per-wall lists below are skipped, and
            ' the damper variant at 制震Doma計算 is shown instead.
            GoTo 制震Doma計算
        End If


        ' RT is 0 to 2 here, so this block always runs.
        If RT < 3 Then

            ' With no floor area the handler returns before any table is touched. The tables of
            ' the previously shown floor stay on screen, while the radio styles have already
            ' switched.
            If SumYukaMenseki(RT + 1) = 0 Then
                Exit Sub
            End If

            ' This guard runs before any table is cleared, so a zero coefficient shows the message
            ' and leaves the previous floor's tables in place.
            If JisinjiKabeRyo(RT + 1) = 0 Then
                ' The two vbCr characters put a blank line between the two sentences of the
                ' message. The box is modal, so the handler exits only after it is closed.
                MessageBox.Show("地震時壁量係数に誤りがあります。" + vbCr + vbCr + "もう一度、設定して下さい。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ''地震時必要壁量
            If TyokuYukaMensekiChk = True Then
                ' STD(0) and STD(6) get the same text because the earthquake requirement is the
                ' same for both directions. TyokuYukaMensekiChk selects which area array is shown.
                STD(0) = Format(TyokuYukaMenseki(RT + 1), "0.00") + "㎡ ×　" + Format(JisinRyoku(RT + 1), "0.000")
            Else
                STD(0) = Format(SumYukaMenseki(RT + 1), "0.00") + "㎡ ×　" + Format(JisinRyoku(RT + 1), "0.000")
            End If
            ' STD(1) and STD(7) are likewise identical, one for each direction table.
            STD(1) = Format(JisinjiKabeRyo(RT + 1), "0.00")

            If TyokuYukaMensekiChk = True Then
                ' STD(6) is built exactly like STD(0), so the two must be changed together or the
                ' X and Y tables will disagree.
                STD(6) = Format(TyokuYukaMenseki(RT + 1), "0.00") + "㎡ ×　" + Format(JisinRyoku(RT + 1), "0.000")
            Else
                STD(6) = Format(SumYukaMenseki(RT + 1), "0.00") + "㎡ ×　" + Format(JisinRyoku(RT + 1), "0.000")
            End If

            ' STD(7) is the same JisinjiKabeRyo figure as STD(1), shown at the right of the Y
            ' table's earthquake row.
            STD(7) = Format(JisinjiKabeRyo(RT + 1), "0.00")

            '風圧時必要壁量
            If maincad.Radio簡易計算.Checked = True Then
                ' Val returns 0 for text that does not start with a number, so an unparsable
                ' HuatuRyoku shows as 0.00. maincad.Radio簡易計算 selects the Kani area arrays.
                STD(2) = Format(KaniMitukeMensekiX(RT + 1), "0.00") + "㎡ ×　" + Format(Val(HuatuRyoku), "0.00")
                ' Only the area differs between STD(2) and STD(8). The X table uses the X area
                ' array and the Y table the Y array, while the multiplier is the same HuatuRyoku
                ' text.
                STD(8) = Format(KaniMitukeMensekiY(RT + 1), "0.00") + "㎡ ×　" + Format(Val(HuatuRyoku), "0.00")
            Else
                ' In the other calculation mode the MitukeMensekiX and MitukeMensekiY arrays
                ' supply the areas, again formatted to two decimals.
                STD(2) = Format(MitukeMensekiX(RT + 1), "0.00") + "㎡ ×　" + Format(Val(HuatuRyoku), "0.00")
                STD(8) = Format(MitukeMensekiY(RT + 1), "0.00") + "㎡ ×　" + Format(Val(HuatuRyoku), "0.00")
            End If

            ' The wind amounts differ by direction, unlike the earthquake amount, which is the
            ' single JisinjiKabeRyo value in both tables.
            STD(3) = Format(HuatujiKabeRyoX(RT + 1), "0.00")
            STD(9) = Format(HuatujiKabeRyoY(RT + 1), "0.00")


            ' STD(4) and STD(10) show the required amounts that the OK/NG checks further down
            ' compare with SumKabeRyoX1 and SumKabeRyoY1.
            STD(4) = Format(HituyoKabeRyoX(RT + 1), "0.00")
            STD(10) = Format(HituyoKabeRyoY(RT + 1), "0.00")


            ' The X-direction table (ListView6) shows the Y coordinate of the centre of mass, and
            ' the Y table shows the X coordinate. This cross pairing also holds for the centre of
            ' stiffness below. Dividing by 1000 gives the metres named in the row label; for
            ' example, 4550 shows as 4.550.
            STD(5) = Format(JusinY(RT + 1) / 1000, "0.000")
            STD(11) = Format(JusinX(RT + 1) / 1000, "0.000")

            ' ListView.Clear removes columns as well as items, so the columns are added again on
            ' each call. Without it, every floor change would append four more columns and four
            ' more rows.
            ListView6.Clear()
            ' The first column is 1 pixel wide, which hides the empty item text. Every visible
            ' value is a subitem, so the subitems must be added in column order.
            ListView6.Columns.Add("", 1, HorizontalAlignment.Left)
            ' Column widths are in pixels: 85 for the row label, 188 for the formula text and 60
            ' for the figure.
            ListView6.Columns.Add("", 85, HorizontalAlignment.Left)
            ListView6.Columns.Add("", 188, HorizontalAlignment.Left)
            ' Only the last column is right-aligned, so the earthquake and wind figures line up at
            ' its right edge.
            ListView6.Columns.Add("", 60, HorizontalAlignment.Right)

            ' Each Items.Add appends one row whose item text is the hidden first cell. Rows are
            ' then addressed by index, so they must be created in order 0 to 3 before their
            ' subitems are added.
            ListView6.Items.Add("")
            ListView6.Items.Item(0).SubItems.Add("地震時壁量")
            ListView6.Items.Item(0).SubItems.Add(STD(0))
            ListView6.Items.Item(0).SubItems.Add(STD(1))
            ListView6.Items.Add("")
            ListView6.Items.Item(1).SubItems.Add("風圧時壁量")
            ListView6.Items.Item(1).SubItems.Add(STD(2))
            ListView6.Items.Item(1).SubItems.Add(STD(3))
            ListView6.Items.Add("")
            ListView6.Items.Item(2).SubItems.Add("必要壁量  cm")
            ' These rows have no third column value. PadLeft(13) pushes the number to the right
            ' inside the left-aligned column so it lines up with the figures above.
            ListView6.Items.Item(2).SubItems.Add(STD(4).PadLeft(13))
            ListView6.Items.Add("")
            ' Row 3 shows STD(5), the centre of mass in metres with three decimals.
            ListView6.Items.Item(3).SubItems.Add("重心距離Ｙ m")
            ListView6.Items.Item(3).SubItems.Add(STD(5).PadLeft(13))


            ' ListView7 repeats ListView6's layout for the Y direction and reads slots 6 to 11,
            ' which were filled together with slots 0 to 5.
            ListView7.Clear()
            ListView7.Columns.Add("", 1, HorizontalAlignment.Left)
            ListView7.Columns.Add("", 85, HorizontalAlignment.Left)
            ListView7.Columns.Add("", 188, HorizontalAlignment.Left)
            ListView7.Columns.Add("", 60, HorizontalAlignment.Right)

            ListView7.Items.Add("")
            ListView7.Items.Item(0).SubItems.Add("地震時壁量")
            ListView7.Items.Item(0).SubItems.Add(STD(6))
            ListView7.Items.Item(0).SubItems.Add(STD(7))
            ListView7.Items.Add("")
            ListView7.Items.Item(1).SubItems.Add("風圧時壁量")
            ListView7.Items.Item(1).SubItems.Add(STD(8))
            ListView7.Items.Item(1).SubItems.Add(STD(9))
            ListView7.Items.Add("")
            ListView7.Items.Item(2).SubItems.Add("必要壁量  cm")
            ListView7.Items.Item(2).SubItems.Add(STD(10).PadLeft(13))
            ListView7.Items.Add("")
            ListView7.Items.Item(3).SubItems.Add("重心距離Ｘ m")
            ListView7.Items.Item(3).SubItems.Add(STD(11).PadLeft(13))

            ' STD is reused for each table. Clearing it keeps values from the previous table out
            ' of slots that the next table does not set.
            For i = 0 To 20
                STD(i) = ""
            Next

            ' STD(0) does not go into ListView4. It goes to Label16 together with STD(5), while
            ' the list shows STD(1) to STD(4).
            STD(0) = Format(SumKabeRyoX(RT + 1), "0.00")
            ' Divided by 1000 to match the cm·m unit in the row label.
            STD(1) = Format(SumKabeKryoriX(RT + 1) / 1000, "0.00")
            ' Dividing by 1000 gives the radius in metres with three decimals; for example, 2345
            ' shows as 2.345.
            STD(2) = Format(DanryokuHankeiX(RT + 1) / 1000, "0.000")
            ' GosinY is paired with the X-direction walls, matching the cross pairing of the
            ' centre of mass above.
            STD(3) = Format(GosinY(RT + 1) / 1000, "0.000")
            ' HensinKyoriX is scaled the same way as the other distances in this table.
            STD(4) = Format(HensinKyoriX(RT + 1) / 1000, "0.000")
            ' This value is scaled down by 1,000,000 rather than 1000 before it goes to Label17.
            STD(5) = Format(SumKabeNejiriX(RT + 1) / 1000000, "0.000")

            Label16.Text = STD(0) : Label17.Text = STD(5)

            ' ListView4 has three columns: the hidden one, a centred label column and a
            ' left-aligned value column that the PadLeft(11) calls right-justify.
            ListView4.Clear()
            ListView4.Columns.Add("", 1, HorizontalAlignment.Left)
            ListView4.Columns.Add("", 195, HorizontalAlignment.Center)
            ListView4.Columns.Add("", 138, HorizontalAlignment.Left)

            ListView4.Items.Add("")
            ListView4.Items.Item(0).SubItems.Add("∑Ｌx・Ｙ   cm・m")
            ListView4.Items.Item(0).SubItems.Add(STD(1).PadLeft(11))
            ListView4.Items.Add("")
            ListView4.Items.Item(1).SubItems.Add("弾力半径        m")
            ListView4.Items.Item(1).SubItems.Add(STD(2).PadLeft(11))
            ListView4.Items.Add("")
            ListView4.Items.Item(2).SubItems.Add("剛心距離Ｙ      m")
            ListView4.Items.Item(2).SubItems.Add(STD(3).PadLeft(11))
            ListView4.Items.Add("")
            ListView4.Items.Item(3).SubItems.Add("偏心距離Ｙ      m")
            ListView4.Items.Item(3).SubItems.Add(STD(4).PadLeft(11))


            For i = 0 To 20
                STD(i) = ""
            Next

            ' The Y block reuses slots 0 to 5 with the Y arrays. GosinX is paired with the Y
            ' walls, mirroring GosinY on the X side.
            STD(0) = Format(SumKabeRyoY(RT + 1), "0.00")
            STD(1) = Format(SumKabeKryoriY(RT + 1) / 1000, "0.00")
            STD(2) = Format(DanryokuHankeiY(RT + 1) / 1000, "0.000")
            STD(3) = Format(GosinX(RT + 1) / 1000, "0.000")
            STD(4) = Format(HensinKyoriY(RT + 1) / 1000, "0.000")
            ' SumKabeNejiriY is scaled by 1,000,000, like its X counterpart, before it reaches
            ' Label20.
            STD(5) = Format(SumKabeNejiriY(RT + 1) / 1000000, "0.000")

            Label19.Text = STD(0) : Label20.Text = STD(5)

            ' ListView5 has the same three-column layout as ListView4, with the Y labels.
            ListView5.Clear()
            ListView5.Columns.Add("", 1, HorizontalAlignment.Left)
            ListView5.Columns.Add("", 195, HorizontalAlignment.Center)
            ListView5.Columns.Add("", 138, HorizontalAlignment.Left)

            ListView5.Items.Add("")
            ListView5.Items.Item(0).SubItems.Add("∑Ｌy・Ｘ   cm・m")
            ListView5.Items.Item(0).SubItems.Add(STD(1).PadLeft(11))
            ListView5.Items.Add("")
            ListView5.Items.Item(1).SubItems.Add("弾力半径        m")
            ListView5.Items.Item(1).SubItems.Add(STD(2).PadLeft(11))
            ListView5.Items.Add("")
            ListView5.Items.Item(2).SubItems.Add("剛心距離Ｘ      m")
            ListView5.Items.Item(2).SubItems.Add(STD(3).PadLeft(11))
            ListView5.Items.Add("")
            ListView5.Items.Item(3).SubItems.Add("偏心距離Ｘ      m")
            ListView5.Items.Item(3).SubItems.Add(STD(4).PadLeft(11))

            ' After this clear the summary slots are laid out differently: 0 to 3 for X, 4 to 7
            ' for Y, 8 to 13 for the earthquake check and 15 to 18 for the comparison symbols.
            ' Slot 14 is not set, so the clear leaves it empty.
            For i = 0 To 20
                STD(i) = ""
            Next

            '固有 偏心率
            STD(1) = Format(HituyoKabeRyoX(RT + 1), "0.00")
            ' The check and the earthquake ratio use SumKabeRyoX1, while Label16 shows
            ' SumKabeRyoX. The two figures on screen can therefore differ.
            STD(0) = Format(SumKabeRyoX1(RT + 1), "0.00")
            ' STD(8) repeats STD(0), so the earthquake row of ListView8 shows the same provided
            ' amount as the wall row.
            STD(8) = Format(SumKabeRyoX1(RT + 1), "0.00")

            ' The ratio of provided to required earthquake wall length is truncated, never
            ' rounded, to two decimals. For example, 1234.5 / 1000 gives 123.45, which becomes 123
            ' and is shown as 1.23. JisinjiKabeRyo cannot be zero here because of the check above.
            STD(9) = Format(Fix(SumKabeRyoX1(RT + 1) * 100 / JisinjiKabeRyo(RT + 1)) / 100, "0.00")
            ' STD(12) is the divisor of STD(9). It is shown after the "/" in the earthquake row,
            ' so the row reads provided / required.
            STD(12) = Format(JisinjiKabeRyo(RT + 1), "0.00")

            ' The eccentricity ratio is pushed up to two decimals by adding 0.9 hundredths and
            ' truncating. For example, 0.301 gives 30.1 + 0.9 = 31.0, which shows as 0.31. A plain
            ' 0.30 gives 30.9, which truncates back to 0.30. This is not a full ceiling: 0.3009
            ' gives 30.99, which stays at 0.30.
            STD(2) = Format(Fix(HensinRituX(RT + 1) * 100 + 0.9) / 100, "0.00")
            ' The limit KyoyoHensinRitu is shown to two decimals, matching the rounded-up
            ' eccentricity beside it.
            STD(3) = Format(KyoyoHensinRitu, "0.00")

            'Y軸
            STD(5) = Format(HituyoKabeRyoY(RT + 1), "0.00")

            ' The Y side likewise uses SumKabeRyoY1 for the check, while Label19 shows
            ' SumKabeRyoY.
            STD(4) = Format(SumKabeRyoY1(RT + 1), "0.00")
            ' STD(10) repeats STD(4) for the earthquake row of ListView9.
            STD(10) = Format(SumKabeRyoY1(RT + 1), "0.00")

            ' For example, SumKabeRyoY1 = 980 and JisinjiKabeRyo = 1000 give 98 / 100 = 0.98,
            ' which later turns Label27 red because it is below 1.
            STD(11) = Format(Fix(SumKabeRyoY1(RT + 1) * 100 / JisinjiKabeRyo(RT + 1)) / 100, "0.00")
            ' STD(13) holds the same divisor as STD(12), since both directions are checked against
            ' the one earthquake requirement.
            STD(13) = Format(JisinjiKabeRyo(RT + 1), "0.00")

            ' The Y eccentricity is pushed up in the same way as the X value in STD(2).
            STD(6) = Format(Fix(HensinRituY(RT + 1) * 100 + 0.9) / 100, "0.00")
            STD(7) = Format(KyoyoHensinRitu, "0.00")

            ' NG only when the requirement strictly exceeds the provided length, so equal values
            ' pass. The symbol reads provided ">" required when OK and "<" when short.
            If HituyoKabeRyoX(RT + 1) > SumKabeRyoX1(RT + 1) Then
                ' STD(15) sits between the provided and required amounts in the wall row of
                ' ListView8, and Label23 repeats the verdict in text and colour. For example,
                ' required 1200 against provided 1150 gives "<" and a red NG.
                STD(15) = "<" : Label23.Text = "NG" : Label23.ForeColor = Color.Red
            Else
                ' An equal or larger provided amount gives ">" and a blue OK.
                STD(15) = ">" : Label23.Text = "OK" : Label23.ForeColor = Color.Blue
            End If

            ' Same rule for the Y direction: equal values pass.
            If HituyoKabeRyoY(RT + 1) > SumKabeRyoY1(RT + 1) Then
                ' The Y side pairs STD(17) with Label26 in the same way.
                STD(17) = "<" : Label26.Text = "NG" : Label26.ForeColor = Color.Red
            Else
                STD(17) = ">" : Label26.Text = "OK" : Label26.ForeColor = Color.Blue
            End If

            '偏心率総括
            If (Fix(HensinRituX(RT + 1) * 100 + 0.9) / 100) > KyoyoHensinRitu Then
                ' For eccentricity the symbols are reversed: ">" means the rounded value exceeds
                ' the limit and is NG, and "<" means it is within the limit. For example, 0.301
                ' rounds up to 0.31, which is above a limit of 0.30, so it is NG.
                STD(16) = ">" : Label25.Text = "NG" : Label25.ForeColor = Color.Red
            Else
                ' A rounded value equal to the limit passes and still shows "<".
                STD(16) = "<" : Label25.Text = "OK" : Label25.ForeColor = Color.Blue
            End If

            ' The Y eccentricity uses the same round-up as the displayed STD(6), so the verdict
            ' matches the shown figure.
            If (Fix(HensinRituY(RT + 1) * 100 + 0.9) / 100) > KyoyoHensinRitu Then
                ' The Y side uses STD(18) and Label28 with the same reversed symbols.
                STD(18) = ">" : Label28.Text = "NG" : Label28.ForeColor = Color.Red
            Else
                STD(18) = "<" : Label28.Text = "OK" : Label28.ForeColor = Color.Blue
            End If

            ' ListView8 has five columns: the hidden one, a centred label, the right-aligned
            ' provided value, a 20-pixel centred symbol column, and the right-aligned required
            ' value or limit.
            ListView8.Clear()
            ListView8.Columns.Add("", 1, HorizontalAlignment.Left)
            ListView8.Columns.Add("", 101, HorizontalAlignment.Center)
            ListView8.Columns.Add("", 87, HorizontalAlignment.Right)
            ListView8.Columns.Add("", 20, HorizontalAlignment.Center)
            ListView8.Columns.Add("", 87, HorizontalAlignment.Right)

            ' The three rows are the wall amount, the earthquake check and the eccentricity. Each
            ' row fills all four visible columns, with "/" as the symbol in the middle row.
            ListView8.Items.Add("")
            ListView8.Items.Item(0).SubItems.Add("壁量  cm")
            ListView8.Items.Item(0).SubItems.Add(STD(0))
            ListView8.Items.Item(0).SubItems.Add(STD(15))
            ListView8.Items.Item(0).SubItems.Add(STD(1))
            ListView8.Items.Add("")
            ListView8.Items.Item(1).SubItems.Add("地震時検討")
            ListView8.Items.Item(1).SubItems.Add(STD(8))
            ListView8.Items.Item(1).SubItems.Add("/")
            ListView8.Items.Item(1).SubItems.Add(STD(12))
            ListView8.Items.Add("")
            ListView8.Items.Item(2).SubItems.Add("偏 心 率")
            ListView8.Items.Item(2).SubItems.Add(STD(2))
            ListView8.Items.Item(2).SubItems.Add(STD(16))
            ListView8.Items.Item(2).SubItems.Add(STD(3))
            ' Label24 shows the truncated earthquake ratio STD(9), and the test that follows
            ' decides its colour.
            Label24.Text = STD(9)
            ' Worked cases: STD(9) of "1.23" with JisinKentoCHK(0) and (2) both "×" and both flags
            ' at 1 is red. The same 1.23 with any of those conditions not holding is blue, because
            ' it is at least 1. A value of "0.95" is red in every case.
            If Val(STD(9)) < 1.5 And JisinKentoCHK(0) = "×" And JisinKentoCHK(2) = "×" And JisinTiikiChk = 1 And TaisinBaratukiChk = 1 Or Val(STD(9)) < 1 Then
                Label24.ForeColor = Color.Red
            Else
                ' Blue means the ratio is at least 1 and not caught by the stricter 1.5 rule.
                Label24.ForeColor = Color.Blue
            End If


            ' ListView9 is built exactly like ListView8 but from the Y slots 4 to 7, 10, 13, 17
            ' and 18.
            ListView9.Clear()
            ListView9.Columns.Add("", 1, HorizontalAlignment.Left)
            ListView9.Columns.Add("", 101, HorizontalAlignment.Center)
            ListView9.Columns.Add("", 87, HorizontalAlignment.Right)
            ListView9.Columns.Add("", 20, HorizontalAlignment.Center)
            ListView9.Columns.Add("", 87, HorizontalAlignment.Right)

            ListView9.Items.Add("")
            ListView9.Items.Item(0).SubItems.Add("壁量  cm")
            ListView9.Items.Item(0).SubItems.Add(STD(4))
            ListView9.Items.Item(0).SubItems.Add(STD(17))
            ListView9.Items.Item(0).SubItems.Add(STD(5))

            ListView9.Items.Add("")
            ListView9.Items.Item(1).SubItems.Add("地震時検討")
            ListView9.Items.Item(1).SubItems.Add(STD(10))
            ListView9.Items.Item(1).SubItems.Add("/")
            ListView9.Items.Item(1).SubItems.Add(STD(13))

            ListView9.Items.Add("")
            ListView9.Items.Item(2).SubItems.Add("偏 心 率")
            ListView9.Items.Item(2).SubItems.Add(STD(6))
            ListView9.Items.Item(2).SubItems.Add(STD(18))
            ListView9.Items.Item(2).SubItems.Add(STD(7))
            ' Label27 shows STD(11), the Y earthquake ratio, and is coloured by the test below.
            Label27.Text = STD(11)
            ' Same test as for the X side, but for the Y side it reads JisinKentoCHK(1) and
            ' JisinKentoCHK(3). And binds tighter than Or, so any ratio below 1 is red regardless
            ' of the flags.
            If Val(STD(11)) < 1.5 And JisinKentoCHK(1) = "×" And JisinKentoCHK(3) = "×" And JisinTiikiChk = 1 And TaisinBaratukiChk = 1 Or Val(STD(11)) < 1 Then
                Label27.ForeColor = Color.Red
            Else
                Label27.ForeColor = Color.Blue
            End If

        End If
        '------------------------------------
        '-------Flsho
        '------------------------------------
        ListView1.Clear()
        ' ListView1 is rebuilt for every floor in the ordinary branch. All six columns are
        ' right-aligned, and the first is 1 pixel wide so the empty item text stays hidden.
        ListView1.Columns.Add("", 1, HorizontalAlignment.Right)
        ' The widths 64, 50, 61, 61 and 77 hold the five values of each wall row, in the order the
        ' subitems are added below.
        ListView1.Columns.Add("", 64, HorizontalAlignment.Right)
        ListView1.Columns.Add("", 50, HorizontalAlignment.Right)
        ListView1.Columns.Add("", 61, HorizontalAlignment.Right)
        ListView1.Columns.Add("", 61, HorizontalAlignment.Right)
        ListView1.Columns.Add("", 77, HorizontalAlignment.Right)


        ' ListView2 has the same six-column layout, for the Y walls.
        ListView2.Clear()
        ListView2.Columns.Add("", 1, HorizontalAlignment.Right)
        ListView2.Columns.Add("", 64, HorizontalAlignment.Right)
        ListView2.Columns.Add("", 50, HorizontalAlignment.Right)
        ListView2.Columns.Add("", 61, HorizontalAlignment.Right)
        ListView2.Columns.Add("", 61, HorizontalAlignment.Right)
        ListView2.Columns.Add("", 77, HorizontalAlignment.Right)


        ' RT is 0, 1 or 2 here, so exactly one case runs. Each case fills ListView1 with the X
        ' walls and ListView2 with the Y walls of that floor.
        Select Case RT
            Case 0
                ' Wall data rows are 1-based (i + 1) while ListView rows are 0-based (i). A count
                ' of 0 adds no rows, and the list stays cleared.
                For i = 0 To KabeMaisuDataX(1) - 1
                    ' The row is added before its subitems, and the same index i then reaches it
                    ' through Items(i).
                    ListView1.Items.Add("")
                    ' Column 0 is divided by 1000 to give metres, column 2 by 10, and column 6 by
                    ' 1,000,000 for the last column.
                    ListView1.Items(i).SubItems.Add(Format(KabeSyuturyokuData1X(i + 1, 0) / 1000, "0.000"))
                    ' Column 1 is shown unscaled, with two decimals.
                    ListView1.Items(i).SubItems.Add(Format(KabeSyuturyokuData1X(i + 1, 1), "0.00"))
                    ' When column 7 of a row equals 7, the column 2 cell is left blank instead of
                    ' formatted.
                    If KabeSyuturyokuData1X(i + 1, 7) = 7 Then
                        ' The empty subitem keeps a cell in this position, so columns 3 and 6
                        ' still land in the last two columns.
                        ListView1.Items(i).SubItems.Add("")
                    Else
                        ' For example, a value of 25 in column 2 shows as 2.50.
                        ListView1.Items(i).SubItems.Add(Format(KabeSyuturyokuData1X(i + 1, 2) / 10, "0.00"))
                    End If
                    ' Column 3 is shown unscaled; for example, 2.5 shows as 2.50.
                    ListView1.Items(i).SubItems.Add(Format(KabeSyuturyokuData1X(i + 1, 3), "0.00"))


                    ' A letter is prefixed only when TokusyuKabeHkeisanChk is on and column 11 of
                    ' the row is above 5. The chain maps code 1 to A through code 20 to T, which
                    ' is the same as Chr(64 + code). Kigo is never reset, so a code outside 1 to
                    ' 20 repeats the last letter assigned, or "" if none was assigned yet.
                    If (TokusyuKabeHkeisanChk = True And Val((KabeSyuturyokuData1X(i + 1, 11))) > 5) Then

                        ' Column 13 is compared with each code in turn. The tests are separate
                        ' Ifs, not ElseIf, so all twenty run even after a match, and a code that
                        ' is not a whole number from 1 to 20, such as 1.5, matches none.
                        If KabeSyuturyokuData1X(i + 1, 13) = 1 Then
                            Kigo = "A"
                        End If
                        If KabeSyuturyokuData1X(i + 1, 13) = 2 Then
                            Kigo = "B"
                        End If
                        If KabeSyuturyokuData1X(i + 1, 13) = 3 Then
                            Kigo = "C"
                        End If
                        If KabeSyuturyokuData1X(i + 1, 13) = 4 Then
                            Kigo = "D"
                        End If
                        If KabeSyuturyokuData1X(i + 1, 13) = 5 Then
                            Kigo = "E"
                        End If
                        If KabeSyuturyokuData1X(i + 1, 13) = 6 Then
                            Kigo = "F"
                        End If
                        If KabeSyuturyokuData1X(i + 1, 13) = 7 Then
                            Kigo = "G"
                        End If
                        If KabeSyuturyokuData1X(i + 1, 13) = 8 Then
                            Kigo = "H"
                        End If
                        If KabeSyuturyokuData1X(i + 1, 13) = 9 Then
                            Kigo = "I"
                        End If
                        If KabeSyuturyokuData1X(i + 1, 13) = 10 Then
                            Kigo = "J"
                        End If
                        If KabeSyuturyokuData1X(i + 1, 13) = 11 Then
                            Kigo = "K"
                        End If
                        If KabeSyuturyokuData1X(i + 1, 13) = 12 Then
                            Kigo = "L"
                        End If
                        If KabeSyuturyokuData1X(i + 1, 13) = 13 Then
                            Kigo = "M"
                        End If
                        If KabeSyuturyokuData1X(i + 1, 13) = 14 Then
                            Kigo = "N"
                        End If
                        If KabeSyuturyokuData1X(i + 1, 13) = 15 Then
                            Kigo = "O"
                        End If
                        If KabeSyuturyokuData1X(i + 1, 13) = 16 Then
                            Kigo = "P"
                        End If
                        If KabeSyuturyokuData1X(i + 1, 13) = 17 Then
                            Kigo = "Q"
                        End If
                        If KabeSyuturyokuData1X(i + 1, 13) = 18 Then
                            Kigo = "R"
                        End If
                        If KabeSyuturyokuData1X(i + 1, 13) = 19 Then
                            Kigo = "S"
                        End If
                        If KabeSyuturyokuData1X(i + 1, 13) = 20 Then
                            Kigo = "T"
                        End If

                        ' The letter is joined directly in front of the scaled value; for example,
                        ' code 3 with 2500000 in column 6 gives "C2.500".
                        ListView1.Items(i).SubItems.Add(Kigo + Format(KabeSyuturyokuData1X(i + 1, 6) / 1000000, "0.000"))
                    Else

                        ' Rows outside the lettering rule show only the scaled value; for example,
                        ' 2500000 shows as 2.500.
                        ListView1.Items(i).SubItems.Add(Format(KabeSyuturyokuData1X(i + 1, 6) / 1000000, "0.000"))

                    End If


                Next

                ' The first floor's Y walls go to ListView2, counted by KabeMaisuDataY(1). A count
                ' of 0 leaves ListView2 with columns but no rows.
                For i = 0 To KabeMaisuDataY(1) - 1
                    ListView2.Items.Add("")
                    ListView2.Items(i).SubItems.Add(Format(KabeSyuturyokuData1Y(i + 1, 0) / 1000, "0.000"))
                    ListView2.Items(i).SubItems.Add(Format(KabeSyuturyokuData1Y(i + 1, 1), "0.00"))
                    ' Column 7 equal to 7 also blanks the third cell in the Y list, keeping the
                    ' later cells in their columns.
                    If KabeSyuturyokuData1Y(i + 1, 7) = 7 Then
                        ListView2.Items(i).SubItems.Add("")
                    Else
                        ' The same /10 scaling as the X list applies to column 2.
                        ListView2.Items(i).SubItems.Add(Format(KabeSyuturyokuData1Y(i + 1, 2) / 10, "0.00"))
                    End If
                    ListView2.Items(i).SubItems.Add(Format(KabeSyuturyokuData1Y(i + 1, 3), "0.00"))

                    ' Same lettering rule as for the X walls. Kigo still holds whatever letter the
                    ' X loop left in it.
                    If (TokusyuKabeHkeisanChk = True And Val((KabeSyuturyokuData1Y(i + 1, 11))) > 5) Then

                        If KabeSyuturyokuData1Y(i + 1, 13) = 1 Then
                            Kigo = "A"
                        End If
                        If KabeSyuturyokuData1Y(i + 1, 13) = 2 Then
                            Kigo = "B"
                        End If
                        If KabeSyuturyokuData1Y(i + 1, 13) = 3 Then
                            Kigo = "C"
                        End If
                        If KabeSyuturyokuData1Y(i + 1, 13) = 4 Then
                            Kigo = "D"
                        End If
                        If KabeSyuturyokuData1Y(i + 1, 13) = 5 Then
                            Kigo = "E"
                        End If
                        If KabeSyuturyokuData1Y(i + 1, 13) = 6 Then
                            Kigo = "F"
                        End If
                        If KabeSyuturyokuData1Y(i + 1, 13) = 7 Then
                            Kigo = "G"
                        End If
                        If KabeSyuturyokuData1Y(i + 1, 13) = 8 Then
                            Kigo = "H"
                        End If
                        If KabeSyuturyokuData1Y(i + 1, 13) = 9 Then
                            Kigo = "I"
                        End If
                        If KabeSyuturyokuData1Y(i + 1, 13) = 10 Then
                            Kigo = "J"
                        End If
                        If KabeSyuturyokuData1Y(i + 1, 13) = 11 Then
                            Kigo = "K"
                        End If
                        If KabeSyuturyokuData1Y(i + 1, 13) = 12 Then
                            Kigo = "L"
                        End If
                        If KabeSyuturyokuData1Y(i + 1, 13) = 13 Then
                            Kigo = "M"
                        End If
                        If KabeSyuturyokuData1Y(i + 1, 13) = 14 Then
                            Kigo = "N"
                        End If
                        If KabeSyuturyokuData1Y(i + 1, 13) = 15 Then
                            Kigo = "O"
                        End If
                        If KabeSyuturyokuData1Y(i + 1, 13) = 16 Then
                            Kigo = "P"
                        End If
                        If KabeSyuturyokuData1Y(i + 1, 13) = 17 Then
                            Kigo = "Q"
                        End If
                        If KabeSyuturyokuData1Y(i + 1, 13) = 18 Then
                            Kigo = "R"
                        End If
                        If KabeSyuturyokuData1Y(i + 1, 13) = 19 Then
                            Kigo = "S"
                        End If
                        If KabeSyuturyokuData1Y(i + 1, 13) = 20 Then
                            Kigo = "T"
                        End If
                        ' The Y rows are lettered and scaled in the same way; for example, code 20
                        ' gives a "T" prefix.
                        ListView2.Items(i).SubItems.Add(Kigo + Format(KabeSyuturyokuData1Y(i + 1, 6) / 1000000, "0.000"))
                    Else
                        ' Without the lettering rule only the scaled column 6 value appears.
                        ListView2.Items(i).SubItems.Add(Format(KabeSyuturyokuData1Y(i + 1, 6) / 1000000, "0.000"))

                    End If
                Next


            ' The second floor repeats the first-floor layout using the Data2X and Data2Y arrays
            ' and KabeMaisuData index 2.
            Case 1
                ' Second-floor X walls are counted by KabeMaisuDataX(2) and read from
                ' KabeSyuturyokuData2X. The row index restarts at 0 because ListView1 was just
                ' cleared.
                For i = 0 To KabeMaisuDataX(2) - 1
                    ListView1.Items.Add("")
                    ListView1.Items(i).SubItems.Add(Format(KabeSyuturyokuData2X(i + 1, 0) / 1000, "0.000"))
                    ListView1.Items(i).SubItems.Add(Format(KabeSyuturyokuData2X(i + 1, 1), "0.00"))
                    If KabeSyuturyokuData2X(i + 1, 7) = 7 Then
                        ListView1.Items(i).SubItems.Add("")
                    Else
                        ListView1.Items(i).SubItems.Add(Format(KabeSyuturyokuData2X(i + 1, 2) / 10, "0.00"))
                    End If
                    ListView1.Items(i).SubItems.Add(Format(KabeSyuturyokuData2X(i + 1, 3), "0.00"))

                    ' This test wraps Val around column 11 with one pair of parentheses, while the
                    ' first-floor version has an extra pair; the result is the same.
                    If TokusyuKabeHkeisanChk = True And Val(KabeSyuturyokuData2X(i + 1, 11)) > 5 Then
                        If KabeSyuturyokuData2X(i + 1, 13) = 1 Then
                            Kigo = "A"
                        End If
                        If KabeSyuturyokuData2X(i + 1, 13) = 2 Then
                            Kigo = "B"
                        End If
                        If KabeSyuturyokuData2X(i + 1, 13) = 3 Then
                            Kigo = "C"
                        End If
                        If KabeSyuturyokuData2X(i + 1, 13) = 4 Then
                            Kigo = "D"
                        End If
                        If KabeSyuturyokuData2X(i + 1, 13) = 5 Then
                            Kigo = "E"
                        End If
                        If KabeSyuturyokuData2X(i + 1, 13) = 6 Then
                            Kigo = "F"
                        End If
                        If KabeSyuturyokuData2X(i + 1, 13) = 7 Then
                            Kigo = "G"
                        End If
                        If KabeSyuturyokuData2X(i + 1, 13) = 8 Then
                            Kigo = "H"
                        End If
                        If KabeSyuturyokuData2X(i + 1, 13) = 9 Then
                            Kigo = "I"
                        End If
                        If KabeSyuturyokuData2X(i + 1, 13) = 10 Then
                            Kigo = "J"
                        End If
                        If KabeSyuturyokuData2X(i + 1, 13) = 11 Then
                            Kigo = "K"
                        End If
                        If KabeSyuturyokuData2X(i + 1, 13) = 12 Then
                            Kigo = "L"
                        End If
                        If KabeSyuturyokuData2X(i + 1, 13) = 13 Then
                            Kigo = "M"
                        End If
                        If KabeSyuturyokuData2X(i + 1, 13) = 14 Then
                            Kigo = "N"
                        End If
                        If KabeSyuturyokuData2X(i + 1, 13) = 15 Then
                            Kigo = "O"
                        End If
                        If KabeSyuturyokuData2X(i + 1, 13) = 16 Then
                            Kigo = "P"
                        End If
                        If KabeSyuturyokuData2X(i + 1, 13) = 17 Then
                            Kigo = "Q"
                        End If
                        If KabeSyuturyokuData2X(i + 1, 13) = 18 Then
                            Kigo = "R"
                        End If
                        If KabeSyuturyokuData2X(i + 1, 13) = 19 Then
                            Kigo = "S"
                        End If
                        If KabeSyuturyokuData2X(i + 1, 13) = 20 Then
                            Kigo = "T"
                        End If

                        ListView1.Items(i).SubItems.Add(Kigo + Format(KabeSyuturyokuData2X(i + 1, 6) / 1000000, "0.000"))
                    Else
                        ListView1.Items(i).SubItems.Add(Format(KabeSyuturyokuData2X(i + 1, 6) / 1000000, "0.000"))
                    End If

                Next

                ' Second-floor Y walls use KabeMaisuDataY(2) and KabeSyuturyokuData2Y, with the
                ' same cells and lettering.
                For i = 0 To KabeMaisuDataY(2) - 1
                    ListView2.Items.Add("")
                    ListView2.Items(i).SubItems.Add(Format(KabeSyuturyokuData2Y(i + 1, 0) / 1000, "0.000"))
                    ListView2.Items(i).SubItems.Add(Format(KabeSyuturyokuData2Y(i + 1, 1), "0.00"))
                    If KabeSyuturyokuData2Y(i + 1, 7) = 7 Then
                        ListView2.Items(i).SubItems.Add("")
                    Else
                        ListView2.Items(i).SubItems.Add(Format(KabeSyuturyokuData2Y(i + 1, 2) / 10, "0.00"))
                    End If
                    ListView2.Items(i).SubItems.Add(Format(KabeSyuturyokuData2Y(i + 1, 3), "0.00"))

                    If TokusyuKabeHkeisanChk = True And Val(KabeSyuturyokuData2Y(i + 1, 11)) > 5 Then
                        If KabeSyuturyokuData2Y(i + 1, 13) = 1 Then
                            Kigo = "A"
                        End If
                        If KabeSyuturyokuData2Y(i + 1, 13) = 2 Then
                            Kigo = "B"
                        End If
                        If KabeSyuturyokuData2Y(i + 1, 13) = 3 Then
                            Kigo = "C"
                        End If
                        If KabeSyuturyokuData2Y(i + 1, 13) = 4 Then
                            Kigo = "D"
                        End If
                        If KabeSyuturyokuData2Y(i + 1, 13) = 5 Then
                            Kigo = "E"
                        End If
                        If KabeSyuturyokuData2Y(i + 1, 13) = 6 Then
                            Kigo = "F"
                        End If
                        If KabeSyuturyokuData2Y(i + 1, 13) = 7 Then
                            Kigo = "G"
                        End If
                        If KabeSyuturyokuData2Y(i + 1, 13) = 8 Then
                            Kigo = "H"
                        End If
                        If KabeSyuturyokuData2Y(i + 1, 13) = 9 Then
                            Kigo = "I"
                        End If
                        If KabeSyuturyokuData2Y(i + 1, 13) = 10 Then
                            Kigo = "J"
                        End If
                        If KabeSyuturyokuData2Y(i + 1, 13) = 11 Then
                            Kigo = "K"
                        End If
                        If KabeSyuturyokuData2Y(i + 1, 13) = 12 Then
                            Kigo = "L"
                        End If
                        If KabeSyuturyokuData2Y(i + 1, 13) = 13 Then
                            Kigo = "M"
                        End If
                        If KabeSyuturyokuData2Y(i + 1, 13) = 14 Then
                            Kigo = "N"
                        End If
                        If KabeSyuturyokuData2Y(i + 1, 13) = 15 Then
                            Kigo = "O"
                        End If
                        If KabeSyuturyokuData2Y(i + 1, 13) = 16 Then
                            Kigo = "P"
                        End If
                        If KabeSyuturyokuData2Y(i + 1, 13) = 17 Then
                            Kigo = "Q"
                        End If
                        If KabeSyuturyokuData2Y(i + 1, 13) = 18 Then
                            Kigo = "R"
                        End If
                        If KabeSyuturyokuData2Y(i + 1, 13) = 19 Then
                            Kigo = "S"
                        End If
                        If KabeSyuturyokuData2Y(i + 1, 13) = 20 Then
                            Kigo = "T"
                        End If
                        ListView2.Items(i).SubItems.Add(Kigo + Format(KabeSyuturyokuData2Y(i + 1, 6) / 1000000, "0.000"))
                    Else
                        ListView2.Items(i).SubItems.Add(Format(KabeSyuturyokuData2Y(i + 1, 6) / 1000000, "0.000"))

                    End If
                Next

            ' The third floor repeats the same layout with the Data3X and Data3Y arrays and index
            ' 3.
            Case 2
                ' Third-floor X walls use KabeMaisuDataX(3) and KabeSyuturyokuData3X. This case
                ' exists only in the ordinary branch, because the damper wall lists stop at the
                ' second floor.
                For i = 0 To KabeMaisuDataX(3) - 1
                    ListView1.Items.Add("")
                    ListView1.Items(i).SubItems.Add(Format(KabeSyuturyokuData3X(i + 1, 0) / 1000, "0.000"))
                    ListView1.Items(i).SubItems.Add(Format(KabeSyuturyokuData3X(i + 1, 1), "0.00"))
                    If KabeSyuturyokuData3X(i + 1, 7) = 7 Then
                        ListView1.Items(i).SubItems.Add("")
                    Else
                        ListView1.Items(i).SubItems.Add(Format(KabeSyuturyokuData3X(i + 1, 2) / 10, "0.00"))
                    End If
                    ListView1.Items(i).SubItems.Add(Format(KabeSyuturyokuData3X(i + 1, 3), "0.00"))

                    If TokusyuKabeHkeisanChk = True And Val(KabeSyuturyokuData3X(i + 1, 11)) > 5 Then
                        If KabeSyuturyokuData3X(i + 1, 13) = 1 Then
                            Kigo = "A"
                        End If
                        If KabeSyuturyokuData3X(i + 1, 13) = 2 Then
                            Kigo = "B"
                        End If
                        If KabeSyuturyokuData3X(i + 1, 13) = 3 Then
                            Kigo = "C"
                        End If
                        If KabeSyuturyokuData3X(i + 1, 13) = 4 Then
                            Kigo = "D"
                        End If
                        If KabeSyuturyokuData3X(i + 1, 13) = 5 Then
                            Kigo = "E"
                        End If
                        If KabeSyuturyokuData3X(i + 1, 13) = 6 Then
                            Kigo = "F"
                        End If
                        If KabeSyuturyokuData3X(i + 1, 13) = 7 Then
                            Kigo = "G"
                        End If
                        If KabeSyuturyokuData3X(i + 1, 13) = 8 Then
                            Kigo = "H"
                        End If
                        If KabeSyuturyokuData3X(i + 1, 13) = 9 Then
                            Kigo = "I"
                        End If
                        If KabeSyuturyokuData3X(i + 1, 13) = 10 Then
                            Kigo = "J"
                        End If
                        If KabeSyuturyokuData3X(i + 1, 13) = 11 Then
                            Kigo = "K"
                        End If
                        If KabeSyuturyokuData3X(i + 1, 13) = 12 Then
                            Kigo = "L"
                        End If
                        If KabeSyuturyokuData3X(i + 1, 13) = 13 Then
                            Kigo = "M"
                        End If
                        If KabeSyuturyokuData3X(i + 1, 13) = 14 Then
                            Kigo = "N"
                        End If
                        If KabeSyuturyokuData3X(i + 1, 13) = 15 Then
                            Kigo = "O"
                        End If
                        If KabeSyuturyokuData3X(i + 1, 13) = 16 Then
                            Kigo = "P"
                        End If
                        If KabeSyuturyokuData3X(i + 1, 13) = 17 Then
                            Kigo = "Q"
                        End If
                        If KabeSyuturyokuData3X(i + 1, 13) = 18 Then
                            Kigo = "R"
                        End If
                        If KabeSyuturyokuData3X(i + 1, 13) = 19 Then
                            Kigo = "S"
                        End If
                        If KabeSyuturyokuData3X(i + 1, 13) = 20 Then
                            Kigo = "T"
                        End If
                        ListView1.Items(i).SubItems.Add(Kigo + Format(KabeSyuturyokuData3X(i + 1, 6) / 1000000, "0.000"))
                    Else
                        ListView1.Items(i).SubItems.Add(Format(KabeSyuturyokuData3X(i + 1, 6) / 1000000, "0.000"))
                    End If
                Next

                ' Third-floor Y walls follow the same pattern with index 3.
                For i = 0 To KabeMaisuDataY(3) - 1
                    ListView2.Items.Add("")
                    ListView2.Items(i).SubItems.Add(Format(KabeSyuturyokuData3Y(i + 1, 0) / 1000, "0.000"))
                    ListView2.Items(i).SubItems.Add(Format(KabeSyuturyokuData3Y(i + 1, 1), "0.00"))
                    If KabeSyuturyokuData3Y(i + 1, 7) = 7 Then
                        ListView2.Items(i).SubItems.Add("")
                    Else
                        ListView2.Items(i).SubItems.Add(Format(KabeSyuturyokuData3Y(i + 1, 2) / 10, "0.00"))
                    End If
                    ListView2.Items(i).SubItems.Add(Format(KabeSyuturyokuData3Y(i + 1, 3), "0.00"))

                    If TokusyuKabeHkeisanChk = True And Val(KabeSyuturyokuData3Y(i + 1, 11)) > 5 Then
                        If KabeSyuturyokuData3Y(i + 1, 13) = 1 Then
                            Kigo = "A"
                        End If
                        If KabeSyuturyokuData3Y(i + 1, 13) = 2 Then
                            Kigo = "B"
                        End If
                        If KabeSyuturyokuData3Y(i + 1, 13) = 3 Then
                            Kigo = "C"
                        End If
                        If KabeSyuturyokuData3Y(i + 1, 13) = 4 Then
                            Kigo = "D"
                        End If
                        If KabeSyuturyokuData3Y(i + 1, 13) = 5 Then
                            Kigo = "E"
                        End If
                        If KabeSyuturyokuData3Y(i + 1, 13) = 6 Then
                            Kigo = "F"
                        End If
                        If KabeSyuturyokuData3Y(i + 1, 13) = 7 Then
                            Kigo = "G"
                        End If
                        If KabeSyuturyokuData3Y(i + 1, 13) = 8 Then
                            Kigo = "H"
                        End If
                        If KabeSyuturyokuData3Y(i + 1, 13) = 9 Then
                            Kigo = "I"
                        End If
                        If KabeSyuturyokuData3Y(i + 1, 13) = 10 Then
                            Kigo = "J"
                        End If
                        If KabeSyuturyokuData3Y(i + 1, 13) = 11 Then
                            Kigo = "K"
                        End If
                        If KabeSyuturyokuData3Y(i + 1, 13) = 12 Then
                            Kigo = "L"
                        End If
                        If KabeSyuturyokuData3Y(i + 1, 13) = 13 Then
                            Kigo = "M"
                        End If
                        If KabeSyuturyokuData3Y(i + 1, 13) = 14 Then
                            Kigo = "N"
                        End If
                        If KabeSyuturyokuData3Y(i + 1, 13) = 15 Then
                            Kigo = "O"
                        End If
                        If KabeSyuturyokuData3Y(i + 1, 13) = 16 Then
                            Kigo = "P"
                        End If
                        If KabeSyuturyokuData3Y(i + 1, 13) = 17 Then
                            Kigo = "Q"
                        End If
                        If KabeSyuturyokuData3Y(i + 1, 13) = 18 Then
                            Kigo = "R"
                        End If
                        If KabeSyuturyokuData3Y(i + 1, 13) = 19 Then
                            Kigo = "S"
                        End If
                        If KabeSyuturyokuData3Y(i + 1, 13) = 20 Then
                            Kigo = "T"
                        End If
                        ListView2.Items(i).SubItems.Add(Kigo + Format(KabeSyuturyokuData3Y(i + 1, 6) / 1000000, "0.000"))
                    Else
                        ListView2.Items(i).SubItems.Add(Format(KabeSyuturyokuData3Y(i + 1, 6) / 1000000, "0.000"))
                    End If

                Next
        End Select
        ' HyojiKaisu is 1-based (RT + 1) and is set before JusokuHyoji runs. Only the ordinary
        ' branch updates it; the damper branch leaves the previous value.
        HyojiKaisu = RT + 1
        ' JusokuHyoji reads HyojiKaisu to fill ListView10 to ListView13 and Label30, Label31,
        ' Label33 and Label34, and it stores JusokuKabeHantei and JusokuKabeRitu for this floor,
        ' so it must follow the assignment above.
        JusokuHyoji()
        ' Without this exit, execution would fall through into the damper branch after the
        ' ordinary tables have been drawn.
        Exit Sub


制震Doma計算:
        '＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝
        '＝＝＝＝　庁の設定表示（制震マンション）
        '＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝

        If RT < 2 Then

            ' This branch builds summaries only for the first and second floors (RT 0 and 1). For
            ' the third floor everything down to the wall lists is skipped, and the wall lists
            ' below are only cleared.
            If SumYukaMenseki(RT + 1) = 0 Then
                ' As in the ordinary branch, a zero floor area ends the handler before any table
                ' changes. The test reads SumYukaMenseki, while the formula text below reads
                ' Seino_SumYukaMenseki.
                Exit Sub
            End If
            ' The same guard as in the ordinary branch, testing JisinjiKabeRyo rather than the
            ' Seino_ value.
            If JisinjiKabeRyo(RT + 1) = 0 Then
                ' This is the same modal message as in the ordinary branch, shown before any table
                ' is cleared.
                MessageBox.Show("地震時壁量係数に誤りがあります。" + vbCr + vbCr + "もう一度、設定して下さい。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                ' Exiting here leaves the previous floor's tables on screen.
                Exit Sub
            End If
            '判定No表示エラー解消
            Label24.ForeColor = Color.Black
            ' Black replaces any red or blue left on Label24 and Label27 by an earlier ordinary
            ' display.
            Label27.ForeColor = Color.Black

            ' STD has not been written on this path, because the jump skipped the ordinary tables.
            ' Clearing sets every slot to an empty string, so a formula slot that the chains below
            ' leave unset shows as a blank cell.
            For i = 0 To 20
                STD(i) = ""
            Next

            '地震時必要壁量
            If Kaidate = 0 Then '平家の時

                ' When Kaidate is 0 the text always uses Seino_SumYukaMenseki(1), whichever floor
                ' is selected. For a Kaidate value other than 0 or 1, STD(0) and STD(6) stay
                ' empty.
                If SeinoTaisinBaratukiChk = 0 Then
                    ' JibanSyubetuKeisuChk = 1 adds the JibanBairitu factor to the text. A
                    ' non-zero SeinoTaisinBaratukiChk adds TaisinSeinoBaratuki before it. Each of
                    ' the four combinations has its own string.
                    If JibanSyubetuKeisuChk = 1 Then
                        ' For example, Seino_SumYukaMenseki(1) = 52.99, TiikiKeisu = 1,
                        ' JibanBairitu = 1.5 and TaiSinKabeRyo(0) = 11 give "52.99㎡ x1.0x1.5x11".
                        ' TaiSinKabeRyo is joined with & and is not formatted.
                        STD(0) = Format(Seino_SumYukaMenseki(1), "0.00") + "㎡ x" _
                        + Format(TiikiKeisu, "0.0") + "x" + Format(JibanBairitu, "0.0") + "x" & TaiSinKabeRyo(0)
                        ' STD(6) is the same text, for the Y table.
                        STD(6) = Format(Seino_SumYukaMenseki(1), "0.00") + "㎡ x" _
                        + Format(TiikiKeisu, "0.0") + "x" + Format(JibanBairitu, "0.0") + "x" & TaiSinKabeRyo(0)
                    Else
                        ' Without the ground factor the same inputs give "52.99㎡ x1.0x11".
                        STD(0) = Format(Seino_SumYukaMenseki(1), "0.00") + "㎡ x" _
                        + Format(TiikiKeisu, "0.0") + "x" & TaiSinKabeRyo(0)
                        STD(6) = Format(Seino_SumYukaMenseki(1), "0.00") + "㎡ x" _
                        + Format(TiikiKeisu, "0.0") + "x" & TaiSinKabeRyo(0)

                    End If
                Else
                    If JibanSyubetuKeisuChk = 1 Then
                        ' TaisinSeinoBaratuki is inserted between TiikiKeisu and JibanBairitu with
                        ' one decimal. For example, 1.2 with the inputs above gives "52.99㎡
                        ' x1.0x1.2x1.5x11".
                        STD(0) = Format(Seino_SumYukaMenseki(1), "0.00") + "㎡ x" _
                        + Format(TiikiKeisu, "0.0") + "x" + Format(TaisinSeinoBaratuki, "0.0") + "x" + Format(JibanBairitu, "0.0") + "x" & TaiSinKabeRyo(0)
                        STD(6) = Format(Seino_SumYukaMenseki(1), "0.00") + "㎡ x" _
                        + Format(TiikiKeisu, "0.0") + "x" + Format(TaisinSeinoBaratuki, "0.0") + "x" + Format(JibanBairitu, "0.0") + "x" & TaiSinKabeRyo(0)
                    Else
                        ' Without the ground factor this becomes "52.99㎡ x1.0x1.2x11".
                        STD(0) = Format(Seino_SumYukaMenseki(1), "0.00") + "㎡ x" _
                        + Format(TiikiKeisu, "0.0") + "x" + Format(TaisinSeinoBaratuki, "0.0") + "x" & TaiSinKabeRyo(0)
                        STD(6) = Format(Seino_SumYukaMenseki(1), "0.00") + "㎡ x" _
                        + Format(TiikiKeisu, "0.0") + "x" + Format(TaisinSeinoBaratuki, "0.0") + "x" & TaiSinKabeRyo(0)


                    End If
                End If
            ElseIf Kaidate = 1 Then '2階建ての時
                If SeinoTaisinBaratukiChk = 0 Then
                    ' For a two-storey building, the first floor (RT 0) uses
                    ' Seino_SumYukaMenseki(1), Seino_K1 and TaiSinKabeRyo(0) and (1).
                    If RT = 0 Then

                        If JibanSyubetuKeisuChk = 1 Then
                            ' With TasetuTiku = 1 a single TaiSinKabeRyo term is shown. With
                            ' TasetuTiku = 2 two terms are shown as (K x a + b). For any other
                            ' value STD(0) and STD(6) stay empty.
                            If TasetuTiku = 1 Then
                                ' For example, area 52.99, TiikiKeisu 1, JibanBairitu 1.5,
                                ' Seino_K1 = 1.2 and TaiSinKabeRyo(0) = 15 give "52.99㎡
                                ' x1.0x1.5x1.20x15". Seino_K1 takes two decimals, unlike the other
                                ' factors.
                                STD(0) = Format(Seino_SumYukaMenseki(1), "0.00") + "㎡ x" _
                                           + Format(TiikiKeisu, "0.0") + "x" + Format(JibanBairitu, "0.0") + "x" + Format(Seino_K1, "0.00") + "x" & TaiSinKabeRyo(0)
                                STD(6) = Format(Seino_SumYukaMenseki(1), "0.00") + "㎡ x" _
                                + Format(TiikiKeisu, "0.0") + "x" + Format(JibanBairitu, "0.0") + "x" + Format(Seino_K1, "0.00") + "x" & TaiSinKabeRyo(0)
                            ElseIf TasetuTiku = 2 Then
                                ' With TaiSinKabeRyo(1) = 29 the same inputs give "52.99㎡
                                ' x1.0x1.5x(1.20x15+29)", so Seino_K1 appears inside the
                                ' parentheses, beside the first term only.
                                STD(0) = Format(Seino_SumYukaMenseki(1), "0.00") + "㎡ x" _
                                + Format(TiikiKeisu, "0.0") + "x" + Format(JibanBairitu, "0.0") + "x(" + Format(Seino_K1, "0.00") + "x" _
                                & TaiSinKabeRyo(0) & "+" & TaiSinKabeRyo(1) & ")"
                                STD(6) = Format(Seino_SumYukaMenseki(1), "0.00") + "㎡ x" _
                                + Format(TiikiKeisu, "0.0") + "x" + Format(JibanBairitu, "0.0") + "x(" + Format(Seino_K1, "0.00") + "x" _
                                & TaiSinKabeRyo(0) & "+" & TaiSinKabeRyo(1) & ")"
                            End If
                        Else
                            If TasetuTiku = 1 Then
                                ' Without the ground factor this reads "52.99㎡ x1.0x1.20x15".
                                STD(0) = Format(Seino_SumYukaMenseki(1), "0.00") + "㎡ x" _
                                   + Format(TiikiKeisu, "0.0") + "x" + Format(Seino_K1, "0.00") + "x" & TaiSinKabeRyo(0)
                                STD(6) = Format(Seino_SumYukaMenseki(1), "0.00") + "㎡ x" _
                                + Format(TiikiKeisu, "0.0") + "x" + Format(Seino_K1, "0.00") + "x" & TaiSinKabeRyo(0)
                            ElseIf TasetuTiku = 2 Then
                                ' Without the ground factor the two-term form reads "52.99㎡
                                ' x1.0x(1.20x15+29)".
                                STD(0) = Format(Seino_SumYukaMenseki(1), "0.00") + "㎡ x" _
                                + Format(TiikiKeisu, "0.0") + "x(" + Format(Seino_K1, "0.00") + "x" _
                                & TaiSinKabeRyo(0) & "+" & TaiSinKabeRyo(1) & ")"
                                STD(6) = Format(Seino_SumYukaMenseki(1), "0.00") + "㎡ x" _
                                + Format(TiikiKeisu, "0.0") + "x(" + Format(Seino_K1, "0.00") + "x" _
                                & TaiSinKabeRyo(0) & "+" & TaiSinKabeRyo(1) & ")"
                            End If


                        End If
                    ElseIf RT = 1 Then
                        ' For the second floor, area index 2, Seino_K2 and TaiSinKabeRyo(2) and
                        ' (3) replace the first-floor values.
                        If JibanSyubetuKeisuChk = 1 Then
                            ' The second floor uses Seino_SumYukaMenseki(2), Seino_K2, and
                            ' TaiSinKabeRyo(2) and (3).
                            If TasetuTiku = 1 Then
                                STD(0) = Format(Seino_SumYukaMenseki(2), "0.00") + "㎡ x" _
                                       + Format(TiikiKeisu, "0.0") + "x" + Format(JibanBairitu, "0.0") + "x" + Format(Seino_K2, "0.00") + "x" & TaiSinKabeRyo(2)
                                STD(6) = Format(Seino_SumYukaMenseki(2), "0.00") + "㎡ x" _
                                + Format(TiikiKeisu, "0.0") + "x" + Format(JibanBairitu, "0.0") + "x" + Format(Seino_K2, "0.00") + "x" & TaiSinKabeRyo(2)
                            ElseIf TasetuTiku = 2 Then
                                ' Here Seino_K2 stands before the parentheses, so with the same
                                ' numbers the text ends "x1.20x(15+29)", with both terms inside.
                                ' This grouping differs from the first-floor text.
                                STD(0) = Format(Seino_SumYukaMenseki(2), "0.00") + "㎡ x" _
                                   + Format(TiikiKeisu, "0.0") + "x" + Format(JibanBairitu, "0.0") + "x" + Format(Seino_K2, "0.00") + "x(" _
                                   & TaiSinKabeRyo(2) & "+" & TaiSinKabeRyo(3) & ")"
                                STD(6) = Format(Seino_SumYukaMenseki(2), "0.00") + "㎡ x" _
                                    + Format(TiikiKeisu, "0.0") + "x" + Format(JibanBairitu, "0.0") + "x" + Format(Seino_K2, "0.00") + "x(" _
                                    & TaiSinKabeRyo(2) & "+" & TaiSinKabeRyo(3) & ")"
                            End If
                        Else
                            If TasetuTiku = 1 Then
                                ' The single-term second-floor form without the ground factor
                                ' reads, for example, "60.00㎡ x1.0x1.20x15".
                                STD(0) = Format(Seino_SumYukaMenseki(2), "0.00") + "㎡ x" _
                                  + Format(TiikiKeisu, "0.0") + "x" + Format(Seino_K2, "0.00") + "x" & TaiSinKabeRyo(2)
                                STD(6) = Format(Seino_SumYukaMenseki(2), "0.00") + "㎡ x" _
                                + Format(TiikiKeisu, "0.0") + "x" + Format(Seino_K2, "0.00") + "x" & TaiSinKabeRyo(2)
                            ElseIf TasetuTiku = 2 Then
                                ' The two-term form again keeps Seino_K2 outside the parentheses.
                                STD(0) = Format(Seino_SumYukaMenseki(2), "0.00") + "㎡ x" _
                                   + Format(TiikiKeisu, "0.0") + "x" + Format(Seino_K2, "0.00") + "x(" _
                                   & TaiSinKabeRyo(2) & "+" & TaiSinKabeRyo(3) & ")"
                                STD(6) = Format(Seino_SumYukaMenseki(2), "0.00") + "㎡ x" _
                                   + Format(TiikiKeisu, "0.0") + "x" + Format(Seino_K2, "0.00") + "x(" _
                                   & TaiSinKabeRyo(2) & "+" & TaiSinKabeRyo(3) & ")"
                            End If


                        End If


                    End If
                Else
                    ' With a non-zero SeinoTaisinBaratukiChk, every two-storey string gains
                    ' TaisinSeinoBaratuki after TiikiKeisu. Otherwise the floor and ground-factor
                    ' cases match the ones above.
                    If RT = 0 Then

                        If JibanSyubetuKeisuChk = 1 Then
                            If TasetuTiku = 1 Then
                                ' For example, with the earlier inputs and TaisinSeinoBaratuki =
                                ' 1.2, this gives "52.99㎡ x1.0x1.2x1.5x1.20x15".
                                STD(0) = Format(Seino_SumYukaMenseki(1), "0.00") + "㎡ x" _
                                           + Format(TiikiKeisu, "0.0") + "x" + Format(TaisinSeinoBaratuki, "0.0") + "x" + Format(JibanBairitu, "0.0") + "x" + Format(Seino_K1, "0.00") + "x" & TaiSinKabeRyo(0)
                                STD(6) = Format(Seino_SumYukaMenseki(1), "0.00") + "㎡ x" _
                                + Format(TiikiKeisu, "0.0") + "x" + Format(TaisinSeinoBaratuki, "0.0") + "x" + Format(JibanBairitu, "0.0") + "x" + Format(Seino_K1, "0.00") + "x" & TaiSinKabeRyo(0)
                            ElseIf TasetuTiku = 2 Then
                                ' The two-term form keeps Seino_K1 beside the first term inside
                                ' the parentheses, as without the variance factor.
                                STD(0) = Format(Seino_SumYukaMenseki(1), "0.00") + "㎡ x" _
                                    + Format(TiikiKeisu, "0.0") + "x" + Format(TaisinSeinoBaratuki, "0.0") + "x" + Format(JibanBairitu, "0.0") + "x(" + Format(Seino_K1, "0.00") + "x" _
                                    & TaiSinKabeRyo(0) & "+" & TaiSinKabeRyo(1) & ")"
                                STD(6) = Format(Seino_SumYukaMenseki(1), "0.00") + "㎡ x" _
                                + Format(TiikiKeisu, "0.0") + "x" + Format(TaisinSeinoBaratuki, "0.0") + "x" + Format(JibanBairitu, "0.0") + "x(" + Format(Seino_K1, "0.00") + "x" _
                                & TaiSinKabeRyo(0) & "+" & TaiSinKabeRyo(1) & ")"
                            End If
                        Else
                            If TasetuTiku = 1 Then
                                STD(0) = Format(Seino_SumYukaMenseki(1), "0.00") + "㎡ x" _
                                  + Format(TiikiKeisu, "0.0") + "x" + Format(TaisinSeinoBaratuki, "0.0") + "x" + Format(Seino_K1, "0.00") + "x" & TaiSinKabeRyo(0)
                                STD(6) = Format(Seino_SumYukaMenseki(1), "0.00") + "㎡ x" _
                                + Format(TiikiKeisu, "0.0") + "x" + Format(TaisinSeinoBaratuki, "0.0") + "x" + Format(Seino_K1, "0.00") + "x" & TaiSinKabeRyo(0)
                            ElseIf TasetuTiku = 2 Then
                                STD(0) = Format(Seino_SumYukaMenseki(1), "0.00") + "㎡ x" _
                                    + Format(TiikiKeisu, "0.0") + "x" + Format(TaisinSeinoBaratuki, "0.0") + "x(" + Format(Seino_K1, "0.00") + "x" _
                                    & TaiSinKabeRyo(0) & "+" & TaiSinKabeRyo(1) & ")"
                                STD(6) = Format(Seino_SumYukaMenseki(1), "0.00") + "㎡ x" _
                                  + Format(TiikiKeisu, "0.0") + "x" + Format(TaisinSeinoBaratuki, "0.0") + "x(" + Format(Seino_K1, "0.00") + "x" _
                                  & TaiSinKabeRyo(0) & "+" & TaiSinKabeRyo(1) & ")"
                            End If


                        End If
                    ElseIf RT = 1 Then
                        ' The second floor with the variance factor combines
                        ' Seino_SumYukaMenseki(2), TaisinSeinoBaratuki, Seino_K2 and
                        ' TaiSinKabeRyo(2) and (3).
                        If JibanSyubetuKeisuChk = 1 Then
                            If TasetuTiku = 1 Then
                                STD(0) = Format(Seino_SumYukaMenseki(2), "0.00") + "㎡ x" _
                                       + Format(TiikiKeisu, "0.0") + "x" + Format(TaisinSeinoBaratuki, "0.0") + "x" + Format(JibanBairitu, "0.0") + "x" + Format(Seino_K2, "0.00") + "x" & TaiSinKabeRyo(2)
                                STD(6) = Format(Seino_SumYukaMenseki(2), "0.00") + "㎡ x" _
                                + Format(TiikiKeisu, "0.0") + "x" + Format(TaisinSeinoBaratuki, "0.0") + "x" + Format(JibanBairitu, "0.0") + "x" + Format(Seino_K2, "0.00") + "x" & TaiSinKabeRyo(2)
                            ElseIf TasetuTiku = 2 Then
                                ' Seino_K2 again stands before the parentheses in the two-term
                                ' text.
                                STD(0) = Format(Seino_SumYukaMenseki(2), "0.00") + "㎡ x" _
                                   + Format(TiikiKeisu, "0.0") + "x" + Format(TaisinSeinoBaratuki, "0.0") + "x" + Format(JibanBairitu, "0.0") + "x" + Format(Seino_K2, "0.00") + "x(" _
                                   & TaiSinKabeRyo(2) & "+" & TaiSinKabeRyo(3) & ")"
                                STD(6) = Format(Seino_SumYukaMenseki(2), "0.00") + "㎡ x" _
                                    + Format(TiikiKeisu, "0.0") + "x" + Format(TaisinSeinoBaratuki, "0.0") + "x" + Format(JibanBairitu, "0.0") + "x" + Format(Seino_K2, "0.00") + "x(" _
                                    & TaiSinKabeRyo(2) & "+" & TaiSinKabeRyo(3) & ")"
                            End If
                        Else
                            If TasetuTiku = 1 Then
                                STD(0) = Format(Seino_SumYukaMenseki(2), "0.00") + "㎡ x" _
                                  + Format(TiikiKeisu, "0.0") + "x" + Format(TaisinSeinoBaratuki, "0.0") + "x" + Format(Seino_K2, "0.00") + "x" & TaiSinKabeRyo(2)
                                STD(6) = Format(Seino_SumYukaMenseki(2), "0.00") + "㎡ x" _
                                + Format(TiikiKeisu, "0.0") + "x" + Format(TaisinSeinoBaratuki, "0.0") + "x" + Format(Seino_K2, "0.00") + "x" & TaiSinKabeRyo(2)
                            ElseIf TasetuTiku = 2 Then
                                STD(0) = Format(Seino_SumYukaMenseki(2), "0.00") + "㎡ x" _
                                   + Format(TiikiKeisu, "0.0") + "x" + Format(TaisinSeinoBaratuki, "0.0") + "x" + Format(Seino_K2, "0.00") + "x(" _
                                   & TaiSinKabeRyo(2) & "+" & TaiSinKabeRyo(3) & ")"
                                STD(6) = Format(Seino_SumYukaMenseki(2), "0.00") + "㎡ x" _
                                   + Format(TiikiKeisu, "0.0") + "x" + Format(TaisinSeinoBaratuki, "0.0") + "x" + Format(Seino_K2, "0.00") + "x(" _
                                   & TaiSinKabeRyo(2) & "+" & TaiSinKabeRyo(3) & ")"
                            End If

                        End If
                    End If

                End If

            End If
            ' The formula strings above are description only. The figure beside them comes from
            ' Seino_JisinjiKabeRyo, so changing the text does not change the result, and the
            ' reverse is also true.
            STD(1) = Format(Seino_JisinjiKabeRyo(RT + 1), "0.00")
            ' STD(7) repeats STD(1), because the earthquake figure is common to both directions.
            STD(7) = Format(Seino_JisinjiKabeRyo(RT + 1), "0.00")

            ' The centre of mass in this branch comes from JusinY and JusinX, the arrays the
            ' ordinary branch reads, not from a Seino_ array.
            STD(5) = Format(JusinY(RT + 1) / 1000, "0.000")
            STD(11) = Format(JusinX(RT + 1) / 1000, "0.000")

            '風圧時必要壁量
            If maincad.Radio簡易計算.Checked = True Then
                ' The damper variant multiplies by TaiHuKabeRyo, where the ordinary branch uses
                ' Val(HuatuRyoku).
                STD(2) = Format(KaniMitukeMensekiX(RT + 1), "0.00") + "㎡ x " + Format(TaiHuKabeRyo, "0.00")
                ' STD(8) uses the Y area with the same TaiHuKabeRyo multiplier.
                STD(8) = Format(KaniMitukeMensekiY(RT + 1), "0.00") + "㎡ x " + Format(TaiHuKabeRyo, "0.00")
            Else
                ' The area arrays are the ones the ordinary branch uses. The text here puts a
                ' space after "x" and uses "x" where the ordinary text uses "×".
                STD(2) = Format(MitukeMensekiX(RT + 1), "0.00") + "㎡ x " + Format(TaiHuKabeRyo, "0.00")
                STD(8) = Format(MitukeMensekiY(RT + 1), "0.00") + "㎡ x " + Format(TaiHuKabeRyo, "0.00")
            End If


            ' Wind results for the damper variant come from the Seino_ arrays, not from
            ' HuatujiKabeRyoX and HuatujiKabeRyoY.
            STD(3) = Format(Seino_HuatujiKabeRyoX(RT + 1), "0.00")
            ' STD(9) is the Y wind amount for the right column of ListView7.
            STD(9) = Format(Seino_HuatujiKabeRyoY(RT + 1), "0.00")


            ' STD(4) and STD(10) are the damper required amounts, the same values that the checks
            ' below compare.
            STD(4) = Format(Seino_HituyoKabeRyoX(RT + 1), "0.00")
            STD(10) = Format(Seino_HituyoKabeRyoY(RT + 1), "0.00")

            ' ListView6 and ListView7 get the same layout and rows as in the ordinary branch, so
            ' only the slot contents differ between the two modes.
            ListView6.Clear()
            ListView6.Columns.Add("", 1, HorizontalAlignment.Left)
            ListView6.Columns.Add("", 85, HorizontalAlignment.Left)
            ListView6.Columns.Add("", 188, HorizontalAlignment.Left)
            ListView6.Columns.Add("", 60, HorizontalAlignment.Right)

            ListView6.Items.Add("")
            ListView6.Items.Item(0).SubItems.Add("地震時壁量")
            ListView6.Items.Item(0).SubItems.Add(STD(0))
            ListView6.Items.Item(0).SubItems.Add(STD(1))
            ListView6.Items.Add("")
            ListView6.Items.Item(1).SubItems.Add("風圧時壁量")
            ListView6.Items.Item(1).SubItems.Add(STD(2))
            ListView6.Items.Item(1).SubItems.Add(STD(3))
            ListView6.Items.Add("")
            ListView6.Items.Item(2).SubItems.Add("必要壁量  cm")
            ListView6.Items.Item(2).SubItems.Add(STD(4).PadLeft(13))
            ListView6.Items.Add("")
            ListView6.Items.Item(3).SubItems.Add("重心距離Ｙ m")
            ListView6.Items.Item(3).SubItems.Add(STD(5).PadLeft(13))


            ListView7.Clear()
            ListView7.Columns.Add("", 1, HorizontalAlignment.Left)
            ListView7.Columns.Add("", 85, HorizontalAlignment.Left)
            ListView7.Columns.Add("", 188, HorizontalAlignment.Left)
            ListView7.Columns.Add("", 60, HorizontalAlignment.Right)

            ListView7.Items.Add("")
            ListView7.Items.Item(0).SubItems.Add("地震時壁量")
            ListView7.Items.Item(0).SubItems.Add(STD(6))
            ListView7.Items.Item(0).SubItems.Add(STD(7))
            ListView7.Items.Add("")
            ListView7.Items.Item(1).SubItems.Add("風圧時壁量")
            ListView7.Items.Item(1).SubItems.Add(STD(8))
            ListView7.Items.Item(1).SubItems.Add(STD(9))
            ListView7.Items.Add("")
            ListView7.Items.Item(2).SubItems.Add("必要壁量  cm")
            ListView7.Items.Item(2).SubItems.Add(STD(10).PadLeft(13))
            ListView7.Items.Add("")
            ListView7.Items.Item(3).SubItems.Add("重心距離Ｘ m")
            ListView7.Items.Item(3).SubItems.Add(STD(11).PadLeft(13))

            ' STD(5) is not set for the X stiffness table on this path, so after this clear it
            ' stays empty.
            For i = 0 To 20
                STD(i) = ""
            Next

            ' The X stiffness values come from the Seino_ arrays, scaled as in the ordinary
            ' branch: /1000 for the moment sum and the distances.
            STD(0) = Format(Seino_SumKabeRyoX(RT + 1), "0.00")
            STD(1) = Format(Seino_SumKabeKryoriX(RT + 1) / 1000, "0.00")
            STD(2) = Format(Seino_DanryokuHankeiX(RT + 1) / 1000, "0.000")
            STD(3) = Format(Seino_GosinY(RT + 1) / 1000, "0.000")
            STD(4) = Format(Seino_HensinKyoriX(RT + 1) / 1000, "0.000")

            ' This branch has no torsion sum, so Label17 and Label20 are blanked. Otherwise they
            ' would keep the ordinary figures from an earlier display.
            Label16.Text = STD(0) : Label17.Text = ""

            ' ListView4 is rebuilt with the ordinary three-column layout.
            ListView4.Clear()
            ListView4.Columns.Add("", 1, HorizontalAlignment.Left)
            ListView4.Columns.Add("", 195, HorizontalAlignment.Center)
            ListView4.Columns.Add("", 138, HorizontalAlignment.Left)

            ListView4.Items.Add("")
            ListView4.Items.Item(0).SubItems.Add("∑Ｌx・Ｙ   cm・m")
            ListView4.Items.Item(0).SubItems.Add(STD(1).PadLeft(11))
            ListView4.Items.Add("")
            ListView4.Items.Item(1).SubItems.Add("弾力半径        m")
            ListView4.Items.Item(1).SubItems.Add(STD(2).PadLeft(11))
            ListView4.Items.Add("")
            ListView4.Items.Item(2).SubItems.Add("剛心距離Ｙ      m")
            ListView4.Items.Item(2).SubItems.Add(STD(3).PadLeft(11))
            ListView4.Items.Add("")
            ListView4.Items.Item(3).SubItems.Add("偏心距離Ｙ      m")
            ListView4.Items.Item(3).SubItems.Add(STD(4).PadLeft(11))


            For i = 0 To 20
                STD(i) = ""
            Next

            ' The Y side reads the matching Seino_ arrays, with Seino_GosinX paired with the Y
            ' walls.
            STD(0) = Format(Seino_SumKabeRyoY(RT + 1), "0.00")
            STD(1) = Format(Seino_SumKabeKryoriY(RT + 1) / 1000, "0.00")
            STD(2) = Format(Seino_DanryokuHankeiY(RT + 1) / 1000, "0.000")
            STD(3) = Format(Seino_GosinX(RT + 1) / 1000, "0.000")
            STD(4) = Format(Seino_HensinKyoriY(RT + 1) / 1000, "0.000")

            Label19.Text = STD(0) : Label20.Text = ""

            ' ListView5 is rebuilt with the same layout as ListView4.
            ListView5.Clear()
            ListView5.Columns.Add("", 1, HorizontalAlignment.Left)
            ListView5.Columns.Add("", 195, HorizontalAlignment.Center)
            ListView5.Columns.Add("", 138, HorizontalAlignment.Left)

            ListView5.Items.Add("")
            ListView5.Items.Item(0).SubItems.Add("∑Ｌy・Ｘ   cm・m")
            ListView5.Items.Item(0).SubItems.Add(STD(1).PadLeft(11))
            ListView5.Items.Add("")
            ListView5.Items.Item(1).SubItems.Add("弾力半径        m")
            ListView5.Items.Item(1).SubItems.Add(STD(2).PadLeft(11))
            ListView5.Items.Add("")
            ListView5.Items.Item(2).SubItems.Add("剛心距離Ｘ      m")
            ListView5.Items.Item(2).SubItems.Add(STD(3).PadLeft(11))
            ListView5.Items.Add("")
            ListView5.Items.Item(3).SubItems.Add("偏心距離Ｘ      m")
            ListView5.Items.Item(3).SubItems.Add(STD(4).PadLeft(11))

            ' The clear before the summary means slot 14 and any slot not written below stays
            ' empty.
            For i = 0 To 20
                STD(i) = ""
            Next

            '固有 偏心率

            STD(0) = Format(Seino_SumKabeRyoX(RT + 1), "0.00")
            ' STD(1) and STD(5) hold the damper required amounts shown on the right of the wall
            ' rows.
            STD(1) = Format(Seino_HituyoKabeRyoX(RT + 1), "0.00")
            ' The displayed damper eccentricity uses the same +0.9-hundredth round-up as the
            ' ordinary branch, and its verdict below uses the identical expression.
            STD(2) = Format(Fix(Seino_HensinRituX(RT + 1) * 100 + 0.9) / 100, "0.00")
            ' The limit is the same KyoyoHensinRitu that the ordinary branch shows.
            STD(3) = Format(KyoyoHensinRitu, "0.00")


            'Y軸
            STD(4) = Format(Seino_SumKabeRyoY(RT + 1), "0.00")
            ' STD(5) is the Y required amount.
            STD(5) = Format(Seino_HituyoKabeRyoY(RT + 1), "0.00")
            STD(6) = Format(Fix(Seino_HensinRituY(RT + 1) * 100 + 0.9) / 100, "0.00")
            STD(7) = Format(KyoyoHensinRitu, "0.00")

            ' The damper check compares against Seino_SumKabeRyoX and Seino_SumKabeRyoY directly.
            ' The ordinary branch uses the separate SumKabeRyoX1 and SumKabeRyoY1 for its check.
            If Seino_HituyoKabeRyoX(RT + 1) > Seino_SumKabeRyoX(RT + 1) Then
                ' For example, Seino_HituyoKabeRyoX of 1200 against a Seino_SumKabeRyoX of 1200 is
                ' not greater, so the result is ">" and a blue OK.
                STD(15) = "<" : Label23.Text = "NG" : Label23.ForeColor = Color.Red
            Else
                STD(15) = ">" : Label23.Text = "OK" : Label23.ForeColor = Color.Blue
            End If

            If Seino_HituyoKabeRyoY(RT + 1) > Seino_SumKabeRyoY(RT + 1) Then
                STD(17) = "<" : Label26.Text = "NG" : Label26.ForeColor = Color.Red
            Else
                STD(17) = ">" : Label26.Text = "OK" : Label26.ForeColor = Color.Blue
            End If

            '偏心率総括
            If (Fix(Seino_HensinRituX(RT + 1) * 100 + 0.9) / 100) > KyoyoHensinRitu Then
                ' The eccentricity symbols are reversed as in the ordinary branch: ">" with NG
                ' means the rounded value is above the limit.
                STD(16) = ">" : Label25.Text = "NG" : Label25.ForeColor = Color.Red
            Else
                STD(16) = "<" : Label25.Text = "OK" : Label25.ForeColor = Color.Blue
            End If


            ' The Y eccentricity verdict uses the same rounded expression as STD(6).
            If (Fix(Seino_HensinRituY(RT + 1) * 100 + 0.9) / 100) > KyoyoHensinRitu Then
                STD(18) = ">" : Label28.Text = "NG" : Label28.ForeColor = Color.Red
            Else
                STD(18) = "<" : Label28.Text = "OK" : Label28.ForeColor = Color.Blue
            End If

            ' STD(8) and STD(10) copy STD(0) and STD(4), so these lines must stay after STD(0) and
            ' STD(4) are filled. The ratios are truncated to two decimals, as in the ordinary
            ' branch.
            STD(8) = STD(0) : STD(9) = Format(Fix(Seino_SumKabeRyoX(RT + 1) * 100 / Seino_JisinjiKabeRyo(RT + 1)) / 100, "0.00")
            ' STD(12) and STD(13) show Seino_JisinjiKabeRyo, the divisor of both ratios.
            STD(12) = Format(Seino_JisinjiKabeRyo(RT + 1), "0.00")
            STD(10) = STD(4) : STD(11) = Format(Fix(Seino_SumKabeRyoY(RT + 1) * 100 / Seino_JisinjiKabeRyo(RT + 1)) / 100, "0.00")
            STD(13) = Format(Seino_JisinjiKabeRyo(RT + 1), "0.00")

            ' ListView8 and ListView9 are rebuilt with the ordinary five-column layout.
            ListView8.Clear()
            ListView8.Columns.Add("", 1, HorizontalAlignment.Left)
            ListView8.Columns.Add("", 101, HorizontalAlignment.Center)
            ListView8.Columns.Add("", 87, HorizontalAlignment.Right)
            ListView8.Columns.Add("", 20, HorizontalAlignment.Center)
            ListView8.Columns.Add("", 87, HorizontalAlignment.Right)

            ListView8.Items.Add("")
            ListView8.Items.Item(0).SubItems.Add("壁量  cm")
            ListView8.Items.Item(0).SubItems.Add(STD(0))
            ListView8.Items.Item(0).SubItems.Add(STD(15))
            ListView8.Items.Item(0).SubItems.Add(STD(1))
            ListView8.Items.Add("")
            ListView8.Items.Item(1).SubItems.Add("地震時検討")
            ListView8.Items.Item(1).SubItems.Add(STD(8))
            ListView8.Items.Item(1).SubItems.Add("/")
            ListView8.Items.Item(1).SubItems.Add(STD(12))
            ListView8.Items.Add("")
            ListView8.Items.Item(2).SubItems.Add("偏 心 率")
            ListView8.Items.Item(2).SubItems.Add(STD(2))
            ListView8.Items.Item(2).SubItems.Add(STD(16))
            ListView8.Items.Item(2).SubItems.Add(STD(3))
            ' Label24 and Label27 receive only text here. Their colour stays the black set at the
            ' start of this branch.
            Label24.Text = STD(9)


            ' ListView9 holds the Y wall, earthquake and eccentricity rows from slots 4 to 7, 10,
            ' 13, 17 and 18.
            ListView9.Clear()
            ListView9.Columns.Add("", 1, HorizontalAlignment.Left)
            ListView9.Columns.Add("", 101, HorizontalAlignment.Center)
            ListView9.Columns.Add("", 87, HorizontalAlignment.Right)
            ListView9.Columns.Add("", 20, HorizontalAlignment.Center)
            ListView9.Columns.Add("", 87, HorizontalAlignment.Right)

            ListView9.Items.Add("")
            ListView9.Items.Item(0).SubItems.Add("壁量  cm")
            ListView9.Items.Item(0).SubItems.Add(STD(4))
            ListView9.Items.Item(0).SubItems.Add(STD(17))
            ListView9.Items.Item(0).SubItems.Add(STD(5))

            ListView9.Items.Add("")
            ListView9.Items.Item(1).SubItems.Add("地震時検討")
            ListView9.Items.Item(1).SubItems.Add(STD(10))
            ListView9.Items.Item(1).SubItems.Add("/")
            ListView9.Items.Item(1).SubItems.Add(STD(13))

            ListView9.Items.Add("")
            ListView9.Items.Item(2).SubItems.Add("偏 心 率")
            ListView9.Items.Item(2).SubItems.Add(STD(6))
            ListView9.Items.Item(2).SubItems.Add(STD(18))
            ListView9.Items.Item(2).SubItems.Add(STD(7))

            ' For example, Seino_SumKabeRyoY = 1530 and Seino_JisinjiKabeRyo = 1000 give 153 / 100
            ' = 1.53 in Label27.
            Label27.Text = STD(11)
        End If


        '-----------------------------------
        '------Flsho を入れる
        '-----------------------------------
        ListBox1.Items.Clear()
        ' ListBox1 and ListBox2 hold the merged wall entries before they are parsed. They are
        ' cleared on every pass through this branch, including for the third floor, so entries
        ' from an earlier floor do not join the current list.
        ListBox2.Items.Clear()

        ' ListView1 and ListView2 get the same six-column layout as in the ordinary branch.
        ListView1.Clear()
        ListView1.Columns.Add("", 1, HorizontalAlignment.Right)
        ListView1.Columns.Add("", 64, HorizontalAlignment.Right)
        ListView1.Columns.Add("", 50, HorizontalAlignment.Right)
        ListView1.Columns.Add("", 61, HorizontalAlignment.Right)
        ListView1.Columns.Add("", 61, HorizontalAlignment.Right)
        ListView1.Columns.Add("", 77, HorizontalAlignment.Right)


        ' ListView2 is cleared and laid out like ListView1, for the Y walls.
        ListView2.Clear()
        ListView2.Columns.Add("", 1, HorizontalAlignment.Right)
        ListView2.Columns.Add("", 64, HorizontalAlignment.Right)
        ListView2.Columns.Add("", 50, HorizontalAlignment.Right)
        ListView2.Columns.Add("", 61, HorizontalAlignment.Right)
        ListView2.Columns.Add("", 61, HorizontalAlignment.Right)
        ListView2.Columns.Add("", 77, HorizontalAlignment.Right)


        ' Only the first and second floors are filled here. For the third floor ListView1 and
        ' ListView2 stay empty after the clears above.
        If RT = 0 Then

            ' Bearing walls come first. Each is written as five colon-separated fields: column 0
            ' plus 50000, columns 1 to 3, and the fixed tag 耐.
            For i = 1 To KabeMaisuDataX(1)
                ' For example, columns of 4550, 91, 25 and 2.5 give "54550:91:25:2.5:耐", which
                ' reads back as 4.550, 91.00, 2.50, 2.50 and 耐.
                ListBox1.Items.Add(KabeSyuturyokuData1X(i, 0) + 50000 & ":" & KabeSyuturyokuData1X(i, 1) & ":" & KabeSyuturyokuData1X(i, 2) & ":" & KabeSyuturyokuData1X(i, 3) & ":耐")
            Next

            ' Damper walls are appended after the bearing walls, so in the list they always follow
            ' every bearing wall of the floor.
            For i = 1 To Seino_KabeMaisuDataX(1)
                ' Damper walls use the same four leading fields, but the fifth is column 4 of the
                ' damper data instead of 耐.
                ListBox1.Items.Add(Seino_KabeSyuturyokuData1X(i, 0) + 50000 & ":" & Seino_KabeSyuturyokuData1X(i, 1) & ":" _
                & Seino_KabeSyuturyokuData1X(i, 2) & ":" & Seino_KabeSyuturyokuData1X(i, 3) & ":" & Seino_KabeSyuturyokuData1X(i, 4))
            Next

            ' An empty buffer leaves the ListView cleared. The row index i matches ListView rows
            ' only because the ListView was cleared just before.
            If ListBox1.Items.Count = 0 Then

            Else
                ' Entries are read back in the order they were added, so row i of ListView1 is
                ' entry i of ListBox1.
                For i = 0 To ListBox1.Items.Count - 1

                    ' The row is created before its five subitems are added.
                    ListView1.Items.Add("")

                    ' WWW is consumed field by field. After each read it is cut just past the next
                    ' colon, so the order of the reads must match the order in which the fields
                    ' were written.
                    WWW = ListBox1.Items(i).ToString

                    ' Every entry must hold at least four colons. If InStr finds none it returns
                    ' 0, Strings.Left receives -1 and throws. Only the first four fields are cut
                    ' at a colon, so they must not contain one; the fifth field is taken as
                    ' whatever remains.
                    WWW1 = Strings.Left(WWW, InStr(WWW, ":") - 1)

                    ' Subtracting 50000 undoes the offset added when the entry was written, and
                    ' /1000 gives three decimals, so "54550" becomes 4.550.
                    ListView1.Items(i).SubItems.Add(Format((Val(WWW1) - 50000) / 1000, "0.000"))
                    WWW = Mid(WWW, InStr(WWW, ":") + 1)
                    ' The second field is shown with two decimals.
                    ListView1.Items(i).SubItems.Add(Format(Val(Strings.Left(WWW, InStr(WWW, ":") - 1)), "0.00"))
                    WWW = Mid(WWW, InStr(WWW, ":") + 1)

                    ' The third field is divided by 10 through implicit conversion of the text
                    ' before Val. This matches the /10 scaling of the same column in the ordinary
                    ' wall list.
                    ListView1.Items(i).SubItems.Add(Format(Val(Strings.Left(WWW, InStr(WWW, ":") - 1) / 10), "0.00"))
                    ' After this cut, WWW begins with the fourth field.
                    WWW = Mid(WWW, InStr(WWW, ":") + 1)

                    ' After the cut that follows, WWW holds only the fifth field.
                    ListView1.Items(i).SubItems.Add(Format(Val(Strings.Left(WWW, InStr(WWW, ":") - 1)), "0.00"))
                    WWW = Mid(WWW, InStr(WWW, ":") + 1)
                    ' What is left is the fifth field, added as raw text without Format. It is 耐
                    ' for bearing walls, or column 4 of the damper data for damper walls.
                    ListView1.Items(i).SubItems.Add(WWW)

                Next


            End If


            ' The first floor's Y walls are staged in ListBox2 in the same format.
            For i = 1 To KabeMaisuDataY(1)
                ListBox2.Items.Add(KabeSyuturyokuData1Y(i, 0) + 50000 & ":" & KabeSyuturyokuData1Y(i, 1) & ":" & KabeSyuturyokuData1Y(i, 2) & ":" & KabeSyuturyokuData1Y(i, 3) & ":耐")
            Next

            ' The Y damper walls follow the Y bearing walls, with column 4 as their fifth field.
            For i = 1 To Seino_KabeMaisuDataY(1)
                ListBox2.Items.Add(Seino_KabeSyuturyokuData1Y(i, 0) + 50000 & ":" & Seino_KabeSyuturyokuData1Y(i, 1) & ":" _
                & Seino_KabeSyuturyokuData1Y(i, 2) & ":" & Seino_KabeSyuturyokuData1Y(i, 3) & ":" & Seino_KabeSyuturyokuData1Y(i, 4))
            Next
            ' Same round trip for the Y walls, staged in ListBox2.
            If ListBox2.Items.Count = 0 Then

            Else
                ' Each ListBox2 entry becomes row i of ListView2.
                For i = 0 To ListBox2.Items.Count - 1

                    ListView2.Items.Add("")

                    WWW = ListBox2.Items(i).ToString

                    WWW1 = Strings.Left(WWW, InStr(WWW, ":") - 1)

                    ' The first field loses its 50000 offset and is shown in thousandths.
                    ListView2.Items(i).SubItems.Add(Format((Val(WWW1) - 50000) / 1000, "0.000"))
                    WWW = Mid(WWW, InStr(WWW, ":") + 1)
                    ListView2.Items(i).SubItems.Add(Format(Val(Strings.Left(WWW, InStr(WWW, ":") - 1)), "0.00"))
                    WWW = Mid(WWW, InStr(WWW, ":") + 1)
                    ' The third field is divided by 10, as on the X side.
                    ListView2.Items(i).SubItems.Add(Format(Val(Strings.Left(WWW, InStr(WWW, ":") - 1) / 10), "0.00"))
                    WWW = Mid(WWW, InStr(WWW, ":") + 1)
                    ListView2.Items(i).SubItems.Add(Format(Val(Strings.Left(WWW, InStr(WWW, ":") - 1)), "0.00"))
                    WWW = Mid(WWW, InStr(WWW, ":") + 1)
                    ' The fifth field is added as raw text.
                    ListView2.Items(i).SubItems.Add(WWW)
                Next

            End If

        ElseIf RT = 1 Then
            ' The second floor stages KabeSyuturyokuData2X and Seino_KabeSyuturyokuData2X with
            ' count index 2, and is otherwise the same as the first floor.
            For i = 1 To KabeMaisuDataX(2)
                ListBox1.Items.Add(KabeSyuturyokuData2X(i, 0) + 50000 & ":" & KabeSyuturyokuData2X(i, 1) & ":" & KabeSyuturyokuData2X(i, 2) & ":" & KabeSyuturyokuData2X(i, 3) & ":耐")
            Next

            ' The second-floor damper walls are appended after its bearing walls.
            For i = 1 To Seino_KabeMaisuDataX(2)
                ListBox1.Items.Add(Seino_KabeSyuturyokuData2X(i, 0) + 50000 & ":" & Seino_KabeSyuturyokuData2X(i, 1) & ":" _
                 & Seino_KabeSyuturyokuData2X(i, 2) & ":" & Seino_KabeSyuturyokuData2X(i, 3) & ":" & Seino_KabeSyuturyokuData2X(i, 4))
            Next

            ' With no entries, ListView1 keeps its columns and no rows.
            If ListBox1.Items.Count = 0 Then

            Else
                For i = 0 To ListBox1.Items.Count - 1

                    ListView1.Items.Add("")

                    WWW = ListBox1.Items(i).ToString

                    WWW1 = Strings.Left(WWW, InStr(WWW, ":") - 1)

                    ' The offset is removed and the value scaled, as for the first floor.
                    ListView1.Items(i).SubItems.Add(Format((Val(WWW1) - 50000) / 1000, "0.000"))
                    WWW = Mid(WWW, InStr(WWW, ":") + 1)
                    ListView1.Items(i).SubItems.Add(Format(Val(Strings.Left(WWW, InStr(WWW, ":") - 1)), "0.00"))
                    WWW = Mid(WWW, InStr(WWW, ":") + 1)

                    ' The third field is scaled by 1/10 here too.
                    ListView1.Items(i).SubItems.Add(Format(Val(Strings.Left(WWW, InStr(WWW, ":") - 1) / 10), "0.00"))
                    WWW = Mid(WWW, InStr(WWW, ":") + 1)

                    ListView1.Items(i).SubItems.Add(Format(Val(Strings.Left(WWW, InStr(WWW, ":") - 1)), "0.00"))
                    WWW = Mid(WWW, InStr(WWW, ":") + 1)
                    ' The remaining text, 耐 or the damper column 4 value, fills the last column.
                    ListView1.Items(i).SubItems.Add(WWW)

                Next


            End If

            ' The second floor's Y bearing walls are staged in ListBox2.
            For i = 1 To KabeMaisuDataY(2)
                ListBox2.Items.Add(KabeSyuturyokuData2Y(i, 0) + 50000 & ":" & KabeSyuturyokuData2Y(i, 1) & ":" & KabeSyuturyokuData2Y(i, 2) & ":" & KabeSyuturyokuData2Y(i, 3) & ":耐")
            Next

            ' The second floor's Y damper walls follow them.
            For i = 1 To Seino_KabeMaisuDataY(2)
                ListBox2.Items.Add(Seino_KabeSyuturyokuData2Y(i, 0) + 50000 & ":" & Seino_KabeSyuturyokuData2Y(i, 1) & ":" _
                 & Seino_KabeSyuturyokuData2Y(i, 2) & ":" & Seino_KabeSyuturyokuData2Y(i, 3) & ":" & Seino_KabeSyuturyokuData2Y(i, 4))
            Next


            ' An empty ListBox2 leaves ListView2 without rows.
            If ListBox2.Items.Count = 0 Then

            Else
                For i = 0 To ListBox2.Items.Count - 1

                    ListView2.Items.Add("")

                    WWW = ListBox2.Items(i).ToString

                    WWW1 = Strings.Left(WWW, InStr(WWW, ":") - 1)

                    ' The first field is decoded as in every other list.
                    ListView2.Items(i).SubItems.Add(Format((Val(WWW1) - 50000) / 1000, "0.000"))
                    WWW = Mid(WWW, InStr(WWW, ":") + 1)
                    ListView2.Items(i).SubItems.Add(Format(Val(Strings.Left(WWW, InStr(WWW, ":") - 1)), "0.00"))
                    WWW = Mid(WWW, InStr(WWW, ":") + 1)
                    ListView2.Items(i).SubItems.Add(Format(Val(Strings.Left(WWW, InStr(WWW, ":") - 1) / 10), "0.00"))
                    WWW = Mid(WWW, InStr(WWW, ":") + 1)
                    ListView2.Items(i).SubItems.Add(Format(Val(Strings.Left(WWW, InStr(WWW, ":") - 1)), "0.00"))
                    WWW = Mid(WWW, InStr(WWW, ":") + 1)
                    ' The fifth field closes each Y row.
                    ListView2.Items(i).SubItems.Add(WWW)
                Next

            End If


        End If


    End Sub


End Class
