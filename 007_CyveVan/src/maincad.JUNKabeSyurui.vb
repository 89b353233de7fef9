' Works out display text, colours and outline drawing for a floor-plan (伏図) view on the maincad
' form, using shared state such as the CadData rows, Kaisu, the Sankaku and Takaku point arrays
' and the Graphics object g. JUNKabeSyurui writes its label into the form field Syurui for its
' callers to read. KabeRyoCheck first fills the required-wall-quantity (HituyoKabeRyo) arrays and
' only then colours the two wall-quantity labels from them. The drawing routines draw on g with
' integer coordinates from Int(Val(...)).
Option Explicit On
Imports System.Drawing.Drawing2D
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '三角点移動


    '床伏図表示
    Dim Syurui As String


    ''' <summary>
    ''' Builds a short label from the current wall row: column 10 picks the circled digit and column
    ''' 9 picks the trailing word, so a row with column 10 = 3 and column 9 = 4 yields "③ 中". If
    ''' column 9 is not 1 to 5, Syurui is left as "" whatever column 10 holds.
    ''' </summary>
    Private Sub JUNKabeSyurui()
        Syurui = ""

        If CadData(KabeNumber, 10) = 1 Then
            If CadData(KabeNumber, 9) = 1 Then
                Syurui = "① 準"
            ElseIf CadData(KabeNumber, 9) = 2 Then
                Syurui = "① 戸"
            ElseIf CadData(KabeNumber, 9) = 3 Then
                Syurui = "① 大"
            ElseIf CadData(KabeNumber, 9) = 4 Then
                Syurui = "① 中"
            ElseIf CadData(KabeNumber, 9) = 5 Then
                Syurui = "① 小"
            End If
        ElseIf CadData(KabeNumber, 10) = 2 Then
            If CadData(KabeNumber, 9) = 1 Then
                Syurui = "② 準"
            ElseIf CadData(KabeNumber, 9) = 2 Then
                Syurui = "② 戸"
            ElseIf CadData(KabeNumber, 9) = 3 Then
                Syurui = "② 大"
            ElseIf CadData(KabeNumber, 9) = 4 Then
                Syurui = "② 中"
            ElseIf CadData(KabeNumber, 9) = 5 Then
                Syurui = "② 小"
            End If
        ElseIf CadData(KabeNumber, 10) = 3 Then
            If CadData(KabeNumber, 9) = 1 Then
                Syurui = "③ 準"
            ElseIf CadData(KabeNumber, 9) = 2 Then
                Syurui = "③ 戸"
            ElseIf CadData(KabeNumber, 9) = 3 Then
                Syurui = "③ 大"
            ElseIf CadData(KabeNumber, 9) = 4 Then
                Syurui = "③ 中"
            ElseIf CadData(KabeNumber, 9) = 5 Then
                Syurui = "③ 小"
            End If
        ElseIf CadData(KabeNumber, 10) = 4 Then
            If CadData(KabeNumber, 9) = 1 Then
                Syurui = "④ 準"
            ElseIf CadData(KabeNumber, 9) = 2 Then
                Syurui = "④ 戸"
            ElseIf CadData(KabeNumber, 9) = 3 Then
                Syurui = "④ 大"
            ElseIf CadData(KabeNumber, 9) = 4 Then
                Syurui = "④ 中"
            ElseIf CadData(KabeNumber, 9) = 5 Then
                Syurui = "④ 小"
            End If
        ElseIf CadData(KabeNumber, 10) = 5 Then
            If CadData(KabeNumber, 9) = 1 Then
                Syurui = "⑤ 準"
            ElseIf CadData(KabeNumber, 9) = 2 Then
                Syurui = "⑤ 戸"
            ElseIf CadData(KabeNumber, 9) = 3 Then
                Syurui = "⑤ 大"
            ElseIf CadData(KabeNumber, 9) = 4 Then
                Syurui = "⑤ 中"
            ElseIf CadData(KabeNumber, 9) = 5 Then
                Syurui = "⑤ 小"
            End If
        Else
            ' Catch-all: any column-10 value other than 1 to 5, including 0, gets the ⑥ prefix.
            If CadData(KabeNumber, 9) = 1 Then
                Syurui = "⑥ 準"
            ElseIf CadData(KabeNumber, 9) = 2 Then
                Syurui = "⑥ 戸"
            ElseIf CadData(KabeNumber, 9) = 3 Then
                Syurui = "⑥ 大"
            ElseIf CadData(KabeNumber, 9) = 4 Then
                Syurui = "⑥ 中"
            ElseIf CadData(KabeNumber, 9) = 5 Then
                Syurui = "⑥ 小"
            End If
        End If
    End Sub

    Private Sub KabeRyoCheck()
        Dim i As Integer

        ' With Kaisu = 4 nothing is recomputed and the label colours keep whatever they had
        ' before.
        If Kaisu = 4 Then Exit Sub

        ' Each required value is the larger of the wind (Huatuji) and seismic (Jisinji) figures,
        ' for example X wind 12.5 and seismic 15 gives 15. A tie takes the wind value, which is
        ' the same number.
        For i = 1 To 3    '要壁量ＸＹの代入（釣り合い確認表用）
            If HuatujiKabeRyoX(i) < JisinjiKabeRyo(i) Then
                HituyoKabeRyoX(i) = JisinjiKabeRyo(i)
            Else
                HituyoKabeRyoX(i) = HuatujiKabeRyoX(i)
            End If
            If HuatujiKabeRyoY(i) < JisinjiKabeRyo(i) Then
                HituyoKabeRyoY(i) = JisinjiKabeRyo(i)
            Else
                HituyoKabeRyoY(i) = HuatujiKabeRyoY(i)
            End If
        Next
        ' The Seino arrays are filled only for indexes 1 and 2.
        For i = 1 To 2    '要壁量ＸＹの代入（釣り合い確認表用）
            If Seino_HuatujiKabeRyoX(i) < Seino_JisinjiKabeRyo(i) Then
                Seino_HituyoKabeRyoX(i) = Seino_JisinjiKabeRyo(i)
            Else
                Seino_HituyoKabeRyoX(i) = Seino_HuatujiKabeRyoX(i)
            End If
            If Seino_HuatujiKabeRyoY(i) < Seino_JisinjiKabeRyo(i) Then
                Seino_HituyoKabeRyoY(i) = Seino_JisinjiKabeRyo(i)
            Else
                Seino_HituyoKabeRyoY(i) = Seino_HuatujiKabeRyoY(i)
            End If
        Next

        ' Mode 5 leaves before any colour change, so both labels keep their previous colours.
        If WorkSentakuSyile = 5 Then Exit Sub      '塔状比（当然に偏心率はOK）
        ' Both Label壁量Ｘ and Label壁量Ｙ are reset to black here.
        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then      '耐震基準表ＮＧ
            Label壁量Ｘ.ForeColor = Color.Black
            Label壁量Ｙ.ForeColor = Color.Black
            Exit Sub
        End If
        ' A label turns red only when the required amount is strictly greater than the summed
        ' amount, for example required 15 against sum 14; equal values give blue.
        If WorkSentakuSyile = 9 Then
            If Seino_HituyoKabeRyoX(Kaisu) > Seino_SumKabeRyoX(Kaisu) Then
                Label壁量Ｘ.ForeColor = Color.Red
            Else
                Label壁量Ｘ.ForeColor = Color.Blue
            End If
            If Seino_HituyoKabeRyoY(Kaisu) > Seino_SumKabeRyoY(Kaisu) Then
                Label壁量Ｙ.ForeColor = Color.Red
            Else
                Label壁量Ｙ.ForeColor = Color.Blue
            End If
        Else
            If HituyoKabeRyoX(Kaisu) > SumKabeRyoX1(Kaisu) Then
                Label壁量Ｘ.ForeColor = Color.Red
            Else
                Label壁量Ｘ.ForeColor = Color.Blue
            End If
            If HituyoKabeRyoY(Kaisu) > SumKabeRyoY1(Kaisu) Then
                Label壁量Ｙ.ForeColor = Color.Red
            Else
                Label壁量Ｙ.ForeColor = Color.Blue
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws a thick red polyline through consecutive Takaku points, starting at index 1. The pen
    ''' is 80 units wide in g's current coordinate space.
    ''' </summary>
    Private Sub TakakuLine()
        Dim i, j As Integer
        Dim myPen As Pen
        Dim kx(4) As Integer
        myPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
        myPen.Width = 80
        ' From here on, a failed conversion or draw skips silently to the next statement, so a bad
        ' point drops its segment instead of raising.
        On Error Resume Next
        If TakakuCount <= 2 Then Exit Sub
        ' With TakakuCount = 5 the loop joins 1–2, 2–3 and 3–4. The point at index TakakuCount - 1
        ' is the last one used, and a count of 2 or less draws nothing.
        For i = 1 To TakakuCount - 2
            ' Val reads the leading number from the value and Int rounds it down, so "123.7"
            ' becomes 123 and "-2.5" becomes -3.
            kx(1) = Int(Val(TakakuX(i)))
            kx(2) = Int(Val(TakakuY(i)))
            kx(3) = Int(Val(TakakuX(i + 1)))
            kx(4) = Int(Val(TakakuY(i + 1)))
            g.DrawLine(myPen, kx(1), kx(2), kx(3), kx(4))
        Next
    End Sub

    ''' <summary>
    ''' Draws one thin red segment between Sankaku points 0 and 1. Errors are suppressed in the same
    ''' way as in TakakuLine.
    ''' </summary>
    Private Sub SankakuLine()
        Dim kx(4) As Integer
        Dim myPen As Pen
        myPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
        On Error Resume Next
        kx(1) = Int(SankakuX(0))
        kx(2) = Int(SankakuY(0))
        kx(3) = Int(SankakuX(1))
        kx(4) = Int(SankakuY(1))
        g.DrawLine(myPen, kx(1), kx(2), kx(3), kx(4))
    End Sub

    '三角ＰＬ内ペイント（伏図内ペイント）    'fillpolygon
    Private Sub SankakuPaint1()
        ' Fills and outlines the triangle formed by Sankaku points 0, 1 and 2, then may print the
        ' room name Situmei2 at its centroid. The colours depend on WorkStyle, WorkSentakuSyile,
        ' YukaZokuSei and two menu checks.
        Dim kx(), ky() As Integer
        Dim i As Integer
        Dim f1 As Integer
        Dim myFont As Font
        ' The font shrinks as scaleFactor grows past 0.04: 0.08 gives Fix(125) = 125 and 0.1 gives
        ' 100. At or below 0.04 it stays at 250.
        f1 = 250
        If scaleFactor > 0.04 Then
            f1 = Fix(f1 * 0.04 / scaleFactor)
        End If
        myFont = New Font("ＭＳ ゴシック", f1, FontStyle.Regular)

        Dim myPointGroup As Point() = New Point(2) {}
        Dim myBrush As SolidBrush
        Dim myPen As Pen
        Dim myStringFormat As StringFormat
        Dim myFontSize As SizeF
        Dim nposX, nposY As Single

        myStringFormat = New StringFormat
        ' Placeholder points only; the ReDim further down discards them before any drawing.
        myPointGroup(0) = New Point(-3000, -3000)
        myPointGroup(1) = New Point(-1000, -3000)
        myPointGroup(2) = New Point(-2500, -500)

        myPen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Try

        ReDim kx(3), ky(3)

        ' All four Sankaku points are copied and converted, but only the first three form the
        ' polygon.
        aaaX(0) = CSng(SankakuX(0))
        aaaY(0) = CSng(SankakuY(0))
        aaaX(1) = CSng(SankakuX(1))
        aaaY(1) = CSng(SankakuY(1))
        aaaX(2) = CSng(SankakuX(2))
        aaaY(2) = CSng(SankakuY(2))
        aaaX(3) = CSng(SankakuX(3))
        aaaY(3) = CSng(SankakuY(3))

        For i = 0 To 3
            kx(i) = Int(Val(aaaX(i)))
            ky(i) = Int(Val(aaaY(i)))
        Next
        '多角形は　０→１→２順
        ReDim myPointGroup(2)
        myPointGroup(0) = New Point(kx(0), ky(0))
        myPointGroup(1) = New Point(kx(1), ky(1))
        myPointGroup(2) = New Point(kx(2), ky(2))

        '鋼ブレースの場合は色を変更する（床塗りつぶしなし）
        If WorkStyle = 4 Or WorkStyle = 5 Or WorkStyle = 6 Or WorkStyle = 110 Then
            ' Brace work styles replace the default pen and brush with magenta and pink and always
            ' fill. Each old pen or brush is disposed before it is replaced, so Finally releases
            ' only the current ones.
            myPen.Dispose()
            myPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
            myBrush.Dispose()
            myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 204, 255)))
            g.FillPolygon(myBrush, myPointGroup, FillMode.Winding)
            g.DrawPolygon(myPen, myPointGroup)

            If 部屋名表示ToolStripMenuItem.Checked = True Then
                ' Exit Sub inside the Try still runs the Finally block, so the font, pen and brush
                ' are disposed on these early returns too.
                If SitumeiHyoji = 1 Then Exit Sub
                If Heyamei = "0" Then Exit Sub    '部屋名あり
                ' Mirrors the y axis so the string is drawn in mirrored space, with its y
                ' coordinate negated to land at the same place. The matching call after DrawString
                ' cancels the mirror, because two mirrors make the identity.
                g.ScaleTransform(1, -1)
                myBrush.Dispose()
                myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                ' kx(0) and ky(0) are overwritten with the integer centroid. For (0,0), (3000,0)
                ' and (0,3000) this is (1000,1000), and with a measured text size of 600×250 the
                ' text origin becomes (700, -1125), which centres it.
                kx(0) = Int((Val(kx(0)) + Val(kx(1)) + Val(kx(2))) / 3)
                ky(0) = Int((Val(ky(0)) + Val(ky(1)) + Val(ky(2))) / 3)
                ' Measured with gM here but with g in the non-brace branch; the width limit of
                ' 3000 lets MeasureString wrap long names.
                myFontSize = gM.MeasureString(Situmei2, myFont, 3000, myStringFormat)
                nposX = CSng(kx(0) - Math.Round(myFontSize.Width / 2, 0))
                nposY = CSng(-ky(0) - Math.Round(myFontSize.Height / 2, 0))
                g.DrawString(Situmei2, myFont, myBrush, nposX, nposY)
                g.ScaleTransform(1, -1)
            End If
        Else
            ' Fill happens only when the menu item is checked. In mode 0 the colour comes from
            ' YukaZokuSei, mode 10 gets a pale yellow, and any other mode keeps the initial pale
            ' cyan brush.
            If 床入力時塗床表示ToolStripMenuItem.Checked = True Then    '建具伏図（床なし）
                If WorkSentakuSyile = 0 Then
                    myBrush.Dispose()
                    If YukaZokuSei = 1 Then
                        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(215, 215, 255)))
                    ElseIf YukaZokuSei = 2 Then
                        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(235, 235, 235)))
                    Else  '外壁
                        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
                    End If
                ElseIf WorkSentakuSyile = 10 Then
                    myBrush.Dispose()
                    myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 255, 235)))
                End If
                g.FillPolygon(myBrush, myPointGroup, FillMode.Winding)
            End If

            ' The outline pen is rebuilt in the same blue as the initial pen, whichever fill was
            ' used.
            myPen.Dispose()
            myPen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
            g.DrawPolygon(myPen, myPointGroup)

            If 部屋名表示ToolStripMenuItem.Checked = True Then
                If SitumeiHyoji = 1 Then Exit Sub
                If Heyamei = "0" Then Exit Sub    '部屋名あり
                g.ScaleTransform(1, -1)
                myBrush.Dispose()
                myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
                kx(0) = Int((Val(kx(0)) + Val(kx(1)) + Val(kx(2))) / 3)
                ky(0) = Int((Val(ky(0)) + Val(ky(1)) + Val(ky(2))) / 3)
                myFontSize = g.MeasureString(Situmei2, myFont, 3000, myStringFormat)
                nposX = CSng(kx(0) - Math.Round(myFontSize.Width / 2, 0))
                nposY = CSng(-ky(0) - Math.Round(myFontSize.Height / 2, 0))
                g.DrawString(Situmei2, myFont, myBrush, nposX, nposY)
                g.ScaleTransform(1, -1)
            End If
        End If
        Finally
            ' Runs on normal completion, on the early Exit Sub returns and on exceptions.
            myFont.Dispose()
            myPen.Dispose()
            myBrush.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' For floors 2 and 3, draws in grey the line elements of the floor below, meaning rows whose
    ''' column 8 equals Kaisu - 1 and whose column 0 is 2, 5 or 500. A row is dotted when column 5
    ''' holds "Bal" and solid otherwise.
    ''' </summary>
    Private Sub SitanoKaiHyoji()
        Dim i As Integer
        Dim myPen As Pen
        Dim lx(4) As Integer
        Dim Sikii As String
        myPen = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))

        Sikii = ""
        If LineCount = 0 Then Exit Sub

        For i = 1 To LineCount
            ' For Kaisu 1 or 4 the loop still runs but draws nothing.
            If Kaisu = 2 Or Kaisu = 3 Then
                If CadData(i, 8) = Kaisu - 1 Then
                    Sikii = ""
                    ' Sikii is reset for every row and takes column 5 only when that value has no
                    ' leading number (Val gives 0). A numeric column 5 therefore never matches
                    ' "Bal" and is drawn solid.
                    If (CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 500) And Val(CadData(i, 5)) = 0 Then
                        Sikii = CadData(i, 5)
                    End If
                    If (CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 500) And Sikii = "Bal" Then
                        lx(1) = Int(Val(CadData(i, 1)))
                        lx(2) = Int(Val(CadData(i, 2)))
                        lx(3) = Int(Val(CadData(i, 3)))
                        lx(4) = Int(Val(CadData(i, 4)))
                        myPen.Width = 1
                        myPen.DashStyle = DashStyle.Dot
                        g.DrawLine(myPen, lx(1), lx(2), lx(3), lx(4))
                    ElseIf CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 500 Then
                        lx(1) = Int(Val(CadData(i, 1)))
                        lx(2) = Int(Val(CadData(i, 2)))
                        lx(3) = Int(Val(CadData(i, 3)))
                        lx(4) = Int(Val(CadData(i, 4)))
                        myPen.Width = 1
                        myPen.DashStyle = DashStyle.Solid
                        g.DrawLine(myPen, lx(1), lx(2), lx(3), lx(4))
                    End If
                End If
            End If
        Next
    End Sub

End Class
