' Draws the grid-axis labels onto a print Graphics, after a licence gate that can close the form.
' The gate runs only while PTypeChk is not 1. If one of the Ka5HspCk helper executables sits
' beside the application, it reads a work file and looks for the matching running process.
' Otherwise it builds values from registry entries and calls PasswordCHK26. Labels then come from
' the SinData rows: kind 1 gets X labels along the top edge and kind 2 gets Y labels along the
' right edge.
Option Strict Off
Option Explicit On
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' g is shared with the rest of the printing code; every Y flip here is paired with a second
    ''' flip, so g's transform is left as it was found.
    ''' </summary>
    Private Sub 通り芯表示(ByVal g As System.Drawing.Graphics)
        Dim a As String
        Dim Datechk1 As Date

        Dim i As Integer
        Dim x, y As Single
        Dim objFont As System.Drawing.Font
        ' This black brush is only a starting value; each drawn row disposes the current brush and
        ' makes its own.
        Dim solidBrush As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FontSize As Single
        Dim strFormat As New System.Drawing.StringFormat '文字配置オ-ブジェクト
        Dim strSize As SizeF


        FontSize = 9
        objFont = New System.Drawing.Font(InsatuFont, FontSize, System.Drawing.FontStyle.Regular)

        ' A match sets one of three nonzero product codes. Paths that leave PTypeChk at 1 reach a
        ' Close call, and a date mismatch also closes.
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then

                ' The work file must hold three lines in this order: a product label, the USB ID
                ' (kept in the shared USBID), and a date.
                If Dir(TempPath & "ka5work.DAT") <> "" Then

                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    a = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Datechk1 = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each product label pairs with one helper process name. For example, if
                    ' Datechk and the stored date fall on the same day, DateDiff is 0 and passes;
                    ' one day apart gives 1 and closes the form.
                    If a = "一般壁量計算" Then
                        For Each p As Process In Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff(DateInterval.Day, Datechk, Datechk1)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Close()
                                End If
                                ' The GoTo skips the fallback assignment below, so the code set
                                ' inside the loop survives.
                                GoTo G_RIN
                            End If
                        Next
                        PTypeChk = 1
G_RIN:
                    ElseIf a = "一般壁量計算Pro" Then
                        For Each p As Process In Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff(DateInterval.Day, Datechk, Datechk1)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Close()
                                End If
                                GoTo G_PRO
                            End If
                        Next
                        PTypeChk = 1
G_PRO:
                    ElseIf a = "性能表示計算" Then
                        For Each p As Process In Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff(DateInterval.Day, Datechk, Datechk1)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Close()
                                End If
                                GoTo H_RIN
                            End If
                        Next
                        PTypeChk = 1
H_RIN:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' This branch runs only when none of the helper executables is present.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)  'レジストリ読み込み

                If PASSWORD1 = "" Then
                    Me.Close()
                End If

                'パスワードをデコード
                Dim arrByteInput As Byte() = System.Convert.FromBase64String(PASSWORD1)
                '文字列に変換
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(arrByteInput)
                Time_PASSWORD1(0) = ""

                ' Time_PASSWORD1(0) is built from four settings. Each contributes its 2nd and 3rd
                ' characters only when it is exactly four characters long; for example, "A12B"
                ' adds "12". Other lengths add nothing, which shortens the result.
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Mid$(W, 2, 2)
                End If

                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)
                End If

                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)
                End If

                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)
                End If
                Time_PASSWORD1(3) = ""

                Dim MyReg As Microsoft.Win32.RegistryKey
                'キーを開く
                MyReg = Microsoft.Win32.Registry.CurrentUser
                ' OpenSubKey opens the key read-only and returns Nothing when it is absent, so
                ' elements (2) and (3) stay empty.
                MyReg = MyReg.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If MyReg Is Nothing Then
                Else
                    W = MyReg.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid$(W, 2, 2)
                    End If

                    W = MyReg.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)
                    End If

                    W = MyReg.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)
                    End If

                    W = MyReg.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)
                    End If

                    ' Element (2) joins ProNo08, ProNo09 and ProNo10 with hyphens, for example
                    ' "a-b-c".
                    Time_PASSWORD1(2) = MyReg.GetValue("ProNo08")

                    W = MyReg.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W


                    W = MyReg.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' PTypeChk is reset to 1 first, so only PasswordCHK26 can change it before the
                ' check below.
                PTypeChk = 1

                If PASSWORD1 <> "" Then
                    Call PasswordCHK26()
                End If

                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If

            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If


        ' The labelling part runs only when there are grid lines; otherwise the fonts and brush
        ' are just disposed.
        If SinCount <> 0 Then
            ' The font shrinks as GridBairitu grows. For example, GridBairitu 1 gives 450, and
            ' with HeimenBairitu 1.4 that becomes Fix(450/1.4) = 321.
            FontSize = 900 / (1 + GridBairitu)

            If HeimenBairitu = 1.4 Then
                FontSize = Fix(FontSize / 1.4)
            End If

            objFont.Dispose()
            ' The proportional face of the chosen print family is used for labels.
            If InsatuFont = "ＭＳ ゴシック" Then
                objFont = New System.Drawing.Font("ＭＳ Ｐゴシック", FontSize, System.Drawing.FontStyle.Regular)
            Else
                objFont = New System.Drawing.Font("ＭＳ Ｐ明朝", FontSize, System.Drawing.FontStyle.Regular)
            End If

            For i = 1 To SinCount
                ' In colour printing, rows whose column 7 is 9 are drawn green and other rows red.
                ' Without colour printing, or when JUNKabeHyojiCHK is set, they are drawn black.
                If SinData(i, 0) = 1 Then
                    solidBrush.Dispose()
                    If JUNKabeHyojiCHK = False Then
                        If Checkカラー印刷.Checked = True Then
                            If SinData(i, 7) = 9 Then
                                solidBrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 125, 0)))
                            Else
                                solidBrush = New System.Drawing.SolidBrush(Color.Red)
                            End If

                        Else
                            solidBrush = New System.Drawing.SolidBrush(Color.Black)
                        End If
                    Else
                        solidBrush = New System.Drawing.SolidBrush(Color.Black)
                    End If

                    ' Label text is chosen in this order: the custom name in column 18 ("0" means
                    ' none, so blank), then the default menu, then XJikumei 0 for "X" plus the
                    ' number, 3 for the bare number, and any other value for JikumeiHenko in
                    ' direction 1.
                    If maincad.任意軸名ToolStripMenuItem.Checked Then
                        If SinData(i, 18) = "0" Then
                            W = ""
                        Else
                            W = SinData(i, 18)
                        End If
                    ElseIf maincad.デフォルトToolStripMenuItem.Checked Then
                        W = "X" & SinData(i, 9)
                    ElseIf XJikumei = 0 Then
                        W = "X" & SinData(i, 9)
                    ElseIf XJikumei = 3 Then
                        W = SinData(i, 9)
                    Else
                        JikumeiHoko = 1
                        JikumeiSuji = SinData(i, 9)
                        Call JikumeiHenko()
                        W = JikuNameHen
                    End If

                    ' The flip makes text upright; Y coordinates are negated to match the flipped
                    ' space.
                    g.ScaleTransform(1, -1)
                    strSize = g.MeasureString(W, objFont, 4000, strFormat)
                    ' The label is centred on the line's X. For example, a line at 1000 with text
                    ' 120 wide gives x = 940; the text's bottom sits 50 units above ww_height.
                    x = Int(Val(SinData(i, 1))) - Math.Round(strSize.Width / 2, 0)
                    y = Int(ww_height) - Math.Round(strSize.Height, 0) - 50

                    g.DrawString(W, objFont, solidBrush, x, y)
                    g.ScaleTransform(1, -1)
                ElseIf SinData(i, 0) = 2 Then
                    ' Y-direction rows use the same colour rules; their label text is chosen
                    ' through YJikumei with direction 2.
                    solidBrush.Dispose()

                    If JUNKabeHyojiCHK = False Then
                        If Checkカラー印刷.Checked = True Then
                            If SinData(i, 7) = 9 Then
                                solidBrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 125, 0)))
                            Else
                                solidBrush = New System.Drawing.SolidBrush(Color.Red)
                            End If
                        Else
                            solidBrush = New System.Drawing.SolidBrush(Color.Black)
                        End If
                    Else
                        solidBrush = New System.Drawing.SolidBrush(Color.Black)
                    End If

                    If maincad.任意軸名ToolStripMenuItem.Checked Then
                        If SinData(i, 18) = "0" Then
                            W = ""
                        Else
                            W = SinData(i, 18)
                        End If
                    ElseIf maincad.デフォルトToolStripMenuItem.Checked Then
                        W = "Y" & SinData(i, 9)
                    ElseIf YJikumei = 0 Then
                        W = "Y" & SinData(i, 9)
                    ElseIf YJikumei = 3 Then
                        W = SinData(i, 9)
                    Else
                        JikumeiHoko = 2
                        JikumeiSuji = SinData(i, 9)
                        Call JikumeiHenko()
                        W = JikuNameHen
                    End If

                    g.ScaleTransform(1, -1)
                    strSize = g.MeasureString(W, objFont, 4000, strFormat)
                    ' The label is right-aligned so it ends 150 units inside ww_width. Y is
                    ' negated for the flipped space and centred on the line; for example, a line
                    ' at 500 with height 40 gives y = -520.
                    x = Int(ww_width) - 150 - Math.Round(strSize.Width, 0)
                    y = -Int(Val(SinData(i, 2))) - Math.Round(strSize.Height / 2, 0)

                    g.DrawString(W, objFont, solidBrush, x, y)
                    g.ScaleTransform(1, -1)
                End If
            Next i

        End If
        ' Both resources are disposed here because the last brush or font made in the loop is
        ' still held.
        objFont.Dispose()
        solidBrush.Dispose()
    End Sub
End Class
