' Fills the shared result grids SetugoKekka1/2 and their label grids Hyo3Kekka1/2 one grid line at
' a time, using form-level state that both procedures share. Each procedure takes the smallest
' SinData column-9 value among its qualifying rows, clears KenkokuSetugo1/2, and runs WidthSantei,
' its own direction routine and SetugouKeisan. It then copies the matching KenkokuSetugo rows into
' the grid column (XhokoJiku) or grid row (YhokoJiku) whose header number equals that value. GoTo
' labels then step to the next larger qualifying value and repeat, advancing the main form's
' progress bar at each step. YhokoJiku ends by reconciling the two grids and storing the list
' counts, capped at 50.
Option Strict Off
Option Explicit On

Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

    Private Sub XhokoJiku()
        Dim i, j, k As Integer
        Dim kahen, yokohaba As String, mSagyo2 As Integer
        kahen = ""
        yokohaba = ""

        JikuHyoji = 1

        '基礎請け部分補正
        YTori = 0
        ' YTori starts at 0, so the first qualifying row's column 9 seeds it and later rows can
        ' only lower it; column-9 values 3, 1, 4 give YTori = 1.
        For i = 1 To SinCount
            If SinData(i, 0) = 2 And SinData(i, 7) = 2 Then
                If YTori = 0 Then
                    YTori = SinData(i, 9)
                ElseIf YTori > SinData(i, 9) Then
                    YTori = SinData(i, 9)
                End If
            End If
        Next
        ' Jumps past the advance step so that the smallest position is processed first.
        GoTo Xprogres1

Xprogres0:
        ' Advance step: for k = 1, 2, … it looks for a qualifying row whose column 9 is exactly
        ' YTori + k, so YTori moves to the next larger value that is present, e.g. from 2 to 5
        ' when 3 and 4 are absent. When no such row exists, the loop falls through to Exit Sub,
        ' which is the only way out of XhokoJiku.
        If YTori < YSinCount Then
            For k = 1 To YSinCount - YTori
                For i = 1 To SinCount
                    If SinData(i, 0) = 2 And SinData(i, 7) = 2 And YTori + k = SinData(i, 9) Then
                        YTori = SinData(i, 9)
                        ' Each step adds 20 / YSinCount, a Double; with Option Strict Off the sum
                        ' is converted back to the Integer Value, so fractions are rounded.
                        maincad.ProgressBar進捗.Value = maincad.ProgressBar進捗.Value + 20 / YSinCount
                        GoTo Xprogres1
                    End If

                Next
            Next
        End If
        Exit Sub

Xprogres1:
        ' Both work arrays are zeroed for every position, so rows left over from the previous
        ' position cannot match in the copy step.
        For j = 0 To 53
            For i = 0 To 26
                KenkokuSetugo1(j, i) = 0
                KenkokuSetugo2(j, i) = 0
            Next
        Next

        '柱幅決定とそのバックアップ処理

        WidthSantei()


        Call SetugouKeisanX()

        '接合計算

        Call SetugouKeisan()


        '表データに入力
        Dim Hyoloop, Hyoloop1 As Integer

        ' Scans at most headers 0..50; header n sits in SetugoKekka1(1, n + 2) and is read from
        ' its second character, so a header whose text after the first character is "3" matches
        ' YTori = 3.
        If ListBox2.Items.Count < 51 Then
            Hyoloop1 = ListBox2.Items.Count - 1
        Else
            Hyoloop1 = 50
        End If

        For Hyoloop = 0 To Hyoloop1
            If YTori = Val(Mid(SetugoKekka1(1, Hyoloop + 2), 2)) Then
                mSagyo2 = Hyoloop + 2
                GoTo Xprogres2
            End If
        Next
        ' No header column carries this position, so nothing is copied and control goes straight
        ' to the advance step.
        GoTo Xprogres0
Xprogres2:
        ' The single bound Hyoloop1 limits both the grid rows visited and the KenkokuSetugo rows
        ' scanned for each of them.
        If ListBox1.Items.Count < 51 Then
            Hyoloop1 = ListBox1.Items.Count - 1
        Else
            Hyoloop1 = 49
        End If

        For Hyoloop = 0 To Hyoloop1
            For i = 0 To Hyoloop1
                kahen = ""
                ' Val of a non-numeric text such as "有" is 0, so only zero or non-numeric flags
                ' reach kahen; the copy below then requires the flag to be exactly "有".
                If Val(KenkokuSetugo1(i + 1, 15)) = 0 Then
                    kahen = KenkokuSetugo1(i + 1, 15)
                End If
                yokohaba = ""
                If Val(KenkokuSetugo2(i + 1, 15)) = 0 Then
                    yokohaba = KenkokuSetugo2(i + 1, 15)
                End If
                ' A KenkokuSetugo1 row fills the cell when its column 1 equals the grid row's
                ' label in column 0; a non-zero column 23 takes precedence over column 11, and its
                ' label then comes from column 26 instead of 13.
                If SetugoKekka1(Hyoloop + 2, 0) = KenkokuSetugo1(i + 1, 1) And kahen = "有" Then
                    If Val(KenkokuSetugo1(i + 1, 23)) = 0 Then

                        SetugoKekka1(Hyoloop + 2, mSagyo2) = KenkokuSetugo1(i + 1, 11)
                        ' NchiNyuroku1 and KanaNyuroku1 are indexed one lower than the grid in
                        ' both directions; a result of 4 against a positive entry of 6 makes the
                        ' label "@" followed by the KanaNyuroku1 text.
                        If Val(SetugoKekka1(Hyoloop + 2, mSagyo2)) < Val(NchiNyuroku1(Hyoloop + 1, mSagyo2 - 1)) And Val(NchiNyuroku1(Hyoloop + 1, mSagyo2 - 1)) > 0 Then
                            Hyo3Kekka1(Hyoloop + 2, mSagyo2) = "@" & KanaNyuroku1(Hyoloop + 1, mSagyo2 - 1)
                        Else
                            Hyo3Kekka1(Hyoloop + 2, mSagyo2) = KenkokuSetugo1(i + 1, 13)
                        End If
                    Else

                        SetugoKekka1(Hyoloop + 2, mSagyo2) = KenkokuSetugo1(i + 1, 23)
                        If Val(SetugoKekka1(Hyoloop + 2, mSagyo2)) < Val(NchiNyuroku1(Hyoloop + 1, mSagyo2 - 1)) And Val(NchiNyuroku1(Hyoloop + 1, mSagyo2 - 1)) > 0 Then
                            Hyo3Kekka1(Hyoloop + 2, mSagyo2) = "@" & KanaNyuroku1(Hyoloop + 1, mSagyo2 - 1)
                        Else
                            Hyo3Kekka1(Hyoloop + 2, mSagyo2) = KenkokuSetugo1(i + 1, 26)
                        End If
                    End If
                End If
                ' The second grid always takes column 10, with its label from column 13 unless the
                ' same "@" rule applies.
                If SetugoKekka2(Hyoloop + 2, 0) = KenkokuSetugo2(i + 1, 1) And yokohaba = "有" Then

                    SetugoKekka2(Hyoloop + 2, mSagyo2) = KenkokuSetugo2(i + 1, 10)
                    If Val(SetugoKekka2(Hyoloop + 2, mSagyo2)) < Val(NchiNyuroku2(Hyoloop + 1, mSagyo2 - 1)) And Val(NchiNyuroku2(Hyoloop + 1, mSagyo2 - 1)) > 0 Then
                        Hyo3Kekka2(Hyoloop + 2, mSagyo2) = "@" & KanaNyuroku2(Hyoloop + 1, mSagyo2 - 1)
                    Else

                        Hyo3Kekka2(Hyoloop + 2, mSagyo2) = KenkokuSetugo2(i + 1, 13)
                    End If
                End If
            Next
        Next
        ' Every filled position returns to the advance step, so Xprogres0 and Xprogres1 together
        ' form the loop over positions.
        GoTo Xprogres0
    End Sub
    ''' <summary>
    ''' Same flow as XhokoJiku with rows and columns swapped; when positions run out, control
    ''' continues to the reconciliation at progres3 instead of leaving the procedure.
    ''' </summary>
    Private Sub YhokoJiku()
        Dim i, j, k As Integer
        Dim kahen, yokohaba As String
        Dim mSagyo1 As Integer
        kahen = ""
        yokohaba = ""

        JikuHyoji = 2
        XTori = 0
        '基礎請け部分補正
        For i = 1 To SinCount
            If SinData(i, 0) = 1 And SinData(i, 7) = 2 Then
                If XTori = 0 Then
                    XTori = SinData(i, 9)
                ElseIf XTori > SinData(i, 9) Then
                    XTori = SinData(i, 9)
                End If
            End If
        Next
        GoTo progres1

progres0:
        If XTori < XSinCount Then
            For k = 1 To XSinCount - XTori
                For i = 1 To SinCount
                    If SinData(i, 0) = 1 And SinData(i, 7) = 2 And XTori + k = SinData(i, 9) Then
                        XTori = SinData(i, 9)
                        maincad.ProgressBar進捗.Value = maincad.ProgressBar進捗.Value + 20 / XSinCount
                        GoTo progres1
                    End If

                Next
            Next
        End If
        GoTo progres3

progres1:
        For j = 0 To 53
            For i = 0 To 26
                KenkokuSetugo1(j, i) = 0
                KenkokuSetugo2(j, i) = 0
            Next
        Next

        '柱幅決定とそのバックアップ処理

        WidthSantei()


        Call SetugouKeisanY()

        '接合計算

        Call SetugouKeisan()


        '表データに入力
        Dim Hyoloop, Hyoloop1 As Integer

        If ListBox1.Items.Count < 51 Then
            Hyoloop1 = ListBox1.Items.Count - 1
        Else
            Hyoloop1 = 50
        End If

        For Hyoloop = 0 To Hyoloop1
            ' The row header in column 1 is matched from its second character, and mSagyo1 becomes
            ' the grid row written for this position.
            If XTori = Val(Mid(SetugoKekka1(Hyoloop + 2, 1), 2)) Then
                mSagyo1 = Hyoloop + 2
                GoTo progres2
            End If
        Next
        GoTo progres0
progres2:
        If ListBox2.Items.Count < 51 Then
            Hyoloop1 = ListBox2.Items.Count - 1
        Else
            Hyoloop1 = 50
        End If

        For Hyoloop = 0 To Hyoloop1
            For i = 0 To Hyoloop1
                kahen = ""
                If Val(KenkokuSetugo1(i + 1, 15)) = 0 Then
                    kahen = KenkokuSetugo1(i + 1, 15)
                End If
                yokohaba = ""
                If Val(KenkokuSetugo2(i + 1, 15)) = 0 Then
                    yokohaba = KenkokuSetugo2(i + 1, 15)
                End If
                ' Here the headers are in row 0, so grid column Hyoloop + 2 is paired with a
                ' KenkokuSetugo1 row through that row's column 1.
                If SetugoKekka1(0, Hyoloop + 2) = KenkokuSetugo1(i + 1, 1) And kahen = "有" Then
                    If Val(KenkokuSetugo1(i + 1, 23)) = 0 Then

                        ' A cell is overwritten only when it is zero or smaller than the new
                        ' value, so it keeps the largest value written to it, and its label
                        ' changes only together with its value; an existing 8 stays when this row
                        ' offers 5.
                        If Val(SetugoKekka1(mSagyo1, Hyoloop + 2)) = 0 Or Val(SetugoKekka1(mSagyo1, Hyoloop + 2)) < Val(KenkokuSetugo1(i + 1, 11)) Then
                            SetugoKekka1(mSagyo1, Hyoloop + 2) = KenkokuSetugo1(i + 1, 11)
                            If Val(SetugoKekka1(mSagyo1, Hyoloop + 2)) < Val(NchiNyuroku1(mSagyo1 - 1, Hyoloop + 1)) And Val(NchiNyuroku1(mSagyo1 - 1, Hyoloop + 1)) > 0 Then
                                Hyo3Kekka1(mSagyo1, Hyoloop + 2) = "@" & KanaNyuroku1(mSagyo1 - 1, Hyoloop + 1)
                            Else
                                Hyo3Kekka1(mSagyo1, Hyoloop + 2) = KenkokuSetugo1(i + 1, 13)
                            End If

                        End If
                    Else
                        If Val(SetugoKekka1(mSagyo1, Hyoloop + 2)) = 0 Or Val(SetugoKekka1(mSagyo1, Hyoloop + 2)) < Val(KenkokuSetugo1(i + 1, 23)) Then
                            SetugoKekka1(mSagyo1, Hyoloop + 2) = KenkokuSetugo1(i + 1, 23)
                            If Val(SetugoKekka1(mSagyo1, Hyoloop + 2)) < Val(NchiNyuroku1(mSagyo1 - 1, Hyoloop + 1)) And Val(NchiNyuroku1(mSagyo1 - 1, Hyoloop + 1)) > 0 Then
                                Hyo3Kekka1(mSagyo1, Hyoloop + 2) = "@" & KanaNyuroku1(mSagyo1 - 1, Hyoloop + 1)
                            Else
                                Hyo3Kekka1(mSagyo1, Hyoloop + 2) = KenkokuSetugo1(i + 1, 26)
                            End If
                        End If
                    End If
                End If

                If SetugoKekka2(0, Hyoloop + 2) = KenkokuSetugo2(i + 1, 1) And yokohaba = "有" Then
                    If Val(SetugoKekka2(mSagyo1, Hyoloop + 2)) = 0 Or Val(SetugoKekka2(mSagyo1, Hyoloop + 2)) < Val(KenkokuSetugo2(i + 1, 10)) Then

                        SetugoKekka2(mSagyo1, Hyoloop + 2) = KenkokuSetugo2(i + 1, 10)
                        If Val(SetugoKekka2(mSagyo1, Hyoloop + 2)) < Val(NchiNyuroku2(mSagyo1 - 1, Hyoloop + 1)) And Val(NchiNyuroku2(mSagyo1 - 1, Hyoloop + 1)) > 0 Then
                            Hyo3Kekka2(mSagyo1, Hyoloop + 2) = "@" & KanaNyuroku2(mSagyo1 - 1, Hyoloop + 1)
                        Else
                            Hyo3Kekka2(mSagyo1, Hyoloop + 2) = KenkokuSetugo2(i + 1, 13)
                        End If
                    End If
                End If

            Next
        Next
        GoTo progres0

progres3:
        Dim Sagyo As String

        ' Reconciliation over cells 1..52: a cell qualifies when both grids hold non-zero values
        ' and the grid-1 value is below the grid-2 value or below the NchiNyuroku2 entry.
        For j = 1 To 52
            For i = 1 To 52
                '位置　階段なら強制入力　ダンパ側面付荷重、変更届更新時
                If Not Val(SetugoKekka1(j, i)) = 0 And Not Val(SetugoKekka2(j, i)) = 0 And (Val(SetugoKekka1(j, i)) < Val(SetugoKekka2(j, i)) Or Val(SetugoKekka1(j, i)) < Val(NchiNyuroku2(j - 1, i - 1))) Then
                    ' With a positive NchiNyuroku1 entry, the cell also needs that entry to be
                    ' below the grid-2 value or the NchiNyuroku2 entry.
                    If Val(NchiNyuroku1(j - 1, i - 1)) > 0 Then
                        If Val(NchiNyuroku1(j - 1, i - 1)) < Val(SetugoKekka2(j, i)) Or Val(NchiNyuroku1(j - 1, i - 1)) < Val(NchiNyuroku2(j - 1, i - 1)) Then
                            If Hyo3Kekka1(j, i) <> Hyo3Kekka2(j, i) Then

                                ' The grid-2 label is copied into grid 1 with a "*" prefix and
                                ' without a leading "@", so "@AB" becomes "*AB".
                                Sagyo = Hyo3Kekka2(j, i)
                                If Strings.Left(Sagyo, 1) = "@" Then Sagyo = Mid(Sagyo, 2)
                                Hyo3Kekka1(j, i) = "*" & Sagyo
                            End If
                        End If
                    Else
                        If Hyo3Kekka1(j, i) <> Hyo3Kekka2(j, i) Then

                            Sagyo = Hyo3Kekka2(j, i)
                            If Strings.Left(Sagyo, 1) = "@" Then Sagyo = Mid(Sagyo, 2)
                            Hyo3Kekka1(j, i) = "*" & Sagyo
                        End If
                    End If
                End If
            Next
        Next
        ' When NanameSinCount is 0, each starred cell in grid 1 loses its value and keeps only its
        ' label.
        If NanameSinCount = 0 Then
            For j = 1 To 52
                For i = 1 To 52
                    If Strings.Left(Hyo3Kekka1(j, i), 1) = "*" Then
                        SetugoKekka1(j, i) = ""
                    End If
                Next
            Next
        End If

        ' HyoList1Count and HyoList2Count store the list sizes capped at 50, and an information
        ' message is shown for each list that exceeds the cap.
        If ListBox1.Items.Count > 50 Then
            HyoList1Count = 50
            MessageBox.Show("Ｘ方向で、柱位置数が、５０を超えました。" & vbCr & vbCr & "５０までの計算をします。", "柱位置数オーバー", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else
            HyoList1Count = ListBox1.Items.Count
        End If

        If ListBox2.Items.Count > 50 Then
            HyoList2Count = 50
            MessageBox.Show("Ｙ方向で、柱位置数が、５０を超えました。" & vbCr & vbCr & "５０までの計算をします。", "柱位置数オーバー", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            HyoList2Count = ListBox2.Items.Count
        End If
    End Sub

End Class
