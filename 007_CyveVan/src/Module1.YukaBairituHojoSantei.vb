Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks

Partial Module Module1
    ''' <summary>
    ''' Rebuilds the upper-floor table YukaBairituHojo1 and the lower-floor table YukaBairituHojo2
    ''' from CadData records of kind 14 (column 0 = 14). Each table row takes at most one record per
    ''' section number in column 9. Rows are numbered from 1, so row 0 is never filled by a record.
    ''' </summary>
    Sub YukaBairituHojoSantei()
        ' i holds the section number being sought and ci the CadData row being tested, while iMS
        ' is used only to clear the tables.
        Dim iMS, i, ci As Integer
        ' temp holds a field for its marker test while temp2 is the copy that is cut down piece by
        ' piece; temp3 holds field 14 or field 15 for the blank and marker tests.
        Dim temp, temp2, temp3 As String

        ' All three strings are assigned again before each use, so these starting values are never
        ' parsed.
        temp = ""
        temp2 = ""
        temp3 = ""

        'はじめに初期化
        For iMS = 0 To 20
            ' Rows 0 to 20 and columns 0 to 30 are cleared, so both tables need bounds of at least
            ' 20 and 30 or this loop raises an error. Parsing writes only columns 0 to 21 of rows
            ' 1 to 20, so row 0 and columns 22 to 30 always keep these zeros.
            For i = 0 To 30
                ' Every cell starts as 0, text columns included, so any column a record does not
                ' reach reads as 0 rather than as a value left from an earlier run.
                YukaBairituHojo1(iMS, i) = 0
                YukaBairituHojo2(iMS, i) = 0
            Next i
        Next iMS
        ' Both counts are reset before any parsing, so the early return for Kaidate = 0 leaves
        ' YukaBaiHojoCount2 at 0.
        YukaBaiHojoCount1 = 0
        YukaBaiHojoCount2 = 0

        ' sc is raised before each write, so the first row filled is 1 and, after clamping, the
        ' count equals the last row written.
        Dim sc As Integer = 0

        'まず上のデータを作る
        For i = YukaKukakuCount To 1 Step -1
            ' For each section the whole of CadData is scanned again from row 1, so the work grows
            ' as YukaKukakuCount times LineCount.
            For ci = 1 To LineCount
                ' Column 8 = 1 selects the upper floor here; the lower-floor passes use 2.
                If CadData(ci, 9) = i And CadData(ci, 0) = 14 And CadData(ci, 6) = 1 And CadData(ci, 8) = 1 Then
                    ' Field 14 is tested before any counting, so a record that fails the tests
                    ' takes no row and leaves sc unchanged.
                    temp3 = CadData(ci, 14)
                    ' A blank or "0" field 14 stops the search for this section without taking a
                    ' row. Later records with the same section number are not tried.
                    If temp3 = "0" Or temp3 = "" Then Exit For
                    ' A field 14 with no marker takes no new row and also stops the search for
                    ' this section.
                    If InStr(temp3, "◇") <= 0 Then Exit For
                    If InStr(temp3, "◇") > 0 Then
                        ' The row is claimed here, before the bound check below, so sc can reach
                        ' 21 even though row 21 is never written.
                        sc += 1
                        ' Rows stop at 20 to match the table's first bound. On the 21st entry the
                        ' jump skips the rest of this pass and control goes on to the next pass.
                        If sc > 20 Then GoTo LOOPEND1
                        ' For example, "2.5◇" gives 2.5 in column 1 and an empty column 0, because
                        ' Mid past the end of the text returns an empty string, while "◇x" gives 0
                        ' in column 1, because Left with length 0 is empty and Val of empty text
                        ' is 0.
                        temp2 = CadData(ci, 14)
                        ' Val reads only the leading number and gives 0 when there is none. For
                        ' example, "2.5◇x" gives 2.5 in column 1 and "x" in column 0.
                        YukaBairituHojo1(sc, 1) = Val(Left(temp2, InStr(temp2, "◇") - 1))
                        ' Column 0 keeps everything after the first marker, untrimmed, including
                        ' any further markers.
                        YukaBairituHojo1(sc, 0) = Mid(temp2, InStr(temp2, "◇") + 1)
                        ' temp keeps field 12 whole for the marker test, while temp2 is the copy
                        ' that each Mid below shortens.
                        temp = CadData(ci, 12)
                        temp2 = CadData(ci, 12)
                        ' A marked field 12 must hold at least nine markers, each piece ending in
                        ' one. Left with a length of -1 raises an error. For example,
                        ' "1.5◇a◇b◇c◇d◇e◇f◇g◇h◇" gives 1.5 in column 2 and "a" to "h" in columns 3
                        ' to 10.
                        If InStr(temp, "◇") > 0 Then
                            YukaBairituHojo1(sc, 2) = Val(Left(temp2, InStr(temp2, "◇") - 1))
                            ' Each Mid drops everything up to and including the first marker, so
                            ' the next InStr finds the following one.
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            ' Column 2 goes through Val, which skips spaces itself, while columns
                            ' 3 to 10 keep text and are trimmed, so " a " is stored as "a".
                            YukaBairituHojo1(sc, 3) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo1(sc, 4) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo1(sc, 5) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo1(sc, 6) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo1(sc, 7) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo1(sc, 8) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo1(sc, 9) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            ' Any text after the ninth marker is not read.
                            YukaBairituHojo1(sc, 10) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        Else
                            ' An unmarked field 12 is read whole as the single number for column
                            ' 2, and columns 3 to 10 stay 0.
                            YukaBairituHojo1(sc, 2) = Val(CadData(ci, 12))
                        End If
                    End If
                    ' Field 15 is reached only after field 14 has taken a row, so sc here always
                    ' names the row just filled.
                    temp3 = CadData(ci, 15)
                    ' If field 15 is blank, "0" or has no marker, the row keeps the data from
                    ' fields 14 and 12 and is still counted. Columns 11 to 21 stay 0.
                    If temp3 = "0" Or temp3 = "" Then Exit For
                    ' This Exit For, like the one above it, ends the search for this section, so
                    ' no other record of the same section is tried for field 15.
                    If InStr(temp3, "◇") <= 0 Then Exit For
                    temp2 = CadData(ci, 15)
                    ' The order of field 15 is the reverse of field 14: the number goes to column
                    ' 12 and the label to column 11. Field 15 needs two markers. For example,
                    ' "3◇b◇" gives 3 and "b".
                    YukaBairituHojo1(sc, 12) = Val(Left(temp2, InStr(temp2, "◇") - 1))
                    ' After the first marker, the label runs up to the second marker, and any text
                    ' past it is ignored.
                    temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                    YukaBairituHojo1(sc, 11) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                    ' As with field 12, temp keeps field 13 whole for the marker test and temp2 is
                    ' consumed.
                    temp = CadData(ci, 13)
                    temp2 = CadData(ci, 13)
                    ' Field 13 follows the same nine-marker rule as field 12 and fills columns 13
                    ' to 21.
                    If InStr(temp, "◇") > 0 Then
                        ' Columns 13 to 21 mirror columns 2 to 10: one number first, then eight
                        ' trimmed labels.
                        YukaBairituHojo1(sc, 13) = Val(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo1(sc, 14) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo1(sc, 15) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo1(sc, 16) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo1(sc, 17) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo1(sc, 18) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo1(sc, 19) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo1(sc, 20) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo1(sc, 21) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                    Else
                        ' Without a marker, field 13 is read whole by Val, so "4.2" gives 4.2 in
                        ' column 13 and text with no leading number gives 0, while columns 14 to
                        ' 21 stay 0.
                        YukaBairituHojo1(sc, 13) = Val(CadData(ci, 13))
                    End If
                    ' Only the first matching record in each section is used, even when it carries
                    ' data.
                    Exit For
                End If
            Next ci
        Next i
' Control reaches here when the first pass ends normally or when a 21st row would be needed, and
' in the second case sc stays 21.
LOOPEND1:

        ' Same parsing as the pass above, for column 6 = 2. The count sc carries on so that these
        ' rows follow the first pass's rows.
        For i = 1 To YukaKukakuCount
            ' The first pass walks sections from YukaKukakuCount down to 1, but this pass walks
            ' them upward, so its rows list sections in ascending order after the first pass's
            ' rows.
            For ci = 1 To LineCount
                If CadData(ci, 9) = i And CadData(ci, 0) = 14 And CadData(ci, 6) = 2 And CadData(ci, 8) = 1 Then
                    temp3 = CadData(ci, 14)
                    If temp3 = "0" Or temp3 = "" Then Exit For
                    If InStr(temp3, "◇") <= 0 Then Exit For
                    If InStr(temp3, "◇") > 0 Then
                        sc += 1
                        ' If the first pass stopped with sc = 21, the first match here raises sc
                        ' to 22 and jumps at once, so no row of this pass is written.
                        If sc > 20 Then GoTo LOOPEND2
                        temp2 = CadData(ci, 14)
                        ' The same two-part split of field 14 fills columns 1 and 0 of the row
                        ' just claimed.
                        YukaBairituHojo1(sc, 1) = Val(Left(temp2, InStr(temp2, "◇") - 1))
                        YukaBairituHojo1(sc, 0) = Mid(temp2, InStr(temp2, "◇") + 1)
                        temp = CadData(ci, 12)
                        temp2 = CadData(ci, 12)
                        If InStr(temp, "◇") > 0 Then
                            YukaBairituHojo1(sc, 2) = Val(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo1(sc, 3) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo1(sc, 4) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo1(sc, 5) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo1(sc, 6) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo1(sc, 7) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo1(sc, 8) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo1(sc, 9) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo1(sc, 10) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        Else
                            YukaBairituHojo1(sc, 2) = Val(CadData(ci, 12))
                        End If
                    End If
                    temp3 = CadData(ci, 15)
                    If temp3 = "0" Or temp3 = "" Then Exit For
                    If InStr(temp3, "◇") <= 0 Then Exit For
                    temp2 = CadData(ci, 15)
                    YukaBairituHojo1(sc, 12) = Val(Left(temp2, InStr(temp2, "◇") - 1))
                    temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                    ' Field 15's label again goes to column 11 and its number to column 12.
                    YukaBairituHojo1(sc, 11) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                    temp = CadData(ci, 13)
                    temp2 = CadData(ci, 13)
                    If InStr(temp, "◇") > 0 Then
                        ' Field 13 is split into columns 13 to 21 only when it holds a marker.
                        YukaBairituHojo1(sc, 13) = Val(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo1(sc, 14) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo1(sc, 15) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo1(sc, 16) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo1(sc, 17) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo1(sc, 18) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo1(sc, 19) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo1(sc, 20) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo1(sc, 21) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                    Else
                        YukaBairituHojo1(sc, 13) = Val(CadData(ci, 13))
                    End If
                    ' Exit For leaves only the ci loop, so the search restarts from row 1 for the
                    ' next section number.
                    Exit For
                End If
            Next ci
        Next i
' Control reaches here from the jump above or after the loop, and either way sc is at most 22.
LOOPEND2:
        ' This count covers both upper-floor passes, because sc is not reset between them.
        If sc > 20 Then sc = 20
        ' For example, 15 matches in the first pass and 8 in the second stop at sc = 21 on the
        ' sixth match of the second pass, which the clamp turns into 20, the number of rows
        ' written. Rows above YukaBaiHojoCount1 keep their cleared zeros.
        YukaBaiHojoCount1 = sc  '上の床の枯率保護の数

        ' With Kaidate = 0 only the upper floor exists, so the lower-floor table keeps its cleared
        ' values.
        If Kaidate = 0 Then
            '階建てで1階だったら...下の床は作らない
            Return
        End If

        'つぎに下のデータを作る
        sc = 0
        ' Same layout and order as the upper floor, with column 8 = 2.
        For i = YukaKukakuCount To 1 Step -1
            ' The lower-floor passes repeat the per-section scan from row 1, with column 8 = 2 in
            ' place of 1.
            For ci = 1 To LineCount
                ' Lower-floor records with column 6 = 1 fill the table first, from the highest
                ' section number down.
                If CadData(ci, 9) = i And CadData(ci, 0) = 14 And CadData(ci, 6) = 1 And CadData(ci, 8) = 2 Then
                    temp3 = CadData(ci, 14)
                    If temp3 = "0" Or temp3 = "" Then Exit For
                    If InStr(temp3, "◇") <= 0 Then Exit For
                    If InStr(temp3, "◇") > 0 Then
                        sc += 1
                        ' This overflow goes to LOOPEND3, so the fourth pass still runs, but its
                        ' first match raises sc to 22 and jumps again without writing.
                        If sc > 20 Then GoTo LOOPEND3
                        temp2 = CadData(ci, 14)
                        ' Row numbers restart at 1 in YukaBairituHojo2 because sc was reset, so
                        ' the lower table never continues the upper table's numbering.
                        YukaBairituHojo2(sc, 1) = Val(Left(temp2, InStr(temp2, "◇") - 1))
                        YukaBairituHojo2(sc, 0) = Mid(temp2, InStr(temp2, "◇") + 1)
                        temp = CadData(ci, 12)
                        temp2 = CadData(ci, 12)
                        If InStr(temp, "◇") > 0 Then
                            YukaBairituHojo2(sc, 2) = Val(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo2(sc, 3) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo2(sc, 4) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo2(sc, 5) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo2(sc, 6) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo2(sc, 7) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo2(sc, 8) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo2(sc, 9) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo2(sc, 10) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        Else
                            YukaBairituHojo2(sc, 2) = Val(CadData(ci, 12))
                        End If
                    End If
                    ' Field 15 goes through the same blank and marker tests as on the upper floor,
                    ' and an Exit For here moves straight to the next section number.
                    temp3 = CadData(ci, 15)
                    If temp3 = "0" Or temp3 = "" Then Exit For
                    If InStr(temp3, "◇") <= 0 Then Exit For
                    temp2 = CadData(ci, 15)
                    ' The number before the first marker of field 15 goes to column 12, and the
                    ' label after it goes to column 11.
                    YukaBairituHojo2(sc, 12) = Val(Left(temp2, InStr(temp2, "◇") - 1))
                    temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                    YukaBairituHojo2(sc, 11) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                    temp = CadData(ci, 13)
                    temp2 = CadData(ci, 13)
                    If InStr(temp, "◇") > 0 Then
                        YukaBairituHojo2(sc, 13) = Val(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo2(sc, 14) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo2(sc, 15) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo2(sc, 16) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo2(sc, 17) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo2(sc, 18) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo2(sc, 19) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo2(sc, 20) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo2(sc, 21) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                    Else
                        ' An unmarked field 13 gives a single number in column 13.
                        YukaBairituHojo2(sc, 13) = Val(CadData(ci, 13))
                    End If
                    ' Only this record's row is written, and the search moves on to the next
                    ' section number.
                    Exit For
                End If
            Next ci
        Next i
' A normal finish of the downward pass also leads here, so the upward pass always runs unless the
' method returned earlier.
LOOPEND3:

        ' Same parsing as the pass above, for column 6 = 2 on the lower floor.
        For i = 1 To YukaKukakuCount
            ' This pass walks sections upward, as the second upper-floor pass does, so its rows
            ' follow the downward pass's rows in ascending section order.
            For ci = 1 To LineCount
                ' Only records with column 6 = 2 and column 8 = 2 are taken here, and a record
                ' with any other value in column 6 or 8 falls into none of the four passes.
                If CadData(ci, 9) = i And CadData(ci, 0) = 14 And CadData(ci, 6) = 2 And CadData(ci, 8) = 2 Then
                    temp3 = CadData(ci, 14)
                    If temp3 = "0" Or temp3 = "" Then Exit For
                    If InStr(temp3, "◇") <= 0 Then Exit For
                    If InStr(temp3, "◇") > 0 Then
                        sc += 1
                        ' On overflow, control skips to LOOPEND4 and the clamp below it.
                        If sc > 20 Then GoTo LOOPEND4
                        temp2 = CadData(ci, 14)
                        YukaBairituHojo2(sc, 1) = Val(Left(temp2, InStr(temp2, "◇") - 1))
                        YukaBairituHojo2(sc, 0) = Mid(temp2, InStr(temp2, "◇") + 1)
                        temp = CadData(ci, 12)
                        temp2 = CadData(ci, 12)
                        If InStr(temp, "◇") > 0 Then
                            ' A marked field 12 is split the same way as in the other three
                            ' passes, filling columns 2 to 10.
                            YukaBairituHojo2(sc, 2) = Val(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo2(sc, 3) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo2(sc, 4) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo2(sc, 5) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo2(sc, 6) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo2(sc, 7) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo2(sc, 8) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            YukaBairituHojo2(sc, 9) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                            temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                            ' Text after the ninth marker is dropped here too.
                            YukaBairituHojo2(sc, 10) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        Else
                            YukaBairituHojo2(sc, 2) = Val(CadData(ci, 12))
                        End If
                    End If
                    temp3 = CadData(ci, 15)
                    If temp3 = "0" Or temp3 = "" Then Exit For
                    If InStr(temp3, "◇") <= 0 Then Exit For
                    temp2 = CadData(ci, 15)
                    YukaBairituHojo2(sc, 12) = Val(Left(temp2, InStr(temp2, "◇") - 1))
                    temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                    YukaBairituHojo2(sc, 11) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                    temp = CadData(ci, 13)
                    temp2 = CadData(ci, 13)
                    If InStr(temp, "◇") > 0 Then
                        ' Labels are trimmed but not converted, so they stay text in columns 14 to
                        ' 21.
                        YukaBairituHojo2(sc, 13) = Val(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo2(sc, 14) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo2(sc, 15) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo2(sc, 16) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo2(sc, 17) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo2(sc, 18) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo2(sc, 19) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo2(sc, 20) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                        temp2 = Mid(temp2, InStr(temp2, "◇") + 1)
                        YukaBairituHojo2(sc, 21) = Trim(Left(temp2, InStr(temp2, "◇") - 1))
                    Else
                        ' An unmarked field 13 fills only column 13.
                        YukaBairituHojo2(sc, 13) = Val(CadData(ci, 13))
                    End If
                    Exit For
                End If
            Next ci
        Next i
' Control reaches here after the last pass or its overflow, and sc is at most 22, as on the upper
' floor.
LOOPEND4:
        ' This count covers both lower-floor passes, because sc is reset only once, before the
        ' first of them.
        If sc > 20 Then sc = 20
        ' YukaBaiHojoCount2 is the number of filled rows of YukaBairituHojo2, counted from row 1,
        ' and rows above it hold the cleared zeros.
        YukaBaiHojoCount2 = sc  '下の床の枯率保護の数
    End Sub

End Module
