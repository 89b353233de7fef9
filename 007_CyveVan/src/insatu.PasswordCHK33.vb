' Decides PTypeChk by checking PASSWORD1 against the strings in Time_PASSWORD1. The prefix and
' suffix are matched first. The middle part is turned back into a number and transformed. The
' result must equal both Time_PASSWORD1(0) and (3). A match sets a suffix-specific code, a
' mismatch sets 1, and some paths leave PTypeChk unchanged.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub PasswordCHK33()

        ' Entries 0 and 3 must agree, because the final comparison requires the computed value to
        ' equal both.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            PTypeChk = 1
            Exit Sub
        End If

        Dim i As Integer
        Dim xStr As String = "", xStr1 As String = ""
        Dim xStr2 As String = ""


        ' If the five-character prefix or three-character suffix matches none of the listed
        ' values, the whole block is skipped and PTypeChk keeps its previous value.
        If (Microsoft.VisualBasic.Left(PASSWORD1, 5) = abcKbPw Or Microsoft.VisualBasic.Left(PASSWORD1, 5) = RbcKbPw) AndAlso (Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Or Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Or Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw) Then
            If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Or Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
            Else
                If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw And Microsoft.VisualBasic.Right(Time_PASSWORD1(2), 3) = abfKbPw Then
                Else
                    ' A suffix of abeKbPw whose Time_PASSWORD1(2) lacks the abfKbPw ending returns
                    ' here without setting PTypeChk.
                    Exit Sub
                End If
            End If
            xStr1 = Mid(PASSWORD1, 6)

            Dim xStrTmp13_4 As String
            Dim xStrTmp14_4 As String
            Dim xStrTmp15_4 As String
            If Microsoft.VisualBasic.Right(xStr1, 3) = abdKbPw Then
                xStr = Microsoft.VisualBasic.Left(xStr1, InStr(xStr1, abdKbPw) - 1)
                xStr1 = xStr
                xStr = ""
            ElseIf Microsoft.VisualBasic.Right(xStr1, 3) = RbdKbPw Then
                xStr = Microsoft.VisualBasic.Left(xStr1, InStr(xStr1, RbdKbPw) - 1)
                xStr1 = xStr
                xStr = ""
            ElseIf Microsoft.VisualBasic.Right(xStr1, 3) = abeKbPw Then
                xStr = Microsoft.VisualBasic.Left(xStr1, InStr(xStr1, abeKbPw) - 1)
                xStr1 = xStr
                xStr = ""

                ' Takes Time_PASSWORD1(2) from character 9 and drops the part from abfKbPw onward.
                ' It then swaps the two halves around the first dash, so "AB-CD" becomes "CD-AB".
                ' That text must equal the password body.
                xStrTmp13_4 = Mid(Time_PASSWORD1(2), 9)
                xStrTmp14_4 = Microsoft.VisualBasic.Left(xStrTmp13_4, InStr(xStrTmp13_4, abfKbPw) - 1)
                xStrTmp15_4 = Mid(xStrTmp14_4, InStr(xStrTmp14_4, "-") + 1)
                xStrTmp13_4 = xStrTmp15_4 & "-" & Microsoft.VisualBasic.Left(xStrTmp14_4, InStr(xStrTmp14_4, "-") - 1)
                xStrTmp14_4 = ""
                xStrTmp15_4 = ""
                If xStr1 <> xStrTmp13_4 Then
                    PTypeChk = 1
                    Exit Sub
                End If
            End If

            ' Removes the dashes, leaving pairs of decimal digits.
            For i = 1 To Len(xStr1)
                W = Mid(xStr1, i, 1)
                If W = "-" Then
                Else
                    xStr = xStr & W
                End If
            Next
            xStr1 = ""
            xStr2 = ""

            For i = 1 To Len(xStr) Step 2
                ' Each two-digit pair is a character code, so "5250" yields "42".
                xStr1 = xStr1 & ChrW(Mid(xStr, i, 2))
            Next
            ' Trim removes the leading space that Str adds to non-negative values.
            xStr1 = Trim(Str(Val(xStr1) / 2))
            ' Reorders the two-character groups at positions 1, 5, 7, 3. For example, "12345678"
            ' becomes "12567834".
            xStr2 = xStr2 & Mid(xStr1, 1, 2)
            xStr2 = xStr2 & Mid(xStr1, 5, 2)
            xStr2 = xStr2 & Mid(xStr1, 7, 2)
            xStr2 = xStr2 & Mid(xStr1, 3, 2)

            If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Then
                xStr = Trim(Str(Val(xStr2) - SaTpmA))

            ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
                xStr = Trim(Str(Val(xStr2) - RaTpmA))

            ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw Then
                xStr = Trim(Str(Val(xStr2) - GtcMeW))

            End If
            ' Left-pads to eight digits so the fixed Mid positions below line up.
            If Len(xStr) < 8 Then
                For i = 1 To 8 - Len(xStr)
                    xStr = "0" & xStr
                Next
            End If
            xStr1 = ""
            ' Reorders the groups at positions 1, 7, 5, 3. For example, "12345678" becomes
            ' "12785634".
            xStr1 = xStr1 & Mid(xStr, 1, 2)
            xStr1 = xStr1 & Mid(xStr, 7, 2)
            xStr1 = xStr1 & Mid(xStr, 5, 2)
            xStr1 = xStr1 & Mid(xStr, 3, 2)

            xStr1 = Trim(Str(Val(xStr1) * 3))
            If Len(xStr1) < 8 Then
                For i = 1 To 8 - Len(xStr1)
                    xStr1 = "0" & xStr1
                Next
            End If

            ' The abeKbPw code also requires the first eight characters of Time_PASSWORD1(2) to
            ' equal abgKbPw. Otherwise it falls back to 1.
            If xStr1 = Time_PASSWORD1(0) And xStr1 = Time_PASSWORD1(3) Then
                If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Then
                    PTypeChk = 1986250000
                ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
                    PTypeChk = 1986350000
                ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw And Microsoft.VisualBasic.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                    PTypeChk = 1681963370
                Else : PTypeChk = 1 : End If
            Else
                PTypeChk = 1
            End If

        End If
    End Sub
End Class
