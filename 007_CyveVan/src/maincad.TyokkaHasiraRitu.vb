' Computes, for up to two levels, what share of the distinct wall-line points on one level have a
' matching point on the level below, and stores that share, truncated to two decimals, in
' TyokaHasiraRitu(1) and TyokaHasiraRitu(2). Rows of CadData are picked by the level value in
' column 8 and the type code in column 0. ListBox1 serves as scratch storage: collected points are
' kept there as "x+50000:y+50000" text and parsed back on every comparison. Two points count as
' the same when both coordinates differ by at most SakuzuGosa.
Option Strict Off
Option Explicit On

Partial Public Class maincad
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Results go only into TyokaHasiraRitu. ListBox1 is left holding the last pass's point list,
    ''' so any other use of ListBox1 is wiped by this call.
    ''' </summary>
    Private Sub TyokkaHasiraRitu()
        Dim ii, kk As Integer
        Dim chkGosa1 As Object
        Dim ListX1 As Single
        Dim ListY1 As Single
        Dim CandData As String

        ListX1 = 0
        ListY1 = 0
        CandData = ""

        '２階着目
        For ii = 0 To 2
            ' Reset first so every early exit below leaves zeros. Index 0 is only ever cleared
            ' here, and index 2 stays 0 when Kaidate is 1.
            TyokaHasiraRitu(ii) = 0
        Next


        ' With no level count, no lines, or the checkbox ticked, all three ratios stay 0.
        If Kaidate = 0 Then Exit Sub
        If LineCount = 0 Then Exit Sub
        If Check枠組壁工法.Checked = True Then Exit Sub

        '作業寸法ガウス+５万

        'リストクリア
        ListBox1.Items.Clear()

        '１階すじかい
        '１階用壁線分配列：　CadData( , )
        'DesCAD 入力方式：１片の長さ(mm) (芯々)
        'DesCAD 入力モード：１・２階重ね表示　
        'すじかい：(Z):4, 4(2N), 4(Z), 6 / 柱:4, 41:柱2N, 41:柱Z


        For ii = 1 To LineCount
            If CadData(ii, 8) = 2 And (CadData(ii, 0) = 4 Or CadData(ii, 0) = 41 Or CadData(ii, 0) = 6) Then
                If ListBox1.Items.Count = 0 Then
                    ' The first point goes in without a duplicate test. The 50000 offset added
                    ' here is subtracted again on every read, so the stored text round-trips to
                    ' the original coordinate.
                    CandData = Val(CadData(ii, 1)) + 50000 & ":" & Val(CadData(ii, 2)) + 50000
                    ListBox1.Items.Add(CandData)
                Else

                    ' Linear scan of the points kept so far. Val reads the text before ":" as X
                    ' and the text after it as Y.
                    For kk = 0 To ListBox1.Items.Count - 1
                        CandData = ListBox1.Items.Item(kk).ToString
                        ListX1 = Val(Strings.Left(CandData, InStr(CandData, ":") - 1)) - 50000
                        ListY1 = Val(Mid(CandData, InStr(CandData, ":") + 1)) - 50000
                        ' Inclusive square tolerance test on both axes. For example, with
                        ' SakuzuGosa 5, a start point at (1003, 2000) merges with a kept point at
                        ' (1000, 2002).
                        If ListX1 >= CadData(ii, 1) - SakuzuGosa And ListX1 <= CadData(ii, 1) + SakuzuGosa _
                        And ListY1 >= CadData(ii, 2) - SakuzuGosa And ListY1 <= CadData(ii, 2) + SakuzuGosa Then
                            GoTo SkipCand1
                        End If
                    Next kk

                    CandData = Val(CadData(ii, 1)) + 50000 & ":" & Val(CadData(ii, 2)) + 50000
                    ListBox1.Items.Add(CandData)
                End If
' A duplicate start point jumps here, so the end point is still considered. Type 6 rows contribute
' only their start point (columns 1 and 2).
SkipCand1:
                ' Types 4 and 41 also contribute their end point (columns 3 and 4), deduplicated
                ' the same way. A duplicate jumps straight to the next row.
                If CadData(ii, 0) = 4 Or CadData(ii, 0) = 41 Then
                    If ListBox1.Items.Count = 0 Then
                        CandData = Val(CadData(ii, 3)) + 50000 & ":" & Val(CadData(ii, 4)) + 50000
                        ListBox1.Items.Add(CandData)
                    Else

                        For kk = 0 To ListBox1.Items.Count - 1
                            CandData = ListBox1.Items.Item(kk).ToString
                            ListX1 = Val(Strings.Left(CandData, InStr(CandData, ":") - 1)) - 50000
                            ListY1 = Val(Mid(CandData, InStr(CandData, ":") + 1)) - 50000
                            If ListX1 >= CadData(ii, 3) - SakuzuGosa And ListX1 <= CadData(ii, 3) + SakuzuGosa _
                            And ListY1 >= CadData(ii, 4) - SakuzuGosa And ListY1 <= CadData(ii, 4) + SakuzuGosa Then
                                GoTo SkipCand2
                            End If
                        Next kk

                        CandData = Val(CadData(ii, 3)) + 50000 & ":" & Val(CadData(ii, 4)) + 50000
                        ListBox1.Items.Add(CandData)
                    End If
                End If
            End If

SkipCand2:
        Next ii

        ' chkGosa1 counts how many collected points find at least one match among level-1 rows.
        chkGosa1 = 0

        For kk = 0 To ListBox1.Items.Count - 1

            CandData = ListBox1.Items.Item(kk).ToString
            ListX1 = Val(Strings.Left(CandData, InStr(CandData, ":") - 1)) - 50000
            ListY1 = Val(Mid(CandData, InStr(CandData, ":") + 1)) - 50000
            ' Each point is tested against the start point of type 4, 41 and 6 rows and the end
            ' point of type 4 and 41 rows.
            For ii = 1 To LineCount
                If CadData(ii, 8) = 1 And (CadData(ii, 0) = 4 Or CadData(ii, 0) = 41 Or CadData(ii, 0) = 6) Then
                    If ListX1 >= CadData(ii, 1) - SakuzuGosa And ListX1 <= CadData(ii, 1) + SakuzuGosa _
                        And ListY1 >= CadData(ii, 2) - SakuzuGosa And ListY1 <= CadData(ii, 2) + SakuzuGosa Then
                        chkGosa1 = chkGosa1 + 1
                        ' Leaving the row loop on the first hit means each point is counted at
                        ' most once, so chkGosa1 never exceeds the list count and the ratio stays
                        ' between 0 and 1.
                        Exit For
                    End If
                End If

                If CadData(ii, 8) = 1 And (CadData(ii, 0) = 4 Or CadData(ii, 0) = 41) Then
                    If ListX1 >= CadData(ii, 3) - SakuzuGosa And ListX1 <= CadData(ii, 3) + SakuzuGosa _
                        And ListY1 >= CadData(ii, 4) - SakuzuGosa And ListY1 <= CadData(ii, 4) + SakuzuGosa Then
                        chkGosa1 = chkGosa1 + 1
                        Exit For
                    End If
                End If

            Next ii
        Next kk

        ' An empty point list leaves chkGosa1 at 0, so this branch also avoids dividing by a zero
        ' count.
        If chkGosa1 = 0 Then
            TyokaHasiraRitu(1) = 0
        Else
            ' Fix truncates rather than rounds. Three matches out of 4 gives Fix(75)/100 = 0.75,
            ' while 2 out of 3 gives Fix(66.67)/100 = 0.66.
            TyokaHasiraRitu(1) = Fix(chkGosa1 / ListBox1.Items.Count * 100) / 100
        End If

        ' With only one level counted, TyokaHasiraRitu(2) keeps its reset value of 0.
        If Kaidate = 1 Then Exit Sub

        '2階すじかい
        '2階用壁線分配列：　CadData( , )
        'DesCAD 入力方式：１片の長さ(mm) (芯々)
        'DesCAD 入力モード：１・２階重ね表示　
        'すじかい：(Z):4, 4(2N), 4(Z), 6 / 柱:4, 41:柱2N, 41:柱Z

        'リストクリア
        ListBox1.Items.Clear()

        ' Second pass: the same collection steps, now taking level-3 rows into the freshly cleared
        ' list.
        For ii = 1 To LineCount
            If CadData(ii, 8) = 3 And (CadData(ii, 0) = 4 Or CadData(ii, 0) = 41 Or CadData(ii, 0) = 6) Then
                If ListBox1.Items.Count = 0 Then
                    CandData = Val(CadData(ii, 1)) + 50000 & ":" & Val(CadData(ii, 2)) + 50000
                    ListBox1.Items.Add(CandData)
                Else

                    For kk = 0 To ListBox1.Items.Count - 1
                        CandData = ListBox1.Items.Item(kk).ToString
                        ListX1 = Val(Strings.Left(CandData, InStr(CandData, ":") - 1)) - 50000
                        ListY1 = Val(Mid(CandData, InStr(CandData, ":") + 1)) - 50000
                        If ListX1 >= CadData(ii, 1) - SakuzuGosa And ListX1 <= CadData(ii, 1) + SakuzuGosa _
                                                    And ListY1 >= CadData(ii, 2) - SakuzuGosa And ListY1 <= CadData(ii, 2) + SakuzuGosa Then
                            GoTo SkipCand3
                        End If
                    Next kk

                    CandData = Val(CadData(ii, 1)) + 50000 & ":" & Val(CadData(ii, 2)) + 50000
                    ListBox1.Items.Add(CandData)
                End If
SkipCand3:
                If CadData(ii, 0) = 4 Or CadData(ii, 0) = 41 Then
                    If ListBox1.Items.Count = 0 Then
                        CandData = Val(CadData(ii, 3)) + 50000 & ":" & Val(CadData(ii, 4)) + 50000
                        ListBox1.Items.Add(CandData)
                    Else

                        For kk = 0 To ListBox1.Items.Count - 1
                            CandData = ListBox1.Items.Item(kk).ToString
                            ListX1 = Val(Strings.Left(CandData, InStr(CandData, ":") - 1)) - 50000
                            ListY1 = Val(Mid(CandData, InStr(CandData, ":") + 1)) - 50000
                            If ListX1 >= CadData(ii, 3) - SakuzuGosa And ListX1 <= CadData(ii, 3) + SakuzuGosa _
                                                            And ListY1 >= CadData(ii, 4) - SakuzuGosa And ListY1 <= CadData(ii, 4) + SakuzuGosa Then
                                GoTo SkipCand4
                            End If
                        Next kk

                        CandData = Val(CadData(ii, 3)) + 50000 & ":" & Val(CadData(ii, 4)) + 50000
                        ListBox1.Items.Add(CandData)
                    End If
                End If
            End If
SkipCand4:
        Next ii

        '２階に配置された1階柱のチェック
        chkGosa1 = 0

        ' The level-3 points are matched against level-2 rows, using the same once-per-point rule
        ' as the first pass.
        For kk = 0 To ListBox1.Items.Count - 1
            CandData = ListBox1.Items.Item(kk).ToString
            ListX1 = Val(Strings.Left(CandData, InStr(CandData, ":") - 1)) - 50000
            ListY1 = Val(Mid(CandData, InStr(CandData, ":") + 1)) - 50000
            For ii = 1 To LineCount
                If CadData(ii, 8) = 2 And (CadData(ii, 0) = 4 Or CadData(ii, 0) = 41 Or CadData(ii, 0) = 6) Then
                    If ListX1 >= CadData(ii, 1) - SakuzuGosa And ListX1 <= CadData(ii, 1) + SakuzuGosa _
                    And ListY1 >= CadData(ii, 2) - SakuzuGosa And ListY1 <= CadData(ii, 2) + SakuzuGosa Then
                        chkGosa1 = chkGosa1 + 1
                        Exit For
                    End If
                End If

                If CadData(ii, 8) = 2 And (CadData(ii, 0) = 4 Or CadData(ii, 0) = 41) Then
                    If ListX1 >= CadData(ii, 3) - SakuzuGosa And ListX1 <= CadData(ii, 3) + SakuzuGosa _
                    And ListY1 >= CadData(ii, 4) - SakuzuGosa And ListY1 <= CadData(ii, 4) + SakuzuGosa Then
                        chkGosa1 = chkGosa1 + 1
                        Exit For
                    End If
                End If
            Next ii
        Next kk

        If chkGosa1 = 0 Then
            TyokaHasiraRitu(2) = 0
        Else
            ' Same truncated ratio as TyokaHasiraRitu(1). The count here is the level-3 point
            ' list, so the two ratios can have different denominators.
            TyokaHasiraRitu(2) = Fix(chkGosa1 / ListBox1.Items.Count * 100) / 100
        End If
    End Sub
End Class
