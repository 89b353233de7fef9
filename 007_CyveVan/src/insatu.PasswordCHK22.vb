Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decodes a date-like number from PASSWORD1 and checks it against Time_PASSWORD1, reporting
    ''' the outcome only through PTypeChk: 1 on a mismatch, a suffix-specific code on a match, and
    ''' left unchanged when the prefix or suffix tests fail.
    ''' </summary>
    Private Sub PasswordCHK22()
        ' Elements 0 and 3 must agree before any decoding, because the decoded value is later
        ' compared with both.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then : PTypeChk = 1 : Exit Sub : End If
        '演算SUB パスワードチェック用
        Dim ip As Integer, Buff1 As String, Buff2 As String, Buff3 As String

        Buff1 = ""
        Buff2 = ""
        Buff3 = ""
        ' Only the first five and last three characters select the path.
        If Strings.Left(PASSWORD1, 5) = abcKbPw Or Strings.Left(PASSWORD1, 5) = RbcKbPw Then
            If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Or Strings.Right(PASSWORD1, 3) = abeKbPw Then

                If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                    'シャフト、コンフル
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Right(Time_PASSWORD1(2), 3) = abfKbPw Then
                    'ビーナック
                Else
                    ' Jumps to the end without setting PTypeChk, so a suffix of abeKbPw with an
                    ' unmatched Time_PASSWORD1(2) leaves the previous result in place.
                    GoTo bbb
                End If

                ' Drops the five-character prefix.
                Buff2 = Mid(PASSWORD1, 6)

                If Strings.Right(Buff2, 3) = abdKbPw Then
                    ' Cuts at the first occurrence of the suffix text, so an earlier occurrence
                    ' would shorten the body.
                    Buff1 = Strings.Left(Buff2, InStr(Buff2, abdKbPw) - 1)
                    Buff2 = Buff1
                    Buff1 = ""
                ElseIf Strings.Right(Buff2, 3) = RbdKbPw Then
                    Buff1 = Strings.Left(Buff2, InStr(Buff2, RbdKbPw) - 1)
                    Buff2 = Buff1
                    Buff1 = ""
                ElseIf Strings.Right(Buff2, 3) = abeKbPw Then
                    Dim Buff4 As String, Buff5 As String, Buff6 As String
                    Buff1 = Strings.Left(Buff2, InStr(Buff2, abeKbPw) - 1)
                    Buff2 = Buff1
                    Buff1 = ""


                    Buff4 = Mid(Time_PASSWORD1(2), 9)
                    Buff5 = Strings.Left(Buff4, InStr(Buff4, abfKbPw) - 1)
                    Buff6 = Mid(Buff5, InStr(Buff5, "-") + 1)
                    ' Swaps the two sides of the first hyphen, e.g. "12-34" becomes "34-12",
                    ' before comparing with the body.
                    Buff4 = Buff6 & "-" & Strings.Left(Buff5, InStr(Buff5, "-") - 1)
                    Buff5 = ""
                    Buff6 = ""


                    '比較
                    If Buff2 <> Buff4 Then : PTypeChk = 1 : Exit Sub : End If
                End If


                '取り外し
                For ip = 1 To Len(Buff2)
                    ' Strips hyphens, leaving only the digit body in Buff1; W is a shared field.
                    W = Mid(Buff2, ip, 1)
                    If W <> "-" Then Buff1 = Buff1 & W
                Next

                '比較基本日付の作成 PASSWORD1からの復号

                '下位ケタを１文字づつアスカラ変換
                Buff2 = "" '変換後日付初期化
                Buff3 = "" 'づらし後日付初期化
                For ip = 1 To Len(Buff1) Step 2
                    ' Each two-digit pair is read as a character code, e.g. "5051" becomes "23".
                    Buff2 = Buff2 & ChrW(Mid(Buff1, ip, 2))
                Next
                '2で割る
                Buff2 = Trim(Str(Val(Buff2) / 2))
                '文字入れ替え（左右づらし）年月日にもどす
                Buff3 = Buff3 & Mid(Buff2, 1, 2)
                ' Reorders the two-character groups as 1,3,4,2, e.g. "12345678" becomes
                ' "12567834".
                Buff3 = Buff3 & Mid(Buff2, 5, 2)
                Buff3 = Buff3 & Mid(Buff2, 7, 2)
                Buff3 = Buff3 & Mid(Buff2, 3, 2)
                ' The offset subtracted depends on which suffix matched.
                If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                    Buff1 = Trim(Str(Val(Buff3) - SaTpmA)) '  シャフト
                ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                    Buff1 = Trim(Str(Val(Buff3) - RaTpmA)) '  コンフル
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw Then
                    Buff1 = Trim(Str(Val(Buff3) - GtcMeW))
                    'ビーナックの場合
                End If

                ' Left-pads to eight digits so the fixed Mid positions below stay aligned; longer
                ' values are kept whole.
                If Len(Buff1) < 8 Then
                    For ip = 1 To 8 - Len(Buff1)
                        Buff1 = "0" & Buff1
                    Next
                End If

                '変換
                Buff2 = "" '変換後日付初期化
                ' Reorders the groups as 1,4,3,2, e.g. "12345678" becomes "12785634".
                Buff2 = Buff2 & Mid(Buff1, 1, 2) '日付は月日年
                Buff2 = Buff2 & Mid(Buff1, 7, 2)
                Buff2 = Buff2 & Mid(Buff1, 5, 2)
                Buff2 = Buff2 & Mid(Buff1, 3, 2)
                '3倍する
                Buff2 = Trim(Str(Val(Buff2) * 3))
                ' Pads the tripled value to eight digits to match the stored form.
                If Len(Buff2) < 8 Then
                    For ip = 1 To 8 - Len(Buff2)
                        Buff2 = "0" & Buff2
                    Next
                End If
                ' The rebuilt value must equal both Time_PASSWORD1 entries checked at the start.
                If Buff2 = Time_PASSWORD1(0) And Buff2 = Time_PASSWORD1(3) Then
                    If Strings.Right(PASSWORD1, 3) = abdKbPw Then  'シャフト
                        PTypeChk = 1986250000 '1986-25-0-0
                    ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then  'コンフル
                        PTypeChk = 1986350000 '1986-35-0-0
                        'ビーナックの場合
                    ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                        ' The abeKbPw path also requires Time_PASSWORD1(2) to start with abgKbPw;
                        ' otherwise the result falls to 1.
                        PTypeChk = 1681963370

                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            End If
        End If
' Target of the jump that leaves PTypeChk untouched.
bbb:
    End Sub

End Class
