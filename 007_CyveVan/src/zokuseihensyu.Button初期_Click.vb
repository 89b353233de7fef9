' Serves part of an attribute-editing form: a reset button that clears the composite floor-zone
' boxes and refills them, eight wall-specification radio buttons, and a specification-loading
' check box. A private helper repeats the same range calculation only to detect a third floor
' zone. Both range paths use shared state in the same order: build a search band in
' XWidth3/YWidth3 from the work line's endpoint coordinates, call YukaHaniSanteiXhoko or
' YukaHaniSanteiYhoko, then read zone widths from XWidth1/YWidth1 alongside YukaBango and
' YukaGoseiBairitu. CadData(WWorkLine, 6) picks the axis, and any value other than 1 or 2 skips
' the calculation.
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Restores the composite fields to what the range calculation finds for the current work line,
    ''' throwing away any manual edits.
    ''' </summary>
    Private Sub Button初期_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button初期.Click

        ' Answering No exits before anything is cleared; Yes is the default button.
        If MessageBox.Show("床区画の床倍率合成関連を、初期状態にします。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub

        ' Everything is blanked first so that any zone the calculation does not fill stays empty.
        ' The 13, 24 and correction boxes are never refilled here, so they end blank.
        Text合成ゾーン１種類.Text = ""
        Text合成ゾーン１床倍.Text = ""
        Text合成ゾーン１距離.Text = ""
        Text合成ゾーン１床量.Text = ""

        Text合成ゾーン２種類.Text = ""
        Text合成ゾーン２床倍.Text = ""
        Text合成ゾーン２距離.Text = ""
        Text合成ゾーン２床量.Text = ""

        Text合成ゾーン３種類.Text = ""
        Text合成ゾーン３床倍.Text = ""
        Text合成ゾーン３距離.Text = ""
        Text合成ゾーン３床量.Text = ""

        Text合成ゾーン４種類.Text = ""
        Text合成ゾーン４床倍.Text = ""
        Text合成ゾーン４距離.Text = ""
        Text合成ゾーン４床量.Text = ""
        Text合成ゾーン１３種類.Text = ""
        Text合成ゾーン１３床倍.Text = ""
        Text合成ゾーン１３距離.Text = ""
        Text合成ゾーン２４種類.Text = ""
        Text合成ゾーン２４床倍.Text = ""
        Text合成ゾーン２４距離.Text = ""

        Textゾーン１補正種類.Text = ""
        Textゾーン１補正床倍.Text = ""
        Textゾーン１補正距離.Text = ""

        Textゾーン２補正種類.Text = ""
        Textゾーン２補正床倍.Text = ""
        Textゾーン２補正距離.Text = ""


        ' With value 1 the band is bounded in Y and open in X. With value 2 the band is bounded in
        ' X and open in Y.
        If CadData(WWorkLine, 6) = 1 Then

            ' Each edge is pulled inward by SakuzuGosa + 10 so the band sits strictly between the
            ' endpoints. Example: Y_Zahyo = 0 and 3640 with SakuzuGosa 5 gives YWidth3(0..1) =
            ' 3625 and YWidth3(2..3) = 15. In this branch indexes 0 and 1 hold the upper edge.
            If Y_Zahyo(0) < Y_Zahyo(1) Then
                YWidth3(0) = Y_Zahyo(1) - SakuzuGosa - 10
                YWidth3(1) = Y_Zahyo(1) - SakuzuGosa - 10
                YWidth3(2) = Y_Zahyo(0) + SakuzuGosa + 10
                YWidth3(3) = Y_Zahyo(0) + SakuzuGosa + 10
            Else
                YWidth3(0) = Y_Zahyo(0) - SakuzuGosa - 10
                YWidth3(1) = Y_Zahyo(0) - SakuzuGosa - 10
                YWidth3(2) = Y_Zahyo(1) + SakuzuGosa + 10
                YWidth3(3) = Y_Zahyo(1) + SakuzuGosa + 10
            End If
            ' ±100000 spans the X axis, so only the Y band limits the search.
            XWidth3(0) = -100000
            XWidth3(1) = 100000
            XWidth3(2) = -100000
            XWidth3(3) = 100000
            ' Must run after both XWidth3 and YWidth3 are set. It supplies XWidth1, YukaBango and
            ' YukaGoseiBairitu, which are read below.
            Call YukaHaniSanteiXhoko()

            ' XWidth1 pairs (0,1), (2,3), (4,5) and (6,7) give the widths of zones 1 to 4, and
            ' index i of YukaBango and YukaGoseiBairitu belongs to zone i+1. Zone 1 is written
            ' even when its width is zero. Example: XWidth1(0) = 0 and XWidth1(1) = 1820 shows
            ' "1820.0".
            Text合成ゾーン１種類.Text = YukaBango(0)
            Text合成ゾーン１床倍.Text = Format(YukaGoseiBairitu(0), "0.00")
            Text合成ゾーン１距離.Text = Format(Math.Abs(XWidth1(0) - XWidth1(1)), "0.0")


            ' A zero width means the zone is absent, so its boxes keep the blank set above.
            If Math.Abs(XWidth1(2) - XWidth1(3)) > 0 Then
                Text合成ゾーン２種類.Text = YukaBango(1)
                Text合成ゾーン２床倍.Text = Format(YukaGoseiBairitu(1), "0.00")
                Text合成ゾーン２距離.Text = Format(Math.Abs(XWidth1(2) - XWidth1(3)), "0.0")
            End If
            If Math.Abs(XWidth1(4) - XWidth1(5)) > 0 Then
                Text合成ゾーン３種類.Text = YukaBango(2)
                Text合成ゾーン３床倍.Text = Format(YukaGoseiBairitu(2), "0.00")
                Text合成ゾーン３距離.Text = Format(Math.Abs(XWidth1(4) - XWidth1(5)), "0.0")
            End If

            If Math.Abs(XWidth1(6) - XWidth1(7)) > 0 Then
                Text合成ゾーン４種類.Text = YukaBango(3)
                Text合成ゾーン４床倍.Text = Format(YukaGoseiBairitu(3), "0.00")
                Text合成ゾーン４距離.Text = Format(Math.Abs(XWidth1(6) - XWidth1(7)), "0.0")
            End If



        ElseIf CadData(WWorkLine, 6) = 2 Then

            ' Mirrors the Y branch on the X axis, except that here indexes 0 and 1 hold the lower
            ' edge. Example: X_Zahyo = 910 and 0 with SakuzuGosa 5 gives XWidth3(0..1) = 15 and
            ' XWidth3(2..3) = 895.
            If X_Zahyo(0) < X_Zahyo(1) Then
                XWidth3(0) = X_Zahyo(0) + SakuzuGosa + 10
                XWidth3(1) = X_Zahyo(0) + SakuzuGosa + 10
                XWidth3(2) = X_Zahyo(1) - SakuzuGosa - 10
                XWidth3(3) = X_Zahyo(1) - SakuzuGosa - 10
            Else
                XWidth3(0) = X_Zahyo(1) + SakuzuGosa + 10
                XWidth3(1) = X_Zahyo(1) + SakuzuGosa + 10
                XWidth3(2) = X_Zahyo(0) - SakuzuGosa - 10
                XWidth3(3) = X_Zahyo(0) - SakuzuGosa - 10
            End If
            YWidth3(0) = -100000
            YWidth3(1) = 100000
            YWidth3(2) = -100000
            YWidth3(3) = 100000
            ' Fills YWidth1 with the same pair layout that the X branch reads from XWidth1.
            Call YukaHaniSanteiYhoko()

            Text合成ゾーン１種類.Text = YukaBango(0)
            Text合成ゾーン１床倍.Text = Format(YukaGoseiBairitu(0), "0.00")
            Text合成ゾーン１距離.Text = Format(Math.Abs(YWidth1(0) - YWidth1(1)), "0.0")


            If Math.Abs(YWidth1(2) - YWidth1(3)) > 0 Then
                Text合成ゾーン２種類.Text = YukaBango(1)
                Text合成ゾーン２床倍.Text = Format(YukaGoseiBairitu(1), "0.00")
                Text合成ゾーン２距離.Text = Format(Math.Abs(YWidth1(2) - YWidth1(3)), "0.0")
            End If
            If Math.Abs(YWidth1(4) - YWidth1(5)) > 0 Then
                Text合成ゾーン３種類.Text = YukaBango(2)
                Text合成ゾーン３床倍.Text = Format(YukaGoseiBairitu(2), "0.00")
                Text合成ゾーン３距離.Text = Format(Math.Abs(YWidth1(4) - YWidth1(5)), "0.0")
            End If

            If Math.Abs(YWidth1(6) - YWidth1(7)) > 0 Then
                Text合成ゾーン４種類.Text = YukaBango(3)
                Text合成ゾーン４床倍.Text = Format(YukaGoseiBairitu(3), "0.00")
                Text合成ゾーン４距離.Text = Format(Math.Abs(YWidth1(6) - YWidth1(7)), "0.0")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs the same band setup and calculation as the reset button but writes no text boxes. It
    ''' only decides whether to warn that a third floor stiffness exists and must be combined.
    ''' </summary>
    Private Sub ZoonCount1()

        ' Stays 0 when the axis flag is neither 1 nor 2, so nothing is shown.
        Dim YukaCount As Integer = 0

        If CadData(WWorkLine, 6) = 1 Then

            If Y_Zahyo(0) < Y_Zahyo(1) Then
                YWidth3(0) = Y_Zahyo(1) - SakuzuGosa - 10
                YWidth3(1) = Y_Zahyo(1) - SakuzuGosa - 10
                YWidth3(2) = Y_Zahyo(0) + SakuzuGosa + 10
                YWidth3(3) = Y_Zahyo(0) + SakuzuGosa + 10
            Else
                YWidth3(0) = Y_Zahyo(0) - SakuzuGosa - 10
                YWidth3(1) = Y_Zahyo(0) - SakuzuGosa - 10
                YWidth3(2) = Y_Zahyo(1) + SakuzuGosa + 10
                YWidth3(3) = Y_Zahyo(1) + SakuzuGosa + 10
            End If
            XWidth3(0) = -100000
            XWidth3(1) = 100000
            XWidth3(2) = -100000
            XWidth3(3) = 100000

            Call YukaHaniSanteiXhoko()


            ' Of the three width tests, only the one on pair (4,5) sets YukaCount. The tests on
            ' zones 2 and 4 change nothing.
            If Math.Abs(XWidth1(2) - XWidth1(3)) > 0 Then
            End If
            If Math.Abs(XWidth1(4) - XWidth1(5)) > 0 Then
                YukaCount = 1
            End If
            If Math.Abs(XWidth1(6) - XWidth1(7)) > 0 Then
            End If



        ElseIf CadData(WWorkLine, 6) = 2 Then

            If X_Zahyo(0) < X_Zahyo(1) Then
                XWidth3(0) = X_Zahyo(0) + SakuzuGosa + 10
                XWidth3(1) = X_Zahyo(0) + SakuzuGosa + 10
                XWidth3(2) = X_Zahyo(1) - SakuzuGosa - 10
                XWidth3(3) = X_Zahyo(1) - SakuzuGosa - 10
            Else
                XWidth3(0) = X_Zahyo(1) + SakuzuGosa + 10
                XWidth3(1) = X_Zahyo(1) + SakuzuGosa + 10
                XWidth3(2) = X_Zahyo(0) - SakuzuGosa - 10
                XWidth3(3) = X_Zahyo(0) - SakuzuGosa - 10
            End If
            YWidth3(0) = -100000
            YWidth3(1) = 100000
            YWidth3(2) = -100000
            YWidth3(3) = 100000
            Call YukaHaniSanteiYhoko()

            ' Same rule as the X branch: only a non-zero third zone sets the flag.
            If Math.Abs(YWidth1(2) - YWidth1(3)) > 0 Then
            End If
            If Math.Abs(YWidth1(4) - YWidth1(5)) > 0 Then
                YukaCount = 1
            End If
            If Math.Abs(YWidth1(6) - YWidth1(7)) > 0 Then
            End If

        End If

        ' Calls Button呼出結果 before the layout changes below it. The button is relabelled, the
        ' wall-direction and brace-magnification groups are hidden, and then the message is shown.
        If YukaCount = 1 Then
            Call Button呼出結果()
            Button呼出2.Text = "呼出2"
            Group壁線方向距離.Visible = False
            Group火打床倍率.Visible = False
            MessageBox.Show("この床区画に、３種類以上の床剛性が存在します。" & vbCr & "その床剛性を、合成する必要があります。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If


    End Sub


    ''' <summary>
    ''' One handler serves all eight wall-specification radios and highlights whichever one is
    ''' checked.
    ''' </summary>
    Private Sub Radio壁仕様_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        Radio壁仕様8.CheckedChanged, Radio壁仕様7.CheckedChanged, _
                Radio壁仕様6.CheckedChanged, Radio壁仕様5.CheckedChanged, _
        Radio壁仕様4.CheckedChanged, Radio壁仕様3.CheckedChanged, _
        Radio壁仕様2.CheckedChanged, Radio壁仕様1.CheckedChanged

        ' CheckedChanged fires both for the radio being cleared and for the one being set.
        ' Resetting all eight before highlighting gives the same result whichever event arrives
        ' last.
        Radio壁仕様1.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio壁仕様2.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio壁仕様3.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio壁仕様4.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio壁仕様5.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio壁仕様6.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio壁仕様7.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio壁仕様8.BackColor = Color.FromKnownColor(KnownColor.Control)

        If Radio壁仕様1.Checked = True Then Radio壁仕様1.BackColor = Color.FromArgb(192, 255, 255)
        If Radio壁仕様2.Checked = True Then Radio壁仕様2.BackColor = Color.FromArgb(192, 255, 255)
        If Radio壁仕様3.Checked = True Then Radio壁仕様3.BackColor = Color.FromArgb(192, 255, 255)
        If Radio壁仕様4.Checked = True Then Radio壁仕様4.BackColor = Color.FromArgb(192, 255, 255)
        If Radio壁仕様5.Checked = True Then Radio壁仕様5.BackColor = Color.FromArgb(192, 255, 255)
        If Radio壁仕様6.Checked = True Then Radio壁仕様6.BackColor = Color.FromArgb(192, 255, 255)
        If Radio壁仕様7.Checked = True Then Radio壁仕様7.BackColor = Color.FromArgb(192, 255, 255)
        If Radio壁仕様8.Checked = True Then Radio壁仕様8.BackColor = Color.FromArgb(192, 255, 255)

        ' When TutiKABEBairituChk is set, the list is emptied and hidden instead of being rebuilt
        ' by リスト８表示.
        If TutiKABEBairituChk = True Then
            ListBox8.Items.Clear()
            ListBox8.Visible = False
        Else
            Call リスト８表示()
        End If


    End Sub


    ''' <summary>
    ''' Keeps SiyoYomikomiChk, the pink highlight and the tooltip in step with the check box, so
    ''' other code can read the flag without touching the control.
    ''' </summary>
    Private Sub Check仕様読込_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check仕様読込.CheckedChanged

        If Check仕様読込.Checked = True Then

            Check仕様読込.BackColor = Color.FromArgb(255, 192, 192)
            SiyoYomikomiChk = True
            ToolTip1.SetToolTip(Check仕様読込, "仕様を読込む壁を指示")

        Else

            Check仕様読込.BackColor = Color.FromKnownColor(KnownColor.Control)
            SiyoYomikomiChk = False
            ToolTip1.SetToolTip(Check仕様読込, "選択すると仕様読込ができます")

        End If

    End Sub

End Class
