' Draws the frame of a printed 軸組図 (wall-framing elevation) for one grid line onto the given
' Graphics, after a licence check that may close the form. The routine sets the class fields
' PLeft, PTop, ww_width and GridBairitu, and it reads shared settings such as JikuHyoji,
' XTori/YTori, Kaidate, SmollPrint and GRID. It first prints a title in page units. It then moves
' the origin and scales g into world units with Y pointing up, and draws the outline, centre
' lines, floor lines, axis labels and grid marks in those units. On return, g is still translated
' and scaled into that world system.
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports VB = Microsoft.VisualBasic
Imports Microsoft
Imports Microsoft.Win32
Imports System.Text
Imports System.Data.OleDb

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' W is a class-level string reused throughout for the title, then for each label text. g must
    ''' arrive in page units, since the title is placed with PLeft/PTop before any transform is
    ''' applied here.
    ''' </summary>
    Private Sub 軸組図グリッド作図(ByVal g As Graphics)
        Dim W0 As String, wTIME As Date
        Dim PenForm1 As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim BrushForm1 As New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FontForm As New System.Drawing.Font(InsatuFont, 9, FontStyle.Regular)
        Dim p As Process
        Dim I As Integer
        Dim uPos As Single
        Dim Tpnt(2) As Point
        Tpnt(0) = New Point(-3000, -3000)
        Tpnt(1) = New Point(-1000, -3000)
        Tpnt(2) = New Point(-2500, -500)
        Dim pnts As Point()
        Dim PW As Single()
        '
        pnts = Tpnt
        PW = New Single(4) {}

        ' These are title margins in page units, reduced by the printer's hard offset. For
        ' example, PrOffsetX = 3 gives PLeft = 17, while any offset above 5 gives a fixed 15. They
        ' are recomputed with different numbers further down for the drawing origin.
        PLeft = If(PrOffsetX <= 5, 20 - PrOffsetX, 15)
        PTop = If(PrOffsetY <= 5, 15 - PrOffsetY, 10)

        ' The licence check runs only while PTypeChk is not 1. The codes stored on success below
        ' are later read as "already checked", so the check is skipped on later calls.
        If Not PTypeChk = 1 Then
            ' If any of the three helper executables exists beside the application, the work file
            ' decides the mode. Otherwise the registry password path in the Else branch is taken.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                ' The work file's first three lines must be, in order: the mode name, USBID and a
                ' time. The third line is converted to Date on assignment, so unparseable text
                ' throws.
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    W0 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    wTIME = LineInput(fileNO)
                    Dim fn1(0) As Integer : fn1(0) = fileNO : FileClose(fn1)
                    '日付が一致していればベーシック計算しない！()
                    If W0 = "一般壁量計算" Then
                        ' The first running process with the matching name decides the outcome.
                        ' Its time must differ from Datechk by less than one DateDiff day, or the
                        ' form is closed. If no such process is found, the loop falls through to
                        ' PTypeChk = 1.
                        For Each p In Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, wTIME)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                GoTo NEXT1
                            End If
                        Next
                        PTypeChk = 1
NEXT1:


                    ElseIf W0 = "一般壁量計算Pro" Then

                        For Each p In Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, wTIME)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo NEXT1p
                            End If
                        Next
                        PTypeChk = 1
NEXT1p:

                    ElseIf W0 = "性能表示計算" Then
                        For Each p In Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, wTIME)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo NEXT3
                            End If
                        Next
                        PTypeChk = 1
NEXT3:
                    Else
                        PTypeChk = 1

                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' GetSetting returns "" when the key is missing, which closes the form. A
                ' non-empty value must be valid Base64, or FromBase64String throws a
                ' FormatException.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                '暗号の解読
                Dim bytes = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes)
                '前回起動時間
                Time_PASSWORD1(0) = "" : W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                ' Each Ktsc value counts only when it is exactly four characters long. Characters
                ' 2 and 3 are taken from it, so "a12b" contributes "12", and the four pieces are
                ' concatenated in order 01 to 04.
                If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                'プログラム復元起動時間（SET）
                Time_PASSWORD1(3) = "" : Dim retkey0 As RegistryKey
                retkey0 = Microsoft.Win32.Registry.CurrentUser
                retkey0 = retkey0.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                ' When the subkey is missing, Time_PASSWORD1(2) and (3) stay empty. A missing
                ' value returns Nothing, which has Len 0 and so is skipped like a wrong-length
                ' one.
                If retkey0 Is Nothing Then
                Else
                    W = retkey0.GetValue("ProNo01")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                    W = retkey0.GetValue("ProNo02")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = retkey0.GetValue("ProNo03")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = retkey0.GetValue("ProNo04")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    '累積起動時間
                    Time_PASSWORD1(2) = retkey0.GetValue("ProNo08")
                    W = retkey0.GetValue("ProNo09")
                    ' The result is the three values ProNo08, ProNo09 and ProNo10 joined with "-".
                    ' A missing value leaves an empty segment, for example "5--7".
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = retkey0.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' PTypeChk is preset to 1 so that the form closes unless PasswordCHK11, run only
                ' for a non-empty decoded password, sets a different value.
                PTypeChk = 1
                If PASSWORD1 = "" Then
                Else
                    PasswordCHK11()
                End If
                If PTypeChk = 1 Then Me.Close()
            End If
            If PTypeChk = 1 Then Me.Close()
        End If

        ' JikuHyoji 1 titles a Y line using YTori, and 2 titles an X line using XTori. The menu
        ' choices take precedence over the YJikumei/XJikumei setting. With any other JikuHyoji
        ' value, W keeps whatever it last held.
        If JikuHyoji = 1 Then
            If maincad.任意軸名ToolStripMenuItem.Checked Then
                If Val(YTori) > 0 Then
                    W = " 通 軸 組 図"
                    For I = 1 To SinCount
                        ' The last matching row wins. With no match, W keeps the plain
                        ' title.
                        If SinData(I, 0) = 2 And SinData(I, 9) = Val(YTori) Then
                            W = SinData(I, 18) & " 通 軸 組 図"
                        End If
                    Next
                Else
                    W = " 通 軸 組 図"
                End If

            ElseIf maincad.デフォルトToolStripMenuItem.Checked Then
                W = "Y " & YTori & " 通 軸 組 図"
            ElseIf YJikumei = 0 Then
                W = "Y " & YTori & " 通 軸 組 図"
            ElseIf YJikumei = 3 Then
                W = YTori & " 通 軸 組 図"
            Else
                ' JikumeiHenko takes its input from JikumeiHoko and JikumeiSuji, which must be set
                ' first, and the title text is read back from JikuNameHen after the call.
                ' Direction 2 is used here and direction 1 in the X branch.
                JikumeiHoko = 2 : JikumeiSuji = YTori : JikumeiHenko()
                W = JikuNameHen
                W = W & " 通 軸 組 図"
            End If

        ElseIf JikuHyoji = 2 Then
            If maincad.任意軸名ToolStripMenuItem.Checked Then
                If Val(XTori) > 0 Then
                    W = " 通 軸 組 図"
                    For I = 1 To SinCount
                        ' This mirrors the Y branch, but matches rows whose column 0 is 1. The
                        ' last matching row again wins.
                        If SinData(I, 0) = 1 And SinData(I, 9) = Val(XTori) Then
                            W = SinData(I, 18) & " 通 軸 組 図"
                        End If
                    Next
                Else
                    W = " 通 軸 組 図"
                End If

            ElseIf maincad.デフォルトToolStripMenuItem.Checked Then
                W = "X " & XTori & " 通 軸 組 図"
            ElseIf XJikumei = 0 Then
                W = "X " & XTori & " 通 軸 組 図"
            ElseIf XJikumei = 3 Then
                W = XTori & " 通 軸 組 図"
            Else
                JikumeiHoko = 1 : JikumeiSuji = XTori : JikumeiHenko()
                W = JikuNameHen
                W = W & " 通 軸 組 図"
            End If
        End If

        '------------------------------------------------------------
        'タイトルデータ印字
        '------------------------------------------------------------
        FontForm.Dispose()
        FontForm = New System.Drawing.Font(InsatuFont, 12, FontStyle.Regular)
        Dim sizeTitle As System.Drawing.SizeF
        Dim strFormat1 As New System.Drawing.StringFormat
        sizeTitle = g.MeasureString(W, FontForm, 4000, strFormat1)
        ' The title is centred in a band 170 units wide starting at PLeft. The frame drawn below
        ' also scales to 170 units wide, or 85 when SmollPrint halves it. For example, a 50-unit
        ' title with PLeft 17 starts at X = 77.
        Dim X1 As Single = PLeft + (170 - sizeTitle.Width) / 2, Y1 As Single
        If SmollPrint = 1 And SyuturyokuHoko = 2 Then
            Y1 = PTop + 135
        Else
            Y1 = PTop
        End If
        g.DrawString(W, FontForm, Brushes.Black, X1, Y1)
        '------------------------------------------------------------
        'MaxWidth
        '++++++++++++++++++++++++++++++++++
        GridBairitu = 1
        ' When every extent lies inside ±9000, the half-width stays at 10000 and the scale factor
        ' stays at 1. Any extent outside that range widens the frame and shrinks the scale.
        If (MaxWidthX1(1) > -9000) And (MaxWidthX2(1) < 9000) And (MaxWidthY1(1) > -9000) And (MaxWidthY2(1) < 9000) Then
            ww_width = 10000
            ww_height = 10000
        Else
            '最大幅を求める
            MaxLengs = Math.Abs(MaxWidthX1(1)) - 9000
            If MaxLengs < Math.Abs(MaxWidthX2(1)) - 9000 Then MaxLengs = Math.Abs(MaxWidthX2(1)) - 9000
            If MaxLengs < Math.Abs(MaxWidthY1(1)) - 9000 Then MaxLengs = Math.Abs(MaxWidthY1(1)) - 9000
            If MaxLengs < Math.Abs(MaxWidthY2(1)) - 9000 Then MaxLengs = Math.Abs(MaxWidthY2(1)) - 9000
            '
            ww_width = 10000 + Fix(MaxLengs / 1000) * 1000 + 1000
            ww_height = 10000 + Fix(MaxLengs / 1000) * 1000 + 1000

            GridBairitu = 10000 / ww_width
        End If
        If SmollPrint = 1 Then GridBairitu = GridBairitu / 2
        '+++++++++++++++++++++++++++++++++++
        GridBairitu = GridBairitu * 0.0085

        PLeft = If(PrOffsetX <= 5, 5 - PrOffsetX, 0)
        PTop = If(PrOffsetY <= 5, 5 - PrOffsetY, 0)


        If SmollPrint = 1 Then
            If SyuturyokuHoko = 1 Then
                ' The origin is centred across the page. Its vertical offset, 50, 185 or 85 plus
                ' PTop, follows the same small-print and orientation choices that placed the
                ' title.
                g.TranslateTransform(PrWidth / 2, 50 + PTop)
            Else
                g.TranslateTransform(PrWidth / 2, 185 + PTop)
            End If
        Else
            g.TranslateTransform(PrWidth / 2, 85 + PTop)
        End If

        ' The negative Y scale makes world Y increase upward. The outline therefore runs from 2000
        ' below the ground line to 7500 above it.
        g.ScaleTransform(GridBairitu, -(GridBairitu))
        Threading.Thread.Sleep(100) : Application.DoEvents()

        ' PW is reused as scratch. Index 1 holds the half-width, 2 the depth below zero and 3 the
        ' height above zero, and the grid loop overwrites all three.
        PW(1) = ww_width : PW(2) = 2000 : PW(3) = 7500

        PenForm1.Dispose()
        If Checkカラー印刷.Checked Then
            PenForm1 = New System.Drawing.Pen(System.Drawing.Brushes.Orange)
        Else
            PenForm1 = New System.Drawing.Pen(System.Drawing.Brushes.Black)
        End If
        PenForm1.Width = 20
        PenForm1.DashStyle = Drawing.Drawing2D.DashStyle.Solid
        '外郭
        g.DrawLine(PenForm1, -PW(1), -PW(2), -PW(1), PW(3))
        g.DrawLine(PenForm1, PW(1), -PW(2), PW(1), PW(3))
        g.DrawLine(PenForm1, -PW(1), -PW(2), PW(1), -PW(2))
        g.DrawLine(PenForm1, -PW(1), PW(3), PW(1), PW(3))
        '中心線
        PenForm1.Width = 10
        PenForm1.DashStyle = Drawing.Drawing2D.DashStyle.DashDot
        g.DrawLine(PenForm1, 0, -PW(2), 0, PW(3))
        g.DrawLine(PenForm1, -PW(1), 0, PW(1), 0)
        '
        PenForm1.Dispose()
        PenForm1 = New System.Drawing.Pen(System.Drawing.Brushes.Black)
        PenForm1.Width = 5
        PenForm1.DashStyle = Drawing.Drawing2D.DashStyle.Dot

        ' Dotted floor lines are drawn at world heights 500 and 3300. The 6300 line is drawn only
        ' when Kaidate is 1, matching the 2FL/RFL labels placed below.
        g.DrawLine(PenForm1, -PW(1), 500, PW(1), 500)
        g.DrawLine(PenForm1, -PW(1), 3300, PW(1), 3300)
        If Kaidate = 1 Then g.DrawLine(PenForm1, -PW(1), 6300, PW(1), 6300)
        '----------------------------------
        g.ScaleTransform(1, -1)
        '----------------------------------
        Dim FntSize As Single = 1000 '文字サイズ
        FontForm.Dispose()
        If InsatuFont = "ＭＳ ゴシック" Then
            FontForm = New System.Drawing.Font("ＭＳ Ｐゴシック", FntSize, System.Drawing.FontStyle.Regular)
        Else
            FontForm = New System.Drawing.Font("ＭＳ Ｐ明朝", FntSize, System.Drawing.FontStyle.Regular)
        End If
        BrushForm1.Dispose()
        If Checkカラー印刷.Checked Then
            BrushForm1 = New SolidBrush(System.Drawing.Color.Red)
        Else
            BrushForm1 = New SolidBrush(System.Drawing.Color.Black)
        End If
        '
        If JikuHyoji = 1 Then
            W = "X0"
        ElseIf JikuHyoji = 2 Then
            W = "Y0"
        End If
        '
        Dim sizeX0 As System.Drawing.SizeF
        Dim strFormat0 As New System.Drawing.StringFormat
        ' In the flipped space, Y = 2000 is the frame's bottom edge. Adding half the text height
        ' drops the label just below it, centred on X = 0.
        sizeX0 = g.MeasureString(W, FontForm, 2000, strFormat0)
        X1 = -sizeX0.Width / 2
        Y1 = 2000 + sizeX0.Height / 2
        g.DrawString(W, FontForm, BrushForm1, X1, Y1) 'X0文字


        W = "Z0"
        Dim sizeZ0 As System.Drawing.SizeF
        Dim strFormatZ0 As New System.Drawing.StringFormat
        sizeZ0 = g.MeasureString(W, FontForm, 2000, strFormatZ0)
        X1 = ww_width + 100
        Y1 = -sizeZ0.Height / 2
        g.DrawString(W, FontForm, BrushForm1, X1, Y1)

        BrushForm1.Dispose()
        BrushForm1 = New SolidBrush(System.Drawing.Color.Black) '黒色
        W = "1FL"
        Dim size1FL As System.Drawing.SizeF
        Dim strFormat1FL As New System.Drawing.StringFormat
        size1FL = g.MeasureString(W, FontForm, 2000, strFormat1FL)
        X1 = ww_width + 100
        Y1 = -500 - size1FL.Height / 2
        g.DrawString(W, FontForm, BrushForm1, X1, Y1)
        ' With Kaidate 0 the 3300 line is the roof (RFL). With Kaidate 1 it is 2FL and RFL moves
        ' to 6300. Any other value leaves only the 1FL label.
        If Kaidate = 0 Then
            W = "RFL"
            Dim sizeRFL As System.Drawing.SizeF
            Dim strFormatRFL As New System.Drawing.StringFormat
            sizeRFL = g.MeasureString(W, FontForm, 2000, strFormatRFL)
            X1 = ww_width + 100
            Y1 = -3300 - sizeRFL.Height / 2
            g.DrawString(W, FontForm, BrushForm1, X1, Y1)
        ElseIf Kaidate = 1 Then
            W = "2FL"
            Dim size2FL As System.Drawing.SizeF
            Dim strFormat2FL As New System.Drawing.StringFormat
            size2FL = g.MeasureString(W, FontForm, 2000, strFormat2FL)
            X1 = ww_width + 100
            Y1 = -3300 - size2FL.Height / 2
            g.DrawString(W, FontForm, BrushForm1, X1, Y1)
            'RFL --------------------
            W = "RFL"
            Dim sizeRFL As System.Drawing.SizeF
            Dim strFormatRFL As New System.Drawing.StringFormat
            sizeRFL = g.MeasureString(W, FontForm, 2000, strFormatRFL)
            X1 = ww_width + 100
            Y1 = -6300 - sizeRFL.Height / 2
            g.DrawString(W, FontForm, BrushForm1, X1, Y1)
        End If
        '--------------------------
        g.ScaleTransform(1, -1)
        BrushForm1.Dispose()
        BrushForm1 = New SolidBrush(System.Drawing.Color.Black)

        FntSize = 800 '文字サイズ
        FontForm.Dispose()

        If InsatuFont = "ＭＳ ゴシック" Then
            FontForm = New System.Drawing.Font("ＭＳ Ｐゴシック", FntSize, System.Drawing.FontStyle.Regular)
        Else
            FontForm = New System.Drawing.Font("ＭＳ Ｐ明朝", FntSize, System.Drawing.FontStyle.Regular)
        End If
        '最初に最後以外の数字を表示
        Dim Ishou As Integer = 1
        ' Ishou starts at 1, so odd multiples are skipped and only even multiples of GRID get
        ' labels and lines. For example, GRID "910" gives ±1820, ±3640 and so on, stopping once
        ' uPos exceeds ww_width. A GRID of 0 keeps uPos at 0, so the loop runs all 100 passes.
        For I = 1 To 100
            uPos = Int(I * Val(GRID))
            If uPos > ww_width Then Exit For
            If Ishou = 0 Then
                Ishou = 1
                g.ScaleTransform(1, -1)
                W = uPos
                '-------------------------------------
                Dim sizeUP As System.Drawing.SizeF
                Dim strFormatUP As New System.Drawing.StringFormat
                sizeUP = g.MeasureString(W, FontForm, 2000, strFormatUP)
                X1 = uPos - sizeUP.Width / 2
                Y1 = 2000 + sizeUP.Height / 2
                g.DrawString(W, FontForm, BrushForm1, X1, Y1)
                '-------------------------------------
                '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                W = (-uPos)
                '-------------------------------------
                Dim sizeDP As System.Drawing.SizeF
                Dim strFormatDP As New System.Drawing.StringFormat
                sizeDP = g.MeasureString(W, FontForm, 2000, strFormatDP)
                X1 = (-uPos) - sizeDP.Width / 2
                Y1 = 2000 + sizeDP.Height / 2
                g.DrawString(W, FontForm, BrushForm1, X1, Y1)
                ' This flips back after both labels, so the vertical grid lines are drawn in Y-up
                ' units, from 2000 below zero to 7500 above it.
                g.ScaleTransform(1, -1)
                If Checkグリッド印刷.Checked Then
                    '目印
                    PenForm1.Dispose()
                    PenForm1 = New System.Drawing.Pen(System.Drawing.Brushes.Black)
                    PenForm1.DashStyle = Drawing.Drawing2D.DashStyle.Dot
                    PenForm1.Width = 5
                    ' PW is reused here with different meanings: index 1 is the depth, 2 the
                    ' height and 3 the X position of this grid line.
                    PW(1) = 2000 : PW(2) = 7500 : PW(3) = uPos
                    '軸組図
                    g.DrawLine(PenForm1, PW(3), -PW(1), PW(3), PW(2))
                    g.DrawLine(PenForm1, -PW(3), -PW(1), -PW(3), PW(2))
                End If
            Else
                Ishou = 0
            End If
        Next
        ' Only these three objects are disposed. The transforms applied to g remain in place for
        ' the caller.
        PenForm1.Dispose()
        BrushForm1.Dispose()
        FontForm.Dispose()
    End Sub

End Class
