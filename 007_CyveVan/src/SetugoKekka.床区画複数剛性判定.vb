' Checks each floor zone on levels 1 and 2 and shows one message per level and direction where a
' zone needs its floor rigidity types combined. For each zone, the code picks a representative
' wall row and finds the two outermost wall lines parallel to that row's direction. It then
' narrows a band just inside those lines and calls YukaHaniSanteiXhoko or YukaHaniSanteiYhoko. The
' span those calls leave in XWidth1 or YWidth1 decides whether the zone is flagged. The form's
' Kaisu, X_Zahyo, Y_Zahyo, XWidth3 and YWidth3 serve as working state, and only Kaisu is restored
' at the end.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class SetugoKekka
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Nothing is returned; results reach the user only as message boxes, and CheckTable is local,
	''' so each call starts with no flags.
	''' </summary>
	Private Sub 床区画複数剛性判定()
        Dim KaisuMoto As Integer
        Dim j As Integer
        Dim k As Integer
        Dim KaisuForLoop As Integer
        Dim YukaKukakuForLoop As Integer
        Dim CadDataIndex1 As Integer = 0
        Dim CadDataIndex2 As Integer
        Dim CadDataIndex3 As Integer
        Dim KabeSiteiNaiyou As String
        Dim BreakFlag As Boolean
        Dim Flag As Integer

		' 検討データ総当たりチェックと同じ様な感じでやります。
        KaisuMoto = Kaisu
        ' Indexed as (level, direction): level 1 or 2, and direction 1 for X or 2 for Y. Row and
        ' column 0 are never set to 1, and the 0/1 values are compared loosely under Option Strict
        ' Off.
        Dim CheckTable(2, 2) As Object
        BreakFlag = False
        KabeSiteiNaiyou = ""

        ' Cleared once per call, not per zone, so slots 4 to 7 keep an earlier zone's values when
        ' the end-position scan finds no new line for them.
        For j = 0 To 7
            X_Zahyo(j) = 0
            Y_Zahyo(j) = 0
        Next

        For k = 0 To 2
            For j = 0 To 2
                CheckTable(k, j) = 0
            Next
        Next

        ' まず、２階検討の時にもチェックを行う
        ' １階の床区画が、２階で壁の区切りになっていても
        ' 複数床剛性情報を表示する必要があります。

        For KaisuForLoop = 1 To 2
            ' まず、床区画ぶんで、ループを回します。
            For YukaKukakuForLoop = 1 To Module1.YukaKukakuCount
                ' 床区画の検討用テーブルを作ります。
                For CadDataIndex2 = 1 To Module1.LineCount
                    ' 壁・縦枠データで、同じ床区画、同じ階の時
                    If (Module1.CadData(CadDataIndex2, 0) = 14) And (Module1.CadData(CadDataIndex2, 9) = YukaKukakuForLoop) And (Module1.CadData(CadDataIndex2, 8) = KaisuForLoop) Then
                        ' CadDataIndex1 ends as the last matching row of this zone and level. If
                        ' no row matches, it and Kaisu keep the previous zone's values (row 0 on
                        ' the first zone), and that row's column 6 still picks the direction
                        ' below.
                        CadDataIndex1 = CadDataIndex2
                        Kaisu = KaisuForLoop
                        ' BreakFlag is reset on every matching row, so only the last matching
                        ' row's ◇ text decides whether this zone may be flagged.
                        BreakFlag = False

                        ' ◇で分割します。
                        If InStr(CadData(CadDataIndex2, 14), "◇") > 0 Then
                            ' Example: text "A◇B+C" gives "B+C" after the first ◇, which contains
                            ' "+" and so blocks the flag for this zone.
                            KabeSiteiNaiyou = Mid(CadData(CadDataIndex2, 14), InStr(CadData(CadDataIndex2, 14), "◇") + 1)
                            If InStr(KabeSiteiNaiyou, "+") > 0 Then
                                BreakFlag = True
                            End If
                        End If
                    End If
                Next

                ' 床区画の両端の壁ラインを求めます。
                k = 0
                ' Rows here are matched by zone number only, not by level, so wall lines of both
                ' levels with this zone number bound the zone.
                For CadDataIndex3 = 1 To Module1.LineCount
                    ' 壁・縦枠データで、同じ壁種別、同じ床区画、Ｙ座標が同じ時
                    If (Module1.CadData(CadDataIndex3, 0) = 14) And (Module1.CadData(CadDataIndex1, 6) = 1) And (Module1.CadData(CadDataIndex3, 9) = Module1.CadData(CadDataIndex1, 9)) And (Module1.CadData(CadDataIndex3, 2) = Module1.CadData(CadDataIndex3, 4)) Then
                        ' The first parallel line seeds both extremes. Y_Zahyo(0) then keeps the
                        ' lowest y with its x span in X_Zahyo(0),(1), and Y_Zahyo(1) keeps the
                        ' highest with its span in X_Zahyo(2),(3); lines at y 0, 910 and 3640
                        ' leave 0 and 3640.
                        If k = 0 Then
                            k = 1
                            Y_Zahyo(0) = Module1.CadData(CadDataIndex3, 2)
                            Y_Zahyo(1) = Module1.CadData(CadDataIndex3, 2)
                            X_Zahyo(0) = Module1.CadData(CadDataIndex3, 1)
                            X_Zahyo(1) = Module1.CadData(CadDataIndex3, 3)
                            X_Zahyo(2) = Module1.CadData(CadDataIndex3, 1)
                            X_Zahyo(3) = Module1.CadData(CadDataIndex3, 3)
                        Else
                            ' ２本目
                            If Y_Zahyo(0) > Module1.CadData(CadDataIndex3, 2) Then
                                Y_Zahyo(0) = Module1.CadData(CadDataIndex3, 2)
                                X_Zahyo(0) = Module1.CadData(CadDataIndex3, 1)
                                X_Zahyo(1) = Module1.CadData(CadDataIndex3, 3)
                            End If
                            ' １本目
                            If Y_Zahyo(1) < Module1.CadData(CadDataIndex3, 2) Then
                                Y_Zahyo(1) = Module1.CadData(CadDataIndex3, 2)
                                X_Zahyo(2) = Module1.CadData(CadDataIndex3, 1)
                                X_Zahyo(3) = Module1.CadData(CadDataIndex3, 3)
                            End If
                        End If
                    ElseIf (Module1.CadData(CadDataIndex3, 0) = 14) And (Module1.CadData(CadDataIndex1, 6) = 2) And (Module1.CadData(CadDataIndex3, 9) = Module1.CadData(CadDataIndex1, 9)) And (Module1.CadData(CadDataIndex3, 1) = Module1.CadData(CadDataIndex3, 3)) Then
                        ' Mirror of the horizontal case: X_Zahyo(0) and (1) end as the leftmost
                        ' and rightmost vertical lines, with their y spans in Y_Zahyo(0),(1) and
                        ' (2),(3).
                        If k = 0 Then
                            k = 1
                            X_Zahyo(0) = Module1.CadData(CadDataIndex3, 1)
                            X_Zahyo(1) = Module1.CadData(CadDataIndex3, 1)
                            Y_Zahyo(0) = Module1.CadData(CadDataIndex3, 2)
                            Y_Zahyo(1) = Module1.CadData(CadDataIndex3, 4)
                            Y_Zahyo(2) = Module1.CadData(CadDataIndex3, 2)
                            Y_Zahyo(3) = Module1.CadData(CadDataIndex3, 4)
                        Else
                            ' ２本目
                            If X_Zahyo(0) > Module1.CadData(CadDataIndex3, 1) Then
                                X_Zahyo(0) = Module1.CadData(CadDataIndex3, 1)
                                Y_Zahyo(0) = Module1.CadData(CadDataIndex3, 2)
                                Y_Zahyo(1) = Module1.CadData(CadDataIndex3, 4)
                            End If
                            ' １本目
                            If X_Zahyo(1) < Module1.CadData(CadDataIndex3, 1) Then
                                X_Zahyo(1) = Module1.CadData(CadDataIndex3, 1)
                                Y_Zahyo(2) = Module1.CadData(CadDataIndex3, 2)
                                Y_Zahyo(3) = Module1.CadData(CadDataIndex3, 4)
                            End If
                        End If
                    ElseIf (Module1.CadData(CadDataIndex3, 0) = 14) And (Module1.CadData(CadDataIndex1, 6) = 1) And (Module1.CadData(CadDataIndex3, 9) = Module1.CadData(CadDataIndex1, 9)) Then
                        ' A line not parallel to the direction only widens the extremes by its
                        ' start point and leaves the stored spans alone. Because k stays 0, a
                        ' later parallel line still reseeds every slot.
                        If Y_Zahyo(0) > Module1.CadData(CadDataIndex3, 2) Then
                            Y_Zahyo(0) = Module1.CadData(CadDataIndex3, 2)
                        End If
                        If Y_Zahyo(1) < Module1.CadData(CadDataIndex3, 2) Then
                            Y_Zahyo(1) = Module1.CadData(CadDataIndex3, 2)
                        End If
                    ElseIf (Module1.CadData(CadDataIndex3, 0) = 14) And (Module1.CadData(CadDataIndex1, 6) = 2) And (Module1.CadData(CadDataIndex3, 9) = Module1.CadData(CadDataIndex1, 9)) Then
                        If X_Zahyo(0) > Module1.CadData(CadDataIndex3, 1) Then
                            X_Zahyo(0) = Module1.CadData(CadDataIndex3, 1)
                        End If
                        If X_Zahyo(1) < Module1.CadData(CadDataIndex3, 1) Then
                            X_Zahyo(1) = Module1.CadData(CadDataIndex3, 1)
                        End If
                    End If
                Next

                ' 座標を更新して終了位置を特定します。
                k = 0
                ' k marks the first other line found on the low edge and Flag the first on the
                ' high edge, so slots 4,5 and 6,7 each take at most one line per zone.
                Flag = 0
                For CadDataIndex3 = 1 To Module1.LineCount
                    ' 壁・縦枠データで、同じ壁種別、同じ床区画、Ｙ座標が同じ時
                    If (Module1.CadData(CadDataIndex3, 0) = 14) And (Module1.CadData(CadDataIndex1, 6) = 1) And (Module1.CadData(CadDataIndex3, 9) = Module1.CadData(CadDataIndex1, 9)) And (Module1.CadData(CadDataIndex3, 2) = Module1.CadData(CadDataIndex3, 4)) And (Module1.CadData(CadDataIndex3, 2) = Y_Zahyo(0)) Then
                        ' Reaching the line already recorded as the extreme ends the whole scan,
                        ' so only rows stored before it in CadData can fill slots 4 to 7.
                        If (X_Zahyo(0) = Module1.CadData(CadDataIndex3, 1)) And (X_Zahyo(1) = Module1.CadData(CadDataIndex3, 3)) Then
                            Exit For
                        End If
                        If k = 0 Then
                            k = 1
                            X_Zahyo(4) = CadData(CadDataIndex3, 1)
                            X_Zahyo(5) = CadData(CadDataIndex3, 3)
                        End If
                    ElseIf (Module1.CadData(CadDataIndex3, 0) = 14) And (Module1.CadData(CadDataIndex1, 6) = 1) And (Module1.CadData(CadDataIndex3, 9) = Module1.CadData(CadDataIndex1, 9)) And (Module1.CadData(CadDataIndex3, 2) = Module1.CadData(CadDataIndex3, 4)) And (Module1.CadData(CadDataIndex3, 2) = Y_Zahyo(1)) Then
                        If (X_Zahyo(2) = Module1.CadData(CadDataIndex3, 1)) And (X_Zahyo(3) = Module1.CadData(CadDataIndex3, 3)) Then
                            Exit For
                        End If
                        If Flag = 0 Then
                            Flag = 1
                            X_Zahyo(6) = CadData(CadDataIndex3, 1)
                            X_Zahyo(7) = CadData(CadDataIndex3, 3)
                        End If
                    End If

                    ' This check runs for every row as well, but it and the horizontal check
                    ' require different values in column 6, so only one of them can match within a
                    ' zone.
                    If (Module1.CadData(CadDataIndex3, 0) = 14) And (Module1.CadData(CadDataIndex1, 6) = 2) And (Module1.CadData(CadDataIndex3, 9) = Module1.CadData(CadDataIndex1, 9)) And (Module1.CadData(CadDataIndex3, 1) = Module1.CadData(CadDataIndex3, 3)) And (Module1.CadData(CadDataIndex3, 1) = X_Zahyo(0)) Then
                        If (Y_Zahyo(0) = Module1.CadData(CadDataIndex3, 2)) And (Y_Zahyo(1) = Module1.CadData(CadDataIndex3, 4)) Then
                            Exit For
                        End If
                        If k = 0 Then
                            k = 1
                            Y_Zahyo(4) = CadData(CadDataIndex3, 2)
                            Y_Zahyo(5) = CadData(CadDataIndex3, 4)
                        End If
                    ElseIf (Module1.CadData(CadDataIndex3, 0) = 14) And (Module1.CadData(CadDataIndex1, 6) = 2) And (Module1.CadData(CadDataIndex3, 9) = Module1.CadData(CadDataIndex1, 9)) And (Module1.CadData(CadDataIndex3, 1) = Module1.CadData(CadDataIndex3, 3)) And (Module1.CadData(CadDataIndex3, 1) = X_Zahyo(1)) Then
                        If (Y_Zahyo(2) = Module1.CadData(CadDataIndex3, 2)) And (Y_Zahyo(3) = Module1.CadData(CadDataIndex3, 4)) Then
                            Exit For
                        End If
                        If Flag = 0 Then
                            Flag = 1
                            Y_Zahyo(6) = CadData(CadDataIndex3, 2)
                            Y_Zahyo(7) = CadData(CadDataIndex3, 4)
                        End If
                    End If
                Next

                ' 縦横で結果が変わってきます。
                ' 各区画の終端座標を求めて始端座標と比較します
                If Module1.CadData(CadDataIndex1, 6) = 1 Then
                    If Y_Zahyo(0) < Y_Zahyo(1) Then
                        ' The band is pulled inward from both outer lines by SakuzuGosa plus 10.
                        ' Example: Y_Zahyo 0 and 3640 with SakuzuGosa 5 give 3625 in entries 0,1
                        ' and 15 in entries 2,3.
                        YWidth3(0) = Y_Zahyo(1) - SakuzuGosa - 10
                        YWidth3(1) = Y_Zahyo(1) - SakuzuGosa - 10
                        YWidth3(2) = Y_Zahyo(0) + SakuzuGosa + 10
                        YWidth3(3) = Y_Zahyo(0) + SakuzuGosa + 10
                    Else
                        YWidth3(0) = Y_Zahyo(0) - SakuzuGosa - 10
                        YWidth3(1) = Y_Zahyo(0) - SakuzuGosa - 10
                        YWidth3(2) = Y_Zahyo(1) + SakuzuGosa + 10
                        YWidth3(3) = Y_Zahyo(1) + SakuzuGosa + 10
                    End If
                    ' X is opened to ±100000, so the band runs the full length along the walls.
                    XWidth3(0) = -100000
                    XWidth3(1) = 100000
                    XWidth3(2) = -100000
                    XWidth3(3) = 100000
                    Call YukaHaniSanteiXhoko()

                    If Math.Abs(XWidth1(2) - XWidth1(3)) > 0 Then
                    End If

                    ' Only a nonzero gap between XWidth1(4) and (5), as left by
                    ' YukaHaniSanteiXhoko, flags X for the current Kaisu level, and only when
                    ' BreakFlag is clear.
                    If Math.Abs(XWidth1(4) - XWidth1(5)) > 0 Then
                        If BreakFlag = False Then
                            CheckTable(Kaisu, 1) = 1
                        End If
                    End If

                    If Math.Abs(XWidth1(6) - XWidth1(7)) > 0 Then
                    End If
                ElseIf Module1.CadData(CadDataIndex1, 6) = 2 Then
                    ' The Y case mirrors X: the band is pulled in from the leftmost and rightmost
                    ' vertical lines, and Y is left open to ±100000.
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
                    YWidth3(0) = -100000
                    YWidth3(1) = 100000
                    YWidth3(2) = -100000
                    YWidth3(3) = 100000
                    Call YukaHaniSanteiYhoko()

                    If Math.Abs(YWidth1(2) - YWidth1(3)) > 0 Then
                    End If
                    ' Flags Y for the current level in the same way, reading YWidth1(4) and (5)
                    ' after YukaHaniSanteiYhoko.
                    If Math.Abs(YWidth1(4) - YWidth1(5)) > 0 Then
                        If BreakFlag = False Then
                            CheckTable(Kaisu, 2) = 1
                        End If
                    End If
                    If Math.Abs(YWidth1(6) - YWidth1(7)) > 0 Then
                    End If
                End If
            Next
        Next

        ' Kaisuを元に戻します。
        Kaisu = KaisuMoto

        ' Messages come after both loops, so each level and direction is reported at most once,
        ' however many zones flagged it.
        If CheckTable(1, 1) = 1 Then
            Call MessageBox.Show("１階Ｘ方向で、１つの床区画に３種類以上の床剛性が存在します。" & vbCr & vbCr & "属性編集で、その床剛性を、合成する必要があります。" & vbCr & "「呼出1」から、合成操作できます。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        If CheckTable(1, 2) = 1 Then
            Call MessageBox.Show("１階Ｙ方向で、１つの床区画に３種類以上の床剛性が存在します。" & vbCr & vbCr & "属性編集で、その床剛性を、合成する必要があります。" & vbCr & "「呼出1」から、合成操作できます。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        If CheckTable(2, 1) = 1 Then
            Call MessageBox.Show("２階Ｘ方向で、１つの床区画に３種類以上の床剛性が存在します。" & vbCr & vbCr & "属性編集で、その床剛性を、合成する必要があります。" & vbCr & "「呼出1」から、合成操作できます。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        If CheckTable(2, 2) = 1 Then
            Call MessageBox.Show("２階Ｙ方向で、１つの床区画に３種類以上の床剛性が存在します。" & vbCr & vbCr & "属性編集で、その床剛性を、合成する必要があります。" & vbCr & "「呼出1」から、合成操作できます。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If

	End Sub
End Class
