' Handles the floor radio buttons and the display-item radio buttons on the result form: each
' click marks the chosen button with Popup style and stores the choice in shared fields. A floor
' click depends on KekkaFormChk. With 0, the panel scroll is reset and HyoIchiran redraws for
' KaiHyoji. With 1, the display-item buttons are enabled or reset from HiutiUMU, TaiSinTokyu and
' Kaidate, then 表示項目内容 runs. An item click sets KabeBaiHyoji from the clicked button's tag and
' also calls 表示項目内容.
Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form


    '階選択 
    Private Sub Radio階選択_Click(sender As Object, e As System.EventArgs) Handles Radio２階.Click, Radio１階.Click


        ' Both floor buttons are reset first so that only the one whose Tag matches the sender
        ' ends up in Popup style.
        Radio１階.FlatStyle = FlatStyle.Standard 'RadioButtonタグ設定なし=-1
        Radio２階.FlatStyle = FlatStyle.Standard 'RadioButtonタグ設定なし=-1

        If sender.tag = 0 Then
            Radio１階.FlatStyle = FlatStyle.Popup '+ボリューム選択時（壁量計算表操作）

        End If
        If sender.tag = 1 Then
            Radio２階.FlatStyle = FlatStyle.Popup '+ボリューム選択時（壁量計算表操作）

        End If


        '計算結果表から呼ばれた時
        If KekkaFormChk = 0 Then

            Select Case sender.tag

                Case Is = 0

                    ' Leaves without redrawing when the clicked button is not checked.
                    If Radio１階.Checked = False Then Exit Sub


                    ' Scrolling is reset before HyoIchiran so the newly chosen floor is shown from
                    ' its top-left corner.
                    Panel1.HorizontalScroll.Value = 0
                    Panel1.VerticalScroll.Value = 0
                    '階情報変更
                    KaiHyoji = 0
                    HyoIchiran()

                    ' The correction button is shown only for floor 1 when Kaidate is 1; choosing
                    ' floor 2 hides it again.
                    If Kaidate = 1 Then Button２階からの補正.Visible = True



                Case Is = 1
                    If Radio２階.Checked = False Then Exit Sub


                    Panel1.HorizontalScroll.Value = 0
                    Panel1.VerticalScroll.Value = 0
                    '階情報変更
                    KaiHyoji = 1
                    HyoIchiran()


                    Button２階からの補正.Visible = False

            End Select


            '水平構面一覧表から呼ばれた時
        ElseIf KekkaFormChk = 1 Then
            '階情報変更
            '１表示か２表示化で状況が異なる
            Select Case sender.tag
                Case Is = 0
                    If Radio１階.Checked = False Then Exit Sub


                    ' When the 火打梁 item is active but HiutiUMU(1) is 0, the display falls back to
                    ' 耐力壁線 (KabeBaiHyoji 0) and Button計算 is disabled.
                    If Radio火打梁.Checked = True And HiutiUMU(1) = 0 Then
                        Button計算.Enabled = False
                        Radio耐力壁線.Checked = True
                        Radio耐力壁線.FlatStyle = FlatStyle.Popup
                        Radio火打梁.Checked = False
                        Radio火打梁.FlatStyle = FlatStyle.Standard
                        KabeBaiHyoji = 0 '耐力壁線表示



                    End If

                    If HiutiUMU(1) = 0 Then
                        Radio火打梁.Enabled = False
                    Else
                        Radio火打梁.Enabled = True
                    End If

                    ' Radio胴差柱 is enabled only when TaiSinTokyu is not 1 and Kaidate is neither 0
                    ' nor 2, e.g. TaiSinTokyu 2 with Kaidate 1.
                    If TaiSinTokyu = 1 Or Kaidate = 0 Or Kaidate = 2 Then
                        Radio胴差柱.Enabled = False
                    Else
                        Radio胴差柱.Enabled = True
                    End If


                Case Is = 1
                    If Radio２階.Checked = False Then Exit Sub

                    ' Here enablement is set before the fallback check, the reverse of the floor 1
                    ' branch, with the same result.
                    If HiutiUMU(2) = 0 Then
                        Radio火打梁.Enabled = False
                    Else
                        Radio火打梁.Enabled = True
                    End If

                    If Radio火打梁.Checked = True And HiutiUMU(2) = 0 Then
                        Button計算.Enabled = False
                        Radio耐力壁線.Checked = True
                        Radio耐力壁線.FlatStyle = FlatStyle.Popup
                        Radio火打梁.Checked = False
                        Radio火打梁.FlatStyle = FlatStyle.Standard
                        KabeBaiHyoji = 0 '耐力壁線表示
                    End If
                    ' On floor 2 Radio胴差柱 is always disabled, so a checked one is switched over to
                    ' 耐力壁線.
                    Radio胴差柱.Enabled = False


                    If Radio胴差柱.Checked = True Then
                        Radio胴差柱.Checked = False
                        Radio耐力壁線.Checked = True
                        Radio胴差柱.FlatStyle = FlatStyle.Standard
                        Radio耐力壁線.FlatStyle = FlatStyle.Popup
                        KabeBaiHyoji = 0 '耐力壁線表示

                    End If


            End Select
            表示項目内容()

        End If

        ' Focus goes to PictureBox1 after either branch, but the Exit Sub returns above skip this.
        PictureBox1.Select()


    End Sub
    Private Sub Radio表示項目選択_Click(sender As Object, e As System.EventArgs) Handles Radio床倍率.Click, Radio火打梁.Click, Radio耐力壁線.Click, Radio胴差柱.Click
        ' All four item buttons are reset to Standard style.
        Radio耐力壁線.FlatStyle = FlatStyle.Standard 'RadioButtonタグ設定なし=-1

        Radio火打梁.FlatStyle = FlatStyle.Standard 'RadioButtonタグ設定なし=-1

        Radio床倍率.FlatStyle = FlatStyle.Standard 'RadioButtonタグ設定なし=-1

        Radio胴差柱.FlatStyle = FlatStyle.Standard 'RadioButtonタグ設定なし=-1

        ' Button計算 stays disabled unless the 火打梁 case below enables it.
        Button計算.Enabled = False

        ' Tags 0 to 3 map directly onto KabeBaiHyoji 0 to 3. If the clicked button is unchecked,
        ' the handler exits with every button in Standard style and Button計算 disabled.
        Select Case sender.tag
            Case Is = 0
                If Radio耐力壁線.Checked = False Then Exit Sub

                Radio耐力壁線.FlatStyle = FlatStyle.Popup

                KabeBaiHyoji = 0 '耐力壁線表示

            Case Is = 1
                If Radio火打梁.Checked = False Then Exit Sub

                Radio火打梁.FlatStyle = FlatStyle.Popup

                KabeBaiHyoji = 1 '火打梁表示
                Button計算.Enabled = True

            Case Is = 2
                If Radio床倍率.Checked = False Then Exit Sub

                Radio床倍率.FlatStyle = FlatStyle.Popup

                KabeBaiHyoji = 2 '床倍率表示

            Case Is = 3
                If Radio胴差柱.Checked = False Then Exit Sub

                Radio胴差柱.FlatStyle = FlatStyle.Popup

                KabeBaiHyoji = 3 '胴差柱表示

        End Select
        表示項目内容()
        PictureBox1.Select()

    End Sub


End Class
