' Supplies default tables, fixed label values and stored defaults for one section of the maincad
' form. 初期地耐力環境設定 fills fixed slots of ChitairyokuKankyo and writes that array to 地耐力環境設定.dat. Two
' lookup routines pick fixed strings for four labels from WTaiSinTokyu and the roof, storey and
' snow radio buttons. Three TextChanged handlers recompute a summed weight and an area figure
' whenever the Text太陽Ｐ重量, roof or wall text changes. The load and register buttons copy values
' between text boxes and fixed indices of the shared KankyoSettei array, and each register
' rewrites the whole array to 壁環境設定.dat.
Imports System.IO

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restores built-in defaults for ChitairyokuKankyo and persists them at once, so the in-memory
    ''' array and 地耐力環境設定.dat agree when it returns.
    ''' </summary>
    Private Sub 初期地耐力環境設定()
        ' Only the indices listed here are assigned; the gaps (4–9, 23–29 and so on) keep whatever
        ' the array already held and are written to disk unchanged.
        ChitairyokuKankyo(1) = 3.0
        ChitairyokuKankyo(2) = 3.0
        ChitairyokuKankyo(3) = 3.0
        ChitairyokuKankyo(10) = 0.2
        ChitairyokuKankyo(11) = 0.2
        ChitairyokuKankyo(12) = 0.1
        ChitairyokuKankyo(13) = 0.4
        ChitairyokuKankyo(14) = 0.2
        ChitairyokuKankyo(15) = 0.1
        ChitairyokuKankyo(16) = 0.6
        ChitairyokuKankyo(17) = 0.2
        ChitairyokuKankyo(18) = 0.15
        ChitairyokuKankyo(19) = 1.1
        ChitairyokuKankyo(20) = 0.25
        ChitairyokuKankyo(21) = 0.15
        ChitairyokuKankyo(22) = 0.1
        ChitairyokuKankyo(30) = 0.42
        ChitairyokuKankyo(31) = 1.3
        ChitairyokuKankyo(40) = 0.35
        ChitairyokuKankyo(41) = 0.1
        ChitairyokuKankyo(42) = 0.15
        ChitairyokuKankyo(43) = 0.75
        ChitairyokuKankyo(44) = 0.1
        ChitairyokuKankyo(45) = 0.15
        ChitairyokuKankyo(46) = 0.15
        ChitairyokuKankyo(47) = 0.7
        ChitairyokuKankyo(48) = 0.15
        ChitairyokuKankyo(50) = 0.1
        ChitairyokuKankyo(51) = 0.1
        ChitairyokuKankyo(52) = 0.15
        ChitairyokuKankyo(53) = 0.1
        ChitairyokuKankyo(54) = 0.7
        ChitairyokuKankyo(55) = 0.15
        ChitairyokuKankyo(60) = 0.15
        ChitairyokuKankyo(61) = 0.17
        ChitairyokuKankyo(62) = 0.1
        ChitairyokuKankyo(63) = 0.33
        ChitairyokuKankyo(64) = 0.17
        ChitairyokuKankyo(65) = 0.1
        ChitairyokuKankyo(66) = 1.3
        ChitairyokuKankyo(70) = 0.52
        ChitairyokuKankyo(71) = 1.3
        ChitairyokuKankyo(80) = 0.15
        ChitairyokuKankyo(81) = 0.65
        ChitairyokuKankyo(82) = 0.15
        ChitairyokuKankyo(83) = 0.35
        ChitairyokuKankyo(84) = 0.15
        ChitairyokuKankyo(85) = 24.0
        ChitairyokuKankyo(90) = 0.15
        ChitairyokuKankyo(91) = 0.4
        ChitairyokuKankyo(92) = 0.25
        ChitairyokuKankyo(93) = 0.5
        ChitairyokuKankyo(94) = 24.0
        ChitairyokuKankyo(95) = 20.0
        ChitairyokuKankyo(96) = 3.94

        ' The old file is removed first because Binary mode opens an existing file without
        ' truncating it; a shorter new write would otherwise leave stale trailing bytes.
        If Dir(KihonFolder + "\地耐力環境設定.dat", FileAttribute.Normal) <> "" Then
            File.Delete(KihonFolder + "\地耐力環境設定.dat")
        End If
        ' fileNO is a shared field, and FreeFile hands out a file number not currently open, so
        ' this must not overlap another open file that still uses fileNO.
        fileNO = FreeFile()
        FileOpen(fileNO, KihonFolder + "\地耐力環境設定.dat", OpenMode.Binary, OpenAccess.Write)
        ' FilePut on an array writes every element in order, so the file layout follows the
        ' array's declared size and element type.
        FilePut(fileNO, ChitairyokuKankyo)
        FileClose(fileNO)
    End Sub


    ''' <summary>
    ''' Sets the four 性能 labels from the WTaiSinTokyu grade (only 2 or 3 are handled), roof type and
    ''' storey count. The 積雪 labels are always blanked here. Any other grade, or no storey radio
    ''' checked, leaves all four labels as they were.
    ''' </summary>
    Private Sub 性能耐震基本壁量()
        If WTaiSinTokyu = 2 Then
            ' Radio軽い屋根建物 and Radio性能軽い屋根 lead to identical values, as do the two heavy-roof
            ' radios, so any change to one pair's numbers has to be copied to the other.
            If Radio軽い屋根建物.Checked Then
                ' For a one-storey building only the 1階 roof label gets a value and the 2階 label
                ' is cleared. For two storeys both are set, with the 2階 value equal to the
                ' one-storey 1階 value (e.g. 45.0 / 18.0).
                If Radio平家建.Checked Then
                    Label性能屋根壁量１階.Text = "18.0"
                    Label性能積雪壁量１階.Text = ""
                    Label性能屋根壁量２階.Text = ""
                    Label性能積雪壁量２階.Text = ""
                ElseIf Radio２階建.Checked Then
                    Label性能屋根壁量１階.Text = "45.0"
                    Label性能積雪壁量１階.Text = ""
                    Label性能屋根壁量２階.Text = "18.0"
                    Label性能積雪壁量２階.Text = ""
                End If
            ElseIf Radio重い屋根建物.Checked Then
                If Radio平家建.Checked Then
                    Label性能屋根壁量１階.Text = "25.0"
                    Label性能積雪壁量１階.Text = ""
                    Label性能屋根壁量２階.Text = ""
                    Label性能積雪壁量２階.Text = ""
                ElseIf Radio２階建.Checked Then
                    Label性能屋根壁量１階.Text = "58.0"
                    Label性能積雪壁量１階.Text = ""
                    Label性能屋根壁量２階.Text = "25.0"
                    Label性能積雪壁量２階.Text = ""
                End If
            ElseIf Radio性能軽い屋根.Checked Then
                If Radio平家建.Checked Then
                    Label性能屋根壁量１階.Text = "18.0"
                    Label性能積雪壁量１階.Text = ""
                    Label性能屋根壁量２階.Text = ""
                    Label性能積雪壁量２階.Text = ""
                ElseIf Radio２階建.Checked Then
                    Label性能屋根壁量１階.Text = "45.0"
                    Label性能積雪壁量１階.Text = ""
                    Label性能屋根壁量２階.Text = "18.0"
                    Label性能積雪壁量２階.Text = ""
                End If
            ElseIf Radio性能重い屋根.Checked Then
                If Radio平家建.Checked Then
                    Label性能屋根壁量１階.Text = "25.0"
                    Label性能積雪壁量１階.Text = ""
                    Label性能屋根壁量２階.Text = ""
                    Label性能積雪壁量２階.Text = ""
                ElseIf Radio２階建.Checked Then
                    Label性能屋根壁量１階.Text = "58.0"
                    Label性能積雪壁量１階.Text = ""
                    Label性能屋根壁量２階.Text = "25.0"
                    Label性能積雪壁量２階.Text = ""
                End If
            End If
        ElseIf WTaiSinTokyu = 3 Then
            If Radio軽い屋根建物.Checked Then
                If Radio平家建.Checked Then
                    Label性能屋根壁量１階.Text = "22.0"
                    Label性能積雪壁量１階.Text = ""
                    Label性能屋根壁量２階.Text = ""
                    Label性能積雪壁量２階.Text = ""
                ElseIf Radio２階建.Checked Then
                    Label性能屋根壁量１階.Text = "54.0"
                    Label性能積雪壁量１階.Text = ""
                    Label性能屋根壁量２階.Text = "22.0"
                    Label性能積雪壁量２階.Text = ""
                End If
            ElseIf Radio重い屋根建物.Checked Then
                If Radio平家建.Checked Then
                    Label性能屋根壁量１階.Text = "30.0"
                    Label性能積雪壁量１階.Text = ""
                    Label性能屋根壁量２階.Text = ""
                    Label性能積雪壁量２階.Text = ""
                ElseIf Radio２階建.Checked Then
                    Label性能屋根壁量１階.Text = "69.0"
                    Label性能積雪壁量１階.Text = ""
                    Label性能屋根壁量２階.Text = "30.0"
                    Label性能積雪壁量２階.Text = ""
                End If
            ElseIf Radio性能軽い屋根.Checked Then
                If Radio平家建.Checked Then
                    Label性能屋根壁量１階.Text = "22.0"
                    Label性能積雪壁量１階.Text = ""
                    Label性能屋根壁量２階.Text = ""
                    Label性能積雪壁量２階.Text = ""
                ElseIf Radio２階建.Checked Then
                    Label性能屋根壁量１階.Text = "54.0"
                    Label性能積雪壁量１階.Text = ""
                    Label性能屋根壁量２階.Text = "22.0"
                    Label性能積雪壁量２階.Text = ""
                End If
            ElseIf Radio性能重い屋根.Checked Then
                If Radio平家建.Checked Then
                    Label性能屋根壁量１階.Text = "30.0"
                    Label性能積雪壁量１階.Text = ""
                    Label性能屋根壁量２階.Text = ""
                    Label性能積雪壁量２階.Text = ""
                ElseIf Radio２階建.Checked Then
                    Label性能屋根壁量１階.Text = "69.0"
                    Label性能積雪壁量１階.Text = ""
                    Label性能屋根壁量２階.Text = "30.0"
                    Label性能積雪壁量２階.Text = ""
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Like 性能耐震基本壁量, but it also fills the 積雪 labels from the Radio積雪10/15/20 choice. It checks
    ''' only the 性能 roof radios, so with Radio軽い屋根建物 or Radio重い屋根建物 selected, or no snow radio
    ''' checked, nothing is changed.
    ''' </summary>
    Private Sub 性能耐震多雪壁量()
        If WTaiSinTokyu = 2 Then
            If Radio積雪10.Checked Then
                If Radio性能軽い屋根.Checked Then
                    If Radio平家建.Checked Then
                        Label性能屋根壁量１階.Text = "18.0"
                        ' At grade 2 the 積雪 value is 1.6 times the snow radio's number for every
                        ' roof and storey case (10→16.0, 15→24.0, 20→32.0), and both floors get
                        ' the same value.
                        Label性能積雪壁量１階.Text = "16.0"
                        Label性能屋根壁量２階.Text = ""
                        Label性能積雪壁量２階.Text = ""
                    ElseIf Radio２階建.Checked Then
                        Label性能屋根壁量１階.Text = "45.0"
                        Label性能積雪壁量１階.Text = "16.0"
                        Label性能屋根壁量２階.Text = "18.0"
                        Label性能積雪壁量２階.Text = "16.0"
                    End If
                ElseIf Radio性能重い屋根.Checked Then
                    If Radio平家建.Checked Then
                        Label性能屋根壁量１階.Text = "25.0"
                        Label性能積雪壁量１階.Text = "16.0"
                        Label性能屋根壁量２階.Text = ""
                        Label性能積雪壁量２階.Text = ""
                    ElseIf Radio２階建.Checked Then
                        Label性能屋根壁量１階.Text = "58.0"
                        Label性能積雪壁量１階.Text = "16.0"
                        Label性能屋根壁量２階.Text = "25.0"
                        Label性能積雪壁量２階.Text = "16.0"
                    End If
                End If
            ElseIf Radio積雪15.Checked Then
                If Radio性能軽い屋根.Checked Then
                    If Radio平家建.Checked Then
                        Label性能屋根壁量１階.Text = "18.0"
                        Label性能積雪壁量１階.Text = "24.0"
                        Label性能屋根壁量２階.Text = ""
                        Label性能積雪壁量２階.Text = ""
                    ElseIf Radio２階建.Checked Then
                        Label性能屋根壁量１階.Text = "45.0"
                        Label性能積雪壁量１階.Text = "24.0"
                        Label性能屋根壁量２階.Text = "18.0"
                        Label性能積雪壁量２階.Text = "24.0"
                    End If
                ElseIf Radio性能重い屋根.Checked Then
                    If Radio平家建.Checked Then
                        Label性能屋根壁量１階.Text = "25.0"
                        Label性能積雪壁量１階.Text = "24.0"
                        Label性能屋根壁量２階.Text = ""
                        Label性能積雪壁量２階.Text = ""
                    ElseIf Radio２階建.Checked Then
                        Label性能屋根壁量１階.Text = "58.0"
                        Label性能積雪壁量１階.Text = "24.0"
                        Label性能屋根壁量２階.Text = "25.0"
                        Label性能積雪壁量２階.Text = "24.0"
                    End If
                End If
            ElseIf Radio積雪20.Checked Then
                If Radio性能軽い屋根.Checked Then
                    If Radio平家建.Checked Then
                        Label性能屋根壁量１階.Text = "18.0"
                        Label性能積雪壁量１階.Text = "32.0"
                        Label性能屋根壁量２階.Text = ""
                        Label性能積雪壁量２階.Text = ""
                    ElseIf Radio２階建.Checked Then
                        Label性能屋根壁量１階.Text = "45.0"
                        Label性能積雪壁量１階.Text = "32.0"
                        Label性能屋根壁量２階.Text = "18.0"
                        Label性能積雪壁量２階.Text = "32.0"
                    End If
                ElseIf Radio性能重い屋根.Checked Then
                    If Radio平家建.Checked Then
                        Label性能屋根壁量１階.Text = "25.0"
                        Label性能積雪壁量１階.Text = "32.0"
                        Label性能屋根壁量２階.Text = ""
                        Label性能積雪壁量２階.Text = ""
                    ElseIf Radio２階建.Checked Then
                        Label性能屋根壁量１階.Text = "58.0"
                        Label性能積雪壁量１階.Text = "32.0"
                        Label性能屋根壁量２階.Text = "25.0"
                        Label性能積雪壁量２階.Text = "32.0"
                    End If
                End If
            End If
        ElseIf WTaiSinTokyu = 3 Then
            If Radio積雪10.Checked Then
                If Radio性能軽い屋根.Checked Then
                    If Radio平家建.Checked Then
                        Label性能屋根壁量１階.Text = "22.0"
                        ' At grade 3 the light one-storey case and the light 2階 use 1.9 times the
                        ' snow number (19.0, 28.5, 38.0). Every other grade-3 積雪 entry is one
                        ' higher (20.0, 29.5, 39.0).
                        Label性能積雪壁量１階.Text = "19.0"
                        Label性能屋根壁量２階.Text = ""
                        Label性能積雪壁量２階.Text = ""
                    ElseIf Radio２階建.Checked Then
                        Label性能屋根壁量１階.Text = "54.0"
                        Label性能積雪壁量１階.Text = "20.0"
                        Label性能屋根壁量２階.Text = "22.0"
                        Label性能積雪壁量２階.Text = "19.0"
                    End If
                ElseIf Radio性能重い屋根.Checked Then
                    If Radio平家建.Checked Then
                        Label性能屋根壁量１階.Text = "30.0"
                        Label性能積雪壁量１階.Text = "20.0"
                        Label性能屋根壁量２階.Text = ""
                        Label性能積雪壁量２階.Text = ""
                    ElseIf Radio２階建.Checked Then
                        Label性能屋根壁量１階.Text = "69.0"
                        Label性能積雪壁量１階.Text = "20.0"
                        Label性能屋根壁量２階.Text = "30.0"
                        Label性能積雪壁量２階.Text = "20.0"
                    End If
                End If
            ElseIf Radio積雪15.Checked Then
                If Radio性能軽い屋根.Checked Then
                    If Radio平家建.Checked Then
                        Label性能屋根壁量１階.Text = "22.0"
                        Label性能積雪壁量１階.Text = "28.5"
                        Label性能屋根壁量２階.Text = ""
                        Label性能積雪壁量２階.Text = ""
                    ElseIf Radio２階建.Checked Then
                        Label性能屋根壁量１階.Text = "54.0"
                        Label性能積雪壁量１階.Text = "29.5"
                        Label性能屋根壁量２階.Text = "22.0"
                        Label性能積雪壁量２階.Text = "28.5"
                    End If
                ElseIf Radio性能重い屋根.Checked Then
                    If Radio平家建.Checked Then
                        Label性能屋根壁量１階.Text = "30.0"
                        Label性能積雪壁量１階.Text = "29.5"
                        Label性能屋根壁量２階.Text = ""
                        Label性能積雪壁量２階.Text = ""
                    ElseIf Radio２階建.Checked Then
                        Label性能屋根壁量１階.Text = "69.0"
                        Label性能積雪壁量１階.Text = "29.5"
                        Label性能屋根壁量２階.Text = "30.0"
                        Label性能積雪壁量２階.Text = "29.5"
                    End If
                End If
            ElseIf Radio積雪20.Checked Then
                If Radio性能軽い屋根.Checked Then
                    If Radio平家建.Checked Then
                        Label性能屋根壁量１階.Text = "22.0"
                        Label性能積雪壁量１階.Text = "38.0"
                        Label性能屋根壁量２階.Text = ""
                        Label性能積雪壁量２階.Text = ""
                    ElseIf Radio２階建.Checked Then
                        Label性能屋根壁量１階.Text = "54.0"
                        Label性能積雪壁量１階.Text = "39.0"
                        Label性能屋根壁量２階.Text = "22.0"
                        Label性能積雪壁量２階.Text = "38.0"
                    End If
                ElseIf Radio性能重い屋根.Checked Then
                    If Radio平家建.Checked Then
                        Label性能屋根壁量１階.Text = "30.0"
                        Label性能積雪壁量１階.Text = "39.0"
                        Label性能屋根壁量２階.Text = ""
                        Label性能積雪壁量２階.Text = ""
                    ElseIf Radio２階建.Checked Then
                        Label性能屋根壁量１階.Text = "69.0"
                        Label性能積雪壁量１階.Text = "39.0"
                        Label性能屋根壁量２階.Text = "30.0"
                        Label性能積雪壁量２階.Text = "39.0"
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs when the Text太陽Ｐ重量 value changes and recomputes both the 軽 and 重 columns. The two
    ''' handlers below recompute just one column when its own roof or wall text changes. Nothing is
    ''' recalculated while Text太陽Ｐ重量 is zero, empty or non-numeric.
    ''' </summary>
    Private Sub Text太陽Ｐ重量_TextChanged(sender As Object, e As EventArgs) Handles Text太陽Ｐ重量.TextChanged
        If Val(Text太陽Ｐ重量.Text) > 0 Then
            Dim 重量 As Single
            Dim 面積 As Single
            重量 = Val(Text屋根重量軽.Text)
            ' Half of the wall value is added only when it is positive, so a zero, blank or
            ' negative wall entry leaves the sum equal to the roof value.
            If Val(Text外壁重量軽.Text) > 0 Then
                重量 = 重量 + Val(Text外壁重量軽.Text) / 2
            End If
            ' Adding 0.1 before Fix protects the truncation from Single rounding. With roof 0.6
            ' and wall 0.5 the sum 0.85 may be stored just under 850/1000, and the 0.1 keeps the
            ' label at 0.850 rather than 0.849.
            LabelΣ重量軽.Text = Format(Fix(重量 * 1000 + 0.1) / 1000, "0.000")
            ' A zero or negative sum skips the area step, leaving the previous area label and
            ' adopted value in place instead of dividing by zero.
            If 重量 > 0 Then
                面積 = Val(Text太陽Ｐ重量.Text) * 100 / 重量
                Label面積増加軽.Text = Format(Fix(面積 * 10) / 10, "0.0")
                ' Fix(x + 0.91) rounds up unless the fractional part is below 0.09. Panel 0.2 over
                ' sum 0.85 gives 23.53, which shows as 23.5 and is adopted as 24, while 23.05
                ' would be adopted as 23.
                Text面積採用軽.Text = Fix(面積 + 0.91)
            End If

            重量 = Val(Text屋根重量重.Text)
            If Val(Text外壁重量重.Text) > 0 Then
                重量 = 重量 + Val(Text外壁重量重.Text) / 2
            End If
            LabelΣ重量重.Text = Format(Fix(重量 * 1000 + 0.1) / 1000, "0.000")
            If 重量 > 0 Then
                面積 = Val(Text太陽Ｐ重量.Text) * 100 / 重量
                Label面積増加重.Text = Format(Fix(面積 * 10) / 10, "0.0")
                Text面積採用重.Text = Fix(面積 + 0.91)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes only the 軽 column. It handles both the roof and wall boxes, so typing in either
    ''' one re-derives the sum and overwrites Text面積採用軽.
    ''' </summary>
    Private Sub Text屋根重量軽_TextChanged(sender As Object, e As EventArgs) Handles Text外壁重量軽.TextChanged, Text屋根重量軽.TextChanged
        If Val(Text太陽Ｐ重量.Text) > 0 Then
            Dim 重量 As Single
            Dim 面積 As Single
            重量 = Val(Text屋根重量軽.Text)
            If Val(Text外壁重量軽.Text) > 0 Then
                重量 = 重量 + Val(Text外壁重量軽.Text) / 2
            End If
            LabelΣ重量軽.Text = Format(Fix(重量 * 1000 + 0.1) / 1000, "0.000")
            If 重量 > 0 Then
                面積 = Val(Text太陽Ｐ重量.Text) * 100 / 重量
                Label面積増加軽.Text = Format(Fix(面積 * 10) / 10, "0.0")
                Text面積採用軽.Text = Fix(面積 + 0.91)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the 軽 handler for the 重 column; any change to the formula has to be made in all
    ''' three handlers.
    ''' </summary>
    Private Sub Text屋根重量重_TextChanged(sender As Object, e As EventArgs) Handles Text外壁重量重.TextChanged, Text屋根重量重.TextChanged
        If Val(Text太陽Ｐ重量.Text) > 0 Then
            Dim 重量 As Single
            Dim 面積 As Single
            重量 = Val(Text屋根重量重.Text)
            If Val(Text外壁重量重.Text) > 0 Then
                重量 = 重量 + Val(Text外壁重量重.Text) / 2
            End If
            LabelΣ重量重.Text = Format(Fix(重量 * 1000 + 0.1) / 1000, "0.000")
            If 重量 > 0 Then
                面積 = Val(Text太陽Ｐ重量.Text) * 100 / 重量
                Label面積増加重.Text = Format(Fix(面積 * 10) / 10, "0.0")
                Text面積採用重.Text = Fix(面積 + 0.91)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the stored defaults in KankyoSettei slots 380–388 back into the text boxes after a
    ''' Yes/No confirmation whose default button is Yes.
    ''' </summary>
    Private Sub Button太陽光読込_Click(sender As Object, e As EventArgs) Handles Button太陽光読込.Click
        ' Slots 380 and 384 are tested as empty strings while the others go through Val, so
        ' non-numeric text in a Val-checked slot counts as nothing stored.
        If KankyoSettei(380) = "" And Val(KankyoSettei(381)) = 0 And Val(KankyoSettei(382)) = 0 And KankyoSettei(384) = "" And Val(KankyoSettei(385)) = 0 And Val(KankyoSettei(386)) = 0 And Val(KankyoSettei(388)) = 0 Then
            MessageBox.Show("何も登録されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        Else
            If MessageBox.Show("デフォルトから読込みます。" + vbCr + vbCr + "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                Return
            Else
                ' Each assignment fires the TextChanged handlers above, which recompute and
                ' overwrite the adopted-area boxes.
                Text太陽Ｐ重量.Text = Format(Val(KankyoSettei(380)), "0.000")
                Text屋根重量軽.Text = Format(Val(KankyoSettei(381)), "0.000")
                Text外壁重量軽.Text = Format(Val(KankyoSettei(382)), "0.000")
                ' Setting Text面積採用軽 after its roof and wall boxes makes the stored adopted value
                ' win over the value the handlers just recomputed; moving this line earlier would
                ' lose it. The same holds for Text面積採用重 below.
                Text面積採用軽.Text = Val(KankyoSettei(384))
                Text屋根重量重.Text = Format(Val(KankyoSettei(385)), "0.000")
                Text外壁重量重.Text = Format(Val(KankyoSettei(386)), "0.000")
                Text面積採用重.Text = Val(KankyoSettei(388))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the current text box contents as defaults into KankyoSettei and rewrites 壁環境設定.dat.
    ''' The confirmation defaults to No.
    ''' </summary>
    Private Sub Button太陽光登録_Click(sender As Object, e As EventArgs) Handles Button太陽光登録.Click
        Dim Buff As String
        ' This local named File hides the System.IO.File class inside the method, which is why the
        ' delete below has to use the full name.
        Dim File As String
        Buff = ""
        File = ""
        ' Only a zero or blank panel weight blocks saving; roof and wall boxes may be empty.
        If Val(Text太陽Ｐ重量.Text) = 0 Then
            MessageBox.Show("太陽光パネルの重量が入力されていません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Return
        End If
        If MessageBox.Show("デフォルトとして登録します。" + vbCr + vbCr + "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Return
        End If
        ' Raw text is stored without Val or Format, so whatever the user typed is what the load
        ' button later parses. Slots 383 and 387 are not touched.
        KankyoSettei(380) = Text太陽Ｐ重量.Text
        KankyoSettei(381) = Text屋根重量軽.Text
        KankyoSettei(382) = Text外壁重量軽.Text
        KankyoSettei(384) = Text面積採用軽.Text
        KankyoSettei(385) = Text屋根重量重.Text
        KankyoSettei(386) = Text外壁重量重.Text
        KankyoSettei(388) = Text面積採用重.Text

        ' This file is shared with Button制震登録 and holds the entire KankyoSettei array, so saving
        ' here also persists every other slot's current in-memory value.
        File = KihonFolder + "\壁環境設定.dat"
        Buff = Dir(File, FileAttribute.Normal)
        If Buff <> "" Then
            ' Both branches delete the existing file, so the Binary write that follows starts from
            ' an empty file.
            If HozonHenkoChk2 Then
                System.IO.File.Delete(File)
            Else
                Kill(File)
            End If
        End If
        fileNO = FreeFile()
        FileOpen(fileNO, File, OpenMode.Binary, OpenAccess.Write)
        FilePut(fileNO, KankyoSettei)
        FileClose(fileNO)
    End Sub

    ''' <summary>
    ''' Loads the stored defaults from KankyoSettei slots 360–362 after confirmation, using the same
    ''' empty test and dialog as the 太陽光 load button.
    ''' </summary>
    Private Sub Button制震読込_Click_1(sender As Object, e As EventArgs) Handles Button制震読込.Click
        If KankyoSettei(360) = "" And Val(KankyoSettei(361)) = 0 And Val(KankyoSettei(362)) = 0 Then
            MessageBox.Show("何も登録されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        Else
            If MessageBox.Show("デフォルトから読込みます。" + vbCr + vbCr + "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                Return
            Else
                Text制震金具名.Text = KankyoSettei(360)
                ' Unlike the 太陽光 load, the stored string is passed straight to Format without Val
                ' first.
                Text制震壁量１.Text = Format(KankyoSettei(361), "0.0")
                Text制震壁量２.Text = Format(KankyoSettei(362), "0.0")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the three text boxes into KankyoSettei 360–362 and rewrites the shared 壁環境設定.dat, the
    ''' same way Button太陽光登録 does.
    ''' </summary>
    Private Sub Button制震登録_Click_1(sender As Object, e As EventArgs) Handles Button制震登録.Click
        Dim Buff As String
        Dim File As String
        Buff = ""
        File = ""
        ' Saving is refused only when all three boxes are empty, so a partly filled set overwrites
        ' all three stored slots, including blanks.
        If Text制震金具名.Text = "" And Text制震壁量１.Text = "" And Text制震壁量２.Text = "" Then
            MessageBox.Show("何も入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        If MessageBox.Show("デフォルトとして登録します。" + vbCr + vbCr + "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Return
        End If
        KankyoSettei(360) = Text制震金具名.Text
        KankyoSettei(361) = Text制震壁量１.Text
        KankyoSettei(362) = Text制震壁量２.Text

        ' Writing the full array here also saves any slot changes made since the last save,
        ' including the 太陽光 slots 380–388.
        File = KihonFolder + "\壁環境設定.dat"
        Buff = Dir(File, FileAttribute.Normal)
        If Buff <> "" Then
            If HozonHenkoChk2 Then
                System.IO.File.Delete(File)
            Else
                Kill(File)
            End If
        End If
        fileNO = FreeFile()
        FileOpen(fileNO, File, OpenMode.Binary, OpenAccess.Write)
        FilePut(fileNO, KankyoSettei)
        FileClose(fileNO)
    End Sub
End Class
