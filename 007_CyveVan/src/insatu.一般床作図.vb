Imports Microsoft.Win32
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the floor areas of floor MMkai onto g after a licence check. It handles rectangles
    ''' first, then four-point shapes, then triangles, then free polygons. Each later white fill
    ''' paints over anything drawn earlier in the same place, so changing this order changes which
    ''' outlines and labels stay visible.
    ''' </summary>
    Private Sub 一般床作図(ByVal g As Graphics)
        ' The pen and brush start as black but are replaced before any shape is drawn. The
        ' rectangle pass calls Dispose on sb and pn before replacing them, so both must already
        ' hold live objects when that pass first runs. Creating them here is what makes that first
        ' Dispose valid.
        Dim pn As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim sb As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' The rectangle pass also disposes hb before replacing it, so hb needs a live brush from
        ' the start. Every HatchBrush in this method uses the same settings: black
        ' forward-diagonal lines on a white background.
        Dim hb As New Drawing2D.HatchBrush(Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, _
                                                    Color.White)
        ' The Font below is created with size 9, but sf is always replaced by a font sized from
        ' GridBairitu before any label is drawn.
        Dim g2Hi As Single = 9
        ' sf.Dispose runs before each rectangle label font is built, and that relies on this first
        ' Font existing. InsatuFont is used as a face name only here. Later fonts compare
        ' InsatuFont to pick one of two fixed proportional faces.
        Dim sf As Font = New Font(InsatuFont, g2Hi, FontStyle.Regular)
        ' A single default StringFormat is shared by every MeasureString call in all four passes.
        ' DrawString is called without a format, so it uses the default layout too.
        Dim strFormat As New StringFormat()

        ' p is the loop variable for the three process scans. After a scan it still refers to the
        ' last process it examined.
        Dim p As Process

        ' strings receives the first line of the work file. Its exact text decides which helper
        ' process must be running and which success value is set.
        Dim strings As String

        ' j walks area numbers, i walks CadData lines from 1 to LineCount, and k indexes the
        ' vertices of one shape. These loops never read row 0 of CadData.
        Dim i, j, k As Integer
        ' kx1 and ky1 hold the label anchor of the current free polygon. They are overwritten only
        ' when the first line of a new polygon is found.
        Dim kx1, ky1 As Single
        ' Kax and Kay each have four elements, indices 0 to 3. The four-point pass fills all four.
        ' The triangle pass fills 0 to 2 and leaves index 3 as the previous pass set it, and the
        ' triangle drawing never reads it.
        Dim Kax(3), Kay(3) As Single
        ' yyy has no declared type, so each element is an Object. Rows 1 to 30 hold one vertex
        ' each, with x in column 1 and y in column 2. Row 0 and columns 0, 3 and 4 are never used.
        Dim yyy(30, 4)
        ' jj holds the label text of the free polygon being collected. A polygon is drawn only
        ' after at least three lines, and jj is set on the first, so the drawn polygon always uses
        ' its own label text.
        Dim jj As String
        ' These three points only give point an initial value. Every fill and outline replaces
        ' point with the current shape's vertices before drawing.
        Dim Dirpoint1 As New Point(-3000, -3000)
        Dim Dirpoint2 As New Point(-1000, -3000)
        Dim Dirpoint3 As New Point(-2500, -500)
        ' Each polygon pass assigns point an array that holds exactly the current shape's
        ' vertices, so the fill and outline always receive the right number of points. The
        ' rectangle pass draws from rect and does not use point.
        Dim point() As Point = {Dirpoint1, Dirpoint2, Dirpoint3}
        ' jj gets a string value before any pass runs. The free-polygon pass replaces it before
        ' any polygon uses it.
        jj = ""
        ' The check runs only while PTypeChk is not 1. Every failing path below sets it to 1,
        ' while each success path leaves a value other than 1.
        If PTypeChk <> 1 Then
            ' If any one of the three helper executables sits in the application folder, the
            ' work-file route is taken. Otherwise the password stored in the registry is checked.
            If Dir(Application.StartupPath & "\" & "Ka5HspCk2.exe", vbNormal) <> "" Or _
               Dir(Application.StartupPath & "\" & "Ka5HspCk1.exe", vbNormal) <> "" Or _
               Dir(Application.StartupPath & "\" & "Ka5HspCk3.exe", vbNormal) <> "" Then
                ' Without the work file, the check fails here.
                If Dir(TempPath & "ka5work.DAT", vbNormal) <> "" Then

                    ' FreeFile returns the lowest file number not in use, and that number goes
                    ' into the shared fileNO. TempPath is joined to the file name with no
                    ' separator, so the path is right only when TempPath already ends with one.
                    fileNO = FreeFile()
                    ' OpenMode.Input opens the file for sequential reading. If the file disappears
                    ' between the Dir test above and this call, the open raises an error instead
                    ' of reaching the failure branch.
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    ' The work file must hold at least three lines in this order: a name, a USB
                    ' version and a time. LineInput raises an error at end of file, and a third
                    ' line that cannot convert to Date raises an error on the assignment below.
                    strings = LineInput(fileNO) 'ファイル名
                    ' USBID is shared state set here as a side effect. It keeps the second line of
                    ' the work file after this method returns, whichever branch follows.
                    USBID = LineInput(fileNO) 'USB Version
                    Dim time15 As Date
                    ' The implicit String to Date conversion follows the current culture's date
                    ' format. The same file text can therefore parse to a different date, or fail
                    ' to parse, on a machine with other regional settings.
                    time15 = LineInput(fileNO) 'time
                    ' FileClose takes an array of file numbers. The file is closed before the
                    ' process scan, so it is never held open during the loop.
                    Dim fn() As Integer = {fileNO}
                    FileClose(fn)
                    ' The first line of the work file picks which helper process must be running
                    ' and which success value PTypeChk receives. Any other name fails.
                    If strings = "一般壁量計算" Then
                        ' Process.GetProcesses lists every process on the local machine, and the
                        ' loop stops at the first one whose name matches. ProcessName carries no
                        ' .exe extension, which is why these names drop the extension used in the
                        ' Dir tests.
                        For Each p In Process.GetProcesses()
                            ' The process that must be running depends on the work-file name, not
                            ' on which executable exists. For example, if only Ka5HspCk2.exe is in
                            ' the folder and the work file names 一般壁量計算, this scan still looks for
                            ' Ka5HspCk1, and its absence ends with PTypeChk at 1.
                            If p.ProcessName = "Ka5HspCk1" Then

                                ' DateDiff with "d" counts calendar-day boundaries, not elapsed
                                ' hours, so Abs(...) < 1 holds only when the work-file time and
                                ' Datechk fall on the same calendar day. For example, 23:59 and
                                ' 00:01 of the next day give 1 and fail.
                                If System.Math.Abs(DateDiff("d", Datechk, time15)) < 1 Then
                                    ' Each accepted product name gives its own success value:
                                    ' 2789100 here, 2789200 for the Pro name and 3780268 for
                                    ' 性能表示計算. The outer test runs the check whenever PTypeChk is
                                    ' not 1, so a success value means the check runs again on the
                                    ' next call.
                                    PTypeChk = 2789100
                                    ' The GoTo jumps past the PTypeChk = 1 after the loop. Without
                                    ' it, the success value set here would be overwritten as soon
                                    ' as the loop ended.
                                    GoTo ProcChk1End
                                Else
                                    ' A stale timestamp closes the form, and the GoTo still skips
                                    ' the fallback, so PTypeChk keeps whatever value it had before
                                    ' this block.
                                    Me.Close()
                                    GoTo ProcChk1End
                                End If
                            End If
                        Next
                        ' Reached only when no running process had the required name.
                        PTypeChk = 1
' Both GoTo statements in the loop above land here, past the fallback assignment. Control then
' leaves the whole product-name If chain.
ProcChk1End:
                    ElseIf strings = "一般壁量計算Pro" Then
                        ' This scan works like the first branch, but it requires a process named
                        ' Ka5HspCk3.
                        For Each p In Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk3" Then

                                ' The same calendar-day rule applies: Datechk and the work-file
                                ' time must fall on one date.
                                If System.Math.Abs(DateDiff("d", Datechk, time15)) < 1 Then
                                    PTypeChk = 2789200
                                    ' This jump skips the fallback below, so 2789200 is still set
                                    ' when the loop ends.
                                    GoTo ProcChk2End
                                Else
                                    ' Close does not end this method. The drawing code below still
                                    ' runs during this call, and PTypeChk keeps the value it had
                                    ' before the check.
                                    Me.Close()
                                    GoTo ProcChk2End
                                End If
                            End If
                        Next
                        ' This runs only when the scan finds no Ka5HspCk3 process.
                        PTypeChk = 1
ProcChk2End:
                    ElseIf strings = "性能表示計算" Then
                        ' The third product name pairs with Ka5HspCk2, not Ka5HspCk3. The helper
                        ' names therefore do not follow the order of the branches: Ka5HspCk1 for
                        ' the first, Ka5HspCk3 for the Pro name, Ka5HspCk2 here.
                        For Each p In Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk2" Then

                                ' The same-day test again compares Datechk with the time from the
                                ' third line of the work file.
                                If System.Math.Abs(DateDiff("d", Datechk, time15)) < 1 Then
                                    ' This is the success value for 性能表示計算, distinct from the two
                                    ' values set above.
                                    PTypeChk = 3780268
                                    GoTo ProcChk3End
                                Else
                                    Me.Close()
                                    GoTo ProcChk3End
                                End If
                            End If
                        Next
                        ' This is reached only when no running process is named Ka5HspCk2.
                        PTypeChk = 1
ProcChk3End:
                    Else
                        ' A first line that matches none of the three names fails at once, with no
                        ' process scan. The comparison is exact, so a trailing space or different
                        ' spelling in the file also ends here.
                        PTypeChk = 1
                    End If

                Else
                    ' A helper executable is present but the work file is missing from TempPath,
                    ' so the check fails.
                    PTypeChk = 1
                End If
            Else
                ' The registry value is Base64 text of a UTF-8 string. Convert.FromBase64String
                ' raises FormatException if the stored text is not valid Base64.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                ' Close does not stop this method. With an empty value, FromBase64String returns
                ' an empty array and GetString gives an empty string. PasswordCHK37 is then
                ' skipped, PTypeChk stays 1, and Close is called again further down.
                If PASSWORD1 = "" Then Me.Close()
                Dim enc As System.Text.Encoding = System.Text.Encoding.UTF8
                Dim s1 As String = PASSWORD1
                Dim bytes1 As Byte() = Convert.FromBase64String(s1)
                ' Encoding.UTF8 replaces invalid byte sequences rather than raising an error. Any
                ' valid Base64 text therefore yields some string here, and the only decode failure
                ' is the Base64 step.
                PASSWORD1 = enc.GetString(bytes1)

                ' Time_PASSWORD1(0) joins the middle two characters of each of Ktsc01 to Ktsc04,
                ' but only from values exactly four characters long. A value such as "abcd" adds
                ' "bc", and other lengths add nothing.
                Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc01")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)
                ' A skipped value leaves no gap. For example, Ktsc01 "x12y", a missing Ktsc02 and
                ' Ktsc03 "a34b" give "1234", so where each pair lands depends on which earlier
                ' values were four characters long.
                W = GetSetting("CyveVan", "Settei", "Ktsc02")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc03")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc04")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)

                ' Time_PASSWORD1(3) and Time_PASSWORD1(2) stay empty when the key under abhKbPw is
                ' absent.
                Time_PASSWORD1(3) = ""
                ' Registry.CurrentUser is the HKEY_CURRENT_USER root, and abhKbPw is opened as a
                ' subkey path below it.
                Dim rkb As RegistryKey = Registry.CurrentUser
                Dim orkb As RegistryKey
                ' OpenSubKey with one argument opens the key read-only and returns Nothing when
                ' the key does not exist.
                orkb = rkb.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                ' The empty Then branch means a missing key leaves Time_PASSWORD1(3) and
                ' Time_PASSWORD1(2) as the empty strings assigned just above.
                If orkb Is Nothing Then
                Else
                    ' ProNo01 to ProNo04 are read the same way as the Ktsc settings: the middle
                    ' two characters of four-character values only. A missing value has length 0
                    ' and is skipped.
                    W = orkb.GetValue("ProNo01")
                    ' As with the Ktsc settings, a value of the wrong length is skipped and the
                    ' next valid pair moves up. For example, ProNo01 "p56q" and a missing ProNo02
                    ' followed by ProNo03 "r78s" give "5678".
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                    W = orkb.GetValue("ProNo02")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = orkb.GetValue("ProNo03")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = orkb.GetValue("ProNo04")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    ' Time_PASSWORD1(2) becomes ProNo08, ProNo09 and ProNo10 joined with hyphens.
                    ' A missing value adds nothing, which leaves two adjacent hyphens.
                    Time_PASSWORD1(2) = orkb.GetValue("ProNo08")
                    W = orkb.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = orkb.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' PTypeChk is reset to 1 here so the check counts as failed unless PasswordCHK37
                ' sets another value.
                PTypeChk = 1
                ' This method learns the outcome of PasswordCHK37 only by reading PTypeChk after
                ' the call. It passes no arguments, so any input that routine uses must come from
                ' shared state such as PASSWORD1.
                If PASSWORD1 <> "" Then Call PasswordCHK37()
                ' When the check fails, Close is called here and again by the shared test just
                ' after this block, since PTypeChk is still 1 there.
                If PTypeChk = 1 Then Me.Close()
            End If
            ' Also covers the work-file route, where each failing branch left PTypeChk at 1.
            If PTypeChk = 1 Then Me.Close()
        End If


        ' Areas are numbered 1 to Kaku4Count through CadData column 9, and each pass rescans every
        ' CadData line for each area. The first pass takes lines with column 0 equal to 2 and
        ' column 11 equal to 0 on floor MMkai (column 8).
        If LineCount <> 0 And Kaku4Count <> 0 Then
            ' Area numbers run from 1 to Kaku4Count, so a line whose column 9 is 0 or above
            ' Kaku4Count is never drawn by this pass. Each area costs a full scan of all LineCount
            ' lines, so the pass does Kaku4Count times LineCount comparisons.
            For j = 1 To Kaku4Count
                Dim intD As Integer
                ' In Visual Basic a local declared inside a loop body without an initializer keeps
                ' its value from the previous iteration. This explicit reset is what starts each
                ' area's count at zero.
                intD = 0
                For i = 1 To LineCount
                    ' Only the first four matching lines of an area are used. The fifth and later
                    ' lines raise intD past 4 and fall through every branch.
                    If CadData(i, 9) = j And CadData(i, 8) = MMkai And CadData(i, 0) = 2 And CadData(i, 11) = 0 Then
                        ' intD counts the matching edges seen so far for this area. It decides
                        ' whether an edge seeds the box, widens it, or triggers the drawing.
                        intD = intD + 1
                        ' The first edge seeds the bounding box with its two endpoints, ordered so
                        ' that wxx1 <= wxx2 and wyy1 <= wyy2.
                        If intD = 1 Then
                            ' The ordering test compares the raw CadData values, while the stored
                            ' bounds are converted with Val.
                            If CadData(i, 1) <= CadData(i, 3) Then
                                ' Val reads the leading number of the value and gives 0 when there
                                ' is none, so an empty coordinate becomes 0 rather than raising an
                                ' error.
                                wxx1 = Val(CadData(i, 1))
                                wxx2 = Val(CadData(i, 3))
                            Else
                                wxx2 = Val(CadData(i, 1))
                                wxx1 = Val(CadData(i, 3))
                            End If
                            If CadData(i, 2) <= CadData(i, 4) Then
                                wyy1 = Val(CadData(i, 2))
                                wyy2 = Val(CadData(i, 4))
                            Else
                                wyy2 = Val(CadData(i, 2))
                                wyy1 = Val(CadData(i, 4))
                            End If
                        ElseIf intD = 2 Or intD = 3 Or intD = 4 Then
                            If CadData(i, 1) <= CadData(i, 3) Then
                                If wxx1 > Val(CadData(i, 1)) Then wxx1 = Val(CadData(i, 1))
                                If wxx2 < Val(CadData(i, 3)) Then wxx2 = Val(CadData(i, 3))
                            Else
                                If wxx1 > Val(CadData(i, 3)) Then wxx1 = Val(CadData(i, 3))
                                If wxx2 < Val(CadData(i, 1)) Then wxx2 = Val(CadData(i, 1))
                            End If
                            If CadData(i, 2) <= CadData(i, 4) Then
                                If wyy1 > Val(CadData(i, 2)) Then wyy1 = Val(CadData(i, 2))
                                If wyy2 < Val(CadData(i, 4)) Then wyy2 = Val(CadData(i, 4))
                            Else
                                If wyy1 > Val(CadData(i, 4)) Then wyy1 = Val(CadData(i, 4))
                                If wyy2 < Val(CadData(i, 2)) Then wyy2 = Val(CadData(i, 2))
                            End If
                            ' The rectangle is drawn once, on the fourth edge. An area with fewer
                            ' than four matching edges is never drawn.
                            If intD = 4 Then
                                ' Rectangle holds integer X, Y, Width and Height, so every bound
                                ' goes through Int before it is stored.
                                Dim rect As New Rectangle
                                ' Int rounds toward negative infinity, so 910.6 becomes 910 and
                                ' -0.5 becomes -1. Example: edges spanning 0..3640 by 0..2730 give
                                ' X 0, Y 0, Width 3640, Height 2730.
                                rect.X = Int(Val(wxx1))                                                  'X=>X座標指定
                                rect.Y = Int(Val(wyy1))                                                  'Y=>Y座標指定
                                ' Width is floored after the subtraction, not built from floored
                                ' ends. Example: wxx1 0.4 and wxx2 3640.9 give X 0 and Width
                                ' Int(3640.5) = 3640, so the right edge lands at 3640.
                                rect.Width = Int(Math.Abs(Val(wxx1) - Val(wxx2)))                        'W=>幅指定
                                rect.Height = Int(Math.Abs(Val(wyy1) - Val(wyy2)))                       'H=>高さ指定
                                ' The previous brush is disposed before it is replaced, so each
                                ' rectangle fills with a new white brush.
                                sb.Dispose()
                                sb = New SolidBrush(Color.White)
                                ' When GRIDinsatuCHK is true the white fill is skipped, so
                                ' anything drawn earlier beneath the area stays visible.
                                If GRIDinsatuCHK = False Then g.FillRectangle(sb, rect)

                                ' The checkbox picks coloured or black outlines and labels. Both
                                ' branches use the same hatch and the same line width.
                                If Checkカラー印刷.Checked = True Then

                                    ' Balconies are hatched only when BalPriChk is false. The
                                    ' hatch goes on after the white fill and before the outline,
                                    ' so the outline stays on top.
                                    If CadData(i, 5) = "Bal" And BalPriChk = False Then
                                        ' The old hatch brush is disposed and an identical one is
                                        ' built, so each balcony rectangle gets a new brush.
                                        hb.Dispose()
                                        hb = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, _
                        Color.White)
                                        ' FillRectangle covers only the interior, and the outline
                                        ' drawn next sits over its edge.
                                        g.FillRectangle(hb, rect)
                                    End If
                                    ' RGB packs the colour into an OLE value, and
                                    ' ColorTranslator.FromOle reads it back as red 51, green 0,
                                    ' blue 204. The label brush is set here, after the fill, so
                                    ' the fill and the label use different brushes.
                                    sb.Dispose()
                                    pn.Dispose()
                                    sb = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
                                    pn = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                                    ' Width 20 is in the same world units as the CadData
                                    ' coordinates, so the line's printed thickness follows the
                                    ' page scale.
                                    pn.Width = 20
                                    ' DrawRectangle centres the 20-unit line on the rectangle's
                                    ' edge, so half its width falls inside the filled area and
                                    ' half outside.
                                    g.DrawRectangle(pn, rect)
                                Else
                                    If CadData(i, 5) = "Bal" And BalPriChk = False Then
                                        hb.Dispose()
                                        hb = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, _
                        Color.White)
                                        ' This is the same hatch step as in the colour branch.
                                        ' Only the outline and label colour differ between the
                                        ' branches.
                                        g.FillRectangle(hb, rect)
                                    End If
                                    sb.Dispose()
                                    pn.Dispose()
                                    ' The black brush set here is the one the label's DrawString
                                    ' uses further down.
                                    sb = New SolidBrush(Color.Black)
                                    ' A Pen built from a brush starts at width 1, which the next
                                    ' line raises to 20 to match the colour branch.
                                    pn = New Pen(Brushes.Black)
                                    pn.Width = 20
                                    g.DrawRectangle(pn, rect)
                                End If

                                ' Label height shrinks as GridBairitu grows. Example: GridBairitu
                                ' 1 gives 800 / 2 = 400. When HeimenBairitu is 1.4, Fix(400 / 1.4)
                                ' = Fix(285.7) = 285.
                                g2Hi = 800 / (1 + GridBairitu)
                                ' The test is an exact floating-point comparison, so a value that
                                ' is only close to 1.4 leaves the height unreduced. Without the
                                ' 1.4 case the height is not truncated: GridBairitu 0.5 gives 800
                                ' / 1.5 = 533.33.
                                If HeimenBairitu = 1.4 Then g2Hi = Fix(g2Hi / 1.4)

                                ' Only the exact full-width name "ＭＳ ゴシック" selects the
                                ' proportional gothic face. Any other InsatuFont prints in the
                                ' proportional Mincho face.
                                sf.Dispose()
                                If InsatuFont = "ＭＳ ゴシック" Then
                                    ' The Font constructor with only a name and a size measures
                                    ' the size in points.
                                    sf = New Font("ＭＳ Ｐゴシック", g2Hi)
                                Else
                                    sf = New Font("ＭＳ Ｐ明朝", g2Hi)
                                End If

                                ' Labels are shown unless JUNKabeHyojiCHK is on while
                                ' SitumeiHyojiDesu is not 1. A CadData column 14 value of 1 hides
                                ' the label of that one area.
                                If (JUNKabeHyojiCHK = False Or (JUNKabeHyojiCHK = True And SitumeiHyojiDesu = 1)) And CadData(i, 14) <> 1 Then
                                    ' The y axis is flipped so text reads upright on the page. The
                                    ' label's y coordinate is negated to match. The two
                                    ' ScaleTransform calls must stay paired, because each one
                                    ' multiplies into the current transform.
                                    g.ScaleTransform(1, -1)
                                    ' The label text comes from column 5 of the fourth edge line,
                                    ' the one that triggered drawing. The balcony test above and
                                    ' the hide flag in the condition read that same line.
                                    W = CadData(i, 5)
                                    ' The string is measured under the flipped transform so its
                                    ' size matches the way it is drawn. The 2000 limit caps the
                                    ' layout width.
                                    Dim sizeFt As SizeF = g.MeasureString(W, sf, 2000, strFormat)
                                    ' The label is centred on the rectangle. Example: wxx1 0 and
                                    ' wxx2 3640 give 1820 minus half the text width.
                                    Dim x As Single = Int((Val(wxx1) + Val(wxx2)) / 2) - sizeFt.Width / 2
                                    ' Example: wyy1 = 0 and wyy2 = 2730 give a centre of 1365, so
                                    ' the text is drawn at -1365 minus half its height in the
                                    ' flipped space.
                                    Dim y As Single = -Int((Val(wyy1) + Val(wyy2)) / 2) - sizeFt.Height / 2
                                    ' sb is the label brush set after the fill, so the text comes
                                    ' out coloured or black rather than white.
                                    g.DrawString(W, sf, sb, x, y)
                                    ' Undoes the flip above, so the shapes that follow are drawn
                                    ' in the unflipped space.
                                    g.ScaleTransform(1, -1)
                                End If
                            End If
                        End If
                    End If
                Next
            Next
            ' The second pass takes four-point shapes, marked by column 11 being non-zero. Each
            ' line supplies one vertex from its columns 1 and 2, in line order.
            For j = 1 To Kaku4Count
                Dim intD As Integer
                ' This reset is needed for the same reason as in the rectangle pass: a loop-body
                ' local would otherwise carry over its previous value.
                intD = 0
                For i = 1 To LineCount
                    ' Column 11 is the only field that separates this pass from the rectangle
                    ' pass, so each line matches at most one of them. If one area number has lines
                    ' of both kinds, both passes draw it.
                    If CadData(i, 9) = j And CadData(i, 8) = MMkai And CadData(i, 0) = 2 And CadData(i, 11) <> 0 Then
                        intD = intD + 1
                        If intD = 1 Then
                            ' The raw CadData values are stored here. Val and Int are applied only
                            ' when the drawing points are built.
                            aaaX(0) = CadData(i, 1)
                            aaaY(0) = CadData(i, 2)
                            ' aaaX(4) and aaaY(4) repeat the first vertex, but only indices 0 to 3
                            ' reach the drawing.
                            aaaX(4) = CadData(i, 1)
                            aaaY(4) = CadData(i, 2)
                            ' YukaZahyo keeps the same vertices for placing the label. It is
                            ' shared state, so after this method it still holds the values from
                            ' the last matching four-point lines.
                            YukaZahyo(0, 0) = CadData(i, 1)
                            YukaZahyo(0, 1) = CadData(i, 2)

                        ElseIf intD = 2 Then
                            aaaX(1) = CadData(i, 1)
                            aaaY(1) = CadData(i, 2)
                            YukaZahyo(1, 0) = CadData(i, 1)
                            YukaZahyo(1, 1) = CadData(i, 2)

                        ElseIf intD = 3 Then
                            aaaX(2) = CadData(i, 1)
                            aaaY(2) = CadData(i, 2)
                            YukaZahyo(2, 0) = CadData(i, 1)
                            YukaZahyo(2, 1) = CadData(i, 2)

                        Else
                            ' Drawing starts at the fourth vertex. Any further matching line for
                            ' the same area redraws the shape with the same four vertices and
                            ' draws its label again.
                            If intD = 4 Then
                                aaaX(3) = CadData(i, 1)
                                aaaY(3) = CadData(i, 2)
                                YukaZahyo(3, 0) = CadData(i, 1)
                                YukaZahyo(3, 1) = CadData(i, 2)
                            End If

                            ' Vertices are floored with Int before they become integer Points.
                            For k = 0 To 3
                                ' Int floors rather than truncates: an aaaX value of 1820.7
                                ' becomes 1820, and -0.2 becomes -1.
                                Kax(k) = Int(Val(aaaX(k)))
                                Kay(k) = Int(Val(aaaY(k)))
                            Next
                            ' Only the outline pen differs between the branches. The brush is
                            ' white in both because at this point it is used only for the fill.
                            If Checkカラー印刷.Checked = True Then
                                sb = New SolidBrush(Color.White)
                                pn = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                            Else
                                sb = New SolidBrush(Color.White)
                                pn = New Pen(Brushes.Black)
                            End If

                            pn.Width = 20
                            ' Solid is set explicitly on each new pen, so every outline is a
                            ' continuous line.
                            pn.DashStyle = Drawing2D.DashStyle.Solid
                            Dim zp(3) As Drawing.Point
                            ' Point takes integers, so the floored Single values are converted
                            ' here.
                            zp(0) = New Point(Kax(0), Kay(0))
                            zp(1) = New Point(Kax(1), Kay(1))
                            zp(2) = New Point(Kax(2), Kay(2))
                            zp(3) = New Point(Kax(3), Kay(3))
                            point = zp

                            ' The white fill, then the optional hatch, then the outline. This
                            ' matches the rectangle order, so the outline is never covered.
                            If GRIDinsatuCHK = False Then g.FillPolygon(sb, point)

                            ' The balcony test reads column 5 of the current line, which is the
                            ' fourth or a later line of the area.
                            If CadData(i, 5) = "Bal" And BalPriChk = False Then

                                hb = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, _
                                Color.White)
                                ' FillPolygon uses the default alternate fill mode. If the vertex
                                ' order makes the outline cross itself, some enclosed regions are
                                ' left unhatched.
                                g.FillPolygon(hb, point)
                            End If

                            ' DrawPolygon closes the outline from the last point back to the first
                            ' on its own, so no fifth point is passed.
                            g.DrawPolygon(pn, point)
                            ' Brush and pen switch to the label colour only after the outline is
                            ' drawn. The fill above keeps the white brush.
                            If Checkカラー印刷.Checked = True Then
                                sb = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
                                pn = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                            Else
                                sb = New SolidBrush(Color.Black)
                                pn = New Pen(Brushes.Black)
                            End If

                            ' This is the same height formula as for the rectangles. Example:
                            ' GridBairitu 3 gives 800 / 4 = 200, or Fix(142.86) = 142 when
                            ' HeimenBairitu is 1.4.
                            g2Hi = 800 / (1 + GridBairitu)
                            If HeimenBairitu = 1.4 Then g2Hi = Fix(g2Hi / 1.4)

                            If InsatuFont = "ＭＳ ゴシック" Then
                                sf = New Font("ＭＳ Ｐゴシック", g2Hi)
                            Else
                                sf = New Font("ＭＳ Ｐ明朝", g2Hi)
                            End If
                            ' Column 14 is read from the current line, so whether the label is
                            ' hidden depends on the fourth or later line, not the first.
                            If (JUNKabeHyojiCHK = False Or (JUNKabeHyojiCHK = True And SitumeiHyojiDesu = 1)) And CadData(i, 14) <> 1 Then

                                ' The flip is made just before the measurement, so the size is
                                ' taken under the same transform the text is drawn with.
                                g.ScaleTransform(1, -1)

                                W = CadData(i, 5)
                                Dim sizeFt As SizeF = g.MeasureString(W, sf, 2000, strFormat)
                                ' The label sits at the midpoint of the diagonal from vertex 0 to
                                ' vertex 2. Example: (0,0), (2000,0), (2000,1000), (0,1000) gives
                                ' (1000, 500), which is then negated for y.
                                Dim x As Single = Int((Val(YukaZahyo(0, 0)) + Val(YukaZahyo(2, 0))) / 2) - sizeFt.Width / 2
                                ' Vertices 1 and 3 do not affect the position. For example, (0,0),
                                ' (3000,0), (2000,1000), (0,1000) still gives (1000, 500), which
                                ' is then negated for the flipped space.
                                Dim y As Single = -Int((Val(YukaZahyo(0, 1)) + Val(YukaZahyo(2, 1))) / 2) - sizeFt.Height / 2
                                g.DrawString(W, sf, sb, x, y)

                                ' This restores the unflipped transform before the next area is
                                ' drawn.
                                g.ScaleTransform(1, -1)

                            End If
                        End If
                    End If
                Next
            Next
        End If

        ' Triangles are lines with column 0 equal to 5. Only the first three matching lines of
        ' each area supply vertices.
        If LineCount > 0 And Kaku3Count > 0 Then
            ' Triangle area numbers run from 1 to Kaku3Count, which is counted separately from the
            ' four-sided areas.
            For j = 1 To Kaku3Count
                Dim intD As Integer
                ' This reset starts each triangle's count at zero, for the same loop-local reason
                ' as in the earlier passes.
                intD = 0
                For i = 1 To LineCount
                    ' This pass does not test column 11, so every line with column 0 equal to 5 on
                    ' floor MMkai is counted.
                    If CadData(i, 9) = j And CadData(i, 8) = MMkai And CadData(i, 0) = 5 Then
                        intD = intD + 1
                        If intD = 1 Then
                            aaaX(0) = CadData(i, 1)
                            aaaY(0) = CadData(i, 2)
                            ' aaaX(3) and aaaY(3) get a copy of the first vertex, but the triangle
                            ' points are built only from indices 0 to 2.
                            aaaX(3) = CadData(i, 1)
                            aaaY(3) = CadData(i, 2)
                            ' Every triangle line has columns 7 and 10 overwritten, so this
                            ' drawing routine also changes the shared CadData.
                            CadData(i, 7) = 7
                            CadData(i, 10) = 8
                        ElseIf intD = 2 Then
                            aaaX(1) = CadData(i, 1)
                            aaaY(1) = CadData(i, 2)
                            CadData(i, 7) = 7
                            CadData(i, 10) = 8
                        Else
                            ' The triangle is drawn on the third line. A later line for the same
                            ' area would redraw it with the same three vertices.
                            If intD = 3 Then
                                aaaX(2) = CadData(i, 1)
                                aaaY(2) = CadData(i, 2)
                            End If
                            ' The third and any later lines are marked like the first two, so
                            ' every matching triangle line ends with column 7 at 7 and column 10
                            ' at 8.
                            CadData(i, 7) = 7
                            CadData(i, 10) = 8

                            ' W is set here and again just before the label is drawn, both times
                            ' from the same column of the same line.
                            W = CadData(i, 5)
                            ' Whether the label is hidden comes from the third line's column 14,
                            ' not the first.
                            SitumeiHyoji = CadData(i, 14)


                            For k = 0 To 2
                                ' Int floors each coordinate, so a vertex at (0.6, -0.6) becomes
                                ' (0, -1).
                                Kax(k) = Int(Val(aaaX(k)))
                                Kay(k) = Int(Val(aaaY(k)))
                            Next
                            If Checkカラー印刷.Checked = True Then
                                sb = New SolidBrush(Color.White)
                                pn = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                            Else
                                sb = New SolidBrush(Color.White)
                                pn = New Pen(Brushes.Black)

                            End If
                            ' The outline width matches the 20 units used for rectangles and
                            ' four-point shapes.
                            pn.Width = 20
                            pn.DashStyle = Drawing2D.DashStyle.Solid
                            ' zp has three elements, indices 0 to 2, so the triangle is passed as
                            ' exactly three points.
                            Dim zp(2) As Drawing.Point
                            zp(0) = New Point(Kax(0), Kay(0))
                            zp(1) = New Point(Kax(1), Kay(1))
                            zp(2) = New Point(Kax(2), Kay(2))

                            point = zp
                            ' The fill is skipped when GRIDinsatuCHK is true, as in the other
                            ' passes.
                            If GRIDinsatuCHK = False Then g.FillPolygon(sb, point)
                            ' The balcony test uses column 5 of the third or later line, the same
                            ' line that supplies the label text.
                            If CadData(i, 5) = "Bal" And BalPriChk = False Then

                                hb = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, _
                                Color.White)
                                g.FillPolygon(hb, point)
                            End If
                            ' DrawPolygon joins the third vertex back to the first, which
                            ' completes the triangle.
                            g.DrawPolygon(pn, point)

                            ' The label colour is chosen only after the outline, so the fill above
                            ' keeps the white brush.
                            If Checkカラー印刷.Checked = True Then
                                sb = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
                                pn = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                            Else
                                sb = New SolidBrush(Color.Black)
                                pn = New Pen(Brushes.Black)

                            End If
                            ' This is the same height formula again. GridBairitu 0 gives 800, or
                            ' Fix(571.43) = 571 when HeimenBairitu is 1.4.
                            g2Hi = 800 / (1 + GridBairitu)
                            If HeimenBairitu = 1.4 Then g2Hi = Fix(g2Hi / 1.4)

                            If InsatuFont = "ＭＳ ゴシック" Then
                                sf = New Font("ＭＳ Ｐゴシック", g2Hi)
                            Else
                                sf = New Font("ＭＳ Ｐ明朝", g2Hi)
                            End If
                            ' SitumeiHyoji is shared state set from the third line just above, and
                            ' it keeps that value after the method ends.
                            If (JUNKabeHyojiCHK = False Or (JUNKabeHyojiCHK = True And SitumeiHyojiDesu = 1)) And SitumeiHyoji <> 1 Then
                                g.ScaleTransform(1, -1)
                                W = CadData(i, 5)
                                Dim sizeFt As SizeF = g.MeasureString(W, sf, 2000, strFormat)
                                ' The label sits at the average of the three vertices. Example:
                                ' (0,0), (3000,0) and (0,3000) give (1000, 1000).
                                Dim x As Single = Int((Val(aaaX(0)) + Val(aaaX(1)) + Val(aaaX(2))) / 3) - sizeFt.Width / 2
                                ' Int is applied to the average before half the text height is
                                ' subtracted. Example: y values 0, 0 and 1000 give Int(333.33) =
                                ' 333, so the text is centred around -333 in the flipped space.
                                Dim y As Single = -Int((Val(aaaY(0)) + Val(aaaY(1)) + Val(aaaY(2))) / 3) - sizeFt.Height / 2
                                g.DrawString(W, sf, sb, x, y)
                                ' This restores the transform, so the next triangle and the
                                ' polygon pass draw unflipped.
                                g.ScaleTransform(1, -1)
                            End If

                        End If
                    End If
                Next
            Next
        End If

        ' Free polygons are lines with column 0 equal to 500. Each matching line adds one vertex,
        ' in line order, and the area is drawn once after its lines have been collected.
        If LineCount > 0 And TakakuYukaCount > 0 Then
            ' Polygon area numbers run from 1 to TakakuYukaCount. The same area number in column 9
            ' can also appear in the other passes under a different column 0 value.
            For j = 1 To TakakuYukaCount
                Dim intD As Integer
                ' This reset starts each polygon's count at zero, for the same loop-local reason
                ' as in the other passes.
                intD = 0
                For i = 1 To LineCount
                    ' Unlike the four-point pass, column 11 is not tested, so a line with column 0
                    ' equal to 500 counts whatever that column holds.
                    If CadData(i, 9) = j And CadData(i, 8) = MMkai And CadData(i, 0) = 500 Then

                        ' intD is both the vertex count and the row of yyy that receives this
                        ' vertex.
                        intD = intD + 1
                        ' An area with more than 30 matching lines jumps straight to L3 and is not
                        ' drawn at all. yyy has room for vertices 1 to 30 only.
                        If intD = 31 Then
                            GoTo L3
                        End If
                        ' Only columns 1 and 2 are read, and each is floored with Int before it is
                        ' stored.
                        For k = 1 To 2
                            ' Row intD receives the vertex. Example: a line with x 1234.9 and y
                            ' -10.2 stores 1234 and -11.
                            yyy(intD, k) = Int(Val(CadData(i, k)))
                        Next
                        ' The label text, the hide flag and the label position all come from the
                        ' first vertex line.
                        If intD = 1 Then
                            ' The label text comes only from the first line, so column 5 of later
                            ' lines of the polygon has no effect.
                            jj = CadData(i, 5)
                            SitumeiHyoji = CadData(i, 14)
                            ' Polygon labels are placed at columns 12 and 13 of the first line,
                            ' not at a computed centre.
                            kx1 = CadData(i, 12)
                            ky1 = CadData(i, 13)

                        End If
                    End If
                Next
                ' Fewer than three vertices give no area, so nothing is drawn and no label
                ' appears.
                If intD > 2 Then

                    ' Each branch copies exactly intD vertices into a new array. A 3-vertex area
                    ' therefore uses rows 1 to 3 only, and rows left from a larger earlier area
                    ' are never read.
                    If intD = 3 Then

                        ' Each yyy element is an Object holding a floored number, which is
                        ' converted to Integer for the Point constructor. A value outside the
                        ' Integer range raises an OverflowException.
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        ' Vertex order follows CadData line order, so the lines must list the
                        ' boundary in order around the polygon. Otherwise the outline crosses
                        ' itself.
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3}
                        point = point1
                    ElseIf intD = 4 Then
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        Dim Ipoint4 As New Point(yyy(4, 1), yyy(4, 2))
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3, Ipoint4}

                        point = point1
                    ElseIf intD = 5 Then
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        Dim Ipoint4 As New Point(yyy(4, 1), yyy(4, 2))
                        Dim Ipoint5 As New Point(yyy(5, 1), yyy(5, 2))
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3, Ipoint4, Ipoint5}

                        point = point1
                    ElseIf intD = 6 Then
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        Dim Ipoint4 As New Point(yyy(4, 1), yyy(4, 2))
                        Dim Ipoint5 As New Point(yyy(5, 1), yyy(5, 2))
                        Dim Ipoint6 As New Point(yyy(6, 1), yyy(6, 2))
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3, Ipoint4, Ipoint5, Ipoint6}
                        point = point1
                    ElseIf intD = 7 Then
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        Dim Ipoint4 As New Point(yyy(4, 1), yyy(4, 2))
                        Dim Ipoint5 As New Point(yyy(5, 1), yyy(5, 2))
                        Dim Ipoint6 As New Point(yyy(6, 1), yyy(6, 2))
                        Dim Ipoint7 As New Point(yyy(7, 1), yyy(7, 2))
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3, Ipoint4, Ipoint5, Ipoint6, Ipoint7}
                        point = point1
                    ElseIf intD = 8 Then
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        Dim Ipoint4 As New Point(yyy(4, 1), yyy(4, 2))
                        Dim Ipoint5 As New Point(yyy(5, 1), yyy(5, 2))
                        Dim Ipoint6 As New Point(yyy(6, 1), yyy(6, 2))
                        Dim Ipoint7 As New Point(yyy(7, 1), yyy(7, 2))
                        Dim Ipoint8 As New Point(yyy(8, 1), yyy(8, 2))
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3, Ipoint4, Ipoint5, Ipoint6, Ipoint7, Ipoint8}
                        point = point1
                    ElseIf intD = 9 Then
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        Dim Ipoint4 As New Point(yyy(4, 1), yyy(4, 2))
                        Dim Ipoint5 As New Point(yyy(5, 1), yyy(5, 2))
                        Dim Ipoint6 As New Point(yyy(6, 1), yyy(6, 2))
                        Dim Ipoint7 As New Point(yyy(7, 1), yyy(7, 2))
                        Dim Ipoint8 As New Point(yyy(8, 1), yyy(8, 2))
                        Dim Ipoint9 As New Point(yyy(9, 1), yyy(9, 2))
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3, Ipoint4, Ipoint5, Ipoint6, Ipoint7, Ipoint8, Ipoint9}
                        point = point1
                    ElseIf intD = 10 Then
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        Dim Ipoint4 As New Point(yyy(4, 1), yyy(4, 2))
                        Dim Ipoint5 As New Point(yyy(5, 1), yyy(5, 2))
                        Dim Ipoint6 As New Point(yyy(6, 1), yyy(6, 2))
                        Dim Ipoint7 As New Point(yyy(7, 1), yyy(7, 2))
                        Dim Ipoint8 As New Point(yyy(8, 1), yyy(8, 2))
                        Dim Ipoint9 As New Point(yyy(9, 1), yyy(9, 2))
                        Dim Ipoint10 As New Point(yyy(10, 1), yyy(10, 2))
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3, Ipoint4, Ipoint5, Ipoint6, Ipoint7, Ipoint8, Ipoint9, Ipoint10}
                        point = point1
                    ElseIf intD = 11 Then
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        Dim Ipoint4 As New Point(yyy(4, 1), yyy(4, 2))
                        Dim Ipoint5 As New Point(yyy(5, 1), yyy(5, 2))
                        Dim Ipoint6 As New Point(yyy(6, 1), yyy(6, 2))
                        Dim Ipoint7 As New Point(yyy(7, 1), yyy(7, 2))
                        Dim Ipoint8 As New Point(yyy(8, 1), yyy(8, 2))
                        Dim Ipoint9 As New Point(yyy(9, 1), yyy(9, 2))
                        Dim Ipoint10 As New Point(yyy(10, 1), yyy(10, 2))
                        Dim Ipoint11 As New Point(yyy(11, 1), yyy(11, 2))
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3, Ipoint4, Ipoint5, Ipoint6, Ipoint7, Ipoint8, Ipoint9, Ipoint10, Ipoint11}
                        point = point1
                    ElseIf intD = 12 Then
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        Dim Ipoint4 As New Point(yyy(4, 1), yyy(4, 2))
                        Dim Ipoint5 As New Point(yyy(5, 1), yyy(5, 2))
                        Dim Ipoint6 As New Point(yyy(6, 1), yyy(6, 2))
                        Dim Ipoint7 As New Point(yyy(7, 1), yyy(7, 2))
                        Dim Ipoint8 As New Point(yyy(8, 1), yyy(8, 2))
                        Dim Ipoint9 As New Point(yyy(9, 1), yyy(9, 2))
                        Dim Ipoint10 As New Point(yyy(10, 1), yyy(10, 2))
                        Dim Ipoint11 As New Point(yyy(11, 1), yyy(11, 2))
                        Dim Ipoint12 As New Point(yyy(12, 1), yyy(12, 2))
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3, Ipoint4, Ipoint5, Ipoint6, Ipoint7, Ipoint8, Ipoint9, Ipoint10, Ipoint11, Ipoint12}
                        point = point1
                    ElseIf intD = 13 Then
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        Dim Ipoint4 As New Point(yyy(4, 1), yyy(4, 2))
                        Dim Ipoint5 As New Point(yyy(5, 1), yyy(5, 2))
                        Dim Ipoint6 As New Point(yyy(6, 1), yyy(6, 2))
                        Dim Ipoint7 As New Point(yyy(7, 1), yyy(7, 2))
                        Dim Ipoint8 As New Point(yyy(8, 1), yyy(8, 2))
                        Dim Ipoint9 As New Point(yyy(9, 1), yyy(9, 2))
                        Dim Ipoint10 As New Point(yyy(10, 1), yyy(10, 2))
                        Dim Ipoint11 As New Point(yyy(11, 1), yyy(11, 2))
                        Dim Ipoint12 As New Point(yyy(12, 1), yyy(12, 2))
                        Dim Ipoint13 As New Point(yyy(13, 1), yyy(13, 2))
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3, Ipoint4, Ipoint5, Ipoint6, Ipoint7, Ipoint8, Ipoint9, Ipoint10, Ipoint11, Ipoint12, Ipoint13}
                        point = point1
                    ElseIf intD = 14 Then
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        Dim Ipoint4 As New Point(yyy(4, 1), yyy(4, 2))
                        Dim Ipoint5 As New Point(yyy(5, 1), yyy(5, 2))
                        Dim Ipoint6 As New Point(yyy(6, 1), yyy(6, 2))
                        Dim Ipoint7 As New Point(yyy(7, 1), yyy(7, 2))
                        Dim Ipoint8 As New Point(yyy(8, 1), yyy(8, 2))
                        Dim Ipoint9 As New Point(yyy(9, 1), yyy(9, 2))
                        Dim Ipoint10 As New Point(yyy(10, 1), yyy(10, 2))
                        Dim Ipoint11 As New Point(yyy(11, 1), yyy(11, 2))
                        Dim Ipoint12 As New Point(yyy(12, 1), yyy(12, 2))
                        Dim Ipoint13 As New Point(yyy(13, 1), yyy(13, 2))
                        Dim Ipoint14 As New Point(yyy(14, 1), yyy(14, 2))
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3, Ipoint4, Ipoint5, Ipoint6, Ipoint7, Ipoint8, Ipoint9, Ipoint10, Ipoint11, Ipoint12, Ipoint13, Ipoint14}
                        point = point1
                    ElseIf intD = 15 Then
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        Dim Ipoint4 As New Point(yyy(4, 1), yyy(4, 2))
                        Dim Ipoint5 As New Point(yyy(5, 1), yyy(5, 2))
                        Dim Ipoint6 As New Point(yyy(6, 1), yyy(6, 2))
                        Dim Ipoint7 As New Point(yyy(7, 1), yyy(7, 2))
                        Dim Ipoint8 As New Point(yyy(8, 1), yyy(8, 2))
                        Dim Ipoint9 As New Point(yyy(9, 1), yyy(9, 2))
                        Dim Ipoint10 As New Point(yyy(10, 1), yyy(10, 2))
                        Dim Ipoint11 As New Point(yyy(11, 1), yyy(11, 2))
                        Dim Ipoint12 As New Point(yyy(12, 1), yyy(12, 2))
                        Dim Ipoint13 As New Point(yyy(13, 1), yyy(13, 2))
                        Dim Ipoint14 As New Point(yyy(14, 1), yyy(14, 2))
                        Dim Ipoint15 As New Point(yyy(15, 1), yyy(15, 2))
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3, Ipoint4, Ipoint5, Ipoint6, Ipoint7, Ipoint8, Ipoint9, Ipoint10, Ipoint11, Ipoint12, Ipoint13, Ipoint14, Ipoint15}
                        point = point1
                    ElseIf intD = 16 Then
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        Dim Ipoint4 As New Point(yyy(4, 1), yyy(4, 2))
                        Dim Ipoint5 As New Point(yyy(5, 1), yyy(5, 2))
                        Dim Ipoint6 As New Point(yyy(6, 1), yyy(6, 2))
                        Dim Ipoint7 As New Point(yyy(7, 1), yyy(7, 2))
                        Dim Ipoint8 As New Point(yyy(8, 1), yyy(8, 2))
                        Dim Ipoint9 As New Point(yyy(9, 1), yyy(9, 2))
                        Dim Ipoint10 As New Point(yyy(10, 1), yyy(10, 2))
                        Dim Ipoint11 As New Point(yyy(11, 1), yyy(11, 2))
                        Dim Ipoint12 As New Point(yyy(12, 1), yyy(12, 2))
                        Dim Ipoint13 As New Point(yyy(13, 1), yyy(13, 2))
                        Dim Ipoint14 As New Point(yyy(14, 1), yyy(14, 2))
                        Dim Ipoint15 As New Point(yyy(15, 1), yyy(15, 2))
                        Dim Ipoint16 As New Point(yyy(16, 1), yyy(16, 2))
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3, Ipoint4, Ipoint5, Ipoint6, Ipoint7, Ipoint8, Ipoint9, Ipoint10, Ipoint11, Ipoint12, Ipoint13, Ipoint14, Ipoint15, Ipoint16}
                        point = point1
                    ElseIf intD = 17 Then
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        Dim Ipoint4 As New Point(yyy(4, 1), yyy(4, 2))
                        Dim Ipoint5 As New Point(yyy(5, 1), yyy(5, 2))
                        Dim Ipoint6 As New Point(yyy(6, 1), yyy(6, 2))
                        Dim Ipoint7 As New Point(yyy(7, 1), yyy(7, 2))
                        Dim Ipoint8 As New Point(yyy(8, 1), yyy(8, 2))
                        Dim Ipoint9 As New Point(yyy(9, 1), yyy(9, 2))
                        Dim Ipoint10 As New Point(yyy(10, 1), yyy(10, 2))
                        Dim Ipoint11 As New Point(yyy(11, 1), yyy(11, 2))
                        Dim Ipoint12 As New Point(yyy(12, 1), yyy(12, 2))
                        Dim Ipoint13 As New Point(yyy(13, 1), yyy(13, 2))
                        Dim Ipoint14 As New Point(yyy(14, 1), yyy(14, 2))
                        Dim Ipoint15 As New Point(yyy(15, 1), yyy(15, 2))
                        Dim Ipoint16 As New Point(yyy(16, 1), yyy(16, 2))
                        Dim Ipoint17 As New Point(yyy(17, 1), yyy(17, 2))
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3, Ipoint4, Ipoint5, Ipoint6, Ipoint7, Ipoint8, Ipoint9, Ipoint10, Ipoint11, Ipoint12, Ipoint13, Ipoint14, Ipoint15, Ipoint16, Ipoint17}
                        point = point1
                    ElseIf intD = 18 Then
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        Dim Ipoint4 As New Point(yyy(4, 1), yyy(4, 2))
                        Dim Ipoint5 As New Point(yyy(5, 1), yyy(5, 2))
                        Dim Ipoint6 As New Point(yyy(6, 1), yyy(6, 2))
                        Dim Ipoint7 As New Point(yyy(7, 1), yyy(7, 2))
                        Dim Ipoint8 As New Point(yyy(8, 1), yyy(8, 2))
                        Dim Ipoint9 As New Point(yyy(9, 1), yyy(9, 2))
                        Dim Ipoint10 As New Point(yyy(10, 1), yyy(10, 2))
                        Dim Ipoint11 As New Point(yyy(11, 1), yyy(11, 2))
                        Dim Ipoint12 As New Point(yyy(12, 1), yyy(12, 2))
                        Dim Ipoint13 As New Point(yyy(13, 1), yyy(13, 2))
                        Dim Ipoint14 As New Point(yyy(14, 1), yyy(14, 2))
                        Dim Ipoint15 As New Point(yyy(15, 1), yyy(15, 2))
                        Dim Ipoint16 As New Point(yyy(16, 1), yyy(16, 2))
                        Dim Ipoint17 As New Point(yyy(17, 1), yyy(17, 2))
                        Dim Ipoint18 As New Point(yyy(18, 1), yyy(18, 2))
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3, Ipoint4, Ipoint5, Ipoint6, Ipoint7, Ipoint8, Ipoint9, Ipoint10, Ipoint11, Ipoint12, Ipoint13, Ipoint14, Ipoint15, Ipoint16, Ipoint17, Ipoint18}
                        point = point1
                    ElseIf intD = 19 Then
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        Dim Ipoint4 As New Point(yyy(4, 1), yyy(4, 2))
                        Dim Ipoint5 As New Point(yyy(5, 1), yyy(5, 2))
                        Dim Ipoint6 As New Point(yyy(6, 1), yyy(6, 2))
                        Dim Ipoint7 As New Point(yyy(7, 1), yyy(7, 2))
                        Dim Ipoint8 As New Point(yyy(8, 1), yyy(8, 2))
                        Dim Ipoint9 As New Point(yyy(9, 1), yyy(9, 2))
                        Dim Ipoint10 As New Point(yyy(10, 1), yyy(10, 2))
                        Dim Ipoint11 As New Point(yyy(11, 1), yyy(11, 2))
                        Dim Ipoint12 As New Point(yyy(12, 1), yyy(12, 2))
                        Dim Ipoint13 As New Point(yyy(13, 1), yyy(13, 2))
                        Dim Ipoint14 As New Point(yyy(14, 1), yyy(14, 2))
                        Dim Ipoint15 As New Point(yyy(15, 1), yyy(15, 2))
                        Dim Ipoint16 As New Point(yyy(16, 1), yyy(16, 2))
                        Dim Ipoint17 As New Point(yyy(17, 1), yyy(17, 2))
                        Dim Ipoint18 As New Point(yyy(18, 1), yyy(18, 2))
                        Dim Ipoint19 As New Point(yyy(19, 1), yyy(19, 2))
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3, Ipoint4, Ipoint5, Ipoint6, Ipoint7, Ipoint8, Ipoint9, Ipoint10, Ipoint11, Ipoint12, Ipoint13, Ipoint14, Ipoint15, Ipoint16, Ipoint17, Ipoint18, Ipoint19}
                        point = point1
                    ElseIf intD = 20 Then
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        Dim Ipoint4 As New Point(yyy(4, 1), yyy(4, 2))
                        Dim Ipoint5 As New Point(yyy(5, 1), yyy(5, 2))
                        Dim Ipoint6 As New Point(yyy(6, 1), yyy(6, 2))
                        Dim Ipoint7 As New Point(yyy(7, 1), yyy(7, 2))
                        Dim Ipoint8 As New Point(yyy(8, 1), yyy(8, 2))
                        Dim Ipoint9 As New Point(yyy(9, 1), yyy(9, 2))
                        Dim Ipoint10 As New Point(yyy(10, 1), yyy(10, 2))
                        Dim Ipoint11 As New Point(yyy(11, 1), yyy(11, 2))
                        Dim Ipoint12 As New Point(yyy(12, 1), yyy(12, 2))
                        Dim Ipoint13 As New Point(yyy(13, 1), yyy(13, 2))
                        Dim Ipoint14 As New Point(yyy(14, 1), yyy(14, 2))
                        Dim Ipoint15 As New Point(yyy(15, 1), yyy(15, 2))
                        Dim Ipoint16 As New Point(yyy(16, 1), yyy(16, 2))
                        Dim Ipoint17 As New Point(yyy(17, 1), yyy(17, 2))
                        Dim Ipoint18 As New Point(yyy(18, 1), yyy(18, 2))
                        Dim Ipoint19 As New Point(yyy(19, 1), yyy(19, 2))
                        Dim Ipoint20 As New Point(yyy(20, 1), yyy(20, 2))
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3, Ipoint4, Ipoint5, Ipoint6, Ipoint7, Ipoint8, Ipoint9, Ipoint10, Ipoint11, Ipoint12, Ipoint13, Ipoint14, Ipoint15, Ipoint16, Ipoint17, Ipoint18, Ipoint19, Ipoint20}
                        point = point1
                    ElseIf intD = 21 Then
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        Dim Ipoint4 As New Point(yyy(4, 1), yyy(4, 2))
                        Dim Ipoint5 As New Point(yyy(5, 1), yyy(5, 2))
                        Dim Ipoint6 As New Point(yyy(6, 1), yyy(6, 2))
                        Dim Ipoint7 As New Point(yyy(7, 1), yyy(7, 2))
                        Dim Ipoint8 As New Point(yyy(8, 1), yyy(8, 2))
                        Dim Ipoint9 As New Point(yyy(9, 1), yyy(9, 2))
                        Dim Ipoint10 As New Point(yyy(10, 1), yyy(10, 2))
                        Dim Ipoint11 As New Point(yyy(11, 1), yyy(11, 2))
                        Dim Ipoint12 As New Point(yyy(12, 1), yyy(12, 2))
                        Dim Ipoint13 As New Point(yyy(13, 1), yyy(13, 2))
                        Dim Ipoint14 As New Point(yyy(14, 1), yyy(14, 2))
                        Dim Ipoint15 As New Point(yyy(15, 1), yyy(15, 2))
                        Dim Ipoint16 As New Point(yyy(16, 1), yyy(16, 2))
                        Dim Ipoint17 As New Point(yyy(17, 1), yyy(17, 2))
                        Dim Ipoint18 As New Point(yyy(18, 1), yyy(18, 2))
                        Dim Ipoint19 As New Point(yyy(19, 1), yyy(19, 2))
                        Dim Ipoint20 As New Point(yyy(20, 1), yyy(20, 2))
                        Dim Ipoint21 As New Point(yyy(21, 1), yyy(21, 2))
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3, Ipoint4, Ipoint5, Ipoint6, Ipoint7, Ipoint8, Ipoint9, Ipoint10, Ipoint11, Ipoint12, Ipoint13, Ipoint14, Ipoint15, Ipoint16, Ipoint17, Ipoint18, Ipoint19, Ipoint20, Ipoint21}
                        point = point1
                    ElseIf intD = 22 Then
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        Dim Ipoint4 As New Point(yyy(4, 1), yyy(4, 2))
                        Dim Ipoint5 As New Point(yyy(5, 1), yyy(5, 2))
                        Dim Ipoint6 As New Point(yyy(6, 1), yyy(6, 2))
                        Dim Ipoint7 As New Point(yyy(7, 1), yyy(7, 2))
                        Dim Ipoint8 As New Point(yyy(8, 1), yyy(8, 2))
                        Dim Ipoint9 As New Point(yyy(9, 1), yyy(9, 2))
                        Dim Ipoint10 As New Point(yyy(10, 1), yyy(10, 2))
                        Dim Ipoint11 As New Point(yyy(11, 1), yyy(11, 2))
                        Dim Ipoint12 As New Point(yyy(12, 1), yyy(12, 2))
                        Dim Ipoint13 As New Point(yyy(13, 1), yyy(13, 2))
                        Dim Ipoint14 As New Point(yyy(14, 1), yyy(14, 2))
                        Dim Ipoint15 As New Point(yyy(15, 1), yyy(15, 2))
                        Dim Ipoint16 As New Point(yyy(16, 1), yyy(16, 2))
                        Dim Ipoint17 As New Point(yyy(17, 1), yyy(17, 2))
                        Dim Ipoint18 As New Point(yyy(18, 1), yyy(18, 2))
                        Dim Ipoint19 As New Point(yyy(19, 1), yyy(19, 2))
                        Dim Ipoint20 As New Point(yyy(20, 1), yyy(20, 2))
                        Dim Ipoint21 As New Point(yyy(21, 1), yyy(21, 2))
                        Dim Ipoint22 As New Point(yyy(22, 1), yyy(22, 2))
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3, Ipoint4, Ipoint5, Ipoint6, Ipoint7, Ipoint8, Ipoint9, Ipoint10, Ipoint11, Ipoint12, Ipoint13, Ipoint14, Ipoint15, Ipoint16, Ipoint17, Ipoint18, Ipoint19, Ipoint20, Ipoint21, Ipoint22}
                        point = point1
                    ElseIf intD = 23 Then
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        Dim Ipoint4 As New Point(yyy(4, 1), yyy(4, 2))
                        Dim Ipoint5 As New Point(yyy(5, 1), yyy(5, 2))
                        Dim Ipoint6 As New Point(yyy(6, 1), yyy(6, 2))
                        Dim Ipoint7 As New Point(yyy(7, 1), yyy(7, 2))
                        Dim Ipoint8 As New Point(yyy(8, 1), yyy(8, 2))
                        Dim Ipoint9 As New Point(yyy(9, 1), yyy(9, 2))
                        Dim Ipoint10 As New Point(yyy(10, 1), yyy(10, 2))
                        Dim Ipoint11 As New Point(yyy(11, 1), yyy(11, 2))
                        Dim Ipoint12 As New Point(yyy(12, 1), yyy(12, 2))
                        Dim Ipoint13 As New Point(yyy(13, 1), yyy(13, 2))
                        Dim Ipoint14 As New Point(yyy(14, 1), yyy(14, 2))
                        Dim Ipoint15 As New Point(yyy(15, 1), yyy(15, 2))
                        Dim Ipoint16 As New Point(yyy(16, 1), yyy(16, 2))
                        Dim Ipoint17 As New Point(yyy(17, 1), yyy(17, 2))
                        Dim Ipoint18 As New Point(yyy(18, 1), yyy(18, 2))
                        Dim Ipoint19 As New Point(yyy(19, 1), yyy(19, 2))
                        Dim Ipoint20 As New Point(yyy(20, 1), yyy(20, 2))
                        Dim Ipoint21 As New Point(yyy(21, 1), yyy(21, 2))
                        Dim Ipoint22 As New Point(yyy(22, 1), yyy(22, 2))
                        Dim Ipoint23 As New Point(yyy(23, 1), yyy(23, 2))
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3, Ipoint4, Ipoint5, Ipoint6, Ipoint7, Ipoint8, Ipoint9, Ipoint10, Ipoint11, Ipoint12, Ipoint13, Ipoint14, Ipoint15, Ipoint16, Ipoint17, Ipoint18, Ipoint19, Ipoint20, Ipoint21, Ipoint22, Ipoint23}
                        point = point1
                    ElseIf intD = 24 Then
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        Dim Ipoint4 As New Point(yyy(4, 1), yyy(4, 2))
                        Dim Ipoint5 As New Point(yyy(5, 1), yyy(5, 2))
                        Dim Ipoint6 As New Point(yyy(6, 1), yyy(6, 2))
                        Dim Ipoint7 As New Point(yyy(7, 1), yyy(7, 2))
                        Dim Ipoint8 As New Point(yyy(8, 1), yyy(8, 2))
                        Dim Ipoint9 As New Point(yyy(9, 1), yyy(9, 2))
                        Dim Ipoint10 As New Point(yyy(10, 1), yyy(10, 2))
                        Dim Ipoint11 As New Point(yyy(11, 1), yyy(11, 2))
                        Dim Ipoint12 As New Point(yyy(12, 1), yyy(12, 2))
                        Dim Ipoint13 As New Point(yyy(13, 1), yyy(13, 2))
                        Dim Ipoint14 As New Point(yyy(14, 1), yyy(14, 2))
                        Dim Ipoint15 As New Point(yyy(15, 1), yyy(15, 2))
                        Dim Ipoint16 As New Point(yyy(16, 1), yyy(16, 2))
                        Dim Ipoint17 As New Point(yyy(17, 1), yyy(17, 2))
                        Dim Ipoint18 As New Point(yyy(18, 1), yyy(18, 2))
                        Dim Ipoint19 As New Point(yyy(19, 1), yyy(19, 2))
                        Dim Ipoint20 As New Point(yyy(20, 1), yyy(20, 2))
                        Dim Ipoint21 As New Point(yyy(21, 1), yyy(21, 2))
                        Dim Ipoint22 As New Point(yyy(22, 1), yyy(22, 2))
                        Dim Ipoint23 As New Point(yyy(23, 1), yyy(23, 2))
                        Dim Ipoint24 As New Point(yyy(24, 1), yyy(24, 2))
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3, Ipoint4, Ipoint5, Ipoint6, Ipoint7, Ipoint8, Ipoint9, Ipoint10, Ipoint11, Ipoint12, Ipoint13, Ipoint14, Ipoint15, Ipoint16, Ipoint17, Ipoint18, Ipoint19, Ipoint20, Ipoint21, Ipoint22, Ipoint23, Ipoint24}
                        point = point1
                    ElseIf intD = 25 Then
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        Dim Ipoint4 As New Point(yyy(4, 1), yyy(4, 2))
                        Dim Ipoint5 As New Point(yyy(5, 1), yyy(5, 2))
                        Dim Ipoint6 As New Point(yyy(6, 1), yyy(6, 2))
                        Dim Ipoint7 As New Point(yyy(7, 1), yyy(7, 2))
                        Dim Ipoint8 As New Point(yyy(8, 1), yyy(8, 2))
                        Dim Ipoint9 As New Point(yyy(9, 1), yyy(9, 2))
                        Dim Ipoint10 As New Point(yyy(10, 1), yyy(10, 2))
                        Dim Ipoint11 As New Point(yyy(11, 1), yyy(11, 2))
                        Dim Ipoint12 As New Point(yyy(12, 1), yyy(12, 2))
                        Dim Ipoint13 As New Point(yyy(13, 1), yyy(13, 2))
                        Dim Ipoint14 As New Point(yyy(14, 1), yyy(14, 2))
                        Dim Ipoint15 As New Point(yyy(15, 1), yyy(15, 2))
                        Dim Ipoint16 As New Point(yyy(16, 1), yyy(16, 2))
                        Dim Ipoint17 As New Point(yyy(17, 1), yyy(17, 2))
                        Dim Ipoint18 As New Point(yyy(18, 1), yyy(18, 2))
                        Dim Ipoint19 As New Point(yyy(19, 1), yyy(19, 2))
                        Dim Ipoint20 As New Point(yyy(20, 1), yyy(20, 2))
                        Dim Ipoint21 As New Point(yyy(21, 1), yyy(21, 2))
                        Dim Ipoint22 As New Point(yyy(22, 1), yyy(22, 2))
                        Dim Ipoint23 As New Point(yyy(23, 1), yyy(23, 2))
                        Dim Ipoint24 As New Point(yyy(24, 1), yyy(24, 2))
                        Dim Ipoint25 As New Point(yyy(25, 1), yyy(25, 2))
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3, Ipoint4, Ipoint5, Ipoint6, Ipoint7, Ipoint8, Ipoint9, Ipoint10, Ipoint11, Ipoint12, Ipoint13, Ipoint14, Ipoint15, Ipoint16, Ipoint17, Ipoint18, Ipoint19, Ipoint20, Ipoint21, Ipoint22, Ipoint23, Ipoint24, Ipoint25}
                        point = point1
                    ElseIf intD = 26 Then
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        Dim Ipoint4 As New Point(yyy(4, 1), yyy(4, 2))
                        Dim Ipoint5 As New Point(yyy(5, 1), yyy(5, 2))
                        Dim Ipoint6 As New Point(yyy(6, 1), yyy(6, 2))
                        Dim Ipoint7 As New Point(yyy(7, 1), yyy(7, 2))
                        Dim Ipoint8 As New Point(yyy(8, 1), yyy(8, 2))
                        Dim Ipoint9 As New Point(yyy(9, 1), yyy(9, 2))
                        Dim Ipoint10 As New Point(yyy(10, 1), yyy(10, 2))
                        Dim Ipoint11 As New Point(yyy(11, 1), yyy(11, 2))
                        Dim Ipoint12 As New Point(yyy(12, 1), yyy(12, 2))
                        Dim Ipoint13 As New Point(yyy(13, 1), yyy(13, 2))
                        Dim Ipoint14 As New Point(yyy(14, 1), yyy(14, 2))
                        Dim Ipoint15 As New Point(yyy(15, 1), yyy(15, 2))
                        Dim Ipoint16 As New Point(yyy(16, 1), yyy(16, 2))
                        Dim Ipoint17 As New Point(yyy(17, 1), yyy(17, 2))
                        Dim Ipoint18 As New Point(yyy(18, 1), yyy(18, 2))
                        Dim Ipoint19 As New Point(yyy(19, 1), yyy(19, 2))
                        Dim Ipoint20 As New Point(yyy(20, 1), yyy(20, 2))
                        Dim Ipoint21 As New Point(yyy(21, 1), yyy(21, 2))
                        Dim Ipoint22 As New Point(yyy(22, 1), yyy(22, 2))
                        Dim Ipoint23 As New Point(yyy(23, 1), yyy(23, 2))
                        Dim Ipoint24 As New Point(yyy(24, 1), yyy(24, 2))
                        Dim Ipoint25 As New Point(yyy(25, 1), yyy(25, 2))
                        Dim Ipoint26 As New Point(yyy(26, 1), yyy(26, 2))
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3, Ipoint4, Ipoint5, Ipoint6, Ipoint7, Ipoint8, Ipoint9, Ipoint10, Ipoint11, Ipoint12, Ipoint13, Ipoint14, Ipoint15, Ipoint16, Ipoint17, Ipoint18, Ipoint19, Ipoint20, Ipoint21, Ipoint22, Ipoint23, Ipoint24, Ipoint25, Ipoint26}
                        point = point1
                    ElseIf intD = 27 Then
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        Dim Ipoint4 As New Point(yyy(4, 1), yyy(4, 2))
                        Dim Ipoint5 As New Point(yyy(5, 1), yyy(5, 2))
                        Dim Ipoint6 As New Point(yyy(6, 1), yyy(6, 2))
                        Dim Ipoint7 As New Point(yyy(7, 1), yyy(7, 2))
                        Dim Ipoint8 As New Point(yyy(8, 1), yyy(8, 2))
                        Dim Ipoint9 As New Point(yyy(9, 1), yyy(9, 2))
                        Dim Ipoint10 As New Point(yyy(10, 1), yyy(10, 2))
                        Dim Ipoint11 As New Point(yyy(11, 1), yyy(11, 2))
                        Dim Ipoint12 As New Point(yyy(12, 1), yyy(12, 2))
                        Dim Ipoint13 As New Point(yyy(13, 1), yyy(13, 2))
                        Dim Ipoint14 As New Point(yyy(14, 1), yyy(14, 2))
                        Dim Ipoint15 As New Point(yyy(15, 1), yyy(15, 2))
                        Dim Ipoint16 As New Point(yyy(16, 1), yyy(16, 2))
                        Dim Ipoint17 As New Point(yyy(17, 1), yyy(17, 2))
                        Dim Ipoint18 As New Point(yyy(18, 1), yyy(18, 2))
                        Dim Ipoint19 As New Point(yyy(19, 1), yyy(19, 2))
                        Dim Ipoint20 As New Point(yyy(20, 1), yyy(20, 2))
                        Dim Ipoint21 As New Point(yyy(21, 1), yyy(21, 2))
                        Dim Ipoint22 As New Point(yyy(22, 1), yyy(22, 2))
                        Dim Ipoint23 As New Point(yyy(23, 1), yyy(23, 2))
                        Dim Ipoint24 As New Point(yyy(24, 1), yyy(24, 2))
                        Dim Ipoint25 As New Point(yyy(25, 1), yyy(25, 2))
                        Dim Ipoint26 As New Point(yyy(26, 1), yyy(26, 2))
                        Dim Ipoint27 As New Point(yyy(27, 1), yyy(27, 2))
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3, Ipoint4, Ipoint5, Ipoint6, Ipoint7, Ipoint8, Ipoint9, Ipoint10, Ipoint11, Ipoint12, Ipoint13, Ipoint14, Ipoint15, Ipoint16, Ipoint17, Ipoint18, Ipoint19, Ipoint20, Ipoint21, Ipoint22, Ipoint23, Ipoint24, Ipoint25, Ipoint26, Ipoint27}
                        point = point1
                    ElseIf intD = 28 Then
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        Dim Ipoint4 As New Point(yyy(4, 1), yyy(4, 2))
                        Dim Ipoint5 As New Point(yyy(5, 1), yyy(5, 2))
                        Dim Ipoint6 As New Point(yyy(6, 1), yyy(6, 2))
                        Dim Ipoint7 As New Point(yyy(7, 1), yyy(7, 2))
                        Dim Ipoint8 As New Point(yyy(8, 1), yyy(8, 2))
                        Dim Ipoint9 As New Point(yyy(9, 1), yyy(9, 2))
                        Dim Ipoint10 As New Point(yyy(10, 1), yyy(10, 2))
                        Dim Ipoint11 As New Point(yyy(11, 1), yyy(11, 2))
                        Dim Ipoint12 As New Point(yyy(12, 1), yyy(12, 2))
                        Dim Ipoint13 As New Point(yyy(13, 1), yyy(13, 2))
                        Dim Ipoint14 As New Point(yyy(14, 1), yyy(14, 2))
                        Dim Ipoint15 As New Point(yyy(15, 1), yyy(15, 2))
                        Dim Ipoint16 As New Point(yyy(16, 1), yyy(16, 2))
                        Dim Ipoint17 As New Point(yyy(17, 1), yyy(17, 2))
                        Dim Ipoint18 As New Point(yyy(18, 1), yyy(18, 2))
                        Dim Ipoint19 As New Point(yyy(19, 1), yyy(19, 2))
                        Dim Ipoint20 As New Point(yyy(20, 1), yyy(20, 2))
                        Dim Ipoint21 As New Point(yyy(21, 1), yyy(21, 2))
                        Dim Ipoint22 As New Point(yyy(22, 1), yyy(22, 2))
                        Dim Ipoint23 As New Point(yyy(23, 1), yyy(23, 2))
                        Dim Ipoint24 As New Point(yyy(24, 1), yyy(24, 2))
                        Dim Ipoint25 As New Point(yyy(25, 1), yyy(25, 2))
                        Dim Ipoint26 As New Point(yyy(26, 1), yyy(26, 2))
                        Dim Ipoint27 As New Point(yyy(27, 1), yyy(27, 2))
                        Dim Ipoint28 As New Point(yyy(28, 1), yyy(28, 2))
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3, Ipoint4, Ipoint5, Ipoint6, Ipoint7, Ipoint8, Ipoint9, Ipoint10, Ipoint11, Ipoint12, Ipoint13, Ipoint14, Ipoint15, Ipoint16, Ipoint17, Ipoint18, Ipoint19, Ipoint20, Ipoint21, Ipoint22, Ipoint23, Ipoint24, Ipoint25, Ipoint26, Ipoint27, Ipoint28}
                        point = point1
                    ElseIf intD = 29 Then
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        Dim Ipoint4 As New Point(yyy(4, 1), yyy(4, 2))
                        Dim Ipoint5 As New Point(yyy(5, 1), yyy(5, 2))
                        Dim Ipoint6 As New Point(yyy(6, 1), yyy(6, 2))
                        Dim Ipoint7 As New Point(yyy(7, 1), yyy(7, 2))
                        Dim Ipoint8 As New Point(yyy(8, 1), yyy(8, 2))
                        Dim Ipoint9 As New Point(yyy(9, 1), yyy(9, 2))
                        Dim Ipoint10 As New Point(yyy(10, 1), yyy(10, 2))
                        Dim Ipoint11 As New Point(yyy(11, 1), yyy(11, 2))
                        Dim Ipoint12 As New Point(yyy(12, 1), yyy(12, 2))
                        Dim Ipoint13 As New Point(yyy(13, 1), yyy(13, 2))
                        Dim Ipoint14 As New Point(yyy(14, 1), yyy(14, 2))
                        Dim Ipoint15 As New Point(yyy(15, 1), yyy(15, 2))
                        Dim Ipoint16 As New Point(yyy(16, 1), yyy(16, 2))
                        Dim Ipoint17 As New Point(yyy(17, 1), yyy(17, 2))
                        Dim Ipoint18 As New Point(yyy(18, 1), yyy(18, 2))
                        Dim Ipoint19 As New Point(yyy(19, 1), yyy(19, 2))
                        Dim Ipoint20 As New Point(yyy(20, 1), yyy(20, 2))
                        Dim Ipoint21 As New Point(yyy(21, 1), yyy(21, 2))
                        Dim Ipoint22 As New Point(yyy(22, 1), yyy(22, 2))
                        Dim Ipoint23 As New Point(yyy(23, 1), yyy(23, 2))
                        Dim Ipoint24 As New Point(yyy(24, 1), yyy(24, 2))
                        Dim Ipoint25 As New Point(yyy(25, 1), yyy(25, 2))
                        Dim Ipoint26 As New Point(yyy(26, 1), yyy(26, 2))
                        Dim Ipoint27 As New Point(yyy(27, 1), yyy(27, 2))
                        Dim Ipoint28 As New Point(yyy(28, 1), yyy(28, 2))
                        Dim Ipoint29 As New Point(yyy(29, 1), yyy(29, 2))
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3, Ipoint4, Ipoint5, Ipoint6, Ipoint7, Ipoint8, Ipoint9, Ipoint10, Ipoint11, Ipoint12, Ipoint13, Ipoint14, Ipoint15, Ipoint16, Ipoint17, Ipoint18, Ipoint19, Ipoint20, Ipoint21, Ipoint22, Ipoint23, Ipoint24, Ipoint25, Ipoint26, Ipoint27, Ipoint28, Ipoint29}
                        point = point1
                    ElseIf intD = 30 Then
                        Dim Ipoint1 As New Point(yyy(1, 1), yyy(1, 2))
                        Dim Ipoint2 As New Point(yyy(2, 1), yyy(2, 2))
                        Dim Ipoint3 As New Point(yyy(3, 1), yyy(3, 2))
                        Dim Ipoint4 As New Point(yyy(4, 1), yyy(4, 2))
                        Dim Ipoint5 As New Point(yyy(5, 1), yyy(5, 2))
                        Dim Ipoint6 As New Point(yyy(6, 1), yyy(6, 2))
                        Dim Ipoint7 As New Point(yyy(7, 1), yyy(7, 2))
                        Dim Ipoint8 As New Point(yyy(8, 1), yyy(8, 2))
                        Dim Ipoint9 As New Point(yyy(9, 1), yyy(9, 2))
                        Dim Ipoint10 As New Point(yyy(10, 1), yyy(10, 2))
                        Dim Ipoint11 As New Point(yyy(11, 1), yyy(11, 2))
                        Dim Ipoint12 As New Point(yyy(12, 1), yyy(12, 2))
                        Dim Ipoint13 As New Point(yyy(13, 1), yyy(13, 2))
                        Dim Ipoint14 As New Point(yyy(14, 1), yyy(14, 2))
                        Dim Ipoint15 As New Point(yyy(15, 1), yyy(15, 2))
                        Dim Ipoint16 As New Point(yyy(16, 1), yyy(16, 2))
                        Dim Ipoint17 As New Point(yyy(17, 1), yyy(17, 2))
                        Dim Ipoint18 As New Point(yyy(18, 1), yyy(18, 2))
                        Dim Ipoint19 As New Point(yyy(19, 1), yyy(19, 2))
                        Dim Ipoint20 As New Point(yyy(20, 1), yyy(20, 2))
                        Dim Ipoint21 As New Point(yyy(21, 1), yyy(21, 2))
                        Dim Ipoint22 As New Point(yyy(22, 1), yyy(22, 2))
                        Dim Ipoint23 As New Point(yyy(23, 1), yyy(23, 2))
                        Dim Ipoint24 As New Point(yyy(24, 1), yyy(24, 2))
                        Dim Ipoint25 As New Point(yyy(25, 1), yyy(25, 2))
                        Dim Ipoint26 As New Point(yyy(26, 1), yyy(26, 2))
                        Dim Ipoint27 As New Point(yyy(27, 1), yyy(27, 2))
                        Dim Ipoint28 As New Point(yyy(28, 1), yyy(28, 2))
                        Dim Ipoint29 As New Point(yyy(29, 1), yyy(29, 2))
                        Dim Ipoint30 As New Point(yyy(30, 1), yyy(30, 2))
                        Dim point1() As Point = {Ipoint1, Ipoint2, Ipoint3, Ipoint4, Ipoint5, Ipoint6, Ipoint7, Ipoint8, Ipoint9, Ipoint10, Ipoint11, Ipoint12, Ipoint13, Ipoint14, Ipoint15, Ipoint16, Ipoint17, Ipoint18, Ipoint19, Ipoint20, Ipoint21, Ipoint22, Ipoint23, Ipoint24, Ipoint25, Ipoint26, Ipoint27, Ipoint28, Ipoint29, Ipoint30}
                        point = point1
                    End If
                    ' The fill runs before the hatch and the outline, as for the other shapes.
                    sb = New SolidBrush(Color.White)

                    If GRIDinsatuCHK = False Then g.FillPolygon(sb, point)

                    ' Here the balcony hatch sits inside each colour branch, but the order within
                    ' each branch is the same as in the other passes.
                    If Checkカラー印刷.Checked = True Then
                        ' jj comes from the first vertex line of this area, so the balcony test
                        ' applies to the whole polygon.
                        If jj = "Bal" And BalPriChk = False Then
                            hb = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, _
                            Color.White)
                            g.FillPolygon(hb, point)
                        End If
                        ' The label brush is set after the fill and before the outline. The
                        ' outline uses pn, so the timing of sb does not affect it.
                        sb = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
                        pn = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                        pn.Width = 20
                        ' The outline closes from the last vertex back to the first.
                        g.DrawPolygon(pn, point)
                    Else

                        If jj = "Bal" And BalPriChk = False Then
                            hb = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, _
                            Color.White)
                            g.FillPolygon(hb, point)
                        End If
                        ' The black label brush is used by DrawString below when colour printing
                        ' is off.
                        sb = New SolidBrush(Color.Black)
                        pn = New Pen(Brushes.Black)
                        pn.Width = 20
                        g.DrawPolygon(pn, point)
                    End If

                    ' Same label height rule as above: 800 / (1 + GridBairitu), reduced by 1.4 and
                    ' truncated when HeimenBairitu is 1.4.
                    g2Hi = 800 / (1 + GridBairitu)
                    If HeimenBairitu = 1.4 Then g2Hi = Fix(g2Hi / 1.4)

                    ' The same two-face choice is made as in the other passes.
                    If InsatuFont = "ＭＳ ゴシック" Then
                        sf = New Font("ＭＳ Ｐゴシック", g2Hi)
                    Else
                        sf = New Font("ＭＳ Ｐ明朝", g2Hi)
                    End If

                    ' SitumeiHyoji was set from the first line of this polygon, whereas the
                    ' triangle pass reads it from the third.
                    If (JUNKabeHyojiCHK = False Or (JUNKabeHyojiCHK = True And SitumeiHyojiDesu = 1)) And SitumeiHyoji <> 1 Then
                        ' The flip is made before the measurement so the size matches the drawn
                        ' text.
                        g.ScaleTransform(1, -1)
                        ' The wider 3000 limit allows longer polygon labels before they wrap.
                        Dim sizeFt As SizeF = g.MeasureString(jj, sf, 3000, strFormat)
                        ' Half the measured size is rounded before it is subtracted. Example: a
                        ' width of 301 gives 150.5, which rounds to 150 (ties go to the even
                        ' number), so x = kx1 - 150.
                        Dim x As Single = kx1 - Math.Round(sizeFt.Width / 2, 0)
                        ' Example: ky1 2000 and a height of 401 give 200.5, which rounds to 200,
                        ' so y = -2200 in the flipped space.
                        Dim y As Single = -ky1 - Math.Round(sizeFt.Height / 2, 0)
                        ' jj is drawn with the label brush chosen in the colour branch above.
                        g.DrawString(jj, sf, sb, x, y)
                        ' This restores the transform before the next polygon, and leaves it
                        ' unflipped when the method ends.
                        g.ScaleTransform(1, -1)
                    End If
                End If
' The jump target for areas with more than 30 lines. It skips all drawing for that area and moves
' on to the next j.
L3:
            Next
        End If
    End Sub

End Class
