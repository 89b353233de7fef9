' Checks the hand-entered PASSWORD1 against the Time_PASSWORD1 values and records the outcome in
' PTypeChk. A recognised 5-character prefix and 3-character suffix start a decode: the middle
' digits are decoded, rearranged, offset by a suffix-specific constant, rearranged again, tripled,
' and compared with Time_PASSWORD1(0) and (3). A match sets a code chosen by the suffix, and a
' mismatch sets 1. An unrecognised prefix or suffix leaves PTypeChk unchanged.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

#Region " PASSWORD Check "
    Private Sub PasswordCHK28()                 'PASSWORD Chck355
        '手入力パスワードチェック

        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            PTypeChk = 1
            Exit Sub
        End If


        Dim idd As Integer
        Dim emc As String = ""
        Dim ems As String = ""
        Dim emm As String = ""

        '自動チェック(最初から)
        If (Strings.Left(PASSWORD1, 5) = abcKbPw Or Strings.Left(PASSWORD1, 5) = RbcKbPw) AndAlso (Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Or Strings.Right(PASSWORD1, 3) = abeKbPw) Then
            ' The abeKbPw suffix also requires Time_PASSWORD1(2) to end in abfKbPw; otherwise the
            ' routine jumps to QQQP without setting PTypeChk.
            If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Then
            ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Right(Time_PASSWORD1(2), 3) = abfKbPw Then
            Else
                GoTo QQQP
            End If
            ' Characters from position 6 onward are kept, and the suffix is then cut at its first
            ' occurrence found by InStr.
            emc = Mid(PASSWORD1, 6)
            If Strings.Right(emc, 3) = abdKbPw Then
                ems = Strings.Left(emc, InStr(emc, abdKbPw) - 1)
                emc = ems
                ems = ""

            ElseIf Strings.Right(emc, 3) = RbdKbPw Then
                ems = Strings.Left(emc, InStr(emc, RbdKbPw) - 1)
                emc = ems
                ems = ""

            ElseIf Strings.Right(emc, 3) = abeKbPw Then
                Dim emChk As String
                Dim emSrc As String
                Dim emTail As String
                ems = Strings.Left(emc, InStr(emc, abeKbPw) - 1)
                emc = ems
                ems = ""
                '1000米以下　チェック
                emChk = Mid(Time_PASSWORD1(2), 9)
                emSrc = Strings.Left(emChk, InStr(emChk, abfKbPw) - 1)
                emTail = Mid(emSrc, InStr(emSrc, "-") + 1)
                emChk = emTail & "-" & Strings.Left(emSrc, InStr(emSrc, "-") - 1)
                emSrc = ""
                emTail = ""
                If emc <> emChk Then
                    PTypeChk = 1
                    Exit Sub
                End If
            End If

            For idd = 1 To Len(emc)
                W = Mid(emc, idd, 1)
                If W <> "-" Then
                    ems = ems + W
                End If
            Next idd

            emc = ""
            emm = ""
            ' Each two-digit group is taken as a character code, so "5150" becomes "32". A
            ' non-numeric pair makes CInt throw.
            For idd = 1 To Len(ems) Step 2
                emc = emc & ChrW(CInt(Mid(ems, idd, 2)))
            Next idd
            emc = Trim(Str(Val(emc) / 2))
            ' The digit string is reordered by pairs 1,3,4,2, e.g. "ABCDEFGH" becomes "ABEFGHCD".
            emm = emm & Mid(emc, 1, 2)
            emm = emm & Mid(emc, 5, 2)
            emm = emm & Mid(emc, 7, 2)
            emm = emm & Mid(emc, 3, 2)
            If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                '小奈　処理
                ems = Trim(Str(Val(emm) - SaTpmA))
            ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                '令和　処理
                ems = Trim(Str(Val(emm) - RaTpmA))
            ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw Then
                '元年なし１０００米以下　処理

                ems = Trim(Str(Val(emm) - GtcMeW))
            End If
            ' The result is left-padded with zeros to 8 characters so that the fixed Mid positions
            ' below stay valid.
            If Len(ems) < 8 Then
                For idd = 1 To 8 - Len(ems)
                    ems = "0" & ems
                Next idd
            End If

            emc = ""

            ' The pairs are reordered as 1,4,3,2 before the result is tripled.
            emc = emc & Mid(ems, 1, 2)
            emc = emc & Mid(ems, 7, 2)
            emc = emc & Mid(ems, 5, 2)
            emc = emc & Mid(ems, 3, 2)
            emc = Trim(Str(Val(emc) * 3))
            If Len(emc) < 8 Then
                For idd = 1 To 8 - Len(emc)
                    emc = "0" & emc
                Next idd
            End If
            If emc = Time_PASSWORD1(0) And emc = Time_PASSWORD1(3) Then

                If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                    PTypeChk = 1986250000
                ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                    PTypeChk = 1986350000
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                    PTypeChk = 1681963370
                Else
                    PTypeChk = 1
                    Exit Sub
                End If

            Else
                PTypeChk = 1
                Exit Sub
            End If
        End If
QQQP:
    End Sub
#End Region

End Class
