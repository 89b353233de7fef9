' Scans the CadData rows for pairs of same-kind elements that overlap and shows at most one
' warning per kind. Rows with type code 4 are checked first and rows with type code 41 second; a
' pair is compared only when columns 8 and 12 match. Column 12 picks the test: 1 and 2 compare
' spans along one axis with the other coordinate fixed, and 3 and 4 compare slopes and test
' whether the rows lie on one line. The first overlap in a pass jumps to that pass's message. Once
' past the row-count check, the code-4 pass always hands control to the code-41 pass, and CadData
' is never modified.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module Module1

    '------------------------------------------------------------------------------
    '機能      :耐力壁の重複チェック
    '引数      :なし
    '戻り値    :
    '機能説明  :
    '備考      :
    '------------------------------------------------------------------------------
    Sub KabeSeiri12()

        Dim i As Integer
        Dim j As Integer
        ' Typed as Object, so with Option Strict Off the slope arithmetic and comparisons on these
        ' are resolved at run time.
        Dim sngTanka1 As Object
        Dim sngTanka2 As Object

        ' A single row has nothing to pair with.
        If LineCount < 2 Then Exit Sub

        ' Visits each unordered pair of rows 1..LineCount once, comparing a later row i with every
        ' earlier row j, both counting down.
        For i = LineCount To 2 Step -1
            For j = i - 1 To 1 Step -1

                '壁用
                If CadData(i, 0) = 4 And CadData(j, 0) = 4 And CadData(i, 8) = CadData(j, 8) And CadData(i, 12) = CadData(j, 12) Then

                    ' Column 12 value 1 is tested only when column 2 of both rows agrees within
                    ' SakuzuGosa; overlap is then judged on the spans from column 1 to column 3,
                    ' with j's column 1 read as the low end.
                    If CadData(i, 12) = 1 And CadData(i, 2) >= CadData(j, 2) - SakuzuGosa And CadData(i, 2) <= CadData(j, 2) + SakuzuGosa Then

                        ' The first two tests catch an end of i lying strictly inside j's span
                        ' shrunk by SakuzuGosa. With SakuzuGosa 5 and j spanning 0 to 100, i from
                        ' 50 to 150 is flagged because 50 lies within 5..95. i from 100 to 200
                        ' fails all four tests, so rows that only touch end to end are not
                        ' reported.
                        If CadData(i, 1) >= CadData(j, 1) + SakuzuGosa And CadData(i, 1) <= CadData(j, 3) - SakuzuGosa Then GoTo Double_Msg
                        If CadData(i, 3) >= CadData(j, 1) + SakuzuGosa And CadData(i, 3) <= CadData(j, 3) - SakuzuGosa Then GoTo Double_Msg
                        ' i lies wholly within j's span widened by SakuzuGosa. This also catches
                        ' two rows with identical ends, which the two strict tests above miss: 0
                        ' and 100 fall within -5..105.
                        If CadData(i, 1) >= CadData(j, 1) - SakuzuGosa And CadData(i, 1) <= CadData(j, 3) + SakuzuGosa And CadData(i, 3) >= CadData(j, 1) - SakuzuGosa And CadData(i, 3) <= CadData(j, 3) + SakuzuGosa Then GoTo Double_Msg

                        ' Reverse containment, for when j is the shorter row and sits inside i.
                        If CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 3) + SakuzuGosa And CadData(j, 3) >= CadData(i, 1) - SakuzuGosa And CadData(j, 3) <= CadData(i, 3) + SakuzuGosa Then
                            GoTo Double_Msg
                        End If

                    ElseIf CadData(i, 12) = 2 And CadData(i, 1) >= CadData(j, 1) - SakuzuGosa And CadData(i, 1) <= CadData(j, 1) + SakuzuGosa Then

                        ' Column 12 value 2 swaps the roles: column 1 must agree within
                        ' SakuzuGosa, and the spans run from column 2 to column 4.
                        If CadData(i, 2) >= CadData(j, 2) + SakuzuGosa And CadData(i, 2) <= CadData(j, 4) - SakuzuGosa Then GoTo Double_Msg
                        If CadData(i, 4) >= CadData(j, 2) + SakuzuGosa And CadData(i, 4) <= CadData(j, 4) - SakuzuGosa Then GoTo Double_Msg
                        If CadData(i, 2) >= CadData(j, 2) - SakuzuGosa And CadData(i, 2) <= CadData(j, 4) + SakuzuGosa And CadData(i, 4) >= CadData(j, 2) - SakuzuGosa And CadData(i, 4) <= CadData(j, 4) + SakuzuGosa Then GoTo Double_Msg

                        If CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And CadData(j, 2) <= CadData(i, 4) + SakuzuGosa And CadData(j, 4) >= CadData(i, 2) - SakuzuGosa And CadData(j, 4) <= CadData(i, 4) + SakuzuGosa Then
                            GoTo Double_Msg
                        End If

                    ElseIf CadData(i, 12) = 3 Or CadData(i, 12) = 4 Then

                        ' Resetting for each pair keeps a slope from an earlier pair from carrying
                        ' into a row whose columns 1 and 3 are equal, which then keeps slope 0.
                        sngTanka1 = 0
                        sngTanka2 = 0

                        '計算方法
                        If CadData(i, 1) = CadData(i, 3) Then
                            'x-1=x-2  関係なし
                            '短分母=0 なので判定は必ずＯＫ
                        ElseIf CadData(i, 1) < CadData(i, 3) Then
                            ' Both branches give the same rise over run. A row from (0,0) to
                            ' (100,50), or the same row reversed, gives 0.5.
                            sngTanka1 = (CadData(i, 4) - CadData(i, 2)) / (CadData(i, 3) - CadData(i, 1))
                        ElseIf CadData(i, 1) > CadData(i, 3) Then
                            sngTanka1 = (CadData(i, 2) - CadData(i, 4)) / (CadData(i, 1) - CadData(i, 3))
                        End If

                        If CadData(j, 1) = CadData(j, 3) Then
                            'x-1=x-2  関係なし
                            '短分母=0 なので判定は必ずＯＫ
                        ElseIf CadData(j, 1) < CadData(j, 3) Then
                            sngTanka2 = (CadData(j, 4) - CadData(j, 2)) / (CadData(j, 3) - CadData(j, 1))
                        ElseIf CadData(j, 1) > CadData(j, 3) Then
                            sngTanka2 = (CadData(j, 2) - CadData(j, 4)) / (CadData(j, 1) - CadData(j, 3))
                        End If

                        ' Slopes within 0.001 of each other count as parallel, and only then is a
                        ' shared line tested.
                        If sngTanka1 >= sngTanka2 - 0.001 And sngTanka1 <= sngTanka2 + 0.001 Then

                            If CadData(i, 1) >= CadData(j, 1) + SakuzuGosa And CadData(i, 1) <= CadData(j, 3) - SakuzuGosa Then
                                ' The ElseIf chain uses only the first span test that holds. Here
                                ' i's start lies inside j's span, so i's start must sit on j's
                                ' line. For j from (0,0) with slope 0.5 and i starting at (40,20),
                                ' the expected value is 0 + 40*0.5 = 20, which matches. A mismatch
                                ' here ends the check for this pair without trying i's other end.
                                If CadData(i, 2) >= ((CadData(i, 1) - CadData(j, 1)) * sngTanka2) + CadData(j, 2) - SakuzuGosa And CadData(i, 2) <= ((CadData(i, 1) - CadData(j, 1)) * sngTanka2) + CadData(j, 2) + SakuzuGosa Then GoTo Double_Msg

                            ElseIf CadData(i, 3) >= CadData(j, 1) + SakuzuGosa And CadData(i, 3) <= CadData(j, 3) - SakuzuGosa Then
                                If CadData(i, 4) >= ((CadData(i, 3) - CadData(j, 1)) * sngTanka2) + CadData(j, 2) - SakuzuGosa And CadData(i, 4) <= ((CadData(i, 3) - CadData(j, 1)) * sngTanka2) + CadData(j, 2) + SakuzuGosa Then GoTo Double_Msg

                            ElseIf CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 3) + SakuzuGosa And CadData(j, 3) >= CadData(i, 1) - SakuzuGosa And CadData(j, 3) <= CadData(i, 3) + SakuzuGosa Then
                                ' With j inside i's span, j's start is projected onto i's line
                                ' using i's slope instead.
                                If CadData(j, 2) >= ((CadData(j, 1) - CadData(i, 1)) * sngTanka1) + CadData(i, 2) - SakuzuGosa And CadData(j, 2) <= ((CadData(j, 1) - CadData(i, 1)) * sngTanka1) + CadData(i, 2) + SakuzuGosa Then GoTo Double_Msg
                            End If

                        End If

                    End If

                End If

            Next

        Next

        ' Reached only when no code-4 overlap was found, so the first warning is skipped.
        GoTo Jiku_Check

' Entered on the first code-4 overlap. After the box is closed, execution falls through into the
' code-41 pass.
Double_Msg:
        MessageBox.Show("耐力壁が重複しています。" & vbCr & vbCr & "「ファイル」「壁重複整理」で、重複している耐力壁を削除できます。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

Jiku_Check:
        ' Same pairing and tests as the first pass, applied to rows with type code 41 and leading
        ' to a separate warning.
        For i = LineCount To 2 Step -1
            For j = i - 1 To 1 Step -1

                '軸用
                If CadData(i, 0) = 41 And CadData(j, 0) = 41 And CadData(i, 8) = CadData(j, 8) And CadData(i, 12) = CadData(j, 12) Then

                    If CadData(i, 12) = 1 And CadData(i, 2) >= CadData(j, 2) - SakuzuGosa And CadData(i, 2) <= CadData(j, 2) + SakuzuGosa Then
                        If CadData(i, 1) >= CadData(j, 1) + SakuzuGosa And CadData(i, 1) <= CadData(j, 3) - SakuzuGosa Then GoTo Double_Msg_Jiku
                        If CadData(i, 3) >= CadData(j, 1) + SakuzuGosa And CadData(i, 3) <= CadData(j, 3) - SakuzuGosa Then GoTo Double_Msg_Jiku
                        If CadData(i, 1) >= CadData(j, 1) - SakuzuGosa And CadData(i, 1) <= CadData(j, 3) + SakuzuGosa And CadData(i, 3) >= CadData(j, 1) - SakuzuGosa And CadData(i, 3) <= CadData(j, 3) + SakuzuGosa Then GoTo Double_Msg_Jiku
                        If CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 3) + SakuzuGosa And CadData(j, 3) >= CadData(i, 1) - SakuzuGosa And CadData(j, 3) <= CadData(i, 3) + SakuzuGosa Then
                            GoTo Double_Msg_Jiku
                        End If

                    ElseIf CadData(i, 12) = 2 And CadData(i, 1) >= CadData(j, 1) - SakuzuGosa And CadData(i, 1) <= CadData(j, 1) + SakuzuGosa Then
                        If CadData(i, 2) >= CadData(j, 2) + SakuzuGosa And CadData(i, 2) <= CadData(j, 4) - SakuzuGosa Then GoTo Double_Msg_Jiku
                        If CadData(i, 4) >= CadData(j, 2) + SakuzuGosa And CadData(i, 4) <= CadData(j, 4) - SakuzuGosa Then GoTo Double_Msg_Jiku
                        If CadData(i, 2) >= CadData(j, 2) - SakuzuGosa And CadData(i, 2) <= CadData(j, 4) + SakuzuGosa And CadData(i, 4) >= CadData(j, 2) - SakuzuGosa And CadData(i, 4) <= CadData(j, 4) + SakuzuGosa Then GoTo Double_Msg_Jiku
                        If CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And CadData(j, 2) <= CadData(i, 4) + SakuzuGosa And CadData(j, 4) >= CadData(i, 2) - SakuzuGosa And CadData(j, 4) <= CadData(i, 4) + SakuzuGosa Then
                            GoTo Double_Msg_Jiku
                        End If

                    ElseIf CadData(i, 12) = 3 Or CadData(i, 12) = 4 Then

                        ' Reset for each pair, as in the first pass.
                        sngTanka1 = 0
                        sngTanka2 = 0

                        '計算方法
                        If CadData(i, 1) = CadData(i, 3) Then
                            'x-1=x-2  関係なし
                            '短分母=0 なので判定は必ずＯＫ
                        ElseIf CadData(i, 1) < CadData(i, 3) Then
                            sngTanka1 = (CadData(i, 4) - CadData(i, 2)) / (CadData(i, 3) - CadData(i, 1))
                        ElseIf CadData(i, 1) > CadData(i, 3) Then
                            sngTanka1 = (CadData(i, 2) - CadData(i, 4)) / (CadData(i, 1) - CadData(i, 3))
                        End If

                        If CadData(j, 1) = CadData(j, 3) Then
                            'x-1=x-2  関係なし
                            '短分母=0 なので判定は必ずＯＫ
                        ElseIf CadData(j, 1) < CadData(j, 3) Then
                            sngTanka2 = (CadData(j, 4) - CadData(j, 2)) / (CadData(j, 3) - CadData(j, 1))
                        ElseIf CadData(j, 1) > CadData(j, 3) Then
                            sngTanka2 = (CadData(j, 2) - CadData(j, 4)) / (CadData(j, 1) - CadData(j, 3))
                        End If

                        ' Same parallel-and-on-line check as the first pass, with the 0.001 slope
                        ' tolerance.
                        If sngTanka1 >= sngTanka2 - 0.001 And sngTanka1 <= sngTanka2 + 0.001 Then

                            If CadData(i, 1) >= CadData(j, 1) + SakuzuGosa And CadData(i, 1) <= CadData(j, 3) - SakuzuGosa Then
                                If CadData(i, 2) >= ((CadData(i, 1) - CadData(j, 1)) * sngTanka2) + CadData(j, 2) - SakuzuGosa And CadData(i, 2) <= ((CadData(i, 1) - CadData(j, 1)) * sngTanka2) + CadData(j, 2) + SakuzuGosa Then GoTo Double_Msg_Jiku

                            ElseIf CadData(i, 3) >= CadData(j, 1) + SakuzuGosa And CadData(i, 3) <= CadData(j, 3) - SakuzuGosa Then
                                If CadData(i, 4) >= ((CadData(i, 3) - CadData(j, 1)) * sngTanka2) + CadData(j, 2) - SakuzuGosa And CadData(i, 4) <= ((CadData(i, 3) - CadData(j, 1)) * sngTanka2) + CadData(j, 2) + SakuzuGosa Then GoTo Double_Msg_Jiku

                            ElseIf CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 3) + SakuzuGosa And CadData(j, 3) >= CadData(i, 1) - SakuzuGosa And CadData(j, 3) <= CadData(i, 3) + SakuzuGosa Then
                                If CadData(j, 2) >= ((CadData(j, 1) - CadData(i, 1)) * sngTanka1) + CadData(i, 2) - SakuzuGosa And CadData(j, 2) <= ((CadData(j, 1) - CadData(i, 1)) * sngTanka1) + CadData(i, 2) + SakuzuGosa Then GoTo Double_Msg_Jiku

                            End If

                        End If
                    End If
                End If

            Next

        Next

        ' No code-41 overlap was found, so the procedure leaves without the second warning.
        Exit Sub

Double_Msg_Jiku:
        ' Shown once, for the first code-41 overlap found; the procedure then ends.
        MessageBox.Show("準耐力壁が重複しています。" & vbCr & vbCr & "「ファイル」「壁重複整理」で、重複している準耐力壁を削除できます。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

    End Sub

End Module
