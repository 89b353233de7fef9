Imports System.Math
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.Win32
Imports System.Drawing.Imaging

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints one page per call and keeps its place in fields that live outside this handler:
    ''' INSATUNO is the section (1 cover/TOC, 2 design summary, 3 plans, 4 elevations, 5 wall
    ''' calculation, 6 to 8 framing X/Y/diagonal, 9 hardware, 10 supplement, 11 to 20 performance
    ''' sheets, 21 TOC page-count test, 22 TOC reprint). INSATUKURUKAESI is the sub-page within a
    ''' section, MMkai runs 1 to Kaidate + 1 (one pass per floor), INSATUHOKO picks the half of a
    ''' table split over two pages, and SyuturyokuHoko picks the half of a sheet in small print.
    ''' Setting HasMorePages True brings the next call back into this state.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' KCount, IChk, IM and NTR are loop counters that live only for this call. Everything that
        ' must carry over from one page to the next is kept outside the handler, because the print
        ' framework calls the handler afresh for each page. That includes INSATUNO, MMkai,
        ' PrintMaisu, the PageKiroku table and the framing-line positions.
        Dim KCount As Integer
        Dim IChk As Integer
        Dim IM As Integer
        Dim NTR As Integer

        ' A and B are scratch integers shared by several blocks. In BJ3, A walks the CadData rows
        ' and B holds the special-wall row count. BJ9 and BJ32 reuse A for the larger of the X and
        ' Y row counts of the current floor, so no value in them outlives the block that sets it.
        Dim A As Integer
        Dim B As Integer
        ' C, MK and NX are declared As Object and used only as loop counters. C runs over
        ' KabeSiyoDB rows in BJ3. MK and NX are the offsets past YTori and XTori when the X and Y
        ' framing blocks search for their next line.
        Dim C As Object
        Dim MK As Object
        Dim NX As Object

        ' With this option ticked, only the directly-below wall plan is printed, one page per
        ' floor, and the section sequence is not entered.
        If Check直下率.Checked = True Then
            ' Jika changes only MMkai, one floor per page. INSATUNO, INSATUKURUKAESI and the other
            ' section fields are left as they were, so this mode does not disturb the section
            ' sequence that the normal dispatch below relies on.
            GoTo Jika
        End If

        '□□□□□□□□□□□□□□□□□□□□□□□□□□□□□□□□□□□□
ChkStart:
        ' Each case either jumps to the drawing block for the current state or, when its option is
        ' off, increments INSATUNO and dispatches again. Unticked sections therefore cost no page.
        Select Case INSATUNO            ' シフトコードを判定します。
            ' Section 1 uses INSATUKURUKAESI as a page selector. A value of 1 means the cover is
            ' still due. A value of 2 means the cover is done and the TOC comes next, and BJ1 sets
            ' it only when the TOC is ticked.
            Case 1
                ' Sub-page 1 is the cover and 2 the TOC. With the cover off and the TOC on, the
                ' TOC is printed straight away.
                If Check表紙.Checked = True Then
                    If INSATUKURUKAESI = 1 Then
                        GoTo BJ1
                    ElseIf INSATUKURUKAESI = 2 Then
                        GoTo BJ1A
                    Else
                        GoTo ChkStart
                    End If
                ElseIf Check表紙.Checked = False And Check目次印刷.Checked = True Then
                    ' With the cover off, the TOC is drawn whatever INSATUKURUKAESI holds. BJ1A
                    ' then advances to section 2 and sets the sub-page back to 1 itself, so
                    ' nothing has to be prepared here.
                    GoTo BJ1A
                Else
                    ' With neither the cover nor the TOC ticked, INSATUNO becomes 2 and ChkStart
                    ' dispatches again within this same call. The first printed page can therefore
                    ' come from any later ticked section.
                    INSATUNO = INSATUNO + 1
                    GoTo ChkStart
                End If
            ' Section 2 has three sub-pages: 1 is the design summary (BJ2), 2 the wall
            ' specification list, which can also carry the special list (BJ3), and 3 the special
            ' wall list on a page of its own (BJ5). BJ2 and BJ3 decide which of 2 and 3 follow.
            Case 2
                If Check設計概要.Checked = True Then
                    If INSATUKURUKAESI = 1 Then
                        GoTo BJ2
                    ElseIf INSATUKURUKAESI = 2 Then
                        GoTo BJ3
                    ElseIf INSATUKURUKAESI = 3 Then
                        GoTo BJ5
                    Else
                        GoTo ChkStart
                    End If
                Else
                    INSATUNO = INSATUNO + 1
                    GoTo ChkStart
                End If
            ' Section 3 works in two modes. Without A3 plans, the ordinary plans (BJ6) and the
            ' wall-ratio plans (BJ7) are drawn here. With A3 plans, the ordinary plan pages are
            ' only counted into PrintMaisu so that later TOC page numbers still come out right.
            Case 3
                If Check平面図Ａ３.Checked = False Then
                    If Check平面図.Checked = True Then
                        ' Sub-page 2 is the wall-ratio plan series (BJ7). Any other sub-page
                        ' prints the ordinary plans at BJ6.
                        If INSATUKURUKAESI = 2 Then
                            GoTo BJ7
                        Else
                            GoTo BJ6
                        End If
                    Else
                        ' This branch is the only way into BJ7 outside A3 mode. Without Check平面図,
                        ' the wall-ratio plans are therefore not printed either, even when
                        ' Check壁率比 and Check14床面積 are ticked.
                        INSATUNO = INSATUNO + 1
                        GoTo ChkStart
                    End If
                Else
                    ' In A3 mode the end test leaves out Check平面図 and Check性能平面図, whose pages are
                    ' not drawn here. If nothing else is ticked, the job ends without printing a
                    ' page.
                    If Check立面図.Checked = False And Check壁量計算.Checked = False _
                        And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False _
                        And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False _
                        And Check補足説明.Checked = False And Check性能概要.Checked = False _
                        And Check性能水平構面.Checked = False And Check性能床区画.Checked = False _
                        And Check性能壁仕様.Checked = False And Check性能壁量計算.Checked = False _
                        And Check性能水平構面仕様.Checked = False And Check性能耐力壁線.Checked = False _
                        And Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False _
                        And Check目次印刷.Checked = False Then
                        ' Ends the job. These values persist between calls, so every exit that
                        ' sets HasMorePages False returns the state to section 1, floor 1, first
                        ' sub-page. A missed reset would make the next print start mid-document.
                        HDprint = 1
                        INSATUNO = 1
                        INSATUHOKO = 1
                        INSATUKURUKAESI = 1
                        MMkai = 1
                        SyuturyokuHoko = 1
                        YukaKukakuHoko = 1
                        PrintMaisu = 1
                        e.HasMorePages = False
                        PrintSetugoChk = 0
                        Exit Sub
                    End If
                    If INSATUKURUKAESI = 1 Then
                        ' In A3 plan mode the plans are not drawn in this job, but their page
                        ' numbers are still counted. PageKiroku(1) gets the current page and
                        ' PrintMaisu skips one page per floor. Example: PrintMaisu 4 and Kaidate 1
                        ' give PageKiroku(1) = 4 and PrintMaisu 6.
                        If PageKiroku(1) = 0 Then PageKiroku(1) = PrintMaisu
                        PrintMaisu = PrintMaisu + Kaidate + 1
                        ' The wall-ratio plans are still printed in A3 mode, because only the
                        ' ordinary plans are skipped. Moving to INSATUKURUKAESI = 2 stops the page
                        ' skip above from running again on later passes.
                        If Check壁率比.Checked = True And Check14床面積.Checked = True Then
                            INSATUKURUKAESI = 2
                            GoTo BJ7
                        End If
                        ' Without the wall-ratio plans, the section is done at once. INSATUNO
                        ' moves to 4, and the GoTo ChkStart below dispatches it in this same call
                        ' with INSATUKURUKAESI still 1, the value section 4 and the later sections
                        ' treat as their first page.
                        INSATUNO = INSATUNO + 1
                    ElseIf INSATUKURUKAESI = 2 Then
                        ' Later passes of the A3 wall-ratio series come straight here. BJ7 itself
                        ' sets INSATUKURUKAESI back to 1 and advances INSATUNO after the Y plan of
                        ' the last floor, which ends these passes.
                        GoTo BJ7
                    End If
                    GoTo ChkStart
                End If
            ' The elevation is a single page. BJ8 advances INSATUNO itself, so this case sends
            ' control to BJ8 once per job at most.
            Case 4
                If Check立面図.Checked = True Then
                    GoTo BJ8
                Else
                    INSATUNO = INSATUNO + 1
                    GoTo ChkStart
                End If
            ' Section 5 runs through up to four sub-pages. They are 1 floor area and wall quantity
            ' per floor (BJ9), 2 eccentricity (BJ10), 3 wall ratio per floor (BJ11, or BJ12 and
            ' BJ13 when split) and 4 the judgement table (BJ14). BJ14 is the only block that
            ' leaves the section.
            Case 5
                If Check壁量計算.Checked = True Then
                    If INSATUKURUKAESI = 1 Then
                        GoTo BJ9
                    ElseIf INSATUKURUKAESI = 2 Then
                        GoTo BJ10
                    ElseIf INSATUKURUKAESI = 3 Then
                        ' PPP is the larger of JusokuUXcount and JusokuDXcount plus the larger of
                        ' JusokuLYcount and JusokuRYcount for this floor. Above 36, the X and Y
                        ' wall ratio tables go on separate pages: BJ12 first, then BJ13 through
                        ' INSATUHOKO = 2. Example: 20, 15, 10 and 18 give 20 + 18 = 38, so the
                        ' tables split.
                        If JusokuUXcount(MMkai) > JusokuDXcount(MMkai) Then
                            PPP = JusokuUXcount(MMkai)
                        Else
                            PPP = JusokuDXcount(MMkai)
                        End If
                        If JusokuLYcount(MMkai) > JusokuRYcount(MMkai) Then
                            PPP = PPP + JusokuLYcount(MMkai)
                        Else
                            PPP = PPP + JusokuRYcount(MMkai)
                        End If
                        If PPP > 36 Then
                            If INSATUHOKO = 1 Then
                                GoTo BJ12
                            Else
                                GoTo BJ13
                            End If
                        Else
                            GoTo BJ11
                        End If
                    ElseIf INSATUKURUKAESI = 4 Then
                        GoTo BJ14
                    Else
                        GoTo ChkStart
                    End If
                Else
                    INSATUNO = INSATUNO + 1
                    GoTo ChkStart
                End If
            ' Sections 6 to 8 stay on their case across several calls. Their BJ block returns with
            ' INSATUNO unchanged and HasMorePages True while MMkai = 2 marks another framing line,
            ' so the next call dispatches back here for that line.
            Case 6
                If Check軸組Ｘ方向.Checked = True Then
                    GoTo BJ15
                Else
                    INSATUNO = INSATUNO + 1
                    GoTo ChkStart
                End If
            Case 7
                If Check軸組Ｙ方向.Checked = True Then
                    GoTo BJ18
                Else
                    INSATUNO = INSATUNO + 1
                    GoTo ChkStart
                End If
            Case 8
                If Check軸組斜め方向.Checked = True Then
                    GoTo BJ21
                Else
                    INSATUNO = INSATUNO + 1
                    GoTo ChkStart
                End If
            ' The outer test splits the hardware section by plan size. Without A3 plans, both the
            ' hardware list and the hardware plans are drawn here, one page per floor each. With
            ' A3 plans, only the list is drawn and the plan pages are counted without printing.
            Case 9
                If Check平面図Ａ３.Checked = False Then
                    If CheckＮ値一覧.Checked = True Then
                        ' With neither the hardware list nor the hardware plan ticked, nothing is
                        ' printed even though CheckＮ値一覧 is ticked.
                        If Check金物一覧表.Checked = False And Check平面図金物.Checked = False Then
                            INSATUNO = INSATUNO + 1
                            GoTo ChkStart
                        End If
                        ' Sub-page 1 prints the list when it is ticked. The plans run on sub-page
                        ' 1 when the list is not ticked, or on sub-page 2 after it.
                        If INSATUKURUKAESI = 1 And Check金物一覧表.Checked = True Then
                            GoTo BJ24
                        End If
                        If (INSATUKURUKAESI = 1 Or INSATUKURUKAESI = 2) And Check平面図金物.Checked = True Then
                            GoTo BJ25
                        End If
                        GoTo ChkStart
                    Else
                        INSATUNO = INSATUNO + 1
                        GoTo ChkStart
                    End If
                Else
                    ' In A3 mode every path through this branch ends at the GoTo ChkStart below.
                    ' Control either goes on to draw the list at BJ24 or, once INSATUNO has been
                    ' advanced, dispatches the next section within the same call.
                    If CheckＮ値一覧.Checked = True Then
                        If Check金物一覧表.Checked = False And Check平面図金物.Checked = False Then
                            INSATUNO = INSATUNO + 1
                        Else
                            If Check金物一覧表.Checked = True And INSATUKURUKAESI = 1 Then
                                ' The list is still printed in A3 mode. After its last floor, BJ24
                                ' sets sub-page 2 when the hardware plans are ticked, and that
                                ' brings control back to the sub-page 2 branch below, where the
                                ' plan pages are counted.
                                GoTo BJ24
                            ElseIf Check金物一覧表.Checked = False And INSATUKURUKAESI = 1 Then
                                ' In A3 mode the hardware plans are not drawn here. Their first
                                ' page number goes to PageKiroku(30), and PrintMaisu skips one
                                ' page per floor, as for the plans in section 3.
                                PageKiroku(30) = PrintMaisu - 1
                                ' Worked example: PrintMaisu 10 and Kaidate 1 store 9 in
                                ' PageKiroku(30) and leave PrintMaisu at 12, two pages on for the
                                ' two floors. Unlike the guarded entries elsewhere, PageKiroku(30)
                                ' is overwritten here whatever it held.
                                PrintMaisu = PrintMaisu + Kaidate + 1
                                INSATUNO = INSATUNO + 1
                            ElseIf Check平面図金物.Checked = True And INSATUKURUKAESI = 2 Then
                                PageKiroku(30) = PrintMaisu - 1
                                PrintMaisu = PrintMaisu + Kaidate + 1
                                INSATUNO = INSATUNO + 1
                                ' The sub-page goes back to 1 here because section 10 and the
                                ' later cases read INSATUKURUKAESI = 1 as their first page. On the
                                ' sub-page 1 branch above it is already 1, so no reset is needed
                                ' there.
                                INSATUKURUKAESI = 1
                            End If
                        End If
                    Else
                        INSATUNO = INSATUNO + 1
                    End If
                    GoTo ChkStart
                End If
            ' Sections 10 and 11 are single pages whose BJ blocks advance INSATUNO themselves, so
            ' each case is dispatched once per job.
            Case 10
                If Check補足説明.Checked = True Then
                    GoTo BJ26
                Else
                    INSATUNO = INSATUNO + 1
                    GoTo ChkStart
                End If
            Case 11
                If Check性能概要.Checked = True Then
                    GoTo BJ27
                Else
                    INSATUNO = INSATUNO + 1
                    GoTo ChkStart
                End If
            ' Section 12 mirrors section 3. Without A3 plans, BJ28 draws one performance plan per
            ' floor. In A3 mode those pages are counted into PrintMaisu, and PageKiroku(9) is
            ' filled without drawing anything.
            Case 12
                If Check平面図Ａ３.Checked = False Then
                    If Check性能平面図.Checked = True Then
                        ' BJ28 draws the plan of floor MMkai. It advances MMkai until Kaidate + 1
                        ' and then leaves the section itself.
                        GoTo BJ28
                    Else
                        INSATUNO = INSATUNO + 1
                        GoTo ChkStart
                    End If
                Else
                    ' This is the A3-mode end test. Check性能平面図 is not in the list because those
                    ' pages are only counted, not printed.
                    If Check性能水平構面.Checked = False And Check性能床区画.Checked = False And Check性能壁仕様.Checked = False And Check性能壁量計算.Checked = False _
                        And Check性能水平構面仕様.Checked = False And Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False _
                        And Check目次印刷.Checked = False Then
                        HDprint = 1
                        INSATUNO = 1
                        INSATUHOKO = 1
                        INSATUKURUKAESI = 1
                        MMkai = 1
                        SyuturyokuHoko = 1
                        YukaKukakuHoko = 1
                        PrintMaisu = 1
                        e.HasMorePages = False
                        PrintSetugoChk = 0
                        Exit Sub
                    Else
                        ' In A3 mode the performance plans are not drawn. PageKiroku(9) and
                        ' PrintMaisu advance in the same way as the plans in section 3.
                        If PageKiroku(9) = 0 Then PageKiroku(9) = PrintMaisu
                        PrintMaisu = PrintMaisu + Kaidate + 1
                        ' The next section records its PageKiroku entry from PrintMaisu, which now
                        ' includes the counted performance plan pages, so the TOC numbering stays
                        ' continuous across the pages that were skipped.
                        INSATUNO = INSATUNO + 1
                        GoTo ChkStart
                    End If
                End If
            ' Sections 13 to 18 each dispatch to one BJ block or skip with INSATUNO + 1. Where a
            ' section has several pages, its BJ blocks step INSATUKURUKAESI, MMkai or INSATUHOKO
            ' themselves.
            Case 13
                If Check性能水平構面.Checked = True Then
                    GoTo BJ29
                Else
                    INSATUNO = INSATUNO + 1
                    GoTo ChkStart
                End If
            Case 14
                If Check性能床区画.Checked = True Then
                    GoTo BJ30
                Else
                    INSATUNO = INSATUNO + 1
                    GoTo ChkStart
                End If
            Case 15
                If Check性能壁仕様.Checked = True Then
                    GoTo BJ31
                Else
                    INSATUNO = INSATUNO + 1
                    GoTo ChkStart
                End If
            ' Section 16 walks sub-pages 1 (floor area and wall table per floor, BJ32), 2
            ' (eccentricity, BJ33) and 3 (judgement table, BJ34). For Kaidate = 0, BJ33 prints the
            ' judgement table too and leaves the section, so sub-page 3 is never reached.
            Case 16
                If Check性能壁量計算.Checked = True Then
                    If INSATUKURUKAESI = 1 Then
                        GoTo BJ32
                    ElseIf INSATUKURUKAESI = 2 Then
                        GoTo BJ33
                    ElseIf INSATUKURUKAESI = 3 Then
                        GoTo BJ34
                    Else
                        GoTo ChkStart
                    End If
                Else
                    INSATUNO = INSATUNO + 1
                    GoTo ChkStart
                End If
            Case 17
                If Check性能水平構面仕様.Checked = True Then
                    GoTo BJ35
                Else
                    INSATUNO = INSATUNO + 1
                    GoTo ChkStart
                End If
            Case 18
                If Check性能耐力壁線.Checked = True Then
                    GoTo BJ36
                Else
                    INSATUNO = INSATUNO + 1
                    GoTo ChkStart
                End If
            Case 19
                If Check性能火打構面.Checked = True Then
                    If Kaidate = 1 And HiutiUMU(2) = 0 And HiutiUMU(1) = 0 Then  ' 1.5階建は1,2階が火打無しの場合は性能表示しない
                        INSATUNO = INSATUNO + 1
                        GoTo ChkStart
                    ElseIf Kaidate = 0 And HiutiUMU(1) = 0 Then
                        INSATUNO = INSATUNO + 1
                        GoTo ChkStart
                    Else
                        ' BJ37 chooses its layout from Kaidate and HiutiUMU again, so the tests
                        ' above decide only whether the section prints at all.
                        GoTo BJ37
                    End If
                Else
                    INSATUNO = INSATUNO + 1
                    GoTo ChkStart
                End If
            Case 20
                If Check性能胴差通し柱.Checked = True Then
                    ' Unlike the other sections, which store PrintMaisu - 1 after drawing their
                    ' header, this one records PrintMaisu before drawing.
                    If PageKiroku(18) = 0 Then PageKiroku(18) = PrintMaisu
                    GoTo BJ38
                Else
                    INSATUNO = INSATUNO + 1
                    GoTo ChkStart
                End If
            ' Section 21 draws nothing of its own. It is reached by walking through unticked
            ' sections after the last printed one, and it either ends the job or hands over to
            ' section 22 for a TOC reprint.
            Case 21

                If Check性能床倍率.Checked = True Then
                    ' The floor-ratio sheet's TOC entry is set to the current page here, before
                    ' the page count below adds one page for it.
                    If PageKiroku(17) = 0 Then PageKiroku(17) = PrintMaisu
                End If
                If Check目次印刷.Checked = True Then
                    '目次ページの数を数える
                    MokujiPageNo2 = 0
                    For IChk = 1 To 30
                        ' Computes the page count of the whole job: the largest page number
                        ' recorded in PageKiroku(1) to PageKiroku(30). Index 0, the design
                        ' summary, is not counted, and unset entries are 0 and ignored. The
                        ' floor-ratio sheet adds one page after the last recorded one. Example:
                        ' entries 3, 7 and 12 with Check性能床倍率 ticked give 13.
                        If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                            MokujiPageNo2 = Val(PageKiroku(IChk))
                        End If
                    Next
                    If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
                    ' When MokujiPageNo differs from this count, the job goes on to section 22,
                    ' which prints the TOC again with a notice. When they match, the job ends
                    ' here.
                    If MokujiPageNo <> MokujiPageNo2 Then
                        ' Moving to section 22 within the same call means BJ39A draws the
                        ' reprinted TOC on the page this call is producing, so the reprint costs
                        ' exactly one page.
                        INSATUNO = INSATUNO + 1
                        GoTo ChkStart
                    Else
                        HDprint = 1
                        INSATUNO = 1
                        INSATUHOKO = 1
                        INSATUKURUKAESI = 1
                        MMkai = 1
                        SyuturyokuHoko = 1
                        YukaKukakuHoko = 1
                        PrintMaisu = 1
                        e.HasMorePages = False
                        Exit Sub
                    End If
                Else
                    ' Without the TOC there is no page count to check, so reaching section 21 ends
                    ' the job.
                    HDprint = 1
                    INSATUNO = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 1
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    PrintMaisu = 1
                    e.HasMorePages = False
                    Exit Sub
                End If
            Case 22
                ' Reached only after section 21 found the TOC page numbers out of date. BJ39A
                ' prints the TOC again as the last page and ends the job.
                If Check目次印刷.Checked = True Then
                    GoTo BJ39A
                End If
                PrintMaisu = 1
                e.HasMorePages = False
            Case Else
                GoTo ChkStart          ' シフトコード見つからない？処理を飛ばす
        End Select
        GoTo ChkStart
        '▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼
BJ1:

        表紙作成(e.Graphics)

        ' Each section ends with the same three-way test over the options of every later section.
        ' If none is ticked and there is no TOC, the job ends. If none is ticked but the TOC is
        ' ticked, the page-count test runs. Otherwise INSATUNO + 1 moves on. A checkbox added for
        ' a new later section must be added to these lists in every earlier section, or the job
        ' ends before reaching it.
        If Check設計概要.Checked = False And Check平面図.Checked = False _
            And Check立面図.Checked = False And Check壁量計算.Checked = False _
            And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False _
            And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False _
            And Check補足説明.Checked = False And Check性能概要.Checked = False _
            And Check性能平面図.Checked = False And Check性能水平構面.Checked = False _
            And Check性能床区画.Checked = False And Check性能壁仕様.Checked = False _
            And Check性能壁量計算.Checked = False And Check性能水平構面仕様.Checked = False _
            And Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False _
            And Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = False Then
            HDprint = 1
            INSATUNO = 1
            INSATUHOKO = 1
            INSATUKURUKAESI = 1
            MMkai = 1
            SyuturyokuHoko = 1
            YukaKukakuHoko = 1
            PrintMaisu = 1
            e.HasMorePages = False
            Exit Sub
        Else
            ' The TOC follows the cover as sub-page 2 only when ticked. Otherwise section 2 comes
            ' next.
            If Check目次印刷.Checked = False Then
                INSATUNO = INSATUNO + 1
            Else
                INSATUKURUKAESI = 2
            End If
            ' HasMorePages True makes the print framework call this handler again for the next
            ' page. The state set just above decides whether that call draws the TOC or starts
            ' section 2.
            e.HasMorePages = True
            Exit Sub
        End If
        '▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼
BJ1A:

        目次作成新(e.Graphics)
        If Check設計概要.Checked = False And Check平面図.Checked = False _
            And Check立面図.Checked = False And Check壁量計算.Checked = False _
            And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False _
            And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False _
            And Check補足説明.Checked = False And Check性能概要.Checked = False _
            And Check性能平面図.Checked = False And Check性能水平構面.Checked = False _
            And Check性能床区画.Checked = False And Check性能壁仕様.Checked = False _
            And Check性能壁量計算.Checked = False And Check性能水平構面仕様.Checked = False _
            And Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False _
            And Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = False Then
            HDprint = 1
            INSATUNO = 1
            INSATUHOKO = 1
            INSATUKURUKAESI = 1
            MMkai = 1
            SyuturyokuHoko = 1
            YukaKukakuHoko = 1
            PrintMaisu = 1
            e.HasMorePages = False
            Exit Sub
        Else
            ' The TOC is drawn here, before this job records the later sections in PageKiroku.
            ' Sections 21 and 22 check the page count at the end and reprint the TOC if it does
            ' not match.
            INSATUNO = INSATUNO + 1
            ' The sub-page goes back to 1 because section 2 reads INSATUKURUKAESI = 1 as the
            ' design summary. Left at 2, the next call would start section 2 at the wall
            ' specification list.
            INSATUKURUKAESI = 1
            e.HasMorePages = True
            Exit Sub
        End If
        '▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼
BJ2:
        ヘッダー01作図(e.Graphics)
        ' PageKiroku(0) holds the design summary page for the TOC. The page-count tests read only
        ' indices 1 to 30, so it never affects MokujiPageNo2.
        If PageKiroku(0) = 0 Then PageKiroku(0) = PrintMaisu - 1        ' 目次ページ用

        概要作成(e.Graphics)

        ' Sets the order of the summary pages: the wall specification list (sub-page 2) if ticked,
        ' otherwise the special wall list (sub-page 3), otherwise the section is done. Sub-page 2
        ' may itself print the special list on the same page.
        If Check耐力壁仕様一覧.Checked = True Then
            INSATUKURUKAESI = 2
            e.HasMorePages = True
            Exit Sub
        ElseIf Check特殊壁仕様一覧.Checked = True Then
            INSATUKURUKAESI = 3
            e.HasMorePages = True
            Exit Sub
        ElseIf Check平面図Ａ３.Checked = True Then
            ' This A3 branch leaves Check平面図 and Check性能平面図 out of the first end test, because
            ' those pages are not drawn in A3 mode. With only those left ticked besides the TOC,
            ' the job still ends here.
            If Check立面図.Checked = False And Check壁量計算.Checked = False _
                And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False _
                And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False _
                And Check補足説明.Checked = False And Check性能概要.Checked = False _
                And Check性能水平構面.Checked = False And Check性能床区画.Checked = False _
                And Check性能壁仕様.Checked = False And Check性能壁量計算.Checked = False _
                And Check性能水平構面仕様.Checked = False And Check性能耐力壁線.Checked = False _
                And Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False _
                And Check目次印刷.Checked = False Then
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
            ElseIf Check立面図.Checked = False And Check壁量計算.Checked = False _
                And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False _
                And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False _
                And Check補足説明.Checked = False And Check性能概要.Checked = False _
                And Check性能平面図.Checked = False And Check性能水平構面.Checked = False _
                And Check性能床区画.Checked = False And Check性能壁仕様.Checked = False _
                And Check性能壁量計算.Checked = False And Check性能水平構面仕様.Checked = False _
                And Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False _
                And Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = True Then
                '目次ページの数を数える
                MokujiPageNo2 = 0
                ' This is the same page-count test as section 21, applied where no later section
                ' is ticked. On a mismatch INSATUNO moves on, and ChkStart walks through the
                ' unticked sections to 21 and then to 22 for the reprint.
                For IChk = 1 To 30
                    If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                        MokujiPageNo2 = Val(PageKiroku(IChk))
                    End If
                Next
                If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
                If MokujiPageNo <> MokujiPageNo2 Then
                    ' INSATUKURUKAESI must be 1 before INSATUNO moves on, because the walk through
                    ' ChkStart to section 21 passes cases that read the sub-page. It still holds a
                    ' section 2 value at this point.
                    INSATUKURUKAESI = 1
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                Else
                    HDprint = 1
                    INSATUNO = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 1
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    PrintMaisu = 1
                    e.HasMorePages = False
                    PrintSetugoChk = 0
                End If
            Else
                ' A later section is ticked, so the job moves to section 3 on sub-page 1. On the
                ' next call, ChkStart skips forward over any unticked sections until a case finds
                ' something to draw.
                INSATUKURUKAESI = 1
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
            End If
            Exit Sub
        Else
            If Check平面図.Checked = False And Check立面図.Checked = False _
                And Check壁量計算.Checked = False And Check軸組Ｘ方向.Checked = False _
                And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False _
                And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False _
                And Check性能概要.Checked = False And Check性能平面図.Checked = False _
                And Check性能水平構面.Checked = False And Check性能床区画.Checked = False _
                And Check性能壁仕様.Checked = False And Check性能壁量計算.Checked = False _
                And Check性能水平構面仕様.Checked = False And Check性能耐力壁線.Checked = False _
                And Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False _
                And Check目次印刷.Checked = False Then
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
            ElseIf Check平面図.Checked = False And Check立面図.Checked = False _
                And Check壁量計算.Checked = False And Check軸組Ｘ方向.Checked = False _
                And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False _
                And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False _
                And Check性能概要.Checked = False And Check性能平面図.Checked = False _
                And Check性能水平構面.Checked = False And Check性能床区画.Checked = False _
                And Check性能壁仕様.Checked = False And Check性能壁量計算.Checked = False _
                And Check性能水平構面仕様.Checked = False And Check性能耐力壁線.Checked = False _
                And Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False _
                And Check目次印刷.Checked = True Then
                '目次ページの数を数える
                MokujiPageNo2 = 0
                For IChk = 1 To 30
                    If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                        MokujiPageNo2 = Val(PageKiroku(IChk))
                    End If
                Next
                If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
                If MokujiPageNo <> MokujiPageNo2 Then
                    INSATUKURUKAESI = 1
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                Else
                    HDprint = 1
                    INSATUNO = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 1
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    PrintMaisu = 1
                    e.HasMorePages = False
                    PrintSetugoChk = 0
                End If
            Else
                INSATUKURUKAESI = 1
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
            End If
            Exit Sub
        End If
        '▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲
BJ3:
        ' B ends as one more than the highest KabeYoso row (0 to 19) with a positive column 6. It
        ' therefore counts rows up to the last used one, gaps included, and stays 0 when the
        ' special wall list is not ticked. Example: used rows 2 and 5 give B = 6.
        B = 0
        '▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼
        If Check特殊壁仕様一覧.Checked = True Then
            '新規に壁が有るかチェック
            For KCount = 0 To 19
                If Val(KabeYoso(KCount, 6)) > 0 Then B = KCount + 1
            Next
        End If

        '設計概要用の耐力壁数をカウント
        For A = 1 To LineCount
            ' Only CadData rows whose column 0 is 4 take part. The scan runs from row 1 to
            ' LineCount, so row 0 is never read.
            If CadData(A, 0) = 4 Then
                ' 耐力壁数をカウント
                If KabeSiyoCount > 0 Then
                    ' Builds KabeSiyoDB from the distinct combinations of CadData columns 9, 10
                    ' and 11 over lines whose column 0 is 4. A combination already in the table is
                    ' skipped, so running this block again on a later page adds no duplicates.
                    ' KabeSiyoCount is not cleared here and continues from its current value.
                    For C = 1 To KabeSiyoCount
                        '壁材料チェック
                        If KabeSiyoDB(C, 0) = CadData(A, 9) And KabeSiyoDB(C, 1) = CadData(A, 10) _
                        And KabeSiyoDB(C, 2) = CadData(A, 11) Then
                            GoTo JUMP4
                        End If
                    Next
                End If
                ' 問題のラインの番号を取得
                W = CadData(A, 10)
                ' Rows whose column 10 equals the text "30" and whose column 15 is positive jump
                ' straight to the next row. They are never added to KabeSiyoDB, even when their
                ' combination is new.
                If W = "30" And Val(CadData(A, 15)) > 0 Then
                    GoTo JUMP3
                End If

                KabeSiyoCount = KabeSiyoCount + 1
                ' The table holds at most 30 entries. The 31st distinct combination stops the
                ' scan, and later lines are not examined.
                If KabeSiyoCount > 30 Then
                    KabeSiyoCount = 30
                    Exit For
                End If
                KabeSiyoDB(KabeSiyoCount, 0) = CadData(A, 9)
                KabeSiyoDB(KabeSiyoCount, 1) = CadData(A, 10)
                KabeSiyoDB(KabeSiyoCount, 2) = CadData(A, 11)
' JUMP4 is the landing point for a combination already in KabeSiyoDB. The row is passed over
' without changing KabeSiyoCount.
JUMP4:
            End If
JUMP3:
        Next

        ' 特殊壁がある場合は性能表示設計概要を１ページにいれる
        If KabeSiyoCount <= 10 And B <= 10 And KabeSiyoCount + B <= 20 Then

            ヘッダー02作図(e.Graphics)

            一般特殊壁仕様一覧(e.Graphics)

            ' Both lists share this page because each has at most 10 entries and they have at most
            ' 20 together. Example: 8 general and 9 special fit, but 12 general do not. The
            ' separate special-list sub-page is therefore never requested from here.
            If Check平面図Ａ３.Checked = True Then
                ' These end tests repeat those of BJ2. When the special list has been merged onto
                ' this page, BJ3 is the last sub-page of section 2, so the choice between ending,
                ' the TOC count and section 3 has to be made here.
                If Check立面図.Checked = False And Check壁量計算.Checked = False _
                    And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False _
                    And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False _
                    And Check補足説明.Checked = False And Check性能概要.Checked = False _
                    And Check性能水平構面.Checked = False And Check性能床区画.Checked = False _
                    And Check性能壁仕様.Checked = False And Check性能壁量計算.Checked = False _
                    And Check性能水平構面仕様.Checked = False And Check性能耐力壁線.Checked = False _
                    And Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False _
                    And Check目次印刷.Checked = False Then
                    HDprint = 1
                    INSATUNO = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 1
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    PrintMaisu = 1
                    e.HasMorePages = False
                    PrintSetugoChk = 0
                    Exit Sub
                ElseIf Check立面図.Checked = False And Check壁量計算.Checked = False _
                    And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False _
                    And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False _
                    And Check補足説明.Checked = False And Check性能概要.Checked = False _
                    And Check性能平面図.Checked = False And Check性能水平構面.Checked = False _
                    And Check性能床区画.Checked = False And Check性能壁仕様.Checked = False _
                    And Check性能壁量計算.Checked = False And Check性能水平構面仕様.Checked = False _
                    And Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False _
                    And Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = True Then
                    '目次ページの数を数える
                    MokujiPageNo2 = 0
                    For IChk = 1 To 30
                        If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                            MokujiPageNo2 = Val(PageKiroku(IChk))
                        End If
                    Next
                    If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
                    If MokujiPageNo <> MokujiPageNo2 Then
                        INSATUKURUKAESI = 1
                        INSATUNO = INSATUNO + 1
                        e.HasMorePages = True
                        Exit Sub
                    Else
                        HDprint = 1
                        INSATUNO = 1
                        INSATUHOKO = 1
                        INSATUKURUKAESI = 1
                        MMkai = 1
                        SyuturyokuHoko = 1
                        YukaKukakuHoko = 1
                        PrintMaisu = 1
                        e.HasMorePages = False
                        PrintSetugoChk = 0
                        Exit Sub
                    End If
                Else
                    ' Section 3 follows, and INSATUKURUKAESI returns to 1 because it still holds 2
                    ' from BJ2. In A3 mode, section 3 reads only sub-pages 1 and 2, so a leftover
                    ' value would fit neither branch there.
                    INSATUKURUKAESI = 1
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                    Exit Sub
                End If
                Exit Sub
            Else
                If Check平面図.Checked = False And Check立面図.Checked = False _
                    And Check壁量計算.Checked = False And Check軸組Ｘ方向.Checked = False _
                    And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False _
                    And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False _
                    And Check性能概要.Checked = False And Check性能平面図.Checked = False _
                    And Check性能水平構面.Checked = False And Check性能床区画.Checked = False _
                    And Check性能壁仕様.Checked = False And Check性能壁量計算.Checked = False _
                    And Check性能水平構面仕様.Checked = False And Check性能耐力壁線.Checked = False _
                    And Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False _
                    And Check目次印刷.Checked = False Then
                    HDprint = 1
                    INSATUNO = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 1
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    PrintMaisu = 1
                    e.HasMorePages = False
                    PrintSetugoChk = 0
                ElseIf Check平面図.Checked = False And Check立面図.Checked = False _
                    And Check壁量計算.Checked = False And Check軸組Ｘ方向.Checked = False _
                    And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False _
                    And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False _
                    And Check性能概要.Checked = False And Check性能平面図.Checked = False _
                    And Check性能水平構面.Checked = False And Check性能床区画.Checked = False _
                    And Check性能壁仕様.Checked = False And Check性能壁量計算.Checked = False _
                    And Check性能水平構面仕様.Checked = False And Check性能耐力壁線.Checked = False _
                    And Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False _
                    And Check目次印刷.Checked = True Then
                    '目次ページの数を数える
                    MokujiPageNo2 = 0
                    For IChk = 1 To 30
                        If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                            MokujiPageNo2 = Val(PageKiroku(IChk))
                        End If
                    Next
                    If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
                    If MokujiPageNo <> MokujiPageNo2 Then
                        INSATUKURUKAESI = 1
                        INSATUNO = INSATUNO + 1
                        e.HasMorePages = True
                    Else
                        HDprint = 1
                        INSATUNO = 1
                        INSATUHOKO = 1
                        INSATUKURUKAESI = 1
                        MMkai = 1
                        SyuturyokuHoko = 1
                        YukaKukakuHoko = 1
                        PrintMaisu = 1
                        e.HasMorePages = False
                        PrintSetugoChk = 0
                    End If
                Else
                    INSATUKURUKAESI = 1
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                End If
                Exit Sub
            End If
        Else
            ヘッダー02作図(e.Graphics)

            壁仕様一覧(e.Graphics)

            ' The lists did not fit on one page, so the special list, if ticked, gets its own page
            ' as sub-page 3.
            If Check特殊壁仕様一覧.Checked = True Then
                INSATUKURUKAESI = 3
                e.HasMorePages = True
            ElseIf Check平面図Ａ３.Checked = True Then
                If Check立面図.Checked = False And Check壁量計算.Checked = False _
                    And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False _
                    And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False _
                    And Check補足説明.Checked = False And Check性能概要.Checked = False _
                    And Check性能水平構面.Checked = False And Check性能床区画.Checked = False _
                    And Check性能壁仕様.Checked = False And Check性能壁量計算.Checked = False _
                    And Check性能水平構面仕様.Checked = False And Check性能耐力壁線.Checked = False _
                    And Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False _
                    And Check目次印刷.Checked = False Then
                    HDprint = 1
                    INSATUNO = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 1
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    PrintMaisu = 1
                    e.HasMorePages = False
                    PrintSetugoChk = 0
                ElseIf Check立面図.Checked = False And Check壁量計算.Checked = False _
                    And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False _
                    And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False _
                    And Check補足説明.Checked = False And Check性能概要.Checked = False _
                    And Check性能平面図.Checked = False And Check性能水平構面.Checked = False _
                    And Check性能床区画.Checked = False And Check性能壁仕様.Checked = False _
                    And Check性能壁量計算.Checked = False And Check性能水平構面仕様.Checked = False _
                    And Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False _
                    And Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = True Then
                    '目次ページの数を数える
                    MokujiPageNo2 = 0
                    For IChk = 1 To 30
                        If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                            MokujiPageNo2 = Val(PageKiroku(IChk))
                        End If
                    Next
                    If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
                    If MokujiPageNo <> MokujiPageNo2 Then
                        INSATUKURUKAESI = 1
                        INSATUNO = INSATUNO + 1
                        e.HasMorePages = True
                    Else
                        HDprint = 1
                        INSATUNO = 1
                        INSATUHOKO = 1
                        INSATUKURUKAESI = 1
                        MMkai = 1
                        SyuturyokuHoko = 1
                        YukaKukakuHoko = 1
                        PrintMaisu = 1
                        e.HasMorePages = False
                        PrintSetugoChk = 0
                    End If
                Else
                    INSATUKURUKAESI = 1
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                End If
            Else
                If Check平面図.Checked = False And Check立面図.Checked = False _
                    And Check壁量計算.Checked = False And Check軸組Ｘ方向.Checked = False _
                    And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False _
                    And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False _
                    And Check性能概要.Checked = False And Check性能平面図.Checked = False _
                    And Check性能水平構面.Checked = False And Check性能床区画.Checked = False _
                    And Check性能壁仕様.Checked = False And Check性能壁量計算.Checked = False _
                    And Check性能水平構面仕様.Checked = False And Check性能耐力壁線.Checked = False _
                    And Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False _
                    And Check目次印刷.Checked = False Then
                    HDprint = 1
                    INSATUNO = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 1
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    PrintMaisu = 1
                    e.HasMorePages = False
                    PrintSetugoChk = 0
                ElseIf Check平面図.Checked = False And Check立面図.Checked = False _
                    And Check壁量計算.Checked = False And Check軸組Ｘ方向.Checked = False _
                    And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False _
                    And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False _
                    And Check性能概要.Checked = False And Check性能平面図.Checked = False _
                    And Check性能水平構面.Checked = False And Check性能床区画.Checked = False _
                    And Check性能壁仕様.Checked = False And Check性能壁量計算.Checked = False _
                    And Check性能水平構面仕様.Checked = False And Check性能耐力壁線.Checked = False _
                    And Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False _
                    And Check目次印刷.Checked = True Then
                    '目次ページの数を数える
                    MokujiPageNo2 = 0
                    For IChk = 1 To 30
                        If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                            MokujiPageNo2 = Val(PageKiroku(IChk))
                        End If
                    Next
                    If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
                    If MokujiPageNo <> MokujiPageNo2 Then
                        INSATUKURUKAESI = 1
                        INSATUNO = INSATUNO + 1
                        e.HasMorePages = True
                    Else
                        HDprint = 1
                        INSATUNO = 1
                        INSATUHOKO = 1
                        INSATUKURUKAESI = 1
                        MMkai = 1
                        SyuturyokuHoko = 1
                        YukaKukakuHoko = 1
                        PrintMaisu = 1
                        e.HasMorePages = False
                        PrintSetugoChk = 0
                    End If
                Else
                    INSATUKURUKAESI = 1
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                End If
            End If
        End If
        Exit Sub
        '▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼▼

BJ5:
        ヘッダー03作図(e.Graphics)

        特殊壁仕様一覧(e.Graphics)

        ' The special list closes section 2. After it, the same A3 and non-A3 end tests as in BJ2
        ' choose between ending, the TOC page-count test and section 3.
        If Check平面図Ａ３.Checked = True Then
            If Check立面図.Checked = False And Check壁量計算.Checked = False _
                And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False _
                And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False _
                And Check補足説明.Checked = False And Check性能概要.Checked = False _
                And Check性能水平構面.Checked = False And Check性能床区画.Checked = False _
                And Check性能壁仕様.Checked = False And Check性能壁量計算.Checked = False _
                And Check性能水平構面仕様.Checked = False And Check性能耐力壁線.Checked = False _
                And Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False _
                And Check目次印刷.Checked = False Then
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
                Exit Sub
            ElseIf Check立面図.Checked = False And Check壁量計算.Checked = False _
                And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False _
                And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False _
                And Check補足説明.Checked = False And Check性能概要.Checked = False _
                And Check性能平面図.Checked = False And Check性能水平構面.Checked = False _
                And Check性能床区画.Checked = False And Check性能壁仕様.Checked = False _
                And Check性能壁量計算.Checked = False And Check性能水平構面仕様.Checked = False _
                And Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False _
                And Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = True Then
                '目次ページの数を数える
                MokujiPageNo2 = 0
                For IChk = 1 To 30
                    If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                        MokujiPageNo2 = Val(PageKiroku(IChk))
                    End If
                Next
                If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
                If MokujiPageNo <> MokujiPageNo2 Then
                    INSATUKURUKAESI = 1
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                    Exit Sub
                Else
                    HDprint = 1
                    INSATUNO = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 1
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    PrintMaisu = 1
                    e.HasMorePages = False
                    PrintSetugoChk = 0
                    Exit Sub
                End If
            Else
                ' INSATUKURUKAESI still holds 3 here and goes back to 1, because section 3 gives
                ' sub-pages 1 and 2 distinct meanings and must start from its first one.
                INSATUKURUKAESI = 1
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
                Exit Sub
            End If
            Exit Sub
        Else
            If Check平面図.Checked = False And Check立面図.Checked = False _
                And Check壁量計算.Checked = False And Check軸組Ｘ方向.Checked = False _
                And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False _
                And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False _
                And Check性能概要.Checked = False And Check性能平面図.Checked = False _
                And Check性能水平構面.Checked = False And Check性能床区画.Checked = False _
                And Check性能壁仕様.Checked = False And Check性能壁量計算.Checked = False _
                And Check性能水平構面仕様.Checked = False And Check性能耐力壁線.Checked = False _
                And Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False _
                And Check目次印刷.Checked = False Then
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
                Exit Sub
            ElseIf Check平面図.Checked = False And Check立面図.Checked = False _
                And Check壁量計算.Checked = False And Check軸組Ｘ方向.Checked = False _
                And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False _
                And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False _
                And Check性能概要.Checked = False And Check性能平面図.Checked = False _
                And Check性能水平構面.Checked = False And Check性能床区画.Checked = False _
                And Check性能壁仕様.Checked = False And Check性能壁量計算.Checked = False _
                And Check性能水平構面仕様.Checked = False And Check性能耐力壁線.Checked = False _
                And Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False _
                And Check目次印刷.Checked = True Then
                '目次ページの数を数える
                MokujiPageNo2 = 0
                For IChk = 1 To 30
                    If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                        MokujiPageNo2 = Val(PageKiroku(IChk))
                    End If
                Next
                If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
                If MokujiPageNo <> MokujiPageNo2 Then
                    INSATUKURUKAESI = 1
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                    Exit Sub
                Else
                    HDprint = 1
                    INSATUNO = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 1
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    PrintMaisu = 1
                    e.HasMorePages = False
                    PrintSetugoChk = 0
                    Exit Sub
                End If
            Else
                INSATUKURUKAESI = 1
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
                Exit Sub
            End If
        End If

        '▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲
BJ6:
        ヘッダー04作図(e.Graphics)

        ' PageKiroku entries are written only while they are 0. The first page of a section is
        ' kept, and later floors or sub-pages of the same section leave it unchanged.
        If PageKiroku(1) = 0 Then PageKiroku(1) = PrintMaisu - 1        ' 目次ページ用

        平面図凡例作図(e.Graphics)

        グリッド作図(e.Graphics)

        性能表示床作図(e.Graphics)

        一般床作図(e.Graphics)

        部屋線消去作図(e.Graphics)

        小屋裏物置作図(e.Graphics)

        重心剛心作図(e.Graphics)

        平面図基点表示(e.Graphics)

        壁率比ライン作図(e.Graphics)

        '●入力壁に関する寸法入力
        壁柱作図(e.Graphics)

        通り芯表示(e.Graphics)

        制震金具表示(e.Graphics)

        'グリッドを戻す
        グリッド作図取止(e.Graphics)

        ' After the last floor, the wall-ratio plans (sub-page 2) follow only when both Check壁率比
        ' and Check14床面積 are ticked. They restart from floor 1 in the X direction.
        If MMkai = Kaidate + 1 Then
            ' MMkai is reset before the choice below. Whichever comes next, the wall-ratio plans
            ' or a later section, then starts from floor 1.
            MMkai = 1
            If Check壁率比.Checked = True And Check14床面積.Checked = True Then
                ' INSATUHOKO = 1 makes BJ7 start with the X-direction plan of floor 1. Left at 2,
                ' BJ7 would begin with the Y plan.
                INSATUHOKO = 1
                INSATUKURUKAESI = 2
                e.HasMorePages = True
                Exit Sub
            ElseIf Check立面図.Checked = False And Check壁量計算.Checked = False _
            And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False _
            And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False _
            And Check補足説明.Checked = False And Check性能概要.Checked = False _
            And Check性能平面図.Checked = False And Check性能水平構面.Checked = False _
            And Check性能床区画.Checked = False And Check性能壁仕様.Checked = False _
            And Check性能壁量計算.Checked = False And Check性能水平構面仕様.Checked = False _
            And Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False _
            And Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = False Then
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
                Exit Sub
            ElseIf Check立面図.Checked = False And Check壁量計算.Checked = False _
            And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False _
            And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False _
            And Check補足説明.Checked = False And Check性能概要.Checked = False _
            And Check性能平面図.Checked = False And Check性能水平構面.Checked = False _
            And Check性能床区画.Checked = False And Check性能壁仕様.Checked = False _
            And Check性能壁量計算.Checked = False And Check性能水平構面仕様.Checked = False _
            And Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False _
            And Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = True Then
                '目次ページの数を数える
                MokujiPageNo2 = 0
                ' Settling the TOC check here lets the job end on the page just drawn when the
                ' counts match. Leaving it to section 21 would need one more call of this handler,
                ' and that call would draw nothing.
                For IChk = 1 To 30
                    If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                        MokujiPageNo2 = Val(PageKiroku(IChk))
                    End If
                Next
                If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
                If MokujiPageNo <> MokujiPageNo2 Then
                    INSATUKURUKAESI = 1
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                    Exit Sub
                Else
                    HDprint = 1
                    INSATUNO = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 1
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    PrintMaisu = 1
                    e.HasMorePages = False
                    PrintSetugoChk = 0
                    Exit Sub
                End If
            Else
                ' MMkai was already set back to 1 above, so only the section and sub-page change
                ' for section 4.
                INSATUKURUKAESI = 1
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
            End If

        Else
            ' Another floor remains. INSATUNO and INSATUKURUKAESI stay as they are, so the next
            ' call comes back to BJ6 for the floor MMkai now names. Example: Kaidate 1 gives two
            ' plan pages, MMkai 1 and then 2.
            MMkai = MMkai + 1
            e.HasMorePages = True
        End If

        Exit Sub

        '▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲
BJ7:
        ' The same two options that sent control to BJ7 guard the whole block, so a call that
        ' arrives with either of them unticked draws nothing here.
        If Check壁率比.Checked = True And Check14床面積.Checked = True Then
            ' Each wall-ratio page starts in the first half of the sheet. Only the small-print
            ' loop below moves to the second half, and only within this page.
            SyuturyokuHoko = 1
            Call ヘッダー05作図(e.Graphics)
            充足平面図作成１(e.Graphics)
            ' With SmollPrint = 1, the X and Y wall-ratio plans of one floor share a sheet. The
            ' first pass draws X into half 1, then SyuturyokuHoko and INSATUHOKO switch to 2 and
            ' the Y plan is drawn into half 2. Without small print only one pass is made, and the
            ' Y plan follows on the next page.
            Do
                ' GridBairituChk is True only while these drawings are made and is set back to
                ' False after the loop. Other sections then reach グリッド作図 with it False.
                GridBairituChk = True
                グリッド作図(e.Graphics)
                一般床作図(e.Graphics)
                部屋線消去作図(e.Graphics)
                小屋裏物置作図(e.Graphics)
                充足平面図作成２(e.Graphics)
                通り芯表示(e.Graphics)
                If INSATUHOKO = 1 Then
                    壁率比Ｘライン作図(e.Graphics)
                End If
                If INSATUHOKO = 2 Then
                    壁率比Ｙライン作図(e.Graphics)
                End If

                グリッド作図取止(e.Graphics)

                If SmollPrint = 1 And SyuturyokuHoko = 1 Then
                    SyuturyokuHoko = 2
                    INSATUHOKO = 2
                Else
                    Exit Do
                End If
            Loop
            GridBairituChk = False
            ' INSATUHOKO = 1 here means only the X plan has been drawn, so the Y plan comes next
            ' for the same floor. After small print it is already 2, so the floor advances
            ' instead.
            If INSATUHOKO = 1 Then
                ' Worked example with Kaidate 1 and no small print: floor 1 X, floor 1 Y, floor 2
                ' X and floor 2 Y make four pages. With SmollPrint = 1, each floor's X and Y plans
                ' share one sheet, which gives two pages.
                INSATUHOKO = 2
                e.HasMorePages = True
            Else
                ' The last floor's Y plan has been drawn, so the wall-ratio series is over. MMkai,
                ' INSATUKURUKAESI and INSATUHOKO are reset before the end tests, so every branch
                ' below leaves them at their first values.
                If MMkai = Kaidate + 1 Then
                    MMkai = 1
                    INSATUKURUKAESI = 1
                    INSATUHOKO = 1
                    If Check立面図.Checked = False And Check壁量計算.Checked = False _
                        And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False _
                        And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False _
                        And Check補足説明.Checked = False And Check性能概要.Checked = False _
                        And Check性能平面図.Checked = False And Check性能水平構面.Checked = False _
                        And Check性能床区画.Checked = False And Check性能壁仕様.Checked = False _
                        And Check性能壁量計算.Checked = False And Check性能水平構面仕様.Checked = False _
                        And Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False _
                        And Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = False Then
                        HDprint = 1
                        INSATUNO = 1
                        INSATUHOKO = 1
                        INSATUKURUKAESI = 1
                        MMkai = 1
                        SyuturyokuHoko = 1
                        YukaKukakuHoko = 1
                        PrintMaisu = 1
                        e.HasMorePages = False
                        PrintSetugoChk = 0
                    ElseIf Check立面図.Checked = False And Check壁量計算.Checked = False _
                        And Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False _
                        And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False _
                        And Check補足説明.Checked = False And Check性能概要.Checked = False _
                        And Check性能平面図.Checked = False And Check性能水平構面.Checked = False _
                        And Check性能床区画.Checked = False And Check性能壁仕様.Checked = False _
                        And Check性能壁量計算.Checked = False And Check性能水平構面仕様.Checked = False _
                        And Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False _
                        And Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = True Then
                        '目次ページの数を数える
                        MokujiPageNo2 = 0
                        For IChk = 1 To 30
                            If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                                MokujiPageNo2 = Val(PageKiroku(IChk))
                            End If
                        Next
                        If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
                        If MokujiPageNo <> MokujiPageNo2 Then
                            INSATUKURUKAESI = 1
                            INSATUNO = INSATUNO + 1
                            e.HasMorePages = True
                        Else
                            HDprint = 1
                            INSATUNO = 1
                            INSATUHOKO = 1
                            INSATUKURUKAESI = 1
                            MMkai = 1
                            SyuturyokuHoko = 1
                            YukaKukakuHoko = 1
                            PrintMaisu = 1
                            e.HasMorePages = False
                            PrintSetugoChk = 0
                        End If
                    Else
                        ' SyuturyokuHoko is reset as the job moves to section 4, because after
                        ' small print it still holds 2 from the loop above.
                        INSATUNO = INSATUNO + 1
                        SyuturyokuHoko = 1
                        e.HasMorePages = True
                    End If
                Else
                    ' The next floor starts again from its X plan, so INSATUHOKO returns to 1 as
                    ' MMkai advances.
                    INSATUHOKO = 1
                    MMkai = MMkai + 1
                    e.HasMorePages = True
                End If
            End If
            Exit Sub
        End If
        Exit Sub

        '▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲
BJ8:

        ' The elevation drawing follows the calculation mode on the main form, 簡易 or otherwise.
        ' Both kinds record the same TOC entry.
        If maincad.Radio簡易計算.Checked = True Then
            ヘッダー06作図(e.Graphics)

            If PageKiroku(2) = 0 Then PageKiroku(2) = PrintMaisu - 1        ' 目次ページ用
            簡易立面図作成(e.Graphics)
        Else
            ヘッダー07作図(e.Graphics)

            If PageKiroku(2) = 0 Then PageKiroku(2) = PrintMaisu - 1        ' 目次ページ用
            精算立面図作成(e.Graphics)
        End If

        ' From here on, the end tests list only options of sections after the elevations, starting
        ' with Check壁量計算. INSATUNO only ever increases or returns to 1, so options of sections
        ' already passed cannot keep the job going.
        If Check壁量計算.Checked = False And Check軸組Ｘ方向.Checked = False _
        And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False _
        And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False _
        And Check性能概要.Checked = False And Check性能平面図.Checked = False _
        And Check性能水平構面.Checked = False And Check性能床区画.Checked = False _
        And Check性能壁仕様.Checked = False And Check性能壁量計算.Checked = False _
        And Check性能水平構面仕様.Checked = False And Check性能耐力壁線.Checked = False _
        And Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False _
        And Check目次印刷.Checked = False Then
            HDprint = 1
            INSATUNO = 1
            INSATUHOKO = 1
            INSATUKURUKAESI = 1
            MMkai = 1
            SyuturyokuHoko = 1
            YukaKukakuHoko = 1
            PrintMaisu = 1
            e.HasMorePages = False
            PrintSetugoChk = 0
            Exit Sub
        ElseIf Check壁量計算.Checked = False And Check軸組Ｘ方向.Checked = False _
        And Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False _
        And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False _
        And Check性能概要.Checked = False And Check性能平面図.Checked = False _
        And Check性能水平構面.Checked = False And Check性能床区画.Checked = False _
        And Check性能壁仕様.Checked = False And Check性能壁量計算.Checked = False _
        And Check性能水平構面仕様.Checked = False And Check性能耐力壁線.Checked = False _
        And Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False _
        And Check目次印刷.Checked = True Then
            '目次ページの数を数える
            MokujiPageNo2 = 0
            For IChk = 1 To 30
                If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                    MokujiPageNo2 = Val(PageKiroku(IChk))
                End If
            Next
            If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
            If MokujiPageNo <> MokujiPageNo2 Then
                INSATUKURUKAESI = 1
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
                Exit Sub
            Else
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
                Exit Sub
            End If
        Else
            ' The elevation page is done and section 5 or the next ticked section follows.
            ' INSATUKURUKAESI is still 1 from the earlier sections, so it is not set again.
            INSATUNO = INSATUNO + 1
            e.HasMorePages = True
            Exit Sub
        End If
BJ9:
        ' A is the larger of the X and Y wall row counts for this floor. The floor area and wall
        ' quantity tables share a page when (YukaMaisu + A) * 3 is at most 174, i.e. 58 rows
        ' together. Otherwise they split over two pages using INSATUHOKO 1 and 2. Example: 20
        ' floor rows and A = 35 give 165 and fit, while A = 40 gives 180 and splits.
        If KabeMaisuDataX(MMkai) < KabeMaisuDataY(MMkai) Then
            A = KabeMaisuDataY(MMkai)
        Else
            A = KabeMaisuDataX(MMkai)
        End If
        If (YukaMaisu(MMkai) + A) * 3 <= 174 Then
            ヘッダー08作図(e.Graphics)

            If PageKiroku(3) = 0 Then PageKiroku(3) = PrintMaisu - 1        ' 目次ページ用
            床面積算定(e.Graphics)
            有効壁量算定(e.Graphics)
            ' The last floor's tables are done, and MMkai returns to 1 for whichever sub-page
            ' follows. The wall ratio sub-page runs per floor again from floor 1.
            If MMkai = Kaidate + 1 Then
                MMkai = 1
                ' After the last floor, the section continues with eccentricity (2), wall ratio
                ' (3) or the judgement table (4), whichever ticked one comes first. Every path
                ' reaches sub-page 4, so the judgement table always closes this section.
                If Check偏心率.Checked = True Then
                    INSATUKURUKAESI = 2
                    e.HasMorePages = True
                    Exit Sub
                ElseIf Check壁率比.Checked = True Then
                    INSATUKURUKAESI = 3
                    e.HasMorePages = True
                    Exit Sub
                Else
                    INSATUKURUKAESI = 4
                    e.HasMorePages = True
                    Exit Sub
                End If
            Else
                ' More floors remain, so the next call returns to sub-page 1 for floor MMkai.
                ' INSATUHOKO is not touched on this path because only the split layout uses it.
                MMkai = MMkai + 1
                e.HasMorePages = True
            End If
        Else
            ' In the split layout, INSATUHOKO 1 prints this floor's floor area table and
            ' INSATUHOKO 2 its wall table, so the floor costs two pages. The fit test above runs
            ' again for every floor, so one floor can share a page while another splits.
            If INSATUHOKO = 1 Then
                ヘッダー09作図(e.Graphics)

                If PageKiroku(3) = 0 Then PageKiroku(3) = PrintMaisu - 1        ' 目次ページ用
                床面積算定(e.Graphics)
                INSATUHOKO = 2
                e.HasMorePages = True
            Else
                ヘッダー10作図(e.Graphics)

                ' The wall table is alone on this page, so it starts from PTop + 3 whatever
                ' InjiTop held before.
                InjiTop = PTop + 3

                有効壁量算定(e.Graphics)

                ' Both pages of the last floor are done. INSATUHOKO returns to 1 before the
                ' sub-page changes, so later blocks that read it start from their first half.
                If MMkai = Kaidate + 1 Then
                    INSATUHOKO = 1
                    MMkai = 1
                    If Check偏心率.Checked = True Then
                        INSATUKURUKAESI = 2
                        e.HasMorePages = True
                    ElseIf Check壁率比.Checked = True Then
                        INSATUKURUKAESI = 3
                        e.HasMorePages = True
                    Else
                        INSATUKURUKAESI = 4
                        e.HasMorePages = True
                    End If
                Else
                    INSATUHOKO = 1
                    MMkai = MMkai + 1
                    e.HasMorePages = True
                End If
            End If
        End If
        Exit Sub
        '▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲
BJ10:
        ヘッダー12作図(e.Graphics)

        偏心率算定(e.Graphics)

        ' Eccentricity is printed once for the building on one page, with no MMkai step in this
        ' block. The wall ratio sub-page follows when ticked, otherwise the judgement table.
        If Check壁率比.Checked = True Then
            INSATUKURUKAESI = 3
            e.HasMorePages = True
        Else
            INSATUKURUKAESI = 4
            e.HasMorePages = True
        End If
        Exit Sub
        '▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲
BJ11:
        ヘッダー12作図(e.Graphics)

        壁率比算定Ｘ方向(e.Graphics)
        壁率比算定Ｙ方向(e.Graphics)

        ' The wall ratio tables of this floor fitted on one page. After the last floor INSATUHOKO
        ' is reset too, because a split floor handled by BJ13 can have left it at 2.
        If MMkai = Kaidate + 1 Then
            MMkai = 1
            INSATUHOKO = 1
            INSATUKURUKAESI = 4
            e.HasMorePages = True
        Else
            MMkai = MMkai + 1
            e.HasMorePages = True
        End If
        Exit Sub
        '▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲
BJ12:
        ヘッダー12作図(e.Graphics)

        壁率比算定Ｘ方向(e.Graphics)
        ' The Y table follows on the next page for the same floor. MMkai is advanced only in BJ13.
        INSATUHOKO = 2
        e.HasMorePages = True
        Exit Sub
        '▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲
BJ13:
        ヘッダー12作図(e.Graphics)
        壁率比算定Ｙ方向(e.Graphics)

        ' The Y table of this floor has been drawn. After the last floor INSATUHOKO returns to 1
        ' and the judgement table follows as sub-page 4.
        If MMkai = Kaidate + 1 Then
            MMkai = 1
            INSATUHOKO = 1
            INSATUKURUKAESI = 4
            e.HasMorePages = True
        Else
            MMkai = MMkai + 1
            e.HasMorePages = True
        End If
        Exit Sub
        '▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲
BJ14:
        ヘッダー12作図(e.Graphics)

        ' The judgement table is the last page of section 5 and is printed once, not per floor.
        If PageKiroku(21) = 0 Then PageKiroku(21) = PrintMaisu - 1        ' 目次ページ用
        壁量判定表(e.Graphics)
        ' The list of later options now starts at Check軸組Ｘ方向, the first option after section 5.
        If Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False _
        And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False _
        And Check補足説明.Checked = False And Check性能概要.Checked = False _
        And Check性能平面図.Checked = False And Check性能水平構面.Checked = False _
        And Check性能床区画.Checked = False And Check性能壁仕様.Checked = False _
        And Check性能壁量計算.Checked = False And Check性能水平構面仕様.Checked = False _
        And Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False _
        And Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = False Then
            HDprint = 1
            INSATUNO = 1
            INSATUHOKO = 1
            INSATUKURUKAESI = 1
            MMkai = 1
            SyuturyokuHoko = 1
            YukaKukakuHoko = 1
            PrintMaisu = 1
            e.HasMorePages = False
            PrintSetugoChk = 0
            Exit Sub
        ElseIf Check軸組Ｘ方向.Checked = False And Check軸組Ｙ方向.Checked = False _
        And Check軸組斜め方向.Checked = False And CheckＮ値一覧.Checked = False _
        And Check補足説明.Checked = False And Check性能概要.Checked = False _
        And Check性能平面図.Checked = False And Check性能水平構面.Checked = False _
        And Check性能床区画.Checked = False And Check性能壁仕様.Checked = False _
        And Check性能壁量計算.Checked = False And Check性能水平構面仕様.Checked = False _
        And Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False _
        And Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = True Then
            '目次ページの数を数える
            MokujiPageNo2 = 0
            For IChk = 1 To 30
                If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                    MokujiPageNo2 = Val(PageKiroku(IChk))
                End If
            Next
            If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
            If MokujiPageNo <> MokujiPageNo2 Then
                INSATUKURUKAESI = 1
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
                Exit Sub
            Else
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
                Exit Sub
            End If
        Else
            ' The next section starts from its first sub-page and floor 1.
            INSATUNO = INSATUNO + 1
            INSATUKURUKAESI = 1
            MMkai = 1
            e.HasMorePages = True
            Exit Sub
        End If


BJ15:
        ヘッダー14作図(e.Graphics)

        If PageKiroku(4) = 0 Then PageKiroku(4) = PrintMaisu - 1        ' 目次ページ用
        '●●●軸組図  Ｘ方向
        Do
            ' JikuHyoji is 1 for X, 2 for Y (BJ18) and 3 for diagonal (BJ21). It is set on every
            ' pass because the grid and joint routines below are shared by all three, and the skip
            ' test further down reads it.
            JikuHyoji = 1

            '●●    軸組図グリッド作図（Ｘ方向）
            軸組図グリッド作図(e.Graphics)

            '●●    軸組図柱壁表示（Ｘ方向）
            軸組図梁桁表示(e.Graphics)

            軸組図Ｘ方向柱壁表示(e.Graphics)
            ' The paging test below reads KenkokuSetugoCount right after these two calls, so on
            ' every pass they must run before that test.
            SetugouKeisan()
            SetugouKeisan2()

            ' PrintSetugo keeps this line's full joint total, because KenkokuSetugoCount can be
            ' capped at 25 below. The second-page branch restores KenkokuSetugoCount from
            ' PrintSetugo.
            PrintSetugo = KenkokuSetugoCount
            ' Pages the joint list of one framing line. With fewer than 26 joints the whole list
            ' goes on the page with the drawing. With 26 or more, the first pass caps
            ' KenkokuSetugoCount at 25 with PrintSetugoKaisi = 0 and sets PrintSetugoChk = 1. The
            ' next pass of the same line then prints the rest with PrintSetugoKaisi = 25. Example:
            ' 40 joints print as the first 25, then the remaining 15. The second-page branch
            ' covers all totals from 26 up. The same block appears in BJ18 and BJ21.
            If PrintSetugo < 26 And PrintSetugoChk = 0 Then
                KenkokuSetugoCount = PrintSetugo
                PrintSetugoKaisi = 0
                ' PrinterEndChk True means this line's joint list is complete, and only then does
                ' the code below look for the next line. The search resets it to False when it
                ' moves on.
                PrinterEndChk = True
            ElseIf PrintSetugo >= 26 And PrintSetugoChk = 0 Then
                KenkokuSetugoCount = 25
                PrintSetugoKaisi = 0
                PrintSetugoChk = 1
                PrinterEndChk = False
            ElseIf PrintSetugo >= 26 And PrintSetugoChk = 1 Then
                KenkokuSetugoCount = PrintSetugo
                PrintSetugoKaisi = 25
                PrinterEndChk = True
                PrintSetugoChk = 0
            End If
            ' The first joint print routine runs on every pass, and only the second one can be
            ' skipped.
            Call 軸組接合計算印刷１(e.Graphics)
            ' JikuHyoji was set to 1 at the top of this loop, so here the skip depends only on
            ' XWidth2(0) equalling XWidth2(1) while HariXWidth2 is 0.
            If JikuHyoji = 1 And XWidth2(0) = XWidth2(1) And HariXWidth2 = 0 Then

                GoTo JumpAAA
            End If
            Call 軸組接合計算印刷２(e.Graphics)
JumpAAA:
            ' While the joint list of this line is unfinished, the next-line search is skipped and
            ' control goes straight to the page-break handling.
            If Not PrinterEndChk Then GoTo JumpAA
            ' A non-zero P2T ends the framing output after this page, whatever lines remain.
            If P2T <> 0 Then
                ' MMkai = 1 here, as at the normal end below, makes the test after the loop treat
                ' the section as finished.
                MMkai = 1
                Exit Do
            End If

            ' When YTori is already at or beyond YSinCount, no later line number can exist, so no
            ' search is made and the section finishes.
            If JikuHyoji = 1 And YTori < YSinCount Then

                ' Looks for the next framing line after YTori. For MK = 1, 2, … up to YSinCount,
                ' it searches for a SinData row whose columns 0 and 7 are 2 and whose column 9
                ' equals YTori + MK. Gaps in the numbering are skipped and the smallest following
                ' number wins. Example: YTori = 3 with rows numbered 3, 5 and 8 gives YTori = 5
                ' for the next page.
                For MK = 1 To YSinCount - YTori
                    For IM = 1 To SinCount
                        If SinData(IM, 0) = 2 And SinData(IM, 7) = 2 And YTori + MK = SinData(IM, 9) Then
                            YTori = SinData(IM, 9)
                            ' A new line starts its joint list from the first-page state. Clearing
                            ' these two flags makes the paging test above treat it as a fresh
                            ' line.
                            PrintSetugoChk = 0
                            PrinterEndChk = False
                            ' MMkai is reused here as a flag, not a floor index. A value of 2
                            ' means another X framing line was found, and the job stays in section
                            ' 6 for it. After the loop, MMkai = 2 keeps HasMorePages True, and any
                            ' other value lets the section finish.
                            MMkai = 2
                            GoTo JumpAA
                        End If
                    Next
                Next

            End If

            ' No further X line was found, so MMkai = 1 lets the code after the loop close the
            ' section.
            MMkai = 1
            Exit Do
            '●●●●●●●●●●●●●●●●●●●●●●●●●●●●●●●●●●●●
JumpAA:
            ' Without small print, an unfinished joint list ends the page here. The next call
            ' draws the same line again and prints the remaining joints.
            If SmollPrint = 0 And PrintSetugoChk = 1 Then
                e.HasMorePages = True
                Exit Sub
            ElseIf SmollPrint = 1 Then
                If SyuturyokuHoko = 2 Then
                    ' Both halves of the sheet have been used, so the page ends here.
                    ' SyuturyokuHoko goes back to 1 for the next page.
                    SyuturyokuHoko = 1
                    Exit Do
                ElseIf SyuturyokuHoko = 1 Then
                    ' Only the first half is used so far, so the loop draws again into the second
                    ' half. That half gets either the rest of this line's joints or the line the
                    ' search just chose.
                    SyuturyokuHoko = 2
                Else
                    Exit Do
                End If
            Else
                ' Without small print and with the joint list complete, one line fills the page
                ' and the loop ends.
                Exit Do
            End If
        Loop
        ' MMkai = 2 comes from the loop and means another X line follows, so the section is not
        ' finished and the later-options test must not run yet.
        If MMkai = 2 Then
            e.HasMorePages = True
            Exit Sub
        ElseIf Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False _
            And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False _
            And Check性能概要.Checked = False And Check性能平面図.Checked = False _
            And Check性能水平構面.Checked = False And Check性能床区画.Checked = False _
            And Check性能壁仕様.Checked = False And Check性能壁量計算.Checked = False _
            And Check性能水平構面仕様.Checked = False And Check性能耐力壁線.Checked = False _
            And Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False _
            And Check目次印刷.Checked = False Then
            HDprint = 1
            INSATUNO = 1
            INSATUHOKO = 1
            INSATUKURUKAESI = 1
            MMkai = 1
            SyuturyokuHoko = 1
            YukaKukakuHoko = 1
            PrintMaisu = 1
            e.HasMorePages = False
            PrintSetugoChk = 0
        ElseIf Check軸組Ｙ方向.Checked = False And Check軸組斜め方向.Checked = False _
            And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False _
            And Check性能概要.Checked = False And Check性能平面図.Checked = False _
            And Check性能水平構面.Checked = False And Check性能床区画.Checked = False _
            And Check性能壁仕様.Checked = False And Check性能壁量計算.Checked = False _
            And Check性能水平構面仕様.Checked = False And Check性能耐力壁線.Checked = False _
            And Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False _
            And Check目次印刷.Checked = True Then
            '目次ページの数を数える
            MokujiPageNo2 = 0
            For IChk = 1 To 30
                If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                    MokujiPageNo2 = Val(PageKiroku(IChk))
                End If
            Next
            If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
            If MokujiPageNo <> MokujiPageNo2 Then
                INSATUKURUKAESI = 1
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
            Else
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
            End If
        Else
            ' Section 7 or a later ticked section follows, with MMkai and the sheet half back at
            ' 1. YTori is reset by the code after this If.
            INSATUNO = INSATUNO + 1
            MMkai = 1
            SyuturyokuHoko = 1
            e.HasMorePages = True
        End If

        ' Runs only once the section is finished, because a pending MMkai = 2 exits before
        ' reaching it. YTori is set to the smallest column-9 value among the matching SinData rows
        ' (0 when there are none), so the next X framing output starts again from the first line.
        YTori = 0
        For NTR = 1 To SinCount
            If SinData(NTR, 0) = 2 And SinData(NTR, 7) = 2 Then
                If YTori = 0 Then
                    YTori = SinData(NTR, 9)
                ElseIf YTori > SinData(NTR, 9) Then
                    YTori = SinData(NTR, 9)
                End If
            End If
        Next

        Exit Sub
        '●●●軸組図  Ｙ方向
BJ18:
        ヘッダー15作図(e.Graphics)

        If PageKiroku(5) = 0 Then PageKiroku(5) = PrintMaisu - 1        ' 目次ページ用
        ' Mirrors the X framing loop, with XTori and SinData column 0 = 1 in place of YTori and
        ' column 0 = 2. The same joint paging, small-print halves and MMkai = 2 flag apply.
        Do
            ' JikuHyoji = 2 is the value the skip test and the next-line search below check for
            ' this direction.
            JikuHyoji = 2
            軸組図グリッド作図(e.Graphics)

            軸組図梁桁表示(e.Graphics)

            軸組図Ｙ方向柱壁表示(e.Graphics)
            SetugouKeisan()
            SetugouKeisan2()

            PrintSetugo = KenkokuSetugoCount
            If PrintSetugo < 26 And PrintSetugoChk = 0 Then
                KenkokuSetugoCount = PrintSetugo
                PrintSetugoKaisi = 0
                PrinterEndChk = True
            ElseIf PrintSetugo >= 26 And PrintSetugoChk = 0 Then
                KenkokuSetugoCount = 25
                PrintSetugoKaisi = 0
                PrintSetugoChk = 1
                PrinterEndChk = False
            ElseIf PrintSetugo >= 26 And PrintSetugoChk = 1 Then
                KenkokuSetugoCount = PrintSetugo
                PrintSetugoKaisi = 25
                PrinterEndChk = True
                PrintSetugoChk = 0
            End If

            Call 軸組接合計算印刷１(e.Graphics)
            ' The skip rule matches the X loop but reads YWidth2 and HariYWidth2 for this
            ' direction.
            If JikuHyoji = 2 And YWidth2(0) = YWidth2(1) And HariYWidth2 = 0 Then

                GoTo JumpBBB
            End If
            Call 軸組接合計算印刷２(e.Graphics)
JumpBBB:
            If Not PrinterEndChk Then GoTo JumpBB
            If P2T <> 0 Then
                MMkai = 1
                Exit Do
            End If

            ' The search mirrors the X one: it finds the smallest-numbered SinData row after XTori
            ' whose column 0 is 1 and column 7 is 2. Example: XTori = 2 with rows numbered 2, 4
            ' and 6 moves XTori to 4.
            If JikuHyoji = 2 And XTori < XSinCount Then
                For NX = 1 To XSinCount - XTori
                    For IM = 1 To SinCount
                        If SinData(IM, 0) = 1 And SinData(IM, 7) = 2 And XTori + NX = SinData(IM, 9) Then
                            XTori = SinData(IM, 9)
                            PrintSetugoChk = 0
                            PrinterEndChk = False
                            ' As in BJ15, MMkai = 2 marks that another Y line follows and keeps
                            ' the job in section 7.
                            MMkai = 2
                            GoTo JumpBB
                        End If
                    Next
                Next
            End If
            ' No further Y line was found, so MMkai = 1 lets the code after the loop close the
            ' section.
            MMkai = 1
            Exit Do
            '●●●●●●●●●●●●●●●●●●●●●●●●●●●●●●●●●●●●
JumpBB:
            ' As in the X loop, an unfinished joint list without small print ends the page. The
            ' next call draws this line again and prints its remaining joints.
            If SmollPrint = 0 And PrintSetugoChk = 1 Then
                e.HasMorePages = True
                Exit Sub
            ElseIf SmollPrint = 1 Then
                If SyuturyokuHoko = 2 Then
                    SyuturyokuHoko = 1
                    Exit Do
                ElseIf SyuturyokuHoko = 1 Then
                    SyuturyokuHoko = 2
                Else
                    Exit Do
                End If
            Else
                Exit Do
            End If
        Loop
        ' A pending Y line keeps the job in section 7. Exiting here skips both the end tests and
        ' the XTori reset below, so XTori still names that line.
        If MMkai = 2 Then
            e.HasMorePages = True
            Exit Sub
        ElseIf Check軸組斜め方向.Checked = False _
            And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False _
            And Check性能概要.Checked = False And Check性能平面図.Checked = False _
            And Check性能水平構面.Checked = False And Check性能床区画.Checked = False _
            And Check性能壁仕様.Checked = False And Check性能壁量計算.Checked = False _
            And Check性能水平構面仕様.Checked = False And Check性能耐力壁線.Checked = False _
            And Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False _
            And Check目次印刷.Checked = False Then
            HDprint = 1
            INSATUNO = 1
            INSATUHOKO = 1
            INSATUKURUKAESI = 1
            MMkai = 1
            SyuturyokuHoko = 1
            YukaKukakuHoko = 1
            PrintMaisu = 1
            e.HasMorePages = False
            PrintSetugoChk = 0
        ElseIf Check軸組斜め方向.Checked = False _
            And CheckＮ値一覧.Checked = False And Check補足説明.Checked = False _
            And Check性能概要.Checked = False And Check性能平面図.Checked = False _
            And Check性能水平構面.Checked = False And Check性能床区画.Checked = False _
            And Check性能壁仕様.Checked = False And Check性能壁量計算.Checked = False _
            And Check性能水平構面仕様.Checked = False And Check性能耐力壁線.Checked = False _
            And Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False _
            And Check目次印刷.Checked = True Then
            '目次ページの数を数える
            MokujiPageNo2 = 0
            For IChk = 1 To 30
                If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                    MokujiPageNo2 = Val(PageKiroku(IChk))
                End If
            Next
            If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
            If MokujiPageNo <> MokujiPageNo2 Then
                INSATUKURUKAESI = 1
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
            Else
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
            End If
        Else
            ' Section 8 or a later ticked section follows, with MMkai and the sheet half back at
            ' 1.
            INSATUNO = INSATUNO + 1
            MMkai = 1
            SyuturyokuHoko = 1
            e.HasMorePages = True
        End If

        ' Puts XTori back to the first line for the next job. This is reached only after the
        ' section is finished.
        XTori = 0
        For NTR = 1 To SinCount
            If SinData(NTR, 0) = 1 And SinData(NTR, 7) = 2 Then
                If XTori = 0 Then
                    XTori = SinData(NTR, 9)
                ElseIf XTori > SinData(NTR, 9) Then

                    XTori = SinData(NTR, 9)
                End If
            End If
        Next
        Exit Sub


        '●●●●●●●●● 　斜め軸組図表示   '●●●●●●●●●●●●●
BJ21:

        ' The first pass of this section prints one plan page showing where the diagonal lines
        ' lie. The framing pages follow on INSATUKURUKAESI = 2.
        If INSATUKURUKAESI = 1 Then
            ヘッダー16作図(e.Graphics)
            ' PageKiroku(20) records the diagonal-line plan page, the first page of section 8.
            If PageKiroku(20) = 0 Then PageKiroku(20) = PrintMaisu - 1        ' 目次ページ用
            Call 斜め軸位置タイトル作成(e.Graphics)
            Call グリッド作図(e.Graphics)
            Call 斜め軸用床作成(e.Graphics)
            Call 斜め軸用壁作成(e.Graphics)
            Call 通り芯表示(e.Graphics)
            Call グリッド作図取止(e.Graphics)
            INSATUKURUKAESI = 2
            e.HasMorePages = True
            Exit Sub
        End If
        ' From INSATUKURUKAESI = 2 on, each call draws the framing header and then at least one
        ' diagonal line, starting from the current NTori.
        Call ヘッダー17作図(e.Graphics)
        ' One diagonal line per page, or two with SmollPrint = 1, with NTori running from its
        ' current value up to NanameSinCount.
        Do

            JikuHyoji = 3
            Call 斜め軸組図グリッド作図(e.Graphics)

            ' Column 0 of NanameSinData picks the drawing routine: 3 uses the 水平 routine and 4 the
            ' 垂直 routine. Any other value draws no columns or walls for that line.
            If NanameSinData(NTori, 0) = 3 Then
                Call 斜め軸組図柱壁表示水平(e.Graphics)
            End If
            If NanameSinData(NTori, 0) = 4 Then
                Call 斜め軸組図柱壁表示垂直(e.Graphics)
            End If
            ' SetugouKeisanNaname takes the place of SetugouKeisan here. SetugouKeisan2 still runs
            ' before the paging test reads KenkokuSetugoCount.
            SetugouKeisanNaname()
            Call 斜め軸組図梁桁表示(e.Graphics)
            SetugouKeisan2()
            PrintSetugo = KenkokuSetugoCount
            If PrintSetugo < 26 And PrintSetugoChk = 0 Then
                KenkokuSetugoCount = PrintSetugo
                PrintSetugoKaisi = 0
                PrinterEndChk = True
            ElseIf PrintSetugo >= 26 And PrintSetugoChk = 0 Then
                KenkokuSetugoCount = 25
                PrintSetugoKaisi = 0
                PrintSetugoChk = 1
                PrinterEndChk = False
            ElseIf PrintSetugo >= 26 And PrintSetugoChk = 1 Then
                KenkokuSetugoCount = PrintSetugo
                PrintSetugoKaisi = 25
                PrinterEndChk = True
                PrintSetugoChk = 0
            End If
            Call 軸組接合計算印刷１(e.Graphics)

            ' The skip rule depends on the line type. A type 3 line compares XWidth2(0) with
            ' XWidth2(1), and a type 4 line compares YWidth2(0) with YWidth2(1). Unlike the X and
            ' Y loops, HariXWidth2 and HariYWidth2 play no part in it.
            If JikuHyoji = 3 And ((NanameSinData(NTori, 0) = 3 And XWidth2(0) = XWidth2(1)) _
                    Or (NanameSinData(NTori, 0) = 4 And YWidth2(0) = YWidth2(1))) Then

                GoTo JumpCCC
            End If
            Call 軸組接合計算印刷２(e.Graphics)

JumpCCC:
            If Not PrinterEndChk Then GoTo JumpCC
            ' A non-zero P2T closes the section after this page, as in the X and Y loops.
            If P2T <> 0 Then
                MMkai = 1
                Exit Do
            End If
            ' NTori advances by one, and MMkai = 2 flags another diagonal line as in BJ15. NTori
            ' goes back to 1 only when the section finishes.
            If NTori < NanameSinCount Then
                NTori = NTori + 1
                PrintSetugoChk = 0
                PrinterEndChk = False
                MMkai = 2
            Else
                ' The last diagonal line is done, so MMkai = 1 lets the code after the loop close
                ' the section.
                MMkai = 1
                Exit Do
            End If

JumpCC:
            ' The page ends with an unfinished joint list. NTori is unchanged, so the next call
            ' draws the same line again and prints its remaining joints.
            If SmollPrint = 0 And PrintSetugoChk = 1 Then
                e.HasMorePages = True
                Exit Sub
            ElseIf SmollPrint = 1 And SyuturyokuHoko = 2 Then
                SyuturyokuHoko = 1
                Exit Do
            ElseIf SmollPrint = 1 And SyuturyokuHoko = 1 Then
                SyuturyokuHoko = 2
            Else
                Exit Do
            End If
        Loop
        ' MMkai = 2 means NTori now names the next diagonal line. The next call comes back to BJ21
        ' with INSATUKURUKAESI still 2, so the diagonal-line plan is not drawn again.
        If MMkai = 2 Then
            e.HasMorePages = True
            Exit Sub
        ElseIf CheckＮ値一覧.Checked = False And Check補足説明.Checked = False _
            And Check性能概要.Checked = False And Check性能平面図.Checked = False _
            And Check性能水平構面.Checked = False And Check性能床区画.Checked = False _
            And Check性能壁仕様.Checked = False And Check性能壁量計算.Checked = False _
            And Check性能水平構面仕様.Checked = False And Check性能耐力壁線.Checked = False _
            And Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False _
            And Check目次印刷.Checked = False Then
            HDprint = 1
            INSATUNO = 1
            INSATUHOKO = 1
            INSATUKURUKAESI = 1
            MMkai = 1
            ' NTori is reset along with the rest so the next job starts at the first diagonal
            ' line.
            NTori = 1
            SyuturyokuHoko = 1
            YukaKukakuHoko = 1
            PrintMaisu = 1
            e.HasMorePages = False
            PrintSetugoChk = 0
            Exit Sub
        ElseIf CheckＮ値一覧.Checked = False And Check補足説明.Checked = False _
             And Check性能概要.Checked = False And Check性能平面図.Checked = False _
             And Check性能水平構面.Checked = False And Check性能床区画.Checked = False _
             And Check性能壁仕様.Checked = False And Check性能壁量計算.Checked = False _
             And Check性能水平構面仕様.Checked = False And Check性能耐力壁線.Checked = False _
             And Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False _
             And Check目次印刷.Checked = True Then
            '目次ページの数を数える
            MokujiPageNo2 = 0
            For IChk = 1 To 30
                If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                    MokujiPageNo2 = Val(PageKiroku(IChk))
                End If
            Next
            If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
            If MokujiPageNo <> MokujiPageNo2 Then
                INSATUKURUKAESI = 1
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
            Else
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
            End If
        Else
            ' INSATUKURUKAESI returns to 1 because it still holds 2 from the diagonal framing
            ' pages. NTori goes back to the first line.
            INSATUKURUKAESI = 1
            INSATUNO = INSATUNO + 1
            MMkai = 1
            NTori = 1
            SyuturyokuHoko = 1
            e.HasMorePages = True
        End If

        Exit Sub
        '▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲
BJ24:

        ヘッダー18作図(e.Graphics)

        ' PageKiroku(6) gets the first hardware list page, and later floors and continuation pages
        ' leave it unchanged.
        If PageKiroku(6) = 0 Then PageKiroku(6) = PrintMaisu - 1      ' 目次ページ用

        接合金物一覧表(e.Graphics)
        ' A PrintSetugoChk of 1 after the list keeps the job on the same floor for another page
        ' before MMkai moves on.
        If PrintSetugoChk = 1 Then
            e.HasMorePages = True
            Exit Sub
        End If

        ' The list for the last floor is complete, so what follows depends on whether the hardware
        ' plans are ticked.
        If MMkai = Kaidate + 1 Then
            ' The hardware plans follow from floor 1 as sub-page 2 when ticked.
            If Check平面図金物.Checked = True Then
                MMkai = 1
                INSATUKURUKAESI = 2
                e.HasMorePages = True
            ElseIf Check補足説明.Checked = False _
                And Check性能概要.Checked = False And Check性能平面図.Checked = False _
                And Check性能水平構面.Checked = False And Check性能床区画.Checked = False _
                And Check性能壁仕様.Checked = False And Check性能壁量計算.Checked = False _
                And Check性能水平構面仕様.Checked = False And Check性能耐力壁線.Checked = False _
                And Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False _
                And Check目次印刷.Checked = False Then
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
            ElseIf Check補足説明.Checked = False _
                And Check性能概要.Checked = False And Check性能平面図.Checked = False _
                And Check性能水平構面.Checked = False And Check性能床区画.Checked = False _
                And Check性能壁仕様.Checked = False And Check性能壁量計算.Checked = False _
                And Check性能水平構面仕様.Checked = False And Check性能耐力壁線.Checked = False _
                And Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False _
                And Check目次印刷.Checked = True Then
                '目次ページの数を数える
                MokujiPageNo2 = 0
                For IChk = 1 To 30
                    If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                        MokujiPageNo2 = Val(PageKiroku(IChk))
                    End If
                Next
                If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
                If MokujiPageNo <> MokujiPageNo2 Then
                    INSATUKURUKAESI = 1
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                Else
                    HDprint = 1
                    INSATUNO = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 1
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    PrintMaisu = 1
                    e.HasMorePages = False
                    PrintSetugoChk = 0
                End If
            Else
                ' Without hardware plans section 9 ends here, with floor and sub-page set back to
                ' 1 for section 10.
                MMkai = 1
                INSATUKURUKAESI = 1
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
            End If
            Exit Sub
        Else
            ' Another floor remains, so the next call draws its list on sub-page 1.
            MMkai = MMkai + 1
            e.HasMorePages = True
            Exit Sub
        End If
        '▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲
BJ25:
        ヘッダー19作図(e.Graphics)

        金物平面図作成(e.Graphics)

        グリッド作図(e.Graphics)
        性能表示床作図(e.Graphics)
        一般床作図2(e.Graphics)
        部屋線消去作図(e.Graphics)

        接合金物平面表示(e.Graphics)

        '●入力壁に関する寸法入力
        壁柱作図(e.Graphics)

        通り芯表示(e.Graphics)

        制震金具表示(e.Graphics)
        'グリッドを戻す
        グリッド作図取止(e.Graphics)
        ' Cleared after every hardware plan page so the next page starts with it False.
        HoldDownChk = False


        ' After the last floor the hardware plans close section 9, and the end tests start from
        ' Check補足説明.
        If MMkai = Kaidate + 1 Then

            If Check補足説明.Checked = False And Check性能概要.Checked = False _
                And Check性能平面図.Checked = False And Check性能水平構面.Checked = False _
                And Check性能床区画.Checked = False And Check性能壁仕様.Checked = False _
                And Check性能壁量計算.Checked = False And Check性能水平構面仕様.Checked = False _
                And Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False _
                And Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = False Then
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
                Exit Sub
            ElseIf Check補足説明.Checked = False And Check性能概要.Checked = False _
                    And Check性能平面図.Checked = False And Check性能水平構面.Checked = False _
                    And Check性能床区画.Checked = False And Check性能壁仕様.Checked = False _
                    And Check性能壁量計算.Checked = False And Check性能水平構面仕様.Checked = False _
                    And Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False _
                    And Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = True Then
                '目次ページの数を数える
                MokujiPageNo2 = 0
                For IChk = 1 To 30
                    If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                        MokujiPageNo2 = Val(PageKiroku(IChk))
                    End If
                Next
                If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
                If MokujiPageNo <> MokujiPageNo2 Then
                    INSATUKURUKAESI = 1
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                    Exit Sub
                Else
                    HDprint = 1
                    INSATUNO = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 1
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    PrintMaisu = 1
                    e.HasMorePages = False
                    PrintSetugoChk = 0
                    Exit Sub
                End If
            Else
                ' Section 10 follows. Floor and sub-page return to 1 because the plans may have
                ' run on sub-page 2.
                MMkai = 1
                INSATUKURUKAESI = 1
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
                Exit Sub
            End If
        Else
            ' Another floor remains and the sub-page is left as it is. Case 9 then sends the next
            ' call back to BJ25, through sub-page 2 when the list was printed and through sub-page
            ' 1 when it was not.
            MMkai = MMkai + 1
            e.HasMorePages = True
            Exit Sub
        End If
        '▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲

BJ26:
        ヘッダー20作図(e.Graphics)

        If PageKiroku(7) = 0 Then PageKiroku(7) = PrintMaisu - 1        ' 目次ページ用
        告示表三(e.Graphics)
        ' This first end test also requires Check性能床倍率 to be off, which the TOC branch below does
        ' not. With that option ticked and the TOC off, the third branch moves on and ChkStart
        ' reaches section 21, where the unticked TOC ends the job.
        If Check性能概要.Checked = False _
            And Check性能平面図.Checked = False And Check性能水平構面.Checked = False _
            And Check性能床区画.Checked = False And Check性能壁仕様.Checked = False _
            And Check性能壁量計算.Checked = False And Check性能水平構面仕様.Checked = False _
            And Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False _
            And Check性能床倍率.Checked = False And Check性能胴差通し柱.Checked = False _
            And Check目次印刷.Checked = False Then
            HDprint = 1
            INSATUNO = 1
            INSATUHOKO = 1
            INSATUKURUKAESI = 1
            MMkai = 1
            SyuturyokuHoko = 1
            YukaKukakuHoko = 1
            PrintMaisu = 1
            e.HasMorePages = False
            PrintSetugoChk = 0
            Exit Sub
        ElseIf Check性能概要.Checked = False _
            And Check性能平面図.Checked = False And Check性能水平構面.Checked = False _
            And Check性能床区画.Checked = False And Check性能壁仕様.Checked = False _
            And Check性能壁量計算.Checked = False And Check性能水平構面仕様.Checked = False _
            And Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False _
            And Check性能胴差通し柱.Checked = False _
            And Check目次印刷.Checked = True Then
            '目次ページの数を数える
            MokujiPageNo2 = 0
            For IChk = 1 To 30
                If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                    MokujiPageNo2 = Val(PageKiroku(IChk))
                End If
            Next
            If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
            If MokujiPageNo <> MokujiPageNo2 Then
                INSATUKURUKAESI = 1
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
                Exit Sub
            Else
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
                Exit Sub
            End If
        Else
            ' Section 11 follows. This block used no sub-page or floor state, so nothing else is
            ' reset.
            INSATUNO = INSATUNO + 1
            e.HasMorePages = True
            Exit Sub
        End If

        '▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲
BJ27:
        ヘッダー21作図(e.Graphics)

        If PageKiroku(8) = 0 Then PageKiroku(8) = PrintMaisu - 1        ' 目次ページ用
        性能表示概要(e.Graphics)
        ' In A3 mode the end test leaves out Check性能平面図, since section 12 only counts those pages
        ' in that mode. This branch has no TOC count, so with the TOC ticked the job simply moves
        ' on.
        If Check平面図Ａ３.Checked = True Then
            If Check性能水平構面.Checked = False And Check性能床区画.Checked = False _
                        And Check性能壁仕様.Checked = False And Check性能壁量計算.Checked = False _
                        And Check性能水平構面仕様.Checked = False And Check性能耐力壁線.Checked = False _
                        And Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False _
                        And Check目次印刷.Checked = False Then
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
                Exit Sub
            Else
                ' Section 12 follows. In A3 mode its case counts the performance plan pages and
                ' goes on to the next section within the same call.
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
                Exit Sub
            End If
        Else
            If Check性能平面図.Checked = False And Check性能水平構面.Checked = False _
            And Check性能床区画.Checked = False And Check性能壁仕様.Checked = False _
            And Check性能壁量計算.Checked = False And Check性能水平構面仕様.Checked = False _
            And Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False _
            And Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = False Then
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
            ElseIf Check性能平面図.Checked = False And Check性能水平構面.Checked = False _
            And Check性能床区画.Checked = False And Check性能壁仕様.Checked = False _
            And Check性能壁量計算.Checked = False And Check性能水平構面仕様.Checked = False _
            And Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False _
            And Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = True Then
                '目次ページの数を数える
                MokujiPageNo2 = 0
                For IChk = 1 To 30
                    If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                        MokujiPageNo2 = Val(PageKiroku(IChk))
                    End If
                Next
                If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
                If MokujiPageNo <> MokujiPageNo2 Then
                    INSATUKURUKAESI = 1
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                    Exit Sub
                Else
                    HDprint = 1
                    INSATUNO = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 1
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    PrintMaisu = 1
                    e.HasMorePages = False
                    PrintSetugoChk = 0
                    Exit Sub
                End If
            Else
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
                Exit Sub
            End If
            Exit Sub
        End If
        '▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲
BJ28:
        ' HDprint = 2 applies only to the performance plan pages. The section exit below and every
        ' end of job set it back to 1.
        HDprint = 2
        ヘッダー22作図(e.Graphics)

        If PageKiroku(9) = 0 Then PageKiroku(9) = PrintMaisu - 1
        ' This flag is True only around these drawing calls. BJ6 and other sections call the same
        ' routines after it has been set back to False.
        JUNKabeHyojiCHK = True
        性能表示平面図(e.Graphics)

        グリッド作図(e.Graphics)

        性能表示床作図(e.Graphics)

        一般床作図(e.Graphics)

        部屋線消去作図(e.Graphics)

        小屋裏物置作図(e.Graphics)

        重心剛心作図(e.Graphics)

        壁柱作図(e.Graphics)

        通り芯表示(e.Graphics)

        グリッド作図取止(e.Graphics)
        JUNKabeHyojiCHK = False

        ' The last floor's performance plan is done, and MMkai goes back to 1 before the end
        ' tests.
        If MMkai = Kaidate + 1 Then
            MMkai = 1

            ' Check性能平面図 is no longer listed because its own section is the one ending here.
            If Check性能水平構面.Checked = False And Check性能床区画.Checked = False _
                    And Check性能壁仕様.Checked = False And Check性能壁量計算.Checked = False _
                    And Check性能水平構面仕様.Checked = False And Check性能耐力壁線.Checked = False _
                    And Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False _
                    And Check目次印刷.Checked = False Then
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
                Exit Sub
            ElseIf Check性能水平構面.Checked = False And Check性能床区画.Checked = False _
                    And Check性能壁仕様.Checked = False And Check性能壁量計算.Checked = False _
                    And Check性能水平構面仕様.Checked = False And Check性能耐力壁線.Checked = False _
                    And Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False _
                    And Check目次印刷.Checked = True Then
                '目次ページの数を数える
                MokujiPageNo2 = 0
                For IChk = 1 To 30
                    If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                        MokujiPageNo2 = Val(PageKiroku(IChk))
                    End If
                Next
                If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
                If MokujiPageNo <> MokujiPageNo2 Then
                    INSATUKURUKAESI = 1
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                    Exit Sub
                Else
                    HDprint = 1
                    INSATUNO = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 1
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    PrintMaisu = 1
                    e.HasMorePages = False
                    PrintSetugoChk = 0
                    Exit Sub
                End If
            Else
                ' HDprint returns to 1 as the section is left, so the value 2 never outlives the
                ' performance plan pages.
                HDprint = 1
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
            End If
        Else
            ' Another floor remains. HDprint stays 2, and the next call returns to BJ28 for that
            ' floor.
            MMkai = MMkai + 1
            e.HasMorePages = True
        End If
        Exit Sub
        '▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲

BJ29:
        ヘッダー23作図(e.Graphics)

        If PageKiroku(10) = 0 Then PageKiroku(10) = PrintMaisu - 1        ' 目次ページ用
        ' With SmollPrint = 1, the next floor is drawn into the second half of the sheet before
        ' the page ends. After the last floor the section is closed from inside the loop.
        Do                      ' 現状　単純にページの配置だけを替える
            性能表示水平構面図１(e.Graphics)
            GridBairituChk = True
            JUNKabeHyojiCHK = True
            グリッド作図(e.Graphics)
            床剛性表示下塗り(e.Graphics)   '性能水平構面
            部屋非表示(e.Graphics)           '床区画
            部屋線消去作図(e.Graphics)
            小屋裏物置作図(e.Graphics)
            性能表示水平構面図２(e.Graphics)
            通り芯表示(e.Graphics)
            グリッド作図取止(e.Graphics)
            GridBairituChk = False
            JUNKabeHyojiCHK = False
            ' The last floor has been drawn, so the section closes from inside the loop, whichever
            ' half of the sheet that floor went into.
            If MMkai = Kaidate + 1 Then
                'シフトコードアップ
                MMkai = 1
                ' SyuturyokuHoko goes back to 1 so that the next section's first page starts in
                ' the first half.
                SyuturyokuHoko = 1
                If Check性能床区画.Checked = False And Check性能壁仕様.Checked = False And
                        Check性能壁量計算.Checked = False And Check性能水平構面仕様.Checked = False And
                        Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False And
                        Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = False Then
                    HDprint = 1
                    INSATUNO = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 1
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    PrintMaisu = 1
                    e.HasMorePages = False
                    PrintSetugoChk = 0
                    Exit Sub
                ElseIf Check性能床区画.Checked = False And Check性能壁仕様.Checked = False And
                        Check性能壁量計算.Checked = False And Check性能水平構面仕様.Checked = False And
                        Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False And
                        Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = True Then
                    '目次ページの数を数える
                    MokujiPageNo2 = 0
                    For IChk = 1 To 30
                        If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                            MokujiPageNo2 = Val(PageKiroku(IChk))
                        End If
                    Next
                    If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
                    If MokujiPageNo <> MokujiPageNo2 Then
                        INSATUKURUKAESI = 1
                        INSATUNO = INSATUNO + 1
                        e.HasMorePages = True
                        Exit Sub
                    Else
                        HDprint = 1
                        INSATUNO = 1
                        INSATUHOKO = 1
                        INSATUKURUKAESI = 1
                        MMkai = 1
                        SyuturyokuHoko = 1
                        YukaKukakuHoko = 1
                        PrintMaisu = 1
                        e.HasMorePages = False
                        PrintSetugoChk = 0
                        Exit Sub
                    End If
                Else
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                    Exit Sub
                End If
            Else
                ' Another floor remains. With small print and the first half just used, the loop
                ' draws it into the second half at once. Otherwise the page ends and the next call
                ' draws it.
                MMkai = MMkai + 1
            End If
            ' Example with SmollPrint = 1 and Kaidate 1: floor 1 is drawn in half 1, MMkai becomes
            ' 2, and floor 2 is drawn in half 2. The last-floor branch then closes the section, so
            ' one sheet holds both floors.
            If SmollPrint = 1 And SyuturyokuHoko = 1 Then
                SyuturyokuHoko = 2
            Else
                Exit Do
            End If
        Loop
        ' This line is reached only when a floor is left for the next call: after each floor that
        ' is not the last without small print, or after both halves are used with it.
        e.HasMorePages = True
        Exit Sub
        '▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲

BJ30:
        ヘッダー24作図(e.Graphics)

        If PageKiroku(11) = 0 Then PageKiroku(11) = PrintMaisu - 1        ' 目次ページ用

        Do
            性能表示床区画図１(e.Graphics)

            GridBairituChk = True
            JUNKabeHyojiCHK = True
            ' SyuturyokuHoko is taken from YukaKukakuHoko, so the two floor-zone drawings of a
            ' floor (1, then 2) each get a page. With SmollPrint = 1 they share one sheet, because
            ' Continue Do draws direction 2 at once.
            SyuturyokuHoko = YukaKukakuHoko
            グリッド作図(e.Graphics)

            性能表示床作図(e.Graphics)

            一般床作図(e.Graphics)

            部屋線消去作図(e.Graphics)

            小屋裏物置作図(e.Graphics)

            性能表示床区画図２(e.Graphics)

            グリッド作図取止(e.Graphics)
            GridBairituChk = False
            JUNKabeHyojiCHK = False

            ' After direction 1 this floor is not finished. Control either leaves for the next
            ' page or draws direction 2 at once, so the floor and section tests below run only
            ' after direction 2.
            If YukaKukakuHoko = 1 Then
                YukaKukakuHoko = 2
                If SmollPrint = 1 Then
                    Continue Do
                End If
                ' Example without small print and Kaidate 1: floor 1 direction 1, floor 1
                ' direction 2, floor 2 direction 1 and floor 2 direction 2 make four pages. With
                ' SmollPrint = 1 it takes two.
                e.HasMorePages = True
                Exit Sub
            End If
            Exit Do
        Loop
        ' Both drawings of this floor are done. The direction goes back to 1 before the next floor
        ' or section.
        YukaKukakuHoko = 1
        ' After the last floor's second direction, the section is left with floor, sheet half and
        ' direction all back at their first values.
        If MMkai = Kaidate + 1 Then
            MMkai = 1
            SyuturyokuHoko = 1
            YukaKukakuHoko = 1
            If Check性能壁仕様.Checked = False And
                    Check性能壁量計算.Checked = False And Check性能水平構面仕様.Checked = False And
                    Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False And
                    Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = False Then
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
                Exit Sub
            ElseIf Check性能壁仕様.Checked = False And
                    Check性能壁量計算.Checked = False And Check性能水平構面仕様.Checked = False And
                    Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False And
                    Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = True Then
                '目次ページの数を数える
                MokujiPageNo2 = 0
                For IChk = 1 To 30
                    If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                        MokujiPageNo2 = Val(PageKiroku(IChk))
                    End If
                Next
                If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
                If MokujiPageNo <> MokujiPageNo2 Then
                    INSATUKURUKAESI = 1
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                    Exit Sub
                Else
                    HDprint = 1
                    INSATUNO = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 1
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    PrintMaisu = 1
                    e.HasMorePages = False
                    PrintSetugoChk = 0
                    Exit Sub
                End If
            Else
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
                Exit Sub
            End If
        Else
            ' The next floor starts again at direction 1, which was restored above.
            MMkai = MMkai + 1
            e.HasMorePages = True
            Exit Sub
        End If
        '▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲
BJ31:
        ヘッダー25作図(e.Graphics)

        If PageKiroku(12) = 0 Then PageKiroku(12) = PrintMaisu - 1        ' 目次ページ用
        性能表示耐力準耐力壁仕様(e.Graphics)

        If Check性能壁量計算.Checked = False And Check性能水平構面仕様.Checked = False And
                Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False And
                Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = False Then
            HDprint = 1
            INSATUNO = 1
            INSATUHOKO = 1
            INSATUKURUKAESI = 1
            MMkai = 1
            SyuturyokuHoko = 1
            YukaKukakuHoko = 1
            PrintMaisu = 1
            e.HasMorePages = False
            PrintSetugoChk = 0
            Exit Sub
        ElseIf Check性能壁量計算.Checked = False And Check性能水平構面仕様.Checked = False And
                Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False And
                Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = True Then
            '目次ページの数を数える
            MokujiPageNo2 = 0
            For IChk = 1 To 30
                If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                    MokujiPageNo2 = Val(PageKiroku(IChk))
                End If
            Next
            If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
            If MokujiPageNo <> MokujiPageNo2 Then
                INSATUKURUKAESI = 1
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
                Exit Sub
            Else
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
                Exit Sub
            End If
        Else
            ' Section 16 follows, and it reads INSATUKURUKAESI = 1 as its first sub-page.
            INSATUNO = INSATUNO + 1
            INSATUKURUKAESI = 1
            e.HasMorePages = True
            Exit Sub
        End If
        '▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲
BJ32:

        '単純に数のチェックをする（偏心率計算できないタイプ）

        If KabeMaisuDataX(MMkai) + Seino_KabeMaisuDataX(MMkai) < KabeMaisuDataY(MMkai) + Seino_KabeMaisuDataY(MMkai) Then
            ' A is the larger of the X and Y totals, each adding the ordinary and the performance
            ' wall counts. One page is enough when (YukaMaisu + Seino_YukaMaisu + A) * 3 is at
            ' most 192, i.e. 64 rows. Example: 15 + 10 + 38 = 63 rows give 189 and fit, while 65
            ' rows give 195 and split over two pages.
            A = KabeMaisuDataY(MMkai) + Seino_KabeMaisuDataY(MMkai)
        Else
            A = KabeMaisuDataX(MMkai) + Seino_KabeMaisuDataX(MMkai)
        End If

        If (YukaMaisu(MMkai) + Seino_YukaMaisu(MMkai) + A) * 3 <= 192 Then
            ヘッダー26作図(e.Graphics)

            If PageKiroku(13) = 0 Then PageKiroku(13) = PrintMaisu - 1        ' 目次ページ用
            性能表示床面積算定(e.Graphics)
            性能表示有効壁量算定(e.Graphics)
            If MMkai = Kaidate + 1 Then
                ' After the last floor comes the eccentricity sub-page (BJ33).
                INSATUKURUKAESI = 2
                INSATUHOKO = 1
                MMkai = 1
                e.HasMorePages = True
            Else
                INSATUHOKO = 1
                MMkai = MMkai + 1
                e.HasMorePages = True
            End If
        Else
            ' In the split layout INSATUHOKO 1 draws this floor's floor area table and INSATUHOKO
            ' 2 its wall table, two pages per floor as in BJ9.
            If INSATUHOKO = 1 Then
                ヘッダー27作図(e.Graphics)

                If PageKiroku(13) = 0 Then PageKiroku(13) = PrintMaisu - 1        ' 目次ページ用
                性能表示床面積算定(e.Graphics)
                INSATUHOKO = 2
                e.HasMorePages = True
            Else
                ヘッダー作図(e.Graphics)

                ' As in BJ9's split layout, the second page of the floor places the wall table
                ' from PTop + 3.
                InjiTop = PTop + 3
                性能表示有効壁量算定(e.Graphics)
                If MMkai = Kaidate + 1 Then
                    INSATUHOKO = 1
                    MMkai = 1
                    ' Both pages of the last floor are done, and the eccentricity sub-page follows
                    ' with INSATUHOKO back at 1.
                    INSATUKURUKAESI = 2
                    e.HasMorePages = True
                Else
                    INSATUHOKO = 1
                    MMkai = MMkai + 1
                    e.HasMorePages = True
                End If
            End If
        End If
        Exit Sub

        '▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲
BJ33:
        ' With Kaidate = 1, eccentricity gets its own page and the judgement table follows as
        ' sub-page 3. With Kaidate = 0, both go on this page and the section ends here.
        If Kaidate = 1 Then
            ヘッダー28作図(e.Graphics)
            性能表示偏心率出力(e.Graphics)
            ' With Kaidate = 1, the judgement table gets its own page as sub-page 3, which Case 16
            ' sends to BJ34.
            INSATUKURUKAESI = 3
            e.HasMorePages = True
        ElseIf Kaidate = 0 Then
            ヘッダー29作図(e.Graphics)
            性能表示偏心率出力(e.Graphics)
            性能表示判定表(e.Graphics)

            If Check性能水平構面仕様.Checked = False And
                    Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False And
                    Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = False Then
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
            ElseIf Check性能水平構面仕様.Checked = False And
                    Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False And
                    Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = True Then
                '目次ページの数を数える
                MokujiPageNo2 = 0
                For IChk = 1 To 30
                    If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                        MokujiPageNo2 = Val(PageKiroku(IChk))
                    End If
                Next
                If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
                If MokujiPageNo <> MokujiPageNo2 Then
                    INSATUKURUKAESI = 1
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                Else
                    HDprint = 1
                    INSATUNO = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 1
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    PrintMaisu = 1
                    e.HasMorePages = False
                    PrintSetugoChk = 0
                End If
            Else
                ' The Kaidate = 0 judgement table closed section 16 here, so section 17 follows
                ' from its first sub-page and floor.
                INSATUNO = INSATUNO + 1
                INSATUKURUKAESI = 1
                MMkai = 1
                e.HasMorePages = True
            End If
            Exit Sub
        End If
        Exit Sub
        '▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲
BJ34:
        ヘッダー30作図(e.Graphics)

        ' PageKiroku(22) records the judgement table page, the last page of section 16.
        If PageKiroku(22) = 0 Then PageKiroku(22) = PrintMaisu - 1      ' 目次ページ用
        性能表示判定表(e.Graphics)

        If Check性能水平構面仕様.Checked = False And
                Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False And
                Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = False Then
            HDprint = 1
            INSATUNO = 1
            INSATUHOKO = 1
            INSATUKURUKAESI = 1
            MMkai = 1
            SyuturyokuHoko = 1
            YukaKukakuHoko = 1
            PrintMaisu = 1
            e.HasMorePages = False
            PrintSetugoChk = 0
            Exit Sub
        ElseIf Check性能水平構面仕様.Checked = False And
                Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False And
                Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = True Then
            '目次ページの数を数える
            MokujiPageNo2 = 0
            For IChk = 1 To 30
                If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                    MokujiPageNo2 = Val(PageKiroku(IChk))
                End If
            Next
            If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
            If MokujiPageNo <> MokujiPageNo2 Then
                INSATUKURUKAESI = 1
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
                Exit Sub
            Else
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
                Exit Sub
            End If
        Else
            ' Section 17 follows from sub-page 1 and floor 1.
            INSATUNO = INSATUNO + 1
            INSATUKURUKAESI = 1
            MMkai = 1
            e.HasMorePages = True
            Exit Sub
        End If
        '▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲
BJ35:
        ヘッダー31作図(e.Graphics)

        If PageKiroku(14) = 0 Then PageKiroku(14) = PrintMaisu - 1      ' 目次ページ用
        性能表示構面仕様作成(e.Graphics)
        ' The list of later options has shrunk to Check性能耐力壁線, Check性能火打構面, Check性能胴差通し柱 and the
        ' TOC.
        If Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False And
                Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = False Then
            HDprint = 1
            INSATUNO = 1
            INSATUHOKO = 1
            INSATUKURUKAESI = 1
            MMkai = 1
            SyuturyokuHoko = 1
            YukaKukakuHoko = 1
            PrintMaisu = 1
            e.HasMorePages = False
            PrintSetugoChk = 0
            Exit Sub
        ElseIf Check性能耐力壁線.Checked = False And Check性能火打構面.Checked = False And
                Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = True Then
            '目次ページの数を数える
            MokujiPageNo2 = 0
            For IChk = 1 To 30
                If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                    MokujiPageNo2 = Val(PageKiroku(IChk))
                End If
            Next
            If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
            If MokujiPageNo <> MokujiPageNo2 Then
                INSATUKURUKAESI = 1
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
                Exit Sub
            Else
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
                Exit Sub
            End If
        Else
            ' Section 18 follows. This block used no sub-page or floor state.
            INSATUNO = INSATUNO + 1
            e.HasMorePages = True
            Exit Sub
        End If
        '▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲
BJ36:
        ' A single storey prints only the first-floor table and ends the section.
        If Kaidate = 0 Then
            ヘッダー32作図(e.Graphics)

            ' PageKiroku(15) is the first page of section 18 in each of its three layouts, so
            ' every layout writes the same entry.
            If PageKiroku(15) = 0 Then PageKiroku(15) = PrintMaisu - 1      ' 目次ページ用
            性能表示耐力壁線計算１階(e.Graphics)

            ' Only Check性能火打構面, Check性能胴差通し柱 and the TOC can keep the job going after this
            ' section.
            If Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = False Then
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
                Exit Sub
            ElseIf Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = True Then
                '目次ページの数を数える
                MokujiPageNo2 = 0
                For IChk = 1 To 30
                    If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                        MokujiPageNo2 = Val(PageKiroku(IChk))
                    End If
                Next
                If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
                If MokujiPageNo <> MokujiPageNo2 Then
                    INSATUKURUKAESI = 1
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                    Exit Sub
                Else
                    HDprint = 1
                    INSATUNO = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 1
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    PrintMaisu = 1
                    e.HasMorePages = False
                    PrintSetugoChk = 0
                    Exit Sub
                End If
            Else
                ' Section 19 follows, where HiutiUMU decides whether anything is printed.
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
                Exit Sub
            End If
            Exit Sub
        End If

        ' Both floors fit on one page when the four KabeSenCount values summed, times 6, plus 78
        ' is at most 270, i.e. 32 wall lines in all. Otherwise the second floor goes on one page
        ' (INSATUHOKO 1) and the first floor on the next (INSATUHOKO 2). Example: 30 lines give
        ' 258 and fit, while 33 give 276 and split.
        If (KabeSenCount2X + KabeSenCount2Y + KabeSenCount1X + KabeSenCount1Y) * 6 + 78 <= 270 Then
            ヘッダー33作図(e.Graphics)

            If PageKiroku(15) = 0 Then PageKiroku(15) = PrintMaisu - 1        ' 目次ページ用
            性能表示耐力壁線計算２階(e.Graphics)
            性能表示耐力壁線計算１階(e.Graphics)
            If Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = False Then
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
            ElseIf Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = True Then
                '目次ページの数を数える
                MokujiPageNo2 = 0
                For IChk = 1 To 30
                    If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                        MokujiPageNo2 = Val(PageKiroku(IChk))
                    End If
                Next
                If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
                If MokujiPageNo <> MokujiPageNo2 Then
                    INSATUKURUKAESI = 1
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                Else
                    HDprint = 1
                    INSATUNO = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 1
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    PrintMaisu = 1
                    e.HasMorePages = False
                    PrintSetugoChk = 0
                End If
            Else
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
            End If
        ElseIf INSATUHOKO = 1 Then
            ヘッダー34作図(e.Graphics)

            If PageKiroku(15) = 0 Then PageKiroku(15) = PrintMaisu - 1        ' 目次ページ用
            性能表示耐力壁線計算２階(e.Graphics)
            ' The second floor is drawn first. INSATUHOKO = 2 brings the next call back to BJ36
            ' for the first floor.
            INSATUHOKO = 2
            e.HasMorePages = True
        Else
            ヘッダー35作図(e.Graphics)

            性能表示耐力壁線計算１階(e.Graphics)
            If Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = False Then
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
            ElseIf Check性能火打構面.Checked = False And Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = True Then
                '目次ページの数を数える
                MokujiPageNo2 = 0
                For IChk = 1 To 30
                    If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                        MokujiPageNo2 = Val(PageKiroku(IChk))
                    End If
                Next
                If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
                If MokujiPageNo <> MokujiPageNo2 Then
                    INSATUKURUKAESI = 1
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                Else
                    HDprint = 1
                    INSATUNO = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 1
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    PrintMaisu = 1
                    e.HasMorePages = False
                    PrintSetugoChk = 0
                End If
            Else
                ' INSATUHOKO is set back to 1 as the section is left, because it still holds 2
                ' from the split layout.
                INSATUHOKO = 1
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
            End If
        End If
        Exit Sub
        '▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲
BJ37:
        ' Kaidate = 0 prints only the first-floor calculation. Section 19 has already checked
        ' HiutiUMU(1) before coming here.
        If Kaidate = 0 Then
            ヘッダー36作図(e.Graphics)

            If PageKiroku(16) = 0 Then PageKiroku(16) = PrintMaisu - 1      ' 目次ページ用
            性能表示火打ち構面計算１階(e.Graphics)
            If Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = False Then
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
                Exit Sub
            ElseIf Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = True Then
                '目次ページの数を数える
                MokujiPageNo2 = 0
                For IChk = 1 To 30
                    If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                        MokujiPageNo2 = Val(PageKiroku(IChk))
                    End If
                Next
                If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
                If MokujiPageNo <> MokujiPageNo2 Then
                    INSATUKURUKAESI = 1
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                    Exit Sub
                Else
                    HDprint = 1
                    INSATUNO = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 1
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    PrintMaisu = 1
                    e.HasMorePages = False
                    PrintSetugoChk = 0
                    Exit Sub
                End If
            Else
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
                Exit Sub
            End If
            Exit Sub
        End If

        ' With HiutiUMU(2) = 0, only the first-floor calculation is printed. Otherwise the second
        ' floor is printed, with the first floor added on the same page when HiutiUMU(1) = 1.
        If HiutiUMU(2) = 0 Then
            ヘッダー37作図(e.Graphics)

            If PageKiroku(16) = 0 Then PageKiroku(16) = PrintMaisu - 1      ' 目次ページ用
            性能表示火打ち構面計算１階(e.Graphics)
            If Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = False Then
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
            ElseIf Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = True Then
                '目次ページの数を数える
                MokujiPageNo2 = 0
                For IChk = 1 To 30
                    If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                        MokujiPageNo2 = Val(PageKiroku(IChk))
                    End If
                Next
                If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
                If MokujiPageNo <> MokujiPageNo2 Then
                    INSATUKURUKAESI = 1
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                Else
                    HDprint = 1
                    INSATUNO = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 1
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    PrintMaisu = 1
                    e.HasMorePages = False
                    PrintSetugoChk = 0
                End If
            Else
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
            End If
        Else
            ヘッダー38作図(e.Graphics)

            If PageKiroku(16) = 0 Then PageKiroku(16) = PrintMaisu - 1      ' 目次ページ用
            性能表示火打ち構面計算２階(e.Graphics)
            ' HiutiUMU(1) = 1 adds the first floor on the same page. Any other value leaves the
            ' page with only the second floor.
            If HiutiUMU(1) = 1 Then
                性能表示火打ち構面計算１階(e.Graphics)
            End If

            If Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = False Then
                ' In this exit PageKiroku(17) is overwritten with PrintMaisu just before
                ' PrintMaisu is reset. The other exits of BJ37 do not write it.
                PageKiroku(17) = PrintMaisu
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
            ElseIf Check性能胴差通し柱.Checked = False And Check目次印刷.Checked = True Then
                '目次ページの数を数える
                MokujiPageNo2 = 0
                For IChk = 1 To 30
                    If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                        MokujiPageNo2 = Val(PageKiroku(IChk))
                    End If
                Next
                If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
                If MokujiPageNo <> MokujiPageNo2 Then
                    INSATUKURUKAESI = 1
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                Else
                    HDprint = 1
                    INSATUNO = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 1
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    PrintMaisu = 1
                    e.HasMorePages = False
                    PrintSetugoChk = 0
                End If
            Else
                ' Section 20 follows.
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
            End If
        End If
        Exit Sub
        '▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲
BJ38:

        通し柱胴差一覧()

        ヘッダー39作図(e.Graphics)

        ' BJ38 is reached only from section 20, which has already filled PageKiroku(18), so this
        ' store leaves it unchanged.
        If PageKiroku(18) = 0 Then PageKiroku(18) = PrintMaisu - 1      ' 目次ページ用
        通し柱胴差一覧作成(e.Graphics)
        ' This is the last section that draws content, so the only choices left are ending the job
        ' or the TOC page-count test.
        If Check目次印刷.Checked = False Then
            HDprint = 1
            INSATUNO = 1
            INSATUHOKO = 1
            INSATUKURUKAESI = 1
            MMkai = 1
            SyuturyokuHoko = 1
            YukaKukakuHoko = 1
            PrintMaisu = 1
            PrintSetugoChk = 0
            e.HasMorePages = False
            Exit Sub
        Else
            '目次ページの数を数える
            MokujiPageNo2 = 0
            For IChk = 1 To 30
                If Val(PageKiroku(IChk)) > 0 And MokujiPageNo2 < Val(PageKiroku(IChk)) Then
                    MokujiPageNo2 = Val(PageKiroku(IChk))
                End If
            Next
            If Check性能床倍率.Checked = True Then MokujiPageNo2 = MokujiPageNo2 + 1
            If MokujiPageNo <> MokujiPageNo2 Then
                ' On a mismatch INSATUNO becomes 21. The next call runs section 21's count again
                ' and then moves to 22 for the reprint.
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
            Else
                HDprint = 1
                INSATUNO = 1
                INSATUHOKO = 1
                INSATUKURUKAESI = 1
                MMkai = 1
                SyuturyokuHoko = 1
                YukaKukakuHoko = 1
                PrintMaisu = 1
                e.HasMorePages = False
                PrintSetugoChk = 0
            End If
            Exit Sub
        End If
BJ39A:

        目次作成(e.Graphics)
        ' All paging state is reset after the reprinted TOC is drawn, so this page is the last of
        ' the job.
        HDprint = 1
        INSATUNO = 1
        INSATUHOKO = 1
        INSATUKURUKAESI = 1
        MMkai = 1
        SyuturyokuHoko = 1
        YukaKukakuHoko = 1
        PrintMaisu = 1
        e.HasMorePages = False
        PrintSetugoChk = 0
        ' Tells the user that the first TOC had wrong page numbers and that the last one printed
        ' is correct.
        MessageBox.Show("最初に作成した目次の頁番号が" & vbCr &
                        "間違っていましたので、再度作成しました。" & vbCr & vbCr &
                        "最後の目次が正解です。", "注意",
            MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        Exit Sub

        '▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲ ▲▲▲▲▲▲▲▲▲▲
        ' 直下率を入力する

Jika:
        ヘッダー直下壁作図(e.Graphics)
        直下平面図凡例作図(e.Graphics)
        グリッド作図(e.Graphics)
        一般床作図(e.Graphics)
        部屋線消去作図(e.Graphics)
        直下壁柱作図(e.Graphics)
        通り芯表示(e.Graphics)
        グリッド作図取止(e.Graphics)
        ' The page for MMkai = Kaidate + 1 is the last one.
        If MMkai = Kaidate + 1 Then
            e.HasMorePages = False
        Else
            ' Another floor remains. Because this mode bypasses the section dispatch, the next
            ' call draws the next floor's plan straight away.
            MMkai = MMkai + 1
            e.HasMorePages = True
        End If

    End Sub

End Class
