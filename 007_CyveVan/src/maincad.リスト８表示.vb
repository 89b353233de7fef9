' Fills ListBox8 with a wall-rating summary: a header line carrying the 壁倍率 value, then one
' indented line per wall component. リスト８表示 takes the rating and components from hard-coded text.
' The text is chosen by WorkStyle 8 through 17, the checked Radio壁仕様 button and the
' TutinuriKABEChk and Tekkin9Chk flags. リスト８１表示 reads the same kind of data from the shared
' KabeYoso table, using WorkStyle minus 40 as the row. Both methods clear the list before adding,
' so whichever ran last decides what is shown, and both make the list visible even when nothing
' gets added.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region ""

    ''' <summary>
    ''' Each WorkStyle from 8 to 17 maps to a fixed rating, from 0.50 up to 5.00 in steps of 0.50
    ''' (for example, WorkStyle 12 gives 2.50); any other value leaves the list empty. Within a
    ''' WorkStyle, the first checked Radio壁仕様 button in the ElseIf chain chooses the component set.
    ''' A button with no branch for that WorkStyle therefore yields only the header line.
    ''' </summary>
    Private Sub リスト８表示()

        ' Clearing first keeps repeated calls from stacking old component lines under the new
        ' header.
        ListBox8.Items.Clear()
        ' Set even when no branch below matches, in which case the list appears empty.
        ListBox8.Visible = True
        ' The number of options handled differs per WorkStyle. 8 ignores the radio buttons, 9
        ' handles two, 10 four, 11, 12 and 16 five, 13 seven, and 14, 15 and 17 eight. A checked
        ' button beyond that count only produces the header.
        If WorkStyle = 8 Then
            ListBox8.Items.Add("壁倍率： 0.50")
            If TutinuriKABEChk = True Then
                ListBox8.Items.Add("　　　　 土塗 0.5")
            Else
                ListBox8.Items.Add("　　　　 木摺")
            End If
        ElseIf WorkStyle = 9 Then
            ListBox8.Items.Add("壁倍率： 1.00")
            If Radio壁仕様1.Checked Then
                ' Tekkin9Chk swaps the timber size for the diameter variant. Under single braces
                ' (片筋かい) it gives 19φ versus 15*90, and under cross braces (たすき掛) it gives 9φ
                ' versus 15*90.
                If Tekkin9Chk = True Then
                    ListBox8.Items.Add("　　　　 片筋かい 19φ")
                Else
                    ListBox8.Items.Add("　　　　 片筋かい 15*90")
                End If
            ElseIf Radio壁仕様2.Checked Then
                ListBox8.Items.Add("　　　　 合板")
            End If
        ElseIf WorkStyle = 10 Then
            ListBox8.Items.Add("壁倍率： 1.50")
            If Radio壁仕様1.Checked Then
                ListBox8.Items.Add("　　　　 片筋かい 30*90")
            ElseIf Radio壁仕様2.Checked Then
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様3.Checked Then
                ' The brace line always comes first and the finish line second; the two outer
                ' branches differ only in that final line.
                If TutinuriKABEChk = True Then
                    If Tekkin9Chk = True Then
                        ListBox8.Items.Add("　　　　 片筋かい 19φ")
                    Else
                        ListBox8.Items.Add("　　　　 片筋かい 15*90")
                    End If
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    If Tekkin9Chk = True Then
                        ListBox8.Items.Add("　　　　 片筋かい 19φ")
                    Else
                        ListBox8.Items.Add("　　　　 片筋かい 15*90")
                    End If
                    ListBox8.Items.Add("　　　　 木摺")
                End If
            ElseIf Radio壁仕様4.Checked Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗 0.5")
                Else
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                End If
            End If
        ElseIf WorkStyle = 11 Then
            ListBox8.Items.Add("壁倍率： 2.00")
            If Radio壁仕様1.Checked Then
                ListBox8.Items.Add("　　　　 片筋かい 45*90")
            ElseIf Radio壁仕様2.Checked Then
                If Tekkin9Chk = True Then
                    ListBox8.Items.Add("　　　　 たすき掛 9φ")
                Else
                    ListBox8.Items.Add("　　　　 たすき掛 15*90")
                End If
            ElseIf Radio壁仕様3.Checked Then
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様4.Checked Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 片筋かい 30*90")
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    ListBox8.Items.Add("　　　　 片筋かい 30*90")
                    ListBox8.Items.Add("　　　　 木摺")
                End If
            ElseIf Radio壁仕様5.Checked Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗 0.5")
                Else
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                End If
            End If
        ElseIf WorkStyle = 12 Then
            ListBox8.Items.Add("壁倍率： 2.50")
            If Radio壁仕様1.Checked Then
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様2.Checked Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 片筋かい 45*90")
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    ListBox8.Items.Add("　　　　 片筋かい 45*90")
                    ListBox8.Items.Add("　　　　 木摺")
                End If
            ElseIf Radio壁仕様3.Checked Then
                If TutinuriKABEChk = True Then
                    If Tekkin9Chk = True Then
                        ListBox8.Items.Add("　　　　 たすき掛 9φ")
                    Else
                        ListBox8.Items.Add("　　　　 たすき掛 15*90")
                    End If
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    If Tekkin9Chk = True Then
                        ListBox8.Items.Add("　　　　 たすき掛 9φ")
                    Else
                        ListBox8.Items.Add("　　　　 たすき掛 15*90")
                    End If
                    ListBox8.Items.Add("　　　　 木摺")
                End If
            ElseIf Radio壁仕様4.Checked Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗 0.5")
                Else
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                End If
            ElseIf Radio壁仕様5.Checked Then
                ' Some sets combine a brace and plywood with no finish line at all, so
                ' TutinuriKABEChk has no effect on them.
                ListBox8.Items.Add("　　　　 片筋かい 30*90")
                ListBox8.Items.Add("　　　　 合板")
            End If
        ElseIf WorkStyle = 13 Then
            ListBox8.Items.Add("壁倍率： 3.00")
            If Radio壁仕様1.Checked Then
                ListBox8.Items.Add("　　　　 片筋かい 90*90")
            ElseIf Radio壁仕様2.Checked Then
                ListBox8.Items.Add("　　　　 たすき掛 30*90")
            ElseIf Radio壁仕様3.Checked Then
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様4.Checked Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗 0.5")
                Else
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                End If
            ElseIf Radio壁仕様5.Checked Then
                ListBox8.Items.Add("　　　　 片筋かい 45*90")
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様6.Checked Then
                ' Three-line set: brace, plywood, then the finish chosen by TutinuriKABEChk, which
                ' takes the padded 土塗 spacing because a brace is present.
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 片筋かい 30*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    ListBox8.Items.Add("　　　　 片筋かい 30*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                End If
            ElseIf Radio壁仕様7.Checked Then
                ListBox8.Items.Add("　　　　 片筋かい 30*90")
                ListBox8.Items.Add("　　　　 合板")
            End If
        ElseIf WorkStyle = 14 Then
            ListBox8.Items.Add("壁倍率： 3.50")
            If Radio壁仕様1.Checked Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 片筋かい 90*90")
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    ListBox8.Items.Add("　　　　 片筋かい 90*90")
                    ListBox8.Items.Add("　　　　 木摺")
                End If
            ElseIf Radio壁仕様2.Checked Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 たすき掛 30*90")
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    ListBox8.Items.Add("　　　　 たすき掛 30*90")
                    ListBox8.Items.Add("　　　　 木摺")
                End If
            ElseIf Radio壁仕様3.Checked Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗 0.5")
                Else
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                End If
            ElseIf Radio壁仕様4.Checked Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 片筋かい 45*90")
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    ListBox8.Items.Add("　　　　 片筋かい 45*90")
                    ListBox8.Items.Add("　　　　 木摺")
                End If
            ElseIf Radio壁仕様5.Checked Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 片筋かい 30*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    ListBox8.Items.Add("　　　　 片筋かい 30*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                End If
            ElseIf Radio壁仕様6.Checked Then
                ListBox8.Items.Add("　　　　 片筋かい 30*90")
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様7.Checked Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 片筋かい 45*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    ListBox8.Items.Add("　　　　 片筋かい 45*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                End If
            ElseIf Radio壁仕様8.Checked Then
                ListBox8.Items.Add("　　　　 合板")
            End If
        ElseIf WorkStyle = 15 Then
            ListBox8.Items.Add("壁倍率： 4.00")
            If Radio壁仕様1.Checked Then
                ListBox8.Items.Add("　　　　 たすき掛 45*90")
            ElseIf Radio壁仕様2.Checked Then
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様3.Checked Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗 0.5")
                Else
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                End If
            ElseIf Radio壁仕様4.Checked Then
                ListBox8.Items.Add("　　　　 片筋かい 30*90")
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様5.Checked Then
                ListBox8.Items.Add("　　　　 たすき掛 30*90")
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様6.Checked Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 片筋かい 30*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    ListBox8.Items.Add("　　　　 片筋かい 30*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                End If
            ElseIf Radio壁仕様7.Checked Then
                ListBox8.Items.Add("　　　　 片筋かい 45*90")
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様8.Checked Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 片筋かい 45*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    ListBox8.Items.Add("　　　　 片筋かい 45*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                End If
            End If
        ElseIf WorkStyle = 16 Then
            ListBox8.Items.Add("壁倍率： 4.50")
            If Radio壁仕様1.Checked Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 たすき掛 45*90")
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    ListBox8.Items.Add("　　　　 たすき掛 45*90")
                    ListBox8.Items.Add("　　　　 木摺")
                End If
            ElseIf Radio壁仕様2.Checked Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗 0.5")
                Else
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                End If
            ElseIf Radio壁仕様3.Checked Then
                ListBox8.Items.Add("　　　　 片筋かい 45*90")
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様4.Checked Then
                ListBox8.Items.Add("　　　　 たすき掛 30*90")
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様5.Checked Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 片筋かい 30*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    ListBox8.Items.Add("　　　　 片筋かい 30*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                End If
            End If
        ElseIf WorkStyle = 17 Then
            ListBox8.Items.Add("壁倍率： 5.00")
            If Radio壁仕様1.Checked Then
                ListBox8.Items.Add("　　　　 たすき掛 90*90")
            ElseIf Radio壁仕様2.Checked Then
                ' The only doubled-plywood entry, and it takes no finish line.
                ListBox8.Items.Add("　　　　 合板×2")
            ElseIf Radio壁仕様3.Checked Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗 0.5")
                Else
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                End If
            ElseIf Radio壁仕様4.Checked Then
                ListBox8.Items.Add("　　　　 片筋かい 90*90")
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様5.Checked Then
                ListBox8.Items.Add("　　　　 たすき掛 30*90")
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様6.Checked Then
                If TutinuriKABEChk = True Then
                    ListBox8.Items.Add("　　　　 片筋かい 45*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 土塗　　 0.5")
                Else
                    ListBox8.Items.Add("　　　　 片筋かい 45*90")
                    ListBox8.Items.Add("　　　　 合板")
                    ListBox8.Items.Add("　　　　 木摺")
                End If
            ElseIf Radio壁仕様7.Checked Then
                ListBox8.Items.Add("　　　　 片筋かい 45*90")
                ListBox8.Items.Add("　　　　 合板")
            ElseIf Radio壁仕様8.Checked Then
                ListBox8.Items.Add("　　　　 たすき掛 45*90")
                ListBox8.Items.Add("　　　　 合板")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Table-driven counterpart of リスト８表示. In row WorkStyle − 40 of KabeYoso, column 6 is the
    ''' rating, columns 3 to 5 are summed into the N-value shown beside it, and columns 0 to 2 hold
    ''' up to three component names. WorkStyle must therefore be 40 plus a valid row index, and each
    ''' row needs at least seven columns.
    ''' </summary>
    Private Sub リスト８１表示()
        Dim YosoNO As Integer = 0
        Dim Kabebai As Single = 0
        Dim Nchi As Single = 0

        ' Cleared before the rating check, so even a row without a rating wipes the previous
        ' content.
        ListBox8.Items.Clear()
        ListBox8.Visible = True

        ' Val accepts WorkStyle as text or number; for example, 43 selects row 3.
        YosoNO = Val(WorkStyle) - 40
        ' Val turns blank or non-numeric cells into 0, so the check on the next line treats such a
        ' row as having no rating.
        Kabebai = Val(KabeYoso(YosoNO, 6))
        ' Rows whose rating is zero, negative or blank add nothing, leaving the list cleared but
        ' visible.
        If Val(KabeYoso(YosoNO, 6)) > 0 Then
            ' Blank cells count as 0 in the sum. For example, column values 0.5, 1.0 and blank
            ' give 0.5 + 1.0 + 0 = 1.5.
            Nchi = Val(KabeYoso(YosoNO, 3)) + Val(KabeYoso(YosoNO, 4)) + Val(KabeYoso(YosoNO, 5))
            ListBox8.Items.Add("壁倍率： " & Format(Kabebai, "0.00") & "　　Ｎ値用: " & Format(Nchi, "0.00"))
            ' Empty name cells are skipped rather than shown as blank lines, so a row can list
            ' one, two or three components, always in column order.
            If KabeYoso(YosoNO, 0) <> "" Then
                ListBox8.Items.Add("　　　　 " & KabeYoso(YosoNO, 0))
            End If
            If KabeYoso(YosoNO, 1) <> "" Then
                ListBox8.Items.Add("　　　　 " & KabeYoso(YosoNO, 1))
            End If
            If KabeYoso(YosoNO, 2) <> "" Then
                ListBox8.Items.Add("　　　　 " & KabeYoso(YosoNO, 2))
            End If
        End If

    End Sub

#End Region

End Class
