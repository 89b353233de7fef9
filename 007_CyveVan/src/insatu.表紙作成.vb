' Draws a print cover page in millimetre units onto the Graphics it is given, then decides whether
' printing may go on. The page offsets are adjusted first. Then come a shadowed title box, a
' centred title and a version line, an optional grade line, and a heading built from Komoku(0)
' with an optional Komoku(9) subtitle. Below these sits a label/value block that grows downward
' through the shared InjiTop field. When PTypeChk is not 1, a check follows: a companion process
' must be running, or a stored registry value must match the fields. If that check fails, the form
' closes.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Drawing
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

Partial Public Class insatu
    Inherits System.Windows.Forms.Form


    Private Sub 表紙作成(ByVal g As System.Drawing.Graphics)
        ' Any runtime error, including a malformed Base64 registry value in the check near the
        ' end, jumps to errL, which stamps a large "Print Error" on the page instead.
        On Error GoTo errL

        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim InjiFont As New Font(InsatuFont, 20, FontStyle.Regular)
        Dim Left As Single
        Dim WhiteRect As Rectangle
        Dim Top As Single
        Dim txtSize As SizeF
        Dim sF As New StringFormat
        Dim Line(4) As Single

        g.PageUnit = GraphicsUnit.Millimeter

        ' The offsets clamp the origin: an offset of 3 gives PLeft 17, and anything above 5 gives
        ' the fixed 15. PrOffsetY works the same way against 15 and 10, so an offset of 2 gives
        ' PTop 13.
        If PrOffsetX <= 5 Then PLeft = 20 - (PrOffsetX)
        If PrOffsetX > 5 Then PLeft = 15
        If PrOffsetY <= 5 Then PTop = 15 - (PrOffsetY)
        If PrOffsetY > 5 Then PTop = 10
        ' When the centre-bottom page number option is ticked, the whole layout moves 4 mm left.
        If Me.Check頁印刷中央下.Checked = True Then PLeft = PLeft - 4

        'ボックス
        '枠の外黒
        WhiteRect.X = PLeft + 31
        ' The black rectangle is offset 1 mm right and down from the white one drawn next.
        ' Painting black first and white on top leaves a 1 mm black edge at the right and bottom,
        ' which looks like a drop shadow.
        WhiteRect.Y = PTop + 31
        WhiteRect.Width = 119
        WhiteRect.Height = 29
        g.FillRectangle(Brushes.Black, WhiteRect)
        '枠の中白
        WhiteRect.X = PLeft + 30
        WhiteRect.Y = PTop + 30
        WhiteRect.Width = 119
        WhiteRect.Height = 29
        ' The white fill must come after the black one, or it would be hidden under it.
        g.FillRectangle(Brushes.White, WhiteRect)
        '枠線書きのはず
        myPen.Width = 0.3
        g.DrawRectangle(myPen, WhiteRect)
        '枠の外黒　書きなおし
        WhiteRect.X = PLeft + 31
        WhiteRect.Y = PTop + 31
        WhiteRect.Width = 117
        WhiteRect.Height = 27
        myPen.Width = 0.1
        ' A thinner outline is drawn 1 mm in and 2 mm smaller, so it sits inside the shadowed box.
        g.DrawRectangle(myPen, WhiteRect)

        ' The longer title is used when either grade is above 1, and the grade line further down
        ' follows the same test.
        If TaiSinTokyu > 1 Or TaiHuTokyu > 1 Then
            W = "性 能 表 示 壁 量 計 算 書"
        Else
            W = "壁　量　計　算　書"
        End If
        txtSize = g.MeasureString(W, InjiFont, 5000, sF)
        ' Each centred string is placed in a 180 mm band from PLeft. A 100 mm wide title gets Left
        ' = PLeft + 40, and Top is its middle minus half the text height.
        Left = PLeft + (180 - txtSize.Width) / 2
        Top = PTop + 40 - txtSize.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, Left, Top)

        W = "壁Ｃｈｅｃｋ５　" & VERSION
        ' Each size change disposes the old font before making a new one. The one font is then
        ' disposed at the end of drawing.
        InjiFont.Dispose()
        InjiFont = New Font(InsatuFont, 10.5, FontStyle.Regular)
        txtSize = g.MeasureString(W, InjiFont, 5000, sF)
        Left = PLeft + (180 - txtSize.Width) / 2
        Top = PTop + 50 - txtSize.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, Left, Top)

        If TaiSinTokyu > 1 Or TaiHuTokyu > 1 Then
            ' Because the text is rebuilt from scratch here, a TaiSinTokyu outside 1 to 3 leaves W
            ' still holding the version string, and the wind grade is appended to that.
            If TaiSinTokyu = 1 Then W = "耐震等級＝１　　"
            If TaiSinTokyu = 2 Then W = "耐震等級＝２　　"
            If TaiSinTokyu = 3 Then W = "耐震等級＝３　　"

            If TaiHuTokyu = 1 Then W = W + "耐風等級＝１"
            If TaiHuTokyu = 2 Then W = W + "耐風等級＝２"

            InjiFont.Dispose()
            InjiFont = New Font(InsatuFont, 12, FontStyle.Regular)
            txtSize = g.MeasureString(W, InjiFont, 5000, sF)
            Left = PLeft + (180 - txtSize.Width) / 2
            Top = PTop + 65 - txtSize.Height / 2
            g.DrawString(W, InjiFont, Brushes.Black, Left, Top)

        End If


        W = Komoku(0)
        InjiFont.Dispose()
        InjiFont = New Font(InsatuFont, 15, FontStyle.Regular)
        txtSize = g.MeasureString(W, InjiFont, 5000, sF)
        Left = PLeft + (180 - txtSize.Width) / 2
        ' This heading is placed by its top edge at 100 mm, not centred on a line like the title
        ' box texts.
        Top = PTop + 100
        g.DrawString(W, InjiFont, Brushes.Black, Left, Top)
        'ボックス

        WhiteRect.X = PLeft + 40
        WhiteRect.Y = PTop + 108
        WhiteRect.Width = 100
        WhiteRect.Height = 1
        ' A 1 mm thick bar at 108 mm and a 0.1 mm line at 110 mm, both 100 mm long from PLeft +
        ' 40, give a double underline under the heading.
        g.FillRectangle(Brushes.Black, WhiteRect)
        myPen.Width = 0.1
        Line(1) = PLeft + 40
        Line(2) = PTop + 110
        Line(3) = PLeft + 140
        Line(4) = PTop + 110
        g.DrawLine(myPen, Line(1), Line(2), Line(3), Line(4))

        If Komoku(9) <> "" Then
            W = Komoku(9)
            InjiFont.Dispose()
            InjiFont = New Font(InsatuFont, 12, FontStyle.Regular)
            txtSize = g.MeasureString(W, InjiFont, 5000, sF)
            Left = PLeft + (180 - txtSize.Width) / 2
            Top = PTop + 125
            g.DrawString(W, InjiFont, Brushes.Black, Left, Top)
            'ボックス

            WhiteRect.X = PLeft + (180 - (txtSize.Width + 10)) / 2
            WhiteRect.Y = PTop + 130
            ' The Abs expression reduces to txtSize.Width + 10, so the underline is 5 mm wider
            ' than the subtitle on each side and centred like it.
            WhiteRect.Width = System.Math.Abs((180 - (txtSize.Width + 10)) / 2 - (180 + (txtSize.Width + 10)) / 2)
            WhiteRect.Height = 1
            g.FillRectangle(Brushes.Black, WhiteRect)
        End If


        InjiFont.Dispose()
        InjiFont = New Font(InsatuFont, 10.5, FontStyle.Regular)

        ' InjiTop is shared state, not a local. Every filled field adds 6 mm before it prints, and
        ' a continuation line adds 4 mm. With only a postcode and an address, they land at 200 and
        ' 206.
        InjiTop = 194

        If Komoku(1) <> "" Then
            InjiTop = InjiTop + 6
            W = "郵便番号"
            txtSize = g.MeasureString(W, InjiFont, 1000, sF)
            ' Labels start 50 mm from PLeft and values 75 mm. Empty Komoku entries are skipped
            ' without leaving a gap.
            Left = PLeft + 50
            Top = PTop + InjiTop
            g.DrawString(W, InjiFont, Brushes.Black, Left, Top)

            W = Komoku(1)
            txtSize = g.MeasureString(W, InjiFont, 1000, sF)
            Left = PLeft + 75
            Top = PTop + InjiTop
            g.DrawString(W, InjiFont, Brushes.Black, Left, Top)
        End If


        If Komoku(2) <> "" Then
            InjiTop = InjiTop + 6
            W = "住　　所"
            txtSize = g.MeasureString(W, InjiFont, 1000, sF)
            Left = PLeft + 50
            Top = PTop + InjiTop
            g.DrawString(W, InjiFont, Brushes.Black, Left, Top)

            W = Komoku(2)
            txtSize = g.MeasureString(W, InjiFont, 1000, sF)
            Left = PLeft + 75
            Top = PTop + InjiTop
            g.DrawString(W, InjiFont, Brushes.Black, Left, Top)

            ' Komoku(10) is a second address line. It is printed only when the address itself is
            ' present, and with a tighter 4 mm spacing.
            If Komoku(10) <> "" Then
                InjiTop = InjiTop + 4
                W = Komoku(10)
                txtSize = g.MeasureString(W, InjiFont, 1000, sF)
                Left = PLeft + 75
                Top = PTop + InjiTop
                g.DrawString(W, InjiFont, Brushes.Black, Left, Top)
            End If


        End If


        If Komoku(6) <> "" Then
            InjiTop = InjiTop + 6
            W = "事務所登録"
            txtSize = g.MeasureString(W, InjiFont, 1000, sF)
            Left = PLeft + 50
            Top = PTop + InjiTop
            g.DrawString(W, InjiFont, Brushes.Black, Left, Top)

            W = Komoku(6)
            txtSize = g.MeasureString(W, InjiFont, 1000, sF)
            Left = PLeft + 75
            Top = PTop + InjiTop
            g.DrawString(W, InjiFont, Brushes.Black, Left, Top)

        End If


        If Komoku(3) <> "" Then
            InjiTop = InjiTop + 6
            W = "事務所名"
            txtSize = g.MeasureString(W, InjiFont, 1000, sF)
            Left = PLeft + 50
            Top = PTop + InjiTop
            g.DrawString(W, InjiFont, Brushes.Black, Left, Top)

            W = Komoku(3)
            txtSize = g.MeasureString(W, InjiFont, 1000, sF)
            Left = PLeft + 75
            Top = PTop + InjiTop
            g.DrawString(W, InjiFont, Brushes.Black, Left, Top)

            ' Komoku(11) continues the office name the same way Komoku(10) continues the address.
            If Komoku(11) <> "" Then
                InjiTop = InjiTop + 4
                W = Komoku(11)
                txtSize = g.MeasureString(W, InjiFont, 1000, sF)
                Left = PLeft + 75
                Top = PTop + InjiTop
                g.DrawString(W, InjiFont, Brushes.Black, Left, Top)
            End If
        End If

        If Komoku(7) <> "" Then
            InjiTop = InjiTop + 6
            W = "資　　格"
            txtSize = g.MeasureString(W, InjiFont, 1000, sF)
            Left = PLeft + 50
            Top = PTop + InjiTop
            g.DrawString(W, InjiFont, Brushes.Black, Left, Top)

            W = Komoku(7)
            txtSize = g.MeasureString(W, InjiFont, 1000, sF)
            Left = PLeft + 75
            Top = PTop + InjiTop
            g.DrawString(W, InjiFont, Brushes.Black, Left, Top)

        End If

        If Komoku(4) <> "" Then
            InjiTop = InjiTop + 6
            W = "氏　　名"
            txtSize = g.MeasureString(W, InjiFont, 1000, sF)
            Left = PLeft + 50
            Top = PTop + InjiTop
            g.DrawString(W, InjiFont, Brushes.Black, Left, Top)

            W = Komoku(4)
            txtSize = g.MeasureString(W, InjiFont, 1000, sF)
            Left = PLeft + 75
            Top = PTop + InjiTop
            g.DrawString(W, InjiFont, Brushes.Black, Left, Top)

        End If

        If Komoku(5) <> "" Then
            InjiTop = InjiTop + 6
            W = "電話番号"
            txtSize = g.MeasureString(W, InjiFont, 1000, sF)
            Left = PLeft + 50
            Top = PTop + InjiTop
            g.DrawString(W, InjiFont, Brushes.Black, Left, Top)

            W = Komoku(5)
            txtSize = g.MeasureString(W, InjiFont, 1000, sF)
            Left = PLeft + 75
            Top = PTop + InjiTop
            g.DrawString(W, InjiFont, Brushes.Black, Left, Top)

        End If

        ' Drawing resources are released here, before the check below, because the check can leave
        ' the method early through Exit Sub.
        InjiFont.Dispose()
        myPen.Dispose()
        sF.Dispose()

        ' Each helper executable is tested in order 2, 3 and 1. The first one found in the startup
        ' folder decides the result alone: a running process with that name returns normally, and
        ' otherwise control goes to ProErr.
        If PTypeChk <> 1 Then

            Dim ck As String

            ck = Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal)
            If ck <> "" Then
                Dim pCk2 As Process
                For Each pCk2 In Process.GetProcesses()
                    If pCk2.ProcessName = "Ka5HspCk2" Then
                        Exit Sub
                    End If
                Next
                GoTo ProErr
            End If

            ck = Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal)
            If ck <> "" Then
                Dim pCk3 As Process
                For Each pCk3 In Process.GetProcesses()
                    If pCk3.ProcessName = "Ka5HspCk3" Then
                        Exit Sub
                    End If
                Next
                GoTo ProErr
            End If


            ck = Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal)
            If ck <> "" Then
                Dim pCk1 As Process
                For Each pCk1 In Process.GetProcesses()
                    If pCk1.ProcessName = "Ka5HspCk1" Then
                        Exit Sub
                    End If
                Next
                GoTo ProErr

            Else

                ' This branch runs only when none of the three executables is present. The stored
                ' setting is Base64 decoded as UTF-8. Its first 5 characters must equal one of two
                ' fields, and its last 3 characters one of three fields. An empty setting or any
                ' mismatch goes to ProErr.
                W = GetSetting(RG1REED, RG2REED, RG3REED, "")

                If W <> "" Then
                    Dim bytDec() As Byte
                    bytDec = Convert.FromBase64String(W)
                    W = System.Text.Encoding.UTF8.GetString(bytDec)

                    If Strings.Left(W, 5) = abcKbPw Or
                    Strings.Left(W, 5) = RbcKbPw Then
                        If Strings.Right(W, 3) = abdKbPw Or
                        Strings.Right(W, 3) = RbdKbPw Or
                        Strings.Right(W, 3) = abeKbPw Then
                            Exit Sub
                        End If
                    End If

                End If
                GoTo ProErr
            End If
        End If

        Exit Sub
ProErr:
        ' A failed check closes the form after the page content has already been drawn.
        Me.Close()
        Exit Sub

errL:
        InjiFont.Dispose()
        ' The error text is drawn at 72 pt bold in silver. It is centred on a fixed 105 mm
        ' horizontally, without PLeft, and at PTop + 140 vertically.
        InjiFont = New Font("ＭＳ ゴシック", 72, FontStyle.Bold)
        sF.Dispose()
        sF = New StringFormat
        W = "Print Error"
        txtSize = g.MeasureString(W, InjiFont, 5000, sF)
        Left = 105 - txtSize.Width / 2
        Top = PTop + 140 - txtSize.Height / 2
        g.DrawString(W, InjiFont, Brushes.Silver, Left, Top)
        InjiFont.Dispose()
        sF.Dispose()
        myPen.Dispose()

    End Sub

End Class
