' Validates PASSWORD1 against the Time_PASSWORD1 array and writes the result into PTypeChk: 1
' marks it invalid, and a match yields one of three codes chosen by the password's three-character
' suffix. The prefix and suffix are checked first. The middle part is then stripped of dashes and
' turned into characters pair by pair, halved and reshuffled. A suffix-specific constant is
' subtracted, and the value is reshuffled again, tripled and compared with elements 0 and 3. Some
' early exits leave PTypeChk unchanged.
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Printing

Partial Public Class insatu
    Inherits Form

    '4. [壁構造計算基準解説]の許容できない接合方法等で建築確認を受けた場合
    Private Sub PasswordCHK11()
        ' Elements 0 and 3 must agree before any work is done, since the final comparison needs
        ' both to equal the computed value.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            PTypeChk = 1 '無効
            Exit Sub
        End If
        Dim I As Integer
        Dim Wa, Wb, Wc As String
        Wa = "" : Wb = "" : Wc = ""
        If Strings.Left(PASSWORD1, 5) = abcKbPw Or Strings.Left(PASSWORD1, 5) = RbcKbPw Then
            '_CHK11:[壁構造計算基準解説]の許容できない接合方法等で建築確認を受けた場合
            If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Or Strings.Right(PASSWORD1, 3) = abeKbPw Then
                ' The empty branch lets the abd and Rbd suffixes through, while abe continues only
                ' when Time_PASSWORD1(2) ends with abfKbPw; otherwise the routine exits without
                ' touching PTypeChk.
                If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                ElseIf Not (Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Right(Time_PASSWORD1(2), 3) = abfKbPw) Then
                    Exit Sub
                End If

                ' Drops the five-character prefix that was checked above.
                Wb = Mid(PASSWORD1, 6)

                If Strings.Right(Wb, 3) = abdKbPw Then
                    ' Removes the trailing suffix, leaving only the body to be decoded.
                    Wc = Strings.Left(Wb, InStr(Wb, abdKbPw) - 1)
                    Wb = Wc
                    Wc = ""

                ElseIf Strings.Right(Wb, 3) = RbdKbPw Then
                    Wc = Strings.Left(Wb, InStr(Wb, RbdKbPw) - 1)
                    Wb = Wc
                    Wc = ""

                ElseIf Strings.Right(Wb, 3) = abeKbPw Then
                    Wc = Strings.Left(Wb, InStr(Wb, abeKbPw) - 1)
                    Wb = Wc
                    Wc = ""
                    'obPW(3)--(2)   [-2006-12-31--abe詳細時間]  [abf-2006-12-30-04--abf詳細時間2]       [abfKbPw]
                    'opPW(4)--(3) [abf-2006-12-30-04--abg詳細時間3]  [abg-イベントコード-86]    [abgKbPw]
                    Dim aaa_time1, bbb_time1, ccc_time1, ddd_test1 As String
                    ' Skips the first eight characters of Time_PASSWORD1(2) and keeps the text
                    ' before abfKbPw.
                    ddd_test1 = Mid(Time_PASSWORD1(2), 9)
                    bbb_time1 = Strings.Left(ddd_test1, InStr(ddd_test1, abfKbPw) - 1)
                    ccc_time1 = Mid(bbb_time1, InStr(bbb_time1, "-") + 1)
                    ' Moves the first dash-separated field to the end, so "X-Y-Z" becomes "Y-Z-X",
                    ' which the abe body must then match exactly.
                    aaa_time1 = ccc_time1 & "-" & Strings.Left(bbb_time1, InStr(bbb_time1, "-") - 1)
                    bbb_time1 = "" : ccc_time1 = ""

                    If Wb <> aaa_time1 Then

                        PTypeChk = 1 '無効
                        Exit Sub
                    End If

                End If

                'ここまで来たら 2006-12-30-04

                For i = 1 To Len(Wb) '2006123004
                    ' Collects every non-dash character into Wa.
                    W = Mid(Wb, i, 1)
                    If W <> "-" Then
                        Wa = Wa & W
                    End If
                Next
                'Wa---->20040219
                Wb = ""
                Wc = ""
                For i = 1 To Len(Wa) Step 2

                    ' Each two-character slice of Wa is converted to a number and used as a
                    ' character code.
                    Wb = Wb & ChrW(Mid(Wa, i, 2))
                Next
                Wb = Trim(Str(Val(Wb) / 2))
                ' Reorders the four pairs by position, so "ABCDEFGH" becomes "ABEFGHCD".
                Wc = Wc & Mid(Wb, 1, 2)
                Wc = Wc & Mid(Wb, 5, 2)
                Wc = Wc & Mid(Wb, 7, 2)
                Wc = Wc & Mid(Wb, 3, 2)
                If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                    Wa = Trim(Str(Val(Wc) - SaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                    Wa = Trim(Str(Val(Wc) - RaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw Then
                    Wa = Trim(Str(Val(Wc) - GtcMeW))
                End If
                ' Left-pads to eight digits so the fixed-position slices below stay aligned, for
                ' example "1234567" becomes "01234567".
                If Len(Wa) < 8 Then
                    For i = 1 To 8 - Len(Wa)
                        Wa = "0" & Wa
                    Next
                End If

                Wb = ""
                ' Uses pair order 1, 4, 3, 2, so "ABCDEFGH" becomes "ABGHEFCD".
                Wb = Wb & Mid(Wa, 1, 2)
                Wb = Wb & Mid(Wa, 7, 2)
                Wb = Wb & Mid(Wa, 5, 2)
                Wb = Wb & Mid(Wa, 3, 2)
                Wb = Trim(Str(Val(Wb) * 3))

                If Len(Wb) < 8 Then
                    For i = 1 To 8 - Len(Wb)
                        Wb = "0" & Wb
                    Next
                End If
                ' The padded, tripled value must equal both stored elements for any success code
                ' to be assigned.
                If Wb = Time_PASSWORD1(0) And Wb = Time_PASSWORD1(3) Then
                    If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                        PTypeChk = 1986250000
                    ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                        PTypeChk = 1986350000
                    ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                        PTypeChk = 1681963370
                    Else
                        PTypeChk = 1 '無効
                    End If
                Else
                    PTypeChk = 1 '無効
                    Exit Sub
                End If
            End If
        End If

    End Sub

End Class
