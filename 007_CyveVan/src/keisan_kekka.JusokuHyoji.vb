' Shows the wall-quantity results for the row chosen by HyojiKaisu and holds a key-string check.
' JusokuHyoji reads arrays filled elsewhere (MaxTakakuMenseki, HituyoKabe1P4X/Y, SumKabe1P4X/Y,
' JusokuRituX/Y) and fills four list views with them. It then stores a verdict and a balance ratio
' per direction in JusokuKabeHantei and JusokuKabeRitu, and colours Label30/31 and Label33/34 from
' those, so the ratio arrays must hold current values before it runs. The MouseEnter handlers give
' a list view focus on hover. PasswordCHK10 compares pieces of PASSWORD1 and Time_PASSWORD1
' against fixed values and writes its outcome to PTypeChk.
Partial Public Class keisan_kekka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared without As, so it is an Object; JusokuHyoji uses it as the first index of every
    ''' array it reads or writes.
    ''' </summary>
    Private HyojiKaisu

    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ListView13 As System.Windows.Forms.ListView
    Friend WithEvents ListView12 As System.Windows.Forms.ListView
    Friend WithEvents ListView11 As System.Windows.Forms.ListView
    Friend WithEvents ListView10 As System.Windows.Forms.ListView
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label

    Private Sub JusokuHyoji()

        ' Clear removes columns as well as items, so each call rebuilds the table instead of
        ' appending a second set of rows. The 1-pixel first column hides the empty item text,
        ' leaving the caption and the right-aligned value visible.
        ListView10.Clear()
        ListView10.Columns.Add("", 1, HorizontalAlignment.Left)
        ListView10.Columns.Add("", 86, HorizontalAlignment.Left)
        ListView10.Columns.Add("", 70, HorizontalAlignment.Right)

        ' Rows are later addressed as Items(0) to Items(3) by position, which only lines up
        ' because Clear emptied the list first.
        ListView10.Items.Add("")
        ListView10.Items(0).SubItems.Add("1/4床面積 ㎡")
        ' Each list pairs one MaxTakakuMenseki column with one side: 10 uses 3 with X side 1, 11
        ' uses 2 with X side 0, 12 uses 0 with Y side 0, and 13 uses 1 with Y side 1. Changing one
        ' index without its partner mixes areas and walls from different sides.
        ListView10.Items(0).SubItems.Add(Format(MaxTakakuMenseki(HyojiKaisu, 3), "0.00"))

        ListView10.Items.Add("")
        ListView10.Items(1).SubItems.Add("必要壁量  cm")
        ListView10.Items(1).SubItems.Add(Format(HituyoKabe1P4X(HyojiKaisu, 1), "0.00"))

        ListView10.Items.Add("")
        ListView10.Items(2).SubItems.Add("有効壁量  cm")
        ListView10.Items(2).SubItems.Add(Format(SumKabe1P4X(HyojiKaisu, 1), "0.00"))

        ListView10.Items.Add("")
        ListView10.Items(3).SubItems.Add("充 足 率")
        ListView10.Items(3).SubItems.Add(Format(JusokuRituX(HyojiKaisu, 1), "0.00"))

        ListView11.Clear()
        ListView11.Columns.Add("", 1, HorizontalAlignment.Left)
        ListView11.Columns.Add("", 86, HorizontalAlignment.Left)
        ListView11.Columns.Add("", 70, HorizontalAlignment.Right)

        ListView11.Items.Add("")
        ListView11.Items(0).SubItems.Add("1/4床面積 ㎡")
        ListView11.Items(0).SubItems.Add(Format(MaxTakakuMenseki(HyojiKaisu, 2), "0.00"))

        ListView11.Items.Add("")
        ListView11.Items(1).SubItems.Add("必要壁量  cm")
        ListView11.Items(1).SubItems.Add(Format(HituyoKabe1P4X(HyojiKaisu, 0), "0.00"))

        ListView11.Items.Add("")
        ListView11.Items(2).SubItems.Add("有効壁量  cm")
        ListView11.Items(2).SubItems.Add(Format(SumKabe1P4X(HyojiKaisu, 0), "0.00"))

        ListView11.Items.Add("")
        ListView11.Items(3).SubItems.Add("充 足 率")
        ListView11.Items(3).SubItems.Add(Format(JusokuRituX(HyojiKaisu, 0), "0.00"))

        ListView12.Clear()
        ListView12.Columns.Add("", 1, HorizontalAlignment.Left)
        ListView12.Columns.Add("", 86, HorizontalAlignment.Left)
        ListView12.Columns.Add("", 70, HorizontalAlignment.Right)

        ListView12.Items.Add("")
        ListView12.Items(0).SubItems.Add("1/4床面積 ㎡")
        ListView12.Items(0).SubItems.Add(Format(MaxTakakuMenseki(HyojiKaisu, 0), "0.00"))

        ListView12.Items.Add("")
        ListView12.Items(1).SubItems.Add("必要壁量  cm")
        ListView12.Items(1).SubItems.Add(Format(HituyoKabe1P4Y(HyojiKaisu, 0), "0.00"))

        ListView12.Items.Add("")
        ListView12.Items(2).SubItems.Add("有効壁量  cm")
        ListView12.Items(2).SubItems.Add(Format(SumKabe1P4Y(HyojiKaisu, 0), "0.00"))

        ListView12.Items.Add("")
        ListView12.Items(3).SubItems.Add("充 足 率")
        ListView12.Items(3).SubItems.Add(Format(JusokuRituY(HyojiKaisu, 0), "0.00"))

        ListView13.Clear()
        ListView13.Columns.Add("", 1, HorizontalAlignment.Left)
        ListView13.Columns.Add("", 86, HorizontalAlignment.Left)
        ListView13.Columns.Add("", 70, HorizontalAlignment.Right)

        ListView13.Items.Add("")
        ListView13.Items(0).SubItems.Add("1/4床面積 ㎡")
        ListView13.Items(0).SubItems.Add(Format(MaxTakakuMenseki(HyojiKaisu, 1), "0.00"))

        ListView13.Items.Add("")
        ListView13.Items(1).SubItems.Add("必要壁量  cm")
        ListView13.Items(1).SubItems.Add(Format(HituyoKabe1P4Y(HyojiKaisu, 1), "0.00"))

        ListView13.Items.Add("")
        ListView13.Items(2).SubItems.Add("有効壁量  cm")
        ListView13.Items(2).SubItems.Add(Format(SumKabe1P4Y(HyojiKaisu, 1), "0.00"))

        ListView13.Items.Add("")
        ListView13.Items(3).SubItems.Add("充 足 率")
        ListView13.Items(3).SubItems.Add(Format(JusokuRituY(HyojiKaisu, 1), "0.00"))

        ' Both Y ends must reach 1 for OK. The Y result goes to column 0 of JusokuKabeHantei and
        ' JusokuKabeRitu, and the X result goes to column 1.
        If JusokuRituY(HyojiKaisu, 0) >= 1 And JusokuRituY(HyojiKaisu, 1) >= 1 Then
            JusokuKabeHantei(HyojiKaisu, 0) = "両端壁量充足率１以上　OK"
        Else
            JusokuKabeHantei(HyojiKaisu, 0) = "両端壁量充足率１未満　NG"
        End If

        ' The ratio is always the smaller end over the larger, truncated (not rounded) to two
        ' decimals. For example, 0.7 and 2.1 give 0.3333, then 33.33, then Fix gives 33, then
        ' 0.33.
        If JusokuRituY(HyojiKaisu, 0) <= JusokuRituY(HyojiKaisu, 1) Then
            ' A larger end of zero or below means both ends are non-positive, so the ratio is set
            ' to 0 instead of dividing by zero or a negative.
            If JusokuRituY(HyojiKaisu, 1) <= 0 Then
                JusokuKabeRitu(HyojiKaisu, 0) = 0
            Else
                JusokuKabeRitu(HyojiKaisu, 0) = Fix(JusokuRituY(HyojiKaisu, 0) / JusokuRituY(HyojiKaisu, 1) * 100) / 100
            End If
        ElseIf JusokuRituY(HyojiKaisu, 0) > JusokuRituY(HyojiKaisu, 1) Then
            If JusokuRituY(HyojiKaisu, 0) <= 0 Then
                JusokuKabeRitu(HyojiKaisu, 0) = 0
            Else
                JusokuKabeRitu(HyojiKaisu, 0) = Fix(JusokuRituY(HyojiKaisu, 1) / JusokuRituY(HyojiKaisu, 0) * 100) / 100
            End If
        End If

        ' Same test and ratio as the Y block above, for the X ends, stored in column 1.
        If JusokuRituX(HyojiKaisu, 0) >= 1 And JusokuRituX(HyojiKaisu, 1) >= 1 Then
            JusokuKabeHantei(HyojiKaisu, 1) = "両端壁量充足率１以上　OK"
        Else
            JusokuKabeHantei(HyojiKaisu, 1) = "両端壁量充足率１未満　NG"
        End If

        If JusokuRituX(HyojiKaisu, 0) <= JusokuRituX(HyojiKaisu, 1) Then
            If JusokuRituX(HyojiKaisu, 1) <= 0 Then
                JusokuKabeRitu(HyojiKaisu, 1) = 0
            Else
                JusokuKabeRitu(HyojiKaisu, 1) = Fix(JusokuRituX(HyojiKaisu, 0) / JusokuRituX(HyojiKaisu, 1) * 100) / 100
            End If
        ElseIf JusokuRituX(HyojiKaisu, 0) > JusokuRituX(HyojiKaisu, 1) Then
            If JusokuRituX(HyojiKaisu, 0) <= 0 Then
                JusokuKabeRitu(HyojiKaisu, 1) = 0
            Else
                JusokuKabeRitu(HyojiKaisu, 1) = Fix(JusokuRituX(HyojiKaisu, 1) / JusokuRituX(HyojiKaisu, 0) * 100) / 100
            End If
        End If

        ' Label30/31 report X (column 1) and Label33/34 report Y (column 0), each against the 0.50
        ' balance limit.
        If JusokuKabeRitu(HyojiKaisu, 1) >= 0.5 Then
            Label30.ForeColor = Color.Blue
            Label30.Text = Format(JusokuKabeRitu(HyojiKaisu, 1), "0.00") & " ≧ 0.50  OK"
            ' Emptied on a pass so that text from an earlier failing display does not linger.
            Label31.Text = ""
        Else
            Label30.ForeColor = Color.Red
            Label30.Text = Format(JusokuKabeRitu(HyojiKaisu, 1), "0.00") & " < 0.50   NG"
            ' Reached only when the ratio fails, to show whether both ends still reach 1. Both
            ' verdict strings set above start with 両, so the trailing OK or NG decides.
            If Strings.Right(JusokuKabeHantei(HyojiKaisu, 1), 2) = "OK" And Strings.Left(JusokuKabeHantei(HyojiKaisu, 1), 1) = "両" Then
                Label31.ForeColor = Color.Blue
                Label31.Text = "両端充足率　１以上   OK"
            Else
                Label31.ForeColor = Color.Red
                Label31.Text = "両端充足率 １未満    NG"
            End If
        End If

        ' Mirror of the X block for Y, using column 0 and Label33/34.
        If JusokuKabeRitu(HyojiKaisu, 0) >= 0.5 Then
            Label33.ForeColor = Color.Blue
            Label33.Text = Format(JusokuKabeRitu(HyojiKaisu, 0), "0.00") & " ≧ 0.50  OK"
            Label34.Text = ""
        Else
            Label33.ForeColor = Color.Red
            Label33.Text = Format(JusokuKabeRitu(HyojiKaisu, 0), "0.00") & " < 0.50   NG"
            If Strings.Right(JusokuKabeHantei(HyojiKaisu, 0), 2) = "OK" And Strings.Left(JusokuKabeHantei(HyojiKaisu, 0), 1) = "両" Then
                Label34.ForeColor = Color.Blue
                Label34.Text = "両端充足率　１以上   OK"
            Else
                Label34.ForeColor = Color.Red
                Label34.Text = "両端充足率 １未満    NG"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Moves input focus to the list as soon as the pointer enters, without needing a click.
    ''' </summary>
    Private Sub ListView1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.MouseEnter
        ListView1.Select()
    End Sub

    Private Sub ListView2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.MouseEnter
        ListView2.Select()
    End Sub

    ''' <summary>
    ''' Outcome is reported only through PTypeChk. A few paths leave it untouched, so a caller sees
    ''' whatever value it held before the call.
    ''' </summary>
    Private Sub PasswordCHK10()

        Dim i As Integer
        Dim Time_PASSWORD As String
        Dim Time_PASSWORD2 As String
        Dim Time_PASSWORD3 As String

        Dim Left_Pass As String
        Dim Center_Pass As String
        Dim Right_Pass As String

        Dim Today_PC As String
        Dim LY_PC As String
        Dim LM_PC As String
        Dim LD_PC As String

        ' Elements 0 and 3 must match before any parsing. A mismatch sets PTypeChk to 1 at once.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            PTypeChk = 1
            Exit Sub
        End If

        Time_PASSWORD = ""
        Time_PASSWORD2 = ""
        Time_PASSWORD3 = ""

        ' The first 5 characters must match one of two fixed prefixes and the last 3 one of three
        ' fixed suffixes. Otherwise the method leaves through LABEL915 without setting PTypeChk.
        If Strings.Left(PASSWORD1, 5) <> abcKbPw And Strings.Left(PASSWORD1, 5) <> RbcKbPw Then
            GoTo LABEL915
        End If
        If Strings.Right(PASSWORD1, 3) <> abdKbPw And Strings.Right(PASSWORD1, 3) <> RbdKbPw And Strings.Right(PASSWORD1, 3) <> abeKbPw Then
            GoTo LABEL915
        End If

    LABEL500:
        ' The abeKbPw suffix is accepted only when Time_PASSWORD1(2) also ends with abfKbPw.
        If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Then
            GoTo LABEL800
        ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Right(Time_PASSWORD1(2), 3) = abfKbPw Then
            GoTo LABEL800
        Else
            GoTo LABEL915
        End If

    LABEL800:
        ' Drops the 5-character prefix, then keeps the text before the first occurrence of the
        ' suffix. Because InStr finds the first match, an earlier copy of the suffix cuts the
        ' middle shorter.
        Time_PASSWORD2 = Mid(PASSWORD1, 6)
        If Strings.Right(Time_PASSWORD2, 3) = abdKbPw Then
            Time_PASSWORD = Strings.Left(Time_PASSWORD2, InStr(Time_PASSWORD2, abdKbPw) - 1)
            Time_PASSWORD2 = Time_PASSWORD
            Time_PASSWORD = ""
        ElseIf Strings.Right(Time_PASSWORD2, 3) = RbdKbPw Then
            Time_PASSWORD = Strings.Left(Time_PASSWORD2, InStr(Time_PASSWORD2, RbdKbPw) - 1)
            Time_PASSWORD2 = Time_PASSWORD
            Time_PASSWORD = ""
        ElseIf Strings.Right(Time_PASSWORD2, 3) = abeKbPw Then
            Time_PASSWORD = Strings.Left(Time_PASSWORD2, InStr(Time_PASSWORD2, abeKbPw) - 1)
            Time_PASSWORD2 = Time_PASSWORD
            Time_PASSWORD = ""
            ' Takes Time_PASSWORD1(2) from character 9 up to abfKbPw and swaps the two parts
            ' around its first dash, so a piece "A-B" becomes "B-A". The middle of PASSWORD1 must
            ' equal this, or PTypeChk becomes 1.
            LM_PC = Mid(Time_PASSWORD1(2), 9)
            LY_PC = Strings.Left(LM_PC, InStr(LM_PC, abfKbPw) - 1)
            LD_PC = Mid(LY_PC, InStr(LY_PC, "-") + 1)
            LM_PC = LD_PC & "-" & Strings.Left(LY_PC, InStr(LY_PC, "-") - 1)
            LY_PC = ""
            LD_PC = ""
            If Time_PASSWORD2 <> LM_PC Then
                PTypeChk = 1
                Exit Sub
            End If
        End If

        ' Removes every dash so that only the digit pairs remain.
        For i = 1 To Len(Time_PASSWORD2)
            Today_PC = Mid(Time_PASSWORD2, i, 1)
            If Today_PC <> "-" Then Time_PASSWORD = Time_PASSWORD & Today_PC
        Next

        Time_PASSWORD2 = ""
        Time_PASSWORD3 = ""

        ' Each two-character chunk is converted to a number and passed to ChrW as a character
        ' code, so "5152" yields "34". An odd length leaves a one-character final chunk.
        For i = 1 To Len(Time_PASSWORD) Step 2
            Time_PASSWORD2 = Time_PASSWORD2 & ChrW(Mid(Time_PASSWORD, i, 2))
        Next

        ' Halves the decoded number, trims the leading space that Str adds, and reorders its
        ' characters as positions 1-2, 5-6, 7-8, 3-4, so "12345678" becomes "12567834".
        Time_PASSWORD2 = Trim(Str(Val(Time_PASSWORD2) / 2))
        Time_PASSWORD3 = Time_PASSWORD3 & Mid(Time_PASSWORD2, 1, 2)
        Time_PASSWORD3 = Time_PASSWORD3 & Mid(Time_PASSWORD2, 5, 2)
        Time_PASSWORD3 = Time_PASSWORD3 & Mid(Time_PASSWORD2, 7, 2)
        Time_PASSWORD3 = Time_PASSWORD3 & Mid(Time_PASSWORD2, 3, 2)

        ' Subtracts a different fixed constant depending on which suffix PASSWORD1 ends with.
        If Strings.Right(PASSWORD1, 3) = abdKbPw Then
            Time_PASSWORD = Trim(Str(Val(Time_PASSWORD3) - SaTpmA))
        ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
            Time_PASSWORD = Trim(Str(Val(Time_PASSWORD3) - RaTpmA))
        ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw Then
            Time_PASSWORD = Trim(Str(Val(Time_PASSWORD3) - GtcMeW))
        End If

        ' Left-pads with zeros to 8 characters so the fixed-position Mid calls below always have
        ' text to read.
        If Len(Time_PASSWORD) < 8 Then
            For i = 1 To 8 - Len(Time_PASSWORD)
                Time_PASSWORD = "0" & Time_PASSWORD
            Next
        End If

        ' Reorders as positions 1-2, 7-8, 5-6, 3-4, so "12345678" becomes "12785634". The result
        ' is then tripled and padded to 8 again.
        Time_PASSWORD2 = ""
        Time_PASSWORD2 = Time_PASSWORD2 & Mid(Time_PASSWORD, 1, 2)
        Time_PASSWORD2 = Time_PASSWORD2 & Mid(Time_PASSWORD, 7, 2)
        Time_PASSWORD2 = Time_PASSWORD2 & Mid(Time_PASSWORD, 5, 2)
        Time_PASSWORD2 = Time_PASSWORD2 & Mid(Time_PASSWORD, 3, 2)

        Time_PASSWORD2 = Trim(Str(Val(Time_PASSWORD2) * 3))

        If Len(Time_PASSWORD2) < 8 Then
            For i = 1 To 8 - Len(Time_PASSWORD2)
                Time_PASSWORD2 = "0" & Time_PASSWORD2
            Next
        End If

        ' The rebuilt value must equal both element 0 and element 3. Each suffix then maps to its
        ' own PTypeChk code, and the abeKbPw case also requires Time_PASSWORD1(2) to start with
        ' abgKbPw. Every other outcome gives 1.
        If Time_PASSWORD2 = Time_PASSWORD1(0) And Time_PASSWORD2 = Time_PASSWORD1(3) Then
            If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                PTypeChk = 1986250000
            ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                PTypeChk = 1986350000
            ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                PTypeChk = 1681963370
            Else
                PTypeChk = 1
            End If
        Else
            PTypeChk = 1
        End If
        Exit Sub

    ' Exits with PTypeChk unchanged from its value before the call.
    LABEL915:
        Exit Sub

    End Sub

End Class
