' Checks PASSWORD1 against the stored values in Time_PASSWORD1 and reports the result in PTypeChk:
' 1 on a mismatch, or one of three fixed codes on a match. PASSWORD1 loses a five-character prefix
' and a three-character suffix and its hyphens. Its digit pairs become characters, and that number
' is halved, reordered, reduced by an offset chosen by the suffix, reordered again and tripled.
' The result is then compared with Time_PASSWORD1(0) and (3). An unknown prefix or suffix leaves
' PTypeChk unchanged.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' PASSWORD1 and Time_PASSWORD1 must be set before the call, and elements 0 and 3 must agree
    ''' before any decoding runs.
    ''' </summary>
    Private Sub PasswordCHK32()

        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            '不一致
            PTypeChk = 1
            Exit Sub
        End If

        Dim a As Integer
        Dim pass1 As String
        Dim pass2 As String
        Dim pass3 As String
        Dim pass4 As String
        Dim pass5 As String

        pass1 = "" : pass2 = "" : pass3 = ""
        If Strings.Left(PASSWORD1, 5) = abcKbPw Or Strings.Left(PASSWORD1, 5) = RbcKbPw Then
            If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Or Strings.Right(PASSWORD1, 3) = abeKbPw Then
                If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Right(Time_PASSWORD1(2), 3) = abfKbPw Then
                Else
                    GoTo Lavel18
                End If
                ' Mid from position 6 drops the prefix, and each branch below keeps only the text
                ' before the first occurrence of the suffix marker.
                pass2 = Mid(PASSWORD1, 6)
                If Strings.Right(pass2, 3) = abdKbPw Then
                    pass1 = Strings.Left(pass2, InStr(pass2, abdKbPw) - 1)
                    pass2 = pass1 : pass1 = ""
                ElseIf Strings.Right(pass2, 3) = (RbdKbPw) Then
                    pass1 = Strings.Left(pass2, InStr(pass2, RbdKbPw) - 1)
                    pass2 = pass1 : pass1 = ""
                ElseIf Strings.Right(pass2, 3) = abeKbPw Then
                    pass1 = Strings.Left(pass2, InStr(pass2, abeKbPw) - 1)
                    pass2 = pass1 : pass1 = ""
                    ' An abeKbPw body must also equal text rebuilt from Time_PASSWORD1(2), taken
                    ' from character 9 up to abfKbPw with the parts around the first hyphen
                    ' swapped, so "12-34" becomes "34-12".
                    pass3 = Mid(Time_PASSWORD1(2), 9)
                    pass4 = Strings.Left(pass3, InStr(pass3, abfKbPw) - 1)
                    pass5 = Mid(pass4, InStr(pass4, "-") + 1)
                    pass3 = pass5 & "-" & Strings.Left(pass4, InStr(pass4, "-") - 1)
                    pass4 = "" : pass5 = ""
                    If pass2 <> pass3 Then
                        PTypeChk = 1
                        GoTo Lavel11
                    End If
                End If
                For a = 1 To Len(pass2)
                    W = Mid(pass2, a, 1)
                    If W = "-" Then
                    Else
                        pass1 = pass1 & W
                    End If
                Next a
                pass2 = "" : pass3 = ""
                ' Each two-digit pair is a character code, so "4950" yields "12".
                For a = 1 To Len(pass1) Step 2
                    pass2 = pass2 & ChrW(CInt(Mid(pass1, a, 2)))
                Next a
                pass2 = Trim(Str(Val(pass2) / 2))
                ' The halved value is rebuilt from digits 1-2, 5-6, 7-8 and 3-4, so "12345678"
                ' gives "12567834".
                pass3 = pass3 & (Mid(pass2, 1, 2))
                pass3 = pass3 & (Mid(pass2, 5, 2))
                pass3 = pass3 & (Mid(pass2, 7, 2))
                pass3 = pass3 & (Mid(pass2, 3, 2))
                If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                    pass1 = Trim(Str((Val(pass3)) - SaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = (RbdKbPw) Then
                    pass1 = Trim(Str((Val(pass3)) - RaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = (abeKbPw) Then
                    pass1 = Trim(Str((Val(pass3)) - GtcMeW))
                End If
                ' Left padding to eight digits keeps the reorder positions aligned, so "1234"
                ' becomes "00001234".
                If Len(pass1) < 8 Then
                    For a = 1 To 8 - Len(pass1)
                        pass1 = "0" + pass1
                    Next
                End If
                pass2 = "" : pass3 = ""
                ' Digits 1-2, 7-8, 5-6 and 3-4 are joined, so "00001234" gives "00341200", which
                ' tripled is 1023600 and is padded to "01023600".
                pass2 = pass2 & (Mid(pass1, 1, 2))
                pass2 = pass2 & (Mid(pass1, 7, 2))
                pass2 = pass2 & (Mid(pass1, 5, 2))
                pass2 = pass2 & (Mid(pass1, 3, 2))
                pass2 = Trim(Str(Val(pass2) * 3))
                If Len(pass2) < 8 Then
                    For a = 1 To 8 - Len(pass2)
                        pass2 = "0" + pass2
                    Next
                End If
                'hantei
                If pass2 = Time_PASSWORD1(0) And pass2 = (Time_PASSWORD1(3)) Then
                    ' The match code depends on the suffix, and abeKbPw also needs
                    ' Time_PASSWORD1(2) to begin with abgKbPw, otherwise the result is 1.
                    If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                        PTypeChk = 1986250000
                    ElseIf Strings.Right(PASSWORD1, 3) = (RbdKbPw) Then
                        PTypeChk = 1986350000
                    ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                        PTypeChk = 1681963370
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                    GoTo Lavel11
                End If
            Else
Lavel18:
            End If
        End If
Lavel11:
    End Sub
End Class
