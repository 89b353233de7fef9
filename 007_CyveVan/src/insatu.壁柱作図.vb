' Draws one floor's walls, markings, legend and hold-down symbol onto a Graphics surface for
' printing. It first runs a licence gate that reads a temp work file, running processes or
' per-user registry values and can close the form. It then walks the shared CadData rows several
' times. The passes are, in order: wall bodies and their labels and brace marks, pillar circles,
' corner squares, and a legend row whose boxes are placed relative to ww_width and ww_height. All
' text is drawn inside paired ScaleTransform(1, -1) calls, so every flip must be matched by a
' second flip before the next shape is drawn. The pen, brush and font are reused and replaced many
' times, and each replacement disposes the old object first.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub 壁柱作図(ByVal g As Graphics)
        Dim Gpn As Pen
        Dim OldGpn As Pen
        Dim Sbrush As SolidBrush
        ' Scratch coordinates: indexes 1 to 4 hold a row's start X, start Y, end X and end Y.
        ' Indexes 5 and 6 hold the perpendicular offset for slanted outlines. Index 0 is never
        ' used.
        Dim dd(6) As Single
        Dim i, j As Integer
        Dim Fsize As Single
        Dim insatuF As System.Drawing.Font
        Dim RotateX As Single
        Dim RotateY As Single
        Dim Radian As Double
        Dim Kakudo As Double
        ' One default StringFormat is shared by every MeasureString call below, and each call caps
        ' the layout width at 2000.
        Dim sfmt As New StringFormat()
        Dim MSizeF As SizeF
        Dim PGName As String
        Dim p As Process
        Dim sss As Integer

        Dim FileDateChk As Date
        Dim ReadDate As Byte()
        Dim key As Microsoft.Win32.RegistryKey

        ' dx, dy and ss are Object, so the slanted-wall arithmetic runs late-bound and the results
        ' are converted back to Single when stored in dd.
        Dim dx, dy, ss As Object


        ' The starting pen and brush are black placeholders. Each later colour change disposes the
        ' current object before assigning a new one, and the end of the method disposes the last
        ' pair.
        Gpn = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Sbrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Fsize = 9
        ' This size-9 font only exists until the size is computed from GridBairitu further down,
        ' where it is disposed and rebuilt.
        insatuF = New System.Drawing.Font(InsatuFont, Fsize, System.Drawing.FontStyle.Regular)


        ' One Rectangle is reused for the vertical and horizontal wall outlines and for the legend
        ' boxes. Each use overwrites all four fields, so no earlier value leaks through.
        Dim d As New Rectangle


        '-----------------PASSWORD CHK ----------------------START
        If PTypeChk <> 1 Then

            ' The gate runs whenever PTypeChk is not 1. If any of the three helper executables
            ' sits beside the application, the work-file route is used; otherwise the registry
            ' route below is used.
            If Not (Dir(Application.StartupPath & "\" & "Ka5HspCk2.exe", FileAttribute.Normal) = "") Or
                Not (Dir(Application.StartupPath & "\" & "Ka5HspCk1.exe", FileAttribute.Normal) = "") Or
                Not (Dir(Application.StartupPath & "\" & "Ka5HspCk3.exe", FileAttribute.Normal) = "") Then
                ' If the work file is missing, PTypeChk is set to 1 and the form is closed at the
                ' end of the gate.
                If (Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "") Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    ' The work file is read strictly line by line: program name, then management
                    ' ID, then a date, and it is closed immediately afterwards.
                    PGName = LineInput(fileNO)  'プログラム名称
                    USBID = LineInput(fileNO)   '管理ＩＤ
                    ' The third line is converted implicitly from String to Date, so a malformed
                    ' line throws here rather than failing the date comparison.
                    FileDateChk = LineInput(fileNO)
                    FileClose(fileNO)

                    ' The program name picks which helper process must be running and which fixed
                    ' value PTypeChk receives. Any other name falls through to PTypeChk = 1.
                    If PGName = "一般壁量計算" Then

                        ' Every running process is scanned. The first one whose name matches
                        ' decides the result, and the GoTo leaves the loop so the fallback
                        ' assignment after it is skipped.
                        For Each p In System.Diagnostics.Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries, so only a file
                                ' date on the same day as Datechk gives 0 and passes. A difference
                                ' of one day in either direction closes the form.
                                If Math.Abs(DateDiff("d", Datechk, FileDateChk)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Call Me.Close()
                                End If
                                GoTo Pass_Kaku
                            End If
                        Next
                        ' This line is reached only when no matching process was found during the
                        ' scan.
                        PTypeChk = 1
Pass_Kaku:

                    ElseIf PGName = "一般壁量計算Pro" Then
                        For Each p In System.Diagnostics.Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, FileDateChk)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Call Me.Close()
                                End If
                                GoTo Pass_Prokaku2
                            End If
                        Next
                        PTypeChk = 1
Pass_Prokaku2:
                    ElseIf PGName = "性能表示計算" Then

                        For Each p In System.Diagnostics.Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, FileDateChk)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Call Me.Close()
                                End If
                                GoTo Pass_HeikinGairyou
                            End If
                        Next
                        PTypeChk = 1
Pass_HeikinGairyou:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If


            Else

                ' The registry route reads a stored value through GetSetting. An empty result
                ' closes the form. Otherwise the value is treated as Base64-encoded UTF-8 text.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then Call Me.Close()
                ' FromBase64String throws a FormatException if the stored setting is not valid
                ' Base64.
                ReadDate = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(ReadDate)


                'プロダクトキーから元に戻す
                Time_PASSWORD1(0) = ""
                ' Time_PASSWORD1(0) is rebuilt from four settings. Only those exactly four
                ' characters long contribute, each giving its second and third characters. For
                ' example, four valid settings give an eight-character result, while a missing one
                ' shortens it.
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
                '
                Time_PASSWORD1(3) = ""
                ' The same middle-two-characters rule rebuilds Time_PASSWORD1(3) from four values
                ' under the abhKbPw subkey of the current user's registry hive.
                key = Microsoft.Win32.Registry.CurrentUser
                key = key.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""

                ' When the subkey does not exist, Time_PASSWORD1(3) and Time_PASSWORD1(2) stay
                ' empty strings.
                If key Is Nothing Then
                Else
                    W = CType(key.GetValue("ProNo01"), String)
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = CType(key.GetValue("ProNo02"), String)
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CType(key.GetValue("ProNo03"), String)
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CType(key.GetValue("ProNo04"), String)
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If

                    ' Time_PASSWORD1(2) joins three registry values with hyphens, so values "X",
                    ' "Y" and "Z" become "X-Y-Z".
                    Time_PASSWORD1(2) = CType(key.GetValue("ProNo08"), String)
                    W = CType(key.GetValue("ProNo09"), String)
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = CType(key.GetValue("ProNo10"), String)
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                '
                '
                PTypeChk = 1
                ' PTypeChk is preset to 1, so the form closes unless PasswordCHK28 changes it.
                ' That routine is only called when the decoded text is non-empty.
                If PASSWORD1 <> "" Then Call PasswordCHK28()
                If PTypeChk = 1 Then Call Me.Close()

            End If
            If PTypeChk = 1 Then Call Me.Close()

        End If

        '------------------PASSWORD CHK ------------------------END

        Fsize = 600 / (1 + GridBairitu)
        If HeimenBairitu = 1.4 Then
            Fsize = Fix(Fsize / 1.4)
        End If

        ' The placeholder font is disposed before it is replaced, because the variable is
        ' reassigned several times in this method.
        insatuF.Dispose()
        ' Only the exact font name "ＭＳ ゴシック" selects the proportional gothic face; every other
        ' InsatuFont value prints in the proportional mincho face.
        If InsatuFont = "ＭＳ ゴシック" Then
            insatuF = New System.Drawing.Font("ＭＳ Ｐゴシック", Fsize, System.Drawing.FontStyle.Regular)
        Else
            insatuF = New System.Drawing.Font("ＭＳ Ｐ明朝", Fsize, System.Drawing.FontStyle.Regular)
        End If

        ' With no rows, every per-row pass is skipped, but execution still reaches the legend
        ' section after this block.
        If LineCount <> 0 Then
            ' For timber-frame layouts, a 20-wide white line first covers each wall centreline on
            ' this level, so the outline drawn in the next pass shows a hollow body.
            If maincad.Check枠組壁工法.Checked Then
                For i = 1 To LineCount
                    ' Walls are rows with CadData(i, 0) = 4 whose level field CadData(i, 8) equals
                    ' MMkai. The same level test selects rows of types 41, 6 and 9 below.
                    If CadData(i, 8) = MMkai And CadData(i, 0) = 4 Then
                        Gpn.Dispose()
                        Gpn = New Pen(Brushes.White)
                        Gpn.Width = 20
                        For j = 1 To 4
                            dd(j) = Val(CadData(i, j))
                        Next j
                        '通常壁
                        g.DrawLine(Gpn, dd(1), dd(2), dd(3), dd(4))
                    End If
                Next i
            End If

            ' The main pass draws each wall body. It then optionally draws its rating label and
            ' brace mark, and also handles type 41 and type 6 rows on this level.
            For i = 1 To LineCount
                If CadData(i, 8) = MMkai And CadData(i, 0) = 4 Then
                    ' The current pen is remembered so it can be disposed only if a new pen
                    ' actually replaces it.
                    OldGpn = Gpn
                    If maincad.Check枠組壁工法.Checked Then
                        If Checkカラー印刷.Checked Then
                            ' Colour codes 10 to 20 in CadData(i, 7) each map to a fixed colour.
                            ' Any other code leaves Gpn as the previous pen, which is why the
                            ' IsNot test follows.
                            If CadData(i, 7) = 10 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(255, 153, 204)))
                            If CadData(i, 7) = 11 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(153, 102, 50)))
                            If CadData(i, 7) = 12 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(0, 255, 255)))
                            If CadData(i, 7) = 13 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(255, 0, 102)))
                            If CadData(i, 7) = 14 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(51, 255, 51)))
                            If CadData(i, 7) = 15 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(153, 0, 204)))
                            If CadData(i, 7) = 16 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(204, 0, 0)))
                            If CadData(i, 7) = 17 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(0, 102, 50)))
                            If CadData(i, 7) = 18 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                            If CadData(i, 7) = 19 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                            If CadData(i, 7) = 20 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(119, 119, 119)))
                        Else
                            Gpn = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
                        End If
                        ' Disposing OldGpn when no colour code matched would dispose the pen about
                        ' to be used, so the reference check is required.
                        If Gpn IsNot OldGpn Then OldGpn.Dispose()

                        ' Timber-frame walls are drawn as 150-wide outlines with a 40-wide pen
                        ' instead of a thick centreline.
                        Gpn.Width = 40	'---0804
                        '縦壁
                        If CadData(i, 1) = CadData(i, 3) Then
                            ' A vertical wall, where both X values are equal, becomes a rectangle
                            ' centred on its X: X minus 75 with width 150. Its Y runs from the
                            ' lower end over the absolute length.
                            d.X = Val(CadData(i, 1)) - 75	'----切欠4
                            d.Y = Math.Min(Val(CadData(i, 2)), Val(CadData(i, 4)))
                            d.Width = 150  '----切欠4

                            ' Int truncates the length toward negative infinity before it is
                            ' stored in the integer rectangle, so fractional coordinates lose up
                            ' to one unit.
                            d.Height = Int(Math.Abs(Val(CadData(i, 2)) - Val(CadData(i, 4))))   '--0725
                            g.DrawRectangle(Gpn, d)
                            ''横壁
                        ElseIf CadData(i, 2) = CadData(i, 4) Then
                            ' A horizontal wall, where both Y values are equal, is outlined the
                            ' same way with the 150 width applied across Y.
                            d.X = Math.Min(Val(CadData(i, 1)), Val(CadData(i, 3)))
                            d.Y = Val(CadData(i, 2)) - 75     '----切欠4
                            d.Width = Int(Math.Abs(Val(CadData(i, 1)) - Val(CadData(i, 3))))    '--0725
                            d.Height = 150  '----切欠4
                            g.DrawRectangle(Gpn, d)	'---0804
                            ''傾斜壁
                        Else
                            ' A slanted wall cannot use an axis-aligned rectangle, so its outline
                            ' is built from four lines offset 75 to each side.
                            dx = Val(CadData(i, 1)) - Val(CadData(i, 3))    '----切欠4
                            dy = Val(CadData(i, 2)) - Val(CadData(i, 4))		'---0804
                            ' ss scales the wall vector down to length 75. For a wall from (0,0)
                            ' to (300,400): dx = -300, dy = -400, length 500, ss = 0.15, giving
                            ' dd(5) = -45 and dd(6) = -60. The offset (dd(6), -dd(5)) = (-60, 45)
                            ' then has length 75 and is perpendicular to the wall.
                            ss = 75 / Math.Sqrt((dx ^ 2) + (dy ^ 2))
                            For j = 1 To 4
                                dd(j) = Val(CadData(i, j))
                            Next j
                            dd(5) = dx * ss       '----切欠4
                            dd(6) = dy * ss       '----切欠4

                            ' These are the two long sides, one shifted +(dd6, -dd5) and one
                            ' shifted -(dd6, -dd5) from the centreline.
                            g.DrawLine(Gpn, dd(1) + dd(6), dd(2) - dd(5), dd(3) + dd(6), dd(4) - dd(5))
                            g.DrawLine(Gpn, dd(1) - dd(6), dd(2) + dd(5), dd(3) - dd(6), dd(4) + dd(5))

                            ' These two end caps join the sides at the start and end points and
                            ' close the outline.
                            g.DrawLine(Gpn, dd(1) + dd(6), dd(2) - dd(5), dd(1) - dd(6), dd(2) + dd(5))
                            g.DrawLine(Gpn, dd(3) + dd(6), dd(4) - dd(5), dd(3) - dd(6), dd(4) + dd(5))	'---0804

                        End If
                    Else
                        ' Conventional walls use the same 10 to 20 colour table when colour
                        ' printing is on. In monochrome, KabeIroChk chooses black or grey.
                        If Checkカラー印刷.Checked Then
                            If CadData(i, 7) = 10 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(255, 153, 204)))
                            If CadData(i, 7) = 11 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(153, 102, 50)))
                            If CadData(i, 7) = 12 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(0, 255, 255)))
                            If CadData(i, 7) = 13 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(255, 0, 102)))
                            If CadData(i, 7) = 14 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(51, 255, 51)))
                            If CadData(i, 7) = 15 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(153, 0, 204)))
                            If CadData(i, 7) = 16 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(204, 0, 0)))
                            If CadData(i, 7) = 17 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(0, 102, 50)))
                            If CadData(i, 7) = 18 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                            If CadData(i, 7) = 19 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                            If CadData(i, 7) = 20 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(119, 119, 119)))
                        Else
                            If KabeIroChk = True Then
                                Gpn = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
                            Else
                                Gpn = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                            End If
                        End If
                        If Gpn IsNot OldGpn Then OldGpn.Dispose()


                        ' The centreline width is 60 in the alternate display mode set by
                        ' JUNKabeHyojiCHK. Otherwise it is 80 or 120, depending on KabeHotomeChk.
                        If JUNKabeHyojiCHK = True Then
                            Gpn.Width = 60
                        Else
                            If KabeHotomeChk = False Then
                                Gpn.Width = 80
                            Else
                                Gpn.Width = 120
                            End If
                        End If

                        '通常壁
                        For j = 1 To 4
                            dd(j) = Val(CadData(i, j))
                        Next j
                        ' The wall is one thick centreline with a 160-square black block at each
                        ' end, centred on the endpoint by the minus-80 offsets.
                        g.DrawLine(Gpn, dd(1), dd(2), dd(3), dd(4))

                        g.FillRectangle(Brushes.Black, dd(1) - 80, dd(2) - 80, 160, 160)
                        g.FillRectangle(Brushes.Black, dd(3) - 80, dd(4) - 80, 160, 160)

                    End If

                    ' Labels are only drawn when KabeBairituHyojiChk is set and JUNKabeHyojiCHK is
                    ' off. Every Continue For that skips a label must stay before the
                    ' ScaleTransform flip, or the flips would become unpaired.
                    If KabeBairituHyojiChk = True And JUNKabeHyojiCHK = False Then
                        If Miman900Chk = False Then
                            ' SumSyahen is the wall length truncated to an integer. For example,
                            ' (0,0) to (600,800) gives 1000, while (0,0) to (500,600) gives 781,
                            ' which counts as short.
                            SumSyahen = Fix(Math.Sqrt(((CadData(i, 3) - CadData(i, 1)) ^ 2) + ((CadData(i, 4) - CadData(i, 2)) ^ 2)))
                            ' A wall shorter than 899 is labelled only when DFRenkabe is on and
                            ' Renkabe is still True after RenkabeChk runs on the copied row
                            ' fields. Otherwise the row is skipped.
                            If SumSyahen < 899 Then
                                If DFRenkabe = True Then
                                    RenkabeDATAChk(0) = CadData(i, 0)
                                    RenkabeDATAChk(1) = CadData(i, 1)
                                    RenkabeDATAChk(2) = CadData(i, 2)
                                    RenkabeDATAChk(3) = CadData(i, 3)
                                    RenkabeDATAChk(4) = CadData(i, 4)
                                    RenkabeDATAChk(5) = CadData(i, 8)
                                    RenkabeDATAChk(6) = CadData(i, 12)
                                    Call RenkabeChk()
                                    If Renkabe = False Then Continue For
                                Else
                                    Continue For
                                End If
                            End If
                        End If

                        ' This flips Y so text renders upright. Under the flip, a drawing Y of y
                        ' is addressed as -y, which is why every text Y below is negated.
                        g.ScaleTransform(1, -1)		'---0804

                        Sbrush.Dispose()
                        Sbrush = New SolidBrush(Color.Black)
                        ' Str of a whole number has no decimal point, so a value like 2 is
                        ' formatted as "2.0". A value like 2.5 is kept as it is.
                        If InStr(Str(CadData(i, 9)), ".") = 0 Then
                            W = Format(CadData(i, 9), "0.0")
                        Else
                            W = CadData(i, 9)
                        End If
                        ' Rows with CadData(i, 10) = 30 get a prefix: 0 gives "特", and 1 to 20
                        ' give the letters A to T. For example, a value of 3 with a rating of 2
                        ' prints "C2.0".
                        If CadData(i, 10) = 30 Then

                            If CadData(i, 15) = 0 Then
                                W = "特" & W
                            Else
                                If CadData(i, 15) = 1 Then W = "A" & W
                                If CadData(i, 15) = 2 Then W = "B" & W
                                If CadData(i, 15) = 3 Then W = "C" & W
                                If CadData(i, 15) = 4 Then W = "D" & W
                                If CadData(i, 15) = 5 Then W = "E" & W
                                If CadData(i, 15) = 6 Then W = "F" & W
                                If CadData(i, 15) = 7 Then W = "G" & W
                                If CadData(i, 15) = 8 Then W = "H" & W
                                If CadData(i, 15) = 9 Then W = "I" & W
                                If CadData(i, 15) = 10 Then W = "J" & W
                                If CadData(i, 15) = 11 Then W = "K" & W
                                If CadData(i, 15) = 12 Then W = "L" & W
                                If CadData(i, 15) = 13 Then W = "M" & W
                                If CadData(i, 15) = 14 Then W = "N" & W
                                If CadData(i, 15) = 15 Then W = "O" & W
                                If CadData(i, 15) = 16 Then W = "P" & W
                                If CadData(i, 15) = 17 Then W = "Q" & W
                                If CadData(i, 15) = 18 Then W = "R" & W
                                If CadData(i, 15) = 19 Then W = "S" & W
                                If CadData(i, 15) = 20 Then W = "T" & W
                            End If


                        End If

                        ' CadData(i, 12) picks the label layout: 1 is horizontal, 2 is vertical,
                        ' and any other value is slanted. For the horizontal case, the text's
                        ' bottom edge sits 50 above the end point's Y, centred on the wall's
                        ' midpoint.
                        If CadData(i, 12) = 1 Then
                            MSizeF = g.MeasureString(W, insatuF, 2000, sfmt)
                            RotateX = (Val(CadData(i, 1)) + Val(CadData(i, 3))) / 2 - (MSizeF.Width / 2)
                            RotateY = -Val(CadData(i, 4)) - 50 - MSizeF.Height
                            g.DrawString(W, insatuF, Sbrush, RotateX, RotateY)
                        ElseIf CadData(i, 12) = 2 Then
                            ' For a vertical wall, the origin moves to the wall's midpoint and the
                            ' text is rotated -90. It is then centred along the wall and set 50
                            ' plus its height off it.
                            MSizeF = g.MeasureString(W, insatuF, 2000, sfmt)
                            RotateX = Val(CadData(i, 3))
                            RotateY = -(Val(CadData(i, 2)) + Val(CadData(i, 4))) / 2
                            ' The transform is built as translate then rotate, and undone as
                            ' rotate back then translate back. Undoing in any other order would
                            ' leave the later drawing displaced.
                            g.TranslateTransform(RotateX, RotateY)
                            g.RotateTransform(-90)
                            g.DrawString(W, insatuF, Sbrush, -(MSizeF.Width / 2), -MSizeF.Height - 50)	'---0804

                            g.RotateTransform(90)
                            g.TranslateTransform(-RotateX, -RotateY)
                        Else
                            MSizeF = g.MeasureString(W, insatuF, 2000, sfmt)
                            ' The label angle comes from atan of the slope. The divisor is the X
                            ' difference, so only the rows that reach this branch use it.
                            Radian = (Val(CadData(i, 4)) - Val(CadData(i, 2))) / (Val(CadData(i, 3)) - Val(CadData(i, 1)))
                            Radian = Math.Atan(Radian)
                            ' Truncating to a tenth of a degree: a slope of -3 gives atan =
                            ' -71.565°, and Fix(-715.65) / 10 = -71.5.
                            Kakudo = Fix(Radian * 1800 / Math.PI) / 10
                            '-45～-90の場合
                            If Kakudo < -45 And Kakudo > -90 Then
                                Kakudo = 180 + Kakudo
                            End If
                            RotateX = (Val(CadData(i, 1)) + Val(CadData(i, 3))) / 2
                            RotateY = -(Val(CadData(i, 2)) + Val(CadData(i, 4))) / 2
                            g.TranslateTransform(RotateX, RotateY)
                            g.RotateTransform(-Kakudo)
                            g.DrawString(W, insatuF, Sbrush, -(MSizeF.Width / 2), -MSizeF.Height - 50)	'---0804
                            g.RotateTransform(Kakudo)
                            g.TranslateTransform(-RotateX, -RotateY)
                        End If

                        ' This second flip restores the orientation from before the label, so the
                        ' brace marks that follow use unflipped coordinates.
                        g.ScaleTransform(1, -1)		'---0804
                        '筋交表示
                        If maincad.Check枠組壁工法.Checked = False And Sujikai3kaku = 1 And Kaidate < 2 Then	'---0809

                            ' The Object arrays hold the rotated triangle points late-bound; the
                            ' dj arrays copy them into Single values for DrawLine.
                            Dim dd5(4), dd6(4) As Object		'---0822
                            Dim dj1(4), dj2(4) As Single
                            Dim jj1 As Object
                            Dim jj3, jj4 As Object
                            Dim jj6 As Single
                            ' The wall pen is disposed here and replaced by a thin red or black
                            ' pen for the marks.
                            Gpn.Dispose()

                            If Checkカラー印刷.Checked Then
                                Gpn = New Pen(Brushes.Red)
                            Else
                                Gpn = New Pen(Brushes.Black)
                            End If

                            Gpn.Width = 20

                            ' SujikaiZusi copies the brace code, endpoints, sub-code and
                            ' orientation. Code 30 defers to the sub-code in SujikaiZusi(5) to
                            ' choose one of the three mark groups.
                            SujikaiZusi(0) = CadData(i, 10)
                            SujikaiZusi(1) = CadData(i, 1)
                            SujikaiZusi(2) = CadData(i, 2)
                            SujikaiZusi(3) = CadData(i, 3)
                            SujikaiZusi(4) = CadData(i, 4)
                            SujikaiZusi(5) = CadData(i, 11)
                            SujikaiZusi(6) = CadData(i, 12)

                            'X軸に対し鋭角な角度に筋交が入っている場合			'---0804
                            If SujikaiZusi(0) = 1 Or SujikaiZusi(0) = 5 Or SujikaiZusi(0) = 9 Or SujikaiZusi(0) = 12 Or SujikaiZusi(0) = 14 _
                            Or (SujikaiZusi(0) = 30 And (SujikaiZusi(5) = 1 Or SujikaiZusi(5) = 4 Or SujikaiZusi(5) = 7)) Then
                                '筋交が＼に入っている場合									'---0804
                                If SujikaiZusi(6) = 2 Then
                                    ' On a vertical wall the mark is a triangle with its apex at
                                    ' the wall midpoint and a 200-wide base 200 below it. The ±100
                                    ' offsets set the half-width.
                                    jj6 = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                                    dd(1) = Val(SujikaiZusi(1))
                                    g.DrawLine(Gpn, dd(1), jj6, dd(1) - 100, jj6 - 200)
                                    g.DrawLine(Gpn, dd(1), jj6, dd(1) + 100, jj6 - 200)
                                    g.DrawLine(Gpn, dd(1) - 100, jj6 - 200, dd(1) + 100, jj6 - 200)
                                    '筋交が－入っている場合
                                ElseIf SujikaiZusi(6) = 1 Then
                                    ' On a horizontal wall the triangle apex sits at the midpoint
                                    ' and its base stands 200 to the left, spanning ±100 in Y.
                                    jj6 = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                                    dd(2) = Int(Val(SujikaiZusi(2)))
                                    g.DrawLine(Gpn, jj6, dd(2), jj6 - 200, dd(2) + 100)
                                    g.DrawLine(Gpn, jj6, dd(2), jj6 - 200, dd(2) - 100)
                                    g.DrawLine(Gpn, jj6 - 200, dd(2) - 100, jj6 - 200, dd(2) + 100)

                                ElseIf SujikaiZusi(6) = 4 Then
                                    ' Orientation 4 measures the angle from the Y axis: jj1 is dx
                                    ' / dy, so jj3 and jj4 are the cosine and sine of the wall's
                                    ' tilt from vertical.
                                    dd5(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                                    dd6(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                                    jj1 = (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1))) / (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2)))
                                    jj3 = Math.Cos(Math.Atan(jj1))
                                    jj4 = Math.Sin(Math.Atan(jj1))
                                    ' The two base corners lie 200 behind the midpoint along the
                                    ' wall and ±100 across it. With zero tilt (jj3 = 1, jj4 = 0)
                                    ' they become (cx±100, cy-200), which matches the
                                    ' vertical-wall triangle.
                                    dd5(1) = (100 * jj3) - (200 * jj4) + dd5(0)
                                    dd6(1) = (-100 * jj4) - (200 * jj3) + dd6(0)
                                    dd5(2) = (-100 * jj3) - (200 * jj4) + dd5(0)
                                    dd6(2) = (100 * jj4) - (200 * jj3) + dd6(0)

                                    dj1(0) = dd5(0)
                                    dj2(0) = dd6(0)
                                    dj1(1) = dd5(1)
                                    dj2(1) = dd6(1)
                                    dj1(2) = dd5(2)
                                    dj2(2) = dd6(2)
                                    g.DrawLine(Gpn, dj1(0), dj2(0), dj1(1), dj2(1))
                                    g.DrawLine(Gpn, dj1(0), dj2(0), dj1(2), dj2(2))
                                    g.DrawLine(Gpn, dj1(1), dj2(1), dj1(2), dj2(2))
                                ElseIf SujikaiZusi(6) = 3 Then
                                    ' Orientation 3 measures the angle from the X axis: jj1 is dy
                                    ' / dx.
                                    dd5(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                                    dd6(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                                    jj1 = (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2))) / (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1)))
                                    jj3 = Math.Cos(Math.Atan(jj1))
                                    jj4 = Math.Sin(Math.Atan(jj1))

                                    ' With zero tilt, these corners become (cx-200, cy±100), which
                                    ' matches the horizontal-wall triangle, so rotation only tilts
                                    ' the same shape.
                                    dd5(1) = (-200 * jj3) - (100 * jj4) + dd5(0)
                                    dd6(1) = (-200 * jj4) + (100 * jj3) + dd6(0)
                                    dd5(2) = (-200 * jj3) + (100 * jj4) + dd5(0)
                                    dd6(2) = (-200 * jj4) - (100 * jj3) + dd6(0)

                                    dj1(0) = dd5(0)
                                    dj2(0) = dd6(0)
                                    dj1(1) = dd5(1)
                                    dj2(1) = dd6(1)
                                    dj1(2) = dd5(2)
                                    dj2(2) = dd6(2)
                                    g.DrawLine(Gpn, dj1(0), dj2(0), dj1(1), dj2(1))
                                    g.DrawLine(Gpn, dj1(0), dj2(0), dj1(2), dj2(2))
                                    g.DrawLine(Gpn, dj1(1), dj2(1), dj1(2), dj2(2))

                                End If
                                '筋違いが／入っている場合
                            ElseIf SujikaiZusi(0) = 2 Or SujikaiZusi(0) = 6 Or SujikaiZusi(0) = 10 Or SujikaiZusi(0) = 13 Or SujikaiZusi(0) = 15 _
                            Or (SujikaiZusi(0) = 30 And (SujikaiZusi(5) = 2 Or SujikaiZusi(5) = 5 Or SujikaiZusi(5) = 8)) Then
                                ' The second group mirrors the first: each triangle points the
                                ' opposite way, with its base 200 on the positive side of the
                                ' midpoint.
                                If SujikaiZusi(6) = 2 Then
                                    jj6 = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                                    dd(1) = Val(SujikaiZusi(1))
                                    g.DrawLine(Gpn, dd(1), jj6, dd(1) - 100, jj6 + 200)
                                    g.DrawLine(Gpn, dd(1), jj6, dd(1) + 100, jj6 + 200)
                                    g.DrawLine(Gpn, dd(1) - 100, jj6 + 200, dd(1) + 100, jj6 + 200)
                                ElseIf SujikaiZusi(6) = 1 Then
                                    jj6 = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                                    dd(2) = Val(SujikaiZusi(2))
                                    g.DrawLine(Gpn, jj6, dd(2), jj6 + 200, dd(2) + 100)
                                    g.DrawLine(Gpn, jj6, dd(2), jj6 + 200, dd(2) - 100)
                                    g.DrawLine(Gpn, jj6 + 200, dd(2) - 100, jj6 + 200, dd(2) + 100)
                                ElseIf SujikaiZusi(6) = 4 Then	'---0804
                                    dd5(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                                    dd6(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                                    jj1 = (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1))) / (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2)))
                                    jj3 = Math.Cos(Math.Atan(jj1))
                                    jj4 = Math.Sin(Math.Atan(jj1))
                                    ' These corners negate the along-wall term of the first group,
                                    ' so with zero tilt they sit at (cx±100, cy+200).
                                    dd5(3) = (100 * jj3) + (200 * jj4) + dd5(0)
                                    dd6(3) = (-100 * jj4) + (200 * jj3) + dd6(0)
                                    dd5(4) = (-100 * jj3) + (200 * jj4) + dd5(0)
                                    dd6(4) = (100 * jj4) + (200 * jj3) + dd6(0)

                                    dj1(0) = dd5(0)
                                    dj2(0) = dd6(0)
                                    dj1(3) = dd5(3)
                                    dj2(3) = dd6(3)
                                    dj1(4) = dd5(4)
                                    dj2(4) = dd6(4)
                                    g.DrawLine(Gpn, dj1(0), dj2(0), dj1(3), dj2(3))
                                    g.DrawLine(Gpn, dj1(0), dj2(0), dj1(4), dj2(4))
                                    g.DrawLine(Gpn, dj1(3), dj2(3), dj1(4), dj2(4))
                                ElseIf SujikaiZusi(6) = 3 Then
                                    dd5(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                                    dd6(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                                    jj1 = (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2))) / (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1)))
                                    jj3 = Math.Cos(Math.Atan(jj1))
                                    jj4 = Math.Sin(Math.Atan(jj1))
                                    ' With zero tilt these corners sit at (cx+200, cy±100), the
                                    ' mirror of orientation 3 in the first group.
                                    dd5(3) = (200 * jj3) - (100 * jj4) + dd5(0)
                                    dd6(3) = (200 * jj4) + (100 * jj3) + dd6(0)
                                    dd5(4) = (200 * jj3) + (100 * jj4) + dd5(0)
                                    dd6(4) = (200 * jj4) - (100 * jj3) + dd6(0)
                                    dj1(0) = dd5(0)
                                    dj2(0) = dd6(0)
                                    dj1(3) = dd5(3)
                                    dj2(3) = dd6(3)
                                    dj1(4) = dd5(4)
                                    dj2(4) = dd6(4)
                                    g.DrawLine(Gpn, dj1(0), dj2(0), dj1(3), dj2(3))
                                    g.DrawLine(Gpn, dj1(0), dj2(0), dj1(4), dj2(4))
                                    g.DrawLine(Gpn, dj1(3), dj2(3), dj1(4), dj2(4))
                                End If	'---0804
                                'X軸に対し鋭角ではない角度に筋交が入っている場合		'---0804
                            ElseIf SujikaiZusi(0) = 3 Or SujikaiZusi(0) = 7 Or SujikaiZusi(0) = 11 Or SujikaiZusi(0) = 18 _
                            Or (SujikaiZusi(0) = 30 And (SujikaiZusi(5) = 3 Or SujikaiZusi(5) = 6 Or SujikaiZusi(5) = 9)) Then
                                '筋交がＸ入っている場合										'---0804
                                If SujikaiZusi(6) = 2 Then
                                    ' The third group draws both triangles, one on each side of
                                    ' the midpoint, so both base lines appear together.
                                    jj6 = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
                                    dd(1) = Val(SujikaiZusi(1))
                                    g.DrawLine(Gpn, dd(1), jj6, dd(1) - 100, jj6 - 200)
                                    g.DrawLine(Gpn, dd(1), jj6, dd(1) + 100, jj6 - 200)
                                    g.DrawLine(Gpn, dd(1) - 100, jj6 - 200, dd(1) + 100, jj6 - 200)

                                    g.DrawLine(Gpn, dd(1), jj6, dd(1) - 100, jj6 + 200)
                                    g.DrawLine(Gpn, dd(1), jj6, dd(1) + 100, jj6 + 200)
                                    g.DrawLine(Gpn, dd(1) - 100, jj6 + 200, dd(1) + 100, jj6 + 200)
                                ElseIf SujikaiZusi(6) = 1 Then
                                    jj6 = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                                    dd(2) = Val(SujikaiZusi(2))
                                    g.DrawLine(Gpn, jj6, dd(2), jj6 - 200, dd(2) + 100)
                                    g.DrawLine(Gpn, jj6, dd(2), jj6 - 200, dd(2) - 100)
                                    g.DrawLine(Gpn, jj6 - 200, dd(2) - 100, jj6 - 200, dd(2) + 100)

                                    g.DrawLine(Gpn, jj6, dd(2), jj6 + 200, dd(2) + 100)
                                    g.DrawLine(Gpn, jj6, dd(2), jj6 + 200, dd(2) - 100)
                                    g.DrawLine(Gpn, jj6 + 200, dd(2) - 100, jj6 + 200, dd(2) + 100)
                                Else
                                    ' For slanted walls, all four corners are computed, but the
                                    ' lines join corner 2 to corner 3 and corner 1 to corner 4.
                                    ' Each pair is symmetric about the midpoint, so these lines
                                    ' cross there and the shape is a bow-tie rather than two
                                    ' triangles.
                                    If SujikaiZusi(6) = 4 Then
                                        dd5(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                                        dd6(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2

                                        jj1 = (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1))) / (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2)))
                                        jj3 = Math.Cos(Math.Atan(jj1))
                                        jj4 = Math.Sin(Math.Atan(jj1))

                                        dd5(1) = (100 * jj3) - (200 * jj4) + dd5(0)
                                        dd6(1) = (-100 * jj4) - (200 * jj3) + dd6(0)
                                        dd5(2) = (-100 * jj3) - (200 * jj4) + dd5(0)
                                        dd6(2) = (100 * jj4) - (200 * jj3) + dd6(0)
                                        dd5(3) = (100 * jj3) + (200 * jj4) + dd5(0)
                                        dd6(3) = (-100 * jj4) + (200 * jj3) + dd6(0)
                                        dd5(4) = (-100 * jj3) + (200 * jj4) + dd5(0)
                                        dd6(4) = (100 * jj4) + (200 * jj3) + dd6(0)

                                        dj1(0) = dd5(0)
                                        dj2(0) = dd6(0)
                                        dj1(1) = dd5(1)
                                        dj2(1) = dd6(1)
                                        dj1(2) = dd5(2)
                                        dj2(2) = dd6(2)
                                        dj1(3) = dd5(3)
                                        dj2(3) = dd6(3)
                                        dj1(4) = dd5(4)
                                        dj2(4) = dd6(4)

                                        g.DrawLine(Gpn, dj1(2), dj2(2), dj1(3), dj2(3))
                                        g.DrawLine(Gpn, dj1(1), dj2(1), dj1(4), dj2(4))
                                        g.DrawLine(Gpn, dj1(1), dj2(1), dj1(2), dj2(2))
                                        g.DrawLine(Gpn, dj1(3), dj2(3), dj1(4), dj2(4))
                                    ElseIf SujikaiZusi(6) = 3 Then		'---0804

                                        ' This orientation-3 version builds the same bow-tie with
                                        ' the angle measured from the X axis.
                                        dd5(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
                                        dd6(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2

                                        jj1 = (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2))) / (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1)))
                                        jj3 = Math.Cos(Math.Atan(jj1))
                                        jj4 = Math.Sin(Math.Atan(jj1))
                                        dd5(1) = (-200 * jj3) - (100 * jj4) + dd5(0)
                                        dd6(1) = (-200 * jj4) + (100 * jj3) + dd6(0)
                                        dd5(2) = (-200 * jj3) + (100 * jj4) + dd5(0)
                                        dd6(2) = (-200 * jj4) - (100 * jj3) + dd6(0)

                                        dd5(3) = (200 * jj3) - (100 * jj4) + dd5(0)
                                        dd6(3) = (200 * jj4) + (100 * jj3) + dd6(0)
                                        dd5(4) = (200 * jj3) + (100 * jj4) + dd5(0)
                                        dd6(4) = (200 * jj4) - (100 * jj3) + dd6(0)

                                        dj1(0) = dd5(0)
                                        dj2(0) = dd6(0)
                                        dj1(1) = dd5(1)
                                        dj2(1) = dd6(1)
                                        dj1(2) = dd5(2)
                                        dj2(2) = dd6(2)
                                        dj1(3) = dd5(3)
                                        dj2(3) = dd6(3)
                                        dj1(4) = dd5(4)
                                        dj2(4) = dd6(4)

                                        g.DrawLine(Gpn, dj1(2), dj2(2), dj1(3), dj2(3))
                                        g.DrawLine(Gpn, dj1(1), dj2(1), dj1(4), dj2(4))
                                        g.DrawLine(Gpn, dj1(1), dj2(1), dj1(2), dj2(2))
                                        g.DrawLine(Gpn, dj1(3), dj2(3), dj1(4), dj2(4))
                                    End If	'---0804
                                End If
                            End If

                        End If	'---0809

                    End If
                ElseIf CadData(i, 8) = MMkai And CadData(i, 0) = 41 Then
                    ' Type 41 rows get end squares only in conventional layouts. The colour is
                    ' orange only when colour printing and JUNKabeHyojiCHK are both on; otherwise
                    ' it is black.
                    If maincad.Check枠組壁工法.Checked Then
                    Else

                        Sbrush.Dispose()
                        If Checkカラー印刷.Checked Then
                            Sbrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 102, 0)))
                            If JUNKabeHyojiCHK = False Then Sbrush.Dispose() : Sbrush = New SolidBrush(Color.Black)
                        Else
                            Sbrush = New SolidBrush(Color.Black)
                        End If
                        For j = 1 To 4
                            dd(j) = Val(CadData(i, j))
                        Next j

                        ' The 160 squares are centred on both endpoints, like the conventional
                        ' wall ends.
                        g.FillRectangle(Sbrush, dd(1) - 80, dd(2) - 80, 160, 160)
                        g.FillRectangle(Sbrush, dd(3) - 80, dd(4) - 80, 160, 160)
                    End If

                    ' The dashed body, label and filtering of type 41 rows are all drawn only in
                    ' the JUNKabeHyojiCHK mode.
                    If JUNKabeHyojiCHK = True Then

                        OldGpn = Gpn
                        If Checkカラー印刷.Checked Then
                            ' Colour codes 36 to 41 choose the dashed pen colour. Other codes keep
                            ' the previous pen, which the IsNot test protects from disposal.
                            If CadData(i, 7) = 36 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(204, 0, 204)))
                            If CadData(i, 7) = 37 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(0, 0, 204)))
                            If CadData(i, 7) = 38 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(0, 153, 153)))
                            If CadData(i, 7) = 39 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(204, 51, 51)))
                            If CadData(i, 7) = 40 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(51, 0, 0)))
                            If CadData(i, 7) = 41 Then Gpn = New Pen(ColorTranslator.FromOle(RGB(128, 128, 0)))
                        Else
                            Gpn = New Pen(Brushes.Black)
                        End If
                        If Gpn IsNot OldGpn Then OldGpn.Dispose()
                        Gpn.Width = 20

                        Gpn.DashStyle = Drawing2D.DashStyle.Dash

                        For j = 1 To 4
                            dd(j) = Val(CadData(i, j))
                        Next j

                        '仮想通常壁
                        If CadData(i, 1) = CadData(i, 3) Then
                            ' Axis-aligned rows become two dashed parallels 70 either side of the
                            ' centreline, 140 apart in total.
                            g.DrawLine(Gpn, dd(1) - 70, dd(2), dd(3) - 70, dd(4))	'---0826
                            g.DrawLine(Gpn, dd(1) + 70, dd(2), dd(3) + 70, dd(4))	'---0826
                        ElseIf CadData(i, 2) = CadData(i, 4) Then
                            g.DrawLine(Gpn, dd(1), dd(2) - 70, dd(3), dd(4) - 70)	'---0826
                            g.DrawLine(Gpn, dd(1), dd(2) + 70, dd(3), dd(4) + 70)	'---0826
                        Else
                            dx = Val(CadData(i, 1)) - Val(CadData(i, 3))
                            dy = Val(CadData(i, 2)) - Val(CadData(i, 4))
                            ' Slanted rows use the same perpendicular-offset method as the wall
                            ' outline, with 70 in place of 75.
                            ss = 70 / Math.Sqrt((dx ^ 2) + (dy ^ 2))
                            dd(5) = dx * ss
                            dd(6) = dy * ss
                            g.DrawLine(Gpn, dd(1) + dd(6), dd(2) - dd(5), dd(3) + dd(6), dd(4) - dd(5))	'---0804
                            g.DrawLine(Gpn, dd(1) - dd(6), dd(2) + dd(5), dd(3) - dd(6), dd(4) + dd(5))	'---0804

                        End If

                        ' The truncated length drives the filters below. Each skip happens before
                        ' the flip at the label step, so the transform stays paired.
                        SumSyahen = Fix(Math.Sqrt(((CadData(i, 3) - CadData(i, 1)) ^ 2) + ((CadData(i, 4) - CadData(i, 2)) ^ 2)))

                        ' When CadData(i, 9) is above 1, only lengths from 899 to 2001 are
                        ' labelled. For example, length 2500 is skipped, while length 1500 goes on
                        ' to KaikokabeTairyokuChk.
                        If CadData(i, 9) > 1 Then
                            If SumSyahen < 899 Then
                                Continue For
                            End If
                            If SumSyahen > 2001 Then
                                Continue For
                            End If
                        Else
                            If Miman900Chk = False Then
                                If SumSyahen < 899 Then
                                    ' When CadData(i, 9) is 1 or less, a short row is labelled
                                    ' only if DFRenkabe is set and Renkabe is True after
                                    ' RenkabeChk2.
                                    If DFRenkabe = True Then
                                        RenkabeDATAChk(0) = CadData(i, 0)
                                        RenkabeDATAChk(1) = CadData(i, 1)
                                        RenkabeDATAChk(2) = CadData(i, 2)
                                        RenkabeDATAChk(3) = CadData(i, 3)
                                        RenkabeDATAChk(4) = CadData(i, 4)
                                        RenkabeDATAChk(5) = CadData(i, 8)
                                        RenkabeDATAChk(6) = CadData(i, 12)

                                        Call RenkabeChk2()
                                        If Renkabe = False Then Continue For
                                    Else
                                        Continue For
                                    End If
                                End If
                            End If
                        End If
                        ' For those rows, KaikokabeTairyokuChk receives the copied fields,
                        ' including CadData(i, 9) at index 7. The row is skipped if
                        ' KaikokabeKeisanChk is False afterwards.
                        If CadData(i, 9) > 1 Then
                            JunkabeDATAChk(0) = CadData(i, 0)
                            JunkabeDATAChk(1) = CadData(i, 1)
                            JunkabeDATAChk(2) = CadData(i, 2)
                            JunkabeDATAChk(3) = CadData(i, 3)
                            JunkabeDATAChk(4) = CadData(i, 4)
                            JunkabeDATAChk(5) = CadData(i, 8)
                            JunkabeDATAChk(6) = CadData(i, 12)
                            JunkabeDATAChk(7) = CadData(i, 9)

                            Call KaikokabeTairyokuChk()
                            If KaikokabeKeisanChk = False Then Continue For
                        End If

                        g.ScaleTransform(1, -1)		'---0804

                        Sbrush.Dispose()
                        Sbrush = New SolidBrush(Color.Black)
                        ' The label is a circled digit from CadData(i, 10) (1 to 6) followed by a
                        ' character chosen by CadData(i, 9). For example, 2 and 3 give "②大".
                        If CadData(i, 10) = 1 Then
                            W = "①"
                        ElseIf CadData(i, 10) = 2 Then
                            W = "②"
                        ElseIf CadData(i, 10) = 3 Then
                            W = "③"
                        ElseIf CadData(i, 10) = 4 Then
                            W = "④"
                        ElseIf CadData(i, 10) = 5 Then
                            W = "⑤"
                        ElseIf CadData(i, 10) = 6 Then
                            W = "⑥"
                        End If
                        If CadData(i, 9) = 1 Then
                            W = W & "準"
                        ElseIf CadData(i, 9) = 2 Then
                            W = W & "戸"
                        ElseIf CadData(i, 9) = 3 Then
                            W = W & "大"
                        ElseIf CadData(i, 9) = 4 Then
                            W = W & "中"
                        ElseIf CadData(i, 9) = 5 Then
                            W = W & "小"
                        End If

                        ' Horizontal labels go below the row this time: under the flip, -dd(4) +
                        ' 100 puts the text top 100 under the line.
                        If CadData(i, 2) = CadData(i, 4) Then
                            MSizeF = g.MeasureString(W, insatuF, 2000, sfmt)
                            RotateX = ((dd(1) + dd(3)) / 2) - (MSizeF.Width / 2)
                            RotateY = -dd(4) + 100
                            g.DrawString(W, insatuF, Sbrush, RotateX, RotateY)
                        ElseIf CadData(i, 1) = CadData(i, 3) Then
                            MSizeF = g.MeasureString(W, insatuF, 2000, sfmt)
                            RotateX = dd(3)
                            RotateY = -((dd(2) + dd(4)) / 2)
                            g.TranslateTransform(RotateX, RotateY)
                            g.RotateTransform(-90)
                            ' The rotated label is set 100 on the positive side of the rotated
                            ' baseline, the side opposite to the wall rating labels, which use
                            ' -height - 50.
                            g.DrawString(W, insatuF, Sbrush, -(MSizeF.Width / 2), 100)		'---0813
                            g.RotateTransform(90)
                            g.TranslateTransform(-RotateX, -RotateY)
                        Else
                            MSizeF = g.MeasureString(W, insatuF, 2000, sfmt)
                            Radian = (Val(CadData(i, 4)) - Val(CadData(i, 2))) / (Val(CadData(i, 3)) - Val(CadData(i, 1)))
                            Radian = Math.Atan(Radian)
                            ' The angle is truncated to 0.1° and steep negative angles are folded
                            ' by 180, exactly as for wall labels.
                            Kakudo = Fix(Radian * 1800 / Math.PI) / 10
                            '-45～-90の場合
                            If Kakudo < -45 And Kakudo > -90 Then
                                Kakudo = 180 + Kakudo
                            End If
                            RotateX = (Val(CadData(i, 1)) + Val(CadData(i, 3))) / 2
                            RotateY = -(Val(CadData(i, 2)) + Val(CadData(i, 4))) / 2
                            g.TranslateTransform(RotateX, RotateY)
                            g.RotateTransform(-Kakudo)
                            g.DrawString(W, insatuF, Sbrush, -(MSizeF.Width / 2), 100)
                            g.RotateTransform(Kakudo)
                            g.TranslateTransform(-RotateX, -RotateY)
                        End If

                        g.ScaleTransform(1, -1)		'---0804
                    End If
                ElseIf CadData(i, 8) = MMkai And CadData(i, 0) = 6 Then
                    ' Type 6 rows on this level get a single 160 square at their start point; only
                    ' dd(1) and dd(2) are loaded.
                    If maincad.Check枠組壁工法.Checked Then
                    Else

                        Sbrush.Dispose()
                        If Checkカラー印刷.Checked Then
                            Sbrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 153, 153)))
                        Else
                            Sbrush = New SolidBrush(Color.Black)
                        End If
                        For j = 1 To 2
                            dd(j) = Val(CadData(i, j))
                        Next j

                        g.FillRectangle(Sbrush, dd(1) - 80, dd(2) - 80, 160, 160)
                    End If
                    '-----------------------------------------------------------0628
                End If
            Next i
            ' In the JUNKabeHyojiCHK mode, drawing jumps straight to the font rebuild, skipping
            ' pillar circles, corner squares and the legend row.
            If JUNKabeHyojiCHK = True Then GoTo Ippn_Kai9

            ' Type 8 rows are selected without the level test, so every such row is considered
            ' whatever its CadData(i, 8) value.
            For i = 1 To LineCount
                If CadData(i, 0) = 8 Then	'---OK

                    ' When MMkai is 3, a type 8 circle is drawn only if a level-3 wall start or
                    ' end, or a level-3 type 6 start, lies within SakuzuGosa on both axes.
                    If MMkai = 3 Then	'---OK
                        sss = 0
                        For j = 1 To LineCount
                            ' The tolerance is a square box. For example, with SakuzuGosa 10 and a
                            ' point at (1000, 2000), a wall starting at (1005, 1992) matches, but
                            ' one at (1011, 2000) does not.
                            If CadData(j, 8) = 3 And CadData(j, 0) = 4 _
                                And CadData(j, 1) >= (CadData(i, 1) - SakuzuGosa) And CadData(j, 1) <= (CadData(i, 1) + SakuzuGosa) _
                                And CadData(j, 2) >= (CadData(i, 2) - SakuzuGosa) And CadData(j, 2) <= (CadData(i, 2) + SakuzuGosa) Then
                                sss = 1		'---OK
                            ElseIf CadData(j, 8) = 3 And CadData(j, 0) = 4 _
                                And CadData(j, 3) >= (CadData(i, 1) - SakuzuGosa) And CadData(j, 3) <= (CadData(i, 1) + SakuzuGosa) _
                                And CadData(j, 4) >= (CadData(i, 2) - SakuzuGosa) And CadData(j, 4) <= (CadData(i, 2) + SakuzuGosa) Then
                                sss = 1		'---OK
                            ElseIf CadData(j, 8) = 3 And CadData(j, 0) = 6 _
                                And CadData(j, 1) >= (CadData(i, 1) - SakuzuGosa) And CadData(j, 1) <= (CadData(i, 1) + SakuzuGosa) _
                                And CadData(j, 2) >= (CadData(i, 2) - SakuzuGosa) And CadData(j, 2) <= (CadData(i, 2) + SakuzuGosa) Then
                                sss = 1		'---OK
                            End If
                        Next j
                        If sss = 1 Then	'---OK

                            Gpn.Dispose()
                            If Checkカラー印刷.Checked Then
                                Gpn = New Pen(Brushes.Red)
                            Else
                                Gpn = New Pen(Brushes.Black)
                            End If
                            For j = 1 To 2
                                dd(j) = Val(CadData(i, j))
                            Next j

                            Gpn.Width = 20

                            ' The circle has diameter 500 and is centred on the row's start point.
                            g.DrawEllipse(Gpn, dd(1) - 250, dd(2) - 250, 500, 500)		'----切欠4
                        End If
                    Else

                        ' On other levels, every type 8 row gets the circle without any proximity
                        ' test.
                        Gpn.Dispose()
                        If Checkカラー印刷.Checked Then
                            Gpn = New Pen(Brushes.Red)
                        Else
                            Gpn = New Pen(Brushes.Black)
                        End If
                        For j = 1 To 2
                            dd(j) = Val(CadData(i, j))
                        Next j

                        Gpn.Width = 20

                        g.DrawEllipse(Gpn, dd(1) - 250, dd(2) - 250, 500, 500)		'----切欠4
                    End If
                End If
            Next i

            ' Type 9 rows on this level get a 560 square centred on their start point, but only in
            ' conventional layouts.
            If maincad.Check枠組壁工法.Checked = False Then '------------

                For i = 1 To LineCount
                    If CadData(i, 8) = MMkai And CadData(i, 0) = 9 Then
                        Gpn.Dispose()
                        If Checkカラー印刷.Checked Then
                            Gpn = New Pen(Brushes.Blue)
                        Else
                            Gpn = New Pen(Brushes.Black)
                        End If
                        For j = 1 To 2
                            dd(j) = Val(CadData(i, j))
                        Next j

                        Gpn.Width = 20

                        g.DrawRectangle(Gpn, dd(1) - 280, dd(2) - 280, 560, 560)		'----0611kintu2
                    End If
                Next i
            End If ''

        End If
        insatuF.Dispose()
        ' The legend text uses a size 1.5 times the wall label size. For example, GridBairitu 2
        ' gives 300, and 214 after the 1.4 reduction.
        Fsize = 900 / (1 + GridBairitu)
        If HeimenBairitu = 1.4 Then
            Fsize = Fix(Fsize / 1.4)
        End If

        If InsatuFont = "ＭＳ ゴシック" Then
            insatuF = New System.Drawing.Font("ＭＳ Ｐゴシック", Fsize, System.Drawing.FontStyle.Regular)
        Else
            insatuF = New System.Drawing.Font("ＭＳ Ｐ明朝", Fsize, System.Drawing.FontStyle.Regular)
        End If

        '----------------------------------
        If Kaidate = 0 Then '-------------0611kindai
            ' On the Kaidate = 0 branch, the legend starts with the corner-square entry at offset
            ' 150. It is shown only if at least one type 9 row exists on any level.
            If maincad.Check枠組壁工法.Checked = True Then	'------------
            Else
                For i = 1 To LineCount
                    If CadData(i, 0) = 9 Then
                        GoTo Kindai_OK
                    End If
                Next i
                GoTo Kindai_Nomi
Kindai_OK:
                Gpn.Dispose()
                Sbrush.Dispose()
                If Checkカラー印刷.Checked Then
                    Gpn = New Pen(Brushes.Blue)
                Else
                    Gpn = New Pen(Brushes.Black)
                End If
                Gpn.Width = 30
                dd(1) = ww_width
                dd(2) = ww_height

                ' The legend box is 560 square. Its top is at ww_height + 120 and its left at 150
                ' to the right of -ww_width.
                g.DrawRectangle(Gpn, -dd(1) + 150, dd(2) + 120, 560, 560)

                g.ScaleTransform(1, -1)     '---0804
                Sbrush = New SolidBrush(Color.Black)		'　ＳＢ：文字フォントの罫線
                W = "出隅柱"		'---0804
                MSizeF = g.MeasureString(W, insatuF, 2000, sfmt)
                ' The label's Y is computed so that, after the flip, its centre lies at ww_height
                ' + 400, which is the box's centre (120 + 560 / 2). The label therefore sits level
                ' with the box, to its right.
                RotateX = -ww_width + 900
                RotateY = -ww_height - 400 - (MSizeF.Height / 2)
                g.DrawString(W, insatuF, Sbrush, RotateX, RotateY)

                g.ScaleTransform(1, -1)		'---0804
            End If
Kindai_Nomi:
            ' The KoyauraChk entry is a dashed box crossed by both diagonals at offset 2500. The
            ' flag is cleared after drawing, so the entry appears again only if the flag is set
            ' again.
            If KoyauraChk = True Then
                Gpn.Dispose()
                Sbrush.Dispose()
                If Checkカラー印刷.Checked Then
                    Gpn = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                Else
                    Gpn = New Pen(Brushes.Black)
                End If
                d.X = -ww_width + 2500
                d.Y = ww_height + 120
                d.Width = 560	'---0804
                d.Height = 560

                Gpn.Width = 30	'---0804
                Gpn.DashStyle = Drawing2D.DashStyle.Dash

                g.DrawRectangle(Gpn, d)		'　ｄ：小屋裏物置

                dd(1) = ww_width
                dd(2) = ww_height
                ' The diagonals run corner to corner over the 560 box: 2500 to 3060 in X and 120
                ' to 680 in Y.
                g.DrawLine(Gpn, -dd(1) + 2500, dd(2) + 120, -dd(1) + 3060, dd(2) + 680)
                g.DrawLine(Gpn, -dd(1) + 2500, dd(2) + 680, -dd(1) + 3060, dd(2) + 120)

                g.ScaleTransform(1, -1)     '---0804

                Sbrush = New SolidBrush(Color.Black)		'---0804
                W = "小屋裏物置"		'---0804
                MSizeF = g.MeasureString(W, insatuF, 2000, sfmt)
                RotateX = -ww_width + 3200 '---0611kintu2
                RotateY = -ww_height - 400 - (MSizeF.Height / 2)
                g.DrawString(W, insatuF, Sbrush, RotateX, RotateY)

                g.ScaleTransform(1, -1)		'---0804

                KoyauraChk = False
            End If

            ' The TaiyoPChk entry uses a dash-dot box with diagonals at offset 4900, and the flag
            ' is cleared after drawing.
            If TaiyoPChk = True Then
                Gpn.Dispose()
                Sbrush.Dispose()
                If Checkカラー印刷.Checked Then
                    Gpn = New Pen(ColorTranslator.FromOle(RGB(4, 124, 32)))
                Else
                    Gpn = New Pen(Brushes.Black)
                End If
                d.X = -ww_width + 4900
                d.Y = ww_height + 120
                d.Width = 560
                d.Height = 560

                Gpn.Width = 30
                Gpn.DashStyle = Drawing2D.DashStyle.DashDot

                g.DrawRectangle(Gpn, d)

                dd(1) = ww_width
                dd(2) = ww_height
                g.DrawLine(Gpn, -dd(1) + 4900, dd(2) + 120, -dd(1) + 5460, dd(2) + 680)
                g.DrawLine(Gpn, -dd(1) + 4900, dd(2) + 680, -dd(1) + 5460, dd(2) + 120)

                g.ScaleTransform(1, -1)     '---0804

                Sbrush = New SolidBrush(Color.Black)		'---0804
                W = "太陽光Ｐ"		'---0804
                MSizeF = g.MeasureString(W, insatuF, 2000, sfmt)
                RotateX = -ww_width + 5600		'---0814
                RotateY = -ww_height - 400 - (MSizeF.Height / 2)
                g.DrawString(W, insatuF, Sbrush, RotateX, RotateY)

                g.ScaleTransform(1, -1)		'---0804


                TaiyoPChk = False
            End If
        Else
'------------------------------------------------------------------------------------------------------------------
            For i = 1 To LineCount
                ' On other Kaidate values, the legend starts with a circle entry if any type 8 row
                ' exists, which shifts every later entry one slot to the right.
                If CadData(i, 0) = 8 Then
                    GoTo pass_Sindai_dansin
                End If
            Next i
            GoTo pass_Sindai_nomi
pass_Sindai_dansin:
            Gpn.Dispose()
            Sbrush.Dispose()
            If Checkカラー印刷.Checked Then
                Gpn = New Pen(Brushes.Red)
            Else
                Gpn = New Pen(Brushes.Black)
            End If
            dd(1) = ww_width
            dd(2) = ww_height

            Gpn.Width = 30

            ' The 500 circle at offset 150 has the same diameter as the pillar circles drawn
            ' earlier.
            g.DrawEllipse(Gpn, -dd(1) + 150, dd(2) + 150, 500, 500)		'----切欠4
            g.ScaleTransform(1, -1)     '---0804
            Sbrush = New SolidBrush(Color.Black)		'　ＳＢ：文字フォントの罫線

            ' The caption depends on the layout: conventional layouts print "通し柱", while
            ' timber-frame layouts print "上階位置" on level 1 and nothing on other levels.
            If maincad.Check枠組壁工法.Checked = True Then
                If MMkai = 1 Then
                    W = "上階位置"		'---0804
                Else
                    W = ""		'---0804
                End If
            Else
                W = "通し柱"		'---0804
            End If
            MSizeF = g.MeasureString(W, insatuF, 2000, sfmt)
            RotateX = -ww_width + 800  '0814kintu2
            RotateY = -ww_height - 400 - (MSizeF.Height / 2)
            g.DrawString(W, insatuF, Sbrush, RotateX, RotateY)
            g.ScaleTransform(1, -1)		'---0804

pass_Sindai_nomi:


            If maincad.Check枠組壁工法.Checked = True Then
            Else

                ' The corner-square entry moves to offset 2500 here, and its caption moves to
                ' 3200.
                For i = 1 To LineCount
                    If CadData(i, 0) = 9 Then
                        GoTo pass_Sindai_onaji
                    End If
                Next i
                GoTo pass_Sindai_ONAJI_nomi
pass_Sindai_onaji:
                Gpn.Dispose()
                Sbrush.Dispose()

                If Checkカラー印刷.Checked Then
                    Gpn = New Pen(Brushes.Blue)
                Else
                    Gpn = New Pen(Brushes.Black)
                End If
                Gpn.Width = 30    '----0809
                dd(1) = ww_width
                dd(2) = ww_height

                g.DrawRectangle(Gpn, -dd(1) + 2500, dd(2) + 120, 560, 560)

                g.ScaleTransform(1, -1)     '---0804
                Sbrush = New SolidBrush(Color.Black)		'　ＳＢ：文字フォントの罫線
                W = "出隅柱"		'---0804
                MSizeF = g.MeasureString(W, insatuF, 2000, sfmt)
                RotateX = -ww_width + 3200
                RotateY = -ww_height - 400 - (MSizeF.Height / 2)
                g.DrawString(W, insatuF, Sbrush, RotateX, RotateY)

                g.ScaleTransform(1, -1)		'---0804
            End If
pass_Sindai_ONAJI_nomi:
            ' The KoyauraChk and TaiyoPChk entries shift to offsets 4900 and 7400 here, one slot
            ' further right than in the Kaidate = 0 layout.
            If KoyauraChk = True Then
                Gpn.Dispose()
                Sbrush.Dispose()
                If Checkカラー印刷.Checked Then
                    Gpn = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                Else
                    Gpn = New Pen(Brushes.Black)
                End If
                d.X = -ww_width + 4900
                d.Y = ww_height + 120
                d.Width = 560
                d.Height = 560

                Gpn.Width = 30
                Gpn.DashStyle = Drawing2D.DashStyle.Dash

                g.DrawRectangle(Gpn, d)		'　ｄ：小屋裏物置

                dd(1) = ww_width
                dd(2) = ww_height
                g.DrawLine(Gpn, -dd(1) + 4900, dd(2) + 120, -dd(1) + 5460, dd(2) + 680)
                g.DrawLine(Gpn, -dd(1) + 4900, dd(2) + 680, -dd(1) + 5460, dd(2) + 120)

                g.ScaleTransform(1, -1)		'---0804

                Sbrush = New SolidBrush(Color.Black)		'---0804
                W = "小屋裏物置"		'---0804
                MSizeF = g.MeasureString(W, insatuF, 2000, sfmt)
                RotateX = -ww_width + 5600	'---0814
                RotateY = -ww_height - 400 - (MSizeF.Height / 2)
                g.DrawString(W, insatuF, Sbrush, RotateX, RotateY)

                g.ScaleTransform(1, -1)		'---0804

                ' Clearing the flag means a repeat call draws this entry only after other code
                ' sets KoyauraChk again.
                KoyauraChk = False
            End If

            If TaiyoPChk = True Then
                Gpn.Dispose()
                Sbrush.Dispose()
                If Checkカラー印刷.Checked Then
                    Gpn = New Pen(ColorTranslator.FromOle(RGB(4, 124, 32)))
                Else
                    Gpn = New Pen(Brushes.Black)
                End If
                d.X = -ww_width + 7400
                d.Y = ww_height + 120
                d.Width = 560
                d.Height = 560

                Gpn.Width = 30
                Gpn.DashStyle = Drawing2D.DashStyle.DashDot

                g.DrawRectangle(Gpn, d)

                dd(1) = ww_width
                dd(2) = ww_height
                g.DrawLine(Gpn, -dd(1) + 7400, dd(2) + 120, -dd(1) + 7960, dd(2) + 680)
                g.DrawLine(Gpn, -dd(1) + 7400, dd(2) + 680, -dd(1) + 7960, dd(2) + 120)

                g.ScaleTransform(1, -1)		'---0804

                Sbrush = New SolidBrush(Color.Black)		'---0804
                W = "太陽光Ｐ"		'---0804
                MSizeF = g.MeasureString(W, insatuF, 2000, sfmt)
                RotateX = -ww_width + 8100	'---0814
                RotateY = -ww_height - 400 - (MSizeF.Height / 2)
                g.DrawString(W, insatuF, Sbrush, RotateX, RotateY)

                g.ScaleTransform(1, -1)		'---0804
                TaiyoPChk = False
            End If

        End If
' Both the normal path and the JUNKabeHyojiCHK jump arrive here, and both dispose the current pen,
' brush and font before the font is rebuilt at legend size.
Ippn_Kai9:
        Gpn.Dispose()
        Sbrush.Dispose()
        insatuF.Dispose()
        Fsize = 900 / (1 + GridBairitu)
        If HeimenBairitu = 1.4 Then
            Fsize = Fix(Fsize / 1.4)
        End If
        If InsatuFont = "ＭＳ ゴシック" Then
            insatuF = New System.Drawing.Font("ＭＳ Ｐゴシック", Fsize, System.Drawing.FontStyle.Regular)
        Else
            insatuF = New System.Drawing.Font("ＭＳ Ｐ明朝", Fsize, System.Drawing.FontStyle.Regular)
        End If
        ' HDprint = 2 ends the method without the hold-down entry. The font is disposed first
        ' because this is an exit point.
        If HDprint = 2 Then insatuF.Dispose() : Exit Sub

        '-----アンカー作図
        If maincad.Check枠組壁工法.Checked = True Or HoldDownChk = False Then insatuF.Dispose() : Exit Sub

        ' This point is reached only for conventional layouts with HoldDownChk set; the guard just
        ' above disposes the font and exits otherwise.
        Gpn = New Pen(Brushes.Black)
        Sbrush = New SolidBrush(ColorTranslator.FromOle(RGB(208, 208, 208)))

        dd(1) = ww_width
        dd(2) = ww_height
        ' The symbol is a grey-filled circle of diameter 340, centred on X = 0 and drawn at the
        ' same height as the legend boxes, with a 30-wide black outline.
        g.FillEllipse(Sbrush, -170, dd(2) + 230, 340, 340)
        Gpn.Width = 30
        g.DrawEllipse(Gpn, -170, dd(2) + 230, 340, 340)
        g.ScaleTransform(1, -1)
        Sbrush.Dispose()
        Sbrush = New SolidBrush(Color.Black)
        ' The height of "*" is measured before the caption replaces W, so the caption is centred
        ' on a one-character height at ww_height + 400.
        W = "*"
        MSizeF = g.MeasureString(W, insatuF, 2000, sfmt)
        W = "ホールダウン金物"
        RotateX = 300
        RotateY = -ww_height - 400 - (MSizeF.Height / 2)
        g.DrawString(W, insatuF, Sbrush, RotateX, RotateY)
        g.ScaleTransform(1, -1)
        ' Every GDI object created in this final section is disposed before the method returns.
        Gpn.Dispose()
        Sbrush.Dispose()
        insatuF.Dispose()

    End Sub


End Class
