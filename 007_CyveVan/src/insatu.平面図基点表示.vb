Partial Public Class insatu
    Inherits System.Windows.Forms.Form

#Region "平面図 基点表示"
    ''' <summary>
    ''' Draws the 基点 marker on g: a ring of radius 50 and the label 基点 beside it, at one of four
    ''' corner points of storey MMkai picked by KitenHyoji. Before any drawing, when PTypeChk is not
    ''' 1, it first runs a check that ends with PTypeChk either set to a code or left at 1 with
    ''' Me.Close called.
    ''' </summary>
    Private Sub 平面図基点表示(ByVal g As Graphics)


        Dim pen1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Brush1 As SolidBrush
        Brush1 = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' Only slots 1 and 2 are used, as the x and y of the ring centre.
        Dim pk0(4) As Single
        Dim mojiR, moziX, moziY As Single
        Dim Wfont As Font

        mojiR = 9
        Wfont = New Font(InsatuFont, mojiR, FontStyle.Regular)

        Dim stringF1 As New StringFormat()
        Dim sizeF1 As SizeF

        ' When PTypeChk is already 1 this whole block is skipped and drawing goes straight on.
        If PTypeChk <> 1 Then
            Dim oTime As Date
            Dim ProgName As String
            Dim p As Process
            ' Dir returns an empty string when the file is absent, so the work-file route is taken
            ' if any one of the three executables sits in the start-up folder; otherwise the
            ' registry route below is used.
            If (Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk3.exe") <> "") Then

                ' Without the work file the check cannot read a program name and PTypeChk is set
                ' to 1.
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    ' The three lines are read in a fixed order: program name, then USBID, then a
                    ' time. The third line is converted to Date on assignment, so text that is not
                    ' a date raises an exception here.
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    ProgName = LineInput(fileNO) ' プログラム名
                    USBID = LineInput(fileNO) ' シリアル番号
                    oTime = LineInput(fileNO) ' 時間
                    FileClose(fileNO)
                    ' The program name picks which process must be running and which code goes
                    ' into PTypeChk. A name other than the three listed sets PTypeChk to 1.
                    If ProgName = "一般壁量計算" Then
                        Dim HitFlg As Boolean = False
                        ' ProcessName has no .exe suffix, so it is compared with the bare name.
                        ' The first matching process decides, and the scan stops there.
                        For Each p In Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries, not 24-hour
                                ' spans. For example, Datechk at 23:59 and oTime at 00:01 the next
                                ' day give 1, so Close is called, while 00:01 and 23:59 on the
                                ' same day give 0.
                                If Math.Abs(DateDiff("d", Datechk, oTime)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    ' Close does not leave this method; the lines after it still
                                    ' run on this call.
                                    Me.Close()
                                End If
                                HitFlg = True
                                Exit For
                            End If
                        Next
                        ' No matching process was found, so PTypeChk falls back to 1.
                        If Not HitFlg Then
                            PTypeChk = 1
                        End If
                    ElseIf ProgName = "一般壁量計算Pro" Then
                        Dim HitFlg As Boolean = False
                        For Each p In Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, oTime)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                HitFlg = True
                                Exit For
                            End If
                        Next
                        If Not HitFlg Then
                            PTypeChk = 1
                        End If
                    ElseIf ProgName = "性能表示計算" Then
                        Dim HitFlg As Boolean = False
                        For Each p In Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, oTime)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                HitFlg = True
                                Exit For
                            End If
                        Next
                        If Not HitFlg Then
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else

                ' The stored value is Base64 text. Text that is not valid Base64 makes
                ' FromBase64String raise a FormatException, and the decoded bytes are read as
                ' UTF-8.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim dstr As Byte()
                dstr = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(dstr)

                ' Time_PASSWORD1(0) is built from four settings. Each setting adds its 2nd and 3rd
                ' characters, and only when it is exactly four characters long. Four settings such
                ' as "a12b" therefore give eight characters, and a setting of another length adds
                ' nothing.
                Time_PASSWORD1(0) = ""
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

                ' Time_PASSWORD1(3) and (2) stay empty when the key does not exist, because
                ' OpenSubKey then returns Nothing.
                Time_PASSWORD1(3) = ""
                Dim regKey As Microsoft.Win32.RegistryKey
                regKey = Microsoft.Win32.Registry.CurrentUser
                '設定を保存するレジストリキーを開く
                regKey = regKey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If regKey Is Nothing Then
                Else
                    ' A missing value has length 0, so it adds nothing, just like a value of the
                    ' wrong length.
                    W = CStr(regKey.GetValue("ProNo01"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = CStr(regKey.GetValue("ProNo02"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(regKey.GetValue("ProNo03"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(regKey.GetValue("ProNo04"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens. For
                    ' example, "A", "B" and "C" give "A-B-C", and missing values still leave their
                    ' hyphens.
                    Time_PASSWORD1(2) = CStr(regKey.GetValue("ProNo08"))
                    W = CStr(regKey.GetValue("ProNo09"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = CStr(regKey.GetValue("ProNo10"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If

                ' PTypeChk is reset to 1 first, so only a value other than 1 after PasswordCHK34
                ' avoids the Close below.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK34()
                End If

                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If

            ' This check covers the work-file route, whose failure cases all set PTypeChk to 1.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        ' These first drawing objects are released here. When KitenHyoji is 0, nothing is drawn
        ' and only stringF1 is left to release.
        pen1.Dispose()
        Brush1.Dispose()
        Wfont.Dispose()
        If KitenHyoji = 0 Then
            stringF1.Dispose()
            Exit Sub
        End If

        ' The label size is 800 in g's units. At scale 1.4 it becomes Fix(800 / 1.4) = Fix(571.43)
        ' = 571. The comparison is exact, so any other HeimenBairitu keeps 800.
        mojiR = 800
        If HeimenBairitu = 1.4 Then
            mojiR = Fix(mojiR / 1.4)
        End If

        ' Only the exact name ＭＳ ゴシック selects the proportional Gothic face; every other InsatuFont
        ' gets the proportional Mincho face.
        If InsatuFont = "ＭＳ ゴシック" Then
            Wfont = New Font("ＭＳ Ｐゴシック", mojiR, FontStyle.Regular)
        Else
            Wfont = New Font("ＭＳ Ｐ明朝", mojiR, FontStyle.Regular)
        End If

        W = "基点"

        ' KitenHyoji picks the corner: 1 uses X1 and Y1, 2 uses X1 and Y2, 3 uses X2 and Y2, and 4
        ' uses X2 and Y1. Any other non-zero value draws nothing, but the objects are still
        ' released below.
        If KitenHyoji = 1 Then
            If Checkカラー印刷.Checked = True Then
                pen1 = New Pen(Brushes.Red)  '赤色ペンの生成
                Brush1 = New SolidBrush(Color.Red)
            Else
                pen1 = New Pen(Brushes.Black)
                Brush1 = New SolidBrush(Color.Black)
            End If
            ' The width is in g's units, so it scales with the drawing the same way the ring does.
            pen1.Width = 30   '幅を太くする

            pk0(1) = MaxWidthX1(MMkai)
            pk0(2) = MaxWidthY1(MMkai)
            ' The box is 100 by 100 and offset by 50, so the ring is centred on the point with
            ' radius 50. For example, x = 1000 gives a box from 950 to 1050.
            g.DrawEllipse(pen1, pk0(1) - 50, pk0(2) - 50, 10 * 10, 10 * 10)

            ' The y flip is applied before the text and undone right after, because two flips
            ' cancel. In the flipped space a point at y sits at -y, which is why every text y
            ' below is negated. Here the label ends 80 units left of the centre: for X1 = 1000 and
            ' a width of 400, moziX = 1000 - 400 - 80 = 520, so the text runs to 920, 30 units
            ' beyond the ring.
            g.ScaleTransform(1, -1)
            ' The 1000 is the layout width MeasureString may use; the height it returns places the
            ' label in cases 2 and 3.
            sizeF1 = g.MeasureString(W, Wfont, 1000, stringF1)
            moziX = MaxWidthX1(MMkai) - sizeF1.Width - 8 * 10
            moziY = -MaxWidthY1(MMkai) + 8 * 10
            g.DrawString(W, Wfont, Brush1, moziX, moziY)
            g.ScaleTransform(1, -1)
        ElseIf KitenHyoji = 2 Then
            If Checkカラー印刷.Checked = True Then
                pen1 = New Pen(Brushes.Red)  '赤色ペンの生成
                Brush1 = New SolidBrush(Color.Red)
            Else
                pen1 = New Pen(Brushes.Black)
                Brush1 = New SolidBrush(Color.Black)
            End If
            pen1.Width = 30   '幅を太くする

            pk0(1) = MaxWidthX1(MMkai)
            pk0(2) = MaxWidthY2(MMkai)
            g.DrawEllipse(pen1, pk0(1) - 50, pk0(2) - 50, 10 * 10, 10 * 10)
            g.ScaleTransform(1, -1)
            sizeF1 = g.MeasureString(W, Wfont, 1000, stringF1)
            moziX = MaxWidthX1(MMkai) - 8 * 10 - sizeF1.Width
            ' Subtracting the height as well makes the text block end 80 units from the point on
            ' the opposite side of y from case 1.
            moziY = -MaxWidthY2(MMkai) - 8 * 10 - sizeF1.Height
            g.DrawString(W, Wfont, Brush1, moziX, moziY)
            g.ScaleTransform(1, -1)
        ElseIf KitenHyoji = 3 Then
            If Checkカラー印刷.Checked = True Then
                pen1 = New Pen(Brushes.Red)  '赤色ペンの生成
                Brush1 = New SolidBrush(Color.Red)
            Else
                pen1 = New Pen(Brushes.Black)
                Brush1 = New SolidBrush(Color.Black)
            End If
            pen1.Width = 30   '幅を太くする

            pk0(1) = MaxWidthX2(MMkai)
            pk0(2) = MaxWidthY2(MMkai)
            g.DrawEllipse(pen1, pk0(1) - 50, pk0(2) - 50, 10 * 10, 10 * 10)
            g.ScaleTransform(1, -1)
            sizeF1 = g.MeasureString(W, Wfont, 1000, stringF1)
            ' For the X2 corners the label starts 80 units to the right of the centre, so its
            ' width is not needed for x.
            moziX = MaxWidthX2(MMkai) + 8 * 10
            moziY = -MaxWidthY2(MMkai) - 8 * 10 - sizeF1.Height
            g.DrawString(W, Wfont, Brush1, moziX, moziY)
            g.ScaleTransform(1, -1)
        ElseIf KitenHyoji = 4 Then
            If Checkカラー印刷.Checked = True Then
                pen1 = New Pen(Brushes.Red)  '赤色ペンの生成
                Brush1 = New SolidBrush(Color.Red)
            Else
                pen1 = New Pen(Brushes.Black)
                Brush1 = New SolidBrush(Color.Black)
            End If
            pen1.Width = 30   '幅を太くする

            pk0(1) = MaxWidthX2(MMkai)
            pk0(2) = MaxWidthY1(MMkai)
            g.DrawEllipse(pen1, pk0(1) - 50, pk0(2) - 50, 10 * 10, 10 * 10)
            g.ScaleTransform(1, -1)
            sizeF1 = g.MeasureString(W, Wfont, 1000, stringF1)
            moziX = MaxWidthX2(MMkai) + 8 * 10
            moziY = -MaxWidthY1(MMkai) + 8 * 10
            g.DrawString(W, Wfont, Brush1, moziX, moziY)
            g.ScaleTransform(1, -1)
        End If
        ' The pen, brush and font made for the chosen corner are released together with stringF1.
        pen1.Dispose()
        Brush1.Dispose()
        Wfont.Dispose()
        stringF1.Dispose()


    End Sub
#End Region


End Class
