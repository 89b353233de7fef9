Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' Reads the DXF file chosen in OpenFileDialog1 into one of five tables. JikuHyoji 1 selects
    ''' DxfDataX and 2 selects DxfDataY. JikuHyoji 0 with Kaisu 1, 2 or 3 selects DxfData1, DxfData2
    ''' or DxfData3. Any other pair reads the file but stores nothing. Each row from index 1 is one
    ''' entity. Column 0 is the kind (1 LINE, 2 CIRCLE, 3 TEXT or MTEXT). Columns 1 and 2 hold the
    ''' first point. Column 3 holds the second X for a line, or group 40 for a circle or text.
    ''' Column 4 holds the second Y for a line. Column 5 holds the colour code. Column 6 holds the
    ''' line type code for lines and circles, or the string for texts.
    ''' </summary>
    Private Sub data_readDXF()

        ' Holds the path from OpenFileDialog1. The method reads that path but never shows the
        ' dialog, so the caller must have set FileName before calling.
        Dim tmpFile As String
        ' All twelve Boolean flags are locals, so parser state never carries over from one call to
        ' the next; each load starts its parse from scratch.
        Dim chk1 As Boolean
        Dim chk2 As Boolean
        Dim chk3 As Boolean
        Dim chk4 As Boolean
        Dim chk5 As Boolean
        Dim chk6 As Boolean
        Dim chk7 As Boolean
        Dim chk8 As Boolean
        Dim chk9 As Boolean
        Dim chk10 As Boolean
        Dim chk11 As Boolean
        Dim chk12 As Boolean
        ' chk13 starts at 0, so the first entity keyword moves it to 1. Row 0 of each table is
        ' never written by this method.
        Dim chk13 As Integer
        ' tmpID holds each line exactly as read, leading spaces included. The group code tests
        ' below compare padded text such as " 10", so the raw line must not be trimmed.
        Dim tmpID As String
        ' tmpZZZ is scratch for the part of a braced text string that follows its first semicolon.
        Dim tmpZZZ As String
        ' prevID has no value before the first line. Trim turns that into an empty string, so the
        ' first line of the file can never start an entity.
        Dim prevID As String
        ' i drives the bounds pass and j the shift pass, both over rows 1 to chk13. k and k2 serve
        ' the buffer clearing, the filtering and the copy-back at the end.
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim k2 As Integer
        ' MaxX1, MinX1, MaxY1, MinY1, WidthX and HeightY are Double, so the one-decimal
        ' truncations below are kept as they are.
        Dim MaxX1 As Double
        ' Each bound is set from row 1 before any comparison is made. Its starting value of 0
        ' matters only when no rows were read, and then all extents come out as 0.
        Dim MaxY1 As Double
        Dim MinX1 As Double
        Dim MinY1 As Double
        ' WidthX is subtracted from every X in the shift pass. HeightY does the same for Y, but
        ' only in the three JikuHyoji 0 tables, while the JikuHyoji 1 and 2 tables subtract MinY1
        ' instead.
        Dim WidthX As Double
        Dim HeightY As Double

        ' Declared without a type, so its cells are Object and can hold both numbers and the text
        ' strings copied from column 6. Its indices 0 to 1000 and 0 to 9 cover every row and
        ' column the filter copies.
        Dim Data(1000, 9)

        ' Any runtime error jumps to the handler, which closes the file, restores the cursor
        ' and shows a message. Rows already written stay in the table.
        On Error GoTo Err_data_readDXF:

        ' YomiChk is set before the file check, so it is 2 even when the file is missing and the
        ' method returns early.
        YomiChk = 2
        ' Every exit path must put the cursor back to Default. The missing-file return, the normal
        ' end and the error handler all do so.
        Cursor.Current = Cursors.WaitCursor

        ' Clearing every flag first means the parse begins with no entity open and no value
        ' pending.
        chk1 = False
        chk2 = False
        chk7 = False
        chk9 = False
        chk3 = False
        chk10 = False
        chk4 = False
        chk11 = False
        chk8 = False
        chk12 = False
        chk5 = False
        chk6 = False
        ' Because chk13 is also the write index, resetting it makes each load write from row 1
        ' downward, overwriting that table's earlier rows in place.
        chk13 = 0
        tmpFile = OpenFileDialog1.FileName
        ' Dir returns an empty string when no file matches the path. The method then warns and
        ' returns before anything is opened or changed, so the tables and counts keep their
        ' previous contents.
        If Dir(tmpFile) = "" Then
            ' The cursor is restored before the message box opens, so the normal pointer shows
            ' while the warning is on screen.
            Cursor.Current = Cursors.Default
            ' No file has been opened on this path, so there is nothing to close before returning.
            MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' fileNO is not a local, so the error handler closes the same file number that was opened
        ' here.
        fileNO = FreeFile()
        ' Input mode opens the file for sequential reading, which LineInput and EOF below need. A
        ' failure to open goes to the error handler, which then closes fileNO.
        FileOpen(fileNO, tmpFile, OpenMode.Input)
        ' The file is read one line at a time as a state machine. chk1, chk2 and chk7 mark an open
        ' LINE, CIRCLE or TEXT, and while one is open no new entity keyword is looked for. chk8,
        ' chk9, chk3, chk10, chk4, chk11, chk12 and chk5 mark that the next line is the value of
        ' the group just seen.
        Do Until EOF(fileNO)
            ' LineInput returns one line without its line break. The loop ends at end of file, at
            ' the 1001st entity keyword, or on an error.
            tmpID = LineInput(fileNO)
            ' The keyword is matched only on a group 0 value read while no entity is open, in any
            ' section. Entities inside block definitions are read too.
            If chk1 = False And chk2 = False And chk7 = False And Trim(prevID) = "0" Then
                ' Entity names are compared in upper case, but group codes and line type names
                ' below are compared exactly as read.
                If UCase(tmpID) = "LINE" Then
                    ' At most one of chk1, chk2 and chk7 is set at any time, so exactly one branch
                    ' below handles the lines that follow until that entity closes.
                    chk1 = True
                    chk2 = False
                    chk7 = False
                    ' chk13 is both the row index and the entity count, with rows starting at 1.
                    ' On the 1001st keyword the count is set back to 1000 and reading stops. That
                    ' entity's row is never written, so at most 1000 rows are kept.
                    chk13 = chk13 + 1
                    ' The limit check runs before the kind is written, so no row index above 1000
                    ' is ever used.
                    If chk13 = 1001 Then
                        ' The message appears only once, since Exit Do follows straight away.
                        ' Control then goes on to FileClose with 1000 rows and leaves the rest of
                        ' the file unread.
                        MsgBox("読込ＤＡＴＡが、許容制限を越えました。" & vbCrLf & vbCrLf & "全ては表示されません。", MsgBoxStyle.Information, "読込制限")
                        chk13 = 1000
                        Exit Do
                    End If
                    ' JikuHyoji 1 and 2 are tested first, so Kaisu matters only when JikuHyoji is
                    ' 0. The same five-way choice is repeated at every write in this method, so a
                    ' change to which table is used has to be made in each copy.
                    If JikuHyoji = 1 Then
                        DxfDataX(chk13, 0) = 1
                    ElseIf JikuHyoji = 2 Then
                        DxfDataY(chk13, 0) = 1
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        DxfData1(chk13, 0) = 1
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(chk13, 0) = 1
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(chk13, 0) = 1
                    End If
                ElseIf UCase(tmpID) = "CIRCLE" Then
                    ' Mirrors the LINE keyword step, but writes kind 2 and sets chk2.
                    chk1 = False
                    chk2 = True
                    chk7 = False
                    chk13 = chk13 + 1
                    If chk13 = 1001 Then
                        MsgBox("読込ＤＡＴＡが、許容制限を越えました。" & vbCrLf & vbCrLf & "全ては表示されません。", MsgBoxStyle.Information, "読込制限")
                        chk13 = 1000
                        Exit Do
                    End If
                    If JikuHyoji = 1 Then
                        DxfDataX(chk13, 0) = 2
                    ElseIf JikuHyoji = 2 Then
                        DxfDataY(chk13, 0) = 2
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        DxfData1(chk13, 0) = 2
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(chk13, 0) = 2
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(chk13, 0) = 2
                    End If
                ElseIf UCase(tmpID) = "TEXT" Or UCase(tmpID) = "MTEXT" Then
                    chk1 = False
                    chk2 = False
                    ' chk7 sends the following lines to the text branch, which is the only branch
                    ' that reads group 1.
                    chk7 = True
                    chk13 = chk13 + 1
                    If chk13 = 1001 Then
                        MsgBox("読込ＤＡＴＡが、許容制限を越えました。" & vbCrLf & vbCrLf & "全ては表示されません。", MsgBoxStyle.Information, "読込制限")
                        chk13 = 1000
                        Exit Do
                    End If
                    If JikuHyoji = 1 Then
                        DxfDataX(chk13, 0) = 3
                    ElseIf JikuHyoji = 2 Then
                        DxfDataY(chk13, 0) = 3
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        DxfData1(chk13, 0) = 3
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(chk13, 0) = 3
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(chk13, 0) = 3
                    End If
                End If
            End If
            ' The keyword line matches none of the group codes tested below, so the branch entered
            ' on that same pass writes nothing for it.
            If chk1 = True Then
                ' Group codes must match exactly with their padding to three characters. A code
                ' written as "6" or "10", or with trailing spaces, is not recognised. After a code
                ' line sets its flag, the very next line is taken as its value.
                If tmpID = "  6" Then
                    ' Only the flag is set here. The line type name is handled on the next pass
                    ' through the loop.
                    chk8 = True
                ElseIf chk8 = True Then
                    ' HIDDEN, DASHED2 and DASHED3 give code 1. DOT and DASHED1 give 2. CENTER,
                    ' CENTER1, CENTER2 and DASHDOT give 3. DIVIDE, PHANTOM1 and PHANTOM2 give 4.
                    ' Any other name gives 0. Names are compared case-sensitively. Column 6 is
                    ' written only when the entity carries its own group 6, so an entity without
                    ' one keeps whatever that row held before.
                    If tmpID = "HIDDEN" Or tmpID = "DASHED2" Or tmpID = "DASHED3" Then
                        ' Names are matched against the whole line, so a name with trailing spaces
                        ' or in lower case falls to the code 0 case.
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 6) = 1
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 6) = 1
                        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                            DxfData1(chk13, 6) = 1
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(chk13, 6) = 1
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(chk13, 6) = 1
                        End If
                    ElseIf tmpID = "DOT" Or tmpID = "DASHED1" Then
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 6) = 2
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 6) = 2
                        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                            DxfData1(chk13, 6) = 2
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(chk13, 6) = 2
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(chk13, 6) = 2
                        End If
                    ElseIf tmpID = "CENTER" Or tmpID = "CENTER1" Or tmpID = "CENTER2" Or tmpID = "DASHDOT" Then
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 6) = 3
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 6) = 3
                        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                            DxfData1(chk13, 6) = 3
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(chk13, 6) = 3
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(chk13, 6) = 3
                        End If
                    ElseIf tmpID = "DIVIDE" Or tmpID = "PHANTOM1" Or tmpID = "PHANTOM2" Then
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 6) = 4
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 6) = 4
                        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                            DxfData1(chk13, 6) = 4
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(chk13, 6) = 4
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(chk13, 6) = 4
                        End If
                    Else
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 6) = 0
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 6) = 0
                        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                            DxfData1(chk13, 6) = 0
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(chk13, 6) = 0
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(chk13, 6) = 0
                        End If
                    End If
                    ' Clearing chk8 lets the next line be tested as a group code again. If the
                    ' same group appears twice in one entity, the later value overwrites the
                    ' column.
                    chk8 = False
                ElseIf tmpID = " 62" Then
                    ' Group 62 carries the entity's colour number, which is read from the next
                    ' line.
                    chk9 = True
                ElseIf chk9 = True Then
                    ' Group 62 colour numbers 5, 3, 4, 1, 6 and 2 become codes 1 to 6 in that
                    ' order. Any other number, including a non-numeric value that Val reads as 0,
                    ' gives 2, the same code as colour 3. Colour is stored only for JikuHyoji 1
                    ' and 2. The three JikuHyoji 0 tables never get column 5 from this method.
                    If Val(tmpID) = 5 Then
                        ' Val skips blanks in the text, so a padded value such as "     5" still
                        ' equals 5. A value such as 5.5 matches none of the listed numbers and
                        ' takes the default code 2.
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 5) = 1
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 5) = 1
                        End If
                    ElseIf Val(tmpID) = 3 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 5) = 2
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 5) = 2
                        End If
                    ElseIf Val(tmpID) = 4 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 5) = 3
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 5) = 3
                        End If
                    ElseIf Val(tmpID) = 1 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 5) = 4
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 5) = 4
                        End If
                    ElseIf Val(tmpID) = 6 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 5) = 5
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 5) = 5
                        End If
                    ElseIf Val(tmpID) = 2 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 5) = 6
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 5) = 6
                        End If
                    Else
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 5) = 2
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 5) = 2
                        End If
                    End If
                    ' As with every pending-value flag, this one is cleared after a single value
                    ' is stored.
                    chk9 = False
                ElseIf tmpID = " 10" Then
                    ' Group 10 is the first point's X and goes to column 1.
                    chk3 = True
                ElseIf chk3 = True Then
                    If JikuHyoji = 1 Then
                        ' Fix(Val(...) * 10) / 10 cuts the value to one decimal toward zero, so
                        ' 12.37 becomes 12.3 and -12.37 becomes -12.3. Val reads a period as the
                        ' decimal point whatever the system locale, and gives 0 for text that does
                        ' not start with a number.
                        DxfDataX(chk13, 1) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 2 Then
                        DxfDataY(chk13, 1) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        DxfData1(chk13, 1) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(chk13, 1) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(chk13, 1) = Fix(Val(tmpID) * 10) / 10
                    End If
                    chk3 = False
                ElseIf tmpID = " 20" Then
                    ' Group 20 is the first point's Y and goes to column 2, cut to one decimal in
                    ' the same way.
                    chk10 = True
                ElseIf chk10 = True Then
                    If JikuHyoji = 1 Then
                        DxfDataX(chk13, 2) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 2 Then
                        DxfDataY(chk13, 2) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        DxfData1(chk13, 2) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(chk13, 2) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(chk13, 2) = Fix(Val(tmpID) * 10) / 10
                    End If
                    chk10 = False
                ElseIf tmpID = " 11" Then
                    ' Group 11 is a line's second X and goes to column 3. Only the LINE branch
                    ' reads this group.
                    chk4 = True
                ElseIf chk4 = True Then
                    If JikuHyoji = 1 Then
                        DxfDataX(chk13, 3) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 2 Then
                        DxfDataY(chk13, 3) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        DxfData1(chk13, 3) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(chk13, 3) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(chk13, 3) = Fix(Val(tmpID) * 10) / 10
                    End If
                    chk4 = False
                ElseIf tmpID = " 21" Then
                    ' Group 21 is the line's second Y and goes to column 4. Storing its value also
                    ' ends the LINE.
                    chk11 = True
                ElseIf chk11 = True Then
                    If JikuHyoji = 1 Then
                        DxfDataX(chk13, 4) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 2 Then
                        DxfDataY(chk13, 4) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        DxfData1(chk13, 4) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(chk13, 4) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(chk13, 4) = Fix(Val(tmpID) * 10) / 10
                    End If
                    ' Group 21 closes a LINE, and later groups of the same entity are ignored. If
                    ' a LINE never reaches a group 21 it stays open. Later entity keywords are
                    ' then not seen, and their groups keep landing in this row.
                    chk11 = False
                    chk1 = False
                End If
            ElseIf chk2 = True Then
                ' The CIRCLE branch treats groups 6, 62, 10 and 20 exactly as the LINE branch
                ' does. It has no groups 11 or 21 and ends on group 40 instead.
                If tmpID = "  6" Then
                    chk8 = True
                ElseIf chk8 = True Then
                    ' This line type table copies the one in the LINE branch. Both copies have to
                    ' change together, or lines and circles with the same line type will get
                    ' different codes.
                    If tmpID = "HIDDEN" Or tmpID = "DASHED2" Or tmpID = "DASHED3" Then
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 6) = 1
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 6) = 1
                        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                            DxfData1(chk13, 6) = 1
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(chk13, 6) = 1
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(chk13, 6) = 1
                        End If
                    ElseIf tmpID = "DOT" Or tmpID = "DASHED1" Then
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 6) = 2
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 6) = 2
                        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                            DxfData1(chk13, 6) = 2
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(chk13, 6) = 2
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(chk13, 6) = 2
                        End If
                    ElseIf tmpID = "CENTER" Or tmpID = "CENTER1" Or tmpID = "CENTER2" Or tmpID = "DASHDOT" Then
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 6) = 3
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 6) = 3
                        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                            DxfData1(chk13, 6) = 3
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(chk13, 6) = 3
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(chk13, 6) = 3
                        End If
                    ElseIf tmpID = "DIVIDE" Or tmpID = "PHANTOM1" Or tmpID = "PHANTOM2" Then
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 6) = 4
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 6) = 4
                        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                            DxfData1(chk13, 6) = 4
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(chk13, 6) = 4
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(chk13, 6) = 4
                        End If
                    Else
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 6) = 0
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 6) = 0
                        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                            DxfData1(chk13, 6) = 0
                        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                            DxfData2(chk13, 6) = 0
                        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                            DxfData3(chk13, 6) = 0
                        End If
                    End If
                    ' Cleared as in the LINE branch, so the next line is tested as a code again.
                    chk8 = False
                ElseIf tmpID = " 62" Then
                    chk9 = True
                ElseIf chk9 = True Then
                    ' Same colour table as the LINE branch, and again stored only for the
                    ' JikuHyoji 1 and 2 tables.
                    If Val(tmpID) = 5 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 5) = 1
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 5) = 1
                        End If
                    ElseIf Val(tmpID) = 3 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 5) = 2
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 5) = 2
                        End If
                    ElseIf Val(tmpID) = 4 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 5) = 3
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 5) = 3
                        End If
                    ElseIf Val(tmpID) = 1 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 5) = 4
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 5) = 4
                        End If
                    ElseIf Val(tmpID) = 6 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 5) = 5
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 5) = 5
                        End If
                    ElseIf Val(tmpID) = 2 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 5) = 6
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 5) = 6
                        End If
                    Else
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 5) = 2
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 5) = 2
                        End If
                    End If
                    chk9 = False
                ElseIf tmpID = " 10" Then
                    ' The circle's centre X is read next and goes to column 1.
                    chk3 = True
                ElseIf chk3 = True Then
                    If JikuHyoji = 1 Then
                        DxfDataX(chk13, 1) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 2 Then
                        DxfDataY(chk13, 1) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        DxfData1(chk13, 1) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(chk13, 1) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(chk13, 1) = Fix(Val(tmpID) * 10) / 10
                    End If
                    chk3 = False
                ElseIf tmpID = " 20" Then
                    ' The circle's centre Y is read next and goes to column 2.
                    chk10 = True
                ElseIf chk10 = True Then
                    If JikuHyoji = 1 Then
                        DxfDataX(chk13, 2) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 2 Then
                        DxfDataY(chk13, 2) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        DxfData1(chk13, 2) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(chk13, 2) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(chk13, 2) = Fix(Val(tmpID) * 10) / 10
                    End If
                    chk10 = False
                ElseIf tmpID = " 40" Then
                    ' Marks the next line as the radius value.
                    chk12 = True
                ElseIf chk12 = True Then
                    ' For a circle, group 40 goes into column 3, the column a line uses for its
                    ' second X, and it closes the entity. Groups after it are ignored.
                    If JikuHyoji = 1 Then
                        ' For example, a radius written as 2.57 is stored as 2.5.
                        DxfDataX(chk13, 3) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 2 Then
                        DxfDataY(chk13, 3) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        DxfData1(chk13, 3) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(chk13, 3) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(chk13, 3) = Fix(Val(tmpID) * 10) / 10
                    End If
                    chk12 = False
                    chk2 = False
                End If
            ElseIf chk7 = True Then
                ' The TEXT branch has no group 6 test, which leaves a text's column 6 free to hold
                ' its string. It ends on group 1 rather than group 40.
                If tmpID = " 62" Then
                    chk9 = True
                ElseIf chk9 = True Then
                    ' Same colour table as for lines and circles.
                    If Val(tmpID) = 5 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 5) = 1
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 5) = 1
                        End If
                    ElseIf Val(tmpID) = 3 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 5) = 2
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 5) = 2
                        End If
                    ElseIf Val(tmpID) = 4 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 5) = 3
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 5) = 3
                        End If
                    ElseIf Val(tmpID) = 1 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 5) = 4
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 5) = 4
                        End If
                    ElseIf Val(tmpID) = 6 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 5) = 5
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 5) = 5
                        End If
                    ElseIf Val(tmpID) = 2 Then
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 5) = 6
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 5) = 6
                        End If
                    Else
                        If JikuHyoji = 1 Then
                            DxfDataX(chk13, 5) = 2
                        ElseIf JikuHyoji = 2 Then
                            DxfDataY(chk13, 5) = 2
                        End If
                    End If
                    chk9 = False
                ElseIf tmpID = " 10" Then
                    ' The text's insertion X is read next and goes to column 1.
                    chk3 = True
                ElseIf chk3 = True Then
                    If JikuHyoji = 1 Then
                        DxfDataX(chk13, 1) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 2 Then
                        DxfDataY(chk13, 1) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        DxfData1(chk13, 1) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(chk13, 1) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(chk13, 1) = Fix(Val(tmpID) * 10) / 10
                    End If
                    chk3 = False
                ElseIf tmpID = " 20" Then
                    ' The text's insertion Y is read next and goes to column 2.
                    chk10 = True
                ElseIf chk10 = True Then
                    If JikuHyoji = 1 Then
                        DxfDataX(chk13, 2) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 2 Then
                        DxfDataY(chk13, 2) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        DxfData1(chk13, 2) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(chk13, 2) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(chk13, 2) = Fix(Val(tmpID) * 10) / 10
                    End If
                    chk10 = False
                ElseIf tmpID = " 40" Then
                    ' Here group 40 does not end the entity, so reading goes on until group 1.
                    chk12 = True
                ElseIf chk12 = True Then
                    ' For a text, group 40 is also put in column 3, which the shift below leaves
                    ' untouched.
                    If JikuHyoji = 1 Then
                        DxfDataX(chk13, 3) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 2 Then
                        DxfDataY(chk13, 3) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        DxfData1(chk13, 3) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        DxfData2(chk13, 3) = Fix(Val(tmpID) * 10) / 10
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        DxfData3(chk13, 3) = Fix(Val(tmpID) * 10) / 10
                    End If
                    chk12 = False
                ElseIf tmpID = "  1" Then
                    ' Marks the next line as the text string itself.
                    chk5 = True
                ElseIf chk5 = True Then
                    ' The string goes into column 6, where lines and circles hold a numeric line
                    ' type code. Code that reads column 6 has to check the kind in column 0 first.
                    If JikuHyoji = 1 Then
                        ' When the string holds both braces, everything up to and including the
                        ' first semicolon is dropped, then the last character. For example,
                        ' "{\H2;ABC}" gives "ABC". With no semicolon InStr returns 0, so only the
                        ' last character is removed and "{ABC}" gives "{ABC".
                        If InStr(tmpID, "{") > 0 And InStr(tmpID, "}") > 0 Then
                            tmpZZZ = Mid(tmpID, InStr(tmpID, ";") + 1)
                            ' Strings.Left is written in full because inside a Form the bare name
                            ' Left means the form's Left property. If the first semicolon is the
                            ' last character, tmpZZZ is empty, the length -1 raises an error, and
                            ' the load ends in the handler.
                            DxfDataX(chk13, 6) = Strings.Left(tmpZZZ, Len(tmpZZZ) - 1)
                        Else
                            ' A string that lacks either brace is stored as read, with any leading
                            ' spaces and formatting codes left in.
                            DxfDataX(chk13, 6) = tmpID
                        End If
                    ElseIf JikuHyoji = 2 Then
                        If InStr(tmpID, "{") > 0 And InStr(tmpID, "}") > 0 Then
                            tmpZZZ = Mid(tmpID, InStr(tmpID, ";") + 1)
                            DxfDataY(chk13, 6) = Strings.Left(tmpZZZ, Len(tmpZZZ) - 1)
                        Else
                            DxfDataY(chk13, 6) = tmpID
                        End If
                    ElseIf JikuHyoji = 0 And Kaisu = 1 Then
                        If InStr(tmpID, "{") > 0 And InStr(tmpID, "}") > 0 Then
                            tmpZZZ = Mid(tmpID, InStr(tmpID, ";") + 1)
                            DxfData1(chk13, 6) = Strings.Left(tmpZZZ, Len(tmpZZZ) - 1)
                        Else
                            DxfData1(chk13, 6) = tmpID
                        End If
                    ElseIf JikuHyoji = 0 And Kaisu = 2 Then
                        If InStr(tmpID, "{") > 0 And InStr(tmpID, "}") > 0 Then
                            tmpZZZ = Mid(tmpID, InStr(tmpID, ";") + 1)
                            DxfData2(chk13, 6) = Strings.Left(tmpZZZ, Len(tmpZZZ) - 1)
                        Else
                            DxfData2(chk13, 6) = tmpID
                        End If
                    ElseIf JikuHyoji = 0 And Kaisu = 3 Then
                        If InStr(tmpID, "{") > 0 And InStr(tmpID, "}") > 0 Then
                            tmpZZZ = Mid(tmpID, InStr(tmpID, ";") + 1)
                            DxfData3(chk13, 6) = Strings.Left(tmpZZZ, Len(tmpZZZ) - 1)
                        Else
                            DxfData3(chk13, 6) = tmpID
                        End If
                    End If
                    ' Group 1 ends the text. If group 40 comes after it in the file, that value is
                    ' not read, and column 3 keeps whatever the row held before.
                    chk5 = False
                    ' Clearing chk7 lets the keyword test run again on the next group 0 value.
                    chk7 = False
                End If
            End If
            ' prevID is set on every pass, so the keyword test always sees the line just before.
            ' Codes and values are paired by position only, with no check that the previous line
            ' was really a code line.
            prevID = tmpID
        Loop
        ' The file is closed before the rows are shifted and filtered. From here on only the
        ' arrays are used.
        FileClose(fileNO)
        ' The same JikuHyoji and Kaisu choice as in the read picks the table just filled. Any
        ' other pair skips this part and changes nothing.
        If JikuHyoji = 1 Then
            ' The count is stored only after the read loop ends. An error during reading leaves
            ' the previous count in place, even though rows up to that point may already have been
            ' overwritten.
            DxfDataXcount = chk13
            ' Bounds are gathered over rows 1 to chk13 only, so rows left over from an earlier,
            ' longer load do not widen them.
            For i = 1 To chk13
                ' Bounds start from the first row and then grow. A line adds both end points, but
                ' a circle or text adds only its first point, so a circle's radius and a text's
                ' extent are not included. With no rows the loop does not run and all bounds stay
                ' 0.
                If i = 1 Then
                    ' Row 1 seeds all four bounds, so no sentinel start values are needed.
                    If DxfDataX(i, 0) = 1 Then
                        ' Each pair of line ends is ordered before use, so a line gives the same
                        ' bounds whichever way it was drawn.
                        If DxfDataX(i, 2) < DxfDataX(i, 4) Then
                            MaxY1 = DxfDataX(i, 4)
                            MinY1 = DxfDataX(i, 2)
                        Else
                            MaxY1 = DxfDataX(i, 2)
                            MinY1 = DxfDataX(i, 4)
                        End If
                        If DxfDataX(i, 1) < DxfDataX(i, 3) Then
                            MaxX1 = DxfDataX(i, 3)
                            MinX1 = DxfDataX(i, 1)
                        Else
                            MaxX1 = DxfDataX(i, 1)
                            MinX1 = DxfDataX(i, 3)
                        End If
                    Else
                        ' A circle or text seeds the bounds with its single point, which gives
                        ' zero width and height until later rows widen them.
                        MaxY1 = DxfDataX(i, 2)
                        MinY1 = DxfDataX(i, 2)
                        MaxX1 = DxfDataX(i, 1)
                        MinX1 = DxfDataX(i, 1)
                    End If
                Else
                    ' Later rows can only widen the bounds. The strict comparisons leave them
                    ' unchanged on ties.
                    If DxfDataX(i, 0) = 1 Then
                        If DxfDataX(i, 2) < DxfDataX(i, 4) Then
                            If MaxY1 < DxfDataX(i, 4) Then MaxY1 = DxfDataX(i, 4)
                            If MinY1 > DxfDataX(i, 2) Then MinY1 = DxfDataX(i, 2)
                        Else
                            If MaxY1 < DxfDataX(i, 2) Then MaxY1 = DxfDataX(i, 2)
                            If MinY1 > DxfDataX(i, 4) Then MinY1 = DxfDataX(i, 4)
                        End If
                        If DxfDataX(i, 1) < DxfDataX(i, 3) Then
                            If MaxX1 < DxfDataX(i, 3) Then MaxX1 = DxfDataX(i, 3)
                            If MinX1 > DxfDataX(i, 1) Then MinX1 = DxfDataX(i, 1)
                        Else
                            If MaxX1 < DxfDataX(i, 1) Then MaxX1 = DxfDataX(i, 1)
                            If MinX1 > DxfDataX(i, 3) Then MinX1 = DxfDataX(i, 3)
                        End If
                    Else
                        ' Only the first point of a circle or text is compared, the same point
                        ' used for seeding.
                        If MaxY1 < DxfDataX(i, 2) Then MaxY1 = DxfDataX(i, 2)
                        If MinY1 > DxfDataX(i, 2) Then MinY1 = DxfDataX(i, 2)
                        If MaxX1 < DxfDataX(i, 1) Then MaxX1 = DxfDataX(i, 1)
                        If MinX1 > DxfDataX(i, 1) Then MinX1 = DxfDataX(i, 1)
                    End If
                End If
            Next i
            ' X is centred on the midpoint of the X range, and Y is moved so its lowest point
            ' becomes 0. Example: X bounds -3 and 10 give (7 * 10) / 2 = 35, Fix 35, / 10 = 3.5,
            ' and each point's X then moves left by 3.5.
            WidthX = Fix(((MaxX1 + MinX1) * 10) / 2) / 10
            ' Example: X bounds 0.1 and 0.2 give (0.3 * 10) / 2 = 1.5, which Fix cuts to 1, so
            ' WidthX is 0.1 rather than 0.15. The extents then become about 0 and 0.1 instead of
            ' -0.05 and 0.05, so after the shift the drawing can sit slightly off centre.
            DxfWidthX(0) = MinX1 - WidthX
            DxfWidthX(1) = MaxX1 - WidthX
            ' The Y extent starts at 0 because the shift below moves MinY1 to 0. For Y bounds -2
            ' and 5 it runs from 0 to 7.
            DxfHeightX(0) = 0
            DxfHeightX(1) = MaxY1 - MinY1
            ' The shift must wait until the bounds pass is complete, since every row moves by the
            ' same WidthX and MinY1.
            For j = 1 To chk13
                If DxfDataX(j, 0) = 1 Then
                    ' Only a line has a second point in columns 3 and 4. For circles and texts,
                    ' column 3 is the group 40 size and must not be shifted.
                    DxfDataX(j, 2) = DxfDataX(j, 2) - MinY1
                    DxfDataX(j, 4) = DxfDataX(j, 4) - MinY1
                    DxfDataX(j, 1) = DxfDataX(j, 1) - WidthX
                    DxfDataX(j, 3) = DxfDataX(j, 3) - WidthX
                Else
                    ' Circles and texts move only their first point, and their column 3 size is
                    ' left as it is.
                    DxfDataX(j, 2) = DxfDataX(j, 2) - MinY1
                    DxfDataX(j, 1) = DxfDataX(j, 1) - WidthX
                End If
            Next j
        ElseIf JikuHyoji = 2 Then
            ' Same steps as the JikuHyoji 1 branch, but writing DxfDataYcount, DxfWidthY and
            ' DxfHeightY.
            DxfDataYcount = chk13
            For i = 1 To chk13
                If i = 1 Then
                    If DxfDataY(i, 0) = 1 Then
                        If DxfDataY(i, 2) < DxfDataY(i, 4) Then
                            MaxY1 = DxfDataY(i, 4)
                            MinY1 = DxfDataY(i, 2)
                        Else
                            MaxY1 = DxfDataY(i, 2)
                            MinY1 = DxfDataY(i, 4)
                        End If
                        If DxfDataY(i, 1) < DxfDataY(i, 3) Then
                            MaxX1 = DxfDataY(i, 3)
                            MinX1 = DxfDataY(i, 1)
                        Else
                            MaxX1 = DxfDataY(i, 1)
                            MinX1 = DxfDataY(i, 3)
                        End If
                    Else
                        MaxY1 = DxfDataY(i, 2)
                        MinY1 = DxfDataY(i, 2)
                        MaxX1 = DxfDataY(i, 1)
                        MinX1 = DxfDataY(i, 1)
                    End If
                Else
                    If DxfDataY(i, 0) = 1 Then
                        If DxfDataY(i, 2) < DxfDataY(i, 4) Then
                            If MaxY1 < DxfDataY(i, 4) Then MaxY1 = DxfDataY(i, 4)
                            If MinY1 > DxfDataY(i, 2) Then MinY1 = DxfDataY(i, 2)
                        Else
                            If MaxY1 < DxfDataY(i, 2) Then MaxY1 = DxfDataY(i, 2)
                            If MinY1 > DxfDataY(i, 4) Then MinY1 = DxfDataY(i, 4)
                        End If
                        If DxfDataY(i, 1) < DxfDataY(i, 3) Then
                            If MaxX1 < DxfDataY(i, 3) Then MaxX1 = DxfDataY(i, 3)
                            If MinX1 > DxfDataY(i, 1) Then MinX1 = DxfDataY(i, 1)
                        Else
                            If MaxX1 < DxfDataY(i, 1) Then MaxX1 = DxfDataY(i, 1)
                            If MinX1 > DxfDataY(i, 3) Then MinX1 = DxfDataY(i, 3)
                        End If
                    Else
                        If MaxY1 < DxfDataY(i, 2) Then MaxY1 = DxfDataY(i, 2)
                        If MinY1 > DxfDataY(i, 2) Then MinY1 = DxfDataY(i, 2)
                        If MaxX1 < DxfDataY(i, 1) Then MaxX1 = DxfDataY(i, 1)
                        If MinX1 > DxfDataY(i, 1) Then MinX1 = DxfDataY(i, 1)
                    End If
                End If
            Next i
            ' Centres X with the same truncating formula as the JikuHyoji 1 branch, with the same
            ' slight offset on odd tenths.
            WidthX = Fix(((MaxX1 + MinX1) * 10) / 2) / 10
            DxfWidthY(0) = MinX1 - WidthX
            DxfWidthY(1) = MaxX1 - WidthX
            ' The Y extent runs from 0 because MinY1 is subtracted from every row below.
            DxfHeightY(0) = 0
            DxfHeightY(1) = MaxY1 - MinY1
            ' Every row moves by WidthX in X and by MinY1 in Y, so sizes and spacing between
            ' shapes are kept.
            For j = 1 To chk13
                If DxfDataY(j, 0) = 1 Then
                    DxfDataY(j, 2) = DxfDataY(j, 2) - MinY1
                    DxfDataY(j, 4) = DxfDataY(j, 4) - MinY1
                    DxfDataY(j, 1) = DxfDataY(j, 1) - WidthX
                    DxfDataY(j, 3) = DxfDataY(j, 3) - WidthX
                Else
                    DxfDataY(j, 2) = DxfDataY(j, 2) - MinY1
                    DxfDataY(j, 1) = DxfDataY(j, 1) - WidthX
                End If
            Next j

        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
            ' The bounds pass for this table is the same as for JikuHyoji 1 and 2. Only the choice
            ' of origin that follows differs.
            DxfData1count = chk13
            For i = 1 To chk13
                If i = 1 Then
                    If DxfData1(i, 0) = 1 Then
                        If DxfData1(i, 2) < DxfData1(i, 4) Then
                            MaxY1 = DxfData1(i, 4)
                            MinY1 = DxfData1(i, 2)
                        Else
                            MaxY1 = DxfData1(i, 2)
                            MinY1 = DxfData1(i, 4)
                        End If
                        If DxfData1(i, 1) < DxfData1(i, 3) Then
                            MaxX1 = DxfData1(i, 3)
                            MinX1 = DxfData1(i, 1)
                        Else
                            MaxX1 = DxfData1(i, 1)
                            MinX1 = DxfData1(i, 3)
                        End If
                    Else
                        MaxY1 = DxfData1(i, 2)
                        MinY1 = DxfData1(i, 2)
                        MaxX1 = DxfData1(i, 1)
                        MinX1 = DxfData1(i, 1)
                    End If
                Else
                    If DxfData1(i, 0) = 1 Then
                        If DxfData1(i, 2) < DxfData1(i, 4) Then
                            If MaxY1 < DxfData1(i, 4) Then MaxY1 = DxfData1(i, 4)
                            If MinY1 > DxfData1(i, 2) Then MinY1 = DxfData1(i, 2)
                        Else
                            If MaxY1 < DxfData1(i, 2) Then MaxY1 = DxfData1(i, 2)
                            If MinY1 > DxfData1(i, 4) Then MinY1 = DxfData1(i, 4)
                        End If
                        If DxfData1(i, 1) < DxfData1(i, 3) Then
                            If MaxX1 < DxfData1(i, 3) Then MaxX1 = DxfData1(i, 3)
                            If MinX1 > DxfData1(i, 1) Then MinX1 = DxfData1(i, 1)
                        Else
                            If MaxX1 < DxfData1(i, 1) Then MaxX1 = DxfData1(i, 1)
                            If MinX1 > DxfData1(i, 3) Then MinX1 = DxfData1(i, 3)
                        End If
                    Else
                        If MaxY1 < DxfData1(i, 2) Then MaxY1 = DxfData1(i, 2)
                        If MinY1 > DxfData1(i, 2) Then MinY1 = DxfData1(i, 2)
                        If MaxX1 < DxfData1(i, 1) Then MaxX1 = DxfData1(i, 1)
                        If MinX1 > DxfData1(i, 1) Then MinX1 = DxfData1(i, 1)
                    End If
                End If
            Next i
            ' DXF_GentenIchi picks the point moved to the origin. 0 uses (MinX1, MaxY1), 1 uses
            ' (MaxX1, MaxY1), 2 uses (MinX1, MinY1), 3 uses (MaxX1, MinY1) and 4 uses the centre.
            ' Any other value leaves WidthX and HeightY at 0, so rows keep their file coordinates.
            If DXF_GentenIchi = 0 Then
                ' Rows were already cut to one decimal when read, so this cut mostly returns MinX1
                ' and MaxY1 unchanged, and the chosen corner ends at or very near 0.
                WidthX = Fix(MinX1 * 10) / 10
                HeightY = Fix(MaxY1 * 10) / 10
            ElseIf DXF_GentenIchi = 1 Then
                WidthX = Fix(MaxX1 * 10) / 10
                HeightY = Fix(MaxY1 * 10) / 10
            ElseIf DXF_GentenIchi = 2 Then
                WidthX = Fix(MinX1 * 10) / 10
                HeightY = Fix(MinY1 * 10) / 10
            ElseIf DXF_GentenIchi = 3 Then
                WidthX = Fix(MaxX1 * 10) / 10
                HeightY = Fix(MinY1 * 10) / 10
            ElseIf DXF_GentenIchi = 4 Then
                ' Centres both axes with the same truncating formula that the JikuHyoji 1 view
                ' uses for X alone.
                WidthX = Fix(((MaxX1 + MinX1) * 10) / 2) / 10
                HeightY = Fix(((MaxY1 + MinY1) * 10) / 2) / 10
            End If
            ' The Kaisu 1 to 3 tables write to DxfWidthY and DxfHeightY, the same extents the
            ' JikuHyoji = 2 view sets. Whichever load runs last leaves its extents there. The
            ' extents are relative to the chosen origin; with DXF_GentenIchi 0 the height runs
            ' from MinY1 - MaxY1 up to 0.
            DxfWidthY(0) = MinX1 - WidthX
            DxfWidthY(1) = MaxX1 - WidthX
            DxfHeightY(0) = MinY1 - HeightY
            DxfHeightY(1) = MaxY1 - HeightY
            ' Every row moves by the same WidthX and HeightY. With DXF_GentenIchi 0, each Y
            ' therefore ends at or below about 0.
            For j = 1 To chk13
                If DxfData1(j, 0) = 1 Then
                    DxfData1(j, 2) = DxfData1(j, 2) - HeightY
                    DxfData1(j, 4) = DxfData1(j, 4) - HeightY
                    DxfData1(j, 1) = DxfData1(j, 1) - WidthX
                    DxfData1(j, 3) = DxfData1(j, 3) - WidthX
                Else
                    DxfData1(j, 2) = DxfData1(j, 2) - HeightY
                    DxfData1(j, 1) = DxfData1(j, 1) - WidthX
                End If
            Next j
        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
            ' Same as the Kaisu 1 branch, applied to DxfData2 and DxfData2count.
            DxfData2count = chk13
            For i = 1 To chk13
                If i = 1 Then
                    If DxfData2(i, 0) = 1 Then
                        If DxfData2(i, 2) < DxfData2(i, 4) Then
                            MaxY1 = DxfData2(i, 4)
                            MinY1 = DxfData2(i, 2)
                        Else
                            MaxY1 = DxfData2(i, 2)
                            MinY1 = DxfData2(i, 4)
                        End If
                        If DxfData2(i, 1) < DxfData2(i, 3) Then
                            MaxX1 = DxfData2(i, 3)
                            MinX1 = DxfData2(i, 1)
                        Else
                            MaxX1 = DxfData2(i, 1)
                            MinX1 = DxfData2(i, 3)
                        End If
                    Else
                        MaxY1 = DxfData2(i, 2)
                        MinY1 = DxfData2(i, 2)
                        MaxX1 = DxfData2(i, 1)
                        MinX1 = DxfData2(i, 1)
                    End If
                Else
                    If DxfData2(i, 0) = 1 Then
                        If DxfData2(i, 2) < DxfData2(i, 4) Then
                            If MaxY1 < DxfData2(i, 4) Then MaxY1 = DxfData2(i, 4)
                            If MinY1 > DxfData2(i, 2) Then MinY1 = DxfData2(i, 2)
                        Else
                            If MaxY1 < DxfData2(i, 2) Then MaxY1 = DxfData2(i, 2)
                            If MinY1 > DxfData2(i, 4) Then MinY1 = DxfData2(i, 4)
                        End If
                        If DxfData2(i, 1) < DxfData2(i, 3) Then
                            If MaxX1 < DxfData2(i, 3) Then MaxX1 = DxfData2(i, 3)
                            If MinX1 > DxfData2(i, 1) Then MinX1 = DxfData2(i, 1)
                        Else
                            If MaxX1 < DxfData2(i, 1) Then MaxX1 = DxfData2(i, 1)
                            If MinX1 > DxfData2(i, 3) Then MinX1 = DxfData2(i, 3)
                        End If
                    Else
                        If MaxY1 < DxfData2(i, 2) Then MaxY1 = DxfData2(i, 2)
                        If MinY1 > DxfData2(i, 2) Then MinY1 = DxfData2(i, 2)
                        If MaxX1 < DxfData2(i, 1) Then MaxX1 = DxfData2(i, 1)
                        If MinX1 > DxfData2(i, 1) Then MinX1 = DxfData2(i, 1)
                    End If
                End If
            Next i
            ' Same origin choice as for DxfData1.
            If DXF_GentenIchi = 0 Then
                WidthX = Fix(MinX1 * 10) / 10
                HeightY = Fix(MaxY1 * 10) / 10
            ElseIf DXF_GentenIchi = 1 Then
                WidthX = Fix(MaxX1 * 10) / 10
                HeightY = Fix(MaxY1 * 10) / 10
            ElseIf DXF_GentenIchi = 2 Then
                WidthX = Fix(MinX1 * 10) / 10
                HeightY = Fix(MinY1 * 10) / 10
            ElseIf DXF_GentenIchi = 3 Then
                WidthX = Fix(MaxX1 * 10) / 10
                HeightY = Fix(MinY1 * 10) / 10
            ElseIf DXF_GentenIchi = 4 Then
                WidthX = Fix(((MaxX1 + MinX1) * 10) / 2) / 10
                HeightY = Fix(((MaxY1 + MinY1) * 10) / 2) / 10
            End If
            ' Writes the shared DxfWidthY and DxfHeightY, replacing the extents from any earlier
            ' load of another table.
            DxfWidthY(0) = MinX1 - WidthX
            DxfWidthY(1) = MaxX1 - WidthX
            DxfHeightY(0) = MinY1 - HeightY
            DxfHeightY(1) = MaxY1 - HeightY
            For j = 1 To chk13
                If DxfData2(j, 0) = 1 Then
                    DxfData2(j, 2) = DxfData2(j, 2) - HeightY
                    DxfData2(j, 4) = DxfData2(j, 4) - HeightY
                    DxfData2(j, 1) = DxfData2(j, 1) - WidthX
                    DxfData2(j, 3) = DxfData2(j, 3) - WidthX
                Else
                    DxfData2(j, 2) = DxfData2(j, 2) - HeightY
                    DxfData2(j, 1) = DxfData2(j, 1) - WidthX
                End If
            Next j
        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
            ' Same as the Kaisu 1 branch, applied to DxfData3 and DxfData3count.
            DxfData3count = chk13
            For i = 1 To chk13
                If i = 1 Then
                    If DxfData3(i, 0) = 1 Then
                        If DxfData3(i, 2) < DxfData3(i, 4) Then
                            MaxY1 = DxfData3(i, 4)
                            MinY1 = DxfData3(i, 2)
                        Else
                            MaxY1 = DxfData3(i, 2)
                            MinY1 = DxfData3(i, 4)
                        End If
                        If DxfData3(i, 1) < DxfData3(i, 3) Then
                            MaxX1 = DxfData3(i, 3)
                            MinX1 = DxfData3(i, 1)
                        Else
                            MaxX1 = DxfData3(i, 1)
                            MinX1 = DxfData3(i, 3)
                        End If
                    Else
                        MaxY1 = DxfData3(i, 2)
                        MinY1 = DxfData3(i, 2)
                        MaxX1 = DxfData3(i, 1)
                        MinX1 = DxfData3(i, 1)
                    End If
                Else
                    If DxfData3(i, 0) = 1 Then
                        If DxfData3(i, 2) < DxfData3(i, 4) Then
                            If MaxY1 < DxfData3(i, 4) Then MaxY1 = DxfData3(i, 4)
                            If MinY1 > DxfData3(i, 2) Then MinY1 = DxfData3(i, 2)
                        Else
                            If MaxY1 < DxfData3(i, 2) Then MaxY1 = DxfData3(i, 2)
                            If MinY1 > DxfData3(i, 4) Then MinY1 = DxfData3(i, 4)
                        End If
                        If DxfData3(i, 1) < DxfData3(i, 3) Then
                            If MaxX1 < DxfData3(i, 3) Then MaxX1 = DxfData3(i, 3)
                            If MinX1 > DxfData3(i, 1) Then MinX1 = DxfData3(i, 1)
                        Else
                            If MaxX1 < DxfData3(i, 1) Then MaxX1 = DxfData3(i, 1)
                            If MinX1 > DxfData3(i, 3) Then MinX1 = DxfData3(i, 3)
                        End If
                    Else
                        If MaxY1 < DxfData3(i, 2) Then MaxY1 = DxfData3(i, 2)
                        If MinY1 > DxfData3(i, 2) Then MinY1 = DxfData3(i, 2)
                        If MaxX1 < DxfData3(i, 1) Then MaxX1 = DxfData3(i, 1)
                        If MinX1 > DxfData3(i, 1) Then MinX1 = DxfData3(i, 1)
                    End If
                End If
            Next i
            ' Same origin choice as for DxfData1 and DxfData2.
            If DXF_GentenIchi = 0 Then
                WidthX = Fix(MinX1 * 10) / 10
                HeightY = Fix(MaxY1 * 10) / 10
            ElseIf DXF_GentenIchi = 1 Then
                WidthX = Fix(MaxX1 * 10) / 10
                HeightY = Fix(MaxY1 * 10) / 10
            ElseIf DXF_GentenIchi = 2 Then
                WidthX = Fix(MinX1 * 10) / 10
                HeightY = Fix(MinY1 * 10) / 10
            ElseIf DXF_GentenIchi = 3 Then
                WidthX = Fix(MaxX1 * 10) / 10
                HeightY = Fix(MinY1 * 10) / 10
            ElseIf DXF_GentenIchi = 4 Then
                WidthX = Fix(((MaxX1 + MinX1) * 10) / 2) / 10
                HeightY = Fix(((MaxY1 + MinY1) * 10) / 2) / 10
            End If
            ' Like the other two Kaisu tables, this replaces the shared extents.
            DxfWidthY(0) = MinX1 - WidthX
            DxfWidthY(1) = MaxX1 - WidthX
            DxfHeightY(0) = MinY1 - HeightY
            DxfHeightY(1) = MaxY1 - HeightY
            For j = 1 To chk13
                If DxfData3(j, 0) = 1 Then
                    DxfData3(j, 2) = DxfData3(j, 2) - HeightY
                    DxfData3(j, 4) = DxfData3(j, 4) - HeightY
                    DxfData3(j, 1) = DxfData3(j, 1) - WidthX
                    DxfData3(j, 3) = DxfData3(j, 3) - WidthX
                Else
                    DxfData3(j, 2) = DxfData3(j, 2) - HeightY
                    DxfData3(j, 1) = DxfData3(j, 1) - WidthX
                End If
            Next j
        End If
        ' Sets every cell of the local buffer to 0 before any rows are copied into it.
        For k = 0 To 1000
            For k2 = 0 To 9
                Data(k, k2) = 0
            Next k2
        Next k
        ' chk13 is reused from here as the count of rows kept after filtering.
        chk13 = 0
        ' The filter picks its table with the same JikuHyoji and Kaisu choice again. Any other
        ' pair falls through to the label with nothing changed.
        If JikuHyoji = 1 Then
            ' An empty table skips the filter and goes straight to restoring the cursor.
            If DxfDataXcount = 0 Then
                GoTo LAST_Change_DxfData
            Else
                ' Runs over the count stored after the read. And does not short-circuit, so Len is
                ' taken of column 6 for every row, not only for texts.
                For k = 1 To DxfDataXcount
                    ' A text whose string has DxfMojiSu characters or more is dropped. With
                    ' DxfMojiSu at 5, "ABCD" stays and "ABCDE" goes; at 0 every text is dropped.
                    ' Lines and circles are always kept, since their column 6 is a line type code.
                    ' Kept rows are copied down in their original order.
                    If DxfDataX(k, 0) = 3 And Len(DxfDataX(k, 6)) >= DxfMojiSu Then
                    Else
                        ' chk13 rises only for kept rows, so the buffer is packed from row 1 with
                        ' no gaps.
                        chk13 = chk13 + 1
                        ' All ten columns are copied, including 7 to 9, which the read never
                        ' fills, so any values there move with their row.
                        For k2 = 0 To 9
                            Data(chk13, k2) = DxfDataX(k, k2)
                        Next k2
                    End If
                Next k
                ' Rows after the new count are not cleared and keep their old contents, so readers
                ' must stop at the count.
                DxfDataXcount = chk13
                ' Copies rows 1 to the new count back from the buffer. When nothing was dropped,
                ' the table is rewritten with the same values.
                For k = 1 To DxfDataXcount
                    For k2 = 0 To 9
                        DxfDataX(k, k2) = Data(k, k2)
                    Next k2
                Next k
            End If
        ElseIf JikuHyoji = 2 Then
            ' Same filter and copy-back as in the JikuHyoji 1 case, applied to DxfDataY.
            If DxfDataYcount = 0 Then
                GoTo LAST_Change_DxfData
            Else
                For k = 1 To DxfDataYcount
                    If DxfDataY(k, 0) = 3 And Len(DxfDataY(k, 6)) >= DxfMojiSu Then
                    Else
                        chk13 = chk13 + 1
                        For k2 = 0 To 9
                            Data(chk13, k2) = DxfDataY(k, k2)
                        Next k2
                    End If
                Next k
                ' The count goes down by the number of texts dropped. For example, 10 rows that
                ' include 3 long texts leave a count of 7.
                DxfDataYcount = chk13
                For k = 1 To DxfDataYcount
                    For k2 = 0 To 9
                        DxfDataY(k, k2) = Data(k, k2)
                    Next k2
                Next k
            End If
        ElseIf JikuHyoji = 0 And Kaisu = 1 Then
            ' Same filter and copy-back, applied to DxfData1.
            If DxfData1count = 0 Then
                GoTo LAST_Change_DxfData
            Else
                For k = 1 To DxfData1count
                    If DxfData1(k, 0) = 3 And Len(DxfData1(k, 6)) >= DxfMojiSu Then
                    Else
                        chk13 = chk13 + 1
                        For k2 = 0 To 9
                            Data(chk13, k2) = DxfData1(k, k2)
                        Next k2
                    End If
                Next k
                DxfData1count = chk13
                For k = 1 To DxfData1count
                    For k2 = 0 To 9
                        DxfData1(k, k2) = Data(k, k2)
                    Next k2
                Next k
            End If
        ElseIf JikuHyoji = 0 And Kaisu = 2 Then
            ' Same filter and copy-back, applied to DxfData2.
            If DxfData2count = 0 Then
                GoTo LAST_Change_DxfData
            Else
                For k = 1 To DxfData2count
                    If DxfData2(k, 0) = 3 And Len(DxfData2(k, 6)) >= DxfMojiSu Then
                    Else
                        chk13 = chk13 + 1
                        For k2 = 0 To 9
                            Data(chk13, k2) = DxfData2(k, k2)
                        Next k2
                    End If
                Next k
                DxfData2count = chk13
                For k = 1 To DxfData2count
                    For k2 = 0 To 9
                        DxfData2(k, k2) = Data(k, k2)
                    Next k2
                Next k
            End If
        ElseIf JikuHyoji = 0 And Kaisu = 3 Then
            ' Same filter and copy-back, applied to DxfData3.
            If DxfData3count = 0 Then
                GoTo LAST_Change_DxfData
            Else
                For k = 1 To DxfData3count
                    If DxfData3(k, 0) = 3 And Len(DxfData3(k, 6)) >= DxfMojiSu Then
                    Else
                        chk13 = chk13 + 1
                        For k2 = 0 To 9
                            Data(chk13, k2) = DxfData3(k, k2)
                        Next k2
                    End If
                Next k
                DxfData3count = chk13
                For k = 1 To DxfData3count
                    For k2 = 0 To 9
                        DxfData3(k, k2) = Data(k, k2)
                    Next k2
                Next k
            End If
        End If
' Reached both by falling through and by the jumps taken when a table is empty.
LAST_Change_DxfData:
        ' On the normal path the file was already closed after the read loop, so only the cursor
        ' needs restoring.
        Cursor.Current = Cursors.Default
        ' Keeps the normal path from running on into the handler below.
        Exit Sub
Err_data_readDXF:
        ' Closing here covers errors raised while the file is still open inside the read loop.
        FileClose(fileNO)
        Cursor.Current = Cursors.Default
        ' The runtime error text is shown after the fixed message. The method then ends without
        ' Resume, so a count that was already stored may sit beside rows that were only partly
        ' shifted or filtered.
        MessageBox.Show("ファイルの読込中にエラーが発生しました。" & vbCrLf & vbCrLf & Err.Description, "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub
End Class
