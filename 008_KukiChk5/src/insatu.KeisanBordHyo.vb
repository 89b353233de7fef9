' Draws one page of the air-environment formaldehyde sheet onto a Graphics surface in millimetres.
' The page has a header with the date, an item name and a running page number, an optional trial
' watermark, a table of the interior-material classes ticked on KukiMain, and two fixed boxes of
' explanatory notes. Layout runs on a shared vertical cursor, InjiTop, which each row moves down
' in fixed steps. InjiWW1 and InjiWW2 remember where a box starts, so its side lines can be drawn
' once its bottom is known. Margins come from PrOffsetX/PrOffsetY, grades from the Gohan array,
' and the page number from PrintMaisu, which every call increments.
Imports System.Drawing.Printing
Imports System.Drawing
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes only the Graphics. Every other input is a class field or a KukiMain control read at
    ''' draw time, so all of them must be set before the call. The method changes g.PageUnit, so
    ''' anything drawn later on the same Graphics is also in millimetres.
    ''' </summary>
    Private Sub KeisanBordHyo(ByVal g As Graphics)
        ' Black pen for every table rule. Its width is set after PageUnit becomes Millimeter, so
        ' 0.1 means a 0.1 mm line.
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim InjiFont1 As Font
        Dim InjiForSize As Single
        Dim Ftem As Single
        Dim Gtem As Single
        InjiForSize = 20
        InjiFont1 = New Font(InsatuFont, InjiForSize, FontStyle.Regular)
        Dim strFormat As System.Drawing.StringFormat = New StringFormat
        ' Every coordinate and length below is in millimetres because of this line. Font sizes
        ' stay in points, so the 180 mm table width does not depend on the text size.
        g.PageUnit = GraphicsUnit.Millimeter
        myPen.Width = 0.1
        ' Resets the cursor and box markers so values left by a previous page cannot carry into
        ' this one.
        InjiTop = 0
        InjiWW1 = 0
        InjiWW2 = 0
        InjiWW3 = 0
        ' Left margin is 20 mm minus the X offset, never below 15. Offset 3 gives 17, offset 5
        ' gives 15, and any offset above 5 also gives 15. A negative offset would push the margin
        ' above 20.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' Top margin follows the same rule: 15 minus the Y offset, falling to 10 for any offset
        ' above 5, so offset 2 gives 13. The header lines sit 10 and 7 mm above PTop, so with PTop
        ' at 10 the date is drawn at y = 0.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        W = DATEprint
        ' Each size change disposes the old Font before creating the next one, because every Font
        ' holds a GDI handle.
        InjiFont1.Dispose()
        InjiForSize = 8
        InjiFont1 = New Font(InsatuFont, InjiForSize, FontStyle.Regular)
        ' The date goes on the top line and the Komoku entry 3 mm below it, both in 8 pt and
        ' left-aligned at PLeft.
        Ftem = PLeft
        Gtem = PTop - 10
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '項目表示
        W = Komoku(0)
        ' Komoku(0) is the only Komoku element this method reads.
        Ftem = PLeft
        Gtem = PTop - 7
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '頁表示
        InjiFont1.Dispose()
        InjiForSize = 10.5
        InjiFont1 = New Font(InsatuFont, InjiForSize, FontStyle.Regular)
        ' Prints the current counter and then advances it. If PrintMaisu is 3, the page shows "-
        ' 3" and leaves 4 for the next call, so one call must match one printed page or the
        ' numbers skip.
        W = "- " & PrintMaisu & ""
        PrintMaisu = PrintMaisu + 1
        ' Measured with the 10.5 pt font so the width matches the text actually drawn.
        Dim s1 As SizeF = g.MeasureString(W, InjiFont1, 1000, strFormat)
        ' Right-aligns the number by subtracting its width, so it ends 175 mm right of PLeft, 5 mm
        ' inside the table's right edge.
        Ftem = (PLeft + 175) - s1.Width
        Gtem = PTop - 10
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)

        '-------体験版のときだけ書く--------
        If YukoKigenChk2 = False Then
            InjiFont1.Dispose()
            InjiForSize = 72
            ' This label uses a fixed font family name rather than InsatuFont.
            InjiFont1 = New Font("ＭＳ ゴシック", InjiForSize, FontStyle.Bold)
            W = "体験版"
            Dim s4 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
            ' Each copy is centred on x = 105 mm. The vertical centres step 50 mm from PTop+40 to
            ' PTop+240, so with PTop 10 they fall at 50, 100, 150, 200 and 250 mm.
            Ftem = 105 - (s4.Width / 2)
            Gtem = (PTop + 40) - (s4.Height / 2)
            g.DrawString(W, InjiFont1, Brushes.Silver, Ftem, Gtem)
            Ftem = 105 - (s4.Width / 2)
            Gtem = (PTop + 90) - (s4.Height / 2)
            g.DrawString(W, InjiFont1, Brushes.Silver, Ftem, Gtem)
            Ftem = 105 - (s4.Width / 2)
            Gtem = (PTop + 140) - (s4.Height / 2)
            g.DrawString(W, InjiFont1, Brushes.Silver, Ftem, Gtem)
            Ftem = 105 - (s4.Width / 2)
            Gtem = (PTop + 190) - (s4.Height / 2)
            g.DrawString(W, InjiFont1, Brushes.Silver, Ftem, Gtem)
            Ftem = 105 - (s4.Width / 2)
            Gtem = (PTop + 240) - (s4.Height / 2)
            g.DrawString(W, InjiFont1, Brushes.Silver, Ftem, Gtem)
        End If


        InjiFont1.Dispose()
        InjiForSize = 12
        InjiFont1 = New Font(InsatuFont, InjiForSize, FontStyle.Regular)
        W = "空　気　環　境"
        Dim s2 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        ' Centres the title within the 180 mm table: a string 40 mm wide starts at PLeft + 70.
        Ftem = PLeft + ((180 - s2.Width) / 2)
        Gtem = PTop + 5
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        ' InjiTop is the vertical cursor for everything below. Text is centred on it (y minus half
        ' the measured height) and rules are drawn exactly on it.
        InjiTop = PTop + 15
        InjiFont1.Dispose()
        InjiForSize = 9
        InjiFont1 = New Font(InsatuFont, InjiForSize, FontStyle.Regular)
        W = "*"
        ' Only the height of this marker is used. It gives the one-line height of the 9 pt font
        ' for vertical centring, while a different string is drawn. Every later "※" measurement
        ' serves the same purpose.
        Dim s5 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "ホルムアルデヒド対策"
        Ftem = PLeft + 10
        Gtem = InjiTop - (s5.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        ' With PTop 10 the cursor is now at 30. This is where the table heading, or the notes
        ' heading if the table is skipped, is centred.
        InjiTop = InjiTop + 5

        '--------------内装材イロハ判定-------------------------

        If KukiMain.Check内装材イ.Checked = False And KukiMain.Check内装材ロ.Checked = False And KukiMain.Check内装材ハ.Checked = False Then
            GoTo JumpNext01
        End If
        ' When ロ is ticked, the whole interior-material table is printed only if at least one
        ' specific wood product is ticked too. イ and ハ need no product. Because of this check, the
        ' ロ label below always has at least one product row beside it.
        If KukiMain.Check内装材ロ.Checked = True And KukiMain.Checkパーティクル使用.Checked = False And KukiMain.CheckＭＤＦ使用.Checked = False And KukiMain.Check合板使用.Checked = False And KukiMain.Check構造用パネル使用.Checked = False And KukiMain.Checkフローリング使用.Checked = False And KukiMain.Check集成材使用.Checked = False And KukiMain.Check単板使用.Checked = False Then
            GoTo JumpNext01
        End If
        '-----------------------------------------------

        W = "居室の内装材"
        Dim s31 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        Ftem = PLeft + 10
        Gtem = InjiTop - (s31.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        ' Each table row is 7 mm tall: step 3.5 to the text centre, draw, step 3.5 to the rule.
        ' With PTop 10, the heading is at 30, the top rule at 33.5, the イ text at 37 and its rule
        ' at 40.5.
        InjiTop = InjiTop + 3.5
        InjiWW1 = InjiTop
        ' Rules run from PLeft to PLeft+180, the fixed width shared by every box on the page.
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' Row イ spans the full width and has no column dividers.
        If KukiMain.Check内装材イ.Checked = True Then
            InjiTop = InjiTop + 3.5
            W = "イ．製材等（いわゆる無垢材である製材、丸太、単層フローリング）"
            Dim s32 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
            Ftem = PLeft + 4
            Gtem = InjiTop - (s32.Height / 2)
            g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
            InjiTop = InjiTop + 3.5
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        End If
        ' InjiWW2 marks the top of the ロ block, which equals InjiWW1 when イ is not ticked. The
        ' block's four inner column lines start from it.
        InjiWW2 = InjiTop
        If KukiMain.Check内装材ロ.Checked = True Then
            W = "ロ．特定木質建材"
            Dim s33 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
            Ftem = PLeft + 4
            ' The ロ label sits level with the first product row, 3.5 mm below the block top. It
            ' does not move as rows are added, so it stays beside the first product.
            Gtem = (InjiTop + 3.5) - (s33.Height / 2)
            g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
            '***************************************************************************
            If KukiMain.Checkパーティクル使用.Checked = True Then
                InjiTop = InjiTop + 3.5
                W = "パーティクルボード"
                Dim s35 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
                Ftem = PLeft + 44
                Gtem = InjiTop - (s35.Height / 2)
                g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
                ' Gohan(0) holds the particleboard grade. Values 2, 3 and 4 select grade 2, 3 or
                ' 4, emission limits 5.0, 1.5 or 0.5, and codes E2, E1 or E0.
                If Gohan(0) = 2 Then
                    W = "等級２"
                    W1 = "ﾎﾙﾑｱﾙﾃﾞﾋﾄﾞ放散量 5.0以下"
                    W2 = "Ｅ2"
                ElseIf Gohan(0) = 3 Then
                    W = "等級３"
                    W1 = "ﾎﾙﾑｱﾙﾃﾞﾋﾄﾞ放散量 1.5以下"
                    W2 = "Ｅ1"
                ElseIf Gohan(0) = 4 Then
                    W = "等級４"
                    W1 = "ﾎﾙﾑｱﾙﾃﾞﾋﾄﾞ放散量 0.5以下"
                    W2 = "Ｅ0"
                End If
                Dim s36 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
                Ftem = PLeft + 94
                Gtem = InjiTop - (s36.Height / 2)
                g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
                Dim s37 As SizeF = g.MeasureString(W1, InjiFont1, 5000, strFormat)
                Ftem = PLeft + 117
                Gtem = InjiTop - (s37.Height / 2)
                g.DrawString(W1, InjiFont1, Brushes.Black, Ftem, Gtem)
                Dim s38 As SizeF = g.MeasureString(W2, InjiFont1, 5000, strFormat)
                ' Subtracts half the code's width so the code is centred in its 13 mm column
                ' rather than left-aligned.
                Ftem = (PLeft + 173.5) - (s38.Width / 2)
                Gtem = InjiTop - (s38.Height / 2)
                g.DrawString(W2, InjiFont1, Brushes.Black, Ftem, Gtem)
                InjiTop = InjiTop + 3.5
                ' The row rule starts at PLeft+42, not PLeft, so the ロ label cell on the left
                ' stays open across all product rows.
                g.DrawLine(myPen, PLeft + 42, InjiTop, PLeft + 180, InjiTop)
            End If
            '***************************************************************************
            If KukiMain.CheckＭＤＦ使用.Checked = True Then
                InjiTop = InjiTop + 3.5
                W = "ＭＤＦ"
                Dim s35 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
                Ftem = PLeft + 44
                Gtem = InjiTop - (s35.Height / 2)
                g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
                If Gohan(1) = 2 Then
                    W = "等級２"
                    W1 = "ﾎﾙﾑｱﾙﾃﾞﾋﾄﾞ放散量 5.0以下"
                    W2 = "Ｅ2"
                ElseIf Gohan(1) = 3 Then
                    W = "等級３"
                    W1 = "ﾎﾙﾑｱﾙﾃﾞﾋﾄﾞ放散量 1.5以下"
                    W2 = "Ｅ1"
                ElseIf Gohan(1) = 4 Then
                    W = "等級４"
                    W1 = "ﾎﾙﾑｱﾙﾃﾞﾋﾄﾞ放散量 0.5以下"
                    W2 = "Ｅ0"
                End If
                Dim s36 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
                Ftem = PLeft + 94
                Gtem = InjiTop - (s36.Height / 2)
                g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
                Dim s37 As SizeF = g.MeasureString(W1, InjiFont1, 5000, strFormat)
                Ftem = PLeft + 117
                Gtem = InjiTop - (s37.Height / 2)
                g.DrawString(W1, InjiFont1, Brushes.Black, Ftem, Gtem)
                Dim s38 As SizeF = g.MeasureString(W2, InjiFont1, 5000, strFormat)
                Ftem = (PLeft + 173.5) - (s38.Width / 2)
                Gtem = InjiTop - (s38.Height / 2)
                g.DrawString(W2, InjiFont1, Brushes.Black, Ftem, Gtem)
                InjiTop = InjiTop + 3.5
                g.DrawLine(myPen, PLeft + 42, InjiTop, PLeft + 180, InjiTop)
            End If
            '***************************************************************************
            If KukiMain.Check合板使用.Checked = True Then
                InjiTop = InjiTop + 3.5
                W = "合板"
                Dim s35 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
                Ftem = PLeft + 44
                Gtem = InjiTop - (s35.Height / 2)
                g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
                If Gohan(2) = 2 Then
                    W = "等級２"
                    W1 = "ﾎﾙﾑｱﾙﾃﾞﾋﾄﾞ放散量 5.0以下"
                    W2 = "ＦC2"
                ElseIf Gohan(2) = 3 Then
                    W = "等級３"
                    W1 = "ﾎﾙﾑｱﾙﾃﾞﾋﾄﾞ放散量 1.5以下"
                    W2 = "ＦC1"
                ElseIf Gohan(2) = 4 Then
                    W = "等級４"
                    W1 = "ﾎﾙﾑｱﾙﾃﾞﾋﾄﾞ放散量 0.5以下"
                    W2 = "ＦC0"
                End If
                Dim s36 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
                Ftem = PLeft + 94
                Gtem = InjiTop - (s36.Height / 2)
                g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
                Dim s37 As SizeF = g.MeasureString(W1, InjiFont1, 5000, strFormat)
                Ftem = PLeft + 117
                Gtem = InjiTop - (s37.Height / 2)
                g.DrawString(W1, InjiFont1, Brushes.Black, Ftem, Gtem)
                Dim s38 As SizeF = g.MeasureString(W2, InjiFont1, 5000, strFormat)
                Ftem = (PLeft + 173.5) - (s38.Width / 2)
                Gtem = InjiTop - (s38.Height / 2)
                g.DrawString(W2, InjiFont1, Brushes.Black, Ftem, Gtem)
                InjiTop = InjiTop + 3.5
                g.DrawLine(myPen, PLeft + 42, InjiTop, PLeft + 180, InjiTop)
            End If
            '***************************************************************************
            If KukiMain.Check構造用パネル使用.Checked = True Then
                InjiTop = InjiTop + 3.5
                W = "構造用パネル"
                Dim s35 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
                Ftem = PLeft + 44
                Gtem = InjiTop - (s35.Height / 2)
                g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
                If Gohan(3) = 2 Then
                    W = "等級２"
                    W1 = "ﾎﾙﾑｱﾙﾃﾞﾋﾄﾞ放散量 5.0以下"
                    W2 = "ＦC2"
                ElseIf Gohan(3) = 3 Then
                    W = "等級３"
                    W1 = "ﾎﾙﾑｱﾙﾃﾞﾋﾄﾞ放散量 1.5以下"
                    W2 = "ＦC1"
                ElseIf Gohan(3) = 4 Then
                    W = "等級４"
                    W1 = "ﾎﾙﾑｱﾙﾃﾞﾋﾄﾞ放散量 0.5以下"
                    W2 = "ＦC0"
                End If
                Dim s36 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
                Ftem = PLeft + 94
                Gtem = InjiTop - (s36.Height / 2)
                g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
                Dim s37 As SizeF = g.MeasureString(W1, InjiFont1, 5000, strFormat)
                Ftem = PLeft + 117
                Gtem = InjiTop - (s37.Height / 2)
                g.DrawString(W1, InjiFont1, Brushes.Black, Ftem, Gtem)
                Dim s38 As SizeF = g.MeasureString(W2, InjiFont1, 5000, strFormat)
                Ftem = (PLeft + 173.5) - (s38.Width / 2)
                Gtem = InjiTop - (s38.Height / 2)
                g.DrawString(W2, InjiFont1, Brushes.Black, Ftem, Gtem)
                InjiTop = InjiTop + 3.5
                g.DrawLine(myPen, PLeft + 42, InjiTop, PLeft + 180, InjiTop)
            End If
            '***************************************************************************
            If KukiMain.Checkフローリング使用.Checked = True Then
                InjiTop = InjiTop + 3.5
                W = "複合フローリング"
                Dim s35 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
                Ftem = PLeft + 44
                Gtem = InjiTop - (s35.Height / 2)
                g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
                If Gohan(4) = 2 Then
                    W = "等級２"
                    W1 = "ﾎﾙﾑｱﾙﾃﾞﾋﾄﾞ放散量 5.0以下"
                    W2 = "ＦC2"
                ElseIf Gohan(4) = 3 Then
                    W = "等級３"
                    W1 = "ﾎﾙﾑｱﾙﾃﾞﾋﾄﾞ放散量 1.5以下"
                    W2 = "ＦC1"
                ElseIf Gohan(4) = 4 Then
                    W = "等級４"
                    W1 = "ﾎﾙﾑｱﾙﾃﾞﾋﾄﾞ放散量 0.5以下"
                    W2 = "ＦC0"
                End If
                Dim s36 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
                Ftem = PLeft + 94
                Gtem = InjiTop - (s36.Height / 2)
                g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
                Dim s37 As SizeF = g.MeasureString(W1, InjiFont1, 5000, strFormat)
                Ftem = PLeft + 117
                Gtem = InjiTop - (s37.Height / 2)
                g.DrawString(W1, InjiFont1, Brushes.Black, Ftem, Gtem)
                Dim s38 As SizeF = g.MeasureString(W2, InjiFont1, 5000, strFormat)
                Ftem = (PLeft + 173.5) - (s38.Width / 2)
                Gtem = InjiTop - (s38.Height / 2)
                g.DrawString(W2, InjiFont1, Brushes.Black, Ftem, Gtem)
                InjiTop = InjiTop + 3.5
                g.DrawLine(myPen, PLeft + 42, InjiTop, PLeft + 180, InjiTop)
            End If
            '***************************************************************************
            If KukiMain.Check集成材使用.Checked = True Then
                InjiTop = InjiTop + 3.5
                W = "集成材"
                Dim s35 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
                Ftem = PLeft + 44
                Gtem = InjiTop - (s35.Height / 2)
                g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
                If Gohan(5) = 2 Then
                    W = "等級２"
                    W1 = "ﾎﾙﾑｱﾙﾃﾞﾋﾄﾞ放散量 5.0以下"
                    W2 = "ＦC2"
                ElseIf Gohan(5) = 3 Then
                    W = "等級３"
                    W1 = "ﾎﾙﾑｱﾙﾃﾞﾋﾄﾞ放散量 1.5以下"
                    W2 = "ＦC1"
                ElseIf Gohan(5) = 4 Then
                    W = "等級４"
                    W1 = "ﾎﾙﾑｱﾙﾃﾞﾋﾄﾞ放散量 0.5以下"
                    W2 = "ＦC0"
                End If
                Dim s36 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
                Ftem = PLeft + 94
                Gtem = InjiTop - (s36.Height / 2)
                g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
                Dim s37 As SizeF = g.MeasureString(W1, InjiFont1, 5000, strFormat)
                Ftem = PLeft + 117
                Gtem = InjiTop - (s37.Height / 2)
                g.DrawString(W1, InjiFont1, Brushes.Black, Ftem, Gtem)
                Dim s38 As SizeF = g.MeasureString(W2, InjiFont1, 5000, strFormat)
                Ftem = (PLeft + 173.5) - (s38.Width / 2)
                Gtem = InjiTop - (s38.Height / 2)
                g.DrawString(W2, InjiFont1, Brushes.Black, Ftem, Gtem)
                InjiTop = InjiTop + 3.5
                g.DrawLine(myPen, PLeft + 42, InjiTop, PLeft + 180, InjiTop)
            End If
            '***************************************************************************
            If KukiMain.Check単板使用.Checked = True Then
                InjiTop = InjiTop + 3.5
                W = "単板積層材"
                Dim s35 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
                Ftem = PLeft + 44
                Gtem = InjiTop - (s35.Height / 2)
                g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
                If Gohan(6) = 2 Then
                    W = "等級２"
                    W1 = "ﾎﾙﾑｱﾙﾃﾞﾋﾄﾞ放散量 5.0以下"
                    W2 = "ＦC2"
                ElseIf Gohan(6) = 3 Then
                    W = "等級３"
                    W1 = "ﾎﾙﾑｱﾙﾃﾞﾋﾄﾞ放散量 1.5以下"
                    W2 = "ＦC1"
                ElseIf Gohan(6) = 4 Then
                    W = "等級４"
                    W1 = "ﾎﾙﾑｱﾙﾃﾞﾋﾄﾞ放散量 0.5以下"
                    W2 = "ＦC0"
                End If
                Dim s36 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
                Ftem = PLeft + 94
                Gtem = InjiTop - (s36.Height / 2)
                g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
                Dim s37 As SizeF = g.MeasureString(W1, InjiFont1, 5000, strFormat)
                Ftem = PLeft + 117
                Gtem = InjiTop - (s37.Height / 2)
                g.DrawString(W1, InjiFont1, Brushes.Black, Ftem, Gtem)
                Dim s38 As SizeF = g.MeasureString(W2, InjiFont1, 5000, strFormat)
                Ftem = (PLeft + 173.5) - (s38.Width / 2)
                Gtem = InjiTop - (s38.Height / 2)
                g.DrawString(W2, InjiFont1, Brushes.Black, Ftem, Gtem)
                InjiTop = InjiTop + 3.5
            End If
            ' Closes the ロ block with a full-width bottom rule at the cursor and four dividers
            ' from InjiWW2 down to it. With particleboard and MDF ticked after イ, the block top is
            ' 40.5, the rows are centred at 44 and 51, and the block closes at 54.5.
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            g.DrawLine(myPen, PLeft + 42, InjiWW2, PLeft + 42, InjiTop)
            g.DrawLine(myPen, PLeft + 92, InjiWW2, PLeft + 92, InjiTop)
            g.DrawLine(myPen, PLeft + 115, InjiWW2, PLeft + 115, InjiTop)
            g.DrawLine(myPen, PLeft + 167, InjiWW2, PLeft + 167, InjiTop)
        End If
        '***************************************************************************
        If KukiMain.Check内装材ハ.Checked = True Then
            InjiTop = InjiTop + 3.5
            W = "ハ．その他の建材（イ、ロ以外の全ての建材）"
            Dim s34 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
            Ftem = PLeft + 4
            Gtem = InjiTop - (s34.Height / 2)
            g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
            InjiTop = InjiTop + 3.5
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        End If
        ' Draws the outer side lines from InjiWW1 to the last rule. Continuing the example with ハ
        ' ticked: ハ is centred at 58, the table ends at 61.5, and the next heading is centred 5 mm
        ' lower at 66.5.
        g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 5

' Both paths reach this point with InjiTop at the centre line for the next heading and the 9 pt
' font still current.
JumpNext01:
        '---------------表示項目---------------------
        W = "居室の内装材に使用している材料の区分の表示"
        ' The notes box follows the table's pattern: heading, then 3.5 mm to the top rule saved in
        ' InjiWW1, then 3.5 mm to the first text line.
        Dim s6 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        Ftem = PLeft + 10
        Gtem = InjiTop - (s6.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        InjiTop = InjiTop + 3.5
        InjiWW1 = InjiTop
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        '--------------注意事項-------------------
        W = "表示の注意事項"
        Dim s12 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        Ftem = PLeft + 2
        Gtem = InjiTop - (s12.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        ' Note lines are 4 mm apart, while table rows step 3.5 mm.
        InjiTop = InjiTop + 4
        W = "※"
        Dim s13 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        ' DrawString at a point does not wrap text. Each string is one printed line, and long
        ' sentences are split across consecutive strings by hand. Rewording a note means
        ' rebalancing the neighbouring strings so each stays inside the 180 mm box.
        W = "　・製材等、特定木質建材、その他の建材においては、それぞれの１㎡未満の建材を無視することができます。例えば、"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s13.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s14 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　　３種類の特定木質建材を使用する場合、３種類の面積がそれぞれ１㎡未満であれば、特定木質建材を使用していない"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s14.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s15 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　　ものとして表示できます。"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s15.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s16 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "②居室の範囲"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s16.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s17 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　・対象となるのは居室のみです。居室とは継続的に使用する室であり、居間、食堂、台所、寝室、書斎、子供室、応接"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s17.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s18 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　　室等がこれにあたります。"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s18.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s19 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　・浴室、洗面所、便所、納戸、廊下、階段室、玄関などは含まれません。"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s19.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s20 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　・③に示すように、居室にある造り付け家具や建具、居室に面する押入等も対象となります。"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s20.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s21 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "③内装材の定義"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s21.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s22 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　１．仕上げ材が製材等又は特定木質建材の場合"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s22.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s23 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　　　・居室の床・壁・天井、居室にある造付家具、建具、居室に面する押入その他これらに類する収納部分に使用する"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s23.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s24 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　　　　仕上げ材をいいます。"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s24.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s25 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　　　・例えば、合板下地に複合フローリング仕上げの場合、合板下地は対象となりません。"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s25.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s26 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　２．仕上げ材が製材等又は特定木質建材以外の場合（＝その他の建材の場合）"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s26.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s27 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　　　・居室の床・壁・天井、居室にある造付家具、建具、居室に面する押入その他これらに類する収納部分に使用する"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s27.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s28 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　　　　仕上げ材とその直下の下地材をいいます。"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s28.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s29 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　　　・例えば、合板下地に畳仕上げの場合、合板下地は対象となります。"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s29.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s30 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "④特定木質建材の定義"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s30.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s61 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        ' The seven product definitions appear in the same order as the ロ table rows and Gohan
        ' indices 0 to 6.
        W = "　・日本工業規格（ＪＩＳ）及び日本農林規格（ＪＡＳ）において、ホルムアルデヒドの放散量によって等級が定められ"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s61.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s62 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　　表示等が実施されている、次の材料をいいます。"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s62.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s63 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　　　１．パーティクルボード：JISの「パーティクルボード規格」に規定するパーティクルボード"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s63.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s64 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　　　２．ＭＤＦ　　　　　　：JISの「繊維板規格」に規定するＭＤＦ"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s64.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s65 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　　　３．合板　　　　　　　：JASの「普通合板規格」「特殊合板規格」「構造用合板規格」「難燃合板規格」"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s65.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s66 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　　　　　　　　　　　　　　　「防炎合板規格」に規定する合板"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s66.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s67 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　　　４．構造用パネル　　　：JASの「構造用パネル規格」に規定する構造用パネル"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s67.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s68 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　　　５．複合フローリング　：JASの「フローリング規格」に規定する複合フローリング"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s68.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s39 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　　　６．集成材　　　　　　：JASの「集成材規格」「構造用集成材規格」に規定する集成材"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s39.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s391 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　　　７．単板積層材　　　　：JASの「単板積層材規格」「構造用単板積層材規格」に規定する単板積層材"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s391.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '------------------------
        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 5
        ' The second box reuses InjiWW1 for its own top rule. The previous box's side lines must
        ' therefore be drawn before InjiWW1 is reassigned below.
        W = "※"
        Dim s40 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "特定木質建材のホルムアルデヒド放散量に関する等級の表示"
        Ftem = PLeft + 10
        Gtem = InjiTop - (s40.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        InjiTop = InjiTop + 3.5
        InjiWW1 = InjiTop
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "※"
        Dim s41 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "①表示の注意事項"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s41.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s42 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        ' These notes describe how a product's grade is chosen: the lowest grade applies, and
        ' parts under 1/10 of the area may be excluded. This method only prints that rule as text
        ' and takes grades directly from Gohan.
        W = "　・一つの特定木質建材につき、複数の使用がある場合、最も低い等級を表示します。例えば等級４相当の合板と、等級"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s42.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s151 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　　３相当の合板を使用する場合、合板の等級は低い方の３となります。"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s151.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s43 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　・ただし、その建材ごとに、使用されている総面積の 1/10未満の面積部分は１㎡未満の部分のいずれかの部分につい"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s43.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s44 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　　て、除くことができます。例えば、等級４相当の合板を９５㎡、等級３相当の合板を５㎡、合計１００㎡使用する場"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s44.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s45 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　　合、等級３相当の合板は全体の 1/10未満なので除くことができ、合板の等級は４とすることができます。"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s45.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s46 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　・建材の面積の算出には、板材の場合は、原則として室内側の見付面積を採用します。また、柱、梁などの場合は、見"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s46.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s47 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　　付面積・見込面積のうち大きい方のみを採用します。ただし、造付家具のフラッシュ扉のように、２つの面材で構成"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s47.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 4
        W = "※"
        Dim s481 As SizeF = g.MeasureString(W, InjiFont1, 5000, strFormat)
        W = "　　され、その両面が室内に面するような場合は、両面（２つの面材の面積）を算入します。"
        Ftem = PLeft + 2
        Gtem = InjiTop - (s481.Height / 2)
        g.DrawString(W, InjiFont1, Brushes.Black, Ftem, Gtem)
        '----------------------
        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        ' Releases the last font, the pen and the StringFormat, all created in this method. Each
        ' earlier font was already disposed when it was replaced.
        InjiFont1.Dispose()
        myPen.Dispose()
        strFormat.Dispose()

    End Sub
End Class
