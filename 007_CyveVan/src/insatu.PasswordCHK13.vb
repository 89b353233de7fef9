' Checks PASSWORD1 against the stored entries in Time_PASSWORD1 and records the outcome in the
' shared field PTypeChk. The key is checked for a fixed 5-character prefix and one of three
' 3-character suffixes. The body between them is turned into digits, halved, reordered, offset by
' a suffix-specific value, reordered again and tripled. That result must match both
' Time_PASSWORD1(0) and Time_PASSWORD1(3). A match sets a suffix-specific code; a failed match
' sets 1; a key with the wrong prefix or suffix leaves PTypeChk unchanged.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub PasswordCHK13()
        Dim CcChk As String
        Dim CbChk As String
        Dim a2WebBzChk As Integer
        Dim WsChk As String

        ' The two stored entries must agree before any decoding, or the check fails at once with
        ' PTypeChk = 1.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            PTypeChk = 1
            Exit Sub
        End If

        CcChk = ""
        CbChk = ""
        WsChk = ""
        If Strings.Left(PASSWORD1, 5) = abcKbPw Or Strings.Left(PASSWORD1, 5) = RbcKbPw Then
            If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Or Strings.Right(PASSWORD1, 3) = abeKbPw Then
                ' The first two suffixes are accepted as they are; the third also needs
                ' Time_PASSWORD1(2) to end in abfKbPw.
                If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Right(Time_PASSWORD1(2), 3) = abfKbPw Then
                Else
                    Exit Sub
                End If
                Dim No2 As String
                Dim No3 As String
                Dim No4 As String
                CbChk = Mid(PASSWORD1, 6)
                If Strings.Right(CbChk, 3) = abdKbPw Then
                    CcChk = Strings.Left(CbChk, InStr(CbChk, abdKbPw) - 1)
                    CbChk = CcChk
                    CcChk = ""
                ElseIf Strings.Right(CbChk, 3) = RbdKbPw Then
                    CcChk = Strings.Left(CbChk, InStr(CbChk, RbdKbPw) - 1)
                    CbChk = CcChk
                    CcChk = ""
                ElseIf Strings.Right(CbChk, 3) = abeKbPw Then
                    CcChk = Strings.Left(CbChk, InStr(CbChk, abeKbPw) - 1)
                    CbChk = CcChk
                    CcChk = ""
                    ' For the third suffix, the expected body comes from Time_PASSWORD1(2): skip 8
                    ' characters, cut at abfKbPw, then swap the parts around the first hyphen, so
                    ' "AB-CD" becomes "CD-AB".
                    No2 = Mid(Time_PASSWORD1(2), 9)
                    No3 = Strings.Left(No2, InStr(No2, abfKbPw) - 1)
                    No4 = Mid(No3, InStr(No3, "-") + 1)
                    No2 = No4 & "-" & Strings.Left(No3, InStr(No3, "-") - 1)
                    No3 = ""
                    No4 = ""
                    If CbChk <> No2 Then
                        PTypeChk = 1
                        Exit Sub
                    End If
                End If
                For a2WebBzChk = 1 To Len(CbChk)
                    W = Mid(CbChk, a2WebBzChk, 1)
                    If W <> "-" Then
                        CcChk = CcChk & W
                    End If
                Next
                CbChk = ""
                WsChk = ""
                ' Each two-digit pair is a character code, so "4950" gives "12"; CInt throws if a
                ' pair is not numeric.
                For a2WebBzChk = 1 To Len(CcChk) Step 2
                    CbChk = CbChk & ChrW(CInt(Mid(CcChk, a2WebBzChk, 2)))
                Next
                ' Str puts a leading space before positive numbers, which Trim removes.
                CbChk = Trim(Str(Val(CbChk) / 2))
                ' Digit pairs are taken in the order 1, 3, 4, 2, so "12345678" becomes "12567834".
                WsChk = WsChk & Mid(CbChk, 1, 2)
                WsChk = WsChk & Mid(CbChk, 5, 2)
                WsChk = WsChk & Mid(CbChk, 7, 2)
                WsChk = WsChk & Mid(CbChk, 3, 2)
                ' The offset subtracted depends on which suffix the key ends with.
                If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                    CcChk = Trim(Str(Val(WsChk) - SaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                    CcChk = Trim(Str(Val(WsChk) - RaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw Then
                    CcChk = Trim(Str(Val(WsChk) - GtcMeW))
                End If
                ' The value is left-padded to 8 digits, so "1234" becomes "00001234".
                If Len(CcChk) < 8 Then
                    For a2WebBzChk = 1 To 8 - Len(CcChk)
                        CcChk = "0" & CcChk
                    Next
                End If
                CbChk = ""
                ' Pairs are reordered as 1, 4, 3, 2 before the value is tripled and padded again.
                CbChk = CbChk & Mid(CcChk, 1, 2)
                CbChk = CbChk & Mid(CcChk, 7, 2)
                CbChk = CbChk & Mid(CcChk, 5, 2)
                CbChk = CbChk & Mid(CcChk, 3, 2)
                CbChk = Trim(Str(Val(CbChk) * 3))
                If Len(CbChk) < 8 Then
                    For a2WebBzChk = 1 To 8 - Len(CbChk)
                        CbChk = "0" & CbChk
                    Next
                End If
                ' The third suffix also needs the first 8 characters of Time_PASSWORD1(2) to equal
                ' abgKbPw; otherwise PTypeChk is set to 1.
                If CbChk = Time_PASSWORD1(0) And CbChk = Time_PASSWORD1(3) Then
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

End Class
