' Manages the drawing form's option buttons for snap mode, grid division and floor choice, and
' fills ListBox8 with wall-material ratings. Each check-change handler first resets every button
' in its group to a standard look. It then acts only for the button that became checked, found by
' its Tag: that button gets a popup look, the status label is updated, and the choice is stored in
' form-level state such as PointStyle or GridBunkatu. Redrawing goes through GamenSaihyoji or
' GamenSaiHyoji2, depending on flags shared with the rest of the form. The floor buttons share
' GenHasiraKabeHyoji and GenHasiraKabeNo with a click handler, so clicking an already selected
' floor toggles that display.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "クラス宣言"

#End Region

    ''' <summary>
    ''' Rebuilds ListBox8 from MenZaiSeino. The first line is the base wall multiplier from column 1
    ''' of row i. Material names from column 0 follow, and a blank name is written as a full-width
    ''' space so that slot still takes a line.
    ''' </summary>
    Private Sub リスト８２表示()
        Dim i As Integer
        Dim wsng As Single
        Dim BairituS As Single = 0
        ListBox8.Items.Clear()
        ListBox8.Visible = True
        ' WorkStyle is offset by 25 to give the row. For example, WorkStyle "27" gives i = 2, so
        ' the list shows MenZaiSeino(2, 1) as the multiplier and MenZaiSeino(2, 0) as the one name
        ' line.
        i = Val(WorkStyle) - 25
        wsng = Val(MenZaiSeino(i, 1))
        ' Rows 0 to 4 give a single material line. From row 5 on, two names are listed, chosen by
        ' the code held in MenZaiSeino(5, 0).
        If i < 5 Then
            ListBox8.Items.Add("基準壁倍率： " & VB.Format(wsng, "0.00"))
            If MenZaiSeino(i, 0) = "" Then
                ListBox8.Items.Add("　")
            Else
                ListBox8.Items.Add("　　　　 　　" & MenZaiSeino(i, 0))
            End If
        Else
            ListBox8.Items.Add("基準壁倍率： " & VB.Format(wsng, "0.00"))
            ' The two-digit code pairs one of rows 0–1 with one of rows 2–4. The first digit minus
            ' 1 gives the first row and the second digit minus 1 the second, so "14" lists rows 0
            ' and 3 and "25" lists rows 1 and 4. Any other code leaves only the multiplier line.
            If MenZaiSeino(5, 0) = "13" Then
                If MenZaiSeino(0, 0) = "" Then
                    ListBox8.Items.Add("　")
                Else
                    ListBox8.Items.Add("　　　　 　　" & MenZaiSeino(0, 0))
                End If
                If MenZaiSeino(2, 0) = "" Then
                    ListBox8.Items.Add("　")
                Else
                    ListBox8.Items.Add("　　　　 　　" & MenZaiSeino(2, 0))
                End If
            ElseIf MenZaiSeino(5, 0) = "14" Then
                If MenZaiSeino(0, 0) = "" Then
                    ListBox8.Items.Add("　")
                Else
                    ListBox8.Items.Add("　　　　 　　" & MenZaiSeino(0, 0))
                End If
                If MenZaiSeino(3, 0) = "" Then
                    ListBox8.Items.Add("　")
                Else
                    ListBox8.Items.Add("　　　　 　　" & MenZaiSeino(3, 0))
                End If
            ElseIf MenZaiSeino(5, 0) = "15" Then
                If MenZaiSeino(0, 0) = "" Then
                    ListBox8.Items.Add("　")
                Else
                    ListBox8.Items.Add("　　　　 　　" & MenZaiSeino(0, 0))
                End If
                If MenZaiSeino(4, 0) = "" Then
                    ListBox8.Items.Add("　")
                Else
                    ListBox8.Items.Add("　　　　 　　" & MenZaiSeino(4, 0))
                End If
            ElseIf MenZaiSeino(5, 0) = "23" Then
                If MenZaiSeino(1, 0) = "" Then
                    ListBox8.Items.Add("　")
                Else
                    ListBox8.Items.Add("　　　　 　　" & MenZaiSeino(1, 0))
                End If
                If MenZaiSeino(2, 0) = "" Then
                    ListBox8.Items.Add("　")
                Else
                    ListBox8.Items.Add("　　　　 　　" & MenZaiSeino(2, 0))
                End If
            ElseIf MenZaiSeino(5, 0) = "24" Then
                If MenZaiSeino(1, 0) = "" Then
                    ListBox8.Items.Add("　")
                Else
                    ListBox8.Items.Add("　　　　 　　" & MenZaiSeino(1, 0))
                End If
                If MenZaiSeino(3, 0) = "" Then
                    ListBox8.Items.Add("　")
                Else
                    ListBox8.Items.Add("　　　　 　　" & MenZaiSeino(3, 0))
                End If
            ElseIf MenZaiSeino(5, 0) = "25" Then
                If MenZaiSeino(1, 0) = "" Then
                    ListBox8.Items.Add("　")
                Else
                    ListBox8.Items.Add("　　　　 　　" & MenZaiSeino(1, 0))
                End If
                If MenZaiSeino(4, 0) = "" Then
                    ListBox8.Items.Add("　")
                Else
                    ListBox8.Items.Add("　　　　 　　" & MenZaiSeino(4, 0))
                End If
            End If
        End If
    End Sub

#Region "クリック"


    ''' <summary>
    ''' Snap-mode handler for the seven point buttons, identified by Tag 80–86. It is raised for a
    ''' button losing its check as well as for one gaining it. In the losing case it only resets
    ''' styles and hides the grid panel before leaving, so PointStyle is set only for the checked
    ''' button.
    ''' </summary>
    Private Sub RadioButtonグループ３_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        RadioButton線上点.CheckedChanged, RadioButton直角点.CheckedChanged, RadioButton中点.CheckedChanged, _
        RadioButton交点.CheckedChanged, RadioButton端点.CheckedChanged, RadioButtonフリー.CheckedChanged, _
        RadioButtonグリッド.CheckedChanged
        ' Reset every look first so that only the chosen button ends up with the Popup style.
        RadioButtonグリッド.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButtonフリー.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton端点.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton交点.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton線上点.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton直角点.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton中点.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        ' DoEvents lets the reset styles and the hidden panel repaint before the chosen case runs.
        System.Windows.Forms.Application.DoEvents()
        Panelグリッド分割.Visible = False
        ' PointStyle codes used by these cases: 0 free, 1 endpoint, 2 intersection, 3 grid, 4
        ' midpoint, 5 on-line, 6 perpendicular.
        Select Case sender.tag
            ' Grid snap shows the division panel and labels the status bar from whichever division
            ' button is already checked, so the label reflects the current division choice.
            Case 80
                If RadioButtonグリッド.Checked = False Then
                    Exit Sub
                End If
                RadioButtonグリッド.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                System.Windows.Forms.Application.DoEvents()
                Panelグリッド分割.Visible = True
                If RadioButton２分割.Checked = True Then
                    ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ2分割"
                ElseIf RadioButton３分割.Checked = True Then
                    ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ3分割"
                ElseIf RadioButton４分割.Checked = True Then
                    ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ4分割"
                ElseIf RadioButton６分割.Checked = True Then
                    ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ6分割"
                End If
                PointStyle = 3
            Case 81
                If RadioButtonフリー.Checked = False Then
                    Exit Sub
                End If
                RadioButtonフリー.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel4.Text = "フリー"
                PointStyle = 0
            Case 82
                If RadioButton端点.Checked = False Then
                    Exit Sub
                End If
                RadioButton端点.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel4.Text = "端点"
                PointStyle = 1
            Case 83
                If RadioButton交点.Checked = False Then
                    Exit Sub
                End If
                RadioButton交点.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel4.Text = "交点"
                PointStyle = 2
                ' Intersection mode is the only case that also calls KohTenSerch when it is
                ' chosen.
                Call KohTenSerch()
            Case 84
                If RadioButton線上点.Checked = False Then
                    Exit Sub
                End If
                RadioButton線上点.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel4.Text = "線上点"
                PointStyle = 5
            Case 85
                If RadioButton直角点.Checked = False Then
                    Exit Sub
                End If
                RadioButton直角点.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel4.Text = "直角点"
                PointStyle = 6
            Case 86
                If RadioButton中点.Checked = False Then
                    Exit Sub
                End If
                RadioButton中点.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel4.Text = "中点"
                PointStyle = 4
        End Select

        ' With GRIDONCHK set, nothing is redrawn here. Otherwise the DXF view is redrawn with
        ' GamenSaiHyoji2, or the main view with GamenSaihyoji, but only while HojoHensyu is 0.
        If GRIDONCHK = False Then
            If DXF_HyojiChk = True Then
                Call GamenSaiHyoji2()
            Else
                If HojoHensyu = 0 Then
                    Call GamenSaihyoji()
                End If
            End If
        End If
        ' Focus returns to main_bord so input goes back to the drawing; in DXF display it moves on
        ' to sub_bord instead.
        main_bord.Focus()
        If DXF_HyojiChk = True Then
            sub_bord.Focus()
        ElseIf FocusCHK = True Then
            main_bord.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Grid-division handler: Tags 90, 91, 92 and 93 map to GridBunkatu 2, 3, 4 and 6. Unlike the
    ''' snap handler, it redraws with GamenSaihyoji once the checked button is reached, without
    ''' looking at GRIDONCHK or the DXF flag.
    ''' </summary>
    Private Sub RadioButtonグループ４_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        RadioButton６分割.CheckedChanged, RadioButton４分割.CheckedChanged, RadioButton３分割.CheckedChanged, _
        RadioButton２分割.CheckedChanged
        RadioButton２分割.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton３分割.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton４分割.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton６分割.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Select Case sender.tag
            Case 90
                If RadioButton２分割.Checked = False Then
                    Exit Sub
                End If
                RadioButton２分割.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ2分割"
                GridBunkatu = 2
            Case 91
                If RadioButton３分割.Checked = False Then
                    Exit Sub
                End If
                RadioButton３分割.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ3分割"
                GridBunkatu = 3
            Case 92
                If RadioButton４分割.Checked = False Then
                    Exit Sub
                End If
                RadioButton４分割.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ4分割"
                GridBunkatu = 4
            Case 93
                If RadioButton６分割.Checked = False Then
                    Exit Sub
                End If
                RadioButton６分割.FlatStyle = System.Windows.Forms.FlatStyle.Popup
                ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ6分割"
                GridBunkatu = 6
        End Select
        Call GamenSaihyoji()
        main_bord.Focus()
    End Sub

    ''' <summary>
    ''' Floor handler: Tag 95 is the lower floor, 96 the current floor and 97 the upper floor.
    ''' Selecting a floor turns the floor display on and sets GenHasiraKabeNo to 1 for the click
    ''' handler below. The redraw is skipped while HyojiNasiChk is set.
    ''' </summary>
    Private Sub RadioButtonグループ５_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        RadioButton上階.CheckedChanged, RadioButton当階.CheckedChanged, RadioButton下階.CheckedChanged

        RadioButton下階.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton当階.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        RadioButton上階.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Select Case sender.tag
            Case 95
                If RadioButton下階.Checked = False Then
                    Exit Sub
                End If

                RadioButton下階.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Case 96
                If RadioButton当階.Checked = False Then
                    Exit Sub
                End If

                RadioButton当階.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Case 97
                If RadioButton上階.Checked = False Then
                    Exit Sub
                End If

                RadioButton上階.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        End Select
        main_bord.Focus()
        GenHasiraKabeHyoji = True
        GenHasiraKabeNo = 1
        If HyojiNasiChk = False Then
            Call GamenSaihyoji()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Toggles GenHasiraKabeHyoji when the upper or lower floor button is clicked again while
    ''' already selected. After a selection change the check handler has left GenHasiraKabeNo at 1,
    ''' so the next click here only moves it to 2 and returns. Each later click finds 2 and flips
    ''' the display (on, off, on…), redrawing every time, and this path ignores HyojiNasiChk. The
    ''' current-floor button has no such click handling.
    ''' </summary>
    Private Sub RadioButton上下階_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles RadioButton上階.Click, RadioButton下階.Click

        If GenHasiraKabeNo = 1 Then
            GenHasiraKabeNo = 2
            Exit Sub
        End If

        If GenHasiraKabeHyoji = True Then
            GenHasiraKabeHyoji = False
        Else
            GenHasiraKabeHyoji = True
        End If

        Call GamenSaihyoji()

    End Sub
End Class
