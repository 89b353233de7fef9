Partial Public Class insatu
    Inherits System.Windows.Forms.Form

#Region " PASSWORD 生成関連 "

    'パスワード・コード12
    Private Sub PasswordCHK12()

        Dim PPi As Integer
        Dim Wa, Wb, Wc As String

        Wa = ""
        Wb = ""
        Wc = ""


        '時限PASSWORD_2の認証

        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            ' Entries 0 and 3 of Time_PASSWORD1 must match before any decoding; otherwise PTypeChk
            ' is set to 1 and the routine returns.
            PTypeChk = 1
            Exit Sub
        End If


        'パスワード・コード11の暗号変換と認証


        '平文
        If Microsoft.VisualBasic.Left(PASSWORD1, 5) <> abcKbPw And Microsoft.VisualBasic.Left(PASSWORD1, 5) <> RbcKbPw Then
            ' Jumps to Gp60 when PASSWORD1 lacks an accepted 5-character prefix, so PTypeChk keeps
            ' whatever value it already had.
            GoTo Gp60
        End If
        If Microsoft.VisualBasic.Right(PASSWORD1, 3) <> abdKbPw And Microsoft.VisualBasic.Right(PASSWORD1, 3) <> RbdKbPw And Microsoft.VisualBasic.Right(PASSWORD1, 3) <> abeKbPw Then
            GoTo Gp60
        End If

        '暗号変換
        If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Or Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
        ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw And Microsoft.VisualBasic.Right(Time_PASSWORD1(2), 3) = abfKbPw Then
        Else
            ' An abeKbPw suffix is accepted only when Time_PASSWORD1(2) also ends with abfKbPw.
            GoTo Gp60
        End If

        ' Wc holds PASSWORD1 after its 5-character prefix, still carrying the suffix.
        Wc = Microsoft.VisualBasic.Mid(PASSWORD1, 6)

        '平文とPASSWORD・パターンが同じでない

        If Microsoft.VisualBasic.Right(Wc, 3) = abdKbPw Then

            ' InStr returns the first occurrence, so the suffix text must not also appear earlier
            ' in Wc, or the cut lands too soon.
            Wa = Microsoft.VisualBasic.Left(Wc, InStr(Wc, abdKbPw) - 1)
            Wc = Wa
            Wa = ""

        ElseIf Microsoft.VisualBasic.Right(Wc, 3) = RbdKbPw Then

            Wa = Microsoft.VisualBasic.Left(Wc, InStr(Wc, RbdKbPw) - 1)
            Wc = Wa
            Wa = ""

        ElseIf Microsoft.VisualBasic.Right(Wc, 3) = abeKbPw Then

            Wa = Microsoft.VisualBasic.Left(Wc, InStr(Wc, abeKbPw) - 1)
            Wc = Wa
            Wa = ""
            Dim Wf, Wg, Wh As String
            ' Takes Time_PASSWORD1(2) from character 9 up to abfKbPw, then swaps the parts around
            ' the first hyphen, so "AB-CD" becomes "CD-AB", which Wc must equal.
            Wf = Microsoft.VisualBasic.Mid(Time_PASSWORD1(2), 9)
            Wg = Microsoft.VisualBasic.Left(Wf, InStr(Wf, abfKbPw) - 1)
            Wh = Microsoft.VisualBasic.Mid(Wg, InStr(Wg, "-") + 1)
            Wf = Wh & "-" & Microsoft.VisualBasic.Left(Wg, InStr(Wg, "-") - 1)
            Wg = ""
            Wh = ""
            If Wc <> Wf Then
                PTypeChk = 1
                Exit Sub
            End If

        End If


        '期間コードの時限カット

        For PPi = 1 To Len(Wc)
            ' Strips hyphens, leaving only the code digits in Wa.
            W = Mid(Wc, PPi, 1)
            If W <> "-" Then
                Wa = Wa & W
            End If
        Next PPi

        Wc = ""
        Wb = ""
        For PPi = 1 To Len(Wa) Step 2
            ' Each two-digit pair is a character code, for example "5253" gives "45"; CInt throws
            ' on a non-numeric pair.
            Wc = Wc & ChrW(CInt(Mid(Wa, PPi, 2)))
        Next PPi

        ' Str puts a leading space on positive numbers, so Trim removes it; Val stops at the first
        ' non-numeric character.
        Wc = Trim(Str(Val(Wc) / 2))

        ' Reorders digit pairs 1,3,4,2: "12345678" becomes "12567834".
        Wb = Wb & Mid(Wc, 1, 2)
        Wb = Wb & Mid(Wc, 5, 2)
        Wb = Wb & Mid(Wc, 7, 2)
        Wb = Wb & Mid(Wc, 3, 2)

        If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Then

            ' Subtracts the offset tied to the suffix.
            Wa = Trim(Str(Val(Wb) - SaTpmA))

        ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then

            Wa = Trim(Str(Val(Wb) - RaTpmA))

        ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw Then

            Wa = Trim(Str(Val(Wb) - GtcMeW))

        End If

        ' Left-pads with zeros to 8 digits so the pair positions below stay fixed.
        If Len(Wa) < 8 Then
            For PPi = 1 To 8 - Len(Wa)
                Wa = "0" & Wa
            Next PPi
        End If

        Wc = ""
        ' Reorders pairs 1,4,3,2, then the value is tripled and padded again.
        Wc = Wc & Mid(Wa, 1, 2)
        Wc = Wc & Mid(Wa, 7, 2)
        Wc = Wc & Mid(Wa, 5, 2)
        Wc = Wc & Mid(Wa, 3, 2)

        Wc = Trim(Str(Val(Wc) * 3))
        If Len(Wc) < 8 Then
            For PPi = 1 To 8 - Len(Wc)
                Wc = "0" & Wc
            Next PPi
        End If

        ' The rebuilt code must equal both time-password entries.
        If Wc = Time_PASSWORD1(0) And Wc = Time_PASSWORD1(3) Then

            If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Then
                PTypeChk = 1986250000
            ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
                PTypeChk = 1986350000
            ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw And Microsoft.VisualBasic.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                PTypeChk = 1681963370
            Else
                PTypeChk = 1
            End If
        Else
            PTypeChk = 1
        End If

' Paths reaching here through GoTo leave PTypeChk unchanged.
Gp60:
    End Sub

#End Region

End Class
