' Draws the header and footer of one printed plan page onto a Graphics in millimetres: a small
' title line and the project name, a centred drawing title picked from the print type and floor,
' and a centred page number. Each call bumps the shared page counter and sets the shared margins
' from the printer offsets before drawing.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    '// 1=床,2=壁


    Private Sub ヘッダー01作図(ByVal g As System.Drawing.Graphics)


        Dim myPen As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FontSize As Single = 9
        Dim drawFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        Dim strFormat = New StringFormat()
        Dim sTmp As String
        Dim x, y As Single
        Dim rect As SizeF

        g.PageUnit = GraphicsUnit.Millimeter

        ' Incremented on every call, so each header drawn gets the next page number in the footer.
        PrintMaisu = PrintMaisu + 1

        ' Offsets up to 5 are subtracted from the margin (PrOffsetX 4 gives PLeft 16); larger
        ' offsets use the fixed 15.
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

        '印字  ヘッダー

        sTmp = "/壁Check５ " & VERSION & "/"
        FontSize = 8
        drawFont.Dispose()
        drawFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        x = PLeft
        y = PTop - 5
        g.DrawString(sTmp, drawFont, System.Drawing.Brushes.Black, x, y)

        '仮入力
        sTmp = Text工事名称.Text


        x = PLeft
        y = PTop - 2

        g.DrawString(sTmp, drawFont, System.Drawing.Brushes.Black, x, y)
        FontSize = 12
        drawFont.Dispose()
        drawFont = New Font(InsatuFont, FontSize, FontStyle.Regular)

        ' Any other INSATUNO/MMKai pair leaves sTmp holding the project name, which is then drawn
        ' again as the title.
        If INSATUNO = 1 And MMKai = 1 Then ' 面積ライン
            sTmp = "１階 面積ライン平面図"
        ElseIf INSATUNO = 1 And MMKai = 2 Then
            sTmp = "２階 面積ライン平面図"
        ElseIf INSATUNO = 1 And MMKai = 3 Then
            sTmp = "３階 面積ライン平面図"
        ElseIf INSATUNO = 1 And MMKai = 4 Then
            sTmp = "Ｒ階 面積ライン平面図"
        ElseIf INSATUNO = 2 And MMKai = 1 Then ' 壁長ライン
            sTmp = "１階 壁長ライン平面図"
        ElseIf INSATUNO = 2 And MMKai = 2 Then
            sTmp = "２階 壁長ライン平面図"
        ElseIf INSATUNO = 2 And MMKai = 3 Then
            sTmp = "３階 壁長ライン平面図"
        End If


        rect = g.MeasureString(sTmp, drawFont, 1000, strFormat)
        ' Centres within a 170 mm band: a 50 mm wide title starts at PLeft + 60.
        x = PLeft + ((170 - rect.Width) / 2)
        y = PTop + 2
        g.DrawString(sTmp, drawFont, System.Drawing.Brushes.Black, x, y)


        FontSize = 10.5
        drawFont.Dispose()
        drawFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        sTmp = "- " & PrintMaisu & " -"
        rect = g.MeasureString(sTmp, drawFont, 1000, strFormat)

        x = PLeft + 90 - (rect.Width / 2)
        ' Subtracting the height puts the text's bottom edge at PTop + 275, centred on PLeft + 90.
        y = PTop + 275 - rect.Height


        g.DrawString(sTmp, drawFont, System.Drawing.Brushes.Black, x, y)
        drawFont.Dispose()
        myBrush.Dispose()
        myPen.Dispose()
    End Sub



End Class
