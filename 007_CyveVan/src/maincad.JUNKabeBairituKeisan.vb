' Computes a ratio for the current CadData row and writes it to column 5, but only for rows whose
' column 0 code is 41. Column 9 picks a JUNTAITakasa entry to subtract from the height. Column 10
' picks which MenZaiSeino row's column 1 value is scaled by an effective height over
' UtinoriTakasa. Kaidate selects the single or two-tier layout, and in two-tier Kaisu selects the
' storey. LineCount, the height arrays and MenZaiSeino must all be filled before the call, and
' each result is truncated toward zero at two decimals.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub JUNKabeBairituKeisan()
        Dim TakasaTK(1) As Object
        ' Only column 0 is checked; rows of any other kind keep their column 5 unchanged.
        If CadData(LineCount, 0) <> 41 Then Exit Sub

        If Kaidate = 0 Then
            '単層
            If CadData(LineCount, 9) = 1 Then
                TakasaTK(0) = JUNTAITakasa(0)
            Else
                ' A column 9 value of 1 keeps the full height; any other value subtracts the entry
                ' at index column 9 plus one, so 2 subtracts JUNTAITakasa(3).
                TakasaTK(0) = JUNTAITakasa(0) - JUNTAITakasa(CadData(LineCount, 9) + 1)
            End If
            If CadData(LineCount, 10) = 1 Then
                ' Worked example: MenZaiSeino(0,1)=2.5, UtinoriTakasa(0)=2.7, JUNTAITakasa(2)=0.3
                ' gives 2.5*2.4*0.6/2.7=1.3333, times 100 is 133.33, Fix gives 133, stored as
                ' 1.33.
                CadData(LineCount, 5) = Fix(MenZaiSeino(0, 1) * (UtinoriTakasa(0) - JUNTAITakasa(CadData(LineCount, 9) + 1)) * 0.6 / UtinoriTakasa(0) * 100) / 100
            ElseIf CadData(LineCount, 10) = 2 Then
                ' Type 2 uses MenZaiSeino row 1 without the 0.6 factor and, like type 1, subtracts
                ' JUNTAITakasa directly rather than using TakasaTK.
                CadData(LineCount, 5) = Fix(MenZaiSeino(1, 1) * (UtinoriTakasa(0) - JUNTAITakasa(CadData(LineCount, 9) + 1)) / UtinoriTakasa(0) * 100) / 100
            ElseIf CadData(LineCount, 10) = 6 Then
                '切梁位置補正
                If Val(Strings.Left(MenZaiSeino(5, 0), 1)) = 1 Then
                    CadData(LineCount, 5) = Fix(MenZaiSeino(0, 1) * (UtinoriTakasa(0) - JUNTAITakasa(CadData(LineCount, 9) + 1)) * 0.6 / UtinoriTakasa(0) * 100) / 100
                Else
                    CadData(LineCount, 5) = Fix(MenZaiSeino(1, 1) * (UtinoriTakasa(0) - JUNTAITakasa(CadData(LineCount, 9) + 1)) / UtinoriTakasa(0) * 100) / 100
                End If
                ' The last character minus one indexes the added row, so "13" adds a row 2 term;
                ' each part is truncated separately before summing.
                CadData(LineCount, 5) = CadData(LineCount, 5) + Fix(MenZaiSeino(CInt(Val(Strings.Right(MenZaiSeino(5, 0), 1) - 1)), 1) * TakasaTK(0) * 0.6 / UtinoriTakasa(0) * 100) / 100
            Else
                ' Other codes map straight to MenZaiSeino row column 10 minus one, so code 3 reads
                ' row 2.
                CadData(LineCount, 5) = Fix(MenZaiSeino(CadData(LineCount, 10) - 1, 1) * TakasaTK(0) * 0.6 / UtinoriTakasa(0) * 100) / 100
            End If
        ElseIf Kaidate = 1 Then
            '2段
            If CadData(LineCount, 9) = 1 Then
                TakasaTK(0) = JUNTAITakasa(1)
                TakasaTK(1) = JUNTAITakasa(2)
            Else
                TakasaTK(0) = JUNTAITakasa(1) - JUNTAITakasa(CadData(LineCount, 9) + 1)
                TakasaTK(1) = JUNTAITakasa(2) - JUNTAITakasa(CadData(LineCount, 9) + 1)
            End If
            ' Storey 1 divides by UtinoriTakasa(1) with TakasaTK(0), storey 2 by UtinoriTakasa(2)
            ' with TakasaTK(1); any other Kaisu, or a Kaidate other than 0 or 1, writes nothing.
            If Kaisu = 1 Then
                If CadData(LineCount, 10) = 1 Then
                    CadData(LineCount, 5) = Fix(MenZaiSeino(0, 1) * (UtinoriTakasa(1) - JUNTAITakasa(CadData(LineCount, 9) + 1)) * 0.6 / UtinoriTakasa(1) * 100) / 100
                ElseIf CadData(LineCount, 10) = 2 Then
                    CadData(LineCount, 5) = Fix(MenZaiSeino(1, 1) * (UtinoriTakasa(1) - JUNTAITakasa(CadData(LineCount, 9) + 1)) / UtinoriTakasa(1) * 100) / 100
                ElseIf CadData(LineCount, 10) = 6 Then
                    '切梁位置補正
                    If Val(Strings.Left(MenZaiSeino(5, 0), 1)) = 1 Then
                        CadData(LineCount, 5) = Fix(MenZaiSeino(0, 1) * (UtinoriTakasa(1) - JUNTAITakasa(CadData(LineCount, 9) + 1)) * 0.6 / UtinoriTakasa(1) * 100) / 100
                    Else
                        CadData(LineCount, 5) = Fix(MenZaiSeino(1, 1) * (UtinoriTakasa(1) - JUNTAITakasa(CadData(LineCount, 9) + 1)) / UtinoriTakasa(1) * 100) / 100
                    End If
                    CadData(LineCount, 5) = CadData(LineCount, 5) + Fix(MenZaiSeino(CInt(Val(Strings.Right(MenZaiSeino(5, 0), 1) - 1)), 1) * TakasaTK(0) * 0.6 / UtinoriTakasa(1) * 100) / 100
                Else
                    CadData(LineCount, 5) = Fix(MenZaiSeino(CadData(LineCount, 10) - 1, 1) * TakasaTK(0) * 0.6 / UtinoriTakasa(1) * 100) / 100
                End If
            ElseIf Kaisu = 2 Then
                If CadData(LineCount, 10) = 1 Then
                    CadData(LineCount, 5) = Fix(MenZaiSeino(0, 1) * (UtinoriTakasa(2) - JUNTAITakasa(CadData(LineCount, 9) + 1)) * 0.6 / UtinoriTakasa(2) * 100) / 100
                ElseIf CadData(LineCount, 10) = 2 Then
                    CadData(LineCount, 5) = Fix(MenZaiSeino(1, 1) * (UtinoriTakasa(2) - JUNTAITakasa(CadData(LineCount, 9) + 1)) / UtinoriTakasa(2) * 100) / 100
                ElseIf CadData(LineCount, 10) = 6 Then
                    '切梁位置補正
                    If Val(Strings.Left(MenZaiSeino(5, 0), 1)) = 1 Then
                        CadData(LineCount, 5) = Fix(MenZaiSeino(0, 1) * (UtinoriTakasa(2) - JUNTAITakasa(CadData(LineCount, 9) + 1)) * 0.6 / UtinoriTakasa(2) * 100) / 100
                    Else
                        CadData(LineCount, 5) = Fix(MenZaiSeino(1, 1) * (UtinoriTakasa(2) - JUNTAITakasa(CadData(LineCount, 9) + 1)) / UtinoriTakasa(2) * 100) / 100
                    End If
                    CadData(LineCount, 5) = CadData(LineCount, 5) + Fix(MenZaiSeino(CInt(Val(Strings.Right(MenZaiSeino(5, 0), 1) - 1)), 1) * TakasaTK(1) * 0.6 / UtinoriTakasa(2) * 100) / 100
                Else
                    CadData(LineCount, 5) = Fix(MenZaiSeino(CadData(LineCount, 10) - 1, 1) * TakasaTK(1) * 0.6 / UtinoriTakasa(2) * 100) / 100
                End If
            End If
        End If
    End Sub
End Class
