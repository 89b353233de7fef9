Imports System
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Drawing2D

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '2013/02/16 属性移動
    Private Sub 線分等属性移動設定()
        Dim A As Single
        ' Ikaku indexes the selected vertices in SankakuData, from 1 to SankakuDataCount, in the
        ' multi-selection loops.
        Dim Ikaku As Integer
        ' i is reset to 0 at the start of the WorkStyle 110, mode 0 branch and set to 1 when an
        ' end of a type 500 record moves. No other branch reads it.
        Dim i As Integer
        ' X1 and Y1 are Object, so X1 + WX is evaluated late-bound. The lines below always store a
        ' Double in them.
        Dim X1 As Object
        Dim Y1 As Object
        ' X4 and X3 are per-record flags used only by the 面積 branch. X4 records that the start
        ' point (MensekiData columns 1 and 2) has moved, and X3 that the end point (columns 4 and
        ' 5) has moved.
        Dim X3 As Integer
        Dim X4 As Integer
        ' Tate and Yoko are the row and column indices of the ItijiData copy loops in the final
        ' append branch, where columns 0 to 15 are copied.
        Dim Tate As Integer
        Dim Yoko As Integer
        ' WX and WY are not declared in this method, so they are shared with the rest of the
        ' class. They are zeroed here and then overwritten from the text boxes below, so after
        ' this call they hold the rounded offsets just read.
        WX = 0
        WY = 0
        X1 = 0
        Y1 = 0
        ' TateYoko walks CadData rows from 1 to LineCount, or MensekiData rows from 0 to
        ' MensekiCount - 1 in the 面積 branch.
        Dim TateYoko As Integer
        ' Fix truncates toward zero to one decimal: "12.37" gives 12.3 and "-12.37" gives -12.3.
        ' Blank or non-numeric text gives 0.
        WX = Fix(Val(Text属性移動Ｘ.Text) * 10) / 10
        WY = Fix(Val(Text属性移動Ｙ.Text) * 10) / 10
        ' The coordinate fields are read only by the single-selection loops of the WorkStyle 110
        ' branches. The draw, wall, group-move and copy branches use WX and WY alone.
        X1 = Fix(Val(Text属性移動座標Ｘ.Text) * 10) / 10
        Y1 = Fix(Val(Text属性移動座標Ｙ.Text) * 10) / 10
        ' When all four fields are 0 the routine returns before any snapshot or change. A single
        ' vertex therefore cannot be set to 0,0 with a zero offset.
        If WX = 0 And WY = 0 And X1 = 0 And Y1 = 0 Then
            ' Returning here also skips the final redraw, the hiding of Panel属性移動 and the clearing
            ' of SetugoKekkaKeisanCHK, so this call does not hide the panel.
            Exit Sub
        Else
            ' The snapshot is taken before any array is changed. The 戻る items are enabled only in
            ' the branches below.
            TempCad保存()
            ' This applies to every WorkStyle 110 branch. With one selected vertex, matching ends
            ' are set to the typed coordinate plus the offset (X1 + WX). With several, they are
            ' only shifted by WX, WY and X1, Y1 are ignored. So one vertex, X1 blank and WX = 50
            ' puts the end at 50, not at the old value + 50.
            If WorkSentakuSyile = 0 And WorkStyle = 110 Then
                ' SankakuData holds the selected vertices from row 1 upward, with X in column 1
                ' and Y in column 2. A count of 0 skips every loop in this branch.
                If SankakuDataCount > 0 Then
                    '重心の移動の有無
                    i = 0
                    If SankakuDataCount = 1 Then
                        ' In picked mode only records whose column 7 holds 5 are considered. Guide
                        ' lines (type 1) are never moved in this mode.
                        If SentakuZumiChk Then
                            ' Each record must pass three filters before its ends are tested:
                            ' column 8 must equal the current floor Kaisu, column 0 must hold the
                            ' record type, and column 7 must hold the picked mark 5.
                            For TateYoko = 1 To LineCount
                                ' An end matches when both of its coordinates are within 1 of the
                                ' selected vertex, inclusive. For 100,200 that means 99 to 101 and
                                ' 199 to 201. The start point is tested first, and ElseIf moves at
                                ' most one end per record in each pass. A record with both ends
                                ' inside the window has only its start moved.
                                If CadData(TateYoko, 8) = Kaisu And (CadData(TateYoko, 0) = 5 Or CadData(TateYoko, 0) = 500) And CadData(TateYoko, 7) = 5 And _
                                    SankakuData(1, 1) - 1 <= Val(CadData(TateYoko, 1)) And _
                                    SankakuData(1, 1) + 1 >= Val(CadData(TateYoko, 1)) And _
                                    SankakuData(1, 2) - 1 <= Val(CadData(TateYoko, 2)) And _
                                    SankakuData(1, 2) + 1 >= Val(CadData(TateYoko, 2)) Then
                                    ' Columns 1 and 2 hold a record's start point, and columns 3
                                    ' and 4 hold its end point. Only the matching end is
                                    ' rewritten, so the other end keeps its coordinates and the
                                    ' segment is stretched rather than moved.
                                    CadData(TateYoko, 1) = X1 + WX
                                    CadData(TateYoko, 2) = Y1 + WY
                                    If CadData(TateYoko, 0) = 500 Then
                                        i = 1
                                    End If
                                ElseIf CadData(TateYoko, 8) = Kaisu And (CadData(TateYoko, 0) = 5 Or CadData(TateYoko, 0) = 500) And CadData(TateYoko, 7) = 5 And _
                                    SankakuData(1, 1) - 1 <= Val(CadData(TateYoko, 3)) And _
                                    SankakuData(1, 1) + 1 >= Val(CadData(TateYoko, 3)) And _
                                    SankakuData(1, 2) - 1 <= Val(CadData(TateYoko, 4)) And _
                                    SankakuData(1, 2) + 1 >= Val(CadData(TateYoko, 4)) Then
                                    ' Example: vertex 100,200, a record from 0,0 to 100.5,199.5,
                                    ' X1 = 120, Y1 = 200 and WX = WY = 0. The start fails the
                                    ' window and the end passes (99 to 101 and 199 to 201), so the
                                    ' end becomes 120,200.
                                    CadData(TateYoko, 3) = X1 + WX
                                    CadData(TateYoko, 4) = Y1 + WY
                                    If CadData(TateYoko, 0) = 500 Then
                                        i = 1
                                    End If
                                End If
                            Next TateYoko
                        Else
                            '他の補助
                            For TateYoko = 1 To LineCount
                                ' Type 1 records join the match only while 補助線表示 is checked.
                                If CadData(TateYoko, 8) = Kaisu And ((CadData(TateYoko, 0) = 5 Or CadData(TateYoko, 0) = 500) Or (補助線表示ToolStripMenuItem.Checked And CadData(TateYoko, 0) = 1)) And _
                                    SankakuData(1, 1) - 1 <= Val(CadData(TateYoko, 1)) And _
                                    SankakuData(1, 1) + 1 >= Val(CadData(TateYoko, 1)) And _
                                    SankakuData(1, 2) - 1 <= Val(CadData(TateYoko, 2)) And _
                                    SankakuData(1, 2) + 1 >= Val(CadData(TateYoko, 2)) Then
                                    ' The assignment is the same as in the picked loop. This loop
                                    ' differs only in its type filter, which drops the column 7
                                    ' test and can add guide lines.
                                    CadData(TateYoko, 1) = X1 + WX
                                    CadData(TateYoko, 2) = Y1 + WY
                                    If CadData(TateYoko, 0) = 500 Then
                                        i = 1
                                    End If
                                ElseIf CadData(TateYoko, 8) = Kaisu And ((CadData(TateYoko, 0) = 5 Or CadData(TateYoko, 0) = 500) Or (補助線表示ToolStripMenuItem.Checked And CadData(TateYoko, 0) = 1)) And _
                                    SankakuData(1, 1) - 1 <= Val(CadData(TateYoko, 3)) And _
                                    SankakuData(1, 1) + 1 >= Val(CadData(TateYoko, 3)) And _
                                    SankakuData(1, 2) - 1 <= Val(CadData(TateYoko, 4)) And _
                                    SankakuData(1, 2) + 1 >= Val(CadData(TateYoko, 4)) Then
                                    CadData(TateYoko, 3) = X1 + WX
                                    CadData(TateYoko, 4) = Y1 + WY
                                    If CadData(TateYoko, 0) = 500 Then
                                        i = 1
                                    End If
                                End If
                            Next TateYoko
                        End If
                    Else
                        ' With several picked selections, each matching end is shifted by WX and
                        ' WY rather than placed, so X1 and Y1 have no effect.
                        If SentakuZumiChk Then
                            ' Selections form the outer loop and records the inner one. An end
                            ' already shifted for an earlier selection is compared with the later
                            ' selections at its new position.
                            For Ikaku = 1 To SankakuDataCount
                                For TateYoko = 1 To LineCount
                                    If CadData(TateYoko, 8) = Kaisu And (CadData(TateYoko, 0) = 5 Or CadData(TateYoko, 0) = 500) And CadData(TateYoko, 7) = 5 And _
                                        SankakuData(Ikaku, 1) - 1 <= Val(CadData(TateYoko, 1)) And _
                                        SankakuData(Ikaku, 1) + 1 >= Val(CadData(TateYoko, 1)) And _
                                        SankakuData(Ikaku, 2) - 1 <= Val(CadData(TateYoko, 2)) And _
                                        SankakuData(Ikaku, 2) + 1 >= Val(CadData(TateYoko, 2)) Then
                                        ' Example: selections at 100,200 and 110,200 with WX = 10
                                        ' and WY = 0. An end at 100,200 matches the first
                                        ' selection and becomes 110,200, then matches the second
                                        ' and becomes 120,200, so it moves twice.
                                        CadData(TateYoko, 1) = CadData(TateYoko, 1) + WX
                                        CadData(TateYoko, 2) = CadData(TateYoko, 2) + WY
                                        If CadData(TateYoko, 0) = 500 Then
                                            i = 1
                                        End If
                                    ElseIf CadData(TateYoko, 8) = Kaisu And (CadData(TateYoko, 0) = 5 Or CadData(TateYoko, 0) = 500) And CadData(TateYoko, 7) = 5 And _
                                        SankakuData(Ikaku, 1) - 1 <= Val(CadData(TateYoko, 3)) And _
                                        SankakuData(Ikaku, 1) + 1 >= Val(CadData(TateYoko, 3)) And _
                                        SankakuData(Ikaku, 2) - 1 <= Val(CadData(TateYoko, 4)) And _
                                        SankakuData(Ikaku, 2) + 1 >= Val(CadData(TateYoko, 4)) Then
                                        CadData(TateYoko, 3) = CadData(TateYoko, 3) + WX
                                        CadData(TateYoko, 4) = CadData(TateYoko, 4) + WY
                                        If CadData(TateYoko, 0) = 500 Then
                                            i = 1
                                        End If
                                    End If
                                Next TateYoko
                            Next Ikaku
                        Else
                            ' In non-picked multi-selection column 7 is not tested, so every
                            ' record of the right type on the current floor is a candidate.
                            For Ikaku = 1 To SankakuDataCount
                                For TateYoko = 1 To LineCount
                                    If CadData(TateYoko, 8) = Kaisu And ((CadData(TateYoko, 0) = 5 Or CadData(TateYoko, 0) = 500) Or (補助線表示ToolStripMenuItem.Checked And CadData(TateYoko, 0) = 1)) And _
                                        SankakuData(Ikaku, 1) - 1 <= Val(CadData(TateYoko, 1)) And _
                                        SankakuData(Ikaku, 1) + 1 >= Val(CadData(TateYoko, 1)) And _
                                        SankakuData(Ikaku, 2) - 1 <= Val(CadData(TateYoko, 2)) And _
                                        SankakuData(Ikaku, 2) + 1 >= Val(CadData(TateYoko, 2)) Then
                                        CadData(TateYoko, 1) = CadData(TateYoko, 1) + WX
                                        CadData(TateYoko, 2) = CadData(TateYoko, 2) + WY
                                        If CadData(TateYoko, 0) = 500 Then
                                            i = 1
                                        End If
                                    ElseIf CadData(TateYoko, 8) = Kaisu And ((CadData(TateYoko, 0) = 5 Or CadData(TateYoko, 0) = 500) Or (補助線表示ToolStripMenuItem.Checked And CadData(TateYoko, 0) = 1)) And _
                                        SankakuData(Ikaku, 1) - 1 <= Val(CadData(TateYoko, 3)) And _
                                        SankakuData(Ikaku, 1) + 1 >= Val(CadData(TateYoko, 3)) And _
                                        SankakuData(Ikaku, 2) - 1 <= Val(CadData(TateYoko, 4)) And _
                                        SankakuData(Ikaku, 2) + 1 >= Val(CadData(TateYoko, 4)) Then
                                        CadData(TateYoko, 3) = CadData(TateYoko, 3) + WX
                                        CadData(TateYoko, 4) = CadData(TateYoko, 4) + WY
                                        If CadData(TateYoko, 0) = 500 Then
                                            i = 1
                                        End If
                                    End If
                                Next TateYoko
                            Next Ikaku
                        End If
                    End If
                    ' i is set only when a type 500 record moved. Moving only type 5 records skips
                    ' the recalculation, and when it runs it runs once, after all loops.
                    If i = 1 Then
                        多角床面積重心再計算()
                    End If
                End If
                戻るToolStripMenuItem.Enabled = True
                ToolStrip戻る.Enabled = True
                ' ToolStrip1 is re-enabled here and in most other branches. The WorkStyle 6 branch
                ' leaves it unchanged.
                ToolStrip1.Enabled = True
                ' Every edit in the WorkStyle 110 branches marks the drawing as changed and
                ' re-enables the toolbar, even when no vertex matched.
                HozonCHK = True
                drawFlag = False
                IdoHukusyaChk = False
                ToolStripStatusLabel1.Text = "　編集する頂点（端点）をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
            ElseIf WorkSentakuSyile = 10 And WorkStyle = 110 Then

                ' Type 51 records are handled like types 5 and 500 in branch 0, but no centroid is
                ' recalculated.
                If SankakuDataCount > 0 Then
                    ' With a single vertex, matching type 51 ends are placed at X1 + WX, Y1 + WY,
                    ' as in the type 5 case.
                    If SankakuDataCount = 1 Then
                        If SentakuZumiChk Then
                            For TateYoko = 1 To LineCount
                                ' Picked records must carry column 7 = 5. The one-unit window test
                                ' is applied first to the start and then, through ElseIf, to the
                                ' end.
                                If CadData(TateYoko, 8) = Kaisu And CadData(TateYoko, 0) = 51 And CadData(TateYoko, 7) = 5 And _
                                    SankakuData(1, 1) - 1 <= Val(CadData(TateYoko, 1)) And _
                                    SankakuData(1, 1) + 1 >= Val(CadData(TateYoko, 1)) And _
                                    SankakuData(1, 2) - 1 <= Val(CadData(TateYoko, 2)) And _
                                    SankakuData(1, 2) + 1 >= Val(CadData(TateYoko, 2)) Then
                                    CadData(TateYoko, 1) = X1 + WX
                                    CadData(TateYoko, 2) = Y1 + WY
                                ElseIf CadData(TateYoko, 8) = Kaisu And CadData(TateYoko, 0) = 51 And CadData(TateYoko, 7) = 5 And _
                                    SankakuData(1, 1) - 1 <= Val(CadData(TateYoko, 3)) And _
                                    SankakuData(1, 1) + 1 >= Val(CadData(TateYoko, 3)) And _
                                    SankakuData(1, 2) - 1 <= Val(CadData(TateYoko, 4)) And _
                                    SankakuData(1, 2) + 1 >= Val(CadData(TateYoko, 4)) Then
                                    CadData(TateYoko, 3) = X1 + WX
                                    CadData(TateYoko, 4) = Y1 + WY
                                End If
                            Next TateYoko
                        Else
                            For TateYoko = 1 To LineCount
                                ' Guide lines (type 1) join only when 補助線表示 is checked, and only
                                ' in the non-picked loops.
                                If CadData(TateYoko, 8) = Kaisu And (CadData(TateYoko, 0) = 51 Or (補助線表示ToolStripMenuItem.Checked And CadData(TateYoko, 0) = 1)) And _
                                    SankakuData(1, 1) - 1 <= Val(CadData(TateYoko, 1)) And _
                                    SankakuData(1, 1) + 1 >= Val(CadData(TateYoko, 1)) And _
                                    SankakuData(1, 2) - 1 <= Val(CadData(TateYoko, 2)) And _
                                    SankakuData(1, 2) + 1 >= Val(CadData(TateYoko, 2)) Then
                                    CadData(TateYoko, 1) = X1 + WX
                                    CadData(TateYoko, 2) = Y1 + WY
                                ElseIf CadData(TateYoko, 8) = Kaisu And (CadData(TateYoko, 0) = 51 Or (補助線表示ToolStripMenuItem.Checked And CadData(TateYoko, 0) = 1)) And _
                                    SankakuData(1, 1) - 1 <= Val(CadData(TateYoko, 3)) And _
                                    SankakuData(1, 1) + 1 >= Val(CadData(TateYoko, 3)) And _
                                    SankakuData(1, 2) - 1 <= Val(CadData(TateYoko, 4)) And _
                                    SankakuData(1, 2) + 1 >= Val(CadData(TateYoko, 4)) Then
                                    CadData(TateYoko, 3) = X1 + WX
                                    CadData(TateYoko, 4) = Y1 + WY
                                End If
                            Next TateYoko
                        End If
                    Else
                        If SentakuZumiChk Then
                            For Ikaku = 1 To SankakuDataCount
                                For TateYoko = 1 To LineCount
                                    If CadData(TateYoko, 8) = Kaisu And CadData(TateYoko, 0) = 51 And CadData(TateYoko, 7) = 5 And _
                                        SankakuData(Ikaku, 1) - 1 <= Val(CadData(TateYoko, 1)) And _
                                        SankakuData(Ikaku, 1) + 1 >= Val(CadData(TateYoko, 1)) And _
                                        SankakuData(Ikaku, 2) - 1 <= Val(CadData(TateYoko, 2)) And _
                                        SankakuData(Ikaku, 2) + 1 >= Val(CadData(TateYoko, 2)) Then
                                        CadData(TateYoko, 1) = CadData(TateYoko, 1) + WX
                                        CadData(TateYoko, 2) = CadData(TateYoko, 2) + WY
                                    ElseIf CadData(TateYoko, 8) = Kaisu And CadData(TateYoko, 0) = 51 And CadData(TateYoko, 7) = 5 And _
                                        SankakuData(Ikaku, 1) - 1 <= Val(CadData(TateYoko, 3)) And _
                                        SankakuData(Ikaku, 1) + 1 >= Val(CadData(TateYoko, 3)) And _
                                        SankakuData(Ikaku, 2) - 1 <= Val(CadData(TateYoko, 4)) And _
                                        SankakuData(Ikaku, 2) + 1 >= Val(CadData(TateYoko, 4)) Then
                                        CadData(TateYoko, 3) = CadData(TateYoko, 3) + WX
                                        CadData(TateYoko, 4) = CadData(TateYoko, 4) + WY
                                    End If
                                Next TateYoko
                            Next Ikaku
                        Else
                            For Ikaku = 1 To SankakuDataCount
                                For TateYoko = 1 To LineCount
                                    If CadData(TateYoko, 8) = Kaisu And (CadData(TateYoko, 0) = 51 Or (補助線表示ToolStripMenuItem.Checked And CadData(TateYoko, 0) = 1)) And _
                                        SankakuData(Ikaku, 1) - 1 <= Val(CadData(TateYoko, 1)) And _
                                        SankakuData(Ikaku, 1) + 1 >= Val(CadData(TateYoko, 1)) And _
                                        SankakuData(Ikaku, 2) - 1 <= Val(CadData(TateYoko, 2)) And _
                                        SankakuData(Ikaku, 2) + 1 >= Val(CadData(TateYoko, 2)) Then
                                        CadData(TateYoko, 1) = CadData(TateYoko, 1) + WX
                                        CadData(TateYoko, 2) = CadData(TateYoko, 2) + WY
                                    ElseIf CadData(TateYoko, 8) = Kaisu And (CadData(TateYoko, 0) = 51 Or (補助線表示ToolStripMenuItem.Checked And CadData(TateYoko, 0) = 1)) And _
                                        SankakuData(Ikaku, 1) - 1 <= Val(CadData(TateYoko, 3)) And _
                                        SankakuData(Ikaku, 1) + 1 >= Val(CadData(TateYoko, 3)) And _
                                        SankakuData(Ikaku, 2) - 1 <= Val(CadData(TateYoko, 4)) And _
                                        SankakuData(Ikaku, 2) + 1 >= Val(CadData(TateYoko, 4)) Then
                                        CadData(TateYoko, 3) = CadData(TateYoko, 3) + WX
                                        CadData(TateYoko, 4) = CadData(TateYoko, 4) + WY
                                    End If
                                Next TateYoko
                            Next Ikaku
                        End If
                    End If
                End If
                戻るToolStripMenuItem.Enabled = True
                ToolStrip戻る.Enabled = True
                ToolStrip1.Enabled = True
                HozonCHK = True
                drawFlag = False
                IdoHukusyaChk = False
                ToolStripStatusLabel1.Text = "　編集する頂点（端点）をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
            ElseIf WorkSentakuSyile = 8 And WorkStyle = 110 Then
                If SankakuDataCount > 0 Then
                    ' Here the picked test is the outer choice and the count the inner one, so the
                    ' selection release below follows both single and multiple picked moves.
                    If SentakuZumiChk Then
                        If SankakuDataCount = 1 Then
                            For TateYoko = 1 To LineCount
                                ' Only type 14 records whose column 6 equals the current
                                ' YukaKukakuHoko are candidates. The ends are tested only after
                                ' this filter.
                                If CadData(TateYoko, 8) = Kaisu _
                                    And CadData(TateYoko, 0) = 14 _
                                    And CadData(TateYoko, 6) = YukaKukakuHoko _
                                    And CadData(TateYoko, 7) = 5 Then
                                    ' The type, floor, direction and pick filter has already
                                    ' passed, so only the window decides. The start wins when both
                                    ' ends lie within one unit of the vertex.
                                    If (SankakuData(1, 1) - 1 <= Val(CadData(TateYoko, 1)) And _
                                            SankakuData(1, 1) + 1 >= Val(CadData(TateYoko, 1)) And _
                                            SankakuData(1, 2) - 1 <= Val(CadData(TateYoko, 2)) And _
                                            SankakuData(1, 2) + 1 >= Val(CadData(TateYoko, 2))) Then
                                        CadData(TateYoko, 1) = X1 + WX
                                        CadData(TateYoko, 2) = Y1 + WY
                                    ElseIf (SankakuData(1, 1) - 1 <= Val(CadData(TateYoko, 3)) And _
                                            SankakuData(1, 1) + 1 >= Val(CadData(TateYoko, 3)) And _
                                            SankakuData(1, 2) - 1 <= Val(CadData(TateYoko, 4)) And _
                                            SankakuData(1, 2) + 1 >= Val(CadData(TateYoko, 4))) Then
                                        CadData(TateYoko, 3) = X1 + WX
                                        CadData(TateYoko, 4) = Y1 + WY
                                    End If
                                End If
                            Next TateYoko
                        Else
                            For Ikaku = 1 To SankakuDataCount
                                For TateYoko = 1 To LineCount
                                    If CadData(TateYoko, 8) = Kaisu _
                                    And CadData(TateYoko, 0) = 14 _
                                    And CadData(TateYoko, 6) = YukaKukakuHoko _
                                    And CadData(TateYoko, 7) = 5 Then
                                        If (SankakuData(Ikaku, 1) - 1 <= Val(CadData(TateYoko, 1)) And _
                                                SankakuData(Ikaku, 1) + 1 >= Val(CadData(TateYoko, 1)) And _
                                                SankakuData(Ikaku, 2) - 1 <= Val(CadData(TateYoko, 2)) And _
                                                SankakuData(Ikaku, 2) + 1 >= Val(CadData(TateYoko, 2))) Then
                                            CadData(TateYoko, 1) = CadData(TateYoko, 1) + WX
                                            CadData(TateYoko, 2) = CadData(TateYoko, 2) + WY
                                        ElseIf (SankakuData(Ikaku, 1) - 1 <= Val(CadData(TateYoko, 3)) And _
                                                SankakuData(Ikaku, 1) + 1 >= Val(CadData(TateYoko, 3)) And _
                                                SankakuData(Ikaku, 2) - 1 <= Val(CadData(TateYoko, 4)) And _
                                                SankakuData(Ikaku, 2) + 1 >= Val(CadData(TateYoko, 4))) Then
                                            CadData(TateYoko, 3) = CadData(TateYoko, 3) + WX
                                            CadData(TateYoko, 4) = CadData(TateYoko, 4) + WY
                                        End If
                                    End If
                                Next TateYoko
                            Next Ikaku
                        End If
                        ' After a picked move the selection is released and SentakuZumiChk and
                        ' KabeNumber are reset. Branches 0 and 10 leave the selection as it is.
                        TansenSentakuKaijo()
                        SentakuZumiChk = False
                        KabeNumber = 0
                    Else
                        ' Non-picked type 14 matching keeps the YukaKukakuHoko filter but drops
                        ' column 7. Unlike the other branches, it never includes guide lines.
                        If SankakuDataCount = 1 Then
                            For TateYoko = 1 To LineCount
                                If CadData(TateYoko, 8) = Kaisu _
                                    And CadData(TateYoko, 0) = 14 _
                                    And CadData(TateYoko, 6) = YukaKukakuHoko Then
                                    If (SankakuData(1, 1) - 1 <= Val(CadData(TateYoko, 1)) And _
                                            SankakuData(1, 1) + 1 >= Val(CadData(TateYoko, 1)) And _
                                            SankakuData(1, 2) - 1 <= Val(CadData(TateYoko, 2)) And _
                                            SankakuData(1, 2) + 1 >= Val(CadData(TateYoko, 2))) Then
                                        CadData(TateYoko, 1) = X1 + WX
                                        CadData(TateYoko, 2) = Y1 + WY
                                    ElseIf (SankakuData(1, 1) - 1 <= Val(CadData(TateYoko, 3)) And _
                                            SankakuData(1, 1) + 1 >= Val(CadData(TateYoko, 3)) And _
                                            SankakuData(1, 2) - 1 <= Val(CadData(TateYoko, 4)) And _
                                            SankakuData(1, 2) + 1 >= Val(CadData(TateYoko, 4))) Then
                                        CadData(TateYoko, 3) = X1 + WX
                                        CadData(TateYoko, 4) = Y1 + WY
                                    End If
                                End If
                            Next TateYoko
                        Else
                            For Ikaku = 1 To SankakuDataCount
                                For TateYoko = 1 To LineCount
                                    If CadData(TateYoko, 8) = Kaisu _
                                    And CadData(TateYoko, 0) = 14 _
                                    And CadData(TateYoko, 6) = YukaKukakuHoko Then
                                        If (SankakuData(Ikaku, 1) - 1 <= Val(CadData(TateYoko, 1)) And _
                                                SankakuData(Ikaku, 1) + 1 >= Val(CadData(TateYoko, 1)) And _
                                                SankakuData(Ikaku, 2) - 1 <= Val(CadData(TateYoko, 2)) And _
                                                SankakuData(Ikaku, 2) + 1 >= Val(CadData(TateYoko, 2))) Then
                                            CadData(TateYoko, 1) = CadData(TateYoko, 1) + WX
                                            CadData(TateYoko, 2) = CadData(TateYoko, 2) + WY
                                        ElseIf (SankakuData(Ikaku, 1) - 1 <= Val(CadData(TateYoko, 3)) And _
                                                SankakuData(Ikaku, 1) + 1 >= Val(CadData(TateYoko, 3)) And _
                                                SankakuData(Ikaku, 2) - 1 <= Val(CadData(TateYoko, 4)) And _
                                                SankakuData(Ikaku, 2) + 1 >= Val(CadData(TateYoko, 4))) Then
                                            CadData(TateYoko, 3) = CadData(TateYoko, 3) + WX
                                            CadData(TateYoko, 4) = CadData(TateYoko, 4) + WY
                                        End If
                                    End If
                                Next TateYoko
                            Next Ikaku
                        End If
                    End If
                End If
                戻るToolStripMenuItem.Enabled = True
                ToolStrip戻る.Enabled = True
                ToolStrip1.Enabled = True
                HozonCHK = True
                drawFlag = False
                IdoHukusyaChk = False
                ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
            ElseIf WorkSentakuSyile = 1 And WorkStyle = 110 Then
                ' Walls have no picked mode here. Every type 4 record on the floor, plus guide
                ' lines when shown, is matched.
                If SankakuDataCount > 0 Then
                    ' A single vertex places the matched ends and several selections shift them,
                    ' as in the other WorkStyle 110 branches.
                    If SankakuDataCount = 1 Then
                        For TateYoko = 1 To LineCount
                            If CadData(TateYoko, 8) = Kaisu And (CadData(TateYoko, 0) = 4 Or (補助線表示ToolStripMenuItem.Checked And CadData(TateYoko, 0) = 1)) And _
                                SankakuData(1, 1) - 1 <= Val(CadData(TateYoko, 1)) And _
                                SankakuData(1, 1) + 1 >= Val(CadData(TateYoko, 1)) And _
                                SankakuData(1, 2) - 1 <= Val(CadData(TateYoko, 2)) And _
                                SankakuData(1, 2) + 1 >= Val(CadData(TateYoko, 2)) Then
                                CadData(TateYoko, 1) = X1 + WX
                                CadData(TateYoko, 2) = Y1 + WY
                            ElseIf CadData(TateYoko, 8) = Kaisu And (CadData(TateYoko, 0) = 4 Or (補助線表示ToolStripMenuItem.Checked And CadData(TateYoko, 0) = 1)) And _
                                SankakuData(1, 1) - 1 <= Val(CadData(TateYoko, 3)) And _
                                SankakuData(1, 1) + 1 >= Val(CadData(TateYoko, 3)) And _
                                SankakuData(1, 2) - 1 <= Val(CadData(TateYoko, 4)) And _
                                SankakuData(1, 2) + 1 >= Val(CadData(TateYoko, 4)) Then
                                CadData(TateYoko, 3) = X1 + WX
                                CadData(TateYoko, 4) = Y1 + WY
                            End If
                            ' Column 12 is rewritten for every type 4 record in the array, moved
                            ' or not. 1 means equal Y, 2 means equal X, 3 means |dx| >= |dy|,
                            ' otherwise 4. For example, (0,0)-(10,3) gives 3. The comparison is
                            ' exact here, unlike the one-decimal comparison used when a wall is
                            ' added.
                            If CadData(TateYoko, 0) = 4 Then
                                If CadData(TateYoko, 2) = CadData(TateYoko, 4) Then
                                    CadData(TateYoko, 12) = 1
                                ElseIf CadData(TateYoko, 1) = CadData(TateYoko, 3) Then
                                    CadData(TateYoko, 12) = 2
                                Else
                                    ' For example, (0,0)-(3,10) gives 4, and a 45-degree wall
                                    ' (0,0)-(5,5) gives 3 because the test uses >=.
                                    If Math.Abs(CadData(TateYoko, 1) - CadData(TateYoko, 3)) >= Math.Abs(CadData(TateYoko, 2) - CadData(TateYoko, 4)) Then
                                        CadData(TateYoko, 12) = 3
                                    Else
                                        CadData(TateYoko, 12) = 4
                                    End If
                                End If
                            End If
                        Next TateYoko
                    Else
                        ' In this loop the column 12 step sits inside the selection loop, so each
                        ' type 4 record's direction is recomputed once per selection. The last
                        ' pass uses the final coordinates.
                        For Ikaku = 1 To SankakuDataCount
                            For TateYoko = 1 To LineCount
                                If CadData(TateYoko, 8) = Kaisu And (CadData(TateYoko, 0) = 4 Or (補助線表示ToolStripMenuItem.Checked And CadData(TateYoko, 0) = 1)) And _
                                    SankakuData(Ikaku, 1) - 1 <= Val(CadData(TateYoko, 1)) And _
                                    SankakuData(Ikaku, 1) + 1 >= Val(CadData(TateYoko, 1)) And _
                                    SankakuData(Ikaku, 2) - 1 <= Val(CadData(TateYoko, 2)) And _
                                    SankakuData(Ikaku, 2) + 1 >= Val(CadData(TateYoko, 2)) Then
                                    CadData(TateYoko, 1) = CadData(TateYoko, 1) + WX
                                    CadData(TateYoko, 2) = CadData(TateYoko, 2) + WY
                                ElseIf CadData(TateYoko, 8) = Kaisu And (CadData(TateYoko, 0) = 4 Or (補助線表示ToolStripMenuItem.Checked And CadData(TateYoko, 0) = 1)) And _
                                    SankakuData(Ikaku, 1) - 1 <= Val(CadData(TateYoko, 3)) And _
                                    SankakuData(Ikaku, 1) + 1 >= Val(CadData(TateYoko, 3)) And _
                                    SankakuData(Ikaku, 2) - 1 <= Val(CadData(TateYoko, 4)) And _
                                    SankakuData(Ikaku, 2) + 1 >= Val(CadData(TateYoko, 4)) Then
                                    CadData(TateYoko, 3) = CadData(TateYoko, 3) + WX
                                    CadData(TateYoko, 4) = CadData(TateYoko, 4) + WY
                                End If
                                If CadData(TateYoko, 0) = 4 Then
                                    If CadData(TateYoko, 2) = CadData(TateYoko, 4) Then
                                        CadData(TateYoko, 12) = 1
                                    ElseIf CadData(TateYoko, 1) = CadData(TateYoko, 3) Then
                                        CadData(TateYoko, 12) = 2
                                    Else
                                        If Math.Abs(CadData(TateYoko, 1) - CadData(TateYoko, 3)) >= Math.Abs(CadData(TateYoko, 2) - CadData(TateYoko, 4)) Then
                                            CadData(TateYoko, 12) = 3
                                        Else
                                            CadData(TateYoko, 12) = 4
                                        End If
                                    End If
                                End If
                            Next TateYoko
                        Next Ikaku
                    End If
                End If
                戻るToolStripMenuItem.Enabled = True
                ToolStrip戻る.Enabled = True
                ToolStrip1.Enabled = True
                HozonCHK = True
                drawFlag = False
                IdoHukusyaChk = False
                ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
            ElseIf WorkSentakuSyile = 9 And WorkStyle = 110 Then
                ' This is the same procedure as for type 4, applied to type 41 records, including
                ' the rewrite of column 12.
                If SankakuDataCount > 0 Then
                    If SankakuDataCount = 1 Then
                        For TateYoko = 1 To LineCount
                            If CadData(TateYoko, 8) = Kaisu And (CadData(TateYoko, 0) = 41 Or (補助線表示ToolStripMenuItem.Checked And CadData(TateYoko, 0) = 1)) And _
                                SankakuData(1, 1) - 1 <= Val(CadData(TateYoko, 1)) And _
                                SankakuData(1, 1) + 1 >= Val(CadData(TateYoko, 1)) And _
                                SankakuData(1, 2) - 1 <= Val(CadData(TateYoko, 2)) And _
                                SankakuData(1, 2) + 1 >= Val(CadData(TateYoko, 2)) Then
                                CadData(TateYoko, 1) = X1 + WX
                                CadData(TateYoko, 2) = Y1 + WY
                            ElseIf CadData(TateYoko, 8) = Kaisu And (CadData(TateYoko, 0) = 41 Or (補助線表示ToolStripMenuItem.Checked And CadData(TateYoko, 0) = 1)) And _
                                SankakuData(1, 1) - 1 <= Val(CadData(TateYoko, 3)) And _
                                SankakuData(1, 1) + 1 >= Val(CadData(TateYoko, 3)) And _
                                SankakuData(1, 2) - 1 <= Val(CadData(TateYoko, 4)) And _
                                SankakuData(1, 2) + 1 >= Val(CadData(TateYoko, 4)) Then
                                CadData(TateYoko, 3) = X1 + WX
                                CadData(TateYoko, 4) = Y1 + WY
                            End If
                            ' The column 12 test checks only the type, not the floor in column 8,
                            ' so type 41 records on every floor are reclassified, whether they
                            ' moved or not.
                            If CadData(TateYoko, 0) = 41 Then
                                If CadData(TateYoko, 2) = CadData(TateYoko, 4) Then
                                    CadData(TateYoko, 12) = 1
                                ElseIf CadData(TateYoko, 1) = CadData(TateYoko, 3) Then
                                    CadData(TateYoko, 12) = 2
                                Else
                                    If Math.Abs(CadData(TateYoko, 1) - CadData(TateYoko, 3)) >= Math.Abs(CadData(TateYoko, 2) - CadData(TateYoko, 4)) Then
                                        CadData(TateYoko, 12) = 3
                                    Else
                                        CadData(TateYoko, 12) = 4
                                    End If
                                End If
                            End If
                        Next TateYoko
                    Else
                        For Ikaku = 1 To SankakuDataCount
                            For TateYoko = 1 To LineCount
                                If CadData(TateYoko, 8) = Kaisu And (CadData(TateYoko, 0) = 41 Or (補助線表示ToolStripMenuItem.Checked And CadData(TateYoko, 0) = 1)) And _
                                    SankakuData(Ikaku, 1) - 1 <= Val(CadData(TateYoko, 1)) And _
                                    SankakuData(Ikaku, 1) + 1 >= Val(CadData(TateYoko, 1)) And _
                                    SankakuData(Ikaku, 2) - 1 <= Val(CadData(TateYoko, 2)) And _
                                    SankakuData(Ikaku, 2) + 1 >= Val(CadData(TateYoko, 2)) Then
                                    CadData(TateYoko, 1) = CadData(TateYoko, 1) + WX
                                    CadData(TateYoko, 2) = CadData(TateYoko, 2) + WY
                                ElseIf CadData(TateYoko, 8) = Kaisu And (CadData(TateYoko, 0) = 41 Or (補助線表示ToolStripMenuItem.Checked And CadData(TateYoko, 0) = 1)) And _
                                    SankakuData(Ikaku, 1) - 1 <= Val(CadData(TateYoko, 3)) And _
                                    SankakuData(Ikaku, 1) + 1 >= Val(CadData(TateYoko, 3)) And _
                                    SankakuData(Ikaku, 2) - 1 <= Val(CadData(TateYoko, 4)) And _
                                    SankakuData(Ikaku, 2) + 1 >= Val(CadData(TateYoko, 4)) Then
                                    CadData(TateYoko, 3) = CadData(TateYoko, 3) + WX
                                    CadData(TateYoko, 4) = CadData(TateYoko, 4) + WY
                                End If
                                If CadData(TateYoko, 0) = 41 Then
                                    If CadData(TateYoko, 2) = CadData(TateYoko, 4) Then
                                        CadData(TateYoko, 12) = 1
                                    ElseIf CadData(TateYoko, 1) = CadData(TateYoko, 3) Then
                                        CadData(TateYoko, 12) = 2
                                    Else
                                        If Math.Abs(CadData(TateYoko, 1) - CadData(TateYoko, 3)) >= Math.Abs(CadData(TateYoko, 2) - CadData(TateYoko, 4)) Then
                                            CadData(TateYoko, 12) = 3
                                        Else
                                            CadData(TateYoko, 12) = 4
                                        End If
                                    End If
                                End If
                            Next TateYoko
                        Next Ikaku
                    End If
                End If
                戻るToolStripMenuItem.Enabled = True
                ToolStrip戻る.Enabled = True
                ToolStrip1.Enabled = True
                HozonCHK = True
                drawFlag = False
                IdoHukusyaChk = False
                ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
            ElseIf (WorkSentakuSyile = 3 Or WorkSentakuSyile = 4 Or WorkSentakuSyile = 6) And WorkStyle = 110 Then
                ' These three selection modes all move type 13 records, together with guide lines
                ' when they are shown.
                If SankakuDataCount > 0 Then
                    If SankakuDataCount = 1 Then
                        For TateYoko = 1 To LineCount
                            ' No column 7 test is made here, so picked and unpicked type 13
                            ' records are treated alike. Type 13 ends get no column 12 update.
                            If CadData(TateYoko, 8) = Kaisu And ((補助線表示ToolStripMenuItem.Checked And CadData(TateYoko, 0) = 1) Or CadData(TateYoko, 0) = 13) And _
                                SankakuData(1, 1) - 1 <= Val(CadData(TateYoko, 1)) And _
                                SankakuData(1, 1) + 1 >= Val(CadData(TateYoko, 1)) And _
                                SankakuData(1, 2) - 1 <= Val(CadData(TateYoko, 2)) And _
                                SankakuData(1, 2) + 1 >= Val(CadData(TateYoko, 2)) Then
                                CadData(TateYoko, 1) = X1 + WX
                                CadData(TateYoko, 2) = Y1 + WY
                            ElseIf CadData(TateYoko, 8) = Kaisu And ((補助線表示ToolStripMenuItem.Checked And CadData(TateYoko, 0) = 1) Or CadData(TateYoko, 0) = 13) And _
                                SankakuData(1, 1) - 1 <= Val(CadData(TateYoko, 3)) And _
                                SankakuData(1, 1) + 1 >= Val(CadData(TateYoko, 3)) And _
                                SankakuData(1, 2) - 1 <= Val(CadData(TateYoko, 4)) And _
                                SankakuData(1, 2) + 1 >= Val(CadData(TateYoko, 4)) Then
                                CadData(TateYoko, 3) = X1 + WX
                                CadData(TateYoko, 4) = Y1 + WY
                            End If
                        Next TateYoko
                    Else
                        For Ikaku = 1 To SankakuDataCount
                            For TateYoko = 1 To LineCount
                                If CadData(TateYoko, 8) = Kaisu And ((補助線表示ToolStripMenuItem.Checked And CadData(TateYoko, 0) = 1) Or CadData(TateYoko, 0) = 13) And _
                                    SankakuData(Ikaku, 1) - 1 <= Val(CadData(TateYoko, 1)) And _
                                    SankakuData(Ikaku, 1) + 1 >= Val(CadData(TateYoko, 1)) And _
                                    SankakuData(Ikaku, 2) - 1 <= Val(CadData(TateYoko, 2)) And _
                                    SankakuData(Ikaku, 2) + 1 >= Val(CadData(TateYoko, 2)) Then
                                    CadData(TateYoko, 1) = CadData(TateYoko, 1) + WX
                                    CadData(TateYoko, 2) = CadData(TateYoko, 2) + WY
                                ElseIf CadData(TateYoko, 8) = Kaisu And ((補助線表示ToolStripMenuItem.Checked And CadData(TateYoko, 0) = 1) Or CadData(TateYoko, 0) = 13) And _
                                    SankakuData(Ikaku, 1) - 1 <= Val(CadData(TateYoko, 3)) And _
                                    SankakuData(Ikaku, 1) + 1 >= Val(CadData(TateYoko, 3)) And _
                                    SankakuData(Ikaku, 2) - 1 <= Val(CadData(TateYoko, 4)) And _
                                    SankakuData(Ikaku, 2) + 1 >= Val(CadData(TateYoko, 4)) Then
                                    CadData(TateYoko, 3) = CadData(TateYoko, 3) + WX
                                    CadData(TateYoko, 4) = CadData(TateYoko, 4) + WY
                                End If
                            Next TateYoko
                        Next Ikaku
                    End If
                End If
                戻るToolStripMenuItem.Enabled = True
                ToolStrip戻る.Enabled = True
                ToolStrip1.Enabled = True
                HozonCHK = True
                drawFlag = False
                IdoHukusyaChk = False
                ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
            ElseIf WorkSentakuSyile = 11 And WorkStyle = 110 Then '壁均し
                ' This branch moves type 13 records like the one above, but it also has a picked
                ' mode that releases the selection afterwards.
                If SankakuDataCount > 0 Then
                    ' With SentakuZumiChk set, only picked type 13 records (column 7 = 5) move,
                    ' and guide lines are left out.
                    If SentakuZumiChk Then

                        If SankakuDataCount = 1 Then
                            For TateYoko = 1 To LineCount
                                ' The type and pick filter is tested once per record. The start
                                ' and then the end is tried against the window.
                                If CadData(TateYoko, 8) = Kaisu And CadData(TateYoko, 0) = 13 And CadData(TateYoko, 7) = 5 Then
                                    If SankakuData(1, 1) - 1 <= Val(CadData(TateYoko, 1)) And _
                                        SankakuData(1, 1) + 1 >= Val(CadData(TateYoko, 1)) And _
                                        SankakuData(1, 2) - 1 <= Val(CadData(TateYoko, 2)) And _
                                        SankakuData(1, 2) + 1 >= Val(CadData(TateYoko, 2)) Then
                                        CadData(TateYoko, 1) = X1 + WX
                                        CadData(TateYoko, 2) = Y1 + WY
                                    ElseIf SankakuData(1, 1) - 1 <= Val(CadData(TateYoko, 3)) And _
                                        SankakuData(1, 1) + 1 >= Val(CadData(TateYoko, 3)) And _
                                        SankakuData(1, 2) - 1 <= Val(CadData(TateYoko, 4)) And _
                                        SankakuData(1, 2) + 1 >= Val(CadData(TateYoko, 4)) Then
                                        CadData(TateYoko, 3) = X1 + WX
                                        CadData(TateYoko, 4) = Y1 + WY
                                    End If
                                End If
                            Next TateYoko
                        Else
                            For Ikaku = 1 To SankakuDataCount
                                For TateYoko = 1 To LineCount
                                    If CadData(TateYoko, 8) = Kaisu And CadData(TateYoko, 0) = 13 And CadData(TateYoko, 7) = 5 Then
                                        If SankakuData(Ikaku, 1) - 1 <= Val(CadData(TateYoko, 1)) And _
                                         SankakuData(Ikaku, 1) + 1 >= Val(CadData(TateYoko, 1)) And _
                                         SankakuData(Ikaku, 2) - 1 <= Val(CadData(TateYoko, 2)) And _
                                         SankakuData(Ikaku, 2) + 1 >= Val(CadData(TateYoko, 2)) Then
                                            CadData(TateYoko, 1) = CadData(TateYoko, 1) + WX
                                            CadData(TateYoko, 2) = CadData(TateYoko, 2) + WY
                                        ElseIf SankakuData(Ikaku, 1) - 1 <= Val(CadData(TateYoko, 3)) And _
                                            SankakuData(Ikaku, 1) + 1 >= Val(CadData(TateYoko, 3)) And _
                                            SankakuData(Ikaku, 2) - 1 <= Val(CadData(TateYoko, 4)) And _
                                            SankakuData(Ikaku, 2) + 1 >= Val(CadData(TateYoko, 4)) Then
                                            CadData(TateYoko, 3) = CadData(TateYoko, 3) + WX
                                            CadData(TateYoko, 4) = CadData(TateYoko, 4) + WY
                                        End If
                                    End If
                                Next TateYoko
                            Next Ikaku
                        End If
                        TansenSentakuKaijo()
                        SentakuZumiChk = False
                        KabeNumber = 0
                    Else
                        ' Without a pick, this branch matches exactly like the branch for modes 3,
                        ' 4 and 6, including guide lines.
                        If SankakuDataCount = 1 Then
                            For TateYoko = 1 To LineCount
                                If CadData(TateYoko, 8) = Kaisu And ((補助線表示ToolStripMenuItem.Checked And CadData(TateYoko, 0) = 1) Or CadData(TateYoko, 0) = 13) And _
                                    SankakuData(1, 1) - 1 <= Val(CadData(TateYoko, 1)) And _
                                    SankakuData(1, 1) + 1 >= Val(CadData(TateYoko, 1)) And _
                                    SankakuData(1, 2) - 1 <= Val(CadData(TateYoko, 2)) And _
                                    SankakuData(1, 2) + 1 >= Val(CadData(TateYoko, 2)) Then
                                    CadData(TateYoko, 1) = X1 + WX
                                    CadData(TateYoko, 2) = Y1 + WY
                                ElseIf CadData(TateYoko, 8) = Kaisu And ((補助線表示ToolStripMenuItem.Checked And CadData(TateYoko, 0) = 1) Or CadData(TateYoko, 0) = 13) And _
                                    SankakuData(1, 1) - 1 <= Val(CadData(TateYoko, 3)) And _
                                    SankakuData(1, 1) + 1 >= Val(CadData(TateYoko, 3)) And _
                                    SankakuData(1, 2) - 1 <= Val(CadData(TateYoko, 4)) And _
                                    SankakuData(1, 2) + 1 >= Val(CadData(TateYoko, 4)) Then
                                    CadData(TateYoko, 3) = X1 + WX
                                    CadData(TateYoko, 4) = Y1 + WY
                                End If
                            Next TateYoko
                        Else
                            For Ikaku = 1 To SankakuDataCount
                                For TateYoko = 1 To LineCount
                                    If CadData(TateYoko, 8) = Kaisu And ((補助線表示ToolStripMenuItem.Checked And CadData(TateYoko, 0) = 1) Or CadData(TateYoko, 0) = 13) And _
                                        SankakuData(Ikaku, 1) - 1 <= Val(CadData(TateYoko, 1)) And _
                                        SankakuData(Ikaku, 1) + 1 >= Val(CadData(TateYoko, 1)) And _
                                        SankakuData(Ikaku, 2) - 1 <= Val(CadData(TateYoko, 2)) And _
                                        SankakuData(Ikaku, 2) + 1 >= Val(CadData(TateYoko, 2)) Then
                                        CadData(TateYoko, 1) = CadData(TateYoko, 1) + WX
                                        CadData(TateYoko, 2) = CadData(TateYoko, 2) + WY
                                    ElseIf CadData(TateYoko, 8) = Kaisu And ((補助線表示ToolStripMenuItem.Checked And CadData(TateYoko, 0) = 1) Or CadData(TateYoko, 0) = 13) And _
                                        SankakuData(Ikaku, 1) - 1 <= Val(CadData(TateYoko, 3)) And _
                                        SankakuData(Ikaku, 1) + 1 >= Val(CadData(TateYoko, 3)) And _
                                        SankakuData(Ikaku, 2) - 1 <= Val(CadData(TateYoko, 4)) And _
                                        SankakuData(Ikaku, 2) + 1 >= Val(CadData(TateYoko, 4)) Then
                                        CadData(TateYoko, 3) = CadData(TateYoko, 3) + WX
                                        CadData(TateYoko, 4) = CadData(TateYoko, 4) + WY
                                    End If
                                Next TateYoko
                            Next Ikaku
                        End If
                    End If
                End If
                戻るToolStripMenuItem.Enabled = True
                ToolStrip戻る.Enabled = True
                ToolStrip1.Enabled = True
                HozonCHK = True
                drawFlag = False
                IdoHukusyaChk = False
                ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
            ElseIf WorkSentakuSyile = 12 And WorkStyle = 110 Then '面積
                If SankakuDataCount > 0 Then
                    ' MensekiData is searched here instead of CadData, so this mode edits only the
                    ' area polygon records.
                    If SentakuZumiChk Then
                        If SankakuDataCount = 1 Then
                            ' MensekiData rows run from 0 to MensekiCount - 1. The floor is held
                            ' in column 0, and column 9 = 5 marks the picked records. In CadData
                            ' the floor is column 8 and rows start at 1.
                            For TateYoko = 0 To MensekiCount - 1
                                ' Both flags are cleared for each record, so a flag set on one
                                ' record never blocks the next.
                                X4 = 0
                                X3 = 0
                                If MensekiData(TateYoko, 0) = Kaisu And MensekiData(TateYoko, 9) = 5 Then
                                    ' Start and end are tested with separate If statements rather
                                    ' than ElseIf, so a short record with both ends inside the
                                    ' window has both placed at X1 + WX, Y1 + WY.
                                    If X4 = 0 And SankakuData(1, 1) - 1 <= Val(MensekiData(TateYoko, 1)) And SankakuData(1, 1) + 1 >= Val(MensekiData(TateYoko, 1)) And SankakuData(1, 2) - 1 <= Val(MensekiData(TateYoko, 2)) And SankakuData(1, 2) + 1 >= Val(MensekiData(TateYoko, 2)) Then
                                        MensekiData(TateYoko, 1) = X1 + WX
                                        MensekiData(TateYoko, 2) = Y1 + WY
                                        X4 = 1
                                    End If
                                    ' The end point of a MensekiData record is in columns 4 and 5,
                                    ' not in columns 3 and 4 as in CadData.
                                    If X3 = 0 And SankakuData(1, 1) - 1 <= Val(MensekiData(TateYoko, 4)) And SankakuData(1, 1) + 1 >= Val(MensekiData(TateYoko, 4)) And SankakuData(1, 2) - 1 <= Val(MensekiData(TateYoko, 5)) And SankakuData(1, 2) + 1 >= Val(MensekiData(TateYoko, 5)) Then
                                        MensekiData(TateYoko, 4) = X1 + WX
                                        MensekiData(TateYoko, 5) = Y1 + WY
                                        X3 = 1
                                    End If
                                End If
                            Next TateYoko
                        Else
                            ' Here records form the outer loop. X4 and X3 let each end of a
                            ' polygon record move only once, however many selected vertices lie
                            ' near it. Start (columns 1, 2) and end (columns 4, 5) are tested
                            ' independently, so both can move in one record.
                            For TateYoko = 0 To MensekiCount - 1
                                X4 = 0
                                X3 = 0
                                ' The loop order is the reverse of the CadData branches, with
                                ' records outer and selections inner, so the X4 and X3 flags can
                                ' stop a second shift of the same end.
                                For Ikaku = 1 To SankakuDataCount
                                    ' The floor and pick filter is evaluated for each selection,
                                    ' but its result does not depend on the selection.
                                    If MensekiData(TateYoko, 0) = Kaisu And MensekiData(TateYoko, 9) = 5 Then
                                        If X4 = 0 And SankakuData(Ikaku, 1) - 1 <= Val(MensekiData(TateYoko, 1)) And SankakuData(Ikaku, 1) + 1 >= Val(MensekiData(TateYoko, 1)) And SankakuData(Ikaku, 2) - 1 <= Val(MensekiData(TateYoko, 2)) And SankakuData(Ikaku, 2) + 1 >= Val(MensekiData(TateYoko, 2)) Then
                                            ' Example: selections at 100,200 and 100.5,200 with WX
                                            ' = 10. A start at 100,200 matches the first selection
                                            ' and becomes 110,200. X4 is then 1, so the second
                                            ' selection cannot shift it again.
                                            MensekiData(TateYoko, 1) = MensekiData(TateYoko, 1) + WX
                                            MensekiData(TateYoko, 2) = MensekiData(TateYoko, 2) + WY
                                            X4 = 1
                                        End If
                                        If X3 = 0 And SankakuData(Ikaku, 1) - 1 <= Val(MensekiData(TateYoko, 4)) And SankakuData(Ikaku, 1) + 1 >= Val(MensekiData(TateYoko, 4)) And SankakuData(Ikaku, 2) - 1 <= Val(MensekiData(TateYoko, 5)) And SankakuData(Ikaku, 2) + 1 >= Val(MensekiData(TateYoko, 5)) Then
                                            MensekiData(TateYoko, 4) = MensekiData(TateYoko, 4) + WX
                                            MensekiData(TateYoko, 5) = MensekiData(TateYoko, 5) + WY
                                            X3 = 1
                                        End If
                                    End If
                                Next Ikaku
                            Next TateYoko
                        End If
                        TansenSentakuKaijo()
                        SentakuZumiChk = False
                        KabeNumber = 0
                    Else
                        ' Without a pick, column 9 is not tested, so every polygon record on the
                        ' current floor is a candidate.
                        If SankakuDataCount = 1 Then
                            For TateYoko = 0 To MensekiCount - 1
                                X4 = 0
                                X3 = 0
                                ' X4 and X3 are reset just above, so with a single vertex the
                                ' flags never block a match. They only matter in the
                                ' multi-selection loop.
                                If X4 = 0 And MensekiData(TateYoko, 0) = Kaisu And SankakuData(1, 1) - 1 <= Val(MensekiData(TateYoko, 1)) And SankakuData(1, 1) + 1 >= Val(MensekiData(TateYoko, 1)) And SankakuData(1, 2) - 1 <= Val(MensekiData(TateYoko, 2)) And SankakuData(1, 2) + 1 >= Val(MensekiData(TateYoko, 2)) Then
                                    MensekiData(TateYoko, 1) = X1 + WX
                                    MensekiData(TateYoko, 2) = Y1 + WY
                                    X4 = 1
                                End If
                                If X3 = 0 And MensekiData(TateYoko, 0) = Kaisu And SankakuData(1, 1) - 1 <= Val(MensekiData(TateYoko, 4)) And SankakuData(1, 1) + 1 >= Val(MensekiData(TateYoko, 4)) And SankakuData(1, 2) - 1 <= Val(MensekiData(TateYoko, 5)) And SankakuData(1, 2) + 1 >= Val(MensekiData(TateYoko, 5)) Then
                                    MensekiData(TateYoko, 4) = X1 + WX
                                    MensekiData(TateYoko, 5) = Y1 + WY
                                    X3 = 1
                                End If
                            Next TateYoko
                        Else
                            For TateYoko = 0 To MensekiCount - 1
                                X4 = 0
                                X3 = 0
                                For Ikaku = 1 To SankakuDataCount
                                    If X4 = 0 And MensekiData(TateYoko, 0) = Kaisu And SankakuData(Ikaku, 1) - 1 <= Val(MensekiData(TateYoko, 1)) And SankakuData(Ikaku, 1) + 1 >= Val(MensekiData(TateYoko, 1)) And SankakuData(Ikaku, 2) - 1 <= Val(MensekiData(TateYoko, 2)) And SankakuData(Ikaku, 2) + 1 >= Val(MensekiData(TateYoko, 2)) Then
                                        MensekiData(TateYoko, 1) = MensekiData(TateYoko, 1) + WX
                                        MensekiData(TateYoko, 2) = MensekiData(TateYoko, 2) + WY
                                        X4 = 1
                                    End If
                                    If X3 = 0 And MensekiData(TateYoko, 0) = Kaisu And SankakuData(Ikaku, 1) - 1 <= Val(MensekiData(TateYoko, 4)) And SankakuData(Ikaku, 1) + 1 >= Val(MensekiData(TateYoko, 4)) And SankakuData(Ikaku, 2) - 1 <= Val(MensekiData(TateYoko, 5)) And SankakuData(Ikaku, 2) + 1 >= Val(MensekiData(TateYoko, 5)) Then
                                        MensekiData(TateYoko, 4) = MensekiData(TateYoko, 4) + WX
                                        MensekiData(TateYoko, 5) = MensekiData(TateYoko, 5) + WY
                                        X3 = 1
                                    End If
                                Next Ikaku
                            Next TateYoko
                        End If
                    End If
                End If
                戻るToolStripMenuItem.Enabled = True
                ToolStrip戻る.Enabled = True
                ToolStrip1.Enabled = True
                HozonCHK = True
                drawFlag = False
                IdoHukusyaChk = False
                ToolStripStatusLabel1.Text = "　編集する端点をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
            ElseIf (WorkSentakuSyile = 0 Or WorkSentakuSyile = 1) And WorkStyle = 0 Then
                ' -500000 marks that no rubber line is pending. Otherwise the line is drawn again
                ' with the same points before the record is written.
                If ptEnd.X <> -500000 Then '実際のＣａｄデータを書き出し
                    DrawRubberLine(ptStart, ptEnd)
                End If
                ' The end point is the start plus the typed offset. Start 100,200 with WX = 91 and
                ' WY = 0 gives an end of 191,200.
                PX3 = PX1 + WX 'マウスアップのＸの座標
                PY3 = PY1 + WY
                ' The check runs before the increment, so the array holds at most 1000 records.
                ' This exit skips the final lines, so SetugoKekkaKeisanCHK is left as it was, and
                ' the snapshot taken by TempCad保存 is already in place.
                If LineCount = 1000 Then
                    ' With LineCount at 999 the check passes and the new record lands in row 1000.
                    ' The next attempt, at 1000, is refused.
                    MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' The exit below skips the final panel hide and redraw, so they are done here.
                    Panel属性移動.Visible = False
                    drawFlag = False
                    GamenSaihyoji()
                    Exit Sub
                End If
                ' The type is set before LineNyuryoku runs. Columns 5 to 8 are assigned after it,
                ' so these values replace anything it wrote there.
                LineCount = LineCount + 1 'データの数
                ' Type 1 is the guide-line type, the same type the move branches include when
                ' 補助線表示 is checked.
                CadData(LineCount, 0) = 1
                LineNyuryoku()
                CadData(LineCount, 5) = 0
                CadData(LineCount, 6) = 1 '方向
                CadData(LineCount, 7) = 6 '端点間
                ' Column 8 takes the current floor, so later edits match this line only on the
                ' same floor.
                CadData(LineCount, 8) = Kaisu
                ToolStripStatusLabel1.Text = "　始点を左クリック"
                HozonCHK = True
                ToolStrip戻る.Enabled = True
                戻るToolStripMenuItem.Enabled = True
                drawFlag = False

                ' Clearing the offsets makes the next typed segment start from empty fields. The
                ' move branches keep them.
                Text属性移動Ｘ.Text = ""
                Text属性移動Ｙ.Text = ""

            ElseIf WorkSentakuSyile = 1 And (WorkStyle > 7 And WorkStyle < 18 Or WorkStyle = 34 Or WorkStyle > 39 And WorkStyle < 60) Then
                ' VB's And binds tighter than Or, so the WorkStyle test reads 8 to 17, 34, or 40
                ' to 59. WorkStyle 18 or 35, for instance, falls through to the final Else.
                If ptEnd.X <> -500000 Then '実際のＣａｄデータを書き出し
                    DrawRubberLine(ptStart, ptEnd)
                End If
                PX3 = PX1 + WX 'マウスアップのＸの座標
                PY3 = PY1 + WY
                ' The same 1000-record cap is checked before 壁線書込 is called, so 壁線書込 is not
                ' reached when LineCount is already 1000.
                If LineCount = 1000 Then
                    MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Panel属性移動.Visible = False
                    drawFlag = False
                    GamenSaihyoji()
                    Exit Sub
                End If
                ' On True the offset fields are cleared next. On False they keep the typed values.
                If Not 壁線書込() Then GoTo 1120

                ' The offsets are cleared only after a record is written. The error paths jump
                ' past this line.
                Text属性移動Ｘ.Text = ""
                Text属性移動Ｙ.Text = ""
1120:

                ' This point is reached both after a wall is written and after a ratio error. In
                ' both cases KabeSeiri and the redraw below run.
                ToolStripStatusLabel1.Text = "　始点を左クリック"

                ' When the flag is set, adding a wall clears it and unchecks and disables the 金物
                ' display and list menus.
                If SetugoKekkaKeisanCHK Then
                    SetugoKekkaKeisanCHK = False
                    KanaHyojiCHK = 3
                    金物平面表示ToolStripMenuItem.Checked = False
                    金物Ｎ値平面表示ToolStripMenuItem.Checked = False
                    金物い平面表示無ToolStripMenuItem.Checked = False
                    金物平面表示ToolStripMenuItem.Enabled = False
                    金物Ｎ値平面表示ToolStripMenuItem.Enabled = False
                    金物い平面表示無ToolStripMenuItem.Enabled = False
                    金物数量一覧ToolStripMenuItem.Enabled = False
                End If
                ' KabeSeiri runs on both the True and the False path of 壁線書込, after the 金物 menus
                ' are reset.
                KabeSeiri() '壁属性の関連付け

                ' This branch redraws here and again at the end of the method, so a wall entry
                ' makes two GamenSaihyoji calls.
                GamenSaihyoji()
                ToolStrip戻る.Enabled = True
                戻るToolStripMenuItem.Enabled = True
                ToolStrip1.Enabled = True
                HozonCHK = True
                drawFlag = False
            ElseIf WorkStyle = 6 Then
                ' In WorkStyle 6 only whole groups move, and only when SentakuZumiChk is set. X1
                ' and Y1 are not used. Selection modes other than 0, 6 and 10 change no data here.
                If WorkSentakuSyile = 0 Then '床の座標データ変更
                    If SentakuZumiChk Then
                        ' Each type is matched against its own selected group counter: type 2 uses
                        ' SentakuKaku4Count, type 5 uses SentakuKaku3Count and type 500 uses
                        ' SentakuTakakuYukaCount.
                        For TateYoko = 1 To LineCount
                            ' The whole shape is moved. Both ends of every record in the group are
                            ' shifted, and column 9 must equal the selected group number for the
                            ' record's type.
                            If CadData(TateYoko, 8) = Kaisu And CadData(TateYoko, 0) = 2 And CadData(TateYoko, 9) = SentakuKaku4Count Then
                                ' Example: WX = 50 and WY = -20 turn a side from 0,0-100,0 into
                                ' 50,-20-150,-20, so the shape keeps its size and only its
                                ' position changes.
                                CadData(TateYoko, 1) = CadData(TateYoko, 1) + WX
                                CadData(TateYoko, 2) = CadData(TateYoko, 2) + WY
                                CadData(TateYoko, 3) = CadData(TateYoko, 3) + WX
                                CadData(TateYoko, 4) = CadData(TateYoko, 4) + WY
                            ElseIf CadData(TateYoko, 8) = Kaisu And CadData(TateYoko, 0) = 5 And CadData(TateYoko, 9) = SentakuKaku3Count Then
                                CadData(TateYoko, 1) = CadData(TateYoko, 1) + WX
                                CadData(TateYoko, 2) = CadData(TateYoko, 2) + WY
                                CadData(TateYoko, 3) = CadData(TateYoko, 3) + WX
                                CadData(TateYoko, 4) = CadData(TateYoko, 4) + WY
                            ElseIf CadData(TateYoko, 8) = Kaisu And CadData(TateYoko, 0) = 500 And CadData(TateYoko, 9) = SentakuTakakuYukaCount Then
                                CadData(TateYoko, 1) = CadData(TateYoko, 1) + WX
                                CadData(TateYoko, 2) = CadData(TateYoko, 2) + WY
                                CadData(TateYoko, 3) = CadData(TateYoko, 3) + WX
                                CadData(TateYoko, 4) = CadData(TateYoko, 4) + WY
                                ' For type 500 the point in columns 12 and 13 is shifted by the
                                ' same offset instead of being recalculated.
                                CadData(TateYoko, 12) = CadData(TateYoko, 12) + WX
                                CadData(TateYoko, 13) = CadData(TateYoko, 13) + WY
                            End If
                        Next TateYoko
                    End If
                ElseIf WorkSentakuSyile = 6 Then '屋根の座標データ変更
                    If SentakuZumiChk Then
                        For TateYoko = 1 To LineCount
                            ' Roof mode moves only type 10 records whose column 9 matches
                            ' SentakuKaku4Count.
                            If CadData(TateYoko, 8) = Kaisu And CadData(TateYoko, 0) = 10 And CadData(TateYoko, 9) = SentakuKaku4Count Then
                                CadData(TateYoko, 1) = CadData(TateYoko, 1) + WX
                                CadData(TateYoko, 2) = CadData(TateYoko, 2) + WY
                                CadData(TateYoko, 3) = CadData(TateYoko, 3) + WX
                                CadData(TateYoko, 4) = CadData(TateYoko, 4) + WY
                            End If
                        Next TateYoko
                    End If
                ElseIf WorkSentakuSyile = 10 Then '天井の座標データ変更
                    If SentakuZumiChk Then
                        For TateYoko = 1 To LineCount
                            ' Ceiling mode moves type 21 records by SentakuKaku4Count and type 51
                            ' records by SentakuKaku3Count.
                            If CadData(TateYoko, 8) = Kaisu And CadData(TateYoko, 0) = 21 And CadData(TateYoko, 9) = SentakuKaku4Count Then
                                CadData(TateYoko, 1) = CadData(TateYoko, 1) + WX
                                CadData(TateYoko, 2) = CadData(TateYoko, 2) + WY
                                CadData(TateYoko, 3) = CadData(TateYoko, 3) + WX
                                CadData(TateYoko, 4) = CadData(TateYoko, 4) + WY
                            ElseIf CadData(TateYoko, 8) = Kaisu And CadData(TateYoko, 0) = 51 And CadData(TateYoko, 9) = SentakuKaku3Count Then
                                CadData(TateYoko, 1) = CadData(TateYoko, 1) + WX
                                CadData(TateYoko, 2) = CadData(TateYoko, 2) + WY
                                CadData(TateYoko, 3) = CadData(TateYoko, 3) + WX
                                CadData(TateYoko, 4) = CadData(TateYoko, 4) + WY
                            End If
                        Next TateYoko
                    End If
                End If
                戻るToolStripMenuItem.Enabled = True
                ToolStrip戻る.Enabled = True
                ' This branch enables undo and sets HozonCHK even when nothing matched.
                ' ToolStrip1, drawFlag and IdoHukusyaChk are left as they were.
                HozonCHK = True
            Else  '複写、履歴再書出の時　または　ユ－ザ－幅の時 床又は基礎の場合ユーザーの引寄せ、ユーザー幅の線分をデータの最後に複写
                ' The original-plus-copy append happens only for WorkStyle 5 when ReHukusyaChk is
                ' off. Every other case appends the shifted rows only.
                If WorkStyle = 5 Then
                    ' On a first copy the untouched ItijiData rows are appended before the shifted
                    ' ones. With LineCount = 10 and three rows, rows 11 to 13 hold the original
                    ' and rows 14 to 16 the copy, ending at LineCount = 16.
                    If Not ReHukusyaChk Then
                        ' ItijiData rows run from 1 to ItijiDataCount, and each is written to
                        ' LineCount + Tate, just after the current last record.
                        For Tate = 1 To ItijiDataCount
                            For Yoko = 0 To 15
                                ' Columns 0 to 15 are copied before any shift, so the original
                                ' rows keep the coordinates and the column 9 group number they
                                ' held in ItijiData.
                                CadData(LineCount + Tate, Yoko) = ItijiData(Tate, Yoko)
                            Next Yoko
                        Next Tate
                        LineCount = LineCount + ItijiDataCount
                    End If
                End If

                ' ItijiData itself is shifted in place, so each repeat copy starts from the last
                ' one. With WX = 100, copies land at +100, +200 and so on. Columns 0 to 15 are
                ' copied.
                For Tate = 1 To ItijiDataCount
                    '実データの座標をシフト

                    ItijiData(Tate, 1) = ItijiData(Tate, 1) + WX
                    ' Any combination not matched by the branches above reaches this loop,
                    ' including WorkStyle 110 with a selection mode those branches do not handle.
                    ' In each such case every ItijiData row is shifted and appended.
                    ItijiData(Tate, 3) = ItijiData(Tate, 3) + WX
                    ItijiData(Tate, 2) = ItijiData(Tate, 2) + WY
                    ItijiData(Tate, 4) = ItijiData(Tate, 4) + WY
                    ' In a copied floor, roof or ceiling, column 9 is set to Kaku4Count for types
                    ' 2, 10 and 21 and to Kaku3Count for type 5. Types 51 and 500 keep the column
                    ' 9 they were copied with.
                    If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 10 Then
                        ' This runs for WorkStyle 5 whether or not ReHukusyaChk is set, so repeat
                        ' copies also get the current Kaku4Count and Kaku3Count.
                        If WorkStyle = 5 Then
                            If ItijiData(Tate, 0) = 2 Or ItijiData(Tate, 0) = 10 Or ItijiData(Tate, 0) = 21 Then
                                ItijiData(Tate, 9) = Kaku4Count
                            ElseIf ItijiData(Tate, 0) = 5 Then
                                ItijiData(Tate, 9) = Kaku3Count
                            End If
                        End If
                    End If
                    ' The shifted rows are placed after LineCount as it stands here, so when the
                    ' originals were appended first, the copies follow them.
                    For Yoko = 0 To 15
                        CadData(LineCount + Tate, Yoko) = ItijiData(Tate, Yoko)
                    Next Yoko
                Next Tate
                ' LineCount is raised once per append. When both appends run, the total grows by
                ' twice ItijiDataCount.
                LineCount = LineCount + ItijiDataCount

                戻るToolStripMenuItem.Enabled = True
                ToolStrip戻る.Enabled = True
                ToolStrip1.Enabled = True
                HozonCHK = True
                drawFlag = False
                IdoHukusyaChk = False

                ' The status prompt follows the selection mode: floor, roof and ceiling modes ask
                ' for a floor, and all others ask for a line.
                If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 10 Then
                    ToolStripStatusLabel1.Text = "床を指定"
                Else
                    ToolStripStatusLabel1.Text = "線分を指定"
                End If

                ' KabeJuhukuChk is on only for the DataSeiri call that follows a wall copy, and it
                ' is turned off straight after.
                If WorkSentakuSyile = 1 Then
                    KabeJuhukuChk = True '壁重複チェック
                    DataSeiri()
                    KabeJuhukuChk = False
                End If
            End If
        End If
        ' The flag is cleared on every path that reaches the end, but the 金物 menus are changed
        ' only in the wall branch above.
        SetugoKekkaKeisanCHK = False
        ' Every path that reaches this point redraws and hides Panel属性移動. The capacity exits do
        ' both themselves, and the return for four zero fields skips them.
        GamenSaihyoji()
        Panel属性移動.Visible = False
    End Sub
End Class
