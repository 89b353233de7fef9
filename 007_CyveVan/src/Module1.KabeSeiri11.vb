' Three routines that work on shared module-level state. KabeSeiri11 tags records in CadData with
' an orientation code in column 12, based on their endpoint columns. JikumeiHenko turns the number
' JikumeiSuji into a label in JikuNameHen, using the style chosen for the axis direction in
' JikumeiHoko. N1N2Keisan adds the column-10 values of two selected rows into column 11 of the
' first row, rounding to hundredths.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks

Partial Module Module1

    Sub KabeSeiri11()

        If LineCount = 0 Then Exit Sub

        ' Code 1 means columns 2 and 4 match, and 2 means columns 1 and 3 match. Otherwise 3 or 4
        ' depends on which span is larger. For example, (0,0)-(5,2) has spans 5 and 2, so it gets
        ' 3.
        For i = 1 To LineCount
            If CadData(i, 0) = 4 Then
                If CadData(i, 2) = CadData(i, 4) Then
                    CadData(i, 12) = 1
                ElseIf CadData(i, 1) = CadData(i, 3) Then
                    CadData(i, 12) = 2
                Else
                    If Math.Abs(CadData(i, 1) - CadData(i, 3)) >= Math.Abs(CadData(i, 2) - CadData(i, 4)) Then
                        CadData(i, 12) = 3
                    Else
                        CadData(i, 12) = 4
                    End If
                End If
            End If
        Next i

        ' If any type-41 record already has a nonzero code, the routine stops here, so existing
        ' type-41 codes are never overwritten.
        For i = 1 To LineCount
            If CadData(i, 0) = 41 And Val(CadData(i, 12)) > 0 Then
                Exit Sub
            End If
        Next i

        For i = 1 To LineCount
            If CadData(i, 0) = 41 Then
                If CadData(i, 2) = CadData(i, 4) Then
                    CadData(i, 12) = 1
                ElseIf CadData(i, 1) = CadData(i, 3) Then
                    CadData(i, 12) = 2
                Else
                    If Math.Abs(CadData(i, 1) - CadData(i, 3)) >= Math.Abs(CadData(i, 2) - CadData(i, 4)) Then
                        CadData(i, 12) = 3
                    Else
                        CadData(i, 12) = 4
                    End If
                End If
            End If
        Next i

    End Sub

    Public Sub JikumeiHenko()

        Dim Hairetu As String
        ' Jotai is set from XJikumei or YJikumei. Any direction other than 1 or 2 skips to the end
        ' and leaves JikuNameHen unchanged.
        Dim Jotai As Object
        If JikumeiHoko = 1 Then
            Jotai = XJikumei
        ElseIf JikumeiHoko = 2 Then
            Jotai = YJikumei
        Else
            GoTo Jump_End_err
        End If

        If Jotai = 1 Then
            ' Mid takes the JikumeiSuji-th character of the 48-character list. Numbers past the
            ' list length fall back to the number itself. Style values with no branch here leave
            ' JikuNameHen as it was.
            If JikumeiSuji <= 48 Then
                Hairetu = "いろはにほへとちりぬるを" &
                "わかよたれそつねならむ" &
                "うゐのおくやまけふこえて" &
                "あさきゆめみしゑひもせすん"
                JikuNameHen = Mid(Hairetu, JikumeiSuji, 1)
            Else
                JikuNameHen = (JikumeiSuji)
            End If
        ElseIf Jotai = 2 Then
            If JikumeiSuji <= 48 Then
                Hairetu = "イロハニホヘトチリヌルヲ" &
                "ワカヨタレソツネナラム" &
                "ウヰノオクヤマケフコエテ" &
                "アサキユメミシヱヒモセスン"
                JikuNameHen = Mid(Hairetu, JikumeiSuji, 1)
            Else
                JikuNameHen = (JikumeiSuji)
            End If
        ElseIf Jotai = 4 Then
            If JikumeiSuji <= 20 Then
                Hairetu = "①②③④⑤⑥⑦⑧⑨⑩" &
                "⑪⑫⑬⑭⑮⑯⑰⑱⑲⑳"
                JikuNameHen = Mid(Hairetu, JikumeiSuji, 1)
            Else
                JikuNameHen = (JikumeiSuji)
            End If
        ElseIf Jotai = 5 Then
            If JikumeiSuji <= 26 Then
                Hairetu = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
                JikuNameHen = Mid(Hairetu, JikumeiSuji, 1)
            Else
                JikuNameHen = (JikumeiSuji)
            End If
        ElseIf Jotai = 6 Then
            If JikumeiSuji <= 26 Then
                Hairetu = "abcdefghijklmnopqrstuvwxyz"
                JikuNameHen = Mid(Hairetu, JikumeiSuji, 1)
            Else
                JikuNameHen = (JikumeiSuji)
            End If
        End If

Jump_End_err:

    End Sub

    Sub N1N2Keisan()

        Dim WAns As Single

        ' A zero first value means the sum is just the second value, so it is copied without
        ' rounding.
        If Val(KenkokuSetugo1(KeisanNo1, 10)) = 0 Then
            KenkokuSetugo1(KeisanNo1, 11) = KenkokuSetugo2(KeisanNo2, 10)
        Else
            ' Each operand is cut to hundredths toward zero. A 0.001 nudge in the operand's
            ' direction keeps values like 1.2 (stored as 119.99... after ×100) from dropping to
            ' 1.19. A zero second operand takes the minus path, and Fix(−0.001) still gives 0.
            If Val(KenkokuSetugo1(KeisanNo1, 10)) > 0 Then
                If Val(KenkokuSetugo2(KeisanNo2, 10)) > 0 Then
                    WAns = Fix(KenkokuSetugo1(KeisanNo1, 10) * 100 + 0.001) / 100 +
                    Fix(KenkokuSetugo2(KeisanNo2, 10) * 100 + 0.001) / 100
                Else
                    WAns = Fix(KenkokuSetugo1(KeisanNo1, 10) * 100 + 0.001) / 100 +
                    Fix(KenkokuSetugo2(KeisanNo2, 10) * 100 - 0.001) / 100
                End If
            ElseIf Val(KenkokuSetugo1(KeisanNo1, 10)) < 0 Then
                If Val(KenkokuSetugo2(KeisanNo2, 10)) > 0 Then
                    WAns = Fix(KenkokuSetugo1(KeisanNo1, 10) * 100 - 0.001) / 100 +
                    Fix(KenkokuSetugo2(KeisanNo2, 10) * 100 + 0.001) / 100
                Else
                    WAns = Fix(KenkokuSetugo1(KeisanNo1, 10) * 100 - 0.001) / 100 +
                    Fix(KenkokuSetugo2(KeisanNo2, 10) * 100 - 0.001) / 100
                End If
            End If

            ' The sum is a Single, so it can land just beside these values. Sums in each narrow
            ' band are replaced by the exact value. For example, 1.2 + 3.0 may come out as
            ' 4.1999998 and is stored as 4.2.
            If (WAns > -0.16) And (WAns <= -0.15) Then
                KenkokuSetugo1(KeisanNo1, 11) = -0.15
            ElseIf (WAns > -0.61) And (WAns <= -0.6) Then
                KenkokuSetugo1(KeisanNo1, 11) = -0.6
            ElseIf (WAns > 1.04) And (WAns <= 1.05) Then
                KenkokuSetugo1(KeisanNo1, 11) = 1.05
            ElseIf (WAns > 4.19) And (WAns <= 4.2) Then
                KenkokuSetugo1(KeisanNo1, 11) = 4.2
            Else
                KenkokuSetugo1(KeisanNo1, 11) = WAns
            End If
        End If

    End Sub

End Module
