Imports CyveVan.Module1

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks PASSWORD1 against Time_PASSWORD1 and sets PTypeChk: 1 on a mismatch, or one of three
    ''' fixed codes on success. PTypeChk is left unchanged when the prefix/suffix test fails, or
    ''' when the abeKbPw suffix comes without a Time_PASSWORD1(2) ending in abfKbPw.
    ''' </summary>
    Private Sub PasswordCHK30()
        '---------------New Password
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then PTypeChk = 1 : Exit Sub
        Dim i As Integer
        Dim StrPh0 As String
        Dim StrPh1 As String
        Dim SwPh2 As String
        '================================================
        StrPh0 = ""
        StrPh1 = ""
        SwPh2 = ""
        ' Only a known 5-character prefix combined with a known 3-character suffix enters
        ' decoding.
        If (
            Strings.Left(PASSWORD1, 5) = abcKbPw Or
            Strings.Left(PASSWORD1, 5) = RbcKbPw
           ) AndAlso (
            Strings.Right(PASSWORD1, 3) = abdKbPw Or
            Strings.Right(PASSWORD1, 3) = RbdKbPw Or
            Strings.Right(PASSWORD1, 3) = abeKbPw
           ) Then
            If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Then
            ElseIf (Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Right(Time_PASSWORD1(2), 3) = abfKbPw) Then
            Else
                GoTo PasswordCHK30A
            End If
            ' Removes the prefix. Each branch below then cuts at the first occurrence of its
            ' suffix marker.
            StrPh1 = Mid(PASSWORD1, 6)
            If Strings.Right(StrPh1, 3) = abdKbPw Then
                StrPh0 = Strings.Left(StrPh1, InStr(StrPh1, abdKbPw) - 1)
                StrPh1 = StrPh0
                StrPh0 = ""
            ElseIf Strings.Right(StrPh1, 3) = RbdKbPw Then
                StrPh0 = Strings.Left(StrPh1, InStr(StrPh1, RbdKbPw) - 1)
                StrPh1 = StrPh0
                StrPh0 = ""
            ElseIf Strings.Right(StrPh1, 3) = abeKbPw Then
                StrPh0 = Strings.Left(StrPh1, InStr(StrPh1, abeKbPw) - 1)
                StrPh1 = StrPh0
                StrPh0 = ""

                '================20110818=================================
                Dim StrPh3 As String
                Dim StrPh4 As String
                Dim StrPh5 As String
                ' Builds the expected body from Time_PASSWORD1(2): it skips 8 characters, cuts at
                ' abfKbPw, and swaps the parts around the first hyphen, so "AB-CD" becomes
                ' "CD-AB".
                StrPh3 = Mid(Time_PASSWORD1(2), 9)
                StrPh4 = Strings.Left(StrPh3, InStr(StrPh3, abfKbPw) - 1)
                StrPh5 = Mid(StrPh4, InStr(StrPh4, "-") + 1)
                StrPh3 = StrPh5 & "-" & Strings.Left(StrPh4, InStr(StrPh4, "-") - 1)
                StrPh4 = ""
                StrPh5 = ""
                If StrPh1 <> StrPh3 Then
                    PTypeChk = 1
                    Exit Sub
                End If
                '==========================================================
            End If
            ' Drops every hyphen, leaving only the digit pairs.
            For i = 1 To Len(StrPh1)
                W = Mid(StrPh1, i, 1)
                If W <> "-" Then StrPh0 = StrPh0 & W
            Next
            StrPh1 = ""
            SwPh2 = ""
            ' ChrW turns each two-character piece into a character code, so "4950" yields "12".
            For i = 1 To Len(StrPh0) Step 2
                StrPh1 = StrPh1 & ChrW(Mid(StrPh0, i, 2))
            Next
            ' The decoded text is read as a number and halved.
            StrPh1 = Trim(Str(Val(StrPh1) / 2))
            ' Regroups the two-digit pieces in the order 1,3,4,2, so "12345678" becomes
            ' "12567834".
            SwPh2 = SwPh2 & Mid(StrPh1, 1, 2)
            SwPh2 = SwPh2 & Mid(StrPh1, 5, 2)
            SwPh2 = SwPh2 & Mid(StrPh1, 7, 2)
            SwPh2 = SwPh2 & Mid(StrPh1, 3, 2)
            ' Each suffix subtracts its own offset.
            If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                StrPh0 = Trim(Str(Val(SwPh2) - SaTpmA))
            ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                StrPh0 = Trim(Str(Val(SwPh2) - RaTpmA))
            ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw Then
                StrPh0 = Trim(Str(Val(SwPh2) - GtcMeW))
            End If
            ' Left-pads with zeros to 8 digits, so 1234 becomes "00001234".
            If Len(StrPh0) < 8 Then
                For i = 1 To (8 - Len(StrPh0))
                    StrPh0 = "0" & StrPh0
                Next
            End If
            StrPh1 = ""
            ' Regroups the pieces in the order 1,4,3,2, so "12345678" becomes "12785634". The
            ' result is then tripled and padded to 8 digits.
            StrPh1 = StrPh1 & Mid(StrPh0, 1, 2)
            StrPh1 = StrPh1 & Mid(StrPh0, 7, 2)
            StrPh1 = StrPh1 & Mid(StrPh0, 5, 2)
            StrPh1 = StrPh1 & Mid(StrPh0, 3, 2)
            StrPh1 = Trim(Str(Val(StrPh1) * 3))
            If Len(StrPh1) < 8 Then
                For i = 1 To (8 - Len(StrPh1))
                    StrPh1 = "0" & StrPh1
                Next
            End If

            ' On a match, the suffix selects the code. The abeKbPw suffix also needs
            ' Time_PASSWORD1(2) to start with abgKbPw.
            If StrPh1 = Time_PASSWORD1(0) And StrPh1 = Time_PASSWORD1(3) Then
                If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                    PTypeChk = 1986250000
                ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                    PTypeChk = 1986350000
                ElseIf (Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Left(Time_PASSWORD1(2), 8) = abgKbPw) Then
                    PTypeChk = 1681963370
                Else
                    PTypeChk = 1
                End If
            Else
                PTypeChk = 1
            End If
        End If
PasswordCHK30A:
        '================================================

    End Sub
End Class
