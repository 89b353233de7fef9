' Writes one DXF TEXT entity into the already open file fileNO to label the wall record of the
' form's CadData table selected by KabeNumber. The label is the record's column 9 value, shown
' with one decimal place when it is a whole number. When column 10 is 30, a character chosen from
' column 15 is put in front of it. The insertion point and rotation depend on whether the segment
' from (column 1, column 2) to (column 3, column 4) is horizontal, vertical or neither, with
' DxfWidthX(0) and DxfWidthY(0) subtracted as origin offsets. DxfCADType selects the width factor
' that is written.
Option Strict Off
Option Explicit On
Partial Public Class maincad
	Inherits System.Windows.Forms.Form
	
	'********************************************************************************
	'     ^F‚a‚w‚f‚Ì•‚Æ‚‚³‚ÌD‘«‚·
	'
	'       ˆø”    : ’zŒûˆÊ’u( )
	'       ˆø”    : ’zŒûˆÊ’u( )
	'
	'       –ß‚è’l  :
	'
	'       ‘å“ú    : 2003.08.28
	'********************************************************************************
	Private Sub KabeBairituHyojiDXF()
        Dim WorkC As String = ""

        ' Str always uses "." as the decimal separator, so a whole value such as 2 gives " 2" and
        ' is formatted to "2.0", while 2.5 gives " 2.5" and is copied unchanged.
        If InStr(Str(CadData(KabeNumber, 9)), ".") = 0 Then
            WorkC = Format(CadData(KabeNumber, 9), "0.0")
        Else
            ' Relies on Option Strict Off to convert the stored value to text implicitly.
            WorkC = CadData(KabeNumber, 9)
        End If
        'KABE_BANGO=10 ¥”»•ÊƒR[ƒh ¨ 30:•s‘®‚Ì•Ç
        If CadData(KabeNumber, 10) = 30 Then
            '‘®«ƒR[ƒhi‹»•ƒR[ƒh¥’…”»•ÊƒR[ƒh  ‚P’PˆÊj
            If CadData(KabeNumber, 15) = 0 Then
                '       “Á
                WorkC = "特" & WorkC
            Else
                ' Codes 1 to 20 map to the letters A to T in order, and any other nonzero code
                ' leaves the label without a prefix; the tests are separate Ifs rather than
                ' ElseIf, but at most one can match.
                If CadData(KabeNumber, 15) = 1 Then
                    '          ‘®« = 1:‚`
                    WorkC = "A" & WorkC
                End If
                If CadData(KabeNumber, 15) = 2 Then
                    '          ‘®« = 2:‚a
                    WorkC = "B" & WorkC
                End If
                If CadData(KabeNumber, 15) = 3 Then
                    '          ‘®« = 3:‚b
                    WorkC = "C" & WorkC
                End If
                If CadData(KabeNumber, 15) = 4 Then
                    '          ‘®« = 4:‚c
                    WorkC = "D" & WorkC
                End If
                If CadData(KabeNumber, 15) = 5 Then
                    '          ‘®« = 5:‚c1
                    WorkC = "E" & WorkC
                End If
                If CadData(KabeNumber, 15) = 6 Then
                    '          ‘®« = 6:‚d
                    WorkC = "F" & WorkC
                End If
                If CadData(KabeNumber, 15) = 7 Then
                    '          ‘®« = 7:‚e
                    WorkC = "G" & WorkC
                End If
                If CadData(KabeNumber, 15) = 8 Then
                    '          ‘®« = 8:‚f
                    WorkC = "H" & WorkC
                End If
                If CadData(KabeNumber, 15) = 9 Then
                    '          ‘®« = 9:‚f1
                    WorkC = "I" & WorkC
                End If
                If CadData(KabeNumber, 15) = 10 Then
                    '          ‘®« = 10:‚f2
                    WorkC = "J" & WorkC
                End If
                If CadData(KabeNumber, 15) = 11 Then
                    '          ‘®« = 11:‚f3
                    WorkC = "K" & WorkC
                End If
                If CadData(KabeNumber, 15) = 12 Then
                    '          ‘®« = 12:‚f4
                    WorkC = "L" & WorkC
                End If
                If CadData(KabeNumber, 15) = 13 Then
                    '          ‘®« = 13:‚f5
                    WorkC = "M" & WorkC
                End If
                If CadData(KabeNumber, 15) = 14 Then
                    '          ‘®« = 14:‚f‚g
                    WorkC = "N" & WorkC
                End If
                If CadData(KabeNumber, 15) = 15 Then
                    '          ‘®« = 15:‚f1/F1
                    WorkC = "O" & WorkC
                End If
                If CadData(KabeNumber, 15) = 16 Then
                    '          ‘®« = 16:‚f2/F2
                    WorkC = "P" & WorkC
                End If
                If CadData(KabeNumber, 15) = 17 Then
                    '          ‘®« = 17:‚f3
                    WorkC = "Q" & WorkC
                End If
                If CadData(KabeNumber, 15) = 18 Then
                    '          ‘®« = 18:‚f4
                    WorkC = "R" & WorkC
                End If
                If CadData(KabeNumber, 15) = 19 Then
                    '          ‘®« = 19:‚f5
                    WorkC = "S" & WorkC
                End If
                If CadData(KabeNumber, 15) = 20 Then
                    '          ‘®« = 20:‚g
                    WorkC = "T" & WorkC
                End If
            End If
        End If

        ' Equal Y values at both ends mean a horizontal segment, which is checked before the
        ' vertical case, so a zero-length segment is treated as horizontal.
        If CadData(KabeNumber, 2) = CadData(KabeNumber, 4) Then
            '       –k‘¤‚ª“™‚µ‚¢ >> ‰¡‘¤•Ç
            PrintLine(fileNO, "TEXT")
            ' Group 8 puts the text on layer "6" and group 62 gives color number 4; all three
            ' branches write the same values.
            PrintLine(fileNO, "  8")
            PrintLine(fileNO, "6")
            PrintLine(fileNO, " 62")
            PrintLine(fileNO, "     4")
            PrintLine(fileNO, " 10")
            ' Centres the label by taking the segment midpoint and subtracting half its width,
            ' estimated at 200 units per character; for example, X ends 0 and 3000 with a zero
            ' offset and the label "A2.0" (4 characters) give 1500 - 400 = 1100. Len counts the
            ' prefix, so the prefix must be added before this point.
            PrintLine(fileNO, ((CadData(KabeNumber, 1) + CadData(KabeNumber, 3)) / 2) - DxfWidthX(0) - (Len(WorkC) * 200 / 2))
            PrintLine(fileNO, " 20")
            ' Places the baseline 100 units above the wall line.
            PrintLine(fileNO, (CadData(KabeNumber, 2) - DxfWidthY(0) + 100))
            ' Group 40 sets a fixed text height of 250 in every branch.
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, "250.0")
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, WorkC)
            PrintLine(fileNO, " 41")
            ' Group 41 is the width factor: 0 when DxfCADType is 1, otherwise 0.8.
            If DxfCADType = 1 Then
                PrintLine(fileNO, "0")
            Else
                PrintLine(fileNO, "0.8")
            End If
            ' Group 50 is the rotation in degrees; horizontal and diagonal labels use 0.
            PrintLine(fileNO, " 50")
            PrintLine(fileNO, "0")
            ' A DXF entity starts with a group-code 0 line followed by its type, so the caller
            ' must already have written "  0" before this method's "TEXT"; this trailing "  0"
            ' opens whatever the caller writes next.
            PrintLine(fileNO, "  0")
        ElseIf CadData(KabeNumber, 1) = CadData(KabeNumber, 3) Then
            '       -“Ê‚ª“™‚µ‚¢ >> c•Ç
            PrintLine(fileNO, "TEXT")
            PrintLine(fileNO, "  8")
            PrintLine(fileNO, "6")
            PrintLine(fileNO, " 62")
            PrintLine(fileNO, "     4")
            PrintLine(fileNO, " 10")
            ' For a vertical segment the label sits 100 units left of the wall line.
            PrintLine(fileNO, (CadData(KabeNumber, 1) - DxfWidthX(0) - 100))
            PrintLine(fileNO, " 20")
            ' Centres the rotated label along Y with the same half-width estimate used for
            ' horizontal walls.
            PrintLine(fileNO, ((CadData(KabeNumber, 2) + CadData(KabeNumber, 4)) / 2) - DxfWidthY(0) - (Len(WorkC) * 200 / 2))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, "250.0")
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, WorkC)
            PrintLine(fileNO, " 41")
            If DxfCADType = 1 Then
                PrintLine(fileNO, "0")
            Else
                PrintLine(fileNO, "0.8")
            End If
            PrintLine(fileNO, " 50")
            ' A rotation of 90 degrees makes the text run along the vertical wall.
            PrintLine(fileNO, "90")
            PrintLine(fileNO, "  0")
        Else
            '       ‚P•ûŒü‚Å‚Í‚È‚¢
            PrintLine(fileNO, "TEXT")
            PrintLine(fileNO, "  8")
            PrintLine(fileNO, "6")
            PrintLine(fileNO, " 62")
            PrintLine(fileNO, "     4")
            PrintLine(fileNO, " 10")
            ' For a diagonal segment the label starts a full estimated width left of the midpoint
            ' rather than half, so it is not centred on the line.
            PrintLine(fileNO, ((CadData(KabeNumber, 1) + CadData(KabeNumber, 3)) / 2) - DxfWidthX(0) - (Len(WorkC) * 200))
            PrintLine(fileNO, " 20")
            ' Drops the baseline 125 units, half the text height, below the midpoint.
            PrintLine(fileNO, ((CadData(KabeNumber, 2) + CadData(KabeNumber, 4)) / 2) - DxfWidthY(0) - 125)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, "250.0")
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, WorkC)
            PrintLine(fileNO, " 41")
            If DxfCADType = 1 Then
                PrintLine(fileNO, "0")
            Else
                PrintLine(fileNO, "0.8")
            End If
            PrintLine(fileNO, " 50")
            PrintLine(fileNO, "0")
            PrintLine(fileNO, "  0")
        End If

    End Sub
End Class
