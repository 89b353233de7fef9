' Switches this results form between two display modes through one CheckedChanged handler shared
' by Radio一般計算 and Radio性能表示, and branches on the sender's Tag (1 or 2). Each branch restyles the
' active button and calls its own routine (HokoZenkaiHantei or HokoZenkaiHantei1). It then records
' the mode in SeinoCHK, resizes the form, shows or hides the result group boxes, line shapes and
' labels, and raises a warning box for each flag that is set. The two modes read different flag
' sets: braced walls under 900mm over three floors for Tag 1, and quasi-bearing walls, waist or
' hanging walls and continuous runs over two floors for Tag 2. The handler always ends by moving
' the floor selection away and back, so the floor buttons' own change handling runs again under
' the new mode.
Partial Public Class keisan_kekka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mode flag set by the handler below: False after a switch to the Tag 1 view and True after a
    ''' switch to the Tag 2 view. It keeps its default False until the first switch.
    ''' </summary>
    Dim SeinoCHK As Boolean

    ''' <summary>
    ''' GroupBox8 and GroupBox17 are shown in the Tag 1 mode and hidden in the Tag 2 mode.
    ''' </summary>
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Label7 and Label13 stay visible in both modes but change their captions. Label8 and Label14
    ''' are hidden in the Tag 2 mode and shown again in the Tag 1 mode.
    ''' </summary>
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' The Power Packs line shapes are shown and hidden together with the two group boxes.
    ''' </summary>
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' Both buttons are listed in Handles, so when a switch unchecks one button and checks the
    ''' other, each change raises this handler. The Tag picks the branch, and the guard at the top
    ''' of each branch stops the event raised for the mode that is being left.
    ''' </summary>
    Private Sub Radio一般計算_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio一般計算.CheckedChanged, Radio性能表示.CheckedChanged

        '==========================================
        ' 画面表示切り換えボタンの表示スタイル変更
        '==========================================
        Radio一般計算.FlatStyle = FlatStyle.Standard
        ' Both buttons fall back to Standard before the branch runs, and the active one is set to
        ' Popup below. The flat style therefore marks the current mode. A Tag outside 1 and 2
        ' leaves both buttons Standard.
        Radio性能表示.FlatStyle = FlatStyle.Standard

        ' sender is typed Object, so Tag is read late-bound here. A Tag that is neither 1 nor 2
        ' matches no Case, so only the style reset above and the floor refresh at the end take
        ' effect.
        Select Case sender.tag
            Case 1

                ' While Radio性能表示 is the checked button, this Tag 1 event belongs to the switch
                ' into the other mode, so it stops here and leaves the work to the Tag 2 event.
                If Radio性能表示.Checked = True Then
                    Exit Sub
                End If

                Radio一般計算.FlatStyle = FlatStyle.Popup

                ' Called before the form is resized and before any of the flags below is read.
                Call HokoZenkaiHantei()

                SeinoCHK = False

                ' The width goes to 881 here and to 706 in the Tag 2 branch, paired with showing
                ' or hiding GroupBox8 and GroupBox17.
                Me.Width = 881

                ' --- 計算結果表示 ---------------------------------
                GroupBox8.Visible = True

                GroupBox17.Visible = True

                LineShape1.Visible = True

                LineShape2.Visible = True

                ' This caption pair belongs to the Tag 1 mode. Tag 2 replaces both with 壁の種類 and
                ' hides Label8 and Label14.
                Label7.Text = "Ｌx・Ｙ"
                Label13.Text = "Ｌy・Ｘ"
                Label8.Visible = True
                Label14.Visible = True

                ' Nine independent flags (X, Y and diagonal directions, floors 1 to 3) each show
                ' one modal box when True. The boxes come one after another, X before Y before
                ' diagonal and floor 1 first within each direction, so with X1 and Y3 set the user
                ' dismisses two boxes in that order. The handler reads the flags without clearing
                ' them, so the same boxes return each time this mode is selected.
                If Sujikai900MimanChkX1 = True Then
                    MessageBox.Show("Ｘ方向１階で" & vbCr & _
                    "900mm未満の壁に、筋かいがあります。" & vbCr & _
                    "その壁を耐力壁として評価している場合は、" & vbCr & _
                    "修正が必要です。" & vbCr, "筋かい壁長さの確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                If Sujikai900MimanChkX2 = True Then
                    MessageBox.Show("Ｘ方向２階で" & vbCr & _
                    "900mm未満の壁に、筋かいがあります。" & vbCr & _
                    "その壁を耐力壁として評価している場合は、" & vbCr & _
                    "修正が必要です。" & vbCr, "筋かい壁長さの確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                If Sujikai900MimanChkX3 = True Then
                    MessageBox.Show("Ｘ方向３階で" & vbCr & _
                    "900mm未満の壁に、筋かいがあります。" & vbCr & _
                    "その壁を耐力壁として評価している場合は、" & vbCr & _
                    "修正が必要です。" & vbCr, "筋かい壁長さの確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                ' The Y direction checks use the X wording with only the direction and floor
                ' changed.
                If Sujikai900MimanChkY1 = True Then
                    MessageBox.Show("Ｙ方向１階で" & vbCr & _
                    "900mm未満の壁に、筋かいがあります。" & vbCr & _
                    "その壁を耐力壁として評価している場合は、" & vbCr & _
                    "修正が必要です。" & vbCr, "筋かい壁長さの確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                If Sujikai900MimanChkY2 = True Then
                    MessageBox.Show("Ｙ方向２階で" & vbCr & _
                    "900mm未満の壁に、筋かいがあります。" & vbCr & _
                    "その壁を耐力壁として評価している場合は、" & vbCr & _
                    "修正が必要です。" & vbCr, "筋かい壁長さの確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                If Sujikai900MimanChkY3 = True Then
                    MessageBox.Show("Ｙ方向３階で" & vbCr & _
                    "900mm未満の壁に、筋かいがあります。" & vbCr & _
                    "その壁を耐力壁として評価している場合は、" & vbCr & _
                    "修正が必要です。" & vbCr, "筋かい壁長さの確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                ' 斜め is the diagonal direction, and its three floors follow the same pattern.
                If Sujikai900MimanChkN1 = True Then
                    MessageBox.Show("斜め方向１階で" & vbCr & _
                    "900mm未満の壁に、筋かいがあります。" & vbCr & _
                    "その壁を耐力壁として評価している場合は、" & vbCr & _
                    "修正が必要です。" & vbCr, "筋かい壁長さの確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                If Sujikai900MimanChkN2 = True Then
                    MessageBox.Show("斜め方向２階で" & vbCr & _
                    "900mm未満の壁に、筋かいがあります。" & vbCr & _
                    "その壁を耐力壁として評価している場合は、" & vbCr & _
                    "修正が必要です。" & vbCr, "筋かい壁長さの確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                If Sujikai900MimanChkN3 = True Then
                    MessageBox.Show("斜め方向３階で" & vbCr & _
                    "900mm未満の壁に、筋かいがあります。" & vbCr & _
                    "その壁を耐力壁として評価している場合は、" & vbCr & _
                    "修正が必要です。" & vbCr, "筋かい壁長さの確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

            ' Tag 2 mirrors Tag 1 with the opposite guard, button style, routine, SeinoCHK value,
            ' width and visibility.
            Case 2

                ' While Radio一般計算 is checked, this Tag 2 event belongs to the switch into the Tag
                ' 1 mode, so nothing below runs.
                If Radio一般計算.Checked = True Then
                    Exit Sub
                End If

                Radio性能表示.FlatStyle = FlatStyle.Popup

                ' HokoZenkaiHantei1 takes the place of HokoZenkaiHantei in this mode and likewise
                ' runs before any warning flag is read.
                Call HokoZenkaiHantei1()

                SeinoCHK = True

                ' The narrower width goes with hiding the group boxes and line shapes just below.
                Me.Width = 706
                ' --- 計算結果表示 ---------------------
                GroupBox8.Visible = False
                GroupBox17.Visible = False

                LineShape1.Visible = False

                LineShape2.Visible = False

                ' Both labels get the same caption in this mode.
                Label7.Text = "壁の種類"
                Label13.Text = "壁の種類"
                Label8.Visible = False
                Label14.Visible = False

                ' This mode checks floors 1 and 2 only. It reads eighteen flags in three groups of
                ' six: quasi-bearing walls, then waist or hanging walls, then continuous runs.
                ' Within each group the order is X, Y, diagonal, with floor 1 before floor 2, and
                ' each True flag gives its own box titled 注意.
                If JunTairyokukabe1XChk = True Then
                    MessageBox.Show("１階Ｘ方向準耐力壁で、" & _
                                    "加算できない壁があります。" & vbCr & _
                                    "壁の仕様が書かれていない壁が該当します。" & vbCr & vbCr & _
                                    "確認が必要です。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                If JunTairyokukabe2XChk = True Then
                    MessageBox.Show("２階Ｘ方向準耐力壁で、" & _
                                    "加算できない壁があります。" & vbCr & _
                                    "壁の仕様が書かれていない壁が該当します。" & vbCr & vbCr & _
                                    "確認が必要です。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                If JunTairyokukabe1YChk = True Then
                    MessageBox.Show("１階Ｙ方向準耐力壁で、" & _
                                    "加算できない壁があります。" & vbCr & _
                                    "壁の仕様が書かれていない壁が該当します。" & vbCr & vbCr & _
                                    "確認が必要です。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                If JunTairyokukabe2YChk = True Then
                    MessageBox.Show("２階Ｙ方向準耐力壁で、" & _
                                    "加算できない壁があります。" & vbCr & _
                                    "壁の仕様が書かれていない壁が該当します。" & vbCr & vbCr & _
                                    "確認が必要です。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                If JunTairyokukabe1NChk = True Then
                    MessageBox.Show("１階斜め方向準耐力壁で、" & _
                                    "加算できない壁があります。" & vbCr & _
                                    "壁の仕様が書かれていない壁が該当します。" & vbCr & vbCr & _
                                    "確認が必要です。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                If JunTairyokukabe2NChk = True Then
                    MessageBox.Show("２階斜め方向準耐力壁で、" & _
                                    "加算できない壁があります。" & vbCr & _
                                    "壁の仕様が書かれていない壁が該当します。" & vbCr & vbCr & _
                                    "確認が必要です。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                ' The waist and hanging wall message names three possible causes: a wall under
                ' 90cm, a wall over 200cm, or no bearing or quasi-bearing wall at both ends. This
                ' handler only reports the flag and does not test those conditions itself.
                If KosiTarekabe1XChk = True Then
                    MessageBox.Show("１階Ｘ方向腰壁・垂れ壁で、" & _
                                    "加算できない壁があります。" & vbCr & _
                                    "壁の仕様が書かれていない壁が該当します。" & vbCr & _
                                    "原因として、" & vbCr & _
                                    "・90cm未満壁" & vbCr & _
                                    "・200cmを超える壁" & vbCr & _
                                    "・両端に耐力壁または準耐力壁がない" & vbCr & vbCr & _
                                    "確認が必要です。" & vbCr, "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                If KosiTarekabe2XChk = True Then
                    MessageBox.Show("２階Ｘ方向腰壁・垂れ壁で、" & _
                                    "加算できない壁があります。" & vbCr & _
                                    "壁の仕様が書かれていない壁が該当します。" & vbCr & _
                                    "原因として、" & vbCr & _
                                    "・90cm未満壁" & vbCr & _
                                    "・200cmを超える壁" & vbCr & _
                                    "・両端に耐力壁または準耐力壁がない" & vbCr & vbCr & _
                                    "確認が必要です。" & vbCr, "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                If KosiTarekabe1YChk = True Then
                    MessageBox.Show("１階Ｙ方向腰壁・垂れ壁で、" & _
                                    "加算できない壁があります。" & vbCr & _
                                    "壁の仕様が書かれていない壁が該当します。" & vbCr & _
                                    "原因として、" & vbCr & _
                                    "・90cm未満壁" & vbCr & _
                                    "・200cmを超える壁" & vbCr & _
                                    "・両端に耐力壁または準耐力壁がない" & vbCr & vbCr & _
                                    "確認が必要です。" & vbCr, "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                If KosiTarekabe2YChk = True Then
                    MessageBox.Show("２階Ｙ方向腰壁・垂れ壁で、" & _
                                    "加算できない壁があります。" & vbCr & _
                                    "壁の仕様が書かれていない壁が該当します。" & vbCr & _
                                    "原因として、" & vbCr & _
                                    "・90cm未満壁" & vbCr & _
                                    "・200cmを超える壁" & vbCr & _
                                    "・両端に耐力壁または準耐力壁がない" & vbCr & vbCr & _
                                    "確認が必要です。" & vbCr, "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                If KosiTarekabe1NChk = True Then
                    MessageBox.Show("１階斜め方向腰壁・垂れ壁で、" & _
                                    "加算できない壁があります。" & vbCr & _
                                    "壁の仕様が書かれていない壁が該当します。" & vbCr & _
                                    "原因として、" & vbCr & _
                                    "・90cm未満壁" & vbCr & _
                                    "・200cmを超える壁" & vbCr & _
                                    "・両端に耐力壁または準耐力壁がない" & vbCr & vbCr & _
                                    "確認が必要です。" & vbCr, "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                If KosiTarekabe2NChk = True Then
                    MessageBox.Show("２階斜め方向腰壁・垂れ壁で、" & _
                                    "加算できない壁があります。" & vbCr & _
                                    "壁の仕様が書かれていない壁が該当します。" & vbCr & _
                                    "原因として、" & vbCr & _
                                    "・90cm未満壁" & vbCr & _
                                    "・200cmを超える壁" & vbCr & _
                                    "・両端に耐力壁または準耐力壁がない" & vbCr & vbCr & _
                                    "確認が必要です。" & vbCr, "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                ' A KoTaRen flag reports waist or hanging walls that continue across a post. The
                ' text tells the user to replace, for example, two such walls with one wall from
                ' the first start to the second end, without deleting the middle post. It also
                ' says a merged wall longer than 200cm is not counted toward strength.
                If KoTaRen1XChk = True Then
                    MessageBox.Show("１階Ｘ方向腰壁・垂れ壁等が柱を挟んで、連続している所" & vbCr & _
                                    "があります。必ず壁の両端には、耐力壁または準耐力壁が" & vbCr & _
                                    "必要です。" & vbCr & vbCr & _
                                    "例として２連続の場合" & vbCr & _
                                    "中央の柱は削除しないで、片方の壁の始点から、もう一方" & vbCr & _
                                    "の壁の終点まで、１つの腰壁・垂れ壁等に置き換えて下さい。" & vbCr & vbCr & _
                                    "尚、置き換えた壁長が、２００ｃｍを超える場合は、" & vbCr & _
                                    "耐力に加算できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                If KoTaRen2XChk = True Then
                    MessageBox.Show("２階Ｘ方向腰壁・垂れ壁等が柱を挟んで、連続している所" & vbCr & _
                                    "があります。必ず壁の両端には、耐力壁または準耐力壁が" & vbCr & _
                                    "必要です。" & vbCr & vbCr & _
                                    "例として２連続の場合" & vbCr & _
                                    "中央の柱は削除しないで、片方の壁の始点から、もう一方" & vbCr & _
                                    "の壁の終点まで、１つの腰壁・垂れ壁等に置き換えて下さい。" & vbCr & vbCr & _
                                    "尚、置き換えた壁長が、２００ｃｍを超える場合は、" & vbCr & _
                                    "耐力に加算できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                If KoTaRen1YChk = True Then
                    MessageBox.Show("１階Ｙ方向腰壁・垂れ壁等が柱を挟んで、連続している所" & vbCr & _
                                    "があります。必ず壁の両端には、耐力壁または準耐力壁が" & vbCr & _
                                    "必要です。" & vbCr & vbCr & _
                                    "例として２連続の場合" & vbCr & _
                                    "中央の柱は削除しないで、片方の壁の始点から、もう一方" & vbCr & _
                                    "の壁の終点まで、１つの腰壁・垂れ壁等に置き換えて下さい。" & vbCr & vbCr & _
                                    "尚、置き換えた壁長が、２００ｃｍを超える場合は、" & vbCr & _
                                    "耐力に加算できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                If KoTaRen2YChk = True Then
                    MessageBox.Show("２階Ｙ方向腰壁・垂れ壁等が柱を挟んで、連続している所" & vbCr & _
                                    "があります。必ず壁の両端には、耐力壁または準耐力壁が" & vbCr & _
                                    "必要です。" & vbCr & vbCr & _
                                    "例として２連続の場合" & vbCr & _
                                    "中央の柱は削除しないで、片方の壁の始点から、もう一方" & vbCr & _
                                    "の壁の終点まで、１つの腰壁・垂れ壁等に置き換えて下さい。" & vbCr & vbCr & _
                                    "尚、置き換えた壁長が、２００ｃｍを超える場合は、" & vbCr & _
                                    "耐力に加算できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                If KoTaRen1NChk = True Then
                    MessageBox.Show("１階斜め方向腰壁・垂れ壁等が柱を挟んで、連続している所" & vbCr & _
                                    "があります。必ず壁の両端には、耐力壁または準耐力壁が" & vbCr & _
                                    "必要です。" & vbCr & vbCr & _
                                    "例として２連続の場合" & vbCr & _
                                    "中央の柱は削除しないで、片方の壁の始点から、もう一方" & vbCr & _
                                    "の壁の終点まで、１つの腰壁・垂れ壁等に置き換えて下さい。" & vbCr & vbCr & _
                                    "尚、置き換えた壁長が、２００ｃｍを超える場合は、" & vbCr & _
                                    "耐力に加算できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                If KoTaRen2NChk = True Then
                    MessageBox.Show("２階斜め方向腰壁・垂れ壁等が柱を挟んで、連続している所" & vbCr & _
                                    "があります。必ず壁の両端には、耐力壁または準耐力壁が" & vbCr & _
                                    "必要です。" & vbCr & vbCr & _
                                    "例として２連続の場合" & vbCr & _
                                    "中央の柱は削除しないで、片方の壁の始点から、もう一方" & vbCr & _
                                    "の壁の終点まで、１つの腰壁・垂れ壁等に置き換えて下さい。" & vbCr & vbCr & _
                                    "尚、置き換えた壁長が、２００ｃｍを超える場合は、" & vbCr & _
                                    "耐力に加算できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                End If

        End Select


        ' These three blocks refresh the floor selection. The checked floor button is moved to
        ' another floor and straight back, so its Checked value changes twice and the floor
        ' buttons' CheckedChanged handling runs again under the mode just set. Traced with floor 1
        ' checked: this block goes 1 to 3 to 1, and the later blocks are skipped once floor 1 is
        ' checked again and the buttons uncheck each other.
        If Radio１階.Checked = True Then
            Radio３階.Checked = True
            Radio１階.Checked = True
        End If
        ' Floor 2 uses floor 3 as its temporary choice, just as floor 1 does.
        If Radio２階.Checked = True Then
            Radio３階.Checked = True
            Radio２階.Checked = True
        End If
        ' Floor 3 is tested last and uses floor 1 as its temporary choice. The order matters
        ' because the earlier blocks briefly check floor 3. When the buttons uncheck each other,
        ' floor 3 is already unchecked again by the time this test runs, so exactly one block
        ' fires for each starting floor.
        If Radio３階.Checked = True Then
            Radio１階.Checked = True
            Radio３階.Checked = True
        End If

    End Sub

End Class
