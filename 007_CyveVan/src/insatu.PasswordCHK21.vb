' Checks the entered PASSWORD1 against the stored Time_PASSWORD1 entries and records the outcome
' in PTypeChk. The 5-character prefix and 3-character suffix must each match known values, and the
' suffix selects the offset and the result code. The digits between them are decoded, reordered,
' offset, reordered again and tripled. The result must equal both Time_PASSWORD1(0) and
' Time_PASSWORD1(3). A mismatch sets PTypeChk to 1, but an unrecognised prefix or suffix leaves
' PTypeChk unchanged.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

#Region "パスワードチェック"
    Private Sub PasswordCHK21()
        ' Entries 0 and 3 must agree, because the final comparison needs the computed value to
        ' equal both of them.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            PTypeChk = 1
            Exit Sub
        End If
        Dim i As Integer
        Dim a As String = ""
        Dim b As String = ""
        Dim c As String = ""
        ' The abeKbPw suffix is accepted only when Time_PASSWORD1(2) also ends with abfKbPw.
        If Microsoft.VisualBasic.Left(PASSWORD1, 5) = abcKbPw Or Microsoft.VisualBasic.Left(PASSWORD1, 5) = RbcKbPw Then
            If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Or Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Or Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw Then
                If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Or Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
                ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw And Microsoft.VisualBasic.Right(Time_PASSWORD1(2), 3) = abfKbPw Then
                Else
                    Exit Sub
                End If
                ' InStr finds the first occurrence of the suffix text, so b is cut at that point
                ' even if the text also appears earlier in the middle part.
                b = Mid(PASSWORD1, 6)
                If Microsoft.VisualBasic.Right(b, 3) = abdKbPw Then
                    a = Microsoft.VisualBasic.Left(b, InStr(b, abdKbPw) - 1)
                    b = a
                    a = ""
                ElseIf Microsoft.VisualBasic.Right(b, 3) = RbdKbPw Then
                    a = Microsoft.VisualBasic.Left(b, InStr(b, RbdKbPw) - 1)
                    b = a
                    a = ""
                ElseIf Microsoft.VisualBasic.Right(b, 3) = abeKbPw Then
                    a = Microsoft.VisualBasic.Left(b, InStr(b, abeKbPw) - 1)
                    b = a
                    a = ""

                    ' Takes Time_PASSWORD1(2) from character 9 up to abfKbPw and swaps the parts
                    ' around the first dash, so "12-34" becomes "34-12". The middle of the
                    ' password must equal this.
                    Dim workStr As String = Mid(Time_PASSWORD1(2), 9)
                    Dim codeStr As String = Microsoft.VisualBasic.Left(workStr, InStr(workStr, abfKbPw) - 1)
                    Dim tailStr As String = Mid(codeStr, InStr(codeStr, "-") + 1)
                    workStr = tailStr & "-" & Microsoft.VisualBasic.Left(codeStr, InStr(codeStr, "-") - 1)
                    codeStr = "" : tailStr = ""
                    If b <> workStr Then
                        PTypeChk = 1 : Exit Sub
                    End If
                End If
                ' Dashes are dropped, and then each pair of digits is a character code, so "6566"
                ' becomes "AB".
                For i = 1 To Len(b)
                    W = Mid(b, i, 1)
                    If W <> "-" Then a = a & W
                Next
                b = ""
                c = ""
                For i = 1 To Len(a) Step 2
                    b = b & ChrW(CInt(Mid(a, i, 2)))
                Next
                ' Val reads the leading number and Str adds a leading space, which Trim removes.
                b = Trim(Str(Val(b) / 2))
                ' Reorders the 2-digit groups: "12345678" becomes "12567834".
                c = c & Mid(b, 1, 2)
                c = c & Mid(b, 5, 2)
                c = c & Mid(b, 7, 2)
                c = c & Mid(b, 3, 2)
                If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Then
                    a = Trim(Str(Val(c) - SaTpmA))
                ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
                    a = Trim(Str(Val(c) - RaTpmA))
                ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw Then
                    a = Trim(Str(Val(c) - GtcMeW))
                End If
                ' Left-pads to 8 digits, so "1234567" becomes "01234567".
                If Len(a) < 8 Then
                    For i = 1 To 8 - Len(a)
                        a = "0" & a
                    Next
                End If
                b = ""
                ' Reorders the groups as 1, 4, 3, 2: "12345678" becomes "12785634".
                b = b & Mid(a, 1, 2)
                b = b & Mid(a, 7, 2)
                b = b & Mid(a, 5, 2)
                b = b & Mid(a, 3, 2)
                b = Trim(Str(Val(b) * 3))
                If Len(b) < 8 Then
                    For i = 1 To 8 - Len(b)
                        b = "0" & b
                    Next
                End If
                ' Only a match on both stored entries yields a suffix-specific code. Any other
                ' outcome sets 1.
                If b = Time_PASSWORD1(0) And b = Time_PASSWORD1(3) Then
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
            End If
        End If
    End Sub
#End Region
End Class
