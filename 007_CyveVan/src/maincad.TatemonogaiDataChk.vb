' Runs a fixed series of sanity checks over the drawing records in CadData and shows a warning
' dialog for each kind of problem found. The checks are chained by labels and GoTo, and each one
' runs whether or not an earlier check warned. In order, they look for records lying more than
' 3000 beyond the combined floor extents, then records outside the KyokaiData boundary rectangle
' or the HyojiZahyo limit, then the labels Bal and OH on the top floor, ポーチ above floor 1 and 吹抜
' on floor 1. Each scan of CadData stops at its first matching record, so each check shows at most
' one dialog. The routine reads shared form state (LineCount, Kaidate, the MaxWidth arrays) and
' may switch on display menu items and call GamenSaihyoji to redraw before it warns.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column use as read here: 0 is a type code, 1 to 4 are endpoint coordinates (X1, Y1, X2, Y2,
    ''' with 1 and 3 compared as X and 2 and 4 as Y), 5 is a label and 8 is the floor number.
    ''' </summary>
    Private Sub TatemonogaiDataChk()

        Dim i As Integer
        ' Direction code of the first out-of-range record, per the comments where it is set: the
        ' tens digit is 1 for left, 2 for right, 3 for below and 4 for above, and 12/13 and 22/23
        ' mark the lower and upper corners.
        Dim Houkou As Object
        Dim LineKaidate As Object
        ' Check box: 0 is min X, 1 is max X, 2 is min Y and 3 is max Y, widened by 3000 on each
        ' side before the scan.
        Dim ChkData(3) As Object
        Dim chk As String = ""
        Dim chkstr As String = ""
        ' After the boundary scan, HoseiX1 and HoseiY1 hold the largest X and Y, and HoseiX2 and
        ' HoseiY2 hold the smallest.
        Dim HoseiX1 As Single = 0
        Dim HoseiX2 As Single = 0
        Dim HoseiY1 As Single = 0
        Dim HoseiY2 As Single = 0


        ' With no records, the routine returns at once, and none of the later checks run either.
        If LineCount = 0 Then
            Exit Sub

            'データが１つも無い時
        End If

        ' If any floor-1 extent is exactly 0, the whole routine returns, so the boundary and label
        ' checks are skipped as well, not only the 3 m check.
        If MaxWidthX1(1) = 0 Or MaxWidthX2(1) = 0 Or MaxWidthY1(1) = 0 Or MaxWidthY2(1) = 0 Then
            Exit Sub

        End If

        '最大範囲
        If Kaidate = 0 Then
            ' Kaidate 0 uses floor 1's extents alone, while 1 and 2 take the smallest minimum and
            ' largest maximum over floors 1–2 or 1–3, so the box encloses every floor.
            ChkData(0) = MaxWidthX1(1)
            ChkData(1) = MaxWidthX2(1)
            ChkData(2) = MaxWidthY1(1)
            ChkData(3) = MaxWidthY2(1)

        ElseIf Kaidate = 1 Then
            If MaxWidthX1(1) < MaxWidthX1(2) Then
                ChkData(0) = MaxWidthX1(1)
            Else
                ChkData(0) = MaxWidthX1(2)
            End If

            If MaxWidthX2(1) > MaxWidthX2(2) Then
                ChkData(1) = MaxWidthX2(1)
            Else
                ChkData(1) = MaxWidthX2(2)
            End If

            If MaxWidthY1(1) < MaxWidthY1(2) Then
                ChkData(2) = MaxWidthY1(1)
            Else
                ChkData(2) = MaxWidthY1(2)
            End If

            If MaxWidthY2(1) > MaxWidthY2(2) Then
                ChkData(3) = MaxWidthY2(1)
            Else
                ChkData(3) = MaxWidthY2(2)
            End If


        ElseIf Kaidate = 2 Then
            If MaxWidthX1(1) < MaxWidthX1(2) Then
                ChkData(0) = MaxWidthX1(1)
            Else
                ChkData(0) = MaxWidthX1(2)
            End If

            ' Folds in floor 3. For example, X1 values of 500, 800 and 200 first give 500 and then
            ' 200.
            If ChkData(0) > MaxWidthX1(3) Then
                ChkData(0) = MaxWidthX1(3)
            End If

            If MaxWidthX2(1) > MaxWidthX2(2) Then
                ChkData(1) = MaxWidthX2(1)
            Else
                ChkData(1) = MaxWidthX2(2)
            End If
            If ChkData(1) < MaxWidthX2(3) Then
                ChkData(1) = MaxWidthX2(3)
            End If


            If MaxWidthY1(1) < MaxWidthY1(2) Then
                ChkData(2) = MaxWidthY1(1)
            Else
                ChkData(2) = MaxWidthY1(2)
            End If

            If ChkData(2) > MaxWidthY1(3) Then
                ChkData(2) = MaxWidthY1(3)
            End If


            If MaxWidthY2(1) > MaxWidthY2(2) Then
                ChkData(3) = MaxWidthY2(1)
            Else
                ChkData(3) = MaxWidthY2(2)
            End If

            If ChkData(3) < MaxWidthY2(3) Then
                ChkData(3) = MaxWidthY2(3)
            End If

        End If
        '最大範囲


        ChkData(0) = ChkData(0) - 3000
        ChkData(1) = ChkData(1) + 3000
        ChkData(2) = ChkData(2) - 3000
        ChkData(3) = ChkData(3) + 3000

        ' ChkData has just been widened by 3000 per side, which is the 3 m in the warning, so a
        ' record trips only when an endpoint lies more than 3000 outside the union of the floor
        ' extents. Indices run from 0 through LineCount inclusive.
        For i = 0 To LineCount


            ' Only these type codes are tested by this check; the boundary check further down
            ' tests every record.
            If CadData(i, 0) = 1 Or CadData(i, 0) = 2 Or CadData(i, 0) = 21 _
                    Or CadData(i, 0) = 5 Or CadData(i, 0) = 51 Or CadData(i, 0) = 500 Then
                LineKaidate = CadData(i, 8)
                ' The sides are tested left, right, below, then above. The inner test adds the
                ' 3000 back, so it compares against the unwidened extent: with a min Y of 1000,
                ' ChkData(2) is -2000, and a Y of 500 (less than 1000) turns code 10 into 12.
                If CadData(i, 1) < ChkData(0) Or CadData(i, 3) < ChkData(0) Then
                    Houkou = 10 '左
                    If CadData(i, 2) < ChkData(2) + 3000 Or CadData(i, 4) < ChkData(2) + 3000 Then
                        Houkou = 12 '左下
                    ElseIf CadData(i, 2) > ChkData(3) - 3000 Or CadData(i, 4) > ChkData(3) - 3000 Then
                        Houkou = 13 '左上
                    End If
                    ' Leaves the loop at the first hit, so only one record is reported, and
                    ' LineKaidate holds that record's floor.
                    GoTo ChkMsg

                ElseIf CadData(i, 1) > ChkData(1) Or CadData(i, 3) > ChkData(1) Then
                    Houkou = 20 '右
                    If CadData(i, 2) < ChkData(2) + 3000 Or CadData(i, 4) < ChkData(2) + 3000 Then
                        Houkou = 22 '右下
                    ElseIf CadData(i, 2) > ChkData(3) - 3000 Or CadData(i, 4) > ChkData(3) - 3000 Then
                        Houkou = 23 '右上
                    End If
                    GoTo ChkMsg

                ElseIf CadData(i, 2) < ChkData(2) Or CadData(i, 4) < ChkData(2) Then
                    Houkou = 30 '下
                    If CadData(i, 1) < ChkData(0) + 3000 Or CadData(i, 3) < ChkData(0) + 3000 Then
                        Houkou = 12 '左下
                    ElseIf CadData(i, 1) > ChkData(1) - 3000 Or CadData(i, 3) > ChkData(1) - 3000 Then
                        Houkou = 22 '右下
                    End If
                    GoTo ChkMsg


                ElseIf CadData(i, 2) > ChkData(3) Or CadData(i, 4) > ChkData(3) Then
                    Houkou = 40 '上
                    If CadData(i, 1) < ChkData(0) + 3000 Or CadData(i, 3) < ChkData(0) + 3000 Then
                        Houkou = 13 '左上

                    ElseIf CadData(i, 1) > ChkData(1) - 3000 Or CadData(i, 3) > ChkData(1) - 3000 Then
                        Houkou = 23 '右上
                    End If
                    GoTo ChkMsg

                End If
            End If

        Next i
        ' No record is out of range, so the message is skipped and control goes on to the boundary
        ' check.
        GoTo ChkJump

ChkMsg:

        ' The message prefix is chosen by floor (1–3) and by direction. A floor outside 1–3 shows
        ' nothing and falls through to ChkJump.
        If LineKaidate = 1 Then
            If Houkou = 10 Then
                chk = "１階で、建物外周より左方向に、"
            ElseIf Houkou = 12 Then
                chk = "１階で、建物外周より左下方向に、"
            ElseIf Houkou = 13 Then
                chk = "１階で、建物外周より左上方向に、"
            ElseIf Houkou = 20 Then
                chk = "１階で、建物外周より右方向に、"
            ElseIf Houkou = 22 Then
                chk = "１階で、建物外周より右下方向に、"
            ElseIf Houkou = 23 Then
                chk = "１階で、建物外周より右上方向に、"
            ElseIf Houkou = 30 Then
                chk = "１階で、建物外周より下方向に、"
            ElseIf Houkou = 40 Then
                chk = "１階で、建物外周より上方向に、"
            Else
                GoTo ChkJump

            End If

            ' Switches on the 3 m perimeter line display and redraws before the dialog appears. If
            ' the display was already on, it does not redraw.
            If 建物外周３ｍ線表示ToolStripMenuItem.Checked = False Then
                建物外周３ｍ線表示ToolStripMenuItem.Checked = True
                GamenSaihyoji()
            End If


            MessageBox.Show(chk & vbCr & "３ｍ以上離れて、壁等が存在しています。" & vbCr & vbCr & _
                            "不適切な入力では、ないでしょうか？", _
                "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)


        ElseIf LineKaidate = 2 Then

            If Houkou = 10 Then
                chk = "２階で、建物外周より左方向に、"
            ElseIf Houkou = 12 Then
                chk = "２階で、建物外周より左下方向に、"
            ElseIf Houkou = 13 Then
                chk = "２階で、建物外周より左上方向に、"
            ElseIf Houkou = 20 Then
                chk = "２階で、建物外周より右方向に、"
            ElseIf Houkou = 22 Then
                chk = "２階で、建物外周より右下方向に、"
            ElseIf Houkou = 23 Then
                chk = "２階で、建物外周より右上方向に、"
            ElseIf Houkou = 30 Then
                chk = "２階で、建物外周より下方向に、"
            ElseIf Houkou = 40 Then
                chk = "２階で、建物外周より上方向に、"
            Else
                GoTo ChkJump
            End If

            If 建物外周３ｍ線表示ToolStripMenuItem.Checked = False Then
                建物外周３ｍ線表示ToolStripMenuItem.Checked = True
                GamenSaihyoji()
            End If

            MessageBox.Show(chk & vbCr & "３ｍ以上離れて、壁等が存在しています。" & vbCr & vbCr & _
                            "不適切な入力では、ないでしょうか？", _
                "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)


        ElseIf LineKaidate = 3 Then

            If Houkou = 10 Then
                chk = "３階で、建物外周より左方向に、"
            ElseIf Houkou = 12 Then
                chk = "３階で、建物外周より左下方向に、"
            ElseIf Houkou = 13 Then
                chk = "３階で、建物外周より左上方向に、"
            ElseIf Houkou = 20 Then
                chk = "３階で、建物外周より右方向に、"
            ElseIf Houkou = 22 Then
                chk = "３階で、建物外周より右下方向に、"
            ElseIf Houkou = 23 Then
                chk = "３階で、建物外周より右上方向に、"
            ElseIf Houkou = 30 Then
                chk = "３階で、建物外周より下方向に、"
            ElseIf Houkou = 40 Then
                chk = "３階で、建物外周より上方向に、"
            Else
                GoTo ChkJump
            End If

            If 建物外周３ｍ線表示ToolStripMenuItem.Checked = False Then
                建物外周３ｍ線表示ToolStripMenuItem.Checked = True
                GamenSaihyoji()
            End If

            MessageBox.Show(chk & vbCr & "３ｍ以上離れて、壁等が存在しています。" & vbCr & vbCr & _
                            "不適切な入力では、ないでしょうか？", _
                "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End If


ChkJump:

        '座標範囲線のチェック

        If KyokaiData(1, 0) = 1000 Then

            ' Builds the boundary rectangle from rows 1–4. Row 1 seeds both the maximum and the
            ' minimum from its first point, then every point of every row widens them; for
            ' example, X values of 0 and 9000 give HoseiX2 0 and HoseiX1 9000.
            For i = 1 To 4
                If i = 1 Then
                    HoseiX1 = Val(KyokaiData(1, 1))
                    HoseiX2 = Val(KyokaiData(1, 1))
                    HoseiY1 = Val(KyokaiData(1, 2))
                    HoseiY2 = Val(KyokaiData(1, 2))

                    If HoseiX1 < Val(KyokaiData(1, 3)) Then
                        HoseiX1 = Val(KyokaiData(1, 3))
                    End If

                    If HoseiX2 > Val(KyokaiData(1, 3)) Then
                        HoseiX2 = Val(KyokaiData(1, 3))
                    End If

                    If HoseiY1 < Val(KyokaiData(1, 4)) Then
                        HoseiY1 = Val(KyokaiData(1, 4))
                    End If

                    If HoseiY2 > Val(KyokaiData(1, 4)) Then
                        HoseiY2 = Val(KyokaiData(1, 4))
                    End If

                Else
                    If HoseiX1 < Val(KyokaiData(i, 1)) Then
                        HoseiX1 = Val(KyokaiData(i, 1))
                    End If

                    If HoseiX2 > Val(KyokaiData(i, 1)) Then
                        HoseiX2 = Val(KyokaiData(i, 1))
                    End If

                    If HoseiX1 < Val(KyokaiData(i, 3)) Then
                        HoseiX1 = Val(KyokaiData(i, 3))
                    End If

                    If HoseiX2 > Val(KyokaiData(i, 3)) Then
                        HoseiX2 = Val(KyokaiData(i, 3))
                    End If

                    If HoseiY1 < Val(KyokaiData(i, 2)) Then
                        HoseiY1 = Val(KyokaiData(i, 2))
                    End If

                    If HoseiY2 > Val(KyokaiData(i, 2)) Then
                        HoseiY2 = Val(KyokaiData(i, 2))
                    End If

                    If HoseiY1 < Val(KyokaiData(i, 4)) Then
                        HoseiY1 = Val(KyokaiData(i, 4))
                    End If

                    If HoseiY2 > Val(KyokaiData(i, 4)) Then
                        HoseiY2 = Val(KyokaiData(i, 4))
                    End If
                End If
            Next i


            ' Every record is tested, whatever its type, and any single coordinate outside the
            ' rectangle sends control to the warning.
            For i = 0 To LineCount

                If Val(CadData(i, 1)) > HoseiX1 Or Val(CadData(i, 1)) < HoseiX2 Then
                    GoTo Jump1

                ElseIf Val(CadData(i, 3)) > HoseiX1 Or Val(CadData(i, 3)) < HoseiX2 Then
                    GoTo Jump1

                ElseIf Val(CadData(i, 2)) > HoseiY1 Or Val(CadData(i, 2)) < HoseiY2 Then
                    GoTo Jump1

                ElseIf Val(CadData(i, 4)) > HoseiY1 Or Val(CadData(i, 4)) < HoseiY2 Then
                    GoTo Jump1

                End If

            Next i
            GoTo Jump2


        Else
            ' Without a boundary row marked 1000, the limit is plus or minus HyojiZahyo on each
            ' coordinate, tested on the absolute value.
            For i = 0 To LineCount

                If Math.Abs(CadData(i, 1)) > HyojiZahyo Or Math.Abs(CadData(i, 2)) > HyojiZahyo _
                    Or Math.Abs(CadData(i, 3)) > HyojiZahyo Or Math.Abs(CadData(i, 4)) > HyojiZahyo Then
                    GoTo Jump1

                End If

            Next i

            GoTo Jump2


        End If


Jump1:  'メッセージ
        ' i is reused as a flag: it becomes 1 when either display item had to be switched on, so
        ' the screen is redrawn only once.
        i = 0
        If 表示座標範囲線表示ToolStripMenuItem.Checked = False Then
            表示座標範囲線表示ToolStripMenuItem.Checked = True
            i = 1
        End If
        If 建物外周３ｍ線表示ToolStripMenuItem.Checked = False Then
            建物外周３ｍ線表示ToolStripMenuItem.Checked = True
            i = 1
        End If


        If i = 1 Then
            GamenSaihyoji()
        End If


        MessageBox.Show("表示座標範囲線より外部に床・壁等が存在しています。" & vbCr & vbCr &
        "不適切な入力では、ないでしょうか？" & vbCr & vbCr &
        "「編集」「表示座標範囲線外削除」で削除が、可能です。",
        "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
' Reached both after the boundary warning and directly when all records lie inside.
Jump2:

        For i = 0 To LineCount
            chkstr = ""
            ' Only labels that Val reads as 0, which includes any text not starting with digits,
            ' are copied to chkstr; other labels leave it empty so they cannot match.
            If (CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 500) _
                            And Val(CadData(i, 5)) = 0 Then

                chkstr = CadData(i, 5)

            End If

            ' The match is exact and case-sensitive, and only on the top floor, Kaidate + 1. The
            ' first such record is reported.
            If (CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 500) _
                            And chkstr = "Bal" And CadData(i, 8) = Kaidate + 1 Then
                LineKaidate = CadData(i, 8)
                GoTo JumpBal

                'データ中に"Bal"のバランスが有るか？

            End If

        Next i

        ' No Bal found, so control skips to the OH check.
        GoTo JumpBalEnd

JumpBal:  '「Bal」が存在する時

        ' The message says a balcony on this floor would sit at the roof position of that floor.
        If LineKaidate = 1 Then
            MessageBox.Show("１階に、「Bal」が存在しています。" & vbCr & vbCr & _
            "これは、１階屋根の位置に、バルコニーが存在することになるので、不適切な入力です。" & vbCr & vbCr &
            "操作説明書「バルコニーと小屋裏物置面積」を参照後、削除するか、室名を変更してください。",
    "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf LineKaidate = 2 Then
            MessageBox.Show("２階に、「Bal」が存在しています。" & vbCr & vbCr & _
            "これは、２階屋根の位置に、バルコニーが存在することになるので、不適切な入力です。" & vbCr & vbCr &
            "操作説明書「バルコニーと小屋裏物置面積」を参照後、削除するか、室名を変更してください。",
    "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf LineKaidate = 3 Then
            MessageBox.Show("３階に、「Bal」が存在しています。" & vbCr & vbCr & _
            "これは、３階屋根の位置に、バルコニーが存在することになるので、不適切な入力です。" & vbCr & vbCr &
            "操作説明書「バルコニーと小屋裏物置面積」を参照後、削除するか、室名を変更してください。",
    "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

JumpBalEnd:

        ' The same label scan as the Bal check, now for OH.
        For i = 0 To LineCount
            chkstr = ""
            If (CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 500) _
                            And Val(CadData(i, 5)) = 0 Then

                chkstr = CadData(i, 5)

            End If


            ' OH is accepted in six spellings (upper, lower and mixed case, in half- and
            ' full-width letters), again only on the top floor.
            If (CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 500) _
                            And (chkstr = "OH" Or chkstr = "oh" Or chkstr = "Oh" Or _
                                 chkstr = "ＯＨ" Or chkstr = "ｏｈ" Or chkstr = "Ｏｈ") _
                            And CadData(i, 8) = Kaidate + 1 Then


                LineKaidate = CadData(i, 8)
                GoTo JumpBalOH

            End If

        Next i

        GoTo JumpBalOHEnd

JumpBalOH:  '「OH」」が存在する時

        If LineKaidate = 1 Then
            MessageBox.Show("１階に、「OH」が存在しています。" & vbCr & vbCr & _
            "これは、１階屋根の位置に、オーバーハングが存在することになるので、不適切な入力です。" & vbCr & vbCr & _
            "削除するか、室名を変更してください。",
           "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        ElseIf LineKaidate = 2 Then
            MessageBox.Show("２階に、「OH」が存在しています。" & vbCr & vbCr & _
            "これは、２階屋根の位置に、オーバーハングが存在することになるので、不適切な入力です。" & vbCr & vbCr & _
            "削除するか、室名を変更してください。",
  "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        ElseIf LineKaidate = 3 Then
            MessageBox.Show("３階に、「OH」が存在しています。" & vbCr & vbCr & _
            "これは、３階屋根の位置に、オーバーハングが存在することになるので、不適切な入力です。" & vbCr & vbCr & _
            "削除するか、室名を変更してください。",
    "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

JumpBalOHEnd:

        For i = 0 To LineCount
            chkstr = ""
            If (CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 500) _
                            And Val(CadData(i, 5)) = 0 Then

                chkstr = CadData(i, 5)

            End If

            ' ポーチ is accepted in full-width and half-width katakana, on any floor above 1.
            If (CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 500) _
                            And (chkstr = "ポーチ" Or chkstr = "ﾎﾟｰﾁ") _
                            And CadData(i, 8) > 1 Then


                LineKaidate = CadData(i, 8)
                GoTo JumpPoach

            End If

        Next i

        GoTo JumpPoachEnd

JumpPoach:  'ポーチが２階、３階に存在する時

        If LineKaidate = 1 Then
        ElseIf LineKaidate = 2 Then
            MessageBox.Show("２階に、「ポーチ」が存在しています。" & vbCr & vbCr & _
            "これは、２階の位置に、ポーチが存在することになるので、不適切な入力です。" & vbCr & vbCr & _
            "削除するか、室名を変更してください。",
          "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf LineKaidate = 3 Then
            MessageBox.Show("３階に、「ポーチ」が存在しています。" & vbCr & vbCr & _
            "これは、３階の位置に、ポーチが存在することになるので、不適切な入力です。" & vbCr & vbCr & _
            "削除するか、室名を変更してください。",
  "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

JumpPoachEnd:

        For i = 0 To LineCount
            chkstr = ""
            If (CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 500) _
                            And Val(CadData(i, 5)) = 0 Then

                chkstr = CadData(i, 5)

            End If

            ' 吹抜 is reported only on floor 1.
            If (CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 500) _
                            And chkstr = "吹抜" And CadData(i, 8) = 1 Then

                LineKaidate = CadData(i, 8)
                GoTo JumpFkn

            End If

        Next i
        ' This is the last check; when no 吹抜 is on floor 1 the routine returns here, so the
        ' warning below does not run.
        Exit Sub

JumpFkn:  '吹抜が１階に存在する時

        If LineKaidate = 1 Then
            MessageBox.Show("１階に、「吹抜」が存在しています。" & vbCr & vbCr & _
            "これは、１階に吹抜が存在することになるので、不適切な入力です。" & vbCr & vbCr & _
            "削除するか、室名を変更してください。",
          "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub


End Class
