Option Strict Off
Option Explicit On
Partial Public Class insatu
    Inherits System.Windows.Forms.Form
#Region "Aw"


    ''' <summary>
    ''' Draws the legend for the plan of storey MMkai onto g. It first runs a check that sets
    ''' PTypeChk and can call Me.Close. It then prints a centred title, a ruled grid and one text
    ''' row per grid row. The grid's position depends on HeimenBairitu, DanperUMUchk and PrOffsetX,
    ''' and its row count depends on the framing checkbox.
    ''' </summary>
    Private Sub 直下平面図凡例作図(ByVal g As Graphics)

        Dim WorkData1(1) As Object
        Dim WorkData2(1) As Object
        Dim HanteiWidth(4) As Single  '判定図の幅サイズ
        Dim RMDTBLys() As Point = {New Point(-3000, -3000), New Point(-1000, -3000), New Point(-2500, -500)}      'テーブルスクリーン座標
        Dim ZMTKai(3) As Boolean      '耐力壁の存在確認
        Dim ZMTTen(3) As Boolean
        Dim Title As String = ""      '文字列（タイトル）
        Dim MaxValYousiki1 As String = ""   '文字列（最大量）

        Dim Penbox As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))   '枠ペン
        Dim Brush1 As SolidBrush       '塗りブラシ
        Brush1 = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FontSize As Single = 9.0
        Dim Font As New Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)    '印刷フォント

        ' Every coordinate below is in millimetres: the 170 title width, the 6-high rows and the
        ' offsets from PLeft, PTop and KabexXY.
        g.PageUnit = GraphicsUnit.Millimeter

        'パスワードチェック１
        If PTypeChk <> 1 Then
            ' The check runs whenever PTypeChk is not yet 1. If any of the three executables sits
            ' in the startup folder, the work file below decides the result. Otherwise the
            ' registry branch decides it.
            If Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk2.exe") <> "" _
             Or Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk1.exe") <> "" _
             Or Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then

                ' The work file must hold at least three lines: a mode text, USBID, and a value
                ' CDate can parse. A missing line makes LineInput raise an error, and an
                ' unparsable third line makes CDate raise one.
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    Dim reed As String
                    Dim datestr As Date
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    reed = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    datestr = CDate(LineInput(fileNO))
                    FileClose(fileNO)
                    ' Each known mode text pairs with one process name. The first running process
                    ' with that name decides the result: PTypeChk gets that mode's code, or the
                    ' form is closed. The GoTo then skips the fallback assignment of 1. If no such
                    ' process runs, PTypeChk becomes 1.
                    If reed = "一般壁量計算" Then
                        For Each p As Process In Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries, so a result
                                ' under 1 means the same day. For example, 08:00 and 23:59 on one
                                ' day give 0 and pass, while 23:59 and 00:01 the next day give 1
                                ' and fail.
                                If Math.Abs(DateDiff("d", Datechk, datestr)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                GoTo CheckEnd1
                            End If
                        Next
                        PTypeChk = 1
CheckEnd1:
                    ElseIf reed = "一般壁量計算Pro" Then
                        For Each p As Process In Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, datestr)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo CheckEnd2
                            End If
                        Next
                        PTypeChk = 1
CheckEnd2:
                    ElseIf reed = "性能表示計算" Then
                        For Each p As Process In Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, datestr)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo CheckEnd3
                            End If
                        Next
                        PTypeChk = 1
CheckEnd3:
                    Else
                        ' A first line that matches none of the three mode texts sets PTypeChk to
                        ' 1.
                        PTypeChk = 1
                    End If
                Else
                    ' With no work file, PTypeChk is set to 1 and the form is closed by the test
                    ' further down.
                    PTypeChk = 1
                End If
            Else
                ' In the registry branch, an empty stored value closes the form. Otherwise the
                ' value is treated as Base64 and turned into UTF-8 text. FromBase64String raises a
                ' FormatException if the text is not valid Base64.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    'パスワードはレジストリに保存する
                    Me.Close()
                End If
                'パスワードを復号化
                Dim ret() As Byte = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(ret)

                ' Time_PASSWORD1(0) takes characters 2 and 3 of each of four settings. A setting
                ' counts only if it is exactly 4 characters long, so the result is 0 to 8
                ' characters. For example, four valid values give 8 characters, and a missing
                ' setting adds nothing.
                Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc01")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc02")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc03")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc04")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                Time_PASSWORD1(3) = ""
                ' The subkey under HKEY_CURRENT_USER is read the same way. ProNo01 to ProNo04
                ' build Time_PASSWORD1(3), and ProNo08 to ProNo10 are joined with hyphens into
                ' Time_PASSWORD1(2). If the subkey is absent, both stay empty.
                Dim MIZ As Microsoft.Win32.RegistryKey
                MIZ = Microsoft.Win32.Registry.CurrentUser
                MIZ = MIZ.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If MIZ Is Nothing Then
                    '該当キーはありません
                Else
                    W = MIZ.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = MIZ.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = MIZ.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = MIZ.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    Time_PASSWORD1(2) = MIZ.GetValue("ProNo08")
                    ' An absent value joins as an empty part, so Time_PASSWORD1(2) becomes "--"
                    ' when all three are absent. Option Strict Off lets the Object from GetValue
                    ' go into a String.
                    W = MIZ.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = MIZ.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' PTypeChk is reset to 1 here, so the test after PasswordCHK19 only passes if that
                ' call moves PTypeChk off 1.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK19()
                End If
                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If
            ' This test closes the form for the work-file paths that ended with PTypeChk = 1.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        ' The title uses 12 point. Each font is disposed before it is replaced, and the text rows
        ' below go back to 9 point.
        FontSize = 12.0
        Font.Dispose()
        Font = New Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)   '印刷フォント

        Dim TitlerectF As SizeF
        Dim sS As StringFormat
        Dim SuziX As Single = 0.0F
        Dim SuziY As Single = 0.0F

        sS = New StringFormat

        ' Only storeys 2 and 3 set a title. For any other MMkai, W still holds whatever text it
        ' was last given.
        If MMkai = 2 Then
            W = "２階 耐力壁・柱直下判定図"
        End If
        If MMkai = 3 Then
            W = "３階 耐力壁・柱直下判定図"
        End If

        TitlerectF = g.MeasureString(W, Font, 1000, sS)
        ' Centres the title across 170 mm from PLeft. For example, a 90 mm wide title starts at
        ' PLeft + 40.
        SuziX = PLeft + (170 - TitlerectF.Width) / 2
        SuziY = PTop + 2
        g.DrawString(W, Font, Brushes.Black, SuziX, SuziY)

        FontSize = 9.0
        Font.Dispose()
        Font = New Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)   '印刷フォント

        Penbox.Width = 0.2

        '図形選択によって変える
        Dim KabexXY
        Dim KabeTop
        Dim i1 As Integer

        ' At HeimenBairitu 1, the legend goes at PTop + 195 with a base x of 60, or 22 when
        ' DanperUMUchk is set. Otherwise it goes at PTop + 30 with a base x of 305. An offset of 5
        ' or less is subtracted from the base, and any larger offset pins x at the base minus 5.
        ' For example, an offset of 3 gives 57 and an offset of 8 gives 55.
        If HeimenBairitu = 1 Then
            If DanperUMUchk = False Then
                If PrOffsetX <= 5 Then
                    KabexXY = 60 - PrOffsetX
                Else
                    KabexXY = 55
                End If
                KabeTop = PTop + 195
            Else
                If PrOffsetX <= 5 Then
                    KabexXY = 22 - PrOffsetX
                Else
                    KabexXY = 17
                End If
                KabeTop = PTop + 195
            End If
        Else
            If PrOffsetX <= 5 Then
                KabexXY = 305 - PrOffsetX
            Else
                KabexXY = 300
            End If
            KabeTop = PTop + 30
        End If


        ' Without the framing option, eight lines from +6 to +48 form seven rows, with dividers at
        ' 0, 32 and 90. With it, five lines to +30 form four rows. The row count must match the
        ' number of text rows drawn below.
        If maincad.Check枠組壁工法.Checked = False Then
            For i1 = 1 To 8
                g.DrawLine(Penbox, KabexXY, KabeTop + (i1 * 6), KabexXY + 90, KabeTop + (i1 * 6))
            Next
            g.DrawLine(Penbox, KabexXY, KabeTop + 6, KabexXY, KabeTop + 48)
            g.DrawLine(Penbox, KabexXY + 32, KabeTop + 6, KabexXY + 32, KabeTop + 48)
            g.DrawLine(Penbox, KabexXY + 90, KabeTop + 6, KabexXY + 90, KabeTop + 48)
        Else
            For i1 = 1 To 5
                g.DrawLine(Penbox, KabexXY, KabeTop + (i1 * 6), KabexXY + 90, KabeTop + (i1 * 6))
            Next
            g.DrawLine(Penbox, KabexXY, KabeTop + 6, KabexXY, KabeTop + 30)
            g.DrawLine(Penbox, KabexXY + 32, KabeTop + 6, KabexXY + 32, KabeTop + 30)
            g.DrawLine(Penbox, KabexXY + 90, KabeTop + 6, KabexXY + 90, KabeTop + 30)
        End If

        ' The first row spans KabeTop + 6 to + 12, so its centre is KabeTop + 9. Each later row
        ' adds another 6.
        InjiTop = KabeTop + 3
        InjiTop = InjiTop + 6

        W = "耐力壁直下率"
        TitlerectF = g.MeasureString(W, Font, 1000, sS)
        SuziX = KabexXY + 3
        ' Subtracting half the measured height centres the text on the row line at InjiTop.
        SuziY = InjiTop - (TitlerectF.Height / 2)
        g.DrawString(W, Font, Brushes.Black, SuziX, SuziY)

        W = "X方向 " & Format(TyokaKabeRituX(MMkai - 1), "0.00")
        ' Pads the text to 10 characters, so "X方向 0.85" (8 characters) gets 2 spaces. Space raises
        ' an error if W is longer than 10.
        W = Space(10 - Len(W)) & W
        TitlerectF = g.MeasureString(W, Font, 1000, sS)
        ' Right-aligns the X value to KabexXY + 53. The Y value is right-aligned to KabexXY + 80,
        ' so each value's right edge stays fixed.
        SuziX = KabexXY + 53 - TitlerectF.Width
        SuziY = InjiTop - (TitlerectF.Height / 2)
        g.DrawString(W, Font, Brushes.Black, SuziX, SuziY)

        W = "Y方向 " & Format(TyokaKabeRituY(MMkai - 1), "0.00")
        W = Space(10 - Len(W)) & W
        TitlerectF = g.MeasureString(W, Font, 1000, sS)
        SuziX = KabexXY + 80 - TitlerectF.Width
        SuziY = InjiTop - (TitlerectF.Height / 2)
        g.DrawString(W, Font, Brushes.Black, SuziX, SuziY)

        ' Without framing, six rows follow the wall ratio: the column ratio, then grey, red and
        ' blue keys for columns and walls. With framing, three wall-only rows follow. Either way,
        ' the count fills every grid row drawn above.
        If maincad.Check枠組壁工法.Checked = False Then
            InjiTop = InjiTop + 6
            W = "柱 直 下 率"
            TitlerectF = g.MeasureString(W, Font, 1000, sS)
            SuziX = KabexXY + 3
            SuziY = InjiTop - (TitlerectF.Height / 2)
            g.DrawString(W, Font, Brushes.Black, SuziX, SuziY)

            ' The column ratio is indexed by storey minus one, like the wall ratios. A "0.00"
            ' value such as 0.85 has 4 characters and gets 6 spaces.
            W = Format(TyokaHasiraRitu(MMkai - 1), "0.00")
            W = Space(10 - Len(W)) & W
            TitlerectF = g.MeasureString(W, Font, 1000, sS)
            SuziX = KabexXY + 53 - TitlerectF.Width
            SuziY = InjiTop - (TitlerectF.Height / 2)
            g.DrawString(W, Font, Brushes.Black, SuziX, SuziY)

            InjiTop = InjiTop + 6
            ' Each key row puts its colour label at KabexXY + 3, left of the divider at +32. The
            ' explanation goes at +35, just right of that divider.
            W = "グレー色柱・壁"
            TitlerectF = g.MeasureString(W, Font, 1000, sS)
            SuziX = KabexXY + 3
            SuziY = InjiTop - (TitlerectF.Height / 2)
            g.DrawString(W, Font, Brushes.Black, SuziX, SuziY)
            W = "階下の柱・壁を示す"
            TitlerectF = g.MeasureString(W, Font, 1000, sS)
            SuziX = KabexXY + 35
            SuziY = InjiTop - (TitlerectF.Height / 2)
            g.DrawString(W, Font, Brushes.Black, SuziX, SuziY)

            InjiTop = InjiTop + 6
            W = "赤色柱"
            TitlerectF = g.MeasureString(W, Font, 1000, sS)
            SuziX = KabexXY + 3
            SuziY = InjiTop - (TitlerectF.Height / 2)
            g.DrawString(W, Font, Brushes.Black, SuziX, SuziY)
            W = "当階の柱で、階下に柱がない場合"
            TitlerectF = g.MeasureString(W, Font, 1000, sS)
            SuziX = KabexXY + 35
            SuziY = InjiTop - (TitlerectF.Height / 2)
            g.DrawString(W, Font, Brushes.Black, SuziX, SuziY)

            InjiTop = InjiTop + 6
            W = "赤色壁"
            TitlerectF = g.MeasureString(W, Font, 1000, sS)
            SuziX = KabexXY + 3
            SuziY = InjiTop - (TitlerectF.Height / 2)
            g.DrawString(W, Font, Brushes.Black, SuziX, SuziY)
            W = "当階の壁で、階下に壁がない場合"
            TitlerectF = g.MeasureString(W, Font, 1000, sS)
            SuziX = KabexXY + 35
            SuziY = InjiTop - (TitlerectF.Height / 2)
            g.DrawString(W, Font, Brushes.Black, SuziX, SuziY)

            InjiTop = InjiTop + 6
            W = "青色柱"
            TitlerectF = g.MeasureString(W, Font, 1000, sS)
            SuziX = KabexXY + 3
            SuziY = InjiTop - (TitlerectF.Height / 2)
            g.DrawString(W, Font, Brushes.Black, SuziX, SuziY)
            W = "当階の柱で、階下に柱がある場合"
            TitlerectF = g.MeasureString(W, Font, 1000, sS)
            SuziX = KabexXY + 35
            SuziY = InjiTop - (TitlerectF.Height / 2)
            g.DrawString(W, Font, Brushes.Black, SuziX, SuziY)

            InjiTop = InjiTop + 6
            W = "青色壁"
            TitlerectF = g.MeasureString(W, Font, 1000, sS)
            SuziX = KabexXY + 3
            SuziY = InjiTop - (TitlerectF.Height / 2)
            g.DrawString(W, Font, Brushes.Black, SuziX, SuziY)
            W = "当階の壁で、階下に壁がある場合"
            TitlerectF = g.MeasureString(W, Font, 1000, sS)
            SuziX = KabexXY + 35
            SuziY = InjiTop - (TitlerectF.Height / 2)
            g.DrawString(W, Font, Brushes.Black, SuziX, SuziY)
        Else
            InjiTop = InjiTop + 6
            ' With the framing option, the keys mention only walls, because no column ratio or
            ' column colours are printed.
            W = "グレー色壁"
            TitlerectF = g.MeasureString(W, Font, 1000, sS)
            SuziX = KabexXY + 3
            SuziY = InjiTop - (TitlerectF.Height / 2)
            g.DrawString(W, Font, Brushes.Black, SuziX, SuziY)
            W = "階下の壁を示す"
            TitlerectF = g.MeasureString(W, Font, 1000, sS)
            SuziX = KabexXY + 35
            SuziY = InjiTop - (TitlerectF.Height / 2)
            g.DrawString(W, Font, Brushes.Black, SuziX, SuziY)

            InjiTop = InjiTop + 6
            W = "赤色壁"
            TitlerectF = g.MeasureString(W, Font, 1000, sS)
            SuziX = KabexXY + 3
            SuziY = InjiTop - (TitlerectF.Height / 2)
            g.DrawString(W, Font, Brushes.Black, SuziX, SuziY)
            W = "当階の壁で、階下に壁がない場合"
            TitlerectF = g.MeasureString(W, Font, 1000, sS)
            SuziX = KabexXY + 35
            SuziY = InjiTop - (TitlerectF.Height / 2)
            g.DrawString(W, Font, Brushes.Black, SuziX, SuziY)

            InjiTop = InjiTop + 6
            W = "青色壁"
            TitlerectF = g.MeasureString(W, Font, 1000, sS)
            SuziX = KabexXY + 3
            SuziY = InjiTop - (TitlerectF.Height / 2)
            g.DrawString(W, Font, Brushes.Black, SuziX, SuziY)
            W = "当階の壁で、階下に壁がある場合"
            TitlerectF = g.MeasureString(W, Font, 1000, sS)
            SuziX = KabexXY + 35
            SuziY = InjiTop - (TitlerectF.Height / 2)
            g.DrawString(W, Font, Brushes.Black, SuziX, SuziY)
        End If

        ' Each GDI object created at the start is disposed here. g is not disposed, since it was
        ' passed in by the caller.
        Font.Dispose()
        sS.Dispose()
        Brush1.Dispose()
        Penbox.Dispose()

    End Sub

#End Region

End Class
