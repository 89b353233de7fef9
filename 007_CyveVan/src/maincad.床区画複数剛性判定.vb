' Toggles a select-all-text setting from a menu item and checks floor sections on floors 1 and 2
' for mixed floor stiffness. The check walks CadData for each floor and section number and finds
' the section's base line. It collects the extent of the section's lines into the shared X_Zahyo
' and Y_Zahyo arrays and widens that extent into a search band in XWidth3 or YWidth3. It then
' calls YukaHaniSanteiXhoko or YukaHaniSanteiYhoko and reads XWidth1 or YWidth1 back to decide
' whether a floor and direction is flagged. Kaisu is overwritten during the scan and restored
' before up to four information messages are shown.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub テキスト全選択ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles テキスト全選択ToolStripMenuItem.Click

        ' The check mark, the Boolean TextSentakuChk and KankyoSettei(98) are set together;
        ' KankyoSettei(98) holds the setting as the text "True" or "False", not as a Boolean.
        If テキスト全選択ToolStripMenuItem.Checked = False Then
            テキスト全選択ToolStripMenuItem.Checked = True
            TextSentakuChk = True
            KankyoSettei(98) = "True"
        Else
            テキスト全選択ToolStripMenuItem.Checked = False
            TextSentakuChk = False
            KankyoSettei(98) = "False"
        End If

    End Sub

    Private Sub 床区画複数剛性判定()
        Dim WkKaisu As Integer
        Dim WkFlgyw As Boolean
        Dim WkSw(,) As Object
        Dim LoopCnt As Integer
        Dim XW1 As Integer
        Dim YW1 As Integer
        Dim BaseNum As Integer = 0
        Dim YukaKukaku As Integer
        Dim KaisuCnt As Integer
        Dim WkStr As String

        ' Kaisu is saved because the base-line search overwrites it with each section's floor and
        ' WkSw is indexed by it; it is put back after the loops.
        WkKaisu = Kaisu
        ' WkSw's first index is the floor (1 or 2) and its second is the direction (1 for X, 2 for
        ' Y); only indices 1 and 2 are ever set below.
        ReDim WkSw(2, 2)
        WkFlgyw = False
        WkStr = ""

        ' The coordinate slots are cleared once, not per section; each pass below reseeds them
        ' when XW1 is 0.
        For LoopCnt = 0 To 7
            X_Zahyo(LoopCnt) = 0
            Y_Zahyo(LoopCnt) = 0
        Next

        For LoopCnt = 0 To 2
            For XW1 = 0 To 2
                WkSw(LoopCnt, XW1) = 0
            Next
        Next

        ' Only floors 1 and 2 are scanned, which matches the four messages at the end.
        For KaisuCnt = 1 To 2

            For YukaKukaku = 1 To YukaKukakuCount

                '◎判定のベースとなる線がないかどうかを判定（◎の下に床区画符号を加算しているので複雑）
                For LoopCnt = 1 To LineCount
                    ' The base line is the last line in CadData order with kind 14, this section
                    ' number in column 9 and this floor in column 8. If none matches, BaseNum,
                    ' Kaisu and WkFlgyw keep the previous section's values (BaseNum starts at 0).
                    If CadData(LoopCnt, 0) = 14 _
                    And CadData(LoopCnt, 9) = YukaKukaku _
                    And CadData(LoopCnt, 8) = KaisuCnt Then
                        BaseNum = LoopCnt
                        Kaisu = KaisuCnt
                        WkFlgyw = False
                        ' WkFlgyw becomes True when the text after the first "◇" in column 14
                        ' contains "+", e.g. "A◇1+2" gives "1+2"; such a section is never flagged
                        ' below.
                        If InStr(CadData(LoopCnt, 14), "◇") > 0 Then
                            WkStr = Mid(CadData(LoopCnt, 14), (InStr(CadData(LoopCnt, 14), "◇") + 1))
                            If InStr(WkStr, "+") > 0 Then
                                WkFlgyw = True
                            End If
                        End If
                    End If
                Next

                '●判定のベースとなる床区画線から、近接する線をサーチ
                XW1 = 0

                ' Column 6 of the base line picks the direction: 1 looks at horizontal lines
                ' (column 2 equals column 4), 2 at vertical lines (column 1 equals column 3).
                ' Lines are matched by section number only, not by floor.
                For LoopCnt = 1 To LineCount
                    '　縦方向に検索
                    '　横線のサーチ
                    If CadData(LoopCnt, 0) = 14 _
                    And CadData(BaseNum, 6) = 1 _
                    And CadData(LoopCnt, 9) = CadData(BaseNum, 9) _
                    And CadData(LoopCnt, 2) = CadData(LoopCnt, 4) Then
                        'Y座標の値は全部同じ
                        If XW1 <> 1 Then
                            ' XW1 is 0 before any line, 1 after a straight line in the base
                            ' direction, and 2 when only other lines have been seen.
                            ' Y_Zahyo(0)/(1) track min and max Y, X_Zahyo(0)/(1) the ends of the
                            ' lowest line and X_Zahyo(2)/(3) those of the highest. Example: a line
                            ' at Y 3000 (x 0–5000) then one at Y 0 (x 0–2000) gives Y 0..3000,
                            ' X(0),X(1)=0,2000 and X(2),X(3)=0,5000.
                            If XW1 = 0 Or Y_Zahyo(0) > CadData(LoopCnt, 2) Then
                                Y_Zahyo(0) = CadData(LoopCnt, 2)
                            End If
                            If XW1 = 0 Or Y_Zahyo(1) < CadData(LoopCnt, 2) Then
                                Y_Zahyo(1) = CadData(LoopCnt, 2)
                            End If
                            XW1 = 1
                            X_Zahyo(0) = CadData(LoopCnt, 1)
                            X_Zahyo(1) = CadData(LoopCnt, 3)
                            X_Zahyo(2) = CadData(LoopCnt, 1)
                            X_Zahyo(3) = CadData(LoopCnt, 3)
                        Else
                            If Y_Zahyo(0) > CadData(LoopCnt, 2) Then
                                Y_Zahyo(0) = CadData(LoopCnt, 2)
                                X_Zahyo(0) = CadData(LoopCnt, 1)
                                X_Zahyo(1) = CadData(LoopCnt, 3)
                            End If
                            If Y_Zahyo(1) < CadData(LoopCnt, 2) Then
                                Y_Zahyo(1) = CadData(LoopCnt, 2)
                                X_Zahyo(2) = CadData(LoopCnt, 1)
                                X_Zahyo(3) = CadData(LoopCnt, 3)
                            End If
                        End If

                    ElseIf CadData(LoopCnt, 0) = 14 _
                    And CadData(BaseNum, 6) = 2 _
                    And CadData(LoopCnt, 9) = CadData(BaseNum, 9) _
                    And CadData(LoopCnt, 1) = CadData(LoopCnt, 3) Then
                        'X座標の値は全部同じ
                        If XW1 <> 1 Then
                            ' Mirror of the horizontal case: X_Zahyo(0)/(1) track min and max X,
                            ' and Y_Zahyo(0..3) hold the ends of the leftmost and rightmost
                            ' vertical lines.
                            If XW1 = 0 Or X_Zahyo(0) > CadData(LoopCnt, 1) Then
                                X_Zahyo(0) = CadData(LoopCnt, 1)
                            End If
                            If XW1 = 0 Or X_Zahyo(1) < CadData(LoopCnt, 1) Then
                                X_Zahyo(1) = CadData(LoopCnt, 1)
                            End If
                            XW1 = 1
                            Y_Zahyo(0) = CadData(LoopCnt, 2)
                            Y_Zahyo(1) = CadData(LoopCnt, 4)
                            Y_Zahyo(2) = CadData(LoopCnt, 2)
                            Y_Zahyo(3) = CadData(LoopCnt, 4)
                        Else

                            If X_Zahyo(0) > CadData(LoopCnt, 1) Then
                                X_Zahyo(0) = CadData(LoopCnt, 1)
                                Y_Zahyo(0) = CadData(LoopCnt, 2)
                                Y_Zahyo(1) = CadData(LoopCnt, 4)
                            End If
                            If X_Zahyo(1) < CadData(LoopCnt, 1) Then
                                X_Zahyo(1) = CadData(LoopCnt, 1)
                                Y_Zahyo(2) = CadData(LoopCnt, 2)
                                Y_Zahyo(3) = CadData(LoopCnt, 4)
                            End If
                        End If

                    ElseIf CadData(LoopCnt, 0) = 14 _
                    And CadData(BaseNum, 6) = 1 _
                    And CadData(LoopCnt, 9) = CadData(BaseNum, 9) Then
                        ' A non-horizontal line of the section only widens the Y range by its
                        ' start Y and leaves the X slots alone; XW1 = 2 lets the next horizontal
                        ' line still reseed all four X slots.
                        If XW1 = 0 Then
                            XW1 = 2
                            Y_Zahyo(0) = CadData(LoopCnt, 2)
                            Y_Zahyo(1) = CadData(LoopCnt, 2)
                        End If
                        If Y_Zahyo(0) > CadData(LoopCnt, 2) Then
                            Y_Zahyo(0) = CadData(LoopCnt, 2)
                        End If
                        If Y_Zahyo(1) < CadData(LoopCnt, 2) Then
                            Y_Zahyo(1) = CadData(LoopCnt, 2)
                        End If

                    ElseIf CadData(LoopCnt, 0) = 14 _
                    And CadData(BaseNum, 6) = 2 _
                    And CadData(LoopCnt, 9) = CadData(BaseNum, 9) Then
                        ' Same for direction 2: a non-vertical line only widens the X range by its
                        ' start X.
                        If XW1 = 0 Then
                            XW1 = 2
                            X_Zahyo(0) = CadData(LoopCnt, 1)
                            X_Zahyo(1) = CadData(LoopCnt, 1)
                        End If
                        If X_Zahyo(0) > CadData(LoopCnt, 1) Then
                            X_Zahyo(0) = CadData(LoopCnt, 1)
                        End If
                        If X_Zahyo(1) < CadData(LoopCnt, 1) Then
                            X_Zahyo(1) = CadData(LoopCnt, 1)
                        End If
                    End If
                Next

                '　横方向に検索
                XW1 = 0
                ' XW1 and YW1 now mark whether the low-edge and high-edge slots are filled, so
                ' only the first differing line on each edge is kept.
                YW1 = 0
                ' Second pass: finds a line on the low edge (slots 4/5) or the high edge (slots
                ' 6/7) whose ends differ from the ones recorded above. Continue For skips an
                ' edge line whose ends match the recorded ones, and the pass goes on to the
                ' lines after it.
                For LoopCnt = 1 To LineCount
                    If CadData(LoopCnt, 0) = 14 _
                    And CadData(BaseNum, 6) = 1 _
                    And CadData(LoopCnt, 9) = CadData(BaseNum, 9) _
                    And CadData(LoopCnt, 2) = CadData(LoopCnt, 4) _
                    And CadData(LoopCnt, 2) = Y_Zahyo(0) Then

                        ' Both ends are compared in order, so the same segment stored with its
                        ' ends swapped counts as a different line.
                        If (X_Zahyo(0) = CadData(LoopCnt, 1)) And (X_Zahyo(1) = CadData(LoopCnt, 3)) Then
                            Continue For
                        Else
                            If XW1 = 0 Then
                                XW1 = 1
                                X_Zahyo(4) = CadData(LoopCnt, 1)
                                X_Zahyo(5) = CadData(LoopCnt, 3)
                            End If
                        End If
                    ElseIf CadData(LoopCnt, 0) = 14 _
                    And CadData(BaseNum, 6) = 1 _
                    And CadData(LoopCnt, 9) = CadData(BaseNum, 9) _
                    And CadData(LoopCnt, 2) = CadData(LoopCnt, 4) _
                    And CadData(LoopCnt, 2) = Y_Zahyo(1) Then

                        If (X_Zahyo(2) = CadData(LoopCnt, 1)) And (X_Zahyo(3) = CadData(LoopCnt, 3)) Then
                            Continue For
                        Else
                            If YW1 = 0 Then
                                YW1 = 1
                                X_Zahyo(6) = CadData(LoopCnt, 1)
                                X_Zahyo(7) = CadData(LoopCnt, 3)
                            End If
                        End If
                    End If

                    ' This is a separate If rather than ElseIf, but the base direction is either 1
                    ' or 2, so at most one of the two blocks matches a line.
                    If CadData(LoopCnt, 0) = 14 _
                    And CadData(BaseNum, 6) = 2 _
                    And CadData(LoopCnt, 9) = CadData(BaseNum, 9) _
                    And CadData(LoopCnt, 1) = CadData(LoopCnt, 3) _
                    And CadData(LoopCnt, 1) = X_Zahyo(0) Then

                        If (Y_Zahyo(0) = CadData(LoopCnt, 2)) And (Y_Zahyo(1) = CadData(LoopCnt, 4)) Then
                            Continue For
                        Else
                            If XW1 = 0 Then
                                XW1 = 1
                                Y_Zahyo(4) = CadData(LoopCnt, 2)
                                Y_Zahyo(5) = CadData(LoopCnt, 4)
                            End If
                        End If
                    ElseIf CadData(LoopCnt, 0) = 14 _
                    And CadData(BaseNum, 6) = 2 _
                    And CadData(LoopCnt, 9) = CadData(BaseNum, 9) _
                    And CadData(LoopCnt, 1) = CadData(LoopCnt, 3) _
                    And CadData(LoopCnt, 1) = X_Zahyo(1) Then

                        If Y_Zahyo(2) = CadData(LoopCnt, 2) And (Y_Zahyo(3) = CadData(LoopCnt, 4)) Then
                            Continue For
                        Else
                            If YW1 = 0 Then
                                YW1 = 1
                                Y_Zahyo(6) = CadData(LoopCnt, 2)
                                Y_Zahyo(7) = CadData(LoopCnt, 4)
                            End If
                        End If
                    End If
                Next

                ' The band is pulled inward from both edges by SakuzuGosa + 10. Example with
                ' SakuzuGosa 5, min Y 1000, max Y 4000: YWidth3(0),(1) = 3985 and YWidth3(2),(3) =
                ' 1015.
                If CadData(BaseNum, 6) = 1 Then
                    '床区画の寸法を得る為、判定基準線から、大きい方へ少し移動してサーチする
                    If Y_Zahyo(0) < Y_Zahyo(1) Then '小さい方へ寸法を得る為、幅を拡大する
                        YWidth3(0) = Y_Zahyo(1) - SakuzuGosa - 10
                        YWidth3(1) = Y_Zahyo(1) - SakuzuGosa - 10
                        YWidth3(2) = Y_Zahyo(0) + SakuzuGosa + 10
                        YWidth3(3) = Y_Zahyo(0) + SakuzuGosa + 10

                    Else
                        ' Reached when min Y is not below max Y, such as when every line lies at
                        ' one Y; the band then reaches outward past that Y on both sides.
                        YWidth3(0) = Y_Zahyo(0) - SakuzuGosa - 10
                        YWidth3(1) = Y_Zahyo(0) - SakuzuGosa - 10
                        YWidth3(2) = Y_Zahyo(1) + SakuzuGosa + 10
                        YWidth3(3) = Y_Zahyo(1) + SakuzuGosa + 10

                    End If
                    ' X limits of ±100000 leave the X direction open, so the Y band alone bounds
                    ' the search.
                    XWidth3(0) = -100000
                    XWidth3(1) = 100000
                    XWidth3(2) = -100000
                    XWidth3(3) = 100000
                    Call YukaHaniSanteiXhoko()
                    If Math.Abs(XWidth1(2) - XWidth1(3)) > 0 Then
                    End If
                    ' The floor and X direction are flagged when XWidth1(4) and XWidth1(5) differ
                    ' and the section has no "+" mark. The row is Kaisu, the floor of the latest
                    ' matched base line, and a flag once set stays set.
                    If Math.Abs(XWidth1(4) - XWidth1(5)) > 0 And WkFlgyw = False Then
                        WkSw(Kaisu, 1) = 1
                    End If
                    If Math.Abs(XWidth1(6) - XWidth1(7)) > 0 Then
                    End If
                ElseIf CadData(BaseNum, 6) = 2 Then
                    ' The X band puts the lower bound in slots 0 and 1 and the upper bound in 2
                    ' and 3, the reverse of the Y band's slot order.
                    If X_Zahyo(0) < X_Zahyo(1) Then
                        XWidth3(0) = X_Zahyo(0) + SakuzuGosa + 10
                        XWidth3(1) = X_Zahyo(0) + SakuzuGosa + 10
                        XWidth3(2) = X_Zahyo(1) - SakuzuGosa - 10
                        XWidth3(3) = X_Zahyo(1) - SakuzuGosa - 10

                    Else
                        XWidth3(0) = X_Zahyo(1) + SakuzuGosa + 10
                        XWidth3(1) = X_Zahyo(1) + SakuzuGosa + 10
                        XWidth3(2) = X_Zahyo(0) - SakuzuGosa - 10
                        XWidth3(3) = X_Zahyo(0) - SakuzuGosa - 10

                    End If
                    ' Y limits of ±100000 leave the Y direction open, so the X band alone bounds
                    ' the search.
                    YWidth3(0) = -100000
                    YWidth3(1) = 100000
                    YWidth3(2) = -100000
                    YWidth3(3) = 100000
                    Call YukaHaniSanteiYhoko()
                    If Math.Abs(YWidth1(2) - YWidth1(3)) > 0 Then
                    End If
                    ' Same rule for the Y direction, using YWidth1(4) and YWidth1(5) after
                    ' YukaHaniSanteiYhoko.
                    If Math.Abs(YWidth1(4) - YWidth1(5)) > 0 And WkFlgyw = False Then
                        WkSw(Kaisu, 2) = 1
                    End If
                    If Math.Abs(YWidth1(6) - YWidth1(7)) > 0 Then
                    End If
                End If

            Next
        Next

        ' Kaisu is restored only after both floors are done, since every section's base search
        ' overwrote it.
        Kaisu = WkKaisu

        ' Each floor and direction shows its message at most once, however many sections set the
        ' flag. The message says a section has three or more floor stiffness types that must be
        ' combined in attribute editing, reached from "呼出1".
        If WkSw(1, 1) = 1 Then
            MessageBox.Show("１階Ｘ方向で、１つの床区画に３種類以上の床剛性が存在します。" & vbCr & vbCr & _
                            "属性編集で、その床剛性を、合成する必要があります。" & vbCr & _
                            "「呼出1」から、合成操作できます。", _
                              "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        If WkSw(1, 2) = 1 Then
            MessageBox.Show("１階Ｙ方向で、１つの床区画に３種類以上の床剛性が存在します。" & vbCr & vbCr & _
                            "属性編集で、その床剛性を、合成する必要があります。" & vbCr & _
                            "「呼出1」から、合成操作できます。", _
                              "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        If WkSw(2, 1) = 1 Then
            MessageBox.Show("２階Ｘ方向で、１つの床区画に３種類以上の床剛性が存在します。" & vbCr & vbCr & _
                            "属性編集で、その床剛性を、合成する必要があります。" & vbCr & _
                            "「呼出1」から、合成操作できます。", _
                              "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        If WkSw(2, 2) = 1 Then
            MessageBox.Show("２階Ｙ方向で、１つの床区画に３種類以上の床剛性が存在します。" & vbCr & vbCr & _
                            "属性編集で、その床剛性を、合成する必要があります。" & vbCr & _
                            "「呼出1」から、合成操作できます。", _
                              "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
    End Sub

End Class
