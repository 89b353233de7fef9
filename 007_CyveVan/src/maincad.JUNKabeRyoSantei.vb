' Adds the walls in CadData rows whose column 0 is 41 to per-floor wall figures already held in
' class fields, and stores the outcome in the Seino_ fields. Each row is screened by length and by
' RenkabeChk2 and KaikokabeTairyokuChk, which are fed through the RenkabeDATAChk and
' JunkabeDATAChk arrays; rejected rows only raise per-floor flags. Kept rows update moment and
' quantity sums, the center of rigidity and per-direction row tables, whose type text comes from
' JUNKabeSyurui via KabeNumber and Syurui. The tables then yield torsion sums, elastic radius and
' eccentricity ratio, after which KabeRyoCheck runs and the labels may be refreshed.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Results are left in class fields, not returned, and every call first clears the Seino_
    ''' quantities and tables, so it can be rerun; JUNKabeRyoSanteiCHK is set to True on each call.
    ''' Floor indices come from CadData column 8, and only floors 1 and 2 get row tables.
    ''' </summary>
    Private Sub JUNKabeRyoSantei() '釣合壁用
        Dim i, ii, iii, ref As Integer

        Dim SEN As New System.Drawing.Pen(Drawing.ColorTranslator.FromOle(RGB(255, 0, 255))) 'PEN作成

        ' wkKabeSagyoMin holds the truncated end-to-end wall length; KabeNPair and KabeNPairY2
        ' hold a diagonal wall's length projected on X and on Y.
        Dim wkKabeSagyoMin, KabeNPair, KabeNPairY2
        Dim noki As String = ""
        ' Per-floor wall quantities from this pass only, unlike wkSumKabeRyoX/Y, which are seeded
        ' with existing moment sums; these untyped slots start unset and act as zero in their
        ' first late-bound addition.
        Dim wkSumKabeRyoX2(3), wkSumKabeRyoY2(3) '２回目よう

        'KABE MAI SUU
        '0:ASUU
        '1:１階Y
        '2:１階X
        '3:２階Y
        '4:２階X
        Dim wkSumKabeRyoX(3), wkSumKabeRyoY(3) 'X:1階Y:２階　MAXGH保存用

        '--------------------------------------------
        'po旧テンプレ 0.5倍フラグ関係
        JunTairyokukabe1XChk = False '釣り合い壁1方XY
        ' Each flag is per floor (1 or 2) and per wall orientation: X flags are raised by walls
        ' with equal Y ends, Y flags by walls with equal X ends, N flags by diagonal walls; all
        ' are cleared here so only this pass raises them.
        JunTairyokukabe2XChk = False
        JunTairyokukabe1YChk = False
        JunTairyokukabe2YChk = False
        JunTairyokukabe1NChk = False
        JunTairyokukabe2NChk = False

        ' KosiTarekabe flags are raised when a row with column 9 above 1 is dropped by the length
        ' window or by KaikokabeTairyokuChk.
        KosiTarekabe1XChk = False
        KosiTarekabe2XChk = False
        KosiTarekabe1YChk = False
        KosiTarekabe2YChk = False
        KosiTarekabe1NChk = False
        KosiTarekabe2NChk = False

        ' The KoTaRen flags are only cleared in this method; nothing here raises them.
        KoTaRen1XChk = False
        KoTaRen2XChk = False
        KoTaRen1YChk = False
        KoTaRen2YChk = False
        KoTaRen1NChk = False
        KoTaRen2NChk = False
        '--------------------------------------------
        'カラ作成
        JUNKabeRyoSanteiCHK = True '重複あり


        ' Indices 0 to 3 are cleared so a second call does not add onto the previous call's
        ' quantities and row counts.
        For i = 0 To 3
            Seino_JUNKabeRyoX(i) = 0
            Seino_JUNKabeRyoY(i) = 0
            Seino_SumKabeRyoX(i) = 0
            Seino_SumKabeRyoY(i) = 0
            Seino_KabeMaisuDataX(i) = 0
            Seino_KabeMaisuDataY(i) = 0
            ' Torsion sums start from the existing totals, and the loops after the wall scan add
            ' each kept wall's term to them.
            Seino_SumKabeNejiriX(i) = SumKabeNejiriX(i)
            Seino_SumKabeNejiriY(i) = SumKabeNejiriY(i)
        Next

        ' Rows are used from index 1 because every counter is raised before it indexes a row, so
        ' at most 100 rows per floor and direction fit.
        For i = 0 To 100
            For ii = 0 To 7
                Seino_KabeSyuturyokuData1X(i, ii) = 0
                Seino_KabeSyuturyokuData1Y(i, ii) = 0
                Seino_KabeSyuturyokuData2X(i, ii) = 0
                Seino_KabeSyuturyokuData2Y(i, ii) = 0
            Next ii
        Next i


        'データ2■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
        For ii = 1 To 3
            ' Moment sums are seeded from the existing per-floor values for floors 1 to 3, so the
            ' center computed later includes walls counted before this method.
            wkSumKabeRyoX(ii) = SumKabeKryoriX(ii)
            wkSumKabeRyoY(ii) = SumKabeKryoriY(ii)
        Next ii


        '５倍は釣り合わない場合評価０なので２回目変らない
        If SaisyoHyoji(Kaisu) = False Then
            ' This method only switches SaisyoHyoji on for the current floor Kaisu, and only when
            ' WorkSentakuSyile is 9.
            If WorkSentakuSyile = 9 Then SaisyoHyoji(Kaisu) = True
        End If

        '震度計算用■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
        For ii = 1 To 3
            ' If no kept wall reaches a floor in the loop, its Seino_Gosin values stay at these
            ' copies.
            Seino_GosinX(ii) = GosinX(ii) '１回目保存
            Seino_GosinY(ii) = GosinY(ii)
        Next ii
        '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■

        If LineCount = 0 Then GoTo skipKeisan
        For i = 1 To LineCount

            '		   0A  1X   2Y   3X2  4Y2  5KAI  6R    7    8KOSI 9H     番号  短期色  WH  金具 壁N  倍率100

            If CadData(i, 0) = 41 Then '１．外壁
                ' A wall with equal X ends runs along Y, so it adds to the Y-direction sums and Y
                ' flags, and its x coordinate is its lever arm.
                If CadData(i, 1) = CadData(i, 3) Then 'X==X2

                    ' Euclidean length truncated toward zero; in this branch it equals the Y
                    ' difference, e.g. ends at y 0 and 910 give 910.
                    wkKabeSagyoMin = Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))

                    '●小壁対応面倒
                    If CadData(i, 9) > 1 Then
                        ' Rows with column 9 above 1 are kept only for lengths 899 to 2001
                        ' inclusive; a length of 898 or 2002 raises the KosiTarekabe Y flag of
                        ' floor 1 or 2 and skips the row.
                        If wkKabeSagyoMin < 899 Or wkKabeSagyoMin > 2001 Then '２００１以上は２０センチ重複
                            If CadData(i, 8) = 1 Then KosiTarekabe1YChk = True
                            If CadData(i, 8) = 2 Then KosiTarekabe2YChk = True
                            GoTo JunKabeReSetY20080908 ' 釣り合い壁をスキップ
                        End If

                        '通常
                    ElseIf Miman900Chk = False Then
                        '9以下の場合釣り合い壁と小壁に再分類必要あり20080916
                        If wkKabeSagyoMin < 899 Then

                            ' Reached only when column 9 is 1 or less and Miman900Chk is False; a
                            ' wall shorter than 899 is then dropped outright unless DFRenkabe
                            ' allows the RenkabeChk2 test below.
                            If DFRenkabe = False Then

                                If CadData(i, 8) = 1 Then JunTairyokukabe1YChk = True
                                If CadData(i, 8) = 2 Then JunTairyokukabe2YChk = True
                                GoTo JunKabeReSetY20080908 ' 釣り合い壁をスキップ

                            Else
                                ' RenkabeChk2 takes its input from RenkabeDATAChk (kind, both
                                ' ends, the floor from column 8, and column 12) and reports
                                ' through Renkabe.
                                RenkabeDATAChk(0) = CadData(i, 0)
                                RenkabeDATAChk(1) = CadData(i, 1)
                                RenkabeDATAChk(2) = CadData(i, 2)
                                RenkabeDATAChk(3) = CadData(i, 3)
                                RenkabeDATAChk(4) = CadData(i, 4)
                                '以前使われてる
                                RenkabeDATAChk(5) = CadData(i, 8)
                                RenkabeDATAChk(6) = CadData(i, 12)
                                RenkabeChk2()

                                ' A short wall that RenkabeChk2 rejects raises the JunTairyokukabe
                                ' flag for its floor and is skipped; one it accepts goes on to the
                                ' sums.
                                If Renkabe = False Then
                                    If CadData(i, 8) = 1 Then JunTairyokukabe1YChk = True
                                    If CadData(i, 8) = 2 Then JunTairyokukabe2YChk = True
                                    GoTo JunKabeReSetY20080908 ' 釣り合い壁をスキップ
                                End If

                            End If
                        End If
                    End If

JunKabeSumX20080827:
                    ' Rows with column 9 above 1 that passed the length window still need
                    ' KaikokabeTairyokuChk, which reads JunkabeDATAChk (the same fields plus
                    ' column 9) and answers through KaikokabeKeisanChk.
                    If CadData(i, 9) > 1 Then
                        JunkabeDATAChk(0) = CadData(i, 0) '共通24
                        JunkabeDATAChk(1) = CadData(i, 1) '共通24
                        JunkabeDATAChk(2) = CadData(i, 2) '共通24
                        JunkabeDATAChk(3) = CadData(i, 3) '共通24
                        JunkabeDATAChk(4) = CadData(i, 4) '共通24
                        JunkabeDATAChk(5) = CadData(i, 8) '共通24
                        JunkabeDATAChk(6) = CadData(i, 12) '共通24
                        JunkabeDATAChk(7) = CadData(i, 9) '共通24

                        KaikokabeTairyokuChk()

                        If KaikokabeKeisanChk = False Then
                            If CadData(i, 8) = 1 Then KosiTarekabe1YChk = True
                            If CadData(i, 8) = 2 Then KosiTarekabe2YChk = True
                            GoTo JunKabeReSetY20080908 ' 釣り合い壁をスキップ
                        End If
                    End If


                    ' Moment of this wall about the Y axis is the column 5 factor times length
                    ' times x over 10. Example: factor 2.5, length 910, x 3640 gives
                    ' 2.5*910*3640/10 = 828100 added to the floor's sum.
                    wkSumKabeRyoY(CadData(i, 8)) = wkSumKabeRyoY(CadData(i, 8)) + Fix(CadData(i, 5) * Math.Abs(CadData(i, 4) - CadData(i, 2)) * CadData(i, 1) / 10)
                    ' Wall quantity truncated to two decimals: 2.5*910*10 = 22750, truncated, then
                    ' divided by 100 gives 227.5; the *10/100 keeps it on the same scale as the
                    ' /10 in the moment.
                    wkSumKabeRyoY2(CadData(i, 8)) = wkSumKabeRyoY2(CadData(i, 8)) + Fix(CadData(i, 5) * Math.Abs(CadData(i, 4) - CadData(i, 2)) * 10) / 100

                    ' The x center of rigidity is all moments divided by the quantity held in
                    ' SumKabeRyoY plus this pass's quantity; it is recomputed after every kept
                    ' wall, so the value left after the loop covers all of them.
                    Seino_GosinX(CadData(i, 8)) = Fix(wkSumKabeRyoY(CadData(i, 8)) / (SumKabeRyoY(CadData(i, 8)) + wkSumKabeRyoY2(CadData(i, 8))))
                    ' Keeps this pass's Y quantity, truncated to two decimals, for the totals
                    ' built after the scan.
                    Seino_JUNKabeRyoY(CadData(i, 8)) = Fix(wkSumKabeRyoY2(CadData(i, 8)) * 100) / 100

                    ' Row layout of every table: 0 position across the direction, 7 the other
                    ' coordinate, 1 the column 5 factor, 2 length, 3 quantity, 4 type text, and
                    ' later 5 distance from the center and 6 torsion term.
                    If CadData(i, 8) = 1 Then '方向別Y   10/H.
                        Seino_KabeMaisuDataY(1) = Seino_KabeMaisuDataY(1) + 1
                        Seino_KabeSyuturyokuData1Y(Seino_KabeMaisuDataY(1), 0) = CadData(i, 1)
                        Seino_KabeSyuturyokuData1Y(Seino_KabeMaisuDataY(1), 7) = CadData(i, 2)
                        Seino_KabeSyuturyokuData1Y(Seino_KabeMaisuDataY(1), 1) = CadData(i, 5)
                        Seino_KabeSyuturyokuData1Y(Seino_KabeMaisuDataY(1), 2) = Math.Abs(CadData(i, 4) - CadData(i, 2))
                        Seino_KabeSyuturyokuData1Y(Seino_KabeMaisuDataY(1), 3) = Fix(CadData(i, 5) * Math.Abs(CadData(i, 4) - CadData(i, 2)) * 10) / 100
                        KabeNumber = i
                        ' JUNKabeSyurui reads the row number from KabeNumber and leaves its result
                        ' in Syurui, so KabeNumber must be set first and Syurui read right after.
                        JUNKabeSyurui()
                        Seino_KabeSyuturyokuData1Y(Seino_KabeMaisuDataY(1), 4) = Syurui

                    ElseIf CadData(i, 8) = 2 Then
                        Seino_KabeMaisuDataY(2) = Seino_KabeMaisuDataY(2) + 1
                        Seino_KabeSyuturyokuData2Y(Seino_KabeMaisuDataY(2), 0) = CadData(i, 1)
                        Seino_KabeSyuturyokuData2Y(Seino_KabeMaisuDataY(2), 7) = CadData(i, 2)
                        Seino_KabeSyuturyokuData2Y(Seino_KabeMaisuDataY(2), 1) = CadData(i, 5)
                        Seino_KabeSyuturyokuData2Y(Seino_KabeMaisuDataY(2), 2) = Math.Abs(CadData(i, 4) - CadData(i, 2))
                        Seino_KabeSyuturyokuData2Y(Seino_KabeMaisuDataY(2), 3) = Fix(CadData(i, 5) * Math.Abs(CadData(i, 4) - CadData(i, 2)) * 10) / 100
                        KabeNumber = i
                        JUNKabeSyurui()
                        Seino_KabeSyuturyokuData2Y(Seino_KabeMaisuDataY(2), 4) = Syurui
                    End If


                ElseIf CadData(i, 2) = CadData(i, 4) Then 'Y==Y2

                    ' A wall with equal Y ends runs along X; this branch mirrors the one above
                    ' with x and y swapped, feeding the X-direction sums and X flags, with y as
                    ' the lever arm.
                    wkKabeSagyoMin = Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))

                    '●小壁対応面倒
                    If CadData(i, 9) > 1 Then
                        '小壁が連続している場合は連続する必要
                        If wkKabeSagyoMin < 899 Or wkKabeSagyoMin > 2001 Then '２００１以上は２０センチ重複
                            If CadData(i, 8) = 1 Then KosiTarekabe1XChk = True
                            If CadData(i, 8) = 2 Then KosiTarekabe2XChk = True
                            GoTo JunKabeReSetY20080908 ' 釣り合い壁をスキップ
                        End If

                    ElseIf Miman900Chk = False Then
                        '9以下の場合釣り合い壁と小壁に再分類必要あり20080916
                        If wkKabeSagyoMin < 899 Then

                            If DFRenkabe = False Then

                                If CadData(i, 8) = 1 Then JunTairyokukabe1XChk = True
                                If CadData(i, 8) = 2 Then JunTairyokukabe2XChk = True
                                GoTo JunKabeReSetY20080908 ' 釣り合い壁をスキップ

                            Else
                                RenkabeDATAChk(0) = CadData(i, 0)
                                RenkabeDATAChk(1) = CadData(i, 1)
                                RenkabeDATAChk(2) = CadData(i, 2)
                                RenkabeDATAChk(3) = CadData(i, 3)
                                RenkabeDATAChk(4) = CadData(i, 4)
                                '以前使われてる
                                RenkabeDATAChk(5) = CadData(i, 8)
                                RenkabeDATAChk(6) = CadData(i, 12)
                                RenkabeChk2()

                                If Renkabe = False Then
                                    If CadData(i, 8) = 1 Then JunTairyokukabe1XChk = True
                                    If CadData(i, 8) = 2 Then JunTairyokukabe2XChk = True
                                    GoTo JunKabeReSetY20080908 ' 釣り合い壁をスキップ
                                End If

                            End If
                        End If
                    End If
JunKabeSumY20080827:

                    If CadData(i, 9) > 1 Then
                        JunkabeDATAChk(0) = CadData(i, 0) '共通24
                        JunkabeDATAChk(1) = CadData(i, 1) '共通24
                        JunkabeDATAChk(2) = CadData(i, 2) '共通24
                        JunkabeDATAChk(3) = CadData(i, 3) '共通24
                        JunkabeDATAChk(4) = CadData(i, 4) '共通24
                        JunkabeDATAChk(5) = CadData(i, 8) '共通24
                        JunkabeDATAChk(6) = CadData(i, 12) '共通24
                        JunkabeDATAChk(7) = CadData(i, 9) '共通24

                        KaikokabeTairyokuChk()

                        If KaikokabeKeisanChk = False Then
                            If CadData(i, 8) = 1 Then KosiTarekabe1XChk = True
                            If CadData(i, 8) = 2 Then KosiTarekabe2XChk = True
                            GoTo JunKabeReSetY20080908 ' 釣り合い壁をスキップ
                        End If
                    End If


                    ' Moment about the X axis uses the wall's y coordinate, e.g. factor 1, length
                    ' 1820, y 2730 gives 1820*2730/10 = 496860.
                    wkSumKabeRyoX(CadData(i, 8)) = wkSumKabeRyoX(CadData(i, 8)) + Fix(CadData(i, 5) * Math.Abs(CadData(i, 3) - CadData(i, 1)) * CadData(i, 2) / 10)
                    wkSumKabeRyoX2(CadData(i, 8)) = wkSumKabeRyoX2(CadData(i, 8)) + Fix(CadData(i, 5) * Math.Abs(CadData(i, 3) - CadData(i, 1)) * 10) / 100

                    ' The y center, Seino_GosinY, is fed by the X-direction sums, while
                    ' Seino_GosinX comes from the Y-direction sums.
                    Seino_GosinY(CadData(i, 8)) = Fix(wkSumKabeRyoX(CadData(i, 8)) / (SumKabeRyoX(CadData(i, 8)) + wkSumKabeRyoX2(CadData(i, 8))))
                    Seino_JUNKabeRyoX(CadData(i, 8)) = Fix(wkSumKabeRyoX2(CadData(i, 8)) * 100) / 100

                    If CadData(i, 8) = 1 Then '方向別X   10/H.
                        Seino_KabeMaisuDataX(1) = Seino_KabeMaisuDataX(1) + 1
                        ' In X tables column 0 is y (the lever arm) and column 7 is the start x.
                        Seino_KabeSyuturyokuData1X(Seino_KabeMaisuDataX(1), 0) = CadData(i, 2)
                        Seino_KabeSyuturyokuData1X(Seino_KabeMaisuDataX(1), 7) = CadData(i, 1)
                        Seino_KabeSyuturyokuData1X(Seino_KabeMaisuDataX(1), 1) = CadData(i, 5)
                        Seino_KabeSyuturyokuData1X(Seino_KabeMaisuDataX(1), 2) = Math.Abs(CadData(i, 3) - CadData(i, 1))
                        Seino_KabeSyuturyokuData1X(Seino_KabeMaisuDataX(1), 3) = Fix(CadData(i, 5) * Math.Abs(CadData(i, 3) - CadData(i, 1)) * 10) / 100
                        KabeNumber = i
                        JUNKabeSyurui()
                        Seino_KabeSyuturyokuData1X(Seino_KabeMaisuDataX(1), 4) = Syurui
                    ElseIf CadData(i, 8) = 2 Then
                        Seino_KabeMaisuDataX(2) = Seino_KabeMaisuDataX(2) + 1
                        Seino_KabeSyuturyokuData2X(Seino_KabeMaisuDataX(2), 0) = CadData(i, 2)
                        Seino_KabeSyuturyokuData2X(Seino_KabeMaisuDataX(2), 7) = CadData(i, 1)
                        Seino_KabeSyuturyokuData2X(Seino_KabeMaisuDataX(2), 1) = CadData(i, 5)
                        Seino_KabeSyuturyokuData2X(Seino_KabeMaisuDataX(2), 2) = Math.Abs(CadData(i, 3) - CadData(i, 1))
                        Seino_KabeSyuturyokuData2X(Seino_KabeMaisuDataX(2), 3) = Fix(CadData(i, 5) * Math.Abs(CadData(i, 3) - CadData(i, 1)) * 10) / 100
                        KabeNumber = i
                        JUNKabeSyurui()
                        Seino_KabeSyuturyokuData2X(Seino_KabeMaisuDataX(2), 4) = Syurui
                    End If


                Else '(斜め)
                    '斜めの時のは両方集計

                    wkKabeSagyoMin = Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))

                    '●小壁対応面倒
                    If CadData(i, 9) > 1 Then
                        ' Diagonal walls go through the same screening, but they raise N flags and
                        ' jump to JunKabeReSetN0.
                        If wkKabeSagyoMin < 899 Or wkKabeSagyoMin > 2001 Then '２００１以上は２０センチ重複
                            If CadData(i, 8) = 1 Then KosiTarekabe1NChk = True
                            If CadData(i, 8) = 2 Then KosiTarekabe2NChk = True
                            GoTo JunKabeReSetN0 ' 釣り合い壁をスキップ
                        End If

                        '通常
                    ElseIf Miman900Chk = False Then
                        '9以下の場合釣り合い壁と小壁に再分類必要あり20080916
                        If wkKabeSagyoMin < 899 Then

                            If DFRenkabe = False Then

                                If CadData(i, 8) = 1 Then JunTairyokukabe1NChk = True
                                If CadData(i, 8) = 2 Then JunTairyokukabe2NChk = True
                                GoTo JunKabeReSetN0 ' 釣り合い壁をスキップ

                            Else
                                RenkabeDATAChk(0) = CadData(i, 0)
                                RenkabeDATAChk(1) = CadData(i, 1)
                                RenkabeDATAChk(2) = CadData(i, 2)
                                RenkabeDATAChk(3) = CadData(i, 3)
                                RenkabeDATAChk(4) = CadData(i, 4)
                                '以前使われてる
                                RenkabeDATAChk(5) = CadData(i, 8)
                                RenkabeDATAChk(6) = CadData(i, 12)
                                RenkabeChk2()

                                If Renkabe = False Then
                                    If CadData(i, 8) = 1 Then JunTairyokukabe1NChk = True
                                    If CadData(i, 8) = 2 Then JunTairyokukabe2NChk = True
                                    GoTo JunKabeReSetN0 ' 釣り合い壁をスキップ
                                End If

                            End If
                        End If
                    End If
JunKabeSumY0:

                    If CadData(i, 9) > 1 Then
                        JunkabeDATAChk(0) = CadData(i, 0) '共通24
                        JunkabeDATAChk(1) = CadData(i, 1) '共通24
                        JunkabeDATAChk(2) = CadData(i, 2) '共通24
                        JunkabeDATAChk(3) = CadData(i, 3) '共通24
                        JunkabeDATAChk(4) = CadData(i, 4) '共通24
                        JunkabeDATAChk(5) = CadData(i, 8) '共通24
                        JunkabeDATAChk(6) = CadData(i, 12) '共通24
                        JunkabeDATAChk(7) = CadData(i, 9) '共通24

                        KaikokabeTairyokuChk()

                        If KaikokabeKeisanChk = False Then
                            If CadData(i, 8) = 1 Then KosiTarekabe1NChk = True
                            If CadData(i, 8) = 2 Then KosiTarekabe2NChk = True
                            GoTo JunKabeReSetN0 ' 釣り合い壁をスキップ
                        End If
                    End If

                    ' Each projection is the length times cos² or sin² of the angle, i.e. dx²/L
                    ' and dy²/L. Example: dx 3000, dy 4000, L 5000 give KabeNPair 1800 and
                    ' KabeNPairY2 3200, which sum to 5000.
                    KabeNPair = Fix(wkKabeSagyoMin * ((CadData(i, 3) - CadData(i, 1)) / wkKabeSagyoMin) ^ 2)
                    KabeNPairY2 = Fix(wkKabeSagyoMin * ((CadData(i, 4) - CadData(i, 2)) / wkKabeSagyoMin) ^ 2)

                    ' A direction gets this wall's share only when the end difference along it is
                    ' at least NanameGosa, so a nearly straight wall counts in one direction only.
                    If Math.Abs(CadData(i, 3) - CadData(i, 1)) >= NanameGosa Then
                        ' (Y + Y2)/20 is the mid y divided by 10, matching the /10 of straight
                        ' walls. Example: factor 1, KabeNPair 1800, y ends 0 and 4000 give
                        ' 1800*4000/20 = 360000.
                        wkSumKabeRyoX(CadData(i, 8)) = wkSumKabeRyoX(CadData(i, 8)) + Fix(CadData(i, 5) * KabeNPair * (CadData(i, 4) + CadData(i, 2)) / 20)
                    End If

                    If Math.Abs(CadData(i, 4) - CadData(i, 2)) >= NanameGosa Then
                        wkSumKabeRyoY(CadData(i, 8)) = wkSumKabeRyoY(CadData(i, 8)) + Fix(CadData(i, 5) * KabeNPairY2 * (CadData(i, 3) + CadData(i, 1)) / 20)
                    End If

                    If Math.Abs(CadData(i, 3) - CadData(i, 1)) >= NanameGosa Then
                        wkSumKabeRyoX2(CadData(i, 8)) = wkSumKabeRyoX2(CadData(i, 8)) + Fix(CadData(i, 5) * KabeNPair * 10) / 100
                    End If

                    If Math.Abs(CadData(i, 4) - CadData(i, 2)) >= NanameGosa Then
                        wkSumKabeRyoY2(CadData(i, 8)) = wkSumKabeRyoY2(CadData(i, 8)) + Fix(CadData(i, 5) * KabeNPairY2 * 10) / 100
                    End If

                    '震度計算用
                    '-----------------------------------------------------------

                    If Math.Abs(CadData(i, 3) - CadData(i, 1)) >= NanameGosa Then
                        ' Centers are recomputed only for the directions that received this wall.
                        Seino_GosinY(CadData(i, 8)) = Fix(wkSumKabeRyoX(CadData(i, 8)) / (SumKabeRyoX(CadData(i, 8)) + wkSumKabeRyoX2(CadData(i, 8))))
                    End If
                    If Math.Abs(CadData(i, 4) - CadData(i, 2)) >= NanameGosa Then
                        Seino_GosinX(CadData(i, 8)) = Fix(wkSumKabeRyoY(CadData(i, 8)) / (SumKabeRyoY(CadData(i, 8)) + wkSumKabeRyoY2(CadData(i, 8))))
                    End If


                    '-----------------------------------------------------------
                    '捩れ関係です
                    '-----------------------------------------------------------

                    If Math.Abs(CadData(i, 4) - CadData(i, 2)) >= NanameGosa Then
                        ' The extra 0.1 before truncation keeps a sum such as 227.4999 from
                        ' dropping to 227.49: 22749.99 + 0.1 truncates to 22750, giving 227.5.
                        Seino_JUNKabeRyoY(CadData(i, 8)) = Fix(wkSumKabeRyoY2(CadData(i, 8)) * 100 + 0.1) / 100
                    End If
                    If Math.Abs(CadData(i, 3) - CadData(i, 1)) >= NanameGosa Then
                        Seino_JUNKabeRyoX(CadData(i, 8)) = Fix(wkSumKabeRyoX2(CadData(i, 8)) * 100 + 0.1) / 100
                    End If

                    '-----------------------------------------------------------

                    If KabeNPair >= KabeNPairY2 Then
                        ' Column 14 of the CadData row is overwritten with the quantity of the
                        ' larger projection, e.g. 1800 against 3200 with factor 1 stores
                        ' 3200*10/100 = 320.
                        CadData(i, 14) = Fix(CadData(i, 5) * KabeNPair * 10) / 100
                    Else
                        CadData(i, 14) = Fix(CadData(i, 5) * KabeNPairY2 * 10) / 100
                    End If


                    '=======================================================================
                    ' 斜めの場合は集計用
                    '=======================================================================
                    Select Case CadData(i, 8)

                        ' A diagonal wall gets a row in each direction table whose end difference
                        ' reaches NanameGosa; positions are the wall's midpoint and the length is
                        ' the projection.
                        Case 1
                            '-------------------------------------
                            '1階Y
                            '-------------------------------------
                            If Math.Abs(CadData(i, 4) - CadData(i, 2)) < NanameGosa Then GoTo NEXITEM40NN

                            Seino_KabeMaisuDataY(1) = Seino_KabeMaisuDataY(1) + 1

                            'X座標
                            Seino_KabeSyuturyokuData1Y(Seino_KabeMaisuDataY(1), 0) = (CadData(i, 3) + CadData(i, 1)) / 2
                            '開始端部Y
                            Seino_KabeSyuturyokuData1Y(Seino_KabeMaisuDataY(1), 7) = (CadData(i, 4) + CadData(i, 2)) / 2

                            Seino_KabeSyuturyokuData1Y(Seino_KabeMaisuDataY(1), 1) = CadData(i, 5)
                            '水平長
                            Seino_KabeSyuturyokuData1Y(Seino_KabeMaisuDataY(1), 2) = KabeNPairY2
                            Seino_KabeSyuturyokuData1Y(Seino_KabeMaisuDataY(1), 3) = Fix(CadData(i, 5) * KabeNPairY2 * 10) / 100

                            KabeNumber = i
                            JUNKabeSyurui()
                            Seino_KabeSyuturyokuData1Y(Seino_KabeMaisuDataY(1), 4) = Syurui

' Reached after the Y row or when dy is below NanameGosa; the X row is still considered either
' way.
NEXITEM40NN:
                            '-------------------------------------
                            '1階X
                            '-------------------------------------
                            If Math.Abs(CadData(i, 3) - CadData(i, 1)) < NanameGosa Then GoTo NEXITEM40SKIP

                            Seino_KabeMaisuDataX(1) = Seino_KabeMaisuDataX(1) + 1
                            'Y座標
                            Seino_KabeSyuturyokuData1X(Seino_KabeMaisuDataX(1), 0) = (CadData(i, 4) + CadData(i, 2)) / 2
                            '開始端部X
                            Seino_KabeSyuturyokuData1X(Seino_KabeMaisuDataX(1), 7) = (CadData(i, 3) + CadData(i, 1)) / 2

                            Seino_KabeSyuturyokuData1X(Seino_KabeMaisuDataX(1), 1) = CadData(i, 5)
                            '水平長
                            Seino_KabeSyuturyokuData1X(Seino_KabeMaisuDataX(1), 2) = KabeNPair
                            Seino_KabeSyuturyokuData1X(Seino_KabeMaisuDataX(1), 3) = Fix(CadData(i, 5) * KabeNPair * 10) / 100

                            KabeNumber = i
                            JUNKabeSyurui()
                            Seino_KabeSyuturyokuData1X(Seino_KabeMaisuDataX(1), 4) = Syurui

                        ' Floor 2 repeats the floor 1 layout into the Data2 tables.
                        Case 2
                            '-------------------------------------
                            '2階Y
                            '-------------------------------------
                            If Math.Abs(CadData(i, 4) - CadData(i, 2)) < NanameGosa Then GoTo NEXITEM40NN2

                            Seino_KabeMaisuDataY(2) = Seino_KabeMaisuDataY(2) + 1

                            'X座標
                            Seino_KabeSyuturyokuData2Y(Seino_KabeMaisuDataY(2), 0) = (CadData(i, 3) + CadData(i, 1)) / 2
                            '開始端部Y
                            Seino_KabeSyuturyokuData2Y(Seino_KabeMaisuDataY(2), 7) = (CadData(i, 4) + CadData(i, 2)) / 2

                            Seino_KabeSyuturyokuData2Y(Seino_KabeMaisuDataY(2), 1) = CadData(i, 5)
                            '水平長
                            Seino_KabeSyuturyokuData2Y(Seino_KabeMaisuDataY(2), 2) = KabeNPairY2
                            Seino_KabeSyuturyokuData2Y(Seino_KabeMaisuDataY(2), 3) = Fix(CadData(i, 5) * KabeNPairY2 * 10) / 100

                            KabeNumber = i
                            JUNKabeSyurui()
                            Seino_KabeSyuturyokuData2Y(Seino_KabeMaisuDataY(2), 4) = Syurui

NEXITEM40NN2:
                            '-------------------------------------
                            '2階X
                            '-------------------------------------

                            If Math.Abs(CadData(i, 3) - CadData(i, 1)) < NanameGosa Then GoTo NEXITEM40SKIP

                            Seino_KabeMaisuDataX(2) = Seino_KabeMaisuDataX(2) + 1
                            'Y座標
                            Seino_KabeSyuturyokuData2X(Seino_KabeMaisuDataX(2), 0) = (CadData(i, 4) + CadData(i, 2)) / 2
                            '開始端部X
                            Seino_KabeSyuturyokuData2X(Seino_KabeMaisuDataX(2), 7) = (CadData(i, 3) + CadData(i, 1)) / 2

                            Seino_KabeSyuturyokuData2X(Seino_KabeMaisuDataX(2), 1) = CadData(i, 5)
                            '水平長
                            Seino_KabeSyuturyokuData2X(Seino_KabeMaisuDataX(2), 2) = KabeNPair
                            Seino_KabeSyuturyokuData2X(Seino_KabeMaisuDataX(2), 3) = Fix(CadData(i, 5) * KabeNPair * 10) / 100

                            KabeNumber = i
                            JUNKabeSyurui()
                            Seino_KabeSyuturyokuData2X(Seino_KabeMaisuDataX(2), 4) = Syurui

                    End Select
' Rows whose column 8 is neither 1 nor 2 have already changed the sums above but get no table row.
NEXITEM40SKIP:

                End If

            End If

' Every screening jump lands here, so a skipped row changes no sum, center or table; only its flag
' is raised.
JunKabeReSetN0:
JunKabeReSetY20080908: '釣り合い壁と小壁に再分類必要あり20080916

        Next i


        '捩れ集計
        For i = 1 To Seino_KabeMaisuDataY(1)
            ' Distance of each Y-direction wall from the floor's x center of rigidity, which is
            ' final only now that the scan is done.
            Seino_KabeSyuturyokuData1Y(i, 5) = Seino_KabeSyuturyokuData1Y(i, 0) - Seino_GosinX(1)
            ' Torsion term is quantity times distance squared, truncated to whole thousands.
            ' Example: quantity 227.5, distance 1234: 227.5*1522756 = 346426990, and dividing by
            ' 1000 and truncating gives 346426, so 346426000 is stored.
            Seino_KabeSyuturyokuData1Y(i, 6) = Fix(Seino_KabeSyuturyokuData1Y(i, 3) * Seino_KabeSyuturyokuData1Y(i, 5) ^ 2 / 1000) * 1000
            Seino_SumKabeNejiriY(1) = Seino_SumKabeNejiriY(1) + Seino_KabeSyuturyokuData1Y(i, 6)
        Next i

        For i = 1 To Seino_KabeMaisuDataX(1)
            ' X-direction walls measure their distance from the y center, using column 0 (y) of
            ' the X table.
            Seino_KabeSyuturyokuData1X(i, 5) = Seino_KabeSyuturyokuData1X(i, 0) - Seino_GosinY(1)
            Seino_KabeSyuturyokuData1X(i, 6) = Fix(Seino_KabeSyuturyokuData1X(i, 3) * Seino_KabeSyuturyokuData1X(i, 5) ^ 2 / 1000) * 1000
            Seino_SumKabeNejiriX(1) = Seino_SumKabeNejiriX(1) + Seino_KabeSyuturyokuData1X(i, 6)
        Next i

        ' Floor 2 is handled the same way with its own centers.
        For i = 1 To Seino_KabeMaisuDataY(2)
            Seino_KabeSyuturyokuData2Y(i, 5) = Seino_KabeSyuturyokuData2Y(i, 0) - Seino_GosinX(2)
            Seino_KabeSyuturyokuData2Y(i, 6) = Fix(Seino_KabeSyuturyokuData2Y(i, 3) * Seino_KabeSyuturyokuData2Y(i, 5) ^ 2 / 1000) * 1000
            Seino_SumKabeNejiriY(2) = Seino_SumKabeNejiriY(2) + Seino_KabeSyuturyokuData2Y(i, 6)
        Next i

        For i = 1 To Seino_KabeMaisuDataX(2)
            Seino_KabeSyuturyokuData2X(i, 5) = Seino_KabeSyuturyokuData2X(i, 0) - Seino_GosinY(2)
            Seino_KabeSyuturyokuData2X(i, 6) = Fix(Seino_KabeSyuturyokuData2X(i, 3) * Seino_KabeSyuturyokuData2X(i, 5) ^ 2 / 1000) * 1000
            Seino_SumKabeNejiriX(2) = Seino_SumKabeNejiriX(2) + Seino_KabeSyuturyokuData2X(i, 6)
        Next i


        '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
        'リストボックス作成
        '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■

        '0:ASUU
        '1:１階Y
        '2:１階X
        '3:２階Y
        '4:２階X

        'TOTAL KABE RYO
        For i = 1 To 2
            ' Totals are the quantities held in SumKabeRyoX1/Y1 plus this pass's quantities; index
            ' 3 is not filled here and stays at the zero set at the top.
            Seino_SumKabeRyoX(i) = SumKabeRyoX1(i) + Seino_JUNKabeRyoX(i)
            Seino_SumKabeRyoY(i) = SumKabeRyoY1(i) + Seino_JUNKabeRyoY(i)
        Next

        ' Each table is written to ListBox2 as colon-joined text and read back in the list's
        ' order, which then becomes the table's row order.
        ListBox2.Items.Clear()
        For i = 1 To Seino_KabeMaisuDataY(1)
            ' The +200000 offset turns any coordinate from -99999 to 799999 into a positive
            ' six-digit number, so comparing the items as text orders them by that coordinate.
            ListBox2.Items.Add((Seino_KabeSyuturyokuData1Y(i, 0) + 200000) & ":" & (Seino_KabeSyuturyokuData1Y(i, 7) + 200000) & ":" & Seino_KabeSyuturyokuData1Y(i, 1) & ":" & Seino_KabeSyuturyokuData1Y(i, 2) & ":" & Seino_KabeSyuturyokuData1Y(i, 3) & ":" & Seino_KabeSyuturyokuData1Y(i, 4))
        Next i

        iii = 0
        ref = 0

        For i = 1 To Seino_KabeMaisuDataY(1)
            ' Fields are peeled off left to right: the text before the first colon is parsed with
            ' Val, then everything up to that colon is dropped.
            noki = ListBox2.Items(i - 1).ToString
            Seino_KabeSyuturyokuData1Y(i, 0) = Val(Strings.Left(noki, InStr(noki, ":") - 1))
            noki = Mid(noki, InStr(noki, ":") + 1)
            Seino_KabeSyuturyokuData1Y(i, 7) = Val(Strings.Left(noki, InStr(noki, ":") - 1))
            noki = Mid(noki, InStr(noki, ":") + 1)

            For ii = 1 To 3
                Seino_KabeSyuturyokuData1Y(i, ii) = Val(Strings.Left(noki, InStr(noki, ":") - 1))
                noki = Mid(noki, InStr(noki, ":") + 1)
            Next ii

            ' The offsets are removed so the coordinates are back in drawing units.
            Seino_KabeSyuturyokuData1Y(i, 0) = Seino_KabeSyuturyokuData1Y(i, 0) - 200000
            Seino_KabeSyuturyokuData1Y(i, 7) = Seino_KabeSyuturyokuData1Y(i, 7) - 200000
            ' The remainder after five fields is the type text from JUNKabeSyurui, kept as a
            ' string.
            Seino_KabeSyuturyokuData1Y(i, 4) = noki

        Next i


        '１階Ｘ方向 

        ListBox2.Items.Clear()
        For i = 1 To Seino_KabeMaisuDataX(1)
            ' X tables use the same text layout as Y tables.
            ListBox2.Items.Add((Seino_KabeSyuturyokuData1X(i, 0) + 200000) & ":" & (Seino_KabeSyuturyokuData1X(i, 7) + 200000) _
                               & ":" & Seino_KabeSyuturyokuData1X(i, 1) & ":" & Seino_KabeSyuturyokuData1X(i, 2) & ":" & Seino_KabeSyuturyokuData1X(i, 3) & ":" & Seino_KabeSyuturyokuData1X(i, 4))
        Next i

        iii = 0
        ref = 0

        '２７日９９７－２
        For i = 1 To Seino_KabeMaisuDataX(1)
            '２７日９９７－２
            noki = ListBox2.Items(Seino_KabeMaisuDataX(1) - i).ToString
            ' The item read for row i is counted from the end of the list, so X rows come back in
            ' the reverse of the list's order, unlike the Y tables.
            Seino_KabeSyuturyokuData1X(i, 0) = Val(Strings.Left(noki, InStr(noki, ":") - 1))
            noki = Mid(noki, InStr(noki, ":") + 1)
            Seino_KabeSyuturyokuData1X(i, 7) = Val(Strings.Left(noki, InStr(noki, ":") - 1))
            noki = Mid(noki, InStr(noki, ":") + 1)

            For ii = 1 To 3
                Seino_KabeSyuturyokuData1X(i, ii) = Val(Strings.Left(noki, InStr(noki, ":") - 1))
                noki = Mid(noki, InStr(noki, ":") + 1)
            Next ii
            Seino_KabeSyuturyokuData1X(i, 0) = Seino_KabeSyuturyokuData1X(i, 0) - 200000
            Seino_KabeSyuturyokuData1X(i, 7) = Seino_KabeSyuturyokuData1X(i, 7) - 200000
            Seino_KabeSyuturyokuData1X(i, 4) = noki
        Next i


        '２階Y
        ListBox2.Items.Clear()
        For i = 1 To Seino_KabeMaisuDataY(2)
            ' Floor 2's Y table makes the same round trip as floor 1 and is read in list order.
            ListBox2.Items.Add((Seino_KabeSyuturyokuData2Y(i, 0) + 200000) & ":" & (Seino_KabeSyuturyokuData2Y(i, 7) + 200000) & ":" & Seino_KabeSyuturyokuData2Y(i, 1) & ":" & Seino_KabeSyuturyokuData2Y(i, 2) & ":" & Seino_KabeSyuturyokuData2Y(i, 3) & ":" & Seino_KabeSyuturyokuData2Y(i, 4))
        Next i

        iii = 0
        ref = 0

        For i = 1 To Seino_KabeMaisuDataY(2)
            noki = ListBox2.Items(i - 1).ToString
            Seino_KabeSyuturyokuData2Y(i, 0) = Val(Strings.Left(noki, InStr(noki, ":") - 1))
            noki = Mid(noki, InStr(noki, ":") + 1)
            Seino_KabeSyuturyokuData2Y(i, 7) = Val(Strings.Left(noki, InStr(noki, ":") - 1))
            noki = Mid(noki, InStr(noki, ":") + 1)

            For ii = 1 To 3
                Seino_KabeSyuturyokuData2Y(i, ii) = Val(Strings.Left(noki, InStr(noki, ":") - 1))
                noki = Mid(noki, InStr(noki, ":") + 1)
            Next ii

            Seino_KabeSyuturyokuData2Y(i, 0) = Seino_KabeSyuturyokuData2Y(i, 0) - 200000
            Seino_KabeSyuturyokuData2Y(i, 7) = Seino_KabeSyuturyokuData2Y(i, 7) - 200000
            Seino_KabeSyuturyokuData2Y(i, 4) = noki

        Next i


        '２階Ｘ方向 
        ListBox2.Items.Clear()
        For i = 1 To Seino_KabeMaisuDataX(2)
            ListBox2.Items.Add((Seino_KabeSyuturyokuData2X(i, 0) + 200000) & ":" & (Seino_KabeSyuturyokuData2X(i, 7) + 200000) _
                               & ":" & Seino_KabeSyuturyokuData2X(i, 1) & ":" & Seino_KabeSyuturyokuData2X(i, 2) & ":" & Seino_KabeSyuturyokuData2X(i, 3) & ":" & Seino_KabeSyuturyokuData2X(i, 4))
        Next i

        iii = 0
        ref = 0

        For i = 1 To Seino_KabeMaisuDataX(2)
            ' Floor 2's X table is read from the end of the list, like floor 1's.
            noki = ListBox2.Items(Seino_KabeMaisuDataX(2) - i).ToString
            Seino_KabeSyuturyokuData2X(i, 0) = Val(Strings.Left(noki, InStr(noki, ":") - 1))
            noki = Mid(noki, InStr(noki, ":") + 1)
            Seino_KabeSyuturyokuData2X(i, 7) = Val(Strings.Left(noki, InStr(noki, ":") - 1))
            noki = Mid(noki, InStr(noki, ":") + 1)

            For ii = 1 To 3
                Seino_KabeSyuturyokuData2X(i, ii) = Val(Strings.Left(noki, InStr(noki, ":") - 1))
                noki = Mid(noki, InStr(noki, ":") + 1)
            Next ii
            Seino_KabeSyuturyokuData2X(i, 0) = Seino_KabeSyuturyokuData2X(i, 0) - 200000
            Seino_KabeSyuturyokuData2X(i, 7) = Seino_KabeSyuturyokuData2X(i, 7) - 200000
            Seino_KabeSyuturyokuData2X(i, 4) = noki
        Next i
        '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■

        For ii = 1 To 3
            ' Moment sums include the seeds from SumKabeKryoriX/Y, so they become the new totals;
            ' the 5000 distances are defaults replaced below only when a radius exists.
            Seino_SumKabeKryoriX(ii) = wkSumKabeRyoX(ii)    'KABE RYOURYOU
            Seino_SumKabeKryoriY(ii) = wkSumKabeRyoY(ii)    'KABE RYOURYOU
            Seino_KyoyoHensinKyoriX(ii) = 5000              '共用筋交い補正距離
            Seino_KyoyoHensinKyoriY(ii) = 5000              '共用筋交い補正距離

            '--------------------------------------------------
            ' 剛心計算
            '--------------------------------------------------
            If Seino_SumKabeRyoX(ii) = 0 Then
                Seino_DanryokuHankeiX(ii) = 0
            Else
                ' Elastic radius is the square root of both directions' torsion over this
                ' direction's quantity. Example: (4.0e9 + 5.0e9) / 900 = 1.0e7, whose root 3162.27
                ' truncates to 3162.
                Seino_DanryokuHankeiX(ii) = Fix(Math.Sqrt((Seino_SumKabeNejiriX(ii) + Seino_SumKabeNejiriY(ii)) / Seino_SumKabeRyoX(ii)))
            End If

            If Seino_SumKabeRyoY(ii) = 0 Then
                Seino_DanryokuHankeiY(ii) = 0
            Else
                Seino_DanryokuHankeiY(ii) = Fix(Math.Sqrt((Seino_SumKabeNejiriY(ii) + Seino_SumKabeNejiriX(ii)) / Seino_SumKabeRyoY(ii)))
            End If

            ' The X-direction eccentric distance is the y gap between the center of rigidity and
            ' JusinY; the Y direction uses the x gap.
            Seino_HensinKyoriX(ii) = Math.Abs(Seino_GosinY(ii) - JusinY(ii))
            Seino_HensinKyoriY(ii) = Math.Abs(Seino_GosinX(ii) - JusinX(ii))

            If Seino_DanryokuHankeiX(ii) = 0 Then
                '偏心率
                If MaxWidthY2(ii) - MaxWidthY1(ii) = 0 Then
                    Seino_HensinRituX(ii) = 0
                Else
                    ' Without a radius, the ratio falls back to distance over floor width
                    ' MaxWidthY2 - MaxWidthY1, or 0 when that width is zero.
                    Seino_HensinRituX(ii) = Fix(Seino_HensinKyoriX(ii) * 1000 / (MaxWidthY2(ii) - MaxWidthY1(ii))) / 1000
                End If
            Else
                '偏心率
                Seino_HensinRituX(ii) = Fix(Seino_HensinKyoriX(ii) * 1000 / Seino_DanryokuHankeiX(ii)) / 1000
                ' The ratio above is truncated to three decimals, e.g. 500*1000/3162 = 158.1 gives
                ' 0.158; the allowed distance is KyoyoHensinRitu times the radius, truncated.
                Seino_KyoyoHensinKyoriX(ii) = Fix(KyoyoHensinRitu * Seino_DanryokuHankeiX(ii))
            End If

            If Seino_DanryokuHankeiY(ii) = 0 Then
                '偏心率
                If MaxWidthX2(ii) - MaxWidthX1(ii) = 0 Then
                    Seino_HensinRituY(ii) = 0
                Else
                    ' The Y direction uses the X extent MaxWidthX2 - MaxWidthX1 as its fallback
                    ' width.
                    Seino_HensinRituY(ii) = Fix(Seino_HensinKyoriY(ii) * 1000 / (MaxWidthX2(ii) - MaxWidthX1(ii))) / 1000
                End If
            Else
                '偏心率
                Seino_HensinRituY(ii) = Fix(Seino_HensinKyoriY(ii) * 1000 / Seino_DanryokuHankeiY(ii)) / 1000
                Seino_KyoyoHensinKyoriY(ii) = Fix(KyoyoHensinRitu * Seino_DanryokuHankeiY(ii))
            End If

        Next ii
' Reached directly when LineCount is 0; after it, KabeRyoCheck runs in every case and the pen SEN
' is released.
skipKeisan:
        '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
        KabeRyoCheck()
        SEN.Dispose()

        '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■

        If WorkSentakuSyile = 5 Then Exit Sub
        ' When WorkSentakuSyile is 5 the method has already returned. A value of 1 shows the
        ' totals without this pass for floor Kaisu, 9 shows the Seino_ totals that include it, and
        ' any other value leaves the labels as they are.
        If WorkSentakuSyile = 1 Then
            Label壁量Ｘ.Text = Format(SumKabeRyoX1(Kaisu), "0.00")
            Label壁量Ｙ.Text = Format(SumKabeRyoY1(Kaisu), "0.00")
        ElseIf WorkSentakuSyile = 9 Then
            Label壁量Ｘ.Text = Format(Seino_SumKabeRyoX(Kaisu), "0.00")
            Label壁量Ｙ.Text = Format(Seino_SumKabeRyoY(Kaisu), "0.00")
        End If

    End Sub

End Class
