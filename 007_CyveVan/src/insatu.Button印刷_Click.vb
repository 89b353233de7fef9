' Handles the print dialog's print, preview and cancel buttons, and picks the action from the
' clicked button's Tag: 0 prints, 1, 2 and 3 preview PrintDocument1, PrintDocument2 and
' PrintDocument3, and any Tag above 3 goes straight to the closing check. Before any output it
' validates the chosen printer and paper source, resolves the axis lines for the frame drawings,
' asks for confirmations and fills many shared variables (offsets, printable size, plan scale,
' page counters) that the print run relies on. A4 portrait pages go through PrintDocument1,
' landscape floor-ratio pages through PrintDocument2 and A3 landscape plans through
' PrintDocument3, all on one printer with one copy count. For printing, ten check markers are
' first cleared and must be set again by the product check before any Print call is made. Control
' moves by GoTo labels rather than nested blocks, so the order of the labelled sections matters.
Imports System.Drawing.Printing
Imports Microsoft.Win32

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves five buttons, and each button's Tag is read late-bound through sender.
    ''' The comparisons use &lt;=, &lt; and =, so a Tag of 1 passes the "&lt;= 1", "&lt; 2" and
    ''' "&lt;= 3" gates, while Tag 2 or 3 skips the page reset and the reduced-print confirmation.
    ''' </summary>
    Private Sub Button印刷_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button印刷.Click, Buttonキャンセル.Click _
        , ButtonプレビューＡ３.Click, Buttonプレビュー.Click, Buttonプレビュー床.Click

        ' Until the On Error Resume Next further down replaces it, any run-time error jumps to the
        ' printer message at the end of the procedure. That covers the printer, paper-source,
        ' page-reset and elevation checks.
        On Error GoTo Label_Print_err

        Dim intCount As Integer
        ' PBa becomes 1 when any input needed by the performance-report items is missing.
        Dim PBa As Integer
        ' Loop variable for copying the printer's paper sizes into 用紙選択List.
        Dim 用紙設定 As System.Drawing.Printing.PaperSize

        ' TTkaas and TTmdk hold the X and Y axis numbers found for the frame drawings. They start
        ' at 0, so XTori and YTori are reset to 0 later when no axis is found or the frame options
        ' are off.
        Dim TTkaas As Integer
        Dim TTmdk As Integer

        TTkaas = 0
        TTmdk = 0

        ' The empty name works as a marker. The print paths call Close when it is still empty,
        ' because only the naming step after the product check fills it.
        PrintDocument1.DocumentName = ""
        ' キャンセル (tag 10) closes before the printer checks.
        If sender.tag > 3 Then GoTo Label_Print_2
        ' The printer name is trimmed. The paper-source text is kept exactly as shown because it
        ' is later compared with "=".
        Pinsatu = Trim(Comboプリンター.Text)
        Pinsatu2 = Combo給紙.Text

        ' Without a printer name nothing else is checked and the handler returns.
        If Pinsatu = "" Then
            MessageBox.Show("プリンターが選択されていません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' A printer counts as present when its name appears anywhere inside an item's text (InStr
        ' > 0). A partial name taken from a listed printer therefore passes, and no exact match is
        ' needed.
        For intCount = 0 To Comboプリンター.Items.Count - 1
            If InStr(Comboプリンター.Items(intCount).ToString, Pinsatu) > 0 Then
                GoTo Label_Print_0
            End If
        Next
        MessageBox.Show("選択されているプリンターがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Exit Sub

Label_Print_0:

        ' The paper source is checked only when the option is ticked and a source is chosen, and
        ' the match is exact. The index found in Combo給紙 selects the same position in 給紙SUBList,
        ' so both lists must hold their entries in the same order.
        If Me.Check給紙方法.Checked = True And Pinsatu2 <> "" Then
            For intCount = 0 To Combo給紙.Items.Count - 1
                If Combo給紙.Items(intCount).ToString = Pinsatu2 Then
                    給紙SUBList.SelectedIndex = intCount
                    GoTo Label_Print_1
                End If
            Next
            MessageBox.Show("選択されている給紙ができません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
Label_Print_1:

        ' PrintMaisu starts at 1 for this run, and it goes back to 1 after each print job below.
        PrintMaisu = 1

        ' Page records 0 to 30 are cleared only for printing and the first preview (Tag 0 or 1).
        ' The A3 and floor-ratio previews keep whatever an earlier run left there.
        If sender.tag <= 1 Then
            For intCount = 0 To 30
                PageKiroku(intCount) = 0
            Next
        End If

        If sender.tag <= 1 Then
            ' When elevations are ticked with maincad.Radio精算面積 on and either DXF count is 0, the
            ' user is warned that an empty elevation page will print. Any answer other than Yes
            ' stops.
            If Me.Check立面図.Checked And maincad.Radio精算面積.Checked = True And (DxfDataXcount = 0 Or DxfDataYcount = 0) Then
                If MessageBox.Show("空の立面図のページが印刷されます。" + vbCr + vbCr + "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> vbYes Then
                    Exit Sub
                End If
            End If
        End If

        If sender.tag <= 3 Then

            ' From here on, errors no longer reach the printer message at the end. A failing
            ' statement is passed over and the next one runs, so the checks below must not depend
            ' on an exception to stop.
            On Error Resume Next

            ' Axis resolution and all confirmations in this block are skipped in 直下率 mode, so
            ' TTmdk and TTkaas then stay 0.
            If Me.Check直下率.Checked = False Then
                If Me.Check軸組Ｘ方向.Checked = True Then
                    If Me.Text軸組Ｘ方向Ｙ名.Text <> "" Then
                        ' Len counts characters, so an axis name of up to two characters is
                        ' accepted. "12" passes, and "123" is refused with the three-character
                        ' message.
                        If Len(Me.Text軸組Ｘ方向Ｙ名.Text) > 2 Then
                            MessageBox.Show("通りの文字数が、３文字以上です。" + vbCr + vbCr + "変更してください。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                        ' Val reads the leading number of the text, so "5" gives 5. Text without a
                        ' leading digit gives 0, which can only match rows whose column 9 holds 0.
                        P2T = Val(Me.Text軸組Ｘ方向Ｙ名.Text)
                        ' Rows 1 to SinCount of SinData are searched for column 0 = 2, column 7 =
                        ' 2 and column 9 = the typed number. The first match fixes YTori and TTmdk
                        ' and resets the print flags before jumping past the blank-name branch.
                        For intCount = 1 To SinCount
                            W = SinData(intCount, 9)
                            If SinData(intCount, 0) = 2 And SinData(intCount, 7) = 2 And W = P2T Then
                                YTori = P2T
                                TTmdk = P2T
                                PrintChk = True
                                PrintSetugoChk = 0
                                PrinterEndChk = False
                                GoTo Label0
                            End If

                        Next
                        ' No row carries the typed number, so the user is told which Y axis was
                        ' not found and nothing prints.
                        MessageBox.Show("入力された Y" & P2T & "通り が、確認できません。" & vbCr & "" & vbCr & "変更してください。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    Else
                        ' With the name left blank, the smallest non-zero column-9 value among the
                        ' matching rows is used. YTori = 0 means "none seen yet", so for values 3,
                        ' 1 and 5 the loop holds 3, then 1, and keeps 1.
                        YTori = 0
                        For intCount = 1 To SinCount
                            If SinData(intCount, 0) = 2 And SinData(intCount, 7) = 2 Then
                                If YTori = 0 Then
                                    YTori = SinData(intCount, 9)
                                Else
                                    If YTori > SinData(intCount, 9) Then YTori = SinData(intCount, 9)
                                End If

                            End If
                        Next
                        ' When no row matches, YTori stays 0, TTmdk keeps 0 and the print flags
                        ' are left unchanged.
                        If YTori > 0 Then
                            TTmdk = YTori
                            PrintChk = True
                            PrintSetugoChk = 0
                            PrinterEndChk = False
                        End If
                    End If
                End If
Label0:

                ' The Y-direction frame follows the same steps with column 0 = 1. It fills XTori
                ' and TTkaas, and PrintChk is not assigned here.
                If Me.Check軸組Ｙ方向.Checked = True Then
                    If Me.Text軸組Ｙ方向Ｘ名.Text <> "" Then
                        If Len(Me.Text軸組Ｙ方向Ｘ名.Text) > 2 Then
                            MessageBox.Show("通りの文字数が、３文字以上です。" + vbCr + vbCr + "変更してください。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                        ' Same reading as for the X direction: "3" gives 3, and a non-numeric name
                        ' gives 0.
                        P2T = Val(Me.Text軸組Ｙ方向Ｘ名.Text)
                        For intCount = 1 To SinCount
                            W = SinData(intCount, 9)
                            If SinData(intCount, 0) = 1 And SinData(intCount, 7) = 2 And W = P2T Then
                                XTori = P2T
                                TTkaas = P2T
                                PrintSetugoChk = 0
                                PrinterEndChk = False
                                GoTo Label1
                            End If
                        Next
                        MessageBox.Show("入力された X" & P2T & "通り が、確認できません。" & vbCr & "" & vbCr & "変更してください。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    Else
                        ' A blank name again takes the smallest non-zero column-9 value among rows
                        ' with column 0 = 1 and column 7 = 2.
                        XTori = 0
                        For intCount = 1 To SinCount
                            If SinData(intCount, 0) = 1 And SinData(intCount, 7) = 2 Then
                                If XTori = 0 Then
                                    XTori = SinData(intCount, 9)
                                Else
                                    If XTori > SinData(intCount, 9) Then XTori = SinData(intCount, 9)
                                End If

                            End If
                        Next
                        If XTori > 0 Then
                            TTkaas = XTori
                            PrintSetugoChk = 0
                            PrinterEndChk = False
                        End If
                    End If
                End If
Label1:

                ' The diagonal axis is not looked up in SinData. Any number from 1 to
                ' NanameSinCount is taken, so with NanameSinCount = 4, "4" is accepted and "0" or
                ' "5" is refused.
                If Me.Check軸組斜め方向.Checked = True Then
                    If Me.Text軸組斜め軸.Text <> "" Then
                        If Len(Me.Text軸組斜め軸.Text) > 2 Then
                            MessageBox.Show("通りの文字数が、３文字以上です。" + vbCr + vbCr + "変更してください。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                        P2T = Val(Me.Text軸組斜め軸.Text)

                        If P2T > 0 And P2T <= NanameSinCount Then
                            NTori = P2T
                            PrintSetugoChk = 0
                            PrinterEndChk = False
                        Else
                            MsgBox("入力された 斜" & P2T & "通り が、確認できません。" & vbCrLf & vbCrLf & "変更してください。", MsgBoxStyle.Information, "確認")
                            Exit Sub
                        End If
                    End If
                End If

                ' SmollPrint carries the reduced-print checkbox as 1 or 0.
                If Me.Check縮小印刷.Checked = True Then
                    SmollPrint = 1
                Else
                    SmollPrint = 0
                End If

                ' The reduced-print confirmation appears only for printing and the first preview
                ' (Tag below 2). The first matching combination of the three option groups picks
                ' the message. Button2 (No) is the default, so pressing Enter stops.
                If SmollPrint = 1 And sender.tag < 2 Then
                    If Me.Check14床面積.Checked = True And (Me.Check軸組Ｘ方向.Checked = True Or Me.Check軸組Ｙ方向.Checked = True Or Me.Check軸組斜め方向.Checked = True) And Me.Check性能水平構面.Checked = True Then
                        If MessageBox.Show("壁率比用平面図・軸組図・水平構面図を縮小印刷します。" + vbCr + vbCr + "よろしいですか？", "印刷確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then
                            Exit Sub
                        End If
                    ElseIf Me.Check14床面積.Checked = True And (Me.Check軸組Ｘ方向.Checked = True Or Me.Check軸組Ｙ方向.Checked = True Or Me.Check軸組斜め方向.Checked = True) Then
                        If MessageBox.Show("壁率比用平面図・軸組図を縮小印刷します。" + vbCr + vbCr + "よろしいですか？", "印刷確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then
                            Exit Sub
                        End If
                    ElseIf Me.Check14床面積.Checked = True And Me.Check性能水平構面.Checked = True Then
                        If MessageBox.Show("壁率比用平面図・水平構面図を縮小印刷します。" + vbCr + vbCr + "よろしいですか？", "印刷確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then
                            Exit Sub
                        End If
                    ElseIf (Me.Check軸組Ｘ方向.Checked = True Or Me.Check軸組Ｙ方向.Checked = True Or Me.Check軸組斜め方向.Checked = True) And Me.Check性能水平構面.Checked = True Then
                        If MessageBox.Show("軸組図・水平構面図を縮小印刷します。" + vbCr + vbCr + "よろしいですか？", "印刷確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then
                            Exit Sub
                        End If
                    ElseIf Me.Check14床面積.Checked = True Then
                        If MessageBox.Show("壁率比用平面図を縮小印刷します。" + vbCr + vbCr + "よろしいですか？", "印刷確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then
                            Exit Sub
                        End If
                    ElseIf Me.Check軸組Ｘ方向.Checked = True Or Me.Check軸組Ｙ方向.Checked = True Or Me.Check軸組斜め方向.Checked = True Then
                        If MessageBox.Show("軸組図を縮小印刷します。" + vbCr + vbCr + "よろしいですか？", "印刷確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then
                            Exit Sub
                        End If
                    ElseIf Me.Check性能水平構面.Checked = True Then
                        If MessageBox.Show("水平構面図を縮小印刷します。" + vbCr + vbCr + "よろしいですか？", "印刷確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then
                            Exit Sub
                        End If
                    End If
                End If

                ' With the plan and Check壁率比 ticked but Check14床面積 not, the quarter division lines
                ' go onto the plan. The message tells the user to untick the 壁率比 report to avoid
                ' that.
                If Me.Check平面図.Checked = True And Me.Check壁率比.Checked = True And Me.Check14床面積.Checked = False Then
                    If MessageBox.Show("平面図に1/4分割ラインを印刷します。よろしいですか？" + vbCr + vbCr + "変更する場合は、「建告1352号壁率比計算書」" + vbCr + "のチェックを外してください。", "印刷確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then
                        Exit Sub
                    End If
                End If

                ' SikakuNamePrint carries the checkbox as 1 or 0.
                If Me.Check建築士名印刷.Checked = True Then
                    SikakuNamePrint = 1
                Else
                    SikakuNamePrint = 0
                End If


                ' DATEprint becomes Now (date and time) when DATEinsatu is 0, and Today (date
                ' only) for any other value. When DATEinsatuCHK is not 1, it is cleared to an
                ' empty string.
                If DATEinsatuCHK = 1 Then
                    If DATEinsatu = 0 Then
                        DATEprint = Now()
                    Else
                        DATEprint = Today()
                    End If
                Else
                    DATEprint = ""
                End If
            End If

            Pinsatu = Trim(Comboプリンター.Text)
            Pinsatu2 = Combo給紙.Text


            ' HeimenBairitu 1 is the plan scale for A4 pages. The A3 paths set it to 1.4 before
            ' their jobs.
            HeimenBairitu = 1

            ' A3siyoChk starts false for every run.
            A3siyoChk = False

            ' All three documents go to one printer, and only PrintDocument1's paper list is read.
            ' The A3 sizes later given to PrintDocument2 and PrintDocument3 therefore come from
            ' that same list.
            PrintDocument1.PrinterSettings.PrinterName = Pinsatu
            PrintDocument2.PrinterSettings.PrinterName = Pinsatu
            PrintDocument3.PrinterSettings.PrinterName = Pinsatu

            用紙選択List.Items.Clear()
            ' 用紙選択List is rebuilt on every click. The first entry whose text contains "A4" is
            ' selected, and it stays selected until an A3 search below reselects the list.
            For Each 用紙設定 In PrintDocument1.PrinterSettings.PaperSizes
                用紙選択List.Items.Add(用紙設定)
            Next

            For intCount = 0 To 用紙選択List.Items.Count - 1
                If InStr(用紙選択List.Items(intCount).ToString, "A4") > 0 Then
                    用紙選択List.SelectedIndex = intCount
                    GoTo Lable_kari_3
                End If
            Next
            ' A printer that offers no A4 size stops everything, including the A3 previews.
            MessageBox.Show("Ａ４版出力が出来ませんので、印刷を中止します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            GoTo Label_Print_2
        End If
Lable_kari_3:

        PrOffsetX = 0
        PrOffsetY = 0

        ' PrintableArea is given in hundredths of an inch, and multiplying by 0.254 turns it into
        ' millimetres. An X of 25 gives 6.35, rounded to 6. A width of 827 gives 210.058, rounded
        ' to 210. These values come from PrintDocument1's default page before the A4 size is
        ' assigned to it further down.
        PrOffsetX = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.X * 0.254, 0)
        PrOffsetY = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Y * 0.254, 0)
        PrWidth = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Width * 0.254, 0)
        PrHeight = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Height * 0.254, 0)
        ' Mono leaves PrintableArea empty: the whole sheet is taken, as for a PDF printer below.
        If PrWidth = 0 Then PrWidth = Math.Round(PrintDocument1.DefaultPageSettings.PaperSize.Width * 0.254, 0) : PrHeight = Math.Round(PrintDocument1.DefaultPageSettings.PaperSize.Height * 0.254, 0)

        ' With ズレ修正 ticked, the measured values are replaced by fixed A4 portrait figures. A
        ' printer whose name contains "PDF" or "pdf" gets the whole 210 by 297 mm sheet with no
        ' offset. Any other printer gets a 5 mm offset and 200 by 287 mm, that is, 5 mm off each
        ' edge. The test is case-sensitive, so "Pdf" takes the second branch.
        If Me.Checkズレ修正.Checked = True Then
            If InStr(Pinsatu, "PDF") > 0 Or InStr(Pinsatu, "pdf") > 0 Then
                PrOffsetX = 0
                PrOffsetY = 0
                PrWidth = 210
                PrHeight = 297
            Else
                PrOffsetX = 5
                PrOffsetY = 5
                PrWidth = 200
                PrHeight = 287
            End If
        End If

        ' A copy count below 1 is reset to "1". That includes text Val reads as 0, such as "abc".
        If Val(Text印刷部数.Text) < 1 Then
            Text印刷部数.Text = "1"
            PrinBusu = 1
        End If
        ' The box is read again after any reset, so "3" gives three copies on all three documents.
        PrinBusu = Val(Text印刷部数.Text)
        PrintDocument1.PrinterSettings.Copies = PrinBusu
        PrintDocument2.PrinterSettings.Copies = PrinBusu
        PrintDocument3.PrinterSettings.Copies = PrinBusu

        ' The A4 size chosen above goes to all three documents. PrintDocument1 is portrait and the
        ' other two are landscape until the A3 searches replace their sizes.
        PrintDocument1.DefaultPageSettings.PaperSize = CType(用紙選択List.SelectedItem, System.Drawing.Printing.PaperSize)
        PrintDocument2.DefaultPageSettings.PaperSize = CType(用紙選択List.SelectedItem, System.Drawing.Printing.PaperSize)
        PrintDocument3.DefaultPageSettings.PaperSize = CType(用紙選択List.SelectedItem, System.Drawing.Printing.PaperSize)

        PrintDocument1.DefaultPageSettings.Landscape = False
        PrintDocument2.DefaultPageSettings.Landscape = True
        PrintDocument3.DefaultPageSettings.Landscape = True

        ' The source picked in 給紙SUBList by the index match earlier goes to all three documents.
        ' Its items must be PaperSource objects for the cast to work.
        If Me.Check給紙方法.Checked = True And Pinsatu2 <> "" Then
            PrintDocument1.DefaultPageSettings.PaperSource = CType(給紙SUBList.SelectedItem, System.Drawing.Printing.PaperSource)
            PrintDocument2.DefaultPageSettings.PaperSource = CType(給紙SUBList.SelectedItem, System.Drawing.Printing.PaperSource)
            PrintDocument3.DefaultPageSettings.PaperSource = CType(給紙SUBList.SelectedItem, System.Drawing.Printing.PaperSource)
        End If

        ' When any of the four performance items named in the message is ticked, the code checks
        ' that TairyokuSenUMU, YukaGoseiUMU and YukaKukakuUMU are each marked at index 1 and,
        ' unless Kaidate is 0, at index 2.
        If Me.Check直下率.Checked = False Then
            If Me.Check性能水平構面仕様.Checked = True Or Me.Check性能耐力壁線.Checked = True Or Me.Check性能火打構面.Checked = True Or Me.Check性能床倍率.Checked Then
                ' Indexes 0 to 2 of the three arrays are cleared so that marks from an earlier
                ' click do not count.
                For intCount = 0 To 2
                    TairyokuSenUMU(intCount) = 0
                    YukaGoseiUMU(intCount) = 0
                    YukaKukakuUMU(intCount) = 0
                Next
                If SinCount > 0 Then
                    For intCount = 1 To SinCount
                        ' SinData column 10 = 1 marks index 1 and column 11 = 1 marks index 2, so
                        ' one row can mark both.
                        If SinData(intCount, 10) = 1 Then
                            TairyokuSenUMU(1) = 1
                        End If
                        If SinData(intCount, 11) = 1 Then
                            TairyokuSenUMU(2) = 1
                        End If
                    Next
                End If
                If LineCount > 0 Then
                    For intCount = 1 To LineCount
                        ' CadData rows of type 12, 13 and 14 whose column 8 is 1 or 2 mark that
                        ' index in HiutiUMU, YukaGoseiUMU and YukaKukakuUMU. Any other column-8
                        ' value is ignored, which keeps the index inside the arrays.
                        If CadData(intCount, 0) = 12 And (CadData(intCount, 8) = 1 Or CadData(intCount, 8) = 2) Then
                            HiutiUMU(CadData(intCount, 8)) = 1
                        End If
                        If CadData(intCount, 0) = 13 And (CadData(intCount, 8) = 1 Or CadData(intCount, 8) = 2) Then
                            YukaGoseiUMU(CadData(intCount, 8)) = 1
                        End If
                        If CadData(intCount, 0) = 14 And (CadData(intCount, 8) = 1 Or CadData(intCount, 8) = 2) Then
                            YukaKukakuUMU(CadData(intCount, 8)) = 1
                        End If
                    Next
                End If
                ' PBa becomes 1 if any array lacks a mark. The loop stops after index 1 when
                ' Kaidate is 0, so with Kaidate 0 and all three arrays marked at index 1 only, PBa
                ' stays 0.
                PBa = 0
                For intCount = 1 To 2
                    If TairyokuSenUMU(intCount) = 0 Then
                        PBa = 1
                    End If
                    If YukaGoseiUMU(intCount) = 0 Then
                        PBa = 1
                    End If
                    If YukaKukakuUMU(intCount) = 0 Then
                        PBa = 1
                    End If
                    If Kaidate = 0 And intCount = 1 Then Exit For
                Next
                ' On missing input, the four dependent items are unticked so the print and preview
                ' paths leave them out.
                If PBa = 1 Then
                    MessageBox.Show("耐力壁線・床剛性・床区画で、入力されていないものがあります。" + vbCr + vbCr + "水平構面の仕様" + vbCr + "耐力壁線の計算" + vbCr + "火打構面の計算" + vbCr + "床倍率及び床梁小屋梁接合部の計算" + vbCr + vbCr + "が、印刷できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Check性能水平構面仕様.Checked = False
                    Me.Check性能耐力壁線.Checked = False
                    Me.Check性能火打構面.Checked = False
                    Me.Check性能床倍率.Checked = False
                Else
                    ' With all input present, the calculations run in this fixed order, and the
                    ' diagonal wall step runs only when diagonal axes exist.
                    If NanameSinCount > 0 Then
                        NanameKabeTairyoku()
                    End If
                    TairyokukabeSantei()
                    YukaBairituSantei()
                    YukaBairituHojoSantei()
                    YukaBairituHojoChk()
                End If
            End If
        End If

        ' Page-loop state goes back to its starting values before every print or preview. The A3
        ' and 直下率 paths then change INSATUNO to 31 and MMkai to 2 as they need.
        HDprint = 1
        INSATUNO = 1
        INSATUHOKO = 1
        INSATUKURUKAESI = 1
        MMkai = 1
        SyuturyokuHoko = 1
        YukaKukakuHoko = 1
        ' NTori falls back to 1 unless a diagonal axis was both ticked and entered outside 直下率
        ' mode.
        If Me.Check直下率.Checked = True Or Me.Check軸組斜め方向.Checked = False Or Me.Text軸組斜め軸.Text = "" Then NTori = 1
        ' The searches used YTori and XTori as working variables, so both are reset from TTmdk and
        ' TTkaas, which hold the found axis or 0.
        YTori = TTmdk
        XTori = TTkaas
        HoldDownChk = False
        ' The jump clears the ten PrintkakuninChk markers and returns to Lavel1, so every pass
        ' reaches the tag branches with them at 0.
        GoTo Label_Print_3
Lavel1:

        ' Only printing (Tag 0) runs the product check. When PTypeChk is already 1, the check is
        ' skipped and the markers stay 0, so the marker tests below end the procedure without
        ' printing.
        If sender.tag = 0 Then
            If PTypeChk = 1 Then
            Else
                ' When any of the three helper programs is in the start-up folder, the work file
                ' in TempPath decides the result. Otherwise the registry branch further down is
                ' used.
                If Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or _
                        Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or _
                        Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                    ' Without the work file the form is closed.
                    If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                        Dim KINOmei As String
                        Dim kariDate As Date

                        ' The work file's first three lines are read in order: a name, the value
                        ' kept in USBID and a date. The third line is converted to Date on
                        ' assignment.
                        fileNO = FreeFile()

                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        KINOmei = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        kariDate = LineInput(fileNO)
                        FileClose(fileNO)
                        ' The first line chooses which helper process must be running. For a
                        ' matching process, PTypeChk is set only when kariDate and Datechk fall on
                        ' the same day (a DateDiff of 0 days). Otherwise Close is called. The
                        ' markers are set either way, and when no process matches they keep 0.
                        If KINOmei = "一般壁量計算" Then
                            Dim p As Process
                            Dim ps() As Process = System.Diagnostics.Process.GetProcesses()
                            For Each p In ps
                                If p.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, kariDate)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        ' Close does not leave this procedure; execution
                                        ' continues, and the marker and PTypeChk tests below
                                        ' decide whether anything prints.
                                        Me.Close()
                                    End If

                                    ' The ten markers receive the fixed values that the tests
                                    ' after this section compare against.
                                    PrintkakuninChk2 = 75
                                    PrintkakuninChk8 = 35
                                    PrintkakuninChk3 = 91
                                    PrintkakuninChk7 = 78
                                    PrintkakuninChk5 = 24
                                    PrintkakuninChk0 = 69
                                    PrintkakuninChk6 = 46
                                    PrintkakuninChk1 = 31
                                    PrintkakuninChk9 = 51
                                    PrintkakuninChk4 = 13
                                    GoTo Label_Dannai
                                End If
                            Next
                            Me.Close()
Label_Dannai:
                        ElseIf KINOmei = "一般壁量計算Pro" Then
                            ' Same pattern as the previous branch, with another helper process
                            ' name and another PTypeChk value.
                            Dim p As Process
                            Dim ps() As Process = System.Diagnostics.Process.GetProcesses()
                            For Each p In ps
                                If p.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, kariDate)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Me.Close()
                                    End If

                                    PrintkakuninChk2 = 75
                                    PrintkakuninChk8 = 35
                                    PrintkakuninChk3 = 91
                                    PrintkakuninChk7 = 78
                                    PrintkakuninChk5 = 24
                                    PrintkakuninChk0 = 69
                                    PrintkakuninChk6 = 46
                                    PrintkakuninChk1 = 31
                                    PrintkakuninChk9 = 51
                                    PrintkakuninChk4 = 13
                                    GoTo Label_Dannai_P
                                End If
                            Next
                            Me.Close()
Label_Dannai_P:
                        ElseIf KINOmei = "性能表示計算" Then
                            ' Same pattern again, with the third helper process and its own
                            ' PTypeChk value.
                            Dim p As Process
                            Dim ps() As Process = System.Diagnostics.Process.GetProcesses()
                            For Each p In ps
                                If p.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, kariDate)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Me.Close()
                                    End If
                                    PrintkakuninChk2 = 75
                                    PrintkakuninChk8 = 35
                                    PrintkakuninChk3 = 91
                                    PrintkakuninChk7 = 78
                                    PrintkakuninChk5 = 24
                                    PrintkakuninChk0 = 69
                                    PrintkakuninChk6 = 46
                                    PrintkakuninChk1 = 31
                                    PrintkakuninChk9 = 51
                                    PrintkakuninChk4 = 13

                                    GoTo Label_Seinou
                                End If
                            Next

                            Me.Close()
Label_Seinou:

                        Else
                            Me.Close()
                        End If
                    Else
                        Me.Close()
                    End If
                Else
                    ' Without the helpers, the setting named by RG1REED, RG2REED and RG3REED is
                    ' required. An empty setting calls Close, and execution still goes on.
                    Dim stBuff As Byte()

                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If

                    ' The stored text is Base64 and is decoded as UTF-8 into PASSWORD1.
                    stBuff = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(stBuff)

                    ' Time_PASSWORD1(0) is built from characters 2 and 3 of four settings, and any
                    ' setting that is not exactly four characters long is skipped. For example,
                    ' "a12b" and "c34d" with the other two missing give "1234".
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

                    ' In this branch the markers are set unconditionally, so the result rests on
                    ' PTypeChk alone.
                    Time_PASSWORD1(3) = ""
                    PrintkakuninChk2 = 75
                    PrintkakuninChk8 = 35
                    PrintkakuninChk3 = 91
                    PrintkakuninChk7 = 78
                    PrintkakuninChk5 = 24
                    PrintkakuninChk0 = 69
                    PrintkakuninChk6 = 46
                    PrintkakuninChk1 = 31
                    PrintkakuninChk9 = 51
                    PrintkakuninChk4 = 13

                    ' abhKbPw names a key under HKEY_CURRENT_USER. When the key is absent,
                    ' Time_PASSWORD1(2) and (3) stay empty strings.
                    Dim kariCOM As RegistryKey
                    kariCOM = Registry.CurrentUser
                    kariCOM = kariCOM.OpenSubKey(abhKbPw)

                    Time_PASSWORD1(2) = ""
                    If kariCOM Is Nothing Then
                    Else
                        ' ProNo01 to ProNo04 build Time_PASSWORD1(3) in the same two-character way
                        ' as the settings above.
                        W = kariCOM.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = kariCOM.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                        End If
                        W = kariCOM.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                        End If
                        W = kariCOM.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                        End If

                        ' ProNo08, ProNo09 and ProNo10 are joined with hyphens, so "A", "B" and
                        ' "C" give "A-B-C".
                        Time_PASSWORD1(2) = kariCOM.GetValue("ProNo08")
                        W = kariCOM.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                        W = kariCOM.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                    End If

                    ' PTypeChk is set to 1 before PasswordCHK39 runs, and the form stays open only
                    ' if the value is no longer 1 afterwards.
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK39()
                    End If

                    If PTypeChk = 1 Then
                        Me.Close()
                    End If
                End If
            End If

            ' All ten markers must hold the values assigned in the check branches. Since they were
            ' zeroed before this section, a path that skipped those assignments leaves here
            ' without a message.
            If PrintkakuninChk5 <> 24 Then Exit Sub
            If PrintkakuninChk2 <> 75 Then Exit Sub
            If PrintkakuninChk6 <> 46 Then Exit Sub
            If PrintkakuninChk1 <> 31 Then Exit Sub
            If PrintkakuninChk9 <> 51 Then Exit Sub
            If PrintkakuninChk0 <> 69 Then Exit Sub
            If PrintkakuninChk7 <> 78 Then Exit Sub
            If PrintkakuninChk3 <> 91 Then Exit Sub
            If PrintkakuninChk8 <> 35 Then Exit Sub
            If PrintkakuninChk4 <> 13 Then Exit Sub

            ' A PTypeChk still at 1 closes the form.
            If PTypeChk = 1 Then Me.Close()

            ' Only the listed PTypeChk values name the document, and the first group also needs
            ' TaiSinTokyu or TaiHuTokyu equal to 1. The name is Komoku(0), or a fixed placeholder
            ' when that is empty, so the DocumentName tests below find a non-empty name.
            If (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 Or TaiHuTokyu = 1) Then
                If Komoku(0) <> "" Then
                    PrintDocument1.DocumentName = Komoku(0)
                Else
                    PrintDocument1.DocumentName = "あああ"
                End If
            ElseIf PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
                If Komoku(0) <> "" Then
                    PrintDocument1.DocumentName = Komoku(0)
                Else
                    PrintDocument1.DocumentName = "あああ"
                End If
            Else
                Me.Close()
            End If

            ' This is the last confirmation; answering No stops before any job starts.
            If MessageBox.Show("プリンターに出力します。" + vbCr + vbCr + "準備はよろしいですか？", "印刷の確認", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = vbNo Then
                Exit Sub
            End If

            ' When A3 plans are chosen and only plan items are ticked, the A4 job is skipped and
            ' printing goes on to the floor-ratio pages and the A3 plans.
            If Me.Check平面図Ａ３.Checked = True Then
                If Me.Check平面図.Checked = True Or (Me.CheckＮ値一覧.Checked = True And Me.Check平面図金物.Checked = True) Or Me.Check性能平面図.Checked = True Then
                    If Me.Check表紙.Checked = False And Me.Check設計概要.Checked = False And Me.Check立面図.Checked = False And Me.Check壁量計算.Checked = False And Me.Check軸組Ｘ方向.Checked = False _
                            And Me.Check軸組Ｙ方向.Checked = False And Me.Check軸組斜め方向.Checked = False And Me.CheckＮ値一覧.Checked = False And Me.Check補足説明.Checked = False And Me.Check性能概要.Checked = False _
                            And Me.Check性能水平構面.Checked = False And Me.Check性能床区画.Checked = False And Me.Check性能壁仕様.Checked = False And Me.Check性能壁量計算.Checked = False And Me.Check性能水平構面仕様.Checked = False _
                            And Me.Check性能耐力壁線.Checked = False And Me.Check性能火打構面.Checked = False And Me.Check性能胴差通し柱.Checked = False And Me.Check目次印刷.Checked = False Then GoTo Label_Print_2_Yuka
                End If
            End If

            ' The A4 job runs only when at least one A4 item is ticked. The Then part is empty, so
            ' when none is ticked control falls through to the floor-ratio job.
            If Me.Check表紙.Checked = False And Me.Check設計概要.Checked = False And Me.Check平面図.Checked = False And Me.Check立面図.Checked = False And Me.Check壁量計算.Checked = False And Me.Check軸組Ｘ方向.Checked = False _
                    And Me.Check軸組Ｙ方向.Checked = False And Me.Check軸組斜め方向.Checked = False And Me.CheckＮ値一覧.Checked = False And Me.Check補足説明.Checked = False And Me.Check性能概要.Checked = False _
                    And Me.Check性能平面図.Checked = False And Me.Check性能水平構面.Checked = False And Me.Check性能床区画.Checked = False And Me.Check性能壁仕様.Checked = False And Me.Check性能壁量計算.Checked = False _
                    And Me.Check性能水平構面仕様.Checked = False And Me.Check性能耐力壁線.Checked = False And Me.Check性能火打構面.Checked = False And Me.Check性能胴差通し柱.Checked = False And Me.Check目次印刷.Checked = False Then
            Else
                HeimenBairitu = 1

                ' An empty name means the naming step did not run, so Close is called. The
                ' PTypeChk gate just below still decides whether Print is called.
                If PrintDocument1.DocumentName = "" Then Me.Close()
                PrintDocument1.DocumentName = Komoku(0)
                If (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 Or TaiHuTokyu = 1) Then
                    PrintDocument1.Print()
                ElseIf PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
                    PrintDocument1.Print()
                Else
                    Me.Close()
                End If
                ' PrintMaisu goes back to 1 before the next job.
                PrintMaisu = 1
            End If

Label_Print_2_Yuka:
            ' The floor-ratio report always uses PrintDocument2 in landscape. With Check床倍率印刷
            ' unticked, an A3 size is tried first.
            If Me.Check性能床倍率.Checked Then
                MessageBox.Show("性能表示計算「床倍率及び床梁小屋梁接合部の計算」で、" + vbCr + vbCr + "Ａ３横またはＡ４横で、印刷します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                If Me.Check床倍率印刷.Checked = False Then
                    For intCount = 0 To 用紙選択List.Items.Count - 1
                        If InStr(用紙選択List.Items(intCount).ToString, "A3") > 0 Then
                            用紙選択List.SelectedIndex = intCount
                            GoTo Lable_kari_4
                        End If
                    Next
                    MessageBox.Show("性能表示計算「床倍率及び床梁小屋梁接合部の計算」で、" + vbCr + "Ａ３横の印刷ができません。" + vbCr + vbCr + "Ａ４横で、印刷します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' No A3 size exists, so PrintDocument2 keeps the A4 landscape size, and the
                    ' offsets and sizes measured for the A4 portrait page stay as they were.
                    GoTo Lable_Print_dan_4
Lable_kari_4:
                    PrintDocument2.DefaultPageSettings.PaperSize = CType(用紙選択List.SelectedItem, System.Drawing.Printing.PaperSize)
                    PrintDocument2.DefaultPageSettings.Landscape = True

                    ' Width and height are swapped when read: PrWidth comes from
                    ' PrintableArea.Height. A height of 1654 hundredths of an inch gives 420.116,
                    ' rounded to 420.
                    PrOffsetX = Math.Round(PrintDocument2.DefaultPageSettings.PrintableArea.X * 0.254, 0)
                    PrOffsetY = Math.Round(PrintDocument2.DefaultPageSettings.PrintableArea.Y * 0.254, 0)
                    PrWidth = Math.Round(PrintDocument2.DefaultPageSettings.PrintableArea.Height * 0.254, 0)
                    PrHeight = Math.Round(PrintDocument2.DefaultPageSettings.PrintableArea.Width * 0.254, 0)
                    If PrWidth = 0 Then PrWidth = Math.Round(PrintDocument2.DefaultPageSettings.PaperSize.Height * 0.254, 0) : PrHeight = Math.Round(PrintDocument2.DefaultPageSettings.PaperSize.Width * 0.254, 0)

                    ' The fixed A3 landscape figures are 420 by 297 mm for a PDF printer, or a 5
                    ' mm offset with 410 by 287 mm for any other.
                    If Me.Checkズレ修正.Checked = True Then
                        If InStr(Pinsatu, "PDF") > 0 Or InStr(Pinsatu, "pdf") > 0 Then
                            PrOffsetX = 0
                            PrOffsetY = 0
                            PrWidth = 420
                            PrHeight = 297
                        Else
                            PrOffsetX = 5
                            PrOffsetY = 5
                            PrWidth = 410
                            PrHeight = 287
                        End If
                    End If

                End If
Lable_Print_dan_4:
                ' The test reads PrintDocument1's name, which the naming step set, even though
                ' PrintDocument2 is the document printed here.
                If PrintDocument1.DocumentName = "" Then Me.Close()
                PrintDocument2.DocumentName = Komoku(0)
                If (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 Or TaiHuTokyu = 1) Then
                    PrintDocument2.Print()
                ElseIf PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
                    PrintDocument2.Print()
                Else
                    Me.Close()
                End If
                PrintMaisu = 1
            End If
' The A3 plan job runs only when the A3 option is ticked together with a plan item: the plan, N値一覧
' with 平面図金物, or 性能平面図.
Label_Print_2_A3:
            If Me.Check平面図Ａ３.Checked = True Then
                If Me.Check平面図.Checked = False And (Me.CheckＮ値一覧.Checked = False Or (Me.CheckＮ値一覧.Checked = True And Me.Check平面図金物.Checked = False)) And Me.Check性能平面図.Checked = False Then
                    GoTo Label_Print_2_A3_siasu
                End If
            Else
                GoTo Label_Print_2_A3_siasu
            End If

            ' Plan pages start with INSATUNO 31 and MMkai 1.
            HDprint = 1
            INSATUNO = 31
            MMkai = 1

            ' Without an A3 size the A3 job alone is dropped. The earlier jobs stand, and the form
            ' still closes afterwards.
            For intCount = 0 To 用紙選択List.Items.Count - 1
                If InStr(用紙選択List.Items(intCount).ToString, "A3") > 0 Then
                    用紙選択List.SelectedIndex = intCount
                    GoTo Lable_kari_4_A
                End If
            Next
            MessageBox.Show("平面図関連のＡ３版出力ができませんので、印刷を中止します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            GoTo Label_Print_2_A3_siasu

Lable_kari_4_A:
            ' HeimenBairitu becomes 1.4 for the A3 plan pages, against 1 for A4.
            HeimenBairitu = 1.4
            PrintDocument3.DefaultPageSettings.PaperSize = CType(用紙選択List.SelectedItem, System.Drawing.Printing.PaperSize)
            PrintDocument3.DefaultPageSettings.Landscape = True

            ' The same hundredths-to-millimetre conversion as above, with width and height read
            ' swapped for the landscape sheet.
            PrOffsetX = Math.Round(PrintDocument3.DefaultPageSettings.PrintableArea.X * 0.254, 0)
            PrOffsetY = Math.Round(PrintDocument3.DefaultPageSettings.PrintableArea.Y * 0.254, 0)
            PrWidth = Math.Round(PrintDocument3.DefaultPageSettings.PrintableArea.Height * 0.254, 0)
            PrHeight = Math.Round(PrintDocument3.DefaultPageSettings.PrintableArea.Width * 0.254, 0)
            If PrWidth = 0 Then PrWidth = Math.Round(PrintDocument3.DefaultPageSettings.PaperSize.Height * 0.254, 0) : PrHeight = Math.Round(PrintDocument3.DefaultPageSettings.PaperSize.Width * 0.254, 0)

            If Me.Checkズレ修正.Checked = True Then
                If InStr(Pinsatu, "PDF") > 0 Or InStr(Pinsatu, "pdf") > 0 Then
                    PrOffsetX = 0
                    PrOffsetY = 0
                    PrWidth = 420
                    PrHeight = 297
                Else
                    PrOffsetX = 5
                    PrOffsetY = 5
                    PrWidth = 410
                    PrHeight = 287
                End If
            End If

            ' The same name test and PTypeChk gate as the other jobs guard the A3 print.
            If PrintDocument1.DocumentName = "" Then Me.Close()
            PrintDocument3.DocumentName = Komoku(0)
            If (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 Or TaiHuTokyu = 1) Then
                PrintDocument3.Print()
            ElseIf PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
                PrintDocument3.Print()
            Else
                Me.Close()
            End If
' Printing ends here; the Tag 0 test after the branches closes the form.
Label_Print_2_A3_siasu:
        ElseIf sender.tag = 1 Then

            ' In 直下率 mode the preview shows PrintDocument1 with MMkai 2, and no items need to be
            ' ticked.
            If Me.Check直下率.Checked = True Then
                MMkai = 2
                PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
                HeimenBairitu = 1
                PrintPreviewDialog1.WindowState = FormWindowState.Maximized
                PrintDocument1.DefaultPageSettings.Landscape = False
                PrintDocument1.DocumentName = Komoku(0)
                PrintPreviewDialog1.Document = PrintDocument1
                PrintPreviewDialog1.UseAntiAlias = True
                PrintPreviewDialog1.ShowDialog()
            Else
                ' Outside that mode at least one A4 item must be ticked. With A3 plans chosen, an
                ' item other than the plan items is needed, because this preview shows only
                ' PrintDocument1.
                If Me.Check表紙.Checked = False And Me.Check設計概要.Checked = False And Me.Check平面図.Checked = False And Me.Check立面図.Checked = False And Me.Check壁量計算.Checked = False And Me.Check軸組Ｘ方向.Checked = False _
                                    And Me.Check軸組Ｙ方向.Checked = False And Me.Check軸組斜め方向.Checked = False And Me.CheckＮ値一覧.Checked = False And Me.Check補足説明.Checked = False And Me.Check性能概要.Checked = False _
                                    And Me.Check性能平面図.Checked = False And Me.Check性能水平構面.Checked = False And Me.Check性能床区画.Checked = False And Me.Check性能壁仕様.Checked = False And Me.Check性能壁量計算.Checked = False And Me.Check性能水平構面仕様.Checked = False _
                                    And Me.Check性能耐力壁線.Checked = False And Me.Check性能火打構面.Checked = False And Me.Check性能胴差通し柱.Checked = False And Me.Check目次印刷.Checked = False Then
                    MessageBox.Show("表示する内容が、１つも選択されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                If Me.Check平面図Ａ３.Checked = True Then
                    If Me.Check表紙.Checked = False And Me.Check設計概要.Checked = False And Me.Check立面図.Checked = False And Me.Check壁量計算.Checked = False And Me.Check軸組Ｘ方向.Checked = False _
                                        And Me.Check軸組Ｙ方向.Checked = False And Me.Check軸組斜め方向.Checked = False And Me.CheckＮ値一覧.Checked = False And Me.Check補足説明.Checked = False And Me.Check性能概要.Checked = False _
                                        And Me.Check性能水平構面.Checked = False And Me.Check性能床区画.Checked = False And Me.Check性能壁仕様.Checked = False And Me.Check性能壁量計算.Checked = False And Me.Check性能水平構面仕様.Checked = False _
                                        And Me.Check性能耐力壁線.Checked = False And Me.Check性能火打構面.Checked = False And Me.Check性能胴差通し柱.Checked = False And Me.Check目次印刷.Checked = False Then
                        MessageBox.Show("Ａ４版で表示する内容が、１つも選択されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
                ' StartPage 0 opens the preview at its first page.
                PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
                HeimenBairitu = 1
                PrintPreviewDialog1.WindowState = FormWindowState.Maximized
                PrintDocument1.DefaultPageSettings.Landscape = False
                PrintDocument1.DocumentName = Komoku(0)
                PrintPreviewDialog1.Document = PrintDocument1
                PrintPreviewDialog1.UseAntiAlias = True
                PrintPreviewDialog1.ShowInTaskbar = True
                PrintPreviewDialog1.ShowDialog()
            End If
        ElseIf sender.tag = 2 Then

            ' For the floor-ratio preview with Check床倍率印刷 unticked, the first A3 size is applied
            ' in landscape when one exists. Otherwise PrintDocument2 keeps its earlier A4
            ' landscape setting, and no message is shown.
            If Me.Check床倍率印刷.Checked = False Then
                For intCount = 0 To 用紙選択List.Items.Count - 1
                    If InStr(用紙選択List.Items(intCount).ToString, "A3") > 0 Then
                        用紙選択List.SelectedIndex = intCount
                        GoTo Lable_kari_5
                    End If
                Next
                GoTo Lable_Print_dan_5
Lable_kari_5:
                PrintDocument2.DefaultPageSettings.PaperSize = CType(用紙選択List.SelectedItem, System.Drawing.Printing.PaperSize)
                PrintDocument2.DefaultPageSettings.Landscape = True
            End If
Lable_Print_dan_5:
            ' The conversion runs on whichever size PrintDocument2 now has, with width and height
            ' read swapped.
            PrOffsetX = Math.Round(PrintDocument2.DefaultPageSettings.PrintableArea.X * 0.254, 0)
            PrOffsetY = Math.Round(PrintDocument2.DefaultPageSettings.PrintableArea.Y * 0.254, 0)
            PrWidth = Math.Round(PrintDocument2.DefaultPageSettings.PrintableArea.Height * 0.254, 0)
            PrHeight = Math.Round(PrintDocument2.DefaultPageSettings.PrintableArea.Width * 0.254, 0)
            If PrWidth = 0 Then PrWidth = Math.Round(PrintDocument2.DefaultPageSettings.PaperSize.Height * 0.254, 0) : PrHeight = Math.Round(PrintDocument2.DefaultPageSettings.PaperSize.Width * 0.254, 0)

            ' The fixed sizes follow Check床倍率印刷 alone. Unticked gives the A3 figures 420 by 297 or
            ' 410 by 287. Ticked gives the A4 landscape figures 297 by 210 or 287 by 200.
            If Me.Check床倍率印刷.Checked = False Then
                If Me.Checkズレ修正.Checked = True Then
                    If InStr(Pinsatu, "PDF") > 0 Or InStr(Pinsatu, "pdf") > 0 Then
                        PrOffsetX = 0
                        PrOffsetY = 0
                        PrWidth = 420
                        PrHeight = 297
                    Else
                        PrOffsetX = 5
                        PrOffsetY = 5
                        PrWidth = 410
                        PrHeight = 287
                    End If
                End If
            Else
                If Me.Checkズレ修正.Checked = True Then
                    If InStr(Pinsatu, "PDF") > 0 Or InStr(Pinsatu, "pdf") > 0 Then
                        PrOffsetX = 0
                        PrOffsetY = 0
                        PrWidth = 297
                        PrHeight = 210
                    Else
                        PrOffsetX = 5
                        PrOffsetY = 5
                        PrWidth = 287
                        PrHeight = 200
                    End If
                End If
            End If

            PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintDocument2.DocumentName = Komoku(0)
            PrintPreviewDialog1.Document = PrintDocument2
            PrintPreviewDialog1.UseAntiAlias = True
            PrintPreviewDialog1.ShowInTaskbar = True
            PrintPreviewDialog1.ShowDialog()
        ElseIf sender.tag = 3 Then
            ' The A3 preview in 直下率 mode uses MMkai 2 and INSATUNO 31, and it stops when the
            ' printer offers no A3 size.
            If Me.Check直下率.Checked = True Then
                HDprint = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 2
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                INSATUNO = 31
                For intCount = 0 To 用紙選択List.Items.Count - 1
                    If InStr(用紙選択List.Items(intCount).ToString, "A3") > 0 Then
                        用紙選択List.SelectedIndex = intCount
                        GoTo Lable_kari_6
                    End If
                Next
                MessageBox.Show("平面図関連のＡ３版出力が出来ませんので、印刷を中止します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
Lable_kari_6:
                PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
                HeimenBairitu = 1.4
                PrintDocument3.DefaultPageSettings.PaperSize = CType(用紙選択List.SelectedItem, System.Drawing.Printing.PaperSize)
                PrintDocument3.DefaultPageSettings.Landscape = True

                PrOffsetX = Math.Round(PrintDocument3.DefaultPageSettings.PrintableArea.X * 0.254, 0)
                PrOffsetY = Math.Round(PrintDocument3.DefaultPageSettings.PrintableArea.Y * 0.254, 0)
                PrWidth = Math.Round(PrintDocument3.DefaultPageSettings.PrintableArea.Height * 0.254, 0)
                PrHeight = Math.Round(PrintDocument3.DefaultPageSettings.PrintableArea.Width * 0.254, 0)
                If PrWidth = 0 Then PrWidth = Math.Round(PrintDocument3.DefaultPageSettings.PaperSize.Height * 0.254, 0) : PrHeight = Math.Round(PrintDocument3.DefaultPageSettings.PaperSize.Width * 0.254, 0)

                If Me.Checkズレ修正.Checked = True Then
                    If InStr(Pinsatu, "PDF") > 0 Or InStr(Pinsatu, "pdf") > 0 Then
                        PrOffsetX = 0
                        PrOffsetY = 0
                        PrWidth = 420
                        PrHeight = 297
                    Else
                        PrOffsetX = 5
                        PrOffsetY = 5
                        PrWidth = 410
                        PrHeight = 287
                    End If
                End If

                PrintPreviewDialog1.WindowState = FormWindowState.Maximized
                PrintDocument3.DocumentName = Komoku(0)
                PrintPreviewDialog1.Document = PrintDocument3
                PrintPreviewDialog1.UseAntiAlias = True

                PrintPreviewDialog1.ShowDialog()
            Else
                ' Outside 直下率 mode the A3 preview needs a plan item ticked, and it then uses the
                ' same settings with MMkai 1.
                If Me.Check平面図.Checked = False And (Me.CheckＮ値一覧.Checked = False Or (Me.CheckＮ値一覧.Checked = True And Me.Check平面図金物.Checked = False)) And Me.Check性能平面図.Checked = False Then
                    MessageBox.Show("表示する内容が、１つも選択されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                HDprint = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1

                INSATUNO = 31
                For intCount = 0 To 用紙選択List.Items.Count - 1
                    If InStr(用紙選択List.Items(intCount).ToString, "A3") > 0 Then
                        用紙選択List.SelectedIndex = intCount
                        GoTo Lable_kari_6_A
                    End If
                Next
                MessageBox.Show("平面図関連のＡ３版出力ができませんので、印刷を中止します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
Lable_kari_6_A:
                PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
                HeimenBairitu = 1.4
                PrintDocument3.DefaultPageSettings.PaperSize = CType(用紙選択List.SelectedItem, System.Drawing.Printing.PaperSize)
                PrintDocument3.DefaultPageSettings.Landscape = True

                PrOffsetX = Math.Round(PrintDocument3.DefaultPageSettings.PrintableArea.X * 0.254, 0)
                PrOffsetY = Math.Round(PrintDocument3.DefaultPageSettings.PrintableArea.Y * 0.254, 0)
                PrWidth = Math.Round(PrintDocument3.DefaultPageSettings.PrintableArea.Height * 0.254, 0)
                PrHeight = Math.Round(PrintDocument3.DefaultPageSettings.PrintableArea.Width * 0.254, 0)
                If PrWidth = 0 Then PrWidth = Math.Round(PrintDocument3.DefaultPageSettings.PaperSize.Height * 0.254, 0) : PrHeight = Math.Round(PrintDocument3.DefaultPageSettings.PaperSize.Width * 0.254, 0)

                If Me.Checkズレ修正.Checked = True Then
                    If InStr(Pinsatu, "PDF") > 0 Or InStr(Pinsatu, "pdf") > 0 Then
                        PrOffsetX = 0
                        PrOffsetY = 0
                        PrWidth = 420
                        PrHeight = 297
                    Else
                        PrOffsetX = 5
                        PrOffsetY = 5
                        PrWidth = 410
                        PrHeight = 287
                    End If
                End If

                PrintPreviewDialog1.WindowState = FormWindowState.Maximized
                PrintDocument3.DocumentName = Komoku(0)
                PrintPreviewDialog1.Document = PrintDocument3
                PrintPreviewDialog1.UseAntiAlias = True
                PrintPreviewDialog1.ShowInTaskbar = True

                PrintPreviewDialog1.ShowDialog()
            End If
        End If
        ' Only printing closes the form after its jobs; previews leave it open for another run.
        If sender.tag = 0 Then
            Me.Close()
        End If
        Exit Sub
' Tags above 3 arrive here directly. Tag 10 closes the form, and any other value just returns.
Label_Print_2:
        If sender.tag = 10 Then
            Me.Close()
        End If
        Exit Sub

' Clearing the markers here means the check section must set them again on every print.
Label_Print_3:
        PrintkakuninChk1 = 0
        PrintkakuninChk2 = 0
        PrintkakuninChk3 = 0
        PrintkakuninChk4 = 0
        PrintkakuninChk5 = 0
        PrintkakuninChk6 = 0
        PrintkakuninChk7 = 0
        PrintkakuninChk8 = 0
        PrintkakuninChk9 = 0
        PrintkakuninChk0 = 0
        GoTo Lavel1

' Reached for run-time errors raised while the first error handler is active, that is during the
' printer, paper-source and early page checks. After the message, execution ends at End Sub.
Label_Print_err:
        MessageBox.Show("プリンターの選択が、できません。" + vbCr + vbCr + "このＰＣに接続されているプリンターを" + vbCr + "見直して下さい。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

    End Sub

End Class
