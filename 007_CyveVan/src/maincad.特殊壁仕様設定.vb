' Stores a special wall specification typed into the settings panel as row KabeShiyoSentaku of the
' KabeYoso table, copies another row onto that row, and keeps the bracing controls and their
' multiplier label in step. The set, clear and back buttons share one handler that reads each
' button's Tag: set validates the element and multiplier pairs and then calls 特殊壁仕様設定. That method
' rounds the multipliers, totals and caps them, and records bracing and N-value multipliers before
' calling YosoKinyu. Set, back and a confirmed copy re-enable the menus, toolbar and tabs, hide
' their panel and restore TabPage4's scroll position. Each change to the table sets HozonCHK.
Imports System.Security.Cryptography
Imports System.Drawing.Printing


Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Columns written to the selected row: 0 to 2 element text, 3 to 5 multipliers, 6 total capped
    ''' at 5, 7 bracing code, 8 uncapped total when over 5 and otherwise 0, 9 N-value flag, 10 to 12
    ''' N-value multipliers, 13 N-value total text.
    ''' </summary>
    Private Sub 特殊壁仕様設定()
        HozonCHK = True  '保存 
        KabeYoso(KabeShiyoSentaku, 7) = 0
        KabeYoso(KabeShiyoSentaku, 0) = Text壁仕要素１.Text
        KabeYoso(KabeShiyoSentaku, 1) = Text壁仕要素２.Text
        KabeYoso(KabeShiyoSentaku, 2) = Text壁仕要素３.Text
        ' Multipliers are cut to two decimals, and the added 0.01 keeps a value such as 2.5 stored
        ' as 2.4999 from dropping a cent; for "2.345", 234.5 + 0.01 = 234.51, Fix gives 234,
        ' stored as 2.34. A blank box gives Val 0.
        KabeYoso(KabeShiyoSentaku, 3) = Fix(Val(Text壁仕倍率１.Text) * 100 + 0.01) / 100
        If Val(Text壁仕倍率２.Text) = 0 Then
            KabeYoso(KabeShiyoSentaku, 4) = 0
        Else
            KabeYoso(KabeShiyoSentaku, 4) = Fix(Val(Text壁仕倍率２.Text) * 100 + 0.01) / 100
        End If
        If Val(Text壁仕倍率３.Text) = 0 Then
            KabeYoso(KabeShiyoSentaku, 5) = 0
        Else
            KabeYoso(KabeShiyoSentaku, 5) = Fix(Val(Text壁仕倍率３.Text) * 100 + 0.01) / 100
        End If

        ' The bracing label is "" when bracing is off, so Val adds 0. With bracing on, element 3's
        ' multiplier box has been cleared, so the bracing value is counted once, through the
        ' label.
        KabeYoso(KabeShiyoSentaku, 6) = Val(KabeYoso(KabeShiyoSentaku, 3)) + Val(KabeYoso(KabeShiyoSentaku, 4)) + Val(KabeYoso(KabeShiyoSentaku, 5)) + Fix(Val(Label壁仕倍率４.Text) * 100 + 0.01) / 100

        KabeYoso(KabeShiyoSentaku, 8) = Val(KabeYoso(KabeShiyoSentaku, 3)) + Val(KabeYoso(KabeShiyoSentaku, 4)) + Val(KabeYoso(KabeShiyoSentaku, 5)) + Fix(Val(Label壁仕倍率４.Text) * 100 + 0.01) / 100

        ' Example: 2.5 + 1.0 + 0 + 1.5 = 5.0 is not over 5, so column 6 stays 5.0 and column 8 is
        ' zeroed; 3 + 2 + 1.5 = 6.5 caps column 6 at 5 and keeps 6.5 in column 8.
        If KabeYoso(KabeShiyoSentaku, 6) > 5 Then
            KabeYoso(KabeShiyoSentaku, 6) = 5
        Else
            KabeYoso(KabeShiyoSentaku, 8) = 0
        End If

        '筋かい
        If Check筋かい切替.Checked Then
            If Radio壁仕筋なし.Checked = True Then
                KabeYoso(KabeShiyoSentaku, 7) = 0
                KabeYoso(KabeShiyoSentaku, 2) = ""
                KabeYoso(KabeShiyoSentaku, 5) = 0

            ElseIf Radio壁仕筋30.Checked = True Then
                KabeYoso(KabeShiyoSentaku, 7) = 1
                KabeYoso(KabeShiyoSentaku, 2) = "片筋かい 30*90"
                KabeYoso(KabeShiyoSentaku, 5) = 1.5

            ElseIf Radio壁仕筋302.Checked = True Then
                KabeYoso(KabeShiyoSentaku, 7) = 3
                KabeYoso(KabeShiyoSentaku, 2) = "たすき掛 30*90"
                KabeYoso(KabeShiyoSentaku, 5) = 3

            ElseIf Radio壁仕筋45.Checked = True Then
                KabeYoso(KabeShiyoSentaku, 7) = 4
                KabeYoso(KabeShiyoSentaku, 2) = "片筋かい 45*90"
                KabeYoso(KabeShiyoSentaku, 5) = 2

            ElseIf Radio壁仕筋452.Checked = True Then
                KabeYoso(KabeShiyoSentaku, 7) = 6
                KabeYoso(KabeShiyoSentaku, 2) = "たすき掛 45*90"
                KabeYoso(KabeShiyoSentaku, 5) = 4

            ElseIf Radio壁仕筋90.Checked = True Then
                KabeYoso(KabeShiyoSentaku, 7) = 7
                KabeYoso(KabeShiyoSentaku, 2) = "片筋かい 90*90"
                KabeYoso(KabeShiyoSentaku, 5) = 3

            ElseIf Radio壁仕筋902.Checked = True Then
                KabeYoso(KabeShiyoSentaku, 7) = 9
                KabeYoso(KabeShiyoSentaku, 2) = "たすき掛 90*90"
                KabeYoso(KabeShiyoSentaku, 5) = 5

            End If
        Else
            KabeYoso(KabeShiyoSentaku, 7) = 0
        End If

        'N値用倍率
        If CheckＮ値用倍率.Checked Then

            ' The N-value flag in column 9 is set only when at least one N-value multiplier is
            ' non-zero and the N-value total label is larger than the wall total label; both
            ' labels are compared as numbers through Val.
            If (Val(TextＮ値倍率１.Text) = 0 And Val(TextＮ値倍率２.Text) = 0 And Val(TextＮ値倍率３.Text) = 0) Then
                KabeYoso(KabeShiyoSentaku, 9) = 0
                KabeYoso(KabeShiyoSentaku, 10) = 0
                KabeYoso(KabeShiyoSentaku, 11) = 0
                KabeYoso(KabeShiyoSentaku, 12) = 0
                KabeYoso(KabeShiyoSentaku, 13) = 0
            ElseIf Val(Label壁仕倍率計.Text) >= Val(LabelＮ値倍率計.Text) Then
                KabeYoso(KabeShiyoSentaku, 9) = 0
                KabeYoso(KabeShiyoSentaku, 10) = 0
                KabeYoso(KabeShiyoSentaku, 11) = 0
                KabeYoso(KabeShiyoSentaku, 12) = 0
                KabeYoso(KabeShiyoSentaku, 13) = 0
            Else
                KabeYoso(KabeShiyoSentaku, 9) = 1

                If Val(TextＮ値倍率１.Text) = 0 Then
                    KabeYoso(KabeShiyoSentaku, 10) = 0
                Else
                    KabeYoso(KabeShiyoSentaku, 10) = Fix(Val(TextＮ値倍率１.Text) * 100 + 0.01) / 100
                End If

                If Val(TextＮ値倍率２.Text) = 0 Then
                    KabeYoso(KabeShiyoSentaku, 11) = 0
                Else
                    KabeYoso(KabeShiyoSentaku, 11) = Fix(Val(TextＮ値倍率２.Text) * 100 + 0.01) / 100
                End If

                If Val(TextＮ値倍率３.Text) = 0 Then
                    KabeYoso(KabeShiyoSentaku, 12) = 0
                Else
                    KabeYoso(KabeShiyoSentaku, 12) = Fix(Val(TextＮ値倍率３.Text) * 100 + 0.01) / 100
                End If

                ' The total is stored as the label's text without the two-decimal cut applied to
                ' columns 10 to 12.
                KabeYoso(KabeShiyoSentaku, 13) = LabelＮ値倍率計.Text
            End If

        Else
            KabeYoso(KabeShiyoSentaku, 9) = 0
            KabeYoso(KabeShiyoSentaku, 10) = 0
            KabeYoso(KabeShiyoSentaku, 11) = 0
            KabeYoso(KabeShiyoSentaku, 12) = 0
            KabeYoso(KabeShiyoSentaku, 13) = 0
        End If

        ' Runs only after every column of the row has been written, so it sees the finished row.
        YosoKinyu()


    End Sub

    ''' <summary>
    ''' Tag 1 is set and Tag 2 is clear, which returns early and leaves the panel open. Any other
    ''' Tag skips the Select Case and only closes the panel.
    ''' </summary>
    Private Sub Button特殊壁仕様設定_Click(sender As Object, e As EventArgs) Handles Button壁仕様設定.Click, Button壁仕様クリア.Click, Button壁仕様戻る.Click
        Dim FSC As Single

        Select Case sender.tag
            Case 1
                ' The first pair must be both filled or both empty. Pairs 2 and 3 reject only a
                ' multiplier without element text, so text with a zero multiplier passes.
                If (Text壁仕要素１.Text = "" And Val(Text壁仕倍率１.Text) > 0) Or (Text壁仕要素１.Text <> "" And Val(Text壁仕倍率１.Text) = 0) Then
                    MessageBox.Show("壁仕様が入力されているが、壁倍率が入力されていない。" & vbCr &
                        "または" & vbCr &
                        "壁仕様が入力されていないが、壁倍率が入力されている。" & vbCr &
                        "箇所があります。" & vbCr & vbCr &
                        "両方とも入力が必要です。",
                    "情報",
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                ElseIf (Text壁仕要素２.Text = "" And Val(Text壁仕倍率２.Text) > 0) Or (Text壁仕要素３.Text = "" And Val(Text壁仕倍率３.Text) > 0) Then
                    MessageBox.Show("壁仕様が入力されていないが、壁倍率が入力されている" & vbCr &
                        "箇所があります。",
                "情報",
                MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                Else
                    特殊壁仕様設定()
                End If

            Case 2
                Text壁仕要素１.Text = ""
                Text壁仕要素２.Text = ""
                Text壁仕要素３.Text = ""
                Text壁仕倍率１.Text = ""
                Text壁仕倍率２.Text = ""
                Text壁仕倍率３.Text = ""
                Text壁仕メモ.Text = ""
                TextＮ値倍率１.Text = ""
                TextＮ値倍率２.Text = ""
                TextＮ値倍率３.Text = ""
                LabelＮ値倍率計.Text = ""
                TextＮ値倍率１.Enabled = False
                TextＮ値倍率２.Enabled = False
                TextＮ値倍率３.Enabled = False
                CheckＮ値用倍率.Checked = False

                ' Clearing the checkbox raises its CheckedChanged handler only if it was checked,
                ' so the following lines repeat that handler's reset to cover a checkbox that was
                ' already clear.
                Check筋かい切替.Checked = False
                Check筋かい切替.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
                GroupBox55.Enabled = False
                Radio壁仕筋なし.Checked = True
                Label壁仕倍率４.Text = ""
                Label壁仕倍率４.Enabled = False
                Label壁仕倍率４.BackColor = Color.Gainsboro
                Text壁仕要素３.Enabled = True
                Text壁仕倍率３.Enabled = True

                Exit Sub
        End Select

        ファイルToolStripMenuItem.Enabled = True      '★
        ' The history menu stays disabled when KOJIFOLDACount is 0.
        If KOJIFOLDACount > 0 Then
            読込履歴ToolStripMenuItem.Enabled = True
        End If
        ツールToolStripMenuItem.Enabled = True        '★
        環境設定ToolStripMenuItem.Enabled = True      '★
        ヘルプToolStripMenuItem.Enabled = True        '★
        ToolStrip1.Enabled = True       '★
        TabControl1.Enabled = True      '★
        Panel壁仕様設定.Visible = False

        '表示位置を初期位置に戻す
        FSC = TabPage4.VerticalScroll.Value
        Panel特殊壁.Select()
        TabPage4.AutoScrollPosition = New Point(0, CInt(FSC))

    End Sub

    Private Sub Button特殊壁番号複写_Click(sender As Object, e As EventArgs) Handles Button壁番号複写.Click, Button壁番号戻る.Click
        Dim i As Integer
        Dim FSC As Single
        Dim P As String = ""

        Select Case sender.tag
            Case 1
                ' 1000 marks that no copy source has been picked.
                If CopySaki = 1000 Then
                    MsgBox("複写元が、選択されていません。", vbExclamation, "注意")
                    Exit Sub
                Else
                    If MessageBox.Show("複写します。" & vbCr & vbCr & "よろしいですか？",
                        "確認",
                        MessageBoxButtons.YesNo,
                        MessageBoxIcon.Question,
                        MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    Else
                        ' Indexes 0 to 19 map to radio buttons A to T, and a disabled source
                        ' cancels the copy silently. Any other value except 1000 passes these
                        ' checks.
                        If CopySaki = 0 And Radio仕様特壁A.Enabled = False Then
                            Exit Sub
                        ElseIf CopySaki = 1 And Radio仕様特壁B.Enabled = False Then
                            Exit Sub
                        ElseIf CopySaki = 2 And Radio仕様特壁C.Enabled = False Then
                            Exit Sub
                        ElseIf CopySaki = 3 And Radio仕様特壁D.Enabled = False Then
                            Exit Sub
                        ElseIf CopySaki = 4 And Radio仕様特壁E.Enabled = False Then
                            Exit Sub
                        ElseIf CopySaki = 5 And Radio仕様特壁F.Enabled = False Then
                            Exit Sub
                        ElseIf CopySaki = 6 And Radio仕様特壁G.Enabled = False Then
                            Exit Sub
                        ElseIf CopySaki = 7 And Radio仕様特壁H.Enabled = False Then
                            Exit Sub
                        ElseIf CopySaki = 8 And Radio仕様特壁I.Enabled = False Then
                            Exit Sub
                        ElseIf CopySaki = 9 And Radio仕様特壁J.Enabled = False Then
                            Exit Sub
                        ElseIf CopySaki = 10 And Radio仕様特壁K.Enabled = False Then
                            Exit Sub
                        ElseIf CopySaki = 11 And Radio仕様特壁L.Enabled = False Then
                            Exit Sub
                        ElseIf CopySaki = 12 And Radio仕様特壁M.Enabled = False Then
                            Exit Sub
                        ElseIf CopySaki = 13 And Radio仕様特壁N.Enabled = False Then
                            Exit Sub
                        ElseIf CopySaki = 14 And Radio仕様特壁O.Enabled = False Then
                            Exit Sub
                        ElseIf CopySaki = 15 And Radio仕様特壁P.Enabled = False Then
                            Exit Sub
                        ElseIf CopySaki = 16 And Radio仕様特壁Q.Enabled = False Then
                            Exit Sub
                        ElseIf CopySaki = 17 And Radio仕様特壁R.Enabled = False Then
                            Exit Sub
                        ElseIf CopySaki = 18 And Radio仕様特壁S.Enabled = False Then
                            Exit Sub
                        ElseIf CopySaki = 19 And Radio仕様特壁T.Enabled = False Then
                            Exit Sub
                        End If

                        HozonCHK = True  '保存 

                        ' All columns 0 to 19 of the source row overwrite the selected row,
                        ' replacing whatever 特殊壁仕様設定 had stored there.
                        For i = 0 To 19
                            KabeYoso(KabeShiyoSentaku, i) = KabeYoso(CopySaki, i)
                        Next


                        YosoKinyu()

                    End If
                End If
            ' Back does no work and only closes the copy panel through the code below.
            Case 2

        End Select

        ファイルToolStripMenuItem.Enabled = True    '★
        If KOJIFOLDACount > 0 Then
            読込履歴ToolStripMenuItem.Enabled = True
        End If
        ツールToolStripMenuItem.Enabled = True      '★
        環境設定ToolStripMenuItem.Enabled = True    '★
        ヘルプToolStripMenuItem.Enabled = True      '★

        ToolStrip1.Enabled = True       '★
        TabControl1.Enabled = True      '★
        Panel壁仕様複写.Visible = False

        '表示位置を初期位置に戻す
        FSC = TabPage4.VerticalScroll.Value
        Panel特殊壁.Select()
        TabPage4.AutoScrollPosition = New Point(0, CInt(FSC))
    End Sub

    Private Sub Check筋かい切替_CheckedChanged(sender As Object, e As EventArgs) Handles Check筋かい切替.CheckedChanged

        ' Turning bracing on hands slot 3 to bracing, so element 3 and its multiplier are cleared
        ' and locked to keep a typed value from adding to the bracing multiplier in the total.
        If Check筋かい切替.Checked = True Then
            Check筋かい切替.BackColor = Color.FromArgb(192, 255, 255)
            GroupBox55.Enabled = True
            Label壁仕倍率４.Enabled = True
            Label壁仕倍率４.BackColor = Color.White
            Text壁仕要素３.Enabled = False
            Text壁仕倍率３.Enabled = False
            Text壁仕要素３.Text = ""
            Text壁仕倍率３.Text = ""
        Else
            Check筋かい切替.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
            GroupBox55.Enabled = False
            ' Checking なし may fire the radio handler, which writes "0.00"; the next line then
            ' blanks the label, so it ends "" either way.
            Radio壁仕筋なし.Checked = True
            Label壁仕倍率４.Text = ""
            Label壁仕倍率４.Enabled = False
            Label壁仕倍率４.BackColor = Color.Gainsboro
            Text壁仕要素３.Enabled = True
            Text壁仕倍率３.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Both the button being unchecked and the one being checked raise this event. The ElseIf chain
    ''' reads whichever button is checked at that moment, so the label ends the same after either
    ''' call.
    ''' </summary>
    Private Sub Radio壁仕筋かい加算_CheckedChanged(sender As Object, e As EventArgs) Handles Radio壁仕筋なし.CheckedChanged, Radio壁仕筋30.CheckedChanged, Radio壁仕筋45.CheckedChanged, Radio壁仕筋90.CheckedChanged, Radio壁仕筋302.CheckedChanged, Radio壁仕筋452.CheckedChanged, Radio壁仕筋902.CheckedChanged
        If Radio壁仕筋なし.Checked Then
            Label壁仕倍率４.Text = "0.00"
        ElseIf Radio壁仕筋30.Checked Then
            Label壁仕倍率４.Text = "1.50"
        ElseIf Radio壁仕筋302.Checked Then
            Label壁仕倍率４.Text = "3.00"
        ElseIf Radio壁仕筋45.Checked Then
            Label壁仕倍率４.Text = "2.00"
        ElseIf Radio壁仕筋452.Checked Then
            Label壁仕倍率４.Text = "4.00"
        ElseIf Radio壁仕筋90.Checked Then
            Label壁仕倍率４.Text = "3.00"
        ElseIf Radio壁仕筋902.Checked Then
            Label壁仕倍率４.Text = "5.00"
        End If
    End Sub

End Class
