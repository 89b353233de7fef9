' Draws a check table for one floor onto a fresh bitmap in PictureBox1, with KaiHyoji choosing
' floor 1 (0) or floor 2 (1). A legend is drawn first, then coloured marks for each of up to 50 by
' 50 cells, then a grid of axis labels, Hyo3Kekka codes and SetugoKekka values laid over those
' marks, and then an 11-column table from KanaITIRAN. PointY is the vertical cursor that every
' section advances, so the marks and the grid line up only because both use 40-pixel columns and
' 34-pixel rows from the same start. The method also truncates SetugoKekka1 and SetugoKekka2 in
' place to two decimals, so the caller's shared arrays change. For some axis-name modes it writes
' JikumeiHoko and JikumeiSuji, calls JikumeiHenko and reads the label back from JikuNameHen.
Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

#Region "通り長さ・補正   表　一覧のチェック"
    Private Sub HyoIchiran()

        ' Any runtime error moves on to the next statement, so a bad cell or a failed lookup does
        ' not stop the drawing and leaves that item blank or partly drawn.
        On Error Resume Next

        Dim NarabitaiNo As String = ""
        Dim FontSize As String = ""
        Dim Tatamiritu As String = ""

        Dim Pen1 As New Pen(ColorTranslator.FromOle(RGB(55, 208, 255)))
        Dim Brush1 As New SolidBrush(ColorTranslator.FromOle(RGB(255, 208, 255)))
        Dim Font1 As New Font("ＭＳ ゴシック", 9, FontStyle.Regular)
        Dim SF As New StringFormat

        ' A bitmap must be at least 10 by 10 pixels; a minimised or collapsed box returns here and
        ' keeps its old image.
        If PictureBox1.Width < 10 Then Exit Sub
        If PictureBox1.Height < 10 Then Exit Sub

        Dim bmp As New System.Drawing.Bitmap(PictureBox1.Width, PictureBox1.Height)
        ' The old image is disposed only after the new bitmap is assigned, so the PictureBox never
        ' points at a disposed image.
        Dim oldImage As Image = PictureBox1.Image
        PictureBox1.Image = bmp
        If oldImage IsNot Nothing Then oldImage.Dispose()
        Dim g As Graphics = Graphics.FromImage(PictureBox1.Image)
        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit
        ' PointY is declared Object, so the additions below are late-bound, and it is also passed
        ' straight to DrawLine as a coordinate.
        Dim PointY As Object = 7

        ' The first legend line depends on the floor; on floor 1, Kaidate 0 gives the shorter text
        ' and any other value adds the '*' and red hold-down notes.
        If KaiHyoji = 0 Then
            If Kaidate = 0 Then
                NarabitaiNo = "１階柱　　　上段：表三の符号　　下段：柱Ｎ値　　　×：ホールダウン金物"
            Else
                NarabitaiNo = "１階柱　　　上段：表三の符号　　下段：柱Ｎ値　　　 *：２階からの補正　　　×：ホールダウン金物（赤：１階柱無２階ＨＤ有）"
            End If

            Dim size As SizeF = g.MeasureString(NarabitaiNo, Font1, 10000, SF)
            Dim x1 As Single = 17
            Dim y1 As Single = PointY
            g.DrawString(NarabitaiNo, Font1, Brushes.Black, x1, y1)

            Dim Hirakikau As Integer = 0
            Dim Hirakikao As Integer = 0
            ' Only column 0 of CadData rows 1 to LineCount is scanned: code 9 sets Hirakikau and
            ' code 8 sets Hirakikao, and together they choose which legend items the second line
            ' names.
            For i = 1 To LineCount
                If CadData(i, 0) = 9 Then
                    Hirakikau = 1
                ElseIf CadData(i, 0) = 8 Then
                    Hirakikao = 1
                End If
            Next
            ' The '@' note is added only when KanaNyurokuChk1 (floor 1) or KanaNyurokuChk2 (floor
            ' 2) is True.
            If Hirakikau = 1 And Hirakikao = 1 Then
                If Kaidate = 0 Then
                    If KanaNyurokuChk1 = True Then
                        NarabitaiNo = "　　　　　　出隅柱：２重枠　　 @：入力による補正値"
                    Else
                        NarabitaiNo = "　　　　　　出隅柱：２重枠"
                    End If
                ElseIf Kaidate = 1 Then
                    If KanaNyurokuChk1 = True Then
                        NarabitaiNo = "　　　　　　通し柱：ピンク色　　出隅柱：２重枠　　 @：入力による補正値"
                    Else
                        NarabitaiNo = "　　　　　　通し柱：ピンク色　　出隅柱：２重枠"
                    End If
                End If
            ElseIf Hirakikau = 1 And Hirakikao = 0 Then
                If KanaNyurokuChk1 = True Then
                    NarabitaiNo = "　　　　　　出隅柱：２重枠　　 @：入力による補正値"
                Else
                    NarabitaiNo = "　　　　　　出隅柱：２重枠"
                End If
            ElseIf Hirakikau = 0 And Hirakikao = 1 Then
                If KanaNyurokuChk1 = True Then
                    NarabitaiNo = "　　　　　　通し柱：ピンク色　　 @：入力による補正値"
                Else
                    NarabitaiNo = "　　　　　　通し柱：ピンク色"
                End If
            Else
                ' With neither code present, the second legend line and its 14-pixel step are
                ' skipped, so the table starts 14 pixels higher.
                GoTo Altura1
            End If
            PointY = PointY + 14
            size = g.MeasureString(NarabitaiNo, Font1, 10000, SF)
            x1 = 17
            y1 = PointY
            g.DrawString(NarabitaiNo, Font1, Brushes.Black, x1, y1)
        ElseIf KaiHyoji = 1 Then
            NarabitaiNo = "２階柱　　　上段：表三の符号　　下段：柱Ｎ値　　　×：ホールダウン金物"
            Dim size As SizeF = g.MeasureString(NarabitaiNo, Font1, 10000, SF)
            Dim x1 As Single = 17
            Dim y1 As Single = PointY
            g.DrawString(NarabitaiNo, Font1, Brushes.Black, x1, y1)

            Dim Hirakikau As Integer = 0
            Dim Hirakikao As Integer = 0
            For i = 1 To LineCount
                If CadData(i, 0) = 9 Then
                    Hirakikau = 1
                ElseIf CadData(i, 0) = 8 Then
                    Hirakikao = 1
                End If
            Next
            If Hirakikau = 1 And Hirakikao = 1 Then
                If KanaNyurokuChk2 = True Then
                    NarabitaiNo = "　　　　　　通し柱：ピンク色　　出隅柱：２重枠　　 @：入力による補正値"
                Else
                    NarabitaiNo = "　　　　　　通し柱：ピンク色　　出隅柱：２重枠"
                End If
            ElseIf Hirakikau = 1 And Hirakikao = 0 Then
                If KanaNyurokuChk2 = True Then
                    NarabitaiNo = "　　　　　　出隅柱：２重枠　　 @：入力による補正値"
                Else
                    NarabitaiNo = "　　　　　　出隅柱：２重枠"
                End If
            ElseIf Hirakikau = 0 And Hirakikao = 1 Then
                If KanaNyurokuChk2 = True Then
                    NarabitaiNo = "　　　　　　通し柱：ピンク色　　 @：入力による補正値"
                Else
                    NarabitaiNo = "　　　　　　通し柱：ピンク色"
                End If
            Else
                GoTo Altura1
            End If

            PointY = PointY + 14
            size = g.MeasureString(NarabitaiNo, Font1, 10000, SF)
            x1 = 17
            y1 = PointY
            g.DrawString(NarabitaiNo, Font1, Brushes.Black, x1, y1)
        End If
Altura1:
        ' From here PointY is the top of the check table; the header row is 20 pixels high and
        ' each data row is 34 pixels, so cell (suji, dan) covers x from 10 + suji*40 and y from
        ' PointY + 20 + (dan - 1)*34.
        PointY = PointY + 17

        ' Fills with pink every cell marked in ToshiHasira, only when Kaidate is 1; the fills go
        ' first so the lines and text drawn later stay visible over them.
        If Kaidate = 1 Then
            For suji = 1 To 50
                For dan = 1 To 50

                    Tatamiritu = ""

                    ' Val returns 0 for non-numeric text, so only a text value can reach the "有"
                    ' test; a numeric entry leaves Tatamiritu empty.
                    If Val(ToshiHasira(suji, dan)) = 0 Then
                        Tatamiritu = ToshiHasira(suji, dan)
                    End If

                    If Tatamiritu = "有" Then
                        Dim Rect1 As New Rectangle
                        ' For suji 1, dan 1 this fills x 50 to 90 and y PointY+20 to PointY+54,
                        ' which is exactly the first data cell of the grid drawn later.
                        Rect1.X = 50 + ((suji - 1) * 40)
                        Rect1.Y = PointY + 20 + (dan - 1) * 34
                        Rect1.Width = 40
                        Rect1.Height = 34
                        g.FillRectangle(Brush1, Rect1)
                    End If

                Next dan
            Next suji
        End If

        ' Draws a blue inner frame in each cell marked in SumiHashira1 (floor 1) or SumiHashira2
        ' (floor 2); with the grid lines drawn later it reads as a double frame.
        If KaiHyoji = 0 Then

            For suji = 1 To 50
                For dan = 1 To 50

                    Tatamiritu = ""

                    If Val(SumiHashira1(suji, dan)) = 0 Then
                        Tatamiritu = SumiHashira1(suji, dan)
                    End If

                    If Tatamiritu = "有" Then
                        ' The pen is recreated for every marked cell and the previous pen
                        ' disposed, so only one pen is live at a time.
                        Pen1.Dispose()
                        Pen1 = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                        ' The inner frame sits 4 pixels inside the left edge, 3 inside the right
                        ' and 2 inside the top and bottom; for suji 1, dan 1 it spans x 54 to 87
                        ' and y PointY+22 to PointY+52.
                        g.DrawLine(Pen1, 54 + ((suji - 1) * 40), PointY + 22 + (dan - 1) * 34, 47 + (suji * 40), PointY + 22 + (dan - 1) * 34)
                        g.DrawLine(Pen1, 54 + ((suji - 1) * 40), PointY + 18 + (dan * 34), 47 + (suji * 40), PointY + 18 + (dan * 34))
                        g.DrawLine(Pen1, 54 + ((suji - 1) * 40), PointY + 22 + (dan - 1) * 34, 54 + ((suji - 1) * 40), PointY + 18 + (dan * 34))
                        g.DrawLine(Pen1, 47 + (suji * 40), PointY + 22 + (dan - 1) * 34, 47 + (suji * 40), PointY + 18 + (dan * 34))
                    End If

                Next dan
            Next suji

        ElseIf KaiHyoji = 1 Then

            For suji = 1 To 50
                For dan = 1 To 50

                    Tatamiritu = ""

                    If Val(SumiHashira2(suji, dan)) = 0 Then
                        Tatamiritu = SumiHashira2(suji, dan)
                    End If

                    If Tatamiritu = "有" Then
                        Pen1.Dispose()
                        Pen1 = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                        g.DrawLine(Pen1, 54 + ((suji - 1) * 40), PointY + 22 + (dan - 1) * 34, 47 + (suji * 40), PointY + 22 + (dan - 1) * 34)
                        g.DrawLine(Pen1, 54 + ((suji - 1) * 40), PointY + 18 + (dan * 34), 47 + (suji * 40), PointY + 18 + (dan * 34))
                        g.DrawLine(Pen1, 54 + ((suji - 1) * 40), PointY + 22 + (dan - 1) * 34, 54 + ((suji - 1) * 40), PointY + 18 + (dan * 34))
                        g.DrawLine(Pen1, 47 + (suji * 40), PointY + 22 + (dan - 1) * 34, 47 + (suji * 40), PointY + 18 + (dan * 34))
                    End If

                Next dan
            Next suji
        End If

        Dim YesNo1 As Integer = 0

        '表３による対比表

        If KaiHyoji = 0 Then
            For suji = 1 To 50
                For dan = 1 To 50

                    ' Truncates toward zero to two decimals and stores the result back, e.g. 2.379
                    ' becomes 237.9, then 237, then 2.37, and -1.239 becomes -1.23; the value row
                    ' later formats these truncated numbers.
                    SetugoKekka1(suji + 1, dan + 1) = Fix(Val(SetugoKekka1(suji + 1, dan + 1)) * 100) / 100
                    SetugoKekka2(suji + 1, dan + 1) = Fix(Val(SetugoKekka2(suji + 1, dan + 1)) * 100) / 100

                Next
            Next
            For suji = 1 To 50
                For dan = 1 To 50

                    ' The branches test ranges from the highest down: above 5.6 (HDhyojiChk 5),
                    ' (4.7, 5.6] (4), (3.7, 4.7] (3), (2.8, 3.7] (2), (1.8, 2.8] (1) and (1.6,
                    ' 1.8] (0); a matching branch has an empty body and falls through to draw a
                    ' cross, and no match skips the cell. For example, a SetugoKekka1 value of 3.0
                    ' draws a cross only if HDhyojiChk(2) is 1. Ranges 0 to 4 also test
                    ' NchiNyuroku1 and NchiNyuroku2, but the top range does not.
                    If HDhyojiChk(5) = 1 And (Val(SetugoKekka1(suji + 1, dan + 1)) > 5.6 Or Val(SetugoKekka2(suji + 1, dan + 1)) > 5.6) Then
                    ElseIf HDhyojiChk(4) = 1 And ((Val(SetugoKekka1(suji + 1, dan + 1)) > 4.7 And Val(SetugoKekka1(suji + 1, dan + 1)) <= 5.6) Or (Val(SetugoKekka2(suji + 1, dan + 1)) > 4.7 And Val(SetugoKekka2(suji + 1, dan + 1)) <= 5.6) Or (Val(NchiNyuroku1(suji, dan)) > 4.7 And Val(NchiNyuroku1(suji, dan)) <= 5.6) Or (Val(NchiNyuroku2(suji, dan)) > 4.7 And Val(NchiNyuroku2(suji, dan)) <= 5.6)) Then
                    ElseIf HDhyojiChk(3) = 1 And ((Val(SetugoKekka1(suji + 1, dan + 1)) > 3.7 And Val(SetugoKekka1(suji + 1, dan + 1)) <= 4.7) Or (Val(SetugoKekka2(suji + 1, dan + 1)) > 3.7 And Val(SetugoKekka2(suji + 1, dan + 1)) <= 4.7) Or (Val(NchiNyuroku1(suji, dan)) > 3.7 And Val(NchiNyuroku1(suji, dan)) <= 4.7) Or (Val(NchiNyuroku2(suji, dan)) > 3.7 And Val(NchiNyuroku2(suji, dan)) <= 4.7)) Then
                    ElseIf HDhyojiChk(2) = 1 And ((Val(SetugoKekka1(suji + 1, dan + 1)) > 2.8 And Val(SetugoKekka1(suji + 1, dan + 1)) <= 3.7) Or (Val(SetugoKekka2(suji + 1, dan + 1)) > 2.8 And Val(SetugoKekka2(suji + 1, dan + 1)) <= 3.7) Or (Val(NchiNyuroku1(suji, dan)) > 2.8 And Val(NchiNyuroku1(suji, dan)) <= 3.7) Or (Val(NchiNyuroku2(suji, dan)) > 2.8 And Val(NchiNyuroku2(suji, dan)) <= 3.7)) Then
                    ElseIf HDhyojiChk(1) = 1 And ((Val(SetugoKekka1(suji + 1, dan + 1)) > 1.8 And Val(SetugoKekka1(suji + 1, dan + 1)) <= 2.8) Or (Val(SetugoKekka2(suji + 1, dan + 1)) > 1.8 And Val(SetugoKekka2(suji + 1, dan + 1)) <= 2.8) Or (Val(NchiNyuroku1(suji, dan)) > 1.8 And Val(NchiNyuroku1(suji, dan)) <= 2.8) Or (Val(NchiNyuroku2(suji, dan)) > 1.8 And Val(NchiNyuroku2(suji, dan)) <= 2.8)) Then
                    ElseIf HDhyojiChk(0) = 1 And ((Val(SetugoKekka1(suji + 1, dan + 1)) > 1.6 And Val(SetugoKekka1(suji + 1, dan + 1)) <= 1.8) Or (Val(SetugoKekka2(suji + 1, dan + 1)) > 1.6 And Val(SetugoKekka2(suji + 1, dan + 1)) <= 1.8) Or (Val(NchiNyuroku1(suji, dan)) > 1.6 And Val(NchiNyuroku1(suji, dan)) <= 1.8) Or (Val(NchiNyuroku2(suji, dan)) > 1.6 And Val(NchiNyuroku2(suji, dan)) <= 1.8)) Then
                    Else
                        GoTo nextsuji1
                    End If
                    Pen1.Dispose()
                    ' On floor 1 the cross is red when the cell has no Hyo3Kekka1 code and black
                    ' otherwise.
                    If Hyo3Kekka1(suji + 1, dan + 1) = "" Then
                        Pen1 = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                    Else
                        Pen1 = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
                    End If
                    ' These two diagonals join opposite corners of the full 40 by 34 cell, forming
                    ' the × that the legend describes.
                    g.DrawLine(Pen1, 50 + ((suji - 1) * 40), PointY + 20 + (dan - 1) * 34, 50 + (suji * 40), PointY + 20 + dan * 34)
                    g.DrawLine(Pen1, 50 + ((suji - 1) * 40), PointY + 20 + dan * 34, 50 + (suji * 40), PointY + 20 + (dan - 1) * 34)
nextsuji1:
                Next dan
            Next suji
        ElseIf KaiHyoji = 1 Then
            For suji = 1 To 50
                For dan = 1 To 50

                    ' Floor 2 truncates and tests only SetugoKekka2 and NchiNyuroku2, and every
                    ' cross is black.
                    SetugoKekka2(suji + 1, dan + 1) = Fix(Val(SetugoKekka2(suji + 1, dan + 1)) * 100) / 100

                Next
            Next
            For suji = 1 To 50
                For dan = 1 To 50

                    If HDhyojiChk(5) = 1 And (Val(SetugoKekka2(suji + 1, dan + 1)) > 5.6) Then
                    ElseIf HDhyojiChk(4) = 1 And ((Val(SetugoKekka2(suji + 1, dan + 1)) > 4.7 And Val(SetugoKekka2(suji + 1, dan + 1)) <= 5.6) Or (Val(NchiNyuroku2(suji, dan)) > 4.7 And Val(NchiNyuroku2(suji, dan)) <= 5.6)) Then
                    ElseIf HDhyojiChk(3) = 1 And ((Val(SetugoKekka2(suji + 1, dan + 1)) > 3.7 And Val(SetugoKekka2(suji + 1, dan + 1)) <= 4.7) Or (Val(NchiNyuroku2(suji, dan)) > 3.7 And Val(NchiNyuroku2(suji, dan)) <= 4.7)) Then
                    ElseIf HDhyojiChk(2) = 1 And ((Val(SetugoKekka2(suji + 1, dan + 1)) > 2.8 And Val(SetugoKekka2(suji + 1, dan + 1)) <= 3.7) Or (Val(NchiNyuroku2(suji, dan)) > 2.8 And Val(NchiNyuroku2(suji, dan)) <= 3.7)) Then
                    ElseIf HDhyojiChk(1) = 1 And ((Val(SetugoKekka2(suji + 1, dan + 1)) > 1.8 And Val(SetugoKekka2(suji + 1, dan + 1)) <= 2.8) Or (Val(NchiNyuroku2(suji, dan)) > 1.8 And Val(NchiNyuroku2(suji, dan)) <= 2.8)) Then
                    ElseIf HDhyojiChk(0) = 1 And ((Val(SetugoKekka2(suji + 1, dan + 1)) > 1.6 And Val(SetugoKekka2(suji + 1, dan + 1)) <= 1.8) Or (Val(NchiNyuroku2(suji, dan)) > 1.6 And Val(NchiNyuroku2(suji, dan)) <= 1.8)) Then
                    Else
                        GoTo nextsuji2
                    End If
                    Pen1.Dispose()
                    Pen1 = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
                    g.DrawLine(Pen1, 50 + ((suji - 1) * 40), PointY + 20 + (dan - 1) * 34, 50 + (suji * 40), PointY + 20 + dan * 34)
                    g.DrawLine(Pen1, 50 + ((suji - 1) * 40), PointY + 20 + dan * 34, 50 + (suji * 40), PointY + 20 + (dan - 1) * 34)
nextsuji2:
                Next dan
            Next suji
        End If

        ' The rest of the drawing uses a different regular 9-point font; each switch disposes the
        ' previous font before creating the next.
        Font1.Dispose()
        Font1 = New Font("ＭＳ Ｐゴシック", 9, FontStyle.Regular)

        Dim size1 As SizeF
        Dim x As Single
        Dim y As Single

        ' RenzokuChk keeps the top y of the table so that the vertical lines can be drawn down to
        ' the final PointY at the end.
        Dim RenzokuChk As Object = PointY
        ' The table is HyoList1Count + 1 columns of 40 pixels starting at x 10; with 5 columns of
        ' data the right edge is 10 + 6*40 = 250.
        g.DrawLine(Pens.Black, 10, PointY, 10 + ((HyoList1Count + 1) * 40), PointY)
        PointY = PointY + 10

        'X方向補正表
        If HyoList1Count <> 0 Then
            For suji = 1 To HyoList1Count

                ' There are three ways to label an X axis. With the custom-name menu item checked,
                ' the number after the label's first character is matched against SinData rows
                ' whose column 0 is 1 and column 9 is equal, and the last matching row's column 18
                ' is used. With the default item checked, the raw label is used. Otherwise
                ' XJikumei decides.
                If CyveVan.maincad.任意軸名ToolStripMenuItem.Checked = True Then
                    If Val(Mid((SetugoKekka1(suji + 1, 1)), 2)) > 0 Then
                        Tatamiritu = ""
                        For XCnt = 1 To SinCount
                            If SinData(XCnt, 0) = 1 And SinData(XCnt, 9) = Val(Mid((SetugoKekka1(suji + 1, 1)), 2)) Then
                                Tatamiritu = SinData(XCnt, 18)
                            End If
                        Next XCnt
                    Else
                        Tatamiritu = ""
                    End If
                ElseIf CyveVan.maincad.デフォルトToolStripMenuItem.Checked = True Then
                    Tatamiritu = SetugoKekka1(suji + 1, 1)
                Else
                    ' XJikumei 0 shows the raw label, 3 drops its first character, and any other
                    ' value converts the number after the first character through JikumeiHenko.
                    If XJikumei = 0 Then
                        Tatamiritu = SetugoKekka1(suji + 1, 1)
                    ElseIf XJikumei = 3 Then
                        If SetugoKekka1(suji + 1, 1) = "" Then
                            Tatamiritu = ""
                        Else
                            Tatamiritu = Mid((SetugoKekka1(suji + 1, 1)), 2)
                        End If
                    ElseIf SetugoKekka1(suji + 1, 1) = "" Then
                        Tatamiritu = ""
                    Else
                        JikumeiHoko = 1
                        JikumeiSuji = Val(Mid((SetugoKekka1(suji + 1, 1)), 2))
                        JikumeiHenko()
                        Tatamiritu = JikuNameHen
                    End If
                End If

                size1 = g.MeasureString(Tatamiritu, Font1, 1000, SF)
                ' Centres the text in column suji + 1; with suji 1 and a 20-pixel-wide label, x =
                ' 90 - Int(60/2) = 60, so the text spans 60 to 80 in the cell from 50 to 90.
                x = (10 + ((suji + 1) * 40)) - Int((size1.Width + 40) / 2)
                y = PointY - Int(size1.Height / 2)
                g.DrawString(Tatamiritu, Font1, Brushes.Black, x, y)
            Next suji
        End If
        'Y方向補正表
        For dan = 1 To HyoList2Count

            ' Each data row advances PointY by 10 to its top line, 10 more to the code line and 14
            ' more to the value line, 34 pixels in all, which matches the row height of the marks
            ' drawn above.
            PointY = PointY + 10
            g.DrawLine(Pens.Black, 10, PointY, 10 + ((HyoList1Count + 1) * 40), PointY)

            PointY = PointY + 10
            ' Y-axis labels follow the same rules as X, with SinData column 0 equal to 2, YJikumei
            ' and JikumeiHoko 2, and are centred near x 32 in the first column.
            If CyveVan.maincad.任意軸名ToolStripMenuItem.Checked = True Then
                If Val(Mid((SetugoKekka1(1, dan + 1)), 2)) > 0 Then
                    Tatamiritu = ""
                    For YCnt = 1 To SinCount
                        If SinData(YCnt, 0) = 2 And SinData(YCnt, 9) = Val(Mid((SetugoKekka1(1, dan + 1)), 2)) Then
                            Tatamiritu = SinData(YCnt, 18)
                        End If
                    Next YCnt
                Else
                    Tatamiritu = ""
                End If
            ElseIf CyveVan.maincad.デフォルトToolStripMenuItem.Checked = True Then
                Tatamiritu = SetugoKekka1(1, dan + 1)
            Else
                If YJikumei = 0 Then
                    Tatamiritu = SetugoKekka1(1, dan + 1)
                ElseIf YJikumei = 3 Then
                    If SetugoKekka1(1, dan + 1) = "" Then
                        Tatamiritu = ""
                    Else
                        Tatamiritu = Mid((SetugoKekka1(1, dan + 1)), 2)
                    End If
                ElseIf SetugoKekka1(1, dan + 1) = "" Then
                    Tatamiritu = ""
                Else
                    JikumeiHoko = 2
                    JikumeiSuji = Val(Mid((SetugoKekka1(1, dan + 1)), 2))
                    JikumeiHenko()
                    Tatamiritu = JikuNameHen
                End If
            End If

            size1 = g.MeasureString(Tatamiritu, Font1, 1000, SF)
            x = 52 - Int((size1.Width + 40) / 2)
            y = (PointY + 5) - Int(size1.Height / 2)
            g.DrawString(Tatamiritu, Font1, Brushes.Black, x, y)

            'X方向表

            If HyoList1Count <> 0 Then
                For suji = 1 To HyoList1Count

                    ' The upper line of each cell shows the code from Hyo3Kekka1 or Hyo3Kekka2 for
                    ' the chosen floor.
                    If KaiHyoji = 0 Then
                        Tatamiritu = Hyo3Kekka1(suji + 1, dan + 1)
                    ElseIf KaiHyoji = 1 Then
                        Tatamiritu = Hyo3Kekka2(suji + 1, dan + 1)
                    End If

                    ' A "-" code is shown as "???".
                    If Tatamiritu = "-" Then Tatamiritu = "???"

                    ' A code starting with "@" is drawn in bold blue, and any other code in
                    ' regular black.
                    If Mid((Tatamiritu), 1, 1) = "@" Then
                        Font1.Dispose()
                        Font1 = New Font("ＭＳ Ｐゴシック", 9, FontStyle.Bold)
                        size1 = g.MeasureString(Tatamiritu, Font1, 1000, SF)
                        x = (10 + ((suji + 1) * 40)) - Int((size1.Width + 40) / 2)
                        y = PointY - Int(size1.Height / 2)
                        g.DrawString(Tatamiritu, Font1, Brushes.Blue, x, y)
                    Else
                        Font1.Dispose()
                        Font1 = New Font("ＭＳ Ｐゴシック", 9, FontStyle.Regular)
                        size1 = g.MeasureString(Tatamiritu, Font1, 1000, SF)
                        x = (10 + ((suji + 1) * 40)) - Int((size1.Width + 40) / 2)
                        y = PointY - Int(size1.Height / 2)
                        g.DrawString(Tatamiritu, Font1, Brushes.Black, x, y)
                    End If
                Next suji
            End If

            ' The font is reset to regular because the last code cell may have left it bold.
            Font1.Dispose()
            Font1 = New Font("ＭＳ Ｐゴシック", 9, FontStyle.Regular)
            PointY = PointY + 14

            If HyoList1Count <> 0 Then
                For suji = 1 To HyoList1Count

                    If KaiHyoji = 0 Then
                        ' The value line stays blank when the cell has no code or its code starts
                        ' with "*"; otherwise the truncated value is shown with two decimals, e.g.
                        ' 2.37 as "2.37" and 2 as "2.00".
                        If Hyo3Kekka1(suji + 1, dan + 1) = "" Then
                            Tatamiritu = ""
                        ElseIf Mid((Hyo3Kekka1(suji + 1, dan + 1)), 1, 1) = "*" Then
                            Tatamiritu = ""
                        Else
                            Tatamiritu = Format(SetugoKekka1(suji + 1, dan + 1), "0.00")
                        End If
                    ElseIf KaiHyoji = 1 Then
                        If Hyo3Kekka2(suji + 1, dan + 1) = "" Then
                            Tatamiritu = ""
                        ElseIf Mid((Hyo3Kekka2(suji + 1, dan + 1)), 1, 1) = "*" Then
                            Tatamiritu = ""
                        Else
                            Tatamiritu = Format(SetugoKekka2(suji + 1, dan + 1), "0.00")
                        End If
                    End If

                    size1 = g.MeasureString(Tatamiritu, Font1, 1000, SF)
                    ' Values are right-aligned so they end 6 pixels before the cell's right
                    ' border; for suji 1 the text ends at x 84 and the border is at 90.
                    x = (4 + ((suji + 1) * 40)) - Int((size1.Width))
                    y = PointY - Int(size1.Height / 2)
                    g.DrawString(Tatamiritu, Font1, Brushes.Black, x, y)
                Next suji
            End If

        Next dan

        ' Closes the table with a bottom line, then draws the vertical lines from the top saved in
        ' RenzokuChk; with no data rows the table is only the 20-pixel header.
        PointY = PointY + 10
        g.DrawLine(Pens.Black, 10, PointY, 10 + ((HyoList1Count + 1) * 40), PointY)

        g.DrawLine(Pens.Black, 10, RenzokuChk, 10, PointY)
        g.DrawLine(Pens.Black, 10 + ((HyoList1Count + 1) * 40), RenzokuChk, 10 + ((HyoList1Count + 1) * 40), PointY)

        ' Inner vertical lines fall at 10 + suji*40, the left edges of the data columns, which
        ' match the columns of the marks.
        For suji = 1 To HyoList1Count
            g.DrawLine(Pens.Black, 10 + (suji * 40), RenzokuChk, 10 + (suji * 40), PointY)
        Next suji

        PointY = PointY + 17

        ' The second table has a fixed 11 columns of 40 pixels, from x 10 to 450, and two rows.
        RenzokuChk = PointY
        g.DrawLine(Pens.Black, 10, PointY, 450, PointY)
        PointY = PointY + 10

        ' KanaITIRAN row 0 fills the header, with "-" shown as "???" in this row only.
        For dan = 0 To 10

            Tatamiritu = KanaITIRAN(0, dan)
            If Tatamiritu = "-" Then Tatamiritu = "???"

            size1 = g.MeasureString(Tatamiritu, Font1, 1000, SF)
            x = (10 + ((dan + 1) * 40)) - Int((size1.Width + 40) / 2)
            y = PointY - Int(size1.Height / 2)
            g.DrawString(Tatamiritu, Font1, Brushes.Black, x, y)
        Next dan

        PointY = PointY + 10
        g.DrawLine(Pens.Black, 10, PointY, 450, PointY)
        PointY = PointY + 10

        ' The second row comes from KanaITIRAN row 1 on floor 1 or row 2 on floor 2; for any other
        ' KaiHyoji it stays empty.
        If KaiHyoji = 0 Then
            For dan = 0 To 10

                Tatamiritu = KanaITIRAN(1, dan)
                size1 = g.MeasureString(Tatamiritu, Font1, 1000, SF)
                x = (10 + ((dan + 1) * 40)) - Int((size1.Width + 40) / 2)
                y = PointY - Int(size1.Height / 2)
                g.DrawString(Tatamiritu, Font1, Brushes.Black, x, y)
            Next dan
        ElseIf KaiHyoji = 1 Then
            For dan = 0 To 10

                Tatamiritu = KanaITIRAN(2, dan)
                size1 = g.MeasureString(Tatamiritu, Font1, 1000, SF)
                x = (10 + ((dan + 1) * 40)) - Int((size1.Width + 40) / 2)
                y = PointY - Int(size1.Height / 2)
                g.DrawString(Tatamiritu, Font1, Brushes.Black, x, y)
            Next dan
        End If

        PointY = PointY + 10
        g.DrawLine(Pens.Black, 10, PointY, 450, PointY)

        g.DrawLine(Pens.Black, 10, RenzokuChk, 10, PointY)
        g.DrawLine(Pens.Black, 450, RenzokuChk, 450, PointY)

        ' Vertical lines at 50, 90 and so on up to 410 split the table into its 11 cells.
        For suji = 1 To 10
            g.DrawLine(Pens.Black, 10 + (suji * 40), RenzokuChk, 10 + (suji * 40), PointY)
        Next suji

        ' The Graphics object is disposed, but the bitmap stays in PictureBox1 until the next
        ' redraw replaces and disposes it.
        Pen1.Dispose()
        Font1.Dispose()
        g.Dispose()

    End Sub
#End Region

End Class
