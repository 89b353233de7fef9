' Handles the ground-type and roof-type radio groups on the maincad form, turning each selection
' into working fields (WJibanSyurui, WJibanBairitu, WYaneSyurui, YukaJuryo) and into entries of
' the JisinBairitu table. Both handlers set GaiyoSetteiCHK, shade the chosen radio light cyan and
' reset the others to the Control colour, then call JisinBairituHyoji so the display follows the
' updated values. The roof handler also adjusts dependent controls: the snow-performance radios,
' the storey and attic options, and CadData rows it clears with a warning. Only after the display
' refresh does it run one of two wall-quantity routines chosen by WTasetuTiku, and it skips both
' when WTaiSinTokyu is 1.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WinForms raises CheckedChanged on the button losing its check as well as on the one gaining
    ''' it, so one switch runs this twice. Each run reads the current Checked states, so both runs
    ''' end in the same result. If none is checked, only the flag is set and the display refreshed.
    ''' </summary>
    Private Sub Radio地盤種別_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radio３種地盤.CheckedChanged, Radio２種地盤.CheckedChanged, Radio１種地盤.CheckedChanged '地盤種別を選択 
        GaiyoSetteiCHK = True
        If Radio１種地盤.Checked = True Then
            WJibanSyurui = 0
            ' Val reads the leading number in the text box, so empty or non-numeric text gives a
            ' multiplier of 0.
            WJibanBairitu = Val(Text１種地盤.Text)
            ' The selected button gets ARGB(192,255,255), a light cyan, and the other two get the
            ' Control colour; every branch in both handlers follows this pattern.
            Radio１種地盤.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Radio２種地盤.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            Radio３種地盤.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        ElseIf Radio２種地盤.Checked = True Then
            WJibanSyurui = 1
            WJibanBairitu = Val(Text２種地盤.Text)
            Radio１種地盤.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            Radio２種地盤.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Radio３種地盤.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        ElseIf Radio３種地盤.Checked = True Then
            WJibanSyurui = 2
            WJibanBairitu = Val(Text３種地盤.Text)
            Radio１種地盤.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            Radio２種地盤.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            Radio３種地盤.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        End If
        JisinBairituHyoji()
    End Sub

    Private Sub Radio屋根種類_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radio多雪区域建物.CheckedChanged, Radio重い屋根建物.CheckedChanged, Radio軽い屋根建物.CheckedChanged '屋根種類を選択
        ' Set before any branch, so even a run with no roof radio checked counts as a change.
        GaiyoSetteiCHK = True

        '小屋裏利用可のとき
        If WKaidate = 1 And Check枠組壁工法.Checked = True Then
            Check小屋裏利用.Enabled = True
        End If

        ' Hidden first and shown again only in the heavy-snow branch, so moving to another roof
        ' type clears the depth label.
        Label最深積雪.Visible = False
        '小屋裏利用あり→なしの時
        If Check小屋裏利用.Checked = True Then
            ' Rows 0 and 1, columns 3 and 4, get fixed values that depend only on the attic
            ' checkbox; row 2 is recomputed only in the heavy-snow branch.
            JisinBairitu(0, 3) = 38
            JisinBairitu(0, 4) = 25
            JisinBairitu(1, 3) = 42
            JisinBairitu(1, 4) = 30
        Else
            JisinBairitu(0, 3) = 29
            JisinBairitu(0, 4) = 15
            JisinBairitu(1, 3) = 33
            JisinBairitu(1, 4) = 21
        End If

        If Radio軽い屋根建物.Checked = True Then '積雪一般選択　軽い屋根
            Radio軽い屋根建物.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Radio重い屋根建物.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            Radio多雪区域建物.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            WYaneSyurui = 0
            ' YaneYukaJuryoChk picks the YaneYukaJuryo entries copied into YukaJuryo: indices 4
            ' and 5 when set, 1 and 3 otherwise.
            If YaneYukaJuryoChk = True Then
                YukaJuryo(1) = YaneYukaJuryo(4) '床軽い屋根(新居)
                YukaJuryo(0) = YaneYukaJuryo(5) '小屋裏軽い屋根(新居)
            Else
                YukaJuryo(1) = YaneYukaJuryo(1) '床軽い屋根(旧居)
                YukaJuryo(0) = YaneYukaJuryo(3) '小屋組重い屋根(旧居)=小屋組重い屋根(新居)
            End If
            ' With Radio耐震等級１ unchecked, general snow load is forced and the heavy-snow option is
            ' locked out.
            If Radio耐震等級１.Checked = False Then
                Radio積雪一般.Checked = True
                Radio積雪一般.Enabled = True
                Radio積雪多雪.Enabled = False
                If (Radio耐震等級１.Checked) Then
                    Radio積雪一般.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                End If
            End If
        ElseIf Radio重い屋根建物.Checked = True Then '積雪一般選択　重い屋根
            Radio軽い屋根建物.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            Radio重い屋根建物.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Radio多雪区域建物.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            ' This branch matches the light-roof branch but takes indices 6 and 7, or 2 and 3.
            WYaneSyurui = 1
            If YaneYukaJuryoChk = True Then
                YukaJuryo(1) = YaneYukaJuryo(6) '床重い屋根(新居)
                YukaJuryo(0) = YaneYukaJuryo(7) '小屋裏重い屋根(新居)
            Else
                YukaJuryo(1) = YaneYukaJuryo(2) '床重い屋根(旧居)
                YukaJuryo(0) = YaneYukaJuryo(3) '小屋組重い屋根(旧居)=小屋組重い屋根(新居)
            End If
            If Radio耐震等級１.Checked = False Then
                Radio積雪一般.Checked = True
                Radio積雪一般.Enabled = True
                Radio積雪多雪.Enabled = False
                If (Radio耐震等級１.Checked) Then
                    Radio積雪一般.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                End If
            End If
        ElseIf Radio多雪区域建物.Checked = True Then '積雪多雪選択
            Radio軽い屋根建物.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            Radio重い屋根建物.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            Radio多雪区域建物.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            WYaneSyurui = 2
            Label最深積雪.Visible = True
            ' Shown with two decimals, e.g. SaisinSekisetu 1.5 displays as 1.50m.
            Label最深積雪.Text = Format(SaisinSekisetu, "0.00") & "m"
            ' Heavy-snow roofs reuse the heavy-roof weight entries.
            If YaneYukaJuryoChk = True Then
                YukaJuryo(1) = YaneYukaJuryo(6) '床重い屋根(新居)
                YukaJuryo(0) = YaneYukaJuryo(7) '小屋裏重い屋根(新居)
            Else
                YukaJuryo(1) = YaneYukaJuryo(2) '床重い屋根(旧居)
                YukaJuryo(0) = YaneYukaJuryo(3) '小屋組重い屋根(旧居)=小屋組重い屋根(新居)
            End If

            '雪国誘導条項を選択している場合多雪区域で３階を選択できなくする
            If NiigataHekiryoChk = 1 Then
                If Radio３階建.Checked = True Then
                    Radio平家建.Checked = True
                End If
                Radio３階建.Enabled = False
                Check小屋裏利用.Enabled = False
                Check小屋裏利用.Checked = False
            End If

            If Check小屋裏利用.Checked = True Then
                ' Adding 0.5 before Fix rounds halves up for positive results: a depth of 2 gives
                ' 52+14+0.5=66.5, so 66, and 42+18+0.5=60.5, so 60.
                JisinBairitu(2, 3) = Fix(52 + 14 * (SaisinSekisetu - 1) + 0.5)
                JisinBairitu(2, 4) = Fix(42 + 18 * (SaisinSekisetu - 1) + 0.5)
            ElseIf NiigataHekiryoChk = 0 Then      '雪国誘導なし
                ' A depth of 1.5 gives 43+7+0.5=50.5, so 50, and 33+9+0.5=42.5, so 42.
                JisinBairitu(2, 3) = Fix(43 + 14 * (SaisinSekisetu - 1) + 0.5)
                JisinBairitu(2, 4) = Fix(33 + 18 * (SaisinSekisetu - 1) + 0.5)
            ElseIf SaisinSekisetu = 1 Then
                JisinBairitu(2, 3) = 48
                JisinBairitu(2, 4) = 32
            ElseIf SaisinSekisetu = 1.5 Then
                JisinBairitu(2, 3) = 53
                JisinBairitu(2, 4) = 38
            ElseIf SaisinSekisetu = 2 Then
                JisinBairitu(2, 3) = 59
                JisinBairitu(2, 4) = 44
            ElseIf SaisinSekisetu = 2.5 Then
                JisinBairitu(2, 3) = 64
                JisinBairitu(2, 4) = 49
            ElseIf SaisinSekisetu = 3 Then
                JisinBairitu(2, 3) = 69
                JisinBairitu(2, 4) = 55
            End If

            If Radio耐震等級１.Checked = False Then
                ' The heavy-snow radio is enabled only when its group is enabled, but it is
                ' checked either way.
                If Group耐震積雪.Enabled = True Then
                    Radio積雪多雪.Enabled = True
                End If
                Radio積雪多雪.Checked = True
                Radio積雪一般.Enabled = False
                ' Setting 352 selects the depth radio; a value other than 1.0, 1.5 or 2.0 keeps
                ' whichever depth radio was already checked.
                If Val(KankyoSettei(352)) = 1.0 Then
                    Radio積雪10.Checked = True
                ElseIf Val(KankyoSettei(352)) = 1.5 Then
                    Radio積雪15.Checked = True
                ElseIf Val(KankyoSettei(352)) = 2.0 Then
                    Radio積雪20.Checked = True
                End If
                If (Radio耐震等級１.Checked) Then
                    Radio積雪多雪.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                End If
                Group性能屋根.Enabled = True
            End If
            '太陽光パネルがあるか、あったらメッセージを表示して小屋裏物置に変換
            If LineCount > 0 Then
                ' Scans CadData rows 1 through LineCount. In rows whose column 0 is 10, a 1 in
                ' column 15 is cleared to 0. The warning, which says solar panels are not
                ' considered and were turned into attic storage, appears once however many rows
                ' changed.
                Dim SolarFlag As Integer = 0
                For i As Integer = 1 To LineCount
                    If CadData(i, 0) = 10 Then
                        If CadData(i, 15) = 1 Then
                            CadData(i, 15) = 0
                            SolarFlag = 1
                        End If
                    End If
                Next
                If SolarFlag = 1 Then
                    MessageBox.Show("太陽光パネルの考慮は、行っていません。" & vbCr & vbCr & "設置されていましたので、小屋裏物置に変更しました。" & vbCr & "小屋裏物置入力画面で、削除できます。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                End If
            End If
        End If

        ' Called after all JisinBairitu entries are set so the display uses the new values; it
        ' runs even when the routines below are skipped.
        JisinBairituHyoji()

        '性能表示計算　耐震計算しないor耐震等級１の時は選択を無効にし方針を0（仕様規定）にする
        If WTaiSinTokyu = 1 Then
            Exit Sub
        End If
        ' WTasetuTiku picks the routine; any value other than 1 or 2 runs neither.
        If WTasetuTiku = 1 Then '性能表示が耐震基本区域の時　2011/01/19
            Call 性能耐震基本壁量()
        ElseIf WTasetuTiku = 2 Then
            Call 性能耐震多雪壁量()
        End If

    End Sub
End Class
