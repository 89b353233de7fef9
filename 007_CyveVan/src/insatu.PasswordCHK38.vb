Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks Module1.PASSWORD1 against the entries in Time_PASSWORD1 and sets PTypeChk to a value
    ''' that depends on the suffix when the check passes, or to 1 when it fails. The code first
    ''' requires a known 5-character prefix and 3-character suffix, then strips them and removes the
    ''' dashes. Each two-digit pair becomes a character through ChrW, and the resulting number is
    ''' halved and has its digit pairs reordered. A suffix-specific offset is then subtracted, and
    ''' the value is padded, reordered, tripled and padded again before it is compared with
    ''' Time_PASSWORD1(0) and (3). A prefix or suffix mismatch jumps to EXIT_FUNC, so PTypeChk is
    ''' not assigned.
    ''' </summary>
    Private Sub PasswordCHK38()

        Dim i As Integer
        Dim PASSWORD1 As String
        Dim PASSWORD2 As String
        Dim PASSWORD3 As String

        ' Both stored entries must be equal before any decoding starts, otherwise the check fails
        ' at once with PTypeChk = 1.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then

            PTypeChk = 1
            Exit Sub
        End If

        PASSWORD1 = ""
        PASSWORD2 = ""
        PASSWORD3 = ""


        If Microsoft.VisualBasic.Left(Module1.PASSWORD1, 5) = abcKbPw _
          Or Microsoft.VisualBasic.Left(Module1.PASSWORD1, 5) = RbcKbPw Then
            If Microsoft.VisualBasic.Right(Module1.PASSWORD1, 3) = abdKbPw _
           Or Microsoft.VisualBasic.Right(Module1.PASSWORD1, 3) = RbdKbPw _
            Or Microsoft.VisualBasic.Right(Module1.PASSWORD1, 3) = abeKbPw Then
                ' The abeKbPw suffix is accepted only when Time_PASSWORD1(2) also ends with
                ' abfKbPw, and the empty branches mean decoding continues.
                If Microsoft.VisualBasic.Right(Module1.PASSWORD1, 3) = abdKbPw _
          Or Microsoft.VisualBasic.Right(Module1.PASSWORD1, 3) = RbdKbPw Then



                ElseIf Microsoft.VisualBasic.Right(Module1.PASSWORD1, 3) = abeKbPw _
          And Microsoft.VisualBasic.Right(Time_PASSWORD1(2), 3) = abfKbPw Then
                Else
                    GoTo EXIT_FUNC
                End If


                ' Starting Mid at position 6 drops the 5-character prefix.
                PASSWORD1 = Mid(Module1.PASSWORD1, 6)

                If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Then

                    ' Taking Left up to the first occurrence of the matched suffix drops that
                    ' suffix from the remaining text.
                    PASSWORD2 = Microsoft.VisualBasic.Left(PASSWORD1, InStr(PASSWORD1, abdKbPw) - 1)
                    PASSWORD1 = PASSWORD2
                    PASSWORD2 = ""

                ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then

                    PASSWORD2 = Microsoft.VisualBasic.Left(PASSWORD1, InStr(PASSWORD1, RbdKbPw) - 1)
                    PASSWORD1 = PASSWORD2
                    PASSWORD2 = ""
                ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw Then

                    PASSWORD2 = Microsoft.VisualBasic.Left(PASSWORD1, InStr(PASSWORD1, abeKbPw) - 1)
                    PASSWORD1 = PASSWORD2
                    PASSWORD2 = ""


                    Dim temp1 As String
                    Dim temp2 As String
                    Dim temp3 As String

                    ' The part of Time_PASSWORD1(2) from character 9 up to abfKbPw has its two
                    ' dash-separated parts swapped, so "A-B" becomes "B-A", and the decoded text
                    ' must equal that.
                    temp3 = Microsoft.VisualBasic.Mid(Time_PASSWORD1(2), 9)
                    temp2 = Microsoft.VisualBasic.Left(temp3, InStr(temp3, abfKbPw) - 1)
                    temp3 = Microsoft.VisualBasic.Mid(temp2, InStr(temp2, "-") + 1)
                    temp1 = temp3 & "-" & Microsoft.VisualBasic.Left(temp2, InStr(temp2, "-") - 1)
                    temp2 = ""
                    temp3 = ""

                    If PASSWORD1 <> temp1 Then

                        PTypeChk = 1
                        Exit Sub
                    End If

                End If

                ' Removing the dashes leaves a plain string that is read in two-character pairs.
                For i = 1 To Len(PASSWORD1)
                    W = Microsoft.VisualBasic.Mid(PASSWORD1, i, 1)

                    If W <> "-" Then

                        PASSWORD2 = PASSWORD2 & W
                    End If
                Next i


                PASSWORD1 = ""
                PASSWORD3 = ""

                For i = 1 To Len(PASSWORD2) Step 2
                    ' Each pair is treated as a character code, so "49" gives "1", and an odd
                    ' length leaves a single final character.
                    PASSWORD1 = PASSWORD1 & ChrW(Microsoft.VisualBasic.Mid(PASSWORD2, i, 2))
                Next i

                ' Str puts a leading space before positive numbers, which is why Trim is needed
                ' before the Mid positions are used.
                PASSWORD1 = Trim(Microsoft.VisualBasic.Str((Val(PASSWORD1) / 2)))
                ' Pairs are taken at positions 1, 5, 7 and 3, so "12345678" becomes "12567834".
                PASSWORD3 = PASSWORD3 & Microsoft.VisualBasic.Mid(PASSWORD1, 1, 2)
                PASSWORD3 = PASSWORD3 & Microsoft.VisualBasic.Mid(PASSWORD1, 5, 2)
                PASSWORD3 = PASSWORD3 & Microsoft.VisualBasic.Mid(PASSWORD1, 7, 2)
                PASSWORD3 = PASSWORD3 & Microsoft.VisualBasic.Mid(PASSWORD1, 3, 2)

            Else

                GoTo EXIT_FUNC
            End If

            ' The offset that is subtracted depends on which suffix matched.
            If Microsoft.VisualBasic.Right(Module1.PASSWORD1, 3) = abdKbPw Then
                PASSWORD2 = Trim(Str(Val(PASSWORD3) - SaTpmA))
            ElseIf Microsoft.VisualBasic.Right(Module1.PASSWORD1, 3) = RbdKbPw Then
                PASSWORD2 = Trim(Str(Val(PASSWORD3) - RaTpmA))
            ElseIf Microsoft.VisualBasic.Right(Module1.PASSWORD1, 3) = abeKbPw Then
                PASSWORD2 = Trim(Str(Val(PASSWORD3) - GtcMeW))
            End If

            'ä¾‹ãŒ"19860130" ãªã‚‰8æ¡ã«å¤‰ãˆã‚‹å‡¦ç½®3æœˆ
            If Len(PASSWORD2) < 8 Then

                ' Zero-padding to 8 digits keeps the Mid positions below aligned, so "123" becomes
                ' "00000123".
                For i = 1 To 8 - Len(PASSWORD2)
                    PASSWORD2 = "0" & PASSWORD2
                Next


            End If


            PASSWORD1 = ""
            ' Pairs are taken at positions 1, 7, 5 and 3, so "12345678" becomes "12785634".
            PASSWORD1 = PASSWORD1 & Microsoft.VisualBasic.Mid(PASSWORD2, 1, 2)
            PASSWORD1 = PASSWORD1 & Microsoft.VisualBasic.Mid(PASSWORD2, 7, 2)
            PASSWORD1 = PASSWORD1 & Microsoft.VisualBasic.Mid(PASSWORD2, 5, 2)
            PASSWORD1 = PASSWORD1 & Microsoft.VisualBasic.Mid(PASSWORD2, 3, 2)


            ' The reordered value is tripled and then padded again to 8 digits for the comparison.
            PASSWORD1 = Trim(Microsoft.VisualBasic.Str((Val(PASSWORD1) * 3)))

            If Len(PASSWORD1) < 8 Then

                For i = 1 To 8 - Len(PASSWORD1)
                    PASSWORD1 = "0" & PASSWORD1
                Next


            End If


            ' The result must match both stored entries for the check to pass.
            If PASSWORD1 = Time_PASSWORD1(0) And PASSWORD1 = Time_PASSWORD1(3) Then

                If Microsoft.VisualBasic.Right(Module1.PASSWORD1, 3) = abdKbPw Then
                    PTypeChk = 1986250000
                ElseIf Microsoft.VisualBasic.Right(Module1.PASSWORD1, 3) = RbdKbPw Then
                    PTypeChk = 1986350000
                ElseIf Microsoft.VisualBasic.Right(Module1.PASSWORD1, 3) = abeKbPw Then
                    ' The abeKbPw case also requires Time_PASSWORD1(2) to start with abgKbPw.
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

' The jumps here skip every PTypeChk assignment, so PTypeChk keeps its earlier value.
EXIT_FUNC:
    End Sub

End Class
