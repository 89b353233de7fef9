' Fills twelve per-floor, per-direction NumericUpDown controls with computed area totals and
' tracks whether the user has moved any of them away from the value shown in its matching label.
' ＤＦ壁率比面積表示 sums the area arrays for each floor and direction into a local table. It loads each
' control with that total inside a ±0.1 range and copies the totals into MaxKaberituMenseki. The
' ValueChanged handler writes each edited value back into the same MaxKaberituMenseki cell,
' colours the control, and sets CheckＤＦ壁率比面積 whenever any control on an existing floor differs
' from its label. Kaidate limits both parts to the floors that exist, and KaberituSiyoChk being
' True switches the handler off.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "追加"
    ''' <summary>
    ''' Recomputes the totals for every existing floor and loads them into the controls and into
    ''' MaxKaberituMenseki.
    ''' </summary>
    Private Sub ＤＦ壁率比面積表示()
        Dim Hanni As Integer
        Dim Kaisu As Integer
        Dim Kuikomi(3, 3) As Single
        ' The checkbox starts cleared. The Value assignments below raise ValueChanged, so unless
        ' KaberituSiyoChk is True the handler may set it again when a loaded value differs from
        ' its label.
        CheckＤＦ壁率比面積.Checked = False
        ' With the first-floor group disabled, none of the controls are touched. The five routines
        ' run instead and nothing below is computed.
        If Group壁率比面積１階.Enabled = False Then
            Call JusokuKoyauraMenseki()
            Call JusokuBalconyMenseki()
            Call JusokuBal3Menseki()
            Call JusokuKAIBETUMenseki()
            Call TyokuNyuryokuKaberituMenseki()
            Exit Sub
        End If
        ' Hanni is the floor (1-based) and Kaisu the direction index 0 to 3. Kaidate 0 means one
        ' floor, so row 0 of Kuikomi is never filled.
        For Hanni = 1 To Kaidate + 1
            For Kaisu = 0 To 3
                ' JusokuChk only chooses the base term (TakakuMenseki when True,
                ' JusokuTakakuMenseki otherwise). The Koya and Bal terms are added in both cases.
                If JusokuChk = True Then
                    Kuikomi(Hanni, Kaisu) = TakakuMenseki(Hanni, Kaisu) + JusikuKoyaMenseki(Hanni, Kaisu) + JusikuBalMenseki(Hanni, Kaisu)
                Else
                    Kuikomi(Hanni, Kaisu) = JusokuTakakuMenseki(Hanni, Kaisu) + JusikuKoyaMenseki(Hanni, Kaisu) + JusikuBalMenseki(Hanni, Kaisu)

                End If
            Next

        Next
        ' Only floor 1 adds rows 2 and 3 of JusikuKoyaMensekiTA1, each cut to two decimals by Fix.
        ' For example, 1.239 and 0.505 add 1.23 + 0.50 = 1.73, not 1.744.
        For Kaisu = 0 To 3
            Kuikomi(1, Kaisu) = Kuikomi(1, Kaisu) + Fix(JusikuKoyaMensekiTA1(2, Kaisu) * 100) / 100 + Fix(JusikuKoyaMensekiTA1(3, Kaisu) * 100) / 100
        Next
        ' All four controls are enabled first, and then each one whose total is zero or negative
        ' is disabled. Index 3 maps to 上, 2 to 下, 0 to 左 and 1 to 右, the same mapping used for
        ' MaxKaberituMenseki.
        Numeric１階壁率面積上.Enabled = True
        Numeric１階壁率面積下.Enabled = True
        Numeric１階壁率面積左.Enabled = True
        Numeric１階壁率面積右.Enabled = True
        If Kuikomi(1, 3) > 0 Then
        Else
            Numeric１階壁率面積上.Enabled = False
        End If
        If Kuikomi(1, 2) > 0 Then
        Else
            Numeric１階壁率面積下.Enabled = False
        End If
        If Kuikomi(1, 0) > 0 Then
        Else
            Numeric１階壁率面積左.Enabled = False
        End If
        If Kuikomi(1, 1) > 0 Then
        Else
            Numeric１階壁率面積右.Enabled = False
        End If

        ' Minimum and Maximum are set before Value so the new value lies inside the range, since
        ' NumericUpDown throws for a Value outside it. For example, a total of 12.5 gives the
        ' range 12.4 to 12.6.
        Numeric１階壁率面積上.Minimum = Kuikomi(1, 3) - 0.1
        Numeric１階壁率面積下.Minimum = Kuikomi(1, 2) - 0.1
        Numeric１階壁率面積左.Minimum = Kuikomi(1, 0) - 0.1
        Numeric１階壁率面積右.Minimum = Kuikomi(1, 1) - 0.1
        Numeric１階壁率面積上.Maximum = Kuikomi(1, 3) + 0.1
        Numeric１階壁率面積下.Maximum = Kuikomi(1, 2) + 0.1
        Numeric１階壁率面積左.Maximum = Kuikomi(1, 0) + 0.1
        Numeric１階壁率面積右.Maximum = Kuikomi(1, 1) + 0.1
        ' Each assignment that changes the value raises ValueChanged, which runs
        ' Numeric壁率面積_ValueChanged for that control.
        Numeric１階壁率面積上.Value = Kuikomi(1, 3)
        Numeric１階壁率面積下.Value = Kuikomi(1, 2)
        Numeric１階壁率面積左.Value = Kuikomi(1, 0)
        Numeric１階壁率面積右.Value = Kuikomi(1, 1)
        ' Stores the computed totals, replacing whatever the handler wrote while the values were
        ' being loaded.
        MaxKaberituMenseki(1, 3) = Kuikomi(1, 3)
        MaxKaberituMenseki(1, 2) = Kuikomi(1, 2)
        MaxKaberituMenseki(1, 0) = Kuikomi(1, 0)
        MaxKaberituMenseki(1, 1) = Kuikomi(1, 1)
        ' A one-floor building stops here, and the second- and third-floor controls keep their
        ' previous state.
        If Kaidate = 0 Then Exit Sub
        For Kaisu = 0 To 3
            ' Floor 2 adds only row 3 of JusikuKoyaMensekiTA2, truncated to two decimals the same
            ' way as floor 1.
            Kuikomi(2, Kaisu) = Kuikomi(2, Kaisu) + Fix(JusikuKoyaMensekiTA2(3, Kaisu) * 100) / 100
        Next
        Numeric２階壁率面積上.Enabled = True
        Numeric２階壁率面積下.Enabled = True
        Numeric２階壁率面積左.Enabled = True
        Numeric２階壁率面積右.Enabled = True

        If Kuikomi(2, 3) > 0 Then
        Else
            Numeric２階壁率面積上.Enabled = False
        End If
        If Kuikomi(2, 2) > 0 Then
        Else
            Numeric２階壁率面積下.Enabled = False
        End If
        If Kuikomi(2, 0) > 0 Then
        Else
            Numeric２階壁率面積左.Enabled = False
        End If
        If Kuikomi(2, 1) > 0 Then
        Else
            Numeric２階壁率面積右.Enabled = False
        End If

        Numeric２階壁率面積上.Minimum = Kuikomi(2, 3) - 0.1
        Numeric２階壁率面積下.Minimum = Kuikomi(2, 2) - 0.1
        Numeric２階壁率面積左.Minimum = Kuikomi(2, 0) - 0.1
        Numeric２階壁率面積右.Minimum = Kuikomi(2, 1) - 0.1
        Numeric２階壁率面積上.Maximum = Kuikomi(2, 3) + 0.1
        Numeric２階壁率面積下.Maximum = Kuikomi(2, 2) + 0.1
        Numeric２階壁率面積左.Maximum = Kuikomi(2, 0) + 0.1
        Numeric２階壁率面積右.Maximum = Kuikomi(2, 1) + 0.1
        Numeric２階壁率面積上.Value = Kuikomi(2, 3)
        Numeric２階壁率面積下.Value = Kuikomi(2, 2)
        Numeric２階壁率面積左.Value = Kuikomi(2, 0)
        Numeric２階壁率面積右.Value = Kuikomi(2, 1)
        MaxKaberituMenseki(2, 3) = Kuikomi(2, 3)
        MaxKaberituMenseki(2, 2) = Kuikomi(2, 2)
        MaxKaberituMenseki(2, 0) = Kuikomi(2, 0)
        MaxKaberituMenseki(2, 1) = Kuikomi(2, 1)
        ' A two-floor building stops here. Floor 3 uses its sum from the first loop with no extra
        ' row added.
        If Kaidate = 1 Then Exit Sub
        Numeric３階壁率面積上.Enabled = True
        Numeric３階壁率面積下.Enabled = True
        Numeric３階壁率面積左.Enabled = True
        Numeric３階壁率面積右.Enabled = True
        If Kuikomi(3, 3) > 0 Then
        Else
            Numeric３階壁率面積上.Enabled = False
        End If
        If Kuikomi(3, 2) > 0 Then
        Else
            Numeric３階壁率面積下.Enabled = False
        End If
        If Kuikomi(3, 0) > 0 Then
        Else
            Numeric３階壁率面積左.Enabled = False
        End If
        If Kuikomi(3, 1) > 0 Then
        Else
            Numeric３階壁率面積右.Enabled = False
        End If
        Numeric３階壁率面積上.Minimum = Kuikomi(3, 3) - 0.1
        Numeric３階壁率面積下.Minimum = Kuikomi(3, 2) - 0.1
        Numeric３階壁率面積左.Minimum = Kuikomi(3, 0) - 0.1
        Numeric３階壁率面積右.Minimum = Kuikomi(3, 1) - 0.1
        Numeric３階壁率面積上.Maximum = Kuikomi(3, 3) + 0.1
        Numeric３階壁率面積下.Maximum = Kuikomi(3, 2) + 0.1
        Numeric３階壁率面積左.Maximum = Kuikomi(3, 0) + 0.1
        Numeric３階壁率面積右.Maximum = Kuikomi(3, 1) + 0.1
        Numeric３階壁率面積上.Value = Kuikomi(3, 3)
        Numeric３階壁率面積下.Value = Kuikomi(3, 2)
        Numeric３階壁率面積左.Value = Kuikomi(3, 0)
        Numeric３階壁率面積右.Value = Kuikomi(3, 1)
        MaxKaberituMenseki(3, 3) = Kuikomi(3, 3)
        MaxKaberituMenseki(3, 2) = Kuikomi(3, 2)
        MaxKaberituMenseki(3, 0) = Kuikomi(3, 0)
        MaxKaberituMenseki(3, 1) = Kuikomi(3, 1)
    End Sub


    ''' <summary>
    ''' Runs for every value change on the twelve controls, including changes made in code while
    ''' they are loaded.
    ''' </summary>
    Private Sub Numeric壁率面積_ValueChanged(sender As Object, e As EventArgs) _
        Handles Numeric１階壁率面積上.ValueChanged, Numeric１階壁率面積下.ValueChanged, Numeric１階壁率面積左.ValueChanged, Numeric１階壁率面積右.ValueChanged,
        Numeric２階壁率面積上.ValueChanged, Numeric２階壁率面積下.ValueChanged, Numeric２階壁率面積左.ValueChanged, Numeric２階壁率面積右.ValueChanged,
        Numeric３階壁率面積上.ValueChanged, Numeric３階壁率面積下.ValueChanged, Numeric３階壁率面積左.ValueChanged, Numeric３階壁率面積右.ValueChanged
        ' While KaberituSiyoChk is True, nothing is stored, recoloured or re-evaluated.
        If KaberituSiyoChk = True Then Exit Sub
        ' Tag selects the control: 1 to 4 are floor 1 上, 下, 左, 右, 5 to 8 are floor 2, and 9 to 12
        ' are floor 3. Any other Tag skips the store and colouring but still re-evaluates the
        ' checkbox below.
        Dim Kaisu As Object = sender.tag
        If Kaisu = 1 Then
            MaxKaberituMenseki(1, 3) = Numeric１階壁率面積上.Value
            ' Both sides go through Val, so the comparison is numeric. A label reading "12.50"
            ' matches a value of 12.5, and a non-numeric label reads as 0. A mismatch turns the
            ' control light cyan, and a match turns it white.
            If Val(Numeric１階壁率面積上.Value) <> Val(Label１階壁率面積上.Text) Then
                Numeric１階壁率面積上.BackColor = Color.FromArgb(192, 255, 255)
            Else
                Numeric１階壁率面積上.BackColor = Color.White
            End If
        ElseIf Kaisu = 2 Then
            MaxKaberituMenseki(1, 2) = Numeric１階壁率面積下.Value
            If Val(Numeric１階壁率面積下.Value) <> Val(Label１階壁率面積下.Text) Then
                Numeric１階壁率面積下.BackColor = Color.FromArgb(192, 255, 255)
            Else
                Numeric１階壁率面積下.BackColor = Color.White
            End If
        ElseIf Kaisu = 3 Then
            MaxKaberituMenseki(1, 0) = Numeric１階壁率面積左.Value
            If Val(Numeric１階壁率面積左.Value) <> Val(Label１階壁率面積左.Text) Then
                Numeric１階壁率面積左.BackColor = Color.FromArgb(192, 255, 255)
            Else
                Numeric１階壁率面積左.BackColor = Color.White
            End If
        ElseIf Kaisu = 4 Then
            MaxKaberituMenseki(1, 1) = Numeric１階壁率面積右.Value
            If Val(Numeric１階壁率面積右.Value) <> Val(Label１階壁率面積右.Text) Then
                Numeric１階壁率面積右.BackColor = Color.FromArgb(192, 255, 255)
            Else
                Numeric１階壁率面積右.BackColor = Color.White
            End If
        ElseIf Kaisu = 5 Then
            MaxKaberituMenseki(2, 3) = Numeric２階壁率面積上.Value
            If Val(Numeric２階壁率面積上.Value) <> Val(Label２階壁率面積上.Text) Then
                Numeric２階壁率面積上.BackColor = Color.FromArgb(192, 255, 255)
            Else
                Numeric２階壁率面積上.BackColor = Color.White
            End If
        ElseIf Kaisu = 6 Then
            MaxKaberituMenseki(2, 2) = Numeric２階壁率面積下.Value
            If Val(Numeric２階壁率面積下.Value) <> Val(Label２階壁率面積下.Text) Then
                Numeric２階壁率面積下.BackColor = Color.FromArgb(192, 255, 255)
            Else
                Numeric２階壁率面積下.BackColor = Color.White
            End If
        ElseIf Kaisu = 7 Then
            MaxKaberituMenseki(2, 0) = Numeric２階壁率面積左.Value
            If Val(Numeric２階壁率面積左.Value) <> Val(Label２階壁率面積左.Text) Then
                Numeric２階壁率面積左.BackColor = Color.FromArgb(192, 255, 255)
            Else
                Numeric２階壁率面積左.BackColor = Color.White
            End If
        ElseIf Kaisu = 8 Then
            MaxKaberituMenseki(2, 1) = Numeric２階壁率面積右.Value
            If Val(Numeric２階壁率面積右.Value) <> Val(Label２階壁率面積右.Text) Then
                Numeric２階壁率面積右.BackColor = Color.FromArgb(192, 255, 255)
            Else
                Numeric２階壁率面積右.BackColor = Color.White
            End If
        ElseIf Kaisu = 9 Then
            MaxKaberituMenseki(3, 3) = Numeric３階壁率面積上.Value
            If Val(Numeric３階壁率面積上.Value) <> Val(Label３階壁率面積上.Text) Then
                Numeric３階壁率面積上.BackColor = Color.FromArgb(192, 255, 255)
            Else
                Numeric３階壁率面積上.BackColor = Color.White
            End If
        ElseIf Kaisu = 10 Then
            MaxKaberituMenseki(3, 2) = Numeric３階壁率面積下.Value
            If Val(Numeric３階壁率面積下.Value) <> Val(Label３階壁率面積下.Text) Then
                Numeric３階壁率面積下.BackColor = Color.FromArgb(192, 255, 255)
            Else
                Numeric３階壁率面積下.BackColor = Color.White
            End If
        ElseIf Kaisu = 11 Then
            MaxKaberituMenseki(3, 0) = Numeric３階壁率面積左.Value
            If Val(Numeric３階壁率面積左.Value) <> Val(Label３階壁率面積左.Text) Then
                Numeric３階壁率面積左.BackColor = Color.FromArgb(192, 255, 255)
            Else
                Numeric３階壁率面積左.BackColor = Color.White
            End If
        ElseIf Kaisu = 12 Then
            MaxKaberituMenseki(3, 1) = Numeric３階壁率面積右.Value
            If Val(Numeric３階壁率面積右.Value) <> Val(Label３階壁率面積右.Text) Then
                Numeric３階壁率面積右.BackColor = Color.FromArgb(192, 255, 255)
            Else
                Numeric３階壁率面積右.BackColor = Color.White
            End If
        End If
        ' Floors are checked in order, and the first mismatch sets the checkbox. Controls on
        ' floors above Kaidate + 1 are ignored even if they differ from their labels. When every
        ' checked value matches, the checkbox is cleared.
        If Val(Numeric１階壁率面積上.Value) <> Val(Label１階壁率面積上.Text) Then
            CheckＤＦ壁率比面積.Checked = True
        ElseIf Val(Numeric１階壁率面積下.Value) <> Val(Label１階壁率面積下.Text) Then
            CheckＤＦ壁率比面積.Checked = True
        ElseIf Val(Numeric１階壁率面積左.Value) <> Val(Label１階壁率面積左.Text) Then
            CheckＤＦ壁率比面積.Checked = True
        ElseIf Val(Numeric１階壁率面積右.Value) <> Val(Label１階壁率面積右.Text) Then
            CheckＤＦ壁率比面積.Checked = True
        Else
            If Kaidate = 0 Then
                CheckＤＦ壁率比面積.Checked = False
            Else
                If Val(Numeric２階壁率面積上.Value) <> Val(Label２階壁率面積上.Text) Then
                    CheckＤＦ壁率比面積.Checked = True
                ElseIf Val(Numeric２階壁率面積下.Value) <> Val(Label２階壁率面積下.Text) Then
                    CheckＤＦ壁率比面積.Checked = True
                ElseIf Val(Numeric２階壁率面積左.Value) <> Val(Label２階壁率面積左.Text) Then
                    CheckＤＦ壁率比面積.Checked = True
                ElseIf Val(Numeric２階壁率面積右.Value) <> Val(Label２階壁率面積右.Text) Then
                    CheckＤＦ壁率比面積.Checked = True
                Else
                    If Kaidate = 1 Then
                        CheckＤＦ壁率比面積.Checked = False
                    Else
                        If Val(Numeric３階壁率面積上.Value) <> Val(Label３階壁率面積上.Text) Then
                            CheckＤＦ壁率比面積.Checked = True
                        ElseIf Val(Numeric３階壁率面積下.Value) <> Val(Label３階壁率面積下.Text) Then
                            CheckＤＦ壁率比面積.Checked = True
                        ElseIf Val(Numeric３階壁率面積左.Value) <> Val(Label３階壁率面積左.Text) Then
                            CheckＤＦ壁率比面積.Checked = True
                        ElseIf Val(Numeric３階壁率面積右.Value) <> Val(Label３階壁率面積右.Text) Then
                            CheckＤＦ壁率比面積.Checked = True
                        Else
                            CheckＤＦ壁率比面積.Checked = False
                        End If
                    End If
                End If

            End If
        End If
        ' Input focus moves to the checkbox after every change that gets past the KaberituSiyoChk
        ' guard.
        CheckＤＦ壁率比面積.Focus()
    End Sub

#End Region


End Class
