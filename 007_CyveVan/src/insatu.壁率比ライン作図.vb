Imports Microsoft.Win32
Imports System.Text

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Position of the lower quarter line. The X pass sets it first and the Y pass then overwrites
    ''' it, so after a full draw it holds the Y value.
    ''' </summary>
    Private Jusoku1 As Object
    ''' <summary>
    ''' Position of the upper quarter line, overwritten in the same X-then-Y order as Jusoku1.
    ''' </summary>
    Private jusoku2 As Object

    ''' <summary>
    ''' Draws dashed lines one quarter of the span in from each end of storey MMkai's extents, first
    ''' across X and then across Y, each labelled "1/4". Before drawing it runs the PTypeChk check,
    ''' which may call Close.
    ''' </summary>
    Private Sub 壁率比ライン作図(ByVal g As Graphics)
        Dim Z As String
        Dim DD As Date
        Dim p As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim b As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim P1(4) As Single
        Dim KN As Single = 9.0F
        Dim fnt As Font = New Font(InsatuFont, KN, FontStyle.Regular)
        Dim pp As System.Diagnostics.Process
        Dim MX As Single, MY As Single
        Dim Sf As New StringFormat
        Dim SZ As SizeF

        ' When PTypeChk is already 1, the whole check is skipped. Close only asks the form to
        ' close, so control returns here and the drawing below still runs.
        If PTypeChk <> 1 Then
            Dim HASH As Byte()

            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" _
               Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" _
               Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                ' If the helper file exists but ka5work.DAT does not, PTypeChk becomes 1 and the
                ' form is closed at the end of this block.
                If Dir(TempPath & "ka5work.DAT") <> "" Then

                    ' The file must have at least three lines, with a date on the third. Otherwise
                    ' LineInput or CDate throws, and nothing in this method catches it.
                    fileNO = FreeFile()
                    Call FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    Z = LineInput(fileNO)
                    USBID = LineInput(fileNO)

                    DD = CDate(LineInput(fileNO))

                    FileClose(fileNO)
                    ' The first line selects which helper process must be running. Any other text
                    ' sets PTypeChk to 1.
                    If Z = "一般壁量計算" Then
                        Dim hit As Boolean = False
                        For Each pp In System.Diagnostics.Process.GetProcesses
                            If pp.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries, so only the
                                ' same day passes. For example, 23:59 and 00:01 on the next day
                                ' give 1, so the form closes.
                                If Math.Abs(DateDiff("d", Datechk, DD)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Close()
                                End If
                                hit = True
                                Exit For
                            End If
                        Next
                        ' If no matching process is found, the result is the same as a failed
                        ' check: PTypeChk becomes 1.
                        If Not hit Then
                            PTypeChk = 1
                        End If
                    ElseIf Z = "一般壁量計算Pro" Then
                        Dim hit As Boolean = False
                        For Each pp In System.Diagnostics.Process.GetProcesses
                            If pp.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, DD)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Close()
                                End If
                                hit = True
                                Exit For
                            End If
                        Next
                        If Not hit Then
                            PTypeChk = 1
                        End If
                    ElseIf Z = "性能表示計算" Then
                        Dim hit As Boolean = False
                        For Each pp In System.Diagnostics.Process.GetProcesses
                            If pp.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, DD)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Close()
                                End If
                                hit = True
                                Exit For
                            End If
                        Next
                        If Not hit Then
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else

                ' An empty setting decodes to an empty string, so PasswordCHK31 is skipped and
                ' PTypeChk stays 1.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Close()
                End If
                HASH = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = Encoding.UTF8.GetString(HASH)

                Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                ' Only four-character values count, and their middle two characters are appended.
                ' For example, "a12b" adds "12". Up to four settings give up to eight characters.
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

                ' If the key is missing, Time_PASSWORD1(2) and (3) stay empty.
                Time_PASSWORD1(3) = ""
                Dim result1 As RegistryKey
                result1 = Registry.CurrentUser
                result1 = result1.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If result1 Is Nothing Then

                Else
                    W = CStr(result1.GetValue("ProNo01"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = CStr(result1.GetValue("ProNo02"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(result1.GetValue("ProNo03"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(result1.GetValue("ProNo04"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' Builds the text "ProNo08-ProNo09-ProNo10". A missing value gives an empty
                    ' part, for example "x--".
                    Time_PASSWORD1(2) = CStr(result1.GetValue("ProNo08"))

                    W = CStr(result1.GetValue("ProNo09"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = CStr(result1.GetValue("ProNo10"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' PTypeChk is reset to 1 here, so it leaves 1 only if PasswordCHK31 changes it.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK31()
                End If
                If PTypeChk = 1 Then
                    Close()
                End If
            End If
            If PTypeChk = 1 Then
                Close()
            End If
        End If

        ' KN is reused as the label font size. 800 becomes Fix(800 / 1.4) = 571 when HeimenBairitu
        ' is 1.4.
        KN = 800
        If HeimenBairitu = 1.4 Then
            KN = Fix(KN / 1.4)
        End If
        ' The 9-point font made at the start is never drawn with. It is replaced here.
        fnt.Dispose()
        If InsatuFont = "ＭＳ ゴシック" Then
            fnt = New Font("ＭＳ Ｐゴシック", KN, FontStyle.Regular)
        Else
            fnt = New Font("ＭＳ Ｐ明朝", KN, FontStyle.Regular)
        End If

        ' Lines are drawn only when the wall-ratio box is on and the floor-area box is off.
        If Check壁率比.Checked = True And Check14床面積.Checked = False Then
            ' A zero-width extent exits early. The resources are disposed first, because nothing
            ' else releases them.
            If MaxWidthX1(MMkai) = MaxWidthX2(MMkai) Then fnt.Dispose() : p.Dispose() : b.Dispose() : Exit Sub
            If MaxWidthY1(MMkai) = MaxWidthY2(MMkai) Then fnt.Dispose() : p.Dispose() : b.Dispose() : Exit Sub

            '間口(見付)方向

            If MaxWidthX1(MMkai) < MaxWidthX2(MMkai) Then
                ' Jusoku1 is the smaller end plus a quarter of the span, and jusoku2 is the larger
                ' end minus a quarter, each truncated. For example, ends of 0 and 9100 give 2275
                ' and 6825. Both branches give the same pair whichever end is larger.
                Jusoku1 = Fix((MaxWidthX2(MMkai) - MaxWidthX1(MMkai)) / 4 + MaxWidthX1(MMkai))
                jusoku2 = Fix(MaxWidthX2(MMkai) - (MaxWidthX2(MMkai) - MaxWidthX1(MMkai)) / 4)
            Else
                Jusoku1 = Fix((MaxWidthX1(MMkai) - MaxWidthX2(MMkai)) / 4 + MaxWidthX2(MMkai))
                jusoku2 = Fix(MaxWidthX1(MMkai) - (MaxWidthX1(MMkai) - MaxWidthX2(MMkai)) / 4)
            End If
            ' Pen and brush are rebuilt in brown for colour printing, otherwise in black.
            p.Dispose()
            b.Dispose()
            If Checkカラー印刷.Checked = True Then
                p = New Pen(ColorTranslator.FromOle(RGB(105, 51, 0)))
                b = New SolidBrush(ColorTranslator.FromOle(RGB(105, 51, 0)))
            Else
                p = New Pen(Brushes.Black)
                b = New SolidBrush(Color.Black)
            End If
            ' Each vertical line runs from -ww_height to ww_height at the quarter position.
            P1(1) = Jusoku1
            P1(2) = -ww_height
            P1(3) = Jusoku1
            P1(4) = ww_height
            p.Width = 40
            p.DashStyle = Drawing2D.DashStyle.Dash
            g.DrawLine(p, P1(1), P1(2), P1(3), P1(4))


            P1(1) = jusoku2
            P1(2) = -ww_height
            P1(3) = jusoku2
            P1(4) = ww_height
            g.DrawLine(p, P1(1), P1(2), P1(3), P1(4))


            ' Flipping Y lets the text draw upright. In the flipped frame, y = -ww_height + 50
            ' lies 50 units inside the +ww_height edge. The second ScaleTransform restores the
            ' frame; without that pairing, later drawing would be mirrored.
            g.ScaleTransform(1.0F, -1.0F)
            W = "1/4"
            SZ = g.MeasureString(W, fnt, 2000, Sf)
            ' Each label is centred horizontally on its line.
            MX = Jusoku1 - SZ.Width / 2
            MY = -ww_height + 50
            g.DrawString(W, fnt, b, MX, MY)
            SZ = g.MeasureString(W, fnt, 2000, Sf)
            MX = jusoku2 - SZ.Width / 2
            MY = -ww_height + 50
            g.DrawString(W, fnt, b, MX, MY)
            g.ScaleTransform(1.0F, -1.0F)

            '桁行(奥行)方向
            If MaxWidthY1(MMkai) < MaxWidthY2(MMkai) Then
                Jusoku1 = Fix((MaxWidthY2(MMkai) - MaxWidthY1(MMkai)) / 4 + MaxWidthY1(MMkai))
                jusoku2 = Fix(MaxWidthY2(MMkai) - (MaxWidthY2(MMkai) - MaxWidthY1(MMkai)) / 4)
            Else
                Jusoku1 = Fix((MaxWidthY1(MMkai) - MaxWidthY2(MMkai)) / 4 + MaxWidthY2(MMkai))
                jusoku2 = Fix(MaxWidthY1(MMkai) - (MaxWidthY1(MMkai) - MaxWidthY2(MMkai)) / 4)
            End If
            p.Dispose()
            b.Dispose()
            If Checkカラー印刷.Checked = True Then
                p = New Pen(ColorTranslator.FromOle(RGB(105, 51, 0)))
                b = New SolidBrush(ColorTranslator.FromOle(RGB(105, 51, 0)))
            Else
                p = New Pen(Brushes.Black)
                b = New SolidBrush(Color.Black)
            End If
            ' The Y-direction lines are horizontal, at y = Jusoku1 and y = jusoku2, spanning
            ' -ww_width to ww_width.
            P1(1) = -ww_width
            P1(2) = Jusoku1
            P1(3) = ww_width
            P1(4) = Jusoku1
            p.Width = 40
            p.DashStyle = Drawing2D.DashStyle.Dash
            g.DrawLine(p, P1(1), P1(2), P1(3), P1(4))


            P1(1) = -ww_width
            P1(2) = jusoku2
            P1(3) = ww_width
            P1(4) = jusoku2
            g.DrawLine(p, P1(1), P1(2), P1(3), P1(4))


            g.ScaleTransform(1.0F, -1.0F)
            W = "1/4"
            SZ = g.MeasureString(W, fnt, 2000, Sf)
            ' The labels sit 150 units in from the left edge. Negating the quarter position
            ' matches the flipped frame, and subtracting half the height centres the text on the
            ' line.
            MX = -Int(ww_width) + 150
            MY = -Jusoku1 - SZ.Height / 2
            g.DrawString(W, fnt, b, MX, MY)
            SZ = g.MeasureString(W, fnt, 2000, Sf)
            MX = -ww_width + 150
            MY = -jusoku2 - SZ.Height / 2
            g.DrawString(W, fnt, b, MX, MY)
            g.ScaleTransform(1.0F, -1.0F)
        End If
        ' Every path reaching here disposes the current font, pen and brush exactly once. The
        ' early exits do their own disposal.
        fnt.Dispose()
        p.Dispose()
        b.Dispose()

    End Sub
End Class
