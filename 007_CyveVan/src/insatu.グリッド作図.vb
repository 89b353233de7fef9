' This partial form class draws the coordinate grid for a printed page and checks a stored
' password. グリッド作図 switches the Graphics to millimetre page units and sizes the drawing extent
' from the Module1 maximum widths. It then scales the page and flips the y axis so the origin sits
' near the page centre, and draws a border, centre axes, X0/Y0 labels, tick labels and optional
' dotted grid lines. The translate and scale it applies to g are never reset, so later drawing on
' the same Graphics uses these coordinates. PasswordCHK20 rebuilds a number from
' Module1.PASSWORD1, compares it with stored values and writes its verdict to Module1.PTypeChk.
Option Strict Off
Option Explicit On

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws in world units where the half-extent ww_width by ww_height maps to a fixed size on
    ''' paper. Any text is drawn with the y flip temporarily undone so that it is not mirrored.
    ''' </summary>
    Private Sub グリッド作図(ByVal g As System.Drawing.Graphics)


        Dim PPw() As Single 'グリッド
        Dim Fnt As System.Drawing.Font

        Dim j, TEN As Integer
        Dim z1 As Single
        Dim px, py As Single
        Dim pn2 As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim B2 As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim ps2 As Single = 9.0 'フォントﾎﾟｲﾝﾄ
        Fnt = New System.Drawing.Font(Module1.InsatuFont, ps2, Drawing.FontStyle.Regular)
        Dim SF As New System.Drawing.StringFormat
        ReDim PPw(4)

        g.PageUnit = Drawing.GraphicsUnit.Millimeter '座標系に用紙座標に設定

        GridBairitu = 1

        ' If all four extents lie within ±9000, the extent stays 10000. Otherwise it grows by the
        ' largest excess over 9000, cut down to whole thousands, plus 1000. Example:
        ' MaxWidthX2(1)=12500 gives MaxLengs 3500, so ww_width is 10000+3000+1000=14000 and
        ' GridBairitu is about 0.714.
        If Module1.MaxWidthX1(1) > -9000 And Module1.MaxWidthX2(1) < 9000 And Module1.MaxWidthY1(1) > -9000 And Module1.MaxWidthY2(1) < 9000 Then
            ww_width = 10000
            ww_height = 10000
        Else

            MaxLengs = Math.Abs(Module1.MaxWidthX1(1)) - 9000

            If MaxLengs < Math.Abs(Module1.MaxWidthX2(1)) - 9000 Then
                MaxLengs = Math.Abs(Module1.MaxWidthX2(1)) - 9000
            End If

            If MaxLengs < Math.Abs(Module1.MaxWidthY1(1)) - 9000 Then
                MaxLengs = Math.Abs(Module1.MaxWidthY1(1)) - 9000
            End If

            If MaxLengs < Math.Abs(Module1.MaxWidthY2(1)) - 9000 Then
                MaxLengs = Math.Abs(Module1.MaxWidthY2(1)) - 9000
            End If
            ww_width = 10000 + Fix(MaxLengs / 1000) * 1000 + 1000
            ww_height = 10000 + Fix(MaxLengs / 1000) * 1000 + 1000

            ' Because GridBairitu is 10000/ww_width, ww_width times GridBairitu is always 10000,
            ' so the border lands at the same paper distance whatever the extent.
            GridBairitu = 10000 / ww_width

        End If

        ' When small printing is enabled and checked, the scale is halved, which puts the border
        ' at half the distance from the centre.
        If SmollPrint = 1 And GridBairituChk = True Then
            GridBairitu = GridBairitu / 2
        End If
        ' Converts world units to millimetres: 10000 × 0.0085 = 85 mm from the centre at full
        ' size, or 42.5 mm when halved.
        GridBairitu = GridBairitu * 0.0085

        ' The origin goes to the page centre, with a vertical offset chosen by SyuturyokuHoko. The
        ' negative y scale makes positive y point up the page.
        If SmollPrint = 1 And GridBairituChk = True Then
            If SyuturyokuHoko = 1 Then
                g.TranslateTransform(PrWidth / 2, PrHeight / 2 - 74)
                g.ScaleTransform(GridBairitu, -GridBairitu) '原点位置の再設定
            Else
                g.TranslateTransform(PrWidth / 2, PrHeight / 2 + 46)
                g.ScaleTransform(GridBairitu, -GridBairitu) '原点位置の再設定
            End If

            ' Waits 100 ms, then lets the form process its pending messages before drawing
            ' continues.
            System.Threading.Thread.Sleep(100)
            System.Windows.Forms.Application.DoEvents() 'システムにメッセージ処理を促す

        Else
            g.TranslateTransform(PrWidth / 2, PrHeight / 2 - 33)
            g.ScaleTransform(GridBairitu, -GridBairitu) '原点位置の再設定
            System.Threading.Thread.Sleep(100)
            System.Windows.Forms.Application.DoEvents() 'システムにメッセージ処理を促す
        End If

        '-------------------------------------------------------------------------------------------------
        PPw(1) = Int(ww_width)
        ' PPw(1) and PPw(2) hold the half-extents, so the border is the rectangle from (-w,-h) to
        ' (w,h) and the axes cross at 0.
        PPw(2) = Int(ww_height)
        ' The default pen from the declarations is released before being replaced.
        pn2.Dispose()

        ' Pen widths are in world units and are scaled by the transform: at the 0.0085 scale, 30
        ' units is about 0.26 mm.
        If Checkカラー印刷.Checked = True Then
            pn2 = New System.Drawing.Pen(System.Drawing.Brushes.Orange)
            pn2.Width = 30
            pn2.DashStyle = Drawing2D.DashStyle.Solid
            g.DrawLine(pn2, -PPw(1), PPw(2), -PPw(1), -PPw(2)) '/0/
            g.DrawLine(pn2, PPw(1), PPw(2), PPw(1), -PPw(2)) '/0/
            g.DrawLine(pn2, -PPw(1), -PPw(2), PPw(1), -PPw(2)) '/0/
            g.DrawLine(pn2, -PPw(1), PPw(2), PPw(1), PPw(2)) '/0/

            'グリット2
            pn2.Width = 20
            pn2.DashStyle = Drawing2D.DashStyle.DashDot
            g.DrawLine(pn2, 0, PPw(2), 0, -PPw(2)) '/0/
            g.DrawLine(pn2, -PPw(1), 0, PPw(1), 0) '/0/
        Else
            pn2 = New System.Drawing.Pen(System.Drawing.Brushes.Black)
            pn2.Width = 30
            pn2.DashStyle = Drawing2D.DashStyle.Solid
            g.DrawLine(pn2, -PPw(1), PPw(2), -PPw(1), -PPw(2)) '/0/
            g.DrawLine(pn2, PPw(1), PPw(2), PPw(1), -PPw(2)) '/0/
            g.DrawLine(pn2, -PPw(1), -PPw(2), PPw(1), -PPw(2)) '/0/
            g.DrawLine(pn2, -PPw(1), PPw(2), PPw(1), PPw(2)) '/0/

            'グリット2
            pn2.Width = 20
            pn2.DashStyle = Drawing2D.DashStyle.DashDot
            g.DrawLine(pn2, 0, PPw(2), 0, -PPw(2)) '/0/
            g.DrawLine(pn2, -PPw(1), 0, PPw(1), 0) '/0/
        End If

        B2.Dispose()
        If Checkカラー印刷.Checked = True Then
            B2 = New System.Drawing.SolidBrush(System.Drawing.Color.Red)
        Else
            B2 = New System.Drawing.SolidBrush(System.Drawing.Color.Black)
        End If

        ' Undoes the y flip so text is upright. In this state +y points down, so py = ww_height +
        ' … places a label just below the bottom border.
        g.ScaleTransform(1, -1)
        ' GridBairitu is at most 0.0085, so the divisor is near 1 and the size is near 892.
        ps2 = 900 / (1 + GridBairitu)
        Fnt.Dispose()
        ' The proportional variant of the chosen print font is used: Gothic for ＭＳ ゴシック and Mincho
        ' for anything else.
        If Module1.InsatuFont = "ＭＳ ゴシック" Then
            Fnt = New System.Drawing.Font("ＭＳ Ｐゴシック", ps2, Drawing.FontStyle.Regular)
        Else
            Fnt = New System.Drawing.Font("ＭＳ Ｐ明朝", ps2, Drawing.FontStyle.Regular)
        End If
        W = "X0"
        Dim stringSize As SizeF
        stringSize = g.MeasureString(W, Fnt, 2000, SF)
        px = PLeft - (stringSize.Width / 2)
        py = ww_height + (stringSize.Height / 2)
        g.DrawString(W, Fnt, B2, px, py)

        W = "Y0"
        stringSize = g.MeasureString(W, Fnt, 2000, SF)
        ' Y0 sits 100 units to the right of the border and is centred vertically on the x axis.
        px = PLeft + ww_width + 100
        py = -stringSize.Height / 2
        g.DrawString(W, Fnt, B2, px, py)
        ' Restores the y-up orientation for the drawing that follows.
        g.ScaleTransform(1, -1)
        '--------------------------------------------

        B2.Dispose()
        B2 = New System.Drawing.SolidBrush(System.Drawing.Color.Black)
        ps2 = 600 / (1 + GridBairitu)
        Fnt.Dispose()
        If Module1.InsatuFont = "ＭＳ ゴシック" Then
            Fnt = New System.Drawing.Font("ＭＳ Ｐゴシック", ps2, Drawing.FontStyle.Regular)
        Else
            Fnt = New System.Drawing.Font("ＭＳ Ｐ明朝", ps2, Drawing.FontStyle.Regular)
        End If


        'グリッド目盛表示

        TEN = 1
        ' Each tick is at j × GRID, truncated, for up to 100 steps, and the loop stops once it
        ' passes the extent. TEN alternates, so odd steps are skipped by the GoTo, grid lines
        ' included. Example: GRID=1000 and ww_width=10000 label ±2000, ±4000 … ±10000. If GRID
        ' reads as 0, z1 stays 0 for all 100 passes.
        For j = 1 To 100
            z1 = Int(j * Val(Module1.GRID))
            If z1 > ww_width Then Exit For
            If TEN = 0 Then
                TEN = 1
                g.ScaleTransform(1, -1)
                ' The number becomes label text through implicit conversion, which Option Strict
                ' Off allows.
                W = z1

                stringSize = g.MeasureString(W, Fnt, 2000, SF)
                ' Labels are centred horizontally on +z1 and -z1, below the bottom border.
                px = (PLeft + z1) - (stringSize.Width / 2)
                py = ww_height + (stringSize.Height / 2)
                g.DrawString(W, Fnt, B2, px, py)


                W = -z1
                stringSize = g.MeasureString(W, Fnt, 2000, SF)
                px = (PLeft - z1) - (stringSize.Width / 2)
                py = ww_height + (stringSize.Height / 2)
                g.DrawString(W, Fnt, B2, px, py)

                g.ScaleTransform(1, -1)
            Else
                TEN = 0
                GoTo NN0001
            End If
            ' Dotted vertical lines are drawn at +z1 and -z1 across the full height, only on
            ' labelled steps.
            If Checkグリッド印刷.Checked = True Then

                ' The previous pen is disposed before a new one is created on each pass.
                pn2.Dispose()
                pn2 = New System.Drawing.Pen(System.Drawing.Brushes.Black)
                pn2.DashStyle = Drawing2D.DashStyle.Dot
                pn2.Width = 10
                PPw(1) = ww_width
                PPw(2) = ww_height
                PPw(3) = z1
                g.DrawLine(pn2, PPw(3), -PPw(2), PPw(3), PPw(2)) '/0/
                g.DrawLine(pn2, -PPw(3), -PPw(2), -PPw(3), PPw(2)) '/0/

            End If
NN0001:
        Next
        TEN = 1
        ' Same stepping as the x loop, but limited by ww_height. The labels go to the right of the
        ' border.
        For j = 1 To 100
            z1 = Int(j * Val(Module1.GRID))
            If z1 > ww_height Then Exit For
            If TEN = 0 Then
                TEN = 1
                g.ScaleTransform(1, -1)
                W = z1

                stringSize = g.MeasureString(W, Fnt, 2000, SF)
                px = PLeft + ww_width + 100
                ' With y flipped for text, -z1 places the positive label above the x axis and +z1
                ' places the negative label below it.
                py = -z1 - stringSize.Height / 2
                g.DrawString(W, Fnt, B2, px, py)

                W = -z1

                stringSize = g.MeasureString(W, Fnt, 2000, SF)

                px = PLeft + ww_width + 100
                py = z1 - stringSize.Height / 2
                g.DrawString(W, Fnt, B2, px, py)

                g.ScaleTransform(1, -1)
            Else
                TEN = 0
                GoTo NN0002
            End If
            If Checkグリッド印刷.Checked = True Then

                pn2.Dispose()
                pn2 = New System.Drawing.Pen(System.Drawing.Brushes.Black)
                pn2.DashStyle = Drawing2D.DashStyle.Dot
                pn2.Width = 10
                PPw(1) = ww_width
                PPw(2) = ww_height
                PPw(3) = z1
                ' Dotted horizontal lines are drawn at +z1 and -z1 across the full width.
                g.DrawLine(pn2, -PPw(1), PPw(3), PPw(1), PPw(3)) '/0/
                g.DrawLine(pn2, -PPw(1), -PPw(3), PPw(1), -PPw(3)) '/0/
            End If
NN0002:
        Next
        ' Releases the last pen, brush and font created above.
        pn2.Dispose()
        B2.Dispose()
        Fnt.Dispose()

    End Sub

    ''' <summary>
    ''' The result is written to Module1.PTypeChk. On a format mismatch the method exits without
    ''' setting it.
    ''' </summary>
    Private Sub PasswordCHK20()
        'パスワードチェック
        If Module1.Time_PASSWORD1(0) <> Module1.Time_PASSWORD1(3) Then
            Module1.PTypeChk = 1
            Exit Sub
        End If

        Dim Time_Word1 As String = ""
        Dim Time_Word2 As String = ""
        Dim Time_asc2 As String = ""
        Dim i As Integer
        ' The first five characters must match one of two prefixes and the last three one of three
        ' suffixes. The abeKbPw suffix also needs Time_PASSWORD1(2) to end with abfKbPw.
        If Microsoft.VisualBasic.Left(Module1.PASSWORD1, 5) = Module1.abcKbPw Or Microsoft.VisualBasic.Left(Module1.PASSWORD1, 5) = Module1.RbcKbPw Then
            If Microsoft.VisualBasic.Right(Module1.PASSWORD1, 3) = Module1.abdKbPw Or Microsoft.VisualBasic.Right(Module1.PASSWORD1, 3) = Module1.RbdKbPw Or Microsoft.VisualBasic.Right(Module1.PASSWORD1, 3) = Module1.abeKbPw Then

                If Microsoft.VisualBasic.Right(Module1.PASSWORD1, 3) = Module1.abdKbPw Or Microsoft.VisualBasic.Right(Module1.PASSWORD1, 3) = Module1.RbdKbPw Then

                ElseIf Microsoft.VisualBasic.Right(Module1.PASSWORD1, 3) = Module1.abeKbPw And Microsoft.VisualBasic.Right(Module1.Time_PASSWORD1(2), 3) = Module1.abfKbPw Then

                Else
                    Exit Sub
                End If

                ' Drops the five-character prefix, then cuts the text at the first occurrence of
                ' the suffix.
                Time_Word2 = Microsoft.VisualBasic.Mid(Module1.PASSWORD1, 6)

                If Microsoft.VisualBasic.Right(Time_Word2, 3) = Module1.abdKbPw Then
                    Time_Word1 = Microsoft.VisualBasic.Left(Time_Word2, InStr(Time_Word2, Module1.abdKbPw) - 1)
                    Time_Word2 = Time_Word1
                    Time_Word1 = ""
                ElseIf Microsoft.VisualBasic.Right(Time_Word2, 3) = Module1.RbdKbPw Then
                    Time_Word1 = Microsoft.VisualBasic.Left(Time_Word2, InStr(Time_Word2, Module1.RbdKbPw) - 1)
                    Time_Word2 = Time_Word1
                    Time_Word1 = ""

                ElseIf Microsoft.VisualBasic.Right(Time_Word2, 3) = Module1.abeKbPw Then
                    Time_Word1 = Microsoft.VisualBasic.Left(Time_Word2, InStr(Time_Word2, Module1.abeKbPw) - 1)
                    Time_Word2 = Time_Word1
                    Time_Word1 = ""
                    ' For the abeKbPw suffix, takes Time_PASSWORD1(2) from its 9th character up to
                    ' abfKbPw and swaps the parts around the first hyphen ("12-34" becomes
                    ' "34-12"). The result must equal the password body, otherwise PTypeChk = 1.
                    Dim Time_Word4 As String = Microsoft.VisualBasic.Mid(Module1.Time_PASSWORD1(2), 9)
                    Dim Time_Word5 As String = Microsoft.VisualBasic.Left(Time_Word4, InStr(Time_Word4, Module1.abfKbPw) - 1)
                    Dim Time_Word6 As String = Mid(Time_Word5, InStr(Time_Word5, "-") + 1)
                    Time_Word4 = Time_Word6 & "-" & Microsoft.VisualBasic.Left(Time_Word5, InStr(Time_Word5, "-") - 1)

                    Time_Word5 = ""
                    Time_Word6 = ""
                    If Time_Word2 <> Time_Word4 Then
                        Module1.PTypeChk = 1
                        Exit Sub
                    End If
                End If


                ' Removes every hyphen, leaving the body's remaining characters in Time_Word1.
                For i = 1 To Len(Time_Word2)
                    W = Mid(Time_Word2, i, 1)
                    If W = "-" Then
                    Else
                        Time_Word1 = Time_Word1 & W
                    End If
                Next


                Time_Word2 = ""
                Time_asc2 = ""


                ' Each two-character pair is read as an integer, and the character with that code
                ' is appended. CInt raises an error if a pair is not numeric.
                For i = 1 To Len(Time_Word1) Step 2
                    Time_Word2 = Time_Word2 & ChrW(CInt(Mid(Time_Word1, i, 2)))
                Next
                ' The rebuilt text is read as a number and halved. Str adds a leading space for
                ' non-negative values, which Trim removes.
                Time_Word2 = Trim(Str(Val(Time_Word2) / 2))
                ' Reorders the 2-character chunks to 1, 3, 4, 2 by position. For example,
                ' "ABCDEFGH" becomes "ABEFGHCD".
                Time_asc2 = Time_asc2 & Mid(Time_Word2, 1, 2)
                Time_asc2 = Time_asc2 & Mid(Time_Word2, 5, 2)
                Time_asc2 = Time_asc2 & Mid(Time_Word2, 7, 2)
                Time_asc2 = Time_asc2 & Mid(Time_Word2, 3, 2)

                ' The subtracted offset depends on which suffix the password ends with.
                If Microsoft.VisualBasic.Right(Module1.PASSWORD1, 3) = Module1.abdKbPw Then
                    Time_Word1 = Trim(Str(Val(Time_asc2) - SaTpmA))
                ElseIf Microsoft.VisualBasic.Right(Module1.PASSWORD1, 3) = Module1.RbdKbPw Then
                    Time_Word1 = Trim(Str(Val(Time_asc2) - RaTpmA))
                ElseIf Microsoft.VisualBasic.Right(Module1.PASSWORD1, 3) = Module1.abeKbPw Then
                    Time_Word1 = Trim(Str(Val(Time_asc2) - GtcMeW))
                End If

                ' Left-pads with zeros to 8 digits so the fixed Mid positions below line up.
                If Len(Time_Word1) < 8 Then
                    For i = 1 To 8 - Len(Time_Word1)
                        Time_Word1 = "0" & Time_Word1
                    Next
                End If

                Time_Word2 = ""

                ' Reorders the chunks to 1, 4, 3, 2. The result is multiplied by 3 and padded to 8
                ' digits.
                Time_Word2 = Time_Word2 & Mid(Time_Word1, 1, 2)
                Time_Word2 = Time_Word2 & Mid(Time_Word1, 7, 2)
                Time_Word2 = Time_Word2 & Mid(Time_Word1, 5, 2)
                Time_Word2 = Time_Word2 & Mid(Time_Word1, 3, 2)

                Time_Word2 = Trim(Str(Val(Time_Word2) * 3))
                If Len(Time_Word2) < 8 Then
                    For i = 1 To 8 - Len(Time_Word2)
                        Time_Word2 = "0" & Time_Word2
                    Next
                End If

                ' Both stored entries 0 and 3 must equal the computed text. On a match, the type
                ' code depends on the suffix, and the abeKbPw suffix also needs the first 8
                ' characters of Time_PASSWORD1(2) to equal abgKbPw. Any other outcome sets 1.
                If Time_Word2 = Module1.Time_PASSWORD1(0) And Time_Word2 = Module1.Time_PASSWORD1(3) Then
                    If Microsoft.VisualBasic.Right(Module1.PASSWORD1, 3) = Module1.abdKbPw Then
                        Module1.PTypeChk = 1986250000
                    ElseIf Microsoft.VisualBasic.Right(Module1.PASSWORD1, 3) = Module1.RbdKbPw Then
                        Module1.PTypeChk = 1986350000
                    ElseIf Microsoft.VisualBasic.Right(Module1.PASSWORD1, 3) = Module1.abeKbPw And Microsoft.VisualBasic.Left(Module1.Time_PASSWORD1(2), 8) = Module1.abgKbPw Then
                        Module1.PTypeChk = 1681963370
                    Else
                        Module1.PTypeChk = 1
                    End If
                Else

                    Module1.PTypeChk = 1
                End If
            End If
        End If
    End Sub
End Class
