' Checks the string in PASSWORD1 against the companion values in Time_PASSWORD1 and sets PTypeChk
' to a result code, and holds two button handlers for this form. The check strips a known prefix
' and suffix, turns digit pairs into characters, and rescales and reorders the result by the
' suffix's constant. It then compares the outcome with Time_PASSWORD1(0) and (3). The handlers
' show an explanatory dialog and open or close zokuseihensyu1.
Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

    Private Sub PasswordCHK10()
        Dim i As Integer
        Dim TmpPw As String = ""
        Dim Time_PW1 As String = ""
        Dim dPw As String = ""
        ' The two copies must agree first; any mismatch fails at once with code 1.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            PTypeChk = 1
            Exit Sub
        End If
        ' If the prefix or suffix does not match, PTypeChk is left as it was on entry.
        If Strings.Left(PASSWORD1, 5) = abcKbPw Or Strings.Left(PASSWORD1, 5) = RbcKbPw Then
            If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Or Strings.Right(PASSWORD1, 3) = abeKbPw Then
                ' A matching abeKbPw suffix only counts when Time_PASSWORD1(2) ends with abfKbPw;
                ' otherwise the jump skips everything and leaves PTypeChk unchanged.
                If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                    ''無処理
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Right(Time_PASSWORD1(2), 3) = abfKbPw Then
                    ''無処理
                Else
                    GoTo PassChk10_2ndEither
                End If
                Time_PW1 = Mid(PASSWORD1, 6)
                If Strings.Right(Time_PW1, 3) = abdKbPw Then
                    ' InStr finds the first occurrence of the suffix, so the text is cut there
                    ' even if the same three characters also appear earlier.
                    TmpPw = Strings.Left(Time_PW1, InStr(Time_PW1, abdKbPw) - 1)
                    Time_PW1 = TmpPw
                    TmpPw = ""
                ElseIf Strings.Right(Time_PW1, 3) = RbdKbPw Then
                    TmpPw = Strings.Left(Time_PW1, InStr(Time_PW1, RbdKbPw) - 1)
                    Time_PW1 = TmpPw
                    TmpPw = ""
                ElseIf Strings.Right(Time_PW1, 3) = abeKbPw Then
                    TmpPw = Strings.Left(Time_PW1, InStr(Time_PW1, abeKbPw) - 1)
                    Time_PW1 = TmpPw
                    TmpPw = ""
                    ' Takes Time_PASSWORD1(2) from character 9 up to abfKbPw and swaps the parts
                    ' around the first hyphen, so "12-34" becomes "34-12". The stripped body must
                    ' equal that.
                    Dim Jikan1 As String = Mid(Time_PASSWORD1(2), 9)
                    Dim Jikan2 As String = Strings.Left(Jikan1, InStr(Jikan1, abfKbPw) - 1)
                    Dim Jikan3 As String = Mid(Jikan2, InStr(Jikan2, "-") + 1)
                    Jikan1 = Jikan3 & "-" & Strings.Left(Jikan2, InStr(Jikan2, "-") - 1)
                    Jikan2 = ""
                    Jikan3 = ""
                    If Time_PW1 <> Jikan1 Then
                        PTypeChk = 1
                        Exit Sub
                    End If
                End If

                ' Drops every hyphen so only digit pairs remain.
                For i = 1 To Len(Time_PW1)
                    dPw = Mid(Time_PW1, i, 1)
                    If dPw <> "-" Then
                        TmpPw = TmpPw & dPw
                    End If
                Next i

                Time_PW1 = ""
                dPw = ""
                For i = 1 To Len(TmpPw) Step 2
                    ' Each two-digit pair becomes the character with that code, so "4950" becomes
                    ' "12".
                    Time_PW1 = Time_PW1 & ChrW(CInt(Mid(TmpPw, i, 2)))
                Next i
                ' Halves the number. Trim removes the leading space Str adds for non-negative
                ' values.
                Time_PW1 = Trim(Str(Val(Time_PW1) / 2))
                ' Reorders the four digit pairs. "11223344" becomes "11334422".
                dPw = dPw & Mid(Time_PW1, 1, 2)
                dPw = dPw & Mid(Time_PW1, 5, 2)
                dPw = dPw & Mid(Time_PW1, 7, 2)
                dPw = dPw & Mid(Time_PW1, 3, 2)

                ' Each suffix has its own offset subtracted.
                If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                    TmpPw = Trim(Str(Val(dPw) - SaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                    TmpPw = Trim(Str(Val(dPw) - RaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw Then
                    TmpPw = Trim(Str(Val(dPw) - GtcMeW))
                End If

                ' Left-pads to eight digits so the fixed Mid positions below stay aligned.
                If Len(TmpPw) < 8 Then
                    For i = 1 To 8 - Len(TmpPw)
                        TmpPw = "0" & TmpPw
                    Next i
                End If

                Time_PW1 = ""
                ' Reorders the pairs as 1, 4, 3, 2, so "11223344" becomes "11443322".
                Time_PW1 = Time_PW1 & Mid(TmpPw, 1, 2)
                Time_PW1 = Time_PW1 & Mid(TmpPw, 7, 2)
                Time_PW1 = Time_PW1 & Mid(TmpPw, 5, 2)
                Time_PW1 = Time_PW1 & Mid(TmpPw, 3, 2)
                ' Triples the value and pads it to eight digits, the same form as the stored
                ' values.
                Time_PW1 = Trim(Str(Val(Time_PW1) * 3))
                If Len(Time_PW1) < 8 Then
                    For i = 1 To 8 - Len(Time_PW1)
                        Time_PW1 = "0" & Time_PW1
                    Next i
                End If
                If Time_PW1 = Time_PASSWORD1(0) And Time_PW1 = Time_PASSWORD1(3) Then
                    If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                        PTypeChk = 1986250000
                    ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                        PTypeChk = 1986350000
                    ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                        PTypeChk = 1681963370
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            End If
        End If
PassChk10_2ndEither:
    End Sub

    Private Sub Button２階からの補正_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button２階からの補正.Click
        ' Explains that first-floor column joints must be at least equal to those of the column
        ' above. When the second floor governs, a mark with * is shown instead of the first-floor
        ' N value. Chr(13) breaks the lines.
        MessageBox.Show("「２階建ての１階部分の柱については、" & Chr(13) & _
            "その直上にある２階部分の柱の引張力を" & Chr(13) & _
            "土台又は基礎へと伝達する必要があるため、" & Chr(13) & _
            "２階部分の柱の仕口の仕様と同等以上の" & Chr(13) & _
            "仕様とする必要がある。」" & Chr(13) & Chr(13) & _
            "２０１５年版「建築物の構造関係技術基準解説書」" & Chr(13) & _
            "１２７頁１０行あたり参照" & Chr(13) & Chr(13) & _
            "よって、２階が不利な場合は、＊付の符号で表示し、" & Chr(13) & _
            "１階のＮ値は表示しません。", "１階柱金物補正", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub Button計算_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button計算.Click
        ' Opens zokuseihensyu1 with FromZokuseiHensyu1 set to 4 when the flag is False, and closes
        ' it otherwise.
        If ZokuseiHensyu1FormChk = False Then
            FromZokuseiHensyu1 = 4
            My.Forms.zokuseihensyu1.Show()
        Else
            My.Forms.zokuseihensyu1.Close()
        End If
    End Sub

End Class
