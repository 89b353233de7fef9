' Event handlers and one display routine on the maincad form for the design-summary and
' performance-display settings. Each handler marks the settings as changed through GaiyoSetteiCHK,
' stores the chosen value in a form-level field, and colors the checked radio button pale cyan
' while setting its siblings back to the system Control color. Several handlers store their value
' first and then return early when their group box is disabled, so stored values stay current
' while the group is locked and only the recoloring is skipped. The snow, depth and roof handlers
' call each other by setting Checked on one another's buttons, and they end by calling 性能耐震基本壁量 or
' 性能耐震多雪壁量 to recompute.
Option Strict Off
Option Explicit On
Partial Public Class maincad
    Inherits System.Windows.Forms.Form
#Region "地震で構造耐力上有効な軸組を設けなければならない間隔"
    ''' <summary>
    ''' Shows one multiplier per floor: the area factor and scatter factor read from text boxes,
    ''' times WJibanBairitu, times a JisinBairitu entry. Val turns blank or non-numeric text into 0,
    ''' and then every label shows "0.000". WJibanBairitu, WYaneSyurui and WKaidate must already be
    ''' set, because this routine does not read their controls.
    ''' </summary>
    Private Sub JisinBairituHyoji()
        'ｻﾌﾞ関数 地震で構造耐力上有効な軸組を設けなければならない間隔の表示 2005/7/11
        WJisinTiikiKeisu = Val(Text地震地域係数.Text)        '地域係数を設定
        WTaisinSeinoBaratuki = Val(Textばらつき.Text)      '耐震性能のばらつき
        ' Rounds up to three decimals, with a 0.1-thousandth tolerance. For a product of 0.0151,
        ' 15.1 + 0.9 = 16.0, Fix gives 16, and the label shows "0.016". For 0.01509, 15.09 + 0.9 =
        ' 15.99, Fix gives 15, and the label shows "0.015".
        Label地震１階.Text = Format((Fix(WJisinTiikiKeisu _
                                       * WTaisinSeinoBaratuki _
                                       * WJibanBairitu _
                                       * JisinBairitu(WYaneSyurui, WKaidate * 3) _
                                       * 1000 _
                                       + 0.9) / 1000), "0.000")
        ' The second index is WKaidate * 3 plus a floor offset, so each story count takes three
        ' consecutive slots. With WKaidate = 2, the three labels read slots 6, 7 and 8.
        Label地震２階.Text = Format((Fix(WJisinTiikiKeisu _
                                       * WTaisinSeinoBaratuki _
                                       * WJibanBairitu _
                                       * JisinBairitu(WYaneSyurui, WKaidate * 3 + 1) _
                                       * 1000 _
                                       + 0.9) / 1000), "0.000")
        ' Same rounding as the first floor, using the third slot of the story count's group.
        Label地震３階.Text = Format((Fix(WJisinTiikiKeisu _
                                       * WTaisinSeinoBaratuki _
                                       * WJibanBairitu _
                                       * JisinBairitu(WYaneSyurui, WKaidate * 3 + 2) _
                                       * 1000 _
                                       + 0.9) / 1000), "0.000")
    End Sub
#End Region
#Region "見付面積計算"
    ''' <summary>
    ''' Both the button being cleared and the button being set raise this event, so the branch is
    ''' chosen by whichever button is checked, not by eventSender. If neither is checked, no color
    ''' changes.
    ''' </summary>
    Private Sub Radio偏心_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Radio偏心１５.CheckedChanged, Radio偏心３０.CheckedChanged

        ' Set before any check, so even a change made in code marks the settings as edited.
        GaiyoSetteiCHK = True

        If Radio偏心３０.Checked = True Then
            Radio偏心３０.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio偏心１５.BackColor = Color.FromKnownColor(KnownColor.Control)
        ElseIf Radio偏心１５.Checked = True Then
            Radio偏心３０.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio偏心１５.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
        End If

    End Sub

    ''' <summary>
    ''' Besides highlighting, this keeps exactly one of the two area panels visible: the simple
    ''' panel for 簡易計算 and the detailed panel for 精算面積.
    ''' </summary>
    Private Sub Radio見付面積_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Radio精算面積.CheckedChanged, Radio簡易計算.CheckedChanged


        GaiyoSetteiCHK = True

        If Radio簡易計算.Checked = True Then
            Radio簡易計算.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio精算面積.BackColor = Color.FromKnownColor(KnownColor.Control)
            ' Visibility is switched here only. If neither button is checked, both panels keep
            ' their current visibility.
            Panel簡易見付面積.Visible = True
            Panel精算見付面積.Visible = False

        ElseIf Radio精算面積.Checked = True Then
            Radio簡易計算.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio精算面積.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Panel簡易見付面積.Visible = False
            Panel精算見付面積.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Turning this option on forces seismic and wind grade 1 and locks out the higher grades.
    ''' Turning it off unlocks them but leaves grade 1 selected.
    ''' </summary>
    Private Sub Check枠組壁工法_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check枠組壁工法.CheckedChanged

        GaiyoSetteiCHK = True

        If Check枠組壁工法.Checked = True Then

            ' The attic option is enabled only for a two-story building. For other story counts,
            ' checking this box leaves the attic control's enabled state as it was.
            If Radio２階建.Checked Then
                Check小屋裏利用.Enabled = True
            End If

            ' Setting Checked raises Radio性能表示耐震等級_CheckedChanged when the value actually changes,
            ' and that handler runs 性能表示耐震等級１.
            Radio耐震等級１.Checked = True

            Radio耐震等級２.Enabled = False
            Radio耐震等級３.Enabled = False

            Radio耐風等級１.Checked = True
            Radio耐風等級２.Enabled = False

            ' Assigned after the radio changes, so both fields end at 1 whatever the grade
            ' handlers set.
            WTaiSinTokyu = 1    '耐震等級
            WTaiHuTokyu = 1     '耐風等級

        Else
            ' The attic option is also cleared when it is disabled, so an attic setting never
            ' survives outside this construction method.
            Check小屋裏利用.Enabled = False
            Check小屋裏利用.Checked = False

            Radio耐震等級２.Enabled = True
            Radio耐震等級３.Enabled = True

            Radio耐風等級２.Enabled = True
        End If
    End Sub
#End Region
#Region "性能表示"
    ''' <summary>
    ''' Runs the display procedure that matches the checked grade. Label17 is disabled only when
    ''' both the seismic grade and the wind grade are 1, and enabled as soon as either one is
    ''' higher.
    ''' </summary>
    Private Sub Radio性能表示耐震等級_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Radio耐震等級３.CheckedChanged, Radio耐震等級２.CheckedChanged, Radio耐震等級１.CheckedChanged
        GaiyoSetteiCHK = True

        If Radio耐震等級１.Checked = True Then
            Call 性能表示耐震等級１()
            ' Grade 1 disables Label17 only when the wind grade is also 1. Otherwise Label17 keeps
            ' its current state.
            If Radio耐風等級１.Checked Then
                Label17.Enabled = False
            End If
        ElseIf Radio耐震等級２.Checked = True Then
            Call 性能表示耐震等級２()
            Label17.Enabled = True
        ElseIf Radio耐震等級３.Checked = True Then
            Call 性能表示耐震等級３()
            Label17.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the seismic-grade handler, with the wind grades (1 or 2) in its place.
    ''' </summary>
    Private Sub Radio性能表示耐風等級_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Radio耐風等級２.CheckedChanged, Radio耐風等級１.CheckedChanged
        GaiyoSetteiCHK = True

        If Radio耐風等級１.Checked = True Then
            Call 性能表示耐風等級１()
            ' The same pairing rule: Label17 is disabled only when both grades are 1.
            If Radio耐震等級１.Checked Then
                Label17.Enabled = False
            End If
        ElseIf Radio耐風等級２.Checked = True Then
            Call 性能表示耐風等級２()
            Label17.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Maps the checked area-factor button to WTiikiKeisu (1.2, 1, 0.9, 0.8 or 0.7) and highlights
    ''' it.
    ''' </summary>
    Private Sub Radio性能耐震地域係数_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Radio地域係数07.CheckedChanged, Radio地域係数08.CheckedChanged, Radio地域係数09.CheckedChanged, Radio地域係数10.CheckedChanged, Radio地域係数12.CheckedChanged

        ' Returns before GaiyoSetteiCHK is set. While the group is disabled, a change leaves both
        ' the flag and WTiikiKeisu untouched, unlike the handlers that store first.
        If Group耐震地域係数.Enabled = False Then Exit Sub      '2007/11/2追加

        GaiyoSetteiCHK = True

        ' Radio地域係数12 gives 1.2 and Radio地域係数07 gives 0.7. With none checked, WTiikiKeisu keeps
        ' its previous value.
        If Radio地域係数12.Checked = True Then
            Radio地域係数12.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio地域係数10.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地域係数09.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地域係数08.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地域係数07.BackColor = Color.FromKnownColor(KnownColor.Control)
            WTiikiKeisu = 1.2                               '地域係数に代入
        ElseIf Radio地域係数10.Checked = True Then
            Radio地域係数12.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地域係数10.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio地域係数09.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地域係数08.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地域係数07.BackColor = Color.FromKnownColor(KnownColor.Control)
            WTiikiKeisu = 1                                  '地域係数に代入
        ElseIf Radio地域係数09.Checked = True Then
            Radio地域係数12.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地域係数10.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地域係数09.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio地域係数08.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地域係数07.BackColor = Color.FromKnownColor(KnownColor.Control)
            WTiikiKeisu = 0.9                               '地域係数に代入
        ElseIf Radio地域係数08.Checked = True Then
            Radio地域係数12.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地域係数10.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地域係数09.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地域係数08.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio地域係数07.BackColor = Color.FromKnownColor(KnownColor.Control)
            WTiikiKeisu = 0.8                               '地域係数に代入
        ElseIf Radio地域係数07.Checked = True Then
            Radio地域係数12.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地域係数10.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地域係数09.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地域係数08.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio地域係数07.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            WTiikiKeisu = 0.7
        End If

    End Sub

    ''' <summary>
    ''' Switches between general and heavy-snow areas. It records WTasetuTiku, resets the dependent
    ''' depth and roof choices, and reruns the wall-quantity calculation that fits the area.
    ''' </summary>
    Private Sub Radio性能耐震積雪_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Radio積雪多雪.CheckedChanged, Radio積雪一般.CheckedChanged

        GaiyoSetteiCHK = True

        ' The results of the previous calculation are blanked first, so stale values never stay on
        ' screen while the area changes.
        Label性能屋根壁量１階.Text = ""       '2005/11/11追加
        Label性能屋根壁量２階.Text = ""       '2005/11/11追加
        Label性能積雪壁量１階.Text = ""       '2005/11/11追加
        Label性能積雪壁量２階.Text = ""       '2005/11/11追加

        ' Stored before the enabled check below, so WTasetuTiku is 1 for general and 2 for heavy
        ' snow even while the group is locked.
        If Radio積雪一般.Checked Then
            WTasetuTiku = 1     '地域(WTasetuTiku)
        End If
        If Radio積雪多雪.Checked Then
            WTasetuTiku = 2     '地域(WTasetuTiku)
        End If

        If Group耐震積雪.Enabled = False Then Exit Sub      '2007/11/2追加

        If Radio積雪一般.Checked = True Then

            Radio積雪一般.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio積雪多雪.BackColor = Color.FromKnownColor(KnownColor.Control)

            ' Disabled before the depth buttons are cleared. The depth handler those clears raise
            ' then stops at its own enabled check and does no recalculation.
            Group耐震最深積雪.Enabled = False
            Radio積雪10.Checked = False
            Radio積雪15.Checked = False
            Radio積雪20.Checked = False
            Radio積雪10.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio積雪15.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio積雪20.BackColor = Color.FromKnownColor(KnownColor.Control)

            ' Clearing the light-roof button raises its handler, which has no group check. That
            ' handler highlights the heavy-roof button, so the two color resets that follow undo
            ' that highlight.
            Group性能屋根.Enabled = False
            Radio性能軽い屋根.Checked = False
            Radio性能重い屋根.Checked = False

            Radio性能軽い屋根.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio性能重い屋根.BackColor = Color.FromKnownColor(KnownColor.Control)

            ' A general area uses the basic wall-quantity calculation.
            Call 性能耐震基本壁量()

        ElseIf Radio積雪多雪.Checked = True Then

            Radio積雪一般.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio積雪多雪.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))

            ' Enabled before the depth is restored, so that checking a depth button below runs the
            ' depth handler in full: it updates WSekisetuHukasa, the depth label and the
            ' heavy-snow calculation.
            Group耐震最深積雪.Enabled = True
            ' Restores the button from SekisetuHukasa. If that value is not 1, 1.5 or 2, no depth
            ' button becomes checked.
            If SekisetuHukasa = 1 Then Radio積雪10.Checked = True
            If SekisetuHukasa = 1.5 Then Radio積雪15.Checked = True
            If SekisetuHukasa = 2 Then Radio積雪20.Checked = True

            If Radio積雪10.Checked Then Radio積雪10.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            If Radio積雪15.Checked Then Radio積雪15.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            If Radio積雪20.Checked Then Radio積雪20.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))

            ' Light roof is selected every time the area turns heavy-snow, which also runs the
            ' roof handler and its calculation.
            Group性能屋根.Enabled = True
            Radio性能軽い屋根.Checked = True
            If Radio性能軽い屋根.Checked Then Radio性能軽い屋根.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))

            性能耐震多雪壁量()

        End If

        ' A building marked as being in a heavy-snow zone cannot be switched to general. Checking
        ' 多雪 again re-enters this handler and takes the heavy-snow branch, which undoes the resets
        ' that the general branch just made.
        If Radio多雪区域建物.Checked And Radio積雪一般.Checked Then
            MessageBox.Show("設計概要の「屋根種類」で、" & vbCr & _
                            "「最深積雪≧１ｍの多雪区域内建物」" & vbCr & _
                            "が選択されていますので、変更できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Radio積雪多雪.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Maps the depth buttons to WSekisetuHukasa (1, 1.5 or 2 m), highlights the choice, shows it
    ''' and recalculates.
    ''' </summary>
    Private Sub Radio性能耐震最深積雪_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Radio積雪20.CheckedChanged, Radio積雪15.CheckedChanged, Radio積雪10.CheckedChanged

        GaiyoSetteiCHK = True

        ' Stored before the enabled checks. With no button checked, which happens while the snow
        ' handler clears them, the previous depth is kept.
        If Radio積雪10.Checked Then WSekisetuHukasa = 1        '最深積雪
        If Radio積雪15.Checked Then WSekisetuHukasa = 1.5      '最深積雪
        If Radio積雪20.Checked Then WSekisetuHukasa = 2        '最深積雪

        ' Both the snow group and the depth group must be enabled. Otherwise the highlight, the
        ' label and the recalculation are all skipped.
        If Group耐震積雪.Enabled = False Then Exit Sub      '2007/11/2追加
        If Group耐震最深積雪.Enabled = False Then Exit Sub  '2007/11/2追加

        If Radio積雪10.Checked = True Then
            Radio積雪10.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio積雪15.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio積雪20.BackColor = Color.FromKnownColor(KnownColor.Control)
        ElseIf Radio積雪15.Checked = True Then
            Radio積雪10.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio積雪15.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio積雪20.BackColor = Color.FromKnownColor(KnownColor.Control)
        ElseIf Radio積雪20.Checked = True Then
            Radio積雪10.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio積雪15.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio積雪20.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
        End If

        ' The label uses two decimals, so 1.5 shows as "1.50m". SaisinSekisetu receives the same
        ' value.
        Label最深積雪.Text = Format(WSekisetuHukasa, "0.00") & "m"          '最深積雪
        SaisinSekisetu = WSekisetuHukasa                                    '2006/1/10追加

        性能耐震多雪壁量()

    End Sub
    ''' <summary>
    ''' Only the light-roof button's event is wired here, so this one handler covers both roof
    ''' choices. Any unchecked state, including when the snow handler clears both buttons, counts as
    ''' heavy (Seino_WYaneSyurui = 1).
    ''' </summary>
    Private Sub Radio性能軽い屋根_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Radio性能軽い屋根.CheckedChanged

        GaiyoSetteiCHK = True


        ' Both colors are reset first, then exactly one is highlighted, so the two buttons never
        ' show the highlight together.
        Radio性能軽い屋根.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio性能重い屋根.BackColor = Color.FromKnownColor(KnownColor.Control)

        ' Light roof sets Seino_WYaneSyurui to 0 and heavy sets it to 1, and the heavy-snow
        ' calculation below then runs with that value.
        If Radio性能軽い屋根.Checked Then
            Seino_WYaneSyurui = 0   '変更 2006.4.28 Seino_WYaneSyurui 追加

            Radio性能軽い屋根.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
        Else
            Seino_WYaneSyurui = 1

            Radio性能重い屋根.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
        End If

        性能耐震多雪壁量()

    End Sub

    ''' <summary>
    ''' Each wind-speed button from 30 to 46 (in steps of 2) sets WKijunHusoku and three fixed label
    ''' strings. For example, 38 gives a wall-quantity coefficient of "84", "1.18" for the second
    ''' floor and "2.36" for the first floor. These are set before the enabled check, so they stay
    ''' current while the group is locked.
    ''' </summary>
    Private Sub Radio性能耐風基準風速_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Radio耐風基準46.CheckedChanged, Radio耐風基準44.CheckedChanged, Radio耐風基準42.CheckedChanged, Radio耐風基準40.CheckedChanged, Radio耐風基準38.CheckedChanged, Radio耐風基準36.CheckedChanged, Radio耐風基準34.CheckedChanged, Radio耐風基準32.CheckedChanged, Radio耐風基準30.CheckedChanged

        ' If no wind-speed button is checked, the flag is still set, but WKijunHusoku and the
        ' labels keep their previous values.
        GaiyoSetteiCHK = True

        '風速による計算を行う時の設定・・・・・・・・・・・・・(注意：2005/6/12)

        If Radio耐風基準30.Checked = True Then
            WKijunHusoku = 30               '基準風速
            Label耐風壁量係数.Text = "53"
            Label風圧力係数２階.Text = "0.75"
            Label風圧力係数１階.Text = "1.49"
        ElseIf Radio耐風基準32.Checked = True Then
            WKijunHusoku = 32               '基準風速
            Label耐風壁量係数.Text = "60"
            Label風圧力係数２階.Text = "0.84"
            Label風圧力係数１階.Text = "1.68"
        ElseIf Radio耐風基準34.Checked = True Then
            WKijunHusoku = 34               '基準風速
            Label耐風壁量係数.Text = "67"
            Label風圧力係数２階.Text = "0.94"
            Label風圧力係数１階.Text = "1.88"
        ElseIf Radio耐風基準36.Checked = True Then
            WKijunHusoku = 36               '基準風速
            Label耐風壁量係数.Text = "76"
            Label風圧力係数２階.Text = "1.07"
            Label風圧力係数１階.Text = "2.13"
        ElseIf Radio耐風基準38.Checked = True Then
            WKijunHusoku = 38               '基準風速
            Label耐風壁量係数.Text = "84"
            Label風圧力係数２階.Text = "1.18"
            Label風圧力係数１階.Text = "2.36"
        ElseIf Radio耐風基準40.Checked = True Then
            WKijunHusoku = 40               '基準風速
            Label耐風壁量係数.Text = "93"
            Label風圧力係数２階.Text = "1.31"
            Label風圧力係数１階.Text = "2.61"
        ElseIf Radio耐風基準42.Checked = True Then
            WKijunHusoku = 42               '基準風速
            Label耐風壁量係数.Text = "103"
            Label風圧力係数２階.Text = "1.45"
            Label風圧力係数１階.Text = "2.89"
        ElseIf Radio耐風基準44.Checked = True Then
            WKijunHusoku = 44               '基準風速
            Label耐風壁量係数.Text = "113"
            Label風圧力係数２階.Text = "1.59"
            Label風圧力係数１階.Text = "3.17"
        ElseIf Radio耐風基準46.Checked = True Then
            WKijunHusoku = 46               '基準風速
            Label耐風壁量係数.Text = "123"
            Label風圧力係数２階.Text = "1.73"
            Label風圧力係数１階.Text = "3.45"
        End If

        ' When the group is disabled, only the recoloring below is skipped. The values above have
        ' already been set.
        If Group耐風基準風速.Enabled = False Then Exit Sub      '2007/11/2追加


        ' Highlights only the checked speed and gives all eight other buttons the Control color.
        If Radio耐風基準30.Checked = True Then
            Radio耐風基準30.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio耐風基準32.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準34.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準36.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準38.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準40.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準42.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準44.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準46.BackColor = Color.FromKnownColor(KnownColor.Control)
        ElseIf Radio耐風基準32.Checked = True Then
            Radio耐風基準30.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準32.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio耐風基準34.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準36.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準38.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準40.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準42.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準44.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準46.BackColor = Color.FromKnownColor(KnownColor.Control)
        ElseIf Radio耐風基準34.Checked = True Then
            Radio耐風基準30.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準32.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準34.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio耐風基準36.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準38.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準40.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準42.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準44.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準46.BackColor = Color.FromKnownColor(KnownColor.Control)
        ElseIf Radio耐風基準36.Checked = True Then
            Radio耐風基準30.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準32.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準34.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準36.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio耐風基準38.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準40.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準42.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準44.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準46.BackColor = Color.FromKnownColor(KnownColor.Control)
        ElseIf Radio耐風基準38.Checked = True Then
            Radio耐風基準30.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準32.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準34.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準36.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準38.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio耐風基準40.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準42.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準44.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準46.BackColor = Color.FromKnownColor(KnownColor.Control)
        ElseIf Radio耐風基準40.Checked = True Then
            Radio耐風基準30.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準32.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準34.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準36.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準38.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準40.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio耐風基準42.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準44.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準46.BackColor = Color.FromKnownColor(KnownColor.Control)
        ElseIf Radio耐風基準42.Checked = True Then
            Radio耐風基準30.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準32.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準34.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準36.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準38.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準40.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準42.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio耐風基準44.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準46.BackColor = Color.FromKnownColor(KnownColor.Control)
        ElseIf Radio耐風基準44.Checked = True Then
            Radio耐風基準30.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準32.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準34.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準36.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準38.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準40.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準42.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準44.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio耐風基準46.BackColor = Color.FromKnownColor(KnownColor.Control)
        ElseIf Radio耐風基準46.Checked = True Then
            Radio耐風基準30.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準32.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準34.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準36.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準38.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準40.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準42.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準44.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio耐風基準46.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
        End If

    End Sub
#End Region
    ''' <summary>
    ''' Requires both GroupBox46 and GroupBox47 to be enabled before highlighting either 準 option.
    ''' The change flag is set even when the handler exits early.
    ''' </summary>
    Private Sub Radio準耐力壁外部_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Radio準６２.CheckedChanged, Radio準６１.CheckedChanged

        GaiyoSetteiCHK = True


        ' Either disabled group stops the recoloring, and the existing colors are left unchanged.
        If GroupBox46.Enabled = False Then Exit Sub      '2007/11/2追加
        If GroupBox47.Enabled = False Then Exit Sub      '2007/11/2追加

        If Radio準６１.Checked = True Then
            Radio準６１.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio準６２.BackColor = Color.FromKnownColor(KnownColor.Control)
        ElseIf Radio準６２.Checked = True Then
            Radio準６１.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio準６２.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
        End If
    End Sub
End Class
