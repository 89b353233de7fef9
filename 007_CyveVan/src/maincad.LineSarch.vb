' Finds which drawn segment lies under the picked point held in WX and WY, and can snap that point
' onto the segment. The CadData rows (with ItijiData rows appended after LineCount), then
' MensekiData rows, then KabetyoData rows are tested against a circle around the point. The
' circle's radius grows from 10 to Gosa in steps of 10, and the first segment found at the
' smallest radius wins. Each CadData row is first screened by its type in column 0 and its floor
' in column 8, according to WorkSentakuSyile, WorkStyle, CopyMoveChk and menu checks. The hit is
' reported through WorkLine, MWorkLine or KWorkLine. In some modes WX and WY are also replaced by
' the foot of the perpendicular from the point, truncated to one decimal.
Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Control moves between labels instead of nested blocks: zz4, zz6 and zz10 skip the current
    ''' row, zz2 runs the floor check, zz8 jumps past it, zz9 ends the search and runs the
    ''' WorkSentakuSyile 9 check, and vv5 leaves at once.
    ''' </summary>
    Private Sub LineSarch()
        Dim SX As Double, AX As Double, AY As Double, XX As Double, YY As Double, JIG As Double, JIF As Double
        Dim I As Integer, J As Integer, GX As Double, GY As Double, GM As Double, DT As Object, DK As Object
        Dim DX As Double, DY As Double, DC As Double, DS As Double

        ' Endpoints of the segment under test, reloaded from whichever list is being scanned.
        Dim JX1 As Double = 0
        Dim JY1 As Double = 0
        Dim JX2 As Double = 0
        Dim JY2 As Double = 0
        ' The two points where the search circle crosses the hit segment's line; their midpoint
        ' becomes the snapped point.
        Dim GX2(1) As Object
        Dim GY2(1) As Object
        ' For WorkStyle 1, 2, 4, 5 and 18 the search always runs here. For any other WorkStyle, a
        ' checked バックデータ表示 menu item hands the whole search to LineSarchDXF, and none of the
        ' result fields below are reset.
        If WorkStyle = 1 Or WorkStyle = 2 Or WorkStyle = 4 Or WorkStyle = 5 Or WorkStyle = 18 Then
        Else
            If バックデータ表示ToolStripMenuItem.Checked = True Then
                LineSarchDXF()
                Exit Sub
            End If
        End If
        ' Reset before the empty-drawing exit below, so that exit reports no hit. CadData rows
        ' start at 1, so WorkLine 0 means none, while the other two lists start at 0 and use -1
        ' for none.
        MWorkLine = -1
        KWorkLine = -1
        WorkLine = 0
        ' GM is the smallest DC that counts as a crossing, so a segment that only touches the
        ' circle, or a zero-length segment whose DC is 0, is never hit. After a hit, GM is reused
        ' as the line parameter, and the search always ends right after that.
        GM = 0.000001
        ' Copies of the picked point, kept because WX and WY are overwritten with the snapped
        ' point once a hit is found.
        AX = WX
        AY = WY
        ' Temporary rows are placed directly after the LineCount permanent rows so one loop covers
        ' both. Only columns 1 to 8 are copied, so column 0 of those slots keeps whatever type
        ' value it already held.
        If ItijiDataCount <> 0 Then
            For I = 1 To ItijiDataCount
                For J = 1 To 8
                    CadData(LineCount + I, J) = ItijiData(I, J)
                Next J
            Next I
        End If
        ' DT is the number of CadData rows to scan. With no permanent and no temporary rows the
        ' routine stops here, leaving WX and WY unchanged, and MensekiData and KabetyoData are not
        ' searched either.
        DT = LineCount + ItijiDataCount
        If DT = 0 Then
            Exit Sub
        End If
        ' DK marks the pass; WorkSentakuSyile 1 and 9 may run the whole radius sweep a second time
        ' with DK set to 2.
        DK = 1


zz:
        ' Radii 10, 20, and so on up to Gosa. At each radius every list is scanned in row order,
        ' so the lowest-numbered qualifying row wins even if a later row is nearer. A Gosa below
        ' 10 means no radius is tried at all.
        For GX = 10 To Gosa Step 10
            For I = 1 To DT

                ' With 補助線表示ToolStripMenuItem unchecked, type 1 rows are never candidates, in any
                ' mode.
                If 補助線表示ToolStripMenuItem.Checked = False And CadData(I, 0) = 1 Then
                    GoTo zz4
                End If

                ' While HojoHensyu is positive only type 1 rows pass, so together with the menu
                ' check above an unchecked item leaves no CadData candidate. Surviving rows fall
                ' through to the floor check at zz2.
                If HojoHensyu > 0 Then
                    If CadData(I, 0) <> 1 Then
                        GoTo zz4
                    End If
                Else
                    '矩計図の線選択
                    If WorkSentakuSyile = 1 Then
                        ' The first pass (DK 1) drops types 1, 2, 5, 500 and the others listed, so
                        ' for WorkStyle 1 a type 4 line anywhere within Gosa is preferred over
                        ' every type 1 line. Only if the first sweep finds nothing does the second
                        ' pass (DK 2) drop types 4 and 41 and let type 1 through.
                        If DK = 1 And (CadData(I, 0) = 1 Or CadData(I, 0) = 2 Or CadData(I, 0) = 21 _
                            Or CadData(I, 0) = 41 Or CadData(I, 0) = 5 Or CadData(I, 0) = 500 _
                            Or CadData(I, 0) = 7 Or CadData(I, 0) = 10 _
                            Or CadData(I, 0) = 12 Or CadData(I, 0) = 13 Or CadData(I, 0) = 14) Then
                            GoTo zz4
                        End If
                        If DK = 2 And (CadData(I, 0) = 4 Or CadData(I, 0) = 41) Then
                            GoTo zz4
                        End If
                        ' Each accepted pair of WorkStyle and type jumps to the floor check; rows
                        ' not accepted here go on to the WorkStyle 18 test below.
                        If (WorkStyle = 1 Or WorkStyle = 6 Or WorkStyle = 35 Or WorkStyle = 112) And (CadData(I, 0) = 1 Or CadData(I, 0) = 4) Then
                            GoTo zz2
                        End If
                        If (WorkStyle = 0 Or (WorkStyle >= 8 And WorkStyle <= 17) Or (WorkStyle >= 40 And WorkStyle <= 59) Or WorkStyle = 111) And (CadData(I, 0) = 1 Or CadData(I, 0) = 2 Or CadData(I, 0) = 4 Or CadData(I, 0) = 5 Or CadData(I, 0) = 500) Then
                            GoTo zz2
                        End If
                        ' WorkStyle 18 accepts types 1, 2, 4, 5 and 500 when CopyMoveChk is 0, and
                        ' only 1 and 4 when it is 1, then falls through to zz2. Any other
                        ' CopyMoveChk value lets every type through, and any other WorkStyle is
                        ' skipped.
                        If WorkStyle = 18 Then
                            If CopyMoveChk = 0 Then
                                If CadData(I, 0) <> 1 And CadData(I, 0) <> 2 And CadData(I, 0) <> 4 And CadData(I, 0) <> 5 And CadData(I, 0) <> 500 Then
                                    GoTo zz4
                                End If
                            ElseIf CopyMoveChk = 1 Then
                                If CadData(I, 0) <> 1 And CadData(I, 0) <> 4 Then
                                    GoTo zz4
                                End If
                            End If
                        Else
                            GoTo zz4
                        End If
                    ElseIf WorkSentakuSyile = 12 Then
                        '展開図の線
                        If CadData(I, 0) <> 1 And CadData(I, 0) <> 2 And CadData(I, 0) <> 5 _
                            And CadData(I, 0) <> 21 _
                            And CadData(I, 0) <> 51 And CadData(I, 0) <> 500 Then
                            ' Types 1, 2, 5, 21, 51 and 500 go on to the WorkSentakuSyile 12 floor
                            ' rules at zz2, which differ per type.
                            GoTo zz4
                        End If
                    ElseIf WorkSentakuSyile = 13 Then
                        ' Same type list as value 12, but these rows get the plain floor check at
                        ' zz2, and value 13 also limits the KabetyoData scan below to the current
                        ' floor.
                        If CadData(I, 0) <> 1 And CadData(I, 0) <> 2 And CadData(I, 0) <> 5 _
                            And CadData(I, 0) <> 21 _
                            And CadData(I, 0) <> 51 And CadData(I, 0) <> 500 Then
                            GoTo zz4
                        End If

                    ElseIf WorkSentakuSyile = 0 Then
                        '移動複写
                        If (WorkStyle = 18 And CopyMoveChk = 0) And (CadData(I, 0) = 1 Or CadData(I, 0) = 2 Or CadData(I, 0) = 5 Or CadData(I, 0) = 500) Then
                            ' Accepted pairs of WorkStyle and type jump straight to the floor
                            ' check. The final test lets WorkStyle 0, 3, 7 and 35 fall through for
                            ' types 1, 2, 5 and 500, and skips everything else.
                            GoTo zz2
                        End If
                        If (WorkStyle = 18 And CopyMoveChk = 1) And CadData(I, 0) = 1 Then
                            GoTo zz2
                        End If
                        '屋根伏図
                        If (WorkStyle = 1) And (CadData(I, 0) = 1 Or CadData(I, 0) = 500) Then
                            GoTo zz2
                        End If
                        '基礎伏図
                        If (WorkStyle = 110 Or WorkStyle = 111) And (CadData(I, 0) = 1 Or CadData(I, 0) = 2 Or CadData(I, 0) = 5 Or CadData(I, 0) = 500) Then
                            GoTo zz2
                        End If

                        'それ以外
                        If (WorkStyle = 0 Or WorkStyle = 3 Or WorkStyle = 7 Or WorkStyle = 35) _
                            And (CadData(I, 0) = 1 Or CadData(I, 0) = 2 Or CadData(I, 0) = 5 Or CadData(I, 0) = 500) Then
                        Else
                            GoTo zz4
                        End If


                    ElseIf WorkSentakuSyile = 2 Then
                        ' Value 2 bypasses both the type filter and the floor check, so every row
                        ' that passed the menu check above is a candidate, on any floor.
                        GoTo zz8
                    ElseIf WorkSentakuSyile = 4 Then
                        ' Value 4 keeps types 1, 2, 5, 20 and 500 and then applies the floor
                        ' check.
                        If CadData(I, 0) <> 1 And CadData(I, 0) <> 2 And CadData(I, 0) <> 5 _
                            And CadData(I, 0) <> 500 _
                            And CadData(I, 0) <> 20 Then
                            GoTo zz4
                        End If

                    ElseIf WorkSentakuSyile = 6 Then
                        '一般図
                        If ((WorkStyle = 0 Or WorkStyle = 1 Or WorkStyle = 3) Or WorkStyle = 6) _
                            And (CadData(I, 0) = 1 Or CadData(I, 0) = 2 Or CadData(I, 0) = 4 _
                            Or CadData(I, 0) = 5 Or CadData(I, 0) = 500 Or CadData(I, 0) = 10) Then
                            ' Accepted combinations jump to zz2. After them, only WorkStyle 110 or
                            ' 111 with types 2, 5 or 500 fall through, so type 1 under those
                            ' styles, and any unlisted style, is skipped.
                            GoTo zz2
                        End If
                        If (WorkStyle = 18 And CopyMoveChk = 0) _
                         And (CadData(I, 0) = 1 Or CadData(I, 0) = 10 Or CadData(I, 0) = 2 Or CadData(I, 0) = 5 Or CadData(I, 0) = 500) Then
                            GoTo zz2
                        End If
                        If (WorkStyle = 18 And CopyMoveChk = 1) And CadData(I, 0) = 1 Then
                            GoTo zz2
                        End If
                        If (WorkStyle = 110 Or WorkStyle = 111) _
                             And (CadData(I, 0) = 2 Or CadData(I, 0) = 5 Or CadData(I, 0) = 500) Then
                        Else
                            GoTo zz4
                        End If
                    ElseIf WorkSentakuSyile = 10 Then
                        '床面積
                        If (WorkStyle = 0 Or WorkStyle = 1 Or WorkStyle = 6 Or WorkStyle = 3 Or WorkStyle = 7) _
                            And (CadData(I, 0) = 1 Or CadData(I, 0) = 2 Or CadData(I, 0) = 4 _
                            Or CadData(I, 0) = 5 Or CadData(I, 0) = 500 Or CadData(I, 0) = 21 Or CadData(I, 0) = 41 Or CadData(I, 0) = 51) Then
                            ' Same shape as value 6, with types 21, 41 and 51 accepted instead of
                            ' 10, and WorkStyle 7 added.
                            GoTo zz2
                        End If
                        If (WorkStyle = 18 And CopyMoveChk = 0) _
                         And (CadData(I, 0) = 1 Or CadData(I, 0) = 2 Or CadData(I, 0) = 5 Or CadData(I, 0) = 500 Or CadData(I, 0) = 21 Or CadData(I, 0) = 51) Then
                            GoTo zz2
                        End If
                        If (WorkStyle = 18 And CopyMoveChk = 1) And CadData(I, 0) = 1 Then
                            GoTo zz2
                        End If
                        If (WorkStyle = 110 Or WorkStyle = 111) _
                        And (CadData(I, 0) = 2 Or CadData(I, 0) = 5 Or CadData(I, 0) = 500) Then
                        Else
                            GoTo zz4
                        End If
                    ElseIf WorkSentakuSyile = 8 Then
                        '見上図
                        If WorkStyle = 1 Or WorkStyle = 6 Or WorkStyle = 110 Then
                            ' For WorkStyle 1, 6 and 110 only type 14 rows can pass, and only when
                            ' their column 6 equals YukaKukakuHoko. For example, YukaKukakuHoko 2
                            ' accepts a type 14 row whose column 6 is 2 and rejects one whose
                            ' column 6 is 1.
                            If CadData(I, 0) = 2 Or CadData(I, 0) = 21 Or CadData(I, 0) = 4 Or CadData(I, 0) = 41 Or CadData(I, 0) = 5 Or CadData(I, 0) = 500 Or CadData(I, 0) = 7 Or CadData(I, 0) = 10 _
                            Or CadData(I, 0) = 12 Or CadData(I, 0) = 13 Then
                                GoTo zz4
                            End If
                            If YukaKukakuHoko = 1 And CadData(I, 0) = 14 And CadData(I, 6) = 1 Then
                                GoTo zz2
                            End If
                            If YukaKukakuHoko = 2 And CadData(I, 0) = 14 And CadData(I, 6) = 2 Then
                                GoTo zz2
                            End If
                            GoTo zz4
                        Else
                            ' Other styles also accept types 1, 2, 4, 5 and 500; any type not
                            ' named in these tests is skipped.
                            If CadData(I, 0) = 21 Or CadData(I, 0) = 41 Or CadData(I, 0) = 7 Or CadData(I, 0) = 10 _
                            Or CadData(I, 0) = 12 Or CadData(I, 0) = 13 Then
                                GoTo zz4
                            End If
                            If CadData(I, 0) = 1 Or CadData(I, 0) = 2 Or CadData(I, 0) = 4 Or CadData(I, 0) = 5 Or CadData(I, 0) = 500 Then
                                GoTo zz2
                            End If
                            If YukaKukakuHoko = 1 And CadData(I, 0) = 14 And CadData(I, 6) = 1 Then
                                GoTo zz2
                            End If
                            If YukaKukakuHoko = 2 And CadData(I, 0) = 14 And CadData(I, 6) = 2 Then
                                GoTo zz2
                            End If
                            GoTo zz4
                        End If
                    ElseIf WorkSentakuSyile = 9 Then
                        '軸組図
                        '矩計図と同じにする
                        If WorkStyle = 1 And (CadData(I, 0) = 1 Or CadData(I, 0) = 41) Then
                            ' Value 9 accepts the listed pairs of style and type. The catch-all
                            ' below then skips the common drawing types and admits every type it
                            ' does not name, such as 41 or 51, under any style.
                            GoTo zz2
                        End If
                        If WorkStyle = 6 And (CadData(I, 0) = 41) Then
                            GoTo zz2
                        End If
                        If (WorkStyle = 0 Or (WorkStyle >= 25 And WorkStyle <= 30)) _
                         And (CadData(I, 0) = 1 Or CadData(I, 0) = 2 _
                             Or CadData(I, 0) = 5 Or CadData(I, 0) = 500 Or CadData(I, 0) = 21 _
                             Or CadData(I, 0) = 41 Or CadData(I, 0) = 51) Then
                            GoTo zz2
                        End If
                        If CadData(I, 0) = 1 Or CadData(I, 0) = 2 Or CadData(I, 0) = 21 Or CadData(I, 0) = 4 _
                            Or CadData(I, 0) = 5 Or CadData(I, 0) = 500 Or CadData(I, 0) = 7 _
                            Or CadData(I, 0) = 10 Or CadData(I, 0) = 12 Or CadData(I, 0) = 13 _
                            Or CadData(I, 0) = 14 Then
                            GoTo zz4
                        Else
                            GoTo zz2
                        End If
                    ElseIf WorkSentakuSyile = 11 Then
                        '床小屋裏
                        '新規入力
                        If 床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Checked = False And Kaisu = 1 Then
                            ' New-input branch, taken while 床小屋裏床剛性入力時柱壁表示ToolStripMenuItem is
                            ' unchecked and Kaisu is 1; otherwise the 入力済 branch below applies.
                            If WorkStyle = 1 Then
                                If CadData(I, 0) = 1 Or CadData(I, 0) = 12 Or CadData(I, 0) = 13 Then
                                Else
                                    GoTo zz4
                                End If
                            ElseIf WorkStyle = 6 Then
                                If CadData(I, 0) = 12 Or CadData(I, 0) = 13 Then
                                Else
                                    GoTo zz4
                                End If
                            ElseIf WorkStyle = 18 Then
                                If (CopyMoveChk = 0) And (CadData(I, 0) = 1 Or CadData(I, 0) = 2 Or CadData(I, 0) = 5 Or CadData(I, 0) = 500 Or CadData(I, 0) = 21 Or CadData(I, 0) = 51) Then
                                    GoTo zz2
                                ElseIf (CopyMoveChk = 1) And CadData(I, 0) = 1 Then
                                    GoTo zz2
                                Else
                                    GoTo zz4
                                End If
                            Else
                                ' And binds tighter than Or, so this reads as type 1 on floor 1,
                                ' or type 2, 5 or 500 on floor 1 or 2. Such rows jump to zz8
                                ' because their floor was already tested here.
                                If (CadData(I, 0) = 1 And CadData(I, 8) = 1) Or (CadData(I, 0) = 2 Or CadData(I, 0) = 5 Or CadData(I, 0) = 500) And (CadData(I, 8) = 1 Or CadData(I, 8) = 2) Then
                                    GoTo zz8
                                Else
                                    GoTo zz4
                                End If
                            End If
                        Else
                            '入力済
                            If WorkStyle = 1 Then
                                ' Same style rules for WorkStyle 1 and 6 as in the new-input
                                ' branch; rows that pass fall through to the normal Kaisu floor
                                ' check.
                                If CadData(I, 0) = 1 Or CadData(I, 0) = 12 Or CadData(I, 0) = 13 Then
                                Else
                                    GoTo zz4
                                End If
                            ElseIf WorkStyle = 6 Then
                                If CadData(I, 0) = 12 Or CadData(I, 0) = 13 Then
                                Else
                                    GoTo zz4
                                End If
                            ElseIf WorkStyle = 18 Then
                                If (CopyMoveChk = 0) And (CadData(I, 0) = 1 Or CadData(I, 0) = 2 Or CadData(I, 0) = 5 Or CadData(I, 0) = 500 Or CadData(I, 0) = 21 Or CadData(I, 0) = 51) Then
                                    ' With CopyMoveChk 1 a type 1 row falls through to zz2, which
                                    ' has the same effect as the jump used for CopyMoveChk 0.
                                    GoTo zz2
                                ElseIf (CopyMoveChk = 1) And CadData(I, 0) = 1 Then
                                Else
                                    GoTo zz4
                                End If
                            Else
                                ' Any other style accepts rows only under WorkStyle 31 or 0 with
                                ' the listed types.
                                If (WorkStyle = 31 Or WorkStyle = 0) AndAlso (CadData(I, 0) = 1 Or CadData(I, 0) = 2 _
                                    Or CadData(I, 0) = 4 Or CadData(I, 0) = 5 Or CadData(I, 0) = 500 Or CadData(I, 0) = 12 Or CadData(I, 0) = 13) Then
                                Else
                                    GoTo zz4
                                End If
                            End If
                        End If

                    End If
                End If
' Floor check, reached by fall-through or by jump; rows sent to zz8 skip it.
zz2:

                '矩計図の開口
                If WorkSentakuSyile = 12 Then
                    ' For WorkSentakuSyile 12, type 1 rows must be on floor Kaisu, the other
                    ' listed types follow the Kaidate table below, and any other type is skipped.
                    If (CadData(I, 0) = 1) Then
                        If CadData(I, 8) <> Kaisu Then
                            GoTo zz4
                        End If
                    ElseIf CadData(I, 0) = 2 Or CadData(I, 0) = 5 Or CadData(I, 0) = 500 Or CadData(I, 0) = 21 Or CadData(I, 0) = 51 _
                            Then
                        ' Column 8 is checked against Kaidate and Kaisu. Kaidate 0 keeps only
                        ' floor 1, Kaidate 1 with Kaisu 4 keeps only floor 2, and Kaidate 2 with
                        ' Kaisu 3 keeps floors 2 and 3. A Kaisu not listed under its Kaidate, or a
                        ' Kaidate outside 0 to 2, applies no floor limit.
                        If Kaidate = 0 Then
                            If CadData(I, 8) <> 1 Then
                                GoTo zz4
                            End If
                        ElseIf Kaidate = 1 Then
                            If Kaisu = 1 Then
                                If CadData(I, 8) <> 1 Then
                                    GoTo zz4
                                End If
                            ElseIf Kaisu = 2 Then
                                If CadData(I, 8) <> 1 And CadData(I, 8) <> 2 Then
                                    GoTo zz4
                                End If
                            ElseIf Kaisu = 4 Then
                                If CadData(I, 8) <> 2 Then
                                    GoTo zz4
                                End If
                            End If
                        ElseIf Kaidate = 2 Then
                            If Kaisu = 1 Then
                                If CadData(I, 8) <> 1 Then
                                    GoTo zz4
                                End If
                            ElseIf Kaisu = 2 Then
                                If CadData(I, 8) <> 1 And CadData(I, 8) <> 2 Then
                                    GoTo zz4
                                End If
                            ElseIf Kaisu = 3 Then
                                If CadData(I, 8) <> 2 And CadData(I, 8) <> 3 Then
                                    GoTo zz4
                                End If
                            ElseIf Kaisu = 4 Then
                                If CadData(I, 8) <> 3 Then
                                    GoTo zz4
                                End If
                            End If
                        End If
                    Else
                        GoTo zz4
                    End If
                Else
                    ' Every other mode needs column 8 to equal Kaisu exactly.
                    If CadData(I, 8) <> Kaisu Then
                        GoTo zz4
                    End If
                End If
' Columns 1 and 2 hold one end of the row and columns 3 and 4 the other.
zz8:
                JX1 = CadData(I, 1)
                JY1 = CadData(I, 2)
                JX2 = CadData(I, 3)
                JY2 = CadData(I, 4)

                '2点のａ・ｂを求める
                SX = JX2 - JX1
                ' SX and JIF form the segment direction and JIG its squared length; XX and YY run
                ' from the first end to the picked point.
                JIF = JY2 - JY1
                JIG = SX ^ 2 + JIF ^ 2
                XX = AX - JX1
                YY = AY - JY1
                ' DY is the cross product (perpendicular distance times segment length) and DX the
                ' dot product (projection times length). DC below is the squared radius minus the
                ' squared distance, both scaled by JIG, so it is positive exactly when the circle
                ' of radius GX crosses the infinite line.
                DY = SX * YY - JIF * XX
                DX = SX * XX + JIF * YY
                'ｃを求める
                DC = GX ^ 2 * JIG - DY ^ 2
                '交点座標
                If DC > GM Then
                    ' Example: segment (0,0) to (100,0), point (30,5), radius 10 gives JIG 10000,
                    ' DY 500, DX 3000 and DC 1000000 - 250000 = 750000, a crossing. A horizontal
                    ' or vertical segment then needs the point strictly between its ends, so a
                    ' pick level with an endpoint, or beyond it, is rejected.
                    If JY1 = JY2 Then
                        If JX1 <= JX2 And JX1 < AX And JX2 > AX Then
                        ElseIf JX1 >= JX2 And JX1 > AX And JX2 < AX Then
                        Else
                            GoTo zz4
                        End If
                    ElseIf JX1 = JX2 Then
                        If JY1 <= JY2 And JY1 < AY And JY2 > AY Then
                        ElseIf JY1 >= JY2 And JY1 > AY And JY2 < AY Then
                        Else
                            GoTo zz4
                        End If
                    Else
                        ' Sloped segments use their bounding box widened by 100 units on each side
                        ' in x and y. For example, segment (0,0) to (200,100) still accepts a pick
                        ' at (-50,-20).
                        If JX1 <= JX2 And JX1 - 100 < AX And JX2 + 100 > AX Then
                        ElseIf JX1 >= JX2 And JX1 + 100 > AX And JX2 - 100 < AX Then
                        Else
                            GoTo zz4
                        End If

                        If JY1 <= JY2 And JY1 - 100 < AY And JY2 + 100 > AY Then
                        ElseIf JY1 >= JY2 And JY1 + 100 > AY And JY2 - 100 < AY Then
                        Else
                            GoTo zz4
                        End If


                    End If
zz5:
                    ' From here the row counts as hit; rows later in the list at this radius, and
                    ' larger radii, are never tried.
                    WorkLine = I
                    '2点を見つめたときに求める
                    If (WorkStyle = 0 Or WorkStyle = 3 Or WorkStyle = 7 Or WorkStyle = 8 Or WorkStyle = 9 _
                        Or WorkStyle = 10 Or WorkStyle = 11 Or WorkStyle = 12 Or WorkStyle = 13 Or WorkStyle = 14 Or WorkStyle = 15 Or WorkStyle = 16 Or WorkStyle = 17 _
                        Or WorkStyle = 34 Or WorkStyle = 25 Or WorkStyle = 26 Or WorkStyle = 27 Or WorkStyle = 28 Or WorkStyle = 29 Or WorkStyle = 30 Or WorkStyle = 110 _
                        Or WorkStyle = 111) And PointStyle = 5 Then
                        ' The two crossings lie at parameters (DX ± sqrt(DC)) / JIG along the
                        ' segment, so their midpoint is the foot of the perpendicular. In the
                        ' example above sqrt(DC) is about 866, the crossings are at x 38.66 and
                        ' 21.34, and the snapped point is (30,0). This snap happens only for the
                        ' listed styles when PointStyle is 5.
                        DC = Sqrt(DC)
                        For J = 0 To 1
                            If J = 0 Then
                                DS = DC
                            Else
                                DS = -DC
                            End If
                            GM = (DX + DS) / JIG
                            GX = JX1 + SX * GM
                            GY = JY1 + JIF * GM
                            GX2(J) = GX
                            GY2(J) = GY
                        Next J
                        ' Fix truncates toward zero to one decimal: 123.47 becomes 123.4 and
                        ' -123.47 becomes -123.4.
                        WX = Fix(((GX2(0) + GX2(1)) / 2) * 10) / 10
                        WY = Fix(((GY2(0) + GY2(1)) / 2) * 10) / 10
                    End If
                    ' WorkStyle 18, or HojoHensyu above 0, snaps the point regardless of
                    ' PointStyle.
                    If WorkStyle = 18 Or HojoHensyu > 0 Then
                        If True Then
                            DC = Sqrt(DC)
                            For J = 0 To 1
                                If J = 0 Then
                                    DS = DC
                                Else
                                    DS = -DC
                                End If
                                GM = (DX + DS) / JIG
                                GX = JX1 + SX * GM
                                GY = JY1 + JIF * GM
                                GX2(J) = GX
                                GY2(J) = GY
                            Next J
                            WX = Fix(((GX2(0) + GX2(1)) / 2) * 10) / 10
                            WY = Fix(((GY2(0) + GY2(1)) / 2) * 10) / 10
                        End If
                    End If


                    ' With HojoHensyu set the search ends at vv5 and skips the WorkSentakuSyile 9
                    ' check; otherwise it continues at zz9.
                    If HojoHensyu > 0 Then
                        GoTo vv5

                    End If
                    GoTo zz9


                End If
zz4:
            Next I

            ' MensekiData is scanned only when no CadData row was hit at this radius. Its rows use
            ' columns 1 and 2 for one end and columns 4 and 5 for the other, and are not filtered
            ' by type.
            If MensekiCount <> 0 Then
                For I = 0 To MensekiCount - 1
                    ' Only WorkSentakuSyile 12 limits these rows to the current floor, through
                    ' column 0.
                    If WorkSentakuSyile <> 12 OrElse MensekiData(I, 0) = Kaisu Then
                        JX1 = MensekiData(I, 1)
                        JY1 = MensekiData(I, 2)
                        JX2 = MensekiData(I, 4)
                        JY2 = MensekiData(I, 5)

                        '2点のａ・ｂを求める
                        SX = JX2 - JX1
                        JIF = JY2 - JY1
                        JIG = SX ^ 2 + JIF ^ 2
                        XX = AX - JX1
                        YY = AY - JY1
                        DY = SX * YY - JIF * XX
                        DX = SX * XX + JIF * YY
                        'ｃを求める
                        DC = GX ^ 2 * JIG - DY ^ 2
                        '交点座標
                        If DC > GM Then
                            If JY1 = JY2 Then
                                If JX1 <= JX2 And JX1 < AX And JX2 > AX Then
                                ElseIf JX1 >= JX2 And JX1 > AX And JX2 < AX Then
                                Else
                                    GoTo zz6

                                End If
                            ElseIf JX1 = JX2 Then
                                If JY1 <= JY2 And JY1 < AY And JY2 > AY Then
                                ElseIf JY1 >= JY2 And JY1 > AY And JY2 < AY Then
                                Else
                                    GoTo zz6

                                End If
                            Else
                                If JX1 <= JX2 And JX1 - 100 < AX And JX2 + 100 > AX Then
                                ElseIf JX1 >= JX2 And JX1 + 100 > AX And JX2 - 100 < AX Then
                                Else
                                    GoTo zz6

                                End If

                                If JY1 <= JY2 And JY1 - 100 < AY And JY2 + 100 > AY Then
                                ElseIf JY1 >= JY2 And JY1 + 100 > AY And JY2 - 100 < AY Then
                                Else
                                    GoTo zz6

                                End If


                            End If
zz7:
                            ' A hit here always snaps WX and WY to the perpendicular foot,
                            ' whatever WorkStyle or PointStyle is, and WorkLine stays 0.
                            MWorkLine = I

                            '2点を見つめたときに求める
                            DC = Sqrt(DC)
                            For J = 0 To 1
                                If J = 0 Then
                                    DS = DC
                                Else
                                    DS = -DC
                                End If
                                GM = (DX + DS) / JIG
                                GX = JX1 + SX * GM
                                GY = JY1 + JIF * GM
                                GX2(J) = GX
                                GY2(J) = GY
                            Next J
                            WX = Fix(((GX2(0) + GX2(1)) / 2) * 10) / 10
                            WY = Fix(((GY2(0) + GY2(1)) / 2) * 10) / 10
                            GoTo zz9
                        End If
                    End If
zz6:
                Next I
            End If

            'どちらかが範囲内
            If KabetyoCount <> 0 Then
                ' KabetyoData is scanned last at each radius, with the same column layout as
                ' MensekiData; only WorkSentakuSyile 13 limits it to floor Kaisu.
                For I = 0 To KabetyoCount - 1
                    If WorkSentakuSyile <> 13 OrElse KabetyoData(I, 0) = Kaisu Then
                        JX1 = KabetyoData(I, 1)
                        JY1 = KabetyoData(I, 2)
                        JX2 = KabetyoData(I, 4)
                        JY2 = KabetyoData(I, 5)

                        '2点のａ・ｂを求める
                        SX = JX2 - JX1
                        JIF = JY2 - JY1
                        JIG = SX ^ 2 + JIF ^ 2
                        XX = AX - JX1
                        YY = AY - JY1
                        DY = SX * YY - JIF * XX
                        DX = SX * XX + JIF * YY
                        'ｃを求める
                        DC = GX ^ 2 * JIG - DY ^ 2
                        '交点座標
                        If DC > GM Then
                            If JY1 = JY2 Then
                                If JX1 <= JX2 And JX1 < AX And JX2 > AX Then
                                ElseIf JX1 >= JX2 And JX1 > AX And JX2 < AX Then
                                Else
                                    GoTo zz10

                                End If
                            ElseIf JX1 = JX2 Then
                                If JY1 <= JY2 And JY1 < AY And JY2 > AY Then
                                ElseIf JY1 >= JY2 And JY1 > AY And JY2 < AY Then
                                Else
                                    GoTo zz10

                                End If
                            Else
                                If JX1 <= JX2 And JX1 - 100 < AX And JX2 + 100 > AX Then
                                ElseIf JX1 >= JX2 And JX1 + 100 > AX And JX2 - 100 < AX Then
                                Else
                                    GoTo zz10

                                End If

                                If JY1 <= JY2 And JY1 - 100 < AY And JY2 + 100 > AY Then
                                ElseIf JY1 >= JY2 And JY1 + 100 > AY And JY2 - 100 < AY Then
                                Else
                                    GoTo zz10

                                End If


                            End If
zz11:
                            ' Like a MensekiData hit, this always snaps the point and leaves
                            ' WorkLine 0.
                            KWorkLine = I

                            '2点を見つめたときに求める
                            DC = Sqrt(DC)
                            For J = 0 To 1
                                If J = 0 Then
                                    DS = DC
                                Else
                                    DS = -DC
                                End If
                                GM = (DX + DS) / JIG
                                GX = JX1 + SX * GM
                                GY = JY1 + JIF * GM
                                GX2(J) = GX
                                GY2(J) = GY
                            Next J
                            WX = Fix(((GX2(0) + GX2(1)) / 2) * 10) / 10
                            WY = Fix(((GY2(0) + GY2(1)) / 2) * 10) / 10
                            GoTo zz9
                        End If
                    End If
zz10:
                Next I
            End If
        Next GX

        ' Reached only when no row was hit at any radius. For WorkSentakuSyile 1 and 9 the whole
        ' sweep then runs once more with DK 2, restarting at radius 10.
        If (WorkSentakuSyile = 1 Or WorkSentakuSyile = 9) And (DK = 1) Then
            DK = 2
            GoTo zz
        End If
zz9:
        '軸組図の作図時複写移動で直線を選択した場合 2013 0802
        If (WorkSentakuSyile = 9) And (WorkLine <> 0) Then
            ' When value 9 hit a CadData row, Jun2TairyokuChk tells whether that row is type 41
            ' and a type 4 row on the same floor has the same endpoints within SakuzuGosa. It is
            ' False for any other CadData hit and keeps its earlier value when there was none.
            Jun2TairyokuChk = False

            If LineCount <> 0 Then
                For I = 1 To LineCount
                    ' Same direction: each end of the picked row lies within SakuzuGosa of the
                    ' matching end of row I. For example, with SakuzuGosa 5, an end at x 100
                    ' matches any x from 95 to 105.
                    If CadData(WorkLine, 0) = 41 And CadData(I, 0) = 4 And CadData(WorkLine, 8) = CadData(I, 8) _
                        And CadData(WorkLine, 1) - SakuzuGosa <= CadData(I, 1) And CadData(WorkLine, 1) + SakuzuGosa >= CadData(I, 1) And CadData(WorkLine, 2) - SakuzuGosa <= CadData(I, 2) And CadData(WorkLine, 2) + SakuzuGosa >= CadData(I, 2) _
                         And CadData(WorkLine, 3) - SakuzuGosa <= CadData(I, 3) And CadData(WorkLine, 3) + SakuzuGosa >= CadData(I, 3) And CadData(WorkLine, 4) - SakuzuGosa <= CadData(I, 4) And CadData(WorkLine, 4) + SakuzuGosa >= CadData(I, 4) Then
                        Jun2TairyokuChk = True
                        Exit Sub
                    End If
                    ' Reversed direction: the picked row's first end is matched against row I's
                    ' second end and vice versa, so a type 4 row drawn the other way round still
                    ' counts.
                    If CadData(WorkLine, 0) = 41 And CadData(I, 0) = 4 And CadData(WorkLine, 8) = CadData(I, 8) _
                        And CadData(WorkLine, 1) - SakuzuGosa <= CadData(I, 3) And CadData(WorkLine, 1) + SakuzuGosa >= CadData(I, 3) And CadData(WorkLine, 2) - SakuzuGosa <= CadData(I, 4) And CadData(WorkLine, 2) + SakuzuGosa >= CadData(I, 4) _
                         And CadData(WorkLine, 3) - SakuzuGosa <= CadData(I, 1) And CadData(WorkLine, 3) + SakuzuGosa >= CadData(I, 1) And CadData(WorkLine, 4) - SakuzuGosa <= CadData(I, 2) And CadData(WorkLine, 4) + SakuzuGosa >= CadData(I, 2) Then
                        Jun2TairyokuChk = True
                        Exit Sub
                    End If
                Next
            End If

        End If

' Exit point for the HojoHensyu path, which skips the type 41 check above.
vv5:
    End Sub

End Class
