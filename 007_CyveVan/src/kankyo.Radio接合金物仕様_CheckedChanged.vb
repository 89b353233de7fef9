Partial Public Class kankyo
    Inherits Form

    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    '接合金物仕様の選択　ＣＨＥＣＫＥＤＣＨＡＮＧＥＤ
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub Radio接合金物仕様_CheckedChanged(sender As Object, e As EventArgs) Handles Radio仕様２.CheckedChanged, Radio仕様１.CheckedChanged

        ' Both spec buttons return to the default colour first, so only the branch below can apply
        ' a highlight.
        Radio仕様１.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio仕様２.BackColor = Color.FromKnownColor(KnownColor.Control)

        ' CheckedChanged fires for the button losing its check as well as the one gaining it, and
        ' Tag alone picks the branch. A switch therefore runs this once per button, and each
        ' branch rewrites both groups completely. A Tag other than 1 or 2 only resets the two spec
        ' button colours and leaves both groups as they were. Tag is read late-bound here, so the
        ' file needs Option Strict Off.
        Select Case sender.tag
            ' Tag is compared as a number through late binding. A string Tag such as "1" converts
            ' and matches Case 1, and a Tag of Nothing counts as 0 and matches neither case. A Tag
            ' that cannot be read as a number raises InvalidCastException after the two colour
            ' resets above but before either group changes.
            Case 1   '仕様Ⅰの選択
                ' The colour 192, 255, 255 marks the selected option everywhere on this screen,
                ' and the Control colour marks an unselected one.
                Radio仕様１.BackColor = Color.FromArgb(192, 255, 255)
                '接合金物仕様１グループ内を入力可にする。
                Text仕様１金物１.Enabled = True
                Text仕様１金物２.Enabled = True
                Text仕様１金物３.Enabled = True
                Text仕様１金物４.Enabled = True
                Text仕様１金物５.Enabled = True
                Text仕様１金物６.Enabled = True
                Text仕様１金物７.Enabled = True
                Text仕様１金物８.Enabled = True
                Text仕様１金物９.Enabled = True
                Text仕様１金物１０.Enabled = True
                Text仕様１金物１１.Enabled = True
                ' The six 有 boxes are enabled before any of them is checked below, so a box
                ' flagged in HDhyojiChk is not left checked but greyed out by this branch.
                Check仕様１有18.Enabled = True
                Check仕様１有28.Enabled = True
                Check仕様１有37.Enabled = True
                Check仕様１有47.Enabled = True
                Check仕様１有56.Enabled = True
                Check仕様１有56超.Enabled = True
                '記号表示にチェックが入っていて、選択された接合金物仕様１が、チェックの入っている記号表示に一致した時に
                '記号チェックボックスを押したことにする。
                If HDhyojiChk(0) = 1 Then
                    ' HDhyojiChk(0) to HDhyojiChk(5) pair in order with the boxes 18, 28, 37, 47,
                    ' 56 and 56超. Only a value of exactly 1 acts, and any other value leaves the
                    ' box as it stands. Checking the box raises Check金物記号表示１_CheckedChanged, which
                    ' already styles it, but that event fires only on a change. The two lines
                    ' below therefore still style a box that was already checked.
                    Check仕様１有18.Checked = True
                    Check仕様１有18.BackColor = Color.FromArgb(192, 255, 255)
                    Check仕様１有18.Text = "有"
                End If
                ' Same pattern for index 1. With flags 0, 1, 0, 0, 0, 0, only Check仕様１有28 is
                ' checked and set to 有 by this block.
                If HDhyojiChk(1) = 1 Then
                    Check仕様１有28.Checked = True
                    Check仕様１有28.BackColor = Color.FromArgb(192, 255, 255)
                    Check仕様１有28.Text = "有"
                End If
                If HDhyojiChk(2) = 1 Then
                    Check仕様１有37.Checked = True
                    Check仕様１有37.BackColor = Color.FromArgb(192, 255, 255)
                    Check仕様１有37.Text = "有"
                End If
                If HDhyojiChk(3) = 1 Then
                    Check仕様１有47.Checked = True
                    Check仕様１有47.BackColor = Color.FromArgb(192, 255, 255)
                    Check仕様１有47.Text = "有"
                End If
                If HDhyojiChk(4) = 1 Then
                    Check仕様１有56.Checked = True
                    Check仕様１有56.BackColor = Color.FromArgb(192, 255, 255)
                    Check仕様１有56.Text = "有"
                End If
                ' The 56超 box pairs with index 5, the last flag read. No flag feeds the Ｎ radio
                ' buttons, which take their selection from NyuryokuKanamonoChk instead.
                If HDhyojiChk(5) = 1 Then
                    Check仕様１有56超.Checked = True
                    Check仕様１有56超.BackColor = Color.FromArgb(192, 255, 255)
                    Check仕様１有56超.Text = "有"
                End If
                'ラジオボタンの入力可
                Radio仕様１Ｎ065.Enabled = True
                Radio仕様１Ｎ10.Enabled = True
                Radio仕様１Ｎ14.Enabled = True
                Radio仕様１Ｎ16.Enabled = True
                Radio仕様１Ｎ18.Enabled = True
                Radio仕様１Ｎ28.Enabled = True
                Radio仕様１Ｎ37.Enabled = True
                Radio仕様１Ｎ47.Enabled = True
                Radio仕様１Ｎ56.Enabled = True
                'データの入っている入力接合金物１のラジオボタンにチェックを入れる。
                If NyuryokuKanamonoChk = 1 Then
                    ' NyuryokuKanamonoChk is one number for the whole group. The values 1 to 9
                    ' pick Ｎ065, Ｎ10, Ｎ14, Ｎ16, Ｎ18, Ｎ28, Ｎ37, Ｎ47 and Ｎ56 in that order, so a
                    ' value of 6 checks Ｎ28. Any other value, such as 0, checks nothing here and
                    ' leaves the group as it stood. The nine Ifs exclude each other, so at most
                    ' one button is set.
                    Radio仕様１Ｎ065.Checked = True
                End If
                If NyuryokuKanamonoChk = 2 Then
                    Radio仕様１Ｎ10.Checked = True
                End If
                If NyuryokuKanamonoChk = 3 Then
                    Radio仕様１Ｎ14.Checked = True
                End If
                If NyuryokuKanamonoChk = 4 Then
                    Radio仕様１Ｎ16.Checked = True
                End If
                If NyuryokuKanamonoChk = 5 Then
                    Radio仕様１Ｎ18.Checked = True
                End If
                If NyuryokuKanamonoChk = 6 Then
                    Radio仕様１Ｎ28.Checked = True
                End If
                If NyuryokuKanamonoChk = 7 Then
                    Radio仕様１Ｎ37.Checked = True
                End If
                If NyuryokuKanamonoChk = 8 Then
                    Radio仕様１Ｎ47.Checked = True
                End If
                If NyuryokuKanamonoChk = 9 Then
                    Radio仕様１Ｎ56.Checked = True
                End If

                '１-記号吹きだしの入力可
                Label49.Enabled = True
                Label50.Enabled = True
                Label51.Enabled = True
                Label52.Enabled = True
                Label53.Enabled = True
                Label54.Enabled = True
                Label55.Enabled = True
                Label56.Enabled = True
                Label57.Enabled = True
                Label58.Enabled = True
                Label59.Enabled = True
                Label60.Enabled = True
                Label61.Enabled = True
                Label62.Enabled = True
                Label63.Enabled = True
                Label64.Enabled = True
                Label65.Enabled = True
                Label66.Enabled = True
                Label67.Enabled = True
                Label68.Enabled = True
                Label69.Enabled = True
                Label70.Enabled = True
                Label71.Enabled = True
                Label72.Enabled = True
                Label73.Enabled = True
                Label74.Enabled = True
                Label75.Enabled = True
                Label76.Enabled = True
                ' Label77 and Label78 are shown or hidden, while the other balloon labels are only
                ' enabled or disabled.
                Label77.Visible = True
                Label78.Visible = True

                '２グループの入力は不可
                Text仕様２金物１.Enabled = False
                ' Disabling keeps whatever text the spec II fields hold, so values typed under
                ' spec II remain and reappear when spec II is chosen again; only input is blocked.
                Text仕様２金物２.Enabled = False
                Text仕様２金物３.Enabled = False
                Text仕様２金物４.Enabled = False
                Text仕様２金物５.Enabled = False
                Text仕様２金物６.Enabled = False
                Text仕様２金物７.Enabled = False
                Text仕様２金物８.Enabled = False
                Text仕様２金物９.Enabled = False
                Text仕様２金物１０.Enabled = False
                Text仕様２金物１１.Enabled = False

                ' The 金符 fields exist only for spec II and follow its enabled state together with
                ' the 金物 fields.
                Text仕様２金符1.Enabled = False
                Text仕様２金符2.Enabled = False
                Text仕様２金符3.Enabled = False
                Text仕様２金符4.Enabled = False
                Text仕様２金符5.Enabled = False
                Text仕様２金符6.Enabled = False
                Text仕様２金符7.Enabled = False
                Text仕様２金符8.Enabled = False
                Text仕様２金符9.Enabled = False
                Text仕様２金符10.Enabled = False
                Text仕様２金符11.Enabled = False

                ' The spec II boxes are disabled before they are cleared. A disabled box can still
                ' be changed from code, so the clearing below still takes effect.
                Check仕様２有18.Enabled = False
                Check仕様２有28.Enabled = False
                Check仕様２有37.Enabled = False
                Check仕様２有47.Enabled = False
                Check仕様２有56.Enabled = False
                Check仕様２有56超.Enabled = False

                ' Spec II boxes are cleared here. On a later switch to spec II, only the boxes
                ' flagged in HDhyojiChk come back checked.
                Check仕様２有18.Checked = False
                Check仕様２有28.Checked = False
                Check仕様２有37.Checked = False
                Check仕様２有47.Checked = False
                Check仕様２有56.Checked = False
                Check仕様２有56超.Checked = False

                ' These colour resets run after unchecking, so a spec II box does not stay
                ' highlighted while disabled.
                Check仕様２有18.BackColor = Color.FromKnownColor(KnownColor.Control)
                Check仕様２有28.BackColor = Color.FromKnownColor(KnownColor.Control)
                Check仕様２有37.BackColor = Color.FromKnownColor(KnownColor.Control)
                Check仕様２有47.BackColor = Color.FromKnownColor(KnownColor.Control)
                Check仕様２有56.BackColor = Color.FromKnownColor(KnownColor.Control)
                Check仕様２有56超.BackColor = Color.FromKnownColor(KnownColor.Control)

                Radio仕様２Ｎ065.Enabled = False
                Radio仕様２Ｎ10.Enabled = False
                Radio仕様２Ｎ14.Enabled = False
                Radio仕様２Ｎ16.Enabled = False
                Radio仕様２Ｎ18.Enabled = False
                Radio仕様２Ｎ28.Enabled = False
                Radio仕様２Ｎ37.Enabled = False
                Radio仕様２Ｎ47.Enabled = False
                Radio仕様２Ｎ56.Enabled = False

                ' Spec II keeps no selection while disabled. NyuryokuKanamonoChk puts one back
                ' when spec II is chosen again.
                Radio仕様２Ｎ065.Checked = False
                Radio仕様２Ｎ10.Checked = False
                Radio仕様２Ｎ14.Checked = False
                Radio仕様２Ｎ16.Checked = False
                Radio仕様２Ｎ18.Checked = False
                Radio仕様２Ｎ28.Checked = False
                Radio仕様２Ｎ37.Checked = False
                Radio仕様２Ｎ47.Checked = False
                Radio仕様２Ｎ56.Checked = False

                Radio仕様２Ｎ065.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio仕様２Ｎ10.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio仕様２Ｎ14.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio仕様２Ｎ16.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio仕様２Ｎ18.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio仕様２Ｎ28.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio仕様２Ｎ37.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio仕様２Ｎ47.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio仕様２Ｎ56.BackColor = Color.FromKnownColor(KnownColor.Control)

                '２-記号吹きだしの入力不可
                Label79.Visible = False
                Label80.Visible = False
                Label81.Enabled = False
                Label82.Enabled = False
                Label83.Enabled = False
                Label84.Enabled = False
                Label85.Enabled = False
                Label86.Enabled = False
                Label87.Enabled = False
                Label88.Enabled = False
                Label89.Enabled = False
                Label90.Enabled = False
                Label91.Enabled = False
                Label92.Enabled = False

                ' Label104 to Label108 belong to the spec II set and are switched with it.
                Label104.Enabled = False
                Label105.Enabled = False
                Label106.Enabled = False
                Label107.Enabled = False
                Label108.Enabled = False


            Case 2 '仕様Ⅱの選択
                Radio仕様２.BackColor = Color.FromArgb(192, 255, 255)
                '接合金物仕様１グループ内を入力不可にする。
                Text仕様１金物１.Enabled = False
                Text仕様１金物２.Enabled = False
                Text仕様１金物３.Enabled = False
                Text仕様１金物４.Enabled = False
                Text仕様１金物５.Enabled = False
                Text仕様１金物６.Enabled = False
                Text仕様１金物７.Enabled = False
                Text仕様１金物８.Enabled = False
                Text仕様１金物９.Enabled = False
                Text仕様１金物１０.Enabled = False
                Text仕様１金物１１.Enabled = False
                Check仕様１有18.Enabled = False
                Check仕様１有28.Enabled = False
                Check仕様１有37.Enabled = False
                Check仕様１有47.Enabled = False
                Check仕様１有56.Enabled = False
                Check仕様１有56超.Enabled = False
                ' Unchecking a box raises Check金物記号表示１_CheckedChanged, which also blanks its "有"
                ' text. The BackColor lines below still reset the colour of boxes whose state did
                ' not change.
                Check仕様１有18.Checked = False
                Check仕様１有28.Checked = False
                Check仕様１有37.Checked = False
                Check仕様１有47.Checked = False
                Check仕様１有56.Checked = False
                Check仕様１有56超.Checked = False
                Check仕様１有18.BackColor = Color.FromKnownColor(KnownColor.Control)
                Check仕様１有28.BackColor = Color.FromKnownColor(KnownColor.Control)
                Check仕様１有37.BackColor = Color.FromKnownColor(KnownColor.Control)
                Check仕様１有47.BackColor = Color.FromKnownColor(KnownColor.Control)
                Check仕様１有56.BackColor = Color.FromKnownColor(KnownColor.Control)
                Check仕様１有56超.BackColor = Color.FromKnownColor(KnownColor.Control)

                Radio仕様１Ｎ065.Enabled = False
                Radio仕様１Ｎ10.Enabled = False
                Radio仕様１Ｎ14.Enabled = False
                Radio仕様１Ｎ16.Enabled = False
                Radio仕様１Ｎ18.Enabled = False
                Radio仕様１Ｎ28.Enabled = False
                Radio仕様１Ｎ37.Enabled = False
                Radio仕様１Ｎ47.Enabled = False
                Radio仕様１Ｎ56.Enabled = False
                ' Unchecking fires Radio入力接合金物１_CheckedChanged for the button that was checked,
                ' and that handler colours the button by Tag even though it is losing its check.
                ' The colour resets that follow run after it and leave all nine plain, which is
                ' why they must stay below the unchecking.
                Radio仕様１Ｎ065.Checked = False
                Radio仕様１Ｎ10.Checked = False
                Radio仕様１Ｎ14.Checked = False
                Radio仕様１Ｎ16.Checked = False
                Radio仕様１Ｎ18.Checked = False
                Radio仕様１Ｎ28.Checked = False
                Radio仕様１Ｎ37.Checked = False
                Radio仕様１Ｎ47.Checked = False
                Radio仕様１Ｎ56.Checked = False
                Radio仕様１Ｎ065.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio仕様１Ｎ10.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio仕様１Ｎ14.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio仕様１Ｎ16.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio仕様１Ｎ18.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio仕様１Ｎ28.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio仕様１Ｎ37.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio仕様１Ｎ47.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio仕様１Ｎ56.BackColor = Color.FromKnownColor(KnownColor.Control)

                '1-記号吹きだしの入力不可
                Label49.Enabled = False
                ' Labels 49 to 76 are disabled and Label77 and Label78 hidden, the reverse of how
                ' Case 1 set them.
                Label50.Enabled = False
                Label51.Enabled = False
                Label52.Enabled = False
                Label53.Enabled = False
                Label54.Enabled = False
                Label55.Enabled = False
                Label56.Enabled = False
                Label57.Enabled = False
                Label58.Enabled = False
                Label59.Enabled = False
                Label60.Enabled = False
                Label61.Enabled = False
                Label62.Enabled = False
                Label63.Enabled = False
                Label64.Enabled = False
                Label65.Enabled = False
                Label66.Enabled = False
                Label67.Enabled = False
                Label68.Enabled = False
                Label69.Enabled = False
                Label70.Enabled = False
                Label71.Enabled = False
                Label72.Enabled = False
                Label73.Enabled = False
                Label74.Enabled = False
                Label75.Enabled = False
                Label76.Enabled = False
                Label77.Visible = False
                Label78.Visible = False


                '記号面積入力可
                Text仕様２金物１.Enabled = True
                ' The spec II text fields regain input with their earlier contents, since Case 1
                ' only disabled them.
                Text仕様２金物２.Enabled = True
                Text仕様２金物３.Enabled = True
                Text仕様２金物４.Enabled = True
                Text仕様２金物５.Enabled = True
                Text仕様２金物６.Enabled = True
                Text仕様２金物７.Enabled = True
                Text仕様２金物８.Enabled = True
                Text仕様２金物９.Enabled = True
                Text仕様２金物１０.Enabled = True
                Text仕様２金物１１.Enabled = True

                Text仕様２金符1.Enabled = True
                Text仕様２金符2.Enabled = True
                Text仕様２金符3.Enabled = True
                Text仕様２金符4.Enabled = True
                Text仕様２金符5.Enabled = True
                Text仕様２金符6.Enabled = True
                Text仕様２金符7.Enabled = True
                Text仕様２金符8.Enabled = True
                Text仕様２金符9.Enabled = True
                Text仕様２金符10.Enabled = True
                Text仕様２金符11.Enabled = True

                ' The boxes are enabled before the HDhyojiChk flags are applied, in the same order
                ' as Case 1.
                Check仕様２有18.Enabled = True
                Check仕様２有28.Enabled = True
                Check仕様２有37.Enabled = True
                Check仕様２有47.Enabled = True
                Check仕様２有56.Enabled = True
                Check仕様２有56超.Enabled = True
                '記号表示にチェックが入っている場合にチェックを設定する。
                If HDhyojiChk(0) = 1 Then
                    ' Check金物記号表示１_CheckedChanged does not list the spec II boxes, so the colour
                    ' and text of a checked spec II box come from these lines rather than from
                    ' that handler. The same index-to-box pairing as in Case 1 applies: index 0
                    ' goes to 18 and index 5 to 56超.
                    Check仕様２有18.Checked = True
                    Check仕様２有18.BackColor = Color.FromArgb(192, 255, 255)
                    Check仕様２有18.Text = "有"
                End If
                If HDhyojiChk(1) = 1 Then
                    Check仕様２有28.Checked = True
                    Check仕様２有28.BackColor = Color.FromArgb(192, 255, 255)
                    Check仕様２有28.Text = "有"
                End If
                If HDhyojiChk(2) = 1 Then
                    Check仕様２有37.Checked = True
                    Check仕様２有37.BackColor = Color.FromArgb(192, 255, 255)
                    Check仕様２有37.Text = "有"
                End If
                If HDhyojiChk(3) = 1 Then
                    Check仕様２有47.Checked = True
                    Check仕様２有47.BackColor = Color.FromArgb(192, 255, 255)
                    Check仕様２有47.Text = "有"
                End If
                If HDhyojiChk(4) = 1 Then
                    Check仕様２有56.Checked = True
                    Check仕様２有56.BackColor = Color.FromArgb(192, 255, 255)
                    Check仕様２有56.Text = "有"
                End If
                If HDhyojiChk(5) = 1 Then
                    Check仕様２有56超.Checked = True
                    Check仕様２有56超.BackColor = Color.FromArgb(192, 255, 255)
                    Check仕様２有56超.Text = "有"
                End If

                Radio仕様２Ｎ065.Enabled = True
                Radio仕様２Ｎ10.Enabled = True
                Radio仕様２Ｎ14.Enabled = True
                Radio仕様２Ｎ16.Enabled = True
                Radio仕様２Ｎ18.Enabled = True
                Radio仕様２Ｎ28.Enabled = True
                Radio仕様２Ｎ37.Enabled = True
                Radio仕様２Ｎ47.Enabled = True
                Radio仕様２Ｎ56.Enabled = True

                If NyuryokuKanamonoChk = 1 Then
                    Radio仕様２Ｎ065.Checked = True
                End If
                If NyuryokuKanamonoChk = 2 Then
                    Radio仕様２Ｎ10.Checked = True
                End If
                If NyuryokuKanamonoChk = 3 Then
                    Radio仕様２Ｎ14.Checked = True
                End If
                If NyuryokuKanamonoChk = 4 Then
                    Radio仕様２Ｎ16.Checked = True
                End If
                If NyuryokuKanamonoChk = 5 Then
                    Radio仕様２Ｎ18.Checked = True
                End If
                If NyuryokuKanamonoChk = 6 Then
                    Radio仕様２Ｎ28.Checked = True
                End If
                If NyuryokuKanamonoChk = 7 Then
                    Radio仕様２Ｎ37.Checked = True
                End If
                If NyuryokuKanamonoChk = 8 Then
                    Radio仕様２Ｎ47.Checked = True
                End If
                If NyuryokuKanamonoChk = 9 Then
                    Radio仕様２Ｎ56.Checked = True
                End If
                '２-記号吹きだしの入力可
                Label79.Visible = True
                Label80.Visible = True
                Label81.Enabled = True
                Label82.Enabled = True
                Label83.Enabled = True
                Label84.Enabled = True
                Label85.Enabled = True
                Label86.Enabled = True
                Label87.Enabled = True
                Label88.Enabled = True
                Label89.Enabled = True
                Label90.Enabled = True
                Label91.Enabled = True
                Label92.Enabled = True

                ' Label104 to Label108 are enabled last. Case 1 only disables them, so in this
                ' method they are active only under spec II.
                Label104.Enabled = True
                Label105.Enabled = True
                Label106.Enabled = True
                Label107.Enabled = True
                Label108.Enabled = True
        End Select

    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    '接合金物１の選択　ＣＨＥＣＫＥＤＣＨＡＮＧＥＤ
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub Radio入力接合金物１_CheckedChanged(sender As Object, e As EventArgs) Handles Radio仕様１Ｎ56.CheckedChanged, Radio仕様１Ｎ47.CheckedChanged, Radio仕様１Ｎ37.CheckedChanged, Radio仕様１Ｎ28.CheckedChanged, Radio仕様１Ｎ18.CheckedChanged, Radio仕様１Ｎ16.CheckedChanged, Radio仕様１Ｎ14.CheckedChanged, Radio仕様１Ｎ10.CheckedChanged, Radio仕様１Ｎ065.CheckedChanged

        ' All nine buttons go back to the default colour first, so at most one keeps the
        ' highlight.
        Radio仕様１Ｎ065.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio仕様１Ｎ10.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio仕様１Ｎ14.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio仕様１Ｎ16.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio仕様１Ｎ18.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio仕様１Ｎ28.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio仕様１Ｎ37.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio仕様１Ｎ47.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio仕様１Ｎ56.BackColor = Color.FromKnownColor(KnownColor.Control)

        ' This also runs for the button losing its check and highlights by Tag without looking at
        ' Checked. The colour therefore ends on whichever button raised the event last. Tags 1 to
        ' 9 use the same numbering as NyuryokuKanamonoChk, and any other Tag leaves all nine
        ' uncoloured.
        Select Case sender.tag
            Case 1
                Radio仕様１Ｎ065.BackColor = Color.FromArgb(192, 255, 255)
            Case 2
                Radio仕様１Ｎ10.BackColor = Color.FromArgb(192, 255, 255)
            Case 3
                Radio仕様１Ｎ14.BackColor = Color.FromArgb(192, 255, 255)
            Case 4
                Radio仕様１Ｎ16.BackColor = Color.FromArgb(192, 255, 255)
            Case 5
                Radio仕様１Ｎ18.BackColor = Color.FromArgb(192, 255, 255)
            Case 6
                Radio仕様１Ｎ28.BackColor = Color.FromArgb(192, 255, 255)
            Case 7
                Radio仕様１Ｎ37.BackColor = Color.FromArgb(192, 255, 255)
            Case 8
                Radio仕様１Ｎ47.BackColor = Color.FromArgb(192, 255, 255)
            Case 9
                Radio仕様１Ｎ56.BackColor = Color.FromArgb(192, 255, 255)
        End Select

    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    '記号表示の入力を行う　ＣＨＥＣＫＥＤＣＨＡＮＧＥＤ
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub Check金物記号表示１_CheckedChanged(sender As Object, e As EventArgs) _
    Handles Check仕様１有56超.CheckedChanged, Check仕様１有56.CheckedChanged, Check仕様１有47.CheckedChanged, Check仕様１有37.CheckedChanged, Check仕様１有28.CheckedChanged, Check仕様１有18.CheckedChanged

        ' Every box is restyled on each event, whichever one raised it. Colour and text therefore
        ' match Checked for all six: "有" with the highlight when checked, empty text and the
        ' default colour when not.
        If Check仕様１有18.Checked = True Then
            Check仕様１有18.BackColor = Color.FromArgb(192, 255, 255)
            Check仕様１有18.Text = "有"
        Else
            Check仕様１有18.BackColor = Color.FromKnownColor(KnownColor.Control)
            ' The text is emptied rather than the box hidden, so an unchecked box shows only its
            ' check square.
            Check仕様１有18.Text = ""
        End If

        If Check仕様１有28.Checked = True Then
            ' Each of the six blocks stands alone, so checking Check仕様１有28 while Check仕様１有18 is
            ' checked leaves both highlighted; the boxes do not exclude each other.
            Check仕様１有28.BackColor = Color.FromArgb(192, 255, 255)
            Check仕様１有28.Text = "有"
        Else
            Check仕様１有28.BackColor = Color.FromKnownColor(KnownColor.Control)
            Check仕様１有28.Text = ""
        End If

        If Check仕様１有37.Checked = True Then
            Check仕様１有37.BackColor = Color.FromArgb(192, 255, 255)
            Check仕様１有37.Text = "有"
        Else
            Check仕様１有37.BackColor = Color.FromKnownColor(KnownColor.Control)
            Check仕様１有37.Text = ""
        End If

        If Check仕様１有47.Checked = True Then
            Check仕様１有47.BackColor = Color.FromArgb(192, 255, 255)
            Check仕様１有47.Text = "有"
        Else
            Check仕様１有47.BackColor = Color.FromKnownColor(KnownColor.Control)
            Check仕様１有47.Text = ""
        End If

        If Check仕様１有56.Checked = True Then
            Check仕様１有56.BackColor = Color.FromArgb(192, 255, 255)
            Check仕様１有56.Text = "有"
        Else
            Check仕様１有56.BackColor = Color.FromKnownColor(KnownColor.Control)
            Check仕様１有56.Text = ""
        End If

        ' Check仕様１有56超 is the sixth box, the one Radio接合金物仕様_CheckedChanged ties to HDhyojiChk(5).
        If Check仕様１有56超.Checked = True Then
            Check仕様１有56超.BackColor = Color.FromArgb(192, 255, 255)
            Check仕様１有56超.Text = "有"

        Else
            ' Once all six are unchecked, as Case 2 of Radio接合金物仕様_CheckedChanged leaves them, any
            ' run of this handler shows all six with the Control colour and empty text.
            Check仕様１有56超.BackColor = Color.FromKnownColor(KnownColor.Control)
            Check仕様１有56超.Text = ""
        End If

    End Sub

End Class
