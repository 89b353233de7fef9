' Prints a plan view of joint-hardware results onto a Graphics. For each grid point it writes a
' symbol string, can write a numeric value under it, and circles points whose value falls in an
' enabled band. Before drawing, unless PTypeChk is already 1, it checks either a work file plus a
' running helper process or registry values passed to PasswordCHK16, and it closes the form when
' these checks leave PTypeChk at 1. Grid positions come from row 0 and column 0 of Hyo3Kekka1, and
' MMkai (1 or 2) picks which set of result tables is read.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks
Imports System.IO.File
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Security.AccessControl
Imports CyveVan.Printing
Imports System.Text
Imports System.Drawing.Text
Imports System.Drawing.Imaging

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Text is drawn after g is flipped on the y axis, and g is flipped back before the circles.
    ''' After each cell, the transform of g is the same as it was on entry.
    ''' </summary>
    Private Sub 接合金物平面表示(g As Graphics)

        Dim CWord As String
        Dim LLTime As Date
        Dim FugouX, FugouY As Single
        Dim I, J As Integer
        ' pen1 and sb1 are replaced every time a circle is drawn. Whichever instances exist at the
        ' end are disposed there.
        Dim pen1 As Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim sb1 As SolidBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' Only elements 1 and 2 are used. They hold the top-left corner of each circle.
        Dim Points(6) As Single
        Dim SHeight As Single
        Dim DP1 As Font

        ' This 9-point font is disposed and replaced before any text is drawn.
        SHeight = 9
        DP1 = New Font(InsatuFont, SHeight, FontStyle.Regular)

        Dim sf As StringFormat = New StringFormat()
        Dim stringSize As SizeF

        ' Each failing path below sets PTypeChk to 1. The form then closes.
        If PTypeChk <> 1 Then

            ' If any of the three helper executables sits in the startup folder, the check uses
            ' the work file and the process list. Otherwise it reads values from the registry.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then

                If Dir(TempPath + "ka5work.DAT") <> "" Then

                    ' The work file is read as three lines, in this order: mode word, USBID and a
                    ' date.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    CWord = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    LLTime = LineInput(fileNO)
                    FileClose(fileNO)

                    If CWord = "一般壁量計算" Then
                        Dim procFound As Boolean = False
                        For Each p As Process In System.Diagnostics.Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff with "d" counts day boundaries, so a result below 1
                                ' means Datechk and LLTime fall on the same calendar day. For
                                ' example, 23:59 and 00:01 on the next day give 1, and the form
                                ' closes.
                                If Math.Abs(DateDiff("d", Datechk, LLTime)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                procFound = True
                                Exit For
                            End If
                        Next

                        ' If no process with the expected name is running, PTypeChk is set to 1.
                        If Not procFound Then PTypeChk = 1

                    ElseIf CWord = "一般壁量計算Pro" Then
                        Dim procFound As Boolean = False
                        For Each p As Process In System.Diagnostics.Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, LLTime)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                procFound = True
                                Exit For
                            End If
                        Next

                        If Not procFound Then PTypeChk = 1

                    ElseIf CWord = "性能表示計算" Then
                        Dim procFound As Boolean = False
                        For Each p As Process In System.Diagnostics.Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, LLTime)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                procFound = True
                                Exit For
                            End If
                        Next

                        If Not procFound Then PTypeChk = 1

                    Else
                        ' A mode word that matches none of the three known words fails the check.
                        PTypeChk = 1
                    End If
                Else

                    ' A missing work file fails the check.
                    PTypeChk = 1

                End If


            Else


                'レジストリからの読み込み

                '⇒PASSWORDの読み込み
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")

                ' An empty stored value closes the form.
                If PASSWORD1 = "" Then
                    Me.Close()
                End If

                ' The stored value is Base64 of UTF-8 text. It is decoded to plain text before
                ' PasswordCHK16 runs.
                Dim bytes As Byte() = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes)

                Time_PASSWORD1(0) = ""

                ' Each of the four settings adds its middle two characters only when it is exactly
                ' four characters long. For example, "a12b" adds "12". Element 0 can grow to eight
                ' characters.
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

                Time_PASSWORD1(3) = ""
                ' The subkey named by abhKbPw is opened under the current user. If it is missing,
                ' elements 2 and 3 stay empty.
                Dim reg As RegistryKey = Microsoft.Win32.Registry.CurrentUser

                reg = reg.OpenSubKey(abhKbPw)

                Time_PASSWORD1(2) = ""

                If reg Is Nothing Then
                Else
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

                    ' Element 2 joins ProNo08, ProNo09 and ProNo10 with hyphens, for example
                    ' "A-B-C".
                    Time_PASSWORD1(2) = reg.GetValue("ProNo08")
                    W = reg.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                    W = reg.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W

                End If

                ' PTypeChk is reset to 1 before the call. Only PasswordCHK16 can change it, and
                ' the form closes if it is still 1 afterwards.
                PTypeChk = 1

                If PASSWORD1 <> "" Then
                    PasswordCHK16()
                End If

                If PTypeChk = 1 Then
                    Me.Close()
                End If

            End If

            ' All work-file paths close the form here when they leave PTypeChk at 1.
            If PTypeChk = 1 Then Me.Close()

        End If

        Dim CPrint As Single

        ' The font size shrinks as GridBairitu grows. GridBairitu 1 gives 300, and with
        ' HeimenBairitu 1.4 this becomes Fix(214.28) = 214.
        CPrint = 600 / (1 + GridBairitu)

        If HeimenBairitu = 1.4 Then
            CPrint = Fix(CPrint / 1.4)
        End If

        DP1.Dispose()
        ' The proportional variant of the configured font family is chosen.
        If InsatuFont = "ＭＳ ゴシック" Then
            DP1 = New Font("ＭＳ Ｐゴシック", CPrint, FontStyle.Regular)
        Else
            DP1 = New Font("ＭＳ Ｐ明朝", CPrint, FontStyle.Regular)
        End If

        ' Result tables are offset by 2 in both indices. Row 0 holds the x coordinate of each
        ' column and column 0 holds the y coordinate of each row.
        For I = 0 To SetugoTenX - 1
            For J = 0 To SetugoTenY - 1

                ' The y axis is flipped, so y positions for text are negated. The matching flip
                ' after the text restores the orientation for the circles.
                g.ScaleTransform(1, -1)
                ' Colour printing draws the text in red, otherwise in black. This runs for every
                ' cell, so the gray brush left over from a circle never carries into later text.
                If Checkカラー印刷.Checked = True Then
                    sb1.Color = Color.Red
                Else
                    sb1.Color = Color.Black
                End If

                ' If MMkai is neither 1 nor 2, W keeps its previous value.
                If MMkai = 1 Then
                    W = Hyo3Kekka1(I + 2, J + 2)
                ElseIf MMkai = 2 Then
                    W = Hyo3Kekka2(I + 2, J + 2)
                End If

                ' When its flag is 0, one leading '*' is removed, then one leading '@'. With both
                ' flags 0, "*@X" prints as "X".
                If FugoPrn1Chk = 0 And Strings.Left(W, 1) = "*" Then
                    W = Mid(W, 2)
                End If

                If FugoPrn2Chk = 0 And Strings.Left(W, 1) = "@" Then
                    W = Mid(W, 2)
                End If

                ' A lone "-" is printed as "???".
                If W = "-" Then
                    W = "???"
                End If

                stringSize = g.MeasureString(W, DP1, 2000, sf)
                ' x is the column coordinate plus 70. With a row coordinate of 1000, y is -900, or
                ' -920 at scale 1.4.
                FugouX = Int(Val(Hyo3Kekka1(I + 2, 0)) + 70)
                FugouY = -Int(Val(Hyo3Kekka1(0, J + 2)) - 100)

                If HeimenBairitu = 1.4 Then
                    FugouY = -Int(Val(Hyo3Kekka1(0, J + 2)) - 80)
                End If

                g.DrawString(W, DP1, sb1, FugouX, FugouY)

                ' The value goes lower, with offset 300, or 220 at scale 1.4. It is blank when the
                ' raw table cell is empty or starts with '*', whatever stripping was applied to W.
                If CheckＮ値表示.Checked = True Then

                    If MMkai = 1 Then
                        If Hyo3Kekka1(I + 2, J + 2) = "" Then

                            W = ""

                        ElseIf Strings.Left(Hyo3Kekka1(I + 2, J + 2), 1) = "*" Then
                            W = ""

                        Else
                            ' The value is formatted to two decimals, so 3.5 prints as "3.50".
                            W = Format(SetugoKekka1(I + 2, J + 2), "0.00")

                        End If
                    ElseIf MMkai = 2 Then
                        If Hyo3Kekka2(I + 2, J + 2) = "" Then

                            W = ""

                        ElseIf Strings.Left(Hyo3Kekka2(I + 2, J + 2), 1) = "*" Then
                            W = ""

                        Else
                            W = Format(SetugoKekka2(I + 2, J + 2), "0.00")

                        End If
                    End If

                    stringSize = g.MeasureString(W, DP1, 2000, sf)
                    FugouX = Int(Val(Hyo3Kekka1(I + 2, 0)) + 70)
                    FugouY = -Int(Val(Hyo3Kekka1(0, J + 2)) - 300)
                    If HeimenBairitu = 1.4 Then
                        FugouY = -Int(Val(Hyo3Kekka1(0, J + 2)) - 220)
                    End If

                    g.DrawString(W, DP1, sb1, FugouX, FugouY)

                End If

                g.ScaleTransform(1, -1)

                If MMkai = 1 Then
                    ' Bands are tested from highest to lowest, and the first enabled band that
                    ' matches wins: above 5.6, (4.7, 5.6], (3.7, 4.7], (2.8, 3.7], (1.8, 2.8] and
                    ' (1.6, 1.8]. SetugoKekka2 counts only when the Hyo3Kekka1 cell is non-empty.
                    ' The NchiNyuroku tables use indices offset by 1 and are ignored for the top
                    ' band. For example, 3.0 with HDhyojiChk(2) = 1 gets a circle.
                    If HDhyojiChk(5) = 1 And (Val(SetugoKekka1(I + 2, J + 2)) > 5.6 Or (Hyo3Kekka1(I + 2, J + 2) <> "" And Val(SetugoKekka2(I + 2, J + 2)) > 5.6)) Then

                    ElseIf HDhyojiChk(4) = 1 And ((Val(SetugoKekka1(I + 2, J + 2)) > 4.7 And Val(SetugoKekka1(I + 2, J + 2)) <= 5.6) Or (Hyo3Kekka1(I + 2, J + 2) <> "" And Val(SetugoKekka2(I + 2, J + 2)) > 4.7 And Val(SetugoKekka2(I + 2, J + 2)) <= 5.6) Or (Val(NchiNyuroku1(I + 1, J + 1)) > 4.7 And Val(NchiNyuroku1(I + 1, J + 1)) <= 5.6) Or (Val(NchiNyuroku2(I + 1, J + 1)) > 4.7 And Val(NchiNyuroku2(I + 1, J + 1)) <= 5.6)) Then

                    ElseIf HDhyojiChk(3) = 1 And ((Val(SetugoKekka1(I + 2, J + 2)) > 3.7 And Val(SetugoKekka1(I + 2, J + 2)) <= 4.7) Or (Hyo3Kekka1(I + 2, J + 2) <> "" And Val(SetugoKekka2(I + 2, J + 2)) > 3.7 And Val(SetugoKekka2(I + 2, J + 2)) <= 4.7) Or (Val(NchiNyuroku1(I + 1, J + 1)) > 3.7 And Val(NchiNyuroku1(I + 1, J + 1)) <= 4.7) Or (Val(NchiNyuroku2(I + 1, J + 1)) > 3.7 And Val(NchiNyuroku2(I + 1, J + 1)) <= 4.7)) Then

                    ElseIf HDhyojiChk(2) = 1 And ((Val(SetugoKekka1(I + 2, J + 2)) > 2.8 And Val(SetugoKekka1(I + 2, J + 2)) <= 3.7) Or (Hyo3Kekka1(I + 2, J + 2) <> "" And Val(SetugoKekka2(I + 2, J + 2)) > 2.8 And Val(SetugoKekka2(I + 2, J + 2)) <= 3.7) Or (Val(NchiNyuroku1(I + 1, J + 1)) > 2.8 And Val(NchiNyuroku1(I + 1, J + 1)) <= 3.7) Or (Val(NchiNyuroku2(I + 1, J + 1)) > 2.8 And Val(NchiNyuroku2(I + 1, J + 1)) <= 3.7)) Then

                    ElseIf HDhyojiChk(1) = 1 And ((Val(SetugoKekka1(I + 2, J + 2)) > 1.8 And Val(SetugoKekka1(I + 2, J + 2)) <= 2.8) Or (Hyo3Kekka1(I + 2, J + 2) <> "" And Val(SetugoKekka2(I + 2, J + 2)) > 1.8 And Val(SetugoKekka2(I + 2, J + 2)) <= 2.8) Or (Val(NchiNyuroku1(I + 1, J + 1)) > 1.8 And Val(NchiNyuroku1(I + 1, J + 1)) <= 2.8) Or (Val(NchiNyuroku2(I + 1, J + 1)) > 1.8 And Val(NchiNyuroku2(I + 1, J + 1)) <= 2.8)) Then

                    ElseIf HDhyojiChk(0) = 1 And ((Val(SetugoKekka1(I + 2, J + 2)) > 1.6 And Val(SetugoKekka1(I + 2, J + 2)) <= 1.8) Or (Hyo3Kekka1(I + 2, J + 2) <> "" And Val(SetugoKekka2(I + 2, J + 2)) > 1.6 And Val(SetugoKekka2(I + 2, J + 2)) <= 1.8) Or (Val(NchiNyuroku1(I + 1, J + 1)) > 1.6 And Val(NchiNyuroku1(I + 1, J + 1)) <= 1.8) Or (Val(NchiNyuroku2(I + 1, J + 1)) > 1.6 And Val(NchiNyuroku2(I + 1, J + 1)) <= 1.8)) Then

                    Else
                        ' A cell that matches no enabled band gets no circle.
                        Continue For
                    End If

                    ' For each circled cell, a black pen and a light gray brush replace the
                    ' previous pen and brush.
                    pen1.Dispose()
                    sb1.Dispose()
                    pen1 = New Pen(System.Drawing.Brushes.Black)
                    sb1 = New SolidBrush(ColorTranslator.FromOle(RGB(208, 208, 208)))

                    ' The circle has diameter 340 and is centred on the grid point, since its
                    ' top-left corner is the coordinate minus 170.
                    Points(1) = Int(Val(Hyo3Kekka1(I + 2, 0))) - 170
                    Points(2) = Int(Val(Hyo3Kekka1(0, J + 2))) - 170
                    g.FillEllipse(sb1, Points(1), Points(2), 340, 340)

                    ' The outline is drawn at width 30 over the gray fill.
                    pen1.Width = 30

                    g.DrawEllipse(pen1, Points(1), Points(2), 340, 340)

                ElseIf MMkai = 2 Then
                    ' With MMkai 2, only SetugoKekka2 and NchiNyuroku2 are tested.
                    If HDhyojiChk(5) = 1 And Val(SetugoKekka2(I + 2, J + 2)) > 5.6 Then

                    ElseIf HDhyojiChk(4) = 1 And ((Val(SetugoKekka2(I + 2, J + 2)) > 4.7 And Val(SetugoKekka2(I + 2, J + 2)) <= 5.6) Or (Val(NchiNyuroku2(I + 1, J + 1)) > 4.7 And Val(NchiNyuroku2(I + 1, J + 1)) <= 5.6)) Then

                    ElseIf HDhyojiChk(3) = 1 And ((Val(SetugoKekka2(I + 2, J + 2)) > 3.7 And Val(SetugoKekka2(I + 2, J + 2)) <= 4.7) Or (Val(NchiNyuroku2(I + 1, J + 1)) > 3.7 And Val(NchiNyuroku2(I + 1, J + 1)) <= 4.7)) Then

                    ElseIf HDhyojiChk(2) = 1 And ((Val(SetugoKekka2(I + 2, J + 2)) > 2.8 And Val(SetugoKekka2(I + 2, J + 2)) <= 3.7) Or (Val(NchiNyuroku2(I + 1, J + 1)) > 2.8 And Val(NchiNyuroku2(I + 1, J + 1)) <= 3.7)) Then

                    ElseIf HDhyojiChk(1) = 1 And ((Val(SetugoKekka2(I + 2, J + 2)) > 1.8 And Val(SetugoKekka2(I + 2, J + 2)) <= 2.8) Or (Val(NchiNyuroku2(I + 1, J + 1)) > 1.8 And Val(NchiNyuroku2(I + 1, J + 1)) <= 2.8)) Then

                    ElseIf HDhyojiChk(0) = 1 And ((Val(SetugoKekka2(I + 2, J + 2)) > 1.6 And Val(SetugoKekka2(I + 2, J + 2)) <= 1.8) Or (Val(NchiNyuroku2(I + 1, J + 1)) > 1.6 And Val(NchiNyuroku2(I + 1, J + 1)) <= 1.8)) Then

                    Else
                        Continue For
                    End If

                    pen1.Dispose()
                    sb1.Dispose()
                    pen1 = New Pen(System.Drawing.Brushes.Black)
                    sb1 = New SolidBrush(ColorTranslator.FromOle(RGB(208, 208, 208)))

                    Points(1) = Int(Val(Hyo3Kekka1(I + 2, 0))) - 170
                    Points(2) = Int(Val(Hyo3Kekka1(0, J + 2))) - 170
                    g.FillEllipse(sb1, Points(1), Points(2), 340, 340)

                    pen1.Width = 30

                    g.DrawEllipse(pen1, Points(1), Points(2), 340, 340)
                End If


            Next J

        Next I

        ' The pen, brush and font from the final iteration are disposed, together with the string
        ' format.
        pen1.Dispose()
        sb1.Dispose()
        DP1.Dispose()
        sf.Dispose()

    End Sub


End Class
