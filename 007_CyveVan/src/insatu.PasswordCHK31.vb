' Checks PASSWORD1 against the entries of Time_PASSWORD1 and sets PTypeChk to 1 on failure or to a
' fixed code chosen by the password's suffix on success. The routine checks the prefix and suffix,
' strips them, and may cross-check the body against Time_PASSWORD1(2). It then removes dashes,
' turns digit pairs into characters, halves the result and reorders it. Next it subtracts a
' per-suffix offset, reorders again and triples the value. The 8-digit result must equal both
' Time_PASSWORD1(0) and (3).
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub PasswordCHK31()
        Dim iX As Integer
        Dim Gp1 As String = ""
        Dim Gp2 As String = ""
        Dim Gp3 As String = ""
        Dim Gp4 As String

        ' Both entries must agree before any decoding, since the decoded value is later compared
        ' with each of them.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            PTypeChk = 1         'NG
            Exit Sub
        End If
        ' PTypeChk is left unchanged when the prefix or suffix matches no accepted value, or when
        ' the abeKbPw suffix lacks the abfKbPw tail on Time_PASSWORD1(2).
        If Strings.Left(PASSWORD1, 5) = abcKbPw Or Strings.Left(PASSWORD1, 5) = RbcKbPw Then
            If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Or Strings.Right(PASSWORD1, 3) = abeKbPw Then
                If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Right(Time_PASSWORD1(2), 3) = abfKbPw Then
                Else
                    GoTo PasswordCHK31Exit
                End If
                ' Drops the 5-character prefix; each branch below then cuts the body at the first
                ' occurrence of its suffix.
                Gp1 = Mid(PASSWORD1, 6)
                If Strings.Right(Gp1, 3) = abdKbPw Then
                    Gp2 = Strings.Left(Gp1, InStr(Gp1, abdKbPw) - 1)
                    Gp1 = Gp2
                    Gp2 = ""
                ElseIf Strings.Right(Gp1, 3) = RbdKbPw Then
                    Gp2 = Strings.Left(Gp1, InStr(Gp1, RbdKbPw) - 1)
                    Gp1 = Gp2
                    Gp2 = ""
                ElseIf Strings.Right(Gp1, 3) = abeKbPw Then
                    Gp2 = Strings.Left(Gp1, InStr(Gp1, abeKbPw) - 1)
                    Gp1 = Gp2
                    Gp2 = ""
                    Gp4 = Mid(Time_PASSWORD1(2), 9)
                    Gp2 = Strings.Left(Gp4, InStr(Gp4, abfKbPw) - 1)
                    ' Swaps the two dash-separated parts, so "AB-CD" becomes "CD-AB", and the body
                    ' must equal this swapped form.
                    Gp3 = Mid(Gp2, InStr(Gp2, "-") + 1)
                    Gp4 = Gp3 + "-" + Strings.Left(Gp2, InStr(Gp2, "-") - 1)
                    Gp2 = ""
                    Gp3 = ""
                    If Gp1 <> Gp4 Then PTypeChk = 1 : Exit Sub
                End If
                For iX = 1 To Len(Gp1)
                    W = Mid(Gp1, iX, 1)
                    If W <> "-" Then
                        Gp2 = Gp2 + W
                    End If
                Next iX
                Gp1 = "" : Gp3 = ""
                For iX = 1 To Len(Gp2) Step 2
                    ' Each two-digit pair is read as a character code, so "55" gives ChrW(55).
                    Gp1 = Gp1 + ChrW(CInt(Mid(Gp2, iX, 2)))
                Next iX
                ' Str$ puts a leading space before positive numbers, which Trim removes.
                Gp1 = Trim(Str$(Val(Gp1) / 2))
                ' Reorders digit pairs, so "12345678" becomes "12567834".
                Gp3 = Gp3 + Mid(Gp1, 1, 2)
                Gp3 = Gp3 + Mid(Gp1, 5, 2)
                Gp3 = Gp3 + Mid(Gp1, 7, 2)
                Gp3 = Gp3 + Mid(Gp1, 3, 2)
                ' Each accepted suffix has its own offset.
                If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                    Gp2 = Trim(Str(Val(Gp3) - SaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                    Gp2 = Trim(Str(Val(Gp3) - RaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw Then
                    Gp2 = Trim(Str(Val(Gp3) - GtcMeW))
                End If
                ' Left-pads to 8 digits, so "4567" becomes "00004567".
                If Len(Gp2) < 8 Then
                    For iX = 1 To (8 - Len(Gp2))
                        Gp2 = "0" + Gp2
                    Next iX
                End If
                Gp1 = ""
                ' Reorders pairs as 1, 4, 3, 2, so "12345678" becomes "12785634".
                Gp1 = Gp1 + Mid(Gp2, 1, 2)
                Gp1 = Gp1 + Mid(Gp2, 7, 2)
                Gp1 = Gp1 + Mid(Gp2, 5, 2)
                Gp1 = Gp1 + Mid(Gp2, 3, 2)
                Gp1 = Trim(Str$(Val(Gp1) * 3))
                If Len(Gp1) < 8 Then
                    For iX = 1 To (8 - Len(Gp1))
                        Gp1 = "0" + Gp1
                    Next iX
                End If
                If Gp1 = Time_PASSWORD1(0) And Gp1 = Time_PASSWORD1(3) Then
                Else
                    PTypeChk = 1
                    Exit Sub
                End If
                ' The success code depends on the suffix; abeKbPw also needs the first 8
                ' characters of Time_PASSWORD1(2) to equal abgKbPw.
                If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                    PTypeChk = 1986250000
                ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                    PTypeChk = 1986350000
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw Then
                    If Strings.Left(Time_PASSWORD1(2), 8) <> abgKbPw Then
                        PTypeChk = 1
                        Exit Sub
                    End If
                    PTypeChk = 1681963370
                Else
                    PTypeChk = 1
                    Exit Sub
                End If
                Exit Sub
            End If
        End If
PasswordCHK31Exit:
    End Sub

End Class
