Imports System.Drawing.SystemIcons
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports Microsoft.Win32
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the table-of-contents page onto g, working in millimetres. It first checks the
    ''' program's licence state, then prints a small header block and the centred title. Next it
    ''' walks every report section in a fixed order; for each checked one it writes a row with the
    ''' section title and the page number it starts on. PageNo is never read back from printed
    ''' output; each section adds its own estimated page count from the shared model data. Those
    ''' estimates must agree with how many pages each section really prints. The method also leaves
    ''' MokujiPageNo and PageKirokuYukabai set for other code.
    ''' </summary>
    Private Sub 目次作成新(ByVal g As System.Drawing.Graphics)
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush1 As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim fontSize As Single = 600 ' 文字の大きさ
        '  フォントの生成
        Dim MyFont As New Font(InsatuFont, fontSize, FontStyle.Regular)
        Dim mojiX, mojiY, mojiY2, HitFlag, KaiNo As Integer
        Dim pr As Process
        Dim PageNo As Integer
        Dim SakuseiNENGAPPI As Date
        Dim KENMEI_NO As String
        Dim KetaCount, Xpoint, Ypoint As Single
        Dim SF As New System.Drawing.StringFormat
        Dim JikuNo As Integer
        Dim StrLen() As Single
        StrLen = New Single(4) {}

        ' PageKirokuYukabai is cleared first, so it keeps 0 unless the floor-ratio row at the end
        ' of this method is drawn.
        mojiX = 0 : mojiY2 = 0 : mojiY = 0 : KaiNo = 0
        PageKirokuYukabai = 0
        ' This licence check runs only while PTypeChk is not yet 1; once a run sets it to 1, later
        ' calls skip the whole block.
        If PTypeChk <> 1 Then
            ' The work-file path is tried only when at least one of the three helper executables
            ' sits beside the application; otherwise the registry path in the Else branch is used.
            If Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk2.exe", vbNormal) <> "" Or Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk1.exe", vbNormal) <> "" Or Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk3.exe", vbNormal) <> "" Then
                ' A missing work file falls through to PTypeChk = 1 below.
                If Dir(TempPath & "ka5work.DAT", vbNormal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    ' The file must hold at least three lines, in this order: a product name, a
                    ' value stored into USBID, and a date that must parse as a Date.
                    KENMEI_NO = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    SakuseiNENGAPPI = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each recognised product name is paired with exactly one helper process name
                    ' and one resulting PTypeChk code; an unrecognised name sets PTypeChk to 1.
                    If KENMEI_NO = "一般壁量計算" Then
                        ' Process names are compared without the ".exe" extension, as
                        ' Process.ProcessName reports them.
                        For Each pr In System.Diagnostics.Process.GetProcesses()
                            If pr.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff in days below 1 in absolute value means both dates fall
                                ' on the same calendar day. For example, same day gives 0 and the
                                ' code is accepted, while one day apart gives 1 and the form is
                                ' closed.
                                If Math.Abs(DateDiff("d", Datechk, SakuseiNENGAPPI)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                ' Jumping to the label skips the fallback assignment of 1 after
                                ' the loop, so a found process keeps the code or close decision
                                ' just made.
                                GoTo KEIJO1
                            End If
                        Next
                        ' Reached only when no running process matched the expected helper name.
                        PTypeChk = 1
KEIJO1:
                    ElseIf KENMEI_NO = "一般壁量計算Pro" Then
                        For Each pr In System.Diagnostics.Process.GetProcesses()
                            If pr.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, SakuseiNENGAPPI)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo KEIJO3
                            End If
                        Next
                        PTypeChk = 1
KEIJO3:
                    ElseIf KENMEI_NO = "性能表示計算" Then
                        For Each pr In System.Diagnostics.Process.GetProcesses()
                            If pr.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, SakuseiNENGAPPI)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo KEIJO2
                            End If
                        Next
                        PTypeChk = 1
KEIJO2:
                    Else
                        ' The file named a product that none of the three branches recognise.
                        PTypeChk = 1
                    End If
                Else
                    ' The helper executables exist but the work file does not.
                    PTypeChk = 1
                End If
            Else
                ' The stored setting is Base64 text; it is decoded to bytes and then read as
                ' UTF-8. An empty setting closes the form, and invalid Base64 would throw in
                ' FromBase64String.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then Me.Close()
                Dim bytPST() As Byte = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytPST)

                ' Time_PASSWORD1(0) is built from the four settings Ktsc01 to Ktsc04. Only values
                ' exactly four characters long contribute.
                Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                ' Mid(W, 2, 2) takes the second and third characters. For example, "a12b"
                ' contributes "12", so four valid settings give an eight-character string.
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

                ' Time_PASSWORD1(3) is assembled the same way from ProNo01 to ProNo04 under the
                ' HKEY_CURRENT_USER subkey named by abhKbPw.
                Time_PASSWORD1(3) = ""
                Dim hKey As RegistryKey
                hKey = Registry.CurrentUser
                hKey = hKey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                ' If the subkey is absent, entries (2) and (3) stay empty and the code goes
                ' straight to the password check.
                If hKey Is Nothing Then GoTo KEIJO4

                W = hKey.GetValue("ProNo01")
                If Len(W) = 4 Then
                    Time_PASSWORD1(3) = Mid(W, 2, 2)
                End If
                W = hKey.GetValue("ProNo02")
                If Len(W) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                End If
                W = hKey.GetValue("ProNo03")
                If Len(W) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                End If
                W = hKey.GetValue("ProNo04")
                If Len(W) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                End If

                ' Entry (2) becomes ProNo08, ProNo09 and ProNo10 joined with "-" between them.
                Time_PASSWORD1(2) = hKey.GetValue("ProNo08")
                W = hKey.GetValue("ProNo09")
                Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                W = hKey.GetValue("ProNo10")
                Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
KEIJO4:
                ' PTypeChk is forced to 1 before the check, so only PasswordCHK22 can move it to
                ' another value.
                PTypeChk = 1

                If PASSWORD1 <> "" Then

                    ' PasswordCHK22 is called only when a decoded password exists; it works from
                    ' PASSWORD1 and the Time_PASSWORD1 entries built above.
                    PasswordCHK22()
                End If
                ' If the check left PTypeChk at 1, the form is closed.
                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If
        End If

        ' From here on, every coordinate and every MeasureString result is in millimetres.
        g.PageUnit = GraphicsUnit.Millimeter

        ' Printer offsets of 5 mm or less are subtracted from a 20 mm margin. For example, an
        ' offset of 3 gives PLeft 17, while any offset above 5 gives a fixed 15.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' The top margin follows the same rule with a 15 mm base. For example, an offset of 4
        ' gives PTop 11, and a larger offset gives 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        ' When the page number is to be printed centred at the bottom, the whole layout moves 4 mm
        ' to the left.
        If Check頁印刷中央下.Checked = True Then
            PLeft -= 4
        End If

        ' A DATEprint whose Val is 0 (empty or non-numeric) prints only the program tag; otherwise
        ' the date text comes before it.
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " + VERSION + "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If
        fontSize = 8 ' 文字の大きさ
        MyFont.Dispose()
        MyFont = New Font(InsatuFont, fontSize, FontStyle.Regular)
        ' The 8 pt header lines sit above PTop: the tag at PTop-10 and Komoku(0) at PTop-7.
        Xpoint = PLeft : Ypoint = PTop - 10
        g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)

        W = Komoku(0)
        Xpoint = PLeft : Ypoint = PTop - 7
        g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)
        ' Qualification and name lines appear only when SikakuNamePrint is 1 and the matching
        ' Komoku entry is not empty.
        If SikakuNamePrint = 1 Then
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                Xpoint = PLeft : Ypoint = PTop - 4
                g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)
            End If
            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                ' The name line drops to PTop-1 only when a qualification line already occupies
                ' PTop-4.
                If Komoku(7) <> "" Then
                    Ypoint = PTop - 1
                Else
                    Ypoint = PTop - 4
                End If
                Xpoint = PLeft
                g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)
            End If
        End If

        ' InjiTop is the vertical centre of the next row to draw. Rows start 20 mm below this
        ' base, at PTop+35.
        InjiTop = PTop + 15
        fontSize = 14  ' 文字の大きさ
        MyFont.Dispose()
        MyFont = New Font(InsatuFont, fontSize, FontStyle.Regular)
        W = "目　　次"
        ' The title is centred across a 180 mm band starting at PLeft and vertically centred on
        ' PTop. For example, a 30 mm wide title lands at PLeft+75.
        Dim size As SizeF = g.MeasureString(W, MyFont, 1000, SF)
        Xpoint = PLeft + Math.Round((180 - size.Width) / 2, 0)
        Ypoint = PTop - Math.Round((size.Height) / 2, 0)
        g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)
        ' The first listed section is numbered page 1; each checked section then adds its own page
        ' count.
        PageNo = 1
        fontSize = 10
        MyFont.Dispose()
        MyFont = New Font(InsatuFont, fontSize, FontStyle.Regular)
        InjiTop = InjiTop + 20

        ' Every section row below follows the same pattern. The row height comes from measuring
        ' "*"; the title is drawn at PLeft+40, centred on InjiTop; and the page number is
        ' right-aligned at PLeft+150. InjiTop then advances 10 mm.
        If Check設計概要.Checked = True Then
            W = "*"
            size = g.MeasureString(W, MyFont, 2000, SF)
            W = "設計概要"
            Xpoint = PLeft + 40
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)

            ' The number is padded to 10 characters with leading spaces and measured, so its right
            ' edge lands at PLeft+150. For example, page 3 becomes nine spaces followed by "3".
            W = PageNo
            W = Space(10 - Len(W)) + W
            size = g.MeasureString(W, MyFont, 2000, SF)
            Xpoint = PLeft + 150 - Math.Round(size.Width, 0)
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)
            ' MokujiPageNo is left holding the start page of the most recently listed section.
            MokujiPageNo = PageNo
            PageNo = PageNo + 1

            ' When both wall-spec lists are printed, they may share a page, so their combined size
            ' decides whether they take one page or two.
            If Check耐力壁仕様一覧.Checked = True And Check特殊壁仕様一覧.Checked = True Then
                mojiY = 0
                ' mojiY becomes one more than the highest KabeYoso row (0 to 19) whose column 6 is
                ' positive. For example, positive rows 0, 2 and 5 give 6.
                If Check特殊壁仕様一覧.Checked = True Then
                    For mojiX = 0 To 19
                        If Val(KabeYoso(mojiX, 6)) > 0 Then
                            mojiY = mojiX + 1
                        End If
                    Next
                End If

                ' Adds every distinct wall spec (columns 9, 10 and 11) of CadData type-4 rows to
                ' KabeSiyoDB. KabeSiyoCount is not reset here, so entries already in the table are
                ' kept and are matched as duplicates.
                For mojiX = 1 To LineCount
                    If CadData(mojiX, 0) = 4 Then
                        If KabeSiyoCount > 0 Then
                            For mojiY2 = 1 To KabeSiyoCount
                                ' A row whose three columns all equal an existing entry is
                                ' skipped.
                                If KabeSiyoDB(mojiY2, 0) = CadData(mojiX, 9) And KabeSiyoDB(mojiY2, 1) = CadData(mojiX, 10) And KabeSiyoDB(mojiY2, 2) = CadData(mojiX, 11) Then
                                    GoTo KAIKIDATA
                                End If
                            Next
                        End If
                        W = CadData(mojiX, 10)
                        ' Rows with column 10 equal to "30" and a positive column 15 are never
                        ' added.
                        If W = "30" And Val(CadData(mojiX, 15)) > 0 Then
                            GoTo KAIKIDATA
                        End If

                        KabeSiyoCount = KabeSiyoCount + 1
                        ' The table holds at most 30 entries; when a 31st would be added, the
                        ' count is pinned at 30 and collection stops.
                        If KabeSiyoCount > 30 Then
                            KabeSiyoCount = 30 : Exit For
                        End If
                        KabeSiyoDB(KabeSiyoCount, 0) = CadData(mojiX, 9)
                        KabeSiyoDB(KabeSiyoCount, 1) = CadData(mojiX, 10)
                        KabeSiyoDB(KabeSiyoCount, 2) = CadData(mojiX, 11)
                    End If
KAIKIDATA:
                Next
                ' One page is counted when each list has at most 10 entries and both together have
                ' at most 20. For example, 8 and 6 give one page, while 12 and 3 give two.
                If KabeSiyoCount <= 10 And mojiY <= 10 And KabeSiyoCount + mojiY <= 20 Then
                    PageNo = PageNo + 1
                Else
                    PageNo = PageNo + 2
                End If
            Else
                ' If only one of the two lists is checked, each checked list counts as one page of
                ' its own.
                If Check耐力壁仕様一覧.Checked = True Then
                    PageNo = PageNo + 1
                End If
                If Check特殊壁仕様一覧.Checked = True Then
                    PageNo = PageNo + 1
                End If
            End If
            ' The row for this section was drawn once at the top, so the extra list pages add no
            ' rows of their own.
            InjiTop = InjiTop + 10
        End If

        If Check平面図.Checked = True Then
            W = "*"
            size = g.MeasureString(W, MyFont, 2000, SF)
            W = "耐力壁配置平面図"
            Xpoint = PLeft + 40
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)

            W = PageNo
            W = Space(10 - Len(W)) + W
            size = g.MeasureString(W, MyFont, 2000, SF)
            Xpoint = PLeft + 150 - Math.Round(size.Width, 0)
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)
            MokujiPageNo = PageNo
            ' The plan drawing takes one page per storey, Kaidate+1 pages in total. For example,
            ' Kaidate 1 (two storeys) advances PageNo by 2.
            InjiTop = InjiTop + 10 : PageNo = PageNo + Kaidate + 1
            ' The wall-ratio plan row appears only when both the wall-ratio and floor-area options
            ' are checked. It does not update MokujiPageNo.
            If Check壁率比.Checked = True And Check14床面積.Checked = True Then
                W = "*"
                size = g.MeasureString(W, MyFont, 2000, SF)
                W = "壁率比用平面図"
                Xpoint = PLeft + 40
                Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
                g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)

                W = PageNo
                W = Space(10 - Len(W)) + W
                size = g.MeasureString(W, MyFont, 2000, SF)
                Xpoint = PLeft + 150 - Math.Round(size.Width, 0)
                Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
                g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)
                InjiTop = InjiTop + 10
                ' Reduced printing fits it in one page per storey; otherwise it takes two pages
                ' per storey.
                If Check縮小印刷.Checked = True Then PageNo = PageNo + Kaidate + 1 Else PageNo = PageNo + 2 * (Kaidate + 1)
            End If
        End If
        ' A title is drawn only in simple mode, or in exact-area mode when DXF data exists.
        ' Otherwise the row stays blank, yet PageNo and InjiTop still advance.
        If Check立面図.Checked = True Then
            If maincad.Radio簡易計算.Checked = True Then
                W = "*"
                size = g.MeasureString(W, MyFont, 2000, SF)
                W = "簡易見付面積用立面図"
                Xpoint = PLeft + 40
                Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
                g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)

                W = PageNo
                W = Space(10 - Len(W)) + W
                size = g.MeasureString(W, MyFont, 2000, SF)
                Xpoint = PLeft + 150 - Math.Round(size.Width, 0)
                Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
                g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)
                MokujiPageNo = PageNo
            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                W = "*"
                size = g.MeasureString(W, MyFont, 2000, SF)
                W = "見付面積用立面図"
                Xpoint = PLeft + 40
                Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
                g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)

                W = PageNo
                W = Space(10 - Len(W)) + W
                size = g.MeasureString(W, MyFont, 2000, SF)
                Xpoint = PLeft + 150 - Math.Round(size.Width, 0)
                Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
                g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)
                MokujiPageNo = PageNo
            End If
            PageNo = PageNo + 1 : InjiTop = InjiTop + 10
        End If
        If Check壁量計算.Checked = True Then
            W = "*"
            size = g.MeasureString(W, MyFont, 2000, SF)
            ' All three calculation-mode branches produce the same four possible titles, chosen
            ' only by the wall-ratio and eccentricity checks.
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
            Xpoint = PLeft + 40
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)

            W = PageNo
            W = Space(10 - Len(W)) + W
            size = g.MeasureString(W, MyFont, 2000, SF)
            Xpoint = PLeft + 150 - Math.Round(size.Width, 0)
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)
            MokujiPageNo = PageNo
            ' Each storey uses the larger of its X and Y wall counts.
            If KabeMaisuDataX(1) < KabeMaisuDataY(1) Then
                mojiX = KabeMaisuDataY(1)
            Else
                mojiX = KabeMaisuDataX(1)
            End If
            ' Floor count plus wall count, times 3, is compared with 174. For example, 20 floors
            ' and 30 walls give 150 and one page, while 60 in total gives 180 and two pages.
            If (YukaMaisu(1) + mojiX) * 3 <= 174 Then
                PageNo = PageNo + 1
            Else
                PageNo = PageNo + 2
            End If
            ' Kaidate 0 stops after storey 1 and Kaidate 1 stops after storey 2; any other value
            ' also counts storey 3.
            If Kaidate = 0 Then GoTo END2F '一階建
            If KabeMaisuDataX(2) < KabeMaisuDataY(2) Then
                mojiX = KabeMaisuDataY(2)
            Else
                mojiX = KabeMaisuDataX(2)
            End If
            If (YukaMaisu(2) + mojiX) * 3 <= 174 Then
                PageNo = PageNo + 1
            Else
                PageNo = PageNo + 2
            End If
            If Kaidate = 1 Then GoTo END2F '二階建
            If KabeMaisuDataX(3) < KabeMaisuDataY(3) Then
                mojiX = KabeMaisuDataY(3)
            Else
                mojiX = KabeMaisuDataX(3)
            End If
            If (YukaMaisu(3) + mojiX) * 3 <= 174 Then
                PageNo = PageNo + 1
            Else
                PageNo = PageNo + 2
            End If
END2F:
            ' One more page follows the per-storey calculation pages.
            PageNo = PageNo + 1
            ' For each storey, the larger of the two X-side counts plus the larger of the two
            ' Y-side counts is held in PPP. A sum of 36 or less takes one page; a larger sum takes
            ' two.
            If Check壁率比.Checked = True Then
                For KaiNo = 1 To Kaidate + 1
                    If JusokuUXcount(KaiNo) > JusokuDXcount(KaiNo) Then
                        PPP = JusokuUXcount(KaiNo)
                    Else
                        PPP = JusokuDXcount(KaiNo)
                    End If
                    If JusokuLYcount(KaiNo) > JusokuRYcount(KaiNo) Then
                        PPP = PPP + JusokuLYcount(KaiNo)
                    Else
                        PPP = PPP + JusokuRYcount(KaiNo)
                    End If
                    If PPP <= 36 Then
                        PageNo = PageNo + 1
                    Else
                        PageNo = PageNo + 2
                    End If
                Next
            End If
            InjiTop = InjiTop + 10

            ' The judgement table follows as its own row and page. It does not update
            ' MokujiPageNo.
            W = "*"
            size = g.MeasureString(W, MyFont, 2000, SF)
            W = "壁量判定表"
            Xpoint = PLeft + 40
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)

            W = PageNo
            W = Space(10 - Len(W)) + W
            size = g.MeasureString(W, MyFont, 2000, SF)
            Xpoint = PLeft + 150 - Math.Round(size.Width, 0)
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)

            PageNo = PageNo + 1
            InjiTop = InjiTop + 10
        End If

        If Check軸組Ｘ方向.Checked = True Then
            W = "*"
            size = g.MeasureString(W, MyFont, 2000, SF)
            If maincad.Radio簡易計算.Checked = True Then
                W = "Ｘ方向軸組図"
            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                W = "Ｘ方向軸組図"
            Else
                W = "Ｘ方向軸組図"
            End If
            Xpoint = PLeft + 40
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)

            W = PageNo
            W = Space(10 - Len(W)) + W
            size = g.MeasureString(W, MyFont, 2000, SF)
            Xpoint = PLeft + 150 - Math.Round(size.Width, 0)
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)
            MokujiPageNo = PageNo

            ' JikuHyoji 1 marks that the loop below walks the X-direction axes; it is a field
            ' shared outside this method.
            KetaCount = 0
            JikuHyoji = 1
            JikuNo = 0
            ' Starts from the smallest axis number among SinData rows with column 0 equal to 2 and
            ' column 7 equal to 2. The value 0 serves as "not yet set".
            For mojiX = 1 To SinCount
                If SinData(mojiX, 0) = 2 And SinData(mojiX, 7) = 2 Then
                    If JikuNo = 0 Then
                        JikuNo = SinData(mojiX, 9)
                    ElseIf JikuNo > SinData(mojiX, 9) Then
                        JikuNo = SinData(mojiX, 9)
                    End If
                End If
            Next
' Each pass counts the distinct positions on axis JikuNo, then jumps back here for the next higher
' axis number.
ZIKUZU:
            ' ListBox1 is used only as a scratch set of positions, cleared for each axis.
            ListBox1.Items.Clear()
            For mojiY2 = 1 To SinCount
                If JikuHyoji = 1 And SinData(mojiY2, 0) = 2 And SinData(mojiY2, 9) = JikuNo Then
                    For mojiX = 1 To LineCount
                        If CadData(mojiX, 0) = 4 Or CadData(mojiX, 0) = 41 Or CadData(mojiX, 0) = 6 Then
                            ' CadData rows of type 4, 41 or 6 whose column 2 lies within
                            ' SakuzuGosa of the axis's column 2 contribute their column-1
                            ' coordinate.
                            If CadData(mojiX, 2) >= (SinData(mojiY2, 2) - SakuzuGosa) And CadData(mojiX, 2) <= (SinData(mojiY2, 2) + SakuzuGosa) Then
                                HitFlag = 0
                                For mojiY = 0 To ListBox1.Items.Count - 1
                                    ' Items are stored encoded, so (Val - 500000) / 10 recovers
                                    ' the coordinate. A coordinate within SakuzuGosa of any stored
                                    ' one counts as already present.
                                    If (Val(ListBox1.Items(mojiY).ToString) - 500000) / 10 >= CadData(mojiX, 1) - SakuzuGosa And (Val(ListBox1.Items(mojiY).ToString) - 500000) / 10 <= CadData(mojiX, 1) + SakuzuGosa Then
                                        HitFlag = 1
                                    End If
                                Next
                                If HitFlag = 0 Then
                                    ' Encoding is coordinate*10+500000. For example, 91 is stored
                                    ' as 500910, and -50 becomes 499500, so negative coordinates
                                    ' still give positive numbers.
                                    ListBox1.Items.Add(CadData(mojiX, 1) * 10 + 500000)
                                End If
                            End If
                            ' For type 4 and 41 only, the other end is also checked: column 4 is
                            ' matched against the axis and column 3 is added.
                            If (CadData(mojiX, 0) = 4 Or CadData(mojiX, 0) = 41) And CadData(mojiX, 4) >= (SinData(mojiY2, 2) - SakuzuGosa) And CadData(mojiX, 4) <= (SinData(mojiY2, 2) + SakuzuGosa) Then
                                HitFlag = 0
                                For mojiY = 0 To ListBox1.Items.Count - 1
                                    If (Val(ListBox1.Items(mojiY).ToString) - 500000) / 10 >= CadData(mojiX, 3) - SakuzuGosa And (Val(ListBox1.Items(mojiY).ToString) - 500000) / 10 <= CadData(mojiX, 3) + SakuzuGosa Then
                                        HitFlag = 1
                                    End If
                                Next
                                If HitFlag = 0 Then
                                    ListBox1.Items.Add(CadData(mojiX, 3) * 10 + 500000)
                                End If
                            End If
                        End If
                    Next
                End If
            Next
            ' An axis with fewer than 26 distinct positions takes one page; otherwise it takes
            ' two.
            If ListBox1.Items.Count < 26 Then
                KetaCount = KetaCount + 1
            Else
                KetaCount = KetaCount + 2
            End If

            ' Searches upward from JikuNo+1 for the next existing axis number. Only numbers up to
            ' SinCount can be reached, and when none is found the axis loop ends.
            If JikuHyoji = 1 And JikuNo < SinCount Then
                HitFlag = 0
                For mojiY2 = 1 To SinCount - JikuNo
                    For mojiX = 1 To SinCount
                        If SinData(mojiX, 0) = 2 And SinData(mojiX, 7) = 2 And JikuNo + mojiY2 = SinData(mojiX, 9) Then
                            JikuNo = SinData(mojiX, 9)
                            GoTo ZIKUZU
                        End If
                    Next
                Next
            End If

            ' Reduced printing puts two pages on one sheet, rounding up. For example, 5 becomes
            ' Fix(3.1) = 3, and 4 becomes Fix(2.6) = 2.
            If SmollPrint = 1 Then
                KetaCount = Fix(KetaCount / 2 + 0.6)
            End If
            PageNo = PageNo + KetaCount
            InjiTop = InjiTop + 10
        End If

        If Check軸組Ｙ方向.Checked = True Then
            W = "*"
            size = g.MeasureString(W, MyFont, 2000, SF)
            If maincad.Radio簡易計算.Checked = True Then
                W = "Ｙ方向軸組図"
            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                W = "Ｙ方向軸組図"
            Else
                W = "Ｙ方向軸組図"
            End If
            Xpoint = PLeft + 40
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)

            W = PageNo
            W = Space(10 - Len(W)) + W
            size = g.MeasureString(W, MyFont, 2000, SF)
            Xpoint = PLeft + 150 - Math.Round(size.Width, 0)
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)
            MokujiPageNo = PageNo

            ' Same walk as the X direction, but for SinData rows with column 0 equal to 1, flagged
            ' by JikuHyoji 2.
            KetaCount = 0
            JikuHyoji = 2
            JikuNo = 0
            For mojiX = 1 To SinCount
                If SinData(mojiX, 0) = 1 And SinData(mojiX, 7) = 2 Then
                    If JikuNo = 0 Then
                        JikuNo = SinData(mojiX, 9)
                    ElseIf JikuNo > SinData(mojiX, 9) Then
                        JikuNo = SinData(mojiX, 9)
                    End If
                End If
            Next
ZIKUZU2:
            ListBox1.Items.Clear()

            For mojiY2 = 1 To SinCount
                If JikuHyoji = 2 And SinData(mojiY2, 0) = 1 And SinData(mojiY2, 9) = JikuNo Then
                    For mojiX = 1 To LineCount
                        If CadData(mojiX, 0) = 4 Or CadData(mojiX, 0) = 41 Or CadData(mojiX, 0) = 6 Then
                            ' The coordinate roles are swapped from the X direction: column 1 is
                            ' matched against the axis, and columns 2 and 4 are the collected
                            ' positions.
                            If CadData(mojiX, 1) >= (SinData(mojiY2, 1) - SakuzuGosa) And CadData(mojiX, 1) <= (SinData(mojiY2, 1) + SakuzuGosa) Then
                                HitFlag = 0
                                For mojiY = 0 To ListBox1.Items.Count - 1
                                    If (Val(ListBox1.Items(mojiY).ToString) - 500000) / 10 >= CadData(mojiX, 2) - SakuzuGosa And (Val(ListBox1.Items(mojiY).ToString) - 500000) / 10 <= CadData(mojiX, 2) + SakuzuGosa Then
                                        HitFlag = 1
                                    End If
                                Next
                                If HitFlag = 0 Then
                                    ListBox1.Items.Add(CadData(mojiX, 2) * 10 + 500000)
                                End If
                            End If
                            If (CadData(mojiX, 0) = 4 Or CadData(mojiX, 0) = 41) And CadData(mojiX, 3) >= (SinData(mojiY2, 1) - SakuzuGosa) And CadData(mojiX, 3) <= (SinData(mojiY2, 1) + SakuzuGosa) Then
                                HitFlag = 0
                                For mojiY = 0 To ListBox1.Items.Count - 1
                                    If (Val(ListBox1.Items(mojiY).ToString) - 500000) / 10 >= CadData(mojiX, 4) - SakuzuGosa And (Val(ListBox1.Items(mojiY).ToString) - 500000) / 10 <= CadData(mojiX, 4) + SakuzuGosa Then
                                        HitFlag = 1
                                    End If
                                Next
                                If HitFlag = 0 Then
                                    ListBox1.Items.Add(CadData(mojiX, 4) * 10 + 500000)
                                End If
                            End If
                        End If
                    Next
                End If
            Next
            If ListBox1.Items.Count < 26 Then
                KetaCount = KetaCount + 1
            Else
                KetaCount = KetaCount + 2
            End If

            ' Next-axis search identical to the X direction, limited to axis numbers up to
            ' SinCount.
            If JikuHyoji = 2 And JikuNo < SinCount Then
                For mojiY2 = 1 To SinCount - JikuNo
                    For mojiX = 1 To SinCount
                        If SinData(mojiX, 0) = 1 And SinData(mojiX, 7) = 2 And JikuNo + mojiY2 = SinData(mojiX, 9) Then
                            JikuNo = SinData(mojiX, 9)
                            GoTo ZIKUZU2
                        End If
                    Next
                Next
            End If

            If SmollPrint = 1 Then
                KetaCount = Fix(KetaCount / 2 + 0.6)
            End If
            PageNo = PageNo + KetaCount
            InjiTop = InjiTop + 10
        End If

        If Check軸組斜め方向.Checked = True Then
            W = "*"
            size = g.MeasureString(W, MyFont, 2000, SF)
            W = "斜め方向軸組図"
            Xpoint = PLeft + 40
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)

            W = PageNo
            W = Space(10 - Len(W)) + W
            size = g.MeasureString(W, MyFont, 2000, SF)
            Xpoint = PLeft + 150 - Math.Round(size.Width, 0)
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)
            MokujiPageNo = PageNo

            ' Diagonal frames count one page per diagonal axis, halved and rounded up under
            ' reduced printing, plus one extra page.
            If SmollPrint = 1 Then
                KetaCount = Fix(NanameSinCount / 2 + 0.6)
            Else
                KetaCount = NanameSinCount
            End If
            PageNo = PageNo + KetaCount + 1
            InjiTop = InjiTop + 10
        End If

        If CheckＮ値一覧.Checked = True Then
            W = "*"
            size = g.MeasureString(W, MyFont, 2000, SF)
            If maincad.Radio簡易計算.Checked = True Then
                W = "接合部一覧表"
            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                W = "接合部一覧表"
            Else
                W = "接合部一覧表"
            End If
            Xpoint = PLeft + 40
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)

            W = PageNo
            W = Space(10 - Len(W)) + W
            size = g.MeasureString(W, MyFont, 2000, SF)
            Xpoint = PLeft + 150 - Math.Round(size.Width, 0)
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)
            MokujiPageNo = PageNo
            ' Neither sub-option checked means this row advances no pages. The hardware table
            ' takes one page per storey when HyoList1Count is below 26, and two per storey
            ' otherwise.
            If Check金物一覧表.Checked = True Then
                If HyoList1Count < 26 Then
                    PageNo = PageNo + Kaidate + 1
                Else
                    PageNo = PageNo + (Kaidate + 1) * 2
                End If
            End If
            ' The hardware plan adds one page per storey.
            If Check平面図金物.Checked = True Then
                PageNo = PageNo + Kaidate + 1
            End If
            InjiTop = InjiTop + 10
        End If

        If Check補足説明.Checked = True Then
            W = "*"
            size = g.MeasureString(W, MyFont, 2000, SF)
            W = "接合部の仕様"
            Xpoint = PLeft + 40
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)

            W = PageNo
            W = Space(10 - Len(W)) + W
            size = g.MeasureString(W, MyFont, 2000, SF)
            Xpoint = PLeft + 150 - Math.Round(size.Width, 0)
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)
            MokujiPageNo = PageNo

            PageNo = PageNo + 1
            InjiTop = InjiTop + 10
        End If

        ' In VB, And binds tighter than Or. The performance sections are skipped when PTypeChk is
        ' one of the four listed codes and HozonCHK is True, or when both TaiSinTokyu and
        ' TaiHuTokyu are 1.
        If (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And HozonCHK = True Or (TaiSinTokyu = 1 And TaiHuTokyu = 1) Then GoTo PROC_END
        '性能表示関係

        If Check性能概要.Checked = True Then
            ' Performance-display rows use the same row pattern; their three calculation-mode
            ' branches all yield the same title.
            W = "*"
            size = g.MeasureString(W, MyFont, 2000, SF)

            If maincad.Radio簡易計算.Checked = True Then
                W = "性能表示設計概要"
            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                W = "性能表示設計概要"
            Else
                W = "性能表示設計概要"
            End If
            Xpoint = PLeft + 40
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)

            W = PageNo
            W = Space(10 - Len(W)) + W
            size = g.MeasureString(W, MyFont, 2000, SF)
            Xpoint = PLeft + 150 - Math.Round(size.Width, 0)
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)
            MokujiPageNo = PageNo
            PageNo = PageNo + 1
            InjiTop = InjiTop + 10
        End If

        If Check性能平面図.Checked = True Then
            W = "*"
            size = g.MeasureString(W, MyFont, 2000, SF)
            If maincad.Radio簡易計算.Checked = True Then
                W = "準耐力壁等配置平面図"
            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                W = "準耐力壁等配置平面図"
            Else
                W = "準耐力壁等配置平面図"
            End If
            Xpoint = PLeft + 40
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)

            W = PageNo
            W = Space(10 - Len(W)) + W
            size = g.MeasureString(W, MyFont, 2000, SF)
            Xpoint = PLeft + 150 - Math.Round(size.Width, 0)
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)
            MokujiPageNo = PageNo
            ' One page per storey.
            PageNo = PageNo + Kaidate + 1
            InjiTop = InjiTop + 10
        End If

        If Check性能水平構面.Checked = True Then
            W = "*"
            size = g.MeasureString(W, MyFont, 2000, SF)
            If maincad.Radio簡易計算.Checked = True Then
                W = "水平構面図"
            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                W = "水平構面図"
            Else
                W = "水平構面図"
            End If
            Xpoint = PLeft + 40
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)

            W = PageNo
            W = Space(10 - Len(W)) + W
            size = g.MeasureString(W, MyFont, 2000, SF)
            Xpoint = PLeft + 150 - Math.Round(size.Width, 0)
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)
            MokujiPageNo = PageNo

            ' Reduced printing fits all storeys on one page; otherwise it takes one page per
            ' storey.
            If SmollPrint = 1 Then
                PageNo = PageNo + 1
            Else
                PageNo = PageNo + Kaidate + 1
            End If
            InjiTop = InjiTop + 10
        End If

        If Check性能床区画.Checked = True Then
            W = "*"
            size = g.MeasureString(W, MyFont, 2000, SF)
            If maincad.Radio簡易計算.Checked = True Then
                W = "床区画平面図"
            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                W = "床区画平面図"
            Else
                W = "床区画平面図"
            End If
            Xpoint = PLeft + 40
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)

            W = PageNo
            W = Space(10 - Len(W)) + W
            size = g.MeasureString(W, MyFont, 2000, SF)
            Xpoint = PLeft + 150 - Math.Round(size.Width, 0)
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)
            MokujiPageNo = PageNo

            ' Reduced printing takes one page per storey; otherwise it takes two per storey.
            If SmollPrint = 1 Then
                PageNo = PageNo + Kaidate + 1
            Else
                PageNo = PageNo + (Kaidate + 1) * 2
            End If
            InjiTop = InjiTop + 10
        End If

        If Check性能壁仕様.Checked = True Then
            W = "*"
            size = g.MeasureString(W, MyFont, 2000, SF)
            If maincad.Radio簡易計算.Checked = True Then
                W = "耐力壁・準耐力壁等の仕様"
            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                W = "耐力壁・準耐力壁等の仕様"
            Else
                W = "耐力壁・準耐力壁等の仕様"
            End If
            Xpoint = PLeft + 40
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)

            W = PageNo
            W = Space(10 - Len(W)) + W
            size = g.MeasureString(W, MyFont, 2000, SF)
            Xpoint = PLeft + 150 - Math.Round(size.Width, 0)
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)
            MokujiPageNo = PageNo
            PageNo = PageNo + 1
            InjiTop = InjiTop + 10
        End If
        If Check性能壁量計算.Checked = True Then
            W = "*"
            size = g.MeasureString(W, MyFont, 2000, SF)
            If maincad.Radio簡易計算.Checked = True Then
                W = "性能表示床面積・壁量・偏心率計算"
            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                W = "性能表示床面積・壁量・偏心率計算"
            Else
                W = "性能表示床面積・壁量・偏心率計算"
            End If
            Xpoint = PLeft + 40
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)

            W = PageNo
            W = Space(10 - Len(W)) + W
            size = g.MeasureString(W, MyFont, 2000, SF)
            Xpoint = PLeft + 150 - Math.Round(size.Width, 0)
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)
            MokujiPageNo = PageNo
            ' Performance wall counts are added to the basic counts before the larger of the X and
            ' Y totals is taken.
            If KabeMaisuDataX(1) + Seino_KabeMaisuDataX(1) < KabeMaisuDataY(1) + Seino_KabeMaisuDataY(1) Then
                mojiX = KabeMaisuDataY(1) + Seino_KabeMaisuDataY(1)
            Else
                mojiX = KabeMaisuDataX(1) + Seino_KabeMaisuDataX(1)
            End If
            ' The limit here is 192 instead of 174. For example, 70 items give 210 and two pages.
            If (YukaMaisu(1) + Seino_YukaMaisu(1) + mojiX) * 3 <= 192 Then
                PageNo = PageNo + 1
            Else
                PageNo = PageNo + 2
            End If
            ' Only storeys 1 and 2 are counted here; a third storey adds nothing to this section.
            If Kaidate = 0 Then GoTo SK_END2F '一階建の場合
            If KabeMaisuDataX(2) + Seino_KabeMaisuDataX(2) < KabeMaisuDataY(2) + Seino_KabeMaisuDataY(2) Then
                mojiX = KabeMaisuDataY(2) + Seino_KabeMaisuDataY(2)
            Else
                mojiX = KabeMaisuDataX(2) + Seino_KabeMaisuDataX(2)
            End If
            If (YukaMaisu(2) + Seino_YukaMaisu(2) + mojiX) * 3 <= 192 Then
                PageNo = PageNo + 1
            Else
                PageNo = PageNo + 2
            End If
SK_END2F:
            ' One more page follows the per-storey pages, before the judgement table row.
            PageNo = PageNo + 1
            InjiTop = InjiTop + 10

            W = "*"
            size = g.MeasureString(W, MyFont, 2000, SF)
            W = "性能表示壁量判定表"
            Xpoint = PLeft + 40
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)

            W = PageNo
            W = Space(10 - Len(W)) + W
            size = g.MeasureString(W, MyFont, 2000, SF)
            Xpoint = PLeft + 150 - Math.Round(size.Width, 0)
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)
            MokujiPageNo = PageNo
            PageNo = PageNo + 1
            InjiTop = InjiTop + 10
        End If

        If Check性能水平構面仕様.Checked = True Then
            W = "*"
            size = g.MeasureString(W, MyFont, 2000, SF)
            If maincad.Radio簡易計算.Checked = True Then
                W = "水平構面の仕様"
            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                W = "水平構面の仕様"
            Else
                W = "水平構面の仕様"
            End If
            Xpoint = PLeft + 40
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)

            W = PageNo
            W = Space(10 - Len(W)) + W
            size = g.MeasureString(W, MyFont, 2000, SF)
            Xpoint = PLeft + 150 - Math.Round(size.Width, 0)
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)
            MokujiPageNo = PageNo
            PageNo = PageNo + 1
            InjiTop = InjiTop + 10
        End If
        If Check性能耐力壁線.Checked = True Then
            W = "*"
            size = g.MeasureString(W, MyFont, 2000, SF)
            If maincad.Radio簡易計算.Checked = True Then
                W = "耐力壁線"
            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                W = "耐力壁線"
            Else
                W = "耐力壁線"
            End If
            Xpoint = PLeft + 40
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)

            W = PageNo
            W = Space(10 - Len(W)) + W
            size = g.MeasureString(W, MyFont, 2000, SF)
            Xpoint = PLeft + 150 - Math.Round(size.Width, 0)
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)
            MokujiPageNo = PageNo
            PageNo = PageNo + 1
            InjiTop = InjiTop + 10
        End If
        ' AndAlso skips the HiutiUMU test when the option is unchecked; the row needs fire-brace
        ' data on storey 1 or 2.
        If Check性能火打構面.Checked = True AndAlso (HiutiUMU(1) = 1 Or HiutiUMU(2) = 1) Then
            W = "*"
            size = g.MeasureString(W, MyFont, 2000, SF)
            If maincad.Radio簡易計算.Checked = True Then
                W = "火打構面"
            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                W = "火打構面"
            Else
                W = "火打構面"
            End If
            Xpoint = PLeft + 40
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)

            W = PageNo
            W = Space(10 - Len(W)) + W
            size = g.MeasureString(W, MyFont, 2000, SF)
            Xpoint = PLeft + 150 - Math.Round(size.Width, 0)
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)
            MokujiPageNo = PageNo
            PageNo = PageNo + 1
            InjiTop = InjiTop + 10
        End If
        If Check性能胴差通し柱.Checked = True Then
            W = "*"
            size = g.MeasureString(W, MyFont, 2000, SF)
            If maincad.Radio簡易計算.Checked = True Then
                W = "胴差と通し柱の接合部"
            ElseIf maincad.Radio精算面積.Checked = True And (DxfDataXcount > 0 Or DxfDataYcount > 0) Then
                W = "胴差と通し柱の接合部"
            Else
                W = "胴差と通し柱の接合部"
            End If
            Xpoint = PLeft + 40
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)

            W = PageNo
            W = Space(10 - Len(W)) + W
            size = g.MeasureString(W, MyFont, 2000, SF)
            Xpoint = PLeft + 150 - Math.Round(size.Width, 0)
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)
            MokujiPageNo = PageNo
            PageNo = PageNo + 1
            InjiTop = InjiTop + 10
        End If

        If Check性能床倍率.Checked = True Then
            W = "*"
            size = g.MeasureString(W, MyFont, 2000, SF)
            ' Both branches, and all their mode sub-branches, give the same title.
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

            Xpoint = PLeft + 40
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)

            ' PageKirokuYukabai records this section's start page. PageNo is not advanced
            ' afterwards because this is the last row.
            PageKirokuYukabai = PageNo
            W = PageNo
            W = Space(10 - Len(W)) + W
            size = g.MeasureString(W, MyFont, 2000, SF)
            Xpoint = PLeft + 150 - Math.Round(size.Width, 0)
            Ypoint = InjiTop - Math.Round((size.Height) / 2, 0)
            g.DrawString(W, MyFont, Brushes.Black, Xpoint, Ypoint)
            MokujiPageNo = PageNo
        End If


' Every path, including the jump from the performance-section check, ends here so that the GDI+
' objects made at the start are released.
PROC_END:
        MyFont.Dispose()
        myPen.Dispose()
        myBrush1.Dispose()
    End Sub

End Class
