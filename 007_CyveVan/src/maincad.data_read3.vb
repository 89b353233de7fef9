' Loads a saved project into the form by reading two large Object arrays back to back from a
' binary file, then unpacking fixed slot ranges into shared state: header texts, roof and storey
' choices, a 40-row wall specification table, CadData drawing rows 1–1000 and optional diagonal
' grid data. The wall table is built first because the drawing-record passes look up each wall
' record's multiplier in it. After unpacking, the code refreshes controls, toolbar icons and
' save-state flags, then checks for walls that are almost but not exactly axis-aligned. A missing
' file or that warning jumps to StopKabe. Runtime errors go to FileReadError, which closes the
' file and calls FileNew.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing: FileChk picks the source path, and results go
    ''' straight into form fields and controls. KabeData, ChkQ24 and both buffers are local, so the
    ''' wall table is rebuilt on every load, and i3 and i4 serve as counters in the renumbering pass
    ''' near the end.
    ''' </summary>
    Private Sub data_read3()
        Dim i1, i2, i3, i4 As Integer
        Dim ChkQ24 As Boolean
        Dim str1 As String
        ' Each buffer has 36001 elements (indices 0 to 36000), and every slot offset used below,
        ' up to bp1Data(35332), falls inside that range.
        Dim BpData(36000) As Object
        Dim bp1Data(36000) As Object
        Dim DummyData(10) As Object
        ' Wall specification table of 40 rows by 18 columns. Rows 0–9 come from BpData and rows
        ' 10–39 from three 10-row blocks of bp1Data. Columns 0–2 hold text, 3–11 numbers, 12 a
        ' per-row value from BpData(440 + row), and 13 and 14 values derived from the column-1
        ' text.
        Dim KabeData(39, 17) As Object

        ' Any runtime error after this point transfers to FileReadError, including a corrupt file
        ' or a KabeData lookup outside rows 0–39.
        On Error GoTo FileReadError '２－４エラー処理ルーチンへ

        Cursor.Current = Cursors.WaitCursor

        '２．ファイルデータ読込
        '2-1読込ファイルの確認
        If FileChk = 110 Then
            ' FileChk 110 reads the path held in the first list-box entry, 111 the RirekiName
            ' path, and any other value the path chosen in OpenFileDialog1.
            str1 = ListBox1.Items.Item(0).ToString
            ' Dir returns an empty string when nothing matches the path. The warning then jumps to
            ' StopKabe, which skips all unpacking but still runs the code after that label.
            If Dir(str1) = "" Then
                'ファイルがない
                Cursor.Current = Cursors.Default
                MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GoTo StopKabe
            End If
            ' fileNO is not declared in this method, and the error handler closes the file through
            ' that same shared number.
            fileNO = FreeFile()
            FileOpen(fileNO, str1, OpenMode.Binary, OpenAccess.Read)
            ' Each FileGet continues where the previous read stopped on the same handle, so
            ' swapping these two calls would load the blocks into the wrong arrays.
            FileGet(fileNO, BpData)
            FileGet(fileNO, bp1Data)
            FileClose(fileNO)
        ElseIf FileChk = 111 Then
            str1 = RirekiName
            If Dir(str1) = "" Then
                'ファイルがない
                Cursor.Current = Cursors.Default
                MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GoTo StopKabe
            End If
            fileNO = FreeFile()
            FileOpen(fileNO, str1, OpenMode.Binary, OpenAccess.Read)
            FileGet(fileNO, BpData)
            FileGet(fileNO, bp1Data)
            FileClose(fileNO)
        Else
            str1 = OpenFileDialog1.FileName
            If Dir(str1) = "" Then
                'ファイルがない
                Cursor.Current = Cursors.Default
                MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GoTo StopKabe
            End If
            fileNO = FreeFile()
            ' Opens OpenFileDialog1.FileName directly; str1 holds the same value and was checked
            ' by Dir just above.
            FileOpen(fileNO, OpenFileDialog1.FileName, OpenMode.Binary, OpenAccess.Read)
            FileGet(fileNO, BpData)
            FileGet(fileNO, bp1Data)
            FileClose(fileNO)
        End If

        '環境設定モードOFF
        GroupBox49.Visible = False
        ' Panels are hidden before repopulating. Panel設計概要 is hidden here too and shown again at
        ' the end of both the normal and the error path.
        Group壁率比面積.Visible = False

        '設計概要入力
        Panel設計概要.Visible = False
        For i1 = 0 To 11
            ' Header texts occupy BpData(20) to BpData(31). Komoku(0) to Komoku(11) later fill the
            ' summary text boxes, and Komoku(0) also goes into the window title.
            Komoku(i1) = BpData(i1 + 20)
        Next

        YaneSyurui = BpData(100)
        Kaidate = BpData(101)

        ' LineCount is the upper bound of the later renumbering and diagonal-wall loops over
        ' CadData.
        LineCount = BpData(200)
        Kaku4Count = BpData(201)
        ' The stored value is divided by 4 before display, so a stored 2000 shows as 500.
        GRID = BpData(202) / 4

        Text単位グリッド.Text = GRID
        For i1 = 0 To 9
            ' Each wall row is 11 consecutive slots from 300 + row × 11, so row 2 uses slots
            ' 322–332. The string "0" marks an empty text field and leaves the cell as Nothing,
            ' which InStr later treats as having no match.
            If BpData(300 + i1 * 11) <> "0" Then
                KabeData(i1, 0) = BpData(300 + i1 * 11)
            End If
            If BpData(301 + i1 * 11) <> "0" Then
                KabeData(i1, 1) = BpData(301 + i1 * 11)
            End If
            If BpData(302 + i1 * 11) <> "0" Then
                KabeData(i1, 2) = BpData(302 + i1 * 11)
            End If
            ' Val turns non-numeric text into 0 instead of raising an error. Record slots 7–10
            ' land in columns 8–11.
            KabeData(i1, 3) = Val(BpData(303 + i1 * 11))
            KabeData(i1, 4) = Val(BpData(304 + i1 * 11))
            KabeData(i1, 5) = Val(BpData(305 + i1 * 11))
            KabeData(i1, 6) = Val(BpData(306 + i1 * 11))
            KabeData(i1, 8) = Val(BpData(307 + i1 * 11))
            KabeData(i1, 9) = Val(BpData(308 + i1 * 11))
            KabeData(i1, 10) = Val(BpData(309 + i1 * 11))
            KabeData(i1, 11) = Val(BpData(310 + i1 * 11))
            ' Column 7 comes from a separate per-row area, BpData(410) to BpData(419), not from
            ' the 11-slot record.
            KabeData(i1, 7) = Val(BpData(410 + i1))
            ' Column 11 is recomputed only when column 7 is strictly between 0 and 1; a ratio of
            ' 0, or 1 and above, keeps the stored column 11. The four earthen-wall texts each use
            ' their own base constant, and any other text uses the plain linear form.
            If Val(KabeData(i1, 7)) > 0 And Val(KabeData(i1, 7)) < 1 Then
                If InStr(KabeData(i1, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                    ' Example: columns 8, 9 and 10 of 100, 500 and 20 with ratio 0.5 give 100 +
                    ' 260 + (500 − 260) × 0.5 + 20 = 620.
                    KabeData(i1, 11) = Val(KabeData(i1, 8)) + 260 + (Val(KabeData(i1, 9)) - 260) * Val(KabeData(i1, 7)) + Val(KabeData(i1, 10))
                ElseIf InStr(KabeData(i1, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                    KabeData(i1, 11) = Val(KabeData(i1, 8)) + 400 + (Val(KabeData(i1, 9)) - 400) * Val(KabeData(i1, 7)) + Val(KabeData(i1, 10))
                ElseIf InStr(KabeData(i1, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                    KabeData(i1, 11) = Val(KabeData(i1, 8)) + 640 + (Val(KabeData(i1, 9)) - 640) * Val(KabeData(i1, 7)) + Val(KabeData(i1, 10))
                ElseIf InStr(KabeData(i1, 1), "土塗壁90≦t 筋かい") > 0 Then
                    KabeData(i1, 11) = Val(KabeData(i1, 8)) + 700 + (Val(KabeData(i1, 9)) - 700) * Val(KabeData(i1, 7)) + Val(KabeData(i1, 10))
                Else
                    ' The same inputs without a matching earthen-wall text give 100 + 500 × 0.5 +
                    ' 20 = 370.
                    KabeData(i1, 11) = Val(KabeData(i1, 8)) + Val(KabeData(i1, 9)) * Val(KabeData(i1, 7)) + Val(KabeData(i1, 10))
                End If
                ' The fraction is dropped toward zero, so a result of 371.8 is stored as 371.
                KabeData(i1, 11) = Fix(KabeData(i1, 11))
            End If
        Next

        ' Rows 10–19 repeat the row 0–9 logic on bp1Data from 13700, with the ratio area at 13810.
        ' The next two loops do the same for rows 20–29 (13900 and 14010) and rows 30–39 (14100
        ' and 14210).
        For i1 = 0 To 9
            If bp1Data(13700 + i1 * 11) <> "0" Then
                KabeData(i1 + 10, 0) = bp1Data(13700 + i1 * 11)
            End If
            If bp1Data(13701 + i1 * 11) <> "0" Then
                KabeData(i1 + 10, 1) = bp1Data(13701 + i1 * 11)
            End If
            If bp1Data(13702 + i1 * 11) <> "0" Then
                KabeData(i1 + 10, 2) = bp1Data(13702 + i1 * 11)
            End If
            KabeData(i1 + 10, 3) = Val(bp1Data(13703 + i1 * 11))
            KabeData(i1 + 10, 4) = Val(bp1Data(13704 + i1 * 11))
            KabeData(i1 + 10, 5) = Val(bp1Data(13705 + i1 * 11))
            KabeData(i1 + 10, 6) = Val(bp1Data(13706 + i1 * 11))
            KabeData(i1 + 10, 8) = Val(bp1Data(13707 + i1 * 11))
            KabeData(i1 + 10, 9) = Val(bp1Data(13708 + i1 * 11))
            KabeData(i1 + 10, 10) = Val(bp1Data(13709 + i1 * 11))
            KabeData(i1 + 10, 11) = Val(bp1Data(13710 + i1 * 11))
            KabeData(i1 + 10, 7) = Val(bp1Data(13810 + i1))
            If Val(KabeData(i1 + 10, 7)) > 0 And Val(KabeData(i1 + 10, 7)) < 1 Then
                If InStr(KabeData(i1 + 10, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                    KabeData(i1 + 10, 11) = Val(KabeData(i1 + 10, 8)) + 260 + (Val(KabeData(i1 + 10, 9)) - 260) * Val(KabeData(i1 + 10, 7)) + Val(KabeData(i1 + 10, 10))
                ElseIf InStr(KabeData(i1 + 10, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                    KabeData(i1 + 10, 11) = Val(KabeData(i1 + 10, 8)) + 400 + (Val(KabeData(i1 + 10, 9)) - 400) * Val(KabeData(i1 + 10, 7)) + Val(KabeData(i1 + 10, 10))
                ElseIf InStr(KabeData(i1 + 10, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                    KabeData(i1 + 10, 11) = Val(KabeData(i1 + 10, 8)) + 640 + (Val(KabeData(i1 + 10, 9)) - 640) * Val(KabeData(i1 + 10, 7)) + Val(KabeData(i1 + 10, 10))
                ElseIf InStr(KabeData(i1 + 10, 1), "土塗壁90≦t 筋かい") > 0 Then
                    KabeData(i1 + 10, 11) = Val(KabeData(i1 + 10, 8)) + 700 + (Val(KabeData(i1 + 10, 9)) - 700) * Val(KabeData(i1 + 10, 7)) + Val(KabeData(i1 + 10, 10))
                Else
                    KabeData(i1 + 10, 11) = Val(KabeData(i1 + 10, 8)) + Val(KabeData(i1 + 10, 9)) * Val(KabeData(i1 + 10, 7)) + Val(KabeData(i1 + 10, 10))
                End If
                KabeData(i1 + 10, 11) = Fix(KabeData(i1 + 10, 11))
            End If
        Next

        For i1 = 0 To 9
            If bp1Data(13900 + i1 * 11) <> "0" Then
                KabeData(i1 + 20, 0) = bp1Data(13900 + i1 * 11)
            End If
            If bp1Data(13901 + i1 * 11) <> "0" Then
                KabeData(i1 + 20, 1) = bp1Data(13901 + i1 * 11)
            End If
            If bp1Data(13902 + i1 * 11) <> "0" Then
                KabeData(i1 + 20, 2) = bp1Data(13902 + i1 * 11)
            End If
            KabeData(i1 + 20, 3) = Val(bp1Data(13903 + i1 * 11))
            KabeData(i1 + 20, 4) = Val(bp1Data(13904 + i1 * 11))
            KabeData(i1 + 20, 5) = Val(bp1Data(13905 + i1 * 11))
            KabeData(i1 + 20, 6) = Val(bp1Data(13906 + i1 * 11))
            KabeData(i1 + 20, 8) = Val(bp1Data(13907 + i1 * 11))
            KabeData(i1 + 20, 9) = Val(bp1Data(13908 + i1 * 11))
            KabeData(i1 + 20, 10) = Val(bp1Data(13909 + i1 * 11))
            KabeData(i1 + 20, 11) = Val(bp1Data(13910 + i1 * 11))
            KabeData(i1 + 20, 7) = Val(bp1Data(14010 + i1))
            If Val(KabeData(i1 + 20, 7)) > 0 And Val(KabeData(i1 + 20, 7)) < 1 Then
                If InStr(KabeData(i1 + 20, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                    KabeData(i1 + 20, 11) = Val(KabeData(i1 + 20, 8)) + 260 + (Val(KabeData(i1 + 20, 9)) - 260) * Val(KabeData(i1 + 20, 7)) + Val(KabeData(i1 + 20, 10))
                ElseIf InStr(KabeData(i1 + 20, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                    KabeData(i1 + 20, 11) = Val(KabeData(i1 + 20, 8)) + 400 + (Val(KabeData(i1 + 20, 9)) - 400) * Val(KabeData(i1 + 20, 7)) + Val(KabeData(i1 + 20, 10))
                ElseIf InStr(KabeData(i1 + 20, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                    KabeData(i1 + 20, 11) = Val(KabeData(i1 + 20, 8)) + 640 + (Val(KabeData(i1 + 20, 9)) - 640) * Val(KabeData(i1 + 20, 7)) + Val(KabeData(i1 + 20, 10))
                ElseIf InStr(KabeData(i1 + 20, 1), "土塗壁90≦t 筋かい") > 0 Then
                    KabeData(i1 + 20, 11) = Val(KabeData(i1 + 20, 8)) + 700 + (Val(KabeData(i1 + 20, 9)) - 700) * Val(KabeData(i1 + 20, 7)) + Val(KabeData(i1 + 20, 10))
                Else
                    KabeData(i1 + 20, 11) = Val(KabeData(i1 + 20, 8)) + Val(KabeData(i1 + 20, 9)) * Val(KabeData(i1 + 20, 7)) + Val(KabeData(i1 + 20, 10))
                End If
                KabeData(i1 + 20, 11) = Fix(KabeData(i1 + 20, 11))
            End If
        Next

        For i1 = 0 To 9
            If bp1Data(14100 + i1 * 11) <> "0" Then
                KabeData(i1 + 30, 0) = bp1Data(14100 + i1 * 11)
            End If
            If bp1Data(14101 + i1 * 11) <> "0" Then
                KabeData(i1 + 30, 1) = bp1Data(14101 + i1 * 11)
            End If
            If bp1Data(14102 + i1 * 11) <> "0" Then
                KabeData(i1 + 30, 2) = bp1Data(14102 + i1 * 11)
            End If
            KabeData(i1 + 30, 3) = Val(bp1Data(14103 + i1 * 11))
            KabeData(i1 + 30, 4) = Val(bp1Data(14104 + i1 * 11))
            KabeData(i1 + 30, 5) = Val(bp1Data(14105 + i1 * 11))
            KabeData(i1 + 30, 6) = Val(bp1Data(14106 + i1 * 11))
            KabeData(i1 + 30, 8) = Val(bp1Data(14107 + i1 * 11))
            KabeData(i1 + 30, 9) = Val(bp1Data(14108 + i1 * 11))
            KabeData(i1 + 30, 10) = Val(bp1Data(14109 + i1 * 11))
            KabeData(i1 + 30, 11) = Val(bp1Data(14110 + i1 * 11))
            KabeData(i1 + 30, 7) = Val(bp1Data(14210 + i1))
            If Val(KabeData(i1 + 30, 7)) > 0 And Val(KabeData(i1 + 30, 7)) < 1 Then
                If InStr(KabeData(i1 + 30, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                    KabeData(i1 + 30, 11) = Val(KabeData(i1 + 30, 8)) + 260 + (Val(KabeData(i1 + 30, 9)) - 260) * Val(KabeData(i1 + 30, 7)) + Val(KabeData(i1 + 30, 10))
                ElseIf InStr(KabeData(i1 + 30, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                    KabeData(i1 + 30, 11) = Val(KabeData(i1 + 30, 8)) + 400 + (Val(KabeData(i1 + 30, 9)) - 400) * Val(KabeData(i1 + 30, 7)) + Val(KabeData(i1 + 30, 10))
                ElseIf InStr(KabeData(i1 + 30, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                    KabeData(i1 + 30, 11) = Val(KabeData(i1 + 30, 8)) + 640 + (Val(KabeData(i1 + 30, 9)) - 640) * Val(KabeData(i1 + 30, 7)) + Val(KabeData(i1 + 30, 10))
                ElseIf InStr(KabeData(i1 + 30, 1), "土塗壁90≦t 筋かい") > 0 Then
                    KabeData(i1 + 30, 11) = Val(KabeData(i1 + 30, 8)) + 700 + (Val(KabeData(i1 + 30, 9)) - 700) * Val(KabeData(i1 + 30, 7)) + Val(KabeData(i1 + 30, 10))
                Else
                    KabeData(i1 + 30, 11) = Val(KabeData(i1 + 30, 8)) + Val(KabeData(i1 + 30, 9)) * Val(KabeData(i1 + 30, 7)) + Val(KabeData(i1 + 30, 10))
                End If
                KabeData(i1 + 30, 11) = Fix(KabeData(i1 + 30, 11))
            End If
        Next

        ' BpData(110) = 1 selects the first scoring variant. This variant also scores "壁仕様不明" and
        ' matches "石膏ボード", "構造用パネル" and "ｼｰｼﾞﾝｸﾞﾎﾞｰﾄﾞ". The other variant matches "石膏ﾎﾞｰﾄﾞ",
        ' "構造用ﾊﾟﾈﾙ", "ｼｰｼﾞﾝｸﾞｲﾝｼｭﾚｰｼｮﾝﾎﾞｰﾄﾞ" and "炭酸マグネシウム板". Matching is by exact substring, so
        ' the stored text must use the same character widths.
        If Val(BpData(110)) = 1 Then
            ' All 40 rows are scored. A row whose text cells stayed Nothing fails every InStr test
            ' and ends with column 13 and column 14 both 0.
            For i1 = 0 To 39
                KabeData(i1, 14) = 0
                KabeData(i1, 12) = BpData(i1 + 440)   '壁率比面積で使用

                '筋交作用　高知県０．５ｔ２，３追加　2008.06.16
                If InStr(KabeData(i1, 1), "30*90") Then
                    ' InStr returns a position, and any nonzero position counts as True. Only the
                    ' first matching size in the chain applies. Column 13 gets a fixed code for
                    ' size plus "タスキ", and column 14 accumulates a score, so "45*90" with "タスキ"
                    ' sets 6 and adds 4. The "鉄筋9φ", "15*90" and "壁仕様不明" branches add to the score
                    ' but leave column 13 untouched.
                    If InStr(KabeData(i1, 1), "タスキ") Then
                        KabeData(i1, 13) = 3
                        KabeData(i1, 14) = KabeData(i1, 14) + 3
                    Else
                        KabeData(i1, 13) = 1
                        KabeData(i1, 14) = KabeData(i1, 14) + 1.5
                    End If
                ElseIf InStr(KabeData(i1, 1), "45*90") Then
                    If InStr(KabeData(i1, 1), "タスキ") Then
                        KabeData(i1, 13) = 6
                        KabeData(i1, 14) = KabeData(i1, 14) + 4
                    Else
                        KabeData(i1, 13) = 4
                        KabeData(i1, 14) = KabeData(i1, 14) + 2
                    End If
                ElseIf InStr(KabeData(i1, 1), "90*90") Then
                    If InStr(KabeData(i1, 1), "タスキ") Then
                        KabeData(i1, 13) = 9
                        KabeData(i1, 14) = KabeData(i1, 14) + 5
                    Else
                        KabeData(i1, 13) = 7
                        KabeData(i1, 14) = KabeData(i1, 14) + 3
                    End If
                ElseIf InStr(KabeData(i1, 1), "鉄筋9φ") Then
                    If InStr(KabeData(i1, 1), "タスキ") Then
                        KabeData(i1, 14) = KabeData(i1, 14) + 2
                    Else
                        KabeData(i1, 14) = KabeData(i1, 14) + 1
                    End If
                ElseIf InStr(KabeData(i1, 1), "15*90") Then
                    If InStr(KabeData(i1, 1), "タスキ") Then
                        KabeData(i1, 14) = KabeData(i1, 14) + 2
                    Else
                        KabeData(i1, 14) = KabeData(i1, 14) + 1
                    End If
                ElseIf InStr(KabeData(i1, 1), "壁仕様不明") Then
                    KabeData(i1, 14) = KabeData(i1, 14) + 1
                Else
                    KabeData(i1, 13) = 0
                End If

                ' Earthen walls add 1.5 when the text holds "90≦t" or "70≦t<90" and 0.5 for any
                ' other thickness. This is added on top of whatever the bracing step gave.
                If InStr(KabeData(i1, 1), "土塗壁") Then
                    If InStr(KabeData(i1, 1), "90≦t") <> 0 Or InStr(KabeData(i1, 1), "70≦t<90") <> 0 Then
                        KabeData(i1, 14) = KabeData(i1, 14) + 1.5
                    Else
                        KabeData(i1, 14) = KabeData(i1, 14) + 0.5
                    End If
                End If

                ' i2 = 0 and 1 select columns 0 and 2, the two face texts. Each face is scored on
                ' its own, so two plywood faces without "胴縁" add 2.5 twice.
                For i2 = 0 To 1

                    ' "木ずり" and "構造用合板" are exclusive for one face. "胴縁" in the plywood text
                    ' lowers its addition from 2.5 to 0.5.
                    If InStr(KabeData(i1, i2 * 2), "木ずり") Then
                        KabeData(i1, 14) = KabeData(i1, 14) + 0.5
                    ElseIf InStr(KabeData(i1, i2 * 2), "構造用合板") Then
                        If InStr(KabeData(i1, i2 * 2), "胴縁") Then
                            KabeData(i1, 14) = KabeData(i1, 14) + 0.5
                        Else
                            KabeData(i1, 14) = KabeData(i1, 14) + 2.5
                        End If
                    End If
                    ' TSdataChk1 and TSdataChk2 are not local, and they switch on scoring for
                    ' extra board materials. With both off, only bracing, earthen walls and the
                    ' two base face materials count.
                    If TSdataChk1 = 1 Then
                        ' 1F TS
                        If InStr(KabeData(i1, i2 * 2), "石膏ボード") Then
                            If InStr(KabeData(i1, i2 * 2), "胴縁") Then
                                KabeData(i1, 14) = KabeData(i1, 14) + 0.5
                            Else
                                KabeData(i1, 14) = KabeData(i1, 14) + 1
                            End If
                        End If
                    End If
                    ' These materials are tested with separate Ifs, so a face text naming two of
                    ' them scores both.
                    If TSdataChk2 = 1 Then
                        If InStr(KabeData(i1, i2 * 2), "構造用パネル") Then
                            If InStr(KabeData(i1, i2 * 2), "胴縁") Then
                                KabeData(i1, 14) = KabeData(i1, 14) + 0.5
                            Else
                                KabeData(i1, 14) = KabeData(i1, 14) + 2.5
                            End If
                        End If
                        If InStr(KabeData(i1, i2 * 2), "硬質木片ｾﾒﾝﾄ板") Then
                            If InStr(KabeData(i1, i2 * 2), "胴縁") Then
                                KabeData(i1, 14) = KabeData(i1, 14) + 0.5
                            Else
                                KabeData(i1, 14) = KabeData(i1, 14) + 2
                            End If
                        End If
                        If InStr(KabeData(i1, i2 * 2), "ﾌﾚｷｼﾌﾞ板") Then
                            If InStr(KabeData(i1, i2 * 2), "胴縁") Then
                                KabeData(i1, 14) = KabeData(i1, 14) + 0.5
                            Else
                                KabeData(i1, 14) = KabeData(i1, 14) + 2
                            End If
                        End If
                        If InStr(KabeData(i1, i2 * 2), "パルプセメント板") Then
                            If InStr(KabeData(i1, i2 * 2), "胴縁") Then
                                KabeData(i1, 14) = KabeData(i1, 14) + 0.5
                            Else
                                KabeData(i1, 14) = KabeData(i1, 14) + 1.5
                            End If
                        End If
                        If InStr(KabeData(i1, i2 * 2), "ｼｰｼﾞﾝｸﾞﾎﾞｰﾄﾞ") Then
                            If InStr(KabeData(i1, i2 * 2), "胴縁") Then
                                KabeData(i1, 14) = KabeData(i1, 14) + 0.5
                            Else
                                KabeData(i1, 14) = KabeData(i1, 14) + 1
                            End If
                        End If
                        If InStr(KabeData(i1, i2 * 2), "ﾗｽｼｰﾄ") Then
                            If InStr(KabeData(i1, i2 * 2), "胴縁") Then
                                KabeData(i1, 14) = KabeData(i1, 14) + 0.5
                            Else
                                KabeData(i1, 14) = KabeData(i1, 14) + 1
                            End If
                        End If
                    End If
                Next
                ' The score is capped at 5. For example, "45*90" with "タスキ" (4) plus one plain
                ' plywood face (2.5) gives 6.5, which is stored as 5.
                If KabeData(i1, 14) > 5 Then
                    KabeData(i1, 14) = 5
                End If
            Next
        Else
            ' The second variant runs for any BpData(110) other than 1. It has the same structure
            ' and the same cap of 5.
            For i1 = 0 To 39
                KabeData(i1, 14) = 0
                KabeData(i1, 12) = BpData(i1 + 440)   '壁率比面積で使用

                If InStr(KabeData(i1, 1), "30*90") Then
                    If InStr(KabeData(i1, 1), "タスキ") Then
                        KabeData(i1, 13) = 3
                        KabeData(i1, 14) = KabeData(i1, 14) + 3
                    Else
                        KabeData(i1, 13) = 1
                        KabeData(i1, 14) = KabeData(i1, 14) + 1.5
                    End If
                ElseIf InStr(KabeData(i1, 1), "45*90") Then
                    If InStr(KabeData(i1, 1), "タスキ") Then
                        KabeData(i1, 13) = 6
                        KabeData(i1, 14) = KabeData(i1, 14) + 4
                    Else
                        KabeData(i1, 13) = 4
                        KabeData(i1, 14) = KabeData(i1, 14) + 2
                    End If
                ElseIf InStr(KabeData(i1, 1), "90*90") Then
                    If InStr(KabeData(i1, 1), "タスキ") Then
                        KabeData(i1, 13) = 9
                        KabeData(i1, 14) = KabeData(i1, 14) + 5
                    Else
                        KabeData(i1, 13) = 7
                        KabeData(i1, 14) = KabeData(i1, 14) + 3
                    End If
                ElseIf InStr(KabeData(i1, 1), "鉄筋9φ") Then
                    If InStr(KabeData(i1, 1), "タスキ") Then
                        KabeData(i1, 14) = KabeData(i1, 14) + 2
                    Else
                        KabeData(i1, 14) = KabeData(i1, 14) + 1
                    End If
                ElseIf InStr(KabeData(i1, 1), "15*90") Then
                    If InStr(KabeData(i1, 1), "タスキ") Then
                        KabeData(i1, 14) = KabeData(i1, 14) + 2
                    Else
                        KabeData(i1, 14) = KabeData(i1, 14) + 1
                    End If
                Else
                    KabeData(i1, 13) = 0
                End If

                If InStr(KabeData(i1, 1), "土塗壁") Then
                    If InStr(KabeData(i1, 1), "90≦t") <> 0 Or InStr(KabeData(i1, 1), "70≦t<90") <> 0 Then
                        KabeData(i1, 14) = KabeData(i1, 14) + 1.5
                    Else
                        KabeData(i1, 14) = KabeData(i1, 14) + 0.5
                    End If
                End If

                For i2 = 0 To 1

                    If InStr(KabeData(i1, i2 * 2), "木ずり") Then
                        KabeData(i1, 14) = KabeData(i1, 14) + 0.5
                    ElseIf InStr(KabeData(i1, i2 * 2), "構造用合板") Then
                        If InStr(KabeData(i1, i2 * 2), "胴縁") Then
                            KabeData(i1, 14) = KabeData(i1, 14) + 0.5
                        Else
                            KabeData(i1, 14) = KabeData(i1, 14) + 2.5
                        End If
                    End If
                    If TSdataChk1 = 1 Then
                        ' 1F TS
                        If InStr(KabeData(i1, i2 * 2), "石膏ﾎﾞｰﾄﾞ") Then
                            If InStr(KabeData(i1, i2 * 2), "胴縁") Then
                                KabeData(i1, 14) = KabeData(i1, 14) + 0.5
                            Else
                                KabeData(i1, 14) = KabeData(i1, 14) + 1
                            End If
                        End If
                    End If
                    ' "硬質木片ｾﾒﾝﾄ板" and "炭酸マグネシウム板" share one test here, so a text naming both adds
                    ' only once.
                    If TSdataChk2 = 1 Then
                        ' 他階TS
                        If InStr(KabeData(i1, i2 * 2), "硬質木片ｾﾒﾝﾄ板") <> 0 Or InStr(KabeData(i1, i2 * 2), "炭酸マグネシウム板") <> 0 Then
                            ' 硬質り件セメント版　胴縁付きは0.5 2008.06.05(1610板は0.0)
                            If InStr(KabeData(i1, i2 * 2), "胴縁") Then
                                KabeData(i1, 14) = KabeData(i1, 14) + 0.5
                            Else
                                KabeData(i1, 14) = KabeData(i1, 14) + 2
                            End If
                        End If
                        If InStr(KabeData(i1, i2 * 2), "構造用ﾊﾟﾈﾙ") Then
                            If InStr(KabeData(i1, i2 * 2), "胴縁") Then
                                KabeData(i1, 14) = KabeData(i1, 14) + 0.5
                            Else
                                KabeData(i1, 14) = KabeData(i1, 14) + 2.5
                            End If
                        End If
                        If InStr(KabeData(i1, i2 * 2), "ﾌﾚｷｼﾌﾞ板") Then
                            If InStr(KabeData(i1, i2 * 2), "胴縁") Then
                                KabeData(i1, 14) = KabeData(i1, 14) + 0.5
                            Else
                                KabeData(i1, 14) = KabeData(i1, 14) + 2
                            End If
                        End If
                        If InStr(KabeData(i1, i2 * 2), "パルプセメント板") Then
                            If InStr(KabeData(i1, i2 * 2), "胴縁") Then
                                KabeData(i1, 14) = KabeData(i1, 14) + 0.5
                            Else
                                KabeData(i1, 14) = KabeData(i1, 14) + 1.5
                            End If
                        End If
                        If InStr(KabeData(i1, i2 * 2), "ｼｰｼﾞﾝｸﾞｲﾝｼｭﾚｰｼｮﾝﾎﾞｰﾄﾞ") Then
                            If InStr(KabeData(i1, i2 * 2), "胴縁") Then
                                KabeData(i1, 14) = KabeData(i1, 14) + 0.5
                            Else
                                KabeData(i1, 14) = KabeData(i1, 14) + 1
                            End If
                        End If
                        If InStr(KabeData(i1, i2 * 2), "ﾗｽｼｰﾄ") Then
                            If InStr(KabeData(i1, i2 * 2), "胴縁") Then
                                KabeData(i1, 14) = KabeData(i1, 14) + 0.5
                            Else
                                KabeData(i1, 14) = KabeData(i1, 14) + 1
                            End If
                        End If
                    End If
                Next
                If KabeData(i1, 14) > 5 Then
                    KabeData(i1, 14) = 5
                End If
            Next
        End If


        '壁倍率算定方法
        '99/02/25追加修正--日東紡の耐力値を基に決められた倍率に
        '                  統一するものと、日東紡の耐力値を
        '                  １．９６Ｒで割り倍率とするものと
        '                  の二通りの計算をする
        If MessageBox.Show("壁倍率算定方法を、選択してください。" + vbCr + vbCr + _
                                                "はい　：壁仕様から壁倍率算定" + vbCr + _
                                                "いいえ：壁耐力／１．９６＝壁倍率" + vbCr + vbCr + _
                                                "詳細は、操作説明書参照", _
                           "壁倍率算定方法", MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) _
                        = Windows.Forms.DialogResult.Yes Then
            ' Yes keeps ChkQ24 False, so each wall record takes its multiplier from KabeData
            ' column 14. No sets ChkQ24 True, and each record's own stored value is divided by
            ' 1.96, as the dialog text describes.
            ChkQ24 = False
        Else
            ChkQ24 = True
        End If

        i3 = 0
        ' BpData holds 700 drawing records of 40 slots each at 1000 + n × 40, so record 1 starts
        ' at 1040 and record 700 ends by 29015. Slots 0–15 are copied into CadData rows 1–700. A
        ' record whose slot 0 is one of the listed codes is skipped, and this loop does not write
        ' its CadData row.
        For i1 = 1 To 700
            If BpData(1000 + i1 * 40) = 200 Or BpData(1000 + i1 * 40) = 201 Or BpData(1000 + i1 * 40) = 7 Or _
               BpData(1000 + i1 * 40) = 9 Or BpData(1000 + i1 * 40) = 12 Or BpData(1000 + i1 * 40) = 13 Or _
               BpData(1000 + i1 * 40) = 14 Or BpData(1000 + i1 * 40) = 41 Or BpData(1000 + i1 * 40) = 71 Or _
               BpData(1000 + i1 * 40) = 72 Or BpData(1000 + i1 * 40) = 73 Then
            Else
                For i2 = 0 To 15
                    CadData(i1, i2) = BpData(1000 + i1 * 40 + i2)
                Next
                ' For type 4 records, a positive slot 20 clears the whole row; otherwise the
                ' columns are rebuilt from the wall table.
                If CadData(i1, 0) = 4 Then
                    ' 軸符号をキャンセル       2005.2.1 追加
                    If Val(BpData(1000 + i1 * 40 + 20)) > 0 Then
                        For i2 = 0 To 15
                            CadData(i1, i2) = 0
                        Next
                    Else
                        ' 壁倍率を壁耐力表から参照
                        CadData(i1, 11) = KabeData(CadData(i1, 9) - 1, 13)

                        ' Column 9 still holds the file's 1-based wall-table row here. Both the
                        ' column 11 lookup and the Else-branch lookup below depend on it, so these
                        ' assignments must stay before column 9 is overwritten.
                        CadData(i1, 5) = 0      'ＸＹ寸法計測Ｃｌｅａｒ
                        CadData(i1, 6) = 2      'ＸＹ壁倍率計測　＝　し
                        CadData(i1, 7) = 20     'し３５０仮定

                        If ChkQ24 Then
                            ' Example: a stored column 14 of 5.0 gives 500 / 1.96 ≈ 255.10, then +
                            ' 0.01 → 255.11, truncated to 255, then / 100 → 2.55. The added 0.01
                            ' lifts values just below a two-decimal step onto it, and anything
                            ' above 5 is capped.
                            CadData(i1, 9) = Fix(CadData(i1, 14) * 100 / 1.96 + 0.01) / 100
                            If CadData(i1, 9) > 5 Then CadData(i1, 9) = 5
                        Else
                            ' A file value of 1 reads KabeData row 0. A value of 0, or above 40,
                            ' indexes outside the table and lands in FileReadError.
                            CadData(i1, 9) = KabeData(CadData(i1, 9) - 1, 14)
                        End If

                        ' Columns 13–15 are cleared only after the ChkQ24 branch has read column
                        ' 14, so this clearing must stay below it.
                        CadData(i1, 10) = 30    'Ｂ９２５＝３０仮定
                        CadData(i1, 13) = 0
                        CadData(i1, 14) = 0
                        CadData(i1, 15) = 0

                        ' A multiplier of 0 removes the whole record. This happens, for example,
                        ' when the referenced table row scored nothing.
                        If CadData(i1, 9) = 0 Then
                            For i2 = 0 To 15
                                CadData(i1, i2) = 0
                            Next
                        End If
                    End If

                End If
            End If
        Next

        ' bp1Data carries 300 more records at n × 40 (slots 40 to 12015). They go into CadData
        ' rows 701–1000 with the same skip list and the same wall handling.
        For i1 = 1 To 300
            If bp1Data(i1 * 40) = 200 Or bp1Data(i1 * 40) = 201 Or bp1Data(i1 * 40) = 7 Or _
               bp1Data(i1 * 40) = 9 Or bp1Data(i1 * 40) = 12 Or bp1Data(i1 * 40) = 13 Or _
               bp1Data(i1 * 40) = 14 Or bp1Data(i1 * 40) = 41 Or bp1Data(i1 * 40) = 71 Or _
               bp1Data(i1 * 40) = 72 Or bp1Data(i1 * 40) = 73 Then
            Else
                For i2 = 0 To 15
                    CadData(i1 + 700, i2) = bp1Data(i1 * 40 + i2)
                Next

                If CadData(i1 + 700, 0) = 4 Then
                    ' 軸符号をキャンセル       2005.2.1 追加
                    If Val(bp1Data(i1 * 40 + 20)) > 0 Then
                        For i2 = 0 To 15
                            CadData(i1 + 700, i2) = 0
                        Next
                    Else
                        ' 壁倍率を壁耐力表から参照
                        CadData(i1 + 700, 11) = KabeData(CadData(i1 + 700, 9) - 1, 13)

                        CadData(i1 + 700, 5) = 0         'ＸＹ寸法計測Ｃｌｅａｒ
                        CadData(i1 + 700, 6) = 2         'ＸＹ壁倍率計測　＝　し
                        CadData(i1 + 700, 7) = 20        'し３５０仮定

                        If ChkQ24 Then
                            CadData(i1 + 700, 9) = Fix(CadData(i1 + 700, 14) * 100 / 1.96 + 0.01) / 100
                            If CadData(i1 + 700, 9) > 5 Then CadData(i1 + 700, 9) = 5
                        Else
                            CadData(i1 + 700, 9) = KabeData(CadData(i1 + 700, 9) - 1, 14)
                        End If

                        CadData(i1 + 700, 10) = 30         'Ｂ９２５＝３０仮定
                        CadData(i1 + 700, 13) = 0
                        CadData(i1 + 700, 14) = 0
                        CadData(i1 + 700, 15) = 0

                        If CadData(i1 + 700, 9) = 0 Then
                            For i2 = 0 To 15
                                CadData(i1 + 700, i2) = 0
                            Next
                        End If
                    End If
                End If
            End If
        Next

        '斜め通芯対応
        If Val(bp1Data(35324)) = 1 Then
            ' Diagonal grid data loads only when bp1Data(35324) is 1. Otherwise SinData,
            ' NanameSinData and the counters keep their current values.
            For i1 = 1 To 100
                For i2 = 0 To 18
                    ' Reads 100 records of 20 slots from 33000 + n × 20, copying slots 0–18.
                    ' Record 100 ends at 35018, below the counter at 35099.
                    SinData(i1, i2) = bp1Data(33000 + i1 * 20 + i2)
                Next
            Next
            '斜め通芯データカウンタ
            NanameSinCount = bp1Data(35099)
            ' Reads 20 records of 10 slots from 35100 + n × 10, ending at 35309, before the axis
            ' settings at 35320.
            For i1 = 1 To 20
                For i2 = 0 To 9
                    NanameSinData(i1, i2) = bp1Data(35100 + i1 * 10 + i2)
                Next
            Next

            XJikumei = Val(bp1Data(35320))
            YJikumei = Val(bp1Data(35321))
            SinGenten = Val(bp1Data(35322))
            ' The flag is stored as text, and only the exact strings "True" or "False" are
            ' applied; assigning converts the string to Boolean. The branch below leaves exactly
            ' one of the three menu items checked.
            If bp1Data(35325) = "True" Or bp1Data(35325) = "False" Then
                任意軸名ToolStripMenuItem.Checked = bp1Data(35325)
                If 任意軸名ToolStripMenuItem.Checked = True Then
                    環境設定内容ToolStripMenuItem.Checked = False
                    デフォルトToolStripMenuItem.Checked = False
                Else
                    環境設定内容ToolStripMenuItem.Checked = True
                    デフォルトToolStripMenuItem.Checked = False
                End If
            End If
            SinCount = bp1Data(35330)
            XSinCount = bp1Data(35331)
            YSinCount = bp1Data(35332)
            ' After a load, DFSinCount starts equal to SinCount.
            DFSinCount = SinCount
        End If

        ' Renumbers type 5 and 51 lines by their column 9 group number (1 to 50) into consecutive
        ' numbers from 1. At most three lines are taken per original number: the third match
        ' raises i3, resets i4 and leaves the inner scan.
        i3 = 0 : i4 = 0
        For i2 = 1 To 50
            For i1 = 1 To LineCount
                ' A renumbered line gets a value no larger than the current i2. Later passes look
                ' only for larger numbers, so they never pick it up again.
                If (CadData(i1, 0) = 5 Or CadData(i1, 0) = 51) And CadData(i1, 9) = i2 Then
                    ' i3 becomes 1 only on the very first match. If an original number has fewer
                    ' than three lines, i4 carries over, so the next number's lines fill the same
                    ' new group. Example: three lines numbered 2 and three numbered 5 become 1 and
                    ' 2, and Kaku3Count ends at 2.
                    If i4 = 0 And i3 = 0 Then i3 = 1
                    i4 = i4 + 1
                    CadData(i1, 9) = i3
                    Kaku3Count = i3
                    If i4 = 3 Then
                        i3 = i3 + 1
                        i4 = 0
                        Exit For
                    End If
                End If
            Next
        Next
        'フォーム名変更
        If FormNameChk = False Then
            ' FormNameChk False titles the window with the header's first text; True uses
            ' FileName.
            Me.Text = "壁Ｃｈｅｃｋ５" + "　　　" & Komoku(0)
        Else
            Me.Text = "壁Ｃｈｅｃｋ５" + "　　　" + FileName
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

        ' A value other than 0, 1 or 2 leaves the roof radio buttons as they were, and the storey
        ' buttons below follow the same rule.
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
        ' WKaidate is the numeric copy that drives the floor-button enabling further down.
        WYaneSyurui = Val(YaneSyurui)
        WKaidate = Val(Kaidate)

        '2012.06.25■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
        HuatuRyoku = 50
        KyoyoHensinRitu = 0.3
        ' KyoyoHensinRitu was set to 0.3 on the line above, so Radio偏心３０ is the button checked
        ' after every load.
        If KyoyoHensinRitu = 0.3 Then
            Radio偏心３０.Checked = True
        Else
            Radio偏心１５.Checked = True
        End If

        ' Switches to the first tab and resets every toolbar icon to its first-state image.
        TabControl1.Visible = True
        TabControl1.SelectedTab = TabControl1.TabPages.Item(0)
        ToolStrip概要.Checked = True

        ToolStrip概要.Image = My.Resources.Settei2
        ToolStrip１階.Image = My.Resources.K1f1
        ToolStrip２階.Image = My.Resources.K2f1
        ToolStrip３階.Image = My.Resources.K3f1
        ToolStrip計算結果.Image = My.Resources.keisan01
        ToolStripＸ方向軸組.Image = My.Resources.Xjiku1
        ToolStripＹ方向軸組.Image = My.Resources.Yjiku1
        ToolStrip斜め軸組.Image = My.Resources.Njiku1

        ' WKaidate 0, 1 or 2 enables one, two or three floor buttons. Any other value leaves their
        ' Enabled state unchanged.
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
        ' Val returns 0 for an empty or non-numeric label text.
        JisinRyoku(1) = Val(Label地震１階.Text)
        JisinRyoku(2) = Val(Label地震２階.Text)
        JisinRyoku(3) = Val(Label地震３階.Text)

        Cursor.Current = Cursors.Default

        ' A fresh load counts as unmodified: HozonCHK is cleared and copied into the six flags
        ' below, so all of them end up False.
        HozonCHK = False

        '2011.04.25 更新状態チェック
        stuvwxy = HozonCHK
        stuuwxy = HozonCHK
        stuvvxy = HozonCHK
        stuvxxy = HozonCHK
        sttvwxy = HozonCHK
        stuwwxy = HozonCHK

        ' GaiyoSetteiCHK and JUNKabeSetteiCHK are reset for the new document as well.
        GaiyoSetteiCHK = False

        '2011.11.24 入力前データ参照モード
        JUNKabeSetteiCHK = False

        ' Looks for type 4 lines that are nearly, but not exactly, horizontal or vertical. And
        ' binds tighter than Or, so the test reads (x offset nonzero and ≤ 100) or (y offset
        ' nonzero and ≤ 100).
        For i1 = 1 To LineCount
            If CadData(i1, 0) = 4 Then
                ' A wall from (0, 0) to (3000, 50) triggers the warning through its y offset of
                ' 50. Offsets of 0 or above 100 in both directions pass.
                If Math.Abs(CadData(i1, 1) - CadData(i1, 3)) <> 0 And _
                        Math.Abs(CadData(i1, 1) - CadData(i1, 3)) <= 100 Or _
                        Math.Abs(CadData(i1, 2) - CadData(i1, 4)) <> 0 And _
                        Math.Abs(CadData(i1, 2) - CadData(i1, 4)) <= 100 Then
                    MessageBox.Show("水平または垂直ではなく、誤差１００ｍｍ未満の" + vbCr + _
                                     "斜め壁が存在しています。" + vbCr + vbCr + _
                                     "入力ミスではないでしょうか？" + vbCr + vbCr + _
                                     "「壁入力」時に、「表示」「斜め壁表示」で確認" + vbCr + _
                                     "できます。", _
                                     "斜め壁有無", MessageBoxButtons.OK, _
                                     MessageBoxIcon.Asterisk)
                    ' Only the first offending line is reported. The jump just leaves the loop,
                    ' since StopKabe follows right after it.
                    GoTo StopKabe
                End If
            End If
        Next i1
' Reached on normal completion, from the missing-file jumps and from the diagonal warning. The
' message check, the floor-weight assignment and showing the summary panel therefore run in all of
' these cases.
StopKabe:

        '2010.05.16  集計プログラムとの関連より、無料版ユーザーは使用できないようにする ###################
        If (Module1.TaisinTaihuKeisanChk = True) And ((Module1.PTypeChk < 3) Or (Module1.PTypeChk = 1986250000)) Then
            'かつ、3階建併用、または、多雪併用の場合-----2011.03.19
            If (Module1.TaiSinTokyu > 1) Or (Module1.TaiHuTokyu = 2) Then
                ' Shown only when TaisinTaihuKeisanChk is set, PTypeChk is below 3 or equals the
                ' listed value, and either TaiSinTokyu is above 1 or TaiHuTokyu is 2.
                MessageBox.Show("性能表示計算ユーザー様のみ、使用できます。" + vbCr + vbCr + _
                                "その他のユーザー様は、読込後平面図へ行き、そのまま印刷は可能です。" + vbCr + vbCr + _
                                "ＤＡＴＡ追加・削除等をすると、計算・保存・印刷等で制限されます。", _
                                "情報", MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)
            End If
        End If
        ' Cleared unconditionally, so the message above appears at most once per setting of the
        ' flag.
        Module1.TaisinTaihuKeisanChk = False
        '############################################################################################
        If YaneSyurui = 0 Then
            ' YaneYukaJuryoChk selects the alternate YaneYukaJuryo entries. YaneSyurui 1 and 2 use
            ' identical entries, and any other value leaves YukaJuryo unchanged.
            If YaneYukaJuryoChk = True Then
                YukaJuryo(1) = YaneYukaJuryo(4)
                YukaJuryo(0) = YaneYukaJuryo(5)
            Else
                YukaJuryo(1) = YaneYukaJuryo(1) '床仕上
                YukaJuryo(0) = YaneYukaJuryo(3) '根太、断熱
            End If
        ElseIf YaneSyurui = 1 Then                  ''# 091203 YSyurui -> YaneSyurui
            If YaneYukaJuryoChk = True Then
                YukaJuryo(1) = YaneYukaJuryo(6)
                YukaJuryo(0) = YaneYukaJuryo(7)
            Else
                YukaJuryo(1) = YaneYukaJuryo(2) '屋根葺き
                YukaJuryo(0) = YaneYukaJuryo(3) '根太、断熱、天井
            End If
        ElseIf YaneSyurui = 2 Then                  ''# 091203 YSyurui -> YaneSyurui
            If YaneYukaJuryoChk = True Then
                YukaJuryo(1) = YaneYukaJuryo(6)
                YukaJuryo(0) = YaneYukaJuryo(7)
            Else
                YukaJuryo(1) = YaneYukaJuryo(2) '屋根葺き
                YukaJuryo(0) = YaneYukaJuryo(3) '根太、断熱、天井
            End If
        End If
        Panel設計概要.Visible = True
' Both the normal path and the error handler leave through this label.
FileReadEnd:
        Exit Sub

        '２－４<<エラールーチン>>
FileReadError:
        ' Closes by the shared fileNO in every error case, whichever step raised the error.
        FileClose(fileNO)
        Cursor.Current = Cursors.Default
        ' When SaisyoYomiChk is True, the message is suppressed and the reset to a new document
        ' happens without notice.
        If SaisyoYomiChk = False Then

            'ファイルがない　いずれの場合もエラーとする
            MessageBox.Show("読み込みできません。" + vbCr + "内容が壊れている可能性があります。" + vbCr + vbCr, _
                            "注意", MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
        End If
        ' GamenHyojiChk is True only while FileNew runs and is set back to False right after.
        GamenHyojiChk = True
        FileNew()
        GamenHyojiChk = False
        Panel設計概要.Visible = True

        ' Jumps back to FileReadEnd, so Exit Sub there stays the only way out of the method.
        GoTo FileReadEnd
    End Sub
End Class
