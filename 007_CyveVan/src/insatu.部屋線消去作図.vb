' Erases room lines by drawing thick white lines over them on the given Graphics, and checks a
' password string against stored time-password entries, writing the result code to PTypeChk. Both
' methods work only on shared state outside these methods: CadData with LineCount and MMkai for
' drawing, and PASSWORD1 with Time_PASSWORD1 and several key fragments for the check.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub 部屋線消去作図(ByVal g As System.Drawing.Graphics)
        Dim myPen As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim THW(4) As Single
        Dim I As Integer
        For I = 1 To LineCount
            ' Only records whose column 8 equals MMkai and whose column 0 is 11 are painted over;
            ' Val turns any non-numeric coordinate into 0.
            If CadData(I, 8) = MMkai And CadData(I, 0) = 11 Then
                THW(1) = Val(CadData(I, 1))
                THW(2) = Val(CadData(I, 2))
                THW(3) = Val(CadData(I, 3))
                THW(4) = Val(CadData(I, 4))
                ' The pen is disposed and rebuilt for each matching record, so only one pen is
                ' ever alive, and the last one is freed after the loop.
                myPen.Dispose()
                myPen = New Pen(System.Drawing.Brushes.White)
                ' A 50-unit white stroke is wide enough to hide the original line drawn beneath
                ' it.
                myPen.Width = 50

                myPen.DashStyle = Drawing2D.DashStyle.Solid
                g.DrawLine(myPen, THW(1), THW(2), THW(3), THW(4))
            End If
        Next
        myPen.Dispose()
    End Sub
    Private Sub PasswordCHK37()
        Dim tempS As String, HenS As String, tempU As String, I As Integer
        Dim abdSpw As String
        ' Entries 0 and 3 must match before any work is done; the same pair is compared to the
        ' computed value at the end.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            PTypeChk = 1
            Exit Sub
        End If
        HenS = ""
        abdSpw = ""
        tempU = ""
        If Strings.Left(PASSWORD1, 5) = abcKbPw Or Strings.Left(PASSWORD1, 5) = RbcKbPw Then
            If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Or Strings.Right(PASSWORD1, 3) = abeKbPw Then
                '壁量計算
                If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Then

                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Right(Time_PASSWORD1(2), 3) = abfKbPw Then

                Else
                    ' This return leaves PTypeChk unchanged, unlike the other failure paths, which
                    ' set it to 1.
                    Exit Sub
                End If
                Dim s1, s2 As String
                HenS = Mid(PASSWORD1, 6)
                If Strings.Right(HenS, 3) = abdKbPw Then
                    ' If the suffix text is not found, InStr gives 0, and Strings.Left with length
                    ' -1 throws an ArgumentException.
                    abdSpw = Strings.Left(HenS, InStr(HenS, abdKbPw) - 1)
                    HenS = abdSpw
                    abdSpw = ""
                ElseIf Strings.Right(HenS, 3) = RbdKbPw Then
                    abdSpw = Strings.Left(HenS, InStr(HenS, RbdKbPw) - 1)
                    HenS = abdSpw
                    abdSpw = ""
                ElseIf Strings.Right(HenS, 3) = abeKbPw Then
                    abdSpw = Strings.Left(HenS, InStr(HenS, abeKbPw) - 1)
                    HenS = abdSpw
                    abdSpw = ""
                    '耐震壁仕様
                    s1 = Mid(Time_PASSWORD1(2), 9)
                    s2 = Strings.Left(s1, InStr(s1, abfKbPw) - 1)
                    Dim s3 As String, s4 As String
                    ' The two parts around the first dash are swapped, so "AB-CD" becomes "CD-AB"
                    ' before it is compared with HenS.
                    s3 = Mid(s2, InStr(s2, "-") + 1)
                    s4 = Strings.Left(s2, InStr(s2, "-") - 1)
                    s2 = s3 + "-" + s4
                    s1 = ""
                    s3 = ""
                    s4 = ""
                    If HenS <> s2 Then
                        PTypeChk = 1
                        Exit Sub
                    End If
                End If

                For I = 1 To Len(HenS)
                    W = Mid(HenS, I, 1)
                    If W <> "-" Then
                        tempS = tempS + W
                    End If
                Next
                HenS = ""
                tempU = ""
                ' Each two-digit group of the dash-free text is taken as a character code and
                ' turned into one character.
                For I = 1 To Len(tempS) Step 2
                    HenS = HenS & ChrW(Mid(tempS, I, 2))
                Next
                ' Str puts a leading space before positive numbers, and Trim removes it; an odd
                ' value leaves a decimal fraction in the text.
                HenS = Trim(Str(Val(HenS) / 2))
                ' Digit pairs are reordered as 1-2, 5-6, 7-8, 3-4, so "12345678" becomes
                ' "12567834".
                tempU = tempU & Mid(HenS, 1, 2)
                tempU = tempU & Mid(HenS, 5, 2)
                tempU = tempU & Mid(HenS, 7, 2)
                tempU = tempU & Mid(HenS, 3, 2)
                If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                    tempS = Trim(Str(Val(tempU) - SaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                    tempS = Trim(Str(Val(tempU) - RaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw Then
                    tempS = Trim(Str(Val(tempU) - GtcMeW))
                End If
                ' Left-pads with zeros to eight digits, so "1234" becomes "00001234".
                If Len(tempS) < 8 Then
                    For I = 1 To 8 - Len(tempS)
                        tempS = "0" & tempS
                    Next
                End If
                HenS = ""
                ' This reorder takes pairs 1-2, 7-8, 5-6, 3-4, which is not the inverse of the
                ' earlier one: "12567834" becomes "12347856".
                HenS = HenS & Mid(tempS, 1, 2)
                HenS = HenS & Mid(tempS, 7, 2)
                HenS = HenS & Mid(tempS, 5, 2)
                HenS = HenS & Mid(tempS, 3, 2)
                HenS = Trim(Str(Val(HenS) * 3))
                If Len(HenS) < 8 Then
                    For I = 1 To 8 - Len(HenS)
                        HenS = "0" & HenS
                    Next
                End If

                ' Success needs the tripled value to equal both entries; the code set then depends
                ' on the suffix.
                If HenS = Time_PASSWORD1(0) And HenS = Time_PASSWORD1(3) Then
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
    End Sub
End Class
