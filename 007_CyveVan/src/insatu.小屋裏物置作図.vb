Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Runtime.InteropServices
Imports Microsoft

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws storage-space outlines from the shared CadData rows onto the given Graphics, after
    ''' first running a gate that can close the form. The gate runs only while PTypeChk is not 1. It
    ''' checks for companion executables and a running process, matched against the mode and date
    ''' read from a work file, or else reads registry values and calls PasswordCHK33. Two drawing
    ''' passes then scan CadData once per shape number. The first pass builds an axis-aligned
    ''' rectangle with an X across it from four rows. The second builds a four-corner polygon with
    ''' both diagonals. Pen colour and dash come from the row's column 15 and the colour-print
    ''' checkbox, and the pass sets TaiyoPChk or KoyauraChk.
    ''' </summary>
    Private Sub 小屋裏物置作図(ByVal g As System.Drawing.Graphics)
        ' The starting pen and brush are only placeholders; each drawn shape disposes the current
        ' pair and creates a new one.
        Dim pp As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim ss As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim rect As New Rectangle
        ' This three-point array is replaced by ReDim points(3) before the polygon pass draws
        ' anything.
        Dim points(2) As Point
        Dim point0 As New Point(-3000, -3000)
        Dim point1 As New Point(-1000, -3000)
        Dim point2 As New Point(-2500, -500)
        points(0) = point0
        points(1) = point1
        points(2) = point2
        ' Only zx(1) to zx(4) are used, holding x1, y1, x2, y2 of the rectangle's bounding
        ' corners; index 0 stays unset.
        Dim zx(4) As Single
        Dim px(3) As Single
        Dim py(3) As Single
        '小屋裏物置作図
        If PTypeChk <> 1 Then
            ' The work-file branch is taken when any one of the three executables exists in the
            ' startup folder; otherwise the registry branch below runs.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    ' The work file is read as three lines in fixed order: the mode name, the
                    ' value stored in USBID, and a date.
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    Dim RR As String
                    RR = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Dim WORKK As Date
                    WORKK = LineInput(fileNO)
                    FileClose(fileNO)
                    If RR = "一般壁量計算" Then
                        Dim ps As Process
                        ' Every running process is scanned for the one name tied to this mode; if
                        ' none matches, the loop ends and PTypeChk falls to 1 below.
                        For Each ps In Process.GetProcesses()
                            If ps.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff with "d" counts day boundaries crossed, so the test
                                ' passes only when Datechk and the file date fall on the same
                                ' calendar day, for example 0 for 09:00 and 23:00 of one day.
                                If Math.Abs(DateDiff("d", Datechk, WORKK)) < 1 Then
                                    PTypeChk = 2789100
                                    ' The jump to the label skips the fallback that would reset
                                    ' PTypeChk to 1.
                                    GoTo ProcessFound1
                                Else
                                    ' Close does not return from this Sub, so execution still goes
                                    ' on to the drawing code.
                                    Me.Close()
                                    GoTo ProcessFound1
                                End If
                            End If
                        Next ps
                        PTypeChk = 1
ProcessFound1:
                    ElseIf RR = "一般壁量計算Pro" Then
                        Dim ps As Process
                        For Each ps In Process.GetProcesses()
                            If ps.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, WORKK)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo ProcessFound2
                                Else
                                    Me.Close()
                                    GoTo ProcessFound2
                                End If
                            End If
                        Next ps
                        PTypeChk = 1
ProcessFound2:
                    ElseIf RR = "性能表示計算" Then
                        Dim ps As Process
                        For Each ps In Process.GetProcesses()
                            If ps.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, WORKK)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo ProcessFound3
                                Else
                                    Me.Close()
                                    GoTo ProcessFound3
                                End If
                            End If
                        Next ps
                        PTypeChk = 1
ProcessFound3:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' An empty setting closes the form. Conversion still runs next, and an empty
                ' string gives an empty byte array and an empty PASSWORD1.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim bytResult As Byte() = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytResult)

                Time_PASSWORD1(0) = ""
                ' Each of the four settings adds its two middle characters only when it is exactly
                ' four characters long, so "X47Y" adds "47" and a missing or odd-length value adds
                ' nothing.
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

                Time_PASSWORD1(3) = ""
                ' OpenSubKey returns Nothing when the subkey is absent; Time_PASSWORD1(2) and (3)
                ' then stay empty strings.
                Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                key = key.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If key Is Nothing Then
                Else
                    ' Same four-value, middle-two-character rule as the settings above, here built
                    ' into Time_PASSWORD1(3).
                    W = key.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = key.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = key.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = key.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' Three values are joined with hyphens, so "A", "B" and "C" give "A-B-C"; a
                    ' missing value leaves an empty piece between hyphens.
                    Time_PASSWORD1(2) = key.GetValue("ProNo08")
                    W = key.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = key.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If

                ' PTypeChk is reset to 1 before the check. If it is still 1 afterwards, or
                ' PASSWORD1 was empty so the call was skipped, the form is closed.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK33()
                End If
                If PTypeChk = 1 Then
                    Me.Close()
                End If

            End If

            ' This catches the cases where the work-file branch left PTypeChk at 1.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        Dim i As Integer
        Dim j As Integer
        Dim K As Integer
        Dim idx As Integer

        ' With no lines or no shape numbers there is nothing to scan, so neither pass draws.
        If LineCount = 0 Or Kaku4Count = 0 Then
        Else

            ' For each shape number j, matching rows must carry that number in column 9, the
            ' current MMkai in column 8, 10 in column 0, and 0 in column 11. K counts the matches
            ' in CadData order.
            For j = 1 To Kaku4Count
                K = 0
                For i = 1 To LineCount

                    ' Column 11 set to 0 marks rows for this rectangle pass; nonzero rows go to
                    ' the polygon pass further down.
                    If CadData(i, 9) = j And CadData(i, 8) = MMkai And CadData(i, 0) = 10 And CadData(i, 11) = 0 Then
                        '床レイヤ　麻の葉
                        K = K + 1

                        ' The first matching row sets the bounding box, with each axis ordered so
                        ' that wxx1 <= wxx2 and wyy1 <= wyy2.
                        If K = 1 Then
                            If CadData(i, 1) <= CadData(i, 3) Then
                                wxx1 = CadData(i, 1)
                                wxx2 = CadData(i, 3)
                            Else
                                wxx2 = CadData(i, 1)
                                wxx1 = CadData(i, 3)
                            End If
                            If CadData(i, 2) <= CadData(i, 4) Then
                                wyy1 = CadData(i, 2)
                                wyy2 = CadData(i, 4)
                            Else
                                wyy2 = CadData(i, 2)
                                wyy1 = CadData(i, 4)
                            End If
                        ElseIf K = 2 Or K = 3 Or K = 4 Then
                            If CadData(i, 1) <= CadData(i, 3) Then
                                If wxx1 > CadData(i, 1) Then
                                    wxx1 = CadData(i, 1)
                                End If
                                If wxx2 < CadData(i, 3) Then
                                    wxx2 = CadData(i, 3)
                                End If
                            Else
                                If wxx1 > CadData(i, 3) Then
                                    wxx1 = CadData(i, 3)
                                End If
                                If wxx2 < CadData(i, 1) Then
                                    wxx2 = CadData(i, 1)
                                End If
                            End If
                            If CadData(i, 2) <= CadData(i, 4) Then
                                If wyy1 > CadData(i, 2) Then
                                    wyy1 = CadData(i, 2)
                                End If
                                If wyy2 < CadData(i, 4) Then
                                    wyy2 = CadData(i, 4)
                                End If
                            Else
                                If wyy1 > CadData(i, 4) Then
                                    wyy1 = CadData(i, 4)
                                End If
                                If wyy2 < CadData(i, 2) Then
                                    wyy2 = CadData(i, 2)
                                End If
                            End If

                            If K = 4 Then
                                ' Val and Int turn the stored bounds into whole numbers; for
                                ' example, bounds 100 to 500 by 200 to 350 give X=100, Y=200,
                                ' Width=400, Height=150.
                                rect.X = Int(Val(wxx1))
                                rect.Y = Int(Val(wyy1))
                                rect.Width = Int(Math.Abs(Val(wxx1) - Val(wxx2)))
                                rect.Height = Int(Math.Abs(Val(wyy1) - Val(wyy2)))
                                zx(1) = Int(Val(wxx1))
                                zx(2) = Int(Val(wyy1))
                                zx(3) = Int(Val(wxx2))
                                zx(4) = Int(Val(wyy2))
                                ' The pen and brush from the previous shape are disposed before
                                ' new ones are assigned to the same variables.
                                pp.Dispose()
                                ss.Dispose()

                                ' Column 15 equal to 1 gives a green dash-dot line and sets
                                ' TaiyoPChk. Any other value gives red dashes and sets KoyauraChk.
                                ' Unchecked colour printing makes both black but keeps the dash
                                ' style.
                                If CadData(i, 15) = 1 Then
                                    If Checkカラー印刷.Checked = True Then
                                        ss = New SolidBrush(ColorTranslator.FromOle(RGB(4, 124, 32)))
                                        pp = New Pen(ColorTranslator.FromOle(RGB(4, 124, 32)))
                                        ' The width of 30 is in the current units of g, not in
                                        ' screen pixels.
                                        pp.Width = 30 '線の幅指定
                                    Else
                                        ss = New SolidBrush(Color.Black)
                                        pp = New Pen(Brushes.Black)
                                        pp.Width = 30 '線の幅指定
                                    End If
                                    TaiyoPChk = True
                                    pp.DashStyle = Drawing2D.DashStyle.DashDot
                                Else
                                    If Checkカラー印刷.Checked = True Then
                                        ss = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                        pp = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                        pp.Width = 30 '線の幅指定
                                    Else
                                        ss = New SolidBrush(Color.Black)
                                        pp = New Pen(Brushes.Black)
                                        pp.Width = 30 '線の幅指定
                                    End If
                                    KoyauraChk = True
                                    pp.DashStyle = Drawing2D.DashStyle.Dash
                                End If

                                g.DrawRectangle(pp, rect)
                                ' The two lines join opposite corners of the rectangle, drawing an
                                ' X inside it.
                                g.DrawLine(pp, zx(1), zx(2), zx(3), zx(4))
                                g.DrawLine(pp, zx(1), zx(4), zx(3), zx(2))

                            End If
                        End If
                    End If


                Next i
            Next j
            ' The second pass selects the same rows as the first, except that column 11 must be
            ' nonzero.
            For j = 1 To Kaku4Count
                K = 0
                For i = 1 To LineCount
                    ' Here each row's start point (columns 1 and 2) becomes one polygon corner, in
                    ' the order the rows appear.
                    If CadData(i, 9) = j And CadData(i, 8) = MMkai And CadData(i, 0) = 10 And CadData(i, 11) <> 0 Then
                        '床レイヤ　麻の葉
                        K = K + 1

                        If K = 1 Then
                            ' The first corner is also copied into index 4 of aaaX and aaaY, and
                            ' YukaZahyo keeps a second copy of each corner for use outside this
                            ' drawing.
                            aaaX(0) = CadData(i, 1)
                            aaaY(0) = CadData(i, 2)
                            aaaX(4) = CadData(i, 1)
                            aaaY(4) = CadData(i, 2)

                            YukaZahyo(0, 0) = CadData(i, 1)
                            YukaZahyo(0, 1) = CadData(i, 2)
                        ElseIf K = 2 Then
                            aaaX(1) = CadData(i, 1)
                            aaaY(1) = CadData(i, 2)

                            YukaZahyo(1, 0) = CadData(i, 1)
                            YukaZahyo(1, 1) = CadData(i, 2)
                        ElseIf K = 3 Then
                            aaaX(2) = CadData(i, 1)
                            aaaY(2) = CadData(i, 2)

                            YukaZahyo(2, 0) = CadData(i, 1)
                            YukaZahyo(2, 1) = CadData(i, 2)
                        Else
                            If K = 4 Then
                                aaaX(3) = CadData(i, 1)
                                aaaY(3) = CadData(i, 2)

                                YukaZahyo(3, 0) = CadData(i, 1)
                                YukaZahyo(3, 1) = CadData(i, 2)
                            End If
                            For idx = 0 To 3
                                ' Corners are truncated to whole numbers by Int, so 120.7 becomes
                                ' 120.
                                px(idx) = Int(Val(aaaX(idx)))
                                py(idx) = Int(Val(aaaY(idx)))
                            Next
                            pp.Dispose()
                            ss.Dispose()


                            If CadData(i, 15) = 1 Then
                                If Checkカラー印刷.Checked = True Then
                                    ss = New SolidBrush(ColorTranslator.FromOle(RGB(4, 124, 32)))
                                    pp = New Pen(ColorTranslator.FromOle(RGB(4, 124, 32)))
                                    pp.Width = 30 '線の幅指定
                                Else
                                    ss = New SolidBrush(Color.Black)
                                    pp = New Pen(Brushes.Black)
                                    pp.Width = 30 '線の幅指定
                                End If
                                TaiyoPChk = True
                                pp.DashStyle = Drawing2D.DashStyle.DashDot
                            Else
                                If Checkカラー印刷.Checked = True Then
                                    ss = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                    pp = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                    pp.Width = 30 '線の幅指定
                                Else
                                    ss = New SolidBrush(Color.Black)
                                    pp = New Pen(Brushes.Black)
                                    pp.Width = 30 '線の幅指定
                                End If
                                KoyauraChk = True
                                pp.DashStyle = Drawing2D.DashStyle.Dash
                            End If

                            ' ReDim gives a fresh four-element array, one slot per corner.
                            ReDim points(3)
                            points(0) = New Point(px(0), py(0))
                            points(1) = New Point(px(1), py(1))
                            points(2) = New Point(px(2), py(2))
                            points(3) = New Point(px(3), py(3))

                            ' DrawPolygon closes the outline from the last corner back to the
                            ' first; the lines that follow join corners 0 to 2 and 1 to 3, drawing
                            ' both diagonals.
                            g.DrawPolygon(pp, points) '床
                            g.DrawLine(pp, px(0), py(0), px(2), py(2))
                            g.DrawLine(pp, px(1), py(1), px(3), py(3))

                        End If

                    End If
                Next i
            Next j
        End If
    End Sub

End Class
