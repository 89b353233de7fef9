' Verifies the key in PASSWORD1 against the codes held in Time_PASSWORD1 and reports the result
' through PTypeChk. A five-character prefix and a three-character suffix are checked first. The
' body between them has its dashes removed and is decoded two digits per character. The number is
' then halved, reordered, reduced by an offset chosen by the suffix, reordered again and tripled.
' The eight-digit result must equal elements 0 and 3 of Time_PASSWORD1. A match sets a
' suffix-specific code and a mismatch sets 1, while an unrecognised prefix or suffix returns with
' PTypeChk unchanged.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub PasswordCHK19()
        ' Elements 0 and 3 must agree before any decoding, since the final comparison needs both.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then PTypeChk = 1 : Exit Sub

        Dim WS As Integer
        Dim NZ, TEMP2, TEMP1, SDN, KFE, TEMP3 As String
        TEMP1 = ""
        TEMP2 = ""
        SDN = ""
        If Microsoft.VisualBasic.Left(PASSWORD1, 5) = abcKbPw Or Microsoft.VisualBasic.Left(PASSWORD1, 5) = RbcKbPw Then
            If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Or Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Or Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw Then
                ' The empty branch accepts the abd and Rbd suffixes, but the abe suffix also needs
                ' Time_PASSWORD1(2) to end in abfKbPw; otherwise PTypeChk is left untouched.
                If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Or Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
                ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw And Microsoft.VisualBasic.Right(Time_PASSWORD1(2), 3) = abfKbPw Then
                Else : Exit Sub
                End If
                TEMP2 = Mid(PASSWORD1, 6)
                If Microsoft.VisualBasic.Right(TEMP2, 3) = abdKbPw Then
                    ' InStr finds the first occurrence, so if the suffix text also appears earlier
                    ' in the body, the cut happens there.
                    TEMP1 = Microsoft.VisualBasic.Left(TEMP2, InStr(TEMP2, abdKbPw) - 1) : TEMP2 = TEMP1 : TEMP1 = ""
                ElseIf Microsoft.VisualBasic.Right(TEMP2, 3) = RbdKbPw Then
                    TEMP1 = Microsoft.VisualBasic.Left(TEMP2, InStr(TEMP2, RbdKbPw) - 1) : TEMP2 = TEMP1 : TEMP1 = ""
                ElseIf Microsoft.VisualBasic.Right(TEMP2, 3) = abeKbPw Then
                    TEMP1 = Microsoft.VisualBasic.Left(TEMP2, InStr(TEMP2, abeKbPw) - 1) : TEMP2 = TEMP1 : TEMP1 = ""
                    ' For the abe suffix, the body must equal the text in Time_PASSWORD1(2) from
                    ' character 9 up to abfKbPw, with the parts around its first dash swapped. For
                    ' example, AB-CD must appear as CD-AB.
                    NZ = Mid(Time_PASSWORD1(2), 9)
                    KFE = Microsoft.VisualBasic.Left(NZ, InStr(NZ, abfKbPw) - 1)
                    TEMP3 = Mid(KFE, InStr(KFE, "-") + 1)
                    NZ = TEMP3 + "-" + Microsoft.VisualBasic.Left(KFE, InStr(KFE, "-") - 1)
                    KFE = "" : TEMP3 = ""
                    If TEMP2 <> NZ Then PTypeChk = 1 : Exit Sub
                End If
                For WS = 1 To Len(TEMP2)
                    W = Mid(TEMP2, WS, 1)
                    If W <> "-" Then TEMP1 = TEMP1 + W
                Next WS
                TEMP2 = "" : SDN = ""
                For WS = 1 To Len(TEMP1) Step 2
                    ' CInt throws on a non-numeric pair, and with an odd length the last step
                    ' reads a single digit.
                    TEMP2 = TEMP2 + ChrW(CInt(Mid(TEMP1, WS, 2)))
                Next WS
                TEMP2 = Trim(Str(Val(TEMP2) / 2))
                SDN = SDN + Mid(TEMP2, 1, 2)
                ' This takes pairs 1, 3, 4, 2, so 12345678 becomes 12567834.
                SDN = SDN + Mid(TEMP2, 5, 2)
                SDN = SDN + Mid(TEMP2, 7, 2)
                SDN = SDN + Mid(TEMP2, 3, 2)
                If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Then
                    TEMP1 = Trim(Str(Val(SDN) - SaTpmA))
                ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
                    TEMP1 = Trim(Str(Val(SDN) - RaTpmA))
                ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw Then
                    TEMP1 = Trim(Str(Val(SDN) - GtcMeW))
                End If
                ' Left-padding to eight characters makes positions 1 to 8 exist for the reordering
                ' below.
                If Len(TEMP1) < 8 Then
                    For WS = 1 To 8 - Len(TEMP1) : TEMP1 = "0" + TEMP1 : Next WS
                End If
                TEMP2 = ""
                ' This takes pairs 1, 4, 3, 2, so 12345678 becomes 12785634.
                TEMP2 = TEMP2 + Mid(TEMP1, 1, 2)
                TEMP2 = TEMP2 + Mid(TEMP1, 7, 2)
                TEMP2 = TEMP2 + Mid(TEMP1, 5, 2)
                TEMP2 = TEMP2 + Mid(TEMP1, 3, 2)
                TEMP2 = Trim(Str(Val(TEMP2) * 3))
                If Len(TEMP2) < 8 Then
                    For WS = 1 To 8 - Len(TEMP2) : TEMP2 = "0" + TEMP2 : Next WS
                End If
                ' A tripled value longer than eight digits can never match.
                If TEMP2 = Time_PASSWORD1(0) And TEMP2 = Time_PASSWORD1(3) Then
                    If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Then
                        PTypeChk = 1986250000
                    ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
                        PTypeChk = 1986350000
                    ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw And Microsoft.VisualBasic.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                        PTypeChk = 1681963370
                    Else : PTypeChk = 1
                    End If
                Else : PTypeChk = 1
                End If
            End If
        End If
    End Sub

End Class
