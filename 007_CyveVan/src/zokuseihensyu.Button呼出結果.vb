' Fills and toggles the extra panels of the attribute-editing form. Button呼出結果 derives a search
' band from the selected CAD line's two coordinates and calls YukaHaniSanteiXhoko or
' YukaHaniSanteiYhoko. It then copies zone numbers, combined ratios and spans from shared arrays
' into the text boxes and widens the form. Button呼出2_Click opens or closes the second panel,
' collapsing the first one if it is open, and calls Button呼出結果2. That method checks that the four
' wall-line coordinates reduce to two distinct values and stores them in DfZahyoIchi.
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    Private Sub Button呼出結果()

        Dim TK_SYURUI As String = ""

        ' Field 6 of the working CAD line picks the orientation: 1 bounds Y and leaves X open, and
        ' 2 bounds X and leaves Y open. With any other value nothing is filled, and only the panel
        ' toggle below runs.
        If CadData(WWorkLine, 6) = 1 Then

            ' The band is inset by SakuzuGosa plus 10 from both coordinates, whichever order they
            ' come in. For example, Y values 0 and 1000 with SakuzuGosa 5 give 985 for indices 0
            ' and 1 and 15 for indices 2 and 3.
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

            ' The ±100000 limits leave the other axis effectively unbounded.
            XWidth3(0) = -100000
            XWidth3(1) = 100000
            XWidth3(2) = -100000
            XWidth3(3) = 100000

            ' Called after the band is set; the text boxes below are then filled from XWidth1,
            ' YukaBango and YukaGoseiBairitu.
            YukaHaniSanteiXhoko()

            ' Field 12 being "0" or empty enables zones 1 and 3, and field 13 does the same for
            ' zones 2 and 4. Otherwise those text boxes keep their previous contents.
            TK_SYURUI = CadData(WWorkLine, 12)

            If TK_SYURUI = "0" Or TK_SYURUI = "" Then
                Text合成ゾーン１種類.Text = YukaBango(0)
                Text合成ゾーン１床倍.Text = Format(YukaGoseiBairitu(0), "0.00")
                ' Each distance is the absolute span of a pair of entries (0-1, 2-3, 4-5, 6-7),
                ' shown to one decimal; ratios are shown to two decimals.
                Text合成ゾーン１距離.Text = Format(Math.Abs(XWidth1(0) - XWidth1(1)), "0.0")

                ' Zone 3 is written only when its span is non-zero, whereas zone 1 is written even
                ' for a zero span.
                If Math.Abs(XWidth1(4) - XWidth1(5)) > 0 Then Text合成ゾーン３種類.Text = YukaBango(2) : Text合成ゾーン３床倍.Text = Format(YukaGoseiBairitu(2), "0.00") : Text合成ゾーン３距離.Text = Format(Math.Abs(XWidth1(4) - XWidth1(5)), "0.0")
            End If

            TK_SYURUI = CadData(WWorkLine, 13)

            If TK_SYURUI = "0" Or TK_SYURUI = "" Then

                If Math.Abs(XWidth1(2) - XWidth1(3)) > 0 Then Text合成ゾーン２種類.Text = YukaBango(1) : Text合成ゾーン２床倍.Text = Format(YukaGoseiBairitu(1), "0.00") : Text合成ゾーン２距離.Text = Format(Math.Abs(XWidth1(2) - XWidth1(3)), "0.0")


                If Math.Abs(XWidth1(6) - XWidth1(7)) > 0 Then Text合成ゾーン４種類.Text = YukaBango(3) : Text合成ゾーン４床倍.Text = Format(YukaGoseiBairitu(3), "0.00") : Text合成ゾーン４距離.Text = Format(Math.Abs(XWidth1(6) - XWidth1(7)), "0.0")

            End If

        ElseIf CadData(WWorkLine, 6) = 2 Then

            ' Same inset as the Y case, but indices 0 and 1 take the smaller X: X values 0 and
            ' 1000 with SakuzuGosa 5 give 15 for indices 0 and 1 and 985 for indices 2 and 3.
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

            ' Y-direction counterpart; here the zone values come from YWidth1 with the same index
            ' pairing.
            YukaHaniSanteiYhoko()

            TK_SYURUI = CadData(WWorkLine, 12)

            If TK_SYURUI = "0" Or TK_SYURUI = "" Then
                Text合成ゾーン１種類.Text = YukaBango(0)
                Text合成ゾーン１床倍.Text = Format(YukaGoseiBairitu(0), "0.00")
                Text合成ゾーン１距離.Text = Format(Math.Abs(YWidth1(0) - YWidth1(1)), "0.0")

                If Math.Abs(YWidth1(4) - YWidth1(5)) > 0 Then Text合成ゾーン３種類.Text = YukaBango(2) : Text合成ゾーン３床倍.Text = Format(YukaGoseiBairitu(2), "0.00") : Text合成ゾーン３距離.Text = Format(Math.Abs(YWidth1(4) - YWidth1(5)), "0.0")
            End If

            TK_SYURUI = CadData(WWorkLine, 13)

            If TK_SYURUI = "0" Or TK_SYURUI = "" Then

                If Math.Abs(YWidth1(2) - YWidth1(3)) > 0 Then Text合成ゾーン２種類.Text = YukaBango(1) : Text合成ゾーン２床倍.Text = Format(YukaGoseiBairitu(1), "0.00") : Text合成ゾーン２距離.Text = Format(Math.Abs(YWidth1(2) - YWidth1(3)), "0.0")


                If Math.Abs(YWidth1(6) - YWidth1(7)) > 0 Then Text合成ゾーン４種類.Text = YukaBango(3) : Text合成ゾーン４床倍.Text = Format(YukaGoseiBairitu(3), "0.00") : Text合成ゾーン４距離.Text = Format(Math.Abs(YWidth1(6) - YWidth1(7)), "0.0")

            End If

        End If

        ' The caption doubles as the panel state; this method only opens the first panel and never
        ' closes it.
        If Button呼出.Text = "呼出1" Then
            Me.Width = 561
            Button呼出.Text = "戻る1"
            Group床倍率合成.Visible = True
            Button合成.Visible = True
            Button転写.Visible = True
            Button初期.Visible = True
        End If

    End Sub

    Private Sub Button呼出2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button呼出2.Click

        ' The caption holds the state here too: a width of 445 shows the second panel, and 290 is
        ' the collapsed width.
        If Button呼出2.Text = "呼出2" Then
            Me.Width = 445
            Button呼出2.Text = "戻る2"
            Group壁線方向距離.Visible = True
            Group火打床倍率.Visible = True
            ' Only one extra panel is shown at a time, so an open first panel is collapsed and its
            ' caption reset.
            If Button呼出.Text = "戻る1" Then
                Button呼出.Text = "呼出1"
                Group床倍率合成.Visible = False
                Button合成.Visible = False
                Button転写.Visible = False
                Button初期.Visible = False
            End If
            Call Button呼出結果2()
        ElseIf Button呼出2.Text = "戻る2" Then
            Me.Width = 290
            Button呼出2.Text = "呼出2"
            Button呼出.Enabled = True
            Group壁線方向距離.Visible = False
            Group火打床倍率.Visible = False
        End If

        ' When the flag is set, the companion form is closed; while the flag stays true, the form
        ' is placed 10 pixels right of this form at the same top.
        If ZokuseiHensyu1FormChk Then
            My.Forms.zokuseihensyu1.Close()
        End If
        If ZokuseiHensyu1FormChk = True Then
            My.Forms.zokuseihensyu1.Left = Me.Left + Me.Width + 10
            My.Forms.zokuseihensyu1.Top = Me.Top
        End If

    End Sub

    Private Sub Button呼出結果2()

        Dim DaiMax As Integer
        ' TempData uses indices 1 to DaiMax for distinct coordinates; four wall lines need at most
        ' index 4, and index 0 stays unused.
        Dim TempData(4) As Single
        Dim Daicnt As Integer
        Dim Daicnt2 As Integer
        Dim WTempDATA As Single

        WTempDATA = 0
        TempData(0) = 0
        TempData(1) = 0
        TempData(2) = 0
        TempData(3) = 0
        TempData(4) = 0

        ' These are cleared first so that a failed check leaves both positions at 0.
        DfZahyoIchi(1) = 0
        DfZahyoIchi(2) = 0

        Call YukaKukakuHyojiCount()
        Call HiutiYukabaiKeisan()
        ' Only a floor section bounded by exactly four wall lines is accepted.
        If HekisenNO = 4 Then

            ' YukaKukakuHoko chooses column 1 or 2 of hekisenZahyo; any other value leaves DaiMax
            ' at 0 and leads to the message.
            If YukaKukakuHoko = 1 Then
                DaiMax = 1

                For Daicnt2 = 1 To 4
                    If Daicnt2 = 1 Then
                        ' Val parses the coordinate and Fix truncates toward zero at one decimal,
                        ' so 12.36 and 12.34 both become 12.3 and count as equal.
                        TempData(DaiMax) = Fix(Val(hekisenZahyo(Daicnt2, 1)) * 10) / 10
                    Else
                        WTempDATA = Fix(Val(hekisenZahyo(Daicnt2, 1)) * 10) / 10
                        ' A value already in TempData jumps past the append, so each distinct
                        ' value is kept only once.
                        For Daicnt = 1 To DaiMax
                            If TempData(Daicnt) = WTempDATA Then
                                GoTo TUGINO1
                            End If
                        Next Daicnt
                        DaiMax = DaiMax + 1
                        TempData(DaiMax) = WTempDATA
                    End If
TUGINO1:
                Next Daicnt2
            ElseIf YukaKukakuHoko = 2 Then
                DaiMax = 1

                For Daicnt2 = 1 To 4
                    If Daicnt2 = 1 Then
                        TempData(DaiMax) = Fix(Val(hekisenZahyo(Daicnt2, 2)) * 10) / 10
                    Else
                        WTempDATA = Fix(Val(hekisenZahyo(Daicnt2, 2)) * 10) / 10
                        For Daicnt = 1 To DaiMax
                            If TempData(Daicnt) = WTempDATA Then
                                GoTo TUGINO2
                            End If
                        Next Daicnt
                        DaiMax = DaiMax + 1
                        TempData(DaiMax) = WTempDATA
                    End If
TUGINO2:
                Next Daicnt2
            End If

            ' Exactly two distinct values mean the four lines lie on two positions. For example,
            ' 12.34, 12.36, 50 and 50 give 12.3 and 50, which are stored smaller first in
            ' DfZahyoIchi.
            If DaiMax = 2 Then

                Button床区画線変更.Enabled = True
                If TempData(1) < TempData(2) Then
                    DfZahyoIchi(1) = TempData(1)
                    DfZahyoIchi(2) = TempData(2)
                Else
                    DfZahyoIchi(1) = TempData(2)
                    DfZahyoIchi(2) = TempData(1)
                End If
            Else
                Button床区画線変更.Enabled = False
                MessageBox.Show("床区画が、正方形又は長方形ではないので、" & vbCr & "変更できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            Button床区画線変更.Enabled = False
            MessageBox.Show("床区画が、正方形又は長方形ではないので、" & vbCr & "変更できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Both radios share this handler; each change first resets both to the normal control colour,
    ''' then highlights the sender by its Tag.
    ''' </summary>
    Private Sub Radio壁線方向基点1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio壁線方向基点1.CheckedChanged, Radio壁線方向基点2.CheckedChanged

        Radio壁線方向基点1.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio壁線方向基点2.BackColor = Color.FromKnownColor(KnownColor.Control)

        ' Tag is compared late-bound through Object; a Tag other than 1 or 2 leaves both radios
        ' unhighlighted.
        If sender.tag = 1 Then
            Radio壁線方向基点1.BackColor = Color.FromArgb(192, 255, 255)
        End If
        If sender.tag = 2 Then
            Radio壁線方向基点2.BackColor = Color.FromArgb(192, 255, 255)
        End If

    End Sub

End Class
