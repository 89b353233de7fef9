' Validates the entered string PASSWORD1 against the Time_PASSWORD1 array and records the result
' in PTypeChk. It checks the prefix and suffix markers and then turns the middle digits into a
' number: pairs become character codes, the value is halved, its digits are reordered, a
' suffix-dependent offset is subtracted, and it is reordered again and tripled. The result must
' equal both Time_PASSWORD1(0) and Time_PASSWORD1(3). On success PTypeChk gets a constant chosen
' by the suffix, on any failed check it becomes 1, and an unrecognised prefix or suffix leaves it
' unchanged.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub PasswordCHK15()
        ' Both target elements must already agree, or there is nothing to match.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then GoTo PasswordCHK15ERR
        Dim i As Integer, HEW1 As String = "", HEW2 As String = "", PASSO As String = ""
        ' If the markers don't match, control reaches Exit Sub and PTypeChk is left untouched.
        If (Strings.Left(PASSWORD1, 5) = abcKbPw Or Strings.Left(PASSWORD1, 5) = RbcKbPw) AndAlso (Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Or Strings.Right(PASSWORD1, 3) = abeKbPw) Then
            If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Then
            ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Right(Time_PASSWORD1(2), 3) = abfKbPw Then
            Else
                Exit Sub
            End If
            HEW2 = Mid(PASSWORD1, 6)
            Dim HEW4 As String, HEW5 As String, HEW6 As String
            If Strings.Right(HEW2, 3) = abdKbPw Then
                ' InStr finds the first occurrence, so a marker repeated earlier in the body would
                ' cut the string there.
                HEW1 = Strings.Left(HEW2, InStr(HEW2, abdKbPw) - 1)
                HEW2 = HEW1
                HEW1 = ""
            ElseIf Strings.Right(HEW2, 3) = RbdKbPw Then
                HEW1 = Strings.Left(HEW2, InStr(HEW2, RbdKbPw) - 1)
                HEW2 = HEW1
                HEW1 = ""
            ElseIf Strings.Right(HEW2, 3) = abeKbPw Then
                HEW1 = Strings.Left(HEW2, InStr(HEW2, abeKbPw) - 1)
                HEW2 = HEW1
                HEW1 = ""
                ' Skips the first 8 characters of element 2, cuts at the abfKbPw marker and swaps
                ' the parts around the first hyphen, so "AB-CD" becomes "CD-AB".
                HEW4 = Mid(Time_PASSWORD1(2), 9)
                HEW5 = Strings.Left(HEW4, InStr(HEW4, abfKbPw) - 1)
                HEW6 = Mid(HEW5, InStr(HEW5, "-") + 1)
                HEW4 = HEW6 & "-" & Strings.Left(HEW5, InStr(HEW5, "-") - 1)
                HEW5 = "" : HEW6 = ""
                If HEW2 <> HEW4 Then GoTo PasswordCHK15ERR
            End If
            For i = 1 To Len(HEW2)
                W = Mid(HEW2, i, 1)
                If W <> "-" Then HEW1 = HEW1 & W
            Next
            HEW2 = "" : PASSO = ""
            For i = 1 To Len(HEW1) Step 2
                ' Each two-digit pair is read as a character code, e.g. "5051" gives "23".
                HEW2 = HEW2 & ChrW(CInt(Mid(HEW1, i, 2)))
            Next
            ' Str adds a leading space for positive numbers, which Trim removes.
            HEW2 = Trim(Str(Val(HEW2) / 2))
            ' Takes character pairs 1, 3, 4, 2 of the halved value.
            PASSO = PASSO & Mid(HEW2, 1, 2)
            PASSO = PASSO & Mid(HEW2, 5, 2)
            PASSO = PASSO & Mid(HEW2, 7, 2)
            PASSO = PASSO & Mid(HEW2, 3, 2)
            If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                HEW1 = Trim(Str(Val(PASSO) - SaTpmA))
            ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                HEW1 = Trim(Str(Val(PASSO) - RaTpmA))
            ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw Then
                HEW1 = Trim(Str(Val(PASSO) - GtcMeW))
            End If
            ' Left-pads to 8 digits, e.g. "123456" becomes "00123456".
            If Len(HEW1) < 8 Then
                For i = 1 To (8 - Len(HEW1))
                    HEW1 = "0" & HEW1
                Next
            End If
            HEW2 = ""
            ' Reorders pairs 1, 4, 3, 2, so "00123456" becomes "00563412" before tripling.
            HEW2 = HEW2 & Mid(HEW1, 1, 2)
            HEW2 = HEW2 & Mid(HEW1, 7, 2)
            HEW2 = HEW2 & Mid(HEW1, 5, 2)
            HEW2 = HEW2 & Mid(HEW1, 3, 2)
            HEW2 = Trim(Str(Val(HEW2) * 3))
            If Len(HEW2) < 8 Then
                For i = 1 To (8 - Len(HEW2))
                    HEW2 = "0" & HEW2
                Next
            End If
            If HEW2 = Time_PASSWORD1(0) And HEW2 = Time_PASSWORD1(3) Then
                If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                    PTypeChk = 1986250000
                ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                    PTypeChk = 1986350000
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                    PTypeChk = 1681963370
                Else
                    GoTo PasswordCHK15ERR
                End If
            Else
                GoTo PasswordCHK15ERR
            End If
        End If
        Exit Sub
PasswordCHK15ERR:
        ' Every failed check ends here.
        PTypeChk = 1
    End Sub


End Class
