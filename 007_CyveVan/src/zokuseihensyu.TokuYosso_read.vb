' Loads twenty rows of the KabeYoso table into the form's special-wall radio buttons, and paints
' the text of combo box items. TokuYosso_read walks the rows in index order. A row whose column 6
' value is positive enables the matching button, A through T, and gives it a tooltip built from
' columns 6, 8, 9 and 13 and the text in columns 0 to 2. Any other row disables its button and
' clears its tooltip. Every row is rewritten on each pass, so calling it again after KabeYoso
' changes brings all twenty buttons up to date.
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row i maps to the i-th button, A for 0 through T for 19, so KabeYoso needs at least 20 rows
    ''' and 14 columns.
    ''' </summary>
    Private Sub TokuYosso_read()

        Dim i As Integer
        ' Holds the second figure in the tooltip and is reassigned for each enabled row before it
        ' is used, so no value carries over from an earlier row.
        Dim DantoFlag As Single = 0
        Dim myToolTip As String = ""


        '特殊壁用集計
        For i = 0 To 19

            ' Val turns non-numeric text into 0, so such a row falls to the disabling branch just
            ' as a zero or negative value does.
            If Val(KabeYoso(i, 6)) > 0 Then
                ' The first matching branch wins. For example, column 6 "2.5", column 8 "7" and
                ' column 9 "0", with TokusyuKabeNkeisanChk set, give 7. Column 8 must exceed 5 for
                ' this branch to apply.
                If TokusyuKabeNkeisanChk = True And Val(KabeYoso(i, 8)) > 5 And Val(KabeYoso(i, 9)) = 0 Then
                    DantoFlag = Val(KabeYoso(i, 8))
                ElseIf Val(KabeYoso(i, 9)) = 1 And Val(KabeYoso(i, 6)) < Val(KabeYoso(i, 13)) Then
                    DantoFlag = Val(KabeYoso(i, 13))
                Else
                    DantoFlag = Val(KabeYoso(i, 6))
                End If


                ' Both numbers are formatted to two decimals, so the first example yields "壁倍率:
                ' 2.50  Ｎ値用: 7.00" followed by a line break.
                myToolTip = "壁倍率: " & Format(Val(KabeYoso(i, 6)), "0.00") & _
                            "  Ｎ値用: " & Format(DantoFlag, "0.00") & ControlChars.CrLf


                ' Each non-empty text column from 0 to 2 goes on its own indented line. A line
                ' break is added only when a later column has text, so the tooltip never ends with
                ' an empty line.
                If KabeYoso(i, 0) <> "" Then
                    myToolTip = myToolTip & "  " & KabeYoso(i, 0)
                    If KabeYoso(i, 1) <> "" Or KabeYoso(i, 2) <> "" Then
                        myToolTip = myToolTip & ControlChars.CrLf
                    End If
                End If
                If KabeYoso(i, 1) <> "" Then
                    myToolTip = myToolTip & "  " & KabeYoso(i, 1)
                    If KabeYoso(i, 2) <> "" Then
                        myToolTip = myToolTip & ControlChars.CrLf
                    End If
                End If
                If KabeYoso(i, 2) <> "" Then
                    myToolTip = myToolTip & "  " & KabeYoso(i, 2)
                End If

                ' The buttons are separate fields, so each index is matched to its control by
                ' hand, here and again in the disabling branch, and the two lists must be kept in
                ' step.
                Select Case i
                    Case 0
                        RadioButton特殊A.Enabled = True
                        ToolTip1.SetToolTip(RadioButton特殊A, myToolTip)
                    Case 1
                        RadioButton特殊B.Enabled = True
                        ToolTip1.SetToolTip(RadioButton特殊B, myToolTip)
                    Case 2
                        RadioButton特殊C.Enabled = True
                        ToolTip1.SetToolTip(RadioButton特殊C, myToolTip)
                    Case 3
                        RadioButton特殊D.Enabled = True
                        ToolTip1.SetToolTip(RadioButton特殊D, myToolTip)
                    Case 4
                        RadioButton特殊E.Enabled = True
                        ToolTip1.SetToolTip(RadioButton特殊E, myToolTip)
                    Case 5
                        RadioButton特殊F.Enabled = True
                        ToolTip1.SetToolTip(RadioButton特殊F, myToolTip)
                    Case 6
                        RadioButton特殊G.Enabled = True
                        ToolTip1.SetToolTip(RadioButton特殊G, myToolTip)
                    Case 7
                        RadioButton特殊H.Enabled = True
                        ToolTip1.SetToolTip(RadioButton特殊H, myToolTip)
                    Case 8
                        RadioButton特殊I.Enabled = True
                        ToolTip1.SetToolTip(RadioButton特殊I, myToolTip)
                    Case 9
                        RadioButton特殊J.Enabled = True
                        ToolTip1.SetToolTip(RadioButton特殊J, myToolTip)
                    Case 10
                        RadioButton特殊K.Enabled = True
                        ToolTip1.SetToolTip(RadioButton特殊K, myToolTip)
                    Case 11
                        RadioButton特殊L.Enabled = True
                        ToolTip1.SetToolTip(RadioButton特殊L, myToolTip)
                    Case 12
                        RadioButton特殊M.Enabled = True
                        ToolTip1.SetToolTip(RadioButton特殊M, myToolTip)
                    Case 13
                        RadioButton特殊N.Enabled = True
                        ToolTip1.SetToolTip(RadioButton特殊N, myToolTip)
                    Case 14
                        RadioButton特殊O.Enabled = True
                        ToolTip1.SetToolTip(RadioButton特殊O, myToolTip)
                    Case 15
                        RadioButton特殊P.Enabled = True
                        ToolTip1.SetToolTip(RadioButton特殊P, myToolTip)
                    Case 16
                        RadioButton特殊Q.Enabled = True
                        ToolTip1.SetToolTip(RadioButton特殊Q, myToolTip)
                    Case 17
                        RadioButton特殊R.Enabled = True
                        ToolTip1.SetToolTip(RadioButton特殊R, myToolTip)
                    Case 18
                        RadioButton特殊S.Enabled = True
                        ToolTip1.SetToolTip(RadioButton特殊S, myToolTip)
                    Case 19
                        RadioButton特殊T.Enabled = True
                        ToolTip1.SetToolTip(RadioButton特殊T, myToolTip)
                End Select
            Else
                ' Clearing the tooltip as well as disabling the button removes text left from an
                ' earlier call when a row is no longer in use.
                Select Case i
                    Case 0
                        RadioButton特殊A.Enabled = False
                        ToolTip1.SetToolTip(RadioButton特殊A, "")
                    Case 1
                        RadioButton特殊B.Enabled = False
                        ToolTip1.SetToolTip(RadioButton特殊B, "")
                    Case 2
                        RadioButton特殊C.Enabled = False
                        ToolTip1.SetToolTip(RadioButton特殊C, "")
                    Case 3
                        RadioButton特殊D.Enabled = False
                        ToolTip1.SetToolTip(RadioButton特殊D, "")
                    Case 4
                        RadioButton特殊E.Enabled = False
                        ToolTip1.SetToolTip(RadioButton特殊E, "")
                    Case 5
                        RadioButton特殊F.Enabled = False
                        ToolTip1.SetToolTip(RadioButton特殊F, "")
                    Case 6
                        RadioButton特殊G.Enabled = False
                        ToolTip1.SetToolTip(RadioButton特殊G, "")
                    Case 7
                        RadioButton特殊H.Enabled = False
                        ToolTip1.SetToolTip(RadioButton特殊H, "")
                    Case 8
                        RadioButton特殊I.Enabled = False
                        ToolTip1.SetToolTip(RadioButton特殊I, "")
                    Case 9
                        RadioButton特殊J.Enabled = False
                        ToolTip1.SetToolTip(RadioButton特殊J, "")
                    Case 10
                        RadioButton特殊K.Enabled = False
                        ToolTip1.SetToolTip(RadioButton特殊K, "")
                    Case 11
                        RadioButton特殊L.Enabled = False
                        ToolTip1.SetToolTip(RadioButton特殊L, "")
                    Case 12
                        RadioButton特殊M.Enabled = False
                        ToolTip1.SetToolTip(RadioButton特殊M, "")
                    Case 13
                        RadioButton特殊N.Enabled = False
                        ToolTip1.SetToolTip(RadioButton特殊N, "")
                    Case 14
                        RadioButton特殊O.Enabled = False
                        ToolTip1.SetToolTip(RadioButton特殊O, "")
                    Case 15
                        RadioButton特殊P.Enabled = False
                        ToolTip1.SetToolTip(RadioButton特殊P, "")
                    Case 16
                        RadioButton特殊Q.Enabled = False
                        ToolTip1.SetToolTip(RadioButton特殊Q, "")
                    Case 17
                        RadioButton特殊R.Enabled = False
                        ToolTip1.SetToolTip(RadioButton特殊R, "")
                    Case 18
                        RadioButton特殊S.Enabled = False
                        ToolTip1.SetToolTip(RadioButton特殊S, "")
                    Case 19
                        RadioButton特殊T.Enabled = False
                        ToolTip1.SetToolTip(RadioButton特殊T, "")
                End Select
            End If

        Next

    End Sub

    ''' <summary>
    ''' Sender must be a ComboBox, or the CType fails. Each item is drawn in the combo's own font
    ''' and in the colour the event supplies, so selection highlighting still shows.
    ''' </summary>
    Private Sub Combo部屋名_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        e.DrawBackground()

        '描画する文字列を取得
        Dim s As String
        Dim cmb As ComboBox = CType(sender, ComboBox)
        ' Index is -1 when no list item is being drawn, so the combo's current text is shown
        ' instead.
        If e.Index > -1 Then
            s = cmb.Items(e.Index).ToString()
        Else
            s = cmb.Text
        End If

        '描画する文字列の高さを計算
        Dim br As New SolidBrush(e.ForeColor)
        Dim sizeF As System.Drawing.SizeF =
            e.Graphics.MeasureString(s, cmb.Font)
        ' Centres the text vertically within the item. A 20-pixel row with text 14 pixels high
        ' gives an offset of 3.
        Dim y As Single = (e.Bounds.Height - sizeF.Height) / 2

        '文字列を描画する
        Dim g As System.Drawing.Graphics =
            e.Graphics
        g.DrawString(s, cmb.Font, br, e.Bounds.X, e.Bounds.Y + y)


        ' A new brush is created for each item, so disposing it here keeps repeated redraws from
        ' leaving brushes for the finaliser.
        br.Dispose()

        ' Drawn last so the focus outline sits over both the background and the text.
        e.DrawFocusRectangle()
    End Sub
End Class
