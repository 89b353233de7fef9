' Numbers the grid lines, locks the form for a bracing selection, and labels joint methods on the
' drawing, all in the main form. ToriSinSeiri turns the SinData coordinates of each line direction
' into ListBox2 entries, then stores each line's place in that list, forward or reversed by
' SinGenten, in column 9. TosihasiraCHK sets column 19 in both KenkokuSetugo arrays when an entry
' sits on a type-8 CadData line and neither array's column 13 is "0". KanaguJikuHyoji reads column
' 13 and the column-19 flag to draw red labels on gSub, so the check must run before drawing for
' the flag to hide the second labels.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub ToriSinSeiri()
        Dim j As Integer
        Dim k As Integer

        ' With no lines, ListBox2 keeps its previous contents and no column 9 changes.
        If SinCount = 0 Then Return
        ListBox2.Items.Clear()

        ' Type-1 lines use column 1 as their coordinate. Each is stored as value*10+500000 and
        ' decoded below by subtracting 500000 and dividing by 10, so -300 becomes 497000 and
        ' decodes back to -300.
        For k = 1 To SinCount
            If SinData(k, 0) = 1 Then
                ListBox2.Items.Add(SinData(k, 1) * 10 + 500000)
            End If
        Next
        ' A line is numbered when its coordinate lies within SakuzuGosa of an entry. Equal
        ' coordinates give duplicate entries, and because later j overwrites column 9, a line
        ' matching several entries keeps the number of the last one.
        If ListBox2.Items.Count <> 0 Then
            ' SinGenten 0 or 1 numbers type-1 lines from the first list entry, so the first entry
            ' gets 1. Other SinGenten values leave column 9 unchanged.
            If SinGenten = 0 Or SinGenten = 1 Then
                For j = 0 To ListBox2.Items.Count - 1
                    For k = 1 To SinCount
                        If SinData(k, 0) = 1 And SinData(k, 1) - SakuzuGosa <= (Val(ListBox2.Items(j).ToString) - 500000) / 10 And SinData(k, 1) + SakuzuGosa >= (Val(ListBox2.Items(j).ToString) - 500000) / 10 Then
                            SinData(k, 9) = j + 1
                        End If
                    Next
                Next

            ElseIf SinGenten = 2 Or SinGenten = 3 Then
                For j = 0 To ListBox2.Items.Count - 1
                    For k = 1 To SinCount
                        ' Index Count-1-j walks the list backwards, so with three entries the last
                        ' entry gets number 1 and the first gets 3.
                        If SinData(k, 0) = 1 And SinData(k, 1) - SakuzuGosa <= (Val(ListBox2.Items(ListBox2.Items.Count - 1 - j).ToString) - 500000) / 10 And SinData(k, 1) + SakuzuGosa >= (Val(ListBox2.Items(ListBox2.Items.Count - 1 - j).ToString) - 500000) / 10 Then
                            SinData(k, 9) = j + 1
                        End If
                    Next
                Next
            End If
        End If

        ' ListBox2 is reused as scratch space for the second direction, so the type-1 entries are
        ' discarded here.
        ListBox2.Items.Clear()

        ' Type-2 lines use column 2 as their coordinate, with the same encoding as above.
        For k = 1 To SinCount
            If SinData(k, 0) = 2 Then
                ListBox2.Items.Add(SinData(k, 2) * 10 + 500000)
            End If
        Next
        ' Returning here leaves ListBox2 empty.
        If ListBox2.Items.Count = 0 Then Return
        ' The forward and reversed pairing differs from the type-1 pass: here 0 and 3 count
        ' forward, and 1 and 2 count backwards.
        If SinGenten = 0 Or SinGenten = 3 Then
            For j = 0 To ListBox2.Items.Count - 1
                For k = 1 To SinCount
                    If SinData(k, 0) = 2 And SinData(k, 2) - SakuzuGosa <= (Val(ListBox2.Items(j).ToString) - 500000) / 10 And SinData(k, 2) + SakuzuGosa >= (Val(ListBox2.Items(j).ToString) - 500000) / 10 Then
                        SinData(k, 9) = j + 1
                    End If
                Next
            Next

        ElseIf SinGenten = 1 Or SinGenten = 2 Then
            For j = 0 To ListBox2.Items.Count - 1
                For k = 1 To SinCount
                    If SinData(k, 0) = 2 And SinData(k, 2) - SakuzuGosa <= (Val(ListBox2.Items(ListBox2.Items.Count - 1 - j).ToString) - 500000) / 10 And SinData(k, 2) + SakuzuGosa >= (Val(ListBox2.Items(ListBox2.Items.Count - 1 - j).ToString) - 500000) / 10 Then
                        SinData(k, 9) = j + 1
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Disables every menu, both group boxes, the toolbar and the drawing board, leaving only the
    ''' selection controls usable. Nothing here enables them again.
    ''' </summary>
    Private Sub HiuchiSettei()
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        通り芯編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        ツールToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        main_bord.Enabled = False
        ToolStripStatusLabel1.Text = "　火打選択後「ＯＫ」をクリック、終了する場合は「キャンセル」"
    End Sub

    Private Sub TosihasiraCHK()
        Dim j As Integer
        Dim k As Integer
        Dim b As String
        Dim b1 As String

        b = ""
        b1 = ""

        ' Each KenkokuSetugo entry is checked against every type-8 CadData line. Column 19 is only
        ' ever set to 1 here and never cleared.
        For j = 1 To KenkokuSetugoCount
            For k = 1 To LineCount
                If CadData(k, 0) = 8 Then
                    If JikuHyoji = 1 Then
                        ' JikuHyoji 1 and 3 pair column 1 with CadData X and column 16 with
                        ' CadData Y. Both must fall within SakuzuGosa.
                        If (KenkokuSetugo1(j, 1) >= CadData(k, 1) - SakuzuGosa And KenkokuSetugo1(j, 1) <= CadData(k, 1) + SakuzuGosa) _
                            And (KenkokuSetugo1(j, 16) >= CadData(k, 2) - SakuzuGosa And KenkokuSetugo1(j, 16) <= CadData(k, 2) + SakuzuGosa) Then
                            b = Trim(KenkokuSetugo1(j, 13))
                            b1 = Trim(KenkokuSetugo2(j, 13))
                            ' A "0" in either array means the line is not flagged, and the scan
                            ' goes on to the next CadData line.
                            If Not (b = "0") And Not (b1 = "0") Then
                                KenkokuSetugo1(j, 19) = 1
                                KenkokuSetugo2(j, 19) = 1
                                ' Stops at the first match, which leaves only the CadData loop.
                                Exit For
                            End If
                        End If
                    ElseIf JikuHyoji = 2 Then
                        ' JikuHyoji 2 swaps the axes, pairing column 1 with CadData Y and column
                        ' 16 with CadData X. Any other JikuHyoji value flags nothing.
                        If (KenkokuSetugo1(j, 1) >= CadData(k, 2) - SakuzuGosa And KenkokuSetugo1(j, 1) <= CadData(k, 2) + SakuzuGosa) _
                            And (KenkokuSetugo1(j, 16) >= CadData(k, 1) - SakuzuGosa And KenkokuSetugo1(j, 16) <= CadData(k, 1) + SakuzuGosa) Then
                            b = Trim(KenkokuSetugo1(j, 13))
                            b1 = Trim(KenkokuSetugo2(j, 13))
                            If Not (b = "0") And Not (b1 = "0") Then
                                KenkokuSetugo1(j, 19) = 1
                                KenkokuSetugo2(j, 19) = 1
                                Exit For
                            End If
                        End If
                    ElseIf JikuHyoji = 3 Then
                        If (KenkokuSetugo1(j, 1) >= CadData(k, 1) - SakuzuGosa And KenkokuSetugo1(j, 1) <= CadData(k, 1) + SakuzuGosa) _
                            And (KenkokuSetugo1(j, 16) >= CadData(k, 2) - SakuzuGosa And KenkokuSetugo1(j, 16) <= CadData(k, 2) + SakuzuGosa) Then
                            b = Trim(KenkokuSetugo1(j, 13))
                            b1 = Trim(KenkokuSetugo2(j, 13))
                            If Not (b = "0") And Not (b1 = "0") Then
                                KenkokuSetugo1(j, 19) = 1
                                KenkokuSetugo2(j, 19) = 1
                                Exit For
                            End If
                        End If
                    End If
                End If
            Next
        Next
    End Sub

    Private Sub KanaguJikuHyoji()
        Dim i As Integer
        Dim b As String
        Dim b1 As String
        Dim f1 As Font
        Dim kizon As Single
        Dim kizon2 As Single
        Dim sz As SizeF
        Dim sMod As String
        Dim s As StringFormat
        b = ""
        b1 = ""
        sMod = ""
        Dim fontsize As Integer = 200
        ' The font shrinks as the drawing zooms in, so at a scaleFactor of 0.08 the size is
        ' Fix(200*0.04/0.08) = 100.
        If scaleFactor > 0.04 Then fontsize = Fix(fontsize * 0.04 / scaleFactor)

        f1 = New System.Drawing.Font("ＭＳ Ｐゴシック", fontsize, FontStyle.Regular)
        s = New System.Drawing.StringFormat()

        For i = 1 To KenkokuSetugoCount
            b = ""
            b = KenkokuSetugo1(i, 13) '工法の表示
            If b <> "" Then
                If b <> "0" Then
                    sMod = KenkokuSetugo1(i, 13)
                    ' "-" is shown as "???" so that a placeholder still gets a visible label.
                    If sMod = "-" Then sMod = "???"
                    ' This flip is undone by the matching call after drawing. The two calls must
                    ' stay paired, or later drawing on gSub stays upside down.
                    gSub.ScaleTransform(1, -1) 'Y軸反転
                    sz = gSub.MeasureString(sMod, f1, 5000, s) 'フォント サイズ取得
                    ' Under the flip, the text is placed so that its bottom edge sits 550 units
                    ' from the axis.
                    kizon2 = -550 - Math.Round(CDbl(sz.Height), 0)
                    ' Column 18 chooses column 1 or column 16 as the X position. The label is
                    ' right-aligned 50 units before that position, using the measured width.
                    If KenkokuSetugo1(i, 18) = 0 Then
                        kizon = Math.Round(KenkokuSetugo1(i, 1) - sz.Width - 50, 0) 'Ｘ軸
                    Else
                        kizon = Math.Round(KenkokuSetugo1(i, 16) - sz.Width - 50, 0) 'Ｘ軸
                    End If
                    gSub.DrawString(sMod, f1, Brushes.Red, kizon, kizon2)
                    ' The second label at -2950 is drawn only for entries that TosihasiraCHK did
                    ' not flag.
                    If KenkokuSetugo1(i, 19) = 0 Then
                        kizon2 = (-2300 - 650)
                        If KenkokuSetugo1(i, 18) = 0 Then
                            kizon = Math.Round(KenkokuSetugo1(i, 1) - sz.Width - 50, 0) 'Ｘ軸
                        Else
                            kizon = Math.Round(KenkokuSetugo1(i, 16) - sz.Width - 50, 0) 'Ｘ軸
                        End If
                        gSub.DrawString(sMod, f1, Brushes.Red, kizon, kizon2)
                    End If

                    gSub.ScaleTransform(1, -1) 'Y軸反転
                End If
            End If

            ' The second array is labelled only when Kaidate is 1. An empty or "0" value draws
            ' nothing for that entry.
            If Kaidate = 1 Then
                b1 = ""
                b1 = KenkokuSetugo2(i, 13) '工法の表示
                If b1 <> "" Then
                    If b1 = "0" Then Continue For
                    sMod = KenkokuSetugo2(i, 13)
                    If sMod = "-" Then sMod = "???"
                    gSub.ScaleTransform(1, -1) 'Y軸反転
                    sz = gSub.MeasureString(sMod, f1, 5000, s) 'フォント サイズ取得
                    kizon2 = -3350 - Math.Round(CDbl(sz.Height), 0)
                    ' Here column 19 hides only the upper label, while the label at -5950 is
                    ' always drawn.
                    If KenkokuSetugo2(i, 19) = 0 Then
                        If KenkokuSetugo2(i, 18) = 0 Then
                            kizon = Math.Round(KenkokuSetugo2(i, 1) - sz.Width - 50, 0) 'Ｘ軸
                        Else
                            kizon = Math.Round(KenkokuSetugo2(i, 16) - sz.Width - 50, 0) 'Ｘ軸
                        End If
                        gSub.DrawString(sMod, f1, Brushes.Red, kizon, kizon2)
                    End If

                    kizon2 = -5950
                    If KenkokuSetugo2(i, 18) = 0 Then
                        kizon = Math.Round(KenkokuSetugo2(i, 1) - sz.Width - 50, 0) 'Ｘ軸
                    Else
                        kizon = Math.Round(KenkokuSetugo2(i, 16) - sz.Width - 50, 0) 'Ｘ軸
                    End If
                    gSub.DrawString(sMod, f1, Brushes.Red, kizon, kizon2)

                    gSub.ScaleTransform(1, -1) 'Y軸反転
                End If
            End If
        Next

        ' Font and StringFormat are created for each call, so they are disposed here.
        f1.Dispose()
        s.Dispose()
    End Sub

End Class
