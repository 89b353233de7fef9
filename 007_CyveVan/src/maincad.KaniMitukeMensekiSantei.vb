' Part of the main CAD form, with two routines that work on form-level state rather than
' parameters. The first computes simplified X and Y area values for each floor from the MaxWidth
' extents and the KakuSunpo dimensions. It builds these from the top floor down and writes them to
' six labels. The second copies the current selection's coordinates and attributes into the shared
' WWWork array, disables the main menus and panels, and opens the zokuseihensyu form.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    '簡易耐力壁面積算定

    Private Sub KaniMitukeMensekiSantei()

        Dim i As Integer
        ' For each floor, these hold the X and Y portions worked out with the next lower floor's
        ' height term; that lower floor subtracts them from its running total.
        Dim KaniCalcKabe(3) As Object
        Dim TempCalcKabe(3) As Object

        ' Both result group boxes are shown only when floor 1 has a nonzero extent in X and in Y;
        ' And does not short-circuit, so both differences are always evaluated.
        If MaxWidthX1(1) - MaxWidthX2(1) <> 0 And MaxWidthY1(1) - MaxWidthY2(1) <> 0 Then
            GroupBox19.Visible = True
            GroupBox20.Visible = True
        Else
            GroupBox19.Visible = False
            GroupBox20.Visible = False
        End If

        ' Every index is reset so that floors skipped by the jump below add zero to the lower
        ' floors' totals.
        For i = 0 To 3
            KaniMitukeMensekiY(i) = 0
            KaniMitukeMensekiX(i) = 0
            TempCalcKabe(i) = 0
            KaniCalcKabe(i) = 0
        Next



        ' WKaidate picks the top floor to compute: 0 starts at floor 1, 1 starts at floor 2, and 2
        ' or any other value starts at floor 3.
        Select Case WKaidate


            Case 0
                GoTo G1kai

            Case 1
                GoTo G2kai

            Case 2

        End Select


        If MaxWidthX1(3) - MaxWidthX2(3) <> 0 And MaxWidthY1(3) - MaxWidthY2(3) <> 0 Then
            ' Width times a height term, plus the KakuSunpo(2,2)*KakuSunpo(2,3) product, is
            ' divided by 10000, truncated with Fix, then divided by 100; e.g. 9100*5000 =
            ' 45,500,000 → 4550 → 45.50. The Y value uses the X extent, and the X value uses the Y
            ' extent.
            KaniMitukeMensekiY(3) = Fix((Math.Abs(MaxWidthX2(3) - MaxWidthX1(3)) * (KakuSunpo(2, 1) + KakuSunpo(2, 2) - KakuSunpo(0, 0) - KakuSunpo(1, 0) - KakuSunpo(2, 0) - 1350) + (KakuSunpo(2, 2) * KakuSunpo(2, 3))) / 10000) / 100
            KaniMitukeMensekiX(3) = Fix((Math.Abs(MaxWidthY2(3) - MaxWidthY1(3)) * (KakuSunpo(2, 1) + KakuSunpo(2, 2) - KakuSunpo(0, 0) - KakuSunpo(1, 0) - KakuSunpo(2, 0) - 1350) + (KakuSunpo(2, 2) * KakuSunpo(2, 3))) / 10000) / 100
            ' This is the same width times floor 2's height term, without the extra product; floor
            ' 2 subtracts it from floor 3's total before adding its own area.
            TempCalcKabe(3) = Fix(Math.Abs(MaxWidthX2(3) - MaxWidthX1(3)) * (KakuSunpo(1, 1) + KakuSunpo(1, 2) - KakuSunpo(0, 0) - KakuSunpo(1, 0) - KakuSunpo(2, 0) - 1350) / 10000) / 100
            KaniCalcKabe(3) = Fix(Math.Abs(MaxWidthY2(3) - MaxWidthY1(3)) * (KakuSunpo(1, 1) + KakuSunpo(1, 2) - KakuSunpo(0, 0) - KakuSunpo(1, 0) - KakuSunpo(2, 0) - 1350) / 10000) / 100
        End If

G2kai:
        If MaxWidthX1(2) - MaxWidthX2(2) <> 0 And MaxWidthY1(2) - MaxWidthY2(2) <> 0 Then
            ' Floor 2's total is floor 3's total, minus floor 3's portion at floor 2's height,
            ' plus floor 2's own area; if floor 3 was skipped or has zero extent, both are 0 and
            ' only floor 2's own area remains.
            KaniMitukeMensekiY(2) = KaniMitukeMensekiY(3) - TempCalcKabe(3) + Fix((Math.Abs(MaxWidthX2(2) - MaxWidthX1(2)) * (KakuSunpo(1, 1) + KakuSunpo(1, 2) - KakuSunpo(0, 0) - KakuSunpo(1, 0) - 1350) + (KakuSunpo(1, 2) * KakuSunpo(1, 3))) / 10000) / 100
            KaniMitukeMensekiX(2) = KaniMitukeMensekiX(3) - KaniCalcKabe(3) + Fix((Math.Abs(MaxWidthY2(2) - MaxWidthY1(2)) * (KakuSunpo(1, 1) + KakuSunpo(1, 2) - KakuSunpo(0, 0) - KakuSunpo(1, 0) - 1350) + (KakuSunpo(1, 2) * KakuSunpo(1, 3))) / 10000) / 100
            ' Floor 2's width times floor 1's height term, which floor 1 subtracts again.
            TempCalcKabe(2) = Fix(Math.Abs(MaxWidthX2(2) - MaxWidthX1(2)) * (KakuSunpo(0, 1) + KakuSunpo(0, 2) - KakuSunpo(0, 0) - KakuSunpo(1, 0) - 1350) / 10000) / 100
            KaniCalcKabe(2) = Fix(Math.Abs(MaxWidthY2(2) - MaxWidthY1(2)) * (KakuSunpo(0, 1) + KakuSunpo(0, 2) - KakuSunpo(0, 0) - KakuSunpo(1, 0) - 1350) / 10000) / 100
        End If

G1kai:
        If MaxWidthX1(1) - MaxWidthX2(1) <> 0 And MaxWidthY1(1) - MaxWidthY2(1) <> 0 Then
            ' Floor 1 closes the cascade the same way; a floor with zero extent keeps 0, and the
            ' floor below it starts from that 0.
            KaniMitukeMensekiY(1) = KaniMitukeMensekiY(2) - TempCalcKabe(2) + Fix((Math.Abs(MaxWidthX2(1) - MaxWidthX1(1)) * (KakuSunpo(0, 1) + KakuSunpo(0, 2) - KakuSunpo(0, 0) - 1350) + (KakuSunpo(0, 2) * KakuSunpo(0, 3))) / 10000) / 100
            KaniMitukeMensekiX(1) = KaniMitukeMensekiX(2) - KaniCalcKabe(2) + Fix((Math.Abs(MaxWidthY2(1) - MaxWidthY1(1)) * (KakuSunpo(0, 1) + KakuSunpo(0, 2) - KakuSunpo(0, 0) - 1350) + (KakuSunpo(0, 2) * KakuSunpo(0, 3))) / 10000) / 100
        End If

        ' All six labels are written on every call, so floors above the WKaidate start show 0.00.
        Label簡易１階Ｘ面積.Text = Format(KaniMitukeMensekiX(1), "0.00")
        Label簡易１階Ｙ面積.Text = Format(KaniMitukeMensekiY(1), "0.00")
        Label簡易２階Ｘ面積.Text = Format(KaniMitukeMensekiX(2), "0.00")
        Label簡易２階Ｙ面積.Text = Format(KaniMitukeMensekiY(2), "0.00")
        Label簡易３階Ｘ面積.Text = Format(KaniMitukeMensekiX(3), "0.00")
        Label簡易３階Ｙ面積.Text = Format(KaniMitukeMensekiY(3), "0.00")

    End Sub


    Private Sub 属性編集()

        ' WorkStyle 35 skips copying selection data and goes straight to opening the form, so
        ' WWWork keeps its earlier contents.
        If WorkStyle = 35 Then
            GoTo G35kai
        End If

        ' Each branch puts the selection coordinates WWxx1, WWxx2, WWyy1, WWyy2 into WWWork(0..3)
        ' and category-specific values into WWWork(4..6). The routine instead exits without
        ' opening the form when nothing is selected (WWorkLine 0 or all selection counts 0).
        If WorkSentakuSyile = 1 Then     '対象が"壁"

            If WWorkLine <> 0 Then
                WWWork(0) = WWxx1
                WWWork(1) = WWxx2
                WWWork(2) = WWyy1
                WWWork(3) = WWyy2
                WWWork(4) = CadData(WWorkLine, 9)
                WWWork(5) = CadData(WWorkLine, 10)
                WWWork(6) = CadData(WWorkLine, 11)

            Else

                Exit Sub

            End If

        ElseIf WorkSentakuSyile = 0 Then         '対象が部屋/バルコニー

            ' A record whose CadData column 0 is 1 proceeds even when all selection counts are
            ' zero.
            If CadData(WWorkLine, 0) = 1 Then

            Else

                If SentakuKaku4Count = 0 And SentakuKaku3Count = 0 And SentakuTakakuYukaCount = 0 Then
                    Exit Sub
                End If

            End If

            WWWork(0) = WWxx1
            WWWork(1) = WWxx2
            WWWork(2) = WWyy1
            WWWork(3) = WWyy2

            WWWork(4) = Situmei
            WWWork(5) = YukaZokuSei
            WWWork(6) = SitumeiHyoji


        ElseIf WorkSentakuSyile = 6 Then     '対象が"柱・束等"

            If SentakuKaku4Count = 0 And SentakuKaku3Count = 0 Then
                Exit Sub
            End If

            WWWork(0) = WWxx1
            WWWork(1) = WWxx2
            WWWork(2) = WWyy1
            WWWork(3) = WWyy2
            WWWork(4) = KoyaTakasa
            WWWork(5) = TaiyoPanel

        ElseIf WorkSentakuSyile = 3 Then     '対象が"芯々・内法寸法線"

            ' Only the start point is copied here, so WWWork(1) and WWWork(3) keep earlier values;
            ' WWWork(4) is refreshed only for record type 400.
            If WWorkLine <> 0 Then
                WWWork(0) = WWxx1
                WWWork(2) = WWyy1
                If CadData(WWorkLine, 0) = 400 Then
                    WWWork(4) = CadData(WWorkLine, 11)
                End If

            Else

                Exit Sub

            End If


        ElseIf WorkSentakuSyile = 4 Then     '対象が"建具"

            If WWorkLine <> 0 Then

                WWWork(0) = WWxx1
                WWWork(1) = WWxx2
                WWWork(2) = WWyy1
                WWWork(3) = WWyy2

            Else

                Exit Sub

            End If

        ElseIf WorkSentakuSyile = 8 Then     '対象が"方位記号"

            ' Only WWWork(4) is updated for this category.
            If WWorkLine <> 0 Then
                WWWork(4) = CadData(WWorkLine, 5)
            Else
                Exit Sub
            End If

        ElseIf WorkSentakuSyile = 9 Then     '対象が"寸法記入"

            If WWorkLine <> 0 Then

                WWWork(0) = WWxx1
                WWWork(1) = WWxx2
                WWWork(2) = WWyy1
                WWWork(3) = WWyy2
                WWWork(4) = CadData(WWorkLine, 5)
                WWWork(5) = CadData(WWorkLine, 9)        '求積値
                WWWork(6) = CadData(WWorkLine, 10)        '平米変換

            Else

                Exit Sub

            End If

        ElseIf WorkSentakuSyile = 10 Then     '対象が"文字入力"

            If SentakuKaku4Count = 0 And SentakuKaku3Count = 0 Then
                Exit Sub
            End If

            WWWork(0) = WWxx1
            WWWork(1) = WWxx2
            WWWork(2) = WWyy1
            WWWork(3) = WWyy2

        ElseIf WorkSentakuSyile = 11 Then     '対象が"建具または紙面記号"

            If WWorkLine <> 0 Then
                ' Type 12 copies the coordinates and column 9, and type 13 copies only column 10;
                ' any other type copies nothing but still opens the form.
                If CadData(WWorkLine, 0) = 12 Then
                    WWWork(0) = WWxx1
                    WWWork(1) = WWxx2
                    WWWork(2) = WWyy1
                    WWWork(3) = WWyy2
                    WWWork(4) = CadData(WWorkLine, 9)
                ElseIf CadData(WWorkLine, 0) = 13 Then
                    WWWork(4) = CadData(WWorkLine, 10)
                End If
            Else
                Exit Sub
            End If


        ElseIf WorkSentakuSyile = 12 Then     '対象が"熱貫流率境界線"

            If WWorkLine <> 0 Then
                WWWork(0) = WWxx1
                WWWork(1) = WWxx2
                WWWork(2) = WWyy1
                WWWork(3) = WWyy2
            Else
                Exit Sub
            End If
        ElseIf WorkSentakuSyile = 13 Then     '対象が"構造体"

            ' This branch copies without testing WWorkLine or the selection counts.
            WWWork(0) = WWxx1
            WWWork(1) = WWxx2
            WWWork(2) = WWyy1
            WWWork(3) = WWyy2
            WWWork(4) = KabetyoData(WWorkLine, 6)

        Else

            ' Any other category ends the routine without opening the form.
            Exit Sub

        End If

G35kai:
        ' ZokuseiHensyuChk is cleared on every path that reaches here, including the early exit
        ' just below.
        ZokuseiHensyuChk = 0

        ' When this flag is True, the menus stay enabled and the form is not shown.
        If ZokuseiHensyuFormChk = True Then
            Exit Sub
        End If

        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        通り芯編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        ツールToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        ' With the menus, both group boxes and the toolstrip disabled, no other command can start
        ' from the main form while the editor is open.
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False

        ToolStrip1.Enabled = False
        ' For WorkStyle 35, no timer starts and drawFlag is set False; otherwise Timer1 runs at a
        ' 500 ms interval.
        If WorkStyle <> 35 Then
            Timer1.Enabled = True
            Timer1.Interval = 500
        Else
            drawFlag = False
        End If

        ' Show opens the form modelessly, so this routine returns at once while the editor stays
        ' open.
        zokuseihensyu.Show()

    End Sub

End Class
