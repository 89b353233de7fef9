Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks PASSWORD1 against the Time_PASSWORD1 entries and reports the outcome only through
    ''' PTypeChk: 1 on a mismatch, or one of three fixed codes chosen by the password's
    ''' three-character suffix. On the early jumps to ERR1, PTypeChk keeps whatever value it had
    ''' before the call.
    ''' </summary>
    Private Sub PasswordCHK34()

        ' Entries 0 and 3 must agree before any decoding. The final comparison needs the computed
        ' value to equal both, so unequal entries could never pass anyway.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            PTypeChk = 1
            Exit Sub
        End If

        Dim I As Integer
        Dim Wk1 As String = ""
        Dim Wk2 As String = ""
        Dim Wk3 As String = ""

        ' The first five characters must be one of two accepted prefixes. Otherwise the method
        ' exits without touching PTypeChk.
        If (Microsoft.VisualBasic.Left(PASSWORD1, 5) = abcKbPw) Or (Microsoft.VisualBasic.Left(PASSWORD1, 5) = RbcKbPw) Then
        Else
            GoTo ERR1
        End If

        ' The last three characters choose the variant. The abeKbPw variant also requires
        ' Time_PASSWORD1(2) to end in abfKbPw. A suffix matching none of the three skips the whole
        ' block, so PTypeChk is again left unchanged.
        If (Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw) Or (Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw) Or (Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw) Then
            If (Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw) Or (Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw) Then
            ElseIf (Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw) And (Microsoft.VisualBasic.Right(Time_PASSWORD1(2), 3) = abfKbPw) Then
            Else
                GoTo ERR1
            End If

            ' Mid is 1-based, so position 6 drops exactly the five-character prefix.
            Wk2 = Microsoft.VisualBasic.Mid(PASSWORD1, 6)
            Dim Y1 As String
            Dim Y2 As String
            Dim Y3 As String
            If Microsoft.VisualBasic.Right(Wk2, 3) = abdKbPw Then
                ' InStr is 1-based, so subtracting 1 gives the length before the suffix. If the
                ' suffix text also appears earlier in the body, the cut happens at that earlier
                ' spot.
                Wk1 = Microsoft.VisualBasic.Left(Wk2, InStr(Wk2, (abdKbPw)) - 1)
                Wk2 = Wk1
                Wk1 = ""
            ElseIf Microsoft.VisualBasic.Right(Wk2, 3) = RbdKbPw Then
                Wk1 = Microsoft.VisualBasic.Left(Wk2, InStr(Wk2, (RbdKbPw)) - 1)
                Wk2 = Wk1
                Wk1 = ""
            ElseIf Microsoft.VisualBasic.Right(Wk2, 3) = abeKbPw Then
                Wk1 = Microsoft.VisualBasic.Left(Wk2, InStr(Wk2, (abeKbPw)) - 1)
                Wk2 = Wk1
                Wk1 = ""

                ' Skips the first eight characters of Time_PASSWORD1(2) and keeps the text before
                ' abfKbPw. It then swaps the parts on either side of the first "-", so "12-34"
                ' becomes "34-12". The password body must equal this swapped form.
                Y1 = Microsoft.VisualBasic.Mid(Time_PASSWORD1(2), 9)
                Y2 = Microsoft.VisualBasic.Left(Y1, InStr(Y1, (abfKbPw)) - 1)
                Y3 = Microsoft.VisualBasic.Mid(Y2, InStr(Y2, ("-")) + 1)
                Y1 = Y3 + "-" & Microsoft.VisualBasic.Left(Y2, InStr(Y2, ("-")) - 1)
                Y2 = ""
                Y3 = ""

                If Wk2 <> Y1 Then
                    PTypeChk = 1
                    Exit Sub
                End If
            End If


            For I = 1 To Len(Wk2)
                ' W is not declared in this method, so this loop overwrites a class-level member.
                W = Microsoft.VisualBasic.Mid(Wk2, I, 1)
                If W <> "-" Then Wk1 = Wk1 + W
            Next

            Wk2 = ""
            Wk3 = ""

            ' Each two-digit pair is converted to an integer and used as a character code. For
            ' example, "5052" becomes "24", since ChrW(50) is "2" and ChrW(52) is "4". An odd
            ' digit count leaves a final single digit that is read the same way.
            For I = 1 To Len(Wk1) Step 2
                Wk2 = Wk2 & Microsoft.VisualBasic.ChrW(Mid(Wk1, I, 2))
            Next
            ' Halves the decoded number. Str puts a leading space before positive numbers, which
            ' Trim removes. An odd number yields a decimal such as "12.5", and that shifts the
            ' groups taken next.
            Wk2 = Trim(Str(Val(Wk2) / 2))

            ' Reorders two-character groups as 1,3,4,2, so "11223344" becomes "11334422". Groups
            ' past the end of a short string contribute nothing.
            Wk3 = Wk3 & Microsoft.VisualBasic.Mid(Wk2, 1, 2)
            Wk3 = Wk3 & Microsoft.VisualBasic.Mid(Wk2, 5, 2)
            Wk3 = Wk3 & Microsoft.VisualBasic.Mid(Wk2, 7, 2)
            Wk3 = Wk3 & Microsoft.VisualBasic.Mid(Wk2, 3, 2)

            ' Subtracts the offset belonging to the chosen suffix. Each branch here mirrors one of
            ' the three suffixes accepted above.
            If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Then
                Wk1 = Trim(Str(Val(Wk3) - SaTpmA))
            ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
                Wk1 = Trim(Str(Val(Wk3) - RaTpmA))
            ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw Then
                Wk1 = Trim(Str(Val(Wk3) - GtcMeW))
            End If

            ' Left-pads to eight characters. Longer results are kept as they are, and a negative
            ' result gets its zeros in front of the "-".
            If Microsoft.VisualBasic.Len(Wk1) < 8 Then
                For I = 1 To 8 - Microsoft.VisualBasic.Len(Wk1)
                    Wk1 = "0" & Wk1
                Next
            End If

            ' Reorders groups as 1,4,3,2, so "11334422" becomes "11224433". This is not the
            ' inverse of the earlier reordering.
            Wk2 = ""
            Wk2 = Wk2 & Microsoft.VisualBasic.Mid(Wk1, 1, 2)
            Wk2 = Wk2 & Microsoft.VisualBasic.Mid(Wk1, 7, 2)
            Wk2 = Wk2 & Microsoft.VisualBasic.Mid(Wk1, 5, 2)
            Wk2 = Wk2 & Microsoft.VisualBasic.Mid(Wk1, 3, 2)
            ' Triples the value and pads it to eight digits, giving the form that is compared with
            ' the stored entries.
            Wk2 = Trim(Str(Val(Wk2) * 3))
            If Microsoft.VisualBasic.Len(Wk2) < 8 Then
                For I = 1 To 8 - Microsoft.VisualBasic.Len(Wk2)
                    Wk2 = "0" & Wk2
                Next
            End If

            ' A match sets the code for the suffix. The abeKbPw suffix also needs the first eight
            ' characters of Time_PASSWORD1(2) to equal abgKbPw, otherwise the result is 1.
            If (Wk2 = Time_PASSWORD1(0)) And (Wk2 = Time_PASSWORD1(3)) Then
                If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Then
                    PTypeChk = 1986250000
                ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
                    PTypeChk = 1986350000
                ElseIf (Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw) And (Microsoft.VisualBasic.Left(Time_PASSWORD1(2), 8) = abgKbPw) Then
                    PTypeChk = 1681963370
                Else
                    PTypeChk = 1
                End If

            Else
                PTypeChk = 1
            End If
        End If
' Reached by GoTo or by falling through. Only the fall-through paths through the comparison above
' have set PTypeChk.
ERR1:

    End Sub

    ''' <summary>
    ''' Runs the same steps as PasswordCHK34 on the same shared fields and yields the same PTypeChk
    ''' results, including leaving PTypeChk unchanged on the ERR1 jumps.
    ''' </summary>
    Private Sub PasswordCHK35()

        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            PTypeChk = 1
            Exit Sub
        End If

        Dim I As Integer
        Dim Wk1 As String = ""
        Dim Wk2 As String = ""
        Dim Wk3 As String = ""

        If (Microsoft.VisualBasic.Left(PASSWORD1, 5) = abcKbPw) Or (Microsoft.VisualBasic.Left(PASSWORD1, 5) = RbcKbPw) Then
        Else
            GoTo ERR1
        End If

        ' As in PasswordCHK34, an unrecognised suffix skips everything and leaves PTypeChk as it
        ' was.
        If (Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw) Or (Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw) Or (Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw) Then
            If (Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw) Or (Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw) Then
            ElseIf (Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw) And (Microsoft.VisualBasic.Right(Time_PASSWORD1(2), 3) = abfKbPw) Then
            Else
                GoTo ERR1
            End If

            Wk2 = Microsoft.VisualBasic.Mid(PASSWORD1, 6)
            Dim Y1 As String
            Dim Y2 As String
            Dim Y3 As String
            If Microsoft.VisualBasic.Right(Wk2, 3) = abdKbPw Then
                Wk1 = Microsoft.VisualBasic.Left(Wk2, InStr(Wk2, (abdKbPw)) - 1)
                Wk2 = Wk1
                Wk1 = ""
            ElseIf Microsoft.VisualBasic.Right(Wk2, 3) = RbdKbPw Then
                Wk1 = Microsoft.VisualBasic.Left(Wk2, InStr(Wk2, (RbdKbPw)) - 1)
                Wk2 = Wk1
                Wk1 = ""
            ElseIf Microsoft.VisualBasic.Right(Wk2, 3) = abeKbPw Then
                Wk1 = Microsoft.VisualBasic.Left(Wk2, InStr(Wk2, (abeKbPw)) - 1)
                Wk2 = Wk1
                Wk1 = ""

                ' Builds the expected abeKbPw body by swapping the halves around the first "-" in
                ' the trimmed Time_PASSWORD1(2) text.
                Y1 = Microsoft.VisualBasic.Mid(Time_PASSWORD1(2), 9)
                Y2 = Microsoft.VisualBasic.Left(Y1, InStr(Y1, (abfKbPw)) - 1)
                Y3 = Microsoft.VisualBasic.Mid(Y2, InStr(Y2, ("-")) + 1)
                Y1 = Y3 + "-" & Microsoft.VisualBasic.Left(Y2, InStr(Y2, ("-")) - 1)
                Y2 = ""
                Y3 = ""

                If Wk2 <> Y1 Then
                    PTypeChk = 1
                    Exit Sub
                End If
            End If


            For I = 1 To Len(Wk2)
                ' Writes to the same class-level W used by PasswordCHK34.
                W = Microsoft.VisualBasic.Mid(Wk2, I, 1)
                If W <> "-" Then Wk1 = Wk1 + W
            Next

            Wk2 = ""
            Wk3 = ""

            For I = 1 To Len(Wk1) Step 2
                Wk2 = Wk2 & Microsoft.VisualBasic.ChrW(Mid(Wk1, I, 2))
            Next
            ' Halving an odd value gives a decimal string, which changes the groups picked below.
            Wk2 = Trim(Str(Val(Wk2) / 2))

            Wk3 = Wk3 & Microsoft.VisualBasic.Mid(Wk2, 1, 2)
            Wk3 = Wk3 & Microsoft.VisualBasic.Mid(Wk2, 5, 2)
            Wk3 = Wk3 & Microsoft.VisualBasic.Mid(Wk2, 7, 2)
            Wk3 = Wk3 & Microsoft.VisualBasic.Mid(Wk2, 3, 2)

            If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Then
                Wk1 = Trim(Str(Val(Wk3) - SaTpmA))
            ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
                Wk1 = Trim(Str(Val(Wk3) - RaTpmA))
            ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw Then
                Wk1 = Trim(Str(Val(Wk3) - GtcMeW))
            End If

            ' Padding applies only to results shorter than eight characters.
            If Microsoft.VisualBasic.Len(Wk1) < 8 Then
                For I = 1 To 8 - Microsoft.VisualBasic.Len(Wk1)
                    Wk1 = "0" & Wk1
                Next
            End If

            Wk2 = ""
            Wk2 = Wk2 & Microsoft.VisualBasic.Mid(Wk1, 1, 2)
            Wk2 = Wk2 & Microsoft.VisualBasic.Mid(Wk1, 7, 2)
            Wk2 = Wk2 & Microsoft.VisualBasic.Mid(Wk1, 5, 2)
            Wk2 = Wk2 & Microsoft.VisualBasic.Mid(Wk1, 3, 2)
            ' Triples the value so it can be compared with the eight-digit stored entries.
            Wk2 = Trim(Str(Val(Wk2) * 3))
            If Microsoft.VisualBasic.Len(Wk2) < 8 Then
                For I = 1 To 8 - Microsoft.VisualBasic.Len(Wk2)
                    Wk2 = "0" & Wk2
                Next
            End If

            ' Both stored entries must equal the computed string. The third code also depends on
            ' the leading eight characters of Time_PASSWORD1(2).
            If (Wk2 = Time_PASSWORD1(0)) And (Wk2 = Time_PASSWORD1(3)) Then
                If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Then
                    PTypeChk = 1986250000
                ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
                    PTypeChk = 1986350000
                ElseIf (Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw) And (Microsoft.VisualBasic.Left(Time_PASSWORD1(2), 8) = abgKbPw) Then
                    PTypeChk = 1681963370
                Else
                    PTypeChk = 1
                End If

            Else
                PTypeChk = 1
            End If
        End If
ERR1:

    End Sub
End Class
