' Fills the zokuseihensyu dialog's wall controls from the stored attributes of one CadData row, so
' the options shown match an existing line. LineSarch is called first and the row index is then
' read from WorkLine; a result of 0 or less ends in a beep and the dialog is left untouched.
' Column 10 equal to 30 takes the 特殊壁 path, where column 15 picks either the free-ratio entry,
' with its 筋かい choice from column 11, or one of the lettered options A to T. Any other column 10
' value is a spec code that is read relative to the ratio held in column 9. After a successful
' load the Check仕様読込 box is unchecked and its back colour reset.
Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only sets Checked to True on the matching controls and never clears any control itself, so a
    ''' value that matches no branch leaves that group as the dialog last had it.
    ''' </summary>
    Private Sub 壁仕様読込()

        ' Reset first so the test below depends only on what LineSarch stores now; if LineSarch
        ' stores nothing, WorkLine stays 0 and the method beeps instead of reading a row left over
        ' from an earlier call.
        WorkLine = 0
        LineSarch()
        ' Index 0 counts as no line, so CadData row 0 is never read here.
        If WorkLine > 0 Then

            ' Value 30 in column 10 marks the 特殊壁 family; every other value is a spec code whose
            ' meaning depends on the ratio in column 9 and is handled by the Select Case below.
            If CadData(WorkLine, 10) = 30 Then
                '特殊壁の場合
                If CadData(WorkLine, 15) = 0 Then
                    zokuseihensyu.RadioButton特殊壁.Checked = True
                    ' Val turns the stored value into a number before formatting. Two decimals, as
                    ' the ratio is stored and as the dialog shows a selected wall's: 2.25 stays 2.25.
                    zokuseihensyu.TextBox1.Text = Format(Val(CadData(WorkLine, 9)), "0.00")
                    ' Column 11 codes map in pairs: 1 or 2 give Radio筋かい30, 3 gives Radio筋かい302, 4
                    ' or 5 give Radio筋かい45, 6 gives Radio筋かい452, 7 or 8 give Radio筋かい90, and 9
                    ' gives Radio筋かい902. For example, a stored 5 checks Radio筋かい45. Any value
                    ' outside 0 to 9 matches nothing and no brace radio is set.
                    If CadData(WorkLine, 11) = 0 Then
                        zokuseihensyu.Radio筋かい無.Checked = True
                    ElseIf CadData(WorkLine, 11) = 1 Or CadData(WorkLine, 11) = 2 Then
                        zokuseihensyu.Radio筋かい30.Checked = True
                    ElseIf CadData(WorkLine, 11) = 3 Then
                        zokuseihensyu.Radio筋かい302.Checked = True
                    ElseIf CadData(WorkLine, 11) = 4 Or CadData(WorkLine, 11) = 5 Then
                        zokuseihensyu.Radio筋かい45.Checked = True
                    ElseIf CadData(WorkLine, 11) = 6 Then
                        zokuseihensyu.Radio筋かい452.Checked = True
                    ElseIf CadData(WorkLine, 11) = 7 Or CadData(WorkLine, 11) = 8 Then
                        zokuseihensyu.Radio筋かい90.Checked = True
                    ElseIf CadData(WorkLine, 11) = 9 Then
                        zokuseihensyu.Radio筋かい902.Checked = True
                    End If
                Else
                    '標準外の壁
                    If CadData(WorkLine, 15) = 1 Then zokuseihensyu.RadioButton特殊A.Checked = True
                    If CadData(WorkLine, 15) = 2 Then zokuseihensyu.RadioButton特殊B.Checked = True
                    If CadData(WorkLine, 15) = 3 Then zokuseihensyu.RadioButton特殊C.Checked = True
                    If CadData(WorkLine, 15) = 4 Then zokuseihensyu.RadioButton特殊D.Checked = True
                    If CadData(WorkLine, 15) = 5 Then zokuseihensyu.RadioButton特殊E.Checked = True
                    If CadData(WorkLine, 15) = 6 Then zokuseihensyu.RadioButton特殊F.Checked = True
                    If CadData(WorkLine, 15) = 7 Then zokuseihensyu.RadioButton特殊G.Checked = True
                    If CadData(WorkLine, 15) = 8 Then zokuseihensyu.RadioButton特殊H.Checked = True
                    If CadData(WorkLine, 15) = 9 Then zokuseihensyu.RadioButton特殊I.Checked = True
                    If CadData(WorkLine, 15) = 10 Then zokuseihensyu.RadioButton特殊J.Checked = True
                    If CadData(WorkLine, 15) = 11 Then zokuseihensyu.RadioButton特殊K.Checked = True
                    If CadData(WorkLine, 15) = 12 Then zokuseihensyu.RadioButton特殊L.Checked = True
                    If CadData(WorkLine, 15) = 13 Then zokuseihensyu.RadioButton特殊M.Checked = True
                    If CadData(WorkLine, 15) = 14 Then zokuseihensyu.RadioButton特殊N.Checked = True
                    If CadData(WorkLine, 15) = 15 Then zokuseihensyu.RadioButton特殊O.Checked = True
                    If CadData(WorkLine, 15) = 16 Then zokuseihensyu.RadioButton特殊P.Checked = True
                    If CadData(WorkLine, 15) = 17 Then zokuseihensyu.RadioButton特殊Q.Checked = True
                    If CadData(WorkLine, 15) = 18 Then zokuseihensyu.RadioButton特殊R.Checked = True
                    If CadData(WorkLine, 15) = 19 Then zokuseihensyu.RadioButton特殊S.Checked = True
                    If CadData(WorkLine, 15) = 20 Then zokuseihensyu.RadioButton特殊T.Checked = True
                End If
            Else

                ' Column 9 must equal one of the listed ratios, 0.5 to 5 in steps of 0.5. A stored
                ' value such as 1.2 matches no Case, and then neither a ratio radio nor a spec
                ' radio is set.
                Select Case CadData(WorkLine, 9)
                    ' Ratio 0.5 sets only the ratio radio. Unlike every other case, it makes no
                    ' spec choice and does not fall back to Radio壁仕様1.
                    Case 0.5
                        zokuseihensyu.RadioButton壁05.Checked = True
                    ' From here on, each ratio maps column 10 codes to its own numbered spec
                    ' radio, and any code not listed falls back to Radio壁仕様1. The same code can
                    ' mean different radios under different ratios: code 4 gives Radio壁仕様2 at
                    ' ratio 1 but Radio壁仕様3 at ratio 2.
                    Case 1
                        zokuseihensyu.RadioButton壁10.Checked = True
                        If CadData(WorkLine, 10) = 4 Then
                            zokuseihensyu.Radio壁仕様2.Checked = True
                        Else
                            zokuseihensyu.Radio壁仕様1.Checked = True
                        End If

                    ' At ratio 1.5, codes 5 and 6 both select Radio壁仕様3 and code 8 selects
                    ' Radio壁仕様4. Code 7 is not listed, so it falls back to Radio壁仕様1.
                    Case 1.5
                        zokuseihensyu.RadioButton壁15.Checked = True
                        If CadData(WorkLine, 10) = 4 Then
                            zokuseihensyu.Radio壁仕様2.Checked = True
                        ElseIf CadData(WorkLine, 10) = 5 Or CadData(WorkLine, 10) = 6 Then
                            zokuseihensyu.Radio壁仕様3.Checked = True
                        ElseIf CadData(WorkLine, 10) = 8 Then
                            zokuseihensyu.Radio壁仕様4.Checked = True
                        Else
                            zokuseihensyu.Radio壁仕様1.Checked = True
                        End If

                    ' Worked case: column 9 = 2 and column 10 = 5 check RadioButton壁20 and
                    ' Radio壁仕様4.
                    Case 2
                        zokuseihensyu.RadioButton壁20.Checked = True
                        If CadData(WorkLine, 10) = 3 Then
                            zokuseihensyu.Radio壁仕様2.Checked = True
                        ElseIf CadData(WorkLine, 10) = 4 Then
                            zokuseihensyu.Radio壁仕様3.Checked = True
                        ElseIf CadData(WorkLine, 10) = 5 Or CadData(WorkLine, 10) = 6 Then
                            zokuseihensyu.Radio壁仕様4.Checked = True
                        ElseIf CadData(WorkLine, 10) = 8 Then
                            zokuseihensyu.Radio壁仕様5.Checked = True
                        Else
                            zokuseihensyu.Radio壁仕様1.Checked = True
                        End If

                    ' Ratio 2.5 starts its list at code 5, so codes 3 and 4, which select spec
                    ' radios at ratio 2, fall back to Radio壁仕様1 here.
                    Case 2.5
                        zokuseihensyu.RadioButton壁25.Checked = True
                        If CadData(WorkLine, 10) = 5 Or CadData(WorkLine, 10) = 6 Then
                            zokuseihensyu.Radio壁仕様2.Checked = True
                        ElseIf CadData(WorkLine, 10) = 7 Then
                            zokuseihensyu.Radio壁仕様3.Checked = True
                        ElseIf CadData(WorkLine, 10) = 8 Then
                            zokuseihensyu.Radio壁仕様4.Checked = True
                        ElseIf CadData(WorkLine, 10) = 9 Or CadData(WorkLine, 10) = 10 Then
                            zokuseihensyu.Radio壁仕様5.Checked = True
                        Else
                            zokuseihensyu.Radio壁仕様1.Checked = True
                        End If

                    ' Ratio 3 offers seven spec radios, and the code pairs 9 and 10, 12 and 13,
                    ' and 14 and 15 each share one radio.
                    Case 3
                        zokuseihensyu.RadioButton壁30.Checked = True
                        If CadData(WorkLine, 10) = 3 Then
                            zokuseihensyu.Radio壁仕様2.Checked = True
                        ElseIf CadData(WorkLine, 10) = 4 Then
                            zokuseihensyu.Radio壁仕様3.Checked = True
                        ElseIf CadData(WorkLine, 10) = 8 Then
                            zokuseihensyu.Radio壁仕様4.Checked = True
                        ElseIf CadData(WorkLine, 10) = 9 Or CadData(WorkLine, 10) = 10 Then
                            zokuseihensyu.Radio壁仕様5.Checked = True
                        ElseIf CadData(WorkLine, 10) = 12 Or CadData(WorkLine, 10) = 13 Then
                            zokuseihensyu.Radio壁仕様6.Checked = True
                        ElseIf CadData(WorkLine, 10) = 14 Or CadData(WorkLine, 10) = 15 Then
                            zokuseihensyu.Radio壁仕様7.Checked = True
                        Else
                            zokuseihensyu.Radio壁仕様1.Checked = True
                        End If
                    ' Code 4 is tested last but maps to Radio壁仕様8, the highest radio for this
                    ' ratio. Because the codes in the chain are distinct, the order of the tests
                    ' does not change the result. For example, column 10 = 4 gives Radio壁仕様8,
                    ' while 16 gives Radio壁仕様7.
                    Case 3.5
                        zokuseihensyu.RadioButton壁35.Checked = True
                        If CadData(WorkLine, 10) = 7 Then
                            zokuseihensyu.Radio壁仕様2.Checked = True
                        ElseIf CadData(WorkLine, 10) = 8 Then
                            zokuseihensyu.Radio壁仕様3.Checked = True
                        ElseIf CadData(WorkLine, 10) = 9 Or CadData(WorkLine, 10) = 10 Then
                            zokuseihensyu.Radio壁仕様4.Checked = True
                        ElseIf CadData(WorkLine, 10) = 12 Or CadData(WorkLine, 10) = 13 Then
                            zokuseihensyu.Radio壁仕様5.Checked = True
                        ElseIf CadData(WorkLine, 10) = 14 Or CadData(WorkLine, 10) = 15 Then
                            zokuseihensyu.Radio壁仕様6.Checked = True
                        ElseIf CadData(WorkLine, 10) = 16 Or CadData(WorkLine, 10) = 17 Then
                            zokuseihensyu.Radio壁仕様7.Checked = True
                        ElseIf CadData(WorkLine, 10) = 4 Then
                            zokuseihensyu.Radio壁仕様8.Checked = True
                        Else
                            zokuseihensyu.Radio壁仕様1.Checked = True
                        End If
                    ' Ratios 4 and 5 map codes 4 to 15 the same way. They differ in the eighth
                    ' radio, which is reached by 16 or 17 here and by 18 at ratio 5.
                    Case 4
                        zokuseihensyu.RadioButton壁40.Checked = True
                        If CadData(WorkLine, 10) = 4 Then
                            zokuseihensyu.Radio壁仕様2.Checked = True
                        ElseIf CadData(WorkLine, 10) = 8 Then
                            zokuseihensyu.Radio壁仕様3.Checked = True
                        ElseIf CadData(WorkLine, 10) = 9 Or CadData(WorkLine, 10) = 10 Then
                            zokuseihensyu.Radio壁仕様4.Checked = True
                        ElseIf CadData(WorkLine, 10) = 11 Then
                            zokuseihensyu.Radio壁仕様5.Checked = True
                        ElseIf CadData(WorkLine, 10) = 12 Or CadData(WorkLine, 10) = 13 Then
                            zokuseihensyu.Radio壁仕様6.Checked = True
                        ElseIf CadData(WorkLine, 10) = 14 Or CadData(WorkLine, 10) = 15 Then
                            zokuseihensyu.Radio壁仕様7.Checked = True
                        ElseIf CadData(WorkLine, 10) = 16 Or CadData(WorkLine, 10) = 17 Then
                            zokuseihensyu.Radio壁仕様8.Checked = True
                        Else
                            zokuseihensyu.Radio壁仕様1.Checked = True
                        End If
                    ' Ratio 4.5 has only five spec radios, so codes 14 and above fall back to
                    ' Radio壁仕様1.
                    Case 4.5
                        zokuseihensyu.RadioButton壁45.Checked = True
                        If CadData(WorkLine, 10) = 8 Then
                            zokuseihensyu.Radio壁仕様2.Checked = True
                        ElseIf CadData(WorkLine, 10) = 9 Or CadData(WorkLine, 10) = 10 Then
                            zokuseihensyu.Radio壁仕様3.Checked = True
                        ElseIf CadData(WorkLine, 10) = 11 Then
                            zokuseihensyu.Radio壁仕様4.Checked = True
                        ElseIf CadData(WorkLine, 10) = 12 Or CadData(WorkLine, 10) = 13 Then
                            zokuseihensyu.Radio壁仕様5.Checked = True
                        Else
                            zokuseihensyu.Radio壁仕様1.Checked = True
                        End If
                    Case 5
                        zokuseihensyu.RadioButton壁50.Checked = True
                        If CadData(WorkLine, 10) = 4 Then
                            zokuseihensyu.Radio壁仕様2.Checked = True
                        ElseIf CadData(WorkLine, 10) = 8 Then
                            zokuseihensyu.Radio壁仕様3.Checked = True
                        ElseIf CadData(WorkLine, 10) = 9 Or CadData(WorkLine, 10) = 10 Then
                            zokuseihensyu.Radio壁仕様4.Checked = True
                        ElseIf CadData(WorkLine, 10) = 11 Then
                            zokuseihensyu.Radio壁仕様5.Checked = True
                        ElseIf CadData(WorkLine, 10) = 12 Or CadData(WorkLine, 10) = 13 Then
                            zokuseihensyu.Radio壁仕様6.Checked = True
                        ElseIf CadData(WorkLine, 10) = 14 Or CadData(WorkLine, 10) = 15 Then
                            zokuseihensyu.Radio壁仕様7.Checked = True
                        ElseIf CadData(WorkLine, 10) = 18 Then
                            zokuseihensyu.Radio壁仕様8.Checked = True
                        Else
                            zokuseihensyu.Radio壁仕様1.Checked = True
                        End If
                End Select
            End If
            ' Reached after either branch once a line was found, even when no radio matched. It
            ' sets the checkbox colour back to the system control colour and unchecks it. On the
            ' beep path below, both are left as they were.
            zokuseihensyu.Check仕様読込.BackColor = Color.FromKnownColor(KnownColor.Control)
            zokuseihensyu.Check仕様読込.Checked = False
        Else
            ' No line was found: the only response is an audible signal, with no message and no
            ' change to the dialog.
            Console.Beep()
        End If

    End Sub

End Class
