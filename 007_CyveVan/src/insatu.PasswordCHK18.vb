Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates PASSWORD1 against the time codes in Time_PASSWORD1 and reports the outcome only
    ''' through PTypeChk. PTypeChk is set to 1 on a mismatch, to one of three fixed codes on
    ''' success, and left unchanged when the prefix or suffix doesn't qualify.
    ''' </summary>
    Private Sub PasswordCHK18()
        '-----------------------
        'パスワードチェック18
        '-----------------------
        '（パスコード）　*******AB*AB($ABD(基礎),$RBD(耐震),$ABE(アドバンス)パスコード番号) 
        '(暗号化)( AB +（*)釣合いキー）転値（***AB*AB+PIN*)

        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            ' Indexes 0 and 3 must agree before decoding starts, because the decoded value is
            ' later compared with both of them.
            PTypeChk = 1
            Exit Sub
        End If
        Dim i As Integer
        Dim kw1 As String = ""
        Dim wkp1 As String = ""
        Dim wkp2 As String = ""
        '基礎偽造
        If (Microsoft.VisualBasic.Left(PASSWORD1, 5) = abcKbPw Or Microsoft.VisualBasic.Left(PASSWORD1, 5) = RbcKbPw) _
           AndAlso (Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Or Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Or Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw) Then
            ' The empty branch lets the abdKbPw and RbdKbPw suffixes pass. The abeKbPw suffix also
            ' needs Time_PASSWORD1(2) to end with abfKbPw, or the check exits without touching
            ' PTypeChk.
            If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Or Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then

            ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) <> abeKbPw Or Microsoft.VisualBasic.Right(Time_PASSWORD1(2), 3) <> abfKbPw Then
                Exit Sub
            End If
            ' Drops the 5-character prefix; each branch below then cuts the body off at its
            ' suffix.
            wkp1 = Mid(PASSWORD1, 6)
            If Microsoft.VisualBasic.Right(wkp1, 3) = abdKbPw Then
                kw1 = Microsoft.VisualBasic.Left(wkp1, InStr(wkp1, abdKbPw) - 1)
                wkp1 = kw1
                kw1 = ""
            ElseIf Microsoft.VisualBasic.Right(wkp1, 3) = RbdKbPw Then
                kw1 = Microsoft.VisualBasic.Left(wkp1, InStr(wkp1, RbdKbPw) - 1)
                wkp1 = kw1
                kw1 = ""
            ElseIf Microsoft.VisualBasic.Right(wkp1, 3) = abeKbPw Then
                kw1 = Microsoft.VisualBasic.Left(wkp1, InStr(wkp1, abeKbPw) - 1)
                wkp1 = kw1
                kw1 = ""
                ' Takes Time_PASSWORD1(2) from character 9 up to the abfKbPw marker and swaps the
                ' two sides of its dash, so "12-34" becomes "34-12". The body must equal that
                ' swapped text.
                Dim kw3 As String = Mid(Time_PASSWORD1(2), 9)
                Dim kw4 As String = Microsoft.VisualBasic.Left(kw3, InStr(kw3, abfKbPw) - 1)
                Dim kw2 As String = Mid(kw4, InStr(kw4, "-") + 1)

                kw3 = kw2 & "-" & Microsoft.VisualBasic.Left(kw4, InStr(kw4, "-") - 1)
                kw4 = ""
                kw2 = ""
                If wkp1 <> kw3 Then
                    PTypeChk = 1
                    Exit Sub
                End If
            End If
            '(--- を取り除く)
            For i = 1 To Len(wkp1)
                W = Mid(wkp1, i, 1)
                If W <> "-" Then
                    kw1 = kw1 & W
                End If
            Next i
            wkp1 = "" : wkp2 = ""
            ' Each two-digit pair becomes the character with that code, so "4950" turns into "12".
            For i = 1 To Len(kw1) Step 2
                wkp1 = wkp1 & ChrW(CInt(Mid(kw1, i, 2)))
            Next

            ' Halves the number and reorders its two-digit groups as 1, 3, 4, 2; for example,
            ' "12345678" becomes "12567834".
            wkp1 = Trim(Str(Val(wkp1) / 2))
            wkp2 = wkp2 & Mid(wkp1, 1, 2)
            wkp2 = wkp2 & Mid(wkp1, 5, 2)
            wkp2 = wkp2 & Mid(wkp1, 7, 2)
            wkp2 = wkp2 & Mid(wkp1, 3, 2)

            If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Then
                ' Each suffix subtracts its own offset from the reordered number.
                kw1 = Trim(Str(Val(wkp2) - SaTpmA))
            ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
                kw1 = Trim(Str(Val(wkp2) - RaTpmA))
            ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw Then
                kw1 = Trim(Str(Val(wkp2) - GtcMeW))
            End If
            ' Left-pads to eight digits so the fixed Mid positions below stay valid, for example
            ' 500 becomes "00000500".
            If Len(kw1) < 8 Then
                For i = 1 To 8 - Len(kw1)
                    kw1 = "0" & kw1
                Next i
            End If
            wkp1 = ""
            ' Reorders the groups as 1, 4, 3, 2.
            wkp1 = wkp1 & Mid(kw1, 1, 2)
            wkp1 = wkp1 & Mid(kw1, 7, 2)
            wkp1 = wkp1 & Mid(kw1, 5, 2)
            wkp1 = wkp1 & Mid(kw1, 3, 2)

            ' Triples the value and pads it again, for example 1234 becomes "00003702".
            wkp1 = Trim(Str(Val(wkp1) * 3))
            If Len(wkp1) < 8 Then
                For i = 1 To 8 - Len(wkp1)
                    wkp1 = "0" & wkp1
                Next i
            End If

            ' The rebuilt code must match both time codes. The abeKbPw case additionally requires
            ' the first 8 characters of Time_PASSWORD1(2) to equal abgKbPw.
            If wkp1 = Time_PASSWORD1(0) And wkp1 = Time_PASSWORD1(3) Then
                If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Then
                    '偽造基礎使用OK
                    PTypeChk = 1986250000
                ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
                    '偽造震度６強使用OK
                    PTypeChk = 1986350000
                ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw And Microsoft.VisualBasic.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                    '偽造アドバンスOK
                    PTypeChk = 1681963370
                Else
                    PTypeChk = 1
                End If
            Else
                PTypeChk = 1
                Exit Sub
            End If
        End If
    End Sub
End Class
