' Checks the PASSWORD1 string against the stored Time_PASSWORD1 entries and records the outcome in
' PTypeChk. PASSWORD1 must start with one of two 5-character markers and end with one of three
' 3-character markers. The text between them loses its dashes, has each digit pair turned into a
' character, and is then halved, reordered, reduced by an offset for its suffix, reordered again
' and tripled. The eight-digit result must equal both Time_PASSWORD1(0) and (3); a match gives a
' code for each suffix. When the prefix or suffix does not match, PTypeChk is left unchanged.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

#Region "èúÉäÉXÉgîªíË"

    Private Sub PasswordCHK14()
        ' Both stored entries must already agree; otherwise nothing is decoded and the check fails
        ' with 1.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            PTypeChk = 1
            Exit Sub
        End If

        Dim a As Integer
        Dim wwwWWW As String = ""
        Dim kkkKKK As String = ""
        Dim lllLLL As String = ""
        '******************************************************************
        '14ògθ∆
        '******************************************************************
        If Strings.Left(PASSWORD1, 5) = abcKbPw Or Strings.Left(PASSWORD1, 5) = RbcKbPw Then
            If Strings.Right(PASSWORD1, 3) = abdKbPw Or
                Strings.Right(PASSWORD1, 3) = RbdKbPw Or
                Strings.Right(PASSWORD1, 3) = abeKbPw Then
                ' The third suffix is accepted only when Time_PASSWORD1(2) also ends with abfKbPw;
                ' otherwise the routine returns without touching PTypeChk.
                If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Right(Time_PASSWORD1(2), 3) = abfKbPw Then
                Else
                    Exit Sub
                End If

                'ÉpÉXÉèÅ[Éhíäèo
                Dim msg, a1, a2 As String

                ' Mid from position 6 drops the five-character prefix.
                kkkKKK = Mid(PASSWORD1, 6)
                If Strings.Right(kkkKKK, 3) = abdKbPw Then
                    wwwWWW = Strings.Left(kkkKKK, InStr(kkkKKK, abdKbPw) - 1)
                    kkkKKK = wwwWWW
                    wwwWWW = ""
                ElseIf Strings.Right(kkkKKK, 3) = RbdKbPw Then
                    wwwWWW = Strings.Left(kkkKKK, InStr(kkkKKK, RbdKbPw) - 1)
                    kkkKKK = wwwWWW
                    wwwWWW = ""
                ElseIf Strings.Right(kkkKKK, 3) = abeKbPw Then
                    wwwWWW = Strings.Left(kkkKKK, InStr(kkkKKK, abeKbPw) - 1)
                    kkkKKK = wwwWWW
                    wwwWWW = ""

                    ' For the third suffix the body must also match Time_PASSWORD1(2): skip its
                    ' first eight characters, cut at abfKbPw, then swap the parts around the first
                    ' dash, so "AB-CD" becomes "CD-AB".
                    msg = Mid(Time_PASSWORD1(2), 9)
                    a1 = Strings.Left(msg, InStr(msg, abfKbPw) - 1)

                    a2 = Mid(a1, InStr(a1, "-") + 1)
                    msg = a2 + "-" + Strings.Left(a1, InStr(a1, "-") - 1)

                    a1 = ""
                    a2 = ""

                    If kkkKKK = msg Then
                    Else
                        PTypeChk = 1
                        Exit Sub
                    End If
                End If

                ' Dashes are only separators and are removed before decoding.
                For a = 1 To Len(kkkKKK)
                    W = Mid(kkkKKK, a, 1)
                    If W = "-" Then
                    Else
                        wwwWWW = wwwWWW & W
                    End If
                Next
                kkkKKK = ""
                lllLLL = ""

                ' Each two-digit pair is converted to a number and used as a character code, e.g.
                ' "5051" gives ChrW(50) & ChrW(51) = "23".
                For a = 1 To Len(wwwWWW) Step 2
                    kkkKKK = kkkKKK & ChrW(Mid(wwwWWW, a, 2))
                Next

                ' Str puts a leading space before positive numbers, which Trim removes before the
                ' digits are sliced by position.
                kkkKKK = Trim(Str(Val(kkkKKK) / 2))

                ' Digit pairs are taken in the order 1-2, 5-6, 7-8, 3-4, so "12345678" becomes
                ' "12567834".
                lllLLL = lllLLL & Mid(kkkKKK, 1, 2)
                lllLLL = lllLLL & Mid(kkkKKK, 5, 2)
                lllLLL = lllLLL & Mid(kkkKKK, 7, 2)
                lllLLL = lllLLL & Mid(kkkKKK, 3, 2)

                ' The offset subtracted depends on which suffix was used.
                If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                    wwwWWW = Trim(Str(Val(lllLLL) - SaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                    wwwWWW = Trim(Str(Val(lllLLL) - RaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw Then
                    wwwWWW = Trim(Str(Val(lllLLL) - GtcMeW))
                End If

                ' Pads on the left to eight digits so the fixed-position slicing below stays
                ' aligned.
                If Len(wwwWWW) < 8 Then
                    For a = 1 To 8 - Len(wwwWWW)
                        wwwWWW = "0" & wwwWWW
                    Next
                End If

                kkkKKK = ""
                ' Reorders pairs 1-2, 7-8, 5-6, 3-4, so "12345678" becomes "12785634".
                kkkKKK = kkkKKK & Mid(wwwWWW, 1, 2)
                kkkKKK = kkkKKK & Mid(wwwWWW, 7, 2)
                kkkKKK = kkkKKK & Mid(wwwWWW, 5, 2)
                kkkKKK = kkkKKK & Mid(wwwWWW, 3, 2)

                kkkKKK = Trim(Str(Val(kkkKKK) * 3))

                If Len(kkkKKK) < 8 Then
                    For a = 1 To 8 - Len(kkkKKK)
                        kkkKKK = "0" & kkkKKK
                    Next
                End If

                ' Both stored entries must equal the derived value; the third suffix also needs
                ' the first eight characters of Time_PASSWORD1(2) to equal abgKbPw.
                If kkkKKK = Time_PASSWORD1(0) And kkkKKK = Time_PASSWORD1(3) Then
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

            End If
        End If

    End Sub
#End Region

End Class
