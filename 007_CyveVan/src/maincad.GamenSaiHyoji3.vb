' Redraws the elevation view on ritumen_bord by swapping in a fresh bitmap and rebuilding the
' form-level Graphics gSub. Its world transform puts the origin at mid-width and four fifths down
' (shifted by GentenX and GentenY), with Y pointing up at scale scaleFactor. The visible world
' rectangle STX..EDX by STY..EDY is derived from that transform and drives every later step: the
' Y=0 line, DXFHyoji, the white margin bands with an orange frame, and the labels. Labels are
' drawn after a second Y flip so glyphs stand upright, and the flip is undone on both exits. In
' DXF mode a heading with facade areas is drawn; otherwise the Z0, axis and floor labels and the
' horizontal scale numbers are drawn.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "描画用変数領域(サブルーチン内)の定義"

#End Region '描画用変数領域(サブルーチン内)の定義
#Region "立面描画サブルーチン"
    Private Sub GamenSaiHyoji3()

        Dim STX, STY As Integer 'ローカル左上座標
        Dim EDX, EDY As Integer 'ローカル右下座標
        Dim GRD As Integer
        Dim i, iY, WW, HH As Integer
        Dim myPen As Pen

        Dim MeasuredSize As SizeF
        Dim Text1 As String
        Dim myFont As Font
        Dim LocalPoint1, LocalPoint2 As Single
        Dim FormatField As StringFormat

        ' With this active, a failing statement is skipped and drawing continues with the next
        ' one, so a partly drawn image can result instead of an exception.
        On Error Resume Next

        '描画先とするImageオブジェクトを作成する
        If (ritumen_bord.Width < 10) Then
            ' Below 10 pixels in either dimension the redraw is skipped and the previous image
            ' stays.
            Exit Sub
        End If
        If (ritumen_bord.Height < 10) Then
            Exit Sub
        End If
        Dim aSub As New Bitmap(ritumen_bord.Width, ritumen_bord.Height)
        ' The new bitmap is installed before the old image is disposed, so the picture box never
        ' holds a disposed image; the old Graphics is disposed before gSub is recreated on the new
        ' bitmap.
        Dim oldImage As Image = ritumen_bord.Image
        If gSub IsNot Nothing Then gSub.Dispose()
        'ImageオブジェクトのGraphicsオブジェクトを作成する
        ritumen_bord.Image = aSub
        If oldImage IsNot Nothing Then oldImage.Dispose()
        gSub = Graphics.FromImage(ritumen_bord.Image)
        '滑らかな線にする
        gSub.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit

        wSub = ritumen_bord.Width
        hSub = ritumen_bord.Height
        ' Example: a 1000 by 500 pixel board with GentenX = GentenY = 0 puts the world origin at
        ' pixel (500, 400), so Y=0 lies four fifths down.
        gSub.TranslateTransform(wSub / 2 + wSub * GentenX, hSub * 4 / 5 + hSub * GentenY) 'ワールド座標系変換
        gSub.ScaleTransform(scaleFactor, -scaleFactor) 'ワールド座標系変換(セルズリターン)
        ' From here on wSub and hSub are in world units; at scaleFactor 0.05 the 1000 by 500 board
        ' becomes 20000 by 10000.
        wSub = Int(wSub / scaleFactor)
        hSub = Int(hSub / scaleFactor)

        ' Continuing the example, STX = -10000, EDX = 10000, EDY = 8000 at the top edge and STY =
        ' -2000 at the bottom edge, because Y points up.
        STX = Int(-wSub / 2 - wSub * GentenX)
        EDX = Int(wSub / 2 - wSub * GentenX)
        EDY = Int(hSub * 4 / 5 + hSub * GentenY)
        STY = Int(-hSub / 5 + hSub * GentenY)

        myPen = New Pen(ColorTranslator.FromOle(RGB(240, 240, 240))) '240
        '横線
        If (STY < 0 And EDY > 0) Then
            ' The ground line is drawn only when Y=0 falls inside the visible height.
            gSub.DrawLine(Pens.Orange, STX, 0, EDX, 0) 'Y=0 を移動
        End If


        'グリッドの表示
        Call DXFHyoji()

        ' The margins are fixed in screen pixels (30 for the sides and bottom, 20 for the top) and
        ' converted to world units, e.g. 600 and 400 at scaleFactor 0.05.
        WW = Int(30 / scaleFactor)
        HH = Int(20 / scaleFactor)

        'DXF背景

        gSub.FillRectangle(Brushes.White, STX, EDY - HH, EDX - STX, HH)

        ' The white bands on the bottom, left and right cover whatever was already drawn in the
        ' margins, where the labels are placed later.
        gSub.FillRectangle(Brushes.White, STX, STY, (EDX - STX), WW)
        gSub.FillRectangle(Brushes.White, STX, STY, WW, (EDY - STY))
        gSub.FillRectangle(Brushes.White, EDX - WW, STY, WW, (EDY - STY))
        myPen.DashStyle = Drawing2D.DashStyle.Solid
        ' The orange frame outlines the remaining drawing area, inset by WW on the sides and
        ' bottom and by HH at the top.
        gSub.DrawRectangle(Pens.Orange, STX + WW, STY + WW, EDX - STX - WW * 2, EDY - STY - WW - HH)

        '表示枠の描画
        Text1 = ""
        GRD = 300
        ' The font size is 300 up to scaleFactor 0.04; above that it becomes 12/scaleFactor, so
        ' text keeps about the same size on screen, e.g. 150 at 0.08.
        If scaleFactor > 0.04 Then
            GRD = Fix(GRD * 0.04 / scaleFactor)
        End If

        myFont = New System.Drawing.Font("ＭＳ ゴシック", GRD, FontStyle.Regular)
        '文字の位置を左詰めにする
        FormatField = New StringFormat()
        ' After this flip, text y coordinates are negated world heights, which is why each label's
        ' y below is written as minus a height.
        gSub.ScaleTransform(1, -1) 'ワールド座標系を元に戻す
        GRD = 250
        If scaleFactor > 0.04 Then
            GRD = Fix(GRD * 0.04 / scaleFactor)
        End If
        myFont.Dispose()
        myFont = New System.Drawing.Font("ＭＳ Ｐゴシック", GRD, FontStyle.Regular)
        ' Z0 is placed only when Y=0 lies inside the frame, right-aligned against the left frame
        ' edge and centred vertically on Y=0.
        If (STY + WW < 0 And EDY - HH > 0) Then
            Text1 = "Z0"
            '描画する文字列、フォント、描画先の四角を設定する
            MeasuredSize = gSub.MeasureString(Text1, myFont, 3000, FormatField)
            '文字数と１文字の高さから四角のサイズを計る
            LocalPoint1 = STX + WW - Round(MeasuredSize.Width, 0)
            LocalPoint2 = -Round(MeasuredSize.Height / 2, 0)
            gSub.DrawString(Text1, myFont, Brushes.Red, LocalPoint1, LocalPoint2)
        End If

        If (DXF_HyojiChk = False) Then
            If (STX + WW < 0 And EDX - WW > 0) Then
                ' Which axis name goes under X=0 depends on JikuHyoji, and for value 3 on whether
                ' NanameSinData(NTori, 0) is 4 or 3.
                If (JikuHyoji = 2) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4) Then
                    Text1 = "Y0"
                ElseIf (JikuHyoji = 1) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3) Then
                    Text1 = "X0"
                End If

                '描画する文字列、フォント、描画先の四角を設定する
                MeasuredSize = gSub.MeasureString(Text1, myFont, 3000, FormatField)
                '文字数と１文字の高さから四角のサイズを計る
                LocalPoint1 = Round(-MeasuredSize.Width / 2, 0)
                ' -STY - WW is the inner frame's bottom edge in flipped coordinates;
                ' Int(3/scaleFactor) drops the text three screen pixels below it.
                LocalPoint2 = -(STY) - WW + Int(3 / scaleFactor)
                gSub.DrawString(Text1, myFont, Brushes.Red, LocalPoint1, LocalPoint2)
            End If

            Text1 = "1FL"
            '描画する文字列、フォント、描画先の四角を設定する
            MeasuredSize = gSub.MeasureString(Text1, myFont, 3000, FormatField)
            '文字数と１文字の高さから四角のサイズを計る
            LocalPoint1 = STX + WW - Round(MeasuredSize.Width, 0)
            ' Floor labels sit at fixed world heights: 1FL at 500, the next level at 3300, then
            ' 6300 and 9300, each centred vertically on its height.
            LocalPoint2 = -Round(MeasuredSize.Height / 2, 0) - 500
            gSub.DrawString(Text1, myFont, Brushes.Black, LocalPoint1, LocalPoint2)

            ' Kaidate selects the storey count: 0 gives 1FL and RSL, 1 adds 2FL and moves RSL to
            ' 6300, and any other value also adds 3FL with RSL at 9300.
            If Kaidate = 0 Then
                Text1 = "RSL"
                '描画する文字列、フォント、描画先の四角を設定する
                MeasuredSize = gSub.MeasureString(Text1, myFont, 3000, FormatField)
                '文字数と１文字の高さから四角のサイズを計る
                LocalPoint1 = STX + WW - Round(MeasuredSize.Width, 0)
                LocalPoint2 = -Round(MeasuredSize.Height / 2, 0) - 3300
                gSub.DrawString(Text1, myFont, Brushes.Black, LocalPoint1, LocalPoint2)
            Else
                Text1 = "2FL"
                '描画する文字列、フォント、描画先の四角を設定する
                MeasuredSize = gSub.MeasureString(Text1, myFont, 3000, FormatField)
                '文字数と１文字の高さから四角のサイズを計る
                LocalPoint1 = STX + WW - Round(MeasuredSize.Width, 0)
                LocalPoint2 = -Round(MeasuredSize.Height / 2, 0) - 3300
                gSub.DrawString(Text1, myFont, Brushes.Black, LocalPoint1, LocalPoint2)

                If Kaidate = 1 Then
                    Text1 = "RSL"
                    '描画する文字列、フォント、描画先の四角を設定する
                    MeasuredSize = gSub.MeasureString(Text1, myFont, 3000, FormatField)
                    '文字数と１文字の高さから四角のサイズを計る
                    LocalPoint1 = STX + WW - Round(MeasuredSize.Width, 0)
                    LocalPoint2 = -Round(MeasuredSize.Height / 2, 0) - 6300
                    gSub.DrawString(Text1, myFont, Brushes.Black, LocalPoint1, LocalPoint2)
                Else
                    Text1 = "3FL"
                    '描画する文字列、フォント、描画先の四角を設定する
                    MeasuredSize = gSub.MeasureString(Text1, myFont, 3000, FormatField)
                    '文字数と１文字の高さから四角のサイズを計る
                    LocalPoint1 = STX + WW - Round(MeasuredSize.Width, 0)
                    LocalPoint2 = -Round(MeasuredSize.Height / 2, 0) - 6300
                    gSub.DrawString(Text1, myFont, Brushes.Black, LocalPoint1, LocalPoint2)

                    Text1 = "RSL"
                    '描画する文字列、フォント、描画先の四角を設定する
                    MeasuredSize = gSub.MeasureString(Text1, myFont, 3000, FormatField)
                    '文字数と１文字の高さから四角のサイズを計る
                    LocalPoint1 = STX + WW - Round(MeasuredSize.Width, 0)
                    LocalPoint2 = -Round(MeasuredSize.Height / 2, 0) - 9300
                    gSub.DrawString(Text1, myFont, Brushes.Black, LocalPoint1, LocalPoint2)
                End If
            End If
        End If

        '描画する文字列、フォント、描画先の四角を設定する
        If DXF_HyojiChk = True Then
            Dim br As New SolidBrush(ColorTranslator.FromOle(RGB(0, 125, 0)))
            ' In DXF mode the heading uses a bold font of 14 screen pixels converted to world
            ' units, instead of the 0.04 threshold rule.
            GRD = Int(14 / scaleFactor)
            myFont.Dispose()
            myFont = New System.Drawing.Font("ＭＳ Ｐゴシック", GRD, FontStyle.Bold)
            If JikuHyoji = 1 Then
                Text1 = "Ｘ方向筋かい算定用"
                ' Areas are appended only when the first-floor value is positive; upper floors
                ' follow Kaidate as the floor labels do, each shown with two decimals.
                If MitukeMensekiX(1) > 0 Then
                    Text1 = Text1 + "　見付面積　１階＝ " + Format(MitukeMensekiX(1), "0.00") + "㎡"
                    If Kaidate <> 0 Then
                        Text1 = Text1 + "　２階＝ " + Format(MitukeMensekiX(2), "0.00") + "㎡"
                        If Kaidate <> 1 Then
                            Text1 = Text1 + "　３階＝ " + Format(MitukeMensekiX(3), "0.00") + "㎡"
                        End If
                    End If
                End If
            ElseIf JikuHyoji = 2 Then ' XY方向区分計算
                Text1 = "Ｙ方向筋かい算定用"
                If MitukeMensekiY(1) > 0 Then
                    Text1 = Text1 + "　見付面積　１階＝ " + Format(MitukeMensekiY(1), "0.00") + "㎡"
                    If Kaidate <> 0 Then
                        Text1 = Text1 + "　２階＝ " + Format(MitukeMensekiY(2), "0.00") + "㎡"
                        If Kaidate <> 1 Then
                            Text1 = Text1 + "　３階＝ " + Format(MitukeMensekiY(3), "0.00") + "㎡"
                        End If
                    End If
                End If
            End If

            MeasuredSize = gSub.MeasureString(Text1, myFont, 10000, FormatField)
            '文字数と１文字の高さから四角のサイズを計る
            LocalPoint1 = STX + WW + 1000
            ' In the flipped system, y = 600 places the heading 600 world units below Y=0,
            ' starting 1000 units inside the left frame edge.
            LocalPoint2 = 600
            gSub.DrawString(Text1, myFont, br, LocalPoint1, LocalPoint2)

            ' Undoing the text flip before this early exit leaves gSub in the same Y-up world
            ' system as the normal path.
            gSub.ScaleTransform(1, -1) 'ワールド座標系を元に戻す
            br.Dispose()
            myFont.Dispose()
            myPen.Dispose()
            Exit Sub
        End If
        GRD = 200

        If scaleFactor > 0.04 Then
            ' The same threshold rule applies with a base of 200, giving 8/scaleFactor above 0.04.
            GRD = Fix(GRD * 0.04 / scaleFactor)
        End If

        myFont.Dispose()
        myFont = New System.Drawing.Font("ＭＳ Ｐゴシック", GRD, FontStyle.Regular)
        For i = 1 To 100
            ' Scale numbers fall every two grid spacings of the GRID text; with GRID = "455" they
            ' are 910, 1820, 2730 and so on, for at most 100 steps.
            iY = Int(i * Val(GRID) * 2)
            If -iY < STX + WW And iY > EDX - WW Then
                ' The loop ends once both the positive and the negative position lie past the
                ' frame; a number outside the frame on only one side is skipped while the other
                ' side continues.
                Exit For
            End If
            If iY < EDX - WW And iY > STX + WW Then
                Text1 = iY
                '描画する文字列、フォント、描画先の四角を設定する
                MeasuredSize = gSub.MeasureString(Text1, myFont, 4000, FormatField)
                '文字数と１文字の高さから四角のサイズを計る
                LocalPoint1 = iY - Round(MeasuredSize.Width / 2, 0)
                LocalPoint2 = -(STY) - WW + Int(3 / scaleFactor)
                gSub.DrawString(Text1, myFont, Brushes.Black, LocalPoint1, LocalPoint2)
            End If
            ' Negative positions get a minus sign and are centred on -iY, at the same height under
            ' the frame as the positive ones.
            If -iY > STX + WW And -iY < EDX - WW Then
                Text1 = "-" & iY

                '描画する文字列、フォント、描画先の四角を設定する
                MeasuredSize = gSub.MeasureString(Text1, myFont, 4000, FormatField)
                '文字数と１文字の高さから四角のサイズを計る
                LocalPoint1 = (-iY) - Round(MeasuredSize.Width / 2, 0)
                LocalPoint2 = -(STY) - WW + Int(3 / scaleFactor)
                gSub.DrawString(Text1, myFont, Brushes.Black, LocalPoint1, LocalPoint2)
            End If
        Next i

        ' Restoring the flip here matches the DXF exit, so both paths return with the same
        ' transform.
        gSub.ScaleTransform(1, -1) 'ワールド座標系を元に戻す
        myFont.Dispose()
        myPen.Dispose()
        Exit Sub
    End Sub
#End Region '2ページ目立面画像描画サブルーチン
End Class
