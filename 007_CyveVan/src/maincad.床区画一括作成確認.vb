' Rebuilds every floor section in CadData as rows of code 14: it first blanks all existing code-14
' rows, then runs four passes (floor 1 X, floor 2 X, floor 1 Y, floor 2 Y). Each pass gathers line
' positions from SinData into ListBox1, takes each neighbouring pair as a band, and scans CadData
' for wall rows of that floor that run across the band. If any are found, it appends a closed
' four-edge rectangle spanning them. The floor-2 passes run only when Kaidate is not 0, and a pass
' with fewer than two lines shows a message and moves on to the next pass.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '床区画一括作成
    Private Sub 床区画一括作成確認()

        Dim x As Single
        Dim y As Single
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim b As Integer
        Dim MojiX1 As String
        ' In the X passes wy1/wy2 are the band's Y limits and wx1/wx2 the X extent found; the Y
        ' passes reuse the same four variables with the axes swapped.
        Dim wy1 As Single
        Dim wx1 As Single
        Dim wy2 As Single
        Dim wx2 As Single
        Dim i1 As Integer
        Dim FuseagariCount As Integer
        ' Holds the section area, which is computed once per rectangle and copied into all four of
        ' its edge rows.
        Dim h As Object

        FuseagariCount = 0
        i1 = 0
        k = 0
        b = 0
        MojiX1 = ""
        wx1 = 0
        wy1 = 0
        x = 0
        y = 0

        'データ整理
        For i = 0 To LineCount
            ' Every column of an old section row is set to 0, including column 0, so no later test
            ' for code 14 or any other code matches it.
            If CadData(i, 0) = 14 Then
                For j = 0 To 15
                    CadData(i, j) = 0
                Next
            End If
        Next

        HozonCHK = True
        Call DataSeiri()

        ListBox1.Items.Clear()
        ' The floor-1 X pass takes SinData rows with type 2 that have column 10 set; the floor-2
        ' pass uses column 11 instead.
        For i1 = 1 To SinCount
            If SinData(i1, 0) = 2 AndAlso SinData(i1, 10) = 1 Then
                ' The coordinate is stored as text with 50000 added, and the offset is removed
                ' again when read back. For example, -910 is stored as "49090" and read back as
                ' -910.
                MojiX1 = CStr(Val(SinData(i1, 2)) + 50000)
                ListBox1.Items.Add(MojiX1)
            End If
        Next

        ' After this message the method jumps to the floor-2 X pass, so the later passes still
        ' run.
        If ListBox1.Items.Count < 2 Then
            MessageBox.Show("耐力壁線が、１本以下なので、" & vbCr & "１階Ｘ方向床区画が、作成できません。" & vbCr & vbCr & "終了します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            GoTo Line20
        End If

        FuseagariCount = 0
        ' Bands pair each item with the next in list order. For example, three lines give the
        ' bands 0–1 and 1–2, and so at most two rectangles.
        For i1 = 0 To ListBox1.Items.Count - 2
            wy1 = Val(ListBox1.Items.Item(i1).ToString) - 50000
            wy2 = Val(ListBox1.Items.Item(i1 + 1).ToString) - 50000
            ' These start the other way round, so the first matching line sets both the minimum
            ' and the maximum. If no line passes the test, the sentinels stay and no section is
            ' written. Coordinates are expected to lie inside ±50000.
            wx1 = 50000
            wx2 = -50000
            ' LineCount grows while this outer loop runs, so rows appended for earlier bands are
            ' scanned too, but they fail the type test below because they carry code 14.
            For b = 1 To LineCount
                MojiX1 = ""
                ' The name is read only for type-2 rows on this floor whose start and end X are
                ' equal, so a type-13 row leaves MojiX1 empty and is never excluded by the "Bal"
                ' test.
                If CadData(b, 0) = 2 And CadData(b, 8) = 1 And CadData(b, 1) = CadData(b, 3) Then
                    MojiX1 = CadData(b, 5)
                End If
                ' A candidate is a vertical row (equal X at both ends) on floor 1 that is either
                ' type 13 or type 2 not named "Bal".
                If (CadData(b, 0) = 13 Or (CadData(b, 0) = 2 And Not MojiX1 = "Bal")) And CadData(b, 8) = 1 And CadData(b, 1) = CadData(b, 3) Then
                    '同一座標上にあるか否かの判定
                    If Val(CadData(b, 2)) < Val(CadData(b, 4)) Then
                        ' The four accepted cases, each widened by SakuzuGosa, are: the line lies
                        ' inside the band, it starts inside it, it ends inside it, or it extends
                        ' past both band edges. Any other line falls to Else and is skipped.
                        If wy1 - SakuzuGosa <= Val(CadData(b, 2)) And wy2 + SakuzuGosa >= Val(CadData(b, 4)) Then
                        ElseIf wy1 - SakuzuGosa <= Val(CadData(b, 2)) And wy2 - SakuzuGosa > Val(CadData(b, 2)) Then 'この部分で床区画を飛ばしてしまうと判定
                        ElseIf wy1 + SakuzuGosa < Val(CadData(b, 4)) And wy2 + SakuzuGosa >= Val(CadData(b, 4)) Then
                        ElseIf wy1 - SakuzuGosa > Val(CadData(b, 2)) And wy2 + SakuzuGosa < Val(CadData(b, 4)) Then
                        Else
                            '同一座標上にない時
                            GoTo Line101
                        End If
                    Else
                        ' This branch handles a line stored top-down (or of zero length), so the
                        ' same four tests run with its end points swapped.
                        If wy1 - SakuzuGosa <= Val(CadData(b, 4)) And wy2 + SakuzuGosa >= Val(CadData(b, 2)) Then
                        ElseIf wy1 - SakuzuGosa <= Val(CadData(b, 4)) And wy2 - SakuzuGosa > Val(CadData(b, 4)) Then
                        ElseIf wy1 + SakuzuGosa < Val(CadData(b, 2)) And wy2 + SakuzuGosa >= Val(CadData(b, 2)) Then
                        ElseIf wy1 - SakuzuGosa > Val(CadData(b, 4)) And wy2 + SakuzuGosa < Val(CadData(b, 2)) Then
                        Else
                            '同一座標上にない時
                            GoTo Line101
                        End If
                    End If
                    '同一座標上の時
                    If wx1 > Val(CadData(b, 1)) Then
                        ' Only the X of an accepted vertical line counts, so the rectangle spans
                        ' from the leftmost to the rightmost wall crossing the band.
                        wx1 = Val(CadData(b, 1))
                    End If
                    If wx2 < Val(CadData(b, 1)) Then
                        wx2 = Val(CadData(b, 1))
                    End If
Line101:
                End If
            Next
            ' The sentinels are still crossed only when no line was accepted, so that band
            ' produces no rectangle and uses no section number.
            If wx1 > wx2 Then Continue For
            ' The vertices run (wx1,wy2), (wx1,wy1), (wx2,wy1), (wx2,wy2), and the fifth repeats
            ' the first so that edge j always runs from vertex j to vertex j+1.
            TakakuX(1) = wx1
            TakakuY(1) = wy2
            TakakuX(2) = wx1
            TakakuY(2) = wy1
            TakakuX(3) = wx2
            TakakuY(3) = wy1
            TakakuX(4) = wx2
            TakakuY(4) = wy2
            TakakuX(5) = wx1
            TakakuY(5) = wy2
            h = 0
            ' The area is the band height times the found width, divided by 1,000,000. For
            ' example, 3640 × 7280 = 26,499,200 gives 26.4992.
            h = (wy2 - wy1) * (wx2 - wx1) / 1000000
            ' Abs makes the value positive whichever band end is larger, and Fix of the value
            ' times 100 truncates to two decimals. For example, 26.4992 becomes 2649.92, then
            ' 2649, then 26.49.
            h = Fix(System.Math.Abs(h) * 100) / 100
            ' YukaKukakuCount is never reset here, so section numbers rise by one per rectangle
            ' across all four passes, starting after its current value.
            YukaKukakuCount = YukaKukakuCount + 1
            ' FuseagariCount drives the "X"/"Y" names. It is reset before the floor-1 X and
            ' floor-1 Y passes only, so floor-2 names continue from the floor-1 count of the same
            ' direction.
            FuseagariCount = FuseagariCount + 1
            For j = 1 To 4
                ' Each rectangle appends exactly four edge rows at the end of CadData, all sharing
                ' the same name, section number and area.
                LineCount = LineCount + 1
                CadData(LineCount, 0) = 14 '描画属性
                ' Fix of the value times 10 truncates coordinates toward zero to one decimal. For
                ' example, -12.37 becomes -12.3 and 12.37 becomes 12.3.
                CadData(LineCount, 1) = Fix(TakakuX(j) * 10) / 10 '始点Ｘ座標
                CadData(LineCount, 2) = Fix(TakakuY(j) * 10) / 10 '始点Ｙ座標
                CadData(LineCount, 3) = Fix(TakakuX(j + 1) * 10) / 10 '終点Ｘ座標
                CadData(LineCount, 4) = Fix(TakakuY(j + 1) * 10) / 10 '終点Ｙ座標
                CadData(LineCount, 5) = "X" & CStr(FuseagariCount) '名称
                CadData(LineCount, 6) = 1 '属性
                CadData(LineCount, 7) = 44 '属性
                CadData(LineCount, 8) = 1 '階
                CadData(LineCount, 9) = YukaKukakuCount '床区画番号
                ' Column 10 carries the rounded area computed above.
                CadData(LineCount, 10) = h
            Next
        Next


        '2階
Line20:
        ' When Kaidate is 0, both floor-2 X work and its message are skipped, and control
        ' continues at the floor-1 Y pass.
        If Kaidate = 0 Then
            GoTo Line100
        End If

        ListBox1.Items.Clear()
        For i1 = 1 To SinCount
            ' Floor-2 lines are those with SinData column 11 set, and floor-2 wall rows are those
            ' with CadData column 8 equal to 2.
            If SinData(i1, 0) = 2 AndAlso SinData(i1, 11) = 1 Then
                MojiX1 = CStr(Val(SinData(i1, 2)) + 50000)
                ListBox1.Items.Add(MojiX1)
            End If
        Next

        ' On failure, control jumps ahead to the floor-1 Y pass.
        If ListBox1.Items.Count < 2 Then
            MessageBox.Show("耐力壁線が、１本以下なので、" & vbCr & "２階Ｘ方向床区画が、作成できません。" & vbCr & vbCr & "終了します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            GoTo Line100
        End If

        ' FuseagariCount is not reset before this loop, so with three floor-1 X sections the first
        ' floor-2 section here is named "X4".
        For i1 = 0 To ListBox1.Items.Count - 2
            wy1 = Val(ListBox1.Items.Item(i1).ToString) - 50000
            wy2 = Val(ListBox1.Items.Item(i1 + 1).ToString) - 50000
            wx1 = 50000
            wx2 = -50000
            For b = 1 To LineCount
                MojiX1 = ""
                If CadData(b, 0) = 2 And CadData(b, 8) = 2 And CadData(b, 1) = CadData(b, 3) Then
                    MojiX1 = CadData(b, 5)
                End If
                ' This uses the same vertical-line and "Bal" filter as the floor-1 X pass, but
                ' tests floor 2.
                If (CadData(b, 0) = 13 Or (CadData(b, 0) = 2 And Not MojiX1 = "Bal")) And CadData(b, 8) = 2 And CadData(b, 1) = CadData(b, 3) Then
                    '同一座標上にあるか否かの判定
                    If Val(CadData(b, 2)) < Val(CadData(b, 4)) Then
                        If wy1 - SakuzuGosa <= Val(CadData(b, 2)) And wy2 + SakuzuGosa >= Val(CadData(b, 4)) Then
                        ElseIf wy1 - SakuzuGosa <= Val(CadData(b, 2)) And wy2 - SakuzuGosa > Val(CadData(b, 2)) Then 'この部分で床区画を飛ばしてしまうと判定
                        ElseIf wy1 + SakuzuGosa < Val(CadData(b, 4)) And wy2 + SakuzuGosa >= Val(CadData(b, 4)) Then
                        ElseIf wy1 - SakuzuGosa > Val(CadData(b, 2)) And wy2 + SakuzuGosa < Val(CadData(b, 4)) Then
                        Else
                            '同一座標上にない時
                            GoTo Line111
                        End If
                    Else
                        If wy1 - SakuzuGosa <= Val(CadData(b, 4)) And wy2 + SakuzuGosa >= Val(CadData(b, 2)) Then
                        ElseIf wy1 - SakuzuGosa <= Val(CadData(b, 4)) And wy2 - SakuzuGosa > Val(CadData(b, 4)) Then
                        ElseIf wy1 + SakuzuGosa < Val(CadData(b, 2)) And wy2 + SakuzuGosa >= Val(CadData(b, 2)) Then
                        ElseIf wy1 - SakuzuGosa > Val(CadData(b, 4)) And wy2 + SakuzuGosa < Val(CadData(b, 2)) Then
                        Else
                            '同一座標上にない時
                            GoTo Line111
                        End If
                    End If
                    '同一座標上の時
                    If wx1 > Val(CadData(b, 1)) Then
                        wx1 = Val(CadData(b, 1))
                    End If
                    If wx2 < Val(CadData(b, 1)) Then
                        wx2 = Val(CadData(b, 1))
                    End If
Line111:
                End If
            Next
            ' No accepted wall line means no rectangle for this band.
            If wx1 > wx2 Then Continue For
            TakakuX(1) = wx1
            TakakuY(1) = wy2
            TakakuX(2) = wx1
            TakakuY(2) = wy1
            TakakuX(3) = wx2
            TakakuY(3) = wy1
            TakakuX(4) = wx2
            TakakuY(4) = wy2
            TakakuX(5) = wx1
            TakakuY(5) = wy2

            h = 0
            h = (wy2 - wy1) * (wx2 - wx1) / 1000000
            h = Fix(System.Math.Abs(h) * 100) / 100
            YukaKukakuCount = YukaKukakuCount + 1
            FuseagariCount = FuseagariCount + 1
            For j = 1 To 4
                LineCount = LineCount + 1
                CadData(LineCount, 0) = 14 '描画属性
                CadData(LineCount, 1) = Fix(TakakuX(j) * 10) / 10 '始点Ｘ座標
                CadData(LineCount, 2) = Fix(TakakuY(j) * 10) / 10 '始点Ｙ座標
                CadData(LineCount, 3) = Fix(TakakuX(j + 1) * 10) / 10 '終点Ｘ座標
                CadData(LineCount, 4) = Fix(TakakuY(j + 1) * 10) / 10 '終点Ｙ座標
                CadData(LineCount, 5) = "X" & CStr(FuseagariCount) '名称
                CadData(LineCount, 6) = 1 '属性
                CadData(LineCount, 7) = 44 '属性
                ' Apart from this floor column, the rows written are laid out exactly as in the
                ' floor-1 X pass.
                CadData(LineCount, 8) = 2 '階
                CadData(LineCount, 9) = YukaKukakuCount '床区画番号
                CadData(LineCount, 10) = h
            Next
        Next
Line100:

        '１階Ｙ方向
Line10:
        ListBox1.Items.Clear()
        For i1 = 1 To SinCount
            ' The Y passes take SinData rows of type 1 and read the position from column 1 instead
            ' of column 2.
            If SinData(i1, 0) = 1 AndAlso SinData(i1, 10) = 1 Then
                MojiX1 = CStr(Val(SinData(i1, 1)) + 50000)
                ListBox1.Items.Add(MojiX1)
            End If
        Next

        ' On failure, control jumps to the floor-2 Y pass.
        If ListBox1.Items.Count < 2 Then
            MessageBox.Show("耐力壁線が、１本以下なので、" & vbCr & "１階Ｙ方向床区画が、作成できません。" & vbCr & vbCr & "終了します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            GoTo Line1000
        End If

        FuseagariCount = 0
        For i1 = 0 To ListBox1.Items.Count - 2
            wy1 = Val(ListBox1.Items.Item(i1).ToString) - 50000
            wy2 = Val(ListBox1.Items.Item(i1 + 1).ToString) - 50000
            wx1 = 50000
            wx2 = -50000
            ' In the Y passes the band is measured along X, so wy1/wy2 here hold X positions.
            For b = 1 To LineCount
                MojiX1 = ""
                ' The row must be horizontal this time, with equal start and end Y in columns 2
                ' and 4.
                If CadData(b, 0) = 2 And CadData(b, 8) = 1 And CadData(b, 2) = CadData(b, 4) Then
                    MojiX1 = CadData(b, 5)
                End If
                If (CadData(b, 0) = 13 Or (CadData(b, 0) = 2 And Not MojiX1 = "Bal")) And CadData(b, 8) = 1 And CadData(b, 2) = CadData(b, 4) Then
                    '同一座標上にあるか否かの判定
                    If Val(CadData(b, 1)) < Val(CadData(b, 3)) Then
                        ' These are the same four overlap cases as in the X passes, tested on the
                        ' line's X ends (columns 1 and 3) against the band.
                        If wy1 - SakuzuGosa <= Val(CadData(b, 1)) And wy2 + SakuzuGosa >= Val(CadData(b, 3)) Then
                        ElseIf wy1 - SakuzuGosa <= Val(CadData(b, 1)) And wy2 - SakuzuGosa > Val(CadData(b, 1)) Then 'この部分で床区画を飛ばしてしまうと判定
                        ElseIf wy1 + SakuzuGosa < Val(CadData(b, 3)) And wy2 + SakuzuGosa >= Val(CadData(b, 3)) Then
                        ElseIf wy1 - SakuzuGosa > Val(CadData(b, 1)) And wy2 + SakuzuGosa < Val(CadData(b, 3)) Then
                        Else
                            '同一座標上にない時
                            GoTo Line102
                        End If
                    Else
                        If wy1 - SakuzuGosa <= Val(CadData(b, 3)) And wy2 + SakuzuGosa >= Val(CadData(b, 1)) Then
                        ElseIf wy1 - SakuzuGosa <= Val(CadData(b, 3)) And wy2 - SakuzuGosa > Val(CadData(b, 3)) Then
                        ElseIf wy1 + SakuzuGosa < Val(CadData(b, 1)) And wy2 + SakuzuGosa >= Val(CadData(b, 1)) Then
                        ElseIf wy1 - SakuzuGosa > Val(CadData(b, 3)) And wy2 + SakuzuGosa < Val(CadData(b, 1)) Then
                        Else
                            '同一座標上にない時
                            GoTo Line102
                        End If
                    End If
                    '同一座標上の時
                    If wx1 > Val(CadData(b, 2)) Then
                        wx1 = Val(CadData(b, 2))
                    End If
                    ' The extent is taken from the row's Y (column 2), so wx1/wx2 end as the
                    ' lowest and highest Y of the horizontal walls crossing the band.
                    If wx2 < Val(CadData(b, 2)) Then
                        wx2 = Val(CadData(b, 2))
                    End If
Line102:
                End If
            Next
            ' Bands with no accepted horizontal wall are skipped.
            If wx1 > wx2 Then Continue For
            ' The axes are swapped back when writing vertices. For example, band X 0–3640 with
            ' walls at Y 0 and 7280 gives (0,0), (3640,0), (3640,7280), (0,7280), then back to
            ' (0,0).
            TakakuX(1) = wy1
            TakakuY(1) = wx1
            TakakuX(2) = wy2
            TakakuY(2) = wx1
            TakakuX(3) = wy2
            TakakuY(3) = wx2
            TakakuX(4) = wy1
            TakakuY(4) = wx2
            TakakuX(5) = wy1
            TakakuY(5) = wx1

            h = 0
            ' The product is the same as in the X passes, because only the roles of the variables
            ' changed.
            h = (wy2 - wy1) * (wx2 - wx1) / 1000000
            h = Fix(System.Math.Abs(h) * 100) / 100
            YukaKukakuCount = YukaKukakuCount + 1
            FuseagariCount = FuseagariCount + 1
            For j = 1 To 4
                LineCount = LineCount + 1
                CadData(LineCount, 0) = 14 '描画属性
                CadData(LineCount, 1) = Fix(TakakuX(j) * 10) / 10 '始点Ｘ座標
                CadData(LineCount, 2) = Fix(TakakuY(j) * 10) / 10 '始点Ｙ座標
                CadData(LineCount, 3) = Fix(TakakuX(j + 1) * 10) / 10 '終点Ｘ座標
                CadData(LineCount, 4) = Fix(TakakuY(j + 1) * 10) / 10 '終点Ｙ座標
                ' Y-direction sections take names beginning with "Y" and attribute values 2 and
                ' 45, where the X passes use 1 and 44.
                CadData(LineCount, 5) = "Y" & CStr(FuseagariCount) '名称
                CadData(LineCount, 6) = 2 '属性
                CadData(LineCount, 7) = 45 '属性
                CadData(LineCount, 8) = 1 '階
                CadData(LineCount, 9) = YukaKukakuCount '床区画番号
                CadData(LineCount, 10) = h
            Next
        Next
Line1000:


        '2階Ｙ方向
        If Kaidate = 0 Then
            ' Without a second floor, the floor-2 Y pass is skipped and the method ends.
            GoTo Line1001
        End If
        ListBox1.Items.Clear()
        For i1 = 1 To SinCount
            ' Floor-2 Y lines are type-1 SinData rows that have column 11 set.
            If SinData(i1, 0) = 1 AndAlso SinData(i1, 11) = 1 Then
                MojiX1 = CStr(Val(SinData(i1, 1)) + 50000)
                ListBox1.Items.Add(MojiX1)
            End If
        Next

        If ListBox1.Items.Count < 2 Then
            MessageBox.Show("耐力壁線が、１本以下なので、" & vbCr & "２階Ｙ方向床区画が、作成できません。" & vbCr & vbCr & "終了します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            GoTo Line1001
        End If

        ' FuseagariCount continues from the floor-1 Y pass here, just as floor-2 X continues from
        ' floor-1 X.
        For i1 = 0 To ListBox1.Items.Count - 2
            wy1 = Val(ListBox1.Items.Item(i1).ToString) - 50000
            wy2 = Val(ListBox1.Items.Item(i1 + 1).ToString) - 50000
            wx1 = 50000
            wx2 = -50000
            For b = 1 To LineCount
                MojiX1 = ""
                ' The horizontal-wall filter here tests floor 2.
                If CadData(b, 0) = 2 And CadData(b, 8) = 2 And CadData(b, 2) = CadData(b, 4) Then
                    MojiX1 = CadData(b, 5)
                End If
                If (CadData(b, 0) = 13 Or (CadData(b, 0) = 2 And Not MojiX1 = "Bal")) And CadData(b, 8) = 2 And CadData(b, 2) = CadData(b, 4) Then
                    '同一座標上にあるか否かの判定
                    If Val(CadData(b, 1)) < Val(CadData(b, 3)) Then
                        If wy1 - SakuzuGosa <= Val(CadData(b, 1)) And wy2 + SakuzuGosa >= Val(CadData(b, 3)) Then
                        ElseIf wy1 - SakuzuGosa <= Val(CadData(b, 1)) And wy2 - SakuzuGosa > Val(CadData(b, 1)) Then 'この部分で床区画を飛ばしてしまうと判定
                        ElseIf wy1 + SakuzuGosa < Val(CadData(b, 3)) And wy2 + SakuzuGosa >= Val(CadData(b, 3)) Then
                        ElseIf wy1 - SakuzuGosa > Val(CadData(b, 1)) And wy2 + SakuzuGosa < Val(CadData(b, 3)) Then
                        Else
                            '同一座標上にない時
                            GoTo Line112
                        End If
                    Else
                        If wy1 - SakuzuGosa <= Val(CadData(b, 3)) And wy2 + SakuzuGosa >= Val(CadData(b, 1)) Then
                        ElseIf wy1 - SakuzuGosa <= Val(CadData(b, 3)) And wy2 - SakuzuGosa > Val(CadData(b, 3)) Then
                        ElseIf wy1 + SakuzuGosa < Val(CadData(b, 1)) And wy2 + SakuzuGosa >= Val(CadData(b, 1)) Then
                        ElseIf wy1 - SakuzuGosa > Val(CadData(b, 3)) And wy2 + SakuzuGosa < Val(CadData(b, 1)) Then
                        Else
                            '同一座標上にない時
                            GoTo Line112
                        End If
                    End If
                    '同一座標上の時
                    If wx1 > Val(CadData(b, 2)) Then
                        wx1 = Val(CadData(b, 2))
                    End If
                    If wx2 < Val(CadData(b, 2)) Then
                        wx2 = Val(CadData(b, 2))
                    End If
Line112:
                End If
            Next
            ' As in every pass, a band with no accepted wall adds no rows.
            If wx1 > wx2 Then Continue For
            TakakuX(1) = wy1
            TakakuY(1) = wx1
            TakakuX(2) = wy2
            TakakuY(2) = wx1
            TakakuX(3) = wy2
            TakakuY(3) = wx2
            TakakuX(4) = wy1
            TakakuY(4) = wx2
            TakakuX(5) = wy1
            TakakuY(5) = wx1

            h = 0
            h = (wy2 - wy1) * (wx2 - wx1) / 1000000
            h = Fix(System.Math.Abs(h) * 100) / 100
            YukaKukakuCount = YukaKukakuCount + 1
            ' Both counters advance only when a rectangle is actually written.
            FuseagariCount = FuseagariCount + 1
            For j = 1 To 4
                LineCount = LineCount + 1
                CadData(LineCount, 0) = 14 '描画属性
                CadData(LineCount, 1) = Fix(TakakuX(j) * 10) / 10 '始点Ｘ座標
                CadData(LineCount, 2) = Fix(TakakuY(j) * 10) / 10 '始点Ｙ座標
                CadData(LineCount, 3) = Fix(TakakuX(j + 1) * 10) / 10 '終点Ｘ座標
                CadData(LineCount, 4) = Fix(TakakuY(j + 1) * 10) / 10 '終点Ｙ座標
                CadData(LineCount, 5) = "Y" & CStr(FuseagariCount) '名称
                CadData(LineCount, 6) = 2 '属性
                CadData(LineCount, 7) = 45 '属性
                CadData(LineCount, 8) = 2 '階
                CadData(LineCount, 9) = YukaKukakuCount '床区画番号
                CadData(LineCount, 10) = h
            Next
        Next
' All four passes end here, whether they finished or exited early because fewer than two lines
' were found.
Line1001:
    End Sub
End Class
