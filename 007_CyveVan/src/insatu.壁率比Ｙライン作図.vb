' Draws the Y-direction quarter-line overlay for the wall-ratio print onto the supplied Graphics.
' Unless PTypeChk is already 1, a licence check runs first and may close the form. Rows of
' JusokuData for the current floor MMkai are then drawn as thick lines, two dashed lines are drawn
' a quarter of the way in from each end of the MaxWidthX1/MaxWidthX2 span, and a small table of
' left and right quarter floor areas is drawn below. The routine reads shared state (MMkai,
' ww_height, HeimenBairitu, MaxTakakuMenseki) and writes the shared Jusoku1, jusoku2 and W. Each
' text block flips the Y axis with ScaleTransform(1, -1) and flips it back afterwards.
Imports System.Math
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '******************************************
    '　1/4壁線のＹ壁率比
    '******************************************
    Private Sub 壁率比Ｙライン作図(ByVal g As Graphics)

        Dim PrintString As String
        Dim DatVal As Date
        ' Only indices 1 to 4 are used, as the x1, y1, x2, y2 of the line being drawn.
        Dim KabeP(4) As Single
        Dim pn As Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim sb As SolidBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim PrintSize As Single
        Dim myFont As Font

        Dim z As Integer
        Dim xx As Integer
        Dim kai As Integer

        Dim ft As Single
        Dim stringFormat1 As New StringFormat()
        Dim kensu As Integer

        PrintSize = 9
        myFont = New Font(Module1.InsatuFont, PrintSize, FontStyle.Regular)

        ' kensu stays 0 throughout, so the filter below matches rows with column 0 equal to 1 and
        ' column 9 equal to 0 or 1.
        kensu = 0

        'Edisom以外

        If PTypeChk <> 1 Then

            'ライセンスチェック＝本体の有無・ＰＣチェックタイムロック
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" _
                Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" _
                Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then

                ' The work file holds three lines, read in order: an edition name, the dongle ID
                ' and a date.
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then

                    'USBドングルをチェック
                    fileNO = FreeFile()
                    'ファイルをオープンする
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    PrintString = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    DatVal = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each edition branch looks for its own running helper process. If the process
                    ' is found and the stored date is within one day of Datechk, PTypeChk gets
                    ' that edition's code; otherwise the form is closed. If the process is absent,
                    ' PTypeChk falls through to 1.
                    If PrintString = "一般壁量計算" Then
                        For Each p As Process In Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk1" Then
                                '最終起動日比較
                                If Abs(DateDiff("d", Datechk, DatVal)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                ' The jump skips the PTypeChk = 1 fallback that follows the loop.
                                GoTo ChkEnd1
                            End If
                        Next
                        PTypeChk = 1
ChkEnd1:
                    ElseIf PrintString = "一般壁量計算Pro" Then
                        For Each p As Process In Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk3" Then
                                '最終起動日比較
                                If Abs(DateDiff("d", Datechk, DatVal)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo ChkEnd2
                            End If
                        Next
                        PTypeChk = 1
ChkEnd2:
                    ElseIf PrintString = "性能表示計算" Then
                        For Each p As Process In Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk2" Then
                                '最終起動日比較
                                If Abs(DateDiff("d", Datechk, DatVal)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo ChkEnd3
                            End If
                        Next
                        PTypeChk = 1
ChkEnd3:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                Dim dec As Byte()
                PASSWORD1 = GetSetting(Module1.RG1REED, Module1.RG2REED, Module1.RG3REED)
                If PASSWORD1 = "" Then
                    'タイムロック解除はデフォルト
                    Me.Close()
                End If
                ' The registry value is stored as Base64 and is turned back into UTF-8 text before
                ' it is checked.
                dec = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(dec)

                'ロックが掛かっているかを_Kps01で調べる
                Time_PASSWORD1(0) = ""

                'PCのプロセッサＩＤを_Kps01から復号化
                W = GetSetting("CyveVan", "Settei", "Ktsc01")
                ' Only four-character values count, and only their 2nd and 3rd characters are
                ' kept. Four such pieces are joined in the order Ktsc01 to Ktsc04.
                If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc02")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc03")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc04")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)

                'インストール時のシリアルNoをレジストリから呼び出す
                Time_PASSWORD1(3) = ""
                Dim rk As RegistryKey = Registry.CurrentUser
                rk = rk.OpenSubKey(Module1.abhKbPw)

                Time_PASSWORD1(2) = ""
                If rk Is Nothing Then
                    'シリアルなし
                Else
                    W = rk.GetValue("ProNo01")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                    W = rk.GetValue("ProNo02")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = rk.GetValue("ProNo03")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = rk.GetValue("ProNo04")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)

                    ' The serial is built from three registry values joined with hyphens.
                    Time_PASSWORD1(2) = rk.GetValue("ProNo08")
                    W = rk.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = rk.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                End If

                ' PTypeChk is reset to 1, so the form closes below unless PasswordCHK27 changes
                ' it.
                PTypeChk = 1
                If PASSWORD1 <> "" Then PasswordCHK27()

                If PTypeChk = 1 Then Me.Close()
            End If


            If PTypeChk = 1 Then Me.Close()

        End If

        ' The outer z loop draws every matching row with column 9 equal to 0 before any row with
        ' column 9 equal to 1.
        For z = 0 To 1
            For kai = 1 To JusokuCount
                If (JusokuData(kai, 0) = (1 + kensu)) And (JusokuData(kai, 8) = MMkai) And (JusokuData(kai, 9) = (kensu * 2 + z)) Then
                    ' The previous pen is disposed before each replacement, so only one pen is
                    ' held at a time.
                    pn.Dispose()

                    If Checkカラー印刷.Checked = True Then
                        pn = New Pen(Brushes.Red)
                    Else
                        pn = New Pen(ColorTranslator.FromOle(RGB(128, 128, 128)))
                    End If


                    pn.Width = 100
                    For xx = 1 To 4
                        ' Int(Val(...)) turns the stored text into a whole-number coordinate.
                        KabeP(xx) = Int(Val(JusokuData(kai, xx)))
                    Next xx

                    g.DrawLine(pn, KabeP(1), KabeP(2), KabeP(3), KabeP(4))
                End If
            Next
        Next

        myFont.Dispose()
        ' The base size of 800 is scaled for a 1.4 drawing ratio, for example Fix(800 / 1.4) =
        ' 571.
        ft = 800
        If HeimenBairitu = 1.4 Then
            ft = Fix(ft / 1.4)
        End If
        If Module1.InsatuFont = "ＭＳ ゴシック" Then
            myFont = New Font("ＭＳ Ｐゴシック", ft, FontStyle.Regular)
        Else
            myFont = New Font("ＭＳ Ｐ明朝", ft, FontStyle.Regular)
        End If

        '用箋画がMAX(X1<>X_2なら1∠1/4を描く)
        If MaxWidthX1(MMkai) = MaxWidthX2(MMkai) Then pn.Dispose() : sb.Dispose() : myFont.Dispose() : Exit Sub

        ' Both branches give the same pair whichever bound is larger. For example, with 0 and
        ' 9100, Jusoku1 = Fix(2275 + 0) = 2275 and jusoku2 = Fix(9100 - 2275) = 6825.
        If MaxWidthX1(MMkai) < MaxWidthX2(MMkai) Then
            Jusoku1 = Fix(((MaxWidthX2(MMkai) - MaxWidthX1(MMkai)) / 4) + MaxWidthX1(MMkai))
            jusoku2 = Fix(MaxWidthX2(MMkai) - ((MaxWidthX2(MMkai) - MaxWidthX1(MMkai)) / 4))
        Else
            Jusoku1 = Fix(((MaxWidthX1(MMkai) - MaxWidthX2(MMkai)) / 4) + MaxWidthX2(MMkai))
            jusoku2 = Fix(MaxWidthX1(MMkai) - ((MaxWidthX1(MMkai) - MaxWidthX2(MMkai)) / 4))
        End If

        pn.Dispose()
        sb.Dispose()
        If Checkカラー印刷.Checked = True Then
            pn = New Pen(ColorTranslator.FromOle(RGB(105, 51, 0)))
            sb = New SolidBrush(ColorTranslator.FromOle(RGB(105, 51, 0)))
        Else
            pn = New Pen(Brushes.Black)
            sb = New SolidBrush(Color.Black)
        End If


        '1/4UPライン
        KabeP(1) = Jusoku1
        ' The vertical line runs the full drawing height, from -ww_height to ww_height.
        KabeP(2) = -ww_height
        KabeP(3) = Jusoku1
        KabeP(4) = ww_height

        pn.Width = 40
        pn.DashStyle = Drawing2D.DashStyle.Dash
        g.DrawLine(pn, KabeP(1), KabeP(2), KabeP(3), KabeP(4))


        '1/4DOWNライン
        KabeP(1) = jusoku2
        KabeP(2) = -ww_height
        KabeP(3) = jusoku2
        KabeP(4) = ww_height

        g.DrawLine(pn, KabeP(1), KabeP(2), KabeP(3), KabeP(4))

        ' With Y flipped, text draws upright. py = -ww_height + 50 places the label just inside
        ' the upper end of each dashed line.
        g.ScaleTransform(1, -1)
        W = "1/4"
        Dim sz1 As SizeF
        Dim px As Single
        Dim py As Single
        sz1 = g.MeasureString(W, myFont, 2000, stringFormat1)
        ' Subtracting half the measured width centres the label on the dashed line.
        px = Jusoku1 - sz1.Width / 2
        py = -ww_height + 50
        g.DrawString(W, myFont, sb, px, py)

        sz1 = g.MeasureString(W, myFont, 2000, stringFormat1)
        px = jusoku2 - sz1.Width / 2
        py = -ww_height + 50
        g.DrawString(W, myFont, sb, px, py)
        ' The second flip restores the original orientation for the frame drawn next.
        g.ScaleTransform(1, -1)

        pn.Dispose()
        pn = New Pen(Brushes.Black)
        pn.Width = 20
        '標高線４角枠
        KabeP(1) = -ww_height
        For z = 0 To 3
            g.DrawLine(pn, -3000, KabeP(1) - 1000 - z * 800, 3000, KabeP(1) - 1000 - z * 800)
        Next
        ' Vertical lines at x = -3000, -500 and 3000 split the table into a label column and a
        ' value column.
        g.DrawLine(pn, -3000, KabeP(1) - 1000, -3000, KabeP(1) - 3400)
        g.DrawLine(pn, -500, KabeP(1) - 1000, -500, KabeP(1) - 3400)
        g.DrawLine(pn, 3000, KabeP(1) - 1000, 3000, KabeP(1) - 3400)

        sb.Dispose()
        myFont.Dispose()
        sb = New SolidBrush(Color.Black)
        ' The table text uses a larger base size of 1000, scaled for the 1.4 ratio in the same way
        ' as before, giving 714.
        ft = 1000
        If HeimenBairitu = 1.4 Then
            ft = Fix(ft / 1.4)
        End If
        If Module1.InsatuFont = "ＭＳ ゴシック" Then
            myFont = New Font("ＭＳ Ｐゴシック", ft, FontStyle.Regular)
        Else
            myFont = New Font("ＭＳ Ｐ明朝", ft, FontStyle.Regular)
        End If

        g.ScaleTransform(1, -1)
        W = "位置"
        sz1 = g.MeasureString(W, myFont, 2000, stringFormat1)
        px = -1750 - sz1.Width / 2
        ' Under the flipped axis, ww_height + 1400 is the middle of the first row, which spans
        ' 1000 to 1800 below the drawing. The x value of -1750 is the centre of the label column,
        ' between -3000 and -500.
        py = ww_height + 1400 - sz1.Height / 2
        g.DrawString(W, myFont, sb, px, py)

        W = "1/4床面積  (㎡)"
        sz1 = g.MeasureString(W, myFont, 4000, stringFormat1)
        ' An x value of 1250 centres this header in the value column, between -500 and 3000. The
        ' wider 4000 layout width leaves room for the longer text.
        px = 1250 - sz1.Width / 2
        py = ww_height + 1400 - sz1.Height / 2
        g.DrawString(W, myFont, sb, px, py)

        W = "左"
        sz1 = g.MeasureString(W, myFont, 2000, stringFormat1)
        px = -1750 - sz1.Width / 2
        ' The rows below have centres at offsets 2200 and 3000, following the 800-unit row pitch.
        py = ww_height + 2200 - sz1.Height / 2
        g.DrawString(W, myFont, sb, px, py)

        W = Format(MaxTakakuMenseki(MMkai, 0), "0.00")
        ' The value is left-padded to ten characters. Setting px to 1700 minus the measured width
        ' then puts its right edge at x = 1700.
        W = Space(10 - Len(W)) & W
        sz1 = g.MeasureString(W, myFont, 2000, stringFormat1)
        px = 1700 - sz1.Width
        py = ww_height + 2200 - sz1.Height / 2
        g.DrawString(W, myFont, sb, px, py)

        W = "右"
        sz1 = g.MeasureString(W, myFont, 2000, stringFormat1)
        px = -1750 - sz1.Width / 2
        py = ww_height + 3000 - sz1.Height / 2
        g.DrawString(W, myFont, sb, px, py)

        ' Index 1 of MaxTakakuMenseki fills the 右 row, and index 0 fills the 左 row above it.
        W = Format(MaxTakakuMenseki(MMkai, 1), "0.00")
        W = Space(10 - Len(W)) & W
        sz1 = g.MeasureString(W, myFont, 2000, stringFormat1)
        px = 1700 - sz1.Width
        py = ww_height + 3000 - sz1.Height / 2
        g.DrawString(W, myFont, sb, px, py)

        pn.Dispose()
        sb.Dispose()
        myFont.Dispose()
    End Sub

End Class
