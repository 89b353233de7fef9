' Sets up and draws an A3 print grid on a Graphics. It first picks a scale from the four extents
' MaxWidthX1/X2/Y1/Y2 (element 1), then leaves a centred, y-up world transform on g. Next it draws
' a frame, centre axes, axis labels and optional dotted grid lines in those world units. The
' fields GridBairitu, ww_width and ww_height keep the scale and frame half-size after the call.
' Text is drawn with y flipped back so it reads upright, and the flip is undone before each line
' is drawn.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Threading
Partial Public Class insatu
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The translate and scale below compose with any transform g already carries.
    ''' </summary>
    Private Sub グリッド作図Ａ３(ByVal g As Graphics)

        Dim pn As New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim bsh As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim x As Integer
        Dim msize As Single = 9
        Dim f As New Font(InsatuFont, msize, FontStyle.Regular)
        Dim px, py As Single
        Dim sf As New StringFormat()
        Dim ary(4) As Single
        Eps = 0.000001

        'プリンタにあわせて0.2632後述の印刷図形と大きさをあわせる
        GridBairitu = 1 '0.2632
        Dim wk As Object
        Dim gridPos As Single

        'X1、X2、Y1、Y2のうち、ランナー数が2以上のときの最大幅と長さを求める
        If (MaxWidthX1(1) > -13000) And (MaxWidthX2(1) < 13000) And (MaxWidthY1(1) > -8000) And (MaxWidthY2(1) < 8000) Then
            wk = (13000 - Math.Abs(MaxWidthX1(1))) / 15000
            If (wk > (13000 - Math.Abs(MaxWidthX2(1))) / 15000) Then
                wk = (13000 - Math.Abs(MaxWidthX2(1))) / 15000
            End If
            If (wk > (8000 - Math.Abs(MaxWidthY1(1))) / 10000) Then
                wk = (8000 - Math.Abs(MaxWidthY1(1))) / 10000
            End If
            If (wk > (8000 - Math.Abs(MaxWidthY2(1))) / 10000) Then
                wk = (8000 - Math.Abs(MaxWidthY2(1))) / 10000
            End If
            ' Example: X1=-10000, X2=10000, Y1=-5000, Y2=5000 give margins 0.2, 0.2, 0.3 and 0.3,
            ' so wk=0.2 and GridBairitu=1/0.8=1.25. The frame becomes 12000 by 8000.
            GridBairitu = 1 / (1 - wk)
            ww_width = 15000 / GridBairitu
            ww_height = 10000 / GridBairitu
        Else
            wk = (Math.Abs(MaxWidthX1(1)) - 13000) / 15000
            If (wk < (Math.Abs(MaxWidthX2(1)) - 13000) / 15000) Then
                wk = (Math.Abs(MaxWidthX2(1)) - 13000) / 15000
            End If
            If (wk < (Math.Abs(MaxWidthY1(1)) - 8000) / 10000) Then
                wk = (Math.Abs(MaxWidthY1(1)) - 8000) / 10000
            End If
            If (wk < (Math.Abs(MaxWidthY2(1)) - 8000) / 10000) Then
                wk = (Math.Abs(MaxWidthY2(1)) - 8000) / 10000
            End If
            ' Example: X1=-10000, X2=16000, Y1=-5000, Y2=5000 give a largest overflow of
            ' 3000/15000=0.2, so GridBairitu=1/1.2. The frame grows to 18000 by 12000.
            GridBairitu = 1 / (1 + wk)
            ww_width = 15000 / GridBairitu
            ww_height = 10000 / GridBairitu
        End If
        ' Example: 1.25 becomes 0.014375 page units per world unit.
        GridBairitu = GridBairitu * 0.0115
        ' The origin moves to the page centre, shifted 13 units down. The negative y scale makes
        ' world y point up on the page.
        g.TranslateTransform(PrWidth / 2, PrHeight / 2 + 13)
        g.ScaleTransform(GridBairitu, -GridBairitu)

        ' Lets the form process pending messages before drawing starts.
        System.Threading.Thread.Sleep(100)
        System.Windows.Forms.Application.DoEvents()

        ' With GRIDinsatuCHK set, only the transform stays on g and nothing is drawn.
        If GRIDinsatuCHK = True Then Exit Sub

        'GRIDつんつん
        ary(1) = ww_width
        ary(2) = ww_height

        pn.Dispose()
        ' The frame is ±ww_width by ±ww_height with 30-wide sides and 20-wide dash-dot centre
        ' axes. The colour option only switches orange for black.
        If Me.Checkカラー印刷.Checked = True Then
            pn = New System.Drawing.Pen(Brushes.Orange)
            pn.Width = 30
            pn.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
            g.DrawLine(pn, -ary(1), ary(2), -ary(1), -ary(2))
            g.DrawLine(pn, ary(1), ary(2), ary(1), -ary(2))
            g.DrawLine(pn, -ary(1), -ary(2), ary(1), -ary(2))
            g.DrawLine(pn, -ary(1), ary(2), ary(1), ary(2))
            pn.Width = 20
            pn.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
            g.DrawLine(pn, 0, ary(2), 0, -ary(2))
            g.DrawLine(pn, -ary(1), 0, ary(1), 0)
        Else
            pn = New System.Drawing.Pen(Brushes.Black)
            pn.Width = 30
            pn.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
            g.DrawLine(pn, -ary(1), ary(2), -ary(1), -ary(2))
            g.DrawLine(pn, ary(1), ary(2), ary(1), -ary(2))
            g.DrawLine(pn, -ary(1), -ary(2), ary(1), -ary(2))
            g.DrawLine(pn, -ary(1), ary(2), ary(1), ary(2))
            pn.Width = 20
            pn.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
            g.DrawLine(pn, 0, ary(2), 0, -ary(2))
            g.DrawLine(pn, -ary(1), 0, ary(1), 0)
        End If

        bsh.Dispose()
        If Me.Checkカラー印刷.Checked = True Then
            bsh = New SolidBrush(Color.Red)
        Else
            bsh = New SolidBrush(Color.Black)
        End If
        ' Flipping y again makes world y point down so strings are not mirrored. Here +ww_height
        ' is the frame edge drawn at -ww_height, so labels sit just outside that edge.
        g.ScaleTransform(1, -1)
        ' Example: 900/(1+0.014375) ≈ 887.3. When HeimenBairitu is exactly 1.4 it becomes
        ' Fix(633.8)=633.
        msize = 900 / (1 + GridBairitu)
        If HeimenBairitu = 1.4 Then
            msize = Fix(msize / 1.4)
        End If
        f.Dispose()
        ' Only the exact name "ＭＳ ゴシック" picks the proportional gothic face; any other value gives
        ' the proportional Mincho face.
        If InsatuFont = "ＭＳ ゴシック" Then
            f = New Font("ＭＳ Ｐゴシック", msize, FontStyle.Regular)
        Else
            f = New Font("ＭＳ Ｐ明朝", msize, FontStyle.Regular)
        End If
        W = "X0"
        Dim stringSize As SizeF = g.MeasureString(W, f, 2000, sf)
        px = PLeft - (stringSize.Width / 2)
        py = ww_height + (stringSize.Height / 2)
        g.DrawString(W, f, bsh, px, py)

        W = "Y0"
        stringSize = g.MeasureString(W, f, 2000, sf)
        ' Y0 sits 100 world units right of the frame, centred on y=0.
        px = PLeft + ww_width + 100
        py = (-stringSize.Height / 2)
        g.DrawString(W, f, bsh, px, py)

        ' Back to y-up for line drawing.
        g.ScaleTransform(1, -1)

        bsh.Dispose()
        bsh = New SolidBrush(Color.Black)
        msize = 600 / (1 + GridBairitu)
        If HeimenBairitu = 1.4 Then
            msize = Fix(msize / 1.4)
        End If
        f.Dispose()
        If InsatuFont = "ＭＳ ゴシック" Then
            f = New Font("ＭＳ Ｐゴシック", msize, FontStyle.Regular)
        Else
            f = New Font("ＭＳ Ｐ明朝", msize, FontStyle.Regular)
        End If
        ' xF starts at 1, so the first pass only flips it and skips. Only even multiples of GRID
        ' get labels and lines, e.g. GRID "500" gives 1000, 2000 and so on.
        Dim xF As Integer = 1
        For x = 1 To 100
            ' If Val(GRID) is 0, every gridPos is 0 and all 100 passes run.
            gridPos = Int(x * Val(GRID))
            If gridPos > ww_width Then Exit For
            If xF = 0 Then
                xF = 1
                ' Each label pair sits inside its own flip and flip-back, so the grid lines below
                ' are drawn y-up.
                g.ScaleTransform(1, -1)
                W = gridPos
                stringSize = g.MeasureString(W, f, 2000, sf)
                '-----上
                px = PLeft + gridPos - (stringSize.Width / 2)
                py = ww_height + (stringSize.Height / 2)
                g.DrawString(W, f, bsh, px, py)
                '---・↓
                W = -gridPos
                stringSize = g.MeasureString(W, f, 2000, sf)
                px = PLeft - gridPos - (stringSize.Width / 2)
                py = ww_height + (stringSize.Height / 2)
                g.DrawString(W, f, bsh, px, py)
                g.ScaleTransform(1, -1)
            Else
                xF = 0
                Continue For
            End If

            If Checkグリッド印刷.Checked = True Then
                ' The previous pen is disposed before each replacement, so only the last one is
                ' left for the final Dispose.
                pn.Dispose()
                pn = New System.Drawing.Pen(Brushes.Black)
                pn.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
                pn.Width = 10

                ary(1) = ww_width
                ary(2) = ww_height
                ary(3) = gridPos
                ' Vertical dotted lines at ±gridPos span the full frame height.
                g.DrawLine(pn, ary(3), -ary(2), ary(3), ary(2))
                g.DrawLine(pn, -ary(3), -ary(2), -ary(3), ary(2))

            End If

        Next

        xF = 1
        For x = 1 To 100
            gridPos = Int(x * Val(GRID))

            ' The horizontal grid is bounded by ww_height instead of ww_width.
            If gridPos > ww_height Then Exit For  '図面の倍率により使い分ける

            If xF = 0 Then
                xF = 1
                g.ScaleTransform(1, -1)
                W = gridPos
                stringSize = g.MeasureString(W, f, 2000, sf)
                px = PLeft + ww_width + 100
                ' In flipped coordinates the label for +gridPos goes at -gridPos, which is world
                ' y=+gridPos. Half the text height is subtracted to centre it on its line.
                py = -gridPos - Math.Round(stringSize.Height / 2, 1)
                g.DrawString(W, f, bsh, px, py)

                W = -gridPos
                stringSize = g.MeasureString(W, f, 2000, sf)
                px = PLeft + ww_width + 100
                py = gridPos - Math.Round(stringSize.Height / 2, 1)

                g.DrawString(W, f, bsh, px, py)
                g.ScaleTransform(1, -1)

            Else
                xF = 0
                Continue For
            End If

            If Checkグリッド印刷.Checked = True Then
                pn.Dispose()
                pn = New System.Drawing.Pen(Brushes.Black)
                pn.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
                pn.Width = 10

                ary(1) = ww_width
                ary(2) = ww_height
                ary(3) = gridPos
                ' Horizontal dotted lines at ±gridPos span the full frame width.
                g.DrawLine(pn, -ary(1), ary(3), ary(1), ary(3))
                g.DrawLine(pn, -ary(1), -ary(3), ary(1), -ary(3))

            End If

        Next x

        bsh.Dispose()
        f.Dispose()
        pn.Dispose()
    End Sub

    ''' <summary>
    ''' Compared only to exactly 1.4, which shrinks label fonts by that factor.
    ''' </summary>
    Private HeimenBairitu As Object
    ''' <summary>
    ''' Ends as the page-units-per-world-unit factor given to ScaleTransform.
    ''' </summary>
    Private GridBairitu As Object

    ''' <summary>
    ''' Half-width and half-height of the frame in world units, also the bounds that end the grid
    ''' loops.
    ''' </summary>
    Private ww_width As Object
    Private ww_height As Object

End Class
