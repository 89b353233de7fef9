' Redraws the sub_bord side view. Each call replaces the box's bitmap and the shared gSub
' Graphics, then sets a Y-up world transform from scaleFactor and the GentenX/GentenY offsets. It
' draws the grid, axes and floor level lines, then either the CAD layers through the
' Jiku/Hasira/Kanagu routines or the DXF layer through DXFHyoji, and finally the margin strips and
' labels. Those routines run while gSub holds the world transform. wSub and hSub are left holding
' the visible size in world units. Text is drawn after flipping Y back, and that flip is undone
' before returning.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Graphics bound to the current sub_bord bitmap; it is replaced on every redraw because the
    ''' bitmap is.
    ''' </summary>
    Private gSub As System.Drawing.Graphics
    ''' <summary>
    ''' Holds the box width in pixels at first, then in world units (pixels divided by scaleFactor)
    ''' once the transform is set; hSub follows the same rule for height.
    ''' </summary>
    Private wSub As Integer
    Private hSub As Integer

    Private Sub GamenSaiHyoji2()
        ' Any failing statement is skipped and drawing continues, so a bad value in one step gives
        ' a partly drawn image rather than an exception.
        On Error Resume Next


        ' A box under 10 pixels either way keeps its old image untouched; this also avoids
        ' creating a zero-size Bitmap.
        If sub_bord.Width < 10 Then Exit Sub
        If sub_bord.Height < 10 Then Exit Sub
        Dim Img As New System.Drawing.Bitmap(sub_bord.Width, sub_bord.Height)

        ' The new bitmap is assigned before the old one is disposed, so the PictureBox never holds
        ' a disposed image.
        Dim OldImg As System.Drawing.Image = sub_bord.Image
        sub_bord.Image = CType(Img, System.Drawing.Image)
        If OldImg IsNot Nothing Then OldImg.Dispose()

        ' The old gSub drew on the previous bitmap, so it is disposed and recreated on the new
        ' one.
        If gSub IsNot Nothing Then gSub.Dispose()
        gSub = System.Drawing.Graphics.FromImage(sub_bord.Image)

        gSub.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit

        wSub = sub_bord.Width
        hSub = sub_bord.Height

        ' Origin goes to the horizontal centre and four fifths down the box, shifted by
        ' GentenX/GentenY fractions of its size; the negative Y scale makes world Y point up.
        gSub.TranslateTransform(CSng(wSub / 2 + wSub * GentenX), CSng(hSub * 4 / 5 + hSub * GentenY))
        gSub.ScaleTransform(CSng(scaleFactor), CSng(-scaleFactor))

        ' From here wSub and hSub are in world units. Example: an 800×500 pixel box at scaleFactor
        ' 0.05 gives 16000×10000.
        wSub = CInt(Int(wSub / scaleFactor))
        hSub = CInt(Int(hSub / scaleFactor))

        ' Visible world bounds are X5 at the left, X6 at the right, Y5 at the top and Y6 at the
        ' bottom. With the example above and zero offsets they are -8000, 8000, 8000 and -2000.
        Dim GamenX5 As Integer = CInt(Int(-wSub / 2 - wSub * GentenX))
        Dim GamenX6 As Integer = CInt(Int(wSub / 2 - wSub * GentenX))
        Dim GamenY5 As Integer = CInt(Int(hSub * 4 / 5 + hSub * GentenY))
        Dim GamenY6 As Integer = CInt(Int(-hSub / 5 + hSub * GentenY))

        Dim x As Integer
        Dim GRIDplusXX As Integer
        Dim GRIDplusZZ As Integer
        Dim GRIDplusWW As Integer

        ' Starting pen; the first grid pass replaces it and disposes it.
        Dim MyPen As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(240, 240, 240)))

        '
        ' ＣＡＤ　【用紙範囲　Ｚ両数字】　表示
        '
        If DXF_HyojiChk = False Then
            '
            ' メインＣＡＤ表示 
            '
            ' 中心軸表示
            If GamenX5 < 0 And GamenX6 > 0 Then
                ' The vertical axis at x = 0 is drawn only when zero is strictly inside the view;
                ' the grid loop starts at one step, so it never draws x = 0 itself.
                gSub.DrawLine(System.Drawing.Pens.Orange, 0, GamenY6, 0, GamenY5)
            End If

            ' GRIDplusZZ flips each pass, so the first multiple of GRID is dashed, the second
            ' solid, and so on. Example with GRID "910": 910 dashed, 1820 solid, 2730 dashed.
            GRIDplusZZ = 1
            GRIDplusXX = 1
            Do
                Dim OldPen As System.Drawing.Pen = MyPen
                x = CInt(Int(GRIDplusXX * Val(GRID)))
                ' Stops once both +x and -x are outside the view. The 200-pass cap ends the loop
                ' even when Val(GRID) is 0 and x never grows.
                If -x < GamenX5 And x > GamenX6 Then Exit Do

                If GRIDplusZZ = 0 Then
                    GRIDplusZZ = 1
                    ' With GridColorUpCHK set, the solid lines use the next darker shade than the
                    ' dashed ones for GridColor 0 to 2; GridColor 3 uses the same shade for both.
                    If GridColorUpCHK = True Then
                        Select Case GridColor
                            Case 0
                                MyPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(206, 206, 206)))
                            Case 1
                                MyPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(170, 170, 170)))
                            Case 2
                                MyPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(122, 122, 122)))
                            Case 3
                                MyPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(122, 122, 122)))
                        End Select
                    Else
                        Select Case GridColor
                            Case 0
                                MyPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(230, 230, 230)))
                            Case 1
                                MyPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(206, 206, 206)))
                            Case 2
                                MyPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(170, 170, 170)))
                            Case 3
                                MyPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(122, 122, 122)))
                        End Select
                    End If
                    MyPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
                Else
                    GRIDplusZZ = 0
                    Select Case GridColor
                        Case 0
                            MyPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(230, 230, 230)))
                        Case 1
                            MyPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(206, 206, 206)))
                        Case 2
                            MyPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(170, 170, 170)))
                        Case 3
                            MyPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(122, 122, 122)))
                    End Select
                    MyPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
                    ' Below scaleFactor 0.025 the dashed lines are skipped, leaving only every
                    ' second (solid) line. The jump still reaches the pen disposal and the
                    ' counter.
                    If scaleFactor < 0.025 Then GoTo 140
                End If
                ' Each side is checked separately, so lines keep being drawn on one side after the
                ' other side has left the view.
                If x < GamenX6 Then
                    ' ＧＲＩＤ線（（＋）Ｘ軸方向）
                    gSub.DrawLine(MyPen, x, GamenY6, x, GamenY5)
                End If
                If -x > GamenX5 Then
                    ' ＧＲＩＤ線（（−）Ｘ軸方向）
                    gSub.DrawLine(MyPen, -x, GamenY6, -x, GamenY5)
                End If
140:
                ' Disposes the pen replaced this pass. If GridColor is outside 0 to 3, no new pen
                ' is made and the current one is kept rather than disposed.
                If OldPen IsNot MyPen Then OldPen.Dispose()
                GRIDplusXX = GRIDplusXX + 1
            Loop Until GRIDplusXX > 200
            ' 中心軸表示
            If GamenY6 < 0 And GamenY5 > 0 Then
                ' The horizontal axis is drawn after the grid, so it lies over the vertical grid
                ' lines.
                gSub.DrawLine(System.Drawing.Pens.Orange, GamenX5, 0, GamenX6, 0)
            End If

            ' Dashed pen in the dashed-grid shade for the floor level lines; it remains MyPen
            ' until the final dispose.
            Dim LevelOldPen As System.Drawing.Pen = MyPen
            Select Case GridColor
                Case 0
                    MyPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(230, 230, 230)))
                Case 1
                    MyPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(206, 206, 206)))
                Case 2
                    MyPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(170, 170, 170)))
                Case 3
                    MyPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(122, 122, 122)))
            End Select
            MyPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
            If LevelOldPen IsNot MyPen Then LevelOldPen.Dispose()


            ' 基準線表示（【Ｚ両ボタン】１階、２階、３階のＧＬ）
            gSub.DrawLine(MyPen, GamenX5, 500, GamenX6, 500)
            ' Level lines are at world y 500 and 3300 always, at 6300 unless Kaidate is 0, and at
            ' 9300 unless Kaidate is 0 or 1. The floor labels below use the same heights.
            gSub.DrawLine(MyPen, GamenX5, 3300, GamenX6, 3300)
            If Kaidate = 0 Then
                '２階建モード
            Else
                gSub.DrawLine(MyPen, GamenX5, 6300, GamenX6, 6300)
                If Kaidate = 1 Then
                    ' ３階建モード
                Else
                    gSub.DrawLine(MyPen, GamenX5, 9300, GamenX6, 9300)
                End If
            End If


            ' JikuHyoji values other than 1, 2 or 3 get only the grid, axes and level lines.
            If JikuHyoji = 1 Or JikuHyoji = 2 Then
                ' Ｘ方向かＹ方向の場合
                ' 見附面積　算定
                WidthSanteiMain()
                HasiraHyoji()

                '
                ' 【通り芯】　描く（ＣＡＤデータ登録は、ＯＰＥＮ文で行われる）
                If IdoHyojiChk = False Then
                    Call SetugouKeisan() ' 接合判定（柱毎に）
                End If
                KanaguJikuHyoji() ' 金具・耐力壁軸と、その寸法の表示
                '
                ' ＣＡＤ【壁　数量・金物　表】
                '
                Call KabeSujikaiKasyo()

            ElseIf JikuHyoji = 3 Then
                ' ななめ方向の場合
                If IdoHyojiChk = False Then
                    Call SetugouKeisanNaname() ' ななめ壁接合判定（柱毎に）
                End If
                WidthSanteiNaname()
                HasiraHyojiNaname()
                KanaguJikuHyoji()
            
            End If
        '
        ' DXFデータ　表示
        '
        Else

            ' 中心軸表示
            If GamenY6 < 0 And GamenY5 > 0 Then
                ' DXF mode draws only this axis before DXFHyoji; it draws no grid and no level
                ' lines.
                gSub.DrawLine(System.Drawing.Pens.Orange, GamenX5, 0, GamenX6, 0) ' 黄色線で書く
            End If

            ' DXF表示
            Call DXFHyoji()

        End If

        ' 【終了の挨拶】　表示をＨＯＺＯＮＣＨＫでサイン
        stuvwxy = HozonCHK
        ' All six fields receive HozonCHK on every redraw, in both modes.
        stuuwxy = HozonCHK
        stuvvxy = HozonCHK
        stuvxxy = HozonCHK
        sttvwxy = HozonCHK
        stuwwxy = HozonCHK

        '
        ' ＣＡＤ　【用紙範囲　Ｚ両数字】　表示
        '
        Dim Moji_Width As Integer
        Dim Moji_Height As Integer

        Dim xx1 As Integer
        Dim xx2 As Integer

        ' Margin sizes are fixed at 30 and 20 pixels, converted to world units; at scaleFactor
        ' 0.05 they are 600 and 400.
        Moji_Width = CInt(Int(30 / scaleFactor))
        Moji_Height = CInt(Int(20 / scaleFactor))

        ' White strips cover the grid under the margins. The top strip is Moji_Height tall; the
        ' bottom strip and both side strips are Moji_Width wide.
        gSub.FillRectangle(System.Drawing.Brushes.White, GamenX5, GamenY5 - Moji_Height, GamenX6 - GamenX5, Moji_Height)
        gSub.FillRectangle(System.Drawing.Brushes.White, GamenX5, GamenY6, GamenX6 - GamenX5, Moji_Width)
        gSub.FillRectangle(System.Drawing.Brushes.White, GamenX5, GamenY6, Moji_Width, GamenY5 - GamenY6)
        gSub.FillRectangle(System.Drawing.Brushes.White, GamenX6 - Moji_Width, GamenY6, Moji_Width, GamenY5 - GamenY6)

        MyPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid

        ' The orange frame runs along the inner edges of the four strips.
        gSub.DrawRectangle(System.Drawing.Pens.Orange, GamenX5 + Moji_Width, GamenY6 + Moji_Width, _
                           GamenX6 - GamenX5 - Moji_Width * 2, GamenY5 - GamenY6 - Moji_Width - Moji_Height) ' 黄色線

        Dim Sen_String As String
        Sen_String = ""

        Dim font_size As Integer
        font_size = 300

        If scaleFactor > 0.04 Then
            font_size = CInt(Fix(font_size * 0.04 / scaleFactor))
        End If
        Dim Moji_Font As New Font("ＭＳ ゴシック", font_size, FontStyle.Regular)

        Dim StrFormat As New System.Drawing.StringFormat()
        Dim MeasuredString As SizeF

        Dim MojiX As Single
        Dim MojiY As Single

        '
        ' 【用紙範囲『Ｚ両数字（大字・マイナス）』】　表示
        '
        ' 鏡像表示
        gSub.ScaleTransform(1, -1)
        ' 【用紙範囲『Ｚ両数字（小字・マイナス）』】　表示
        font_size = 250
        ' Above scaleFactor 0.04 the size is reduced so that font_size times scaleFactor stays at
        ' 10, which stops on-screen text growing with zoom; at 0.08 it becomes 125.
        If scaleFactor > 0.04 Then
            font_size = CInt(Fix(font_size * 0.04 / scaleFactor))
        End If

        Moji_Font.Dispose()
        Moji_Font = New Font("ＭＳ Ｐゴシック", font_size, FontStyle.Regular)
        ' Ｚ方向　−
        If GamenY6 + Moji_Width < 0 And GamenY5 - Moji_Height > 0 Then
            ' With Y flipped back, a world height h is reached with MojiY = -h. This label is
            ' centred on y = 0 and right-aligned to end at the inner edge of the left strip, and
            ' it is drawn only when y = 0 lies between the bottom and top strips.
            Sen_String = "Z0"
            MeasuredString = gSub.MeasureString(Sen_String, Moji_Font, 3000, StrFormat)
            xx1 = GamenX5 + Moji_Width
            MojiX = CSng(xx1 - Math.Round(MeasuredString.Width, 0))
            MojiY = -Math.Round(MeasuredString.Height / 2, 0)
            ' 文字列書き出し
            gSub.DrawString(Sen_String, Moji_Font, System.Drawing.Brushes.Red, MojiX, MojiY)
        End If
        If DXF_HyojiChk = False Then
            '
            ' 【用紙範囲『Ｘ軸』】　表示
            '
            If GamenX5 + Moji_Width < 0 And GamenX6 - Moji_Width > 0 Then
                ' For JikuHyoji 3, NanameSinData(NTori, 0) picks the label: 4 gives Y0 and 3 gives
                ' X0.
                If JikuHyoji = 2 Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4) Then
                    Sen_String = "Y0"
                ElseIf JikuHyoji = 1 Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3) Then
                    Sen_String = "X0"
                End If
                MeasuredString = gSub.MeasureString(Sen_String, Moji_Font, 3000, StrFormat)
                xx2 = CInt(Math.Round(-MeasuredString.Width / 2, 0))
                MojiX = xx2
                ' The label is centred on x = 0 and placed in the bottom strip: -GamenY6 -
                ' Moji_Width is that strip's inner edge in the flipped space, moved 3 pixels
                ' further.
                MojiY = CSng(-GamenY6 - Moji_Width + Int(3 / scaleFactor))
                ' 文字列書き出し
                gSub.DrawString(Sen_String, Moji_Font, System.Drawing.Brushes.Red, MojiX, MojiY)
            End If
            '
            ' 【用紙範囲Ｚ両数字　１ＦＬ】　表示
            '
            Sen_String = "1FL"

            MeasuredString = gSub.MeasureString(Sen_String, Moji_Font, 3000, StrFormat)
            xx1 = GamenX5 + Moji_Width
            MojiX = CSng(xx1 - Math.Round(MeasuredString.Width, 0))
            ' Each floor label is right-aligned to the left strip and centred on its level line;
            ' subtracting 500 in the flipped space places it at world y 500.
            MojiY = -Math.Round(MeasuredString.Height / 2, 0) - 500

            ' 文字列書き出し
            gSub.DrawString(Sen_String, Moji_Font, System.Drawing.Brushes.Black, MojiX, MojiY)
            ' Labels follow Kaidate the same way the level lines do: 0 gives 1FL and RSL; 1 gives
            ' 1FL, 2FL and RSL at 6300; other values give 1FL, 2FL, 3FL and RSL at 9300.
            If Kaidate = 0 Then
                '２階建モード
                '
                ' 【用紙範囲『Ｚ両数字　２ＦＬ』】　表示
                '
                Sen_String = "RSL"

                MeasuredString = gSub.MeasureString(Sen_String, Moji_Font, 3000, StrFormat)
                xx1 = GamenX5 + Moji_Width
                MojiX = CSng(xx1 - Math.Round(MeasuredString.Width, 0))
                MojiY = -Math.Round(MeasuredString.Height / 2, 0) - 3300
                ' 文字列書き出し
                gSub.DrawString(Sen_String, Moji_Font, System.Drawing.Brushes.Black, MojiX, MojiY)
            Else
                '
                ' 【用紙範囲『Ｚ両数字　２ＦＬ』】　表示
                '
                Sen_String = "2FL"

                MeasuredString = gSub.MeasureString(Sen_String, Moji_Font, 3000, StrFormat)
                xx1 = GamenX5 + Moji_Width
                MojiX = CSng(xx1 - Math.Round(MeasuredString.Width, 0))
                MojiY = -Math.Round(MeasuredString.Height / 2, 0) - 3300
                ' 文字列書き出し
                gSub.DrawString(Sen_String, Moji_Font, System.Drawing.Brushes.Black, MojiX, MojiY)
                If Kaidate = 1 Then
                    ' ３階建モード
                    Sen_String = "RSL"

                    MeasuredString = gSub.MeasureString(Sen_String, Moji_Font, 3000, StrFormat)
                    xx1 = GamenX5 + Moji_Width
                    MojiX = CSng(xx1 - Math.Round(MeasuredString.Width, 0))
                    MojiY = -Math.Round(MeasuredString.Height / 2, 0) - 6300
                    ' 文字列書き出し
                    gSub.DrawString(Sen_String, Moji_Font, System.Drawing.Brushes.Black, MojiX, MojiY)
                Else
                    '
                    ' 【用紙範囲『Ｚ両数字　３ＦＬ』】　表示
                    '
                    Sen_String = "3FL"

                    MeasuredString = gSub.MeasureString(Sen_String, Moji_Font, 3000, StrFormat)
                    xx1 = GamenX5 + Moji_Width
                    MojiX = CSng(xx1 - Math.Round(MeasuredString.Width, 0))
                    MojiY = -Math.Round(MeasuredString.Height / 2, 0) - 6300
                    ' 文字列書き出し
                    gSub.DrawString(Sen_String, Moji_Font, System.Drawing.Brushes.Black, MojiX, MojiY)

                    '
                    ' 【用紙範囲『Ｚ両数字　ＲＳＬ』】　表示
                    '
                    Sen_String = "RSL"

                    MeasuredString = gSub.MeasureString(Sen_String, Moji_Font, 3000, StrFormat)
                    xx1 = GamenX5 + Moji_Width
                    MojiX = CSng(xx1 - Math.Round(MeasuredString.Width, 0))
                    MojiY = -Math.Round(MeasuredString.Height / 2, 0) - 9300
                    ' 文字列書き出し
                    gSub.DrawString(Sen_String, Moji_Font, System.Drawing.Brushes.Black, MojiX, MojiY)

                End If
            End If
        End If
        '
        ' 【終了の挨拶】　表示を【通り芯、移動】したら消す。
        IdoHyojiChk = False

        ' IdoHyojiChk was cleared just above, so SetugouKeisan or SetugouKeisanNaname is skipped
        ' only on the first redraw after the flag is set.
        If DXF_HyojiChk = True Then
            '
            ' 見附け面積　表示
            '
            Dim MojiBr As SolidBrush

            MojiBr = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 125, 0)))

            ' 14 pixels converted to world units, so this text keeps the same on-screen size at
            ' every zoom.
            font_size = CInt(Int(14 / scaleFactor))


            Moji_Font.Dispose()
            Moji_Font = New Font("ＭＳ Ｐゴシック", font_size, FontStyle.Bold)

            If JikuHyoji = 1 Then
                Sen_String = "Ｘ方向筋かい算定用"
                ' 見付面積
                If MitukeMensekiX(1) > 0 Then
                    Sen_String = Sen_String & "　見付面積　１階＝ " & Format(MitukeMensekiX(1), "0.00") & "㎡"
                    If Kaidate = 0 Then
                        ' ２階建モード
                    Else
                        Sen_String = Sen_String & "　２階＝ " & Format(MitukeMensekiX(2), "0.00") & "㎡"
                        If Kaidate <> 1 Then
                            Sen_String = Sen_String & "　３階＝ " & Format(MitukeMensekiX(3), "0.00") & "㎡"
                        End If
                    End If
                End If

            ElseIf JikuHyoji = 2 Then
                Sen_String = "Ｙ方向筋かい算定用"
                If MitukeMensekiY(1) > 0 Then

                    Sen_String = Sen_String & "　見付面積　１階＝ " & Format(MitukeMensekiY(1), "0.00") & "㎡"

                    If Kaidate <> 0 Then
                        Sen_String = Sen_String & "　２階＝ " & Format(MitukeMensekiY(2), "0.00") & "㎡"
                        If Kaidate <> 1 Then
                            Sen_String = Sen_String & "　３階＝ " & Format(MitukeMensekiY(3), "0.00") & "㎡"
                        End If
                    End If
                End If
            End If

            MeasuredString = gSub.MeasureString(Sen_String, Moji_Font, 10000, StrFormat)
            ' Drawn 1000 units right of the left strip; MojiY 600 in the flipped space puts the
            ' text at world y -600, below the axis.
            MojiX = CSng(GamenX5 + Moji_Width + 1000)
            MojiY = 600

            ' 文字列書き出し
            gSub.DrawString(Sen_String, Moji_Font, MojiBr, MojiX, MojiY)
            MojiBr.Dispose()
        Else
            '
            ' 【上部に表示　ＣＡＤ左下　ＸＹＺ】（毎回書く）
            '
            font_size = Int(10 * 20)

            ' Same cap as before, holding font_size times scaleFactor at 8 above scaleFactor 0.04.
            If scaleFactor > 0.04 Then
                font_size = CInt(Fix(font_size * 0.04 / scaleFactor))
            End If


            Moji_Font.Dispose()
            Moji_Font = New Font("ＭＳ Ｐゴシック", font_size, FontStyle.Regular)

            ' Labels fall on every second grid step (2 × GRID), at most 100 per side. With GRID
            ' "910" they read 1820, 3640 and so on, with a minus sign on the left side.
            For GRIDplusWW = 1 To 100
                x = CInt(Int(GRIDplusWW * Val(GRID) * 2))
                ' Stops once both label positions are beyond the side strips.
                If -x < GamenX5 + Moji_Width And x > GamenX6 - Moji_Width Then Exit For
                '
                ' ＣＡＤ【上部に表示　ＸＹＺ】
                '
                If x < GamenX6 - Moji_Width And x > GamenX5 + Moji_Width Then
                    ' （＋）Ｘ軸方向
                    Sen_String = CStr(x)
                    MeasuredString = gSub.MeasureString(Sen_String, Moji_Font, 4000, StrFormat)
                    xx1 = x
                    MojiX = CSng(xx1 - Math.Round(MeasuredString.Width / 2, 0))
                    MojiY = CSng(0 - GamenY6 - Moji_Width + Int(3 / scaleFactor))
                    ' 文字列書き出し
                    gSub.DrawString(Sen_String, Moji_Font, System.Drawing.Brushes.Black, MojiX, MojiY)
                End If
                If -x > GamenX5 + Moji_Width And -x < GamenX6 - Moji_Width Then
                    ' （−）Ｘ軸方向
                    Sen_String = "-" & CStr(x)
                    MeasuredString = gSub.MeasureString(Sen_String, Moji_Font, 4000, StrFormat)
                    xx1 = -x
                    MojiX = CSng(xx1 - Math.Round(MeasuredString.Width / 2, 0))
                    MojiY = CSng(0 - GamenY6 - Moji_Width + Int(3 / scaleFactor))
                    ' 文字列書き出し
                    gSub.DrawString(Sen_String, Moji_Font, System.Drawing.Brushes.Black, MojiX, MojiY)
                End If

            Next GRIDplusWW

        End If

        ' 鏡像表示
        gSub.ScaleTransform(1, -1)

        ' The second flip above restores the Y-up transform, so gSub keeps the transform set at
        ' the start of this call.
        MyPen.Dispose()
        Moji_Font.Dispose()
        StrFormat.Dispose()

    End Sub

End Class
