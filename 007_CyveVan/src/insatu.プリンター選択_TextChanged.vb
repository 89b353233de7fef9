' Runs the print-options dialog. It lists the chosen printer's paper trays, keeps the page check
' boxes, their dependent controls and the A3 and floor preview buttons in step as boxes change,
' and writes the choices into form fields and shared flags such as KitenHyoji, KanaHyojiDesu,
' SmollPrint1, DATEinsatuCHK and PrinterAllChk for the printing code to read. Most handlers that
' change the set of pages reset PageKiroku(0) to PageKiroku(30) to zero. CH8Clik is raised while
' one handler unchecks a dependent box, so that box's own handler exits before it records a new
' display value. The tray combo and 給紙SUBList are rebuilt together in the same order, so one index
' picks the same tray in both.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each holds 1 or 0, copied from Check隅角部 and Check壁直下率 by the Check筋かい隅角直下率 handler. Declared
    ''' As Object, so each stays Nothing until its box first changes.
    ''' </summary>
    Dim SumikadoChk, TyokkaChk As Object
    ''' <summary>
    ''' SmollPrint1 is 0 for the A3 floor-ratio layout and 1 for A4, set by Check床倍率印刷. Sujikai3kaku
    ''' copies Check筋かい表示 as 1 or 0.
    ''' </summary>
    Dim SmollPrint1, Sujikai3kaku As Object
    ''' <summary>
    ''' Receives the Tag (0 to 4) of the origin radio button that raised the last event.
    ''' </summary>
    Dim KitenHyoji As Object
    Dim KanaHyojiDesu As Object
    ''' <summary>
    ''' Written both by Check性能階高表示's own handler and by the 性能概要 branch when that box is enabled
    ''' again, so it matches the box after either path.
    ''' </summary>
    Dim KaidakaHyojiDesu As Object
    Dim SitumeiHyojiDesu As Object

    ' Mono raises no TextChanged when a drop-down list's choice changes, so SelectedIndexChanged runs it too.
    Private Sub プリンター選択_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Comboプリンター.TextChanged, Comboプリンター.SelectedIndexChanged
        ' The PrinterName must be set before PaperSources is read, so that the trays listed belong
        ' to the newly chosen printer.
        Dim i As Integer
        Dim PageS As System.Drawing.Printing.PaperSource
        Dim str As String
        PrintDocument1.PrinterSettings.PrinterName = Trim(Comboプリンター.Text)
        給紙SUBList.Items.Clear()
        Combo給紙.Items.Clear()
        Combo給紙.Text = ""
        ' The PaperSource objects themselves go into 給紙SUBList, so selecting an index there yields
        ' a real tray object rather than just its name.
        For Each PageS In PrintDocument1.PrinterSettings.PaperSources
            給紙SUBList.Items.Add(PageS)
        Next
        For i = 0 To 給紙SUBList.Items.Count - 1
            str = 給紙SUBList.Items(i).ToString
            ' This cuts the display name out of PaperSource.ToString. For "[PaperSource Tray 1
            ' Kind=Upper]", Mid after the first space gives "Tray 1 Kind=Upper]", Left before
            ' "Kind=" gives "Tray 1 ", and Trim leaves "Tray 1".
            str = Mid(str, InStr(str, " ") + 1)
            str = Strings.Left(str, InStr(str, "Kind=") - 1)
            str = Trim(str)
            Combo給紙.Items.Add(str)
        Next
    End Sub
    Private Sub 給紙選択_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo給紙.SelectedIndexChanged
        ' When the combo has no selection, SelectedIndex is -1 and matches no index, so the list's
        ' selection stays as it was.
        Dim I As Integer
        For I = 0 To 給紙SUBList.Items.Count - 1
            ' Both lists hold the trays in the same order, so the entry at the combo's index is
            ' the chosen tray.
            If I = Combo給紙.SelectedIndex Then
                給紙SUBList.SelectedIndex = I
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' The sender's Tag picks the branch. Tag 0 checks every page box that is currently enabled,
    ''' and Tag 1 clears them all. Checked is never read, so the branch runs from the Tag alone.
    ''' </summary>
    Private Sub Radio全頁印刷_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio全頁印刷有.CheckedChanged, Radio全頁印刷無.CheckedChanged
        If sender.tag = 0 Then
            If Check表紙.Enabled = True Then Check表紙.Checked = True
            If Check設計概要.Enabled = True Then Check設計概要.Checked = True
            If Check平面図.Enabled = True Then Check平面図.Checked = True
            If Check立面図.Enabled = True Then Check立面図.Checked = True
            If Check壁量計算.Enabled = True Then Check壁量計算.Checked = True

            If Check軸組Ｘ方向.Enabled = True Then Check軸組Ｘ方向.Checked = True
            If Check軸組Ｙ方向.Enabled = True Then Check軸組Ｙ方向.Checked = True
            If Check軸組斜め方向.Enabled = True Then Check軸組斜め方向.Checked = True
            ' When the N値 list is available, the hardware-plan and hardware-list boxes are checked
            ' too, without testing whether they are enabled.
            If CheckＮ値一覧.Enabled = True Then
                CheckＮ値一覧.Checked = True
                Check平面図金物.Checked = True
                Check金物一覧表.Checked = True
            End If
            If Check補足説明.Enabled = True Then Check補足説明.Checked = True

            If Check性能概要.Enabled = True Then Check性能概要.Checked = True
            If Check性能平面図.Enabled = True Then Check性能平面図.Checked = True
            If Check性能水平構面.Enabled = True Then Check性能水平構面.Checked = True
            If Check性能床区画.Enabled = True Then Check性能床区画.Checked = True
            If Check性能壁仕様.Enabled = True Then Check性能壁仕様.Checked = True
            If Check性能壁量計算.Enabled = True Then Check性能壁量計算.Checked = True
            If Check性能水平構面仕様.Enabled = True Then Check性能水平構面仕様.Checked = True
            If Check性能耐力壁線.Enabled = True Then Check性能耐力壁線.Checked = True

            If Check性能火打構面.Enabled = True Then Check性能火打構面.Checked = True

            If Check性能胴差通し柱.Enabled = True Then Check性能胴差通し柱.Checked = True
            If Check性能床倍率.Enabled = True Then Check性能床倍率.Checked = True

            ' Runs after the sweep, so it undoes the axis-frame checks just made when SinCount is
            ' 0. It also greys out those sections' labels and name fields.
            If SinCount = 0 Then
                Check軸組Ｘ方向.Checked = False : Check軸組Ｘ方向.Enabled = False
                Label1.Enabled = False : Label2.Enabled = False : Text軸組Ｘ方向Ｙ名.Enabled = False
                Check軸組Ｙ方向.Checked = False : Check軸組Ｙ方向.Enabled = False
                Label5.Enabled = False : Label3.Enabled = False : Text軸組Ｙ方向Ｘ名.Enabled = False
            End If
            ' The same rule applies to the diagonal frame section, keyed on NanameSinCount.
            If NanameSinCount = 0 Then
                Check軸組斜め方向.Checked = False : Check軸組斜め方向.Enabled = False
                Label6.Enabled = False : Label4.Enabled = False : Text軸組斜め軸.Enabled = False
            End If
            ' The display-option boxes are enabled again only while maincad's 枠組壁工法 box is
            ' unchecked.
            If maincad.Check枠組壁工法.Checked = False Then
                Check壁倍率表示.Enabled = True
                CheckＮ値表示.Enabled = True
                Check室名表示.Enabled = True
            End If

            Check目次印刷.Enabled = True
            Check目次印刷.Checked = True

            Check耐力壁仕様一覧.Checked = True
            If Check特殊壁仕様一覧.Enabled = True Then Check特殊壁仕様一覧.Checked = True
            ' The floor-area breakdown is selected only when TyokuYukaMenseki(1) is above zero.
            If TyokuYukaMenseki(1) > 0 Then Check床面積内訳.Checked = True
            PrinterAllChk = True

            Radio全頁印刷有.BackColor = Color.FromArgb(192, 255, 255)
            Radio全頁印刷無.BackColor = Color.FromKnownColor(KnownColor.Control)
        ElseIf sender.tag = 1 Then
            ' Unlike the select branch, this one unchecks boxes whether or not they are enabled,
            ' and it also disables the floor-height display option.
            Check表紙.Checked = False
            Check設計概要.Checked = False
            Check平面図.Checked = False
            Check立面図.Checked = False
            Check壁量計算.Checked = False
            Check軸組Ｘ方向.Checked = False
            Check軸組Ｙ方向.Checked = False
            Check軸組斜め方向.Checked = False
            CheckＮ値一覧.Checked = False
            Check補足説明.Checked = False
            Check性能概要.Checked = False
            Check性能平面図.Checked = False
            Check性能水平構面.Checked = False
            Check性能床区画.Checked = False
            Check性能壁仕様.Checked = False
            Check性能壁量計算.Checked = False
            Check性能水平構面仕様.Checked = False
            Check性能耐力壁線.Checked = False
            Check性能火打構面.Checked = False
            Check性能胴差通し柱.Checked = False
            Check性能床倍率.Checked = False
            Check性能階高表示.Checked = False
            Check性能階高表示.Enabled = False
            Check目次印刷.Checked = False
            Check耐力壁仕様一覧.Checked = False
            Check特殊壁仕様一覧.Checked = False
            Check床面積内訳.Checked = False

            PrinterAllChk = False

            ' The axis-name fields are emptied as well as disabled, so no stale axis names are
            ' left for printing.
            Text軸組Ｘ方向Ｙ名.Text = ""
            Text軸組Ｘ方向Ｙ名.Enabled = False
            Text軸組Ｙ方向Ｘ名.Text = ""
            Text軸組Ｙ方向Ｘ名.Enabled = False
            Text軸組斜め軸.Text = ""
            Text軸組斜め軸.Enabled = False

            Radio全頁印刷有.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio全頁印刷無.BackColor = Color.FromArgb(192, 255, 255)
        End If

        Dim I As Integer
        ' Resets all 31 entries, 0 to 30, the same reset the page handlers below perform whenever
        ' the page set changes.
        For I = 0 To 30
            PageKiroku(I) = 0
        Next
    End Sub

    Private Sub Radio原点_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio原点右下.CheckedChanged, Radio原点左下.CheckedChanged, Radio原点右上.CheckedChanged, Radio原点左上.CheckedChanged, Radio原点ＤＦ.CheckedChanged
        ' KitenHyoji takes the raw Tag. Every button is then reset to the Control colour, and only
        ' the one whose Tag matches is tinted.
        KitenHyoji = sender.tag
        Radio原点ＤＦ.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio原点左下.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio原点左上.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio原点右上.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio原点右下.BackColor = Color.FromKnownColor(KnownColor.Control)
        If sender.tag = 0 Then Radio原点ＤＦ.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 1 Then Radio原点左下.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 2 Then Radio原点左上.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 3 Then Radio原点右上.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 4 Then Radio原点右下.BackColor = Color.FromArgb(192, 255, 255)
    End Sub

    Private Sub Check壁率比偏心率_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check壁率比.CheckedChanged, Check偏心率.CheckedChanged
        ' Only a sender with Tag 0 has any effect. Check14床面積 then follows Check壁率比 in both its
        ' Checked and its Enabled state, so turning 壁率比 on also forces 14床面積 on.
        If sender.tag = 0 Then
            If Check壁率比.Checked = True Then
                Check14床面積.Checked = True
                Check14床面積.Enabled = True
            Else
                Check14床面積.Checked = False
                Check14床面積.Enabled = False
            End If
        End If
    End Sub

    Private Sub Check日付印刷_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check日付印刷.CheckedChanged
        ' The flag is stored as the integer 1 or 0, not as a Boolean.
        If Check日付印刷.Checked Then
            DATEinsatuCHK = 1
        Else
            DATEinsatuCHK = 0
        End If
    End Sub

    Private Sub Check金物関連その他_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check金物一覧表.CheckedChanged, Check金物数量.CheckedChanged, Check平面図金物.CheckedChanged, CheckＮ値表示.CheckedChanged, Check壁倍率表示.CheckedChanged,
           Check性能室名表示.CheckedChanged, Check性能階高表示.CheckedChanged
        ' Tag 5 reads Check性能階高表示 and Tag 6 reads Check性能室名表示. Any other Tag handles the
        ' hardware-plan group.
        If sender.tag = 5 Then
            ' KaidakaChk is set before the CH8Clik test, so it tracks the box even while another
            ' handler is unchecking it.
            If Check性能階高表示.Checked Then
                KaidakaChk = False
            Else
                KaidakaChk = True
            End If
            ' CH8Clik is True while Check性能表示関連 unchecks this box from code. Leaving here keeps
            ' KaidakaHyojiDesu at its earlier value.
            If CH8Clik = True Then Exit Sub
            If Check性能階高表示.Checked Then
                KaidakaHyojiDesu = 1
            Else
                KaidakaHyojiDesu = 0
            End If

        ElseIf sender.tag = 6 Then
            If CH8Clik = True Then Exit Sub
            If Check性能室名表示.Checked Then
                SitumeiHyojiDesu = 1
            Else
                SitumeiHyojiDesu = 0
            End If
        Else
            ' The hardware-plan box controls whether its four display options can be used. The A3
            ' preview is enabled only when the N値 list and A3 output are also on.
            If Check平面図金物.Checked = True Then
                Check壁倍率表示.Enabled = True
                CheckＮ値表示.Enabled = True
                Check金物数量.Enabled = True
                Check室名表示.Enabled = True
                If CheckＮ値一覧.Checked = True And Check平面図Ａ３.Checked = True Then ButtonプレビューＡ３.Enabled = True
            Else
                Check壁倍率表示.Enabled = False
                CheckＮ値表示.Enabled = False
                Check金物数量.Enabled = False
                Check室名表示.Enabled = False
                ' The preview is disabled only when no plain plan and no performance plan remains
                ' selected either.
                If Check平面図.Checked = False And Check性能平面図.Checked = False Then ButtonプレビューＡ３.Enabled = False
            End If
            ' This is recomputed on every event from the hardware group, whichever box raised it.
            If Check金物数量.Checked = True Then
                KanaHyojiDesu = 1
            Else
                KanaHyojiDesu = 0
            End If
        End If
    End Sub

    Private Sub Check性能表示関連_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check性能床区画.CheckedChanged, Check性能水平構面.CheckedChanged, Check性能平面図.CheckedChanged, Check性能概要.CheckedChanged, Check性能壁仕様.CheckedChanged, Check性能水平構面仕様.CheckedChanged, Check性能壁量計算.CheckedChanged,
                Check性能耐力壁線.CheckedChanged, Check性能火打構面.CheckedChanged, Check性能胴差通し柱.CheckedChanged, Check性能床倍率.CheckedChanged
        Dim i As Integer
        ' Any change to the performance pages resets PageKiroku(0) to PageKiroku(30) before the
        ' Tag-specific steps.
        For I = 0 To 30
            PageKiroku(I) = 0
        Next

        If sender.tag = 0 Then
            If Check性能概要.Checked = False Then
                ' CH8Clik brackets the uncheck, so the dependent box's handler exits early instead
                ' of writing KaidakaHyojiDesu.
                CH8Clik = True
                Check性能階高表示.Checked = False
                Check性能階高表示.Enabled = False
                CH8Clik = False
            Else
                Check性能階高表示.Enabled = True
                ' When the box becomes usable again, its current state is copied straight into
                ' KaidakaHyojiDesu.
                If Check性能階高表示.Checked Then
                    KaidakaHyojiDesu = 1
                Else
                    KaidakaHyojiDesu = 0
                End If
            End If
        ElseIf sender.tag = 1 Then
            If Check性能平面図.Checked = False Then
                CH8Clik = True
                Check性能室名表示.Checked = False
                Check性能室名表示.Enabled = False
                CH8Clik = False
                ' Disables A3 preview unless a plain plan is chosen, or the hardware plan together
                ' with the N値 list. For example, with the plain plan off, hardware plan on and N値
                ' off, the inner test is True and the button turns off.
                If Check平面図.Checked = False And (Check平面図金物.Checked = False Or (CheckＮ値一覧.Checked = False And Check平面図金物.Checked = True)) Then ButtonプレビューＡ３.Enabled = False
            Else
                Check性能室名表示.Enabled = True
                If Check性能室名表示.Checked Then
                    SitumeiHyojiDesu = 1
                Else
                    SitumeiHyojiDesu = 0
                End If
                If Check平面図Ａ３.Checked = True Then ButtonプレビューＡ３.Enabled = True
            End If
        ElseIf sender.tag = 9 Then
            ' Tag 9 ties the floor preview button directly to Check性能床倍率.
            If Check性能床倍率.Checked = True Then
                Buttonプレビュー床.Enabled = True
            Else
                Buttonプレビュー床.Enabled = False
            End If
        End If

    End Sub

    Private Sub Check縮小印刷_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check縮小印刷.CheckedChanged
        If Check縮小印刷.Checked = False Then
            ' Blue marks the pages that reduced printing affects, and black removes the mark.
            Check14床面積.ForeColor = Color.Black
            Check軸組Ｘ方向.ForeColor = Color.Black
            Check軸組Ｙ方向.ForeColor = Color.Black
            Check軸組斜め方向.ForeColor = Color.Black
            Check性能水平構面.ForeColor = Color.Black
            Check性能床区画.ForeColor = Color.Black
            Check縮小印刷.ForeColor = Color.Black
        Else
            Check14床面積.ForeColor = Color.Blue
            Check軸組Ｘ方向.ForeColor = Color.Blue
            Check軸組Ｙ方向.ForeColor = Color.Blue
            Check軸組斜め方向.ForeColor = Color.Blue
            Check性能水平構面.ForeColor = Color.Blue
            Check性能床区画.ForeColor = Color.Blue
            Check縮小印刷.ForeColor = Color.Blue
        End If
    End Sub

    Private Sub Check床倍率印刷_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check床倍率印刷.CheckedChanged
        ' Unchecked selects the A3 layout (SmollPrint1 = 0) with teal highlighting. Checked
        ' selects A4 (SmollPrint1 = 1) with plain colours.
        If Check床倍率印刷.Checked = False Then
            SmollPrint1 = 0
            Label印刷方法.Text = " 床倍率のみ A3 横方向で印刷"
            Label印刷方法.ForeColor = Color.White
            Label印刷方法.BackColor = Color.Teal
            Check性能床倍率.ForeColor = Color.White
            Check性能床倍率.BackColor = Color.Teal
            Check床倍率印刷.ForeColor = Color.White
            Check床倍率印刷.BackColor = Color.Teal
        Else
            SmollPrint1 = 1
            Label印刷方法.Text = " 床倍率のみ A4 横方向で印刷"
            Label印刷方法.ForeColor = Color.Black
            Label印刷方法.BackColor = Color.White
            Check性能床倍率.ForeColor = Color.Black
            Check性能床倍率.BackColor = Color.White
            Check床倍率印刷.ForeColor = Color.Black
            Check床倍率印刷.BackColor = Color.White
        End If
    End Sub

    Private Sub Check筋かい隅角直下率_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check筋かい表示.CheckedChanged, Check壁直下率.CheckedChanged, Check隅角部.CheckedChanged
        ' Tags 0, 1 and 2 map to the brace, corner and wall-alignment flags respectively.
        If sender.tag = 0 Then
            If Check筋かい表示.Checked = True Then
                Sujikai3kaku = 1
            Else
                Sujikai3kaku = 0
            End If
        ElseIf sender.tag = 1 Then
            If Check隅角部.Checked = True Then
                SumikadoChk = 1
            Else
                SumikadoChk = 0
            End If
        ElseIf sender.tag = 2 Then
            If Check壁直下率.Checked = True Then
                TyokkaChk = 1
            Else
                TyokkaChk = 0
            End If
        End If
    End Sub

    Private Sub Checkページ印刷_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Checkページ印刷.CheckedChanged
        If Checkページ印刷.Checked = False Then
            Label11.Enabled = False
            Text印刷開始番号.Enabled = False
            Text印刷開始番号.Text = ""
        Else
            Label11.Enabled = True
            Text印刷開始番号.Enabled = True
            ' Enabling page numbering restarts the start number at 1. The integer is converted to
            ' the text "1".
            Text印刷開始番号.Text = 1
        End If
    End Sub

    Private Sub Check平面図Ａ３_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check平面図Ａ３.CheckedChanged
        If Check平面図Ａ３.Checked = False Then
            Check平面図.ForeColor = Color.Black
            Check平面図金物.ForeColor = Color.Black
            Check性能平面図.ForeColor = Color.Black
            Check平面図Ａ３.ForeColor = Color.Black
            ButtonプレビューＡ３.Enabled = False
        Else
            ' Red marks the pages printed at A3. The preview is enabled if any plan-type page is
            ' already selected.
            Check平面図.ForeColor = Color.Red
            Check平面図金物.ForeColor = Color.Red
            Check性能平面図.ForeColor = Color.Red
            Check平面図Ａ３.ForeColor = Color.Red
            If Check平面図.Checked = True Or (CheckＮ値一覧.Checked = True And Check平面図金物.Checked = True) Or Check性能平面図.Checked = True Then ButtonプレビューＡ３.Enabled = True
        End If
    End Sub

    Private Sub Check給紙方法_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check給紙方法.CheckedChanged
        If Check給紙方法.Checked = False Then
            ' Turning tray choice off blanks the combo's text but leaves 給紙SUBList's selection as
            ' it was.
            Combo給紙.Text = ""
            Combo給紙.Enabled = False
        Else
            Combo給紙.Enabled = True
        End If
    End Sub

    Private Sub Check軸組Ｘ方向_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check軸組Ｘ方向.CheckedChanged
        Dim I As Integer
        For I = 0 To 30
            PageKiroku(I) = 0
        Next
        If Check軸組Ｘ方向.Checked = True Then
            Text軸組Ｘ方向Ｙ名.Enabled = True
            Label1.Enabled = True : Label2.Enabled = True
        Else
            ' Turning the section off also clears its axis name, so a later re-enable starts from
            ' an empty field.
            Text軸組Ｘ方向Ｙ名.Text = ""
            Text軸組Ｘ方向Ｙ名.Enabled = False
            Label1.Enabled = False
            Label2.Enabled = False
        End If
    End Sub
    Private Sub Check軸組Ｙ方向_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check軸組Ｙ方向.CheckedChanged
        Dim I As Integer
        For I = 0 To 30
            PageKiroku(I) = 0
        Next
        If Check軸組Ｙ方向.Checked = True Then
            Text軸組Ｙ方向Ｘ名.Enabled = True
            Label5.Enabled = True : Label3.Enabled = True
        Else
            Text軸組Ｙ方向Ｘ名.Text = ""
            Text軸組Ｙ方向Ｘ名.Enabled = False
            Label5.Enabled = False
            Label3.Enabled = False
        End If
    End Sub

    Private Sub Check軸組斜め方向_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check軸組斜め方向.CheckedChanged
        Dim I As Integer
        For I = 0 To 30
            PageKiroku(I) = 0
        Next
        If Check軸組斜め方向.Checked = True Then
            Text軸組斜め軸.Enabled = True
            Label6.Enabled = True : Label4.Enabled = True
        Else
            Text軸組斜め軸.Text = ""
            Text軸組斜め軸.Enabled = False
            Label6.Enabled = False
            Label4.Enabled = False
        End If
    End Sub

    Private Sub Text数字以外_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text軸組Ｘ方向Ｙ名.KeyPress, Text軸組Ｙ方向Ｘ名.KeyPress, Text軸組斜め軸.KeyPress, Text印刷開始番号.KeyPress, Text印刷部数.KeyPress
        ' Keeps only the digits 0 to 9, backspace (Chr(8)) and the period (Chr(46)). Any other key
        ' is discarded by marking it Handled.
        If (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> Chr(8) And e.KeyChar <> Chr(46) Then e.Handled = True
    End Sub

    Private Sub Check平面図_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check平面図.CheckedChanged
        Dim I As Integer
        For I = 0 To 30
            PageKiroku(I) = 0
        Next
        If Check平面図.Checked = True Then
            If Check平面図Ａ３.Checked = True Then ButtonプレビューＡ３.Enabled = True
        ElseIf (Check平面図金物.Checked = False Or (CheckＮ値一覧.Checked = False And Check平面図金物.Checked = True)) And Check性能平面図.Checked = False Then
            ButtonプレビューＡ３.Enabled = False
        End If
    End Sub
    Private Sub CheckＮ値一覧_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckＮ値一覧.CheckedChanged
        Dim I As Integer
        For I = 0 To 30
            PageKiroku(I) = 0
        Next
        ' The hardware plan counts as an A3 page only together with the N値 list. Otherwise the
        ' preview turns off when neither other plan type is selected.
        If CheckＮ値一覧.Checked = True And Check平面図金物.Checked = True Then
            If Check平面図Ａ３.Checked = True Then ButtonプレビューＡ３.Enabled = True
        ElseIf Check平面図.Checked = False And Check性能平面図.Checked = False Then
            ButtonプレビューＡ３.Enabled = False
        End If
    End Sub

    Private Sub ページ記録_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check補足説明.CheckedChanged, Check表紙.CheckedChanged, Check設計概要.CheckedChanged, Check立面図.CheckedChanged, Check壁量計算.CheckedChanged
        Dim I As Integer
        ' For these pages a change only needs the page record reset.
        For I = 0 To 30
            PageKiroku(I) = 0
        Next
    End Sub
End Class
