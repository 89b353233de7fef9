' Draws the title, scaled outer frame, centre lines, floor-level lines, labels and optional grid
' lines of a diagonal axis-frame elevation onto the supplied Graphics. Before drawing, a gate
' reads a work file and running processes, or registry values and a password check, and sets
' PTypeChk or calls Me.Close. The drawing scale comes from the largest extent in the
' MaxWidthX1/X2/Y1/Y2 arrays. The whole figure shares one world transform, which is flipped so y
' grows upward for lines and flipped back around each text draw so strings are not mirrored.
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Imports System.Text
Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All three are Object, so comparisons such as SmollPrint = 1 are late-bound; SmollPrint = 1
    ''' halves the scale, and SyuturyokuHoko (1 or 2) then picks the vertical placement.
    ''' </summary>
    Dim MaxLengs As Object
    Dim SyuturyokuHoko As Object
    Dim SmollPrint As Object

    Private Sub 斜め軸組図グリッド作図(ByVal g As Graphics)
        Dim i As Integer
        Dim Pjyunban As Integer
        Dim doc_xk_zo() As Single       '加算グリッド格納
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))    '塗り色
        Dim PFontsize As Single = 9
        Dim myFont As New Font(InsatuFont, PFontsize, FontStyle.Regular)        'フォントオブジェクト
        Dim pro As Process
        Dim strFormat As New StringFormat()
        Dim burashi() As Point = {New Point(-3000, -3000), New Point(-1000, -3000), New Point(-2500, -500)}
        Dim sizef As SizeF
        Dim bytes() As Byte
        Dim UseraID As String
        Dim dime As Date
        Dim rkey As RegistryKey
        Dim processes() As Process
        Dim Xyoko As Single
        Dim tW As Single
        Dim tH As Single

        ' Only indices 1 to 3 are used; they hold frame half-width, bottom depth and top height,
        ' and later the grid line extents.
        ReDim doc_xk_zo(4)

        ' Offsets of 5 or less shift the title margin (PrOffsetX = 3 gives PLeft = 17); larger
        ' offsets fall back to fixed margins.
        If PrOffsetX <= 5 Then              '印刷位置に影響する　0.1mm変更
            PLeft = 20 - PrOffsetX          '印刷位置に影響する　0.1mm変更
        Else
            PLeft = 15
        End If
        If PrOffsetY <= 5 Then              '印刷位置に影響する　0.1mm変更
            PTop = 15 - PrOffsetY           '印刷位置に影響する　0.1mm変更
        Else
            PTop = 10
        End If

        ' The gate runs only while PTypeChk is not 1; the drawing code below runs whatever the
        ' gate decides.
        If PTypeChk <> 1 Then
            ' If any of the three executables sits beside the application, the work-file path is
            ' taken; otherwise the registry path in the Else branch is taken.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or
                Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or
                Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                ' The work file's first three lines are read in order: a mode name, USBID and a
                ' date.
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    UseraID = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    dime = LineInput(fileNO)
                    FileClose(fileNO)
                    ' Each mode name is paired with one process name; a mode name with no Case
                    ' sets PTypeChk to 1.
                    Select Case UseraID
                        Case "一般壁量計算"
                            processes = Process.GetProcesses()
                            For Each pro In processes
                                If pro.ProcessName = "Ka5HspCk1" Then
                                    ' DateDiff in days counts day boundaries, so only a stored
                                    ' date on the same calendar day as Datechk gives 0 and passes;
                                    ' any other day calls Me.Close.
                                    If Math.Abs(DateDiff("d", Datechk, dime)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Me.Close()
                                    End If
                                    ' Exit Select leaves after the first matching process,
                                    ' skipping the PTypeChk = 1 that follows the loop; with no
                                    ' matching process the loop ends and PTypeChk becomes 1.
                                    Exit Select
                                End If
                            Next
                            PTypeChk = 1
                        Case "一般壁量計算Pro"
                            Dim process1() As Process = Process.GetProcesses()
                            For Each pro In process1
                                If pro.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, dime)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Me.Close()
                                    End If
                                    Exit Select
                                End If
                            Next
                            PTypeChk = 1
                        Case "性能表示計算" '20140805
                            Dim process1() As Process = Process.GetProcesses()
                            For Each pro In process1
                                If pro.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, dime)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Me.Close()
                                    End If
                                    Exit Select
                                End If
                            Next
                            PTypeChk = 1
                        Case Else
                            PTypeChk = 1
                    End Select
                Else
                    PTypeChk = 1
                End If
            Else
                ' Reads the stored keyword, which must be Base64 text of UTF-8 bytes for the
                ' decode below.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")       'レジストリから復号するためのキーワード

                If PASSWORD1 = "" Then      '20131108
                    Me.Close()
                End If

                ' Convert.FromBase64String throws FormatException if the stored text is not valid
                ' Base64.
                bytes = Convert.FromBase64String(PASSWORD1)                 '2013/10/26
                PASSWORD1 = Encoding.UTF8.GetString(bytes)                  '2013/10/26

                '機能制限日 2013/11/09  Start
                Time_PASSWORD1(0) = ""
                ' Each of the four settings contributes its middle two characters only when it is
                ' exactly four characters long ("ABCD" adds "BC"), so Time_PASSWORD1(0) ends up 0
                ' to 8 characters.
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Mid(W, 2, 2)
                End If

                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If

                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If

                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If

                Time_PASSWORD1(3) = ""
                ' The same middle-two-character rule builds Time_PASSWORD1(3) from ProNo01 to
                ' ProNo04; if the subkey is missing, both (2) and (3) stay empty.
                rkey = Registry.CurrentUser
                rkey = rkey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If rkey Is Nothing Then  'キーを取得できなかった
                Else
                    W = CType(rkey.GetValue("ProNo01"), String)
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = CType(rkey.GetValue("ProNo02"), String)
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CType(rkey.GetValue("ProNo03"), String)
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CType(rkey.GetValue("ProNo04"), String)
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If

                    ' ProNo08, ProNo09 and ProNo10 are joined with hyphens, giving the form a-b-c.
                    Time_PASSWORD1(2) = CType(rkey.GetValue("ProNo08"), String)

                    W = CType(rkey.GetValue("ProNo09"), String)
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                    W = CType(rkey.GetValue("ProNo10"), String)
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                '機能制限日 2013/11/09  End

                PTypeChk = 1

                'パスワードチェック
                If PASSWORD1 <> "" Then
                    ' PTypeChk is set to 1 just before this call, so only a change made inside
                    ' PasswordCHK15 avoids the Close below.
                    PasswordCHK15()
                End If
                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If
        ' The title uses NTori, the same index that selects the X0/Y0 label further down.
        W = "斜 " & NTori & " 通 軸 組 図"
        PFontsize = 12
        myFont = New Font(InsatuFont, PFontsize, FontStyle.Regular)
        sizef = g.MeasureString(W, myFont, 4000, strFormat)
        ' Centres the title across a width of 170 from PLeft: a string 50 wide with PLeft 15
        ' starts at 15 + 60 = 75.
        tW = (PLeft + Math.Round((170 - sizef.Width) / 2, 0))
        ' Small print in direction 2 moves the title down by 135, in step with the 185 translation
        ' used for that layout.
        If SmollPrint = 1 And SyuturyokuHoko = 2 Then
            tH = PTop + 135
        Else
            tH = PTop
        End If
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, tW, tH)
        GridBairitu = 1
        '---Y軸(縦)を前にする表記のため、Xは軸組し長Yは階高で図面を記入 2019/02/25 22:16:58'--
        If MaxWidthX1(1) > -9000 And
                MaxWidthX2(1) < 9000 And MaxWidthY1(1) > -9000 And
                MaxWidthY2(1) < 9000 Then
            ' When all four extents lie inside ±9000, a fixed half-width of 10000 and a scale of 1
            ' are used.
            ww_width = 10000
            ww_height = 10000
        Else
            ' MaxLengs becomes the largest amount by which any extent's magnitude exceeds 9000; at
            ' least one extent is outside the range here, so it is never negative.
            MaxLengs = Math.Abs(MaxWidthX1(1)) - 9000
            If MaxLengs < Math.Abs(MaxWidthX2(1)) - 9000 Then
                MaxLengs = Math.Abs(MaxWidthX2(1)) - 9000
            End If
            If MaxLengs < Math.Abs(MaxWidthY1(1)) - 9000 Then
                MaxLengs = Math.Abs(MaxWidthY1(1)) - 9000
            End If
            If MaxLengs < Math.Abs(MaxWidthY2(1)) - 9000 Then
                MaxLengs = Math.Abs(MaxWidthY2(1)) - 9000
            End If
            ' The excess is rounded down to a thousand and padded by 1000: an extent of -12500
            ' gives excess 3500, half-size 14000 and scale 10000/14000 ≈ 0.714.
            ww_width = 10000 + Fix(MaxLengs / 1000) * 1000 + 1000
            ww_height = 10000 + Fix(MaxLengs / 1000) * 1000 + 1000
            GridBairitu = 10000 / ww_width

        End If

        If SmollPrint = 1 Then
            GridBairitu = GridBairitu / 2  '半分
        End If

        ' Converts drawing units to page units; 0.714 × 0.0085 ≈ 0.00607, and small print halves
        ' it before this step.
        GridBairitu = GridBairitu * 0.0085   '倍率の算定x高さ
        If PrOffsetX <= 5 Then              '印刷位置に影響する　0.1mm変更
            PLeft = 5 - PrOffsetX           '印刷位置に影響する　0.1mm変更
        Else
            PLeft = 0
        End If
        If PrOffsetY <= 5 Then              '印刷位置に影響する　0.1mm変更
            PTop = 5 - PrOffsetY            '印刷位置に影響する　0.1mm変更
        Else
            PTop = 0
        End If
        ' The origin sits at the page's horizontal centre; the vertical origin depends on the
        ' layout (50 or 185 for small print, 85 otherwise) plus PTop.
        If SmollPrint = 1 Then
            If SyuturyokuHoko = 1 Then
                g.TranslateTransform((PrWidth / 2), 50 + PTop)
            Else
                g.TranslateTransform((PrWidth / 2), 185 + PTop)
            End If
        Else
            g.TranslateTransform(PrWidth / 2, 85 + PTop)
        End If

        ' The negative y factor makes drawing y grow upward, so heights such as 3300 plot above
        ' the origin.
        g.ScaleTransform(GridBairitu, -GridBairitu)
        ' Waits 100 ms and processes pending window messages before the drawing continues.
        System.Threading.Thread.Sleep(100)
        System.Windows.Forms.Application.DoEvents()

        ' The frame spans x from -ww_width to ww_width and y from -2000 to 7500.
        doc_xk_zo(1) = ww_width
        doc_xk_zo(2) = 2000
        doc_xk_zo(3) = 7500

        If Checkカラー印刷.Checked = True Then
            myPen = New Pen(Brushes.Orange)
        Else
            myPen = New Pen(Brushes.Black)
        End If
        myPen.Width = 20                              '2013/08/05
        myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
        ' These four lines draw the outer frame, orange when colour printing is checked and black
        ' otherwise.
        g.DrawLine(myPen, -doc_xk_zo(1), -doc_xk_zo(2), -doc_xk_zo(1), doc_xk_zo(3))
        g.DrawLine(myPen, doc_xk_zo(1), -doc_xk_zo(2), doc_xk_zo(1), doc_xk_zo(3))
        g.DrawLine(myPen, -doc_xk_zo(1), -doc_xk_zo(2), doc_xk_zo(1), -doc_xk_zo(2))
        g.DrawLine(myPen, -doc_xk_zo(1), doc_xk_zo(3), doc_xk_zo(1), doc_xk_zo(3))

        myPen.Width = 10   '2013/08/05
        myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
        '---Y軸(縦)を前にする表記のため、Xは軸組し長Yは階高で図面を記入 2019/02/25 22:16:58'--
        g.DrawLine(myPen, 0, -doc_xk_zo(2), 0, doc_xk_zo(3))         '2013/08/05
        g.DrawLine(myPen, -doc_xk_zo(1), 0, doc_xk_zo(1), 0)         '2013/08/05

        myPen = New Pen(Brushes.Black)                '2013/08/05
        myPen.Width = 5   '2013/08/05
        myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot

        ' Dotted level lines at 500 and 3300, plus 6300 only for a Kaidate = 1 frame, match the
        ' 1FL, 2FL and RFL labels below.
        g.DrawLine(myPen, -doc_xk_zo(1), 500, doc_xk_zo(1), 500)
        g.DrawLine(myPen, -doc_xk_zo(1), 3300, doc_xk_zo(1), 3300)
        If Kaidate = 1 Then                                                             '2014/01/20
            g.DrawLine(myPen, -doc_xk_zo(1), 6300, doc_xk_zo(1), 6300)               '2014/01/20
        End If                                                                          '2014/01/20

        ' Flipping y back makes text upright; in this space a drawing height h lies at y = -h.
        g.ScaleTransform(1, -1)

        PFontsize = 1000
        If InsatuFont = "ＭＳ ゴシック" Then
            myFont = New Font("ＭＳ Ｐゴシック", PFontsize, FontStyle.Regular)        'フォントオブジェクト
        Else
            myFont = New Font("ＭＳ Ｐ明朝", PFontsize, FontStyle.Regular)            'フォントオブジェクト
        End If
        If Checkカラー印刷.Checked = True Then
            myBrush = New SolidBrush(System.Drawing.Color.Red) '塗り色 2013/08/05
        Else
            myBrush = New SolidBrush(System.Drawing.Color.Black) '塗り色 2013/08/05
        End If

        ' Only codes 3 and 4 set a label; any other code leaves W holding the title text.
        If NanameSinData(NTori, 0) = 3 Then
            W = "X0"
        ElseIf NanameSinData(NTori, 0) = 4 Then
            W = "Y0"
        End If
        sizef = g.MeasureString(W, myFont, 2000, strFormat)
        tW = -sizef.Width / 2
        ' With y flipped, 2000 is the frame's bottom edge, so the label's top sits half its own
        ' height below that edge.
        tH = 2000 + sizef.Height / 2
        g.DrawString(W, myFont, myBrush, tW, tH)

        W = "Z0"
        sizef = g.MeasureString(W, myFont, 2000, strFormat)
        tW = ww_width + 100
        tH = -sizef.Height / 2
        g.DrawString(W, myFont, myBrush, tW, tH)
        myBrush = New SolidBrush(System.Drawing.Color.Black) '塗り色 2013/08/05
        W = "1FL"
        sizef = g.MeasureString(W, myFont, 2000, strFormat)
        tW = ww_width + 100
        ' Subtracting half the text height centres the label on the level line at 500; the same
        ' pattern centres the 3300 and 6300 labels.
        tH = -500 - sizef.Height / 2
        g.DrawString(W, myFont, myBrush, tW, tH)

        ' Kaidate 0 labels 3300 as RFL; Kaidate 1 labels 3300 as 2FL and 6300 as RFL; other values
        ' draw neither.
        If Kaidate = 0 Then
            W = "RFL"
            sizef = g.MeasureString(W, myFont, 2000, strFormat)
            tW = ww_width + 100
            tH = -3300 - sizef.Height / 2
            g.DrawString(W, myFont, myBrush, tW, tH)

        ElseIf Kaidate = 1 Then

            W = "2FL"
            sizef = g.MeasureString(W, myFont, 2000, strFormat)
            tW = ww_width + 100
            tH = -3300 - sizef.Height / 2
            g.DrawString(W, myFont, myBrush, tW, tH)

            W = "RFL"
            sizef = g.MeasureString(W, myFont, 2000, strFormat)
            tW = ww_width + 100
            tH = -6300 - sizef.Height / 2
            g.DrawString(W, myFont, myBrush, tW, tH)
        End If

        ' Restores the y-up transform that the grid lines in the loop expect.
        g.ScaleTransform(1, -1)
        myBrush = New SolidBrush(System.Drawing.Color.Black) '塗り色 2013/08/05

        PFontsize = 800

        If InsatuFont = "ＭＳ ゴシック" Then
            myFont = New Font("ＭＳ Ｐゴシック", PFontsize, FontStyle.Regular)        'フォントオブジェクト
        Else
            myFont = New Font("ＭＳ Ｐ明朝", PFontsize, FontStyle.Regular)            'フォントオブジェクト
        End If
        i = 1
        ' Grid positions are multiples of Val(GRID), and the loop stops at the first one beyond
        ' the frame half-width.
        For Pjyunban = 1 To 100
            Xyoko = Int(Pjyunban * Val(GRID))
            If Xyoko > ww_width Then Exit For

            ' i starts at 1, so the first pass only resets it; labels and lines appear at every
            ' second multiple: with GRID 910 and half-width 10000 they are drawn at ±1820, ±3640,
            ' ±5460, ±7280 and ±9100.
            Select Case i
                Case 0
                    i = 1
                    g.ScaleTransform(1, -1)

                    W = Xyoko
                    sizef = g.MeasureString(W, myFont, 2000, strFormat)
                    tW = Xyoko - sizef.Width / 2
                    tH = 2000 + sizef.Height / 2
                    g.DrawString(W, myFont, myBrush, tW, tH)
                    W = -Xyoko
                    sizef = g.MeasureString(W, myFont, 2000, strFormat)
                    tW = -Xyoko - sizef.Width / 2
                    tH = 2000 + sizef.Height / 2
                    g.DrawString(W, myFont, myBrush, tW, tH)

                    g.ScaleTransform(1, -1)
                    ' Each grid line is drawn symmetrically at ±Xyoko over the frame's full
                    ' height, from -2000 to 7500, only when grid printing is checked.
                    If Checkグリッド印刷.Checked = True Then
                        myPen.Dispose()
                        myPen = New Pen(Brushes.Black)                '2013/08/05
                        myPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
                        myPen.Width = 5   '2013/08/05
                        doc_xk_zo(1) = 2000
                        doc_xk_zo(2) = 7500
                        doc_xk_zo(3) = Xyoko

                        g.DrawLine(myPen, doc_xk_zo(3), -doc_xk_zo(1), doc_xk_zo(3), doc_xk_zo(2))
                        g.DrawLine(myPen, -doc_xk_zo(3), -doc_xk_zo(1), -doc_xk_zo(3), doc_xk_zo(2))
                        myPen.Dispose()
                    End If

                Case Else
                    i = 0
            End Select
        Next

    End Sub
End Class
