Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System.Drawing.Printing
Imports System

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates PASSWORD1 against the values held in Time_PASSWORD1 and records the outcome in
    ''' PTypeChk. A key is accepted only if it carries one of two five-character prefixes and one of
    ''' three three-character suffixes; the suffix chooses the variant. The body between them is
    ''' decoded through digit-pair character codes, halving, digit-group reordering, subtracting a
    ''' variant constant, reordering again and tripling, and the result must equal both
    ''' Time_PASSWORD1(0) and Time_PASSWORD1(3). Every early exit except the mismatches here and at
    ''' the abeKbPw body check leaves PTypeChk unchanged.
    ''' </summary>
    Private Sub PasswordCHK16()
        If Not Time_PASSWORD1(0) = Time_PASSWORD1(3) Then PTypeChk = 1.0# : Exit Sub
        Dim a As Integer, p16A As String, p16B As String, p16C As String
        p16A = "" : p16B = "" : p16C = ""
        ' Prefix and suffix are compared on the whole PASSWORD1, so the body from character 6 must
        ' end with the same suffix.
        If Strings.Left(PASSWORD1, 5) = abcKbPw Or Strings.Left(PASSWORD1, 5) = RbcKbPw Then
            If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Or Strings.Right(PASSWORD1, 3) = abeKbPw Then
                If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                ElseIf Not (Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Right(Time_PASSWORD1(2), 3) = abfKbPw) Then
                    Exit Sub
                End If
                p16B = Mid(PASSWORD1, 6)
                If Strings.Right(p16B, 3) = abdKbPw Then
                    ' InStr returns the first match, so this keeps the text before the first
                    ' occurrence of the suffix.
                    p16A = Strings.Left(p16B, InStr(p16B, abdKbPw) - 1)
                    p16B = p16A
                    p16A = ""
                ElseIf Strings.Right(p16B, 3) = RbdKbPw Then
                    p16A = Strings.Left(p16B, InStr(p16B, RbdKbPw) - 1)
                    p16B = p16A
                    p16A = ""
                ElseIf Strings.Right(p16B, 3) = abeKbPw Then
                    p16A = Strings.Left(p16B, InStr(p16B, abeKbPw) - 1)
                    p16B = p16A
                    p16A = ""
                    Dim strS As String = Mid(Time_PASSWORD1(2), 9)
                    Dim strE As String = Strings.Left(strS, InStr(strS, abfKbPw) - 1)
                    Dim strB As String = Mid(strE, InStr(strE, "-") + 1)
                    ' Takes Time_PASSWORD1(2) from character 9 up to abfKbPw and swaps the parts
                    ' around its first hyphen, e.g. "AB-CD" becomes "CD-AB", which must equal the
                    ' body.
                    strS = strB & "-" & Strings.Left(strE, InStr(strE, "-") - 1)
                    strE = ""
                    strB = ""
                    If p16B <> strS Then PTypeChk = 1 : Exit Sub
                End If
                For a = 1 To Len(p16B)
                    W = Mid(p16B, a, 1)
                    If W <> "-" Then p16A = p16A & W
                Next
                p16B = "" : p16C = ""
                For a = 1 To Len(p16A) Step 2
                    ' Each two-digit group is read as a character code, e.g. "4950" yields "12".
                    p16B = p16B & ChrW(Mid$(p16A, a, 2))
                Next
                p16B = Trim(Str(Val(p16B) / 2))
                p16C = p16C & Mid(p16B, 1, 2)
                p16C = p16C & Mid(p16B, 5, 2)
                p16C = p16C & Mid(p16B, 7, 2)
                ' Reorders two-digit groups 1, 3, 4, 2, e.g. "12345678" becomes "12567834".
                p16C = p16C & Mid(p16B, 3, 2)
                If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                    p16A = (Trim$(Str$(Val(p16C) - SaTpmA)))
                ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                    p16A = (Trim$(Str$(Val(p16C) - RaTpmA)))
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw Then
                    p16A = (Trim$(Str$(Val(p16C) - GtcMeW)))
                End If
                If Len(p16A) < 8 Then
                    For a = 1 To 8 - Len(p16A)
                        ' Left-pads to eight digits so the fixed Mid positions below stay aligned.
                        p16A = "0" & p16A
                    Next
                End If
                p16B = "" : p16B = p16B & Mid(p16A, 1, 2)
                p16B = p16B & Mid(p16A, 7, 2)
                p16B = p16B & Mid(p16A, 5, 2)
                ' Reorders groups 1, 4, 3, 2, e.g. "00001234" becomes "00341200", then times 3
                ' gives "01023600".
                p16B = p16B & Mid(p16A, 3, 2)
                p16B = Trim$(Str$(Val(p16B) * 3))
                If Len(p16B) < 8 Then
                    For a = 1 To 8 - Len(p16B)
                        p16B = "0" & p16B
                    Next
                End If
                ' The decoded value must match both stored entries; otherwise PTypeChk is set to
                ' 1.
                If p16B = Time_PASSWORD1(0) And p16B = Time_PASSWORD1(3) Then
                    If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                        PTypeChk = 1986250000
                    ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                        PTypeChk = 1986350000
                    ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                        PTypeChk = 1681963370
                    Else
                        PTypeChk = 1.0#
                    End If
                Else
                    PTypeChk = 1.0#
                End If
            End If
        End If
    End Sub

End Class
