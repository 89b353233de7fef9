' Hit-tests the pointer position WX, WY against stored line segments and keeps the tables that
' hold those segments. 壁面積ラインサーチ scans MensekiData or KabetyoData, chosen by WorkSentakuSyile 12
' or 13, with a widening radius. LineSarchDXF scans one of three DXF tables with the fixed radius
' Gosa. Both report the hit in the shared field WorkLine as a 1-based row, with 0 meaning none.
' 単線選択 and 単線削除 run the search first and act on that row, either marking it in column 9 or zeroing
' it, and ＤＡＴＡ整理 then compacts the tables by dropping rows whose column 0 is 0.
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices.Marshal



Partial Public Class maincad
    Inherits Form


    ''' <summary>
    ''' Grows the search radius r from 10 to Gosa in steps of 10 and stops at the first row whose
    ''' segment lies within r of the point, so a near line found at a small radius wins over a
    ''' farther one earlier in the table; if Gosa is below 10 the loop never runs and WorkLine stays
    ''' 0.
    ''' </summary>
    Private Sub 壁面積ラインサーチ()

        Dim xx1 As Double = 0
        Dim xx2 As Double = 0

        Dim a, b, c, d, e, f As Double
        Dim i As Integer
        Dim m As Integer = 0

        Dim x, y, r As Double
        Dim x1 As Double = 0
        Dim y1 As Double = 0
        Dim x2 As Double = 0
        Dim y2 As Double = 0
        Dim w As Double
        Dim AtaiA, AtaiC, AtaiD As Double

        Dim Dist1, Dist2 As Double
        Dim C23 As Double = 0
        Dim Distmin1 As Double = 0
        Dim x12 As Double
        Dim y12 As Double

        Dim ReWork(1)
        Dim ReWork2(1)
        Dim WorkData(4)


        AtaiC = 0
        AtaiA = 0
        AtaiD = 0
        Dim num As Integer = 0

        ' Cleared first so callers see 0 whenever no row matches, including after the early exit
        ' below.
        WorkLine = 0
        '誤差設定項目
        Dim eps As Double = 0.000001

        Dim Xa As Double = WX
        Dim Ya As Double = WY

        ' Only modes 12 and 13 set num; any other mode leaves it 0 and the method returns with no
        ' hit.
        If WorkSentakuSyile = 12 Then
            num = MensekiCount
        ElseIf WorkSentakuSyile = 13 Then
            num = KabetyoCount
        End If

        If num = 0 Then
            Exit Sub
        End If

        Dim gi As Double = 10


        For r = gi To Gosa Step 10
            For i = 0 To num - 1

                If WorkSentakuSyile = 12 Then
                    ' Column 0 is compared with Kaisu, and columns 1–2 and 4–5 hold the two
                    ' endpoints; column 3 is not read.
                    WorkData(0) = MensekiData(i, 0)
                    WorkData(1) = MensekiData(i, 1)
                    WorkData(2) = MensekiData(i, 2)
                    WorkData(3) = MensekiData(i, 4)
                    WorkData(4) = MensekiData(i, 5)
                ElseIf WorkSentakuSyile = 13 Then
                    WorkData(0) = KabetyoData(i, 0)
                    WorkData(1) = KabetyoData(i, 1)
                    WorkData(2) = KabetyoData(i, 2)
                    WorkData(3) = KabetyoData(i, 4)
                    WorkData(4) = KabetyoData(i, 5)
                End If

                If WorkData(0) = Kaisu Then
                    x1 = WorkData(1)
                    y1 = WorkData(2)
                    x2 = WorkData(3)
                    y2 = WorkData(4)

                    a = x2 - x1
                    f = y2 - y1

                    'ベクトルAB内積
                    c = a ^ 2 + f ^ 2

                    AtaiA = Xa - x1
                    AtaiD = Ya - y1

                    ' e is the cross product of the segment vector with the vector to the point,
                    ' so |e|/sqrt(c) is the point's perpendicular distance to the infinite line; d
                    ' is not used afterwards.
                    e = a * AtaiD - f * AtaiA
                    d = a * AtaiA + f * AtaiD

                    ' AtaiC > eps means e² < r²c, that is, distance < r. Example: segment
                    ' (0,0)-(100,0), point (50,5), r=10 gives c=10000, e=500 and
                    ' AtaiC=1000000−250000=750000, a hit. A zero-length segment gives c=0 and e=0,
                    ' so it never passes.
                    AtaiC = r ^ 2 * c - e ^ 2

                    If AtaiC > eps Then
                        ' The line test ignores where the segment ends, so its extent is checked
                        ' too. Horizontal and vertical segments need the point strictly between
                        ' their end coordinates on the long axis, while sloped ones accept any
                        ' point inside their bounding box grown by 100 on every side.
                        If y1 = y2 Then
                            If x1 <= x2 And x1 < Xa And x2 > Xa Then
                            ElseIf x1 >= x2 And x1 > Xa And x2 < Xa Then
                            Else
                                GoTo 100
                            End If
                        ElseIf x1 = x2 Then
                            If y1 <= y2 And y1 < Ya And y2 > Ya Then
                            ElseIf y1 >= y2 And y1 > Ya And y2 < Ya Then
                            Else
                                GoTo 100
                            End If
                        Else
                            ' Each pair accepts either endpoint order; an empty Then-branch means
                            ' the test passed, and Else skips the row.
                            If x1 <= x2 And (x1 - 100) < Xa And (x2 + 100) > Xa Then
                            ElseIf x1 >= x2 And (x1 + 100) > Xa And (x2 - 100) < Xa Then
                            Else
                                GoTo 100
                            End If
                            If y1 <= y2 And (y1 - 100) < Ya And (y2 + 100) > Ya Then
                            ElseIf y1 >= y2 And (y1 + 100) > Ya And (y2 - 100) < Ya Then
                            Else
                                GoTo 100
                            End If
                        End If
                        ' Stored 1-based so that 0 can mean no hit; callers subtract 1 to index
                        ' the table.
                        WorkLine = i + 1

                        ' Leaves both loops at once, so the first row matched at the smallest
                        ' radius is kept.
                        GoTo 200

                    End If

                End If
100:
            Next

        Next

200:
    End Sub
    ''' <summary>
    ''' Selects the wall line under the pointer: it clears earlier marks, searches, and on a hit
    ''' flags the row and records its endpoints; a miss beeps and sets SentakuZumiChk to False.
    ''' </summary>
    Private Sub 単線選択()

        If KabetyoCount = 0 Then : Exit Sub : End If

        GamenSaihyoji()
        Call 単線選択解除()

        ' WorkLine from this search is used below as a 1-based row of KabetyoData.
        Call 壁面積ラインサーチ()

        If WorkLine = 0 Then
            SentakuZumiChk = False
            System.Console.Beep()
            Exit Sub

        End If
        SentakuZumiChk = True
        ' Column 9 holds the selection mark; 5 flags this row, and 単線選択解除 resets every row to 0.
        KabetyoData(WorkLine - 1, 9) = 5
        WWorkLine = WorkLine - 1


        ' Endpoints are copied with the smaller x first, keeping each y with its own x; for
        ' example, a row from (300,20) to (100,80) yields WWxx1=100, WWyy1=80, WWxx2=300,
        ' WWyy2=20.
        If KabetyoData(WWorkLine, 1) <= KabetyoData(WWorkLine, 4) Then

            WWxx1 = KabetyoData(WWorkLine, 1)
            WWxx2 = KabetyoData(WWorkLine, 4)
            WWyy1 = KabetyoData(WWorkLine, 2)
            WWyy2 = KabetyoData(WWorkLine, 5)
        Else
            WWxx1 = KabetyoData(WWorkLine, 4)
            WWxx2 = KabetyoData(WWorkLine, 1)
            WWyy1 = KabetyoData(WWorkLine, 5)
            WWyy2 = KabetyoData(WWorkLine, 2)
        End If

        ' Turned back into the same 1-based number as WorkLine after serving as a 0-based index
        ' above.
        WWorkLine = WWorkLine + 1


        ' Redrawn after the column-9 mark is set.
        GamenSaihyoji()

    End Sub
    ''' <summary>
    ''' Clears the column-9 mark on rows 0 to KabetyoCount−1 and redraws; rows past the count are
    ''' left as they are.
    ''' </summary>
    Private Sub 単線選択解除()

        Dim i As Integer = 0
        Dim ii As String = ""


        For i = 0 To KabetyoCount - 1

            KabetyoData(i, 9) = 0

        Next
        GamenSaihyoji()

    End Sub
    ''' <summary>
    ''' Deletes the line under the pointer. In mode 13 the row's ten columns are saved to ItijiData
    ''' row 1 and then zeroed, which makes ＤＡＴＡ整理 drop the row; in other modes no row is zeroed, but
    ''' the tables are still compacted and TansenSakujoChk is still set.
    ''' </summary>
    Private Sub 単線削除()


        Call 壁面積ラインサーチ()

        If WorkLine > 0 Then
            If WorkSentakuSyile = 13 Then
                For i = 0 To 9

                    ' Row 1 of ItijiData is overwritten on each delete, so it holds only the
                    ' latest deleted row.
                    ItijiData(1, i) = KabetyoData(WorkLine - 1, i)
                    KabetyoData(WorkLine - 1, i) = 0
                Next
            End If
            ' Reset before compaction because row numbers shift once the zeroed row is removed.
            WorkLine = 0
            Call ＤＡＴＡ整理()
            TansenSakujoChk = True
        Else
            System.Console.Beep()

        End If

    End Sub

    ''' <summary>
    ''' Uses the same distance and extent tests as 壁面積ラインサーチ but with the single radius Gosa, over
    ''' the DXF table picked by Kaisu 1, 2 or 3. Those tables are read from row 1 to their count
    ''' with endpoints in columns 1–4, so i goes into WorkLine unchanged.
    ''' </summary>
    Private Sub LineSarchDXF()

        Dim xx1 As Double = 0
        Dim xx2 As Double = 0

        Dim a, b, c, d, e, f As Double
        Dim i As Integer
        Dim gosaI As Double

        Dim AtaiA, AtaiC, AtaiD As Double

        Dim Dist1, Dist2 As Double
        Dim C23 As Double = 0
        Dim Distmin1 As Double = 0
        Dim x12 As Double
        Dim y12 As Double

        Dim ReWork(1)
        Dim ReWork2(1)


        WorkLine = 0
        '誤差設定項目


        Dim eps As Double = 0.000001

        Dim Xa As Double = WX
        Dim Ya As Double = WY


        gosaI = Gosa


        Dim x1 As Double = 0
        Dim y1 As Double = 0
        Dim x2 As Double = 0
        Dim y2 As Double = 0
        Dim x As Double
        Dim y As Double
        Dim r As Double

        ' Any Kaisu other than 1, 2 or 3 runs no loop and leaves WorkLine at 0.
        If Kaisu = 1 Then
            If DxfData1count = 0 Then
                Exit Sub
            End If
            For i = 1 To DxfData1count
                x1 = DxfData1(i, 1)
                y1 = DxfData1(i, 2)
                x2 = DxfData1(i, 3)
                y2 = DxfData1(i, 4)

                a = x2 - x1
                f = y2 - y1

                'ベクトルAB内積
                c = a ^ 2 + f ^ 2

                AtaiA = Xa - x1
                AtaiD = Ya - y1

                e = a * AtaiD - f * AtaiA
                d = a * AtaiA + f * AtaiD

                ' With one fixed radius, the first matching row in table order is returned even if
                ' a later row lies nearer.
                AtaiC = gosaI ^ 2 * c - e ^ 2
                If AtaiC > eps Then


                    If y1 = y2 Then
                        If x1 <= x2 And x1 < Xa And x2 > Xa Then
                        ElseIf x1 >= x2 And x1 > Xa And x2 < Xa Then
                        Else
                            GoTo 100
                        End If
                    ElseIf x1 = x2 Then
                        If y1 <= y2 And y1 < Ya And y2 > Ya Then
                        ElseIf y1 >= y2 And y1 > Ya And y2 < Ya Then
                        Else
                            GoTo 100
                        End If
                    Else

                        If x1 <= x2 And (x1 - 100) < Xa And (x2 + 100) > Xa Then
                        ElseIf x1 >= x2 And (x1 + 100) > Xa And (x2 - 100) < Xa Then
                        Else
                            GoTo 100
                        End If
                        If y1 <= y2 And (y1 - 100) < Ya And (y2 + 100) > Ya Then
                        ElseIf y1 >= y2 And (y1 + 100) > Ya And (y2 - 100) < Ya Then
                        Else
                            GoTo 100
                        End If
                    End If


                    WorkLine = i
                    ' Each table's hit jumps to its own label after the loops, where the method
                    ' simply returns.
                    GoTo 200
                End If
100:
            Next

        ElseIf Kaisu = 2 Then
            If DxfData2count = 0 Then
                Exit Sub
            End If
            For i = 1 To DxfData2count
                x1 = DxfData2(i, 1)
                y1 = DxfData2(i, 2)
                x2 = DxfData2(i, 3)
                y2 = DxfData2(i, 4)

                a = x2 - x1
                f = y2 - y1

                'ベクトルAB内積
                c = a ^ 2 + f ^ 2

                AtaiA = Xa - x1
                AtaiD = Ya - y1

                e = a * AtaiD - f * AtaiA
                d = a * AtaiA + f * AtaiD

                AtaiC = gosaI ^ 2 * c - e ^ 2
                If AtaiC > eps Then


                    If y1 = y2 Then
                        If x1 <= x2 And x1 < Xa And x2 > Xa Then
                        ElseIf x1 >= x2 And x1 > Xa And x2 < Xa Then
                        Else
                            GoTo 101
                        End If
                    ElseIf x1 = x2 Then
                        If y1 <= y2 And y1 < Ya And y2 > Ya Then
                        ElseIf y1 >= y2 And y1 > Ya And y2 < Ya Then
                        Else
                            GoTo 101
                        End If
                    Else
                        If x1 <= x2 And (x1 - 100) < Xa And (x2 + 100) > Xa Then
                        ElseIf x1 >= x2 And (x1 + 100) > Xa And (x2 - 100) < Xa Then
                        Else
                            GoTo 101
                        End If
                        If y1 <= y2 And (y1 - 100) < Ya And (y2 + 100) > Ya Then
                        ElseIf y1 >= y2 And (y1 + 100) > Ya And (y2 - 100) < Ya Then
                        Else
                            GoTo 101
                        End If
                    End If
                    WorkLine = i
                    GoTo 201
                End If
101:
            Next

        ElseIf Kaisu = 3 Then
            If DxfData3count = 0 Then
                Exit Sub
            End If
            For i = 1 To DxfData3count
                x1 = DxfData3(i, 1)
                y1 = DxfData3(i, 2)
                x2 = DxfData3(i, 3)
                y2 = DxfData3(i, 4)

                a = x2 - x1
                f = y2 - y1

                'ベクトルAB内積
                c = a ^ 2 + f ^ 2

                AtaiA = Xa - x1
                AtaiD = Ya - y1

                e = a * AtaiD - f * AtaiA
                d = a * AtaiA + f * AtaiD

                AtaiC = gosaI ^ 2 * c - e ^ 2
                If AtaiC > eps Then


                    If y1 = y2 Then
                        If x1 <= x2 And x1 < Xa And x2 > Xa Then
                        ElseIf x1 >= x2 And x1 > Xa And x2 < Xa Then
                        Else
                            GoTo 102
                        End If
                    ElseIf x1 = x2 Then
                        If y1 <= y2 And y1 < Ya And y2 > Ya Then
                        ElseIf y1 >= y2 And y1 > Ya And y2 < Ya Then
                        Else
                            GoTo 102
                        End If
                    Else
                        If x1 <= x2 And (x1 - 100) < Xa And (x2 + 100) > Xa Then
                        ElseIf x1 >= x2 And (x1 + 100) > Xa And (x2 - 100) < Xa Then
                        Else
                            GoTo 102
                        End If
                        If y1 <= y2 And (y1 - 100) < Ya And (y2 + 100) > Ya Then
                        ElseIf y1 >= y2 And (y1 + 100) > Ya And (y2 - 100) < Ya Then
                        Else
                            GoTo 102
                        End If
                    End If
                    WorkLine = i
                    GoTo 202
                End If
102:
            Next

        End If
200:
        Exit Sub
201:
        Exit Sub
202:
        Exit Sub
    End Sub


    ''' <summary>
    ''' Compacts both tables in place, with WorkData as scratch space. MensekiData rows are
    ''' regrouped by the group number in column 8 and renumbered without gaps, while KabetyoData
    ''' rows keep their order. In both tables, rows whose column 0 is 0 are dropped and the counts
    ''' are recomputed.
    ''' </summary>
    Private Sub ＤＡＴＡ整理()

        Dim i, ii, I3, xx, cnt As Integer
        Dim WorkData(1001, 19)

        For ii = 0 To 1001
            For I3 = 0 To 19

                WorkData(ii, I3) = 0

            Next
        Next


        If KobetuMensekiCount > 0 Then
            xx = -1
            cnt = 1


            ' Walks group numbers 1 to KobetuMensekiCount, so output rows come out ordered by
            ' group, and rows whose column 8 falls outside that range are dropped.
            For i = 1 To KobetuMensekiCount

                Dim chk As Integer = 0

                For ii = 0 To MensekiCount - 1


                    If MensekiData(ii, 8) = i _
                    AndAlso MensekiData(ii, 0) <> 0 Then


                        xx += 1

                        For I3 = 0 To 9
                            WorkData(xx, I3) = MensekiData(ii, I3)
                        Next

                        ' cnt advances only for groups that kept a row, so with groups 1, 2 and 3
                        ' where 2 was emptied, the groups become 1 and 2.
                        WorkData(xx, 8) = cnt
                        chk = 1
                    End If
                Next

                If chk = 1 Then
                    cnt += 1
                End If


            Next

            ' Rows 0 to 100 are cleared, and then the kept rows are written back starting at row
            ' 0.
            For ii = 0 To 100
                For I3 = 0 To 9

                    MensekiData(ii, I3) = 0

                Next
            Next


            If xx > -1 Then
                For ii = 0 To xx
                    For I3 = 0 To 9
                        MensekiData(ii, I3) = WorkData(ii, I3)

                    Next
                    ' Ends as the group number of the last copied row, which is the highest
                    ' renumbered group.
                    KobetuMensekiCount = MensekiData(ii, 8)
                Next
                MensekiCount = xx + 1
            Else
                ' If every row was dropped, both counts become 0.
                MensekiCount = 0
                KobetuMensekiCount = 0
            End If
        End If

        ' Wall rows keep their original order, and only rows with a nonzero column 0 are kept.
        If KabetyoCount > 0 Then
            xx = -1

            For ii = 0 To KabetyoCount - 1

                If KabetyoData(ii, 0) <> 0 Then

                    xx += 1

                    For I3 = 0 To 9
                        WorkData(xx, I3) = KabetyoData(ii, I3)
                    Next

                End If

            Next

            ' Same clear-then-copy-back as for MensekiData; WorkData rows past xx may still hold
            ' group rows but are not copied.
            For ii = 0 To 100
                For I3 = 0 To 9

                    KabetyoData(ii, I3) = 0

                Next
            Next


            If xx > -1 Then
                For ii = 0 To xx
                    For I3 = 0 To 9
                        KabetyoData(ii, I3) = WorkData(ii, I3)

                    Next

                Next
                KabetyoCount = xx + 1
            Else
                KabetyoCount = 0
            End If
        End If


    End Sub

End Class
