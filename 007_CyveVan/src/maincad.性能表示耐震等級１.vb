' Switches the housing-performance panels on the main form between seismic grades 1 to 3 and wind
' grades 1 and 2, and opens the attribute editor window. Each grade method stores its grade in a
' shared field (WTaiSinTokyu or WTaiHuTokyu). It paints the chosen grade button light cyan and
' resets the others, then enables or disables the dependent option groups. Grade 2 and above
' restore radio selections from stored values such as TiikiKeisu, SekisetuHukasa and KijunHusoku,
' and grade 1 clears them. The extra wall and floor inputs are hidden only when both grade 1
' buttons are checked, so each grade 1 method reads the other axis's radio button.
Partial Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prepares and opens the zokuseihensyu window. It resets ZokuseiHensyuChk and SiyoYomikomiChk,
    ''' locks the main form's menus, group boxes and tool strip, and clears the window's Check仕様読込
    ''' box so it starts unticked with the normal control colour.
    ''' </summary>
    Private Sub 属性編集2()

        ZokuseiHensyuChk = 0
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        通り芯編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        ツールToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        ' The two group boxes and the tool strip are disabled along with every top-level menu
        ' listed above, so none of them accepts input once this method returns.
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False

        ' drawFlag is cleared only when WorkStyle is 35; in every other work style it keeps the
        ' value it already had.
        If WorkStyle = 35 Then
            drawFlag = False
        End If

        SiyoYomikomiChk = False
        zokuseihensyu.Check仕様読込.BackColor = Color.FromKnownColor(KnownColor.Control)
        zokuseihensyu.Check仕様読込.Checked = False

        ' Show is non-modal and returns immediately, so this method ends with the window open and
        ' the main form's controls still disabled.
        zokuseihensyu.Show()

    End Sub

    ''' <summary>
    ''' Applies seismic grade 1. It records 1 in WTaiSinTokyu, then clears and disables the regional
    ''' coefficient, snow, wall quantity coefficient, ground type and roof weight inputs, which only
    ''' grades 2 and 3 turn back on.
    ''' </summary>
    Private Sub 性能表示耐震等級１()

        WTaiSinTokyu = 1
        ' &HC0, &HFF, &HFF is the light cyan used throughout this file to mark the selected
        ' option; unselected buttons go back to KnownColor.Control.
        Radio耐震等級１.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        Radio耐震等級２.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio耐震等級３.BackColor = Color.FromKnownColor(KnownColor.Control)

        ' Unchecking all five buttons leaves no regional coefficient shown as selected. The value
        ' itself stays in TiikiKeisu, which grades 2 and 3 read to re-check the matching button.
        Group耐震地域係数.Enabled = False
        Radio地域係数12.Checked = False
        Radio地域係数10.Checked = False
        Radio地域係数09.Checked = False
        Radio地域係数08.Checked = False
        Radio地域係数07.Checked = False
        Radio地域係数12.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio地域係数10.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio地域係数09.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio地域係数08.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio地域係数07.BackColor = Color.FromKnownColor(KnownColor.Control)

        ' The snow-region and snow-depth buttons are cleared and uncoloured, but SekisetuHukasa is
        ' left untouched for the later grades to restore from.
        Group耐震積雪.Enabled = False
        Group耐震壁量係数.Enabled = False
        Radio積雪一般.Checked = False
        Radio積雪多雪.Checked = False
        Radio積雪一般.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio積雪多雪.BackColor = Color.FromKnownColor(KnownColor.Control)

        Radio積雪10.Checked = False
        Radio積雪15.Checked = False
        Radio積雪20.Checked = False
        Radio積雪10.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio積雪15.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio積雪20.BackColor = Color.FromKnownColor(KnownColor.Control)


        ' The extra wall and floor inputs are hidden only when wind grade 1 is also checked; with
        ' wind grade 2 checked they stay as they were.
        If Radio耐風等級１.Checked = True Then
            Group耐風屋根勾配.Enabled = False
            Group準耐力壁等.Visible = False
            Group特殊床倍率.Visible = False
            床剛性一覧表ToolStripMenuItem.Visible = False
            床区画床剛性表示ToolStripMenuItem.Visible = False
            床剛性認識番号表示ToolStripMenuItem.Visible = False
            床剛性範囲下地塗ToolStripMenuItem.Visible = False
            ToolStripSeparator33.Visible = False
            ツールToolStripMenuItem.Visible = False
            ' The 準６ buttons are re-checked from the stored code in MenZaiSeino(5, 0). Its first
            ' character picks 準６１ or 準６２, and its last character picks 準６３, 準６４ or 準６５. For
            ' example, "25" checks 準６２ and 準６５, while an empty string matches nothing and leaves
            ' the current checks as they are.
            If Strings.Left(MenZaiSeino(5, 0), 1) = "1" Then Radio準６１.Checked = True
            If Strings.Left(MenZaiSeino(5, 0), 1) = "2" Then Radio準６２.Checked = True
            If Strings.Right(MenZaiSeino(5, 0), 1) = "3" Then Radio準６３.Checked = True
            If Strings.Right(MenZaiSeino(5, 0), 1) = "4" Then Radio準６４.Checked = True
            If Strings.Right(MenZaiSeino(5, 0), 1) = "5" Then Radio準６５.Checked = True

            ' The checked 準６ buttons lose their highlight here. The seismic grade 2 and 3 methods
            ' and 性能表示耐風等級２ repaint whichever ones are checked.
            Radio準６１.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio準６２.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio準６３.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio準６４.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio準６５.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If

        ' Ground type and the heavy-snow button are disabled whatever the wind grade is. Only the
        ' seismic grade 2 and 3 methods re-enable them, and they re-enable the heavy-snow button
        ' only when 多雪区域建物 is checked.
        Check性能耐震地盤種別.Enabled = False
        Check性能耐震地盤種別.Checked = False
        Radio積雪多雪.Enabled = False


        ' The roof weight group is disabled and both choices are cleared. None of the methods here
        ' enables it again, so the light-roof highlight in grades 2 and 3 is skipped until the
        ' group is enabled.
        Group性能屋根.Enabled = False
        Radio性能軽い屋根.Checked = False
        Radio性能重い屋根.Checked = False
        Radio性能軽い屋根.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio性能重い屋根.BackColor = Color.FromKnownColor(KnownColor.Control)

    End Sub
    ''' <summary>
    ''' Applies seismic grade 2. It records 2 in WTaiSinTokyu, enables the regional coefficient,
    ''' snow and wall quantity coefficient inputs, and restores their selections from stored values.
    ''' It then shows the extra wall and floor inputs and recomputes wall quantities for the current
    ''' snow region.
    ''' </summary>
    Private Sub 性能表示耐震等級２()


        WTaiSinTokyu = 2
        Radio耐震等級１.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio耐震等級２.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        Radio耐震等級３.BackColor = Color.FromKnownColor(KnownColor.Control)

        Group耐震地域係数.Enabled = True
        ' Each button is checked only when TiikiKeisu equals its value exactly. A value other than
        ' 1.2, 1, 0.9, 0.8 or 0.7 checks none of them.
        If TiikiKeisu = 1.2 Then Radio地域係数12.Checked = True
        If TiikiKeisu = 1 Then Radio地域係数10.Checked = True
        If TiikiKeisu = 0.9 Then Radio地域係数09.Checked = True
        If TiikiKeisu = 0.8 Then Radio地域係数08.Checked = True
        If TiikiKeisu = 0.7 Then Radio地域係数07.Checked = True
        ' The highlight follows each button's Checked state rather than TiikiKeisu.
        If Radio地域係数12.Checked = True Then Radio地域係数12.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio地域係数10.Checked = True Then Radio地域係数10.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio地域係数09.Checked = True Then Radio地域係数09.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio地域係数08.Checked = True Then Radio地域係数08.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio地域係数07.Checked = True Then Radio地域係数07.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)

        Group耐震積雪.Enabled = True
        ' A building in a heavy-snow area forces both the heavy-snow choice and the light-roof
        ' choice. Otherwise only the general snow choice can be selected, and it is checked.
        If Radio多雪区域建物.Checked = True Then
            Radio積雪一般.Enabled = False
            Radio積雪多雪.Enabled = True
            Radio積雪多雪.Checked = True
            Radio性能軽い屋根.Checked = True
            ' The light-roof highlight is applied only while the roof group is enabled, and the
            ' grade 1 method leaves that group disabled.
            If Group性能屋根.Enabled = True And Radio性能軽い屋根.Checked = True Then
                Radio性能軽い屋根.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                Radio性能重い屋根.BackColor = Color.FromKnownColor(KnownColor.Control)
            End If


        Else
            Radio積雪一般.Enabled = True
            Radio積雪多雪.Enabled = False
            Radio積雪一般.Checked = True
        End If
        ' With general snow, the deepest-snow group is disabled. With heavy snow, the depth button
        ' is restored from SekisetuHukasa (1.5 checks 積雪15, and an unlisted depth checks none),
        ' and the group is enabled.
        If Radio積雪一般.Checked = True Then
            Radio積雪一般.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            Group耐震最深積雪.Enabled = False
        End If

        If Radio積雪多雪.Checked = True Then
            Radio積雪多雪.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            If SekisetuHukasa = 1 Then Radio積雪10.Checked = True
            If SekisetuHukasa = 1.5 Then Radio積雪15.Checked = True
            If SekisetuHukasa = 2 Then Radio積雪20.Checked = True
            If Radio積雪10.Checked = True Then Radio積雪10.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            If Radio積雪15.Checked = True Then Radio積雪15.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            If Radio積雪20.Checked = True Then Radio積雪20.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            Group耐震最深積雪.Enabled = True
        End If

        ' Unlike grade 1, these panels, the separator and the tools menu are shown whatever the
        ' wind grade is.
        Group耐震壁量係数.Enabled = True
        Group準耐力壁等.Visible = True
        Group特殊床倍率.Visible = True
        ToolStripSeparator33.Visible = True
        ツールToolStripMenuItem.Visible = True

        ' Only the checked 準６ buttons are repainted; unchecked ones keep their current colour.
        If Radio準６１.Checked = True Then Radio準６１.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio準６２.Checked = True Then Radio準６２.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio準６３.Checked = True Then Radio準６３.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio準６４.Checked = True Then Radio準６４.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio準６５.Checked = True Then Radio準６５.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)

        Group耐風屋根勾配.Enabled = True
        ' The floor-rigidity items grade 1 hid come back as the floor-rigidity (11) and
        ' bearing-wall-line (8) modes show them.
        If WorkSentakuSyile = 11 Then 床剛性一覧表ToolStripMenuItem.Visible = True
        If WorkSentakuSyile = 11 Or WorkSentakuSyile = 8 Then
            床剛性範囲下地塗ToolStripMenuItem.Visible = True
            床剛性認識番号表示ToolStripMenuItem.Visible = True
        End If
        ' Wall quantities are recomputed by 性能耐震基本壁量 when WTasetuTiku is 1 and by 性能耐震多雪壁量 when it
        ' is 2; any other value leaves them as they were.
        If WTasetuTiku = 1 Then Call 性能耐震基本壁量()
        If WTasetuTiku = 2 Then Call 性能耐震多雪壁量()
        ' Ground type is enabled, but its check, which grade 1 cleared, is not restored.
        Check性能耐震地盤種別.Enabled = True

    End Sub
    ''' <summary>
    ''' Applies seismic grade 3 with the same steps as 性能表示耐震等級２. It differs only in storing 3 in
    ''' WTaiSinTokyu and in which grade button is highlighted.
    ''' </summary>
    Private Sub 性能表示耐震等級３()

        WTaiSinTokyu = 3
        Radio耐震等級１.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio耐震等級２.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio耐震等級３.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)

        Group耐震地域係数.Enabled = True
        If TiikiKeisu = 1.2 Then Radio地域係数12.Checked = True
        If TiikiKeisu = 1 Then Radio地域係数10.Checked = True
        If TiikiKeisu = 0.9 Then Radio地域係数09.Checked = True
        If TiikiKeisu = 0.8 Then Radio地域係数08.Checked = True
        If TiikiKeisu = 0.7 Then Radio地域係数07.Checked = True
        If Radio地域係数12.Checked = True Then Radio地域係数12.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio地域係数10.Checked = True Then Radio地域係数10.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio地域係数09.Checked = True Then Radio地域係数09.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio地域係数08.Checked = True Then Radio地域係数08.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio地域係数07.Checked = True Then Radio地域係数07.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)

        Group耐震積雪.Enabled = True
        If Radio多雪区域建物.Checked = True Then
            Radio積雪一般.Enabled = False
            Radio積雪多雪.Enabled = True
            Radio積雪多雪.Checked = True
            Radio性能軽い屋根.Checked = True
            If Group性能屋根.Enabled = True And Radio性能軽い屋根.Checked = True Then
                Radio性能軽い屋根.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                Radio性能重い屋根.BackColor = Color.FromKnownColor(KnownColor.Control)
            End If
        Else
            Radio積雪一般.Enabled = True
            Radio積雪多雪.Enabled = False
            Radio積雪一般.Checked = True
        End If
        If Radio積雪一般.Checked = True Then
            Radio積雪一般.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            Group耐震最深積雪.Enabled = False
        End If

        If Radio積雪多雪.Checked = True Then
            Radio積雪多雪.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            If SekisetuHukasa = 1 Then Radio積雪10.Checked = True
            If SekisetuHukasa = 1.5 Then Radio積雪15.Checked = True
            If SekisetuHukasa = 2 Then Radio積雪20.Checked = True
            If Radio積雪10.Checked = True Then Radio積雪10.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            If Radio積雪15.Checked = True Then Radio積雪15.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            If Radio積雪20.Checked = True Then Radio積雪20.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            Group耐震最深積雪.Enabled = True
        End If

        Group耐震壁量係数.Enabled = True
        Group準耐力壁等.Visible = True
        Group特殊床倍率.Visible = True
        ToolStripSeparator33.Visible = True
        ツールToolStripMenuItem.Visible = True

        If Radio準６１.Checked = True Then Radio準６１.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio準６２.Checked = True Then Radio準６２.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio準６３.Checked = True Then Radio準６３.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio準６４.Checked = True Then Radio準６４.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio準６５.Checked = True Then Radio準６５.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)

        Group耐風屋根勾配.Enabled = True
        ' 床区画床剛性表示ToolStripMenuItem, which the grade 1 methods hide, is not among the items shown
        ' again here or in grade 2.
        If WorkSentakuSyile = 11 Then 床剛性一覧表ToolStripMenuItem.Visible = True
        If WorkSentakuSyile = 11 Or WorkSentakuSyile = 8 Then
            床剛性範囲下地塗ToolStripMenuItem.Visible = True
            床剛性認識番号表示ToolStripMenuItem.Visible = True
        End If
        If WTasetuTiku = 1 Then Call 性能耐震基本壁量()
        If WTasetuTiku = 2 Then Call 性能耐震多雪壁量()
        Check性能耐震地盤種別.Enabled = True

    End Sub

    ''' <summary>
    ''' Applies wind grade 1. It records 1 in WTaiHuTokyu, blanks the wind labels and both wind
    ''' pressure coefficients, and clears and disables the base wind speed, wall coefficient and
    ''' wind pressure inputs.
    ''' </summary>
    Private Sub 性能表示耐風等級１()

        WTaiHuTokyu = 1
        ' The labels are blanked and TaiHuatuKeisu1 and TaiHuatuKeisu2 are set to zero, so no wind
        ' grade 2 result remains; 性能表示耐風等級２ does not refill them.
        Label耐風壁量係数.Text = ""
        Label風圧力係数２階.Text = ""
        Label風圧力係数１階.Text = ""
        TaiHuatuKeisu1 = 0
        TaiHuatuKeisu2 = 0

        Radio耐風等級１.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        Radio耐風等級２.BackColor = Color.FromKnownColor(KnownColor.Control)

        ' KijunHusoku itself is not cleared, so switching back to grade 2 re-checks the same base
        ' wind speed.
        Group耐風基準風速.Enabled = False
        Group耐風壁量係数.Enabled = False
        Group風圧力係数.Enabled = False
        Radio耐風基準30.Checked = False
        Radio耐風基準32.Checked = False
        Radio耐風基準34.Checked = False
        Radio耐風基準36.Checked = False
        Radio耐風基準38.Checked = False
        Radio耐風基準40.Checked = False
        Radio耐風基準42.Checked = False
        Radio耐風基準44.Checked = False
        Radio耐風基準46.Checked = False

        Radio耐風基準30.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio耐風基準32.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio耐風基準34.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio耐風基準36.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio耐風基準38.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio耐風基準40.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio耐風基準42.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio耐風基準44.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio耐風基準46.BackColor = Color.FromKnownColor(KnownColor.Control)

        ' Mirrors the block in 性能表示耐震等級１. The roof slope group is disabled and the extra inputs
        ' disappear only when seismic grade 1 is also checked, and the 準６ buttons are re-checked
        ' from MenZaiSeino(5, 0) and uncoloured the same way.
        If Radio耐震等級１.Checked = True Then
            Group耐風屋根勾配.Enabled = False
            Group準耐力壁等.Visible = False
            Group特殊床倍率.Visible = False
            床剛性一覧表ToolStripMenuItem.Visible = False
            床区画床剛性表示ToolStripMenuItem.Visible = False
            床剛性認識番号表示ToolStripMenuItem.Visible = False
            床剛性範囲下地塗ToolStripMenuItem.Visible = False
            ToolStripSeparator33.Visible = False
            ツールToolStripMenuItem.Visible = False

            If Strings.Left(MenZaiSeino(5, 0), 1) = "1" Then Radio準６１.Checked = True
            If Strings.Left(MenZaiSeino(5, 0), 1) = "2" Then Radio準６２.Checked = True
            If Strings.Right(MenZaiSeino(5, 0), 1) = "3" Then Radio準６３.Checked = True
            If Strings.Right(MenZaiSeino(5, 0), 1) = "4" Then Radio準６４.Checked = True
            If Strings.Right(MenZaiSeino(5, 0), 1) = "5" Then Radio準６５.Checked = True

            Radio準６１.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio準６２.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio準６３.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio準６４.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio準６５.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If

    End Sub
    ''' <summary>
    ''' Applies wind grade 2. It records 2 in WTaiHuTokyu, enables the wind speed, wall coefficient,
    ''' wind pressure and roof slope groups, and restores the wind speed button from KijunHusoku. It
    ''' also shows the extra wall and floor inputs whatever the seismic grade is.
    ''' </summary>
    Private Sub 性能表示耐風等級２()

        WTaiHuTokyu = 2
        Radio耐風等級１.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio耐風等級２.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)

        Group耐風基準風速.Enabled = True
        Group耐風壁量係数.Enabled = True
        Group風圧力係数.Enabled = True
        Group耐風屋根勾配.Enabled = True

        ' Only the nine even speeds from 30 to 46 have buttons. A KijunHusoku of 33, for example,
        ' matches none, so this code leaves no button checked.
        If KijunHusoku = 30 Then Radio耐風基準30.Checked = True
        If KijunHusoku = 32 Then Radio耐風基準32.Checked = True
        If KijunHusoku = 34 Then Radio耐風基準34.Checked = True
        If KijunHusoku = 36 Then Radio耐風基準36.Checked = True
        If KijunHusoku = 38 Then Radio耐風基準38.Checked = True
        If KijunHusoku = 40 Then Radio耐風基準40.Checked = True
        If KijunHusoku = 42 Then Radio耐風基準42.Checked = True
        If KijunHusoku = 44 Then Radio耐風基準44.Checked = True
        If KijunHusoku = 46 Then Radio耐風基準46.Checked = True

        If Radio耐風基準30.Checked = True Then Radio耐風基準30.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio耐風基準32.Checked = True Then Radio耐風基準32.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio耐風基準34.Checked = True Then Radio耐風基準34.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio耐風基準36.Checked = True Then Radio耐風基準36.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio耐風基準38.Checked = True Then Radio耐風基準38.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio耐風基準40.Checked = True Then Radio耐風基準40.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio耐風基準42.Checked = True Then Radio耐風基準42.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio耐風基準44.Checked = True Then Radio耐風基準44.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio耐風基準46.Checked = True Then Radio耐風基準46.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)

        ' Unlike the seismic grade methods, this one neither recomputes wall quantities nor
        ' touches the regional coefficient and snow inputs.
        Group準耐力壁等.Visible = True
        If WorkSentakuSyile = 11 Then 床剛性一覧表ToolStripMenuItem.Visible = True
        If WorkSentakuSyile = 11 Or WorkSentakuSyile = 8 Then
            床剛性範囲下地塗ToolStripMenuItem.Visible = True
            床剛性認識番号表示ToolStripMenuItem.Visible = True
        End If
        Group特殊床倍率.Visible = True
        ToolStripSeparator33.Visible = True
        ツールToolStripMenuItem.Visible = True

        If Radio準６１.Checked = True Then Radio準６１.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio準６２.Checked = True Then Radio準６２.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio準６３.Checked = True Then Radio準６３.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio準６４.Checked = True Then Radio準６４.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If Radio準６５.Checked = True Then Radio準６５.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)

    End Sub

End Class
