Option Strict Off
Option Explicit On

Imports Microsoft.Win32

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the table-of-contents page onto the supplied Graphics, after first settling the access
    ''' state kept in PTypeChk. If any of three checker executables is in the startup folder,
    ''' PTypeChk comes from a work file in TempPath plus a matching running process. Otherwise it
    ''' comes from saved settings, registry values and PasswordCHK22, and a failed check calls
    ''' Me.Close. Drawing then switches to millimetres, derives the PLeft and PTop margins from the
    ''' printer offsets, and prints a small header block, a centred title and one row per ticked
    ''' section check box. Each row has its title at PLeft+40 and its page number from PageKiroku
    ''' right-aligned at PLeft+150, and InjiTop moves down 10 mm per row. A test on PTypeChk,
    ''' HozonCHK and TaiSinTokyu/TaiHuTokyu can end the list before the rows whose check boxes are
    ''' named 性能.
    ''' </summary>
    Private Sub 目次作成(ByVal g As System.Drawing.Graphics)
        Dim Xp As Single
        Dim Yp As Single
        Dim Sikibetu As String
        Dim Date1 As Date
        Dim iY() As Single
        Dim myFont6 As System.Drawing.Font
        Dim Fsize2 As Single
        Dim myBrush As SolidBrush
        Dim myPen As Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Fsize As Single
        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' The starting size is 600 points, but this font is disposed and replaced by an 8-point
        ' one before any text is drawn.
        Fsize = 10 * 60
        myFont6 = New System.Drawing.Font(InsatuFont, Fsize, System.Drawing.FontStyle.Regular)

        Dim BIP As System.Diagnostics.Process
        ' Set when a process with the expected name is found, so that a missing process can fall
        ' back to PTypeChk = 1 after the scan.
        Dim ProcFind As Boolean

        ' The default StringFormat is reused by every MeasureString call below.
        Dim sf As New StringFormat

        Dim MOJIretu As SizeF   '文字描画サイズ
        ReDim iY(4)

        '◆プリンターチェック１
        If PTypeChk <> 1 Then   ''★★★PRO版はパスワード入力省略★★★★★★
            '必要なプログラムが有る場合 
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                ' Reached only when PTypeChk is not already 1 and at least one checker executable
                ' is in the startup folder. Without the work file in TempPath, PTypeChk drops to 1
                ' and drawing continues.
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    ''壁Check5でパスワード入力済み時
                    fileNO = FreeFile()
                    ' The work file is read as three lines in order: an identifier, a key stored
                    ' into USBID, and a date. Reading past the end of the file throws. With Option
                    ' Strict Off the third line is converted to Date, so text that is not a date
                    ' throws InvalidCastException.
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    '識別子
                    Sikibetu = LineInput(fileNO)
                    '識別Ｋｅｙ
                    USBID = LineInput(fileNO)
                    'Date
                    Date1 = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each recognised identifier pairs with one process name and one PTypeChk
                    ' value. Any other identifier reaches the final Else and sets PTypeChk to 1.
                    If Sikibetu = "一般壁量計算" Then
                        'Ka5HspCk1,3にてパスワード入力済み時
                        ProcFind = False
                        ' Scans every running process and stops at the first whose name matches.
                        ' Only the name is compared, not the executable path.
                        For Each BIP In System.Diagnostics.Process.GetProcesses   ' 現在のプロセスを取得
                            ' ProcessName is reported without the .exe extension, which is why the
                            ' bare name is compared here.
                            If BIP.ProcessName = "Ka5HspCk1" Then   ' プロセス名で比較
                                ' The date is accepted only when Datechk and the file date differ
                                ' by less than one day as DateDiff counts days. Two plain dates
                                ' with no time give 0 and are accepted; dates one day apart give 1
                                ' and are rejected.
                                If Math.Abs(DateDiff("d", Datechk, Date1)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    ' Me.Close only asks the form to close. This method does not
                                    ' return here and carries on to the drawing code below.
                                    Me.Close()
                                End If
                                ProcFind = True
                                Exit For
                            End If
                        Next
                        ' With no matching process running, the work file alone is not enough, so
                        ' PTypeChk falls back to 1.
                        If ProcFind = False Then
                            PTypeChk = 1
                        End If
                    ElseIf Sikibetu = "一般壁量計算Pro" Then
                        'Ka5HspCk1,3にてパスワード入力済み時
                        ProcFind = False
                        ' Same scan as above for the second identifier, with its own process name
                        ' and PTypeChk value.
                        For Each BIP In System.Diagnostics.Process.GetProcesses   ' 現在のプロセスを取得
                            If BIP.ProcessName = "Ka5HspCk3" Then   ' プロセス名で比較
                                If Math.Abs(DateDiff("d", Datechk, Date1)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                ProcFind = True
                                Exit For
                            End If
                        Next
                        If ProcFind = False Then
                            PTypeChk = 1
                        End If
                    ElseIf Sikibetu = "性能表示計算" Then
                        'Ka5HspCk2にてパスワード入力済み時
                        ProcFind = False
                        ' Same scan for the third identifier, which uses a different process and
                        ' PTypeChk value from the two above.
                        For Each BIP In System.Diagnostics.Process.GetProcesses   ' 現在のプロセスを取得
                            If BIP.ProcessName = "Ka5HspCk2" Then   ' プロセス名で比較
                                If Math.Abs(DateDiff("d", Datechk, Date1)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                ProcFind = True
                                Exit For
                            End If
                        Next
                        If ProcFind = False Then
                            PTypeChk = 1
                        End If
                    Else
                        ' An identifier that matches none of the three expected strings is treated
                        ' like a missing work file.
                        PTypeChk = 1
                    End If
                Else
                    '壁Check5でパスワード未入力時
                    PTypeChk = 1
                End If
            Else
                '◆一番近い日付のパスワードを取得し印字
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                ' An empty saved value closes the form. The decode below then receives an empty
                ' string, which FromBase64String turns into an empty array, so PasswordCHK22 is
                ' skipped later.
                If PASSWORD1 = "" Then
                    ' メニュー画面へ
                    Me.Close()
                End If

                ' The setting is stored as Base64 text of UTF-8 bytes. A value that is not valid
                ' Base64 makes FromBase64String throw FormatException.
                Dim data() As Byte = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(data)

                ' Time_PASSWORD1(0) is built from characters 2 and 3 of the settings Ktsc01 to
                ' Ktsc04, in that order. A setting whose length is not exactly 4 adds nothing, so
                ' the result has 0 to 8 characters; for example, a value "x12y" contributes "12".
                Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                End If

                '操作日時

                Time_PASSWORD1(3) = ""

                ' Opens the current user's registry subkey named by abhKbPw for reading. If it
                ' does not exist, OpenSubKey returns Nothing and Time_PASSWORD1(2) and (3) stay
                ' empty.
                Dim reg As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                reg = reg.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""

                If reg Is Nothing Then
                Else

                    ' GetValue returns Nothing for a missing value, and Len of Nothing is 0, so a
                    ' missing ProNo value is skipped just like one of the wrong length. ProNo01 to
                    ' ProNo04 build Time_PASSWORD1(3) the same way the Ktsc settings built element
                    ' 0.
                    W = reg.GetValue("ProNo01")

                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If

                    W = reg.GetValue("ProNo02")

                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If
                    W = reg.GetValue("ProNo03")

                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If
                    W = reg.GetValue("ProNo04")

                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If

                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens. + binds
                    ' tighter than &, and missing values leave empty parts, so the result is "--"
                    ' when all three are absent.
                    Time_PASSWORD1(2) = reg.GetValue("ProNo08")
                    W = reg.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" & W
                    W = reg.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" & W

                End If


                ' PTypeChk is reset to 1 so that only PasswordCHK22 can move it off 1. That call
                ' happens only when the decoded text is not empty, and if PTypeChk is still 1
                ' afterwards the form is closed.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK22()
                End If
                If PTypeChk = 1 Then
                    'パスワードキー判定
                    Me.Close()
                End If
            End If
        End If

        '用紙サイズ変更対応 20140805
        g.PageUnit = Drawing.GraphicsUnit.Millimeter
        ' Coordinates are now in millimetres. A printer offset of at most 5 mm is subtracted from
        ' a 20 mm left margin, so an offset of 3 gives PLeft = 17; larger offsets fall back to a
        ' fixed 15.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' The same rule applies vertically with a 15 mm base: an offset of 4 gives PTop = 11, and
        ' anything above 5 gives 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        ' Val returns 0 for an empty or non-numeric DATEprint. In that case the date prefix is
        ' dropped and only the version text between slashes is printed.
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " & VERSION & "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If
        ' The header block uses 8-point text. The oversized starting font is disposed before its
        ' replacement is created.
        Fsize2 = 8
        myFont6.Dispose()
        myFont6 = New System.Drawing.Font(InsatuFont, Fsize2, System.Drawing.FontStyle.Regular)
        Xp = PLeft
        ' Header lines sit 3 mm apart above PTop: this line at PTop-10, the project name at -7,
        ' then the qualification and name at -4 and -1.
        Yp = PTop - 10
        g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)


        '.物件名
        W = Komoku(0)
        ' Komoku(0) is drawn even when it is empty, which keeps the header spacing fixed.
        Xp = PLeft
        Yp = PTop - 7
        g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)

        ' Qualification and name are printed only when SikakuNamePrint is 1, and each only when it
        ' is non-empty. If Komoku(7) is empty, the name moves up into the -4 slot so no gap is
        ' left.
        If SikakuNamePrint = 1 Then
            '一級建築士 設計者名
            'SIKAKU
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                Xp = PLeft
                Yp = PTop - 4
                g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)
            End If

            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                If Komoku(7) <> "" Then
                    Yp = PTop - 1
                Else
                    Yp = PTop - 4
                End If
                Xp = PLeft
                g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)
            End If
        End If

        ' InjiTop is the vertical centre line of the next row. With the 20 added below, the first
        ' row lands at PTop+35.
        InjiTop = PTop + 15
        '. 目次
        Fsize = 14
        ' The title uses a 14-point font, which is replaced by 10 point for the rows.
        myFont6.Dispose()
        myFont6 = New System.Drawing.Font(InsatuFont, Fsize, _
            System.Drawing.FontStyle.Regular)
        W = "目　　次"
        ' The title is centred in a 180 mm band starting at PLeft and centred vertically on PTop.
        ' For example, a measured width of 30 mm gives Xp = PLeft + 75.
        MOJIretu = g.MeasureString(W, myFont6, 1000, sf)
        Xp = PLeft + Math.Round((180 - MOJIretu.Width) / 2, 0)
        Yp = PTop - Math.Round(MOJIretu.Height / 2, 0)
        g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)

        '. 目次詳細
        Fsize = 10
        myFont6.Dispose()
        myFont6 = New System.Drawing.Font(InsatuFont, Fsize, _
            System.Drawing.FontStyle.Regular)
        InjiTop = InjiTop + 20

        ' 建物概要
        If Check設計概要.Checked = True Then
            ' Only the height of "*" is used. It centres the row text vertically on InjiTop,
            ' independent of the title drawn after it.
            W = "*"
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            W = "設計概要"
            Xp = PLeft + 40
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)


            W = PageKiroku(0)
            ' The page number is left-padded to 10 characters, measured, and placed so its right
            ' edge sits at PLeft+150. Space throws ArgumentException if the number is longer than
            ' 10 characters.
            W = Space(10 - Len(W)) & W
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            Xp = PLeft + 150 - Math.Round(MOJIretu.Width, 0)
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)
            ' Every row that is drawn advances InjiTop by 10 mm. The rows below repeat this
            ' title-and-page pattern, each with its own PageKiroku index.
            InjiTop = InjiTop + 10
        End If


        'Ｘ方向床面積図・壁率比用床面積図
        If Check平面図.Checked = True Then
            W = "*"
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            W = "耐力壁配置平面図"
            Xp = PLeft + 40
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)


            W = PageKiroku(1)
            W = Space(10 - Len(W)) & W
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            Xp = PLeft + 150 - Math.Round(MOJIretu.Width, 0)
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)
            InjiTop = InjiTop + 10

            ' This extra row needs both Check壁率比 and Check14床面積 in addition to Check平面図.
            If Check壁率比.Checked = True And Check14床面積.Checked = True Then      ' 14  JIS
                'Ｘ方向床面積図・壁率比用床面積図
                W = "*"
                MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
                W = "壁率比用平面図"
                Xp = PLeft + 40
                Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
                g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)


                ' This page is computed rather than read: PageKiroku(1) plus Kaidate plus 1, added
                ' numerically under Option Strict Off. For example, 3 + 2 + 1 gives 6.
                W = PageKiroku(1) + Kaidate + 1
                W = Space(10 - Len(W)) & W
                MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
                Xp = PLeft + 150 - Math.Round(MOJIretu.Width, 0)
                Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
                g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)
                InjiTop = InjiTop + 10
            End If
        End If

        '立面図
        If Check立面図.Checked = True Then
            ' In simple mode the elevation row is always drawn. In precise mode it is drawn only
            ' if X or Y DXF data exists; in any other case no row is drawn.
            If maincad.Radio簡易計算.Checked = True Then
                W = "*"
                MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
                W = "簡易見付面積用立面図"
                Xp = PLeft + 40
                Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
                g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)


                W = PageKiroku(2)
                W = Space(10 - Len(W)) & W
                MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
                Xp = PLeft + 150 - Math.Round(MOJIretu.Width, 0)
                Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
                g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)

            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                W = "*"
                MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
                W = "見付面積用立面図"
                Xp = PLeft + 40
                Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
                g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)


                W = PageKiroku(2)
                W = Space(10 - Len(W)) & W
                MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
                Xp = PLeft + 150 - Math.Round(MOJIretu.Width, 0)
                Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
                g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)

            End If

            ' InjiTop advances even when neither branch drew a row, which leaves a blank 10 mm
            ' line.
            InjiTop = InjiTop + 10
        End If


        '2.  壁量計算〈準防火地域）
        '2.  壁量計算〈その他）
        '2.  壁量計算〈防火地域）
        If Check壁量計算.Checked = True Then
            W = "*"
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            ' The title suffix depends only on Check壁率比 and Check偏心率, because the three mode
            ' branches hold identical text. For example, ticking only Check偏心率 gives "壁量計算・偏心率".
            If maincad.Radio簡易計算.Checked = True Then
                If Check壁率比.Checked = True And Check偏心率.Checked = True Then
                    W = "壁量計算・偏心率・壁率比"
                ElseIf Check壁率比.Checked = False And Check偏心率.Checked = True Then
                    W = "壁量計算・偏心率"
                ElseIf Check壁率比.Checked = True And Check偏心率.Checked = False Then
                    W = "壁量計算・壁率比"
                Else
                    W = "壁量計算"
                End If
            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                If Check壁率比.Checked = True And Check偏心率.Checked = True Then
                    W = "壁量計算・偏心率・壁率比"
                ElseIf Check壁率比.Checked = False And Check偏心率.Checked = True Then
                    W = "壁量計算・偏心率"
                ElseIf Check壁率比.Checked = True And Check偏心率.Checked = False Then
                    W = "壁量計算・壁率比"
                Else
                    W = "壁量計算"
                End If
            Else
                If Check壁率比.Checked = True And Check偏心率.Checked = True Then
                    W = "壁量計算・偏心率・壁率比"
                ElseIf Check壁率比.Checked = False And Check偏心率.Checked = True Then
                    W = "壁量計算・偏心率"
                ElseIf Check壁率比.Checked = True And Check偏心率.Checked = False Then
                    W = "壁量計算・壁率比"
                Else
                    W = "壁量計算"
                End If
            End If
            Xp = PLeft + 40
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)

            ' The calculation row takes its page from PageKiroku(3) and the judgement-table row
            ' below takes PageKiroku(21), so this section always prints two rows.
            W = PageKiroku(3)
            W = Space(10 - Len(W)) & W
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            Xp = PLeft + 150 - Math.Round(MOJIretu.Width, 0)
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)
            InjiTop = InjiTop + 10

            W = "*"
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            W = "壁量判定表"
            Xp = PLeft + 40
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)


            W = PageKiroku(21)
            W = Space(10 - Len(W)) & W
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            Xp = PLeft + 150 - Math.Round(MOJIretu.Width, 0)
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)
            InjiTop = InjiTop + 10
        End If

        If Check軸組Ｘ方向.Checked = True Then
            ' .軸組図　Ｘ方向
            W = "*"
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            ' All three mode branches give the same title, so the calculation mode has no effect
            ' on this row. The same holds for the other rows built this way below.
            If maincad.Radio簡易計算.Checked = True Then
                W = "Ｘ方向軸組図"
            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                W = "Ｘ方向軸組図"
            Else
                W = "Ｘ方向軸組図"
            End If
            Xp = PLeft + 40
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)


            W = PageKiroku(4)
            W = Space(10 - Len(W)) & W
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            Xp = PLeft + 150 - Math.Round(MOJIretu.Width, 0)
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)
            InjiTop = InjiTop + 10
        End If


        If Check軸組Ｙ方向.Checked = True Then
            '.軸組図 Ｙ方向
            W = "*"
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            If maincad.Radio簡易計算.Checked = True Then
                W = "Ｙ方向軸組図"
            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                W = "Ｙ方向軸組図"
            Else
                W = "Ｙ方向軸組図"
            End If
            Xp = PLeft + 40
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)


            W = PageKiroku(5)
            W = Space(10 - Len(W)) & W
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            Xp = PLeft + 150 - Math.Round(MOJIretu.Width, 0)
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)
            InjiTop = InjiTop + 10
        End If

        If Check軸組斜め方向.Checked = True Then
            '3.軸組図 斜め方向 
            W = "*"
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            W = "斜め方向軸組図"
            Xp = PLeft + 40
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)


            ' The diagonal-direction row reads PageKiroku(20), out of sequence with the rows
            ' around it.
            W = PageKiroku(20)
            W = Space(10 - Len(W)) & W
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            Xp = PLeft + 150 - Math.Round(MOJIretu.Width, 0)
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)
            InjiTop = InjiTop + 10
        End If

        '(4.N値計算用) 4.N値計算一覧表
        If CheckＮ値一覧.Checked = True Then
            W = "*"
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            If maincad.Radio簡易計算.Checked = True Then
                W = "接合部一覧表"
            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                W = "接合部一覧表"
            Else
                W = "接合部一覧表"
            End If
            Xp = PLeft + 40
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)


            W = PageKiroku(6)
            W = Space(10 - Len(W)) & W
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            Xp = PLeft + 150 - Math.Round(MOJIretu.Width, 0)
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)
            InjiTop = InjiTop + 10
        End If

        If Check補足説明.Checked = True Then
            '4.N値詳細
            W = "*"
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            W = "接合部の仕様"
            Xp = PLeft + 40
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)
            W = PageKiroku(7)
            W = Space(10 - Len(W)) & W
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            Xp = PLeft + 150 - Math.Round(MOJIretu.Width, 0)
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)
            InjiTop = InjiTop + 10

        End If


        ' And binds tighter than Or, so the test is (PTypeChk is one of the four listed values And
        ' HozonCHK) Or (TaiSinTokyu = 1 And TaiHuTokyu = 1). When it holds, every row below is
        ' omitted. For PTypeChk = 3780268 the first group never matches, so only the Tokyu pair
        ' can end the list early.
        If (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And HozonCHK = True Or (TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
            Exit Sub
        End If

        ' The rows from here on use PageKiroku 8 to 18 and 22, each drawn only when its own check
        ' box is ticked.
        If Check性能概要.Checked = True Then
            ' .項目*. 性能概要
            W = "*"
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            If maincad.Radio簡易計算.Checked = True Then
                W = "性能表示設計概要"
            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                W = "性能表示設計概要"
            Else
                W = "性能表示設計概要"
            End If
            Xp = PLeft + 40
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)


            W = PageKiroku(8)
            W = Space(10 - Len(W)) & W
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            Xp = PLeft + 150 - Math.Round(MOJIretu.Width, 0)
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)
            InjiTop = InjiTop + 10
        End If

        If Check性能平面図.Checked = True Then
            '2.	準耐力壁等配置平面図
            W = "*"
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            If maincad.Radio簡易計算.Checked = True Then
                W = "準耐力壁等配置平面図"
            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                W = "準耐力壁等配置平面図"
            Else
                W = "準耐力壁等配置平面図"
            End If
            Xp = PLeft + 40
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)

            W = PageKiroku(9)
            W = Space(10 - Len(W)) & W
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            Xp = PLeft + 150 - Math.Round(MOJIretu.Width, 0)
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)
            InjiTop = InjiTop + 10

        End If

        If Check性能水平構面.Checked = True Then
            'Ｘ方向床面積図・壁率比用床面積図
            W = "*"
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            If maincad.Radio簡易計算.Checked = True Then
                W = "水平構面図"
            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                W = "水平構面図"
            Else
                W = "水平構面図"
            End If
            Xp = PLeft + 40
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)


            W = PageKiroku(10)
            W = Space(10 - Len(W)) & W
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            Xp = PLeft + 150 - Math.Round(MOJIretu.Width, 0)
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)
            InjiTop = InjiTop + 10

        End If

        If Check性能床区画.Checked = True Then
            '２ｂ			床区画平面図
            W = "*"
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            If maincad.Radio簡易計算.Checked = True Then
                W = "床区画平面図"
            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                W = "床区画平面図"
            Else
                W = "床区画平面図"
            End If
            Xp = PLeft + 40
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)


            W = PageKiroku(11)
            W = Space(10 - Len(W)) & W
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            Xp = PLeft + 150 - Math.Round(MOJIretu.Width, 0)
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)
            InjiTop = InjiTop + 10

        End If

        If Check性能壁仕様.Checked = True Then
            'A-1	 	耐力壁・準耐力壁等の仕様 
            W = "*"
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            If maincad.Radio簡易計算.Checked = True Then
                W = "耐力壁・準耐力壁等の仕様"
            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                W = "耐力壁・準耐力壁等の仕様"
            Else
                W = "耐力壁・準耐力壁等の仕様"
            End If
            Xp = PLeft + 40
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)

            W = PageKiroku(12)
            W = Space(10 - Len(W)) & W
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            Xp = PLeft + 150 - Math.Round(MOJIretu.Width, 0)
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)

            InjiTop = InjiTop + 10
        End If

        ' This section draws two rows: the calculation with its page from PageKiroku(13), and its
        ' judgement table with PageKiroku(22).
        If Check性能壁量計算.Checked = True Then
            'XX	Ａ壁量計算	
            W = "*"
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            If maincad.Radio簡易計算.Checked = True Then
                W = "性能表示床面積・壁量・偏心率計算"
            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                W = "性能表示床面積・壁量・偏心率計算"
            Else
                W = "性能表示床面積・壁量・偏心率計算"
            End If
            Xp = PLeft + 40
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)


            W = PageKiroku(13)

            W = Space(10 - Len(W)) & W
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            Xp = PLeft + 150 - Math.Round(MOJIretu.Width, 0)
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)
            InjiTop = InjiTop + 10

            W = "*"
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            W = "性能表示壁量判定表"
            Xp = PLeft + 40
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)


            W = PageKiroku(22)
            W = Space(10 - Len(W)) & W
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            Xp = PLeft + 150 - Math.Round(MOJIretu.Width, 0)
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)
            InjiTop = InjiTop + 10
        End If

        If Check性能水平構面仕様.Checked = True Then
            'B-1		水平構面の仕様
            W = "*"
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            If maincad.Radio簡易計算.Checked = True Then
                W = "水平構面の仕様"
            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                W = "水平構面の仕様"
            Else
                W = "水平構面の仕様"
            End If
            Xp = PLeft + 40
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)

            W = PageKiroku(14)

            W = Space(10 - Len(W)) & W
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            Xp = PLeft + 150 - Math.Round(MOJIretu.Width, 0)
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)
            InjiTop = InjiTop + 10
        End If

        If Check性能耐力壁線.Checked = True Then
            'B-2	 	耐力壁線
            W = "*"
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            If maincad.Radio簡易計算.Checked = True Then
                W = "耐力壁線"
            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                W = "耐力壁線"
            Else
                W = "耐力壁線"
            End If
            Xp = PLeft + 40
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)


            W = PageKiroku(15)

            W = Space(10 - Len(W)) & W
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            Xp = PLeft + 150 - Math.Round(MOJIretu.Width, 0)
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)
            InjiTop = InjiTop + 10
        End If

        If Check性能火打構面.Checked = True Then
            ' The bracing row appears only when HiutiUMU(1) or HiutiUMU(2) is 1. Otherwise nothing
            ' is drawn and InjiTop stays where it is.
            If HiutiUMU(1) = 1 Or HiutiUMU(2) = 1 Then
                'B-3	 	火打構面
                W = "*"
                MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
                If maincad.Radio簡易計算.Checked = True Then
                    W = "火打構面"
                ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                    W = "火打構面"
                Else
                    W = "火打構面"
                End If
                Xp = PLeft + 40
                Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
                g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)


                W = PageKiroku(16)

                W = Space(10 - Len(W)) & W
                MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
                Xp = PLeft + 150 - Math.Round(MOJIretu.Width, 0)
                Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
                g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)
                InjiTop = InjiTop + 10
            End If
        End If

        ' This row uses PageKiroku(18) and the next row uses 17, so the index order differs from
        ' the printed order.
        If Check性能胴差通し柱.Checked = True Then
            'B-4 	胴差と通し柱の接合部
            W = "*"
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            If maincad.Radio簡易計算.Checked = True Then
                W = "胴差と通し柱の接合部"
            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                W = "胴差と通し柱の接合部"
            Else
                W = "胴差と通し柱の接合部"
            End If
            Xp = PLeft + 40
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)


            W = PageKiroku(18)

            W = Space(10 - Len(W)) & W
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            Xp = PLeft + 150 - Math.Round(MOJIretu.Width, 0)
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)
            InjiTop = InjiTop + 10
        End If

        ' Both HiutiUMU branches produce the same title. As the last row, it does not advance
        ' InjiTop.
        If Check性能床倍率.Checked = True Then
            'いずれかが「有」の場合は小屋梁算定との兼ね合いにより
            W = "*"
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            If HiutiUMU(1) = 1 Or HiutiUMU(2) = 1 Then
                If maincad.Radio簡易計算.Checked = True Then
                    W = "床倍率及び床梁小屋梁接合部の計算"
                ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                    W = "床倍率及び床梁小屋梁接合部の計算"
                Else
                    W = "床倍率及び床梁小屋梁接合部の計算"
                End If
            Else
                If maincad.Radio簡易計算.Checked = True Then
                    W = "床倍率及び床梁小屋梁接合部の計算"
                ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                    W = "床倍率及び床梁小屋梁接合部の計算"
                Else
                    W = "床倍率及び床梁小屋梁接合部の計算"
                End If
            End If
            Xp = PLeft + 40
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)

            W = PageKiroku(17)

            W = Space(10 - Len(W)) & W
            MOJIretu = g.MeasureString(W, myFont6, 2000, sf)
            Xp = PLeft + 150 - Math.Round(MOJIretu.Width, 0)
            Yp = InjiTop - Math.Round(MOJIretu.Height / 2, 0)
            g.DrawString(W, myFont6, System.Drawing.Brushes.Black, Xp, Yp)
        End If

        ' Releases the font, pen and brush created in this method.
        myFont6.Dispose()
        myPen.Dispose()
        myBrush.Dispose()
    End Sub


End Class
