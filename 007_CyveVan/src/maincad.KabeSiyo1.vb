' Three legend layouts and a startup warning for the maincad form, all in this part of the class.
' KabeSiyo1, KabeSiyo2 and KabeSiyo3 each rebuild the shared Panel筋かい表/GroupBox54 legend from
' scratch: they set visibility, label text, colours, positions and line coordinates, so whichever
' one is called last decides the legend's appearance. DesumiChk only reads LineCount, SinCount and
' CadData and warns the user; it changes no data.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "出隅柱が指定されているかのチェック"
    Private Sub DesumiChk()

        ' There is nothing to check until both counts are non-zero, so an empty drawing produces
        ' no warning.
        If LineCount = 0 Then Exit Sub
        If SinCount = 0 Then Exit Sub

        Dim i As Integer

        ' The scan stops at the first row whose column 0 holds 9. The message box is reached only
        ' when no row from 1 to LineCount has that value.
        For i = 1 To LineCount
            If CadData(i, 0) = 9 Then Exit Sub
        Next i

        MessageBox.Show("出隅柱が、１つも指定されていません。" & vbCr & vbCr & _
        "このままでは、軸組図に表示される両端柱を、出隅柱として、計算します。" & vbCr & vbCr & _
        "必要ならば、各階共「柱入力」「出隅柱」で、指定" & vbCr & vbCr & _
        "指定された柱だけを、出隅柱として、計算します。", "出隅柱無", MessageBoxButtons.OK, MessageBoxIcon.Warning)

    End Sub
#End Region
#Region "DrawKabeSiyo1→片筋かい数を表側を裏側に表記する→非表示"
    ''' <summary>
    ''' This layout shows a colour key for four error bands instead of counts. It hides every drawn
    ''' glyph line, so the wider labels start at x 12.
    ''' </summary>
    Private Sub KabeSiyo1()

        Label筋かい階１.Visible = False
        Label筋かい階２.Visible = False
        Label筋かい階３.Visible = False
        Label筋かい階４.Visible = False

        LineShape3.Visible = False
        LineShape4.Visible = False
        LineShape5.Visible = False
        LineShape6.Visible = False
        LineShape7.Visible = False
        LineShape8.Visible = False
        LineShape9.Visible = False
        LineShape10.Visible = False
        LineShape11.Visible = False
        LineShape12.Visible = False
        LineShape13.Visible = False
        LineShape14.Visible = False

        Panel筋かい表.Height = 90
        GroupBox54.Height = 79

        ' This right-aligns the panel with main_bord and aligns it to the board's top edge. For
        ' example, a board at Left 10 with Width 800 and a panel Width of 120 gives Left 690, so
        ' both right edges sit at 810.
        Panel筋かい表.Left = (main_bord.Left + main_bord.Width - Panel筋かい表.Width)
        Panel筋かい表.Top = main_bord.Top

        GroupBox54.Text = "斜め誤差"

        Label筋かい数１.Text = ("≧100")
        Label筋かい数２.Text = ("<100")
        Label筋かい数３.Text = ("<50")
        Label筋かい数４.Text = ("0")

        Label筋かい数１.BackColor = System.Drawing.Color.Aqua
        ' RGB builds an OLE colour value, and FromOle converts it into a .NET Color for the label.
        Label筋かい数２.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 208, 255))
        Label筋かい数３.BackColor = System.Drawing.Color.Red
        Label筋かい数４.BackColor = System.Drawing.Color.Silver

        Label筋かい数１.Left = 12
        Label筋かい数２.Left = 12
        Label筋かい数３.Left = 12
        Label筋かい数４.Left = 12

        Label筋かい数１.Width = 57
        Label筋かい数２.Width = 57
        Label筋かい数３.Width = 57
        Label筋かい数４.Width = 57

        GroupBox54.Visible = True

    End Sub
#End Region


#Region "DrawKabeSiyo2"
    ''' <summary>
    ''' The legend is anchored to main_bord, as in KabeSiyo1, but here the four labels show the
    ''' counts KataSujiHonsu(0) to (3). The labels are narrowed and moved to x 46 so the glyphs
    ''' drawn at x 21 to 33 fit to their left.
    ''' </summary>
    Private Sub KabeSiyo2()

        Label筋かい階１.Visible = False
        Label筋かい階２.Visible = False
        Label筋かい階３.Visible = False
        Label筋かい階４.Visible = False

        LineShape3.Visible = True
        LineShape4.Visible = True
        LineShape5.Visible = True
        LineShape6.Visible = True
        LineShape7.Visible = True
        LineShape8.Visible = True
        LineShape9.Visible = True
        LineShape10.Visible = True
        LineShape11.Visible = True
        LineShape12.Visible = True
        LineShape13.Visible = True
        LineShape14.Visible = True

        Panel筋かい表.Height = 90
        GroupBox54.Height = 79

        Panel筋かい表.Left = (main_bord.Left + main_bord.Width - Panel筋かい表.Width)
        Panel筋かい表.Top = main_bord.Top

        GroupBox54.Text = "片筋かい数"

        Label筋かい数１.BackColor = System.Drawing.Color.White
        Label筋かい数２.BackColor = System.Drawing.Color.White
        Label筋かい数３.BackColor = System.Drawing.Color.White
        Label筋かい数４.BackColor = System.Drawing.Color.White

        Label筋かい数１.Text = (KataSujiHonsu(0))
        Label筋かい数２.Text = (KataSujiHonsu(1))
        Label筋かい数３.Text = (KataSujiHonsu(2))
        Label筋かい数４.Text = (KataSujiHonsu(3))

        Label筋かい数１.Left = 46
        Label筋かい数２.Left = 46
        Label筋かい数３.Left = 46
        Label筋かい数４.Left = 46

        Label筋かい数１.Width = 32
        Label筋かい数２.Width = 32
        Label筋かい数３.Width = 32
        Label筋かい数４.Width = 32

        ' LineShape9 to 11 join (21,42), (27,31) and (33,42) into an upward-pointing triangle.
        LineShape9.X1 = 21
        LineShape9.X2 = (27)
        LineShape9.Y1 = (42)
        LineShape9.Y2 = (31)

        LineShape10.X1 = 21
        LineShape10.X2 = 33
        LineShape10.Y1 = 42
        LineShape10.Y2 = 42

        LineShape11.X1 = 27
        LineShape11.X2 = 33
        LineShape11.Y1 = 31
        LineShape11.Y2 = 42

        ' LineShape12 to 14 join (21,47), (33,47) and (27,58) into a downward-pointing triangle
        ' below the first one.
        LineShape12.X1 = 21
        LineShape12.X2 = 33
        LineShape12.Y1 = 47
        LineShape12.Y2 = 47

        LineShape13.X1 = 21
        LineShape13.X2 = 27
        LineShape13.Y1 = 47
        LineShape13.Y2 = 58

        LineShape14.X1 = 33
        LineShape14.X2 = 27
        LineShape14.Y1 = 47
        LineShape14.Y2 = 58

        GroupBox54.Visible = True

    End Sub
#End Region

#Region "DrawKabeSiyo3"
    ''' <summary>
    ''' The box is hidden while it is rearranged and shown again at the end. The legend is anchored
    ''' to sub_bord instead of main_bord, and the per-floor labels are shown. Label text is left as
    ''' it was, so the counts come from whatever set them earlier.
    ''' </summary>
    Private Sub KabeSiyo3()

        GroupBox54.Visible = False

        Label筋かい階１.Visible = True
        Label筋かい階２.Visible = True
        Label筋かい階３.Visible = True
        Label筋かい階４.Visible = True

        LineShape3.Visible = True
        LineShape4.Visible = True
        LineShape5.Visible = True
        LineShape6.Visible = True
        LineShape7.Visible = True
        LineShape8.Visible = True
        LineShape9.Visible = True
        LineShape10.Visible = True
        LineShape11.Visible = True
        LineShape12.Visible = True
        LineShape13.Visible = True
        LineShape14.Visible = True

        Panel筋かい表.Height = 90
        GroupBox54.Height = 79

        Panel筋かい表.Left = (sub_bord.Left + sub_bord.Width - Panel筋かい表.Width)
        Panel筋かい表.Top = sub_bord.Top

        GroupBox54.Text = "片筋かい数"

        Label筋かい数１.BackColor = System.Drawing.Color.White
        Label筋かい数２.BackColor = System.Drawing.Color.White
        Label筋かい数３.BackColor = System.Drawing.Color.White
        Label筋かい数４.BackColor = System.Drawing.Color.White

        Label筋かい数１.Left = 46
        Label筋かい数２.Left = 46
        Label筋かい数３.Left = 46
        Label筋かい数４.Left = 46

        Label筋かい数１.Width = 32
        Label筋かい数２.Width = 32
        Label筋かい数３.Width = 32
        Label筋かい数４.Width = 32

        ' LineShape9 to 11 join (21,29), (21,41) and (33,35) into a triangle pointing right.
        LineShape9.X1 = 21
        LineShape9.X2 = 21
        LineShape9.Y1 = 29
        LineShape9.Y2 = 41

        LineShape10.X1 = 21
        LineShape10.X2 = 33
        LineShape10.Y1 = 41
        LineShape10.Y2 = 35

        LineShape11.X1 = 21
        LineShape11.X2 = 33
        LineShape11.Y1 = 29
        LineShape11.Y2 = 35

        ' LineShape12 to 14 join (21,49), (33,43) and (33,55) into a triangle pointing left.
        LineShape12.X1 = 21
        LineShape12.X2 = 33
        LineShape12.Y1 = 49
        LineShape12.Y2 = 43

        LineShape13.X1 = 21
        LineShape13.X2 = 33
        LineShape13.Y1 = 49
        LineShape13.Y2 = 55

        LineShape14.X1 = 33
        LineShape14.X2 = 33
        LineShape14.Y1 = 43
        LineShape14.Y2 = 55

        GroupBox54.Visible = True

    End Sub
#End Region

End Class
