' Judges each floor, from 0 to Kaidate, in the X and Y directions on two checks: effective wall
' quantity against required wall quantity, and eccentricity against KyoyoHensinRitu. For each
' direction it builds a ○/× mark, the worst value and that floor's label, then writes them into
' ListView3 as a results table. All inputs are class-level values (the Seino_ per-floor arrays
' with floor n at index n, Kaidate, KyoyoHensinRitu and two flags), and JisinTiikiChk and
' TaisinBaratukiChk choose between a four-row and a two-row layout.
Partial Public Class keisan_kekka
    Inherits System.Windows.Forms.Form

    Friend WithEvents ListView3 As System.Windows.Forms.ListView

    Sub HokoZenkaiHantei1()
        ' Slots 0 and 1 hold the X and Y eccentricity marks and 6 and 7 their values; slots 16 to
        ' 19 hold the X mark, X value, Y mark and Y value for wall quantity.
        Dim Ruisekiritu(19) As String   '判定と数値
        Dim Yowa, Max_Yowa, P_Yowa_Keisatu As Object

        ' Marks start as "－" with empty values, which is what is left if the method exits at the
        ' zero check below.
        For i = 0 To 5
            Ruisekiritu(i) = "－"
            Ruisekiritu(i + 6) = ""
        Next

        Ruisekiritu(16) = "－"          'X方向の判定
        Ruisekiritu(17) = ""            'X方向の数値
        Ruisekiritu(18) = "－"          'Y方向の判定
        Ruisekiritu(19) = ""            'Y方向の数値

        For B1F = 0 To Kaidate
            If Seino_HituyoKabeRyoX(B1F + 1) = 0 Or Seino_HituyoKabeRyoY(B1F + 1) = 0 Then Exit Sub
        Next

        Ruisekiritu(16) = "○"


        'X方向（壁量）
        Max_Yowa = 10
        P_Yowa_Keisatu = ""

        For B1F = 0 To Kaidate
            If Seino_HituyoKabeRyoX(B1F + 1) > Seino_SumKabeRyoX(B1F + 1) Then Ruisekiritu(16) = "×"
            ' The ratio is truncated to two decimals, e.g. sum 15.37 over required 12 gives
            ' 128.08, Fix gives 128, so 1.28.
            Yowa = Fix(Seino_SumKabeRyoX(B1F + 1) * 100 / Seino_HituyoKabeRyoX(B1F + 1)) / 100

            ' A strict comparison keeps the lower floor's label when two floors tie.
            If Max_Yowa > Yowa Then
                Max_Yowa = Yowa

                If B1F = 0 Then P_Yowa_Keisatu = " (1F)"
                If B1F = 1 Then P_Yowa_Keisatu = " (2F)"
                If B1F = 2 Then P_Yowa_Keisatu = " (3F)"
            End If
        Next

        Ruisekiritu(17) = Format(Max_Yowa, "0.00") & P_Yowa_Keisatu


        'X方向（偏心率）
        Ruisekiritu(0) = "○"
        ' Starting at -1 means the first floor with eccentricity of zero or more sets the maximum.
        Max_Yowa = -1
        P_Yowa_Keisatu = ""


        For B1F = 0 To Kaidate
            ' The value is rounded up to two decimals before comparing, e.g. 0.305 gives 30.5 +
            ' 0.9 = 31.4, which becomes 0.31, while 0.30 gives 30.9, which stays 0.30.
            If Fix(Seino_HensinRituX(B1F + 1) * 100 + 0.9) / 100 > KyoyoHensinRitu Then Ruisekiritu(0) = "×"
            If Max_Yowa < Seino_HensinRituX(B1F + 1) Then
                Max_Yowa = Seino_HensinRituX(B1F + 1)
                If B1F = 0 Then P_Yowa_Keisatu = " (1F)"
                If B1F = 1 Then P_Yowa_Keisatu = " (2F)"
                If B1F = 2 Then P_Yowa_Keisatu = " (3F)"
            End If
        Next

        ' The worst eccentricity is shown with the same rounding, so the displayed value matches
        ' the one that was judged.
        Ruisekiritu(6) = Format(Fix(Max_Yowa * 100 + 0.9) / 100, "0.00") & P_Yowa_Keisatu

        'Y方向（壁量）

        Ruisekiritu(18) = "○"           '判定
        Max_Yowa = 10                   '余裕
        P_Yowa_Keisatu = ""             '計算した場所

        For B1F = 0 To Kaidate
            If Seino_HituyoKabeRyoY(B1F + 1) > Seino_SumKabeRyoY(B1F + 1) Then Ruisekiritu(18) = "×"      '判定（1.0より小さくて判定×）

            Yowa = Fix(Seino_SumKabeRyoY(B1F + 1) * 100 / Seino_HituyoKabeRyoY(B1F + 1)) / 100

            If Max_Yowa > Yowa Then
                Max_Yowa = Yowa

                If B1F = 0 Then P_Yowa_Keisatu = " (1F)"
                If B1F = 1 Then P_Yowa_Keisatu = " (2F)"
                If B1F = 2 Then P_Yowa_Keisatu = " (3F)"
            End If
        Next

        Ruisekiritu(19) = Format(Max_Yowa, "0.00") & P_Yowa_Keisatu

        'Y方向（偏心率）
        Ruisekiritu(1) = "○"
        Max_Yowa = -1
        P_Yowa_Keisatu = ""


        For B1F = 0 To Kaidate
            If Fix(Seino_HensinRituY(B1F + 1) * 100 + 0.9) / 100 > KyoyoHensinRitu Then Ruisekiritu(1) = "×"
            If Max_Yowa < Seino_HensinRituY(B1F + 1) Then
                Max_Yowa = Seino_HensinRituY(B1F + 1)
                If B1F = 0 Then P_Yowa_Keisatu = " (1F)"
                If B1F = 1 Then P_Yowa_Keisatu = " (2F)"
                If B1F = 2 Then P_Yowa_Keisatu = " (3F)"
            End If
        Next

        Ruisekiritu(7) = Format(Fix(Max_Yowa * 100 + 0.9) / 100, "0.00") & P_Yowa_Keisatu

        ' Clear removes columns as well as items, so each call rebuilds the whole table.
        ListView3.Clear()

        'ベース配置

        If JisinTiikiChk = 1 And TaisinBaratukiChk = 1 Then
            ' The first column is 1 pixel wide because each item's own text is empty; the labels
            ' go in the first subitem.
            ListView3.Columns.Add("", 1, HorizontalAlignment.Left)
            ListView3.Columns.Add("", 296, HorizontalAlignment.Left)
            ListView3.Columns.Add("", 165, HorizontalAlignment.Left)
            ListView3.Columns.Add("", 165, HorizontalAlignment.Left)
            ListView3.Items.Add("")
            ListView3.Items(0).SubItems.Add("有効壁量/必要壁量≧ 1.0 の確認")
            ListView3.Items(0).SubItems.Add(Ruisekiritu(16) & "    " & Ruisekiritu(17))
            ListView3.Items(0).SubItems.Add(Ruisekiritu(18) & "    " & Ruisekiritu(19))
            ListView3.Items.Add("")
            ListView3.Items(1).SubItems.Add("許容偏心率 " & Format(KyoyoHensinRitu, "0.00") & " 以下の確認        (B-1)")
            ListView3.Items(1).SubItems.Add(Ruisekiritu(0) & "    " & Ruisekiritu(6))
            ListView3.Items(1).SubItems.Add(Ruisekiritu(1) & "    " & Ruisekiritu(7))
            ListView3.Items.Add("")
            ListView3.Items(2).SubItems.Add("壁率比0.5以上の確認               (B-2)")
            ListView3.Items(2).SubItems.Add("")
            ListView3.Items(2).SubItems.Add("")
            ListView3.Items.Add("")
            ListView3.Items(3).SubItems.Add("両端充足率 1.0 地震時検討 1.5 以上 (B-3)")
            ListView3.Items(3).SubItems.Add("")
            ListView3.Items(3).SubItems.Add("")
            Exit Sub
        End If

        '枠

        ListView3.Columns.Add("", 1, HorizontalAlignment.Left)
        ListView3.Columns.Add("", 258, HorizontalAlignment.Left)
        ListView3.Columns.Add("", 120, HorizontalAlignment.Center)
        ListView3.Columns.Add("", 120, HorizontalAlignment.Center)
        ListView3.Items.Add("")
        ListView3.Items(0).SubItems.Add("有効壁量/必要壁量≧ 1.0 の確認")
        ListView3.Items(0).SubItems.Add(Ruisekiritu(16) & "    " & Ruisekiritu(17))
        ListView3.Items(0).SubItems.Add(Ruisekiritu(18) & "    " & Ruisekiritu(19))
        ListView3.Items.Add("")
        ListView3.Items(1).SubItems.Add("許容偏心率 " & Format(KyoyoHensinRitu, "0.00") & " 以下の確認")
        ListView3.Items(1).SubItems.Add(Ruisekiritu(0) & "    " & Ruisekiritu(6))
        ListView3.Items(1).SubItems.Add(Ruisekiritu(1) & "    " & Ruisekiritu(7))

    End Sub
End Class
