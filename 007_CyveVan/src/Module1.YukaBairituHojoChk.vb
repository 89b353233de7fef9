' Checks the shared CadData table for zone shapes that carry zone edits but no composition data,
' and warns once per floor. A second routine maps a type number and an area to a code and a floor
' multiplier. YukaBairituHojoChk reads only module-level state (YukaKukakuCount, LineCount,
' CadData) and shows at most two message boxes, one for floor 1 and one for floor 2. HiutiSantei
' has no parameters. Callers must set HiutiBangoIN, HiutiMenseki and YukaBairituChk first, then
' read HiutiBangoOUT and HiutiYukaBairitu afterwards.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Runtime.InteropServices

Partial Module Module1
    ''' <summary>
    ''' For each zone number M from 1 to YukaKukakuCount, finds the first CadData row of kind 14
    ''' that belongs to that zone. It splits that row's ◇-separated text columns and marks a
    ''' floor/direction cell in FlgCol when the data looks incomplete. It then reports the marked
    ''' cells with one message per floor.
    ''' </summary>
    Sub YukaBairituHojoChk()
        Dim K, M, G, H As Integer
        Dim Moji1 As String '<== 表示用文字情報１　（() の情報）
        Dim Moji2 As String '<== 表示用文字情報２　（() の情報）
        Dim Moji3 As String
        G = 0
        M = 0
        K = 0
        ' Flag grid indexed by (CadData(G, 8), CadData(G, 6)); the messages below read row 1 as
        ' floor 1, row 2 as floor 2, column 1 as X and column 2 as Y. Row 0 and column 0 can be
        ' set but are never reported.
        Dim FlgCol(2, 2)
        For K = 0 To 2
            For G = 0 To 2
                FlgCol(K, G) = 0
            Next
        Next

        Dim LineData(21)
        For M = 1 To YukaKukakuCount
            For G = 1 To LineCount
                '===== 補助図形（閉合形状）の情報を検出する =====
                If CadData(G, 9) = M And CadData(G, 0) = 14 Then
                    ' Cleared for every matched row, so values from an earlier zone cannot leak
                    ' into the test at the end of this block.
                    For H = 0 To 21
                        LineData(H) = 0
                    Next
                    Moji1 = CadData(G, 14)
                    ' Both skips jump to EXIT_G, past the end of the G loop, so this zone is
                    ' dropped even if a later row of the same zone would qualify.
                    If Moji1 = "0" Or Moji1 = "" Then GoTo EXIT_G
                    If InStr(Moji1, "◇") <= 0 Then GoTo EXIT_G
                    Moji2 = CadData(G, 14)

                    '-------- 表示情報１を分割する
                    LineData(1) = Val(Microsoft.VisualBasic.Left(Moji2, InStr(Moji2, "◇") - 1)) '分割番号（何個に分割したか）
                    ' Example: a column-14 value of "3◇abc" gives LineData(1) = 3 and LineData(0)
                    ' = "abc". Val stops at the first non-numeric character, so a non-numeric head
                    ' yields 0.
                    LineData(0) = Microsoft.VisualBasic.Mid(Moji2, InStr(Moji2, "◇") + 1)
                    Moji3 = CadData(G, 12)
                    Moji2 = CadData(G, 12)

                    ' If column 12 has no ◇, LineData(2) through LineData(10) stay 0 from the
                    ' reset, and the test below cannot fire.
                    If InStr(Moji3, "◇") > 0 Then
                        ' Each step takes the text before the next ◇ and then drops it together
                        ' with that ◇. So fields 2 to 10 need nine ◇ markers, one after each
                        ' field. Field 2 is run through Val, and fields 3 to 10 are kept as
                        ' trimmed strings.
                        LineData(2) = Val(Microsoft.VisualBasic.Left(Moji2, InStr(Moji2, "◇") - 1))
                        Moji2 = Microsoft.VisualBasic.Mid(Moji2, InStr(Moji2, "◇") + 1)
                        LineData(3) = Trim(Microsoft.VisualBasic.Left(Moji2, InStr(Moji2, "◇") - 1))
                        Moji2 = Microsoft.VisualBasic.Mid(Moji2, InStr(Moji2, "◇") + 1)
                        LineData(4) = Trim(Microsoft.VisualBasic.Left(Moji2, InStr(Moji2, "◇") - 1))
                        Moji2 = Microsoft.VisualBasic.Mid(Moji2, InStr(Moji2, "◇") + 1)
                        LineData(5) = Trim(Microsoft.VisualBasic.Left(Moji2, InStr(Moji2, "◇") - 1))
                        Moji2 = Microsoft.VisualBasic.Mid(Moji2, InStr(Moji2, "◇") + 1)
                        LineData(6) = Trim(Microsoft.VisualBasic.Left(Moji2, InStr(Moji2, "◇") - 1))
                        Moji2 = Microsoft.VisualBasic.Mid(Moji2, InStr(Moji2, "◇") + 1)
                        LineData(7) = Trim(Microsoft.VisualBasic.Left(Moji2, InStr(Moji2, "◇") - 1))
                        Moji2 = Microsoft.VisualBasic.Mid(Moji2, InStr(Moji2, "◇") + 1)
                        LineData(8) = Trim(Microsoft.VisualBasic.Left(Moji2, InStr(Moji2, "◇") - 1))
                        Moji2 = Microsoft.VisualBasic.Mid(Moji2, InStr(Moji2, "◇") + 1)
                        LineData(9) = Trim(Microsoft.VisualBasic.Left(Moji2, InStr(Moji2, "◇") - 1))
                        Moji2 = Microsoft.VisualBasic.Mid(Moji2, InStr(Moji2, "◇") + 1)
                        LineData(10) = Trim(Microsoft.VisualBasic.Left(Moji2, InStr(Moji2, "◇") - 1))

                    End If

                    ' Example: a column-12 value of "2◇a◇b◇◇…" gives LineData(2) = 2 and
                    ' LineData(5) = "", and Val("") is 0, so the cell is flagged. A leading count
                    ' of 0 never flags.
                    If Val(LineData(2)) > 0 And Val(LineData(5)) = 0 Then
                        ' Both indices must lie within 0 to 2, or the array access fails.
                        FlgCol(CadData(G, 8), CadData(G, 6)) = 1
                    End If
                    ' Only the first matching row of each zone is examined, whether or not it set
                    ' a flag.
                    GoTo EXIT_G
                End If
            Next
' Target of every jump above; control resumes with the next zone.
EXIT_G:
        Next
        ' The three branches are exclusive. When both directions are flagged, only the combined
        ' "both directions" message appears. It says the zone has floor-multiplier edits but no
        ' composition data, and asks the user to correct the floor-zone attributes.
        If FlgCol(1, 1) = 1 And FlgCol(1, 2) = 1 Then
            MessageBox.Show("１階両方向で、床倍率ゾーンの編集がありますが、" & vbCr & _
                               "床倍率合成の諸元がありません。" & vbCr & vbCr & _
                               "床区画の属性編集で、正しい内容にして下さい。", _
                               "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        ElseIf FlgCol(1, 1) = 1 Then
            MessageBox.Show("１階Ｘ方向で、床倍率ゾーンの編集がありますが、" & vbCr & _
                               "床倍率合成の諸元がありません。" & vbCr & vbCr & _
                               "床区画の属性編集で、正しい内容にして下さい。", _
                               "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        ElseIf FlgCol(1, 2) = 1 Then
            MessageBox.Show("１階Ｙ方向で、床倍率ゾーンの編集がありますが、" & vbCr & _
                               "床倍率合成の諸元がありません。" & vbCr & vbCr & _
                               "床区画の属性編集で、正しい内容にして下さい。", _
                               "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If

        ' Floor 2 is checked independently of floor 1, so both floors can each produce one message
        ' in the same call.
        If FlgCol(2, 1) = 1 And FlgCol(2, 2) = 1 Then
            MessageBox.Show("２階両方向で、床倍率ゾーンの編集がありますが、" & vbCr & _
                               "床倍率合成の諸元がありません。" & vbCr & vbCr & _
                               "床区画の属性編集で、正しい内容にして下さい。", _
                               "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        ElseIf FlgCol(2, 1) = 1 Then
            MessageBox.Show("２階Ｘ方向で、床倍率ゾーンの編集がありますが、" & vbCr & _
                               "床倍率合成の諸元がありません。" & vbCr & vbCr & _
                               "床区画の属性編集で、正しい内容にして下さい。", _
                               "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        ElseIf FlgCol(2, 2) = 1 Then
            MessageBox.Show("２階Ｙ方向で、床倍率ゾーンの編集がありますが、" & vbCr & _
                               "床倍率合成の諸元がありません。" & vbCr & vbCr & _
                               "床区画の属性編集で、正しい内容にして下さい。", _
                               "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
    End Sub
    ''' <summary>
    ''' Picks a code and a multiplier from a table with three area bands and three type columns. The
    ''' multipliers in each band are the first band's values scaled: 0.8/0.6/0.5 become
    ''' 0.48/0.36/0.30 (×0.6) and 0.24/0.18/0.15 (×0.3).
    ''' </summary>
    Sub HiutiSantei()


        ' With the flag off, types 0 to 2 map to codes 21 to 29 and types 3 and above map to 30 to
        ' 38. In both ranges the code is the base plus 3 × band plus the column.
        If YukaBairituChk = False Then
            If HiutiBangoIN < 3 Then
                ' There is no lower bound, so any area up to and including 2.5, even 0, falls in
                ' the first band. The boundaries use <=, so 2.5 and 3.3 stay in the lower band.
                If HiutiMenseki <= 2.5 Then
                    If HiutiBangoIN = 0 Then '⇒部屋サイズが2.00～2.5㎡
                        HiutiBangoOUT = 21
                        HiutiYukaBairitu = 0.8
                    ElseIf HiutiBangoIN = 1 Then
                        HiutiBangoOUT = 22
                        HiutiYukaBairitu = 0.6
                    Else
                        ' Any type below 3 other than 0 or 1, including a negative value, takes
                        ' the third column.
                        HiutiBangoOUT = 23
                        HiutiYukaBairitu = 0.5
                    End If

                ElseIf HiutiMenseki <= 3.3 Then
                    ' Example: type 1 with an area of 3.0 gives code 25 and multiplier 0.36.
                    If HiutiBangoIN = 0 Then
                        HiutiBangoOUT = 24
                        HiutiYukaBairitu = 0.48
                    ElseIf HiutiBangoIN = 1 Then
                        HiutiBangoOUT = 25
                        HiutiYukaBairitu = 0.36
                    Else
                        HiutiBangoOUT = 26
                        HiutiYukaBairitu = 0.3
                    End If
                ElseIf HiutiMenseki <= 5 Then
                    If HiutiBangoIN = 0 Then
                        HiutiBangoOUT = 27
                        HiutiYukaBairitu = 0.24
                    ElseIf HiutiBangoIN = 1 Then
                        HiutiBangoOUT = 28
                        HiutiYukaBairitu = 0.18
                    Else
                        HiutiBangoOUT = 29
                        HiutiYukaBairitu = 0.15
                    End If
                Else
                    ' Above 5 m² the code is cleared to an empty string and the multiplier is set
                    ' to 0, so callers can tell that no table entry applies.
                    HiutiBangoOUT = ""
                    HiutiYukaBairitu = 0
                End If
            Else
                ' Here type 3 takes the first column, 4 the second, and every other value of 5 or
                ' more the third.
                If HiutiMenseki <= 2.5 Then
                    If HiutiBangoIN = 3 Then         '⇒部屋サイズが2.00～2.5㎡
                        HiutiBangoOUT = 30
                        HiutiYukaBairitu = 0.8
                    ElseIf HiutiBangoIN = 4 Then
                        HiutiBangoOUT = 31
                        HiutiYukaBairitu = 0.6
                    Else
                        HiutiBangoOUT = 32
                        HiutiYukaBairitu = 0.5
                    End If
                ElseIf HiutiMenseki <= 3.3 Then
                    If HiutiBangoIN = 3 Then
                        ' Example: type 4 with an area of 3.0 gives code 34 and multiplier 0.36.
                        ' With the flag on, the same inputs give 25 instead.
                        HiutiBangoOUT = 33
                        HiutiYukaBairitu = 0.48
                    ElseIf HiutiBangoIN = 4 Then
                        HiutiBangoOUT = 34
                        HiutiYukaBairitu = 0.36
                    Else
                        HiutiBangoOUT = 35
                        HiutiYukaBairitu = 0.3
                    End If
                ElseIf HiutiMenseki <= 5 Then
                    If HiutiBangoIN = 3 Then
                        HiutiBangoOUT = 36
                        HiutiYukaBairitu = 0.24
                    ElseIf HiutiBangoIN = 4 Then
                        HiutiBangoOUT = 37
                        HiutiYukaBairitu = 0.18
                    Else
                        HiutiBangoOUT = 38
                        HiutiYukaBairitu = 0.15
                    End If
                Else
                    HiutiBangoOUT = ""
                    HiutiYukaBairitu = 0
                End If
            End If
        Else
            ' With the flag set, the middle band ends at 3.75 m² instead of 3.3 m². A type of 3 or
            ' more takes codes 21 to 29 too: with the flag, those cover wooden braces as well.
            If HiutiBangoIN < 3 Then
                If HiutiMenseki <= 2.5 Then
                    If HiutiBangoIN = 0 Then '⇒部屋サイズが2.00～2.5㎡
                        HiutiBangoOUT = 21
                        HiutiYukaBairitu = 0.8
                    ElseIf HiutiBangoIN = 1 Then
                        HiutiBangoOUT = 22
                        HiutiYukaBairitu = 0.6
                    Else
                        HiutiBangoOUT = 23
                        HiutiYukaBairitu = 0.5
                    End If

                ElseIf HiutiMenseki <= 3.75 Then     '2.50㎡を超える 3.75㎡以下
                    ' Example: type 1 with an area of 3.5 lands here and gives 25 and 0.36. With
                    ' the flag off, 3.5 exceeds 3.3 and gives 28 and 0.18.
                    If HiutiBangoIN = 0 Then
                        HiutiBangoOUT = 24
                        HiutiYukaBairitu = 0.48
                    ElseIf HiutiBangoIN = 1 Then
                        HiutiBangoOUT = 25
                        HiutiYukaBairitu = 0.36
                    Else
                        HiutiBangoOUT = 26
                        HiutiYukaBairitu = 0.3
                    End If
                ElseIf HiutiMenseki <= 5 Then
                    If HiutiBangoIN = 0 Then
                        HiutiBangoOUT = 27
                        HiutiYukaBairitu = 0.24
                    ElseIf HiutiBangoIN = 1 Then
                        HiutiBangoOUT = 28
                        HiutiYukaBairitu = 0.18
                    Else
                        HiutiBangoOUT = 29
                        HiutiYukaBairitu = 0.15
                    End If
                Else
                    HiutiBangoOUT = ""
                    HiutiYukaBairitu = 0
                End If
            Else
                If HiutiMenseki <= 2.5 Then
                    If HiutiBangoIN = 3 Then         '⇒部屋サイズが2.00～2.5㎡
                        ' Types 3 to 5+ reuse codes 21 to 29 here, so a code alone no longer tells
                        ' which type group the input came from.
                        HiutiBangoOUT = 21
                        HiutiYukaBairitu = 0.8
                    ElseIf HiutiBangoIN = 4 Then
                        HiutiBangoOUT = 22
                        HiutiYukaBairitu = 0.6
                    Else
                        HiutiBangoOUT = 23
                        HiutiYukaBairitu = 0.5
                    End If
                ElseIf HiutiMenseki <= 3.75 Then     '2.50㎡を超える 3.75㎡以下
                    If HiutiBangoIN = 3 Then
                        HiutiBangoOUT = 24
                        HiutiYukaBairitu = 0.48
                    ElseIf HiutiBangoIN = 4 Then
                        HiutiBangoOUT = 25
                        HiutiYukaBairitu = 0.36
                    Else
                        HiutiBangoOUT = 26
                        HiutiYukaBairitu = 0.3
                    End If
                ElseIf HiutiMenseki <= 5 Then
                    If HiutiBangoIN = 3 Then
                        HiutiBangoOUT = 27
                        HiutiYukaBairitu = 0.24
                    ElseIf HiutiBangoIN = 4 Then
                        HiutiBangoOUT = 28
                        HiutiYukaBairitu = 0.18
                    Else
                        HiutiBangoOUT = 29
                        HiutiYukaBairitu = 0.15
                    End If
                Else
                    ' The same empty code and zero multiplier as in the flag-off branch are used
                    ' for areas above 5 m².
                    HiutiBangoOUT = ""
                    HiutiYukaBairitu = 0
                End If
            End If
        End If


    End Sub


End Module
