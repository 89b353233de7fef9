' Draws one printed page of the floor plan of joint hardware (接合金物平面図) on the supplied Graphics. A
' licence check runs first whenever PTypeChk is not 1: it combines registry values, a temp work
' file and the running helper processes, and it leaves either a product code in PTypeChk or closes
' the form. The drawing itself puts a centred title for the floor in MMkai on the page, then,
' unless Check金物数量 is ticked, a two-row, eleven-column legend filled from KanaITIRAN with a
' footnote underneath. The method finishes by updating the shared flags KabeBairituHyojiChk and
' HoldDownChk.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

#Region "平面図作成"
    '金物平面図
    Private Sub 金物平面図作成(ByVal g As System.Drawing.Graphics)

        Dim pn As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim PointX(4) As Single
        Dim myFont As Font
        Dim myFontSize As Single = 9
        Dim sizeF As SizeF
        Dim x As Single
        Dim y As Single
        Dim sf As New StringFormat

        myFont = New Font(InsatuFont, myFontSize, FontStyle.Regular)

#Region "プロテクト"
        ' The check is skipped once PTypeChk holds a value other than 1. Every failing path sets
        ' it to 1, which leads to Close() further down.
        If PTypeChk <> 1 Then
            Dim PROCE As Process
            Dim DateKa As Date
            Dim A As String

            ' When none of the three helper executables sits beside the application, the check
            ' falls back to the values stored in the registry. When any of them exists, it uses
            ' the temp work file instead.
            If Dir$(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk2.exe") = "" _
                And Dir$(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk1.exe") = "" _
                And Dir$(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk3.exe") = "" Then

                ' An empty stored value closes the form. Otherwise the value is Base64-decoded and
                ' read as UTF-8 text.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then Close()
                Dim bytEncodedData() As Byte = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytEncodedData)
                ' Slot 0 is built from characters 2–3 of each of Ktsc01..Ktsc04, so a value "a12b"
                ' adds "12". A value whose length is not 4 adds nothing.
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

                ' Slot 3 is built from ProNo01..ProNo04 by the same two-character rule, and slot 2
                ' joins ProNo08..ProNo10 with "-". Both slots stay empty when the subkey is
                ' missing.
                Time_PASSWORD1(3) = ""
                Dim RrKey As Microsoft.Win32.RegistryKey
                RrKey = Microsoft.Win32.Registry.CurrentUser
                RrKey = RrKey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If RrKey Is Nothing Then

                Else
                    W = CStr(RrKey.GetValue("ProNo01"))

                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = CStr(RrKey.GetValue("ProNo02"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(RrKey.GetValue("ProNo03"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(RrKey.GetValue("ProNo04"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If

                    Time_PASSWORD1(2) = CStr(RrKey.GetValue("ProNo08"))
                    W = CStr(RrKey.GetValue("ProNo09"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = CStr(RrKey.GetValue("ProNo10"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If

                ' PTypeChk is preset to 1, so the form closes unless PasswordCHK20 changes it.
                PTypeChk = 1

                If PASSWORD1 <> "" Then
                    PasswordCHK20()
                End If

                If PTypeChk = 1 Then
                    Close()
                End If
            Else

                ' The work file holds three lines in order: the product name, USBID and a date. A
                ' missing file sets PTypeChk to 1.
                If Dir$(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    A = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    DateKa = CDate(LineInput(fileNO))
                    FileClose(fileNO)

                    ' Each product name is paired with one helper process. When that process is
                    ' running and DateKa falls on the same day as Datechk (a day difference below
                    ' 1), PTypeChk gets the product's code. When the process runs but the dates
                    ' differ, the form closes.
                    If A = "一般壁量計算" Then
                        Dim p() As Process
                        p = System.Diagnostics.Process.GetProcesses
                        For Each PROCE In p
                            If PROCE.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, DateKa)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Close()
                                End If
                                Exit For
                            End If
                        Next
                        ' If the loop finishes without a match, PROCE holds the last process
                        ' enumerated, so its name differs and PTypeChk becomes 1.
                        If CStr(PROCE.ProcessName) <> "Ka5HspCk1" Then
                            PTypeChk = 1
                        End If

                    ElseIf A = "一般壁量計算Pro" Then
                        Dim p() As Process
                        p = System.Diagnostics.Process.GetProcesses
                        For Each PROCE In p
                            If PROCE.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, DateKa)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Close()
                                End If
                                Exit For
                            End If
                        Next
                        If CStr(PROCE.ProcessName) <> "Ka5HspCk3" Then
                            PTypeChk = 1
                        End If

                    ElseIf A = "性能表示計算" Then
                        Dim p() As Process
                        p = System.Diagnostics.Process.GetProcesses
                        For Each PROCE In p
                            If PROCE.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, DateKa)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Close()
                                End If
                                Exit For
                            End If
                        Next
                        If CStr(PROCE.ProcessName) <> "Ka5HspCk2" Then
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If

            End If

            If PTypeChk = 1 Then
                Close()
            End If

        End If
#End Region

        ' The title uses 12pt text. If MMkai is neither 1 nor 2, W keeps whatever it held before
        ' this point.
        myFontSize = 12
        myFont.Dispose()
        myFont = New Font(InsatuFont, myFontSize, FontStyle.Regular)
        If MMkai = 1 Then
            W = "１階 接合金物平面図"
        End If
        If MMkai = 2 Then
            W = "２階 接合金物平面図"
        End If

        sizeF = g.MeasureString(W, myFont, 3000, sf)
        ' The title is centred across a 170-unit width, so a title 50 units wide starts at PLeft +
        ' 60.
        x = PLeft + (170 - sizeF.Width) / 2
        y = PTop + 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, x, y)

        myFontSize = 9
        myFont.Dispose()
        myFont = New Font(InsatuFont, myFontSize, FontStyle.Regular)

        ' Ticking Check金物数量 leaves out the whole legend block.
        If Check金物数量.Checked = True Then

        Else
            Dim J As Object
            Dim K As Object
            Dim L As Integer
            pn.Width = 0.1

            ' The legend's corner (J, K) moves back by the printer offset, but only up to 5 units.
            ' With PrOffsetX = 3, J = 36; any offset above 5 gives 34, which equals 39 − 5, so the
            ' position never jumps at the limit.
            If HeimenBairitu = 1 Then
                If PrOffsetX <= 5 Then
                    J = 39 - PrOffsetX
                Else
                    J = 34
                End If
                If PrOffsetY <= 5 Then
                    K = 225 - PrOffsetY
                Else
                    K = 220
                End If

            Else
                If PrOffsetX <= 5 Then
                    J = 270 - PrOffsetX
                Else
                    J = 265
                End If
                If PrOffsetY <= 5 Then
                    K = 20 - PrOffsetY
                Else
                    K = 15
                End If
            End If

            ' Draws three horizontal lines at K, K+7 and K+14, forming two rows 7 units high and
            ' 132 units long.
            For L = 0 To 2

                PointX(1) = J
                PointX(2) = K + L * 7
                PointX(3) = J + 132
                PointX(4) = K + L * 7

                g.DrawLine(pn, PointX(1), PointX(2), PointX(3), PointX(4))
            Next L
            ' Each of the 11 columns is 12 units wide. Labels are centred at J + 6 + L*12, so
            ' column 2 is centred at J + 30. The vertical centres are K + 3.5 for the header row
            ' and K + 10.5 for the floor row.
            For L = 0 To 10

                PointX(1) = J + L * 12
                PointX(2) = K
                PointX(3) = J + L * 12
                PointX(4) = K + 14

                g.DrawLine(pn, PointX(1), PointX(2), PointX(3), PointX(4))

                W = KanaITIRAN(0, L)
                sizeF = g.MeasureString(W, myFont, 3000, sf)
                x = J + 6 + L * 12 - sizeF.Width / 2
                y = K + 3.5 - sizeF.Height / 2
                g.DrawString(W, myFont, System.Drawing.Brushes.Black, x, y)

                ' Row 0 of KanaITIRAN holds the header, and rows 1 and 2 hold the entries for
                ' floors 1 and 2. For any other MMkai, W still holds the header text, so it is
                ' printed twice.
                If MMkai = 1 Then
                    W = KanaITIRAN(1, L)
                ElseIf MMkai = 2 Then
                    W = KanaITIRAN(2, L)
                End If

                sizeF = g.MeasureString(W, myFont, 3000, sf)
                x = J + 6 + L * 12 - sizeF.Width / 2
                y = K + 10.5 - sizeF.Height / 2
                g.DrawString(W, myFont, System.Drawing.Brushes.Black, x, y)
            Next L

            ' The closing right-hand border at J + 132 is drawn here, because the loop only draws
            ' the left edge of each column.
            PointX(1) = J + 132
            PointX(2) = K
            PointX(3) = J + 132
            PointX(4) = K + 14
            g.DrawLine(pn, PointX(1), PointX(2), PointX(3), PointX(4))

            W = "*"
            sizeF = g.MeasureString(W, myFont, 2000, sf)
            ' The footnote names the first header entry as the default hardware. It is vertically
            ' centred at K + 17.5, just below the table's bottom edge at K + 14.
            W = "表示なき柱の接合金物は、" & KanaITIRAN(0, 0) & "とする。"
            sizeF = g.MeasureString(W, myFont, 3000, sf)
            x = J
            y = K + 17.5 - sizeF.Height / 2
            g.DrawString(W, myFont, System.Drawing.Brushes.Black, x, y)

        End If

        ' This flag is only ever cleared here, never set, so a False value persists until other
        ' code resets it.
        If Check壁倍率表示.Checked = False Then
            KabeBairituHyojiChk = False
        End If

        ' HoldDownChk is always True once this Sub has run.
        HoldDownChk = True

        ' The font, brush and pen are created by this method and are disposed before it returns.
        myFont.Dispose()
        myBrush.Dispose()
        pn.Dispose()

    End Sub
#End Region

End Class
