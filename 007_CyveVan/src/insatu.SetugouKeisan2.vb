' Checks the entered PASSWORD1 against the stored Time_PASSWORD1 entries and leaves the outcome in
' PTypeChk; the shared calculation entry point simply hands off to SetugoKeisanAll. The check
' strips a five-character prefix and a three-character mode suffix, turns the remaining digit
' pairs into characters, halves the number, reorders it, subtracts a per-mode offset, reorders it
' again and triples it. The eight-digit result must equal Time_PASSWORD1(0) and (3). A match sets
' a per-mode code, a mismatch sets 1, and an unrecognised prefix or suffix leaves PTypeChk
' untouched.
Imports Microsoft.VisualBasic
Partial Public Class insatu
    Inherits Form

    '======================================================================================
    '
    '                       ç›®çš„æ¥­å‹™å…±é€šè¨ˆç®—ï¼ˆæœ€æ–°ç‰ˆï¼‰
    '
    '======================================================================================
    Private Sub SetugouKeisan2()

        Call SetugoKeisanAll()

    End Sub

    '======================================================================================
    '
    '                   ï¼’ï¼Œã€€çª“å¤šæ–¹å½¢è¨ˆç®—ç”¨ãƒ‘ã‚¹ãƒ¯ãƒ¼ãƒ‰ç…§åˆ
    '       ã€€ã€€ã€€ï¼‘ï¼‘ãƒ‘ã‚¿ãƒ¼ãƒ³ã¨ãã®";"ã®å¾Œã®æš—åˆæ•°å­—ã‹ã‚‰ã‚‚ã¨æ•°
    '             ã®éºä¼å­æ–‡å­—å€‹æ•°ã‹åˆ¤æ–­ã—ãŸãƒ‘ã‚¹ãƒ¯ãƒ¼ãƒ‰ï¼ˆäºŒæ®µæ§‹ãˆï¼‰
    '
    '======================================================================================
    Private Sub PasswordCHK27()
        Dim AMA, AMAS, ASSD As String           'éºä¼å­ç”¨ ãƒ‘ã‚¹ãƒ¯ãƒ¼ãƒ‰å¤‰æ•°
        Dim II1 As Integer     'ãƒ«ãƒ¼ãƒ—ç”¨

        ' Entries 0 and 3 must already agree, or the password is rejected before any parsing.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            PTypeChk = 1   'ãƒ‘ã‚¹ãƒ¯ãƒ¼ãƒ‰ä¸æ­£
            GoTo AfterChk
        End If

        AMA = ""
        AMAS = ""
        ASSD = ""

        'éºä¼å­å¼
        If Strings.Left(PASSWORD1, 5) = abcKbPw Or Strings.Left(PASSWORD1, 5) = RbcKbPw Then
            If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Or Strings.Right(PASSWORD1, 3) = abeKbPw Then

                ' Suffixes abd and Rbd pass straight on. Suffix abe passes only if
                ' Time_PASSWORD1(2) ends with abfKbPw; otherwise the check ends with PTypeChk
                ' unchanged.
                If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Right(Time_PASSWORD1(2), 3) = abfKbPw Then
                Else
                    GoTo AfterChk
                End If

                ' Drops the prefix. The branches below cut the suffix off at its first occurrence
                ' in the remaining text.
                AMA = Mid$(PASSWORD1, 6)

                If Strings.Right(AMA, 3) = abdKbPw Then
                    AMAS = Strings.Left(AMA, InStr(AMA, abdKbPw) - 1)
                    AMA = AMAS
                    AMAS = ""

                ElseIf Strings.Right(AMA, 3) = RbdKbPw Then
                    AMAS = Strings.Left(AMA, InStr(AMA, RbdKbPw) - 1)
                    AMA = AMAS
                    AMAS = ""

                ElseIf Strings.Right(AMA, 3) = abeKbPw Then
                    AMAS = Strings.Left(AMA, InStr(AMA, abeKbPw) - 1)
                    AMA = AMAS
                    AMAS = ""

                    Dim AMS As String
                    Dim AMS1 As String
                    Dim AMS2 As String
                    ' For mode abe, the text after character 8 of Time_PASSWORD1(2), up to
                    ' abfKbPw, has its halves swapped around the first hyphen, so "12-34" becomes
                    ' "34-12". It must equal the body or the password is rejected.
                    AMS = Mid(Time_PASSWORD1(2), 9)
                    AMS1 = Strings.Left(AMS, InStr(AMS, abfKbPw) - 1)
                    AMS2 = Mid(AMS1, InStr(AMS1, "-") + 1)
                    AMS = AMS2 + "-" + Strings.Left(AMS1, InStr(AMS1, "-") - 1)
                    AMS1 = ""
                    AMS2 = ""
                    If AMA <> AMS Then
                        PTypeChk = 1    'ãƒ‘ã‚¹ãƒ¯ãƒ¼ãƒ‰ä¸æ­£
                        GoTo AfterChk
                    End If
                End If

                ' Hyphens only separate groups, so removing them leaves a run of two-digit
                ' character codes.
                For II1 = 1 To Len(AMA)
                    W = Mid(AMA, II1, 1)
                    If W <> "-" Then
                        AMAS = AMAS & W
                    End If
                Next
                AMA = ""
                ASSD = ""

                For II1 = 1 To Len(AMAS) Step 2
                    ' Each two-digit pair becomes one character, e.g. "5152" gives ChrW(51) &
                    ' ChrW(52) = "34".
                    AMA = AMA & ChrW(Mid$(AMAS, II1, 2))
                Next II1

                '   16é€²ï¼‘æ–‡å­—ã‚’8æ–‡å­—ã«å¤‰æ›
                AMA = Trim(Str(Val(AMA) / 2))
                'éºä¼å­å¼æœ€åˆã®éºä¼å­æ–‡å­—ã‚’ä½œæˆ
                ASSD = ASSD & Mid(AMA, 1, 2)
                ' With the previous line, this reorders the pairs as 1,3,4,2, so "12345678"
                ' becomes "12567834". Str puts a space before positive numbers, which Trim
                ' removes.
                ASSD = ASSD & Mid(AMA, 5, 2)
                ASSD = ASSD & Mid(AMA, 7, 2)
                ASSD = ASSD & Mid(AMA, 3, 2)

                'of èª¿æ•´ç”¨æ•°ï¼ˆå»ºåˆ¶ãƒ»çœã‚¨ãƒï¼‰
                If Strings.Right(PASSWORD1, 3) = abdKbPw Then                   '5,6,7 mode abd 00000001
                    ' Each mode subtracts its own offset from the reordered number.
                    AMAS = Trim(Str(Val(ASSD) - SaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                    AMAS = Trim(Str(Val(ASSD) - RaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw Then              ' 8 mode abe
                    AMAS = Trim(Str(Val(ASSD) - GtcMeW))
                End If

                '8æ–‡å­—ã«åˆã‚ã›ã‚‹
                If Len(AMAS) < 8 Then
                    ' Left-pads to eight digits so the fixed pair positions stay valid, e.g.
                    ' "123456" becomes "00123456".
                    For II1 = 1 To 8 - Len(AMAS)
                        AMAS = "0" & AMAS
                    Next
                End If


                AMA = ""
                ' The second reorder takes the pairs as 1,4,3,2, so "12345678" becomes "12785634".
                ' The value is then tripled and padded again.
                AMA = AMA & Mid(AMAS, 1, 2)
                AMA = AMA & Mid(AMAS, 7, 2)
                AMA = AMA & Mid(AMAS, 5, 2)
                AMA = AMA & Mid(AMAS, 3, 2)
                AMA = Trim(Str(Val(AMA) * 3))

                If Len(AMA) < 8 Then
                    For II1 = 1 To 8 - Len(AMA)
                        AMA = "0" & AMA
                    Next
                End If

                ' Each mode gets its own PTypeChk code. Mode abe also needs the first eight
                ' characters of Time_PASSWORD1(2) to equal abgKbPw.
                If AMA = Time_PASSWORD1(0) And AMA = Time_PASSWORD1(3) Then
                    If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                        PTypeChk = 1986250000
                    ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                        PTypeChk = 1986350000
                    ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                        PTypeChk = 1681963370
                    Else
                        PTypeChk = 1    'ãƒ‘ã‚¹ãƒ¯ãƒ¼ãƒ‰ä¸æ­£
                    End If
                Else
                    PTypeChk = 1    'ãƒ‘ã‚¹ãƒ¯ãƒ¼ãƒ‰ä¸æ­£
                End If
            End If
        End If
AfterChk:

    End Sub

End Class
