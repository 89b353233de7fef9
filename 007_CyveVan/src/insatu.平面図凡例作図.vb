' Draws the text and ruled legend printed beside one floor's wall layout plan, on a Graphics whose
' page unit it sets to millimetres. Before drawing, and only while PTypeChk is not 1, it runs a
' licence gate. The gate either matches a work file against a running checker process, or falls
' back to settings and registry values handed to PasswordCHK19; on failure it leaves PTypeChk at 1
' and closes the form. It then prints a centred floor title and a grid of centroid and
' rigidity-centre coordinates, with optional direct-below ratio, corner and brace-symbol rows.
' Only when a damper is in use does it add a second table, built from counts of damper lines in
' CadData for floor MMkai.
Option Strict Off
Option Explicit On
Partial Public Class insatu
    Inherits System.Windows.Forms.Form
    '
    '平面凡例作図
    '
    Private Sub 平面図凡例作図(ByVal g As System.Drawing.Graphics)

        ' Two-slot counters filled by the CadData scan near the end. Slot 0 feeds the "１" column
        ' and slot 1 the "上下２" column of the damper table; KabeLineCount is printed in the X row
        ' and YakuH in the Y row.
        Dim KabeLineCount(1) As Object
        Dim YakuH(1) As Object

        Dim P1 As Pen, b As SolidBrush

        Dim F1 As Font
        Dim i As Integer
        Dim Dsize As SizeF, LeftP As Single, TopP As Single
        Dim Factre As Single
        Dim DestinationPoint1() As Point
        Dim myProcess As System.Diagnostics.Process
        ' SZAHYOU is the left edge and TATESEN the top edge, in millimetres, of whichever table is
        ' being drawn. Being Object, their arithmetic is late-bound under Option Strict Off.
        Dim SZAHYOU As Object
        Dim TATESEN As Object

        ' Black pen and brush come from an OLE colour built with RGB(0, 0, 0).
        P1 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        b = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))

        ' Font sizes are in points whatever the page unit, so 9 here is the body text size.
        Factre = 9

        F1 = New Font(InsatuFont, Factre, FontStyle.Regular)

        Dim sf As New System.Drawing.StringFormat

        ' These starting points lie far off the page; the array is replaced with real triangle
        ' corners before FillPolygon uses it.
        DestinationPoint1 = {New Point(-3000, -3000), New Point(-1000, -3000), New Point(-2500, -500)}

        Dim Dist(4) As Single
        Dim Flag(3) As Boolean
        Dim Flag2(3) As Boolean
        Dim WWW As String = ""
        Dim Ws As String = ""

        ' From here on, every coordinate, offset and pen width is in millimetres, so a pen width
        ' of 0.2 is a 0.2 mm line.
        g.PageUnit = GraphicsUnit.Millimeter

        ' Licence gate: skipped once PTypeChk is 1; otherwise it must end with a product-specific
        ' PTypeChk or the form is closed.
        If PTypeChk <> 1 Then
            ' If any of the three checker executables sits next to the program, the work-file path
            ' is used; otherwise the settings-and-registry path below runs.
            If (Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "") Or (Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "") Or (Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "") Then
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    Dim code01 As String
                    Dim FileDate As Date
                    Dim ProcFound As Boolean
                    ' The work file is read as exactly three lines in fixed order: product name,
                    ' USBID, then a date.
                    code01 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    FileDate = LineInput(fileNO)
                    FileClose(fileNO)
                    ' Each product name pairs with one checker process name and one PTypeChk
                    ' value; a name matching none of the three sets PTypeChk to 1.
                    If code01 = "一般壁量計算" Then
                        ProcFound = False
                        For Each myProcess In System.Diagnostics.Process.GetProcesses()
                            If myProcess.ProcessName = "Ka5HspCk1" Then
                                ProcFound = True
                                ' DateDiff in days must be zero, so the file date must fall on the
                                ' same calendar day as Datechk. One day apart gives 1, which is
                                ' not below 1 and closes the form.
                                If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                    PTypeChk = 2789100
                                    Exit For
                                Else
                                    Me.Close()
                                    Exit For
                                End If
                            End If
                        Next
                        ' No running process with the expected name also counts as failure.
                        If ProcFound = False Then
                            PTypeChk = 1
                        End If
                    ElseIf code01 = "一般壁量計算Pro" Then
                        ProcFound = False
                        For Each myProcess In System.Diagnostics.Process.GetProcesses()
                            If myProcess.ProcessName = "Ka5HspCk3" Then
                                ProcFound = True
                                If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                    PTypeChk = 2789200
                                    Exit For
                                Else
                                    Me.Close()
                                    Exit For
                                End If
                            End If
                        Next
                        If ProcFound = False Then
                            PTypeChk = 1
                        End If
                    ElseIf code01 = "性能表示計算" Then
                        ProcFound = False
                        For Each myProcess In System.Diagnostics.Process.GetProcesses()
                            If myProcess.ProcessName = "Ka5HspCk2" Then
                                ProcFound = True
                                If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                    PTypeChk = 3780268
                                    Exit For
                                Else
                                    Me.Close()
                                    Exit For
                                End If
                            End If
                        Next
                        If ProcFound = False Then
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                '旧型にてロック解除
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                ' An empty stored value closes the form.
                If PASSWORD1 = "" Then
                    Me.Close()
                End If

                ' The stored value is Base64 text of UTF-8 bytes and is replaced by its decoded
                ' string.
                Dim bytes() As Byte = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes)
                ' Time_PASSWORD1(0) joins characters 2 and 3 of each of four settings values. Only
                ' values exactly four characters long contribute, so "A12B" adds "12" and any
                ' other length adds nothing.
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
                ' Index 3 is built the same way from ProNo01–ProNo04 under the HKCU subkey
                ' abhKbPw. If that key is absent, indexes 2 and 3 both stay empty.
                Time_PASSWORD1(3) = ""
                Dim regkey As Microsoft.Win32.RegistryKey
                regkey = Microsoft.Win32.Registry.CurrentUser

                regkey = regkey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If Not (regkey Is Nothing) Then
                    W = CStr(regkey.GetValue("ProNo01"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = CStr(regkey.GetValue("ProNo02"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(regkey.GetValue("ProNo03"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(regkey.GetValue("ProNo04"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' Index 2 joins ProNo08, ProNo09 and ProNo10 with dashes, giving for example
                    ' "a-b-c".
                    Time_PASSWORD1(2) = CStr(regkey.GetValue("ProNo08"))
                    W = CStr(regkey.GetValue("ProNo09"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = CStr(regkey.GetValue("ProNo10"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If

                ' Resetting to 1 before the call means only a change made by PasswordCHK19 keeps
                ' the form open.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK19()
                End If
                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If

            If PTypeChk = 1 Then
                Me.Close()
            End If

        End If

        ' The title uses a 12-point font; the font is swapped back to 9 points right after the
        ' title is drawn.
        Factre = 12

        F1.Dispose()
        F1 = New Font(InsatuFont, Factre, FontStyle.Regular)

        ' Only floors 1 to 3 have a title; any other MMkai leaves W holding its earlier value.
        If MMkai = 1 Then W = "１階 耐力壁配置平面図"
        If MMkai = 2 Then W = "２階 耐力壁配置平面図"
        If MMkai = 3 Then W = "３階 耐力壁配置平面図"

        ' A 1000 mm layout width keeps every measured string on one line, so Dsize is its natural
        ' width and height.
        Dsize = g.MeasureString(W, F1, 1000, sf)
        ' Centres the title in a 170 mm band starting at PLeft. For example, a 60 mm wide title
        ' starts at PLeft + 55.
        LeftP = PLeft + ((170 - Dsize.Width) / 2)
        TopP = PTop + 2

        g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

        Factre = 9
        F1.Dispose()
        F1 = New Font(InsatuFont, Factre, FontStyle.Regular)

        P1.Width = 0.2

        ' At scale 1 the grid goes below the plan at PTop + 195, pushed further left when a damper
        ' table must fit beside it. At other scales it sits at the right, from x 300 and PTop +
        ' 30. PrOffsetX is subtracted only up to 5: with damper off, an offset of 3 gives 57,
        ' while 8 gives 55, the same as 5.
        If HeimenBairitu = 1 Then
            If DanperUMUchk = False Then
                If PrOffsetX <= 5 Then
                    SZAHYOU = 60 - PrOffsetX
                Else
                    SZAHYOU = 55
                End If
                TATESEN = PTop + 195
            Else
                If PrOffsetX <= 5 Then
                    SZAHYOU = 22 - PrOffsetX
                Else
                    SZAHYOU = 17
                End If
                TATESEN = PTop + 195
            End If
        Else
            If PrOffsetX <= 5 Then
                SZAHYOU = 305 - PrOffsetX
            Else
                SZAHYOU = 300
            End If
            TATESEN = PTop + 30
        End If

        ' The grid has rows of 6 mm: three base rows (header, centroid, rigidity centre), plus two
        ' direct-below rows, two corner rows and two brace-legend rows as each applies. For
        ' example, corner, brace and direct-below all on gives 9 rows: i runs 0 to 9, drawing 10
        ' lines, and the grid is 54 mm tall.
        If SumikadoChk = 1 Then
            If Not maincad.Check枠組壁工法.Checked And Sujikai3kaku = 1 Then
                If MMkai > 1 And TyokkaChk = 1 Then
                    For i = 0 To 9
                        g.DrawLine(P1, SZAHYOU, TATESEN + (i * 6),
                                           SZAHYOU + 90, TATESEN + (i * 6))
                    Next
                    ' Vertical rules sit at 0, 32, 61 and 90 mm. The X/Y divider at 61 stops after
                    ' the coordinate rows (18 mm) or after the wall direct-below row (24 mm),
                    ' because the later rows hold one value or a label only.
                    g.DrawLine(P1, SZAHYOU, TATESEN, SZAHYOU, TATESEN + 54)
                    g.DrawLine(P1, SZAHYOU + 32, TATESEN, SZAHYOU + 32, TATESEN + 54)
                    g.DrawLine(P1, SZAHYOU + 61, TATESEN, SZAHYOU + 61, TATESEN + 24)
                    g.DrawLine(P1, SZAHYOU + 90, TATESEN, SZAHYOU + 90, TATESEN + 54)
                Else
                    For i = 0 To 7
                        g.DrawLine(P1, SZAHYOU, TATESEN + (i * 6),
                                               SZAHYOU + 90, TATESEN + (i * 6))
                    Next
                    g.DrawLine(P1, SZAHYOU, TATESEN, SZAHYOU, TATESEN + 42)
                    g.DrawLine(P1, SZAHYOU + 32, TATESEN, SZAHYOU + 32, TATESEN + 42)
                    g.DrawLine(P1, SZAHYOU + 61, TATESEN, SZAHYOU + 61, TATESEN + 18)
                    g.DrawLine(P1, SZAHYOU + 90, TATESEN, SZAHYOU + 90, TATESEN + 42)
                End If
            Else
                If MMkai > 1 And TyokkaChk = 1 Then
                    Dim GyoSu As Integer = 6
                    ' Under the framing method the pillar ratio row is not printed, so the grid
                    ' has 6 rows instead of 7.
                    If Not maincad.Check枠組壁工法.Checked Then GyoSu = 7
                    For i = 0 To GyoSu
                        g.DrawLine(P1, SZAHYOU, TATESEN + (i * 6),
                                               SZAHYOU + 90, TATESEN + (i * 6))
                    Next
                    g.DrawLine(P1, SZAHYOU, TATESEN, SZAHYOU, TATESEN + (GyoSu * 6))
                    g.DrawLine(P1, SZAHYOU + 32, TATESEN, SZAHYOU + 32, TATESEN + (GyoSu * 6))
                    g.DrawLine(P1, SZAHYOU + 61, TATESEN, SZAHYOU + 61, TATESEN + 24)
                    g.DrawLine(P1, SZAHYOU + 90, TATESEN, SZAHYOU + 90, TATESEN + (GyoSu * 6))
                Else
                    For i = 0 To 5
                        g.DrawLine(P1, SZAHYOU, TATESEN + (i * 6),
                                               SZAHYOU + 90, TATESEN + (i * 6))
                    Next
                    g.DrawLine(P1, SZAHYOU, TATESEN, SZAHYOU, TATESEN + 30)
                    g.DrawLine(P1, SZAHYOU + 32, TATESEN, SZAHYOU + 32, TATESEN + 30)
                    g.DrawLine(P1, SZAHYOU + 61, TATESEN, SZAHYOU + 61, TATESEN + 18)
                    g.DrawLine(P1, SZAHYOU + 90, TATESEN, SZAHYOU + 90, TATESEN + 30)
                End If
            End If
        ElseIf Not maincad.Check枠組壁工法.Checked And Sujikai3kaku = 1 Then
            ' This branch already implies the framing method is off, so direct-below adds both
            ' wall and pillar rows: 3 + 2 + 2 = 7 rows, 42 mm.
            If MMkai > 1 And TyokkaChk = 1 Then
                For i = 0 To 7
                    g.DrawLine(P1, SZAHYOU, TATESEN + (i * 6),
                                           SZAHYOU + 90, TATESEN + (i * 6))
                Next
                g.DrawLine(P1, SZAHYOU, TATESEN, SZAHYOU, TATESEN + 42)
                g.DrawLine(P1, SZAHYOU + 32, TATESEN, SZAHYOU + 32, TATESEN + 42)
                g.DrawLine(P1, SZAHYOU + 61, TATESEN, SZAHYOU + 61, TATESEN + 24)
                g.DrawLine(P1, SZAHYOU + 90, TATESEN, SZAHYOU + 90, TATESEN + 42)
            Else
                For i = 0 To 5
                    g.DrawLine(P1, SZAHYOU, TATESEN + (i * 6),
                                           SZAHYOU + 90, TATESEN + (i * 6))
                Next
                g.DrawLine(P1, SZAHYOU, TATESEN, SZAHYOU, TATESEN + 30)
                g.DrawLine(P1, SZAHYOU + 32, TATESEN, SZAHYOU + 32, TATESEN + 30)
                g.DrawLine(P1, SZAHYOU + 61, TATESEN, SZAHYOU + 61, TATESEN + 18)
                g.DrawLine(P1, SZAHYOU + 90, TATESEN, SZAHYOU + 90, TATESEN + 30)
            End If
        Else
            If MMkai > 1 And TyokkaChk = 1 Then
                Dim GyoSu As Integer = 4
                ' Without corner or brace rows, direct-below gives 4 rows under the framing method
                ' (wall ratio only) or 5 otherwise (wall and pillar).
                If Not maincad.Check枠組壁工法.Checked Then GyoSu = 5
                For i = 0 To GyoSu
                    g.DrawLine(P1, SZAHYOU, TATESEN + (i * 6),
                                           SZAHYOU + 90, TATESEN + (i * 6))
                Next
                g.DrawLine(P1, SZAHYOU, TATESEN, SZAHYOU, TATESEN + (GyoSu * 6))
                g.DrawLine(P1, SZAHYOU + 32, TATESEN, SZAHYOU + 32, TATESEN + (GyoSu * 6))
                g.DrawLine(P1, SZAHYOU + 61, TATESEN, SZAHYOU + 61, TATESEN + 24)
                g.DrawLine(P1, SZAHYOU + 90, TATESEN, SZAHYOU + 90, TATESEN + (GyoSu * 6))
            Else
                For i = 0 To 3
                    g.DrawLine(P1, SZAHYOU, TATESEN + (i * 6),
                                           SZAHYOU + 90, TATESEN + (i * 6))
                Next
                g.DrawLine(P1, SZAHYOU, TATESEN, SZAHYOU, TATESEN + 18)
                g.DrawLine(P1, SZAHYOU + 32, TATESEN, SZAHYOU + 32, TATESEN + 18)
                g.DrawLine(P1, SZAHYOU + 61, TATESEN, SZAHYOU + 61, TATESEN + 18)
                g.DrawLine(P1, SZAHYOU + 90, TATESEN, SZAHYOU + 90, TATESEN + 18)
            End If
        End If
        ' InjiTop tracks the vertical centre of the current row; each text row below adds 6 to it,
        ' and text is centred on it by subtracting half its height.
        InjiTop = TATESEN + 3

        ' KitenHyoji 0 shows absolute coordinates; any other value shows distances, and the column
        ' headers change to match.
        If KitenHyoji = 0 Then
            W = "Ｘ座標"
        Else
            W = "Ｘ方向距離"
        End If
        Dsize = g.MeasureString(W, F1, 1000, sf)
        ' Headers are centred at 47 mm and 76 mm, inside the X and Y value columns.
        LeftP = SZAHYOU + 47 - (CSng(Dsize.Width) / 2)
        TopP = InjiTop - (CSng(Dsize.Height) / 2)
        g.DrawString(W, F1, Brushes.Black, LeftP, TopP)
        If KitenHyoji = 0 Then
            W = "Ｙ座標"
        Else
            W = "Ｙ方向距離"
        End If
        Dsize = g.MeasureString(W, F1, 1000, sf)
        LeftP = SZAHYOU + 76 - (CSng(Dsize.Width) / 2)
        TopP = InjiTop - (CSng(Dsize.Height) / 2)
        g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

        InjiTop = InjiTop + 6
        W = "重心位置　(㎜)"
        Dsize = g.MeasureString(W, F1, 1000, sf)
        LeftP = SZAHYOU + 4
        TopP = InjiTop - (CSng(Dsize.Height) / 2)
        g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

        ' For KitenHyoji 1 to 4 the printed value is JusinX minus MaxWidthX1 (for 1 and 2) or
        ' MaxWidthX2 (for 3 and 4). For example, with MaxWidthX1 9100 and JusinX 4550 the text is
        ' "-4,550".
        If KitenHyoji = 0 Then
            W = Format(JusinX(MMkai), "###,##0")
        End If
        If KitenHyoji = 1 Then
            W = Format(-(MaxWidthX1(MMkai) - JusinX(MMkai)), "###,##0")
        End If
        If KitenHyoji = 2 Then
            W = Format(-(MaxWidthX1(MMkai) - JusinX(MMkai)), "###,##0")
        End If
        If KitenHyoji = 3 Then
            W = Format(-(MaxWidthX2(MMkai) - JusinX(MMkai)), "###,##0")
        End If
        If KitenHyoji = 4 Then
            W = Format(-(MaxWidthX2(MMkai) - JusinX(MMkai)), "###,##0")
        End If
        ' The value is left-padded to 10 characters, then right-aligned so its right edge sits at
        ' 51 mm.
        W = Space(10 - Len(W)) & W

        Dsize = g.MeasureString(W, F1, 1000, sf)
        LeftP = SZAHYOU + 51 - CSng(Dsize.Width)
        TopP = InjiTop - (CSng(Dsize.Height) / 2)
        g.DrawString(W, F1, Brushes.Black, LeftP, TopP)
        ' The Y distance uses MaxWidthY1 for KitenHyoji 1 and 4 and MaxWidthY2 for 2 and 3, and is
        ' right-aligned at 80 mm.
        If KitenHyoji = 0 Then
            W = Format(JusinY(MMkai), "###,##0")
        End If
        If KitenHyoji = 1 Then
            W = Format(-(MaxWidthY1(MMkai) - JusinY(MMkai)), "###,##0")
        End If
        If KitenHyoji = 2 Then
            W = Format(-(MaxWidthY2(MMkai) - JusinY(MMkai)), "###,##0")
        End If
        If KitenHyoji = 3 Then
            W = Format(-(MaxWidthY2(MMkai) - JusinY(MMkai)), "###,##0")
        End If
        If KitenHyoji = 4 Then
            W = Format(-(MaxWidthY1(MMkai) - JusinY(MMkai)), "###,##0")
        End If
        W = Space(10 - Len(W)) & W

        Dsize = g.MeasureString(W, F1, 1000, sf)
        LeftP = SZAHYOU + 80 - CSng(Dsize.Width)
        TopP = InjiTop - (CSng(Dsize.Height) / 2)
        g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

        InjiTop = InjiTop + 6
        W = "剛心位置　(㎜)"
        Dsize = g.MeasureString(W, F1, 1000, sf)
        LeftP = SZAHYOU + 4
        TopP = InjiTop - (CSng(Dsize.Height) / 2)
        g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

        ' The rigidity centre row uses the same KitenHyoji-to-extent mapping as the centroid row,
        ' applied to GosinX and GosinY.
        If KitenHyoji = 0 Then
            W = Format(GosinX(MMkai), "###,##0")
        End If
        If KitenHyoji = 1 Then
            W = Format(-(MaxWidthX1(MMkai) - GosinX(MMkai)), "###,##0")
        End If
        If KitenHyoji = 2 Then
            W = Format(-(MaxWidthX1(MMkai) - GosinX(MMkai)), "###,##0")
        End If
        If KitenHyoji = 3 Then
            W = Format(-(MaxWidthX2(MMkai) - GosinX(MMkai)), "###,##0")
        End If
        If KitenHyoji = 4 Then
            W = Format(-(MaxWidthX2(MMkai) - GosinX(MMkai)), "###,##0")
        End If
        W = Space(10 - Len(W)) & W

        Dsize = g.MeasureString(W, F1, 1000, sf)
        LeftP = SZAHYOU + 51 - CSng(Dsize.Width)
        TopP = InjiTop - (CSng(Dsize.Height) / 2)
        g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

        If KitenHyoji = 0 Then
            W = Format(GosinY(MMkai), "###,##0")
        End If
        If KitenHyoji = 1 Then
            W = Format(-(MaxWidthY1(MMkai) - GosinY(MMkai)), "###,##0")
        End If
        If KitenHyoji = 2 Then
            W = Format(-(MaxWidthY2(MMkai) - GosinY(MMkai)), "###,##0")
        End If
        If KitenHyoji = 3 Then
            W = Format(-(MaxWidthY2(MMkai) - GosinY(MMkai)), "###,##0")
        End If
        If KitenHyoji = 4 Then
            W = Format(-(MaxWidthY1(MMkai) - GosinY(MMkai)), "###,##0")
        End If
        W = Space(10 - Len(W)) & W

        Dsize = g.MeasureString(W, F1, 1000, sf)
        LeftP = SZAHYOU + 80 - CSng(Dsize.Width)
        TopP = InjiTop - (CSng(Dsize.Height) / 2)
        g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

        ' Direct-below ratios are printed only above the first floor with TyokkaChk set, and their
        ' arrays are read at index MMkai - 1 rather than MMkai.
        If MMkai > 1 And TyokkaChk = 1 Then

            InjiTop = InjiTop + 6

            W = "耐力壁直下率"
            Dsize = g.MeasureString(W, F1, 1000, sf)
            LeftP = SZAHYOU + 4
            TopP = InjiTop - (CSng(Dsize.Height) / 2)
            g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

            ' Ratios use "0.00", so 0.8 prints as "X方向 0.80".
            W = "X方向 " & Format(TyokaKabeRituX(MMkai - 1), "0.00")
            W = Space(10 - Len(W)) & W

            Dsize = g.MeasureString(W, F1, 1000, sf)
            LeftP = SZAHYOU + 51 - CSng(Dsize.Width)
            TopP = InjiTop - (CSng(Dsize.Height) / 2)
            g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

            W = "Y方向 " & Format(TyokaKabeRituY(MMkai - 1), "0.00")
            W = Space(10 - Len(W)) & W

            Dsize = g.MeasureString(W, F1, 1000, sf)
            LeftP = SZAHYOU + 80 - CSng(Dsize.Width)
            TopP = InjiTop - (CSng(Dsize.Height) / 2)
            g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

            ' The pillar row follows the same framing-method rule that sized GyoSu in the grid, so
            ' the text rows and ruled rows stay in step.
            If maincad.Check枠組壁工法.Checked = False Then

                InjiTop = InjiTop + 6
                W = "柱 直 下 率"
                Dsize = g.MeasureString(W, F1, 1000, sf)
                LeftP = SZAHYOU + 4
                TopP = InjiTop - (CSng(Dsize.Height) / 2)
                g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

                W = Format(TyokaHasiraRitu(MMkai - 1), "0.00")
                W = Space(10 - Len(W)) & W

                Dsize = g.MeasureString(W, F1, 1000, sf)
                LeftP = SZAHYOU + 51 - CSng(Dsize.Width)
                TopP = InjiTop - (CSng(Dsize.Height) / 2)
                g.DrawString(W, F1, Brushes.Black, LeftP, TopP)
            End If

        End If

        ' The corner rows print the stored strings SumiKadoKasyo0 and SumiKadoKasyo1 for the floor
        ' as they are, right-aligned at 51 mm.
        If SumikadoChk = 1 Then
            InjiTop = InjiTop + 6

            W = "隅角部両壁無箇所"
            Dsize = g.MeasureString(W, F1, 1000, sf)
            LeftP = SZAHYOU + 4
            TopP = InjiTop - (CSng(Dsize.Height) / 2)
            g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

            W = SumiKadoKasyo0(MMkai)
            W = Space(10 - Len(W)) & W

            Dsize = g.MeasureString(W, F1, 1000, sf)
            LeftP = SZAHYOU + 51 - CSng(Dsize.Width)
            TopP = InjiTop - (CSng(Dsize.Height) / 2)
            g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

            InjiTop = InjiTop + 6

            W = "隅角部片壁無箇所"
            Dsize = g.MeasureString(W, F1, 1000, sf)
            LeftP = SZAHYOU + 4
            TopP = InjiTop - (CSng(Dsize.Height) / 2)
            g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

            W = SumiKadoKasyo1(MMkai)
            W = Space(10 - Len(W)) & W

            Dsize = g.MeasureString(W, F1, 1000, sf)
            LeftP = SZAHYOU + 51 - CSng(Dsize.Width)
            TopP = InjiTop - (CSng(Dsize.Height) / 2)
            g.DrawString(W, F1, Brushes.Black, LeftP, TopP)
        End If
        ' The brace legend draws a sample symbol at 13 mm and its label at 35 mm. The pen is red
        ' only when colour printing is ticked.
        If Not maincad.Check枠組壁工法.Checked And Sujikai3kaku = 1 Then
            InjiTop = InjiTop + 6

            P1.Dispose()
            If Checkカラー印刷.Checked = True Then
                P1 = New Pen(Brushes.Red)
            Else
                P1 = New Pen(Brushes.Black)
            End If
            P1.Width = 0.2

            ' One-sided brace symbol: a small triangle pointing right, 2 mm wide and 2 mm tall.
            g.DrawLine(P1, SZAHYOU + 13, InjiTop - 1,
                           SZAHYOU + 15, InjiTop)
            g.DrawLine(P1, SZAHYOU + 13, InjiTop + 1,
                           SZAHYOU + 15, InjiTop)
            g.DrawLine(P1, SZAHYOU + 13, InjiTop - 1,
                           SZAHYOU + 13, InjiTop + 1)

            W = "片筋かい (例　左：柱脚 右：柱頭)"
            Dsize = g.MeasureString(W, F1, 1000, sf)
            LeftP = SZAHYOU + 35
            TopP = InjiTop - (CSng(Dsize.Height) / 2)
            g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

            InjiTop = InjiTop + 6

            P1.Dispose()
            If Checkカラー印刷.Checked = True Then
                P1 = New Pen(Brushes.Red)
            Else
                P1 = New Pen(Brushes.Black)
            End If

            P1.Width = 0.2

            ' Cross-brace symbol: two crossing diagonals inside a 4 mm by 2 mm box closed by end
            ' bars.
            g.DrawLine(P1, SZAHYOU + 13, InjiTop - 1,
                           SZAHYOU + 17, InjiTop + 1)
            g.DrawLine(P1, SZAHYOU + 13, InjiTop + 1,
                           SZAHYOU + 17, InjiTop - 1)
            g.DrawLine(P1, SZAHYOU + 13, InjiTop - 1,
                           SZAHYOU + 13, InjiTop + 1)
            g.DrawLine(P1, SZAHYOU + 17, InjiTop - 1,
                           SZAHYOU + 17, InjiTop + 1)

            W = "たすき掛筋かい"
            Dsize = g.MeasureString(W, F1, 1000, sf)
            LeftP = SZAHYOU + 35
            TopP = InjiTop - (CSng(Dsize.Height) / 2)
            g.DrawString(W, F1, Brushes.Black, LeftP, TopP)
        End If

        ' Without a damper, everything is released here and the method ends; the rest only builds
        ' the damper table.
        If DanperUMUchk = False Then
            F1.Dispose()
            P1.Dispose()
            b.Dispose()
            sf.Dispose()
            Exit Sub
        End If

        ' The damper table is 70 mm wide: at scale 1 it sits to the right of the shifted grid,
        ' otherwise at the right edge, lower than the grid at PTop + 90.
        If HeimenBairitu = 1 Then
            If PrOffsetX <= 5 Then
                SZAHYOU = 117 - PrOffsetX
            Else
                SZAHYOU = 112
            End If
            TATESEN = PTop + 195
        Else
            If PrOffsetX <= 5 Then
                SZAHYOU = 305 - PrOffsetX
            Else
                SZAHYOU = 300
            End If
            TATESEN = PTop + 90
        End If

        ' Counters are reset before every scan so repeated printing does not accumulate.
        For i = 0 To 1
            KabeLineCount(i) = 0
            YakuH(i) = 0
        Next

        ' Only CadData rows on floor MMkai whose column 0 is 200 are counted.
        For i = 1 To LineCount
            If (CadData(i, 8) = MMkai) And (CadData(i, 0) = 200) Then
                ' Column 10 codes 0 to 3 count in the "１" column and 4 to 7 in the "上下２" column.
                ' Even codes count in the Y row and odd codes in the X row; any other code is
                ' ignored.
                If (CadData(i, 10) = 0) Or (CadData(i, 10) = 2) Then
                    YakuH(0) = YakuH(0) + 1
                ElseIf (CadData(i, 10) = 1) Or (CadData(i, 10) = 3) Then
                    KabeLineCount(0) = KabeLineCount(0) + 1
                ElseIf (CadData(i, 10) = 4) Or (CadData(i, 10) = 6) Then
                    YakuH(1) = YakuH(1) + 1
                ElseIf (CadData(i, 10) = 5) Or (CadData(i, 10) = 7) Then
                    KabeLineCount(1) = KabeLineCount(1) + 1
                End If
            End If
        Next

        ' The table is ruled with a 0.1 mm black pen, independent of colour printing.
        P1.Dispose()
        P1 = New Pen(Brushes.Black)
        P1.Width = 0.1

        InjiTop = TATESEN
        ' InjiWW1 keeps the table top so the outer verticals can be drawn once the final height is
        ' known.
        InjiWW1 = InjiTop
        g.DrawLine(P1, SZAHYOU, InjiTop, SZAHYOU + 70, InjiTop)

        InjiTop = InjiTop + 3

        Factre = 9
        F1.Dispose()
        F1 = New Font(InsatuFont, Factre, FontStyle.Regular)

        W = "制震金具メーカー及び製品名："
        Dsize = g.MeasureString(W, F1, 1000, sf)
        LeftP = SZAHYOU + 5
        TopP = InjiTop - (CSng(Dsize.Height) / 2)
        g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

        InjiTop = InjiTop + 3

        g.DrawLine(P1, SZAHYOU, InjiTop, SZAHYOU + 70, InjiTop)

        InjiTop = InjiTop + 3

        W = DanperName
        Dsize = g.MeasureString(W, F1, 1000, sf)
        LeftP = SZAHYOU + 5
        TopP = InjiTop - (CSng(Dsize.Height) / 2)
        g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

        InjiTop = InjiTop + 3
        ' InjiWW2 marks where the inner dividers start, so the title and product name rows span
        ' the full width.
        InjiWW2 = InjiTop
        g.DrawLine(P1, SZAHYOU, InjiTop, SZAHYOU + 70, InjiTop)

        InjiTop = InjiTop + 3

        W = "凡　例"
        Dsize = g.MeasureString(W, F1, 1000, sf)
        LeftP = SZAHYOU + 5
        TopP = InjiTop - (CSng(Dsize.Height) / 2)
        g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

        ' The legend arrows use a 0.4 mm pen.
        P1.Width = 0.4

        ' An outlined arrowhead marks the single-device column at 39–41 mm; a filled triangle
        ' marks the two-device column at 59–61 mm.
        g.DrawLine(P1, SZAHYOU + 41, InjiTop - 2,
                       SZAHYOU + 41, InjiTop + 2)
        g.DrawLine(P1, SZAHYOU + 39, InjiTop, SZAHYOU + 41, InjiTop - 2)
        g.DrawLine(P1, SZAHYOU + 39, InjiTop, SZAHYOU + 41, InjiTop + 2)

        ' Point holds integers, so CInt rounds these corners to whole millimetres.
        DestinationPoint1 = {New Point(CInt(SZAHYOU + 61), CInt(InjiTop - 2)),
                             New Point(CInt(SZAHYOU + 61), CInt(InjiTop + 2)),
                             New Point(CInt(SZAHYOU + 59), CInt(InjiTop))}

        g.FillPolygon(b, DestinationPoint1, System.Drawing.Drawing2D.FillMode.Winding)

        InjiTop = InjiTop + 3
        g.DrawLine(P1, SZAHYOU, InjiTop, SZAHYOU + 70, InjiTop)

        InjiTop = InjiTop + 3

        W = "個　数"
        Dsize = g.MeasureString(W, F1, 1000, sf)
        LeftP = SZAHYOU + 5
        TopP = InjiTop - (CSng(Dsize.Height) / 2)
        g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

        W = "１"
        Dsize = g.MeasureString(W, F1, 1000, sf)
        LeftP = SZAHYOU + 40 - (CSng(Dsize.Width) / 2)
        TopP = InjiTop - (CSng(Dsize.Height) / 2)
        g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

        W = "上下２"
        Dsize = g.MeasureString(W, F1, 1000, sf)
        LeftP = SZAHYOU + 60 - (CSng(Dsize.Width) / 2)
        TopP = InjiTop - (CSng(Dsize.Height) / 2)
        g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

        InjiTop = InjiTop + 3

        g.DrawLine(P1, SZAHYOU, InjiTop, SZAHYOU + 70, InjiTop)

        InjiTop = InjiTop + 3

        W = "壁倍率"
        Dsize = g.MeasureString(W, F1, 1000, sf)
        LeftP = SZAHYOU + 5
        TopP = InjiTop - (CSng(Dsize.Height) / 2)
        g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

        ' Wall multipliers are stored times 100, so 250 prints "2.50". When DanperBairitu1 is
        ' larger it is appended in brackets, for example 200 and 250 give "2.00(2.50)".
        If DanperBairitu1 - DanperBairitu > 0 Then
            W = Format((DanperBairitu / 100), "0.00")
            W = W & "(" & Format((DanperBairitu1 / 100), "0.00") & ")"
            Dsize = g.MeasureString(W, F1, 1000, sf)
            LeftP = SZAHYOU + 40 - (CSng(Dsize.Width) / 2)
            TopP = InjiTop - 2 - (CSng(Dsize.Height) / 2)
            g.DrawString(W, F1, Brushes.Black, LeftP, TopP)
        Else
            W = Format((DanperBairitu / 100), "0.00")
            Dsize = g.MeasureString(W, F1, 1000, sf)
            LeftP = SZAHYOU + 40 - (CSng(Dsize.Width) / 2)
            TopP = InjiTop - 2 - (CSng(Dsize.Height) / 2)
            g.DrawString(W, F1, Brushes.Black, LeftP, TopP)
        End If
        If DanperBairitu1 - DanperBairitu > 0 Then
            ' The two-device column doubles both values, so 200 and 250 give "4.00(5.00)".
            W = Format(((DanperBairitu * 2) / 100), "0.00")
            W = W & "(" & Format(((DanperBairitu1 * 2) / 100), "0.00") & ")"
            Dsize = g.MeasureString(W, F1, 1000, sf)
            LeftP = SZAHYOU + 60 - (CSng(Dsize.Width) / 2)
            TopP = InjiTop - 2 - (CSng(Dsize.Height) / 2)
            g.DrawString(W, F1, Brushes.Black, LeftP, TopP)
        Else
            W = Format(((DanperBairitu * 2) / 100), "0.00")
            Dsize = g.MeasureString(W, F1, 1000, sf)
            LeftP = SZAHYOU + 60 - (CSng(Dsize.Width) / 2)
            TopP = InjiTop - 2 - (CSng(Dsize.Height) / 2)
            g.DrawString(W, F1, Brushes.Black, LeftP, TopP)
        End If

        InjiTop = InjiTop + 3
        g.DrawLine(P1, SZAHYOU, InjiTop, SZAHYOU + 70, InjiTop)

        InjiTop = InjiTop + 3

        W = "Ｘ方向設置箇所"
        Dsize = g.MeasureString(W, F1, 1000, sf)
        LeftP = SZAHYOU + 5
        TopP = InjiTop - 2 - (CSng(Dsize.Height) / 2)
        g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

        ' Counts are printed as plain integers centred under each column.
        W = CStr(KabeLineCount(0))
        Dsize = g.MeasureString(W, F1, 1000, sf)
        LeftP = SZAHYOU + 40 - (CSng(Dsize.Width) / 2)
        TopP = InjiTop - 2 - (CSng(Dsize.Height) / 2)
        g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

        W = CStr(KabeLineCount(1))
        Dsize = g.MeasureString(W, F1, 1000, sf)
        LeftP = SZAHYOU + 60 - (CSng(Dsize.Width) / 2)
        TopP = InjiTop - 2 - (CSng(Dsize.Height) / 2)
        g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

        InjiTop = InjiTop + 3
        g.DrawLine(P1, SZAHYOU, InjiTop, SZAHYOU + 70, InjiTop)

        InjiTop = InjiTop + 3

        W = "Ｙ方向設置箇所"
        Dsize = g.MeasureString(W, F1, 1000, sf)
        LeftP = SZAHYOU + 5
        TopP = InjiTop - 2 - (CSng(Dsize.Height) / 2)
        g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

        W = CStr(YakuH(0))
        Dsize = g.MeasureString(W, F1, 1000, sf)
        LeftP = SZAHYOU + 40 - (CSng(Dsize.Width) / 2)
        TopP = InjiTop - 2 - (CSng(Dsize.Height) / 2)
        g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

        W = CStr(YakuH(1))
        Dsize = g.MeasureString(W, F1, 1000, sf)
        LeftP = SZAHYOU + 60 - (CSng(Dsize.Width) / 2)
        TopP = InjiTop - 2 - (CSng(Dsize.Height) / 2)
        g.DrawString(W, F1, Brushes.Black, LeftP, TopP)

        InjiTop = InjiTop + 3

        P1.Width = 0.1

        ' Closes the bottom edge and draws the outer verticals from InjiWW1 and the inner dividers
        ' at 30 and 50 mm from InjiWW2.
        g.DrawLine(P1, SZAHYOU, InjiTop, SZAHYOU + 70, InjiTop)
        g.DrawLine(P1, SZAHYOU, InjiWW1, SZAHYOU, InjiTop)
        g.DrawLine(P1, SZAHYOU + 70, InjiWW1, SZAHYOU + 70, InjiTop)
        g.DrawLine(P1, SZAHYOU + 30, InjiWW2, SZAHYOU + 30, InjiTop)
        g.DrawLine(P1, SZAHYOU + 50, InjiWW2, SZAHYOU + 50, InjiTop)

        ' The footnote explaining the bracketed values appears only when bracketed values were
        ' printed, right-aligned to the table's 70 mm edge.
        If DanperBairitu1 - DanperBairitu > 0 Then
            InjiTop = InjiTop + 3

            W = "( )内壁倍率は、水平抵抗力用を示す"
            Dsize = g.MeasureString(W, F1, 1000, sf)
            LeftP = SZAHYOU + 70 - CSng(Dsize.Width)
            TopP = InjiTop - 2 - (CSng(Dsize.Height) / 2)
            g.DrawString(W, F1, Brushes.Black, LeftP, TopP)
        End If

        ' The font, pen, brush and string format created in this method are released before
        ' returning.
        F1.Dispose()
        P1.Dispose()
        b.Dispose()
        sf.Dispose()

    End Sub
End Class
