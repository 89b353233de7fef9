' Checks wall quantity, eccentricity and wall balance for the X and Y directions on every floor
' from 0 to Kaidate. It reads values already held in shared fields and shows a pass (○), fail (×)
' or not-checked (－) mark with the governing value and floor in ListView3. The checks run in
' order: wall quantity, eccentricity (A-1, B-1), then the wall-ratio checks (A-2, B-2), which run
' only when the matching eccentricity check fails. When JisinTiikiChk and TaisinBaratukiChk are
' both 1, a stricter path adds the both-end sufficiency and seismic wall quantity checks and a
' fourth display row. Marks for A-1, B-1, A-2 and B-2 are copied to JisinKentoCHK, and the wall
' ratio ratios are written into JusokuKabeRitu.
Partial Public Class keisan_kekka
    Inherits Form

    Sub HokoZenkaiHantei()
        ' skb layout: indexes 0–5 hold the marks for A-1, B-1, A-2, B-2, X both-end and Y
        ' both-end, and each value sits at index+6. Indexes 12–15 hold the seismic wall quantity
        ' mark and value for X then Y. Indexes 16–19 hold the wall quantity mark and value for X
        ' then Y.
        Dim skb(19) As String
        Dim sk As Object, sk2 As Object, tmp As Object
        Dim sk_moji As Object
        Dim i As Integer

        '*****************************
        'sk_moji  : 検定結果印字用変数
        '*****************************
        '初期化
        For i = 0 To 5
            ' Marks start as "－" and values as empty, so any check that is skipped still displays
            ' as not checked.
            skb(i) = "－"
            skb(i + 6) = ""
        Next
        skb(16) = "－"
        skb(17) = ""
        skb(18) = "－"
        skb(19) = ""
        '*****************************


        '------------------------------------------
        '[ X方向検定 ]
        '------------------------------------------

        '------------------------------------------
        '<壁量> 'skb(16)
        '------------------------------------------

        '
        '必要壁量が0の場合は検定不要
        For sk = 0 To Kaidate
            ' A zero required quantity on any floor, in either direction, skips every check and
            ' jumps straight to the display with placeholders. This also keeps both wall quantity
            ' loops from dividing by zero.
            If HituyoKabeRyoX(sk + 1) = 0 Or HituyoKabeRyoY(sk + 1) = 0 Then GoTo 検討終了0
        Next

        ' The mark passes only if every floor's sum of walls meets its required amount.
        skb(16) = "○"
        tmp = 10 : sk_moji = ""
        For sk = 0 To Kaidate
            If HituyoKabeRyoX(sk + 1) > SumKabeRyoX1(sk + 1) Then skb(16) = "×"
            ' The ratio is truncated to two decimals. For example, sum 12.345 and required 10
            ' gives Fix(123.45) = 123, so 1.23.
            sk2 = Fix(SumKabeRyoX1(sk + 1) * 100 / HituyoKabeRyoX(sk + 1)) / 100
            ' Tracks the smallest ratio, starting from 10. If every floor's ratio is 10 or more,
            ' the result shows "10.00" with no floor label.
            If tmp > sk2 Then
                tmp = sk2
                ' Only floors 0–2 get a label. On a higher floor the previous label is kept.
                If sk = 0 Then sk_moji = " (1F)"
                If sk = 1 Then sk_moji = " (2F)"
                If sk = 2 Then sk_moji = " (3F)"
            End If
        Next
        skb(16 + 1) = Format(tmp, "0.00") & sk_moji


        '------------------------------------------
        '<(A-1)> 'skb(0)
        '------------------------------------------

        skb(0) = "○"
        tmp = -1 : sk_moji = ""
        For sk = 0 To Kaidate
            ' The rate is rounded up to two decimals unless the excess is under 0.001. For 0.301,
            ' Fix(30.1 + 0.9) = 31 gives 0.31. For 0.3005, Fix(30.95) = 30 gives 0.30.
            If Fix(HensinRituX(sk + 1) * 100 + 0.9) / 100 > KyoyoHensinRitu Then skb(0) = "×"
            ' The largest raw rate is tracked, starting from -1, and it is rounded the same way
            ' only when displayed.
            If tmp < HensinRituX(sk + 1) Then
                tmp = HensinRituX(sk + 1)
                If sk = 0 Then sk_moji = " (1F)"
                If sk = 1 Then sk_moji = " (2F)"
                If sk = 2 Then sk_moji = " (3F)"
            End If
        Next
        ' The shown value uses the same round-up as the pass test, so the display matches the
        ' comparison with KyoyoHensinRitu.
        skb(0 + 6) = Format(Fix(tmp * 100 + 0.9) / 100, "0.00") & sk_moji


        '------------------------------------------
        '<(A-2)> 'skb(2)
        '------------------------------------------

        If skb(0) = "○" Then
        ElseIf (JisinTiikiChk = 1) And (TaisinBaratukiChk = 1) Then   '耐震診断地域かつ土壌液状化が予想される軟弱地盤区域の場合
            ' This path runs only when A-1 failed and both flags are 1. When A-1 passes, skb(2)
            ' stays "－".
            skb(2) = "○"
            tmp = 2 : sk_moji = ""
            For sk = 0 To Kaidate
                ' The wall ratio ratio is the smaller end rate divided by the larger one,
                ' truncated to two decimals. For example, 0.6 and 1.2 give 0.50. X results go into
                ' column 1 of JusokuKabeRitu.
                If JusokuRituX(sk + 1, 0) <= JusokuRituX(sk + 1, 1) Then
                    If JusokuRituX(sk + 1, 1) <= 0 Then
                        ' When the larger rate is zero or negative, the ratio is forced to 0
                        ' instead of dividing.
                        JusokuKabeRitu(sk + 1, 1) = 0
                    Else
                        JusokuKabeRitu(sk + 1, 1) = Fix(JusokuRituX(sk + 1, 0) / JusokuRituX(sk + 1, 1) * 100) / 100
                    End If
                ElseIf JusokuRituX(sk + 1, 0) > JusokuRituX(sk + 1, 1) Then
                    If JusokuRituX(sk + 1, 0) <= 0 Then
                        JusokuKabeRitu(sk + 1, 1) = 0
                    Else
                        JusokuKabeRitu(sk + 1, 1) = Fix(JusokuRituX(sk + 1, 1) / JusokuRituX(sk + 1, 0) * 100) / 100
                    End If
                End If
                ' Any floor with a ratio under 0.5 fails the whole direction.
                If JusokuKabeRitu(sk + 1, 1) < 0.5 Then skb(2) = "×"
                ' The minimum starts at 2. Any positive ratio is at most 1, so the first floor
                ' always sets it.
                If tmp > JusokuKabeRitu(sk + 1, 1) Then
                    tmp = JusokuKabeRitu(sk + 1, 1)
                    If sk = 0 Then sk_moji = " (1F)"
                    If sk = 1 Then sk_moji = " (2F)"
                    If sk = 2 Then sk_moji = " (3F)"
                End If
            Next
            ' If the wall ratio ratio passed, the jump that follows skips the X both-end and
            ' seismic quantity checks. skb(4), skb(12) and skb(13) then keep their initial values.
            skb(2 + 6) = Format(tmp, "0.00") & sk_moji
            ''''''
            If skb(2) = "○" Then GoTo X方向検討終了   'この場合, 耐震壁の両端の寸法比による充足の検討は行わない
            ''''''
            skb(4) = "○"
            tmp = 10 : sk_moji = ""
            For sk = 0 To Kaidate
                ' Passes only when both end rates are at least 1.0 on every floor.
                If JusokuRituX(sk + 1, 0) >= 1 And JusokuRituX(sk + 1, 1) >= 1 Then
                Else
                    skb(4) = "×"
                End If
                ' The displayed value is the smallest of all end rates on all floors, whichever
                ' end it comes from.
                If tmp > JusokuRituX(sk + 1, 0) Then
                    tmp = JusokuRituX(sk + 1, 0)
                    If sk = 0 Then sk_moji = " (1F)"
                    If sk = 1 Then sk_moji = " (2F)"
                    If sk = 2 Then sk_moji = " (3F)"
                End If
                If tmp > JusokuRituX(sk + 1, 1) Then
                    tmp = JusokuRituX(sk + 1, 1)
                    If sk = 0 Then sk_moji = " (1F)"
                    If sk = 1 Then sk_moji = " (2F)"
                    If sk = 2 Then sk_moji = " (3F)"
                End If
            Next
            skb(4 + 6) = Format(tmp, "0.00") & sk_moji
            skb(2 + 10) = "○" : sk2 = 0 : tmp = 10 : sk_moji = ""
            For sk = 0 To Kaidate
                ' Floors with no seismic wall quantity are left out, which avoids dividing by
                ' zero. If all are left out, the value shows "10.00".
                If JisinjiKabeRyo(sk + 1) > 0 Then
                    ' The ratio is truncated like the wall quantity ratio and must be at least
                    ' 1.5.
                    sk2 = Fix(SumKabeRyoX1(sk + 1) * 100 / JisinjiKabeRyo(sk + 1)) / 100
                    If sk2 < 1.5 Then skb(2 + 10) = "×"
                    If tmp > sk2 Then
                        tmp = sk2
                        If sk = 0 Then sk_moji = " (1F)"
                        If sk = 1 Then sk_moji = " (2F)"
                        If sk = 2 Then sk_moji = " (3F)"
                    End If
                End If
            Next
            skb(3 + 10) = Format(tmp, "0.00") & sk_moji
        Else    '耐震診断地域かつ土壌液状化が予想される軟弱地盤区域でない場合
            ' In this path a floor fails only if its ratio is under 0.5 and at least one end rate
            ' is under 1.0. Either condition alone is enough to pass.
            skb(2) = "○"
            tmp = 2 : sk_moji = ""
            For sk = 0 To Kaidate
                If JusokuRituX(sk + 1, 0) <= JusokuRituX(sk + 1, 1) Then
                    If JusokuRituX(sk + 1, 1) <= 0 Then
                        JusokuKabeRitu(sk + 1, 1) = 0
                    Else
                        JusokuKabeRitu(sk + 1, 1) = Fix(JusokuRituX(sk + 1, 0) / JusokuRituX(sk + 1, 1) * 100) / 100
                    End If
                ElseIf JusokuRituX(sk + 1, 0) > JusokuRituX(sk + 1, 1) Then
                    If JusokuRituX(sk + 1, 0) <= 0 Then
                        JusokuKabeRitu(sk + 1, 1) = 0
                    Else
                        JusokuKabeRitu(sk + 1, 1) = Fix(JusokuRituX(sk + 1, 1) / JusokuRituX(sk + 1, 0) * 100) / 100
                    End If
                End If
                If (JusokuKabeRitu(sk + 1, 1) < 0.5) And ((JusokuRituX(sk + 1, 0) < 1) Or (JusokuRituX(sk + 1, 1) < 1)) Then
                    skb(2) = "×"
                    ' Instead of a value, skb(8) collects the failing floor labels, such as "(1F)
                    ' (3F)". Floor 0 assigns, and the later floors append.
                    If sk = 0 Then skb(2 + 6) = "(1F) "
                    If sk = 1 Then skb(2 + 6) = skb(2 + 6) & "(2F) "
                    If sk = 2 Then skb(2 + 6) = skb(2 + 6) & "(3F)"
                End If
            Next

        End If
X方向検討終了:


        '------------------------------------------
        '<壁量> 'skb(18)
        '------------------------------------------

        skb(18) = "○"
        tmp = 10 : sk_moji = ""
        For sk = 0 To Kaidate
            If HituyoKabeRyoY(sk + 1) > SumKabeRyoY1(sk + 1) Then skb(18) = "×"
            ' The zero check made before the X checks also covered HituyoKabeRyoY, so this
            ' division has a non-zero divisor.
            sk2 = Fix(SumKabeRyoY1(sk + 1) * 100 / HituyoKabeRyoY(sk + 1)) / 100
            If tmp > sk2 Then
                tmp = sk2
                If sk = 0 Then sk_moji = " (1F)"
                If sk = 1 Then sk_moji = " (2F)"
                If sk = 2 Then sk_moji = " (3F)"
            End If
        Next
        skb(18 + 1) = Format(tmp, "0.00") & sk_moji

        '------------------------------------------
        '<(B-1)> 'skb(1)
        '------------------------------------------

        skb(1) = "○"
        tmp = -1 : sk_moji = ""
        For sk = 0 To Kaidate
            ' Same round-up and comparison as A-1, applied to the Y rates.
            If Fix(HensinRituY(sk + 1) * 100 + 0.9) / 100 > KyoyoHensinRitu Then skb(1) = "×"
            If tmp < HensinRituY(sk + 1) Then
                tmp = HensinRituY(sk + 1)
                If sk = 0 Then sk_moji = " (1F)"
                If sk = 1 Then sk_moji = " (2F)"
                If sk = 2 Then sk_moji = " (3F)"
            End If
        Next
        skb(1 + 6) = Format(Fix(tmp * 100 + 0.9) / 100, "0.00") & sk_moji


        '------------------------------------------
        '<(B-2)> 'skb(3)
        '------------------------------------------

        If skb(1) = "○" Then
        ElseIf (JisinTiikiChk = 1) And (TaisinBaratukiChk = 1) Then   '耐震診断地域かつ土壌液状化が予想される軟弱地盤区域の場合

            ' Y mirrors the X flow, but results go into column 0 of JusokuKabeRitu.
            skb(3) = "○"
            tmp = 2 : sk_moji = ""
            For sk = 0 To Kaidate
                If JusokuRituY(sk + 1, 0) <= JusokuRituY(sk + 1, 1) Then
                    If JusokuRituY(sk + 1, 1) <= 0 Then
                        JusokuKabeRitu(sk + 1, 0) = 0
                    Else
                        JusokuKabeRitu(sk + 1, 0) = Fix(JusokuRituY(sk + 1, 0) / JusokuRituY(sk + 1, 1) * 100) / 100
                    End If
                ElseIf JusokuRituY(sk + 1, 0) > JusokuRituY(sk + 1, 1) Then
                    If JusokuRituY(sk + 1, 0) <= 0 Then
                        JusokuKabeRitu(sk + 1, 0) = 0
                    Else
                        JusokuKabeRitu(sk + 1, 0) = Fix(JusokuRituY(sk + 1, 1) / JusokuRituY(sk + 1, 0) * 100) / 100
                    End If
                End If
                If JusokuKabeRitu(sk + 1, 0) < 0.5 Then skb(3) = "×"
                If tmp > JusokuKabeRitu(sk + 1, 0) Then
                    tmp = JusokuKabeRitu(sk + 1, 0)
                    If sk = 0 Then sk_moji = " (1F)"
                    If sk = 1 Then sk_moji = " (2F)"
                    If sk = 2 Then sk_moji = " (3F)"
                End If
            Next
            ' If B-2 passed, the jump that follows goes straight to the display and skips the Y
            ' both-end and seismic quantity checks.
            skb(3 + 6) = Format(tmp, "0.00") & sk_moji

            ''''''
            If skb(3) = "○" Then GoTo 検討終了0   'この場合, 耐震壁の両端の寸法比による充足の検討は行わない
            ''''''
            skb(5) = "○"
            tmp = 10 : sk_moji = ""
            For sk = 0 To Kaidate
                If JusokuRituY(sk + 1, 0) >= 1 And JusokuRituY(sk + 1, 1) >= 1 Then
                Else
                    skb(5) = "×"
                End If
                If tmp > JusokuRituY(sk + 1, 0) Then
                    tmp = JusokuRituY(sk + 1, 0)
                    ' Y labels have no leading space, unlike the X labels.
                    If sk = 0 Then sk_moji = "(1F)"
                    If sk = 1 Then sk_moji = "(2F)"
                    If sk = 2 Then sk_moji = "(3F)"
                End If
                If tmp > JusokuRituY(sk + 1, 1) Then
                    tmp = JusokuRituY(sk + 1, 1)
                    If sk = 0 Then sk_moji = "(1F)"
                    If sk = 1 Then sk_moji = "(2F)"
                    If sk = 2 Then sk_moji = "(3F)"
                End If
            Next
            skb(5 + 6) = Format(tmp, "0.00") & sk_moji

            '--------------------------------------------------------------
            '<(B-3)> 'skb(14,15)
            '--------------------------------------------------------------
            skb(14) = "○" : sk2 = 0 : tmp = 10 : sk_moji = ""
            ' Y seismic wall quantity check uses skb(14) and skb(15). It has the same 1.5
            ' threshold and skips non-positive divisors, as for X.
            For sk = 0 To Kaidate
                If JisinjiKabeRyo(sk + 1) > 0 Then
                    sk2 = Fix(SumKabeRyoY1(sk + 1) * 100 / JisinjiKabeRyo(sk + 1)) / 100
                    If sk2 < 1.5 Then skb(14) = "×"
                    If tmp > sk2 Then
                        tmp = sk2
                        If sk = 0 Then sk_moji = "(1F)"
                        If sk = 1 Then sk_moji = "(2F)"
                        If sk = 2 Then sk_moji = "(3F)"
                    End If
                End If
            Next
            skb(15) = Format(tmp, "0.00") & sk_moji
            '--------------------------------------------------------------
        Else    '耐震診断地域かつ土壌液状化が予想される軟弱地盤区域でない場合
            ' Same "ratio ≥ 0.5 or both ends ≥ 1.0" rule as the X fallback, with failing floor
            ' labels collected in skb(9).
            skb(3) = "○"
            tmp = 2 : sk_moji = ""
            For sk = 0 To Kaidate
                If JusokuRituY(sk + 1, 0) <= JusokuRituY(sk + 1, 1) Then
                    If JusokuRituY(sk + 1, 1) <= 0 Then
                        JusokuKabeRitu(sk + 1, 0) = 0
                    Else
                        JusokuKabeRitu(sk + 1, 0) = Fix(JusokuRituY(sk + 1, 0) / JusokuRituY(sk + 1, 1) * 100) / 100
                    End If
                ElseIf JusokuRituY(sk + 1, 0) > JusokuRituY(sk + 1, 1) Then
                    If JusokuRituY(sk + 1, 0) <= 0 Then
                        JusokuKabeRitu(sk + 1, 0) = 0
                    Else
                        JusokuKabeRitu(sk + 1, 0) = Fix(JusokuRituY(sk + 1, 1) / JusokuRituY(sk + 1, 0) * 100) / 100
                    End If
                End If
                If (JusokuKabeRitu(sk + 1, 0) < 0.5) And ((JusokuRituY(sk + 1, 0) < 1) Or (JusokuRituY(sk + 1, 1) < 1)) Then
                    skb(3) = "×"
                    If sk = 0 Then skb(3 + 6) = "(1F) "
                    If sk = 1 Then skb(3 + 6) = skb(3 + 6) & "(2F) "
                    If sk = 2 Then skb(3 + 6) = skb(3 + 6) & "(3F)"
                End If
            Next
        End If

検討終了0:
        ' Clear removes both columns and items, so the layout can differ between the two paths on
        ' each call.
        ListView3.Clear()
        If (JisinTiikiChk = 1) And (TaisinBaratukiChk = 1) Then
            ' The first column is 1 pixel wide. It holds the empty item text, so the visible
            ' content sits in the subitems.
            ListView3.Columns.Add("", 1, HorizontalAlignment.Left)
            ListView3.Columns.Add("", 296, HorizontalAlignment.Left)
            ListView3.Columns.Add("", 165, HorizontalAlignment.Left)
            ListView3.Columns.Add("", 165, HorizontalAlignment.Left)
            ListView3.Items.Add("")
            ListView3.Items(0).SubItems.Add("有効壁量/必要壁量≧ 1.0 の確認")
            ListView3.Items(0).SubItems.Add(skb(16) & "    " & skb(17))
            ListView3.Items(0).SubItems.Add(skb(18) & "    " & skb(19))
            ListView3.Items.Add("")
            ListView3.Items(1).SubItems.Add("許容偏心率 " & Format(KyoyoHensinRitu, "0.00") & " 以下の確認        (A-1)")
            ListView3.Items(1).SubItems.Add(skb(0) & "    " & skb(6))
            ListView3.Items(1).SubItems.Add(skb(1) & "    " & skb(7))
            ListView3.Items.Add("")
            ListView3.Items(2).SubItems.Add("壁率比0.5 以上の確認              (A-2)")
            ListView3.Items(2).SubItems.Add(skb(2) & "    " & skb(8))
            ListView3.Items(2).SubItems.Add(skb(3) & "    " & skb(9))
            ListView3.Items.Add("")
            ListView3.Items(3).SubItems.Add("両端充足率1.0 地震時検討1.5 以上  (A-3)")
            ' Joins the X both-end mark and value with the seismic quantity mark and value in a
            ' single cell.
            ListView3.Items(3).SubItems.Add(skb(4) & skb(10) & " " & skb(12) & skb(13))
            ListView3.Items(3).SubItems.Add(skb(5) & skb(11) & " " & skb(14) & skb(15))
        Else
            ListView3.Columns.Add("", 1, HorizontalAlignment.Left)
            ListView3.Columns.Add("", 296, HorizontalAlignment.Left)
            ListView3.Columns.Add("", 165, HorizontalAlignment.Left)
            ListView3.Columns.Add("", 165, HorizontalAlignment.Left)
            ListView3.Items.Add("")
            ListView3.Items(0).SubItems.Add("有効壁量/必要壁量≧ 1.0 の確認")
            ListView3.Items(0).SubItems.Add(skb(16) & "    " & skb(17))
            ListView3.Items(0).SubItems.Add(skb(18) & "    " & skb(19))
            ListView3.Items.Add("")
            ' Without both flags, only three rows are shown and there is no both-end or seismic
            ' quantity row.
            ListView3.Items(1).SubItems.Add("許容偏心率 " & Format(KyoyoHensinRitu, "0.00") & " 以下の確認")
            ListView3.Items(1).SubItems.Add(skb(0) & "    " & skb(6))
            ListView3.Items(1).SubItems.Add(skb(1) & "    " & skb(7))
            ListView3.Items.Add("")
            ' The row label matches the fallback rule: ratio at least 0.5 or both end rates at
            ' least 1.0.
            ListView3.Items(2).SubItems.Add("壁率比0.5以上又は両端充足率1.0以上の確認")
            ListView3.Items(2).SubItems.Add(skb(2) & "    " & skb(8))
            ListView3.Items(2).SubItems.Add(skb(3) & "    " & skb(9))
        End If
        ' Only the A-1, B-1, A-2 and B-2 marks are exported, including "－" for checks that were
        ' skipped.
        JisinKentoCHK(0) = skb(0)
        JisinKentoCHK(1) = skb(1)
        JisinKentoCHK(2) = skb(2)
        JisinKentoCHK(3) = skb(3)

    End Sub

End Class
