' Checks PASSWORD1 against the time-derived values in Time_PASSWORD1 and records the outcome in
' PTypeChk. A password whose prefix or suffix matches none of the expected markers leaves PTypeChk
' unchanged; otherwise it is set to 1 to reject or to one of three fixed codes to accept. The body
' between the markers is decoded from digit pairs, halved, reshuffled, offset by a per-suffix
' constant, reshuffled again and tripled, then compared with elements 0 and 3.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub PasswordCHK23()
        ' The final test needs the decoded value to equal both elements, so unequal elements are
        ' rejected before any decoding.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            PTypeChk = 1
            Exit Sub
        End If
        Dim I As Integer
        Dim A As String = ""
        Dim B As String = ""
        Dim C As String = ""
        If Strings.Left(PASSWORD1, 5) = abcKbPw Or Strings.Left(PASSWORD1, 5) = RbcKbPw Then
            If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Or Strings.Right(PASSWORD1, 3) = abeKbPw Then
                ' The abeKbPw suffix is only allowed when Time_PASSWORD1(2) ends with abfKbPw;
                ' otherwise PTypeChk is left unchanged.
                If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                    'DO NOTHING
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Right(Time_PASSWORD1(2), 3) = abfKbPw Then
                    'DO NOTHING
                Else
                    GoTo L_PWCHK23_END
                End If
                ' Drops the five-character prefix; each branch cuts at the first occurrence of its
                ' suffix marker.
                B = Mid(PASSWORD1, 6)
                If Strings.Right(B, 3) = abdKbPw Then
                    A = Strings.Left(B, InStr(B, abdKbPw) - 1)
                    B = A
                    A = ""
                ElseIf Strings.Right(B, 3) = RbdKbPw Then
                    A = Strings.Left(B, InStr(B, RbdKbPw) - 1)
                    B = A
                    A = ""
                ElseIf Strings.Right(B, 3) = abeKbPw Then
                    A = Strings.Left(B, InStr(B, abeKbPw) - 1)
                    B = A
                    A = ""
                    ' Takes Time_PASSWORD1(2) after its eighth character up to abfKbPw and swaps
                    ' its hyphen-separated halves, so X-Y becomes Y-X; the password body must
                    ' match this.
                    Dim T1 As String = Mid(Time_PASSWORD1(2), 9)
                    Dim T2 As String = Strings.Left(T1, InStr(T1, abfKbPw) - 1)
                    Dim T3 As String = Mid(T2, InStr(T2, "-") + 1)
                    T1 = T3 & "-" & Strings.Left(T2, InStr(T2, "-") - 1)
                    T2 = ""
                    T3 = ""
                    If B <> T1 Then
                        PTypeChk = 1
                        Exit Sub
                    End If
                End If

                For I = 1 To Len(B)
                    W = Mid(B, I, 1)
                    If W <> "-" Then
                        A = A & W
                    End If
                Next
                B = ""
                C = ""
                ' Each digit pair becomes one character by its code, so "5152" yields "34"; a
                ' non-numeric pair makes CInt throw.
                For I = 1 To Len(A) Step 2
                    B = B & ChrW(CInt(Mid(A, I, 2)))
                Next
                B = Trim(Str(Val(B) / 2))
                ' Reorders the halved value's digits as 1-2, 5-6, 7-8, 3-4, so 12345678 becomes
                ' 12567834.
                C = C & Mid(B, 1, 2)
                C = C & Mid(B, 5, 2)
                C = C & Mid(B, 7, 2)
                C = C & Mid(B, 3, 2)
                If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                    A = Trim(Str(Val(C) - SaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                    A = Trim(Str(Val(C) - RaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw Then
                    A = Trim(Str(Val(C) - GtcMeW))
                End If
                ' Left-pads to eight digits; longer or negative results are not trimmed.
                If Len(A) < 8 Then
                    For I = 1 To 8 - Len(A)
                        A = "0" & A
                    Next
                End If
                B = ""
                ' Reorders as 1-2, 7-8, 5-6, 3-4, so 12345678 becomes 12785634, before tripling.
                B = B & Mid(A, 1, 2)
                B = B & Mid(A, 7, 2)
                B = B & Mid(A, 5, 2)
                B = B & Mid(A, 3, 2)
                B = Trim(Str(Val(B) * 3))
                If Len(B) < 8 Then
                    For I = 1 To 8 - Len(B)
                        B = "0" & B
                    Next
                End If
                If B = Time_PASSWORD1(0) And B = Time_PASSWORD1(3) Then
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
L_PWCHK23_END:
    End Sub

End Class
