' Loads a saved wall-check project from disk into the form's shared fields and controls. The file
' is read back as two large Object arrays, Kome first and then Kome2. Fixed slot ranges of these
' arrays are unpacked into header texts, forty wall-section rows (KabeDanmen), up to a thousand
' CAD elements (CadData), and optional axis data. Along the way each wall section gets a rating,
' and walls whose rating comes out as 0 are removed. The UI is then refreshed to match. Any
' runtime error goes to a handler that resets the form through FileNew.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chooses the source file by FileChk and reads it. It rebuilds wall sections and CAD rows from
    ''' fixed slots, asks the user which rating method to use, renumbers grouped elements and warns
    ''' about near-diagonal walls. It ends by setting weights and flags that the rest of the form
    ''' reads.
    ''' </summary>
    Private Sub data_read2()

        ' Kome and Kome2 have 36001 slots each. FileGet fills them in the order they were written,
        ' so Kome must always be read before Kome2.
        Dim Kome(36000) As Object
        Dim Kome2(36000) As Object
        Dim KabeData(10) As Object
        ' KabeDanmen has 40 wall-section rows. Columns 0-2 hold description texts and columns 3-11
        ' hold numbers from the file. Columns 12-14 are filled further down: 13 is a code chosen
        ' by brace size and 14 is a summed rating capped at 5.
        Dim KabeDanmen(39, 15) As Object
        Dim FName1 As String
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        ' noudo becomes True when the user answers No in the rating-method dialog. Each wall's
        ' rating is then taken from its own CadData column 14 instead of from KabeDanmen column
        ' 14.
        Dim noudo As Boolean
        ' From here on, any runtime error jumps to label1. That includes a short or malformed file
        ' and an out-of-range index.
        On Error GoTo label1

        ' Every exit path, including the missing-file path, the normal end and label1, puts the
        ' cursor back to Default.
        Cursor.Current = Cursors.WaitCursor
        ' FileChk 110 reads the path in the first ListBox1 item and 111 reads RirekiName. Any
        ' other value uses OpenFileDialog1. All three branches read the same two arrays in the
        ' same order.
        If FileChk = 110 Then
            FName1 = ListBox1.Items(0).ToString()
            ' Dir returns an empty string when nothing exists at the path. The user is warned and
            ' control jumps to 1050, so no loaded data is replaced.
            If Dir(FName1) = "" Then
                Cursor.Current = Cursors.Default
                MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GoTo 1050
            End If
            ' FreeFile supplies an unused file number. It is kept in the shared fileNO so that
            ' label1 can close it after an error.
            fileNO = FreeFile()
            FileOpen(fileNO, FName1, OpenMode.Binary, OpenAccess.Read)
            FileGet(fileNO, Kome)
            FileGet(fileNO, Kome2)
            FileClose(fileNO)
        ElseIf FileChk = 111 Then
            FName1 = RirekiName
            If Dir(FName1) = "" Then
                Cursor.Current = Cursors.Default
                MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GoTo 1050
            End If
            fileNO = FreeFile()
            FileOpen(fileNO, FName1, OpenMode.Binary, OpenAccess.Read)
            FileGet(fileNO, Kome)
            FileGet(fileNO, Kome2)
            FileClose(fileNO)
        Else
            FName1 = OpenFileDialog1.FileName

            If Dir(FName1) = "" Then
                Cursor.Current = Cursors.Default
                MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GoTo 1050
            End If
            fileNO = FreeFile()
            FileOpen(fileNO, OpenFileDialog1.FileName, OpenMode.Binary, OpenAccess.Read)
            FileGet(fileNO, Kome)
            FileGet(fileNO, Kome2)
            FileClose(fileNO)
        End If

        ' These panels stay hidden while fields are rebuilt. Panel設計概要 is shown again at the end
        ' of both the normal path and the error path.
        GroupBox49.Visible = False
        Group壁率比面積.Visible = False
        Panel設計概要.Visible = False

        ' Kome slots 20-31 hold the twelve Komoku header texts that later fill the design-summary
        ' text boxes.
        For i = 0 To 11
            Komoku(i) = Kome(20 + i)
        Next i
        YaneSyurui = Kome(100)
        Kaidate = Kome(101)
        ' LineCount comes from the file and bounds the renumbering and diagonal-wall loops below,
        ' so a wrong value there changes which CadData rows they visit.
        LineCount = Kome(200)
        Kaku4Count = Kome(201)
        ' The stored value is divided by 4, so a stored 3640 gives a GRID of 910.
        GRID = Kome(202) / 4 'マルチ用追加 倍率０．８ （ ｍｍ ）×　１．２５　単位グリッド
        Text単位グリッド.Text = GRID
        ' Rows 0-9 are read from Kome in 11-slot blocks starting at slot 300. For example, row 2
        ' reads slots 322-332.
        For i = 0 To 9
            'As Objectにて、文字列で保存ができなくなっているので、ｖａｌで数値変換

            If Kome(300 + i * 11) <> "0" Then
                ' A text slot holding "0" is skipped, so that cell keeps Nothing rather than the
                ' text "0". Later InStr tests then find no match in it.
                KabeDanmen(i, 0) = Kome(300 + i * 11)
            End If
            If Kome(301 + i * 11) <> "0" Then
                KabeDanmen(i, 1) = Kome(301 + i * 11)
            End If
            If Kome(302 + i * 11) <> "0" Then
                KabeDanmen(i, 2) = Kome(302 + i * 11)
            End If

            ' Slots 303-310 map to columns 3-6 and 8-11. Column 7 is skipped here because it comes
            ' from a separate block at Kome 410+i.
            KabeDanmen(i, 3) = Val(Kome(303 + i * 11))
            KabeDanmen(i, 4) = Val(Kome(304 + i * 11))
            KabeDanmen(i, 5) = Val(Kome(305 + i * 11))
            KabeDanmen(i, 6) = Val(Kome(306 + i * 11))
            KabeDanmen(i, 8) = Val(Kome(307 + i * 11))
            KabeDanmen(i, 9) = Val(Kome(308 + i * 11))
            KabeDanmen(i, 10) = Val(Kome(309 + i * 11))
            KabeDanmen(i, 11) = Val(Kome(310 + i * 11))

            ' Column 7 acts as a multiplier. Column 11 is recomputed below only when it lies
            ' strictly between 0 and 1; otherwise the stored column 11 is kept.
            KabeDanmen(i, 7) = Val(Kome(410 + i))
            '複数の土塗壁の長さの加算

            If Val(KabeDanmen(i, 7)) > 0 And Val(KabeDanmen(i, 7)) < 1 Then
                ' For 土塗壁 筋かい texts, a fixed part of column 9 (260, 400, 640 or 700) is kept in
                ' full and only the remainder is scaled. For example, 5cm未満 with col8=100,
                ' col9=1260, col7=0.5 and col10=0 gives 100+260+1000*0.5 = 860.
                If InStr(KabeDanmen(i, 1), "土塗壁 5cm未満 筋かい") > 0 Then
                    KabeDanmen(i, 11) = Val(KabeDanmen(i, 8)) + 70 * 2 + 60 * 2 + (Val(KabeDanmen(i, 9)) - 70 * 2 - 60 * 2) * Val(KabeDanmen(i, 7)) + Val(KabeDanmen(i, 10))
                ElseIf InStr(KabeDanmen(i, 1), "土塗壁 5cm以上7cm未満 筋かい") > 0 Then
                    KabeDanmen(i, 11) = Val(KabeDanmen(i, 8)) + 400 + (Val(KabeDanmen(i, 9)) - 400) * Val(KabeDanmen(i, 7)) + Val(KabeDanmen(i, 10))
                ElseIf InStr(KabeDanmen(i, 1), "土塗壁 7cm以上9cm未満 筋かい") > 0 Then
                    KabeDanmen(i, 11) = Val(KabeDanmen(i, 8)) + 640 + (Val(KabeDanmen(i, 9)) - 640) * Val(KabeDanmen(i, 7)) + Val(KabeDanmen(i, 10))
                ElseIf InStr(KabeDanmen(i, 1), "土塗壁 9cm以上 筋かい") > 0 Then
                    KabeDanmen(i, 11) = Val(KabeDanmen(i, 8)) + 700 + (Val(KabeDanmen(i, 9)) - 700) * Val(KabeDanmen(i, 7)) + Val(KabeDanmen(i, 10))
                Else
                    ' A description that matches none of the four texts has all of column 9 scaled
                    ' by column 7, before columns 8 and 10 are added.
                    KabeDanmen(i, 11) = Val(KabeDanmen(i, 8)) + Val(KabeDanmen(i, 9)) * Val(KabeDanmen(i, 7)) + Val(KabeDanmen(i, 10))
                End If
                ' Fix truncates toward zero, so column 11 stays a whole number; for example, 860.7
                ' is stored as 860.
                KabeDanmen(i, 11) = Fix(KabeDanmen(i, 11))
            End If
        Next i

        ' Rows 10-19 use the same 11-slot layout, read from Kome2 starting at slot 13700, with
        ' their column 7 at 13810+i. Column 11 is recomputed by the same rule as rows 0-9.
        For i = 0 To 9
            If Kome2(13700 + i * 11) <> "0" Then
                KabeDanmen(i + 10, 0) = Kome2(13700 + i * 11)
            End If
            If Kome2(13701 + i * 11) <> "0" Then
                KabeDanmen(i + 10, 1) = Kome2(13701 + i * 11)
            End If
            If Kome2(13702 + i * 11) <> "0" Then
                KabeDanmen(i + 10, 2) = Kome2(13702 + i * 11)
            End If

            KabeDanmen(i + 10, 3) = Val(Kome2(13703 + i * 11))
            KabeDanmen(i + 10, 4) = Val(Kome2(13704 + i * 11))
            KabeDanmen(i + 10, 5) = Val(Kome2(13705 + i * 11))
            KabeDanmen(i + 10, 6) = Val(Kome2(13706 + i * 11))
            KabeDanmen(i + 10, 8) = Val(Kome2(13707 + i * 11))
            KabeDanmen(i + 10, 9) = Val(Kome2(13708 + i * 11))
            KabeDanmen(i + 10, 10) = Val(Kome2(13709 + i * 11))
            KabeDanmen(i + 10, 11) = Val(Kome2(13710 + i * 11))

            KabeDanmen(i + 10, 7) = Val(Kome2(13810 + i))

            If (Val(KabeDanmen(i + 10, 7)) > 0 And Val(KabeDanmen(i + 10, 7)) < 1) Then
                If InStr(KabeDanmen(i + 10, 1), "土塗壁 5cm未満 筋かい") > 0 Then
                    KabeDanmen(i + 10, 11) = Val(KabeDanmen(i + 10, 8)) + 70 * 2 + 60 * 2 + (Val(KabeDanmen(i + 10, 9)) - 70 * 2 - 60 * 2) * Val(KabeDanmen(i + 10, 7)) + Val(KabeDanmen(i + 10, 10))
                ElseIf InStr(KabeDanmen(i + 10, 1), "土塗壁 5cm以上7cm未満 筋かい") > 0 Then
                    KabeDanmen(i + 10, 11) = Val(KabeDanmen(i + 10, 8)) + 400 + (Val(KabeDanmen(i + 10, 9)) - 400) * Val(KabeDanmen(i + 10, 7)) + Val(KabeDanmen(i + 10, 10))
                ElseIf InStr(KabeDanmen(i + 10, 1), "土塗壁 7cm以上9cm未満 筋かい") > 0 Then
                    KabeDanmen(i + 10, 11) = Val(KabeDanmen(i + 10, 8)) + 640 + (Val(KabeDanmen(i + 10, 9)) - 640) * Val(KabeDanmen(i + 10, 7)) + Val(KabeDanmen(i + 10, 10))
                ElseIf InStr(KabeDanmen(i + 10, 1), "土塗壁 9cm以上 筋かい") > 0 Then
                    KabeDanmen(i + 10, 11) = Val(KabeDanmen(i + 10, 8)) + 700 + (Val(KabeDanmen(i + 10, 9)) - 700) * Val(KabeDanmen(i + 10, 7)) + Val(KabeDanmen(i + 10, 10))
                Else
                    KabeDanmen(i + 10, 11) = Val(KabeDanmen(i + 10, 8)) + Val(KabeDanmen(i + 10, 9)) * Val(KabeDanmen(i + 10, 7)) + Val(KabeDanmen(i + 10, 10))
                End If
                KabeDanmen(i + 10, 11) = Fix(KabeDanmen(i + 10, 11))
            End If
        Next i

        ' Rows 20-29 use the same layout from Kome2 slot 13900, with multipliers at 14010+i.
        For i = 0 To 9
            If Kome2(13900 + i * 11) <> "0" Then
                KabeDanmen(i + 20, 0) = Kome2(13900 + i * 11)
            End If
            If Kome2(13901 + i * 11) <> "0" Then
                KabeDanmen(i + 20, 1) = Kome2(13901 + i * 11)
            End If
            If Kome2(13902 + i * 11) <> "0" Then
                KabeDanmen(i + 20, 2) = Kome2(13902 + i * 11)
            End If

            KabeDanmen(i + 20, 3) = Val(Kome2(13903 + i * 11))
            KabeDanmen(i + 20, 4) = Val(Kome2(13904 + i * 11))
            KabeDanmen(i + 20, 5) = Val(Kome2(13905 + i * 11))
            KabeDanmen(i + 20, 6) = Val(Kome2(13906 + i * 11))
            KabeDanmen(i + 20, 8) = Val(Kome2(13907 + i * 11))
            KabeDanmen(i + 20, 9) = Val(Kome2(13908 + i * 11))
            KabeDanmen(i + 20, 10) = Val(Kome2(13909 + i * 11))
            KabeDanmen(i + 20, 11) = Val(Kome2(13910 + i * 11))

            KabeDanmen(i + 20, 7) = Val(Kome2(14010 + i))

            If (Val(KabeDanmen(i + 20, 7)) > 0 And Val(KabeDanmen(i + 20, 7)) < 1) Then
                If InStr(KabeDanmen(i + 20, 1), "土塗壁 5cm未満 筋かい") > 0 Then
                    KabeDanmen(i + 20, 11) = Val(KabeDanmen(i + 20, 8)) + 70 * 2 + 60 * 2 + (Val(KabeDanmen(i + 20, 9)) - 70 * 2 - 60 * 2) * Val(KabeDanmen(i + 20, 7)) + Val(KabeDanmen(i + 20, 10))
                ElseIf InStr(KabeDanmen(i + 20, 1), "土塗壁 5cm以上7cm未満 筋かい") > 0 Then
                    KabeDanmen(i + 20, 11) = Val(KabeDanmen(i + 20, 8)) + 400 + (Val(KabeDanmen(i + 20, 9)) - 400) * Val(KabeDanmen(i + 20, 7)) + Val(KabeDanmen(i + 20, 10))
                ElseIf InStr(KabeDanmen(i + 20, 1), "土塗壁 7cm以上9cm未満 筋かい") > 0 Then
                    KabeDanmen(i + 20, 11) = Val(KabeDanmen(i + 20, 8)) + 640 + (Val(KabeDanmen(i + 20, 9)) - 640) * Val(KabeDanmen(i + 20, 7)) + Val(KabeDanmen(i + 20, 10))
                ElseIf InStr(KabeDanmen(i + 20, 1), "土塗壁 9cm以上 筋かい") > 0 Then
                    KabeDanmen(i + 20, 11) = Val(KabeDanmen(i + 20, 8)) + 700 + (Val(KabeDanmen(i + 20, 9)) - 700) * Val(KabeDanmen(i + 20, 7)) + Val(KabeDanmen(i + 20, 10))
                Else
                    KabeDanmen(i + 20, 11) = Val(KabeDanmen(i + 20, 8)) + Val(KabeDanmen(i + 20, 9)) * Val(KabeDanmen(i + 20, 7)) + Val(KabeDanmen(i + 20, 10))
                End If
                KabeDanmen(i + 20, 11) = Fix(KabeDanmen(i + 20, 11))
            End If
        Next i

        ' Rows 30-39 use the same layout from Kome2 slot 14100, with multipliers at 14210+i.
        For i = 0 To 9
            If Kome2(14100 + i * 11) <> "0" Then
                KabeDanmen(i + 30, 0) = Kome2(14100 + i * 11)
            End If
            If Kome2(14101 + i * 11) <> "0" Then
                KabeDanmen(i + 30, 1) = Kome2(14101 + i * 11)
            End If
            If Kome2(14102 + i * 11) <> "0" Then
                KabeDanmen(i + 30, 2) = Kome2(14102 + i * 11)
            End If

            KabeDanmen(i + 30, 3) = Val(Kome2(14103 + i * 11))
            KabeDanmen(i + 30, 4) = Val(Kome2(14104 + i * 11))
            KabeDanmen(i + 30, 5) = Val(Kome2(14105 + i * 11))
            KabeDanmen(i + 30, 6) = Val(Kome2(14106 + i * 11))
            KabeDanmen(i + 30, 8) = Val(Kome2(14107 + i * 11))
            KabeDanmen(i + 30, 9) = Val(Kome2(14108 + i * 11))
            KabeDanmen(i + 30, 10) = Val(Kome2(14109 + i * 11))
            KabeDanmen(i + 30, 11) = Val(Kome2(14110 + i * 11))

            KabeDanmen(i + 30, 7) = Val(Kome2(14210 + i))

            If (Val(KabeDanmen(i + 30, 7)) > 0 And Val(KabeDanmen(i + 30, 7)) < 1) Then
                If InStr(KabeDanmen(i + 30, 1), "土塗壁 5cm未満 筋かい") > 0 Then
                    KabeDanmen(i + 30, 11) = Val(KabeDanmen(i + 30, 8)) + 70 * 2 + 60 * 2 + (Val(KabeDanmen(i + 30, 9)) - 70 * 2 - 60 * 2) * Val(KabeDanmen(i + 30, 7)) + Val(KabeDanmen(i + 30, 10))
                ElseIf InStr(KabeDanmen(i + 30, 1), "土塗壁 5cm以上7cm未満 筋かい") > 0 Then
                    KabeDanmen(i + 30, 11) = Val(KabeDanmen(i + 30, 8)) + 400 + (Val(KabeDanmen(i + 30, 9)) - 400) * Val(KabeDanmen(i + 30, 7)) + Val(KabeDanmen(i + 30, 10))
                ElseIf InStr(KabeDanmen(i + 30, 1), "土塗壁 7cm以上9cm未満 筋かい") > 0 Then
                    KabeDanmen(i + 30, 11) = Val(KabeDanmen(i + 30, 8)) + 640 + (Val(KabeDanmen(i + 30, 9)) - 640) * Val(KabeDanmen(i + 30, 7)) + Val(KabeDanmen(i + 30, 10))
                ElseIf InStr(KabeDanmen(i + 30, 1), "土塗壁 9cm以上 筋かい") > 0 Then
                    KabeDanmen(i + 30, 11) = Val(KabeDanmen(i + 30, 8)) + 700 + (Val(KabeDanmen(i + 30, 9)) - 700) * Val(KabeDanmen(i + 30, 7)) + Val(KabeDanmen(i + 30, 10))
                Else
                    KabeDanmen(i + 30, 11) = Val(KabeDanmen(i + 30, 8)) + Val(KabeDanmen(i + 30, 9)) * Val(KabeDanmen(i + 30, 7)) + Val(KabeDanmen(i + 30, 10))
                End If
                KabeDanmen(i + 30, 11) = Fix(KabeDanmen(i + 30, 11))
            End If
        Next i

        ' The two branches below rate every row almost the same way. When Kome slot 110 is 1, the
        ' text 壁仕様不明 also adds 1 and the sheathing test looks for シージングボード. Otherwise the
        ' sheathing test looks for the half-width ｼｰｼﾞﾝｸﾞｲﾝｼｭﾚｰｼｮﾝﾎﾞｰﾄﾞ text and there is no 壁仕様不明
        ' case.
        If Val(Kome(110)) = 1 Then '180802追加

            For i = 0 To 39

                ' Column 14 starts again at 0 for each row, so a row's rating is built only from
                ' that row's own description texts.
                KabeDanmen(i, 14) = 0
                ' Column 12 is copied from Kome slots 440-479, one slot per row.
                KabeDanmen(i, 12) = Kome(440 + i)
                ' The first brace size found in column 1 sets code column 13 and adds to column
                ' 14; for example, "45*90" with タスキ gives code 6 and adds 4. For 鉄筋9φ, 15*90 and
                ' 壁仕様不明, column 13 is left as it was.
                If InStr(KabeDanmen(i, 1), "30*90") <> 0 Then
                    If InStr(KabeDanmen(i, 1), "タスキ") <> 0 Then
                        KabeDanmen(i, 13) = 3
                        KabeDanmen(i, 14) = KabeDanmen(i, 14) + 3
                    Else
                        KabeDanmen(i, 13) = 1
                        KabeDanmen(i, 14) = KabeDanmen(i, 14) + 1.5
                    End If

                ElseIf InStr(KabeDanmen(i, 1), "45*90") <> 0 Then
                    If InStr(KabeDanmen(i, 1), "タスキ") <> 0 Then
                        KabeDanmen(i, 13) = 6
                        KabeDanmen(i, 14) = KabeDanmen(i, 14) + 4
                    Else
                        KabeDanmen(i, 13) = 4
                        KabeDanmen(i, 14) = KabeDanmen(i, 14) + 2
                    End If

                ElseIf InStr(KabeDanmen(i, 1), "90*90") <> 0 Then
                    If InStr(KabeDanmen(i, 1), "タスキ") <> 0 Then
                        KabeDanmen(i, 13) = 9
                        KabeDanmen(i, 14) = KabeDanmen(i, 14) + 5
                    Else
                        KabeDanmen(i, 13) = 7
                        KabeDanmen(i, 14) = KabeDanmen(i, 14) + 3
                    End If
                ElseIf InStr(KabeDanmen(i, 1), "鉄筋9φ") <> 0 Then
                    If InStr(KabeDanmen(i, 1), "タスキ") <> 0 Then
                        KabeDanmen(i, 14) = KabeDanmen(i, 14) + 2
                    Else
                        KabeDanmen(i, 14) = KabeDanmen(i, 14) + 1
                    End If
                ElseIf InStr(KabeDanmen(i, 1), "15*90") <> 0 Then
                    If InStr(KabeDanmen(i, 1), "タスキ") <> 0 Then
                        KabeDanmen(i, 14) = KabeDanmen(i, 14) + 2
                    Else
                        KabeDanmen(i, 14) = KabeDanmen(i, 14) + 1
                    End If
                ElseIf InStr(KabeDanmen(i, 1), "壁仕様不明") <> 0 Then
                    KabeDanmen(i, 14) = KabeDanmen(i, 14) + 1

                Else
                    KabeDanmen(i, 13) = 0
                End If
                ' 土塗壁 adds 1.5 when the text contains 9cm以上 or 7cm以上, and 0.5 otherwise, on top of
                ' any brace amount. "5cm以上7cm未満" contains neither of those texts, so it adds 0.5.
                If InStr(KabeDanmen(i, 1), "土塗壁") <> 0 Then
                    If InStr(KabeDanmen(i, 1), "9cm以上") <> 0 Or InStr(KabeDanmen(i, 1), "7cm以上") <> 0 Then
                        KabeDanmen(i, 14) = KabeDanmen(i, 14) + 1.5
                    Else
                        KabeDanmen(i, 14) = KabeDanmen(i, 14) + 0.5
                    End If

                End If
                'ここから
                For j = 0 To 1
                    ' With j at 0 and then 1, the loop tests columns 0 and 2, the two face texts,
                    ' and each face adds on its own. For example, 構造用合板 without 胴縁 on both faces
                    ' adds 2.5 twice.
                    If InStr(KabeDanmen(i, j * 2), "木摺り") <> 0 Then
                        KabeDanmen(i, 14) = KabeDanmen(i, 14) + 0.5
                    ElseIf InStr(KabeDanmen(i, j * 2), "構造用合板") <> 0 Then
                        If InStr(KabeDanmen(i, j * 2), "胴縁") <> 0 Then
                            KabeDanmen(i, 14) = KabeDanmen(i, 14) + 0.5
                        Else
                            KabeDanmen(i, 14) = KabeDanmen(i, 14) + 2.5
                        End If
                    End If

                    ' The board types in these two blocks count only when TSdataChk1 or TSdataChk2
                    ' is 1. Each board test is a separate If, so a text naming two listed
                    ' materials adds both amounts.
                    If TSdataChk1 = 1 Then
                        If InStr(KabeDanmen(i, j * 2), "石膏ボード張") <> 0 Then
                            If InStr(KabeDanmen(i, j * 2), "胴縁") <> 0 Then
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 0.5
                            Else
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 1
                            End If
                        End If
                    End If

                    If TSdataChk2 = 1 Then
                        If InStr(KabeDanmen(i, j * 2), "構造用パネル") <> 0 Then
                            If InStr(KabeDanmen(i, j * 2), "胴縁") <> 0 Then
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 0.5
                            Else
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 2.5
                            End If
                        End If
                        If InStr(KabeDanmen(i, j * 2), "硬質木片セメント板") <> 0 Or InStr(KabeDanmen(i, j * 2), "炭酸マグネシウム板") <> 0 Then
                            If InStr(KabeDanmen(i, j * 2), "胴縁") <> 0 Then
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 0.5
                            Else
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 2
                            End If
                        End If
                        If InStr(KabeDanmen(i, j * 2), "フレキシブルボード") <> 0 Then
                            If InStr(KabeDanmen(i, j * 2), "胴縁") <> 0 Then
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 0.5
                            Else
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 2
                            End If
                        End If
                        If InStr(KabeDanmen(i, j * 2), "パルプセメント板") <> 0 Then
                            If InStr(KabeDanmen(i, j * 2), "胴縁") <> 0 Then
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 0.5
                            Else
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 1.5
                            End If
                        End If
                        If InStr(KabeDanmen(i, j * 2), "シージングボード") <> 0 Then
                            If InStr(KabeDanmen(i, j * 2), "胴縁") <> 0 Then
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 0.5
                            Else
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 1
                            End If
                        End If
                        If InStr(KabeDanmen(i, j * 2), "ラスシート") <> 0 Then
                            If InStr(KabeDanmen(i, j * 2), "胴縁") <> 0 Then
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 0.5
                            Else
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 1
                            End If
                        End If
                    End If


                Next j
                'ここまでloop

                If KabeDanmen(i, 14) > 5 Then
                    ' Ratings are capped at 5. For example, 45*90 タスキ (4) plus 構造用合板 on one face
                    ' (2.5) sums to 6.5 and is stored as 5.
                    KabeDanmen(i, 14) = 5
                End If
                '新ここまで
            Next i
        Else
            'ここから物
            For i = 0 To 39

                ' The rating starts again at 0 for each row, and column 12 again comes from Kome
                ' 440+i, as in the other branch.
                KabeDanmen(i, 14) = 0
                KabeDanmen(i, 12) = Kome(440 + i)
                ' The brace sizes give the same codes and amounts as in the other branch, but
                ' there is no 壁仕様不明 case here.
                If InStr(KabeDanmen(i, 1), "30*90") <> 0 Then
                    If InStr(KabeDanmen(i, 1), "タスキ") <> 0 Then
                        KabeDanmen(i, 13) = 3
                        KabeDanmen(i, 14) = KabeDanmen(i, 14) + 3
                    Else
                        KabeDanmen(i, 13) = 1
                        KabeDanmen(i, 14) = KabeDanmen(i, 14) + 1.5
                    End If

                ElseIf InStr(KabeDanmen(i, 1), "45*90") <> 0 Then
                    If InStr(KabeDanmen(i, 1), "タスキ") <> 0 Then
                        KabeDanmen(i, 13) = 6
                        KabeDanmen(i, 14) = KabeDanmen(i, 14) + 4
                    Else
                        KabeDanmen(i, 13) = 4
                        KabeDanmen(i, 14) = KabeDanmen(i, 14) + 2
                    End If

                ElseIf InStr(KabeDanmen(i, 1), "90*90") <> 0 Then
                    If InStr(KabeDanmen(i, 1), "タスキ") <> 0 Then
                        KabeDanmen(i, 13) = 9
                        KabeDanmen(i, 14) = KabeDanmen(i, 14) + 5
                    Else
                        KabeDanmen(i, 13) = 7
                        KabeDanmen(i, 14) = KabeDanmen(i, 14) + 3
                    End If
                ElseIf InStr(KabeDanmen(i, 1), "鉄筋9φ") <> 0 Then
                    If InStr(KabeDanmen(i, 1), "タスキ") <> 0 Then
                        KabeDanmen(i, 14) = KabeDanmen(i, 14) + 2
                    Else
                        KabeDanmen(i, 14) = KabeDanmen(i, 14) + 1
                    End If
                ElseIf InStr(KabeDanmen(i, 1), "15*90") <> 0 Then
                    If InStr(KabeDanmen(i, 1), "タスキ") <> 0 Then
                        KabeDanmen(i, 14) = KabeDanmen(i, 14) + 2
                    Else
                        KabeDanmen(i, 14) = KabeDanmen(i, 14) + 1
                    End If
                Else
                    KabeDanmen(i, 13) = 0
                End If
                If InStr(KabeDanmen(i, 1), "土塗壁") <> 0 Then
                    If InStr(KabeDanmen(i, 1), "9cm以上") <> 0 Or InStr(KabeDanmen(i, 1), "7cm以上") <> 0 Then
                        KabeDanmen(i, 14) = KabeDanmen(i, 14) + 1.5
                    Else
                        KabeDanmen(i, 14) = KabeDanmen(i, 14) + 0.5
                    End If

                End If

                'ここから
                For j = 0 To 1
                    ' The face texts in columns 0 and 2 are scored with the same amounts as in the
                    ' other branch.
                    If InStr(KabeDanmen(i, j * 2), "木摺り") <> 0 Then
                        KabeDanmen(i, 14) = KabeDanmen(i, 14) + 0.5
                    ElseIf InStr(KabeDanmen(i, j * 2), "構造用合板") <> 0 Then
                        If InStr(KabeDanmen(i, j * 2), "胴縁") <> 0 Then
                            KabeDanmen(i, 14) = KabeDanmen(i, 14) + 0.5
                        Else
                            KabeDanmen(i, 14) = KabeDanmen(i, 14) + 2.5
                        End If
                    End If

                    If TSdataChk1 = 1 Then
                        If InStr(KabeDanmen(i, j * 2), "石膏ボード張") <> 0 Then
                            If InStr(KabeDanmen(i, j * 2), "胴縁") <> 0 Then
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 0.5
                            Else
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 1
                            End If
                        End If
                    End If

                    If TSdataChk2 = 1 Then
                        ' The material amounts here match the other branch. The only difference is
                        ' the half-width sheathing text tested further down.
                        If InStr(KabeDanmen(i, j * 2), "硬質木片セメント板") <> 0 Or InStr(KabeDanmen(i, j * 2), "炭酸マグネシウム板") <> 0 Then
                            If InStr(KabeDanmen(i, j * 2), "胴縁") <> 0 Then
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 0.5
                            Else
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 2
                            End If
                        End If
                        If InStr(KabeDanmen(i, j * 2), "構造用パネル") <> 0 Then
                            If InStr(KabeDanmen(i, j * 2), "胴縁") <> 0 Then
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 0.5
                            Else
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 2.5
                            End If
                        End If
                        If InStr(KabeDanmen(i, j * 2), "フレキシブルボード") <> 0 Then
                            If InStr(KabeDanmen(i, j * 2), "胴縁") <> 0 Then
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 0.5
                            Else
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 2
                            End If
                        End If
                        If InStr(KabeDanmen(i, j * 2), "パルプセメント板") <> 0 Then
                            If InStr(KabeDanmen(i, j * 2), "胴縁") <> 0 Then
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 0.5
                            Else
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 1.5
                            End If
                        End If
                        If InStr(KabeDanmen(i, j * 2), "ｼｰｼﾞﾝｸﾞｲﾝｼｭﾚｰｼｮﾝﾎﾞｰﾄﾞ") <> 0 Then
                            If InStr(KabeDanmen(i, j * 2), "胴縁") <> 0 Then
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 0.5
                            Else
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 1
                            End If
                        End If
                        If InStr(KabeDanmen(i, j * 2), "ラスシート") <> 0 Then
                            If InStr(KabeDanmen(i, j * 2), "胴縁") <> 0 Then
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 0.5
                            Else
                                KabeDanmen(i, 14) = KabeDanmen(i, 14) + 1
                            End If
                        End If
                    End If


                Next j
                'ここまでloop

                If KabeDanmen(i, 14) > 5 Then
                    ' The same cap of 5 applies, so any later lookup of column 14 never exceeds 5.
                    KabeDanmen(i, 14) = 5
                End If
                '新ここまで
            Next i
            'ここまで
        End If
        ' Yes keeps the ratings built from the wall descriptions above. No sets noudo, so each
        ' wall's rating is derived from its own column 14 divided by 1.96.
        If MessageBox.Show("壁倍率算定方法を、選択してください。" & Chr(13) & Chr(13) & "はい　：壁仕様から壁倍率算定" & Chr(13) & "いいえ：壁耐力／１．９６＝壁倍率" & Chr(13) & Chr(13) & "詳細は、操作説明書参照", "壁倍率算定方法", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then           ' ここにOK時の処理
            noudo = False
        Else
            noudo = True
        End If

        k = 0
        ' Elements 1-700 are 40-slot records in Kome starting at slot 1040, and only the first 16
        ' slots of each are copied into CadData. A record whose slot 0 holds one of the eleven
        ' listed codes is skipped, and its CadData row is left untouched.
        For i = 1 To 700

            If Kome(1000 + i * 40) = 200 Or Kome(1000 + i * 40) = 201 Or Kome(1000 + i * 40) = 7 Or Kome(1000 + i * 40) = 9 Or Kome(1000 + i * 40) = 12 Or Kome(1000 + i * 40) = 13 Or Kome(1000 + i * 40) = 14 Or Kome(1000 + i * 40) = 41 Or Kome(1000 + i * 40) = 71 Or Kome(1000 + i * 40) = 72 Or Kome(1000 + i * 40) = 73 Then
            Else
                For j = 0 To 15
                    CadData(i, j) = Kome(1000 + i * 40 + j)
                Next j
                ' For type 4 records, a positive value in record slot 20 clears the whole row.
                ' Otherwise column 9 holds a 1-based section number, so section 5 is looked up in
                ' KabeDanmen row 4.
                If CadData(i, 0) = 4 Then
                    If Val(Kome(1000 + i * 40 + 20)) > 0 Then
                        For j = 0 To 15
                            CadData(i, j) = 0
                        Next j
                    Else
                        ' Column 11 must be read before column 9 is overwritten below, because
                        ' this lookup uses column 9 as the section index.
                        CadData(i, 11) = KabeDanmen(CadData(i, 9) - 1, 13)

                        CadData(i, 5) = 0
                        CadData(i, 6) = 2
                        CadData(i, 7) = 20
                        If noudo = True Then
                            ' The value is multiplied by 100 and divided by 1.96, then 0.01 is
                            ' added and the result truncated and divided by 100, keeping two
                            ' decimals. For example, 3.0 gives 153.06+0.01, truncated to 153, so
                            ' 1.53; 9.8 gives 5.00.
                            CadData(i, 9) = Fix(CadData(i, 14) * 100 / 1.96 + 0.01) / 100
                            If CadData(i, 9) > 5 Then
                                CadData(i, 9) = 5
                            End If
                        Else
                            ' Here the section's KabeDanmen column 14 is used, still indexed by
                            ' the original section number held in column 9.
                            CadData(i, 9) = KabeDanmen(CadData(i, 9) - 1, 14)
                        End If
                        CadData(i, 10) = 30
                        CadData(i, 13) = 0 '壁の色のため
                        CadData(i, 14) = 0 '壁の色のため
                        CadData(i, 15) = 0 '壁の色のため
                        ' A wall whose rating ends at 0 is cleared completely. This happens, for
                        ' example, when its section description matched none of the texts scored
                        ' above.
                        If CadData(i, 9) = 0 Then
                            For j = 0 To 15
                                CadData(i, j) = 0
                            Next j
                        End If
                    End If
                End If
            End If
        Next i
        ' Elements 701-1000 come from Kome2 starting at slot 40, with the same 40-slot layout, the
        ' same skip codes and the same wall handling.
        For i = 1 To 300
            If Kome2(i * 40) = 200 Or Kome2(i * 40) = 201 Or Kome2(i * 40) = 7 Or Kome2(i * 40) = 9 Or Kome2(i * 40) = 12 Or Kome2(i * 40) = 13 Or Kome2(i * 40) = 14 Or Kome2(i * 40) = 41 Or Kome2(i * 40) = 71 Or Kome2(i * 40) = 72 Or Kome2(i * 40) = 73 Then

            Else
                For j = 0 To 15
                    CadData(i + 700, j) = Kome2(i * 40 + j)
                Next j
                If CadData(i + 700, 0) = 4 Then
                    If Val(Kome2(i * 40 + 20)) > 0 Then
                        For j = 0 To 15
                            CadData(i + 700, j) = 0
                        Next j
                    Else
                        CadData(i + 700, 11) = KabeDanmen(CadData(i + 700, 9) - 1, 13)
                        CadData(i + 700, 5) = 0
                        CadData(i + 700, 6) = 2
                        CadData(i + 700, 7) = 20
                        If noudo = True Then
                            CadData(i + 700, 9) = Fix(CadData(i + 700, 14) * 100 / 1.96 + 0.01) / 100
                            If CadData(i + 700, 9) > 5 Then
                                CadData(i + 700, 9) = 5
                            End If
                        Else
                            CadData(i + 700, 9) = KabeDanmen(CadData(i + 700, 9) - 1, 14)
                        End If
                        CadData(i + 700, 10) = 30
                        CadData(i + 700, 13) = 0 '壁の色のため
                        CadData(i + 700, 14) = 0 '壁の色のため
                        CadData(i + 700, 15) = 0 '壁の色のため
                        If CadData(i + 700, 9) = 0 Then
                            For j = 0 To 15
                                CadData(i + 700, j) = 0
                            Next j
                        End If
                    End If
                End If
            End If
        Next i
        '変更　2014/08/03
        If Val(Kome2(35324)) = 1 Then

            ' Axis data is read only when Kome2 slot 35324 is 1. Otherwise SinData, NanameSinData
            ' and the counts keep whatever they already held.
            For i = 1 To 100
                For j = 0 To 18
                    ' 100 axis records of 19 values each are read from 20-slot blocks starting at
                    ' Kome2 slot 33020.
                    SinData(i, j) = Kome2(33000 + i * 20 + j)
                Next j
            Next i
            NanameSinCount = Kome2(35099)
            For i = 1 To 20
                For j = 0 To 9
                    ' 20 diagonal-axis records of 10 values each are read from Kome2 starting at
                    ' slot 35110.
                    NanameSinData(i, j) = Kome2(35100 + i * 10 + j)
                Next j
            Next i
            XJikumei = Val(Kome2(35320))
            YJikumei = Val(Kome2(35321))
            SinGenten = Val(Kome2(35322))

            '3041025
            If Kome2(35325) = "True" Or Kome2(35325) = "False" Then
                任意軸名ToolStripMenuItem.Checked = Kome2(35325)
                ' The menu check state is loaded only when the stored text is exactly "True" or
                ' "False". 環境設定内容 is then checked exactly when 任意軸名 is not, and デフォルト is cleared
                ' in both cases.
                If 任意軸名ToolStripMenuItem.Checked = True Then
                    環境設定内容ToolStripMenuItem.Checked = False
                    デフォルトToolStripMenuItem.Checked = False
                Else
                    環境設定内容ToolStripMenuItem.Checked = True
                    デフォルトToolStripMenuItem.Checked = False
                End If
            End If

            ' These counts are assigned without Val, so the stored objects are converted as they
            ' are. DFSinCount then copies SinCount.
            SinCount = Kome2(35330)
            XSinCount = Kome2(35331)
            YSinCount = Kome2(35332)

            '3041025ここまで
            DFSinCount = SinCount
        End If
        ' For each old number j from 1 to 50, type 5 and 51 elements whose column 9 equals j are
        ' given new numbers in runs of three. The ik counter carries across j, and k advances only
        ' after a third element. For example, three elements numbered 4 and three numbered 9
        ' become 1 and 2, and Kaku3Count ends at 2.
        k = 0
        Dim ik As Integer
        ik = 0
        For j = 1 To 50 '座標補正
            For i = 1 To LineCount
                If (CadData(i, 0) = 5 Or CadData(i, 0) = 51) And CadData(i, 9) = j Then
                    If ik = 0 And k = 0 Then
                        k = 1
                    End If
                    ik = ik + 1
                    CadData(i, 9) = k
                    Kaku3Count = k
                    If ik = 3 Then
                        k = k + 1
                        ik = 0
                        ' After the third element is found, the scan for the current j stops, so
                        ' any later element with the same old number keeps its old value.
                        Exit For
                    End If
                End If
            Next i
        Next j
        ' The title shows Komoku(0), the project name read from the file, unless FormNameChk asks
        ' for FileName.
        If FormNameChk = False Then
            Text = "壁Ｃｈｅｃｋ５　　　" & Komoku(0)
        Else
            Text = "壁Ｃｈｅｃｋ５　　　" & FileName
        End If
        Text工事名称.Text = Komoku(0)
        Text設計郵便.Text = Komoku(1)
        Text設計住所１.Text = Komoku(2)
        Text設計事名１.Text = Komoku(3)
        Text設計氏名.Text = Komoku(4)
        Text設計電話.Text = Komoku(5)
        Text設計事登録.Text = Komoku(6)
        Text設計資格.Text = Komoku(7)
        Text工事場所.Text = Komoku(8)
        Text提出年月日.Text = Komoku(9)
        Text設計住所２.Text = Komoku(10)
        Text設計事名２.Text = Komoku(11)
        ' Only stored values 0-2 select a radio button. Any other value leaves the buttons as they
        ' were.
        If YaneSyurui = 0 Then
            Radio軽い屋根建物.Checked = True
        End If
        If YaneSyurui = 1 Then
            Radio重い屋根建物.Checked = True
        End If
        If YaneSyurui = 2 Then
            Radio多雪区域建物.Checked = True
        End If
        If Kaidate = 0 Then
            Radio平家建.Checked = True
        End If
        If Kaidate = 1 Then
            Radio２階建.Checked = True
        End If
        If Kaidate = 2 Then
            Radio３階建.Checked = True
        End If
        WYaneSyurui = Val(YaneSyurui)
        WKaidate = Val(Kaidate)
        ' HuatuRyoku and KyoyoHensinRitu are set on every load rather than read from the file, so
        ' the test below always checks Radio偏心３０.
        HuatuRyoku = 50
        KyoyoHensinRitu = 0.3
        If KyoyoHensinRitu = 0.3 Then
            Radio偏心３０.Checked = True
        Else
            Radio偏心１５.Checked = True
        End If
        TabControl1.Visible = True
        TabControl1.SelectedTab = TabControl1.TabPages(0)
        ToolStrip概要.Checked = True
        ToolStrip概要.Image = My.Resources.Settei2

        ToolStrip１階.Image = My.Resources.K1f1
        ToolStrip２階.Image = My.Resources.K2f1
        ToolStrip３階.Image = My.Resources.K3f1

        ToolStrip計算結果.Image = My.Resources.keisan01
        ToolStripＸ方向軸組.Image = My.Resources.Xjiku1
        ToolStripＹ方向軸組.Image = My.Resources.Yjiku1
        ToolStrip斜め軸組.Image = My.Resources.Njiku1

        ' Floor buttons are enabled up to the loaded story count: 0 enables the 1st floor only, 1
        ' the 1st and 2nd, and 2 all three.
        Select Case WKaidate
            Case 0
                ToolStrip１階.Enabled = True
                ToolStrip２階.Enabled = False
                ToolStrip３階.Enabled = False
            Case 1
                ToolStrip１階.Enabled = True
                ToolStrip２階.Enabled = True
                ToolStrip３階.Enabled = False
            Case 2
                ToolStrip１階.Enabled = True
                ToolStrip２階.Enabled = True
                ToolStrip３階.Enabled = True
        End Select
        ' Val reads the leading number from each label's text, so a label with no leading number
        ' yields 0.
        JisinRyoku(1) = Val(Label地震１階.Text)
        JisinRyoku(2) = Val(Label地震２階.Text)
        JisinRyoku(3) = Val(Label地震３階.Text)
        Cursor.Current = Cursors.Default
        ' After a successful load the save flag is False, and the six fields below are copied from
        ' it.
        HozonCHK = False
        stuvwxy = HozonCHK 'データ保存
        stuuwxy = HozonCHK
        stuvvxy = HozonCHK
        stuvxxy = HozonCHK
        sttvwxy = HozonCHK
        stuwwxy = HozonCHK

        GaiyoSetteiCHK = False
        JUNKabeSetteiCHK = False
        '*****斜め壁
        For i = 1 To LineCount
            If CadData(i, 0) = 4 Then '斜め壁は、座標補正後のため
                ' A type 4 wall whose X ends, or Y ends, differ by 1 to 100 is treated as a
                ' near-diagonal wall. The first one found jumps to 1040, so the warning appears at
                ' most once. For example, (0,0)-(50,3640) has an X difference of 50.
                If Math.Abs(CadData(i, 1) - CadData(i, 3)) <> 0 And Math.Abs(CadData(i, 1) - CadData(i, 3)) <= 100 Then '3073代入
                    GoTo 1040
                ElseIf Math.Abs(CadData(i, 2) - CadData(i, 4)) <> 0 And Math.Abs(CadData(i, 2) - CadData(i, 4)) <= 100 Then '3073代入
                    GoTo 1040
                End If
            End If
        Next i
        ' With no such wall, the warning is skipped.
        GoTo 1050
1040:
        MessageBox.Show("水平または垂直ではなく、誤差１００ｍｍ未満の" & Chr(13) & "斜め壁が存在しています。" & Chr(13) & Chr(13) & "入力ミスではないでしょうか？" & Chr(13) & Chr(13) & "「壁入力」時に、「表示」「斜め壁表示」で確認" & Chr(13) & "できます。", "斜め壁有無", MessageBoxButtons.OK, MessageBoxIcon.Information)

1050:

        ' The label 1050 is also reached from the missing-file path, so this check and the weight
        ' selection below run even when nothing was read.
        If TaisinTaihuKeisanChk = True And (PTypeChk < 3 Or PTypeChk = 1986250000) And (TaiSinTokyu > 1 Or TaiHuTokyu = 2) Then
            MessageBox.Show("性能表示計算ユーザー様のみ、使用できます。" & Chr(13) & Chr(13) & "その他のユーザー様は、読込後平面図へ行き、そのまま印刷は可能です。" & Chr(13) & Chr(13) & "ＤＡＴＡ追加・削除等をすると、計算・保存・印刷等で制限されます。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' The flag is cleared after being checked, so this message can appear only once per set of
        ' the flag.
        TaisinTaihuKeisanChk = False
        ' Roof types 1 and 2 take the same two YaneYukaJuryo entries. Any other roof type leaves
        ' YukaJuryo unchanged.
        If YaneSyurui = 0 Then
            If YaneYukaJuryoChk = True Then
                YukaJuryo(1) = YaneYukaJuryo(4)
                YukaJuryo(0) = YaneYukaJuryo(5)
            Else
                YukaJuryo(1) = YaneYukaJuryo(1)
                YukaJuryo(0) = YaneYukaJuryo(3)
            End If
        ElseIf YaneSyurui = 1 Then
            If YaneYukaJuryoChk = True Then
                YukaJuryo(1) = YaneYukaJuryo(6)
                YukaJuryo(0) = YaneYukaJuryo(7)
            Else
                YukaJuryo(1) = YaneYukaJuryo(2)
                YukaJuryo(0) = YaneYukaJuryo(3)
            End If
        ElseIf YaneSyurui = 2 Then
            If YaneYukaJuryoChk = True Then
                YukaJuryo(1) = YaneYukaJuryo(6)
                YukaJuryo(0) = YaneYukaJuryo(7)
            Else
                YukaJuryo(1) = YaneYukaJuryo(2)
                YukaJuryo(0) = YaneYukaJuryo(3)
            End If
        End If
        'データ読込後有効　170426

        Panel設計概要.Visible = True
        '20130102

        Exit Sub

label1:

        ' The file is closed here in case the error struck between FileOpen and FileClose.
        FileClose(fileNO)
        Cursor.Current = Cursors.Default
        ' The message is suppressed while SaisyoYomiChk is True, but the reset below still runs in
        ' both cases.
        If SaisyoYomiChk = False Then
            MessageBox.Show("読み込みできません。" & Chr(13) & "内容が壊れている可能性があります。" & Chr(13) & Chr(13) & "", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        GamenHyojiChk = True
        ' GamenHyojiChk is held True only for the duration of FileNew and is restored to False
        ' right after it.
        FileNew()
        GamenHyojiChk = False
        ' Panel設計概要 was hidden early in the load, so it is shown again here as it is on the normal
        ' path.
        Panel設計概要.Visible = True

    End Sub

End Class
