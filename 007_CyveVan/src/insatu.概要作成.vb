' Draws the design-summary page of a printout onto the supplied Graphics surface, after first
' deciding whether this run may print at all. The gate at the top reads either a work file or
' registry values into shared fields and sets the shared PTypeChk flag; it closes the form when
' the check fails, and the same flag is checked again after drawing. Drawing walks down the page
' with the shared cursor InjiTop, adding fixed steps per row, while InjiWW1 and InjiWW2 record
' where a table or sub-block starts so its vertical rules can be drawn after its rows. Per-storey
' values come from shared arrays indexed 1 to 3, and only the storeys that Kaidate allows are
' printed. A runtime error anywhere jumps to a handler that stamps "Print Error" across the page.
Imports Microsoft.Win32

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' g is the page or preview surface, and every coordinate is in whatever page unit the caller
    ''' set on g. The summary table spans 180 units to the right of PLeft, and each row is centred
    ''' on InjiTop with 3 units above and below. The method reads many shared form fields (PLeft,
    ''' PTop, Kaidate, YaneSyurui and the area and coefficient arrays). It moves the shared cursors
    ''' InjiTop, InjiWW1 and InjiWW2, and on a normal finish leaves InjiTop at the bottom rule of
    ''' the last table it drew.
    ''' </summary>
    Private Sub 概要作成(ByVal g As System.Drawing.Graphics)

        Dim WorkDate As Date

        ' RGB builds an OLE colour value, and ColorTranslator.FromOle turns it into a
        ' System.Drawing colour, so the pen is black. Its width is narrowed to 0.1 before the
        ' first rule is drawn, and every table line in the method shares this one pen.
        Dim myPen As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))

        Dim myBrush As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Font_70 As System.Drawing.Font
        Dim PFsize As System.Drawing.SizeF
        ' A default StringFormat used only with MeasureString, so measured widths match the
        ' default DrawString calls. The normal exit disposes it and sets it to Nothing, so the
        ' error handler's IsNot Nothing test can tell whether it has already been released.
        Dim myFormat As New System.Drawing.StringFormat
        ' Row index for the CadData scan further down; the scan runs from 1 to LineCount
        ' inclusive, so row 0 is never examined.
        Dim DataGirdNo As Integer

        Dim fsize As Single

        fsize = 9
        ' Font_70 is replaced every time the size changes. Each replacement disposes the previous
        ' instance first, so only one font object is live at a time and the final Dispose calls
        ' release whichever one is current.
        Font_70 = New System.Drawing.Font(InsatuFont, fsize, System.Drawing.FontStyle.Regular)
        Dim PsetMoji As String

        Dim myPsize As System.Drawing.SizeF
        Dim X1 As Single
        Dim Y1 As Single

        ' From here on, any exception jumps to PrintEroor. That includes a missing or short work
        ' file, a date line that will not convert, and malformed Base64 in the registry, as well
        ' as drawing failures.
        On Error GoTo PrintEroor

        ' The licence gate runs only while PTypeChk is not 1. Inside it, 1 is the value assigned
        ' whenever a check fails, and a pass leaves a different non-1 value. So the same flag both
        ' records the outcome and tells the end-of-method check whether to run again.
        If PTypeChk <> 1 Then

            ' Dir returns an empty string when no file matches. If any of the three helper
            ' executables sits in the program's startup folder, the work-file path below is used;
            ' otherwise the registry path in the Else branch decides.
            If Dir(Application.StartupPath + "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or _
                Dir(Application.StartupPath + "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or _
                Dir(Application.StartupPath + "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                ' The work file is read as three text lines in a fixed order: a mode label, a
                ' value stored into the shared USBID field, and a date. A file with fewer lines
                ' makes LineInput raise, and that lands in the error handler.
                If Dir(TempPath + "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath + "ka5work.DAT", OpenMode.Input)
                    PsetMoji = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ' The third line is converted implicitly from String to Date. Text that does
                    ' not parse as a date raises, so the gate never compares against a default
                    ' date.
                    WorkDate = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each mode label is paired with exactly one helper process name. 一般壁量計算 goes
                    ' with Ka5HspCk1, 一般壁量計算Pro with Ka5HspCk3, and 性能表示計算 with Ka5HspCk2. The
                    ' executable numbers therefore do not follow the order of the labels.
                    If PsetMoji = "一般壁量計算" Then
                        Dim proc As Process
                        ' All running processes are scanned, and the first one with the paired
                        ' name decides. Math.Abs of an integer DateDiff is below 1 only when
                        ' DateDiff reports 0 days between Datechk and WorkDate. A match on that
                        ' date sets a mode-specific non-1 value; a match on any other date closes
                        ' the form.
                        For Each proc In System.Diagnostics.Process.GetProcesses
                            If proc.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    ' Closing the form does not leave this method. Drawing below
                                    ' still runs for this call, and PTypeChk keeps whatever value
                                    ' it had on entry.
                                    Me.Close()
                                End If
                                ' The jump skips the fallback assignment after the loop. Reaching
                                ' the line after Next therefore means no process with the paired
                                ' name was found.
                                GoTo ProcChk1End
                            End If
                        Next proc
                        ' No matching helper process is running, so the run is marked as failed.
                        ' The form is closed by the shared test after the If blocks.
                        PTypeChk = 1
ProcChk1End:
                    ElseIf PsetMoji = "一般壁量計算Pro" Then
                        Dim proc As Process
                        For Each proc In System.Diagnostics.Process.GetProcesses
                            If proc.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo ProcChk3End
                            End If
                        Next proc
                        PTypeChk = 1
ProcChk3End:

                    ElseIf PsetMoji = "性能表示計算" Then
                        Dim proc As Process
                        For Each proc In System.Diagnostics.Process.GetProcesses
                            If proc.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo ProcChk2End
                            End If
                        Next proc
                        PTypeChk = 1
ProcChk2End:
                    Else
                        ' Any other label in the work file counts as a failure.
                        PTypeChk = 1
                    End If
                Else
                    ' A helper executable is present but the work file is missing, which also
                    ' fails. In this path only the work file and process list are consulted, never
                    ' the registry.
                    PTypeChk = 1
                End If
            Else
                ' GetSetting reads the Visual Basic program-settings area of the current user's
                ' registry, with the app, section and key names held in shared fields. An empty
                ' stored value closes the form, but decoding below still runs on the empty string.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                '暗号解読
                Dim buf1() As Byte = Convert.FromBase64String(PASSWORD1)
                ' The registry value is stored Base64-encoded. FromBase64String turns it into
                ' bytes, and the bytes are read back as UTF-8 text. Text that is not valid Base64
                ' raises and goes to the error handler.
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(buf1)

                ' Slot 0 is assembled from the four settings Ktsc01 to Ktsc04. Each contributes
                ' its 2nd and 3rd characters, and only when it is exactly four characters long.
                ' For example, "x7Qz" adds "7Q". Missing or odd-length settings add nothing, so
                ' the result runs from 0 to 8 characters.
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

                '製品No.
                Time_PASSWORD1(3) = ""
                ' The key named by abhKbPw is opened read-only under HKEY_CURRENT_USER. OpenSubKey
                ' returns Nothing when the key does not exist. Slots 2 and 3 are cleared first, so
                ' in that case they stay empty.
                Dim HKY As RegistryKey = Registry.CurrentUser '【1】レジストリの基点をCURRENT_USERとする
                Dim HKY2 As RegistryKey
                HKY2 = HKY.OpenSubKey(abhKbPw) '【4】レジストリキーを開く

                Time_PASSWORD1(2) = ""

                If HKY2 Is Nothing Then
                Else
                    ' Slot 3 follows the same four-character rule as slot 0, using the values
                    ' ProNo01 to ProNo04 from the opened key.
                    W = HKY2.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = HKY2.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If
                    W = HKY2.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If
                    W = HKY2.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If

                    '簡易パスワード
                    Time_PASSWORD1(2) = HKY2.GetValue("ProNo08")
                    ' Slot 2 joins ProNo08, ProNo09 and ProNo10 with "-" between them. For
                    ' example, values "A", "B" and "C" give "A-B-C".
                    W = HKY2.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                    '2-18 ver5
                    W = HKY2.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                    '2-18 ver5

                End If

                ' PTypeChk is forced to 1 before the check routine is called, so only
                ' PasswordCHK19 can move it away from the failure value. The routine is skipped
                ' when the decoded text is empty, and the run then stays failed.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK19()
                End If

                If PTypeChk = 1 Then
                    Me.Close()
                End If

            End If

            ' This test is shared by both gate paths. Any run still marked 1 closes the form,
            ' though drawing continues for this call.
            If PTypeChk = 1 Then
                Me.Close()
            End If

        End If


        '#################################################

        KoyauraChk = False
        TaiyoPChk = False
        For DataGirdNo = 1 To LineCount
            If CadData(DataGirdNo, 0) = 10 Then
                If CadData(DataGirdNo, 15) = 1 Then
                    TaiyoPChk = True
                Else
                    KoyauraChk = True
                End If
            End If
        Next


        ' The title is drawn at 12 points and centred over the 180-unit table. X is PLeft + (180 −
        ' width) / 2, so a 30-unit-wide title starts at PLeft + 75.
        fsize = 12
        Font_70.Dispose()
        Font_70 = New System.Drawing.Font(InsatuFont, fsize, System.Drawing.FontStyle.Regular)

        W = "設 計 概 要"
        myPsize = g.MeasureString(W, Font_70, 5000, myFormat)
        X1 = PLeft + (180 - myPsize.Width) / 2
        Y1 = PTop + 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

        fsize = 9
        Font_70.Dispose()
        Font_70 = New System.Drawing.Font(InsatuFont, fsize, System.Drawing.FontStyle.Regular)

        ' A hairline width of 0.1 page units, used for every rule on the page.
        myPen.Width = 0.1

        ' The first table starts 10 units below the top margin. InjiWW1 keeps its top edge so the
        ' vertical rules can be drawn from there once the table's final height is known.
        InjiTop = PTop + 10
        InjiWW1 = InjiTop
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3

        ' The asterisk is measured only to obtain one line height at 9 points. Every label row
        ' then centres its text on InjiTop with Y = InjiTop − height / 2. Each row is 6 units
        ' tall: the cursor moves 3 units to the text centre and 3 more to the rule below.
        W = "*"
        myPsize = g.MeasureString(W, Font_70, 5000, myFormat)

        W = "工事名称"
        X1 = PLeft + 5
        Y1 = InjiTop - myPsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

        ' The value column starts at PLeft + 50, to the right of the label/value divider drawn
        ' later at PLeft + 45.
        W = Komoku(0)
        X1 = PLeft + 50
        Y1 = InjiTop - myPsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

        InjiTop = InjiTop + 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The site row is drawn only when Komoku(8) is not empty. Without it the table is one row
        ' shorter, and everything below shifts up by 6 units.
        If Komoku(8) <> "" Then
            InjiTop = InjiTop + 3
            W = "工事場所"
            X1 = PLeft + 5
            Y1 = InjiTop - myPsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            W = Komoku(8)
            X1 = PLeft + 50
            Y1 = InjiTop - myPsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            InjiTop = InjiTop + 3
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        End If

        InjiTop = InjiTop + 3
        W = "構造及び階数"
        X1 = PLeft + 5
        Y1 = InjiTop - myPsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
        ' Kaidate holds the storey count minus one: 0 means one storey, 1 means two and 2 means
        ' three. The same encoding controls how many storey columns are filled in every later
        ' table.
        If Kaidate = 0 Then
            W = "木造　平家建"
        End If
        If Kaidate = 1 Then
            W = "木造　２階建"
        End If
        If Kaidate = 2 Then
            W = "木造　３階建"
        End If
        ' The attic suffix depends only on the CadData scan above, not on any form option.
        If KoyauraChk Then
            W = W + "　（小屋裏物置有）"
        End If
        X1 = PLeft + 50
        Y1 = InjiTop - myPsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

        If Koya3kaiChk = 1 Then '2-18 ver5
            InjiTop = InjiTop + 3 '2-18 ver5
            fsize = 8 '2-18 ver5
            Font_70.Dispose()
            Font_70 = New System.Drawing.Font(InsatuFont, fsize, System.Drawing.FontStyle.Regular)
            W = "国" '2-18 ver5
            myPsize = g.MeasureString(W, Font_70, 5000, myFormat) '2-18 ver5
            X1 = PLeft + 50 '2-18 ver5
            Y1 = InjiTop - myPsize.Height / 2 '2-18 ver5
            ' The cursor was already advanced before this line, so the 3-unit step to the row's
            ' bottom rule follows the extra line.
            W = "（国交告第1540号による小屋裏利用３階" + "建壁量係数を採用）"
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1) '2-18 ver5
        End If '2-18 ver5

        fsize = 9
        Font_70.Dispose()
        Font_70 = New System.Drawing.Font(InsatuFont, fsize, System.Drawing.FontStyle.Regular)

        InjiTop = InjiTop + 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        W = "国"
        ' The line height is measured again at 9 points, so the 8-point measurement from the
        ' optional line cannot leak into later rows.
        myPsize = g.MeasureString(W, Font_70, 5000, myFormat)
        X1 = PLeft + 5
        Y1 = InjiTop - myPsize.Height / 2
        W = "屋根種類"
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

        ' YaneSyurui 0 is a light roof, 1 is a heavy roof, and any other value is the heavy-snow
        ' case. In that case the snow depth is printed with three decimals (1.5 becomes "1.500"),
        ' and NiigataHekiryoChk chooses which basis wording follows it.
        If YaneSyurui = 0 Then
            W = "金属板・スレート葺などの軽い屋根"
        ElseIf YaneSyurui = 1 Then
            W = "土蔵造又は瓦葺などの重い屋根"
        Else
            If NiigataHekiryoChk = 0 Then '2-18 ver5
                W = "垂直最深積雪 " + Format(SaisinSekisetu, "0.000") + " m の多雪区域内建物（国交告第1540号による壁量係数を採用）" '2-18 ver5
            Else '2-18 ver5
                W = "垂直最深積雪 " + Format(SaisinSekisetu, "0.000") + " m の多雪区域内建物（新潟県の壁量参考値）"
            End If '2-18 ver5
        End If

        ' The solar suffix appears only with a light or heavy roof. The snow case prints no
        ' suffix, and it also skips the solar table further down.
        If TaiyoPChk Then
            If (YaneSyurui = 0) Or (YaneSyurui = 1) Then
                W = W + "　（太陽光パネル設置）"
            End If
        End If

        X1 = PLeft + 50
        Y1 = InjiTop - myPsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)


        InjiTop = InjiTop + 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        W = "地盤種別"
        X1 = PLeft + 5
        Y1 = InjiTop - myPsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
        ' JibanSyurui 0 and 1 select the first two soil classes, and any other value prints the
        ' third. The coefficient goes on the same row at PLeft + 85 with two decimals, so 0.8
        ' becomes "0.80".
        If JibanSyurui = 0 Then
            W = "第１種地盤"
        ElseIf JibanSyurui = 1 Then
            W = "第２種地盤"
        Else
            W = "第３種地盤"
        End If
        X1 = PLeft + 50
        Y1 = InjiTop - myPsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

        W = "地盤種別係数 = " + Format(JibanBairitu, "0.00") '2-18 ver5
        X1 = PLeft + 85
        Y1 = InjiTop - myPsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

        InjiTop = InjiTop + 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The regional-coefficient row appears only when JisinTiikiChk is not 0. Together with
        ' TaisinBaratukiChk, this flag also decides whether the judgement table shows the A-1 to
        ' A-3 labels.
        If JisinTiikiChk = 0 Then
            '#################################################
        Else
            '#################################################
            InjiTop = InjiTop + 3
            W = "地域係数"
            X1 = PLeft + 5
            Y1 = InjiTop - myPsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            W = Format(JisinTiikiKeisu, "0.00")
            X1 = PLeft + 50
            Y1 = InjiTop - myPsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            InjiTop = InjiTop + 3
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            '#################################################
        End If

        ' The seismic-variation row is optional in the same way, keyed on TaisinBaratukiChk.
        If TaisinBaratukiChk = 0 Then
            '#################################################
        Else
            '#################################################
            InjiTop = InjiTop + 3
            W = "耐震性能ばらつき"
            X1 = PLeft + 5
            Y1 = InjiTop - myPsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            W = Format(TaisinSeinoBaratuki, "0.00")
            X1 = PLeft + 50
            Y1 = InjiTop - myPsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            InjiTop = InjiTop + 3
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            '#################################################
        End If

        InjiTop = InjiTop + 3
        W = "風圧係数"
        X1 = PLeft + 5
        Y1 = InjiTop - myPsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
        ' HuatuRyoku is joined with &, so it prints in its default string form and not through a
        ' fixed-decimal Format like the other numbers.
        W = "各階・各方向共　" & HuatuRyoku & " ㎝/㎡"
        X1 = PLeft + 50
        Y1 = InjiTop - myPsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

        InjiTop = InjiTop + 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        W = "許容偏心率"
        X1 = PLeft + 5
        Y1 = InjiTop - myPsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
        ' The allowable eccentricity appears twice, here as a bare value and again inside the
        ' label of the eccentricity check in the judgement table.
        W = Format(KyoyoHensinRitu, "0.00")
        X1 = PLeft + 50
        Y1 = InjiTop - myPsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

        ' The note on wall multipliers above 5 appears only when both flags are true. Its rule
        ' line is drawn before the note, so the row is framed like the rows above it.
        If TokusyuKabeNkeisanChk And Nchi50upChk Then
            InjiTop = InjiTop + 3
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3
            W = "特殊壁倍率＞５の対応"
            X1 = PLeft + 5
            Y1 = InjiTop - myPsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            W = "・壁量計算では、壁倍率を５として計算する。"
            X1 = PLeft + 50
            Y1 = InjiTop - myPsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            ' The second note line sits 4 units lower inside the same bordered block. The
            ' Bairitu50upChk and Jusoku50upChk arrays hold three entries (0 to 2), and any true
            ' entry counts. The wording widens from N only, to N with eccentricity or with
            ' sufficiency ratio, to all three, according to which options and checkboxes are on.
            InjiTop = InjiTop + 4
            If TokusyuKabeHkeisanChk And TokusyuKabeJkeisanChk And Check偏心率.Checked And Check壁率比.Checked And _
                (Bairitu50upChk(0) Or Bairitu50upChk(1) Or Bairitu50upChk(2)) And _
                (Jusoku50upChk(0) Or Jusoku50upChk(1) Or Jusoku50upChk(2)) Then
                W = "・Ｎ値・偏心率・充足率を計算する場合は、壁倍率を５超の値で計算する。"
            ElseIf TokusyuKabeHkeisanChk And Check偏心率.Checked And (Bairitu50upChk(0) Or Bairitu50upChk(1) Or Bairitu50upChk(2)) Then
                W = "・Ｎ値・偏心率を計算する場合は、壁倍率を５超の値で計算する。"
            ElseIf TokusyuKabeJkeisanChk And Check壁率比.Checked And (Jusoku50upChk(0) Or Jusoku50upChk(1) Or Jusoku50upChk(2)) Then
                W = "・Ｎ値・充足率を計算する場合は、壁倍率を５超の値で計算する。 "
            Else
                W = "・Ｎ値を計算する場合は、壁倍率を５超の値で計算する。"
            End If
            X1 = PLeft + 50
            Y1 = InjiTop - myPsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
        End If

        ' This closes the first table. The bottom rule and three verticals are drawn at PLeft,
        ' PLeft + 45 (between label and value) and PLeft + 180, all from the InjiWW1 top edge down
        ' to the current cursor.
        InjiTop = InjiTop + 3

        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(myPen, PLeft + 45, InjiWW1, PLeft + 45, InjiTop)
        g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' The solar-weight table appears only for a light or heavy roof with panels found in the
        ' drawing data.
        If YaneSyurui = 2 Then '2-18 ver5
        Else '2-18 ver5
            If TaiyoPChk = True Then
                ' A 2-unit gap separates consecutive tables. InjiWW1 is reused as this table's top
                ' edge because the first table's verticals are already drawn.
                InjiTop = InjiTop + 2
                InjiWW1 = InjiTop
                g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

                InjiTop = InjiTop + 3
                W = "太陽光パネル重量による床面積増加の根拠"
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = PLeft + 10
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                W = "重量単位：kN/㎡"
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                ' The unit note is right-aligned so it ends 5 units inside the right border: X =
                ' PLeft + 175 − width.
                X1 = PLeft + 175 - PFsize.Width
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                InjiTop = InjiTop + 3
                ' InjiWW2 marks the top of the column-header row. The column dividers start there,
                ' so the title row above spans the full width.
                InjiWW2 = InjiTop
                g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

                InjiTop = InjiTop + 3
                W = "屋根種類"
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                ' The header and value centres (12.5, 35, 55, 75, 95, 117.5 and 155) are the
                ' midpoints between the dividers at 0, 25, 45, 65, 85, 105, 130 and 180. For
                ' example, (105 + 130) / 2 = 117.5 and (130 + 180) / 2 = 155.
                X1 = 12.5 + PLeft - PFsize.Width / 2
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                W = "屋根重量"
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = 35 + PLeft - PFsize.Width / 2
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                W = "壁重量"
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = 55 + PLeft - PFsize.Width / 2
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                W = "合計"
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = 75 + PLeft - PFsize.Width / 2
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                W = "太陽光Ｐ"
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = 95 + PLeft - PFsize.Width / 2
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                W = "増加重量％"
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = 117.5 + PLeft - PFsize.Width / 2
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                W = "採用％"
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = 155 + PLeft - PFsize.Width / 2
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                InjiTop = InjiTop + 3
                g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

                InjiTop = InjiTop + 3
                ' Only values 0 and 1 reach this block because of the roof-type test that guards
                ' the table.
                If YaneSyurui = 0 Then
                    W = "軽い屋根"
                ElseIf YaneSyurui = 1 Then
                    W = "重い屋根"
                End If
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = 12.5 + PLeft - PFsize.Width / 2
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                If YaneSyurui = 0 Then
                    ' The figures are copied from the text shown on the main form's boxes and
                    ' labels. Val returns 0 for text that does not start with a number, so a blank
                    ' box prints "0.000".
                    W = Format(Val(maincad.Text屋根重量軽.Text), "0.000")
                ElseIf YaneSyurui = 1 Then
                    W = Format(Val(maincad.Text屋根重量重.Text), "0.000")
                End If
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = 35 + PLeft - PFsize.Width / 2
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                If YaneSyurui = 0 Then
                    W = Format(Val(maincad.Text外壁重量軽.Text), "0.000")
                ElseIf YaneSyurui = 1 Then
                    W = Format(Val(maincad.Text外壁重量重.Text), "0.000")
                End If
                ' The wall weight is shown as "value/2" unless it is exactly zero. For example,
                ' 0.600 prints as "0.600/2", while 0 stays "0.000".
                If W <> "0.000" Then
                    W = W + "/2"
                End If
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = 55 + PLeft - PFsize.Width / 2
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                If YaneSyurui = 0 Then
                    W = Format(Val(maincad.LabelΣ重量軽.Text), "0.000")
                ElseIf YaneSyurui = 1 Then
                    W = Format(Val(maincad.LabelΣ重量重.Text), "0.000")
                End If
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = 75 + PLeft - PFsize.Width / 2
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                W = Format(Val(maincad.Text太陽Ｐ重量.Text), "0.000")
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = 95 + PLeft - PFsize.Width / 2
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                If YaneSyurui = 0 Then
                    ' The percentage columns use one decimal, unlike the three-decimal weight
                    ' columns.
                    W = Format(Val(maincad.Label面積増加軽.Text), "0.0")
                ElseIf YaneSyurui = 1 Then
                    W = Format(Val(maincad.Label面積増加重.Text), "0.0")
                End If
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = 117.5 + PLeft - PFsize.Width / 2
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                If YaneSyurui = 0 Then
                    W = Format(Val(maincad.Text面積採用軽.Text), "0.0")
                ElseIf YaneSyurui = 1 Then
                    W = Format(Val(maincad.Text面積採用重.Text), "0.0")
                End If
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = 155 + PLeft - PFsize.Width / 2
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                InjiTop = InjiTop + 3
                g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
                ' The six inner dividers run from the header row (InjiWW2) to the bottom of the
                ' value row, leaving the title row undivided.
                g.DrawLine(myPen, PLeft + 25, InjiWW2, PLeft + 25, InjiTop)
                g.DrawLine(myPen, PLeft + 45, InjiWW2, PLeft + 45, InjiTop)
                g.DrawLine(myPen, PLeft + 65, InjiWW2, PLeft + 65, InjiTop)
                g.DrawLine(myPen, PLeft + 85, InjiWW2, PLeft + 85, InjiTop)
                g.DrawLine(myPen, PLeft + 105, InjiWW2, PLeft + 105, InjiTop)
                g.DrawLine(myPen, PLeft + 130, InjiWW2, PLeft + 130, InjiTop)

                InjiTop = InjiTop + 3
                ' The explanation line sits between the value row and the table's final rule. The
                ' outer verticals then run from InjiWW1 so they also frame the title and this
                ' note.
                W = "太陽光パネルの設置面積に、採用％を乗算し、床面積に加算する。階下へは、小屋裏物置と同じ扱いとする。"
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = PLeft + 10
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                InjiTop = InjiTop + 3
                g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
                g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
                g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
            End If
        End If

        ' This starts the per-storey table. InjiWW1 now marks its top edge for the verticals drawn
        ' after the window-area rows.
        InjiTop = InjiTop + 2
        InjiWW1 = InjiTop
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        fsize = 9
        Font_70.Dispose()
        Font_70 = New System.Drawing.Font(InsatuFont, fsize, System.Drawing.FontStyle.Regular)

        InjiTop = InjiTop + 3
        W = "１階"
        PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
        ' The storey headings are centred on 67.5, 112.5 and 157.5, the midpoints of the columns
        ' between 45, 90, 135 and 180. Upper storeys are labelled only when Kaidate says they
        ' exist.
        X1 = 67.5 + PLeft - PFsize.Width / 2
        Y1 = InjiTop - PFsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
        If Kaidate = 0 Then
        Else
            W = "２階"
            PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
            X1 = 112.5 + PLeft - PFsize.Width / 2
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            If Kaidate <> 1 Then
                W = "３階"
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = 157.5 + PLeft - PFsize.Width / 2
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            End If
        End If

        InjiTop = InjiTop + 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' A diagonal runs across the empty corner cell, from the table's top-left to the bottom of
        ' the header row at PLeft + 45.
        g.DrawLine(myPen, PLeft, InjiWW1, PLeft + 45, InjiTop)

        InjiTop = InjiTop + 3
        W = "標準地震壁量係数(㎝/㎡)"
        X1 = PLeft + 5
        Y1 = InjiTop - PFsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
        ' The second index picks a column inside a block of three per building height, at Kaidate
        ' × 3 plus the storey offset. A two-storey building (Kaidate 1) uses columns 3 and 4, a
        ' three-storey one uses 6 to 8, and a single storey uses 0. The first index is the roof
        ' type.
        W = Format(JisinBairitu(YaneSyurui, Kaidate * 3), "0.000")

        ' Numbers are padded to 10 characters and right-aligned by subtracting the measured width.
        ' The right edges are PLeft + 75, + 120 and + 165 for storeys 1 to 3, 15 units inside each
        ' column's right divider. A formatted value longer than 10 characters makes Space raise,
        ' which ends in the error handler.
        W = Space(10 - Len(W)) + W

        PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
        X1 = PLeft + 75 - PFsize.Width
        Y1 = InjiTop - PFsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

        If Kaidate = 0 Then
        Else
            W = Format(JisinBairitu(YaneSyurui, Kaidate * 3 + 1), "0.000")
            W = Space(10 - Len(W)) + W
            PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
            X1 = PLeft + 120 - PFsize.Width
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            If Kaidate <> 1 Then
                W = Format(JisinBairitu(YaneSyurui, Kaidate * 3 + 2), "0.000")
                W = Space(10 - Len(W)) + W
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = PLeft + 165 - PFsize.Width '2-18 ver5
                Y1 = InjiTop - PFsize.Height / 2 '2-18 ver5
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1) '2-18 ver5
            End If
        End If

        InjiTop = InjiTop + 3 '2-18 ver5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        W = "設計地震壁量係数(㎝/㎡)"
        X1 = PLeft + 5
        Y1 = InjiTop - PFsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

        ' The design coefficients are indexed directly by storey, 1 to 3, unlike the
        ' two-dimensional standard-coefficient lookup above.
        W = Format(JisinRyoku(1), "0.000")
        W = Space(10 - Len(W)) + W
        PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
        X1 = PLeft + 75 - PFsize.Width
        Y1 = InjiTop - PFsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

        If Kaidate = 0 Then
        Else
            W = Format(JisinRyoku(2), "0.000")
            W = Space(10 - Len(W)) + W
            PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
            X1 = PLeft + 120 - PFsize.Width
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            If Kaidate <> 1 Then
                W = Format(JisinRyoku(3), "0.000")
                W = Space(10 - Len(W)) + W
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = PLeft + 165 - PFsize.Width
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            End If
        End If

        InjiTop = InjiTop + 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        W = "壁量算定用床面積 (㎡)"
        X1 = PLeft + 5
        Y1 = InjiTop - PFsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

        ' Area values take a trailing asterisk before padding and measuring, and the asterisk is
        ' then cut off before drawing. The digits therefore end one asterisk-width left of the
        ' aligned edge, matching rows that print "----" or parenthesised values. For example,
        ' "12.34*" is padded to "    12.34*", measured, and drawn as "    12.34".
        ' TyokuYukaMensekiChk chooses the directly entered areas over the summed ones.
        If TyokuYukaMensekiChk Then
            W = Format(TyokuYukaMenseki(1), "0.00") + "*"
        Else
            W = Format(SumYukaMenseki(1), "0.00") + "*"
        End If
        W = Space(10 - Len(W)) + W
        PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
        X1 = PLeft + 75 - PFsize.Width

        Y1 = InjiTop - PFsize.Height / 2
        W = Strings.Left(W, Len(W) - 1)
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
        If Kaidate = 0 Then
        Else

            If TyokuYukaMensekiChk Then
                W = Format(TyokuYukaMenseki(2), "0.00") + "*"
            Else
                W = Format(SumYukaMenseki(2), "0.00") + "*"
            End If

            W = Space(10 - Len(W)) + W
            PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
            X1 = PLeft + 120 - PFsize.Width
            Y1 = InjiTop - PFsize.Height / 2
            W = Strings.Left(W, Len(W) - 1)
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            If Kaidate <> 1 Then   '2-18 ver5
                If TyokuYukaMensekiChk Then
                    W = Format(TyokuYukaMenseki(3), "0.00") + "*"
                Else
                    W = Format(SumYukaMenseki(3), "0.00") + "*"
                End If

                W = Space(10 - Len(W)) + W
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = PLeft + 165 - PFsize.Width
                Y1 = InjiTop - PFsize.Height / 2
                W = Strings.Left(W, Len(W) - 1)
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            End If '2-18 ver5

        End If

        InjiTop = InjiTop + 3
        ' InjiWW2 marks the top of the X/Y sub-rows. From there the short divider at PLeft + 35
        ' separates the X and Y tags from the row label.
        InjiWW2 = InjiTop
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        '##########################
        If MensekiCHK = 1 Then
        Else
            '##########################

            InjiTop = InjiTop + 3
            W = "壁見付幅 (ｍ)"
            X1 = PLeft + 5
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            W = "Ｘ"
            PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
            X1 = PLeft + 40 - PFsize.Width / 2
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            ' Each width is the absolute difference of the two stored extremes divided by 1000 for
            ' the metre column. For example, extremes of 3640 and 12740 print as "9.100".
            W = Format(Math.Abs((MaxWidthX2(1) - MaxWidthX1(1))) / 1000, "0.000")
            W = Space(10 - Len(W)) + W

            PFsize = g.MeasureString(W, Font_70, 5000, myFormat)

            X1 = PLeft + 75 - PFsize.Width
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)


            If Kaidate = 0 Then
            Else

                W = Format(Math.Abs((MaxWidthX2(2) - MaxWidthX1(2))) / 1000, "0.000")
                W = Space(10 - Len(W)) + W

                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)

                X1 = PLeft + 120 - PFsize.Width
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                If Kaidate <> 1 Then '2-18 ver5
                    W = Format(Math.Abs((MaxWidthX2(3) - MaxWidthX1(3))) / 1000, "0.000")
                    W = Space(10 - Len(W)) + W

                    PFsize = g.MeasureString(W, Font_70, 5000, myFormat)

                    X1 = PLeft + 165 - PFsize.Width
                    Y1 = InjiTop - PFsize.Height / 2
                    g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                End If   '2-18 ver5
            End If

            InjiTop = InjiTop + 3
            ' The rule between the X and Y rows starts at PLeft + 35, so the row label's cell on
            ' the left stays undivided.
            g.DrawLine(myPen, PLeft + 35, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3
            W = "Ｙ"
            PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
            X1 = PLeft + 40 - PFsize.Width / 2
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            W = Format(Math.Abs((MaxWidthY2(1) - MaxWidthY1(1))) / 1000, "0.000")
            W = Space(10 - Len(W)) + W

            PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
            X1 = PLeft + 75 - PFsize.Width
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            If Kaidate = 0 Then
            Else

                W = Format(Math.Abs((MaxWidthY2(2) - MaxWidthY1(2))) / 1000, "0.000")
                W = Space(10 - Len(W)) + W

                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = PLeft + 120 - PFsize.Width
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                If Kaidate <> 1 Then '2-18 ver5
                    W = Format(Math.Abs((MaxWidthY2(3) - MaxWidthY1(3))) / 1000, "0.000")
                    W = Space(10 - Len(W)) + W
                    PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                    X1 = PLeft + 165 - PFsize.Width
                    Y1 = InjiTop - PFsize.Height / 2
                    g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                End If   '2-18 ver5
            End If

            InjiTop = InjiTop + 3
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            '##########################
        End If
        '##########################


        InjiTop = InjiTop + 3
        W = "壁見付面積(㎡)"
        X1 = PLeft + 5
        Y1 = InjiTop - PFsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

        W = "Ｘ"
        PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
        X1 = PLeft + 40 - PFsize.Width / 2
        Y1 = InjiTop - PFsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

        ' With the simplified-calculation radio button checked, the Kani... arrays are printed;
        ' otherwise the Mituke... arrays are printed. The same choice is repeated for every storey
        ' and for both directions.
        If maincad.Radio簡易計算.Checked Then
            W = Format(KaniMitukeMensekiX(1), "0.00") + "*"
        Else
            W = Format(MitukeMensekiX(1), "0.00") + "*"
        End If
        W = Space(10 - Len(W)) + W
        PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
        X1 = PLeft + 75 - PFsize.Width
        Y1 = InjiTop - PFsize.Height / 2
        W = Strings.Left(W, Len(W) - 1)
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
        If Kaidate = 0 Then
        Else

            If maincad.Radio簡易計算.Checked Then
                W = Format(KaniMitukeMensekiX(2), "0.00") + "*"
            Else
                W = Format(MitukeMensekiX(2), "0.00") + "*"
            End If
            W = Space(10 - Len(W)) + W
            PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
            X1 = PLeft + 120 - PFsize.Width
            Y1 = InjiTop - PFsize.Height / 2
            W = Strings.Left(W, Len(W) - 1)
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            If Kaidate <> 1 Then '2-18 ver5
                If maincad.Radio簡易計算.Checked Then
                    W = Format(KaniMitukeMensekiX(3), "0.00") + "*"
                Else
                    W = Format(MitukeMensekiX(3), "0.00") + "*"
                End If
                W = Space(10 - Len(W)) + W
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = PLeft + 165 - PFsize.Width
                Y1 = InjiTop - PFsize.Height / 2
                W = Strings.Left(W, Len(W) - 1)
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            End If   '2-18 ver5

        End If

        InjiTop = InjiTop + 3
        g.DrawLine(myPen, PLeft + 35, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        W = "Ｙ"
        PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
        X1 = PLeft + 40 - PFsize.Width / 2
        Y1 = InjiTop - PFsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
        If maincad.Radio簡易計算.Checked Then
            W = Format(KaniMitukeMensekiY(1), "0.00") + "*"
        Else
            W = Format(MitukeMensekiY(1), "0.00") + "*"
        End If
        W = Space(10 - Len(W)) + W
        PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
        X1 = PLeft + 75 - PFsize.Width
        Y1 = InjiTop - PFsize.Height / 2
        W = Strings.Left(W, Len(W) - 1)
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
        If Kaidate = 0 Then
        Else

            If maincad.Radio簡易計算.Checked Then
                W = Format(KaniMitukeMensekiY(2), "0.00") + "*"
            Else
                W = Format(MitukeMensekiY(2), "0.00") + "*"
            End If
            W = Space(10 - Len(W)) + W
            PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
            X1 = PLeft + 120 - PFsize.Width
            Y1 = InjiTop - PFsize.Height / 2
            W = Strings.Left(W, Len(W) - 1)
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            If Kaidate <> 1 Then '2-18 ver5
                If maincad.Radio簡易計算.Checked Then
                    W = Format(KaniMitukeMensekiY(3), "0.00") + "*"
                Else
                    W = Format(MitukeMensekiY(3), "0.00") + "*"
                End If
                W = Space(10 - Len(W)) + W
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = PLeft + 165 - PFsize.Width
                Y1 = InjiTop - PFsize.Height / 2
                W = Strings.Left(W, Len(W) - 1)
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            End If   '2-18 ver5

        End If


        '###########################
        InjiTop = InjiTop + 3
        ' This closes the per-storey table. Verticals go at 0, 45, 90, 135 and 180 from the table
        ' top, and the short X/Y divider at 35 runs only from InjiWW2, the first X/Y row.
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(myPen, PLeft + 45, InjiWW1, PLeft + 45, InjiTop)
        g.DrawLine(myPen, PLeft + 90, InjiWW1, PLeft + 90, InjiTop)
        g.DrawLine(myPen, PLeft + 135, InjiWW1, PLeft + 135, InjiTop)
        g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        g.DrawLine(myPen, PLeft + 35, InjiWW2, PLeft + 35, InjiTop)

        InjiTop = InjiTop + 2
        InjiWW1 = InjiTop
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The font is rebuilt at the same 9-point size. The height used for the next label's Y
        ' still comes from the last PFsize measurement.
        fsize = 9
        Font_70.Dispose()
        Font_70 = New System.Drawing.Font(InsatuFont, fsize, System.Drawing.FontStyle.Regular)

        InjiTop = InjiTop + 3

        ' The judgement table has its label spanning 0 to 90, then an X column centred on 112.5
        ' and a Y column centred on 157.5. Each result cell prints two strings at offsets 100 and
        ' 110 for X, and 145 and 155 for Y.
        W = "全階対象による方向別建物判定"
        X1 = PLeft + 5
        Y1 = InjiTop - PFsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)


        W = "Ｘ方向"
        PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
        X1 = PLeft + 112.5 - PFsize.Width / 2
        Y1 = InjiTop - PFsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
        W = "Ｙ方向"
        PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
        X1 = PLeft + 157.5 - PFsize.Width / 2
        Y1 = InjiTop - PFsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)


        InjiTop = InjiTop + 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)


        InjiTop = InjiTop + 3
        W = "有効壁量/必要壁量≧ 1.0 の確認"
        X1 = PLeft + 5
        Y1 = InjiTop - PFsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
        ' Entries 8 and 9 of each direction's result array belong to the wall-quantity check. The
        ' later rows use 0/3, 1/4, 2/5 and 6/7.
        W = TatemonoHanteiHouhouX(8)
        X1 = PLeft + 100
        Y1 = InjiTop - PFsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
        W = TatemonoHanteiHouhouX(9)
        X1 = PLeft + 110
        Y1 = InjiTop - PFsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

        W = TatemonoHanteiHouhouY(8)
        X1 = PLeft + 145
        Y1 = InjiTop - PFsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
        W = TatemonoHanteiHouhouY(9)
        X1 = PLeft + 155
        Y1 = InjiTop - PFsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)


        '2-18 ver5
        InjiTop = InjiTop + 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        W = "許容偏心率 " + Format(KyoyoHensinRitu, "0.00") + " 以下の確認"
        X1 = PLeft + 5
        Y1 = InjiTop - PFsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
        ' The "(A-1)" tag, right-aligned at PLeft + 87, appears only when both the regional and
        ' the variation options are on. The A-2 and A-3 tags follow the same condition.
        If JisinTiikiChk = 1 And TaisinBaratukiChk = 1 Then
            W = "(A-1)"
            W = Space(10 - Len(W)) + W
            PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
            X1 = PLeft + 87 - PFsize.Width
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
        End If
        W = TatemonoHanteiHouhouX(0)
        X1 = PLeft + 100
        Y1 = InjiTop - PFsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
        W = TatemonoHanteiHouhouX(3)
        X1 = PLeft + 110
        Y1 = InjiTop - PFsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

        W = TatemonoHanteiHouhouY(0)
        X1 = PLeft + 145
        Y1 = InjiTop - PFsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
        W = TatemonoHanteiHouhouY(3)
        X1 = PLeft + 155
        Y1 = InjiTop - PFsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

        InjiTop = InjiTop + 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3

        ' With both options on, the row checks the wall-ratio test alone and is tagged A-2.
        ' Otherwise a single row states the wall-ratio and sufficiency tests as alternatives.
        If JisinTiikiChk = 1 And TaisinBaratukiChk = 1 Then
            W = "壁率比 0.5 以上の確認"
            X1 = PLeft + 5
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            W = "(A-2)"
            W = Space(10 - Len(W)) + W
            PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
            X1 = PLeft + 87 - PFsize.Width
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
        Else
            W = "壁率比 0.5 以上又は両端壁量充足率 1.0 以上の確認"
            X1 = PLeft + 5
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
        End If
        '2-18 ver5

        W = TatemonoHanteiHouhouX(1)
        X1 = PLeft + 100
        Y1 = InjiTop - PFsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
        W = TatemonoHanteiHouhouX(4)
        X1 = PLeft + 110
        Y1 = InjiTop - PFsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

        W = TatemonoHanteiHouhouY(1)
        X1 = PLeft + 145
        Y1 = InjiTop - PFsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
        W = TatemonoHanteiHouhouY(4)
        X1 = PLeft + 155
        Y1 = InjiTop - PFsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

        ' The A-3 row exists only when both options are on. Its label has two lines: the second is
        ' drawn 4 units lower before the cursor moves, and the cursor then advances 4 units for
        ' the second pair of results (entries 6 and 7).
        If JisinTiikiChk = 0 Or TaisinBaratukiChk = 0 Then
        Else
            InjiTop = InjiTop + 3
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3
            W = "両端壁量充足率 1.0 以上の確認"
            X1 = PLeft + 5
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1) '2-18 ver5

            W = "有効壁量/地震時必要壁量 1.5 以上の確認" '2-18 ver5
            X1 = PLeft + 5
            Y1 = InjiTop + 4 - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1) '2-18 ver5

            W = "(A-3)"
            W = Space(10 - Len(W)) + W
            PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
            X1 = PLeft + 87 - PFsize.Width
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            W = TatemonoHanteiHouhouX(2)
            X1 = PLeft + 100
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            W = TatemonoHanteiHouhouX(5)
            X1 = PLeft + 110
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            W = TatemonoHanteiHouhouY(2)
            X1 = PLeft + 145
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            W = TatemonoHanteiHouhouY(5)
            X1 = PLeft + 155
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)


            '2-18 ver5
            InjiTop = InjiTop + 4
            W = TatemonoHanteiHouhouX(6)
            X1 = PLeft + 100
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            W = TatemonoHanteiHouhouX(7)
            X1 = PLeft + 110
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            W = TatemonoHanteiHouhouY(6)
            X1 = PLeft + 145
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            W = TatemonoHanteiHouhouY(7)
            X1 = PLeft + 155
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            '2-18 ver5
        End If

        ' This table has no divider at 45, only at 90 and 135. That is what lets the long check
        ' labels run across the first two columns.
        InjiTop = InjiTop + 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(myPen, PLeft + 90, InjiWW1, PLeft + 90, InjiTop)
        g.DrawLine(myPen, PLeft + 135, InjiWW1, PLeft + 135, InjiTop)
        g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' The checkbox switches the lower part of the page between two layouts. Checked, it draws
        ' a floor-area breakdown table; unchecked, it draws the design-policy, notes and
        ' soil-explanation boxes.
        If Check床面積内訳.Checked Then

            InjiTop = InjiTop + 3
            fsize = 12
            Font_70.Dispose()
            Font_70 = New System.Drawing.Font(InsatuFont, fsize, System.Drawing.FontStyle.Regular)

            W = "床 面 積 内 訳"
            PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
            X1 = PLeft + (180 - PFsize.Width) / 2
            ' The 12-point title's top edge, not its centre, is placed at the cursor. The cursor
            ' then moves 6 units to clear it before the table starts.
            Y1 = InjiTop
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            InjiTop = InjiTop + 6
            InjiWW1 = InjiTop
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3
            fsize = 9
            Font_70.Dispose()
            Font_70 = New System.Drawing.Font(InsatuFont, fsize, System.Drawing.FontStyle.Regular)

            W = "１階"
            PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
            X1 = 67.5 + PLeft - PFsize.Width / 2
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            If Kaidate = 0 Then
            Else
                W = "２階"
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = 112.5 + PLeft - PFsize.Width / 2
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                If Kaidate <> 1 Then
                    W = "３階"
                    PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                    X1 = 157.5 + PLeft - PFsize.Width / 2
                    Y1 = InjiTop - PFsize.Height / 2
                    g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                End If
            End If

            InjiTop = InjiTop + 3
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            g.DrawLine(myPen, PLeft, InjiWW1, PLeft + 45, InjiTop)

            InjiTop = InjiTop + 3
            W = "壁量算定用床面積"
            X1 = PLeft + 5
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            ' The unit tag is right-aligned at PLeft + 42, just inside the label/value divider at
            ' 45.
            W = "(㎡)"
            PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
            X1 = PLeft + 42 - PFsize.Width
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            ' Unlike the summary table above, this row always prints the directly entered areas,
            ' whatever TyokuYukaMensekiChk says.
            W = Format(TyokuYukaMenseki(1), "0.00") + "*"
            W = Space(10 - Len(W)) + W
            PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
            X1 = PLeft + 75 - PFsize.Width
            Y1 = InjiTop - PFsize.Height / 2
            W = Strings.Left(W, Len(W) - 1)
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            If Kaidate = 0 Then
            Else
                W = Format(TyokuYukaMenseki(2), "0.00") + "*"
                W = Space(10 - Len(W)) + W
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = PLeft + 120 - PFsize.Width
                Y1 = InjiTop - PFsize.Height / 2
                W = Strings.Left(W, Len(W) - 1)
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                If Kaidate <> 1 Then '2-18 ver5
                    W = Format(TyokuYukaMenseki(3), "0.00") + "*"
                    W = Space(10 - Len(W)) + W
                    PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                    X1 = PLeft + 165 - PFsize.Width
                    Y1 = InjiTop - PFsize.Height / 2
                    W = Strings.Left(W, Len(W) - 1)
                    g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                End If '2-18 ver5
            End If

            InjiTop = InjiTop + 3
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            ' A second rule 0.5 units lower forms a double line. It separates the area used for
            ' wall quantity from the component rows beneath it.
            InjiTop = InjiTop + 0.5
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3
            ' Both flags true selects the combined solar/attic label and solar alone selects the
            ' panel label. Neither flag falls through to the attic label, so the row is always
            ' drawn, and its values are always TyokuKoyaMenseki.
            If TaiyoPChk And KoyauraChk Then
                W = "太陽光Ｐ小屋裏面積"
            ElseIf TaiyoPChk And KoyauraChk = False Then
                W = "太陽光パネル面積"
            Else
                W = "小屋裏物置面積"
            End If
            X1 = PLeft + 5
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            W = "(㎡)"
            PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
            X1 = PLeft + 42 - PFsize.Width
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            W = Format(TyokuKoyaMenseki(1), "0.00") + "*"
            W = Space(10 - Len(W)) + W
            PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
            X1 = PLeft + 75 - PFsize.Width
            Y1 = InjiTop - PFsize.Height / 2
            W = Strings.Left(W, Len(W) - 1)
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            If Kaidate = 0 Then
            Else
                W = Format(TyokuKoyaMenseki(2), "0.00") + "*"
                W = Space(10 - Len(W)) + W
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = PLeft + 120 - PFsize.Width
                Y1 = InjiTop - PFsize.Height / 2
                W = Strings.Left(W, Len(W) - 1)
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                If Kaidate <> 1 Then
                    W = Format(TyokuKoyaMenseki(3), "0.00") + "*"
                    W = Space(10 - Len(W)) + W
                    PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                    X1 = PLeft + 165 - PFsize.Width
                    Y1 = InjiTop - PFsize.Height / 2
                    W = Strings.Left(W, Len(W) - 1)
                    g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                End If
            End If

            ' Balcony rows appear only in multi-storey buildings. The top storey shows "----" and
            ' the storeys below it show values: storey 1 for two storeys, storeys 1 and 2 for
            ' three.
            If Kaidate = 0 Then
            Else

                InjiTop = InjiTop + 3
                g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

                InjiTop = InjiTop + 3
                W = "バルコニー面積"
                X1 = PLeft + 5
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                W = "(㎡)"
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = PLeft + 42 - PFsize.Width
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                If Kaidate = 0 Then
                    W = "---- "
                    PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                    X1 = PLeft + 75 - PFsize.Width
                    Y1 = InjiTop - PFsize.Height / 2
                    g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                ElseIf Kaidate = 1 Then
                    W = Format(TyokuBalMenseki(1), "0.00") + "*"
                    W = Space(10 - Len(W)) + W
                    PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                    X1 = PLeft + 75 - PFsize.Width
                    Y1 = InjiTop - PFsize.Height / 2
                    W = Strings.Left(W, Len(W) - 1)
                    g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                    ' Dashes also get the asterisk-then-strip treatment, so they line up with the
                    ' numbers in the same column.
                    W = "----*"

                    W = Space(10 - Len(W)) + W
                    PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                    X1 = PLeft + 120 - PFsize.Width
                    Y1 = InjiTop - PFsize.Height / 2
                    W = Strings.Left(W, Len(W) - 1)
                    g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                ElseIf Kaidate = 2 Then
                    W = Format(TyokuBalMenseki(1), "0.00") + "*"
                    W = Space(10 - Len(W)) + W
                    PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                    X1 = PLeft + 75 - PFsize.Width
                    Y1 = InjiTop - PFsize.Height / 2
                    W = Strings.Left(W, Len(W) - 1)
                    g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                    W = Format(TyokuBalMenseki(2), "0.00") + "*"
                    W = Space(10 - Len(W)) + W
                    PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                    X1 = PLeft + 120 - PFsize.Width
                    Y1 = InjiTop - PFsize.Height / 2
                    W = Strings.Left(W, Len(W) - 1)
                    g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                    W = "----*"
                    W = Space(10 - Len(W)) + W
                    PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                    X1 = PLeft + 165 - PFsize.Width
                    Y1 = InjiTop - PFsize.Height / 2
                    W = Strings.Left(W, Len(W) - 1)
                    g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                End If
            End If

            ' Overhang rows follow the same storey pattern as the balcony rows, ending with "----"
            ' on the top storey.
            If Kaidate = 0 Then
            Else

                InjiTop = InjiTop + 3
                g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

                InjiTop = InjiTop + 3
                W = "オーバーハング面積"
                X1 = PLeft + 5
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                W = "(㎡)"
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = PLeft + 42 - PFsize.Width
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                If Kaidate = 1 Then
                    W = Format(TyokuOHMenseki(1), "0.00") + "*"
                    W = Space(10 - Len(W)) + W
                    PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                    X1 = PLeft + 75 - PFsize.Width
                    Y1 = InjiTop - PFsize.Height / 2
                    W = Strings.Left(W, Len(W) - 1)
                    g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                    W = "----*"
                    W = Space(10 - Len(W)) + W
                    PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                    X1 = PLeft + 120 - PFsize.Width
                    Y1 = InjiTop - PFsize.Height / 2
                    W = Strings.Left(W, Len(W) - 1)
                    g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                ElseIf Kaidate = 2 Then
                    W = Format(TyokuOHMenseki(1), "0.00") + "*"
                    W = Space(10 - Len(W)) + W
                    PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                    X1 = PLeft + 75 - PFsize.Width
                    Y1 = InjiTop - PFsize.Height / 2
                    W = Strings.Left(W, Len(W) - 1)
                    g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                    W = Format(TyokuOHMenseki(2), "0.00") + "*"
                    W = Space(10 - Len(W)) + W
                    PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                    X1 = PLeft + 120 - PFsize.Width
                    Y1 = InjiTop - PFsize.Height / 2
                    W = Strings.Left(W, Len(W) - 1)
                    g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                    W = "----*"
                    W = Space(10 - Len(W)) + W
                    PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                    X1 = PLeft + 165 - PFsize.Width
                    Y1 = InjiTop - PFsize.Height / 2
                    W = Strings.Left(W, Len(W) - 1)
                    g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                End If
            End If

            InjiTop = InjiTop + 3
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3
            ' The porch area has a value only for storey 1. The upper storeys print dashes.
            W = "ポーチ面積"
            X1 = PLeft + 5
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            W = "(㎡)"
            PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
            X1 = PLeft + 42 - PFsize.Width
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            W = Format(TyokuPochMenseki(1), "0.00") + "*"
            W = Space(10 - Len(W)) + W
            PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
            X1 = PLeft + 75 - PFsize.Width
            Y1 = InjiTop - PFsize.Height / 2
            W = Strings.Left(W, Len(W) - 1)
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            If Kaidate = 0 Then
            Else
                W = "----*"

                W = Space(10 - Len(W)) + W
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = PLeft + 120 - PFsize.Width
                Y1 = InjiTop - PFsize.Height / 2
                W = Strings.Left(W, Len(W) - 1)
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                If Kaidate = 1 Then
                Else
                    W = "----*"

                    W = Space(10 - Len(W)) + W
                    PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                    X1 = PLeft + 165 - PFsize.Width
                    Y1 = InjiTop - PFsize.Height / 2
                    W = Strings.Left(W, Len(W) - 1)
                    g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                End If

            End If

            ' The void rows are the reverse: storey 1 prints dashes and the upper storeys print
            ' values.
            If Kaidate = 0 Then
            Else

                InjiTop = InjiTop + 3
                g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

                InjiTop = InjiTop + 3
                W = "吹抜面積"
                X1 = PLeft + 5
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                W = "(㎡)"
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = PLeft + 42 - PFsize.Width
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                If Kaidate = 1 Then
                    W = "----*"

                    W = Space(10 - Len(W)) + W
                    PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                    X1 = PLeft + 75 - PFsize.Width
                    Y1 = InjiTop - PFsize.Height / 2
                    W = Strings.Left(W, Len(W) - 1)
                    g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                    W = Format(TyokuHukiMenseki(2), "0.00") + "*"
                    W = Space(10 - Len(W)) + W
                    PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                    X1 = PLeft + 120 - PFsize.Width
                    Y1 = InjiTop - PFsize.Height / 2
                    W = Strings.Left(W, Len(W) - 1)
                    g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                ElseIf Kaidate = 2 Then
                    W = "----*"

                    W = Space(10 - Len(W)) + W
                    PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                    X1 = PLeft + 75 - PFsize.Width
                    Y1 = InjiTop - PFsize.Height / 2
                    W = Strings.Left(W, Len(W) - 1)
                    g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                    W = Format(TyokuHukiMenseki(2), "0.00") + "*"
                    W = Space(10 - Len(W)) + W
                    PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                    X1 = PLeft + 120 - PFsize.Width
                    Y1 = InjiTop - PFsize.Height / 2
                    W = Strings.Left(W, Len(W) - 1)
                    g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                    W = Format(TyokuHukiMenseki(3), "0.00") + "*"
                    W = Space(10 - Len(W)) + W
                    PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                    X1 = PLeft + 165 - PFsize.Width
                    Y1 = InjiTop - PFsize.Height / 2
                    W = Strings.Left(W, Len(W) - 1)
                    g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                End If
            End If

            '##########################################################################################################################
            '2-18 ver5
            If TyokuKoryoMenseki(2) = 0 And TyokuKoryoMenseki(3) = 0 Then
            Else

                InjiTop = InjiTop + 3
                g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

                InjiTop = InjiTop + 3
                W = "考慮無面積"
                X1 = PLeft + 5
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                W = "(㎡)"
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = PLeft + 42 - PFsize.Width
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                If Kaidate = 1 Then
                    W = "----*"

                    W = Space(10 - Len(W)) + W
                    PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                    X1 = PLeft + 75 - PFsize.Width
                    Y1 = InjiTop - PFsize.Height / 2
                    W = Strings.Left(W, Len(W) - 1)
                    g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                    ' With YukamensekiKoryoChk on, the value is plain. Otherwise it is wrapped in
                    ' parentheses and not stripped, so the closing parenthesis takes the slot the
                    ' asterisk would hold. For example, "(3.50)" is padded to "    (3.50)" and
                    ' keeps the same right edge.
                    If YukamensekiKoryoChk Then
                        W = Format(TyokuKoryoMenseki(2), "0.00") + "*"

                        W = Space(10 - Len(W)) + W
                        PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                        X1 = PLeft + 120 - PFsize.Width
                        Y1 = InjiTop - PFsize.Height / 2
                        W = Strings.Left(W, Len(W) - 1)
                        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                    Else
                        W = "(" + Format(TyokuKoryoMenseki(2), "0.00") + ")"
                        W = Space(10 - Len(W)) + W
                        PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                        X1 = PLeft + 120 - PFsize.Width
                        Y1 = InjiTop - PFsize.Height / 2
                        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                    End If

                ElseIf Kaidate = 2 Then
                    W = "----*"

                    W = Space(10 - Len(W)) + W
                    PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                    X1 = PLeft + 75 - PFsize.Width
                    Y1 = InjiTop - PFsize.Height / 2
                    W = Strings.Left(W, Len(W) - 1)
                    g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                    If YukamensekiKoryoChk Then
                        W = Format(TyokuKoryoMenseki(2), "0.00") + "*"

                        W = Space(10 - Len(W)) + W
                        PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                        X1 = PLeft + 120 - PFsize.Width
                        Y1 = InjiTop - PFsize.Height / 2
                        W = Strings.Left(W, Len(W) - 1)
                        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                    Else
                        W = "(" + Format(TyokuKoryoMenseki(2), "0.00") + ")"
                        W = Space(10 - Len(W)) + W
                        PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                        X1 = PLeft + 120 - PFsize.Width
                        Y1 = InjiTop - PFsize.Height / 2
                        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                    End If
                    If YukamensekiKoryoChk Then
                        ' The storey-3 value pads with a trailing space instead of an asterisk.
                        ' Stripping that space gives the same alignment as the other columns.
                        W = Format(TyokuKoryoMenseki(3), "0.00") + " "

                        W = Space(10 - Len(W)) + W
                        PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                        X1 = PLeft + 165 - PFsize.Width
                        Y1 = InjiTop - PFsize.Height / 2
                        W = Strings.Left(W, Len(W) - 1)
                        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                    Else
                        W = "(" + Format(TyokuKoryoMenseki(3), "0.00") + ")"
                        W = Space(10 - Len(W)) + W
                        PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                        X1 = PLeft + 165 - PFsize.Width
                        Y1 = InjiTop - PFsize.Height / 2
                        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                    End If

                End If


                ' The replacement-area row is shown only when not-counted areas are being
                ' converted. Positive values get a leading minus sign to mark a deduction, so 2.5
                ' prints as "-2.50", and the top storey shows dashes.
                If YukamensekiKoryoChk Then
                    InjiTop = InjiTop + 3
                    g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

                    InjiTop = InjiTop + 3
                    W = "考慮無置換面積"
                    X1 = PLeft + 5
                    Y1 = InjiTop - PFsize.Height / 2
                    g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                    W = "(㎡)"
                    PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                    X1 = PLeft + 42 - PFsize.Width
                    Y1 = InjiTop - PFsize.Height / 2
                    g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                    If Kaidate = 1 Then
                        W = Format(TyokuKoryoHoseiMenseki(1), "0.00") + "*"

                        If TyokuKoryoHoseiMenseki(1) > 0 Then
                            W = "-" + W
                        End If

                        W = Space(10 - Len(W)) + W
                        PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                        X1 = PLeft + 75 - PFsize.Width
                        Y1 = InjiTop - PFsize.Height / 2
                        W = Strings.Left(W, Len(W) - 1)
                        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                        W = "----*"

                        W = Space(10 - Len(W)) + W
                        PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                        X1 = PLeft + 120 - PFsize.Width
                        Y1 = InjiTop - PFsize.Height / 2
                        W = Strings.Left(W, Len(W) - 1)
                        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                    ElseIf Kaidate = 2 Then
                        W = Format(TyokuKoryoHoseiMenseki(1), "0.00") + "*"
                        If TyokuKoryoHoseiMenseki(1) > 0 Then
                            W = "-" + W
                        End If
                        W = Space(10 - Len(W)) + W
                        PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                        X1 = PLeft + 75 - PFsize.Width
                        Y1 = InjiTop - PFsize.Height / 2
                        W = Strings.Left(W, Len(W) - 1)
                        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                        W = Format(TyokuKoryoHoseiMenseki(2), "0.00") + "*"
                        If TyokuKoryoHoseiMenseki(2) > 0 Then
                            W = "-" + W
                        End If
                        W = Space(10 - Len(W)) + W
                        PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                        X1 = PLeft + 120 - PFsize.Width
                        Y1 = InjiTop - PFsize.Height / 2
                        W = Strings.Left(W, Len(W) - 1)
                        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                        W = "----*"

                        W = Space(10 - Len(W)) + W
                        PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                        X1 = PLeft + 165 - PFsize.Width
                        Y1 = InjiTop - PFsize.Height / 2
                        W = Strings.Left(W, Len(W) - 1)
                        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                    End If
                End If
            End If
            '2-18 ver5

            InjiTop = InjiTop + 3
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3
            ' The total floor-area row uses TyokuSinseiMenseki and closes the breakdown table. Its
            ' verticals are drawn at 0, 45, 90, 135 and 180 from InjiWW1.
            W = "床　面　積"
            X1 = PLeft + 5
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            W = "(㎡)"
            PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
            X1 = PLeft + 42 - PFsize.Width
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            W = Format(TyokuSinseiMenseki(1), "0.00") + "*"
            W = Space(10 - Len(W)) + W
            PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
            X1 = PLeft + 75 - PFsize.Width
            Y1 = InjiTop - PFsize.Height / 2
            W = Strings.Left(W, Len(W) - 1)
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            If Kaidate = 0 Then
            Else
                W = Format(TyokuSinseiMenseki(2), "0.00") + "*"
                W = Space(10 - Len(W)) + W
                PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                X1 = PLeft + 120 - PFsize.Width
                Y1 = InjiTop - PFsize.Height / 2
                W = Strings.Left(W, Len(W) - 1)
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                If Kaidate <> 1 Then
                    W = Format(TyokuSinseiMenseki(3), "0.00") + "*"
                    W = Space(10 - Len(W)) + W
                    PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
                    X1 = PLeft + 165 - PFsize.Width
                    Y1 = InjiTop - PFsize.Height / 2
                    W = Strings.Left(W, Len(W) - 1)
                    g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                End If
            End If
            InjiTop = InjiTop + 3
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(myPen, PLeft + 45, InjiWW1, PLeft + 45, InjiTop)
            g.DrawLine(myPen, PLeft + 90, InjiWW1, PLeft + 90, InjiTop)
            g.DrawLine(myPen, PLeft + 135, InjiWW1, PLeft + 135, InjiTop)
            g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

            ' The formula footnote is printed only when not-counted areas exist and conversion is
            ' on. It writes out the formula with the coefficients in their default string form,
            ' then the computed result to four decimals. For example, an area of 10 with
            ' coefficients 0.29 below and 0.21 above gives 10 × (1 − 0.21 / 0.29) = 2.7586.
            If (TyokuKoryoMenseki(2) = 0 And TyokuKoryoMenseki(3) = 0) Then
            Else
                '2-18 ver5
                If YukamensekiKoryoChk Then

                    If Kaidate = 1 Then
                        InjiTop = InjiTop + 3

                        W = "※考慮無置換面積とは、上階の考慮無面積から各階の壁量係数の比率により算定します。"
                        X1 = PLeft + 5
                        Y1 = InjiTop - PFsize.Height / 2
                        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                        InjiTop = InjiTop + 4
                        W = "　考慮無置換面積 ： " + Format(SumKoryoMenseki(2), "0.0000") + " * (1-" & _
                                           JisinRyoku(2) & "/" & JisinRyoku(1) & ") = " & _
                                           Format(SumKoryoMenseki(2) * (1 - JisinRyoku(2) / JisinRyoku(1)), "0.0000")
                        X1 = PLeft + 5
                        Y1 = InjiTop - PFsize.Height / 2
                        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                    ElseIf Kaidate = 2 Then
                        InjiTop = InjiTop + 3

                        W = "※考慮無置換面積とは、上階の考慮無面積から各階の壁量係数の比率により算定します。"
                        X1 = PLeft + 5
                        Y1 = InjiTop - PFsize.Height / 2
                        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                        InjiTop = InjiTop + 4
                        ' For three storeys, two lines are printed. Storey 1 uses the storey-2
                        ' area with the ratio JisinRyoku(2) / JisinRyoku(1), and storey 2 uses the
                        ' storey-3 area with JisinRyoku(3) / JisinRyoku(2).
                        W = "　１階考慮無置換面積 ： " + Format(SumKoryoMenseki(2), "0.0000") + " * (1-" & _
                                           JisinRyoku(2) & "/" & JisinRyoku(1) & ") = " & _
                                           Format(SumKoryoMenseki(2) * (1 - JisinRyoku(2) / JisinRyoku(1)), "0.0000")
                        X1 = PLeft + 5
                        Y1 = InjiTop - PFsize.Height / 2
                        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                        InjiTop = InjiTop + 4
                        W = "　２階考慮無置換面積 ： " + Format(SumKoryoMenseki(3), "0.0000") + " * (1-" & _
                                          JisinRyoku(3) & "/" & JisinRyoku(2) & ") = " & _
                                           Format(SumKoryoMenseki(3) * (1 - JisinRyoku(3) / JisinRyoku(2)), "0.0000")
                        X1 = PLeft + 5
                        Y1 = InjiTop - PFsize.Height / 2
                        g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
                    End If
                End If
            End If
            '2-18 ver5

        Else

            ' This is the alternative layout: three boxed blocks, each with a narrow title column
            ' divided at PLeft + 35 and text starting at PLeft + 40. Within a block, lines step 4
            ' units and the block closes 3 units after its last line.
            InjiTop = InjiTop + 2
            InjiWW1 = InjiTop
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3

            W = "設計方針"
            X1 = PLeft + 5
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            W = "1.本計算は、建築基準法施行令第４６条第４項・第８２条の６・建告第１３５２号に倣います。 "
            X1 = PLeft + 40
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            InjiTop = InjiTop + 4
            W = "2.重心は、重みづけの係数を考慮して上階面積及び重心位置を下階に加算し計算します。 "
            X1 = PLeft + 40
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            InjiTop = InjiTop + 4
            W = "　重みづけの係数：屋根と床の単位面積当たりの重量の違いを考慮するための係数 "
            X1 = PLeft + 40
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            InjiTop = InjiTop + 4
            W = "　参考：「木造住宅の耐震精密診断と補強方法」財団法人日本建築防災協会"
            X1 = PLeft + 40
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            InjiTop = InjiTop + 4
            W = "3.偏心率は、ねじれ剛性から弾力半径を求め、計算します。 "
            X1 = PLeft + 40
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            InjiTop = InjiTop + 4
            ' Item 4's wording follows Miman900Chk, the option that decides whether walls shorter
            ' than 90 cm are included.
            If Miman900Chk Then
                W = "4.壁長が９０㎝未満でも計算します。 "
            Else
                W = "4.壁長が９０㎝未満の場合は、図示されていても計算しません。 "

            End If
            X1 = PLeft + 40
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            InjiTop = InjiTop + 4
            W = "5.斜め壁は、中心座標で各方向に分力し、加算します。 "
            X1 = PLeft + 40
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            ' Item 6 and its formula line appear only when the framing-wall method checkbox on the
            ' main form is unchecked.
            If Not (maincad.Check枠組壁工法.Checked) Then
                InjiTop = InjiTop + 4
                W = "6.建告第１４６０号表三に対応した金物等の計算をします。 "
                X1 = PLeft + 40
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                InjiTop = InjiTop + 4
                W = "　Ｎ値算定式　Ｎ＝Ａ×Ｂ－Ｌ "
                X1 = PLeft + 40
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            End If

            InjiTop = InjiTop + 3
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(myPen, PLeft + 35, InjiWW1, PLeft + 35, InjiTop)
            g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 2
            InjiWW1 = InjiTop
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3
            W = "注意事項"
            X1 = PLeft + 5
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            W = "1.床面積は、入力方法により微少な誤差が生じても、実用上は問題ありません。 "
            X1 = PLeft + 40
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            InjiTop = InjiTop + 4
            W = "2.その他の計算の合計で、微少な誤差が生じても、実用上は問題ありません。 "
            X1 = PLeft + 40
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            ' Notes 3 to 6, about wind-exposed area, are hidden when MensekiCHK is 1, the same
            ' case that hides the wall-width rows in the per-storey table.
            If MensekiCHK = 1 Then
            Else
                InjiTop = InjiTop + 4
                W = "3.風圧時の見付面積は、数値入力を原則とします。 "
                X1 = PLeft + 40
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                InjiTop = InjiTop + 4
                W = "4.簡易見付面積算定の場合は、各階各方向の最大幅と各高さより求めます。 "
                X1 = PLeft + 40
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                InjiTop = InjiTop + 4
                W = "5.簡易見付面積算定の場合は、両方向とも屋根を四角形とします。"
                X1 = PLeft + 40
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

                InjiTop = InjiTop + 4
                W = "6.簡易見付面積算定の場合の軒の出は、左右の合計を入力します。"
                X1 = PLeft + 40
                Y1 = InjiTop - PFsize.Height / 2
                g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            End If

            InjiTop = InjiTop + 3
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(myPen, PLeft + 35, InjiWW1, PLeft + 35, InjiTop)
            g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 2
            InjiWW1 = InjiTop
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3
            W = "地　盤　の　説　明"
            ' The soil-explanation title is centred over the full width using myPsize. The
            ' description rows below still centre on the PFsize height from the last 9-point
            ' measurement.
            myPsize = g.MeasureString(W, Font_70, 5000, myFormat)
            X1 = PLeft + (180 - myPsize.Width) / 2
            Y1 = InjiTop - myPsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            InjiTop = InjiTop + 3
            ' InjiWW2 marks the top of the first soil row, so the divider at 35 starts below the
            ' title row, which spans the whole box.
            InjiWW2 = InjiTop
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3
            W = "第１種地盤"
            X1 = PLeft + 5
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            ' Long descriptions are split into fixed pieces drawn 4 units apart, because
            ' DrawString is called without a layout rectangle and would not wrap them.
            W = "岩盤、硬質砂れき層その他主として第三紀以前の地層によって構成されているもの又は地"
            X1 = PLeft + 40
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            InjiTop = InjiTop + 4
            W = "盤周期等についての調査若しくは研究の結果に基づき、これと同程度の地盤周期を有する"
            X1 = PLeft + 40
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            InjiTop = InjiTop + 4
            W = "と認められるもの "
            X1 = PLeft + 40
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            InjiTop = InjiTop + 3
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3
            W = "第２種地盤"
            X1 = PLeft + 5
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            W = "第１種地盤及び第３種地盤以外のもの"
            X1 = PLeft + 40
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            InjiTop = InjiTop + 3
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3
            W = "第３種地盤"
            X1 = PLeft + 5
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            W = "腐植土、泥土その他これらに類するもので大部分が構成されている沖積層（盛土がある場"
            X1 = PLeft + 40
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            InjiTop = InjiTop + 4
            W = "合においてはこれを含む。）で、その深さがおおむね３０ｍ以上のもの、沼沢、泥海等を"
            X1 = PLeft + 40
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            InjiTop = InjiTop + 4
            W = "埋め立てた地盤の深さがおおむね３ｍ以上であり、かつ、これらで埋め立てられてからお"
            X1 = PLeft + 40
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            InjiTop = InjiTop + 4
            W = "おむね３０年経過していないもの又は地盤周期等についての調査若しくは研究の結果に基"
            X1 = PLeft + 40
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)
            InjiTop = InjiTop + 4
            W = "づき、これらと同程度の地盤周期を有すると認められるもの "
            X1 = PLeft + 40
            Y1 = InjiTop - PFsize.Height / 2
            g.DrawString(W, Font_70, Brushes.Black, X1, Y1)

            InjiTop = InjiTop + 3
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
            ' The outer verticals run from the box top (InjiWW1), but the title-column divider
            ' runs only from the first soil row (InjiWW2).
            g.DrawLine(myPen, PLeft + 35, InjiWW2, PLeft + 35, InjiTop)
            g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        End If

PrintEndX:

        ' The normal path releases every drawing object it created. Setting myFormat to Nothing
        ' matches the test in the error handler.
        Font_70.Dispose()
        myPen.Dispose()
        myBrush.Dispose()
        myFormat.Dispose()
        myFormat = Nothing

        ' After drawing, the licence is checked again whenever the run is not marked 1. The helper
        ' executables are tried in a fixed order (2, then 3, then 1), and only the first one
        ' present decides. If its process is running, the method returns and the form stays open.
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath + "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Then
                Dim proc As Process
                For Each proc In System.Diagnostics.Process.GetProcesses
                    If proc.ProcessName = "Ka5HspCk2" Then
                        Exit Sub
                    End If
                Next proc
            ElseIf Dir(Application.StartupPath + "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                Dim proc As Process
                For Each proc In System.Diagnostics.Process.GetProcesses
                    If proc.ProcessName = "Ka5HspCk3" Then
                        Exit Sub
                    End If
                Next proc
            ElseIf Dir(Application.StartupPath + "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Then
                Dim proc As Process
                For Each proc In System.Diagnostics.Process.GetProcesses
                    If proc.ProcessName = "Ka5HspCk1" Then
                        Exit Sub
                    End If
                Next proc
            Else
                '暗号解読
                W = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If W <> "" Then
                    Dim buf() As Byte = Convert.FromBase64String(W)
                    W = System.Text.Encoding.UTF8.GetString(buf)
                    If Strings.Left(W, 5) = abcKbPw Or Strings.Left(W, 5) = RbcKbPw Then
                        If Strings.Right(W, 3) = abdKbPw Or Strings.Right(W, 3) = RbdKbPw Or Strings.Right(W, 3) = abeKbPw Then
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Every path that did not return above ends here, so any failure of the second check
            ' closes the form.
            Me.Close()

        End If

        Exit Sub

' The error handler stamps a large silver "Print Error" on the page and then releases the drawing
' objects. It does not run the second licence check, and it draws no rules.
PrintEroor:

        fsize = 72
        Font_70.Dispose()
        ' The handler uses a fixed 72-point bold font name instead of InsatuFont, so the stamp
        ' looks the same whatever print font is configured.
        Font_70 = New System.Drawing.Font("ＭＳ ゴシック", fsize, System.Drawing.FontStyle.Bold)

        W = "Print Error"

        PFsize = g.MeasureString(W, Font_70, 5000, myFormat)
        ' X is not offset by PLeft: the text is centred on absolute position 105. Y centres it 140
        ' units below the top margin.
        X1 = 105 - PFsize.Width / 2
        Y1 = PTop + 140 - PFsize.Height / 2
        g.DrawString(W, Font_70, Brushes.Silver, X1, Y1)

        Font_70.Dispose()
        myPen.Dispose()
        myBrush.Dispose()
        ' myFormat is Nothing only if the normal exit already released it, so this test prevents
        ' disposing it twice.
        If myFormat IsNot Nothing Then
            myFormat.Dispose()
        End If

    End Sub

End Class
