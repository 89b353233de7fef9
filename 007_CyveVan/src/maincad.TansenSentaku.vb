' Handles a click that selects a line or an area on the drawing, driven by the shared WorkLine,
' WorkSentakuSyile, WorkStyle and ShiftDownChk fields of maincad. It redraws and clears before
' searching, then finds a hit either with LineSarch or, for area modes, with 多角形点内外; both report
' their result through WorkLine. A found CadData line is normally marked with 5 in column 7,
' stored in KabeNumber and flagged through SentakuZumiChk. Area rows in MensekiData are marked 5
' in column 9 and confirmed in dialogs. In WorkStyle 6 with Shift held, the click instead flips a
' paired code on the line and returns.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '***************************************************************************************
    Private Sub TansenSentaku()
        ' With no lines loaded there is nothing to hit, so the screen and the shared state are
        ' left as they are.
        If LineCount = 0 Then Exit Sub
        ' KabeNumber is zeroed and the screen redrawn before any search, so an earlier result does
        ' not carry into this click.
        KabeNumber = 0
        GamenSaihyoji()
        TansenSentakuKaijo()
        ' In WorkStyle 110 the area modes 8, 11 and 12 skip the line search, so a click there can
        ' only match an area through the point-in-polygon step below.
        If (WorkSentakuSyile = 8 Or WorkSentakuSyile = 11 Or WorkSentakuSyile = 12) And WorkStyle = 110 Then
            WorkLine = 0
        Else
            Call LineSarch()
        End If
        If WorkLine = 0 And (WorkSentakuSyile = 8 Or WorkSentakuSyile = 11) Then '天井か梁で面積クリック
            Call 多角形点内外()
            ' If no area contains the point, the 水平構面 and 火打梁 groups of the open attribute form
            ' are disabled; the beep and floor-area search further down still run for these modes.
            If WorkLine = 0 Then
                If ZokuseiHensyuFormChk Then
                    zokuseihensyu.Group水平構面.Enabled = False
                    zokuseihensyu.Group火打梁.Enabled = False
                End If
            End If
        ElseIf WorkLine = 0 And WorkSentakuSyile = 12 And WorkStyle = 110 Then '天井か梁で面積再検索
            ' The re-search starts with KabeNumber 1. Every row of the hit area on the current
            ' floor (Kaisu) is set to 5 in column 9, so the user sees which area was found before
            ' answering.
            KabeNumber = 1
            Call 多角形点内外()
            If WorkLine > 0 Then
                For a = 0 To MensekiCount - 1
                    If MensekiData(a, 8) = WorkLine And MensekiData(a, 0) = Kaisu Then
                        MensekiData(a, 9) = 5
                    End If
                Next a
                GamenSaihyoji()
                ' The default button is No, so pressing Enter rejects the area and searches again
                ' rather than editing it.
                Select Case MessageBox.Show("選択した面積ラインを編集します。" & vbCr & vbCr &
                                                    "よろしいですか？" & vbCr & vbCr &
                                                    "はい　　　：編集" & vbCr &
                                                    "いいえ　　：もう一度検索" & vbCr &
                                                    "キャンセル：中止する", "確認", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                    Case Windows.Forms.DialogResult.Yes
                        ' Yes keeps the column 9 marks and sets the selection flag; WorkLine is
                        ' zeroed before returning so no area number is left in the shared field.
                        SentakuZumiChk = True : WorkLine = 0 : Exit Sub
                    Case Windows.Forms.DialogResult.No
                        ' On No, the rows of the rejected area go back to 1, here on every floor.
                        ' The repeat call then runs with KabeNumber one past that area, e.g.
                        ' rejecting area 3 gives 4.
                        For b = 0 To MensekiCount - 1
                            If MensekiData(b, 8) = WorkLine Then MensekiData(b, 9) = 1
                        Next b
                        GamenSaihyoji()
                        KabeNumber = WorkLine + 1
                        Call 多角形点内外()
                        If WorkLine > 0 Then
                            For c = 0 To MensekiCount - 1
                                If MensekiData(c, 8) = WorkLine And MensekiData(c, 0) = Kaisu Then MensekiData(c, 9) = 5
                            Next c
                            GamenSaihyoji()
                            If MessageBox.Show("選択した面積ラインを編集します。" & vbCr & vbCr &
                                            "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                                SentakuZumiChk = True : WorkLine = 0 : Exit Sub
                            Else
                                For d = 0 To MensekiCount - 1
                                    If MensekiData(d, 8) = WorkLine Then MensekiData(d, 9) = 1
                                Next d
                            End If
                        Else
                            ' Beeps when the repeat call finds no area; in every outcome only one
                            ' retry is offered before returning.
                            Console.Beep()
                        End If
                        WorkLine = 0 : GamenSaihyoji() : Exit Sub
                    Case Else
                        ' Cancel undoes the column 9 marks for the shown area and ends without a
                        ' selection.
                        For e = 0 To MensekiCount - 1
                            If MensekiData(e, 8) = WorkLine Then
                                MensekiData(e, 9) = 1
                            End If
                        Next e
                        WorkLine = 0
                        GamenSaihyoji() : Exit Sub
                End Select
            Else
                Console.Beep() : Exit Sub
            End If
        ElseIf WorkLine = 0 And WorkSentakuSyile = 12 And WorkStyle = 6 Then
            ' A miss in mode 12 under WorkStyle 6 beeps and returns at once.
            Console.Beep() : Exit Sub
        End If
        ' These modes beep on a miss but do not return, so modes 8 and 11 still reach the
        ' floor-area search at the end.
        If WorkLine = 0 And (WorkSentakuSyile = 1 Or WorkSentakuSyile = 8 Or WorkSentakuSyile = 9 Or
                             WorkSentakuSyile = 11 Or WorkSentakuSyile = 12) Then '開口穴・面積・通し柱
            Console.Beep()
        End If
        If WorkLine > 0 Then    '見つかった場合
            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 12 Then
                ' In modes 0 and 12 only lines whose column 0 is 1 can be picked; any other hit
                ' returns without highlighting or selecting.
                If CadData(WorkLine, 0) = 1 Then
                    CadData(WorkLine, 7) = 5
                Else
                    Exit Sub
                End If
            ElseIf WorkSentakuSyile = 12 And WorkStyle = 110 Then
            ElseIf WorkSentakuSyile = 1 And ShiftDownChk And WorkStyle = 6 Then 'シフトモードの場合色が変わらない
            Else
                CadData(WorkLine, 7) = 5
            End If
            ' The endpoints are copied into the shared WWxx/WWyy fields in ascending order: y for
            ' a vertical line, x for a horizontal one. For example, a line from (500,0) to (100,0)
            ' gives WWxx1 100 and WWxx2 500, while diagonal lines keep their stored order.
            If WorkStyle = 6 Then
                WWorkLine = WorkLine
                If CadData(WWorkLine, 1) = CadData(WWorkLine, 3) Then
                    If CadData(WWorkLine, 2) < CadData(WWorkLine, 4) Then
                        WWxx1 = CadData(WWorkLine, 1)
                        WWxx2 = CadData(WWorkLine, 3)
                        WWyy1 = CadData(WWorkLine, 2)
                        WWyy2 = CadData(WWorkLine, 4)
                    Else
                        WWxx1 = CadData(WWorkLine, 3)
                        WWxx2 = CadData(WWorkLine, 1)
                        WWyy1 = CadData(WWorkLine, 4)
                        WWyy2 = CadData(WWorkLine, 2)
                    End If
                ElseIf CadData(WWorkLine, 2) = CadData(WWorkLine, 4) Then
                    If CadData(WWorkLine, 1) < CadData(WWorkLine, 3) Then
                        WWxx1 = CadData(WWorkLine, 1)
                        WWxx2 = CadData(WWorkLine, 3)
                        WWyy1 = CadData(WWorkLine, 2)
                        WWyy2 = CadData(WWorkLine, 4)
                    Else
                        WWxx1 = CadData(WWorkLine, 3)
                        WWxx2 = CadData(WWorkLine, 1)
                        WWyy1 = CadData(WWorkLine, 4)
                        WWyy2 = CadData(WWorkLine, 2)
                    End If
                Else
                    WWxx1 = CadData(WWorkLine, 1)
                    WWxx2 = CadData(WWorkLine, 3)
                    WWyy1 = CadData(WWorkLine, 2)
                    WWyy2 = CadData(WWorkLine, 4)
                End If

                If ShiftDownChk Then '柱・間柱のシフトモードの場合
                    ' When column 10 is 30, the toggle works on column 11 within the pairs 1/2,
                    ' 4/5 and 7/8. Otherwise column 10 itself flips within the pairs 1/2, 5/6,
                    ' 9/10, 12/13, 14/15 and 16/17. A code outside these pairs returns with no
                    ' flip and no redraw.
                    If CadData(WWorkLine, 10) = 30 Then
                        If CadData(WWorkLine, 11) = 1 Then
                            CadData(WWorkLine, 11) = 2
                        ElseIf CadData(WWorkLine, 11) = 2 Then
                            CadData(WWorkLine, 11) = 1
                        ElseIf CadData(WWorkLine, 11) = 4 Then
                            CadData(WWorkLine, 11) = 5
                        ElseIf CadData(WWorkLine, 11) = 5 Then
                            CadData(WWorkLine, 11) = 4
                        ElseIf CadData(WWorkLine, 11) = 7 Then
                            CadData(WWorkLine, 11) = 8
                        ElseIf CadData(WWorkLine, 11) = 8 Then
                            CadData(WWorkLine, 11) = 7
                        Else
                            Exit Sub
                        End If
                    Else
                        If CadData(WWorkLine, 10) = 1 Then
                            CadData(WWorkLine, 10) = 2
                        ElseIf CadData(WWorkLine, 10) = 2 Then
                            CadData(WWorkLine, 10) = 1
                        ElseIf CadData(WWorkLine, 10) = 5 Then
                            CadData(WWorkLine, 10) = 6
                        ElseIf CadData(WWorkLine, 10) = 6 Then
                            CadData(WWorkLine, 10) = 5
                        ElseIf CadData(WWorkLine, 10) = 9 Then
                            CadData(WWorkLine, 10) = 10
                        ElseIf CadData(WWorkLine, 10) = 10 Then
                            CadData(WWorkLine, 10) = 9
                        ElseIf CadData(WWorkLine, 10) = 12 Then
                            CadData(WWorkLine, 10) = 13
                        ElseIf CadData(WWorkLine, 10) = 13 Then
                            CadData(WWorkLine, 10) = 12
                        ElseIf CadData(WWorkLine, 10) = 14 Then
                            CadData(WWorkLine, 10) = 15
                        ElseIf CadData(WWorkLine, 10) = 15 Then
                            CadData(WWorkLine, 10) = 14
                        ElseIf CadData(WWorkLine, 10) = 16 Then
                            CadData(WWorkLine, 10) = 17
                        ElseIf CadData(WWorkLine, 10) = 17 Then
                            CadData(WWorkLine, 10) = 16
                        Else
                            Exit Sub
                        End If
                    End If
                    ' After a flip SetugoKekkaKeisanCHK is cleared and the routine returns without
                    ' setting KabeNumber or SentakuZumiChk, so a Shift click does not produce a
                    ' selection.
                    SetugoKekkaKeisanCHK = False
                    GamenSaihyoji()
                    Exit Sub
                End If
            End If

            ' KabeNumber keeps the found line; modes 8 and 11 draw it through TansenSentakuHyoji,
            ' other modes by a full redraw.
            KabeNumber = WorkLine
            If WorkSentakuSyile = 8 Or WorkSentakuSyile = 11 Then
                Call TansenSentakuHyoji()
            Else
                GamenSaihyoji()
            End If
            属性編集ToolStripMenuItem.Enabled = True
            SentakuZumiChk = True
            ' WorkLine is cleared so the next click starts its search from nothing.
            WorkLine = 0
        Else
            ' Reached when nothing was hit; the ceiling and beam modes fall back to their
            ' floor-area searches.
            If WorkSentakuSyile = 8 Then    '天井仕様の場合
                Call YukaEriaSerch3()
            ElseIf WorkSentakuSyile = 11 Then   '梁仕様の場合
                Call YukaEriaSerch2()
            End If
        End If
    End Sub

End Class
