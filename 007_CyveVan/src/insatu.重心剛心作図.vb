Option Strict Off
Option Explicit On
Partial Public Class insatu
    Inherits System.Windows.Forms.Form
    Private Sub 重心剛心作図(ByVal g As System.Drawing.Graphics)
        'DrawLine(Pen, X1, Y1, X2, Y2)
        'Pen　幅、色 を設定
        'X1,Y1　始点座標 
        'X2,Y2　終点座標

        'ペンオブジェクトの作成
        Dim Pen As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' Colour for the label text; the pen and this brush are both replaced for each marker
        ' below.
        Dim brush As New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))

        Dim intX1(4) As Single

        Dim ffont As Single

        ' The 9-point font is disposed and replaced before any text is drawn, so only the label
        ' font size below matters.
        ffont = 9.0#
        Dim f As New Font(Module1.InsatuFont, ffont, FontStyle.Regular)
        Dim x3 As Single
        Dim Y3 As Single
        Dim sfmt As New System.Drawing.StringFormat
        Dim str_size As SizeF
        ' A PTypeChk of 1 skips this check and drawing goes ahead; any other value runs the check
        ' again.
        If Module1.PTypeChk <> 1 Then
            Dim cnl_2789100 As String
            Dim cld_2789100 As Date
            Dim pCss_2789100 As System.Diagnostics.Process
            Dim pcs_2789100() As System.Diagnostics.Process
            Dim RegistryKey As Microsoft.Win32.RegistryKey
            ' When at least one of the three checker programs sits beside the executable, the
            ' licence comes from the work file and a running checker; otherwise it comes from the
            ' stored settings.
            If Dir(Application.StartupPath & "\" & "Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\" & "Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\" & "Ka5HspCk3.exe") <> "" Then
                ' The work file is read as three lines in order: product name, USB ID and a date;
                ' a missing file fails the licence.
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    cnl_2789100 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ' LineInput returns text, which Option Strict Off lets convert to Date on
                    ' assignment.
                    cld_2789100 = LineInput(fileNO)
                    FileClose(fileNO)
                    If cnl_2789100 = "一般壁量計算" Then
                        ' Each running process is compared with the checker that matches the
                        ' product name; the first match sets PTypeChk and jumps past the fallback.
                        pcs_2789100 = System.Diagnostics.Process.GetProcesses
                        For Each pCss_2789100 In pcs_2789100
                            If pCss_2789100.ProcessName = "Ka5HspCk1" Then
                                ' The checker is accepted only while the stored date is less than
                                ' one day from Datechk; otherwise the form is closed.
                                If Math.Abs(DateDiff("d", Datechk, cld_2789100)) < 1 Then
                                    Module1.PTypeChk = 2789100
                                Else
                                    Close()
                                End If
                                GoTo iTYPE0_PASSWORD1_W10
                            End If
                        Next
                        ' Reached only when no process of that name is running, so the licence is
                        ' marked failed.
                        Module1.PTypeChk = 1
iTYPE0_PASSWORD1_W10:
                    ElseIf cnl_2789100 = "一般壁量計算Pro" Then
                        pcs_2789100 = System.Diagnostics.Process.GetProcesses
                        For Each pCss_2789100 In pcs_2789100
                            If pCss_2789100.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, cld_2789100)) < 1 Then
                                    Module1.PTypeChk = 2789200
                                Else
                                    Close()
                                End If
                                GoTo iTYPE0_PASSWORD1END
                            End If
                        Next
                        Module1.PTypeChk = 1
iTYPE0_PASSWORD1END:
                    ElseIf cnl_2789100 = "性能表示計算" Then
                        pcs_2789100 = System.Diagnostics.Process.GetProcesses
                        For Each pCss_2789100 In pcs_2789100
                            If pCss_2789100.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, cld_2789100)) < 1 Then
                                    Module1.PTypeChk = 3780268
                                Else
                                    Close()
                                End If
                                GoTo iTYPE0_PASSWORD1_W0
                            End If
                        Next
                        Module1.PTypeChk = 1
iTYPE0_PASSWORD1_W0:
                    Else
                        ' A product name other than the three known ones fails the licence.
                        Module1.PTypeChk = 1
                    End If
                Else
                    Module1.PTypeChk = 1
                End If
            Else
                ' In the settings branch the stored password is Base64 text decoded to UTF-8; an
                ' empty setting closes the form.
                Module1.PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If Module1.PASSWORD1 = "" Then Close()
                Dim bytData_2789100 As Byte()
                bytData_2789100 = System.Convert.FromBase64String(Module1.PASSWORD1)
                Module1.PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytData_2789100)
                Module1.Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc" & "01")
                ' Each Ktsc setting adds its middle two characters only when it is exactly four
                ' long, e.g. "x34y" adds "34", so the four settings build at most eight
                ' characters.
                If Len(W) = 4 Then Module1.Time_PASSWORD1(0) = Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc" & "02")
                If Len(W) = 4 Then Module1.Time_PASSWORD1(0) = Module1.Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc" & "03")
                If Len(W) = 4 Then Module1.Time_PASSWORD1(0) = Module1.Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc" & "04")
                If Len(W) = 4 Then Module1.Time_PASSWORD1(0) = Module1.Time_PASSWORD1(0) & Mid(W, 2, 2)
                Module1.Time_PASSWORD1(3) = ""
                RegistryKey = Microsoft.Win32.Registry.CurrentUser
                ' When this subkey is absent, Time_PASSWORD1(2) and Time_PASSWORD1(3) stay empty.
                RegistryKey = RegistryKey.OpenSubKey(Module1.abhKbPw)
                Module1.Time_PASSWORD1(2) = ""
                If RegistryKey Is Nothing Then
                Else
                    W = RegistryKey.GetValue("ProNo01")
                    If Len(W) = 4 Then Module1.Time_PASSWORD1(3) = Mid(W, 2, 2)
                    W = RegistryKey.GetValue("ProNo02")
                    If Len(W) = 4 Then Module1.Time_PASSWORD1(3) = Module1.Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = RegistryKey.GetValue("ProNo03")
                    If Len(W) = 4 Then Module1.Time_PASSWORD1(3) = Module1.Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = RegistryKey.GetValue("ProNo04")
                    If Len(W) = 4 Then Module1.Time_PASSWORD1(3) = Module1.Time_PASSWORD1(3) & Mid(W, 2, 2)
                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with dashes, e.g.
                    ' "a-b-c".
                    Module1.Time_PASSWORD1(2) = RegistryKey.GetValue("ProNo08")
                    W = RegistryKey.GetValue("ProNo09")
                    Module1.Time_PASSWORD1(2) = Module1.Time_PASSWORD1(2) & "-" & W
                    W = RegistryKey.GetValue("ProNo10")
                    Module1.Time_PASSWORD1(2) = Module1.Time_PASSWORD1(2) & "-" & W
                End If
                ' PTypeChk is set to 1 first, so the form closes unless PasswordCHK26 changes it;
                ' an empty password skips that call.
                Module1.PTypeChk = 1
                If Module1.PASSWORD1 <> "" Then
                    PasswordCHK26()
                End If
                If Module1.PTypeChk = 1 Then Close()
            End If
            ' This guard applies to both branches, closing the form whenever the licence ended as
            ' failed.
            If Module1.PTypeChk = 1 Then Close()
        End If

        ' 文字の大きさ (倍率1.4の場合は文字を小さくする)
        Dim HF As Single
        ' Label height is 800, cut at scale 1.4 to Fix(800 / 1.4) = 571.
        HF = 800.0#
        If HeimenBairitu = 1.4 Then
            HF = Fix(HF / 1.4)
        End If
        f.Dispose()
        ' An "ＭＳ ゴシック" print font picks the proportional Gothic face; any other font gives
        ' proportional Mincho.
        If Module1.InsatuFont = "ＭＳ ゴシック" Then
            f = New Font("ＭＳ Ｐゴシック", HF, FontStyle.Regular)
        Else
            f = New Font("ＭＳ Ｐ明朝", HF, FontStyle.Regular)
        End If

        '-------------------------------------------------------
        '重心
        '-------------------------------------------------------
        Pen.Dispose()
        brush.Dispose()
        ' With colour printing the gravity marker is red, otherwise black.
        If Me.Checkカラー印刷.Checked = True Then
            Pen = New Pen(Brushes.Red)
            brush = New SolidBrush(Color.Red) ' 描画するオブジェクトの色を選択
        Else
            Pen = New Pen(Brushes.Black)
            brush = New SolidBrush(Color.Black) ' 描画するオブジェクトの色を選択
        End If
        ' At scale 1.4 the marker is a 140-wide circle with cross arms reaching 140 each way, pen
        ' 20; otherwise a 200-wide circle with 200 arms, pen 30, so the cross always overshoots
        ' the circle.
        If HeimenBairitu = 1.4 Then
            Pen.Width = 20
            ' Int rounds down, so a centre at 1234.8 is drawn at 1234.
            intX1(1) = Int(JusinX(MMkai))
            intX1(2) = Int(JusinY(MMkai))
            g.DrawEllipse(Pen, intX1(1) - 70, intX1(2) - 70, 140, 140)
            g.DrawLine(Pen, intX1(1), intX1(2) - 140, intX1(1), intX1(2) + 140)
            g.DrawLine(Pen, intX1(1) - 140, intX1(2), intX1(1) + 140, intX1(2))
        Else
            Pen.Width = 30
            intX1(1) = Int(JusinX(MMkai))
            intX1(2) = Int(JusinY(MMkai))
            g.DrawEllipse(Pen, intX1(1) - 100, intX1(2) - 100, 200, 200)
            g.DrawLine(Pen, intX1(1), intX1(2) - 200, intX1(1), intX1(2) + 200)
            g.DrawLine(Pen, intX1(1) - 200, intX1(2), intX1(1) + 200, intX1(2))
        End If
        ' The y axis is flipped so the label text comes out upright; the point's y must then be
        ' negated, and the second flip restores the transform for the next marker.
        g.ScaleTransform(1, -1)   '上下逆さを補正 
        W = "重"
        ' 描画する文字列
        ' 描画する文字列のサイズを計測する
        str_size = g.MeasureString(W, f, 1000, sfmt)
        ' 計測結果から文字列を
        ' 配置するための座標を求める
        x3 = Int(JusinX(MMkai)) - str_size.Width - 200
        ' The label ends 200 left of the centre and is centred on it vertically, e.g. centre
        ' (5000, 3000) with a 600 by 800 label gives x3 = 4200 and Y3 = -3400.
        Y3 = -Int(JusinY(MMkai)) - (str_size.Height / 2)
        ' 文字列を描画する
        g.DrawString(W, f, brush, x3, Y3)
        g.ScaleTransform(1, -1)   '上下逆さを補正 
        '-------------------------------------------------------
        '剛心
        '-------------------------------------------------------
        Pen.Dispose()
        brush.Dispose()
        ' With colour printing the rigidity marker is blue, otherwise black.
        If Me.Checkカラー印刷.Checked = True Then
            Pen = New Pen(Brushes.Blue)
            brush = New SolidBrush(Color.Blue) ' 描画するオブジェクトの色を選択
        Else
            Pen = New Pen(Brushes.Black)
            brush = New SolidBrush(Color.Black) ' 描画するオブジェクトの色を選択
        End If
        ' Sizes match the gravity marker, so both markers look alike apart from colour and label.
        If HeimenBairitu = 1.4 Then
            Pen.Width = 20
            intX1(1) = Int(GosinX(MMkai))
            intX1(2) = Int(GosinY(MMkai))
            g.DrawEllipse(Pen, intX1(1) - 70, intX1(2) - 70, 140, 140)
            g.DrawLine(Pen, intX1(1), intX1(2) - 140, intX1(1), intX1(2) + 140)
            g.DrawLine(Pen, intX1(1) - 140, intX1(2), intX1(1) + 140, intX1(2))
        Else
            Pen.Width = 30
            intX1(1) = Int(GosinX(MMkai))
            intX1(2) = Int(GosinY(MMkai))
            g.DrawEllipse(Pen, intX1(1) - 100, intX1(2) - 100, 200, 200)
            g.DrawLine(Pen, intX1(1), intX1(2) - 200, intX1(1), intX1(2) + 200)
            g.DrawLine(Pen, intX1(1) - 200, intX1(2), intX1(1) + 200, intX1(2))
        End If
        g.ScaleTransform(1, -1)   '上下逆さを補正 
        W = "剛"
        ' 描画する文字列
        ' 描画する文字列のサイズを計測する
        str_size = g.MeasureString(W, f, 1000, sfmt)
        ' 計測結果から文字列を
        ' 配置するための座標を求める
        x3 = Int(GosinX(MMkai)) - str_size.Width - 200
        ' Same placement rule as the gravity label, using the rigidity centre.
        Y3 = -Int(GosinY(MMkai)) - (str_size.Height / 2)
        ' 文字列を描画する
        g.DrawString(W, f, brush, x3, Y3)
        g.ScaleTransform(1, -1)   '上下逆さを補正 
        ' Pen, brush and font were all created in this method, so they are released here.
        Pen.Dispose()
        brush.Dispose()
        f.Dispose()

    End Sub

End Class
