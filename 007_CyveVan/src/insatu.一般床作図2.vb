Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the floor areas of floor MMkai onto g from the shared CadData rows, in four passes:
    ''' axis-aligned rectangles and free quadrilaterals (both counted by Kaku4Count), triangles
    ''' (Kaku3Count) and polygons of up to 30 vertices (TakakuYukaCount). Each shape is filled
    ''' white, hatched for "Bal" areas, outlined with a 20-unit pen and optionally labelled. Before
    ''' drawing it runs a check that may close the form.
    ''' </summary>
    Private Sub 一般床作図2(ByVal g As System.Drawing.Graphics)

        Dim red As Pen
        Dim bru As SolidBrush
        Dim brush As System.Drawing.Drawing2D.HatchBrush
        ' Starting pen and brushes are plain black; every drawing pass below replaces them with
        ' its own colour before use.
        red = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        bru = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        brush = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, Color.White)
        ' Size 9 only serves the initial font; each pass rebuilds f with a size worked out from
        ' GridBairitu before measuring text.
        Dim ff As Single = 9
        Dim f As Font = New Font(InsatuFont, ff, FontStyle.Regular)
        Dim sf As New StringFormat()
        ' Placeholder vertices. Every pass that fills or outlines PT4 assigns a new array to it
        ' first, so these points are never drawn.
        Dim PT4() As Point = {New Point(-3000, -3000), New Point(-1000, -3000), New Point(-2500, -500)}
        ' Per-corner coordinates after Int truncation, indexed 0 to 3; the triangle pass only uses
        ' 0 to 2.
        Dim FXX(3) As Single
        Dim FYY(3) As Single
        Dim sat As Single
        Dim sat1 As Single
        Dim Tsat As Single
        Dim Tsat1 As Single
        Dim kasi5 As Integer
        Dim kasw5 As Integer
        Dim kaswk5 As Integer
        Dim k_x As Integer
        ' Vertex buffer for the polygon pass: rows 1 to 30 hold one vertex each, with x in column
        ' 1 and y in column 2. Row 0 and columns 0, 3 and 4 are not read. Rows are not cleared
        ' between polygons, but only rows 1 to kaswk5 are read, so leftovers from a larger earlier
        ' polygon are never used.
        Dim ktsuiv4(30, 4) As Object
        ' Label text taken from the first row of the current polygon. It is kept for the fill,
        ' hatch and label steps after that polygon's row scan ends.
        Dim SitumeiHyoji4 As String
        SitumeiHyoji4 = ""

        ' The check runs only while PTypeChk is not 1. Each failing branch sets PTypeChk to 1 and
        ' closes the form, so a later call with PTypeChk = 1 skips the whole block.
        If PTypeChk <> 1 Then
            ' Dir returns an empty string when no file matches. Finding any of the three companion
            ' executables next to the application selects the work-file path; otherwise the
            ' registry path in the Else branch is used.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                Dim XX_FILE As String
                Dim XX_DATE As Date
                ' With no work file in TempPath, the Else below sets PTypeChk to 1 and the form
                ' closes.
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    ' The three LineInput calls must stay in this order. The file holds, line by
                    ' line, a product string, the value put into the shared USBID, and a date.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    XX_FILE = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ' Assigning to a Date variable converts the third line. A line that cannot be
                    ' read as a date raises an error here.
                    XX_DATE = LineInput(fileNO)
                    FileClose(fileNO)
                    ' Each expected product string pairs with one companion process name and one
                    ' PTypeChk code. The three ElseIf blocks differ only in those values.
                    If XX_FILE = "一般壁量計算" Then
                        Dim proc As Process
                        ' The loop looks for a running process by name. ProcessName carries no
                        ' ".exe" suffix, which is why it is compared with the bare name.
                        For Each proc In Process.GetProcesses()
                            If proc.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff("d") counts calendar-day boundaries between Datechk and
                                ' the file date. Abs(...) < 1 accepts only the same calendar day:
                                ' a date of the 10th against a Datechk of the 10th gives 0 and
                                ' passes, while the 11th gives 1 and closes the form.
                                If Math.Abs(DateDiff("d", Datechk, XX_DATE)) < 1 Then
                                    ' A matching process with a same-day date stores this branch's
                                    ' code. The GoTo then skips the PTypeChk = 1 fallback after
                                    ' the loop.
                                    PTypeChk = 2789100
                                    GoTo jump0050
                                Else
                                    ' The date is off by a day or more, so the form closes. The
                                    ' jump also skips the fallback, which leaves PTypeChk as it
                                    ' was.
                                    Me.Close()
                                    GoTo jump0050
                                End If
                            End If
                        Next
                        ' Reached only when the loop found no process with the expected name.
                        PTypeChk = 1
jump0050:
                    ElseIf XX_FILE = "一般壁量計算Pro" Then
                        Dim proc As Process
                        For Each proc In Process.GetProcesses()
                            If proc.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, XX_DATE)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo jump0051
                                Else
                                    Me.Close()
                                    GoTo jump0051
                                End If
                            End If
                        Next
                        PTypeChk = 1
jump0051:
                    ElseIf XX_FILE = "性能表示計算" Then
                        Dim proc As Process
                        For Each proc In Process.GetProcesses()
                            If proc.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, XX_DATE)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo jump0052
                                Else
                                    Me.Close()
                                    GoTo jump0052
                                End If
                            End If
                        Next
                        PTypeChk = 1
jump0052:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' Registry path: reads the stored value from the application's settings, keyed by
                ' the three shared names.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    ' Close does not leave this Sub, so the statements below still run after it.
                    Close()
                End If

                Dim cv As Byte()
                ' The stored string must be valid Base64, or FromBase64String throws. The decoded
                ' bytes are read back as UTF-8 text.
                cv = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(cv)

                ' Slot 0 is rebuilt from scratch as the middle two characters of each of four
                ' 4-character settings, joined in order. For example "A12B" adds "12". A setting
                ' of any other length, including a missing one read as "", adds nothing, so the
                ' result can be 0 to 8 characters long.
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

                ' Slots 2 and 3 are cleared before the subkey is opened. If the key is missing
                ' they stay empty for PasswordCHK24.
                Dim RK As Microsoft.Win32.RegistryKey
                Time_PASSWORD1(3) = ""
                RK = Registry.CurrentUser
                ' OpenSubKey returns Nothing when abhKbPw does not exist under HKEY_CURRENT_USER,
                ' which is what the empty Then branch tests for.
                RK = RK.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If RK Is Nothing Then
                Else
                    ' ProNo01 to ProNo04 build slot 3 with the same middle-two-characters rule
                    ' used for slot 0 above.
                    W = CStr(RK.GetValue("ProNo01"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = CStr(RK.GetValue("ProNo02"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(RK.GetValue("ProNo03"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(RK.GetValue("ProNo04"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' Slot 2 joins ProNo08, ProNo09 and ProNo10 with "-". CStr of a missing value
                    ' gives "", so absent values leave empty parts, as in "x--".
                    Time_PASSWORD1(2) = CStr(RK.GetValue("ProNo08"))
                    W = CStr(RK.GetValue("ProNo09"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = CStr(RK.GetValue("ProNo10"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If

                ' PTypeChk is reset to 1 before the comparison. The form stays open only if
                ' PasswordCHK24 runs and leaves PTypeChk at some value other than 1.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK24()
                End If
                If PTypeChk = 1 Then
                    Close()
                End If
            End If
            ' Final gate shared by both paths: any branch that left PTypeChk at 1 closes the form
            ' here.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If
        ' Pass 1, for row type 2. Rows belong to group kasi5 through column 9 and to a floor
        ' through column 8, and only rows on floor MMkai are used. This pass takes the rows with
        ' column 11 = 0 and treats them as segments whose bounding box is drawn as a rectangle.
        If LineCount <> 0 And Kaku4Count <> 0 Then
            For kasi5 = 1 To Kaku4Count
                ' kaswk5 counts the matching rows of the current group and restarts at 0 for each
                ' group. Its value picks the step for each row.
                kaswk5 = 0
                For kasw5 = 1 To LineCount
                    ' Columns 1 to 4 of each row are read as the segment endpoints x1, y1, x2, y2.
                    If CadData(kasw5, 9) = kasi5 And CadData(kasw5, 8) = MMkai And CadData(kasw5, 0) = 2 And CadData(kasw5, 11) = 0 Then
                        kaswk5 = kaswk5 + 1
                        If kaswk5 = 1 Then
                            '-----------------矩計枠の寸法を求める-------------------------
                            '最初の１回目のデータでx,y座標を設定
                            If CadData(kasw5, 1) <= CadData(kasw5, 3) Then
                                ' The first segment seeds the box with its ends sorted so that
                                ' wxx1 ≤ wxx2 and wyy1 ≤ wyy2. The later segments can then only
                                ' widen it.
                                wxx1 = Val(CadData(kasw5, 1))
                                wxx2 = Val(CadData(kasw5, 3))
                            Else
                                wxx2 = Val(CadData(kasw5, 1))
                                wxx1 = Val(CadData(kasw5, 3))
                            End If
                            If CadData(kasw5, 2) <= CadData(kasw5, 4) Then
                                wyy1 = Val(CadData(kasw5, 2))
                                wyy2 = Val(CadData(kasw5, 4))
                            Else
                                wyy2 = Val(CadData(kasw5, 2))
                                wyy1 = Val(CadData(kasw5, 4))
                            End If
                        ElseIf kaswk5 = 2 Or kaswk5 = 3 Or kaswk5 = 4 Then
                            'これまでの座標データより４隅のデータを更新する
                            If CadData(kasw5, 1) <= CadData(kasw5, 3) Then
                                ' Segments 2 to 4 extend the box. Only the endpoint that could
                                ' push each edge outward is compared: the smaller x against wxx1,
                                ' the larger x against wxx2.
                                If wxx1 > Val(CadData(kasw5, 1)) Then
                                    wxx1 = Val(CadData(kasw5, 1))
                                End If
                                If wxx2 < Val(CadData(kasw5, 3)) Then
                                    wxx2 = Val(CadData(kasw5, 3))
                                End If
                            Else
                                If wxx1 > Val(CadData(kasw5, 3)) Then
                                    wxx1 = Val(CadData(kasw5, 3))
                                End If
                                If wxx2 < Val(CadData(kasw5, 1)) Then
                                    wxx2 = Val(CadData(kasw5, 1))
                                End If
                            End If
                            If CadData(kasw5, 2) <= CadData(kasw5, 4) Then
                                If wyy1 > Val(CadData(kasw5, 2)) Then
                                    wyy1 = Val(CadData(kasw5, 2))
                                End If
                                If wyy2 < Val(CadData(kasw5, 4)) Then
                                    wyy2 = Val(CadData(kasw5, 4))
                                End If
                            Else
                                If wyy1 > Val(CadData(kasw5, 4)) Then
                                    wyy1 = Val(CadData(kasw5, 4))
                                End If
                                If wyy2 < Val(CadData(kasw5, 2)) Then
                                    wyy2 = Val(CadData(kasw5, 2))
                                End If
                            End If
                            ' Drawing happens only on the fourth segment. A group with fewer than
                            ' four matching rows draws nothing, and rows past the fourth are
                            ' ignored. Example: segments (0,0)-(910,0), (910,0)-(910,1820),
                            ' (910,1820)-(0,1820) and (0,1820)-(0,0) give wxx1=0, wxx2=910,
                            ' wyy1=0, wyy2=1820.
                            If kaswk5 = 4 Then
                                Dim XP As System.Drawing.Rectangle
                                'PASCADの座標から表示用座標に変換(少数点以下切り捨て:Int)
                                XP.X = Int(Val(wxx1))
                                ' Int rounds toward negative infinity, so negative drawing
                                ' coordinates move further negative: Int(-2.5) is -3.
                                XP.Y = Int(Val(wyy1))
                                ' Width and height are the absolute span, truncated. For the
                                ' example above this gives X=0, Y=0, Width=910, Height=1820.
                                XP.Width = Int(Math.Abs(Val(wxx1) - Val(wxx2)))
                                XP.Height = Int(Math.Abs(Val(wyy1) - Val(wyy2)))
                                ' White brush for blanking the area. When GRIDinsatuCHK is True
                                ' the fill is skipped, so whatever was drawn beneath stays
                                ' visible.
                                bru = New SolidBrush(Color.White)
                                If GRIDinsatuCHK = False Then
                                    g.FillRectangle(bru, XP)
                                End If
                                ' Colour and monochrome output differ only in the outline colour.
                                ' Both hatch "Bal" areas with black diagonal lines on white unless
                                ' BalPriChk is set.
                                If Checkカラー印刷.Checked = True Then
                                    ' Hatching comes after the white fill and before the outline,
                                    ' so the outline is drawn over the hatch edges.
                                    If CadData(kasw5, 5) = "Bal" And BalPriChk = False Then
                                        brush = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, Color.White)
                                        g.FillRectangle(brush, XP)
                                    End If
                                    ' bru is set to the outline colour here because the room label
                                    ' below is drawn with bru.
                                    bru = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
                                    red = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                                    ' The pen width is in the world units of g, not device pixels,
                                    ' so the printed thickness follows the transform the caller
                                    ' has set up.
                                    red.Width = 20
                                    g.DrawRectangle(red, XP)
                                Else
                                    If CadData(kasw5, 5) = "Bal" And BalPriChk = False Then
                                        brush = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, Color.White)
                                        g.FillRectangle(brush, XP)
                                    End If
                                    ' Monochrome output: the outline and later the label use
                                    ' black.
                                    bru = New SolidBrush(Color.Black)
                                    red = New Pen(Brushes.Black)
                                    red.Width = 20
                                    g.DrawRectangle(red, XP)
                                End If

                                ' The label size shrinks as GridBairitu grows: GridBairitu = 1
                                ' gives 800/2 = 400. When HeimenBairitu is exactly 1.4 the size is
                                ' divided again and cut toward zero with Fix: Fix(400/1.4) =
                                ' Fix(285.71) = 285.
                                ff = 800 / (1 + GridBairitu)
                                If HeimenBairitu = 1.4 Then
                                    ff = Fix(ff / 1.4)
                                End If
                                ' Only the exact InsatuFont value shown selects the proportional
                                ' Gothic face. Any other value, including an empty one, falls back
                                ' to the proportional Mincho face.
                                If InsatuFont = "ＭＳ ゴシック" Then
                                    f = New Font("ＭＳ Ｐゴシック", ff, FontStyle.Regular)
                                Else
                                    f = New Font("ＭＳ Ｐ明朝", ff, FontStyle.Regular)
                                End If
                                ' Labels appear when JUNKabeHyojiCHK is off, or when it is on and
                                ' SitumeiHyojiDesu is 1. Either way, a row whose column 14 is 1 is
                                ' never labelled.
                                If (JUNKabeHyojiCHK = False Or (JUNKabeHyojiCHK = True And SitumeiHyojiDesu = 1)) And CadData(kasw5, 14) <> 1 Then
                                    ' The y flip keeps the text upright on a y-up drawing surface.
                                    ' Every y coordinate used for text must then be negated.
                                    g.ScaleTransform(1, -1)
                                    If Check室名表示.Checked = True Then
                                        W = CadData(kasw5, 5)
                                        ' Text is measured with a 2000-unit layout width, so long
                                        ' names may wrap and report a taller size.
                                        Dim stringSize As SizeF = g.MeasureString(W, f, 2000, sf)
                                        ' The label is centred on the box: the Int-truncated
                                        ' midpoint minus half the text size. With x from 0 to 910
                                        ' and a text width of 200, sat = 455 − 100 = 355.
                                        sat = Int((Val(wxx1) + Val(wxx2)) / 2) - stringSize.Width / 2
                                        ' The centre y is negated because the flip above is in
                                        ' force. With y from 0 to 1820 and a text height of 100,
                                        ' sat1 = −910 − 50 = −960.
                                        sat1 = -Int((Val(wyy1) + Val(wyy2)) / 2) - stringSize.Height / 2
                                        g.DrawString(W, f, bru, sat, sat1)
                                    End If
                                    ' A second scale of (1, −1) cancels the first, so g is back to
                                    ' its incoming transform before the next shape.
                                    g.ScaleTransform(1, -1)
                                End If
                            End If
                        End If
                    End If
                Next
            Next
            ' Pass 2, for row type 2 with a nonzero column 11. These groups are free
            ' quadrilaterals: the start point (columns 1 and 2) of each of the first four matching
            ' rows is one corner, in row order.
            For kasi5 = 1 To Kaku4Count
                kaswk5 = 0
                For kasw5 = 1 To LineCount
                    If CadData(kasw5, 9) = kasi5 And CadData(kasw5, 8) = MMkai And CadData(kasw5, 0) = 2 And CadData(kasw5, 11) <> 0 Then
                        kaswk5 = kaswk5 + 1
                        ' Corner 0 is also copied into aaaX(4)/aaaY(4) as a closing vertex. PT4 in
                        ' this method uses only indices 0 to 3.
                        If kaswk5 = 1 Then
                            'これまでの座標データより４隅のデータを更新する
                            aaaX(0) = CadData(kasw5, 1)
                            aaaY(0) = CadData(kasw5, 2)
                            aaaX(4) = CadData(kasw5, 1)
                            aaaY(4) = CadData(kasw5, 2)
                            ' YukaZahyo keeps the same corners for the label position, which is
                            ' taken from the diagonal between corners 0 and 2.
                            YukaZahyo(0, 0) = CadData(kasw5, 1)
                            YukaZahyo(0, 1) = CadData(kasw5, 2)
                        ElseIf kaswk5 = 2 Then
                            'これまでの座標データより４隅のデータを更新する
                            aaaX(1) = CadData(kasw5, 1)
                            aaaY(1) = CadData(kasw5, 2)
                            YukaZahyo(1, 0) = CadData(kasw5, 1)
                            YukaZahyo(1, 1) = CadData(kasw5, 2)
                        ElseIf kaswk5 = 3 Then
                            'これまでの座標データより４隅のデータを更新する
                            aaaX(2) = CadData(kasw5, 1)
                            aaaY(2) = CadData(kasw5, 2)
                            YukaZahyo(2, 0) = CadData(kasw5, 1)
                            YukaZahyo(2, 1) = CadData(kasw5, 2)
                        Else
                            ' The Else branch runs for the fourth matching row and for any later
                            ' row of the group. Each run draws with the four stored corners, and
                            ' only the fourth row stores corner 3.
                            If kaswk5 = 4 Then
                                'これまでの座標データより４隅のデータを更新する
                                aaaX(3) = CadData(kasw5, 1)
                                aaaY(3) = CadData(kasw5, 2)
                                YukaZahyo(3, 0) = CadData(kasw5, 1)
                                YukaZahyo(3, 1) = CadData(kasw5, 2)
                            End If
                            Dim hani As Integer
                            ' Corners are truncated with Int and put into FXX/FYY, because Point
                            ' takes integer coordinates.
                            For hani = 0 To 3
                                'PASCADの座標から表示用座標に変換(少数点以下切り捨て:Int)
                                FXX(hani) = Int(Val(aaaX(hani)))
                                FYY(hani) = Int(Val(aaaY(hani)))
                            Next hani
                            ' The fill is always white. Only the outline pen changes between
                            ' colour and monochrome output.
                            If Checkカラー印刷.Checked = True Then
                                bru = New SolidBrush(Color.White)
                                red = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                            Else
                                bru = New SolidBrush(Color.White)
                                red = New Pen(Brushes.Black)
                            End If
                            red.Width = 20
                            red.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
                            ' Vertex order follows row order, so corners recorded out of sequence
                            ' give a self-crossing outline.
                            PT4 = New Point() {New Point(FXX(0), FYY(0)), New Point(FXX(1), FYY(1)), New Point(FXX(2), FYY(2)), New Point(FXX(3), FYY(3))}

                            ' As in pass 1, the white fill is skipped when GRIDinsatuCHK is True.
                            If GRIDinsatuCHK = False Then
                                g.FillPolygon(bru, PT4)
                            End If

                            ' The hatch test reads the label in column 5 of the row being
                            ' processed.
                            If CadData(kasw5, 5) = "Bal" And BalPriChk = False Then
                                brush = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, Color.White)
                                g.FillPolygon(brush, PT4)
                            End If
                            ' The outline is drawn last, over both the fill and the hatch.
                            g.DrawPolygon(red, PT4)

                            ' Font size uses the same rule as pass 1, so for equal settings labels
                            ' print at the same size in every pass.
                            ff = 800 / (1 + GridBairitu)
                            If HeimenBairitu = 1.4 Then
                                ff = Fix(ff / 1.4)
                            End If
                            If InsatuFont = "ＭＳ ゴシック" Then
                                f = New Font("ＭＳ Ｐゴシック", ff, FontStyle.Regular)
                            Else
                                f = New Font("ＭＳ Ｐ明朝", ff, FontStyle.Regular)
                            End If
                            ' The visibility rule is the same as pass 1, using column 14 of the
                            ' current row.
                            If (JUNKabeHyojiCHK = False Or (JUNKabeHyojiCHK = True And SitumeiHyojiDesu = 1)) And CadData(kasw5, 14) <> 1 Then
                                g.ScaleTransform(1, -1)
                                If Check室名表示.Checked = True Then
                                    W = CadData(kasw5, 5)
                                    Dim stringSize As SizeF = g.MeasureString(W, f, 2000, sf)
                                    ' The centre is the midpoint of corners 0 and 2. For the
                                    ' corners (0,0), (910,0), (910,1820), (0,1820) this is (455,
                                    ' 910), and half the text size is then subtracted.
                                    sat = Int((Val(YukaZahyo(0, 0)) + Val(YukaZahyo(2, 0))) / 2) - stringSize.Width / 2
                                    sat1 = -Int((Val(YukaZahyo(0, 1)) + Val(YukaZahyo(2, 1))) / 2) - stringSize.Height / 2
                                    ' The text uses the pen's brush, so the label takes the
                                    ' outline colour.
                                    g.DrawString(W, f, red.Brush, sat, sat1)
                                End If
                                ' Undoes the flip from before the label block.
                                g.ScaleTransform(1, -1)
                            End If
                        End If
                    End If
                Next kasw5
            Next kasi5
        End If
        '打ち込みによる矩計図描画コードここまで
        If LineCount > 0 And Kaku3Count > 0 Then
            ' Pass 3, for row type 5: triangles counted by Kaku3Count, with the start point of the
            ' first three matching rows as vertices.
            For kasi5 = 1 To Kaku3Count
                kaswk5 = 0
                For kasw5 = 1 To LineCount
                    ' Rows of type 5 whose column 8 is not MMkai are skipped, so each call draws
                    ' only the current floor.
                    If CadData(kasw5, 9) = kasi5 And CadData(kasw5, 8) = MMkai And CadData(kasw5, 0) = 5 Then
                        kaswk5 = kaswk5 + 1
                        If kaswk5 = 1 Then
                            'これまでの座標データより４隅のデータを更新する
                            aaaX(0) = CadData(kasw5, 1)
                            aaaY(0) = CadData(kasw5, 2)
                            aaaX(3) = CadData(kasw5, 1)
                            aaaY(3) = CadData(kasw5, 2)
                            ' Each matching row gets column 7 set to 7 and column 10 set to 8.
                            ' This writes into the shared CadData, so code that reads these
                            ' columns later sees the new values.
                            CadData(kasw5, 7) = 7
                            CadData(kasw5, 10) = 8

                        ElseIf kaswk5 = 2 Then
                            'これまでの座標データより４隅のデータを更新する
                            aaaX(1) = CadData(kasw5, 1)
                            aaaY(1) = CadData(kasw5, 2)
                            CadData(kasw5, 7) = 7
                            CadData(kasw5, 10) = 8
                        Else
                            ' The Else branch takes the third and any later row. Only the third
                            ' stores vertex 2; each run of the branch draws with the stored
                            ' vertices.
                            If kaswk5 = 3 Then
                                'これまでの座標データより４隅のデータを更新する
                                aaaX(2) = CadData(kasw5, 1)
                                aaaY(2) = CadData(kasw5, 2)
                            End If
                            CadData(kasw5, 7) = 7
                            CadData(kasw5, 10) = 8
                            W = CadData(kasw5, 5)
                            ' The shared SitumeiHyoji is set from column 14 of this row and then
                            ' decides below whether the label is hidden.
                            SitumeiHyoji = CadData(kasw5, 14)
                            Dim hani As Integer
                            ' Only three corners are truncated; FXX(3)/FYY(3) keep whatever value
                            ' they had before and are not used here.
                            For hani = 0 To 2
                                'PASCADの座標から表示用座標に変換(少数点以下切り捨て:Int)
                                FXX(hani) = Int(Val(aaaX(hani)))
                                FYY(hani) = Int(Val(aaaY(hani)))
                            Next hani
                            ' The white fill and the width-20 solid outline follow the same rules
                            ' as the quadrilateral pass.
                            If Checkカラー印刷.Checked = True Then
                                bru = New SolidBrush(Color.White)
                                red = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                            Else
                                bru = New SolidBrush(Color.White)
                                red = New Pen(Brushes.Black)
                            End If
                            red.Width = 20
                            red.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid

                            ' A three-point polygon, so FillPolygon and DrawPolygon close the
                            ' triangle from vertex 2 back to vertex 0.
                            PT4 = New Point() {New Point(FXX(0), FYY(0)), New Point(FXX(1), FYY(1)), New Point(FXX(2), FYY(2))}

                            ' The white fill is skipped when GRIDinsatuCHK is True.
                            If GRIDinsatuCHK = False Then
                                g.FillPolygon(bru, PT4)
                            End If

                            ' "Bal" triangles are hatched unless BalPriChk is set.
                            If CadData(kasw5, 5) = "Bal" And BalPriChk = False Then
                                brush = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, Color.White)
                                g.FillPolygon(brush, PT4)
                            End If
                            ' The outline is drawn after fill and hatch so it stays on top.
                            g.DrawPolygon(red, PT4)

                            ' Same size rule: 800/(1+GridBairitu), then Fix(÷1.4) when
                            ' HeimenBairitu is 1.4.
                            ff = 800 / (1 + GridBairitu)
                            If HeimenBairitu = 1.4 Then
                                ff = Fix(ff / 1.4)
                            End If
                            If InsatuFont = "ＭＳ ゴシック" Then
                                f = New Font("ＭＳ Ｐゴシック", ff, FontStyle.Regular)
                            Else
                                f = New Font("ＭＳ Ｐ明朝", ff, FontStyle.Regular)
                            End If
                            ' Uses the same rule as the earlier passes, but tests SitumeiHyoji set
                            ' from column 14 just above.
                            If (JUNKabeHyojiCHK = False Or (JUNKabeHyojiCHK = True And SitumeiHyojiDesu = 1)) And SitumeiHyoji <> 1 Then
                                g.ScaleTransform(1, -1)
                                If Check室名表示.Checked = True Then
                                    W = CadData(kasw5, 5)
                                    Dim stringSize As SizeF = g.MeasureString(W, f, 2000, sf)
                                    ' The label is centred on the triangle's centroid, the mean of
                                    ' its three vertices. For (0,0), (900,0), (0,900) the centroid
                                    ' x is 300, so sat = 300 − width/2.
                                    sat = Int((Val(aaaX(0)) + Val(aaaX(1)) + Val(aaaX(2))) / 3) - stringSize.Width / 2
                                    ' The centroid y of 300 for that triangle is negated under the
                                    ' flip, giving sat1 = −300 − height/2.
                                    sat1 = -Int((Val(aaaY(0)) + Val(aaaY(1)) + Val(aaaY(2))) / 3) - stringSize.Height / 2
                                    ' Uses the outline pen's brush, as in pass 2.
                                    g.DrawString(W, f, red.Brush, sat, sat1)
                                End If
                                g.ScaleTransform(1, -1)
                            End If
                        End If
                    End If
                Next
            Next
        End If

        ' Pass 4, for row type 500: free polygons counted by TakakuYukaCount. Each matching row
        ' adds one vertex from columns 1 and 2. Position and text for the label come from the
        ' group's first row.
        If LineCount > 0 And TakakuYukaCount > 0 Then
            For kasi5 = 1 To TakakuYukaCount
                ' The vertex count restarts at 0 for each polygon group.
                kaswk5 = 0
                For kasw5 = 1 To LineCount
                    If CadData(kasw5, 9) = kasi5 And CadData(kasw5, 8) = MMkai And CadData(kasw5, 0) = 500 Then
                        kaswk5 = kaswk5 + 1
                        ' ktsuiv4 holds at most 30 vertices. A 31st matching row jumps straight to
                        ' the next group, so a polygon with more than 30 rows is not drawn at all.
                        If kaswk5 = 31 Then
                            GoTo jump0053
                        End If
                        ' Columns 1 and 2 of the row become x and y of vertex kaswk5, truncated
                        ' with Int as in the other passes.
                        For k_x = 1 To 2
                            ktsuiv4(kaswk5, k_x) = Int(Val(CadData(kasw5, k_x)))
                        Next
                        ' Only the first row supplies the label text (column 5), the hide flag
                        ' (column 14) and the label anchor (columns 12 and 13). Later rows give
                        ' vertices only.
                        If kaswk5 = 1 Then
                            SitumeiHyoji4 = CadData(kasw5, 5)
                            SitumeiHyoji = CadData(kasw5, 14)
                            Tsat = CadData(kasw5, 12)
                            Tsat1 = CadData(kasw5, 13)
                        End If
                    End If
                Next
                ' At least three vertices are needed. Groups with zero, one or two matching rows
                ' draw nothing and keep none of their values for the next group.
                If kaswk5 > 2 Then
                    ' Each branch below builds PT4 with exactly kaswk5 points, vertices 1 to
                    ' kaswk5 in row order. For example, kaswk5 = 5 gives a pentagon from rows 1 to
                    ' 5 of ktsuiv4.
                    If kaswk5 = 3 Then
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2))
                        }
                    ElseIf kaswk5 = 4 Then
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2)),
                            New Point(ktsuiv4(4, 1), ktsuiv4(4, 2))
                        }
                    ElseIf kaswk5 = 5 Then
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2)),
                            New Point(ktsuiv4(4, 1), ktsuiv4(4, 2)),
                            New Point(ktsuiv4(5, 1), ktsuiv4(5, 2))
                        }
                    ElseIf kaswk5 = 6 Then
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2)),
                            New Point(ktsuiv4(4, 1), ktsuiv4(4, 2)),
                            New Point(ktsuiv4(5, 1), ktsuiv4(5, 2)),
                            New Point(ktsuiv4(6, 1), ktsuiv4(6, 2))
                        }
                    ElseIf kaswk5 = 7 Then
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2)),
                            New Point(ktsuiv4(4, 1), ktsuiv4(4, 2)),
                            New Point(ktsuiv4(5, 1), ktsuiv4(5, 2)),
                            New Point(ktsuiv4(6, 1), ktsuiv4(6, 2)),
                            New Point(ktsuiv4(7, 1), ktsuiv4(7, 2))
                        }
                    ElseIf kaswk5 = 8 Then
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2)),
                            New Point(ktsuiv4(4, 1), ktsuiv4(4, 2)),
                            New Point(ktsuiv4(5, 1), ktsuiv4(5, 2)),
                            New Point(ktsuiv4(6, 1), ktsuiv4(6, 2)),
                            New Point(ktsuiv4(7, 1), ktsuiv4(7, 2)),
                            New Point(ktsuiv4(8, 1), ktsuiv4(8, 2))
                        }

                    ElseIf kaswk5 = 9 Then
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2)),
                            New Point(ktsuiv4(4, 1), ktsuiv4(4, 2)),
                            New Point(ktsuiv4(5, 1), ktsuiv4(5, 2)),
                            New Point(ktsuiv4(6, 1), ktsuiv4(6, 2)),
                            New Point(ktsuiv4(7, 1), ktsuiv4(7, 2)),
                            New Point(ktsuiv4(8, 1), ktsuiv4(8, 2)),
                            New Point(ktsuiv4(9, 1), ktsuiv4(9, 2))
                        }

                    ElseIf kaswk5 = 10 Then
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2)),
                            New Point(ktsuiv4(4, 1), ktsuiv4(4, 2)),
                            New Point(ktsuiv4(5, 1), ktsuiv4(5, 2)),
                            New Point(ktsuiv4(6, 1), ktsuiv4(6, 2)),
                            New Point(ktsuiv4(7, 1), ktsuiv4(7, 2)),
                            New Point(ktsuiv4(8, 1), ktsuiv4(8, 2)),
                            New Point(ktsuiv4(9, 1), ktsuiv4(9, 2)),
                            New Point(ktsuiv4(10, 1), ktsuiv4(10, 2))
                        }
                    ElseIf kaswk5 = 11 Then
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2)),
                            New Point(ktsuiv4(4, 1), ktsuiv4(4, 2)),
                            New Point(ktsuiv4(5, 1), ktsuiv4(5, 2)),
                            New Point(ktsuiv4(6, 1), ktsuiv4(6, 2)),
                            New Point(ktsuiv4(7, 1), ktsuiv4(7, 2)),
                            New Point(ktsuiv4(8, 1), ktsuiv4(8, 2)),
                            New Point(ktsuiv4(9, 1), ktsuiv4(9, 2)),
                            New Point(ktsuiv4(10, 1), ktsuiv4(10, 2)),
                            New Point(ktsuiv4(11, 1), ktsuiv4(11, 2))
                        }

                    ElseIf kaswk5 = 12 Then
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2)),
                            New Point(ktsuiv4(4, 1), ktsuiv4(4, 2)),
                            New Point(ktsuiv4(5, 1), ktsuiv4(5, 2)),
                            New Point(ktsuiv4(6, 1), ktsuiv4(6, 2)),
                            New Point(ktsuiv4(7, 1), ktsuiv4(7, 2)),
                            New Point(ktsuiv4(8, 1), ktsuiv4(8, 2)),
                            New Point(ktsuiv4(9, 1), ktsuiv4(9, 2)),
                            New Point(ktsuiv4(10, 1), ktsuiv4(10, 2)),
                            New Point(ktsuiv4(11, 1), ktsuiv4(11, 2)),
                            New Point(ktsuiv4(12, 1), ktsuiv4(12, 2))
                        }

                    ElseIf kaswk5 = 13 Then
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2)),
                            New Point(ktsuiv4(4, 1), ktsuiv4(4, 2)),
                            New Point(ktsuiv4(5, 1), ktsuiv4(5, 2)),
                            New Point(ktsuiv4(6, 1), ktsuiv4(6, 2)),
                            New Point(ktsuiv4(7, 1), ktsuiv4(7, 2)),
                            New Point(ktsuiv4(8, 1), ktsuiv4(8, 2)),
                            New Point(ktsuiv4(9, 1), ktsuiv4(9, 2)),
                            New Point(ktsuiv4(10, 1), ktsuiv4(10, 2)),
                            New Point(ktsuiv4(11, 1), ktsuiv4(11, 2)),
                            New Point(ktsuiv4(12, 1), ktsuiv4(12, 2)),
                            New Point(ktsuiv4(13, 1), ktsuiv4(13, 2))
                        }

                    ElseIf kaswk5 = 14 Then
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2)),
                            New Point(ktsuiv4(4, 1), ktsuiv4(4, 2)),
                            New Point(ktsuiv4(5, 1), ktsuiv4(5, 2)),
                            New Point(ktsuiv4(6, 1), ktsuiv4(6, 2)),
                            New Point(ktsuiv4(7, 1), ktsuiv4(7, 2)),
                            New Point(ktsuiv4(8, 1), ktsuiv4(8, 2)),
                            New Point(ktsuiv4(9, 1), ktsuiv4(9, 2)),
                            New Point(ktsuiv4(10, 1), ktsuiv4(10, 2)),
                            New Point(ktsuiv4(11, 1), ktsuiv4(11, 2)),
                            New Point(ktsuiv4(12, 1), ktsuiv4(12, 2)),
                            New Point(ktsuiv4(13, 1), ktsuiv4(13, 2)),
                            New Point(ktsuiv4(14, 1), ktsuiv4(14, 2))
                        }
                    ElseIf kaswk5 = 15 Then
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2)),
                            New Point(ktsuiv4(4, 1), ktsuiv4(4, 2)),
                            New Point(ktsuiv4(5, 1), ktsuiv4(5, 2)),
                            New Point(ktsuiv4(6, 1), ktsuiv4(6, 2)),
                            New Point(ktsuiv4(7, 1), ktsuiv4(7, 2)),
                            New Point(ktsuiv4(8, 1), ktsuiv4(8, 2)),
                            New Point(ktsuiv4(9, 1), ktsuiv4(9, 2)),
                            New Point(ktsuiv4(10, 1), ktsuiv4(10, 2)),
                            New Point(ktsuiv4(11, 1), ktsuiv4(11, 2)),
                            New Point(ktsuiv4(12, 1), ktsuiv4(12, 2)),
                            New Point(ktsuiv4(13, 1), ktsuiv4(13, 2)),
                            New Point(ktsuiv4(14, 1), ktsuiv4(14, 2)),
                            New Point(ktsuiv4(15, 1), ktsuiv4(15, 2))
                        }
                    ElseIf kaswk5 = 16 Then
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2)),
                            New Point(ktsuiv4(4, 1), ktsuiv4(4, 2)),
                            New Point(ktsuiv4(5, 1), ktsuiv4(5, 2)),
                            New Point(ktsuiv4(6, 1), ktsuiv4(6, 2)),
                            New Point(ktsuiv4(7, 1), ktsuiv4(7, 2)),
                            New Point(ktsuiv4(8, 1), ktsuiv4(8, 2)),
                            New Point(ktsuiv4(9, 1), ktsuiv4(9, 2)),
                            New Point(ktsuiv4(10, 1), ktsuiv4(10, 2)),
                            New Point(ktsuiv4(11, 1), ktsuiv4(11, 2)),
                            New Point(ktsuiv4(12, 1), ktsuiv4(12, 2)),
                            New Point(ktsuiv4(13, 1), ktsuiv4(13, 2)),
                            New Point(ktsuiv4(14, 1), ktsuiv4(14, 2)),
                            New Point(ktsuiv4(15, 1), ktsuiv4(15, 2)),
                            New Point(ktsuiv4(16, 1), ktsuiv4(16, 2))
                        }
                    ElseIf kaswk5 = 17 Then
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2)),
                            New Point(ktsuiv4(4, 1), ktsuiv4(4, 2)),
                            New Point(ktsuiv4(5, 1), ktsuiv4(5, 2)),
                            New Point(ktsuiv4(6, 1), ktsuiv4(6, 2)),
                            New Point(ktsuiv4(7, 1), ktsuiv4(7, 2)),
                            New Point(ktsuiv4(8, 1), ktsuiv4(8, 2)),
                            New Point(ktsuiv4(9, 1), ktsuiv4(9, 2)),
                            New Point(ktsuiv4(10, 1), ktsuiv4(10, 2)),
                            New Point(ktsuiv4(11, 1), ktsuiv4(11, 2)),
                            New Point(ktsuiv4(12, 1), ktsuiv4(12, 2)),
                            New Point(ktsuiv4(13, 1), ktsuiv4(13, 2)),
                            New Point(ktsuiv4(14, 1), ktsuiv4(14, 2)),
                            New Point(ktsuiv4(15, 1), ktsuiv4(15, 2)),
                            New Point(ktsuiv4(16, 1), ktsuiv4(16, 2)),
                            New Point(ktsuiv4(17, 1), ktsuiv4(17, 2))
                        }

                    ElseIf kaswk5 = 18 Then
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2)),
                            New Point(ktsuiv4(4, 1), ktsuiv4(4, 2)),
                            New Point(ktsuiv4(5, 1), ktsuiv4(5, 2)),
                            New Point(ktsuiv4(6, 1), ktsuiv4(6, 2)),
                            New Point(ktsuiv4(7, 1), ktsuiv4(7, 2)),
                            New Point(ktsuiv4(8, 1), ktsuiv4(8, 2)),
                            New Point(ktsuiv4(9, 1), ktsuiv4(9, 2)),
                            New Point(ktsuiv4(10, 1), ktsuiv4(10, 2)),
                            New Point(ktsuiv4(11, 1), ktsuiv4(11, 2)),
                            New Point(ktsuiv4(12, 1), ktsuiv4(12, 2)),
                            New Point(ktsuiv4(13, 1), ktsuiv4(13, 2)),
                            New Point(ktsuiv4(14, 1), ktsuiv4(14, 2)),
                            New Point(ktsuiv4(15, 1), ktsuiv4(15, 2)),
                            New Point(ktsuiv4(16, 1), ktsuiv4(16, 2)),
                            New Point(ktsuiv4(17, 1), ktsuiv4(17, 2)),
                            New Point(ktsuiv4(18, 1), ktsuiv4(18, 2))
                        }

                    ElseIf kaswk5 = 19 Then
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2)),
                            New Point(ktsuiv4(4, 1), ktsuiv4(4, 2)),
                            New Point(ktsuiv4(5, 1), ktsuiv4(5, 2)),
                            New Point(ktsuiv4(6, 1), ktsuiv4(6, 2)),
                            New Point(ktsuiv4(7, 1), ktsuiv4(7, 2)),
                            New Point(ktsuiv4(8, 1), ktsuiv4(8, 2)),
                            New Point(ktsuiv4(9, 1), ktsuiv4(9, 2)),
                            New Point(ktsuiv4(10, 1), ktsuiv4(10, 2)),
                            New Point(ktsuiv4(11, 1), ktsuiv4(11, 2)),
                            New Point(ktsuiv4(12, 1), ktsuiv4(12, 2)),
                            New Point(ktsuiv4(13, 1), ktsuiv4(13, 2)),
                            New Point(ktsuiv4(14, 1), ktsuiv4(14, 2)),
                            New Point(ktsuiv4(15, 1), ktsuiv4(15, 2)),
                            New Point(ktsuiv4(16, 1), ktsuiv4(16, 2)),
                            New Point(ktsuiv4(17, 1), ktsuiv4(17, 2)),
                            New Point(ktsuiv4(18, 1), ktsuiv4(18, 2)),
                            New Point(ktsuiv4(19, 1), ktsuiv4(19, 2))
                        }
                    ElseIf kaswk5 = 20 Then
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2)),
                            New Point(ktsuiv4(4, 1), ktsuiv4(4, 2)),
                            New Point(ktsuiv4(5, 1), ktsuiv4(5, 2)),
                            New Point(ktsuiv4(6, 1), ktsuiv4(6, 2)),
                            New Point(ktsuiv4(7, 1), ktsuiv4(7, 2)),
                            New Point(ktsuiv4(8, 1), ktsuiv4(8, 2)),
                            New Point(ktsuiv4(9, 1), ktsuiv4(9, 2)),
                            New Point(ktsuiv4(10, 1), ktsuiv4(10, 2)),
                            New Point(ktsuiv4(11, 1), ktsuiv4(11, 2)),
                            New Point(ktsuiv4(12, 1), ktsuiv4(12, 2)),
                            New Point(ktsuiv4(13, 1), ktsuiv4(13, 2)),
                            New Point(ktsuiv4(14, 1), ktsuiv4(14, 2)),
                            New Point(ktsuiv4(15, 1), ktsuiv4(15, 2)),
                            New Point(ktsuiv4(16, 1), ktsuiv4(16, 2)),
                            New Point(ktsuiv4(17, 1), ktsuiv4(17, 2)),
                            New Point(ktsuiv4(18, 1), ktsuiv4(18, 2)),
                            New Point(ktsuiv4(19, 1), ktsuiv4(19, 2)),
                            New Point(ktsuiv4(20, 1), ktsuiv4(20, 2))
                        }
                    ElseIf kaswk5 = 21 Then
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2)),
                            New Point(ktsuiv4(4, 1), ktsuiv4(4, 2)),
                            New Point(ktsuiv4(5, 1), ktsuiv4(5, 2)),
                            New Point(ktsuiv4(6, 1), ktsuiv4(6, 2)),
                            New Point(ktsuiv4(7, 1), ktsuiv4(7, 2)),
                            New Point(ktsuiv4(8, 1), ktsuiv4(8, 2)),
                            New Point(ktsuiv4(9, 1), ktsuiv4(9, 2)),
                            New Point(ktsuiv4(10, 1), ktsuiv4(10, 2)),
                            New Point(ktsuiv4(11, 1), ktsuiv4(11, 2)),
                            New Point(ktsuiv4(12, 1), ktsuiv4(12, 2)),
                            New Point(ktsuiv4(13, 1), ktsuiv4(13, 2)),
                            New Point(ktsuiv4(14, 1), ktsuiv4(14, 2)),
                            New Point(ktsuiv4(15, 1), ktsuiv4(15, 2)),
                            New Point(ktsuiv4(16, 1), ktsuiv4(16, 2)),
                            New Point(ktsuiv4(17, 1), ktsuiv4(17, 2)),
                            New Point(ktsuiv4(18, 1), ktsuiv4(18, 2)),
                            New Point(ktsuiv4(19, 1), ktsuiv4(19, 2)),
                            New Point(ktsuiv4(20, 1), ktsuiv4(20, 2)),
                            New Point(ktsuiv4(21, 1), ktsuiv4(21, 2))
                        }
                    ElseIf kaswk5 = 22 Then
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2)),
                            New Point(ktsuiv4(4, 1), ktsuiv4(4, 2)),
                            New Point(ktsuiv4(5, 1), ktsuiv4(5, 2)),
                            New Point(ktsuiv4(6, 1), ktsuiv4(6, 2)),
                            New Point(ktsuiv4(7, 1), ktsuiv4(7, 2)),
                            New Point(ktsuiv4(8, 1), ktsuiv4(8, 2)),
                            New Point(ktsuiv4(9, 1), ktsuiv4(9, 2)),
                            New Point(ktsuiv4(10, 1), ktsuiv4(10, 2)),
                            New Point(ktsuiv4(11, 1), ktsuiv4(11, 2)),
                            New Point(ktsuiv4(12, 1), ktsuiv4(12, 2)),
                            New Point(ktsuiv4(13, 1), ktsuiv4(13, 2)),
                            New Point(ktsuiv4(14, 1), ktsuiv4(14, 2)),
                            New Point(ktsuiv4(15, 1), ktsuiv4(15, 2)),
                            New Point(ktsuiv4(16, 1), ktsuiv4(16, 2)),
                            New Point(ktsuiv4(17, 1), ktsuiv4(17, 2)),
                            New Point(ktsuiv4(18, 1), ktsuiv4(18, 2)),
                            New Point(ktsuiv4(19, 1), ktsuiv4(19, 2)),
                            New Point(ktsuiv4(20, 1), ktsuiv4(20, 2)),
                            New Point(ktsuiv4(21, 1), ktsuiv4(21, 2)),
                            New Point(ktsuiv4(22, 1), ktsuiv4(22, 2))
                        }

                    ElseIf kaswk5 = 23 Then
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2)),
                            New Point(ktsuiv4(4, 1), ktsuiv4(4, 2)),
                            New Point(ktsuiv4(5, 1), ktsuiv4(5, 2)),
                            New Point(ktsuiv4(6, 1), ktsuiv4(6, 2)),
                            New Point(ktsuiv4(7, 1), ktsuiv4(7, 2)),
                            New Point(ktsuiv4(8, 1), ktsuiv4(8, 2)),
                            New Point(ktsuiv4(9, 1), ktsuiv4(9, 2)),
                            New Point(ktsuiv4(10, 1), ktsuiv4(10, 2)),
                            New Point(ktsuiv4(11, 1), ktsuiv4(11, 2)),
                            New Point(ktsuiv4(12, 1), ktsuiv4(12, 2)),
                            New Point(ktsuiv4(13, 1), ktsuiv4(13, 2)),
                            New Point(ktsuiv4(14, 1), ktsuiv4(14, 2)),
                            New Point(ktsuiv4(15, 1), ktsuiv4(15, 2)),
                            New Point(ktsuiv4(16, 1), ktsuiv4(16, 2)),
                            New Point(ktsuiv4(17, 1), ktsuiv4(17, 2)),
                            New Point(ktsuiv4(18, 1), ktsuiv4(18, 2)),
                            New Point(ktsuiv4(19, 1), ktsuiv4(19, 2)),
                            New Point(ktsuiv4(20, 1), ktsuiv4(20, 2)),
                            New Point(ktsuiv4(21, 1), ktsuiv4(21, 2)),
                            New Point(ktsuiv4(22, 1), ktsuiv4(22, 2)),
                            New Point(ktsuiv4(23, 1), ktsuiv4(23, 2))
                        }

                    ElseIf kaswk5 = 24 Then
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2)),
                            New Point(ktsuiv4(4, 1), ktsuiv4(4, 2)),
                            New Point(ktsuiv4(5, 1), ktsuiv4(5, 2)),
                            New Point(ktsuiv4(6, 1), ktsuiv4(6, 2)),
                            New Point(ktsuiv4(7, 1), ktsuiv4(7, 2)),
                            New Point(ktsuiv4(8, 1), ktsuiv4(8, 2)),
                            New Point(ktsuiv4(9, 1), ktsuiv4(9, 2)),
                            New Point(ktsuiv4(10, 1), ktsuiv4(10, 2)),
                            New Point(ktsuiv4(11, 1), ktsuiv4(11, 2)),
                            New Point(ktsuiv4(12, 1), ktsuiv4(12, 2)),
                            New Point(ktsuiv4(13, 1), ktsuiv4(13, 2)),
                            New Point(ktsuiv4(14, 1), ktsuiv4(14, 2)),
                            New Point(ktsuiv4(15, 1), ktsuiv4(15, 2)),
                            New Point(ktsuiv4(16, 1), ktsuiv4(16, 2)),
                            New Point(ktsuiv4(17, 1), ktsuiv4(17, 2)),
                            New Point(ktsuiv4(18, 1), ktsuiv4(18, 2)),
                            New Point(ktsuiv4(19, 1), ktsuiv4(19, 2)),
                            New Point(ktsuiv4(20, 1), ktsuiv4(20, 2)),
                            New Point(ktsuiv4(21, 1), ktsuiv4(21, 2)),
                            New Point(ktsuiv4(22, 1), ktsuiv4(22, 2)),
                            New Point(ktsuiv4(23, 1), ktsuiv4(23, 2)),
                            New Point(ktsuiv4(24, 1), ktsuiv4(24, 2))
                        }

                    ElseIf kaswk5 = 25 Then
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2)),
                            New Point(ktsuiv4(4, 1), ktsuiv4(4, 2)),
                            New Point(ktsuiv4(5, 1), ktsuiv4(5, 2)),
                            New Point(ktsuiv4(6, 1), ktsuiv4(6, 2)),
                            New Point(ktsuiv4(7, 1), ktsuiv4(7, 2)),
                            New Point(ktsuiv4(8, 1), ktsuiv4(8, 2)),
                            New Point(ktsuiv4(9, 1), ktsuiv4(9, 2)),
                            New Point(ktsuiv4(10, 1), ktsuiv4(10, 2)),
                            New Point(ktsuiv4(11, 1), ktsuiv4(11, 2)),
                            New Point(ktsuiv4(12, 1), ktsuiv4(12, 2)),
                            New Point(ktsuiv4(13, 1), ktsuiv4(13, 2)),
                            New Point(ktsuiv4(14, 1), ktsuiv4(14, 2)),
                            New Point(ktsuiv4(15, 1), ktsuiv4(15, 2)),
                            New Point(ktsuiv4(16, 1), ktsuiv4(16, 2)),
                            New Point(ktsuiv4(17, 1), ktsuiv4(17, 2)),
                            New Point(ktsuiv4(18, 1), ktsuiv4(18, 2)),
                            New Point(ktsuiv4(19, 1), ktsuiv4(19, 2)),
                            New Point(ktsuiv4(20, 1), ktsuiv4(20, 2)),
                            New Point(ktsuiv4(21, 1), ktsuiv4(21, 2)),
                            New Point(ktsuiv4(22, 1), ktsuiv4(22, 2)),
                            New Point(ktsuiv4(23, 1), ktsuiv4(23, 2)),
                            New Point(ktsuiv4(24, 1), ktsuiv4(24, 2)),
                            New Point(ktsuiv4(25, 1), ktsuiv4(25, 2))
                        }

                    ElseIf kaswk5 = 26 Then
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2)),
                            New Point(ktsuiv4(4, 1), ktsuiv4(4, 2)),
                            New Point(ktsuiv4(5, 1), ktsuiv4(5, 2)),
                            New Point(ktsuiv4(6, 1), ktsuiv4(6, 2)),
                            New Point(ktsuiv4(7, 1), ktsuiv4(7, 2)),
                            New Point(ktsuiv4(8, 1), ktsuiv4(8, 2)),
                            New Point(ktsuiv4(9, 1), ktsuiv4(9, 2)),
                            New Point(ktsuiv4(10, 1), ktsuiv4(10, 2)),
                            New Point(ktsuiv4(11, 1), ktsuiv4(11, 2)),
                            New Point(ktsuiv4(12, 1), ktsuiv4(12, 2)),
                            New Point(ktsuiv4(13, 1), ktsuiv4(13, 2)),
                            New Point(ktsuiv4(14, 1), ktsuiv4(14, 2)),
                            New Point(ktsuiv4(15, 1), ktsuiv4(15, 2)),
                            New Point(ktsuiv4(16, 1), ktsuiv4(16, 2)),
                            New Point(ktsuiv4(17, 1), ktsuiv4(17, 2)),
                            New Point(ktsuiv4(18, 1), ktsuiv4(18, 2)),
                            New Point(ktsuiv4(19, 1), ktsuiv4(19, 2)),
                            New Point(ktsuiv4(20, 1), ktsuiv4(20, 2)),
                            New Point(ktsuiv4(21, 1), ktsuiv4(21, 2)),
                            New Point(ktsuiv4(22, 1), ktsuiv4(22, 2)),
                            New Point(ktsuiv4(23, 1), ktsuiv4(23, 2)),
                            New Point(ktsuiv4(24, 1), ktsuiv4(24, 2)),
                            New Point(ktsuiv4(25, 1), ktsuiv4(25, 2)),
                            New Point(ktsuiv4(26, 1), ktsuiv4(26, 2))
                        }
                    ElseIf kaswk5 = 27 Then
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2)),
                            New Point(ktsuiv4(4, 1), ktsuiv4(4, 2)),
                            New Point(ktsuiv4(5, 1), ktsuiv4(5, 2)),
                            New Point(ktsuiv4(6, 1), ktsuiv4(6, 2)),
                            New Point(ktsuiv4(7, 1), ktsuiv4(7, 2)),
                            New Point(ktsuiv4(8, 1), ktsuiv4(8, 2)),
                            New Point(ktsuiv4(9, 1), ktsuiv4(9, 2)),
                            New Point(ktsuiv4(10, 1), ktsuiv4(10, 2)),
                            New Point(ktsuiv4(11, 1), ktsuiv4(11, 2)),
                            New Point(ktsuiv4(12, 1), ktsuiv4(12, 2)),
                            New Point(ktsuiv4(13, 1), ktsuiv4(13, 2)),
                            New Point(ktsuiv4(14, 1), ktsuiv4(14, 2)),
                            New Point(ktsuiv4(15, 1), ktsuiv4(15, 2)),
                            New Point(ktsuiv4(16, 1), ktsuiv4(16, 2)),
                            New Point(ktsuiv4(17, 1), ktsuiv4(17, 2)),
                            New Point(ktsuiv4(18, 1), ktsuiv4(18, 2)),
                            New Point(ktsuiv4(19, 1), ktsuiv4(19, 2)),
                            New Point(ktsuiv4(20, 1), ktsuiv4(20, 2)),
                            New Point(ktsuiv4(21, 1), ktsuiv4(21, 2)),
                            New Point(ktsuiv4(22, 1), ktsuiv4(22, 2)),
                            New Point(ktsuiv4(23, 1), ktsuiv4(23, 2)),
                            New Point(ktsuiv4(24, 1), ktsuiv4(24, 2)),
                            New Point(ktsuiv4(25, 1), ktsuiv4(25, 2)),
                            New Point(ktsuiv4(26, 1), ktsuiv4(26, 2)),
                            New Point(ktsuiv4(27, 1), ktsuiv4(27, 2))
                        }

                    ElseIf kaswk5 = 28 Then
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2)),
                            New Point(ktsuiv4(4, 1), ktsuiv4(4, 2)),
                            New Point(ktsuiv4(5, 1), ktsuiv4(5, 2)),
                            New Point(ktsuiv4(6, 1), ktsuiv4(6, 2)),
                            New Point(ktsuiv4(7, 1), ktsuiv4(7, 2)),
                            New Point(ktsuiv4(8, 1), ktsuiv4(8, 2)),
                            New Point(ktsuiv4(9, 1), ktsuiv4(9, 2)),
                            New Point(ktsuiv4(10, 1), ktsuiv4(10, 2)),
                            New Point(ktsuiv4(11, 1), ktsuiv4(11, 2)),
                            New Point(ktsuiv4(12, 1), ktsuiv4(12, 2)),
                            New Point(ktsuiv4(13, 1), ktsuiv4(13, 2)),
                            New Point(ktsuiv4(14, 1), ktsuiv4(14, 2)),
                            New Point(ktsuiv4(15, 1), ktsuiv4(15, 2)),
                            New Point(ktsuiv4(16, 1), ktsuiv4(16, 2)),
                            New Point(ktsuiv4(17, 1), ktsuiv4(17, 2)),
                            New Point(ktsuiv4(18, 1), ktsuiv4(18, 2)),
                            New Point(ktsuiv4(19, 1), ktsuiv4(19, 2)),
                            New Point(ktsuiv4(20, 1), ktsuiv4(20, 2)),
                            New Point(ktsuiv4(21, 1), ktsuiv4(21, 2)),
                            New Point(ktsuiv4(22, 1), ktsuiv4(22, 2)),
                            New Point(ktsuiv4(23, 1), ktsuiv4(23, 2)),
                            New Point(ktsuiv4(24, 1), ktsuiv4(24, 2)),
                            New Point(ktsuiv4(25, 1), ktsuiv4(25, 2)),
                            New Point(ktsuiv4(26, 1), ktsuiv4(26, 2)),
                            New Point(ktsuiv4(27, 1), ktsuiv4(27, 2)),
                            New Point(ktsuiv4(28, 1), ktsuiv4(28, 2))
                        }

                    ElseIf kaswk5 = 29 Then
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2)),
                            New Point(ktsuiv4(4, 1), ktsuiv4(4, 2)),
                            New Point(ktsuiv4(5, 1), ktsuiv4(5, 2)),
                            New Point(ktsuiv4(6, 1), ktsuiv4(6, 2)),
                            New Point(ktsuiv4(7, 1), ktsuiv4(7, 2)),
                            New Point(ktsuiv4(8, 1), ktsuiv4(8, 2)),
                            New Point(ktsuiv4(9, 1), ktsuiv4(9, 2)),
                            New Point(ktsuiv4(10, 1), ktsuiv4(10, 2)),
                            New Point(ktsuiv4(11, 1), ktsuiv4(11, 2)),
                            New Point(ktsuiv4(12, 1), ktsuiv4(12, 2)),
                            New Point(ktsuiv4(13, 1), ktsuiv4(13, 2)),
                            New Point(ktsuiv4(14, 1), ktsuiv4(14, 2)),
                            New Point(ktsuiv4(15, 1), ktsuiv4(15, 2)),
                            New Point(ktsuiv4(16, 1), ktsuiv4(16, 2)),
                            New Point(ktsuiv4(17, 1), ktsuiv4(17, 2)),
                            New Point(ktsuiv4(18, 1), ktsuiv4(18, 2)),
                            New Point(ktsuiv4(19, 1), ktsuiv4(19, 2)),
                            New Point(ktsuiv4(20, 1), ktsuiv4(20, 2)),
                            New Point(ktsuiv4(21, 1), ktsuiv4(21, 2)),
                            New Point(ktsuiv4(22, 1), ktsuiv4(22, 2)),
                            New Point(ktsuiv4(23, 1), ktsuiv4(23, 2)),
                            New Point(ktsuiv4(24, 1), ktsuiv4(24, 2)),
                            New Point(ktsuiv4(25, 1), ktsuiv4(25, 2)),
                            New Point(ktsuiv4(26, 1), ktsuiv4(26, 2)),
                            New Point(ktsuiv4(27, 1), ktsuiv4(27, 2)),
                            New Point(ktsuiv4(28, 1), ktsuiv4(28, 2)),
                            New Point(ktsuiv4(29, 1), ktsuiv4(29, 2))
                        }

                    ElseIf kaswk5 = 30 Then
                        ' The 30-vertex case is the largest polygon this pass can draw, matching
                        ' the size of ktsuiv4.
                        PT4 = New Point() {
                            New Point(ktsuiv4(1, 1), ktsuiv4(1, 2)),
                            New Point(ktsuiv4(2, 1), ktsuiv4(2, 2)),
                            New Point(ktsuiv4(3, 1), ktsuiv4(3, 2)),
                            New Point(ktsuiv4(4, 1), ktsuiv4(4, 2)),
                            New Point(ktsuiv4(5, 1), ktsuiv4(5, 2)),
                            New Point(ktsuiv4(6, 1), ktsuiv4(6, 2)),
                            New Point(ktsuiv4(7, 1), ktsuiv4(7, 2)),
                            New Point(ktsuiv4(8, 1), ktsuiv4(8, 2)),
                            New Point(ktsuiv4(9, 1), ktsuiv4(9, 2)),
                            New Point(ktsuiv4(10, 1), ktsuiv4(10, 2)),
                            New Point(ktsuiv4(11, 1), ktsuiv4(11, 2)),
                            New Point(ktsuiv4(12, 1), ktsuiv4(12, 2)),
                            New Point(ktsuiv4(13, 1), ktsuiv4(13, 2)),
                            New Point(ktsuiv4(14, 1), ktsuiv4(14, 2)),
                            New Point(ktsuiv4(15, 1), ktsuiv4(15, 2)),
                            New Point(ktsuiv4(16, 1), ktsuiv4(16, 2)),
                            New Point(ktsuiv4(17, 1), ktsuiv4(17, 2)),
                            New Point(ktsuiv4(18, 1), ktsuiv4(18, 2)),
                            New Point(ktsuiv4(19, 1), ktsuiv4(19, 2)),
                            New Point(ktsuiv4(20, 1), ktsuiv4(20, 2)),
                            New Point(ktsuiv4(21, 1), ktsuiv4(21, 2)),
                            New Point(ktsuiv4(22, 1), ktsuiv4(22, 2)),
                            New Point(ktsuiv4(23, 1), ktsuiv4(23, 2)),
                            New Point(ktsuiv4(24, 1), ktsuiv4(24, 2)),
                            New Point(ktsuiv4(25, 1), ktsuiv4(25, 2)),
                            New Point(ktsuiv4(26, 1), ktsuiv4(26, 2)),
                            New Point(ktsuiv4(27, 1), ktsuiv4(27, 2)),
                            New Point(ktsuiv4(28, 1), ktsuiv4(28, 2)),
                            New Point(ktsuiv4(29, 1), ktsuiv4(29, 2)),
                            New Point(ktsuiv4(30, 1), ktsuiv4(30, 2))
                        }
                    End If
                    ' After PT4 is built, all vertex counts share the same fill, hatch and outline
                    ' steps.
                    If Checkカラー印刷.Checked = True Then
                        bru = New SolidBrush(Color.White)
                        red = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                    Else
                        bru = New SolidBrush(Color.White)
                        red = New Pen(Brushes.Black)
                    End If
                    ' Outline width and style match the quadrilateral and triangle passes.
                    red.Width = 20
                    red.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid

                    ' The white fill is skipped when GRIDinsatuCHK is True.
                    If GRIDinsatuCHK = False Then
                        g.FillPolygon(bru, PT4)
                    End If
                    ' The hatch test uses the label text saved from the polygon's first row, not
                    ' the last row scanned.
                    If SitumeiHyoji4 = "Bal" And BalPriChk = False Then
                        brush = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, Color.White)
                        g.FillPolygon(brush, PT4)
                    End If
                    ' DrawPolygon closes the shape from the last vertex back to vertex 1.
                    g.DrawPolygon(red, PT4)

                    ' Same label size rule as the other passes.
                    ff = 800 / (1 + GridBairitu)
                    If HeimenBairitu = 1.4 Then
                        ff = Fix(ff / 1.4)
                    End If
                    If InsatuFont = "ＭＳ ゴシック" Then
                        f = New Font("ＭＳ Ｐゴシック", ff, FontStyle.Regular)
                    Else
                        f = New Font("ＭＳ Ｐ明朝", ff, FontStyle.Regular)
                    End If

                    ' The label is hidden by the same rule, using the column-14 flag from the
                    ' first row. Unlike the earlier passes, it does not depend on the Check室名表示
                    ' checkbox.
                    If (JUNKabeHyojiCHK = False Or (JUNKabeHyojiCHK = True And SitumeiHyojiDesu = 1)) And SitumeiHyoji <> 1 Then
                        g.ScaleTransform(1, -1)
                        ' The layout width here is 3000, not 2000, so longer names wrap later than
                        ' in the other passes.
                        Dim stringSize As SizeF = g.MeasureString(SitumeiHyoji4, f, 3000, sf)
                        ' The label is centred on the stored anchor (Tsat, Tsat1), not on a
                        ' computed centre. Math.Round with 0 digits rounds halves to even: a width
                        ' of 501 gives 250.5, which rounds to 250.
                        sat = Tsat - System.Math.Round(stringSize.Width / 2, 0)
                        ' The anchor y is negated because the flip is active. With Tsat1 = 900 and
                        ' a text height of 120, sat1 = −900 − 60 = −960.
                        sat1 = -Tsat1 - System.Math.Round(stringSize.Height / 2, 0)
                        ' The text uses the outline pen's brush, so it matches the polygon outline
                        ' colour.
                        g.DrawString(SitumeiHyoji4, f, red.Brush, sat, sat1)
                        ' Restores the transform of g before the next polygon group.
                        g.ScaleTransform(1, -1)
                    End If
                End If
' Target of the over-30 jump. The next group's scan starts with kaswk5 reset.
jump0053:
            Next kasi5
        End If
    End Sub

End Class
