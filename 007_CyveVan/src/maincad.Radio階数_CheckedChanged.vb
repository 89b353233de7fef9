' Reconfigures the main form whenever the one-, two- or three-storey radio button changes. It
' first recalculates the required-wall-length coefficients in JisinBairitu from the snow factor
' SaisinSekisetu. It then resets the per-floor controls to a one-floor baseline, and each storey
' branch re-shows, relabels, enables and sets the tooltips for the floors that apply. The branch
' also sets WKaidate and Kaidate to 0, 1 or 2 and resizes the building-weight panel. Only after
' that does it call JisinBairituHyoji and the seismic and wind grade routines, so they see the new
' storey index and coefficients.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Wired to all three radios, so a switch raises it twice: once for the radio being cleared and
    ''' once for the one being checked. Every run rebuilds the layout from the current Checked
    ''' states, so the second run ends in the same state as the first.
    ''' </summary>
    Private Sub Radio階数_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radio平家建.CheckedChanged, Radio２階建.CheckedChanged, Radio３階建.CheckedChanged

        ' Set on every storey change, whichever radio raised the event.
        GaiyoSetteiCHK = True

        ' Both grade groups are enabled here so that leaving the three-storey layout, which
        ' disables them, restores them.
        Group耐震等級.Enabled = True
        Group耐風等級.Enabled = True

        ' Default is disabled and unchecked; only the two-storey branch can re-enable this box.
        Check小屋裏利用.Enabled = False
        Check小屋裏利用.Checked = False


        ' When NiigataHekiryoChk is 0 the coefficients come from a linear formula in
        ' SaisinSekisetu. Adding 0.5 before Fix rounds halves up for these positive values. For
        ' example, a factor of 1.25 gives Fix(43 + 3.5 + 0.5) = 47 for seismic and Fix(33 + 4.5 +
        ' 0.5) = 38 for wind.
        If NiigataHekiryoChk = 0 Then
            '耐力壁必要長（量）　耐震　W表示に使用
            JisinBairitu(2, 3) = Fix(43 + 0 + 14 * (SaisinSekisetu - 1) + 0.5)   '耐力壁必要長（量）　Ｗ方向　軸方向補正なし（５％）無筋 ver3.1.2

            '耐力壁必要長（量）　耐風
            JisinBairitu(2, 4) = Fix(33 + 0 + 18 * (SaisinSekisetu - 1) + 0.5)
        Else
            ' Otherwise a fixed table is used, matched only on the exact factors 1, 1.5, 2, 2.5
            ' and 3. Any other factor leaves both JisinBairitu entries at their previous values.
            If SaisinSekisetu = 1 Then
                JisinBairitu(2, 3) = 48
                JisinBairitu(2, 4) = 32
            ElseIf SaisinSekisetu = 1.5 Then
                JisinBairitu(2, 3) = 53
                JisinBairitu(2, 4) = 38
            ElseIf SaisinSekisetu = 2 Then
                JisinBairitu(2, 3) = 59
                JisinBairitu(2, 4) = 44
            ElseIf SaisinSekisetu = 2.5 Then
                JisinBairitu(2, 3) = 64
                JisinBairitu(2, 4) = 49
            ElseIf SaisinSekisetu = 3 Then
                JisinBairitu(2, 3) = 69
                JisinBairitu(2, 4) = 55
            End If
        End If


        ' Runs after the coefficients are updated and before the storey-specific layout changes
        ' below.
        KaniMitukeMensekiSantei()

        ' Baseline: the weight groups of the upper floors are hidden here, and each branch shows
        ' only the ones its storey count uses.
        Groupバルコニー重量1.Visible = False

        Group屋根重量2.Visible = False
        Group外壁重量2.Visible = False
        Group内壁重量2.Visible = False
        Group床重量2.Visible = False
        Groupバルコニー重量2.Visible = False

        Group屋根重量3.Visible = False
        Group外壁重量3.Visible = False
        Group内壁重量3.Visible = False
        Group床重量3.Visible = False

        ' Results are cleared so that figures from the previous storey count are not left on
        ' screen.
        Text地耐力重量0.Text = ""
        Text地耐力重量1.Text = ""
        Text地耐力重量2.Text = ""
        Text地耐力重量3.Text = ""
        Text地耐力床面1.Text = ""
        Text地耐力床面2.Text = ""
        Text地耐力床面3.Text = ""
        Text地耐力平家.Text = ""
        Text地耐力その他.Text = ""
        Text地耐力重量計.Text = ""


        Text布地耐力平家均.Text = ""
        Text布地耐力平家重.Text = ""
        Text布地耐力平家長.Text = ""
        Text布必要地耐力平家.Text = ""

        Text布地耐力その他均.Text = ""
        Text布地耐力その他重.Text = ""
        Text布地耐力その他長.Text = ""
        Text布必要地耐力その他.Text = ""

        ' The "other part" strip-foundation fields start disabled; the two- and three-storey
        ' branches enable them only when Check布基礎概算 is checked.
        Text布地耐力その他均.Enabled = False
        Text布地耐力その他重.Enabled = False
        Text布地耐力その他長.Enabled = False
        Text布必要地耐力その他.Enabled = False

        ' The integer 0 is assigned to Text and converted to the string "0". These two fields are
        ' enabled again only for two and three storeys.
        Text布基礎２階長.Text = 0
        Text布基礎２階重.Text = 0
        Text布基礎２階長.Enabled = False
        Text布基礎２階重.Enabled = False

        ' One-storey layout. The selected storey radio is marked with the light cyan colour (192,
        ' 255, 255) and the others get the default control colour.
        If Radio平家建.Checked = True Then

            Radio平家建.BackColor = Color.FromArgb(192, 255, 255)
            Radio２階建.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio３階建.BackColor = Color.FromKnownColor(KnownColor.Control)

            ' Repeats the baseline reset so that the attic-use box stays off for one storey.
            Check小屋裏利用.Enabled = False
            Check小屋裏利用.Checked = False

            ' Only the first-floor toolbar stays usable.
            ToolStrip１階.Enabled = True
            ToolStrip２階.Enabled = False
            ToolStrip３階.Enabled = False

            ' All floor-2 and floor-3 drawing shapes, labels and input boxes are hidden, and the
            ' 筋かい面 inputs for those floors are also emptied.
            Label地壁係２階.Visible = False
            Label地震２階.Visible = False
            Label地壁係３階.Visible = False
            Label地震３階.Visible = False

            Rectangle30.Visible = False
            Rectangle31.Visible = False

            Line301.Visible = False
            Line302.Visible = False
            Line303.Visible = False
            Line304.Visible = False
            Line305.Visible = False
            Line306.Visible = False
            Line307.Visible = False
            Line308.Visible = False
            Line309.Visible = False
            Line310.Visible = False
            Line311.Visible = False
            Line312.Visible = False
            Line313.Visible = False

            Text301.Visible = False
            Text302.Visible = False
            Text303.Visible = False
            Text300.Visible = False

            Label301.Visible = False
            Label302.Visible = False
            Label303.Visible = False

            Rectangle20.Visible = False
            Rectangle21.Visible = False

            Line201.Visible = False
            Line202.Visible = False
            Line203.Visible = False
            Line204.Visible = False
            Line205.Visible = False
            Line206.Visible = False
            Line207.Visible = False
            Line208.Visible = False
            Line209.Visible = False
            Line210.Visible = False
            Line211.Visible = False
            Line212.Visible = False
            Line213.Visible = False

            Text201.Visible = False
            Text202.Visible = False
            Text203.Visible = False
            Text200.Visible = False

            Label201.Visible = False
            Label202.Visible = False
            Label203.Visible = False

            Label簡易３階Ｘ.Visible = False
            Label簡易３階Ｘ面積.Visible = False
            Label簡易２階Ｘ.Visible = False
            Label簡易２階Ｘ面積.Visible = False
            Label簡易３階Ｙ.Visible = False
            Label簡易３階Ｙ面積.Visible = False
            Label簡易２階Ｙ.Visible = False
            Label簡易２階Ｙ面積.Visible = False

            Label筋かい面Ｘ３.Visible = False
            Text筋かい面Ｘ３.Visible = False
            Label筋かい面Ｘ２.Visible = False
            Text筋かい面Ｘ２.Visible = False

            Text筋かい面Ｘ３.Text = ""
            Text筋かい面Ｘ２.Text = ""

            Label筋かい面Ｙ３.Visible = False
            Text筋かい面Ｙ３.Visible = False
            Label筋かい面Ｙ２.Visible = False
            Text筋かい面Ｙ２.Visible = False

            Text筋かい面Ｙ３.Text = ""
            Text筋かい面Ｙ２.Text = ""

            Label性能耐震２階.Visible = False
            Label性能屋根壁量２階.Visible = False
            Label性能積雪壁量２階.Visible = False

            ' WKaidate and Kaidate hold a zero-based storey index: 0 for one storey, 1 for two, 2
            ' for three.
            WKaidate = 0
            Kaidate = 0

            ' WTasetuTiku chooses the wall-quantity routine: 1 calls the basic one and 2 calls the
            ' multi-snow one. Any other value calls neither, and the three-storey branch calls
            ' neither at all.
            If WTasetuTiku = 1 Then
                性能耐震基本壁量()
            End If

            If WTasetuTiku = 2 Then
                性能耐震多雪壁量()
            End If

            ' Format with "0.000" always shows three decimals; for example, 1.2 is shown as
            ' "1.200". The floors above 1 are blanked and disabled.
            Text地耐力階高１階.Text = Format(ChitairyokuKankyo(1), "0.000")
            Text地耐力階高２階.Text = ""
            Text地耐力階高３階.Text = ""

            Text地耐力階高２階.Enabled = False
            Text地耐力階高３階.Enabled = False

            ' With one storey, the first weight group set describes floor 1.
            Group外壁重量1.Text = "１階外壁重量"
            Group内壁重量1.Text = "１階内壁重量"
            Group床重量1.Text = "１階床重量"

            ' Panel height and group positions are fixed per storey count: 896 and 388 here, 1416
            ' and 911 for two storeys, 1931 and 1434 for three. In all three layouts the next two
            ' groups sit 140 and 141 below the one before.
            Panel詳細建物重量.Height = 896

            Groupベタ基礎.Top = 388
            Group布基礎重量.Top = 528
            Groupベタ基礎概算必要地耐力.Top = 669

            ' Only the floor-1 and one-storey bearing fields take input here.
            Text地耐力重量0.Enabled = True
            Text地耐力重量1.Enabled = True
            Text地耐力重量2.Enabled = False
            Text地耐力重量3.Enabled = False
            Text地耐力床面1.Enabled = True
            Text地耐力床面2.Enabled = False
            Text地耐力床面3.Enabled = False
            Text地耐力平家.Enabled = True
            Text地耐力その他.Enabled = False

            ' The floor-1 weight tooltip leaves out the floor weight when Check布基礎概算 is checked
            ' and includes it otherwise. The two- and three-storey branches apply the same rule.
            If Check布基礎概算.Checked = True Then
                ToolTip1.SetToolTip(Text地耐力重量1, "Ｒ階屋根重量＋１階外壁重量＋１階内壁重量")
            Else
                ToolTip1.SetToolTip(Text地耐力重量1, "Ｒ階屋根重量＋１階外壁重量＋１階内壁重量＋１階床重量")
            End If

            ' Empty tooltips remove the formulas left by a previous multi-storey layout.
            ToolTip1.SetToolTip(Text地耐力重量2, "")
            ToolTip1.SetToolTip(Text地耐力重量3, "")
            ToolTip1.SetToolTip(Text地耐力平家, "平家部地耐力＝（１階重量＋基礎重量）／１階床面積")
            ToolTip1.SetToolTip(Text地耐力その他, "")

            ToolTip1.SetToolTip(Text布地耐力平家均, "１階重量／１階床面積")
            ToolTip1.SetToolTip(Text布地耐力その他均, "")
            ToolTip1.SetToolTip(Text布地耐力平家重, "１階重量＋平家部基礎重量")
            ToolTip1.SetToolTip(Text布地耐力その他重, "")
            ToolTip1.SetToolTip(Text布地耐力平家長, "平家部基礎長")
            ToolTip1.SetToolTip(Text布地耐力その他長, "")
            ToolTip1.SetToolTip(Text布必要地耐力平家, "重量／平家部基礎長")
            ToolTip1.SetToolTip(Text布必要地耐力その他, "")

            ' Nothing in this handler re-enables Groupベタ基礎概算 once it has been disabled.
            If Check布基礎概算.Checked = True Then
                Groupベタ基礎概算.Enabled = False
            End If

        ElseIf Radio２階建.Checked = True Then

            ' Two-storey layout.
            Radio平家建.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio２階建.BackColor = Color.FromArgb(192, 255, 255)
            Radio３階建.BackColor = Color.FromKnownColor(KnownColor.Control)

            ' Floors 1 and 2 are editable and floor 3 is not.
            ToolStrip１階.Enabled = True
            ToolStrip２階.Enabled = True
            ToolStrip３階.Enabled = False
            ' Attic use is offered only when 枠組壁工法 is checked and, in addition, WYaneSyurui is
            ' below 2 or NiigataHekiryoChk is 0. For example, WYaneSyurui 3 with NiigataHekiryoChk
            ' 1 turns it off and clears it.
            If (WYaneSyurui < 2 Or NiigataHekiryoChk = 0) And Check枠組壁工法.Checked = True Then
                Check小屋裏利用.Enabled = True
            Else
                Check小屋裏利用.Enabled = False
                Check小屋裏利用.Checked = False
            End If

            ' Floor-2 drawing elements are shown and floor-3 elements stay hidden.
            Label地壁係２階.Visible = True
            Label地震２階.Visible = True
            Label地壁係３階.Visible = False
            Label地震３階.Visible = False

            Rectangle30.Visible = False
            Rectangle31.Visible = False

            Line301.Visible = False
            Line302.Visible = False
            Line303.Visible = False
            Line304.Visible = False
            Line305.Visible = False
            Line306.Visible = False
            Line307.Visible = False
            Line308.Visible = False
            Line309.Visible = False
            Line310.Visible = False
            Line311.Visible = False
            Line312.Visible = False
            Line313.Visible = False

            Text301.Visible = False
            Text302.Visible = False
            Text303.Visible = False
            Text300.Visible = False

            Label301.Visible = False
            Label302.Visible = False
            Label303.Visible = False

            Rectangle20.Visible = True
            Rectangle21.Visible = True

            Line201.Visible = True
            Line202.Visible = True
            Line203.Visible = True
            Line204.Visible = True
            Line205.Visible = True
            Line206.Visible = True
            Line207.Visible = True
            Line208.Visible = True
            Line209.Visible = True
            Line210.Visible = True
            Line211.Visible = True
            Line212.Visible = True
            Line213.Visible = True

            Text201.Visible = True
            Text202.Visible = True
            Text203.Visible = True
            Text200.Visible = True

            Label201.Visible = True
            Label202.Visible = True
            Label203.Visible = True

            Label簡易３階Ｘ.Visible = False
            Label簡易３階Ｘ面積.Visible = False
            Label簡易２階Ｘ.Visible = True
            Label簡易２階Ｘ面積.Visible = True
            Label簡易３階Ｙ.Visible = False
            Label簡易３階Ｙ面積.Visible = False
            Label簡易２階Ｙ.Visible = True
            Label簡易２階Ｙ面積.Visible = True

            Label筋かい面Ｘ３.Visible = False
            Text筋かい面Ｘ３.Visible = False
            Label筋かい面Ｘ２.Visible = True
            Text筋かい面Ｘ２.Visible = True

            Label筋かい面Ｙ３.Visible = False
            Text筋かい面Ｙ３.Visible = False
            Label筋かい面Ｙ２.Visible = True
            Text筋かい面Ｙ２.Visible = True

            Label性能耐震２階.Visible = True
            Label性能屋根壁量２階.Visible = True
            Label性能積雪壁量２階.Visible = True

            ' A storey index of 1 marks the two-storey layout.
            WKaidate = 1
            Kaidate = 1

            ' Same wall-quantity routine choice as in the one-storey branch.
            If WTasetuTiku = 1 Then
                性能耐震基本壁量()
            End If

            If WTasetuTiku = 2 Then
                性能耐震多雪壁量()
            End If

            ' Heights for floors 1 and 2 are shown and made editable; floor 3 stays blank.
            Text地耐力階高１階.Text = Format(ChitairyokuKankyo(1), "0.000")
            Text地耐力階高２階.Text = Format(ChitairyokuKankyo(2), "0.000")
            Text地耐力階高３階.Text = ""
            Text地耐力階高２階.Enabled = True
            Text地耐力階高３階.Enabled = False

            ' Group床重量1 is never hidden in this handler; only its caption changes with the storey
            ' count.
            Group床重量1.Visible = True
            Groupバルコニー重量1.Visible = True

            Group屋根重量2.Visible = True
            Group外壁重量2.Visible = True
            Group内壁重量2.Visible = True
            Group床重量2.Visible = True

            ' The weight groups are numbered from the top floor down: set 1 is the highest floor
            ' and set 2 is floor 1. Captions are reassigned on every switch because the same boxes
            ' stand for different floors.
            Group外壁重量1.Text = "２階外壁重量"
            Group内壁重量1.Text = "２階内壁重量"
            Group床重量1.Text = "２階床重量"
            Groupバルコニー重量1.Text = "２階バルコニー重量"

            Group屋根重量2.Text = "１階屋根重量"
            Group外壁重量2.Text = "１階外壁重量"
            Group内壁重量2.Text = "１階内壁重量"
            Group床重量2.Text = "１階床重量"

            ' Taller panel, with the foundation groups moved down below the second weight set.
            Panel詳細建物重量.Height = 1416
            Groupベタ基礎.Top = 911
            Group布基礎重量.Top = 1051
            Groupベタ基礎概算必要地耐力.Top = 1192
            ' Floor-3 bearing fields stay disabled; the two-storey ("その他") field is opened.
            Text地耐力重量0.Enabled = True
            Text地耐力重量1.Enabled = True
            Text地耐力重量2.Enabled = True
            Text地耐力重量3.Enabled = False
            Text地耐力床面1.Enabled = True
            Text地耐力床面2.Enabled = True
            Text地耐力床面3.Enabled = False
            Text地耐力平家.Enabled = True
            Text地耐力その他.Enabled = True

            Text布基礎２階長.Enabled = True
            Text布基礎２階重.Enabled = True

            ' Tooltips show how each bearing value is composed. The "other part" values add the
            ' floor-2 weight over the floor-2 area to the one-storey figure.
            If Check布基礎概算.Checked = True Then
                ToolTip1.SetToolTip(Text地耐力重量1, "Ｒ階屋根重量＋１階屋根重量＋２階バルコニ－重量" & vbCrLf &
                                                     "＋１階外壁重量＋１階内壁重量")
            Else
                ToolTip1.SetToolTip(Text地耐力重量1, "Ｒ階屋根重量＋１階屋根重量＋２階バルコニ－重量" & vbCrLf &
                                                     "＋１階外壁重量＋１階内壁重量＋１階床重量")
            End If
            ToolTip1.SetToolTip(Text地耐力重量2, "２階外壁重量＋２階内壁重量＋２階床重量")
            ToolTip1.SetToolTip(Text地耐力重量3, "")
            ToolTip1.SetToolTip(Text地耐力平家, "平家部地耐力＝（１階重量＋基礎重量）／１階床面積")
            ToolTip1.SetToolTip(Text地耐力その他, "その他部地耐力＝平家部地耐力＋２階重量／２階床面積")

            ToolTip1.SetToolTip(Text布地耐力平家均, "１階重量／１階床面積")
            ToolTip1.SetToolTip(Text布地耐力その他均, "平家部平均重量＋２階重量／２階床面積")
            ToolTip1.SetToolTip(Text布地耐力平家重, "１階重量＋平家部基礎重量")
            ToolTip1.SetToolTip(Text布地耐力その他重, "平家部平均重量×（１階床面積－２階床面積）" & vbCrLf &
                                                       "＋２階重量＋２階建部基礎重量")
            ToolTip1.SetToolTip(Text布地耐力平家長, "平家部基礎長")
            ToolTip1.SetToolTip(Text布地耐力その他長, "２階建部基礎長")
            ToolTip1.SetToolTip(Text布必要地耐力平家, "重量／平家部基礎長")
            ToolTip1.SetToolTip(Text布必要地耐力その他, "重量／２階建部基礎長")

            ' When Check布基礎概算 is checked, the two-storey strip-foundation fields are enabled and
            ' the mat-foundation estimate group is disabled.
            If Check布基礎概算.Checked = True Then
                Text布地耐力その他均.Enabled = True
                Text布地耐力その他重.Enabled = True
                Text布地耐力その他長.Enabled = True

                Text布必要地耐力その他.Enabled = True

                Groupベタ基礎概算.Enabled = False
            End If

        ElseIf Radio３階建.Checked = True Then

            ' Three-storey layout.
            Radio平家建.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio２階建.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio３階建.BackColor = Color.FromArgb(192, 255, 255)

            ToolStrip１階.Enabled = True
            ToolStrip２階.Enabled = True
            ToolStrip３階.Enabled = True
            ' Attic use is never allowed with three storeys.
            Check小屋裏利用.Enabled = False
            Check小屋裏利用.Checked = False

            Label地壁係２階.Visible = True
            Label地震２階.Visible = True
            Label地壁係３階.Visible = True
            Label地震３階.Visible = True

            ' Drawing elements for both floor 2 and floor 3 are shown.
            Rectangle30.Visible = True
            Rectangle31.Visible = True

            Line301.Visible = True
            Line302.Visible = True
            Line303.Visible = True
            Line304.Visible = True
            Line305.Visible = True
            Line306.Visible = True
            Line307.Visible = True
            Line308.Visible = True
            Line309.Visible = True
            Line310.Visible = True
            Line311.Visible = True
            Line312.Visible = True
            Line313.Visible = True

            Text301.Visible = True
            Text302.Visible = True
            Text303.Visible = True
            Text300.Visible = True

            Label301.Visible = True
            Label302.Visible = True
            Label303.Visible = True

            Rectangle20.Visible = True
            Rectangle21.Visible = True

            Line201.Visible = True
            Line202.Visible = True
            Line203.Visible = True
            Line204.Visible = True
            Line205.Visible = True
            Line206.Visible = True
            Line207.Visible = True
            Line208.Visible = True
            Line209.Visible = True
            Line210.Visible = True
            Line211.Visible = True
            Line212.Visible = True
            Line213.Visible = True

            Text201.Visible = True
            Text202.Visible = True
            Text203.Visible = True
            Text200.Visible = True

            Label201.Visible = True
            Label202.Visible = True
            Label203.Visible = True

            Label簡易３階Ｘ.Visible = True
            Label簡易３階Ｘ面積.Visible = True
            Label簡易２階Ｘ.Visible = True
            Label簡易２階Ｘ面積.Visible = True
            Label簡易３階Ｙ.Visible = True
            Label簡易３階Ｙ面積.Visible = True
            Label簡易２階Ｙ.Visible = True
            Label簡易２階Ｙ面積.Visible = True

            Label筋かい面Ｘ３.Visible = True
            Text筋かい面Ｘ３.Visible = True
            Label筋かい面Ｘ２.Visible = True
            Text筋かい面Ｘ２.Visible = True

            Label筋かい面Ｙ３.Visible = True
            Text筋かい面Ｙ３.Visible = True
            Label筋かい面Ｙ２.Visible = True
            Text筋かい面Ｙ２.Visible = True

            ' For three storeys the seismic and wind grades are fixed to grade 1 and their groups
            ' are disabled. Group準耐力壁等 and Group特殊床倍率 are hidden, and this handler does not show
            ' them again in the other branches.
            Group耐震等級.Enabled = False
            Group耐風等級.Enabled = False
            Group準耐力壁等.Visible = False
            Group特殊床倍率.Visible = False

            Radio耐震等級１.Checked = True
            Radio耐震等級１.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風等級１.Checked = True
            Radio耐風等級１.BackColor = Color.FromKnownColor(KnownColor.Control)

            ' The floor-2 performance labels are shown for three storeys as well.
            Label性能耐震２階.Visible = True
            Label性能屋根壁量２階.Visible = True
            Label性能積雪壁量２階.Visible = True

            ' A storey index of 2 marks the three-storey layout. No wall-quantity routine is
            ' called in this branch.
            WKaidate = 2
            Kaidate = 2

            ' Heights for all three floors are shown and editable.
            Text地耐力階高１階.Text = Format(ChitairyokuKankyo(1), "0.000")
            Text地耐力階高２階.Text = Format(ChitairyokuKankyo(2), "0.000")
            Text地耐力階高３階.Text = Format(ChitairyokuKankyo(3), "0.000")
            Text地耐力階高２階.Enabled = True
            Text地耐力階高３階.Enabled = True

            ' All three weight sets are shown: set 1 is floor 3, set 2 is floor 2 and set 3 is
            ' floor 1.
            Group床重量1.Visible = True
            Groupバルコニー重量1.Visible = True

            Group屋根重量2.Visible = True
            Group外壁重量2.Visible = True
            Group内壁重量2.Visible = True
            Group床重量2.Visible = True
            Groupバルコニー重量2.Visible = True

            Group屋根重量3.Visible = True
            Group外壁重量3.Visible = True
            Group内壁重量3.Visible = True
            Group床重量3.Visible = True


            Group外壁重量1.Text = "３階外壁重量"
            Group内壁重量1.Text = "３階内壁重量"
            Group床重量1.Text = "３階床重量"
            Groupバルコニー重量1.Text = "３階バルコニー重量"

            Group屋根重量2.Text = "２階屋根重量"
            Group外壁重量2.Text = "２階外壁重量"
            Group内壁重量2.Text = "２階内壁重量"
            Group床重量2.Text = "２階床重量"
            Groupバルコニー重量2.Text = "２階バルコニー重量"

            Group屋根重量3.Text = "１階屋根重量"
            Group外壁重量3.Text = "１階外壁重量"
            Group内壁重量3.Text = "１階内壁重量"
            Group床重量3.Text = "１階床重量"

            ' Tallest panel, so the foundation groups sit below the third weight set.
            Panel詳細建物重量.Height = 1931
            Groupベタ基礎.Top = 1434
            Group布基礎重量.Top = 1574
            Groupベタ基礎概算必要地耐力.Top = 1715
            Text地耐力重量0.Enabled = True
            Text地耐力重量1.Enabled = True
            Text地耐力重量2.Enabled = True
            Text地耐力重量3.Enabled = True
            Text地耐力床面1.Enabled = True
            Text地耐力床面2.Enabled = True
            Text地耐力床面3.Enabled = True
            Text地耐力平家.Enabled = True
            Text地耐力その他.Enabled = True

            Text布基礎２階長.Enabled = True
            Text布基礎２階重.Enabled = True

            ' The floor-2 weight now includes the floor-3 balcony. The "other part" formulas add
            ' the floor-3 weight per floor-3 area.
            If Check布基礎概算.Checked = True Then
                ToolTip1.SetToolTip(Text地耐力重量1, "Ｒ階屋根重量＋１階屋根重量＋２階バルコニ－重量" & vbCrLf &
                                                     "＋１階外壁重量＋１階内壁重量")
            Else
                ToolTip1.SetToolTip(Text地耐力重量1, "Ｒ階屋根重量＋１階屋根重量＋２階バルコニ－重量" & vbCrLf &
                                                     "＋１階外壁重量＋１階内壁重量＋１階床重量")
            End If
            ToolTip1.SetToolTip(Text地耐力重量2, "２階外壁重量＋２階内壁重量＋２階床重量＋３階バルコニ－重量")
            ToolTip1.SetToolTip(Text地耐力重量3, "３階外壁重量＋３階内壁重量＋３階床重量")
            ToolTip1.SetToolTip(Text地耐力平家, "平家部地耐力＝（１階重量＋基礎重量）／１階床面積")
            ToolTip1.SetToolTip(Text地耐力その他, "その他部地耐力＝平家部地耐力＋２階重量／２階床面積＋３階重量／３階床面積")

            ToolTip1.SetToolTip(Text布地耐力平家均, "１階重量／１階床面積")
            ToolTip1.SetToolTip(Text布地耐力その他均, "平家部平均重量＋２階重量＋３階重量／２階床面積")
            ToolTip1.SetToolTip(Text布地耐力平家重, "１階重量＋平家部基礎重量")
            ToolTip1.SetToolTip(Text布地耐力その他重, "平家部平均重量×（１階床面積－２階床面積）" & vbCrLf &
                                                       "＋２階重量＋３階重量＋２階建部基礎重量")
            ToolTip1.SetToolTip(Text布地耐力平家長, "平家部基礎長")
            ToolTip1.SetToolTip(Text布地耐力その他長, "２階建部基礎長")
            ToolTip1.SetToolTip(Text布必要地耐力平家, "重量／平家部基礎長")
            ToolTip1.SetToolTip(Text布必要地耐力その他, "重量／２階建部基礎長")

            ' Same strip-foundation enabling rule as in the two-storey branch.
            If Check布基礎概算.Checked = True Then
                Text布地耐力その他均.Enabled = True
                Text布地耐力その他重.Enabled = True
                Text布地耐力その他長.Enabled = True

                Text布必要地耐力その他.Enabled = True

                Groupベタ基礎概算.Enabled = False
            End If

        End If

        ' Called after the branch has set the storey index and the coefficients, so the display
        ' reflects both.
        JisinBairituHyoji()


        ' With three storeys the grade radios are forced to grade 1, locked, and drawn in the
        ' default colour, and only the grade-1 routines run.
        If Radio３階建.Checked = True Then
            Radio耐震等級１.Checked = True
            Radio耐風等級１.Checked = True

            Radio耐震等級１.Enabled = False
            Radio耐震等級２.Enabled = False
            Radio耐震等級３.Enabled = False
            Radio耐風等級１.Enabled = False
            Radio耐風等級２.Enabled = False

            性能表示耐震等級１()
            性能表示耐風等級１()

            Radio耐震等級１.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐震等級２.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐震等級３.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風等級１.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風等級２.BackColor = Color.FromKnownColor(KnownColor.Control)

        Else
            ' Otherwise the grade radios are unlocked and the checked one is given the highlight
            ' colour. This handler does not reset the colour of the unchecked ones.
            Radio耐震等級１.Enabled = True
            Radio耐震等級２.Enabled = True
            Radio耐震等級３.Enabled = True
            Radio耐風等級１.Enabled = True
            Radio耐風等級２.Enabled = True

            If Radio耐震等級１.Checked = True Then
                Radio耐震等級１.BackColor = Color.FromArgb(192, 255, 255)
            End If

            If Radio耐震等級２.Checked = True Then
                Radio耐震等級２.BackColor = Color.FromArgb(192, 255, 255)
            End If

            If Radio耐震等級３.Checked = True Then
                Radio耐震等級３.BackColor = Color.FromArgb(192, 255, 255)
            End If

            If Radio耐風等級１.Checked = True Then
                Radio耐風等級１.BackColor = Color.FromArgb(192, 255, 255)
            End If

            If Radio耐風等級２.Checked = True Then
                Radio耐風等級２.BackColor = Color.FromArgb(192, 255, 255)
            End If

            ' WTaiSinTokyu chooses the seismic grade routine for 1, 2 or 3; any other value calls
            ' none.
            If WTaiSinTokyu = 1 Then
                性能表示耐震等級１()
            ElseIf WTaiSinTokyu = 2 Then
                性能表示耐震等級２()
            ElseIf WTaiSinTokyu = 3 Then
                性能表示耐震等級３()
            End If

            ' WTaiHuTokyu chooses the wind grade routine for 1 or 2; any other value calls none.
            If WTaiHuTokyu = 1 Then
                性能表示耐風等級１()
            ElseIf WTaiHuTokyu = 2 Then
                性能表示耐風等級２()
            End If

        End If

    End Sub


End Class
