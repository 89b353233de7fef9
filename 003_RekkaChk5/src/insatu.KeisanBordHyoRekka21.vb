' Prints two boxed sections of a criteria sheet onto a Graphics surface measured in millimetres:
' first the attic-ventilation criteria, then the structural-material criteria under the Building
' Standard Law. Both methods follow the same steps. Each writes a heading, then a 180 mm wide box
' of 9-point text lines, moving the shared vertical cursor InjiTop down as it goes. They rely on
' class-level state: PLeft for the left margin, InsatuFont for the typeface, W as the text buffer
' and InjiWW1 for the box top. Because each method starts from the InjiTop the previous drawing
' left behind, callers must invoke them in page order.
Partial Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the attic-ventilation heading and a framed box listing ventilation options a to d. On
    ''' return, InjiTop sits on the box's bottom border.
    ''' </summary>
    Private Sub KeisanBordHyoRekka21(ByVal g As Graphics)
        Dim Pw1 As Pen
        Dim InjiFontSize, InjiFontSize1 As Single
        Dim InjiFont, InjiFont1 As Font
        ' Black pen; its width of 0.1 is read in millimetres once PageUnit is set below.
        Pw1 = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))

        ' フォントサイズの設定
        InjiFontSize = 20
        ' フォントオブジェクトの設定()
        InjiFont = New Font(InsatuFont, InjiFontSize, FontStyle.Regular)

        Dim x1, y1 As Single
        Dim strf As StringFormat

        ' StringFormatの作成
        strf = New StringFormat()

        ' From here every coordinate, offset and pen width is in millimetres, so the 4 mm row
        ' pitch and 180 mm box width are physical sizes on the page. Font sizes stay in points.
        g.PageUnit = GraphicsUnit.Millimeter

        ' 幅を指定する
        Pw1.Width = 0.1
        InjiFontSize1 = 9

        InjiFont1 = New Font(InsatuFont, InjiFontSize1, FontStyle.Regular)

        InjiTop = InjiTop + 5
        W = "*"
        ' Measuring a single character gives the height of one text line. Subtracting half of it
        ' from InjiTop centres each row on the cursor. For example, a 4 mm height draws the text
        ' from 2 mm above the cursor.
        Dim SizeF1 As SizeF = g.MeasureString(W, InjiFont1, 5000, strf)
        W = "ト．小屋裏換気の基準"
        ' The heading is indented 10 mm and printed above the box, whose top border is drawn 4 mm
        ' lower.
        x1 = PLeft + 10
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        InjiTop = InjiTop + 4
        ' Saves the box top so the side borders can be drawn once the final height is known.
        InjiWW1 = InjiTop
        g.DrawLine(Pw1, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' A 3.5 mm gap after the top border, matched by 3.5 mm before the bottom border, keeps the
        ' half-height-centred text off the rules.
        InjiTop = InjiTop + 3.5
        W = "・小屋裏には、次のいずれかの換気措置を行うこと。"
        x1 = PLeft + 2
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        InjiTop = InjiTop + 4
        W = "・ただし、屋根断熱工法等により小屋裏が室内と同等の温熱環境にある場合は、この基準を適用しない。"
        x1 = PLeft + 2
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        InjiTop = InjiTop + 4
        W = "　　ａ．小屋裏給排気"
        x1 = PLeft + 2
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        InjiTop = InjiTop + 4
        ' DrawString at a point does not wrap, so long sentences are split by hand. The
        ' continuation row is indented with extra full-width spaces.
        W = "　　　・屋外に面する小屋裏の壁の換気上有効な位置に２以上の換気口を設けたものとし、換気口の有効面積の天井面積"
        x1 = PLeft + 2
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        InjiTop = InjiTop + 4
        W = "　　　　に対する割合を 1/300以上として下さい。"
        x1 = PLeft + 2
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        InjiTop = InjiTop + 4
        W = "　　ｂ．軒裏給排気"
        x1 = PLeft + 2
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        InjiTop = InjiTop + 4
        W = "　　　・軒裏の換気上有効な位置に２以上の換気口を設けたものとし、換気口の有効面積の天井面積に対する割合を"
        x1 = PLeft + 2
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        InjiTop = InjiTop + 4
        W = "　　　　1/250以上として下さい。"
        x1 = PLeft + 2
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        InjiTop = InjiTop + 4
        W = "　　ｃ．軒裏給気・小屋裏排気"
        x1 = PLeft + 2
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        InjiTop = InjiTop + 4
        W = "　　　・軒裏に給気口を設け、かつ屋外に面する小屋裏の壁に排気口を垂直距離で９０cm以上離して設けたものとし、給"
        x1 = PLeft + 2
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        InjiTop = InjiTop + 4
        W = "　　　　気口及び排気口の有効面積の天井面積に対する割合をそれぞれ 1/900以上として下さい。"
        x1 = PLeft + 2
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        InjiTop = InjiTop + 4
        W = "　　ｄ．軒裏給気・排気塔排気"
        x1 = PLeft + 2
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        InjiTop = InjiTop + 4
        W = "　　　・軒裏に給気口を設け、かつ小屋裏の頂部に排気塔等を設けたものとし、給気口及び排気口の有効面積の天井面積"
        x1 = PLeft + 2
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        InjiTop = InjiTop + 4
        W = "　　　　に対する割合をそれぞれ 1/900以上、1/1600以上として下さい。"
        x1 = PLeft + 2
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        ' Fourteen body rows at a 4 mm pitch put the last row 64.5 mm below the starting cursor,
        ' so the bottom border lands at start + 68 mm. That gives a box 59 mm tall.
        InjiTop = InjiTop + 3.5

        ' Bottom border first, then both sides from the saved top InjiWW1 down to the current
        ' cursor.
        g.DrawLine(Pw1, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(Pw1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(Pw1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' Pen, fonts and StringFormat are created on every call, so they are released here.
        Pw1.Dispose()
        InjiFont.Dispose()
        InjiFont1.Dispose()
        strf.Dispose()

    End Sub
    ''' <summary>
    ''' Draws the structural-materials heading and a framed box quoting Articles 37, 41 and 49 of
    ''' the Building Standard Law Enforcement Order. It uses the same layout and cursor handling as
    ''' the ventilation section.
    ''' </summary>
    Private Sub KeisanBordHyoRekka3(ByVal g As Graphics)
        Dim Pw1 As Pen
        Dim InjiFontSize, InjiFontSize1 As Single
        Dim InjiFont, InjiFont1 As Font
        Pw1 = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))

        ' フォントサイズの設定
        InjiFontSize = 20
        ' フォントオブジェクトの設定()
        InjiFont = New Font(InsatuFont, InjiFontSize, FontStyle.Regular)

        Dim x1, y1 As Single
        Dim strf As StringFormat

        ' StringFormatの作成
        strf = New StringFormat()

        g.PageUnit = GraphicsUnit.Millimeter

        ' 幅を指定する
        Pw1.Width = 0.1
        InjiFontSize1 = 9

        InjiFont1 = New Font(InsatuFont, InjiFontSize1, FontStyle.Regular)

        InjiTop = InjiTop + 5
        W = "*"
        Dim SizeF1 As SizeF = g.MeasureString(W, InjiFont1, 5000, strf)
        W = "チ．構造材等（建築基準法）の基準"
        x1 = PLeft + 10
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        InjiTop = InjiTop + 4
        ' Box top for the later side borders; InjiWW1 is overwritten, so only the most recent
        ' box's top is kept.
        InjiWW1 = InjiTop
        g.DrawLine(Pw1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "・建築基準法の劣化の軽減に関する項目（令第３７条、令第４１条、令第４９条）を満たすこと。"
        x1 = PLeft + 2
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        InjiTop = InjiTop + 4
        W = "　①令第３７条（構造部材の耐久）"
        x1 = PLeft + 2
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        InjiTop = InjiTop + 4
        W = "　　・構造耐力上主要な部分で特に腐朽のおそれのあるものには、腐朽しにくい材料又は有効な防腐のための措置をした"
        x1 = PLeft + 2
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        InjiTop = InjiTop + 4
        W = "　　　材料を使用しなければならない。"
        x1 = PLeft + 2
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        InjiTop = InjiTop + 4
        W = "　②令第４１条（木材）"
        x1 = PLeft + 2
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        InjiTop = InjiTop + 4
        W = "　　・構造耐力上主要な部分に使用する木材の品質は、節、腐れ、繊維の傾斜、丸身等による耐久上の欠点がないもので"
        x1 = PLeft + 2
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        InjiTop = InjiTop + 4
        W = "　　　なければならない。"
        x1 = PLeft + 2
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        InjiTop = InjiTop + 4
        W = "　③令第４９条（外壁内部等の防腐措置等）"
        x1 = PLeft + 2
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        InjiTop = InjiTop + 4
        W = "　　・木造の外壁のうち、鉄網モルタル塗その他軸組が腐りやすい構造である部分の下地には、防水紙その他これに類す"
        x1 = PLeft + 2
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        InjiTop = InjiTop + 4
        W = "　　　るものを使用しなければならない。"
        x1 = PLeft + 2
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        InjiTop = InjiTop + 4
        ' Sub-items under an article are indented two full-width spaces and their continuations
        ' three.
        W = "　　・構造耐力上主要な部分である柱、筋かい及び土台のうち、地面から１m以内の部分には、有効な防腐置を講ずると"
        x1 = PLeft + 2
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        InjiTop = InjiTop + 4
        W = "　　　ともに、必要に応じて、しろありその他の虫による害を防ぐための措置を講じなければならない。"
        x1 = PLeft + 2
        y1 = InjiTop - SizeF1.Height / 2
        g.DrawString(W, InjiFont1, Brushes.Black, x1, y1)

        ' Twelve body rows end 56.5 mm below the starting cursor, so the bottom border sits at
        ' start + 60 mm, making a 51 mm box.
        InjiTop = InjiTop + 3.5

        g.DrawLine(Pw1, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(Pw1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(Pw1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' Releases the per-call GDI objects; the caller's Graphics is left alone.
        Pw1.Dispose()
        InjiFont.Dispose()
        InjiFont1.Dispose()
        strf.Dispose()

    End Sub

End Class
