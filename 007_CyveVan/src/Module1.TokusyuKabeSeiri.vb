' Cleans up special wall rows in the shared CadData table using the KabeYoso lookup, and computes
' a wall multiplier from shared height and material tables. TokusyuKabeSeiri edits matching
' CadData rows in place, taking values from the KabeYoso row that each row's column 15 points to.
' JUNKabeBairituKeisan2 reads MenZai, Kaiko, Kaidate and MMM and writes its only result to
' KabeBairitu, so callers set those first and read KabeBairitu afterwards.
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Drawing2D
Imports System.Math

Partial Module Module1
    ''' <summary>
    ''' MenZai and Kaiko are inputs to JUNKabeBairituKeisan2; KabeBairitu receives its result,
    ''' truncated to two decimals.
    ''' </summary>
    Public MenZai, Kaiko, KabeBairitu As Object
    ''' <summary>
    ''' Kaidate values other than 0 or 1 leave KabeBairitu unchanged.
    ''' </summary>
    Public Kaidate As Object


    Sub TokusyuKabeSeiri()
        Dim i As Integer

        If LineCount > 0 Then
            For i = 1 To LineCount
                ' Column 15 is a 1-based KabeYoso row number, hence the -1 on every lookup.
                If CadData(i, 0) = 4 And CadData(i, 10) = 30 And Val(CadData(i, 15)) > 0 Then
                    CadData(i, 9) = Val(KabeYoso(CadData(i, 15) - 1, 6)) '壁種類を耐力で入れておく

                    ' Cleared first, so a row meeting neither condition below ends at 0 instead of
                    ' keeping an old value.
                    CadData(i, 13) = 0
                    '9/22追加より
                    If TokusyuKabeNkeisanChk = True And Val(KabeYoso(CadData(i, 15) - 1, 8)) > 5 And Val(KabeYoso(CadData(i, 15) - 1, 9)) = 0 Then
                        CadData(i, 13) = Val(KabeYoso(CadData(i, 15) - 1, 8))
                    ElseIf Val(KabeYoso(CadData(i, 15) - 1, 9)) = 1 And Val(KabeYoso(CadData(i, 15) - 1, 6)) < Val(KabeYoso(CadData(i, 15) - 1, 13)) Then
                        CadData(i, 13) = Val(KabeYoso(CadData(i, 15) - 1, 13))
                    End If

                    ' Column 11 is matched to KabeYoso column 7, where 1, 4 and 7 pair with 2, 5
                    ' and 8. A row already holding the paired value is skipped, one holding
                    ' another pair's value is moved to the matching one, and any other value is
                    ' replaced by column 7. Example: column 7 = 4 with column 11 = 2 gives 5;
                    ' column 11 = 0 gives 4.
                    If KabeYoso(CadData(i, 15) - 1, 7) = 1 And CadData(i, 11) = 2 Then
                        GoTo nextI
                    ElseIf KabeYoso(CadData(i, 15) - 1, 7) = 4 And CadData(i, 11) = 5 Then
                        GoTo nextI
                    ElseIf KabeYoso(CadData(i, 15) - 1, 7) = 7 And CadData(i, 11) = 8 Then
                        GoTo nextI

                    ElseIf KabeYoso(CadData(i, 15) - 1, 7) = 1 And (CadData(i, 11) = 5 Or CadData(i, 11) = 8) Then
                        CadData(i, 11) = 2
                    ElseIf KabeYoso(CadData(i, 15) - 1, 7) = 4 And (CadData(i, 11) = 2 Or CadData(i, 11) = 8) Then
                        CadData(i, 11) = 5
                    ElseIf KabeYoso(CadData(i, 15) - 1, 7) = 7 And (CadData(i, 11) = 2 Or CadData(i, 11) = 5) Then
                        CadData(i, 11) = 8
                    Else

                        CadData(i, 11) = KabeYoso(CadData(i, 15) - 1, 7)

                    End If

                End If

nextI:
            Next
        End If


    End Sub

    Sub JUNKabeBairituKeisan2()
        ' Holds the height for the MenZai 6 and default formulas, reduced by JUNTAITakasa(Kaiko +
        ' 1) unless Kaiko is 1. Entry 0 serves Kaidate 0 and MMM 1, entry 1 serves MMM 2.
        Dim TmpJUNTAITakasa(1)

        If Kaidate = 0 Then
            If Kaiko = 1 Then
                TmpJUNTAITakasa(0) = JUNTAITakasa(0)

            Else

                TmpJUNTAITakasa(0) = JUNTAITakasa(0) - JUNTAITakasa(Kaiko + 1)
            End If




            If MenZai = 1 Then
                ' Fix(x * 100) / 100 truncates to two decimals. Example: MenZaiSeino(0,1) = 2.5,
                ' UtinoriTakasa(0) = 2700, JUNTAITakasa(Kaiko + 1) = 300 gives 2.5 * 2400 * 0.6 /
                ' 2700 = 1.333..., then 133 / 100 = 1.33. MenZai 2 drops the 0.6 factor.
                KabeBairitu = Fix(MenZaiSeino(0, 1) * (UtinoriTakasa(0) - JUNTAITakasa(Kaiko + 1)) * 0.6 / UtinoriTakasa(0) * 100) / 100

            Else
                If MenZai = 2 Then
                    KabeBairitu = Fix(MenZaiSeino(1, 1) * (UtinoriTakasa(0) - JUNTAITakasa(Kaiko + 1)) / UtinoriTakasa(0) * 100) / 100

                Else
                    If MenZai = 6 Then
                        ' The first digit of MenZaiSeino(5, 0) picks the MenZai 1 or 2 formula. A
                        ' second term then uses the MenZaiSeino row given by that string's last
                        ' digit minus 1. Each term is truncated separately before they are added.
                        If Val(Left(MenZaiSeino(5, 0), 1)) = 1 Then
                            KabeBairitu = Fix(MenZaiSeino(0, 1) * (UtinoriTakasa(0) - JUNTAITakasa(Kaiko + 1)) * 0.6 / UtinoriTakasa(0) * 100) / 100

                        Else
                            KabeBairitu = Fix(MenZaiSeino(1, 1) * (UtinoriTakasa(0) - JUNTAITakasa(Kaiko + 1)) / UtinoriTakasa(0) * 100) / 100

                        End If

                        KabeBairitu = KabeBairitu + Fix(MenZaiSeino(Val(Right(MenZaiSeino(5, 0), 1) - 1), 1) * TmpJUNTAITakasa(0) * 0.6 / UtinoriTakasa(0) * 100) / 100

                    Else
                        ' Other MenZai values use MenZaiSeino row MenZai - 1 with the
                        ' TmpJUNTAITakasa height.
                        KabeBairitu = Fix(MenZaiSeino(MenZai - 1, 1) * TmpJUNTAITakasa(0) * 0.6 / UtinoriTakasa(0) * 100) / 100

                    End If

                End If
            End If
        ElseIf Kaidate = 1 Then
            If Kaiko = 1 Then
                TmpJUNTAITakasa(0) = JUNTAITakasa(1)
                TmpJUNTAITakasa(1) = JUNTAITakasa(2)

            Else

                TmpJUNTAITakasa(0) = JUNTAITakasa(1) - JUNTAITakasa(Kaiko + 1)
                TmpJUNTAITakasa(1) = JUNTAITakasa(2) - JUNTAITakasa(Kaiko + 1)
            End If

            ' Same formulas, with UtinoriTakasa(1) and TmpJUNTAITakasa(0) for MMM 1 or
            ' UtinoriTakasa(2) and TmpJUNTAITakasa(1) for MMM 2. Other MMM values leave
            ' KabeBairitu unchanged.
            If MMM = 1 Then

                If MenZai = 1 Then
                    KabeBairitu = Fix(MenZaiSeino(0, 1) * (UtinoriTakasa(1) - JUNTAITakasa(Kaiko + 1)) * 0.6 / UtinoriTakasa(1) * 100) / 100

                Else
                    If MenZai = 2 Then
                        KabeBairitu = Fix(MenZaiSeino(1, 1) * (UtinoriTakasa(1) - JUNTAITakasa(Kaiko + 1)) / UtinoriTakasa(1) * 100) / 100

                    Else
                        If MenZai = 6 Then
                            If Val(Left(MenZaiSeino(5, 0), 1)) = 1 Then
                                KabeBairitu = Fix(MenZaiSeino(0, 1) * (UtinoriTakasa(1) - JUNTAITakasa(Kaiko + 1)) * 0.6 / UtinoriTakasa(1) * 100) / 100

                            Else
                                KabeBairitu = Fix(MenZaiSeino(1, 1) * (UtinoriTakasa(1) - JUNTAITakasa(Kaiko + 1)) / UtinoriTakasa(1) * 100) / 100

                            End If

                            KabeBairitu = KabeBairitu + Fix(MenZaiSeino(Val(Right(MenZaiSeino(5, 0), 1) - 1), 1) * TmpJUNTAITakasa(0) * 0.6 / UtinoriTakasa(1) * 100) / 100

                        Else
                            KabeBairitu = Fix(MenZaiSeino(MenZai - 1, 1) * TmpJUNTAITakasa(0) * 0.6 / UtinoriTakasa(1) * 100) / 100

                        End If

                    End If
                End If
            ElseIf MMM = 2 Then

                If MenZai = 1 Then
                    KabeBairitu = Fix(MenZaiSeino(0, 1) * (UtinoriTakasa(2) - JUNTAITakasa(Kaiko + 1)) * 0.6 / UtinoriTakasa(2) * 100) / 100

                Else
                    If MenZai = 2 Then
                        KabeBairitu = Fix(MenZaiSeino(1, 1) * (UtinoriTakasa(2) - JUNTAITakasa(Kaiko + 1)) / UtinoriTakasa(2) * 100) / 100

                    Else
                        If MenZai = 6 Then
                            If Val(Left(MenZaiSeino(5, 0), 1)) = 1 Then
                                KabeBairitu = Fix(MenZaiSeino(0, 1) * (UtinoriTakasa(2) - JUNTAITakasa(Kaiko + 1)) * 0.6 / UtinoriTakasa(2) * 100) / 100

                            Else
                                KabeBairitu = Fix(MenZaiSeino(1, 1) * (UtinoriTakasa(2) - JUNTAITakasa(Kaiko + 1)) / UtinoriTakasa(2) * 100) / 100

                            End If

                            KabeBairitu = KabeBairitu + Fix(MenZaiSeino(Val(Right(MenZaiSeino(5, 0), 1) - 1), 1) * TmpJUNTAITakasa(1) * 0.6 / UtinoriTakasa(2) * 100) / 100

                        Else
                            KabeBairitu = Fix(MenZaiSeino(MenZai - 1, 1) * TmpJUNTAITakasa(1) * 0.6 / UtinoriTakasa(2) * 100) / 100

                        End If

                    End If
                End If

            End If
        End If

    End Sub

End Module
