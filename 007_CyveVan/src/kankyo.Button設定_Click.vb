' Applies the environment-settings dialog once the user confirms. Each control's value is written
' into the shared KankyoSettei slot array, copied into the matching global working variables, and
' pushed onto controls of the main form maincad. Many globals are set by reading back the slot
' just written rather than the control, so the slot and the variable stay in step.
' Performance-rating items are applied only when no seismic or wind grade above 1 is active, or
' when the user agrees to apply them anyway. The whole slot array is then saved to a file in
' KihonFolder, the auto-open menu is updated and the dialog closes.
Partial Public Class kankyo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order matters here. Slots are filled before the values derived from them. maincad's controls
    ''' are updated only after the globals they show. The file is written last, so it holds every
    ''' slot changed above. The GoTo jumps skip only parts of the global and UI updates, and all of
    ''' them land before the save.
    ''' </summary>
    Private Sub Button設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button設定.Click
        ' Button2 makes No the default, so pressing Enter leaves without touching any slot, global
        ' or file. Only Yes continues.
        If MessageBox.Show("設定した内容で、環境設定に登録します。" & vbCr & vbCr & _
        "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
        MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        ' The wind-pressure text is only stored here. It is pushed to maincad.List風圧 much later,
        ' inside the performance block, so that push is skipped when the user declines the
        ' performance settings.
        KankyoSettei(90) = Combo風圧.Text
        '仕様１
        KankyoSettei(252) = Text仕様１金物１.Text
        KankyoSettei(253) = Text仕様１金物２.Text
        KankyoSettei(254) = Text仕様１金物３.Text
        KankyoSettei(255) = Text仕様１金物４.Text
        KankyoSettei(256) = Text仕様１金物５.Text
        KankyoSettei(257) = Text仕様１金物６.Text
        KankyoSettei(258) = Text仕様１金物７.Text
        KankyoSettei(259) = Text仕様１金物８.Text
        KankyoSettei(260) = Text仕様１金物９.Text
        KankyoSettei(261) = Text仕様１金物１０.Text
        KankyoSettei(262) = Text仕様１金物１１.Text
        '仕様２
        KankyoSettei(263) = Text仕様２金物１.Text
        KankyoSettei(264) = Text仕様２金物２.Text
        KankyoSettei(265) = Text仕様２金物３.Text
        KankyoSettei(266) = Text仕様２金物４.Text
        KankyoSettei(267) = Text仕様２金物５.Text
        KankyoSettei(268) = Text仕様２金物６.Text
        KankyoSettei(269) = Text仕様２金物７.Text
        KankyoSettei(270) = Text仕様２金物８.Text
        KankyoSettei(271) = Text仕様２金物９.Text
        KankyoSettei(272) = Text仕様２金物１０.Text
        KankyoSettei(273) = Text仕様２金物１１.Text
        '仕様２金符
        KankyoSettei(241) = Text仕様２金符1.Text
        KankyoSettei(242) = Text仕様２金符2.Text
        KankyoSettei(243) = Text仕様２金符3.Text
        KankyoSettei(244) = Text仕様２金符4.Text
        KankyoSettei(245) = Text仕様２金符5.Text
        KankyoSettei(246) = Text仕様２金符6.Text
        KankyoSettei(247) = Text仕様２金符7.Text
        KankyoSettei(248) = Text仕様２金符8.Text
        KankyoSettei(249) = Text仕様２金符9.Text
        KankyoSettei(250) = Text仕様２金符10.Text
        KankyoSettei(251) = Text仕様２金符11.Text

        ' Row 3 of KanaITIRAN is refreshed from slots 241–251, with column i taken from slot 241 +
        ' i. For example, the code typed in the seventh box ends up in KanaITIRAN(3, 6). No other
        ' row is touched here.
        KanaITIRAN(3, 0) = KankyoSettei(241)
        KanaITIRAN(3, 1) = KankyoSettei(242)
        KanaITIRAN(3, 2) = KankyoSettei(243)
        KanaITIRAN(3, 3) = KankyoSettei(244)
        KanaITIRAN(3, 4) = KankyoSettei(245)
        KanaITIRAN(3, 5) = KankyoSettei(246)
        KanaITIRAN(3, 6) = KankyoSettei(247)
        KanaITIRAN(3, 7) = KankyoSettei(248)
        KanaITIRAN(3, 8) = KankyoSettei(249)
        KanaITIRAN(3, 9) = KankyoSettei(250)
        KanaITIRAN(3, 10) = KankyoSettei(251)

        ' Kanamono(i) takes slot 252 + i and Kanamono1(i) takes slot 263 + i, for i from 0 to 10.
        ' For example, Kanamono1(4) comes from slot 267, the fifth spec-2 hardware box.
        Kanamono(0) = KankyoSettei(252)
        Kanamono(1) = KankyoSettei(253)
        Kanamono(2) = KankyoSettei(254)
        Kanamono(3) = KankyoSettei(255)
        Kanamono(4) = KankyoSettei(256)
        Kanamono(5) = KankyoSettei(257)
        Kanamono(6) = KankyoSettei(258)
        Kanamono(7) = KankyoSettei(259)
        Kanamono(8) = KankyoSettei(260)
        Kanamono(9) = KankyoSettei(261)
        Kanamono(10) = KankyoSettei(262)

        Kanamono1(0) = KankyoSettei(263)
        Kanamono1(1) = KankyoSettei(264)
        Kanamono1(2) = KankyoSettei(265)
        Kanamono1(3) = KankyoSettei(266)
        Kanamono1(4) = KankyoSettei(267)
        Kanamono1(5) = KankyoSettei(268)
        Kanamono1(6) = KankyoSettei(269)
        Kanamono1(7) = KankyoSettei(270)
        Kanamono1(8) = KankyoSettei(271)
        Kanamono1(9) = KankyoSettei(272)
        Kanamono1(10) = KankyoSettei(273)

        ' The three HASP options map to 0, 1 and 2 in slot 110. If none of them is checked, the
        ' slot keeps whatever it held before. HaspChkHoho is read back from the slot, so it
        ' follows either case.
        If RadioＨＡＳＰ確認１.Checked = True Then
            KankyoSettei(110) = 0
        ElseIf RadioＨＡＳＰ確認２.Checked = True Then
            KankyoSettei(110) = 1
        ElseIf RadioＨＡＳＰ確認３.Checked = True Then
            KankyoSettei(110) = 2
        End If
        HaspChkHoho = Val(KankyoSettei(110))

        ' A checkbox's Checked state is stored directly and then compared with the text "True" to
        ' set the global flag. The same store-then-read-back pattern is used for the other on/off
        ' options below, so the saved slot and the flag are derived from one value.
        KankyoSettei(112) = CheckＨＡＳＰ起動同時終了.Checked
        If KankyoSettei(112) = "True" Then HaspDojiSyuryoChk = True Else HaspDojiSyuryoChk = False

        KankyoSettei(19) = Check視認性向上.Checked
        If KankyoSettei(19) = "True" Then GRIDColorUpCHK = True Else GRIDColorUpCHK = False

        ' GRID takes the raw grid text without Val. The same text is later shown in
        ' maincad.Text単位グリッド.
        KankyoSettei(20) = Textグリッド寸法.Text
        GRID = KankyoSettei(20)
        ' These are separate If tests rather than ElseIf, so with none checked, slot 24 keeps its
        ' old value. GridColor runs from 0 to 3 in the order the four options are tested.
        If Radioグリッド淡.Checked = True Then KankyoSettei(24) = 0
        If Radioグリッドやや淡.Checked = True Then KankyoSettei(24) = 1
        If Radioグリッドやや濃.Checked = True Then KankyoSettei(24) = 2
        If Radioグリッド濃.Checked = True Then KankyoSettei(24) = 3
        GridColor = Val(KankyoSettei(24))

        KankyoSettei(22) = Checkグリッド表示.Checked
        If KankyoSettei(22) = "True" Then GRIDONCHK = True Else GRIDONCHK = False

        KankyoSettei(23) = Check部屋中グリッド印刷.Checked
        If KankyoSettei(23) = "True" Then GRIDinsatuCHK = True Else GRIDinsatuCHK = False

        ' Slot 237 records the new-standard weight option. YaneYukaJuryoChk then decides which
        ' pair of the seven weights feeds YukaJuryo below.
        KankyoSettei(237) = Radio重み新基準.Checked
        If KankyoSettei(237) = "True" Then YaneYukaJuryoChk = True Else YaneYukaJuryoChk = False

        ' Slot 203 and OmomiChk follow the 重付け checkbox independently of the new/old standard
        ' choice held in slot 237.
        KankyoSettei(203) = Check重付け採用.Checked
        If KankyoSettei(203) = "True" Then OmomiChk = True Else OmomiChk = False

        ' Seven weight texts go to slots 230–236 and become YaneYukaJuryo(1) to (7) through Val,
        ' so a blank or non-numeric box becomes 0. Index 0 of YaneYukaJuryo is not set here.
        KankyoSettei(230) = Text旧基準軽い屋根.Text
        KankyoSettei(231) = Text旧基準重い屋根.Text
        KankyoSettei(232) = Text旧基準一般床.Text
        KankyoSettei(233) = Text新基準軽い屋根.Text
        KankyoSettei(234) = Text新基準軽い階床.Text
        KankyoSettei(235) = Text新基準重い屋根.Text
        KankyoSettei(236) = Text新基準重い階床.Text

        YaneYukaJuryo(1) = Val(KankyoSettei(230))
        YaneYukaJuryo(2) = Val(KankyoSettei(231))
        YaneYukaJuryo(3) = Val(KankyoSettei(232))
        YaneYukaJuryo(4) = Val(KankyoSettei(233))
        YaneYukaJuryo(5) = Val(KankyoSettei(234))
        YaneYukaJuryo(6) = Val(KankyoSettei(235))
        YaneYukaJuryo(7) = Val(KankyoSettei(236))

        ' YaneSyurui selects the case. Value 0 uses weights 4 and 5 under the new standard, or 1
        ' and 3 under the old. Values 1 and 2 both use 6 and 7, or 2 and 3. For example,
        ' YaneSyurui = 1 with the new standard sets YukaJuryo(1) from slot 235 and YukaJuryo(0)
        ' from slot 236. Any other YaneSyurui leaves YukaJuryo unchanged.
        If YaneSyurui = 0 Then
            If YaneYukaJuryoChk = True Then
                YukaJuryo(1) = YaneYukaJuryo(4)
                YukaJuryo(0) = YaneYukaJuryo(5)
            Else
                YukaJuryo(1) = YaneYukaJuryo(1)
                YukaJuryo(0) = YaneYukaJuryo(3)
            End If
        ElseIf YaneSyurui = 1 Then
            If YaneYukaJuryoChk = True Then
                YukaJuryo(1) = YaneYukaJuryo(6)
                YukaJuryo(0) = YaneYukaJuryo(7)
            Else
                YukaJuryo(1) = YaneYukaJuryo(2)
                YukaJuryo(0) = YaneYukaJuryo(3)
            End If
        ElseIf YaneSyurui = 2 Then
            If YaneYukaJuryoChk = True Then
                YukaJuryo(1) = YaneYukaJuryo(6)
                YukaJuryo(0) = YaneYukaJuryo(7)
            Else
                YukaJuryo(1) = YaneYukaJuryo(2)
                YukaJuryo(0) = YaneYukaJuryo(3)
            End If
        End If


        ' The checkbox becomes "1" or "0" in slot 85. Both the default and the current flag are
        ' set from it, so JisinTiikiChk is reset to the new default whatever value it held before.
        If Check静岡地震係数.Checked = True Then KankyoSettei(85) = "1" Else KankyoSettei(85) = "0"
        DefJisinTiikiChk = Val(KankyoSettei(85))
        JisinTiikiChk = DefJisinTiikiChk

        ' A coefficient below 1 is stored as "1", and that includes a blank box, which Val reads
        ' as 0. Otherwise the text itself is kept: "0.8" saves "1", while "1.2" saves "1.2". The
        ' working JisinTiikiKeisu is forced to 1 when the check is off, so the saved coefficient
        ' takes effect only with the check on.
        If Val(Text静岡地震係数.Text) < 1 Then
            KankyoSettei(285) = "1"
        Else
            KankyoSettei(285) = Text静岡地震係数.Text
        End If
        DefJisinTiikiKeisu = Val(KankyoSettei(285))
        If JisinTiikiChk = 0 Then JisinTiikiKeisu = 1 Else JisinTiikiKeisu = DefJisinTiikiKeisu
        ' The spread option uses the same scheme. Slot 86 holds its check as "1" or "0", and slot
        ' 87 holds a second check for its calculation. Slot 286, a few statements down, holds the
        ' factor, with values under 1 saved as "1".
        If Check静岡性能ばらつき.Checked = True Then KankyoSettei(86) = "1" Else KankyoSettei(86) = "0"
        DefTaisinBaratukiChk = Val(KankyoSettei(86))
        TaisinBaratukiChk = DefTaisinBaratukiChk
        If Check静岡性能ばらつき計算.Checked = True Then
            KankyoSettei(87) = "1"
        Else
            KankyoSettei(87) = "0"
        End If
        DefSeinoTaisinBaratukiChk = Val(KankyoSettei(87))
        SeinoTaisinBaratukiChk = DefSeinoTaisinBaratukiChk

        If Val(Text静岡性能ばらつき.Text) < 1 Then
            KankyoSettei(286) = "1"
        Else
            KankyoSettei(286) = Text静岡性能ばらつき.Text
        End If
        DefTaisinSeinoBaratuki = Val(KankyoSettei(286))

        ' With the spread check off, TaisinSeinoBaratuki is fixed at 1. For example, a saved
        ' factor of 1.25 applies only while slot 86 is "1".
        If TaisinBaratukiChk = 0 Then TaisinSeinoBaratuki = 1 Else TaisinSeinoBaratuki = DefTaisinSeinoBaratuki
        ' NiigataHekiryoChk is 0 or 1. It later selects which tooltip text is shown on
        ' maincad.Radio多雪区域建物.
        If Check新潟県壁量採用.Checked = True Then KankyoSettei(290) = "1" Else KankyoSettei(290) = "0"
        NiigataHekiryoChk = Val(KankyoSettei(290))

        ' SaisinSekisetu is Val of the typed text, with no bounds applied, so a blank box gives 0.
        KankyoSettei(296) = Text多雪最深積雪.Text
        SaisinSekisetu = Val(KankyoSettei(296))


        ' Unlike most text slots, the three ground coefficients are stored as numbers through Val,
        ' so a blank box saves 0. maincad later shows them with one decimal.
        KankyoSettei(292) = Val(Text第１種地盤係数.Text)
        KankyoSettei(293) = Val(Text第２種地盤係数.Text)
        KankyoSettei(294) = Val(Text第３種地盤係数.Text)

        ' The X and Y axis-label options map to 0–6 in the order tested, and the origin-corner
        ' options map to 0–3. As with the other If chains, a group with nothing checked leaves its
        ' slot unchanged.
        If Radio通り芯Ｘ1.Checked = True Then KankyoSettei(300) = 0
        If Radio通り芯Ｘ2.Checked = True Then KankyoSettei(300) = 1
        If Radio通り芯Ｘ3.Checked = True Then KankyoSettei(300) = 2
        If Radio通り芯Ｘ4.Checked = True Then KankyoSettei(300) = 3
        If Radio通り芯Ｘ5.Checked = True Then KankyoSettei(300) = 4
        If Radio通り芯Ｘ6.Checked = True Then KankyoSettei(300) = 5
        If Radio通り芯Ｘ7.Checked = True Then KankyoSettei(300) = 6
        XJikumei = Val(KankyoSettei(300))

        If Radio通り芯Ｙ1.Checked = True Then KankyoSettei(301) = 0
        If Radio通り芯Ｙ2.Checked = True Then KankyoSettei(301) = 1
        If Radio通り芯Ｙ3.Checked = True Then KankyoSettei(301) = 2
        If Radio通り芯Ｙ4.Checked = True Then KankyoSettei(301) = 3
        If Radio通り芯Ｙ5.Checked = True Then KankyoSettei(301) = 4
        If Radio通り芯Ｙ6.Checked = True Then KankyoSettei(301) = 5
        If Radio通り芯Ｙ7.Checked = True Then KankyoSettei(301) = 6
        YJikumei = Val(KankyoSettei(301))


        If Radio原点左下.Checked = True Then KankyoSettei(302) = 0
        If Radio原点左上.Checked = True Then KankyoSettei(302) = 1
        If Radio原点右上.Checked = True Then KankyoSettei(302) = 2
        If Radio原点右下.Checked = True Then KankyoSettei(302) = 3
        SinGenten = Val(KankyoSettei(302))

        ' Slot 40 also governs maincad's 許容偏心距離表示 menu item further down, which is both unticked
        ' and disabled when this option is off.
        KankyoSettei(40) = Check許容偏心距離表示.Checked
        If KankyoSettei(40) = "True" Then KyoyoHensinChk = True Else KyoyoHensinChk = False

        ' NanameGosa is taken straight from the text with no bounds, unlike the clamped snap and
        ' drawing values that follow.
        KankyoSettei(30) = Text斜め壁誤差.Text
        NanameGosa = Val(KankyoSettei(30))

        ' The snap distance has a floor of 50 and no ceiling. "30" or a blank box saves 50, while
        ' "80" saves 80.
        If Val(Text吸着距離.Text) < 50 Then
            KankyoSettei(31) = 50
        Else
            KankyoSettei(31) = Val(Text吸着距離.Text)
        End If
        Gosa = Val(KankyoSettei(31))

        ' The four 制震 values are stored as typed and converted with Val into Ykiten, Ytaka, Yhaba
        ' and Ybunkatu, so a blank box yields 0.
        KankyoSettei(35) = Text制震基点.Text
        KankyoSettei(36) = Text制震高.Text
        KankyoSettei(37) = Text制震幅.Text
        KankyoSettei(38) = Text制震分割.Text
        Ykiten = Val(KankyoSettei(35))
        Ytaka = Val(KankyoSettei(36))
        Yhaba = Val(KankyoSettei(37))
        Ybunkatu = Val(KankyoSettei(38))

        ' Values above 0 and below 50 are kept as typed. A blank box or any value at or below 0
        ' becomes 20, and anything at or above 50 becomes 50. So "35" stays 35, "-5" becomes 20
        ' and "60" becomes 50.
        If Text作図誤差.Text = "" Then
            KankyoSettei(41) = 20
        ElseIf Val(Text作図誤差.Text) >= 50 Then
            KankyoSettei(41) = 50
        ElseIf Val(Text作図誤差.Text) <= 0 Then
            KankyoSettei(41) = 20
        Else
            KankyoSettei(41) = Val(Text作図誤差.Text)
        End If
        SakuzuGosa = Val(KankyoSettei(41))

        ' The screen-scale option gives 1–5 and the zoom option 2–6, each equal to the digit in
        ' the option's name. The scale-display option gives 0–4.
        If Radio画面標準１.Checked = True Then KankyoSettei(43) = 1
        If Radio画面標準２.Checked = True Then KankyoSettei(43) = 2
        If Radio画面標準３.Checked = True Then KankyoSettei(43) = 3
        If Radio画面標準４.Checked = True Then KankyoSettei(43) = 4
        If Radio画面標準５.Checked = True Then KankyoSettei(43) = 5
        HyojunBairitu = Val(KankyoSettei(43))

        KankyoSettei(44) = Check矢印操作.Checked
        If KankyoSettei(44) = "True" Then IdoKakuninCHK = True Else IdoKakuninCHK = False

        ' The auto-save interval is limited to 1–10, and both a value below 1 (blank included) and
        ' one above 10 become 10. The slot may keep a fraction, but JidoHozonTime is truncated
        ' with Fix: "3.7" is saved as typed while the working interval is 3.
        KankyoSettei(50) = Check自動保存.Checked
        If KankyoSettei(50) = "True" Then JidoHozonChk = True Else JidoHozonChk = False
        KankyoSettei(51) = Text自動保存時間.Text
        If Val(KankyoSettei(51)) < 1 Then
            KankyoSettei(51) = 10
        End If
        If Val(KankyoSettei(51)) > 10 Then
            KankyoSettei(51) = 10
        End If
        JidoHozonTime = Fix(Val(KankyoSettei(51)))

        KankyoSettei(52) = Check床重複.Checked
        If KankyoSettei(52) = "True" Then JuhukuUMUChk = True Else JuhukuUMUChk = False

        KankyoSettei(42) = Text表示座標.Text
        HyojiZahyo = Val(KankyoSettei(42))

        If Radio拡大倍率２.Checked = True Then KankyoSettei(53) = 2
        If Radio拡大倍率３.Checked = True Then KankyoSettei(53) = 3
        If Radio拡大倍率４.Checked = True Then KankyoSettei(53) = 4
        If Radio拡大倍率５.Checked = True Then KankyoSettei(53) = 5
        If Radio拡大倍率６.Checked = True Then KankyoSettei(53) = 6
        ZoomBaiRitu = Val(KankyoSettei(53))

        If Radioスケール０.Checked = True Then KankyoSettei(54) = 0
        If Radioスケール１.Checked = True Then KankyoSettei(54) = 1
        If Radioスケール２.Checked = True Then KankyoSettei(54) = 2
        If Radioスケール３.Checked = True Then KankyoSettei(54) = 3
        If Radioスケール４.Checked = True Then KankyoSettei(54) = 4
        ScaleHyoji = Val(KankyoSettei(54))

        ' These two options store "1" for on and "2" for off, so off appears as "2" rather than
        ' "0" in slots 59 and 69.
        If Check斜め表示.Checked = True Then NanameMojiHyojiChk = True : KankyoSettei(59) = "1" Else NanameMojiHyojiChk = False : KankyoSettei(59) = "2"
        If CheckＹ方向表示.Checked = True Then YkabeMojiHyojiChk = True : KankyoSettei(69) = "1" Else YkabeMojiHyojiChk = False : KankyoSettei(69) = "2"


        ' If none of the five display options is checked, HyojiKakudairitu keeps its previous
        ' value. Slot 27 is written from the global either way.
        If Radio表示1.Checked = True Then
            HyojiKakudairitu = 1
        ElseIf Radio表示2.Checked = True Then
            HyojiKakudairitu = 2
        ElseIf Radio表示3.Checked = True Then
            HyojiKakudairitu = 3
        ElseIf Radio表示4.Checked = True Then
            HyojiKakudairitu = 4
        ElseIf Radio表示5.Checked = True Then
            HyojiKakudairitu = 5
        End If
        KankyoSettei(27) = HyojiKakudairitu

        ' Turning the sub-panel off also hides maincad.Panel筋かい表. Turning it on only ticks the
        ' menu item and leaves that panel's visibility as it is.
        If サブパネル表示Check.Checked = True Then
            SubPaneiHyoji = True
            maincad.サブパネルToolStripMenuItem.Checked = True
            KankyoSettei(28) = "True"
        Else
            SubPaneiHyoji = False
            maincad.サブパネルToolStripMenuItem.Checked = False
            maincad.Panel筋かい表.Visible = False
            KankyoSettei(28) = "False"
        End If

        ' Each of the six colour checks becomes 1 or 0 in slots 70–75. These are copied in the
        ' same order into DxfLineHaba(0) to (5).
        If Check線幅青.Checked = True Then KankyoSettei(70) = 1 Else KankyoSettei(70) = 0
        If Check線幅緑.Checked = True Then KankyoSettei(71) = 1 Else KankyoSettei(71) = 0
        If Check線幅水.Checked = True Then KankyoSettei(72) = 1 Else KankyoSettei(72) = 0
        If Check線幅赤.Checked = True Then KankyoSettei(73) = 1 Else KankyoSettei(73) = 0
        If Check線幅紫.Checked = True Then KankyoSettei(74) = 1 Else KankyoSettei(74) = 0
        If Check線幅黄.Checked = True Then KankyoSettei(75) = 1 Else KankyoSettei(75) = 0

        DxfLineHaba(0) = KankyoSettei(70)
        DxfLineHaba(1) = KankyoSettei(71)
        DxfLineHaba(2) = KankyoSettei(72)
        DxfLineHaba(3) = KankyoSettei(73)
        DxfLineHaba(4) = KankyoSettei(74)
        DxfLineHaba(5) = KankyoSettei(75)

        ' The DXF sizes and character limit go through Val, so a blank box gives 0. The CAD-type
        ' option gives 0 or 1 in slot 79.
        KankyoSettei(76) = TextＤＸＦ柱幅.Text
        DxfHasiraHaba = Val(KankyoSettei(76))
        KankyoSettei(77) = TextＤＸＦ筋かい底辺.Text
        DxfSankakuTeihen = Val(KankyoSettei(77))
        KankyoSettei(78) = TextＤＸＦ筋かい高.Text
        DxfSankakuTakasa = Val(KankyoSettei(78))

        If RadioDXFＣＡＤ一般.Checked = True Then KankyoSettei(79) = 0
        If RadioDXFＤＲＡＣＡＤ.Checked = True Then KankyoSettei(79) = 1
        DxfCADType = Val(KankyoSettei(79))

        KankyoSettei(80) = TextＤＸＦ文字制限.Text
        DxfMojiSu = Val(KankyoSettei(80))

        ' Hardware-code checks 1 and 2 become 1 or 0 in slots 105 and 106, and the DXF omission
        ' check becomes 1 or 0 in slot 81.
        If Check金物符号前1.Checked = True Then KankyoSettei(105) = 1 Else KankyoSettei(105) = 0
        FugoPrn1Chk = Val(KankyoSettei(105))
        If Check金物符号前2.Checked = True Then KankyoSettei(106) = 1 Else KankyoSettei(106) = 0
        FugoPrn2Chk = Val(KankyoSettei(106))

        If CheckＤＸＦい出力無.Checked = True Then KankyoSettei(81) = 1 Else KankyoSettei(81) = 0
        SetugoDXFChk = Val(KankyoSettei(81))

        ' The printer-setup, print-method and two wall-drawing checks (slots 63–66) each drive one
        ' flag by the same store-and-read-back pattern.
        KankyoSettei(63) = Checkプリンター設定.Checked
        If KankyoSettei(63) = "True" Then PrinetSetteiChk = True Else PrinetSetteiChk = False

        KankyoSettei(64) = CheckＢａｌ印刷方法.Checked
        If KankyoSettei(64) = "True" Then BalPriChk = True Else BalPriChk = False

        KankyoSettei(65) = Check壁厚太く.Checked
        KankyoSettei(66) = Check壁色黒.Checked
        If KankyoSettei(65) = "True" Then KabeHotomeChk = True Else KabeHotomeChk = False
        If KankyoSettei(66) = "True" Then KabeIroChk = True Else KabeIroChk = False

        ' Slot 62 picks between the two date options as 0 or 1. Slot 61 records whether a date is
        ' printed at all.
        If Radio日時印刷.Checked = True Then KankyoSettei(62) = 0
        If Radio日付印刷.Checked = True Then KankyoSettei(62) = 1
        DATEinsatu = Val(KankyoSettei(62))

        If Check日時印刷.Checked = True Then KankyoSettei(61) = 1 Else KankyoSettei(61) = 0
        DATEinsatuCHK = Val(KankyoSettei(61))

        ' Here the flag is set first and the slot is written from it, the reverse of the checkbox
        ' pattern above. HozonHenkoChk2 also decides which delete call removes the old settings
        ' file at the end.
        If Check保存方法変更.Checked = True Then HozonHenkoChk = True Else HozonHenkoChk = False
        KankyoSettei(95) = HozonHenkoChk

        If Check保存方式変更.Checked = True Then HozonHenkoChk2 = True Else HozonHenkoChk2 = False
        KankyoSettei(96) = HozonHenkoChk2

        ' Slot 67 holds a font name string, which becomes InsatuFont. With neither option checked,
        ' the previous font name remains.
        If RadioＭＳゴシック.Checked = True Then KankyoSettei(67) = "ＭＳ ゴシック"
        If RadioＭＳ明朝.Checked = True Then KankyoSettei(67) = "ＭＳ 明朝"
        InsatuFont = KankyoSettei(67)

        '仕様２が選択されていて、金物も１つも書かれていないど場合、全般設定で「仕様１」に変更
        If Radio仕様２.Checked = True Then
            ' When spec 2 is selected but all eleven spec-2 code boxes are empty, the dialog
            ' switches its own option to spec 1 and tells the user. The branch below then reads
            ' the spec-1 controls.
            If Text仕様２金符1.Text = "" And Text仕様２金符2.Text = "" And Text仕様２金符3.Text = "" And Text仕様２金符4.Text = "" And Text仕様２金符5.Text = "" And Text仕様２金符6.Text = "" And Text仕様２金符7.Text = "" And Text仕様２金符8.Text = "" And Text仕様２金符9.Text = "" And Text仕様２金符10.Text = "" And Text仕様２金符11.Text = "" Then
                Radio仕様１.Checked = True
                MessageBox.Show("「仕様２」が、選択されていましたが、" & vbCr & "金物符号が書かれていませんので、" & vbCr & "「仕様１」に変更します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        ' Slot 240 is "True" for spec 1 and "False" for spec 2. For the chosen spec, the nine Ｎ
        ' options map to 1–9 in NyuryokuKanamonoChk; for example, the third option gives 3. Six
        ' checks then fill HDhyojiChk(0) to (5) with 1 or 0. Only the chosen spec's controls are
        ' read, and an unchecked Ｎ group leaves NyuryokuKanamonoChk as it was.
        If Radio仕様１.Checked = True Then
            KankyoSettei(240) = "True"
            If Radio仕様１Ｎ065.Checked = True Then NyuryokuKanamonoChk = 1
            If Radio仕様１Ｎ10.Checked = True Then NyuryokuKanamonoChk = 2
            If Radio仕様１Ｎ14.Checked = True Then NyuryokuKanamonoChk = 3
            If Radio仕様１Ｎ16.Checked = True Then NyuryokuKanamonoChk = 4
            If Radio仕様１Ｎ18.Checked = True Then NyuryokuKanamonoChk = 5
            If Radio仕様１Ｎ28.Checked = True Then NyuryokuKanamonoChk = 6
            If Radio仕様１Ｎ37.Checked = True Then NyuryokuKanamonoChk = 7
            If Radio仕様１Ｎ47.Checked = True Then NyuryokuKanamonoChk = 8
            If Radio仕様１Ｎ56.Checked = True Then NyuryokuKanamonoChk = 9

            If Check仕様１有18.Checked = True Then HDhyojiChk(0) = 1 Else HDhyojiChk(0) = 0
            If Check仕様１有28.Checked = True Then HDhyojiChk(1) = 1 Else HDhyojiChk(1) = 0
            If Check仕様１有37.Checked = True Then HDhyojiChk(2) = 1 Else HDhyojiChk(2) = 0
            If Check仕様１有47.Checked = True Then HDhyojiChk(3) = 1 Else HDhyojiChk(3) = 0
            If Check仕様１有56.Checked = True Then HDhyojiChk(4) = 1 Else HDhyojiChk(4) = 0
            If Check仕様１有56超.Checked = True Then HDhyojiChk(5) = 1 Else HDhyojiChk(5) = 0

        Else
            KankyoSettei(240) = "False"
            If Radio仕様２Ｎ065.Checked = True Then NyuryokuKanamonoChk = 1
            If Radio仕様２Ｎ10.Checked = True Then NyuryokuKanamonoChk = 2
            If Radio仕様２Ｎ14.Checked = True Then NyuryokuKanamonoChk = 3
            If Radio仕様２Ｎ16.Checked = True Then NyuryokuKanamonoChk = 4
            If Radio仕様２Ｎ18.Checked = True Then NyuryokuKanamonoChk = 5
            If Radio仕様２Ｎ28.Checked = True Then NyuryokuKanamonoChk = 6
            If Radio仕様２Ｎ37.Checked = True Then NyuryokuKanamonoChk = 7
            If Radio仕様２Ｎ47.Checked = True Then NyuryokuKanamonoChk = 8
            If Radio仕様２Ｎ56.Checked = True Then NyuryokuKanamonoChk = 9

            If Check仕様２有18.Checked = True Then HDhyojiChk(0) = 1 Else HDhyojiChk(0) = 0
            If Check仕様２有28.Checked = True Then HDhyojiChk(1) = 1 Else HDhyojiChk(1) = 0
            If Check仕様２有37.Checked = True Then HDhyojiChk(2) = 1 Else HDhyojiChk(2) = 0
            If Check仕様２有47.Checked = True Then HDhyojiChk(3) = 1 Else HDhyojiChk(3) = 0
            If Check仕様２有56.Checked = True Then HDhyojiChk(4) = 1 Else HDhyojiChk(4) = 0
            If Check仕様２有56超.Checked = True Then HDhyojiChk(5) = 1 Else HDhyojiChk(5) = 0
        End If

        ' KanaKanriCHK follows slot 240. The chosen option number goes to slot 104, and the six
        ' HDhyojiChk flags go to slots 304–309 in order.
        If KankyoSettei(240) = "True" Then KanaKanriCHK = True Else KanaKanriCHK = False
        KankyoSettei(104) = NyuryokuKanamonoChk

        KankyoSettei(304) = HDhyojiChk(0)
        KankyoSettei(305) = HDhyojiChk(1)
        KankyoSettei(306) = HDhyojiChk(2)
        KankyoSettei(307) = HDhyojiChk(3)
        KankyoSettei(308) = HDhyojiChk(4)
        KankyoSettei(309) = HDhyojiChk(5)

        ' One checkbox feeds both slot 109 and slot 281. Only slot 281 drives TutiKABEBairituChk
        ' and the tick on maincad's matching menu item.
        KankyoSettei(109) = Check土塗壁倍率.Checked
        KankyoSettei(281) = Check土塗壁倍率.Checked

        If KankyoSettei(281) = "True" Then
            TutiKABEBairituChk = True
            maincad.土塗壁倍率を１０以上ToolStripMenuItem.Checked = True
        Else
            TutiKABEBairituChk = False
            maincad.土塗壁倍率を１０以上ToolStripMenuItem.Checked = False
        End If

        KankyoSettei(100) = Check９００未満連続壁.Checked
        If KankyoSettei(100) = "True" Then DFRenkabe = True Else DFRenkabe = False

        ' These store the text "True" or "False" explicitly while setting the flag in the same
        ' statement.
        If Check壁仕様表示.Checked = True Then KabeNyuryokujiSiyouChk = True : KankyoSettei(115) = "True" Else KabeNyuryokujiSiyouChk = False : KankyoSettei(115) = "False"
        If Check壁100誤差通知.Checked = True Then 壁100誤差通知Chk = True : KankyoSettei(11) = "True" Else 壁100誤差通知Chk = False : KankyoSettei(11) = "False"

        ' The 土木摺 and 鉄筋9φ options follow the store-and-read-back pattern. The first also mirrors
        ' its state onto a maincad menu item, as the 土塗壁 option does.
        KankyoSettei(282) = Check土木摺切替.Checked
        If KankyoSettei(282) = "True" Then
            TutinuriKABEChk = True
            maincad.壁倍率05を土塗壁ToolStripMenuItem.Checked = True
        Else
            TutinuriKABEChk = False
            maincad.壁倍率05を土塗壁ToolStripMenuItem.Checked = False
        End If

        KankyoSettei(287) = Check鉄筋9φ切替.Checked
        If KankyoSettei(287) = "True" Then Tekkin9Chk = True Else Tekkin9Chk = False

        ' Four calculation options, stored in slots 107, 120, 121 and 283, each drive one flag.
        KankyoSettei(107) = Check特殊壁Ｎ値計算.Checked
        If KankyoSettei(107) = "True" Then TokusyuKabeNkeisanChk = True Else TokusyuKabeNkeisanChk = False
        KankyoSettei(120) = Check特殊壁偏心率計算.Checked
        If KankyoSettei(120) = "True" Then TokusyuKabeHkeisanChk = True Else TokusyuKabeHkeisanChk = False
        KankyoSettei(121) = Check特殊壁充足率計算.Checked
        If KankyoSettei(121) = "True" Then TokusyuKabeJkeisanChk = True Else TokusyuKabeJkeisanChk = False
        KankyoSettei(283) = CheckＮ値計算条件.Checked
        If KankyoSettei(283) = "True" Then NSUJIKAICHK = True Else NSUJIKAICHK = False

        ' The ten wall-rating options map to consecutive codes 8 through 17 in slot 68, one step
        ' per option in the order tested. So the fifth option, Radio壁25, gives 12, and
        ' KabeNyoryokuNO receives the same code.
        If Radio壁05.Checked = True Then KankyoSettei(68) = 8
        If Radio壁10.Checked = True Then KankyoSettei(68) = 9
        If Radio壁15.Checked = True Then KankyoSettei(68) = 10
        If Radio壁20.Checked = True Then KankyoSettei(68) = 11
        If Radio壁25.Checked = True Then KankyoSettei(68) = 12
        If Radio壁30.Checked = True Then KankyoSettei(68) = 13
        If Radio壁35.Checked = True Then KankyoSettei(68) = 14
        If Radio壁40.Checked = True Then KankyoSettei(68) = 15
        If Radio壁45.Checked = True Then KankyoSettei(68) = 16
        If Radio壁50.Checked = True Then KankyoSettei(68) = 17
        KabeNyoryokuNO = Val(KankyoSettei(68))

        ' Slot 280 is "True" only when the first Ｎ calculation option is checked.
        If RadioＮ値計算１.Checked = True Then KankyoSettei(280) = "True" Else KankyoSettei(280) = "False"
        If KankyoSettei(280) = "True" Then L1HasiraCHK = True Else L1HasiraCHK = False

        ' FormNameChk and Pinsatu take the slot values directly, without the "True" comparison
        ' used elsewhere.
        KankyoSettei(10) = Checkフォームタイトル.Checked
        FormNameChk = KankyoSettei(10)

        KankyoSettei(60) = Comboプリンター.Text
        Pinsatu = KankyoSettei(60)

        maincad.Text単位グリッド.Text = GRID
        ' Format with "0.0" shows one decimal. A slot holding 1.5 shows "1.5", and the 0 saved
        ' from a blank box shows "0.0".
        maincad.Text１種地盤.Text = Format(Val(KankyoSettei(292)), "0.0")
        maincad.Text２種地盤.Text = Format(Val(KankyoSettei(293)), "0.0")
        maincad.Text３種地盤.Text = Format(Val(KankyoSettei(294)), "0.0")

        ' The ground type is saved as "1", "2" or "3", and the same choice is checked on maincad.
        ' With none checked, neither the slot nor maincad changes.
        If Radio第１種地盤.Checked = True Then
            KankyoSettei(291) = "1"
            maincad.Radio１種地盤.Checked = True
        ElseIf Radio第２種地盤.Checked = True Then
            KankyoSettei(291) = "2"
            maincad.Radio２種地盤.Checked = True
        ElseIf Radio第３種地盤.Checked = True Then
            KankyoSettei(291) = "3"
            maincad.Radio３種地盤.Checked = True
        End If

        ' Enabling auto-save starts maincad.Timer2 with a one-second interval and resets HozonTime
        ' to 0. Disabling it only stops the timer.
        If Check自動保存.Checked = True Then
            maincad.Timer2.Enabled = True
            maincad.Timer2.Interval = 1000 * 1
            HozonTime = 0
        Else
            maincad.Timer2.Enabled = False
        End If

        ' The working coefficients are copied to their W-prefixed counterparts and shown with two
        ' decimals, so 1 shows "1.00". Each matching maincad box is enabled, with its group text
        ' black, only while the corresponding check is 1. Otherwise the box is disabled and the
        ' group is grey.
        WJisinTiikiKeisu = JisinTiikiKeisu
        maincad.Text地震地域係数.Text = Format(JisinTiikiKeisu, "0.00")
        WTaisinSeinoBaratuki = TaisinSeinoBaratuki
        maincad.Textばらつき.Text = Format(TaisinSeinoBaratuki, "0.00")
        If JisinTiikiChk = 1 Then
            maincad.Text地震地域係数.Enabled = True
            maincad.GroupBox9.ForeColor = Color.Black
        Else
            maincad.Text地震地域係数.Enabled = False
            maincad.GroupBox9.ForeColor = Color.Gray
        End If
        If TaisinBaratukiChk = 1 Then
            maincad.Textばらつき.Enabled = True
            maincad.GroupBox10.ForeColor = Color.Black
        Else
            maincad.Textばらつき.Enabled = False
            maincad.GroupBox10.ForeColor = Color.Gray
        End If
        ' The tooltip on maincad.Radio多雪区域建物 depends only on whether NiigataHekiryoChk is 0 or
        ' not.
        If NiigataHekiryoChk = 0 Then
            maincad.ToolTip1.SetToolTip(maincad.Radio多雪区域建物, "一般多雪地域")
        Else
            maincad.ToolTip1.SetToolTip(maincad.Radio多雪区域建物, "新潟県多雪地域")
        End If

        ' The menu item follows the dialog's checkbox directly rather than KyoyoHensinChk. Both
        ' come from the same Checked state, so they agree.
        If Check許容偏心距離表示.Checked = False Then
            maincad.許容偏心距離表示ToolStripMenuItem.Checked = False
            maincad.許容偏心距離表示ToolStripMenuItem.Enabled = False
        Else
            maincad.許容偏心距離表示ToolStripMenuItem.Checked = True
            maincad.許容偏心距離表示ToolStripMenuItem.Enabled = True
        End If

        ' The character-width option sets SitumeiHyoHaba, slot 26 and the room-list width in
        ' pixels: 3 gives 68, 4 gives 78, 5 gives 89 and 6 gives 100. With none checked, all three
        ' keep their values.
        If Radio文字3.Checked = True Then
            SitumeiHyoHaba = 3
            KankyoSettei(26) = "3"
            maincad.List室名一覧.Width = 68
        ElseIf Radio文字4.Checked = True Then
            SitumeiHyoHaba = 4
            KankyoSettei(26) = "4"
            maincad.List室名一覧.Width = 78
        ElseIf Radio文字5.Checked = True Then
            SitumeiHyoHaba = 5
            KankyoSettei(26) = "5"
            maincad.List室名一覧.Width = 89
        ElseIf Radio文字6.Checked = True Then
            SitumeiHyoHaba = 6
            KankyoSettei(26) = "6"
            maincad.List室名一覧.Width = 100
        End If

        ' With the line-spacing option on, the room list switches to owner drawing at a fixed item
        ' height of 17. With it off, DrawMode returns to Normal and ItemHeight is not reset.
        If Check室名リスト行間.Checked = True Then
            GyokanChk = True
            KankyoSettei(25) = "True"
            maincad.List室名一覧.DrawMode = DrawMode.OwnerDrawFixed
            maincad.List室名一覧.ItemHeight = 17
        Else
            GyokanChk = False
            KankyoSettei(25) = "False"
            maincad.List室名一覧.DrawMode = DrawMode.Normal
        End If
        '耐震等級１チェック　2015/10/14

        If TaiSinTokyu > 1 Or TaiHuTokyu > 1 Or WTaiSinTokyu > 1 Or WTaiHuTokyu > 1 Then
            ' If any of the four seismic or wind grades is above 1, the user is asked whether to
            ' apply the performance items, and Yes is the default here. No jumps to JUMP1 and
            ' skips everything up to the file save. Slots 350–354, the heights and the 準 wall
            ' items then keep their previous values, and maincad's performance controls and
            ' wind-pressure list are left as they are.
            If MessageBox.Show("耐震等級または耐風等級で、１を超えて選択されています。" & vbCr & _
                "このまま、性能表示計算に関する内容を設定しても良いですか？" & vbCr & vbCr & _
                "「いいえ」の場合：性能表示に関する内容を省いて、設定します。", "確認", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then GoTo JUMP1
        End If

        ' Slots 350–353 hold the chosen numbers themselves: the 地域係数 as 1, 0.9, 0.8, 0.7 or 1.2;
        ' the 積雪 area as 1 or 2; the 積雪 depth as 1, 1.5 or 2; and the wind speed as 30 to 46 in
        ' steps of 2. The globals are read back with Val, so Radio性能地域係数09 stores 0.9, TiikiKeisu
        ' becomes 0.9, and the equality tests below match it.
        If Radio性能地域係数10.Checked = True Then KankyoSettei(350) = 1
        If Radio性能地域係数09.Checked = True Then KankyoSettei(350) = 0.9
        If Radio性能地域係数08.Checked = True Then KankyoSettei(350) = 0.8
        If Radio性能地域係数07.Checked = True Then KankyoSettei(350) = 0.7
        If Radio性能地域係数12.Checked = True Then KankyoSettei(350) = 1.2
        TiikiKeisu = Val(KankyoSettei(350))

        If Radio性能積雪一般.Checked = True Then KankyoSettei(351) = 1
        If Radio性能積雪多雪.Checked = True Then KankyoSettei(351) = 2
        TasetuTiku = Val(KankyoSettei(351))

        If Radio性能積雪10.Checked = True Then KankyoSettei(352) = 1
        If Radio性能積雪15.Checked = True Then KankyoSettei(352) = 1.5
        If Radio性能積雪20.Checked = True Then KankyoSettei(352) = 2
        SekisetuHukasa = Val(KankyoSettei(352))

        If Radio性能風速30.Checked = True Then KankyoSettei(353) = 30
        If Radio性能風速32.Checked = True Then KankyoSettei(353) = 32
        If Radio性能風速34.Checked = True Then KankyoSettei(353) = 34
        If Radio性能風速36.Checked = True Then KankyoSettei(353) = 36
        If Radio性能風速38.Checked = True Then KankyoSettei(353) = 38
        If Radio性能風速40.Checked = True Then KankyoSettei(353) = 40
        If Radio性能風速42.Checked = True Then KankyoSettei(353) = 42
        If Radio性能風速44.Checked = True Then KankyoSettei(353) = 44
        If Radio性能風速46.Checked = True Then KankyoSettei(353) = 46
        KijunHusoku = Val(KankyoSettei(353))

        ' HiutiMensekiChk is 1, 2 or 3 from the 火打 options. With none checked, slot 354 and the
        ' flag stay as they were.
        If Radio火打面積1.Checked = True Then KankyoSettei(354) = 1
        If Radio火打面積2.Checked = True Then KankyoSettei(354) = 2
        If Radio火打面積3.Checked = True Then KankyoSettei(354) = 3
        HiutiMensekiChk = Val(KankyoSettei(354))

        ' The heights are copied in three groups, all through Val so that blanks become 0. Slots
        ' 310–312 go to KaiTakasa(0..2), slots 315–317 to UtinoriTakasa(0..2), and slots 320–326
        ' to JUNTAITakasa(0..6).
        KankyoSettei(310) = Text階高平家.Text
        KankyoSettei(311) = Text階高１階.Text
        KankyoSettei(312) = Text階高２階.Text
        KaiTakasa(0) = Val(KankyoSettei(310))
        KaiTakasa(1) = Val(KankyoSettei(311))
        KaiTakasa(2) = Val(KankyoSettei(312))
        KankyoSettei(315) = Text横架平家.Text
        KankyoSettei(316) = Text横架１階.Text
        KankyoSettei(317) = Text横架２階.Text
        UtinoriTakasa(0) = Val(KankyoSettei(315))
        UtinoriTakasa(1) = Val(KankyoSettei(316))
        UtinoriTakasa(2) = Val(KankyoSettei(317))
        KankyoSettei(320) = Text天井平家.Text
        KankyoSettei(321) = Text天井１階.Text
        KankyoSettei(322) = Text天井２階.Text
        KankyoSettei(323) = Text掃出高.Text
        KankyoSettei(324) = Text腰窓大.Text
        KankyoSettei(325) = Text腰窓中.Text
        KankyoSettei(326) = Text小窓高.Text

        JUNTAITakasa(0) = Val(KankyoSettei(320))
        JUNTAITakasa(1) = Val(KankyoSettei(321))
        JUNTAITakasa(2) = Val(KankyoSettei(322))
        JUNTAITakasa(3) = Val(KankyoSettei(323))
        JUNTAITakasa(4) = Val(KankyoSettei(324))
        JUNTAITakasa(5) = Val(KankyoSettei(325))
        JUNTAITakasa(6) = Val(KankyoSettei(326))

        ' Each of the five 準 rows stores a material text and a factor. MenZaiSeino(r, 0) is the
        ' text and MenZaiSeino(r, 1) the factor through Val, for rows 0–4. Row 1's material is
        ' read from slot 332, which no text box here writes.
        KankyoSettei(330) = Text準１材質.Text
        KankyoSettei(331) = Text準１倍率.Text
        KankyoSettei(333) = Text準２倍率.Text
        KankyoSettei(334) = Text準３材質.Text
        KankyoSettei(335) = Text準３倍率.Text
        KankyoSettei(336) = Text準４材質.Text
        KankyoSettei(337) = Text準４倍率.Text
        KankyoSettei(338) = Text準５材質.Text
        KankyoSettei(339) = Text準５倍率.Text

        MenZaiSeino(0, 0) = KankyoSettei(330)
        MenZaiSeino(0, 1) = Val(KankyoSettei(331))
        MenZaiSeino(1, 0) = KankyoSettei(332)
        MenZaiSeino(1, 1) = Val(KankyoSettei(333))
        MenZaiSeino(2, 0) = KankyoSettei(334)
        MenZaiSeino(2, 1) = Val(KankyoSettei(335))
        MenZaiSeino(3, 0) = KankyoSettei(336)
        MenZaiSeino(3, 1) = Val(KankyoSettei(337))
        MenZaiSeino(4, 0) = KankyoSettei(338)
        MenZaiSeino(4, 1) = Val(KankyoSettei(339))

        ' Row 5 is a combination. Slot 340 is built as a two-character code: the first choice ("1"
        ' or "2") followed by the second ("3", "4" or "5"). Slot 341 adds the two factors. For
        ' example, choosing 61 and 64 gives "14", and slot 341 becomes Val of slot 331 plus Val of
        ' slot 347. The second parts read slots 345, 347 and 349 as they currently stand.
        If Radio準６１.Checked = True Then
            KankyoSettei(340) = "1"
            KankyoSettei(341) = Val(KankyoSettei(331))
        ElseIf Radio準６２.Checked = True Then
            KankyoSettei(340) = "2"
            KankyoSettei(341) = Val(KankyoSettei(333))
        End If
        If Radio準６３.Checked = True Then
            KankyoSettei(340) = KankyoSettei(340) & "3"
            KankyoSettei(341) = Val(KankyoSettei(341)) + Val(KankyoSettei(345))
        ElseIf Radio準６４.Checked = True Then
            KankyoSettei(340) = KankyoSettei(340) & "4"
            KankyoSettei(341) = Val(KankyoSettei(341)) + Val(KankyoSettei(347))

        ElseIf Radio準６５.Checked = True Then
            KankyoSettei(340) = KankyoSettei(340) & "5"
            KankyoSettei(341) = Val(KankyoSettei(341)) + Val(KankyoSettei(349))
        End If
        MenZaiSeino(5, 0) = KankyoSettei(340)
        MenZaiSeino(5, 1) = Val(KankyoSettei(341))

        ' Every save that reaches this point switches the 床 multiplier flag off, both in slot 103
        ' and in YukaBairituChk.
        KankyoSettei(103) = "False"
        YukaBairituChk = False

        ' FindStringExact returns -1 when the stored text is not in maincad.List風圧. Setting
        ' SelectedIndex to -1 clears the selection rather than failing.
        HuatuRyoku = KankyoSettei(90)
        maincad.List風圧.SelectedIndex = maincad.List風圧.FindStringExact(HuatuRyoku)
        WTiikiKeisu = Val(KankyoSettei(350))
        WTasetuTiku = Val(KankyoSettei(351))
        WSekisetuHukasa = Val(KankyoSettei(352))

        ' When WTaiSinTokyu is 1, the 地域係数, 積雪 and wall-label sync is skipped and control resumes
        ' at JUMP4.
        If WTaiSinTokyu = 1 Then GoTo JUMP4
        ' Exactly one of maincad's five coefficient options is checked to match TiikiKeisu. A
        ' value outside the five leaves them all as they were.
        If TiikiKeisu = 1 Then
            maincad.Radio地域係数10.Checked = True
            maincad.Radio地域係数09.Checked = False
            maincad.Radio地域係数08.Checked = False
            maincad.Radio地域係数07.Checked = False
            maincad.Radio地域係数12.Checked = False
        ElseIf TiikiKeisu = 0.9 Then
            maincad.Radio地域係数10.Checked = False
            maincad.Radio地域係数09.Checked = True
            maincad.Radio地域係数08.Checked = False
            maincad.Radio地域係数07.Checked = False
            maincad.Radio地域係数12.Checked = False
        ElseIf TiikiKeisu = 0.8 Then
            maincad.Radio地域係数10.Checked = False
            maincad.Radio地域係数09.Checked = False
            maincad.Radio地域係数08.Checked = True
            maincad.Radio地域係数07.Checked = False
            maincad.Radio地域係数12.Checked = False
        ElseIf TiikiKeisu = 0.7 Then
            maincad.Radio地域係数10.Checked = False
            maincad.Radio地域係数09.Checked = False
            maincad.Radio地域係数08.Checked = False
            maincad.Radio地域係数07.Checked = True
            maincad.Radio地域係数12.Checked = False
        ElseIf TiikiKeisu = 1.2 Then
            maincad.Radio地域係数10.Checked = False
            maincad.Radio地域係数09.Checked = False
            maincad.Radio地域係数08.Checked = False
            maincad.Radio地域係数07.Checked = False
            maincad.Radio地域係数12.Checked = True
        End If
        ' All five options are reset to the control colour first, and then only the checked one is
        ' highlighted, so an old highlight never stays on an unchecked option.
        maincad.Radio地域係数12.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Radio地域係数10.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Radio地域係数09.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Radio地域係数08.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Radio地域係数07.BackColor = Color.FromKnownColor(KnownColor.Control)
        If maincad.Radio地域係数12.Checked = True Then maincad.Radio地域係数12.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If maincad.Radio地域係数10.Checked = True Then maincad.Radio地域係数10.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If maincad.Radio地域係数09.Checked = True Then maincad.Radio地域係数09.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If maincad.Radio地域係数08.Checked = True Then maincad.Radio地域係数08.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If maincad.Radio地域係数07.Checked = True Then maincad.Radio地域係数07.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        WTiikiKeisu = Val(KankyoSettei(350))

        ' The 積雪 area and depth options use the same match-and-highlight. Depth highlights, and
        ' enabling Group耐震最深積雪, happen only when Radio積雪多雪 is checked. Checking Radio積雪一般 disables
        ' that group instead.
        If TasetuTiku = 1 Then
            maincad.Radio積雪一般.Checked = True
            maincad.Radio積雪多雪.Checked = False
        ElseIf TasetuTiku = 2 Then
            maincad.Radio積雪一般.Checked = False
            maincad.Radio積雪多雪.Checked = True
        End If

        If SekisetuHukasa = 1 Then
            maincad.Radio積雪10.Checked = True
            maincad.Radio積雪15.Checked = False
            maincad.Radio積雪20.Checked = False
        ElseIf SekisetuHukasa = 1.5 Then
            maincad.Radio積雪10.Checked = False
            maincad.Radio積雪15.Checked = True
            maincad.Radio積雪20.Checked = False
        ElseIf SekisetuHukasa = 2 Then
            maincad.Radio積雪10.Checked = False
            maincad.Radio積雪15.Checked = False
            maincad.Radio積雪20.Checked = True
        End If
        maincad.Radio積雪一般.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Radio積雪多雪.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Radio積雪10.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Radio積雪15.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Radio積雪20.BackColor = Color.FromKnownColor(KnownColor.Control)
        If maincad.Radio積雪一般.Checked = True Then
            maincad.Radio積雪一般.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            maincad.Group耐震最深積雪.Enabled = False
        End If
        If maincad.Radio積雪多雪.Checked = True Then
            maincad.Radio積雪多雪.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            If maincad.Radio積雪10.Checked = True Then maincad.Radio積雪10.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            If maincad.Radio積雪15.Checked = True Then maincad.Radio積雪15.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            If maincad.Radio積雪20.Checked = True Then maincad.Radio積雪20.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            maincad.Group耐震最深積雪.Enabled = True
        End If
        ' The four 壁量 labels are filled with fixed strings chosen by four things: WTasetuTiku (1
        ' or 2), WTaiSinTokyu (2 or 3), the checked roof option, and one or two storeys. Under
        ' area 1, the 建物 and 性能 roof options give the same text and the 積雪 labels are blanked. A
        ' one-storey choice blanks both 2階 labels. Any combination not listed leaves the labels as
        ' they were.
        If WTasetuTiku = 1 Then
            If WTaiSinTokyu = 2 Then
                If maincad.Radio軽い屋根建物.Checked = True Then
                    If maincad.Radio平家建.Checked = True Then
                        maincad.Label性能屋根壁量１階.Text = "18.0"
                        maincad.Label性能積雪壁量１階.Text = ""
                        maincad.Label性能屋根壁量２階.Text = ""
                        maincad.Label性能積雪壁量２階.Text = ""
                    ElseIf maincad.Radio２階建.Checked = True Then
                        maincad.Label性能屋根壁量１階.Text = "45.0"
                        maincad.Label性能積雪壁量１階.Text = ""
                        maincad.Label性能屋根壁量２階.Text = "18.0"
                        maincad.Label性能積雪壁量２階.Text = ""
                    End If
                ElseIf maincad.Radio重い屋根建物.Checked = True Then
                    If maincad.Radio平家建.Checked = True Then
                        maincad.Label性能屋根壁量１階.Text = "25.0"
                        maincad.Label性能積雪壁量１階.Text = ""
                        maincad.Label性能屋根壁量２階.Text = ""
                        maincad.Label性能積雪壁量２階.Text = ""
                    ElseIf maincad.Radio２階建.Checked = True Then
                        maincad.Label性能屋根壁量１階.Text = "58.0"
                        maincad.Label性能積雪壁量１階.Text = ""
                        maincad.Label性能屋根壁量２階.Text = "25.0"
                        maincad.Label性能積雪壁量２階.Text = ""
                    End If
                ElseIf maincad.Radio性能軽い屋根.Checked = True Then
                    If maincad.Radio平家建.Checked = True Then
                        maincad.Label性能屋根壁量１階.Text = "18.0"
                        maincad.Label性能積雪壁量１階.Text = ""
                        maincad.Label性能屋根壁量２階.Text = ""
                        maincad.Label性能積雪壁量２階.Text = ""
                    ElseIf maincad.Radio２階建.Checked = True Then
                        maincad.Label性能屋根壁量１階.Text = "45.0"
                        maincad.Label性能積雪壁量１階.Text = ""
                        maincad.Label性能屋根壁量２階.Text = "18.0"
                        maincad.Label性能積雪壁量２階.Text = ""
                    End If
                ElseIf maincad.Radio性能重い屋根.Checked = True Then
                    If maincad.Radio平家建.Checked = True Then
                        maincad.Label性能屋根壁量１階.Text = "25.0"
                        maincad.Label性能積雪壁量１階.Text = ""
                        maincad.Label性能屋根壁量２階.Text = ""
                        maincad.Label性能積雪壁量２階.Text = ""
                    ElseIf maincad.Radio２階建.Checked = True Then
                        maincad.Label性能屋根壁量１階.Text = "58.0"
                        maincad.Label性能積雪壁量１階.Text = ""
                        maincad.Label性能屋根壁量２階.Text = "25.0"
                        maincad.Label性能積雪壁量２階.Text = ""
                    End If
                End If
            ElseIf WTaiSinTokyu = 3 Then
                If maincad.Radio軽い屋根建物.Checked = True Then
                    If maincad.Radio平家建.Checked = True Then
                        maincad.Label性能屋根壁量１階.Text = "22.0"
                        maincad.Label性能積雪壁量１階.Text = ""
                        maincad.Label性能屋根壁量２階.Text = ""
                        maincad.Label性能積雪壁量２階.Text = ""
                    ElseIf maincad.Radio２階建.Checked = True Then
                        maincad.Label性能屋根壁量１階.Text = "54.0"
                        maincad.Label性能積雪壁量１階.Text = ""
                        maincad.Label性能屋根壁量２階.Text = "22.0"
                        maincad.Label性能積雪壁量２階.Text = ""
                    End If
                ElseIf maincad.Radio重い屋根建物.Checked = True Then
                    If maincad.Radio平家建.Checked = True Then
                        maincad.Label性能屋根壁量１階.Text = "30.0"
                        maincad.Label性能積雪壁量１階.Text = ""
                        maincad.Label性能屋根壁量２階.Text = ""
                        maincad.Label性能積雪壁量２階.Text = ""
                    ElseIf maincad.Radio２階建.Checked = True Then
                        maincad.Label性能屋根壁量１階.Text = "69.0"
                        maincad.Label性能積雪壁量１階.Text = ""
                        maincad.Label性能屋根壁量２階.Text = "30.0"
                        maincad.Label性能積雪壁量２階.Text = ""
                    End If
                ElseIf maincad.Radio性能軽い屋根.Checked = True Then
                    If maincad.Radio平家建.Checked = True Then
                        maincad.Label性能屋根壁量１階.Text = "22.0"
                        maincad.Label性能積雪壁量１階.Text = ""
                        maincad.Label性能屋根壁量２階.Text = ""
                        maincad.Label性能積雪壁量２階.Text = ""
                    ElseIf maincad.Radio２階建.Checked = True Then
                        maincad.Label性能屋根壁量１階.Text = "54.0"
                        maincad.Label性能積雪壁量１階.Text = ""
                        maincad.Label性能屋根壁量２階.Text = "22.0"
                        maincad.Label性能積雪壁量２階.Text = ""
                    End If
                ElseIf maincad.Radio性能重い屋根.Checked = True Then
                    If maincad.Radio平家建.Checked = True Then
                        maincad.Label性能屋根壁量１階.Text = "30.0"
                        maincad.Label性能積雪壁量１階.Text = ""
                        maincad.Label性能屋根壁量２階.Text = ""
                        maincad.Label性能積雪壁量２階.Text = ""
                    ElseIf maincad.Radio２階建.Checked = True Then
                        maincad.Label性能屋根壁量１階.Text = "69.0"
                        maincad.Label性能積雪壁量１階.Text = ""
                        maincad.Label性能屋根壁量２階.Text = "30.0"
                        maincad.Label性能積雪壁量２階.Text = ""
                    End If
                End If
            End If
        ElseIf WTasetuTiku = 2 Then
            ' Under area 2, only the 性能 roof options are tested, and the 積雪 labels depend on the
            ' checked 積雪 depth. For example, grade 3 with depth 15, the heavy roof and two storeys
            ' gives 69.0 and 29.5 for 1階, and 30.0 and 28.5 for 2階. Grade 2 with depth 10 puts
            ' 16.0 on each filled 積雪 label.
            If WTaiSinTokyu = 2 Then
                If maincad.Radio積雪10.Checked = True Then
                    If maincad.Radio性能軽い屋根.Checked = True Then
                        If maincad.Radio平家建.Checked = True Then
                            maincad.Label性能屋根壁量１階.Text = "18.0"
                            maincad.Label性能積雪壁量１階.Text = "16.0"
                            maincad.Label性能屋根壁量２階.Text = ""
                            maincad.Label性能積雪壁量２階.Text = ""
                        ElseIf maincad.Radio２階建.Checked = True Then
                            maincad.Label性能屋根壁量１階.Text = "45.0"
                            maincad.Label性能積雪壁量１階.Text = "16.0"
                            maincad.Label性能屋根壁量２階.Text = "18.0"
                            maincad.Label性能積雪壁量２階.Text = "16.0"
                        End If
                    ElseIf maincad.Radio性能重い屋根.Checked = True Then
                        If maincad.Radio平家建.Checked = True Then
                            maincad.Label性能屋根壁量１階.Text = "25.0"
                            maincad.Label性能積雪壁量１階.Text = "16.0"
                            maincad.Label性能屋根壁量２階.Text = ""
                            maincad.Label性能積雪壁量２階.Text = ""
                        ElseIf maincad.Radio２階建.Checked = True Then
                            maincad.Label性能屋根壁量１階.Text = "58.0"
                            maincad.Label性能積雪壁量１階.Text = "16.0"
                            maincad.Label性能屋根壁量２階.Text = "25.0"
                            maincad.Label性能積雪壁量２階.Text = "16.0"
                        End If
                    End If
                ElseIf maincad.Radio積雪15.Checked = True Then
                    If maincad.Radio性能軽い屋根.Checked = True Then
                        If maincad.Radio平家建.Checked = True Then
                            maincad.Label性能屋根壁量１階.Text = "18.0"
                            maincad.Label性能積雪壁量１階.Text = "24.0"
                            maincad.Label性能屋根壁量２階.Text = ""
                            maincad.Label性能積雪壁量２階.Text = ""
                        ElseIf maincad.Radio２階建.Checked = True Then
                            maincad.Label性能屋根壁量１階.Text = "45.0"
                            maincad.Label性能積雪壁量１階.Text = "24.0"
                            maincad.Label性能屋根壁量２階.Text = "18.0"
                            maincad.Label性能積雪壁量２階.Text = "24.0"
                        End If
                    ElseIf maincad.Radio性能重い屋根.Checked = True Then
                        If maincad.Radio平家建.Checked = True Then
                            maincad.Label性能屋根壁量１階.Text = "25.0"
                            maincad.Label性能積雪壁量１階.Text = "24.0"
                            maincad.Label性能屋根壁量２階.Text = ""
                            maincad.Label性能積雪壁量２階.Text = ""
                        ElseIf maincad.Radio２階建.Checked = True Then
                            maincad.Label性能屋根壁量１階.Text = "58.0"
                            maincad.Label性能積雪壁量１階.Text = "24.0"
                            maincad.Label性能屋根壁量２階.Text = "25.0"
                            maincad.Label性能積雪壁量２階.Text = "24.0"
                        End If
                    End If
                ElseIf maincad.Radio積雪20.Checked = True Then
                    If maincad.Radio性能軽い屋根.Checked = True Then
                        If maincad.Radio平家建.Checked = True Then
                            maincad.Label性能屋根壁量１階.Text = "18.0"
                            maincad.Label性能積雪壁量１階.Text = "32.0"
                            maincad.Label性能屋根壁量２階.Text = ""
                            maincad.Label性能積雪壁量２階.Text = ""
                        ElseIf maincad.Radio２階建.Checked = True Then
                            maincad.Label性能屋根壁量１階.Text = "45.0"
                            maincad.Label性能積雪壁量１階.Text = "32.0"
                            maincad.Label性能屋根壁量２階.Text = "18.0"
                            maincad.Label性能積雪壁量２階.Text = "32.0"
                        End If
                    ElseIf maincad.Radio性能重い屋根.Checked = True Then
                        If maincad.Radio平家建.Checked = True Then
                            maincad.Label性能屋根壁量１階.Text = "25.0"
                            maincad.Label性能積雪壁量１階.Text = "32.0"
                            maincad.Label性能屋根壁量２階.Text = ""
                            maincad.Label性能積雪壁量２階.Text = ""
                        ElseIf maincad.Radio２階建.Checked = True Then
                            maincad.Label性能屋根壁量１階.Text = "58.0"
                            maincad.Label性能積雪壁量１階.Text = "32.0"
                            maincad.Label性能屋根壁量２階.Text = "25.0"
                            maincad.Label性能積雪壁量２階.Text = "32.0"
                        End If
                    End If
                End If
            ElseIf WTaiSinTokyu = 3 Then
                If maincad.Radio積雪10.Checked = True Then
                    If maincad.Radio性能軽い屋根.Checked = True Then
                        If maincad.Radio平家建.Checked = True Then
                            maincad.Label性能屋根壁量１階.Text = "22.0"
                            maincad.Label性能積雪壁量１階.Text = "19.0"
                            maincad.Label性能屋根壁量２階.Text = ""
                            maincad.Label性能積雪壁量２階.Text = ""
                        ElseIf maincad.Radio２階建.Checked = True Then
                            maincad.Label性能屋根壁量１階.Text = "54.0"
                            maincad.Label性能積雪壁量１階.Text = "20.0"
                            maincad.Label性能屋根壁量２階.Text = "22.0"
                            maincad.Label性能積雪壁量２階.Text = "19.0"
                        End If
                    ElseIf maincad.Radio性能重い屋根.Checked = True Then
                        If maincad.Radio平家建.Checked = True Then
                            maincad.Label性能屋根壁量１階.Text = "30.0"
                            maincad.Label性能積雪壁量１階.Text = "19.0"
                            maincad.Label性能屋根壁量２階.Text = ""
                            maincad.Label性能積雪壁量２階.Text = ""
                        ElseIf maincad.Radio２階建.Checked = True Then
                            maincad.Label性能屋根壁量１階.Text = "69.0"
                            maincad.Label性能積雪壁量１階.Text = "20.0"
                            maincad.Label性能屋根壁量２階.Text = "30.0"
                            maincad.Label性能積雪壁量２階.Text = "19.0"
                        End If
                    End If
                ElseIf maincad.Radio積雪15.Checked = True Then
                    If maincad.Radio性能軽い屋根.Checked = True Then
                        If maincad.Radio平家建.Checked = True Then
                            maincad.Label性能屋根壁量１階.Text = "22.0"
                            maincad.Label性能積雪壁量１階.Text = "28.5"
                            maincad.Label性能屋根壁量２階.Text = ""
                            maincad.Label性能積雪壁量２階.Text = ""
                        ElseIf maincad.Radio２階建.Checked = True Then
                            maincad.Label性能屋根壁量１階.Text = "54.0"
                            maincad.Label性能積雪壁量１階.Text = "29.5"
                            maincad.Label性能屋根壁量２階.Text = "22.0"
                            maincad.Label性能積雪壁量２階.Text = "28.5"
                        End If
                    ElseIf maincad.Radio性能重い屋根.Checked = True Then
                        If maincad.Radio平家建.Checked = True Then
                            maincad.Label性能屋根壁量１階.Text = "30.0"
                            maincad.Label性能積雪壁量１階.Text = "28.5"
                            maincad.Label性能屋根壁量２階.Text = ""
                            maincad.Label性能積雪壁量２階.Text = ""
                        ElseIf maincad.Radio２階建.Checked = True Then
                            maincad.Label性能屋根壁量１階.Text = "69.0"
                            maincad.Label性能積雪壁量１階.Text = "29.5"
                            maincad.Label性能屋根壁量２階.Text = "30.0"
                            maincad.Label性能積雪壁量２階.Text = "28.5"
                        End If
                    End If
                ElseIf maincad.Radio積雪20.Checked = True Then
                    If maincad.Radio性能軽い屋根.Checked = True Then
                        If maincad.Radio平家建.Checked = True Then
                            maincad.Label性能屋根壁量１階.Text = "22.0"
                            maincad.Label性能積雪壁量１階.Text = "38.0"
                            maincad.Label性能屋根壁量２階.Text = ""
                            maincad.Label性能積雪壁量２階.Text = ""
                        ElseIf maincad.Radio２階建.Checked = True Then
                            maincad.Label性能屋根壁量１階.Text = "54.0"
                            maincad.Label性能積雪壁量１階.Text = "39.0"
                            maincad.Label性能屋根壁量２階.Text = "22.0"
                            maincad.Label性能積雪壁量２階.Text = "38.0"
                        End If
                    ElseIf maincad.Radio性能重い屋根.Checked = True Then
                        If maincad.Radio平家建.Checked = True Then
                            maincad.Label性能屋根壁量１階.Text = "30.0"
                            maincad.Label性能積雪壁量１階.Text = "38.0"
                            maincad.Label性能屋根壁量２階.Text = ""
                            maincad.Label性能積雪壁量２階.Text = ""
                        ElseIf maincad.Radio２階建.Checked = True Then
                            maincad.Label性能屋根壁量１階.Text = "69.0"
                            maincad.Label性能積雪壁量１階.Text = "39.0"
                            maincad.Label性能屋根壁量２階.Text = "30.0"
                            maincad.Label性能積雪壁量２階.Text = "38.0"
                        End If
                    End If
                End If
            End If
        End If

' JUMP4 is reached either after the sync above or directly when WTaiSinTokyu is 1. WKijunHusoku is
' updated in both cases.
JUMP4:
        WKijunHusoku = Val(KankyoSettei(353))
        ' When WTaiHuTokyu is 1, the wind-speed options on maincad are left alone. Otherwise all
        ' nine are cleared and only the one equal to KijunHusoku is checked, so an unmatched speed
        ' leaves none checked. Colours are then reset and only the checked option is highlighted.
        If WTaiHuTokyu = 1 Then GoTo JUMP5
        maincad.Radio耐風基準30.Checked = False
        maincad.Radio耐風基準32.Checked = False
        maincad.Radio耐風基準34.Checked = False
        maincad.Radio耐風基準36.Checked = False
        maincad.Radio耐風基準38.Checked = False
        maincad.Radio耐風基準40.Checked = False
        maincad.Radio耐風基準42.Checked = False
        maincad.Radio耐風基準44.Checked = False
        maincad.Radio耐風基準46.Checked = False
        If KijunHusoku = 30 Then maincad.Radio耐風基準30.Checked = True
        If KijunHusoku = 32 Then maincad.Radio耐風基準32.Checked = True
        If KijunHusoku = 34 Then maincad.Radio耐風基準34.Checked = True
        If KijunHusoku = 36 Then maincad.Radio耐風基準36.Checked = True
        If KijunHusoku = 38 Then maincad.Radio耐風基準38.Checked = True
        If KijunHusoku = 40 Then maincad.Radio耐風基準40.Checked = True
        If KijunHusoku = 42 Then maincad.Radio耐風基準42.Checked = True
        If KijunHusoku = 44 Then maincad.Radio耐風基準44.Checked = True
        If KijunHusoku = 46 Then maincad.Radio耐風基準46.Checked = True
        maincad.Radio耐風基準30.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Radio耐風基準32.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Radio耐風基準34.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Radio耐風基準36.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Radio耐風基準38.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Radio耐風基準40.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Radio耐風基準42.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Radio耐風基準44.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Radio耐風基準46.BackColor = Color.FromKnownColor(KnownColor.Control)
        If maincad.Radio耐風基準30.Checked = True Then maincad.Radio耐風基準30.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If maincad.Radio耐風基準32.Checked = True Then maincad.Radio耐風基準32.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If maincad.Radio耐風基準34.Checked = True Then maincad.Radio耐風基準34.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If maincad.Radio耐風基準36.Checked = True Then maincad.Radio耐風基準36.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If maincad.Radio耐風基準38.Checked = True Then maincad.Radio耐風基準38.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If maincad.Radio耐風基準40.Checked = True Then maincad.Radio耐風基準40.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If maincad.Radio耐風基準42.Checked = True Then maincad.Radio耐風基準42.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If maincad.Radio耐風基準44.Checked = True Then maincad.Radio耐風基準44.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        If maincad.Radio耐風基準46.Checked = True Then maincad.Radio耐風基準46.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
JUMP5:
        ' Each maincad height box shows Val of its slot, so "2800" shows 2800, and text such as
        ' "2.8m" shows 2.8 with the trailing characters dropped.
        maincad.Text階高平家.Text = Val(KankyoSettei(310))
        maincad.Text階高１階.Text = Val(KankyoSettei(311))
        maincad.Text階高２階.Text = Val(KankyoSettei(312))
        maincad.Text横架平家.Text = Val(KankyoSettei(315))
        maincad.Text横架１階.Text = Val(KankyoSettei(316))
        maincad.Text横架２階.Text = Val(KankyoSettei(317))
        maincad.Text天井平家.Text = Val(KankyoSettei(320))
        maincad.Text天井１階.Text = Val(KankyoSettei(321))
        maincad.Text天井２階.Text = Val(KankyoSettei(322))
        maincad.Text掃出高.Text = Val(KankyoSettei(323))
        maincad.Text腰窓大.Text = Val(KankyoSettei(324))
        maincad.Text腰窓中.Text = Val(KankyoSettei(325))
        maincad.Text小窓高.Text = Val(KankyoSettei(326))

        ' Materials appear as stored and factors with one decimal, so a stored "2" shows "2.0".
        maincad.Text準１材質.Text = KankyoSettei(330)
        maincad.Text準１倍率.Text = Format(Val(KankyoSettei(331)), "0.0")
        maincad.Label準２材質.Text = KankyoSettei(332)
        maincad.Text準２倍率.Text = Format(Val(KankyoSettei(333)), "0.0")
        maincad.Text準３材質.Text = KankyoSettei(334)
        maincad.Text準３倍率.Text = Format(Val(KankyoSettei(335)), "0.0")
        maincad.Text準４材質.Text = KankyoSettei(336)
        maincad.Text準４倍率.Text = Format(Val(KankyoSettei(337)), "0.0")
        maincad.Text準５材質.Text = KankyoSettei(338)
        maincad.Text準５倍率.Text = Format(Val(KankyoSettei(339)), "0.0")

        ' A blank material clears the tooltip and disables the matching 準壁 option on maincad. A
        ' non-blank material only sets the tooltip to the material text.
        If MenZaiSeino(0, 0) = "" Then
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁1, "")
            maincad.RadioButton準壁1.Enabled = False
        Else
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁1, MenZaiSeino(0, 0))
        End If
        If MenZaiSeino(1, 0) = "" Then
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁2, "")
            maincad.RadioButton準壁2.Enabled = False
        Else
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁2, MenZaiSeino(1, 0))
        End If
        If MenZaiSeino(2, 0) = "" Then
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁3, "")
            maincad.RadioButton準壁3.Enabled = False
        Else
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁3, MenZaiSeino(2, 0))
        End If
        If MenZaiSeino(3, 0) = "" Then
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁4, "")
            maincad.RadioButton準壁4.Enabled = False
        Else
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁4, MenZaiSeino(3, 0))
        End If
        If MenZaiSeino(4, 0) = "" Then
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁5, "")
            maincad.RadioButton準壁5.Enabled = False
        Else
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁5, MenZaiSeino(4, 0))
        End If
        ' All five combination options are cleared first. Then the pair encoded in MenZaiSeino(5,
        ' 0) is checked and the tooltip shows the pair, so "23" checks 準６２ and 準６３. Any other code
        ' leaves all five unchecked.
        maincad.Radio準６１.Checked = False
        maincad.Radio準６２.Checked = False
        maincad.Radio準６３.Checked = False
        maincad.Radio準６４.Checked = False
        maincad.Radio準６５.Checked = False
        If MenZaiSeino(5, 0) = "13" Then
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁6, "①+③")
            maincad.Radio準６１.Checked = True
            maincad.Radio準６３.Checked = True
        ElseIf MenZaiSeino(5, 0) = "14" Then
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁6, "①+④")
            maincad.Radio準６１.Checked = True
            maincad.Radio準６４.Checked = True
        ElseIf MenZaiSeino(5, 0) = "15" Then
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁6, "①+⑤")
            maincad.Radio準６１.Checked = True
            maincad.Radio準６５.Checked = True
        ElseIf MenZaiSeino(5, 0) = "23" Then
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁6, "②+③")
            maincad.Radio準６２.Checked = True
            maincad.Radio準６３.Checked = True
        ElseIf MenZaiSeino(5, 0) = "24" Then
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁6, "②+④")
            maincad.Radio準６２.Checked = True
            maincad.Radio準６４.Checked = True
        ElseIf MenZaiSeino(5, 0) = "25" Then
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁6, "②+⑤")
            maincad.Radio準６２.Checked = True
            maincad.Radio準６５.Checked = True
        End If
        ' The highlight is driven by this dialog's own 準６ options, not by maincad's, and one
        ' option per group is highlighted. In a group with nothing checked, the colours stay as
        ' they were.
        If Radio準６１.Checked = True Then
            maincad.Radio準６１.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            maincad.Radio準６２.BackColor = Color.FromKnownColor(KnownColor.Control)
        ElseIf Radio準６２.Checked = True Then
            maincad.Radio準６１.BackColor = Color.FromKnownColor(KnownColor.Control)
            maincad.Radio準６２.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        End If
        If Radio準６３.Checked = True Then
            maincad.Radio準６３.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            maincad.Radio準６４.BackColor = Color.FromKnownColor(KnownColor.Control)
            maincad.Radio準６５.BackColor = Color.FromKnownColor(KnownColor.Control)
        ElseIf Radio準６４.Checked = True Then
            maincad.Radio準６３.BackColor = Color.FromKnownColor(KnownColor.Control)
            maincad.Radio準６４.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            maincad.Radio準６５.BackColor = Color.FromKnownColor(KnownColor.Control)
        ElseIf Radio準６５.Checked = True Then
            maincad.Radio準６３.BackColor = Color.FromKnownColor(KnownColor.Control)
            maincad.Radio準６４.BackColor = Color.FromKnownColor(KnownColor.Control)
            maincad.Radio準６５.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        End If


' JUMP1 is reached either normally or when the performance items were declined. From here on, the
' settings file is always rewritten.
JUMP1:

        '「壁環境設定.dat」ファイルを作成
        Dim fn6 As Integer
        ' The file path is KihonFolder plus "壁環境設定.dat". Dir returns an empty string when no such
        ' file exists, so a delete is attempted only for a file that is present.
        Dim KankyoSetteiMei As String = ""
        Dim FALLNAME As String
        FALLNAME = ""
        FALLNAME = KihonFolder & "\" & "壁環境設定.dat"
        KankyoSetteiMei = Dir(FALLNAME, FileAttribute.Normal)  'ファイルの有無確認
        If KankyoSetteiMei <> "" Then '　ファイル名が有る時、ファイルを削除する。
            ' Both branches delete the same path; which one runs depends only on HozonHenkoChk2.
            If HozonHenkoChk2 = True Then
                IO.File.Delete(FALLNAME)
            Else
                Kill(FALLNAME)
            End If

        End If
        ' With the old file gone, no bytes from a longer earlier file survive, since Binary mode
        ' writes from the start without truncating. FreeFile supplies an unused file number, and
        ' the entire KankyoSettei array is written with FilePut, including slots this handler
        ' never touched.
        fn6 = FreeFile()
        FileOpen(fn6, FALLNAME, OpenMode.Binary, OpenAccess.Write)
        FilePut(fn6, KankyoSettei)
        FileClose(fn6)

        ' When PTypeChk is 1, the AUTO open menu item is hidden and no auto-save notice is shown.
        If PTypeChk = 1 Then
            maincad.AUTO開くToolStripMenuItem.Visible = False
        Else
            ' The notice appears only when auto-save is checked and JidoHozonHenChk is False. It
            ' reports the truncated interval JidoHozonTime.
            If JidoHozonHenChk = False And Check自動保存.Checked = True Then
                MessageBox.Show(JidoHozonTime & " 分毎に、ＤＡＴＡを自動保存します。" & vbCr & _
                                "" & vbCr & _
                                "場所：デフォルトフォルダ：ライブラリ＞ドキュメント＞壁Check5" & vbCr & _
                                "名前：AUTOSAVE.kkbn", "自動保存", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            'AUTO開く表示
            If Check自動保存.Checked = True Then   '自動保存する時
                ' The AUTO open menu item is shown only if auto-save is on and AUTOSAVE.kkbn
                ' already exists in KihonFolder.
                FALLNAME = KihonFolder & "\" & "AUTOSAVE.kkbn"
                KankyoSetteiMei = Dir(FALLNAME, FileAttribute.Normal)  'ファイルの有無確認
                If KankyoSetteiMei = "" Then '　ファイル名が無し
                    maincad.AUTO開くToolStripMenuItem.Visible = False
                Else '　ファイル名が有る時
                    maincad.AUTO開くToolStripMenuItem.Visible = True
                End If
            Else
                maincad.AUTO開くToolStripMenuItem.Visible = False
            End If

        End If

        ' Closing happens only on this path. A No answer to the first prompt returns without
        ' closing the dialog.
        Me.Close()

    End Sub

End Class
