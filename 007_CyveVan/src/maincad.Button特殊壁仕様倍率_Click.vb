' Handles keyboard entry and the wall-specification panel on the main form. The KeyPress handlers
' keep only digits, '.' and backspace, and Enter moves focus through the wall-spec fields: 倍率２ →
' 要素３ (or 要素１ when 要素３ is disabled) → 倍率３ → 要素１. The origin radio handler stores the chosen corner
' in SinGenten, then calls ToriSinSeiri and GamenSaihyoji to redraw. Each spec button stores its
' zero-based row in KabeShiyoSentaku, fills the panel from that row of KabeYoso, locks the menus,
' toolbar and tab control, and then shows Panel壁仕様設定.
Partial Public Class maincad
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Enter moves to the next field, and any other key goes through the same digit filter as the
	''' other numeric boxes.
	''' </summary>
	Private Sub Text壁仕倍率２_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text壁仕倍率２.KeyPress
		
        If e.KeyChar = Chr(13) Then
            ' When a brace is selected, the button handler disables 要素３, so Enter skips it and
            ' wraps back to the first element field.
            If Text壁仕要素３.Enabled = True Then
                Text壁仕要素３.Focus()
            Else
                Text壁仕要素１.Focus()
            End If
            ' Marking the key handled stops the carriage return from reaching the single-line box,
            ' which would otherwise beep.
            e.Handled = True
        ElseIf (e.KeyChar < "0" Or "9" < e.KeyChar) And (e.KeyChar <> vbBack) And (e.KeyChar <> ".") Then
            e.Handled = True
        End If
		
	End Sub
	'************************************************************************************************
	Private Sub Text壁仕要素３_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text壁仕要素３.KeyDown
		
		' Up and Down move between the element fields like rows. Left and Right match cases with
		' no body, so they are not marked handled and still move the caret inside the text.
		Select Case e.KeyCode
			Case System.Windows.Forms.Keys.Up
				Text壁仕要素２.Focus()
				e.Handled = True
			Case System.Windows.Forms.Keys.Left
			Case System.Windows.Forms.Keys.Right
			Case System.Windows.Forms.Keys.Down
				Text壁仕要素１.Focus()
				e.Handled = True
		End Select
		
	End Sub
	''' <summary>
	''' Enter jumps from the third element to its factor. Other keys are not filtered, because
	''' element fields take free text.
	''' </summary>
	Private Sub Text壁仕要素３_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text壁仕要素３.KeyPress
		
		If e.KeyChar = Chr(13) Then
			Text壁仕倍率３.Focus()
			e.Handled = True
		End If
	End Sub
	'************************************************************************************************
	Private Sub Text壁仕倍率３_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text壁仕倍率３.KeyPress
		
		' This is the last field in the Enter chain, so focus wraps back to the first element
		' field.
		If e.KeyChar = Chr(13) Then
			Text壁仕要素１.Focus()
			e.Handled = True
		ElseIf (e.KeyChar < "0" Or "9" < e.KeyChar) And (e.KeyChar <> vbBack) And (e.KeyChar <> ".") Then 
			e.Handled = True
		End If
		
	End Sub
	''' <summary>
	''' A single handler serves every numeric entry box on the form's tabs, so changing the filter
	''' here changes all of them together.
	''' </summary>
	Private Sub Text数字以外_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
		Textばらつき.KeyPress, Text地震地域係数.KeyPress, Text３種地盤.KeyPress, Text２種地盤.KeyPress, Text１種地盤.KeyPress, Text単位グリッド.KeyPress, _
		Text100.KeyPress, Text200.KeyPress, Text300.KeyPress, Text303.KeyPress, Text203.KeyPress, Text103.KeyPress, _
		Text302.KeyPress, Text301.KeyPress, Text201.KeyPress, Text202.KeyPress, Text102.KeyPress, Text101.KeyPress, _
		Text耐風屋根勾配.KeyPress, Text特壁倍率.KeyPress, _
		Text布基礎合計重.KeyPress, Text布基礎無し重.KeyPress, Text布基礎２階重.KeyPress, Text布基礎平家重.KeyPress, Text布基礎無し長.KeyPress, _
		Text布基礎単位重.KeyPress, Text布基礎２階長.KeyPress, Text布基礎平家長.KeyPress, Text布基礎ベース巾.KeyPress, Text布基礎立壁高2.KeyPress, _
		Text布基礎立壁高1.KeyPress, Text布基礎立壁厚.KeyPress, Text布基礎土コン重.KeyPress, Text布基礎コン重.KeyPress, _
		Textベタ基礎内立高.KeyPress, Textベタ基礎外立高.KeyPress, Textベタ基礎内立重.KeyPress, Textベタ基礎面.KeyPress, Textベタ基礎厚.KeyPress, _
		Textベタ基礎内立厚.KeyPress, Textベタ基礎外立厚.KeyPress, Textベタ基礎コン重.KeyPress, Textベタ基礎内立長.KeyPress, Textベタ基礎外立長.KeyPress, _
		Textベタ基礎採用重量.KeyPress, Textベタ基礎重.KeyPress, Textベタ基礎外立重.KeyPress, _
		Text床仕上重量33.KeyPress, Text床仕上重量32.KeyPress, Text床仕上重量31.KeyPress, Text床採用重量3.KeyPress, Text床積載荷重3.KeyPress, _
		Text床重量3.KeyPress, Text床面積3.KeyPress, _
		Text内壁採用重量3.KeyPress, Text内壁仕上重量33.KeyPress, Text内壁仕上重量32.KeyPress, Text内壁仕上重量31.KeyPress, Text内壁開口率3.KeyPress, _
		Text内壁長3.KeyPress, Text内壁重量3.KeyPress, Text内壁面積3.KeyPress, _
		Text外壁採用重量3.KeyPress, Text外壁仕上重量33.KeyPress, Text外壁仕上重量32.KeyPress, Text外壁仕上重量31.KeyPress, Text外壁開口率3.KeyPress, _
		Text外壁長3.KeyPress, Text外壁重量3.KeyPress, Text外壁面積3.KeyPress, _
		Text小屋裏面積3.KeyPress, Text小屋裏積載3.KeyPress, Text小屋裏荷重3.KeyPress, Text小屋裏重量3.KeyPress, _
		Text屋根採用重量3.KeyPress, Text屋根仕上重量31.KeyPress, Text屋根勾配係数3.KeyPress, Text屋根仕上重量33.KeyPress, Text屋根仕上重量32.KeyPress, _
		Text軒の出係数3.KeyPress, Text屋根単位重量3.KeyPress, Text屋根重量3.KeyPress, Text屋根面積3.KeyPress, _
		Textバル採用重量2.KeyPress, Textバル積載2.KeyPress, Textバル荷重2.KeyPress, Textバル重量2.KeyPress, Textバル面積2.KeyPress, _
		Text床仕上重量23.KeyPress, Text床仕上重量22.KeyPress, Text床仕上重量21.KeyPress, Text床採用重量2.KeyPress, Text床積載荷重2.KeyPress, _
		Text床重量2.KeyPress, Text床面積2.KeyPress, _
		Text内壁採用重量2.KeyPress, Text内壁仕上重量23.KeyPress, Text内壁仕上重量22.KeyPress, Text内壁仕上重量21.KeyPress, Text内壁開口率2.KeyPress, _
		Text内壁長2.KeyPress, Text内壁重量2.KeyPress, Text内壁面積2.KeyPress, _
		Text外壁採用重量2.KeyPress, Text外壁仕上重量23.KeyPress, Text外壁仕上重量22.KeyPress, Text外壁仕上重量21.KeyPress, Text外壁開口率2.KeyPress, _
		Text外壁長2.KeyPress, Text外壁重量2.KeyPress, Text外壁面積2.KeyPress, _
		Text小屋裏面積2.KeyPress, Text小屋裏積載2.KeyPress, Text小屋裏荷重2.KeyPress, Text小屋裏重量2.KeyPress, _
		Text屋根採用重量2.KeyPress, Text屋根仕上重量21.KeyPress, Text屋根勾配係数2.KeyPress, Text屋根仕上重量23.KeyPress, Text屋根仕上重量22.KeyPress, _
		Text軒の出係数2.KeyPress, Text屋根単位重量2.KeyPress, Text屋根重量2.KeyPress, Text屋根面積2.KeyPress, _
		Textバル採用重量1.KeyPress, Textバル積載1.KeyPress, Textバル荷重1.KeyPress, Textバル重量1.KeyPress, Textバル面積1.KeyPress, _
		Text床仕上重量13.KeyPress, Text床仕上重量12.KeyPress, Text床仕上重量11.KeyPress, Text床採用重量1.KeyPress, Text床積載荷重1.KeyPress, _
		Text床重量1.KeyPress, Text床面積1.KeyPress, _
		Text内壁採用重量1.KeyPress, Text内壁仕上重量13.KeyPress, Text内壁仕上重量12.KeyPress, Text内壁仕上重量11.KeyPress, Text内壁開口率1.KeyPress, _
		Text内壁長1.KeyPress, Text内壁重量1.KeyPress, Text内壁面積1.KeyPress, _
		Text外壁採用重量1.KeyPress, Text外壁仕上重量13.KeyPress, Text外壁仕上重量12.KeyPress, Text外壁仕上重量11.KeyPress, Text外壁開口率1.KeyPress, _
		Text外壁長1.KeyPress, Text外壁重量1.KeyPress, Text外壁面積1.KeyPress, _
		Text小屋裏面積1.KeyPress, Text小屋裏積載1.KeyPress, Text小屋裏荷重1.KeyPress, Text小屋裏重量1.KeyPress, _
		Text屋根採用重量1.KeyPress, Text屋根仕上重量11.KeyPress, Text屋根勾配係数1.KeyPress, Text屋根仕上重量13.KeyPress, Text屋根仕上重量12.KeyPress, _
		Text軒の出係数1.KeyPress, Text屋根単位重量1.KeyPress, Text屋根重量1.KeyPress, Text屋根面積1.KeyPress, _
		Text布必要地耐力その他.KeyPress, Text布必要地耐力平家.KeyPress, Text布地耐力その他長.KeyPress, Text布地耐力平家長.KeyPress, _
		Text布地耐力その他重.KeyPress, Text布地耐力平家重.KeyPress, Text布地耐力その他均.KeyPress, Text布地耐力平家均.KeyPress, _
		Text地耐力その他.KeyPress, Text地耐力平家.KeyPress, Text地耐力床面3.KeyPress, Text地耐力床面2.KeyPress, Text地耐力床面1.KeyPress, _
		Text地耐力重量計.KeyPress, Text地耐力重量0.KeyPress, Text地耐力重量3.KeyPress, Text地耐力重量2.KeyPress, Text地耐力重量1.KeyPress, _
		Text地耐力階高３階.KeyPress, Text地耐力階高２階.KeyPress, Text地耐力階高１階.KeyPress, _
		Text屋根積載3.KeyPress, Text屋根積載2.KeyPress, Text屋根積載1.KeyPress
		
		
		' The flag is set on every key press, including keys that are then rejected, so it records
		' that the user typed in one of these boxes, not that a value changed.
		GaiyoSetteiCHK = True
		If (e.KeyChar < "0" Or "9" < e.KeyChar) And (e.KeyChar <> vbBack) And (e.KeyChar <> ".") Then e.Handled = True
		
		
	End Sub
	'************************************************************************************************
	
	Private Sub Radio芯原点_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio原点左下.CheckedChanged, Radio原点右下.CheckedChanged, Radio原点左上.CheckedChanged, Radio原点右上.CheckedChanged
		
		
		' The wait cursor covers the recalculation and redraw, and it is restored to default once
		' both calls return.
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		' All four buttons are reset to the control colour first, so only the checked one ends up
		' highlighted.
		Radio原点左下.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
		Radio原点左上.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
		Radio原点右下.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
		Radio原点右上.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
		
		' The checked button sets SinGenten: lower-left 0, upper-left 1, upper-right 2,
		' lower-right 3. If no button is checked, SinGenten keeps its previous value but the
		' highlights are still cleared.
		If Radio原点左下.Checked = True Then
			SinGenten = 0
			Radio原点左下.BackColor = System.Drawing.Color.FromARGB(192, 255, 255)
		ElseIf Radio原点左上.Checked = True Then 
			SinGenten = 1
			Radio原点左上.BackColor = System.Drawing.Color.FromARGB(192, 255, 255)
		ElseIf Radio原点右上.Checked = True Then 
			SinGenten = 2
			Radio原点右上.BackColor = System.Drawing.Color.FromARGB(192, 255, 255)
		ElseIf Radio原点右下.Checked = True Then 
			SinGenten = 3
			Radio原点右下.BackColor = System.Drawing.Color.FromARGB(192, 255, 255)
		End If
		
		
		' The grid lines are reprocessed before the redraw, so the screen reflects the new origin
		' corner.
		ToriSinSeiri()
		
		
		GamenSaihyoji()
		
		
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		
	End Sub
	
	''' <summary>
	''' Holds the zero-based KabeYoso row chosen by the last spec button; every read of KabeYoso in
	''' the click handler uses it as the first index.
	''' </summary>
	Private KabeShiyoSentaku As Object
    Private Sub Button特殊壁仕様倍率_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button特殊仕倍Ａ.Click, Button特殊仕倍Ｔ.Click, Button特殊仕倍Ｓ.Click, Button特殊仕倍Ｒ.Click, Button特殊仕倍Ｑ.Click, Button特殊仕倍Ｐ.Click, Button特殊仕倍Ｏ.Click, Button特殊仕倍Ｎ.Click, Button特殊仕倍Ｍ.Click, Button特殊仕倍Ｌ.Click, Button特殊仕倍Ｋ.Click, Button特殊仕倍Ｊ.Click, Button特殊仕倍Ｉ.Click, Button特殊仕倍Ｈ.Click, Button特殊仕倍Ｇ.Click, Button特殊仕倍Ｆ.Click, Button特殊仕倍Ｅ.Click, Button特殊仕倍Ｄ.Click, Button特殊仕倍Ｃ.Click, Button特殊仕倍Ｂ.Click

        ' The button Tag is read late-bound and is 1-based (1 to 20 for A to T). For example,
        ' button Ｃ has tag 3, which gives row 2.
        KabeShiyoSentaku = sender.tag - 1

        ' Each tag sets the matching letter in the panel heading. A tag outside 1 to 20 leaves the
        ' heading as it was.
        If sender.tag = 1 Then
            Label特殊壁仕様.Text = "壁仕様　Ａ"
        End If
        If sender.tag = 2 Then
            Label特殊壁仕様.Text = "壁仕様　Ｂ"
        End If
        If sender.tag = 3 Then
            Label特殊壁仕様.Text = "壁仕様　Ｃ"
        End If
        If sender.tag = 4 Then
            Label特殊壁仕様.Text = "壁仕様　Ｄ"
        End If
        If sender.tag = 5 Then
            Label特殊壁仕様.Text = "壁仕様　Ｅ"
        End If
        If sender.tag = 6 Then
            Label特殊壁仕様.Text = "壁仕様　Ｆ"
        End If
        If sender.tag = 7 Then
            Label特殊壁仕様.Text = "壁仕様　Ｇ"
        End If
        If sender.tag = 8 Then
            Label特殊壁仕様.Text = "壁仕様　Ｈ"
        End If
        If sender.tag = 9 Then
            Label特殊壁仕様.Text = "壁仕様　Ｉ"
        End If
        If sender.tag = 10 Then
            Label特殊壁仕様.Text = "壁仕様　Ｊ"
        End If

        If sender.tag = 11 Then
            Label特殊壁仕様.Text = "壁仕様　Ｋ"
        End If
        If sender.tag = 12 Then
            Label特殊壁仕様.Text = "壁仕様　Ｌ"
        End If
        If sender.tag = 13 Then
            Label特殊壁仕様.Text = "壁仕様　Ｍ"
        End If
        If sender.tag = 14 Then
            Label特殊壁仕様.Text = "壁仕様　Ｎ"
        End If
        If sender.tag = 15 Then
            Label特殊壁仕様.Text = "壁仕様　Ｏ"
        End If
        If sender.tag = 16 Then
            Label特殊壁仕様.Text = "壁仕様　Ｐ"
        End If
        If sender.tag = 17 Then
            Label特殊壁仕様.Text = "壁仕様　Ｑ"
        End If
        If sender.tag = 18 Then
            Label特殊壁仕様.Text = "壁仕様　Ｒ"
        End If
        If sender.tag = 19 Then
            Label特殊壁仕様.Text = "壁仕様　Ｓ"
        End If
        If sender.tag = 20 Then
            Label特殊壁仕様.Text = "壁仕様　Ｔ"
        End If

        ' Every field is cleared before loading, so no value from a previously opened spec remains
        ' when the row has an empty or zero entry.
        Text壁仕要素１.Text = ""
        Text壁仕要素２.Text = ""
        Text壁仕要素３.Text = ""
        Text壁仕倍率１.Text = ""
        Text壁仕倍率２.Text = ""
        Text壁仕倍率３.Text = ""
        Label壁仕倍率４.Text = ""
        Label壁仕倍率計.Text = ""
        '-------------------------------------------------------------------------------
        TextＮ値倍率１.Text = ""
        TextＮ値倍率２.Text = ""
        TextＮ値倍率３.Text = ""
        LabelＮ値倍率計.Text = ""

        '-------------------------------------------------------------------------------

        Text壁仕メモ.Text = ""

        ' The N-value check is reset here, and the KabeYoso flag in column 9 decides its final
        ' state further down.
        CheckＮ値用倍率.Checked = False

        ' Dir returns an empty string when the memo file does not exist. In that case the memo box
        ' stays empty.
        If Dir(KihonFolder & "\特殊壁メモＮ.dat") = "" Then

        Else

            ' The memo file has a fixed name and does not depend on the selected spec, so every
            ' button shows the same memo.
            Dim color_data(1)
            fileNO = FreeFile()
            ' The file is read in VB binary format into a two-element array (indices 0 and 1), and
            ' the handle is closed right after reading.
            FileOpen(fileNO, KihonFolder & "\特殊壁メモＮ.dat", OpenMode.Binary, OpenAccess.Read)
            FileGet(fileNO, color_data)
            FileClose(fileNO)

            ' Only element 1 of the stored array is displayed.
            Text壁仕メモ.Text = color_data(1)

        End If

        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        通り芯編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        ツールToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        ' The menus, toolbar and tabs are disabled so that only the panel shown at the end can be
        ' used while a spec is being edited.
        ToolStrip1.Enabled = False
        TabControl1.Enabled = False

        ' Columns 0 to 2 of the row are the three element texts, copied as they are.
        Text壁仕要素１.Text = KabeYoso(KabeShiyoSentaku, 0)
        Text壁仕要素２.Text = KabeYoso(KabeShiyoSentaku, 1)
        Text壁仕要素３.Text = KabeYoso(KabeShiyoSentaku, 2)

        ' Columns 3 to 5 are the factors. They are shown with two decimals only when greater than
        ' zero, so 2.5 displays as "2.50" and 0 leaves the box blank.
        If KabeYoso(KabeShiyoSentaku, 3) > 0 Then Text壁仕倍率１.Text = Format(KabeYoso(KabeShiyoSentaku, 3), "0.00")
        If KabeYoso(KabeShiyoSentaku, 4) > 0 Then Text壁仕倍率２.Text = Format(KabeYoso(KabeShiyoSentaku, 4), "0.00")
        If KabeYoso(KabeShiyoSentaku, 5) > 0 Then Text壁仕倍率３.Text = Format(KabeYoso(KabeShiyoSentaku, 5), "0.00")

        '-------------------------------------------------------------------------------
        If KabeYoso(KabeShiyoSentaku, 9) = 1 Then
            ' A value of 1 in column 9 turns on the separate N-value factors. Columns 10 to 12 are
            ' then shown with the same positive-only "0.00" rule.
            CheckＮ値用倍率.Checked = True
            CheckＮ値用倍率.BackColor = System.Drawing.Color.FromARGB(192, 255, 255)
            TextＮ値倍率１.Enabled = True
            TextＮ値倍率２.Enabled = True
            TextＮ値倍率３.Enabled = True
            LabelＮ値倍率計.Enabled = True
            Label336.Enabled = True

            If KabeYoso(KabeShiyoSentaku, 10) > 0 Then TextＮ値倍率１.Text = Format(KabeYoso(KabeShiyoSentaku, 10), "0.00")
            If KabeYoso(KabeShiyoSentaku, 11) > 0 Then TextＮ値倍率２.Text = Format(KabeYoso(KabeShiyoSentaku, 11), "0.00")
            If KabeYoso(KabeShiyoSentaku, 12) > 0 Then TextＮ値倍率３.Text = Format(KabeYoso(KabeShiyoSentaku, 12), "0.00")
        Else
            ' Without the flag, the N-value fields are disabled and blanked, so stale values
            ' cannot be seen or edited.
            CheckＮ値用倍率.Checked = False
            CheckＮ値用倍率.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            TextＮ値倍率１.Enabled = False
            TextＮ値倍率２.Enabled = False
            TextＮ値倍率３.Enabled = False
            LabelＮ値倍率計.Enabled = False
            Label336.Enabled = False

            TextＮ値倍率１.Text = ""
            TextＮ値倍率２.Text = ""
            TextＮ値倍率３.Text = ""
            LabelＮ値倍率計.Text = ""
        End If
        '-------------------------------------------------------------------------------
        If Val(KabeYoso(KabeShiyoSentaku, 7)) > 0 Then

            ' Column 7 holds a brace code; any value above zero enables the brace group. Val is
            ' used, so a non-numeric entry counts as 0 and takes the no-brace branch.
            Check筋かい切替.Checked = True
            Check筋かい切替.BackColor = System.Drawing.Color.FromARGB(192, 255, 255)
            GroupBox55.Enabled = True
            Label壁仕倍率４.Enabled = True
            Label壁仕倍率４.BackColor = System.Drawing.Color.White

            ' The brace takes the place of the third element, so the third element, its factor and
            ' its N-value factor are cleared and locked.
            Text壁仕要素３.Text = ""
            Text壁仕倍率３.Text = ""
            Text壁仕要素３.Enabled = False
            Text壁仕倍率３.Enabled = False
            TextＮ値倍率３.Text = ""
            TextＮ値倍率３.Enabled = False

            ' The code picks the radio button and the fixed factor: 1 or 2 gives 1.50, 3 gives
            ' 3.00, 4 or 5 gives 2.00, 6 gives 4.00, 7 or 8 gives 3.00, and 9 gives 5.00. A code
            ' above 9 enables the group but leaves the factor label blank.
            If Val(KabeYoso(KabeShiyoSentaku, 7)) = 1 Or Val(KabeYoso(KabeShiyoSentaku, 7)) = 2 Then
                Radio壁仕筋30.Checked = True
                Label壁仕倍率４.Text = "1.50"
            ElseIf Val(KabeYoso(KabeShiyoSentaku, 7)) = 3 Then
                Radio壁仕筋302.Checked = True
                Label壁仕倍率４.Text = "3.00"
            ElseIf Val(KabeYoso(KabeShiyoSentaku, 7)) = 4 Or Val(KabeYoso(KabeShiyoSentaku, 7)) = 5 Then
                Radio壁仕筋45.Checked = True
                Label壁仕倍率４.Text = "2.00"
            ElseIf Val(KabeYoso(KabeShiyoSentaku, 7)) = 6 Then
                Radio壁仕筋452.Checked = True
                Label壁仕倍率４.Text = "4.00"
            ElseIf Val(KabeYoso(KabeShiyoSentaku, 7)) = 7 Or Val(KabeYoso(KabeShiyoSentaku, 7)) = 8 Then
                Radio壁仕筋90.Checked = True
                Label壁仕倍率４.Text = "3.00"
            ElseIf Val(KabeYoso(KabeShiyoSentaku, 7)) = 9 Then
                Radio壁仕筋902.Checked = True
                Label壁仕倍率４.Text = "5.00"
            End If

        Else

            ' With no brace code, the "none" option is checked and the fourth factor label is
            ' greyed out and emptied.
            Radio壁仕筋なし.Checked = True
            Check筋かい切替.Checked = False
            Check筋かい切替.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)

            GroupBox55.Enabled = False
            Radio壁仕筋なし.Checked = True

            Label壁仕倍率４.Text = ""
            Label壁仕倍率４.Enabled = False
            Label壁仕倍率４.BackColor = System.Drawing.Color.Gainsboro

            ' The third element and its factor are enabled again, because a spec opened earlier
            ' may have left them disabled.
            Text壁仕要素３.Enabled = True
            Text壁仕倍率３.Enabled = True

        End If

        ' The panel is shown only after every field is filled, so the user never sees a
        ' half-loaded spec.
        Panel壁仕様設定.Visible = True

    End Sub
End Class
