' Checks PASSWORD1 against the Time_PASSWORD1 entries and records the outcome in PTypeChk: 1 for a
' failed check, or a fixed code chosen by the password's three-character suffix on success. The
' five-character prefix and three-character suffix are stripped and the dashes removed. Each digit
' pair becomes a character, and the resulting number goes through halving, digit-pair reordering,
' a suffix-specific subtraction, another reordering and tripling. The final eight-digit string
' must equal both Time_PASSWORD1(0) and Time_PASSWORD1(3). If the prefix or suffix is not
' recognised, PTypeChk is left as it was.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub PasswordCHK29()

        ' Entries 0 and 3 must agree before any decoding, since the final comparison needs both to
        ' equal one computed value.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            PTypeChk = 1
        Else
            Dim i As Integer

            Dim str_timepw As String = ""
            Dim str_kekka As String = ""
            Dim str_PCHK As String = ""

            If Microsoft.VisualBasic.Left(PASSWORD1, 5) = abcKbPw Or Microsoft.VisualBasic.Left(PASSWORD1, 5) = RbcKbPw Then
                If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Or Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Or Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw Then


                    ' The abeKbPw suffix is accepted only when Time_PASSWORD1(2) ends in abfKbPw;
                    ' any other combination jumps to SUB_EXIT without touching PTypeChk.
                    If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Or Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
                    ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw And Microsoft.VisualBasic.Right(Time_PASSWORD1(2), 3) = abfKbPw Then

                    Else
                        GoTo SUB_EXIT
                    End If

                    ' Drops the five-character prefix, so the body and suffix remain.
                    str_kekka = Mid(PASSWORD1, 6)
                    If Microsoft.VisualBasic.Right(str_kekka, 3) = abdKbPw Then
                        str_timepw = Microsoft.VisualBasic.Left(str_kekka, InStr(str_kekka, abdKbPw) - 1)
                        str_kekka = str_timepw
                        str_timepw = ""
                    ElseIf Microsoft.VisualBasic.Right(str_kekka, 3) = RbdKbPw Then
                        str_timepw = Microsoft.VisualBasic.Left(str_kekka, InStr(str_kekka, RbdKbPw) - 1)
                        str_kekka = str_timepw
                        str_timepw = ""
                    ElseIf Microsoft.VisualBasic.Right(str_kekka, 3) = abeKbPw Then
                        str_timepw = Microsoft.VisualBasic.Left(str_kekka, InStr(str_kekka, abeKbPw) - 1)
                        str_kekka = str_timepw
                        str_timepw = ""


                        Dim str_time As String
                        Dim str_pw As String

                        ' Takes Time_PASSWORD1(2) from character 9 up to abfKbPw, then swaps the
                        ' parts around the first dash, e.g. "12-34" becomes "34-12", which the
                        ' body must match exactly.
                        str_time = Mid(Time_PASSWORD1(2), 9)
                        str_pw = Microsoft.VisualBasic.Left(str_time, InStr(str_time, abfKbPw) - 1)
                        str_time = Mid(str_pw, InStr(str_pw, "-") + 1)
                        str_time = str_time & "-" & Microsoft.VisualBasic.Left(str_pw, InStr(str_pw, "-") - 1)
                        str_pw = ""
                        If str_kekka <> str_time Then
                            PTypeChk = 1
                            Exit Sub
                        End If
                    End If

                    ' Removes every dash so only digit pairs remain for the character conversion.
                    For i = 1 To Len(str_kekka)
                        W = Mid(str_kekka, i, 1)
                        If W <> "-" Then
                            str_timepw = str_timepw & W
                        End If
                    Next
                    str_kekka = ""
                    str_PCHK = ""

                    ' ChrW turns each two-digit group into one character, e.g. "49505152" becomes
                    ' "1234".
                    For i = 1 To Len(str_timepw) Step 2
                        str_kekka = str_kekka & ChrW(Mid(str_timepw, i, 2))
                    Next


                    ' Str puts a leading space before positive numbers, which Trim removes; "2468"
                    ' halves to "1234".
                    str_kekka = Trim(Str(Val(str_kekka) / 2))

                    ' Reorders digit pairs as 1-2, 5-6, 7-8, 3-4, so "12345678" becomes
                    ' "12567834".
                    str_PCHK = str_PCHK & Mid(str_kekka, 1, 2)
                    str_PCHK = str_PCHK & Mid(str_kekka, 5, 2)
                    str_PCHK = str_PCHK & Mid(str_kekka, 7, 2)
                    str_PCHK = str_PCHK & Mid(str_kekka, 3, 2)

                    ' The subtracted offset depends on which suffix the password carries.
                    If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Then
                        str_timepw = Trim(Str(Val(str_PCHK) - SaTpmA))
                    ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
                        str_timepw = Trim(Str(Val(str_PCHK) - RaTpmA))
                    ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw Then
                        str_timepw = Trim(Str(Val(str_PCHK) - GtcMeW))
                    End If

                    ' Left-pads with zeros to eight digits so the fixed Mid positions below stay
                    ' valid, e.g. "12345" becomes "00012345".
                    If Len(str_timepw) < 8 Then
                        For i = 1 To 8 - Len(str_timepw)
                            str_timepw = "0" & str_timepw
                        Next
                    End If


                    str_kekka = ""
                    ' Reorders as 1-2, 7-8, 5-6, 3-4, so "12345678" becomes "12785634", before
                    ' multiplying by three.
                    str_kekka = str_kekka & Mid(str_timepw, 1, 2)
                    str_kekka = str_kekka & Mid(str_timepw, 7, 2)
                    str_kekka = str_kekka & Mid(str_timepw, 5, 2)
                    str_kekka = str_kekka & Mid(str_timepw, 3, 2)
                    str_kekka = Trim(Str(Val(str_kekka) * 3))

                    ' Pads to eight digits again so a small product still compares equal to the
                    ' stored value.
                    If Len(str_kekka) < 8 Then
                        For i = 1 To 8 - Len(str_kekka)
                            str_kekka = "0" & str_kekka
                        Next
                    End If
                    If str_kekka = Time_PASSWORD1(0) And str_kekka = Time_PASSWORD1(3) Then
                        If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Then
                            PTypeChk = 1986250000
                        ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
                            PTypeChk = 1986350000
                        ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw Then

                            ' The abeKbPw path succeeds only if Time_PASSWORD1(2) also begins with
                            ' abgKbPw.
                            If Microsoft.VisualBasic.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                                PTypeChk = 1681963370
                            Else
                                PTypeChk = 1
                            End If

                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If


                End If

            End If

        End If
SUB_EXIT:
    End Sub

End Class
