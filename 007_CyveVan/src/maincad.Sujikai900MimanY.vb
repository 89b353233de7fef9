' Scans the CAD line table for short wall-member records and raises a flag per floor, lets the
' user toggle whether walls between 600 and 900 mm count toward strength, and switches the form
' between its normal state and a drag-and-drop panel. Sujikai900MimanY and Sujikai900MimanN apply
' the same filter to CadData rows 1 to LineCount, differ only in which line orientation they
' accept, and each fills its own three flags from the floor number in column 8. The help menu item
' disables the menus and controls and shows the drop panel, and ButtonDragDrop_Click is the
' reverse step that must follow it. The checkbox handler and the help handler share HozonCHK as
' the unsaved-data flag.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '#####################################################################################################
    '		壁長さ９００mm未満で壁に含めるのは連続している場合で、壁に含めない場合は、指定された面材は
    '				入れてもいいから筋交いはいれるなということか～～～～～
    '#####################################################################################################
    Private Sub Sujikai900MimanY()

        ' All three floor flags are cleared first, so a flag ends True only if this pass finds a
        ' qualifying record on that floor; with LineCount of zero they all stay False.
        Sujikai900MimanChkY1 = False                        '#1900mm未満　筋交いチェック用
        Sujikai900MimanChkY2 = False                        '#2900mm未満　筋交いチェック用
        Sujikai900MimanChkY3 = False                        '#3900mm未満　筋交いチェック用

        If LineCount > 0 Then
            For i = 1 To LineCount
                ' Keeps rows whose type code in column 0 is 4, whose column 1 and 3 coordinates
                ' are equal, and whose length truncated by Fix is under 899. For example, (100,0)
                ' to (100,898.6) gives 898.6, which Fix makes 898, so the row qualifies, while a
                ' length of 899.0 does not. Because And does not short-circuit, the length is
                ' computed for every row.
                If (CadData(i, 0) = 4) And (CadData(i, 1) = CadData(i, 3)) And (Fix(Math.Sqrt(((CadData(i, 3) - CadData(i, 1)) ^ 2) + ((CadData(i, 4) - CadData(i, 2)) ^ 2))) < 899) Then
                    ' Column 10 codes 4, 8, 16 and 17 are not in this list, so such rows set no
                    ' flag. Code 30 is handled in the ElseIf branch below, and only when column 11
                    ' is between 1 and 9.
                    If (CadData(i, 10) = 1) Or (CadData(i, 10) = 2) Or (CadData(i, 10) = 3) Or (CadData(i, 10) = 5) Or (CadData(i, 10) = 6) Or (CadData(i, 10) = 7) _
                         Or (CadData(i, 10) = 9) Or (CadData(i, 10) = 10) Or (CadData(i, 10) = 11) Or (CadData(i, 10) = 12) _
                         Or (CadData(i, 10) = 13) Or (CadData(i, 10) = 14) Or (CadData(i, 10) = 15) Or (CadData(i, 10) = 18) Then        '面ざい
                        '計算・・方向チェック

                        If CadData(i, 8) = 1 Then           '１階
                            ' A floor value other than 1, 2 or 3 in column 8 falls through without
                            ' setting any flag.
                            Sujikai900MimanChkY1 = True     'チェック
                        ElseIf CadData(i, 8) = 2 Then       '２階
                            Sujikai900MimanChkY2 = True     'チェック
                        ElseIf CadData(i, 8) = 3 Then       '３階
                            Sujikai900MimanChkY3 = True     'チェック
                        End If
                    ElseIf (CadData(i, 10) = 30) And ((CadData(i, 11) = 1) Or (CadData(i, 11) = 2) Or (CadData(i, 11) = 3) Or (CadData(i, 11) = 4) Or (CadData(i, 11) = 5) Or (CadData(i, 11) = 6) Or (CadData(i, 11) = 7) Or (CadData(i, 11) = 8) Or (CadData(i, 11) = 9)) Then

                        '【小屋束】は計算対象から外す
                        If CadData(i, 8) = 1 Then           '１階
                            ' This is the same per-floor flag the material branch sets, so a True
                            ' flag does not show which branch set it.
                            Sujikai900MimanChkY1 = True     'チェック
                        ElseIf CadData(i, 8) = 2 Then       '２階
                            Sujikai900MimanChkY2 = True     'チェック
                        ElseIf CadData(i, 8) = 3 Then       '３階
                            Sujikai900MimanChkY3 = True     'チェック
                        End If

                    End If
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Runs the same scan as Sujikai900MimanY but fills the N flags. It accepts only rows where
    ''' both the column 1/3 pair and the column 2/4 pair differ, that is, lines that are neither
    ''' vertical nor horizontal in the plan. Rows with equal column 1 and 3 values are left to the Y
    ''' routine.
    ''' </summary>
    Private Sub Sujikai900MimanN()

        Sujikai900MimanChkN1 = False                        '1900mm未満　筋交いチェック用
        Sujikai900MimanChkN2 = False                        '2900mm未満　筋交いチェック用
        Sujikai900MimanChkN3 = False                        '3900mm未満　筋交いチェック用

        If LineCount > 0 Then
            For i = 1 To LineCount
                ' The length threshold and the Fix truncation match the Y routine, so the
                ' orientation test is the only difference between the two filters.
                If (CadData(i, 0) = 4) And (CadData(i, 1) <> CadData(i, 3)) And (CadData(i, 2) <> CadData(i, 4)) And (Fix(Math.Sqrt(((CadData(i, 3) - CadData(i, 1)) ^ 2) + ((CadData(i, 4) - CadData(i, 2)) ^ 2))) < 899) Then
                    If (CadData(i, 10) = 1) Or (CadData(i, 10) = 2) Or (CadData(i, 10) = 3) Or (CadData(i, 10) = 5) Or (CadData(i, 10) = 6) Or (CadData(i, 10) = 7) _
                         Or (CadData(i, 10) = 9) Or (CadData(i, 10) = 10) Or (CadData(i, 10) = 11) Or (CadData(i, 10) = 12) _
                         Or (CadData(i, 10) = 13) Or (CadData(i, 10) = 14) Or (CadData(i, 10) = 15) Or (CadData(i, 10) = 18) Then        '面ざい
                        '計算・・方向チェック

                        If CadData(i, 8) = 1 Then           '１階
                            Sujikai900MimanChkN1 = True     'チェック
                        ElseIf CadData(i, 8) = 2 Then       '２階
                            Sujikai900MimanChkN2 = True     'チェック
                        ElseIf CadData(i, 8) = 3 Then       '３階
                            Sujikai900MimanChkN3 = True     'チェック
                        End If
                    ElseIf (CadData(i, 10) = 30) And ((CadData(i, 11) = 1) Or (CadData(i, 11) = 2) Or (CadData(i, 11) = 3) Or (CadData(i, 11) = 4) Or (CadData(i, 11) = 5) Or (CadData(i, 11) = 6) Or (CadData(i, 11) = 7) Or (CadData(i, 11) = 8) Or (CadData(i, 11) = 9)) Then

                        '【小屋束】は計算対象から外す
                        If CadData(i, 8) = 1 Then           '１階
                            Sujikai900MimanChkN1 = True     'チェック
                        ElseIf CadData(i, 8) = 2 Then       '２階
                            Sujikai900MimanChkN2 = True     'チェック
                        ElseIf CadData(i, 8) = 3 Then       '３階
                            Sujikai900MimanChkN3 = True     'チェック
                        End If

                    End If
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Flips the 900 mm rule and marks the drawing as changed; the message shown depends on the new
    ''' state and, when the box is unchecked, also on DFRenkabe.
    ''' </summary>
    Private Sub Check９００未満算定_CheckedChanged(sender As Object, e As EventArgs) Handles Check９００未満算定.CheckedChanged

        ' While Saisyo1Chk is True the handler does nothing, so setting the checkbox during
        ' start-up neither marks data as unsaved nor shows a dialog, and Miman900Chk keeps its
        ' previous value.
        If Saisyo1Chk = False Then                              '音を抑制・・初期起動時
            ' Set before the branch so that both checking and unchecking count as an unsaved
            ' change, which the help handler below then asks about.
            HozonCHK = True                                     '保存チェック

            If Check９００未満算定.Checked = True Then
                Miman900Chk = True                              'チェック用
                MessageBox.Show("壁長さが600mm以上900mm未満でも、" & Chr(13) & _
                                           "耐力に算定します。" & Chr(13) & Chr(13) & _
                                           "次の場合、「耐力に加算しない」が基本です。" & Chr(13) & Chr(13) & _
                                           "筋かい壁の長さ：900mm未満" & Chr(13) & _
                                           "連続していない面材壁の長さ：600mm未満", "耐力壁の算定", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Miman900Chk = False                             'チェック用
                ' DFRenkabe chooses between two explanations of how continuous walls under 900 mm
                ' are treated; only the text differs, and no flag is changed here.
                If DFRenkabe = False Then
                    MessageBox.Show("連続している壁でも、長さが900mm未満の場合、" & Chr(13) & _
                                               "耐力に算定しません。" & Chr(13) & Chr(13) & _
                                               "変更する場合は、「環境設定」「壁仕様」" & Chr(13) & _
                                               "「900mm未満の連続壁」を操作します。", "連続壁の算定", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("連続している壁の場合、長さが900mm未満でも、" & Chr(13) & _
                                               "耐力に算定します。" & Chr(13) & _
                                               "この場合、面材壁が、原則です。" & Chr(13) & Chr(13) & _
                                               "変更する場合は、「環境設定」「壁仕様」" & Chr(13) & _
                                               "「900mm未満の連続壁」を操作します。", "連続壁の算定", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If
    End Sub
#Region "Help"
    ''' <summary>
    ''' Opening the drag-and-drop panel locks the rest of the form. When data is unsaved, choosing
    ''' No, which is the default button, cancels before anything is disabled.
    ''' </summary>
    Private Sub ToolStripヘルプ_Click(sender As Object, e As EventArgs) Handles ToolStripヘルプ.Click
        Dim Ans As Integer
        If HozonCHK = True Then

            Ans = MessageBox.Show("保存されていないＤＡＴＡが有ります。" + Chr(13) + Chr(13) + _
                                   "続けますか？", _
                                     "確　認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                      MessageBoxDefaultButton.Button2)

            If Ans = DialogResult.No Then                               'いいえであれば
                Exit Sub
            End If

        End If

        ' The panel is shown first, then every top menu and the main controls are disabled, so
        ' only the panel accepts input until ButtonDragDrop_Click runs.
        Panelドラッグドロップ.Visible = True
        ファイルToolStripMenuItem.Enabled = False                                   'ファイルメニュー
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False                                   '編集メニュー
        通り芯編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False                                   '表示メニュー
        印刷ToolStripMenuItem.Enabled = False                                   '印刷メニュー
        ツールToolStripMenuItem.Enabled = False                                 'ツールメニュー
        環境設定ToolStripMenuItem.Enabled = False                                 '環境設定メニュー
        ヘルプToolStripMenuItem.Enabled = False                                 'ヘルプメニュー

        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        main_bord.Enabled = False
        TabControl1.Enabled = False

    End Sub
#End Region

    ''' <summary>
    ''' Wired to both the button click and a double click on the panel, so either action closes the
    ''' panel and restores the form.
    ''' </summary>
    Private Sub ButtonDragDrop_Click(sender As Object, e As EventArgs) Handles ButtonDragDrop.Click, Panelドラッグドロップ.DoubleClick

        Dim Tool_Stip_Item_Text As String = ""

        Panelドラッグドロップ.Visible = False

        ファイルToolStripMenuItem.Enabled = True                                   'ファイルメニュー
        ' The history menu is re-enabled only when KOJIFOLDACount is above zero; otherwise it
        ' stays disabled after leaving the panel, even if it was enabled before the help handler
        ' ran.
        If KOJIFOLDACount > 0 Then
            読込履歴ToolStripMenuItem.Enabled = True
        End If
        編集ToolStripMenuItem.Enabled = True                                   '編集メニュー
        通り芯編集ToolStripMenuItem.Enabled = True                                   '編集メニュー
        表示ToolStripMenuItem.Enabled = True                                   '表示メニュー
        印刷ToolStripMenuItem.Enabled = True                                   '印刷メニュー
        ツールToolStripMenuItem.Enabled = True                                 'ツールメニュー
        環境設定ToolStripMenuItem.Enabled = True                                 '環境設定メニュー
        ヘルプToolStripMenuItem.Enabled = True                                 'ヘルプメニュー

        ' Restores the same five controls the help handler disabled, so the two lists must be kept
        ' in step.
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        ToolStrip1.Enabled = True
        main_bord.Enabled = True
        TabControl1.Enabled = True

    End Sub
End Class
