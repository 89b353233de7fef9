Partial Public Class insatu
    Inherits Form

    ''' <summary>
    ''' Decodes the date part of PASSWORD1 and compares it with the stored codes in Time_PASSWORD1.
    ''' The result goes into PTypeChk: 1 means a failed check, and each accepted suffix gets its own
    ''' larger value. Besides PTypeChk, the method only writes the shared W.
    ''' </summary>
    Private Sub PasswordCHK17()
        ' Both stored time codes must agree before anything else is checked. If they differ, the
        ' result is the basic value 1.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            PTypeChk = 1
            Exit Sub
        End If
        Dim cou As Integer
        Dim A1 As String
        Dim A2 As String
        Dim A3 As String
        A1 = ""
        A2 = ""
        A3 = ""
        ' If the prefix or suffix does not match, the method returns without setting PTypeChk, so
        ' the caller's earlier value stands.
        If Strings.Left(PASSWORD1, 5) = abcKbPw Or Strings.Left(PASSWORD1, 5) = RbcKbPw Then
            If (Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Or Strings.Right(PASSWORD1, 3) = abeKbPw) Then
                ' The empty first branch lets the abd and Rbd suffixes straight through. The abe
                ' suffix goes on only when Time_PASSWORD1(2) ends in abfKbPw.
                If (Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw) Then
                ElseIf (Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Right(Time_PASSWORD1(2), 3) = abfKbPw) Then
                Else
                    Exit Sub
                End If
                ' Removes the five-character prefix. Each branch below then cuts at the first
                ' place the suffix appears, so the same text earlier in the string would shorten
                ' A2.
                A2 = Mid(PASSWORD1, 6)
                Dim MItaKabe As String
                Dim MItaKabe2 As String
                Dim MItaKabe1 As String
                If Strings.Right(A2, 3) = abdKbPw Then
                    A1 = Strings.Left(A2, InStr(A2, abdKbPw) - 1)
                    A2 = A1
                    A1 = ""
                ElseIf Strings.Right(A2, 3) = RbdKbPw Then
                    A1 = Strings.Left(A2, InStr(A2, RbdKbPw) - 1)
                    A2 = A1
                    A1 = ""
                ElseIf Strings.Right(A2, 3) = abeKbPw Then
                    A1 = Strings.Left(A2, InStr(A2, abeKbPw) - 1)
                    A2 = A1
                    A1 = ""
                    ' Skips the first 8 characters of Time_PASSWORD1(2) and keeps the text before
                    ' the first abfKbPw. For the abe suffix, A2 must equal this text after its
                    ' parts are swapped.
                    MItaKabe2 = Mid(Time_PASSWORD1(2), 9)
                    MItaKabe = Strings.Left(MItaKabe2, InStr(MItaKabe2, abfKbPw) - 1)

                    MItaKabe1 = Mid(MItaKabe, InStr(MItaKabe, "-") + 1)
                    ' Swaps the parts around the first "-", so "ab-cd" becomes "cd-ab".
                    MItaKabe2 = MItaKabe1 & "-" & Strings.Left(MItaKabe, InStr(MItaKabe, "-") - 1)
                    MItaKabe = ""
                    MItaKabe1 = ""
                    If A2 <> MItaKabe2 Then
                        PTypeChk = 1
                        Exit Sub
                    End If
                End If

                ' Strips every hyphen, so "12-34-56" becomes "123456" before the digits are
                ' paired.
                For cou = 1 To Len(A2)
                    W = Mid(A2, cou, 1)
                    If W <> "-" Then
                        A1 = A1 & W
                    End If
                Next
                A2 = ""
                A3 = ""
                ' An odd-length A1 leaves a one-digit last pair. CInt throws on a pair that is not
                ' a number.
                For cou = 1 To Len(A1) Step 2
                    ' Each two-digit pair is read as a character code, so "5049" gives "12".
                    A2 = A2 & ChrW(CInt(Mid(A1, cou, 2)))
                Next
                ' Val reads only the leading number of A2, and Trim removes the space Str puts
                ' before a positive value. For example, "12" halves to "6". With fewer than 8
                ' digits, the Mid calls below return short or empty pieces.
                A2 = Trim(Str(Val(A2) / 2))
                ' Digit pairs are reordered 1,3,4,2, so "12345678" becomes "12567834".
                A3 = A3 & Mid(A2, 1, 2)
                A3 = A3 & Mid(A2, 5, 2)
                A3 = A3 & Mid(A2, 7, 2)
                A3 = A3 & Mid(A2, 3, 2)
                ' Subtracts the offset that belongs to the suffix. A negative result keeps its "-"
                ' sign in A1.
                If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                    A1 = Trim(Str(Val(A3) - SaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                    A1 = Trim(Str(Val(A3) - RaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw Then
                    A1 = Trim(Str(Val(A3) - GtcMeW))
                End If
                ' Pads to 8 digits, so "1234" becomes "00001234".
                If Len(A1) < 8 Then
                    For cou = 1 To 8 - Len(A1)
                        A1 = "0" & A1
                    Next
                End If
                A2 = ""
                ' Digit pairs are reordered 1,4,3,2, so "12345678" becomes "12785634".
                A2 = A2 & Mid(A1, 1, 2)
                A2 = A2 & Mid(A1, 7, 2)
                A2 = A2 & Mid(A1, 5, 2)
                A2 = A2 & Mid(A1, 3, 2)
                ' Worked through: A1 "00001234" reorders to "00341200", which Val reads as 341200.
                ' Tripled, that gives 1023600, which is padded to "01023600".
                A2 = Trim(Str(Val(A2) * 3))
                If Len(A2) < 8 Then
                    For cou = 1 To 8 - Len(A2)
                        A2 = "0" & A2
                    Next
                End If
                ' The opening check already made both stored codes equal. The suffix then picks
                ' PTypeChk, and abe also needs Time_PASSWORD1(2) to start with abgKbPw, otherwise
                ' the result is 1.
                If A2 = Time_PASSWORD1(0) And A2 = Time_PASSWORD1(3) Then
                    If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                        PTypeChk = 1986250000
                    ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                        PTypeChk = 1986350000
                    ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw Then
                        If Strings.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                            PTypeChk = 1681963370
                        Else
                            PTypeChk = 1
                        End If
                    End If
                Else
                    PTypeChk = 1
                End If
            End If
        End If
    End Sub
End Class
