' Draws a printed cover page, switches printers and deletes a floor's lines for the main form.
' 表紙作成 lays out several elements in millimetres on the Graphics it receives: a shadowed title box,
' the Komoku(0) heading with a double rule, an optional underlined Komoku(9) line and a stack of
' labelled Komoku fields. All of these are placed from the shared PLeft and PTop margins, which it
' derives from PrOffsetX and PrOffsetY. The printer combo handler points PrintDocument1 at the
' chosen printer and refills both paper-source lists. The six delete handlers zero the MensekiData
' or KabetyoData rows that match the current floor Kaisu, then call ＤＡＴＡ整理 and GamenSaihyoji.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Text items are measured and then centred in a 180 mm band that starts at PLeft, using x =
    ''' PLeft + (180 - width) / 2, so a 100 mm wide string starts 40 mm in.
    ''' </summary>
    Private Sub 表紙作成(g As Graphics)

        Dim p As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim em As Single = 20
        Dim f As New Font(InsatuFont, em, FontStyle.Regular)
        Dim r As Rectangle
        Dim i, j As Single
        Dim sf As New StringFormat()
        Dim X(4) As Single
        Dim InsatuY As Integer
        Dim s As String
        Dim SS As SizeF

        ' This must come before any drawing, because every coordinate, pen width and rectangle
        ' size below is read as millimetres.
        g.PageUnit = GraphicsUnit.Millimeter

        ' While the offset is 5 or less, PLeft shrinks by the printer offset so that PLeft +
        ' PrOffsetX stays 20 (an offset of 3 gives PLeft 17). Above 5 it is fixed at 15. PTop
        ' follows the same pattern with 15 and 10.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        ' The black rectangle sits 1 mm right of and below the white box drawn next, which covers
        ' all of it but a 1 mm strip, giving a drop shadow. r is a Rectangle, so each value
        ' assigned to it is stored as a whole number.
        r.X = PLeft + 31
        r.Y = PTop + 31
        r.Width = 119
        r.Height = 29
        g.FillRectangle(Brushes.Black, r)

        r.X = PLeft + 30
        r.Y = PTop + 30
        r.Width = 119
        r.Height = 29
        g.FillRectangle(Brushes.White, r)
        p.Width = 0.3
        ' This is the outer frame at 0.3 mm. The 0.1 mm frame below is inset 1 mm on every side,
        ' which gives a double border.
        g.DrawRectangle(p, r)

        r.X = PLeft + 31
        r.Y = PTop + 31
        r.Width = 117
        r.Height = 27
        p.Width = 0.1
        g.DrawRectangle(p, r)

        s = "簡 易 建 物 重 量 計 算 書"
        SS = g.MeasureString(s, f, 5000, sf)
        i = PLeft + (180 - SS.Width) / 2
        ' The title is centred vertically on PTop + 40, inside the box that spans PTop + 30 to
        ' PTop + 59. The version line below is centred on PTop + 50.
        j = PTop + 40 - SS.Height / 2
        g.DrawString(s, f, Brushes.Black, i, j)

        s = "壁Ｃｈｅｃｋ５　" & VERSION
        em = 10.5
        ' The Font is rebuilt for each size, and the previous one is disposed first so that only
        ' the current font is held.
        f.Dispose()
        f = New Font(InsatuFont, em, FontStyle.Regular)
        SS = g.MeasureString(s, f, 5000, sf)
        i = PLeft + (180 - SS.Width) / 2
        j = PTop + 50 - SS.Height / 2
        g.DrawString(s, f, Brushes.Black, i, j)

        s = Komoku(0)
        em = 15
        f.Dispose()
        f = New Font(InsatuFont, em, FontStyle.Regular)
        SS = g.MeasureString(s, f, 5000, sf)
        i = PLeft + (180 - SS.Width) / 2
        ' Unlike the texts in the box, this heading is placed by its top edge at PTop + 100, above
        ' the rules at 108 and 110.
        j = PTop + 100
        g.DrawString(s, f, Brushes.Black, i, j)

        r.X = PLeft + 40
        r.Y = PTop + 108
        r.Width = 100
        r.Height = 1
        g.FillRectangle(Brushes.Black, r)

        p.Width = 0.1
        X(1) = PLeft + 40
        X(2) = PTop + 110
        X(3) = PLeft + 140
        X(4) = PTop + 110
        g.DrawLine(p, X(1), X(2), X(3), X(4))

        ' When Komoku(9) is empty this block is skipped entirely, so neither its text nor its rule
        ' is drawn.
        If Komoku(9) <> "" Then
            s = Komoku(9)
            em = 12
            f.Dispose()
            f = New Font(InsatuFont, em, FontStyle.Regular)
            SS = g.MeasureString(s, f, 5000, sf)
            i = PLeft + (180 - SS.Width) / 2
            j = PTop + 125
            g.DrawString(s, f, Brushes.Black, i, j)
            ' The rule is 10 mm wider than the text and centred under it, like the name's rule.
            r.X = PLeft + (180 - (SS.Width + 10)) / 2
            r.Y = PTop + 130
            ' The absolute difference of the two edges equals SS.Width + 10. For 60 mm wide text,
            ' r.X is PLeft + 55 and the width is 70.
            r.Width = Math.Abs((180 - (SS.Width + 10)) / 2 - (180 + (SS.Width + 10)) / 2)
            r.Height = 1
            g.FillRectangle(Brushes.Black, r)
        End If

        em = 10.5
        f.Dispose()
        f = New Font(InsatuFont, em, FontStyle.Regular)
        ' Each present field adds 6 before it is drawn, so the first printed row lands at PTop +
        ' 200, and empty fields take no space. Labels go at PLeft + 50 and values at PLeft + 75.
        InsatuY = 194

        If Komoku(1) <> "" Then
            InsatuY = InsatuY + 6
            s = "郵便番号"
            SS = g.MeasureString(s, f, 1000, sf)
            i = PLeft + 50
            j = PTop + InsatuY
            g.DrawString(s, f, Brushes.Black, i, j)
            s = Komoku(1)
            SS = g.MeasureString(s, f, 1000, sf)
            i = PLeft + 75
            j = PTop + InsatuY
            g.DrawString(s, f, Brushes.Black, i, j)
        End If
        If Komoku(2) <> "" Then
            InsatuY = InsatuY + 6
            s = "住　　所"
            SS = g.MeasureString(s, f, 1000, sf)
            i = PLeft + 50
            j = PTop + InsatuY
            g.DrawString(s, f, Brushes.Black, i, j)
            s = Komoku(2)
            SS = g.MeasureString(s, f, 1000, sf)
            i = PLeft + 75
            j = PTop + InsatuY
            g.DrawString(s, f, Brushes.Black, i, j)

            ' The second address line prints only when the first is present. It sits just 4 mm
            ' lower, under the value column, so it reads as a continuation.
            If Komoku(10) <> "" Then
                InsatuY = InsatuY + 4
                s = Komoku(10)
                SS = g.MeasureString(s, f, 1000, sf)
                i = PLeft + 75
                j = PTop + InsatuY
                g.DrawString(s, f, Brushes.Black, i, j)
            End If
        End If


        ' Rows run in this order: postcode, address, office registration, office name,
        ' qualification, name and phone. With all seven present plus both continuation lines, the
        ' last row is at PTop + 194 + 42 + 8 = PTop + 244.
        If Komoku(6) <> "" Then
            InsatuY = InsatuY + 6
            s = "事務所登録"
            SS = g.MeasureString(s, f, 1000, sf)
            i = PLeft + 50
            j = PTop + InsatuY
            g.DrawString(s, f, Brushes.Black, i, j)
            s = Komoku(6)
            SS = g.MeasureString(s, f, 1000, sf)
            i = PLeft + 75
            j = PTop + InsatuY
            g.DrawString(s, f, Brushes.Black, i, j)
        End If
        If Komoku(3) <> "" Then
            InsatuY = InsatuY + 6
            s = "事務所名"
            SS = g.MeasureString(s, f, 1000, sf)
            i = PLeft + 50
            j = PTop + InsatuY
            g.DrawString(s, f, Brushes.Black, i, j)
            s = Komoku(3)
            SS = g.MeasureString(s, f, 1000, sf)
            i = PLeft + 75
            j = PTop + InsatuY
            g.DrawString(s, f, Brushes.Black, i, j)

            ' This is the same 4 mm continuation as the address, used here for the office name.
            If Komoku(11) <> "" Then
                InsatuY = InsatuY + 4
                s = Komoku(11)
                SS = g.MeasureString(s, f, 1000, sf)
                i = PLeft + 75
                j = PTop + InsatuY
                g.DrawString(s, f, Brushes.Black, i, j)
            End If
        End If

        If Komoku(7) <> "" Then
            InsatuY = InsatuY + 6
            s = "資　　格"
            SS = g.MeasureString(s, f, 1000, sf)
            i = PLeft + 50
            j = PTop + InsatuY
            g.DrawString(s, f, Brushes.Black, i, j)
            s = Komoku(7)
            SS = g.MeasureString(s, f, 1000, sf)
            i = PLeft + 75
            j = PTop + InsatuY
            g.DrawString(s, f, Brushes.Black, i, j)
        End If
        If Komoku(4) <> "" Then
            InsatuY = InsatuY + 6
            s = "氏　　名"
            SS = g.MeasureString(s, f, 1000, sf)
            i = PLeft + 50
            j = PTop + InsatuY
            g.DrawString(s, f, Brushes.Black, i, j)
            s = Komoku(4)
            SS = g.MeasureString(s, f, 1000, sf)
            i = PLeft + 75
            j = PTop + InsatuY
            g.DrawString(s, f, Brushes.Black, i, j)
        End If
        If Komoku(5) <> "" Then
            InsatuY = InsatuY + 6
            s = "電話番号"
            SS = g.MeasureString(s, f, 1000, sf)
            i = PLeft + 50
            j = PTop + InsatuY
            g.DrawString(s, f, Brushes.Black, i, j)

            s = Komoku(5)
            SS = g.MeasureString(s, f, 1000, sf)
            i = PLeft + 75
            j = PTop + InsatuY
            g.DrawString(s, f, Brushes.Black, i, j)
        End If
        ' The Font, StringFormat and Pen were created in this method and are released here. The
        ' Graphics belongs to the caller and is not disposed.
        f.Dispose()
        sf.Dispose()
        p.Dispose()
    End Sub

    Private Sub プリンター選択Combo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles プリンター選択Combo.TextChanged

        Dim i As Integer
        Dim PS As System.Drawing.Printing.PaperSource
        Dim s As String

        ' Setting PrinterName makes PaperSources below describe the newly chosen printer. Trim
        ' drops stray spaces around the typed or selected name.
        PrintDocument1.PrinterSettings.PrinterName = Trim(プリンター選択Combo.Text)

        給紙SUBList.Items.Clear()
        給紙選択Combo.Items.Clear()
        給紙選択Combo.Text = ""

        ' Both lists were just cleared, so they hold only this printer's sources. 給紙SUBList keeps
        ' the PaperSource objects and the combo gets display text in the same order, so index i in
        ' both refers to the same source.
        For Each PS In PrintDocument1.PrinterSettings.PaperSources
            給紙SUBList.Items.Add(PS)
        Next PS

        For i = 0 To 給紙SUBList.Items.Count - 1
            ' The display text is cut from ToString: everything after the first space and before
            ' "Kind=", then trimmed. For a string such as "[PaperSource Tray 1 Kind=Upper]", Mid
            ' gives "Tray 1 Kind=Upper]", Left gives "Tray 1 " and Trim gives "Tray 1".
            s = 給紙SUBList.Items(i).ToString
            s = Mid(s, InStr(s, " ") + 1)
            s = Strings.Left(s, InStr(s, "Kind=") - 1)
            s = Trim(s)
            給紙選択Combo.Items.Add(s)
        Next i

    End Sub

    '-----------------------------------
    '階の床面積ラインを削除
    '-----------------------------------
    Private Sub 床面積ライン削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 床面積ライン削除ToolStripMenuItem.Click
        Dim Result As Integer
        Dim i, ii, j As Integer

        ' Button2 makes No the default, so pressing Enter cancels the deletion.
        Result = MessageBox.Show("この階の床面積ラインを、削除します。" & vbCr & vbCr & "よろしいですか？", "確認", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If Result = vbYes Then
            j = 0
            i = 0
            ' The loop scans rows 0 to MensekiCount - 1. A row matches when column 0 equals the
            ' current floor Kaisu and column 7 is 1, with Val reading both columns as numbers.
            Do Until i > MensekiCount - 1
                If Val(MensekiData(i, 0)) = Kaisu And Val(MensekiData(i, 7)) = 1 Then
                    j = j + 1
                    For ii = 0 To 9
                        ' All ten columns (0 to 9) are zeroed. The row stays in the array and
                        ' MensekiCount is not reduced here.
                        MensekiData(i, ii) = 0
                    Next ii
                End If
                i = i + 1
            Loop
            ' j counts the cleared rows. The data is reorganised and the screen redrawn only when
            ' at least one row changed; otherwise the user is told there is nothing to delete.
            If j > 0 Then
                Call ＤＡＴＡ整理()
                Call GamenSaihyoji()
            Else
                Result = MessageBox.Show("この階に、床面積ラインは、ありません。", "情報", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    '-----------------------------------
    '階のバルコニー面積ラインを削除
    '-----------------------------------
    Private Sub バルコニー面積ライン削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バルコニー面積ライン削除ToolStripMenuItem.Click
        Dim Result As Integer
        Dim i, ii, j As Integer

        Result = MessageBox.Show("この階のバルコニー面積ラインを、削除します。" & vbCr & vbCr & "よろしいですか？", "確認", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If Result = vbYes Then
            j = 0
            i = 0
            Do Until i > MensekiCount - 1
                ' This handler works like the floor-area one, except that kind code 2 in column 7
                ' selects the rows.
                If Val(MensekiData(i, 0)) = Kaisu And Val(MensekiData(i, 7)) = 2 Then
                    j = j + 1
                    For ii = 0 To 9
                        MensekiData(i, ii) = 0
                    Next ii
                End If
                i = i + 1
            Loop
            If j > 0 Then
                Call ＤＡＴＡ整理()
                Call GamenSaihyoji()
            Else
                Result = MessageBox.Show("この階に、バルコニー面積ラインは、ありません。", "情報", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub
    '-----------------------------------
    '小屋裏物置面積ラインを削除
    '-----------------------------------
    Private Sub 小屋裏物置面積ライン削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 小屋裏物置面積ライン削除ToolStripMenuItem.Click
        Dim Result As Integer
        Dim i, ii, j As Integer

        Result = MessageBox.Show("この階の小屋裏物置面積ラインを、削除します。" & vbCr & vbCr & "よろしいですか？", "確認", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If Result = vbYes Then
            j = 0
            i = 0
            Do Until i > MensekiCount - 1
                ' Kind code 3 in column 7 selects these rows; every other step matches the
                ' handlers above.
                If Val(MensekiData(i, 0)) = Kaisu And Val(MensekiData(i, 7)) = 3 Then
                    j = j + 1
                    For ii = 0 To 9
                        MensekiData(i, ii) = 0
                    Next ii
                End If
                i = i + 1
            Loop
            If j > 0 Then
                Call ＤＡＴＡ整理()
                Call GamenSaihyoji()
            Else
                Result = MessageBox.Show("この階に、小屋裏物置面積ラインは、ありません。", "情報", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub
    '-----------------------------------
    '階の屋根面積ラインを削除
    '-----------------------------------
    Private Sub 屋根面積ライン削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 屋根面積ライン削除ToolStripMenuItem.Click
        Dim Result As Integer
        Dim i, ii, j As Integer

        Result = MessageBox.Show("この階の屋根面積ラインを、削除します。" & vbCr & vbCr & "よろしいですか？", "確認", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If Result = vbYes Then
            j = 0
            i = 0
            Do Until i > MensekiCount - 1
                ' Kind code 4 in column 7 selects the rows to clear.
                If Val(MensekiData(i, 0)) = Kaisu And Val(MensekiData(i, 7)) = 4 Then
                    j = j + 1
                    For ii = 0 To 9
                        MensekiData(i, ii) = 0
                    Next ii
                End If
                i = i + 1
            Loop
            If j > 0 Then
                Call ＤＡＴＡ整理()
                Call GamenSaihyoji()
            Else
                Result = MessageBox.Show("この階に、屋根面積ラインは、ありません。", "情報", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    '-----------------------------------
    '階の外壁長ラインを削除
    '-----------------------------------
    Private Sub 外壁長ライン削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 外壁長ライン削除ToolStripMenuItem.Click
        Dim Result As Integer
        Dim i, ii, j As Integer

        Result = MessageBox.Show("この階の外壁長ラインを、削除します。" & vbCr & vbCr & "よろしいですか？", "確認", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If Result = vbYes Then
            j = 0
            i = 0
            ' This handler walks KabetyoData up to KabetyoCount instead and matches column 7 = 1.
            ' Zeroing, counting and refreshing mirror the area handlers.
            Do Until i > KabetyoCount - 1
                If Val(KabetyoData(i, 0)) = Kaisu And Val(KabetyoData(i, 7)) = 1 Then
                    j = j + 1
                    For ii = 0 To 9
                        KabetyoData(i, ii) = 0
                    Next ii
                End If
                i = i + 1
            Loop
            If j > 0 Then
                Call ＤＡＴＡ整理()
                Call GamenSaihyoji()
            Else
                Result = MessageBox.Show("この階に、外壁長ラインは、ありません。", "情報", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub
    '-----------------------------------
    '階の内壁長ラインを削除
    '-----------------------------------
    Private Sub 内壁長ライン削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 内壁長ライン削除ToolStripMenuItem.Click
        Dim Result As Integer
        Dim i, ii, j As Integer

        Result = MessageBox.Show("この階の内壁長ラインを、削除します。" & vbCr & vbCr & "よろしいですか？", "確認", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If Result = vbYes Then
            j = 0
            i = 0
            Do Until i > KabetyoCount - 1
                ' Kind code 2 in KabetyoData column 7 selects these rows, so the lines matched by
                ' the handler above are left untouched.
                If Val(KabetyoData(i, 0)) = Kaisu And Val(KabetyoData(i, 7)) = 2 Then
                    j = j + 1
                    For ii = 0 To 9
                        KabetyoData(i, ii) = 0
                    Next ii
                End If
                i = i + 1
            Loop
            If j > 0 Then
                Call ＤＡＴＡ整理()
                Call GamenSaihyoji()
            Else
                Result = MessageBox.Show("この階に、内壁長ラインは、ありません。", "情報", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub
End Class
