' Exports the drawing held in CadData to a DXF text file. It first makes two passes over the rows:
' one to set a flag from the kind-4 rows, and one to measure the extent of the rows whose column 8
' equals MMKai and whose column 0 is 2, 5 or 500. It then writes a fixed HEADER, a TABLES section
' of five line types, an empty BLOCKS section and an ENTITIES section, in which each row's column
' 0 picks the LINE or CIRCLE entities it becomes, every coordinate shifted by DxfWidthX(0) and
' DxfWidthY(0). After the rows, it calls a series of DXF routines while fileNO is still open,
' setting the shared layout fields dInjiLeft, dInjiTop and dMojiH between calls so each starts in
' its own column to the right of the drawing. When the file was written under the Templates
' folder, it is finally copied to the path from SaveFileDialog1 and the temporary file removed.
Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing; it reads LineCount, CadData, MMKai and
    ''' SaveFileDialog1.FileName, and leaves DxfWidthX, DxfWidthY, DXFDRIVE, WorkData and the layout
    ''' fields changed after it returns. SaveFileDialog1.FileName must already hold a full path with
    ''' at least one folder separator.
    ''' </summary>
    Private Sub SaveFileDXF()
        Dim I, J, K As Integer
        ' zzWidthX, zzWidthY and Hensa are only used in the oblique-wall case inside the entity
        ' loop, where they hold the wall's delta and the scale of its perpendicular offset.
        Dim zzWidthX, zzWidthY As Object
        Dim aDir As Object
        ' Decides whether the second wall-specification column is written near the end; it is set
        ' by the first scan and not changed afterwards.
        Dim BairituCHK As Boolean
        Dim Hensa As Object
        ' DestFnameBASE keeps the path chosen in the dialog, DestFname is the path actually opened
        ' for writing, and ORGfileName is compared with DestFname at the end to decide whether the
        ' copy step runs.
        Dim DestFnameBASE As String = ""
        Dim ORGfileName As String = ""
        Dim DestFname As String = ""
        BairituCHK = False

        ' With no rows the method returns before the wait cursor is set and before any file is
        ' opened or deleted.
        If LineCount = 0 Then
            Exit Sub
        End If
        ' The cursor goes back to Default only on the method's last line, after the copy step.
        Cursor.Current = Cursors.WaitCursor
        ' Looks for the first row of kind 4 whose column 10 is 30 and whose column 15 holds a
        ' positive number; Exit For stops at that row. Column 8 is not compared with MMKai here,
        ' so a match on any row counts. Val reads the leading number, so a cell with no leading
        ' number gives 0 and is not counted.
        For I = 1 To LineCount
            If CadData(I, 0) = 4 Then
                If CadData(I, 10) = 30 Then
                    If Val(CadData(I, 15)) > 0 Then
                        BairituCHK = True
                        Exit For
                    End If
                End If
            End If
        Next
        ' Clears rows 0 to 2000 and columns 0 to 29 of WorkData and resets WorkDataCount, so every
        ' save starts from an empty work table before any entity is written.
        For I = 0 To 2000
            For J = 0 To 29
                WorkData(I, J) = 0
            Next
        Next
        WorkDataCount = 0
        ' K is 0 until the first matching row has seeded the extent, and 1 afterwards.
        K = 0
        ' Uses the same test as the LINE branch of the entity loop, so the extent covers just the
        ' rows written as kind 2, 5 or 500 lines; circles, squares and other entities do not widen
        ' it.
        For I = 1 To LineCount
            If CadData(I, 8) = MMKai And (CadData(I, 0) = 2 Or CadData(I, 0) = 5 Or CadData(I, 0) = 500) Then

                ' The first matching row seeds both bounds from its two endpoints in sorted order,
                ' so index 0 is the smaller and index 1 the larger. If no row matches, DxfWidthX
                ' and DxfWidthY keep whatever they held before this call.
                If K = 0 Then
                    If CadData(I, 1) <= CadData(I, 3) Then
                        DxfWidthX(0) = CadData(I, 1)
                        DxfWidthX(1) = CadData(I, 3)
                    Else
                        DxfWidthX(0) = CadData(I, 3)
                        DxfWidthX(1) = CadData(I, 1)
                    End If
                    If CadData(I, 2) <= CadData(I, 4) Then
                        DxfWidthY(0) = CadData(I, 2)
                        DxfWidthY(1) = CadData(I, 4)
                    Else
                        DxfWidthY(0) = CadData(I, 4)
                        DxfWidthY(1) = CadData(I, 2)
                    End If
                    K = 1
                Else
                    ' Later rows only push the bounds outward. Example: bounds 1000 to 5000, and a
                    ' row from x 6000 to 800, gives bounds 800 to 6000.
                    If CadData(I, 1) <= CadData(I, 3) Then
                        If DxfWidthX(0) > CadData(I, 1) Then DxfWidthX(0) = CadData(I, 1)
                        If DxfWidthX(1) < CadData(I, 3) Then DxfWidthX(1) = CadData(I, 3)
                    Else
                        If DxfWidthX(0) > CadData(I, 3) Then DxfWidthX(0) = CadData(I, 3)
                        If DxfWidthX(1) < CadData(I, 1) Then DxfWidthX(1) = CadData(I, 1)
                    End If
                    If CadData(I, 2) <= CadData(I, 4) Then
                        If DxfWidthY(0) > CadData(I, 2) Then DxfWidthY(0) = CadData(I, 2)
                        If DxfWidthY(1) < CadData(I, 4) Then DxfWidthY(1) = CadData(I, 4)
                    Else
                        If DxfWidthY(0) > CadData(I, 4) Then DxfWidthY(0) = CadData(I, 4)
                        If DxfWidthY(1) < CadData(I, 2) Then DxfWidthY(1) = CadData(I, 2)
                    End If
                End If

            End If
        Next
        ' Moves the minimum 2000 units outward, so after every coordinate is shifted by
        ' DxfWidthX(0) and DxfWidthY(0), the smallest point lands at 2000 rather than on an axis.
        DxfWidthX(0) -= 2000
        ' Turns index 1 from a maximum into a span measured from the new origin, which equals the
        ' drawing's right edge in output coordinates. Example: x from 1000 to 9000 gives
        ' DxfWidthX(0) = -1000 and DxfWidthX(1) = 9000 - (-1000) = 10000, and the point at 9000 is
        ' written as 10000.
        DxfWidthX(1) = DxfWidthX(1) - DxfWidthX(0)
        DxfWidthY(0) -= 2000
        DxfWidthY(1) = DxfWidthY(1) - DxfWidthY(0)


        'LOAD元の保存先および、SAVE先の設定


        DestFnameBASE = SaveFileDialog1.FileName

        ' Each pass peels off one folder. DXFDRIVE collects the folder part and aDir keeps what
        ' follows the last separator.
        DXFDRIVE = ""
        ' Example: "C:/a/b.dxf" becomes "C:\a\b.dxf". Pass one sets DXFDRIVE to "C:\" and aDir to
        ' "a\b.dxf", pass two sets "C:\a\" and "b.dxf", and pass three finds no separator and
        ' exits, leaving aDir as the bare file name.
        aDir = Replace(SaveFileDialog1.FileName, "/", "\")
        ' The upper bound is read once, when the loop starts. Each pass removes at least one
        ' character from aDir, so there are always enough passes to strip every separator.
        For I = 0 To Len(aDir)
            If InStr(aDir, "\") > 0 Then
                DXFDRIVE = DXFDRIVE & Strings.Left(aDir, InStr(aDir, "\"))
                aDir = Mid(aDir, InStr(aDir, "\") + 1)
            Else
                Exit For
            End If

        Next

        ' Drops the trailing backslash unless the folder is a drive root. The path must contain at
        ' least one backslash or "/"; otherwise Len is 0 and Strings.Left gets -1, which throws
        ' ArgumentException.
        If Not DXFDRIVE.EndsWith(":\") Then
            ' Example: "C:\a\" becomes "C:\a", while "C:\" is left as it is.
            DXFDRIVE = Strings.Left(DXFDRIVE, Len(DXFDRIVE) - 1)
        End If

        ' When the Templates folder exists and HozonHenkoChk is False, the file is written there
        ' under the same name and copied to the chosen path at the end. Otherwise it is written to
        ' the chosen path directly, and ORGfileName stays the folder path, so the copy step below
        ' does not run. And evaluates both operands.
        ORGfileName = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Templates)
        If System.IO.Directory.Exists(ORGfileName) And (HozonHenkoChk = False) Then
            ' aDir holds only the file name here, so the file under Templates has the same name as
            ' the chosen target.
            ORGfileName = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Templates) & "\" & aDir
            DestFname = ORGfileName
        Else
            DestFname = DestFnameBASE
        End If

        ' Removes a file left at the write path before it is opened again, so the output starts
        ' from nothing.
        If Dir(DestFname) <> "" Then
            System.IO.File.Delete(DestFname)

        End If


        ' fileNO is not declared in this method; it holds the handle from FreeFile until
        ' FileClose, and every routine called in between runs while that handle is open.
        fileNO = FreeFile()

        ' OpenMode.Output opens the file for writing text; each PrintLine below writes one value
        ' followed by a line break.
        FileOpen(fileNO, DestFname, OpenMode.Output)
        ' DXF text is written as pairs of lines, a group code and then its value. Codes appear
        ' both padded ("  0") and unpadded ("9" in $INSBASE), and both forms stand for the same
        ' integer code.
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "SECTION")
        PrintLine(fileNO, "  2")
        PrintLine(fileNO, "HEADER")
        PrintLine(fileNO, "  9")
        PrintLine(fileNO, "$ACADVER")
        PrintLine(fileNO, "  1")
        ' The $ACADVER value is the drawing-format code that DXF readers check to decide how to
        ' read the rest of the file.
        PrintLine(fileNO, "AC1009")
        PrintLine(fileNO, "  9")
        PrintLine(fileNO, "$INSBASE")
        PrintLine(fileNO, "10")
        PrintLine(fileNO, "0")
        PrintLine(fileNO, "20")
        PrintLine(fileNO, "0")
        PrintLine(fileNO, "30")
        PrintLine(fileNO, "0")
        PrintLine(fileNO, "9")
        ' The extents and limits in the header are fixed constants, not the extent computed above,
        ' so they do not follow the size of the drawing.
        PrintLine(fileNO, "$EXTMIN")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, "     0")
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, "     0")
        PrintLine(fileNO, "  9")
        PrintLine(fileNO, "$EXTMAX")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, "59400")
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, "42000")
        PrintLine(fileNO, "  9")
        PrintLine(fileNO, "$LIMMIN")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, "     0")
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, "     0")
        PrintLine(fileNO, "  9")
        PrintLine(fileNO, "$LIMMAX")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, "59400")
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, "42000")
        PrintLine(fileNO, "  9")
        ' $LTSCALE scales the dash pattern lengths of every line type. With 100.0, the 2.5 dashes
        ' of HIDDEN are drawn 250 units long.
        PrintLine(fileNO, "$LTSCALE")
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, "100.0")
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "ENDSEC")

        ' The entities below refer to these line types by name in group 6: CENTER for kind 2, 5
        ' and 500 lines and CONTINUOUS for everything else. HIDDEN, DOT and DIVIDE are defined but
        ' not referenced by this method.
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "SECTION")
        PrintLine(fileNO, "  2")
        PrintLine(fileNO, "TABLES")
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "TABLE")
        PrintLine(fileNO, "  2")
        PrintLine(fileNO, "LTYPE")
        PrintLine(fileNO, " 70")
        PrintLine(fileNO, "     2")
        PrintLine(fileNO, "  0")
        ' Each LTYPE entry gives the name (2), flags (70), description text (3), alignment code 65
        ' (72), number of dash elements (73) and total pattern length (40), followed by one 49 per
        ' element; a positive 49 is a dash and a negative one a gap.
        PrintLine(fileNO, "LTYPE")
        PrintLine(fileNO, "  2")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 70")
        PrintLine(fileNO, "    64")
        PrintLine(fileNO, "  3")
        PrintLine(fileNO, "実線")
        PrintLine(fileNO, " 72")
        PrintLine(fileNO, "    65")
        PrintLine(fileNO, " 73")
        PrintLine(fileNO, "     0")
        PrintLine(fileNO, " 40")
        ' CONTINUOUS has zero elements and a pattern length of 0.0, so no 49 lines follow it.
        PrintLine(fileNO, "0.0")
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LTYPE")
        PrintLine(fileNO, "  2")
        PrintLine(fileNO, "HIDDEN")
        PrintLine(fileNO, " 70")
        PrintLine(fileNO, "    64")
        PrintLine(fileNO, "  3")
        PrintLine(fileNO, "破線")
        PrintLine(fileNO, " 72")
        PrintLine(fileNO, "    65")
        PrintLine(fileNO, " 73")
        PrintLine(fileNO, "     2")
        ' The total length equals the sum of the element sizes: 2.5 + |-2.5| = 5.0.
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, "5.0")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "2.5")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "-2.5")
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LTYPE")
        PrintLine(fileNO, "  2")
        PrintLine(fileNO, "DOT")
        PrintLine(fileNO, " 70")
        PrintLine(fileNO, "    64")
        PrintLine(fileNO, "  3")
        PrintLine(fileNO, "点線")
        PrintLine(fileNO, " 72")
        PrintLine(fileNO, "    65")
        PrintLine(fileNO, " 73")
        PrintLine(fileNO, "     2")
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, "2.50")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "1.25")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "-1.25")
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LTYPE")
        PrintLine(fileNO, "  2")
        PrintLine(fileNO, "CENTER")
        PrintLine(fileNO, " 70")
        PrintLine(fileNO, "    64")
        PrintLine(fileNO, "  3")
        PrintLine(fileNO, "一点鎖線")
        PrintLine(fileNO, " 72")
        PrintLine(fileNO, "    65")
        PrintLine(fileNO, " 73")
        PrintLine(fileNO, "     4")
        ' Four elements, as 73 states: 6.25 + 1.25 + 1.25 + 1.25 = 10.0.
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, "10.0")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "6.25")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "-1.25")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "1.25")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "-1.25")
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LTYPE")
        PrintLine(fileNO, "  2")
        PrintLine(fileNO, "DIVIDE")
        PrintLine(fileNO, " 70")
        PrintLine(fileNO, "    64")
        PrintLine(fileNO, "  3")
        PrintLine(fileNO, "二点鎖線")
        PrintLine(fileNO, " 72")
        PrintLine(fileNO, "    65")
        PrintLine(fileNO, " 73")
        PrintLine(fileNO, "     6")
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, "10.0")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "3.25")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "-1.25")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "1.25")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "-1.25")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "1.25")
        PrintLine(fileNO, " 49")
        PrintLine(fileNO, "-1.25")
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "ENDTAB")
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "ENDSEC")

        ' BLOCKS is written empty; no entity in this method inserts a block.
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "SECTION")
        PrintLine(fileNO, "  2")
        PrintLine(fileNO, "BLOCKS")
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "ENDSEC")
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "SECTION")
        PrintLine(fileNO, "  2")
        PrintLine(fileNO, "ENTITIES")
        ' This "  0" comes before the first entity name. Each entity written in the loop below
        ' starts with its name and ends with "  0", so one "  0" always separates consecutive
        ' entities.
        PrintLine(fileNO, "  0")

        ' Each row goes through one ElseIf chain keyed on column 0, and only the first branch
        ' whose test passes runs. Apart from kind 8, every branch also needs column 8 to equal
        ' MMKai, so other rows write nothing.
        For I = 1 To LineCount
            'LINE

            If CadData(I, 8) = MMKai And (CadData(I, 0) = 2 Or CadData(I, 0) = 5 Or CadData(I, 0) = 500) Then

                ' Writes the segment from (col 1, col 2) to (col 3, col 4) on layer 1 with line
                ' type CENTER and color 6, shifted by the extent origin.
                PrintLine(fileNO, "LINE")
                PrintLine(fileNO, "  8")
                PrintLine(fileNO, "1")
                PrintLine(fileNO, "  6")
                PrintLine(fileNO, "CENTER")
                PrintLine(fileNO, " 62")
                PrintLine(fileNO, "     6")
                PrintLine(fileNO, " 10")
                ' Example: with DxfWidthX(0) = -1000, a stored x of 1000 is written as 2000.
                PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0))
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0))

                PrintLine(fileNO, " 11")
                PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0))
                PrintLine(fileNO, " 21")
                PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0))


                PrintLine(fileNO, "  0")

            ElseIf CadData(I, 0) = 8 Then
                '円柱

                PrintLine(fileNO, "CIRCLE")
                ' A circle on layer 13 with a fixed radius of 150, centred on (col 1, col 2);
                ' columns 3 and 4 are not used. This branch does not compare column 8 with MMKai,
                ' so kind-8 rows are written whatever their column 8 holds.
                PrintLine(fileNO, "  8")
                PrintLine(fileNO, "13")
                PrintLine(fileNO, "  6")
                PrintLine(fileNO, "CONTINUOUS")
                PrintLine(fileNO, " 62")
                PrintLine(fileNO, "     4")
                PrintLine(fileNO, " 10")
                PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0))
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0))
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, "150")
                PrintLine(fileNO, "  0")

            ElseIf (Check枠組壁工法.Checked = False) And (CadData(I, 8) = MMKai) And (CadData(I, 0) = 9) Then
                '間仕切壁
                For J = 1 To 4
                    ' Draws a square with a half-side of 200 around (col 1, col 2) as four
                    ' separate lines, on layer 14 with color 5, only when Check枠組壁工法 is unchecked.
                    PrintLine(fileNO, "LINE")
                    PrintLine(fileNO, "  8")
                    PrintLine(fileNO, "14")
                    PrintLine(fileNO, "  6")
                    PrintLine(fileNO, "CONTINUOUS")
                    PrintLine(fileNO, " 62")
                    PrintLine(fileNO, "     5")
                    PrintLine(fileNO, " 10")
                    ' J picks the edge. J=1 runs from (x-200, y+200) to (x+200, y+200), J=2 from
                    ' (x-200, y-200) to (x+200, y-200), J=3 from (x-200, y+200) to (x-200, y-200),
                    ' and J=4 from (x+200, y+200) to (x+200, y-200), giving the top, bottom, left
                    ' and right edges. The same J pattern draws every square below, with
                    ' DxfHasiraHaba / 2 in place of 200.
                    If J = 4 Then
                        PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + 200)
                    Else
                        PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - 200)
                    End If
                    PrintLine(fileNO, " 20")
                    If J = 2 Then
                        PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - 200)
                    Else
                        PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + 200)
                    End If
                    PrintLine(fileNO, " 11")
                    If J = 3 Then
                        PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - 200)
                    Else
                        PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + 200)
                    End If
                    PrintLine(fileNO, " 21")
                    If J = 1 Then
                        PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + 200)
                    Else
                        PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - 200)
                    End If
                    PrintLine(fileNO, "  0")
                Next
            ElseIf CadData(I, 8) = MMKai And CadData(I, 0) = 4 Then
                ' When Check枠组壁工法 is checked, no end squares are drawn, but the wall lines after
                ' the pass label are still written for the row.
                If Check枠組壁工法.Checked Then
                Else
                    '柱

                    WorkDataX = CadData(I, 1)
                    WorkDataY = CadData(I, 2)
                    WorkDataJuhukuCHK = False
                    ' WorkDataX and WorkDataY carry the point into JuhukuHasiraCHKDXF, and
                    ' WorkDataJuhukuCHK is reset to False before the call. A square is drawn only
                    ' when the flag is True after it returns, so the False branch is left empty.
                    Call JuhukuHasiraCHKDXF()

                    If WorkDataJuhukuCHK = False Then
                    Else
                        ' Square of side DxfHasiraHaba centred on the start point. Example: with
                        ' DxfHasiraHaba = 120, the corners lie 60 units from the centre on each
                        ' axis.
                        For J = 1 To 4
                            PrintLine(fileNO, "LINE")
                            PrintLine(fileNO, "  8")
                            PrintLine(fileNO, "2")
                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     2")
                            PrintLine(fileNO, " 10")
                            If J = 4 Then
                                PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + DxfHasiraHaba / 2)
                            Else
                                PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - DxfHasiraHaba / 2)
                            End If
                            PrintLine(fileNO, " 20")
                            If J = 2 Then
                                PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - DxfHasiraHaba / 2)
                            Else
                                PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + DxfHasiraHaba / 2)
                            End If
                            PrintLine(fileNO, " 11")
                            If J = 3 Then
                                PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - DxfHasiraHaba / 2)
                            Else
                                PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + DxfHasiraHaba / 2)
                            End If
                            PrintLine(fileNO, " 21")
                            If J = 1 Then
                                PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + DxfHasiraHaba / 2)
                            Else
                                PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - DxfHasiraHaba / 2)
                            End If
                            PrintLine(fileNO, "  0")
                        Next
                    End If

                    WorkDataX = CadData(I, 3)
                    WorkDataY = CadData(I, 4)
                    WorkDataJuhukuCHK = False
                    Call JuhukuHasiraCHKDXF()

                    ' Skips only the square at the second endpoint; the GoTo lands on the pass
                    ' label right after it, so the wall lines are still drawn.
                    If WorkDataJuhukuCHK = False Then
                        GoTo pass
                    End If


                    For J = 1 To 4
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "2")
                        PrintLine(fileNO, "  6")
                        PrintLine(fileNO, "CONTINUOUS")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     2")
                        PrintLine(fileNO, " 10")
                        If J = 4 Then
                            PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) + DxfHasiraHaba / 2)
                        Else
                            PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) - DxfHasiraHaba / 2)
                        End If
                        PrintLine(fileNO, " 20")
                        If J = 2 Then
                            PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) - DxfHasiraHaba / 2)
                        Else
                            PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) + DxfHasiraHaba / 2)
                        End If
                        PrintLine(fileNO, " 11")
                        If J = 3 Then
                            PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) - DxfHasiraHaba / 2)
                        Else
                            PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) + DxfHasiraHaba / 2)
                        End If
                        PrintLine(fileNO, " 21")
                        If J = 1 Then
                            PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) + DxfHasiraHaba / 2)
                        Else
                            PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) - DxfHasiraHaba / 2)
                        End If
                        PrintLine(fileNO, "  0")
                    Next
                End If

' Everything from here to the KabeBairituHyojiDXF call runs for every kind-4 row whose column 8
' equals MMKai, in both states of Check枠组壁工法.
pass:


                ' The wall is drawn as two parallel lines DxfHasiraHaba apart, with separate cases
                ' for vertical walls (equal x), horizontal walls (equal y) and any other
                ' direction.
                If CadData(I, 1) = CadData(I, 3) Then
                    For J = 1 To 2
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "2")
                        PrintLine(fileNO, "  6")
                        PrintLine(fileNO, "CONTINUOUS")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     2")
                        PrintLine(fileNO, " 10")
                        ' With Check枠组壁工法 unchecked, both lines are pulled in by half the width at
                        ' each end, toward the other end. Example: x 1000, y from 0 to 3000,
                        ' DxfHasiraHaba 120 and a zero origin give lines at x 940 and 1060 running
                        ' from y 60 to 2940.
                        If Check枠組壁工法.Checked = False Then
                            If J = 1 Then
                                PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - DxfHasiraHaba / 2)
                            End If
                            If J = 2 Then
                                PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + DxfHasiraHaba / 2)
                            End If
                            PrintLine(fileNO, " 20")
                            ' Compares the two y values so that the shortening always points
                            ' inward, whichever endpoint is higher.
                            If CadData(I, 2) < CadData(I, 4) Then
                                PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + DxfHasiraHaba / 2)
                            Else
                                PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - DxfHasiraHaba / 2)
                            End If
                            PrintLine(fileNO, " 11")
                            If J = 1 Then
                                PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) - DxfHasiraHaba / 2)
                            End If
                            If J = 2 Then
                                PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) + DxfHasiraHaba / 2)
                            End If
                            PrintLine(fileNO, " 21")
                            If CadData(I, 2) < CadData(I, 4) Then
                                PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) - DxfHasiraHaba / 2)
                            Else
                                PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) + DxfHasiraHaba / 2)
                            End If
                        Else
                            ' With Check枠组壁工法 checked, the lines run the wall's full length and
                            ' the two end caps written after the loop close the outline.
                            If J = 1 Then
                                PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - DxfHasiraHaba / 2)
                            End If
                            If J = 2 Then
                                PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + DxfHasiraHaba / 2)
                            End If
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0))
                            PrintLine(fileNO, " 11")
                            If J = 1 Then
                                PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) - DxfHasiraHaba / 2)
                            End If
                            If J = 2 Then
                                PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) + DxfHasiraHaba / 2)
                            End If
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0))
                        End If
                        PrintLine(fileNO, "  0")
                    Next
                    ' Passes the current row index through the shared KabeNumber field before
                    ' SujikaiViewDXF is called; it is set only in the unchecked case.
                    If Check枠組壁工法.Checked = False Then
                        KabeNumber = I
                        Call SujikaiViewDXF()
                    Else
                        'LINE
                        PrintLine(fileNO, "LINE")
                        ' Each cap spans x ± DxfHasiraHaba / 2 at one endpoint's y, joining the
                        ' two side lines into a closed rectangle.
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "2")
                        PrintLine(fileNO, "  6")
                        PrintLine(fileNO, "CONTINUOUS")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     2")
                        PrintLine(fileNO, " 10")
                        PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - DxfHasiraHaba / 2)
                        PrintLine(fileNO, " 20")
                        PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0))
                        PrintLine(fileNO, " 11")
                        PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + DxfHasiraHaba / 2)
                        PrintLine(fileNO, " 21")
                        PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0))
                        PrintLine(fileNO, "  0")
                        '
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "2")
                        PrintLine(fileNO, "  6")
                        PrintLine(fileNO, "CONTINUOUS")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     2")
                        PrintLine(fileNO, " 10")
                        PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) - DxfHasiraHaba / 2)
                        PrintLine(fileNO, " 20")
                        PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0))
                        PrintLine(fileNO, " 11")
                        PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) + DxfHasiraHaba / 2)
                        PrintLine(fileNO, " 21")
                        PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0))
                        PrintLine(fileNO, "  0")
                        '
                    End If
                ElseIf CadData(I, 2) = CadData(I, 4) Then
                    ' The same construction for horizontal walls, with the roles of x and y
                    ' swapped.
                    For J = 1 To 2
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "2")
                        PrintLine(fileNO, "  6")
                        PrintLine(fileNO, "CONTINUOUS")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     2")
                        PrintLine(fileNO, " 10")
                        ' Example: y 500, x from 0 to 4000, DxfHasiraHaba 120 and a zero origin
                        ' give lines at y 560 and 440 running from x 60 to 3940.
                        If Check枠組壁工法.Checked = False Then
                            If CadData(I, 1) < CadData(I, 3) Then
                                PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + DxfHasiraHaba / 2)
                            Else
                                PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - DxfHasiraHaba / 2)
                            End If
                            PrintLine(fileNO, " 20")
                            If J = 1 Then
                                PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + DxfHasiraHaba / 2)
                            End If
                            If J = 2 Then
                                PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - DxfHasiraHaba / 2)
                            End If
                            PrintLine(fileNO, " 11")
                            If CadData(I, 1) < CadData(I, 3) Then
                                PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) - DxfHasiraHaba / 2)
                            Else
                                PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) + DxfHasiraHaba / 2)
                            End If
                            PrintLine(fileNO, " 21")
                            If J = 1 Then
                                PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) + DxfHasiraHaba / 2)
                            End If
                            If J = 2 Then
                                PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) - DxfHasiraHaba / 2)
                            End If
                        Else
                            ' The checked case keeps the full x range; the end caps below close
                            ' the ends.
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0))
                            PrintLine(fileNO, " 20")
                            If J = 1 Then
                                PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + DxfHasiraHaba / 2)
                            End If
                            If J = 2 Then
                                PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - DxfHasiraHaba / 2)
                            End If
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0))
                            PrintLine(fileNO, " 21")
                            If J = 1 Then
                                PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) + DxfHasiraHaba / 2)
                            End If
                            If J = 2 Then
                                PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) - DxfHasiraHaba / 2)
                            End If
                        End If
                        PrintLine(fileNO, "  0")
                    Next
                    ' Same split as for vertical walls: SujikaiViewDXF with KabeNumber set when
                    ' unchecked, two vertical end caps when checked.
                    If Check枠組壁工法.Checked = False Then
                        KabeNumber = I
                        Call SujikaiViewDXF()
                    Else
                        'LINE
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "2")
                        PrintLine(fileNO, "  6")
                        PrintLine(fileNO, "CONTINUOUS")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     2")
                        PrintLine(fileNO, " 10")
                        PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0))
                        PrintLine(fileNO, " 20")
                        PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + DxfHasiraHaba / 2)
                        PrintLine(fileNO, " 11")
                        PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0))
                        PrintLine(fileNO, " 21")
                        PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - DxfHasiraHaba / 2)
                        PrintLine(fileNO, "  0")
                        '
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "2")
                        PrintLine(fileNO, "  6")
                        PrintLine(fileNO, "CONTINUOUS")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     2")
                        PrintLine(fileNO, " 10")
                        PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0))
                        PrintLine(fileNO, " 20")
                        PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) + DxfHasiraHaba / 2)
                        PrintLine(fileNO, " 11")
                        PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0))
                        PrintLine(fileNO, " 21")
                        PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) - DxfHasiraHaba / 2)
                        PrintLine(fileNO, "  0")
                        '
                    End If
                Else


                    ' Here x1 ≠ x2, because equal x values are caught by the vertical case, so the
                    ' length in Hensa is never zero.
                    zzWidthX = CadData(I, 1) - CadData(I, 3)
                    zzWidthY = CadData(I, 2) - CadData(I, 4)
                    ' Hensa scales the delta to half the width, so (zzWidthY, -zzWidthX) * Hensa
                    ' is a perpendicular offset of length DxfHasiraHaba / 2. Example: from (0,0)
                    ' to (300,400), the deltas are -300 and -400, the length is 500, and with
                    ' width 120 Hensa = 120 / 1000 = 0.12, giving an offset of (-48, 36) with
                    ' length 60.
                    Hensa = DxfHasiraHaba / (2 * Math.Sqrt(zzWidthX ^ 2 + zzWidthY ^ 2))

                    'LINE
                    PrintLine(fileNO, "LINE")
                    PrintLine(fileNO, "  8")
                    PrintLine(fileNO, "2")
                    PrintLine(fileNO, "  6")
                    PrintLine(fileNO, "CONTINUOUS")
                    PrintLine(fileNO, " 62")
                    PrintLine(fileNO, "     2")
                    PrintLine(fileNO, " 10")
                    ' The first side line is the wall moved by +offset at both ends. Oblique lines
                    ' are not shortened at the ends in either checkbox state.
                    PrintLine(fileNO, CadData(I, 1) + zzWidthY * Hensa - DxfWidthX(0))
                    PrintLine(fileNO, " 20")
                    PrintLine(fileNO, CadData(I, 2) - zzWidthX * Hensa - DxfWidthY(0))
                    PrintLine(fileNO, " 11")
                    PrintLine(fileNO, CadData(I, 3) + zzWidthY * Hensa - DxfWidthX(0))
                    PrintLine(fileNO, " 21")
                    PrintLine(fileNO, CadData(I, 4) - zzWidthX * Hensa - DxfWidthY(0))
                    PrintLine(fileNO, "  0")
                    '
                    PrintLine(fileNO, "LINE")
                    PrintLine(fileNO, "  8")
                    PrintLine(fileNO, "2")
                    PrintLine(fileNO, "  6")
                    PrintLine(fileNO, "CONTINUOUS")
                    PrintLine(fileNO, " 62")
                    PrintLine(fileNO, "     2")
                    PrintLine(fileNO, " 10")
                    ' The second side line is the wall moved by -offset, on the opposite side.
                    PrintLine(fileNO, CadData(I, 1) - zzWidthY * Hensa - DxfWidthX(0))
                    PrintLine(fileNO, " 20")
                    PrintLine(fileNO, CadData(I, 2) + zzWidthX * Hensa - DxfWidthY(0))
                    PrintLine(fileNO, " 11")
                    PrintLine(fileNO, CadData(I, 3) - zzWidthY * Hensa - DxfWidthX(0))
                    PrintLine(fileNO, " 21")
                    PrintLine(fileNO, CadData(I, 4) + zzWidthX * Hensa - DxfWidthY(0))
                    PrintLine(fileNO, "  0")

                    ' When unchecked, SujikaiViewDXF is called; when checked, two caps join
                    ' matching ends of the side lines.
                    If Check枠組壁工法.Checked = False Then
                        KabeNumber = I
                        Call SujikaiViewDXF()
                    Else
                        'LINE
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "2")
                        PrintLine(fileNO, "  6")
                        PrintLine(fileNO, "CONTINUOUS")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     2")
                        PrintLine(fileNO, " 10")
                        ' The cap at the start point runs from the +offset corner to the -offset
                        ' corner, so it is perpendicular to the wall.
                        PrintLine(fileNO, CadData(I, 1) + zzWidthY * Hensa - DxfWidthX(0))
                        PrintLine(fileNO, " 20")
                        PrintLine(fileNO, CadData(I, 2) - zzWidthX * Hensa - DxfWidthY(0))
                        PrintLine(fileNO, " 11")
                        PrintLine(fileNO, CadData(I, 1) - zzWidthY * Hensa - DxfWidthX(0))
                        PrintLine(fileNO, " 21")
                        PrintLine(fileNO, CadData(I, 2) + zzWidthX * Hensa - DxfWidthY(0))
                        PrintLine(fileNO, "  0")
                        '
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "2")
                        PrintLine(fileNO, "  6")
                        PrintLine(fileNO, "CONTINUOUS")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     2")
                        PrintLine(fileNO, " 10")
                        PrintLine(fileNO, CadData(I, 3) + zzWidthY * Hensa - DxfWidthX(0))
                        PrintLine(fileNO, " 20")
                        PrintLine(fileNO, CadData(I, 4) - zzWidthX * Hensa - DxfWidthY(0))
                        PrintLine(fileNO, " 11")
                        PrintLine(fileNO, CadData(I, 3) - zzWidthY * Hensa - DxfWidthX(0))
                        PrintLine(fileNO, " 21")
                        PrintLine(fileNO, CadData(I, 4) + zzWidthX * Hensa - DxfWidthY(0))
                        PrintLine(fileNO, "  0")
                    End If

                End If


                ' Called once for every kind-4 row, after its outline and after any SujikaiViewDXF
                ' call, in both checkbox states.
                KabeBairituHyojiDXF()
            ElseIf (Check枠組壁工法.Checked = False) And (CadData(I, 8) = MMKai) And (CadData(I, 0) = 6) Then
                '筋交い

                WorkDataX = CadData(I, 1)
                ' A kind-6 row draws a single square only at its start point, on layer 4 with
                ' color 4; columns 3 and 4 are not used.
                WorkDataY = CadData(I, 2)
                WorkDataJuhukuCHK = False
                Call JuhukuHasiraCHKDXF()

                ' The GoTo jumps past the square to pass2 at the end of the branch; nothing else
                ' is written for the row.
                If WorkDataJuhukuCHK = False Then
                    GoTo pass2
                End If


                For J = 1 To 4
                    PrintLine(fileNO, "LINE")
                    PrintLine(fileNO, "  8")
                    PrintLine(fileNO, "4")
                    PrintLine(fileNO, "  6")
                    PrintLine(fileNO, "CONTINUOUS")
                    PrintLine(fileNO, " 62")
                    PrintLine(fileNO, "     4")
                    PrintLine(fileNO, " 10")
                    If J = 4 Then
                        PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + DxfHasiraHaba / 2)
                    Else
                        PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - DxfHasiraHaba / 2)
                    End If
                    PrintLine(fileNO, " 20")
                    If J = 2 Then
                        PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - DxfHasiraHaba / 2)
                    Else
                        PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + DxfHasiraHaba / 2)
                    End If
                    PrintLine(fileNO, " 11")
                    If J = 3 Then
                        PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - DxfHasiraHaba / 2)
                    Else
                        PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + DxfHasiraHaba / 2)
                    End If
                    PrintLine(fileNO, " 21")
                    If J = 1 Then
                        PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + DxfHasiraHaba / 2)
                    Else
                        PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - DxfHasiraHaba / 2)
                    End If
                    PrintLine(fileNO, "  0")
                Next

pass2:

            ElseIf (Check枠組壁工法.Checked = False) And (CadData(I, 8) = MMKai) And (CadData(I, 0) = 41) Then

                ' A kind-41 row draws squares at both endpoints on layer 5 with color 4, using the
                ' same test and shape as kind 4 but without wall lines and without calling
                ' KabeBairituHyojiDXF.
                WorkDataX = CadData(I, 1)
                WorkDataY = CadData(I, 2)
                WorkDataJuhukuCHK = False
                Call JuhukuHasiraCHKDXF()

                If WorkDataJuhukuCHK = False Then
                Else
                    For J = 1 To 4
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        PrintLine(fileNO, "5")
                        PrintLine(fileNO, "  6")
                        PrintLine(fileNO, "CONTINUOUS")
                        PrintLine(fileNO, " 62")
                        PrintLine(fileNO, "     4")
                        PrintLine(fileNO, " 10")
                        If J = 4 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + DxfHasiraHaba / 2)
                        Else
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - DxfHasiraHaba / 2)
                        End If
                        PrintLine(fileNO, " 20")
                        If J = 2 Then
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - DxfHasiraHaba / 2)
                        Else
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + DxfHasiraHaba / 2)
                        End If
                        PrintLine(fileNO, " 11")
                        If J = 3 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - DxfHasiraHaba / 2)
                        Else
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + DxfHasiraHaba / 2)
                        End If
                        PrintLine(fileNO, " 21")
                        If J = 1 Then
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + DxfHasiraHaba / 2)
                        Else
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - DxfHasiraHaba / 2)
                        End If
                        PrintLine(fileNO, "  0")
                    Next
                End If

                WorkDataX = CadData(I, 3)
                WorkDataY = CadData(I, 4)
                WorkDataJuhukuCHK = False
                Call JuhukuHasiraCHKDXF()

                ' Skips only the second square; the first has already been written or skipped on
                ' its own test.
                If WorkDataJuhukuCHK = False Then
                    GoTo pass3
                End If


                For J = 1 To 4
                    PrintLine(fileNO, "LINE")
                    PrintLine(fileNO, "  8")
                    PrintLine(fileNO, "5")
                    PrintLine(fileNO, "  6")
                    PrintLine(fileNO, "CONTINUOUS")
                    PrintLine(fileNO, " 62")
                    PrintLine(fileNO, "     4")
                    PrintLine(fileNO, " 10")
                    If J = 4 Then
                        PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) + DxfHasiraHaba / 2)
                    Else
                        PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) - DxfHasiraHaba / 2)
                    End If
                    PrintLine(fileNO, " 20")
                    If J = 2 Then
                        PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) - DxfHasiraHaba / 2)
                    Else
                        PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) + DxfHasiraHaba / 2)
                    End If
                    PrintLine(fileNO, " 11")
                    If J = 3 Then
                        PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) - DxfHasiraHaba / 2)
                    Else
                        PrintLine(fileNO, CadData(I, 3) - DxfWidthX(0) + DxfHasiraHaba / 2)
                    End If
                    PrintLine(fileNO, " 21")
                    If J = 1 Then
                        PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) + DxfHasiraHaba / 2)
                    Else
                        PrintLine(fileNO, CadData(I, 4) - DxfWidthY(0) - DxfHasiraHaba / 2)
                    End If
                    PrintLine(fileNO, "  0")
                Next

pass3:

            ElseIf (Check枠組壁工法.Checked = False) And (CadData(I, 8) = MMKai) And (CadData(I, 0) = 200) Then

                '間柱
                If DanperUMUchk = False Then
                    ' With DanperUMUchk False, the GoTo lands on pass4, just before Next, so
                    ' kind-200 rows draw nothing.
                    GoTo pass4
                End If

                ' Column 10 picks the direction and the layer. 0 and 4 point up (+y), 1 and 5
                ' right (+x), 2 and 6 down (-y), and 3 and 7 left (-x). 0 to 3 go on layer 20 with
                ' color 4, and 4 to 7 on layer 21 with color 1. Any other value draws nothing.
                If CadData(I, 10) = 0 Or CadData(I, 10) = 4 Then
                    For J = 1 To 3
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        If CadData(I, 10) = 0 Then
                            PrintLine(fileNO, "20") 'Yピッチ
                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     4")
                            PrintLine(fileNO, " 10")
                        Else
                            PrintLine(fileNO, "21") 'Xピッチ
                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     1")
                            PrintLine(fileNO, " 10")
                        End If
                        ' J=1 is a bar 2 * Yhaba wide at distance Ykiten + Ytaka from the point,
                        ' and J=2 and J=3 run from the bar's ends to the apex at distance Ykiten.
                        ' Example: Yhaba 100, Ykiten 50 and Ytaka 200 at (0,0) give a bar from
                        ' (-100,250) to (100,250) and legs meeting at (0,50).
                        If J = 1 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - Yhaba)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + Ykiten + Ytaka)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + Yhaba)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + Ykiten + Ytaka)
                        ElseIf J = 2 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - Yhaba)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + Ykiten + Ytaka)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0))
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + Ykiten)
                        ElseIf J = 3 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + Yhaba)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + Ykiten + Ytaka)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0))
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + Ykiten)
                        End If
                        PrintLine(fileNO, "  0")
                    Next
                ElseIf CadData(I, 10) = 1 Or CadData(I, 10) = 5 Then
                    For J = 1 To 3
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        If CadData(I, 10) = 1 Then
                            PrintLine(fileNO, "20") 'Yピッチ
                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     4")
                            PrintLine(fileNO, " 10")
                        Else
                            PrintLine(fileNO, "21") 'Xピッチ
                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     1")
                            PrintLine(fileNO, " 10")
                        End If
                        ' The same triangle turned toward +x: the bar stands at x + Ykiten + Ytaka
                        ' and spans y ± Yhaba, and the legs start at the apex (x + Ykiten, y).
                        If J = 1 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + Ykiten + Ytaka)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - Yhaba)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + Ykiten + Ytaka)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + Yhaba)
                        ElseIf J = 2 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + Ykiten)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0))
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + Ykiten + Ytaka)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - Yhaba)
                        ElseIf J = 3 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + Ykiten)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0))
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + Ykiten + Ytaka)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + Yhaba)
                        End If
                        PrintLine(fileNO, "  0")
                    Next
                ElseIf CadData(I, 10) = 2 Or CadData(I, 10) = 6 Then
                    For J = 1 To 3
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        If CadData(I, 10) = 2 Then
                            PrintLine(fileNO, "20") 'Yピッチ
                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     4")
                            PrintLine(fileNO, " 10")
                        Else
                            PrintLine(fileNO, "21") 'Xピッチ
                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     1")
                            PrintLine(fileNO, " 10")
                        End If
                        ' Mirror of the upward case: the bar is at y - Ykiten - Ytaka and the apex
                        ' at (x, y - Ykiten).
                        If J = 1 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - Yhaba)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - Ykiten - Ytaka)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + Yhaba)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - Ykiten - Ytaka)
                        ElseIf J = 2 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - Yhaba)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - Ykiten - Ytaka)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0))
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - Ykiten)
                        ElseIf J = 3 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) + Yhaba)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - Ykiten - Ytaka)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0))
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - Ykiten)
                        End If
                        PrintLine(fileNO, "  0")
                    Next
                ElseIf CadData(I, 10) = 3 Or CadData(I, 10) = 7 Then
                    For J = 1 To 3
                        PrintLine(fileNO, "LINE")
                        PrintLine(fileNO, "  8")
                        If CadData(I, 10) = 3 Then
                            PrintLine(fileNO, "20") 'Yピッチ
                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     4")
                            PrintLine(fileNO, " 10")
                        Else
                            PrintLine(fileNO, "21") 'Xピッチ
                            PrintLine(fileNO, "  6")
                            PrintLine(fileNO, "CONTINUOUS")
                            PrintLine(fileNO, " 62")
                            PrintLine(fileNO, "     1")
                            PrintLine(fileNO, " 10")
                        End If
                        ' Mirror of the rightward case: the bar is at x - Ykiten - Ytaka and the
                        ' apex at (x - Ykiten, y).
                        If J = 1 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - Ykiten - Ytaka)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - Yhaba)
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - Ykiten - Ytaka)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + Yhaba)
                        ElseIf J = 2 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - Ykiten)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0))
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - Ykiten - Ytaka)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) - Yhaba)
                        ElseIf J = 3 Then
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - Ykiten)
                            PrintLine(fileNO, " 20")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0))
                            PrintLine(fileNO, " 11")
                            PrintLine(fileNO, CadData(I, 1) - DxfWidthX(0) - Ykiten - Ytaka)
                            PrintLine(fileNO, " 21")
                            PrintLine(fileNO, CadData(I, 2) - DxfWidthY(0) + Yhaba)
                        End If
                        PrintLine(fileNO, "  0")
                    Next
                End If


            End If

' Every branch, including the GoTo jumps, ends here just before Next, so the next row always
' starts a fresh ElseIf chain.
pass4:

        Next

        ' Runs once after all rows, before the layout fields below are set.
        Call KanamonoHyojiDXF()

        ' Text height, spacing and line gaps are set once here. Only dMojiH is set again later, to
        ' the same 250, before HensinPrintDXF, so any change the routines in between make to the
        ' other fields carries over.
        dMojiH = 250
        dMojiP = 0.8
        dKaigyo1 = 425
        dKaigyo2 = 175
        dKaigyo3 = 300
        ' DxfWidthX(1) is the drawing's right edge in output coordinates, so this column starts
        ' 5000 units to its right. Example: a span of 10000 puts it at 15000, with its top at
        ' 4000.
        dInjiLeft = DxfWidthX(1) + 5000
        dInjiTop = 4000
        Call KanamonoIchiranDXF()

        ' Later columns step 20000 to the right, each with its top reset to 40000. Example with
        ' DxfWidthX(1) = 10000 and MMKai = 1, if the routines leave dInjiLeft as they found it:
        ' GaiyoSakuseiDXF at 30000, the wall-quantity routines at 50000, HensinPrintDXF at 70000,
        ' and the two specification columns at 90000 and 110000.
        dInjiLeft = DxfWidthX(1) + 20000
        dInjiTop = 40000
        ' When MMKai is not 1 there is no GaiyoSakuseiDXF column, and the following routines start
        ' one column further left.
        If MMKai = 1 Then
            Call GaiyoSakuseiDXF()
            dInjiLeft += 20000
            dInjiTop = 40000
        End If

        ' These two share one column; dInjiTop is not reset between them, so the second starts
        ' from whatever top the first leaves.
        Call KabeRyoKeisansyoDXF()
        Call YukohekiryoDXF()

        dInjiLeft += 20000
        dInjiTop = 40000

        dMojiH = 250

        ' dInjiLeft and dInjiTop were set just above, and dMojiH has been set back to 250.
        Call HensinPrintDXF()

        ' Leaves a 1000-unit gap below where HensinPrintDXF left the top, and JusokuPrintDXF, when
        ' it runs, starts there in the same column.
        dInjiTop -= 1000

        If JusokuDxfChk = True Then Call JusokuPrintDXF()
        If MMKai = 1 Then
            dInjiLeft += 20000
            dInjiTop = 40000
            Call 壁仕様一覧1DXF()
            ' The second specification column is written only when the first scan found a
            ' qualifying kind-4 row, and only when MMKai is 1.
            If BairituCHK = True Then
                dInjiLeft += 20000
                dInjiTop = 40000
                Call 壁仕様一覧2DXF()
            End If
        End If

        ' These three run with the layout fields as the routines above left them; nothing is reset
        ' for them here.
        Call HeyaHyojiDXF()
        Call HeyaHyojiTakakuDXF()

        Call SankakuPaintDXF2()

        ' No "  0" is written just before ENDSEC, so the file is well formed only if the last
        ' thing written, here or in a called routine, ended with one.
        PrintLine(fileNO, "ENDSEC")
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "EOF")


        ' The file is closed before the copy step, so the copy reads a complete file.
        FileClose(fileNO)



        '　同一ファイル名の場合、上書き処理を行う
        If DestFname = ORGfileName Then       '  DestFnameは保存先の変数代入後のファイル名
            If Dir(DestFnameBASE) <> "" Then            ' 対象ファイルは同名ファイル名であることを確認
                System.IO.File.Delete(DestFnameBASE)      ' ファイル　削除

            End If
            ' Either branch copies the temporary file to the chosen path and then deletes it.
            ' HozonHenkoChk2 only selects System.IO calls or the Visual Basic runtime's FileCopy
            ' and Kill.
            If HozonHenkoChk2 = True Then
                System.IO.File.Copy(ORGfileName, DestFnameBASE, True)
                System.IO.File.Delete(ORGfileName)

            Else
                FileCopy(ORGfileName, DestFnameBASE)
                Kill(ORGfileName)                               ' テンプレートファイルの削除
            End If

        End If

        ' Reached only after every step above has completed; there is no exception handling in
        ' this method.
        Cursor.Current = Cursors.Default

    End Sub
End Class
