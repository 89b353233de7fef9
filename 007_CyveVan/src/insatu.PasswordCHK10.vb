Partial Public Class insatu
    Inherits System.Windows.Forms.Form

#Region "KePaCHK"
    Private Sub PasswordCHK10()
        ' The result must match both of these entries at the end, so a mismatch here can never
        ' pass and is rejected early.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            PTypeChk = 1 'かっこばらばらエラー
            Exit Sub
        End If

        '体験用
        Dim adp1 As String = ""

        Dim i As Integer

        ' A bad prefix or suffix jumps to Ke_PaChk10, which leaves PTypeChk unchanged instead of
        ' setting the error code 1.
        If Strings.Left(PASSWORD1, 5) = abcKbPw Or Strings.Left(PASSWORD1, 5) = RbcKbPw Then
            If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw _
            Or Strings.Right(PASSWORD1, 3) = abeKbPw _
Then

                Dim PsAdd As String

                ' The abeKbPw suffix is accepted only when Time_PASSWORD1(2) also ends in abfKbPw;
                ' any other case exits through the label.
                If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Then

                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Right(Time_PASSWORD1(2), 3) = abfKbPw Then
                Else
                    GoTo Ke_PaChk10
                End If

                ' Drops the 5-character prefix, then cuts at the first occurrence of the suffix
                ' text, so an earlier copy of it shortens PsAdd.
                PsAdd = Mid(PASSWORD1, 6)
                If Strings.Right(PsAdd, 3) = abdKbPw Then
                    adp1 = Strings.Left(PsAdd, InStr(PsAdd, abdKbPw) - 1)
                    PsAdd = adp1
                    adp1 = ""
                ElseIf Strings.Right(PsAdd, 3) = RbdKbPw Then
                    adp1 = Strings.Left(PsAdd, InStr(PsAdd, RbdKbPw) - 1)
                    PsAdd = adp1
                    adp1 = ""
                ElseIf Strings.Right(PsAdd, 3) = abeKbPw Then
                    adp1 = Strings.Left(PsAdd, InStr(PsAdd, abeKbPw) - 1)
                    PsAdd = adp1
                    adp1 = ""

                    Dim axSD1 As String
                    Dim axS1 As String

                    Dim bxSD1 As String

                    ' Takes Time_PASSWORD1(2) from its ninth character up to abfKbPw and swaps the
                    ' halves around the first dash, so "AB-CD" becomes "CD-AB", which PsAdd must
                    ' equal.
                    axSD1 = Mid(Time_PASSWORD1(2), 9)
                    axS1 = Strings.Left(axSD1, InStr(axSD1, abfKbPw) - 1)
                    bxSD1 = Mid(axS1, InStr(axS1, "-") + 1)
                    axSD1 = bxSD1 & "-" & Strings.Left(axS1, InStr(axS1, "-") - 1)
                    axS1 = ""
                    bxSD1 = ""

                    If PsAdd <> axSD1 Then
                        PTypeChk = 1 '日付エラー
                        Exit Sub
                    End If
                End If

                '判断をし始める
Dim ab As String = ""
Dim adbc As String = ""
Dim A_Cd As String = ""

Dim bTU1 As String

For i = 1 To Len(PsAdd)
W = Mid(PsAdd, i, 1)
If W <> "-" Then
ab = ab & W
End If
Next

adbc = ""
A_Cd = ""
' Each two-digit pair becomes one character code, so "5150" becomes "32".
For i = 1 To Len(ab) Step 2
adbc = adbc & ChrW(CInt(Mid(ab, i, 2)))
Next

' Str puts a leading space before positive numbers, which Trim removes.
adbc = Trim(Str((Val(adbc) / 2)))
' The groups are reordered as 1, 3, 4, 2, so "12345678" becomes "12567834".
A_Cd = A_Cd & Mid(adbc, 1, 2)
A_Cd = A_Cd & Mid(adbc, 5, 2)
A_Cd = A_Cd & Mid(adbc, 7, 2)
A_Cd = A_Cd & Mid(adbc, 3, 2)

If Strings.Right(PASSWORD1, 3) = abdKbPw Then

' The offset subtracted depends on which suffix was used.
ab = Trim(Str((Val(A_Cd) - SaTpmA)))
ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then

ab = Trim(Str((Val(A_Cd) - RaTpmA)))
ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw Then

ab = Trim(Str((Val(A_Cd) - GtcMeW)))
End If

' Left-pads the value with zeros to 8 digits so that the fixed Mid positions below line up.
If Len(ab) < 8 Then
For i = 1 To 8 - Len(ab)
ab = "0" & ab
Next
End If

bTU1 = ""

' The groups are reordered as 1, 4, 3, 2, so "12345678" becomes "12785634".
bTU1 = bTU1 & Mid(ab, 1, 2) & Mid(ab, 7, 2) & Mid(ab, 5, 2) & Mid(ab, 3, 2)

bTU1 = Trim(Str(Val(bTU1) * 3))

If Len(bTU1) < 8 Then
For i = 1 To 8 - Len(bTU1)
bTU1 = "0" & bTU1
Next
End If

If bTU1 = Time_PASSWORD1(0) And bTU1 = Time_PASSWORD1(3) Then
If Strings.Right(PASSWORD1, 3) = abdKbPw Then
PTypeChk = 1986250000
Exit Sub
ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
PTypeChk = 1986350000
Exit Sub
ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
PTypeChk = 1681963370
Exit Sub
Else
PTypeChk = 1 '判定エラー
Exit Sub
End If
Else
PTypeChk = 1 '判定エラー
Exit Sub
End If
        Else
            GoTo Ke_PaChk10
        End If

    Else
        GoTo Ke_PaChk10
    End If
Ke_PaChk10:
    End Sub
#End Region

End Class
