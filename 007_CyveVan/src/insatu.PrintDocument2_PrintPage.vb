' Page handlers for two print documents on the insatu form. Each page is drawn by calling the
' form's drawing routines on the page Graphics, and form-level counters decide what the next call
' prints. PrintDocument2 prints the 床倍率 sheets, using INSATUKURUKAESI to alternate between 2階 and
' 1階 across calls. PrintDocument3 either prints the 直下 sheets or steps INSATUNO through drawings
' 31 to 33, repeating each one per MMkai value and skipping any drawing whose checkbox is off. The
' last page of PrintDocument2 and of the 31 to 33 sequence sets HDprint, INSATUNO, MMkai and the
' other counters back to their starting values.
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports Microsoft.VisualBasic.PowerPacks.Printing
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.PrinterObjectConstants
Imports System.Drawing.Drawing2D
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub PrintDocument2_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage

        ' When Kaidate is 0, only the 1階 sheet is printed, as a single page.
        If Kaidate = 0 Then
            ヘッダー作図２(e.Graphics) '性能表示単式モード用に注意
            性能表示床倍率１階(e.Graphics)
            性能表示床小屋梁継手仕口チェック(e.Graphics)

            ' Put the shared print state back to its starting values so the next job begins at the
            ' first page.
            HDprint = 1
            INSATUNO = 1
            INSATUHOKO = 1 '印刷する方向　1:縦　2:横
            INSATUKURUKAESI = 1

            MMkai = 1   'Ｍ文字タイトル表示用
            SyuturyokuHoko = 1
            YukaKukakuHoko = 1
            PrintMaisu = 1
            PrintSetugoChk = 0


            e.HasMorePages = False

        ElseIf INSATUKURUKAESI = 1 Then

            ヘッダー作図２(e.Graphics)
            '性能表示単式モード用に注意
            性能表示床倍率２階(e.Graphics)
            性能表示床小屋梁継手仕口チェック(e.Graphics)
            ' Recording that 2階 has been printed sends the next call to the Else branch, which
            ' prints 1階. When Kaidate is not 0, a job therefore prints 2階 and then 1階 on two
            ' pages.
            INSATUKURUKAESI = 2

            e.HasMorePages = True
        Else
            ヘッダー作図２(e.Graphics)
            '性能表示単式モード用に注意
            性能表示床倍率１階(e.Graphics)
            性能表示床小屋梁継手仕口チェック(e.Graphics)

            INSATUKURUKAESI = 1

            HDprint = 1
            INSATUNO = 1
            INSATUHOKO = 1 '印刷する方向　1:縦　2:横
            INSATUKURUKAESI = 1

            MMkai = 1   'Ｍ文字タイトル表示用
            SyuturyokuHoko = 1
            YukaKukakuHoko = 1
            PrintMaisu = 1

            e.HasMorePages = False
            PrintSetugoChk = 0

        End If


    End Sub
    Private Sub PrintDocument3_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument3.PrintPage
        ' With Check直下率 on, only the 直下 sheets print, one page for each MMkai value.
        If Check直下率.Checked = True Then
            ヘッダー直下壁作図(e.Graphics)
            直下平面図凡例作図Ａ３(e.Graphics)
            グリッド作図Ａ３(e.Graphics)
            一般床作図(e.Graphics)

            部屋線消去作図(e.Graphics)
            直下壁柱作図(e.Graphics)
            グリッド作図Ａ３取止(e.Graphics)
            ' Example: with Kaidate = 2, pages are drawn for MMkai 1, 2 and 3, and the job stops
            ' on the page where MMkai equals 3. This branch leaves MMkai at Kaidate + 1.
            If MMkai = Kaidate + 1 Then

                e.HasMorePages = False


            Else

                MMkai = MMkai + 1
                e.HasMorePages = True

            End If

        Else
' Jumping back here lets the Select run again after INSATUNO changes within the same PrintPage
' call. This way a drawing whose checkbox is off yields no page of its own.
SaiKeisan:
            ' Select Case True runs the first Case whose condition is True, so INSATUNO picks the
            ' drawing.
            Select Case True

                Case INSATUNO = 31  '1:平面図
                    If Check平面図.Checked = True Then

                        ヘッダー作図(e.Graphics)
                        平面図凡例作図Ａ３(e.Graphics)
                        グリッド作図Ａ３(e.Graphics)
                        性能表示床作図(e.Graphics)
                        一般床作図(e.Graphics)
                        部屋線消去作図(e.Graphics)
                        小屋裏物置作図(e.Graphics)
                        重心剛心作図(e.Graphics)
                        平面図基点表示(e.Graphics)
                        壁率比ライン作図(e.Graphics) '壁率比ラインをセットする
                        壁柱作図(e.Graphics)
                        通り芯表示(e.Graphics)
                        制震金具表示(e.Graphics)
                        グリッド作図Ａ３取止(e.Graphics)
                        ' After the last floor of drawing 31, decide whether drawing 32 or 33
                        ' follows.
                        If MMkai = Kaidate + 1 Then
                            MMkai = 1
                            ' The job ends here when the 金物 plan will not print (N値 unchecked, or
                            ' 平面図金物 unchecked) and Check性能平面図 is also off.
                            If (CheckＮ値一覧.Checked = False Or (CheckＮ値一覧.Checked = True And Check平面図金物.Checked = False)) And Check性能平面図.Checked = False Then
                                HDprint = 1
                                INSATUHOKO = 1 '印刷する方向　1:縦　2:横
                                INSATUKURUKAESI = 1
                                MMkai = 1   'Ｍ文字タイトル表示用
                                SyuturyokuHoko = 1
                                YukaKukakuHoko = 1
                                INSATUNO = 31  '1:平面図
                                PrintMaisu = 1
                                e.HasMorePages = False
                                PrintSetugoChk = 0

                            Else
                                INSATUKURUKAESI = 1
                                ' The next page starts at 32. If 32's checkboxes are off, its Else
                                ' branch moves on to 33 within that same call.
                                INSATUNO = INSATUNO + 1
                                e.HasMorePages = True

                            End If

                        Else
                            MMkai = MMkai + 1
                            e.HasMorePages = True

                        End If

                    Else
                        INSATUNO = INSATUNO + 1
                        GoTo SaiKeisan

                    End If

                Case INSATUNO = 32  '平面図金物
                    ' Drawing 32 needs both CheckＮ値一覧 and Check平面図金物 to be on, which matches the
                    ' test used in case 31.
                    If CheckＮ値一覧.Checked = True And Check平面図金物.Checked = True Then
                        ヘッダー作図(e.Graphics)
                        金物平面図作成(e.Graphics)
                        グリッド作図Ａ３(e.Graphics)
                        性能表示床作図(e.Graphics)
                        一般床作図2(e.Graphics)
                        部屋線消去作図(e.Graphics)
                        接合金物平面表示(e.Graphics)
                        壁柱作図(e.Graphics)
                        通り芯表示(e.Graphics)
                        制震金具表示(e.Graphics)
                        グリッド作図Ａ３取止(e.Graphics)

                        If MMkai = Kaidate + 1 Then

                            ' After the last floor, the job either ends or continues with drawing
                            ' 33, restarting MMkai at 1.
                            If Check性能平面図.Checked = False Then

                                HDprint = 1
                                INSATUHOKO = 1
                                INSATUKURUKAESI = 1
                                MMkai = 1
                                SyuturyokuHoko = 1
                                YukaKukakuHoko = 1
                                INSATUNO = 31
                                PrintMaisu = 1
                                e.HasMorePages = False
                                PrintSetugoChk = 0

                            Else

                                MMkai = 1
                                INSATUKURUKAESI = 1
                                INSATUNO = INSATUNO + 1
                                e.HasMorePages = True

                            End If

                        Else

                            MMkai = MMkai + 1
                            e.HasMorePages = True

                        End If


                    Else

                        INSATUNO = INSATUNO + 1
                        GoTo SaiKeisan

                    End If
                Case INSATUNO = 33 '性能表示平面図
                    If Check性能平面図.Checked = True Then

                        ' HDprint is 2 only while this drawing's header is drawn; the branches
                        ' below set it back to 1.
                        HDprint = 2
                        ヘッダー作図(e.Graphics)
                        ' JUNKabeHyojiCHK is True only during the drawing calls for this sheet and
                        ' is cleared right after them.
                        JUNKabeHyojiCHK = True
                        性能表示平面図(e.Graphics)
                        グリッド作図Ａ３(e.Graphics)
                        性能表示床作図(e.Graphics)
                        一般床作図(e.Graphics)
                        部屋線消去作図(e.Graphics)
                        小屋裏物置作図(e.Graphics)
                        重心剛心作図(e.Graphics)
                        壁柱作図(e.Graphics)
                        通り芯表示(e.Graphics)
                        グリッド作図Ａ３取止(e.Graphics)
                        JUNKabeHyojiCHK = False
                        If MMkai = Kaidate + 1 Then

                            HDprint = 1
                            INSATUHOKO = 1
                            INSATUKURUKAESI = 1
                            MMkai = 1
                            SyuturyokuHoko = 1
                            YukaKukakuHoko = 1
                            INSATUNO = 31
                            PrintMaisu = 1
                            e.HasMorePages = False
                            PrintSetugoChk = 0

                        Else

                            MMkai = MMkai + 1
                            e.HasMorePages = True

                        End If

                    Else

                        ' With Check性能平面図 off, the state is reset and control jumps back with
                        ' INSATUNO = 31. The Select then runs case 31 again in this same call,
                        ' drawing on this page and setting HasMorePages anew.
                        HDprint = 1
                        INSATUHOKO = 1
                        INSATUKURUKAESI = 1
                        MMkai = 1
                        SyuturyokuHoko = 1
                        YukaKukakuHoko = 1
                        INSATUNO = 31
                        PrintMaisu = 1
                        PrintSetugoChk = 0
                        e.HasMorePages = False
                        GoTo SaiKeisan

                    End If
                ' Any other INSATUNO value jumps back to SaiKeisan without changing any state.
                Case Else
                    GoTo SaiKeisan
            End Select

        End If


    End Sub
End Class
