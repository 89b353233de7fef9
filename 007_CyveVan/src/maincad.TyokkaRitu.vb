' Works out, for walls stored in CadData, what share of each group's wall length sits over walls
' of the group below, separately for walls along X and along Y. Rows with kind 4 in column 0 are
' taken as segments from (column 1, column 2) to (column 3, column 4), and column 8 selects the
' group. TyokkaRitu runs four identical scans: group 2 over group 1 into index 1, then group 3
' over group 2 into index 2, the second pair only when Kaidate is not 1. It also sets the
' NanameKabeUMU flag, read by the existing note about diagonal walls, and it reads Kaidate,
' LineCount and SakuzuGosa from elsewhere in the class.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes TyokaKabeRituX/Y indices 0 to 2 and NanameKabeUMU, and returns nothing; index 0 is
    ''' only ever reset to zero here.
    ''' </summary>
    Private Sub TyokkaRitu()
        Dim i As Integer
        Dim j As Integer
        ' Clearing every result first means each early exit below leaves zeros rather than ratios
        ' from an earlier call.
        For i = 0 To 2
            TyokaKabeRituX(i) = 0
            TyokaKabeRituY(i) = 0
        Next
        NanameKabeUMU = False
        ' With Kaidate = 0, NanameKabeUMU also stays False, since the diagonal check below is
        ' never reached.
        If Kaidate = 0 Then
            Exit Sub
        End If

        If LineCount = 0 Then
            Exit Sub
        End If

        ' Walls neither exactly level nor exactly plumb are skipped below; 耐力壁配置確認 then
        ' notes that their 直下率 is not computed.
        For i = 1 To LineCount
            ' A row counts as diagonal only when both its X ends and its Y ends differ; level or
            ' plumb walls leave the flag as it was.
            If CadData(i, 0) = 4 And CadData(i, 1) <> CadData(i, 3) And CadData(i, 2) <> CadData(i, 4) Then NanameKabeUMU = True
        Next

        ' Sum totals the lengths of the upper group's walls, and Sum2 totals the length found
        ' supported by a lower wall.
        Dim Sum As Object = 0
        Dim Sum2 As Object = 0
        For i = 1 To LineCount
            ' Only exactly level upper walls (equal Y at both ends) are measured here; the level
            ' test itself has no tolerance.
            If CadData(i, 8) = 2 And CadData(i, 0) = 4 And CadData(i, 2) = CadData(i, 4) Then
                Sum = Sum + Math.Abs(CadData(i, 1) - CadData(i, 3))
                For j = 1 To LineCount
                    ' The lower wall must also be level, and its Y may differ from the upper
                    ' wall's Y by up to SakuzuGosa either way.
                    If CadData(j, 8) = 1 And CadData(j, 0) = 4 And CadData(j, 2) = CadData(j, 4) And CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And CadData(j, 2) <= CadData(i, 2) + SakuzuGosa Then
                        ' This branch picks which end of the lower wall is its low X, so walls
                        ' drawn in either direction are compared the same way; the upper wall
                        ' needs no such step because both of its ends are tested.
                        If CadData(j, 1) < CadData(j, 3) Then
                            ' Upper wall lies wholly within the lower one: the upper length is
                            ' added. For example, an upper wall from X 0 to 910 over a lower wall
                            ' from 0 to 1820 adds 910.
                            If CadData(i, 1) >= CadData(j, 1) - SakuzuGosa And CadData(i, 3) >= CadData(j, 1) - SakuzuGosa And CadData(i, 1) <= CadData(j, 3) + SakuzuGosa And CadData(i, 3) <= CadData(j, 3) + SakuzuGosa Then
                                Sum2 = Sum2 + Math.Abs(CadData(i, 1) - CadData(i, 3))
                            ElseIf CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 3) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 3) + SakuzuGosa And CadData(j, 3) <= CadData(i, 3) + SakuzuGosa Then
                                Sum2 = Sum2 + Math.Abs(CadData(j, 1) - CadData(j, 3))
                            End If
                        Else
                            ' Same two tests for a lower wall whose X runs high to low, or has
                            ' zero length.
                            If CadData(i, 1) >= CadData(j, 3) - SakuzuGosa And CadData(i, 3) >= CadData(j, 3) - SakuzuGosa And CadData(i, 1) <= CadData(j, 1) + SakuzuGosa And CadData(i, 3) <= CadData(j, 1) + SakuzuGosa Then
                                Sum2 = Sum2 + Math.Abs(CadData(i, 1) - CadData(i, 3))
                            ElseIf CadData(j, 1) >= CadData(i, 3) - SakuzuGosa And CadData(j, 3) >= CadData(i, 3) - SakuzuGosa And CadData(j, 1) <= CadData(i, 1) + SakuzuGosa And CadData(j, 3) <= CadData(i, 1) + SakuzuGosa Then
                                Sum2 = Sum2 + Math.Abs(CadData(j, 1) - CadData(j, 3))
                            End If
                        End If
                    End If
                Next
            End If
        Next
        ' The ratio is cut, not rounded, to two decimals: Sum2 455 over Sum 900 gives 50.5, Fix
        ' makes it 50, and the result is 0.5. A group with no level walls gets 0 and avoids
        ' dividing by zero.
        If Sum = 0 Then
            TyokaKabeRituX(1) = 0
        Else
            TyokaKabeRituX(1) = Fix(Sum2 / Sum * 100) / 100
        End If

        ' The Y pass mirrors the X pass with the roles of the coordinates swapped: walls must be
        ' plumb (equal X), and tolerance and overlap are checked on Y.
        Sum = 0
        Sum2 = 0
        For i = 1 To LineCount
            If CadData(i, 8) = 2 And CadData(i, 0) = 4 And CadData(i, 1) = CadData(i, 3) Then
                Sum = Sum + Math.Abs(CadData(i, 2) - CadData(i, 4))
                For j = 1 To LineCount
                    If CadData(j, 8) = 1 And CadData(j, 0) = 4 And CadData(j, 1) = CadData(j, 3) And CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 1) + SakuzuGosa Then
                        If CadData(j, 2) < CadData(j, 4) Then
                            If CadData(i, 2) >= CadData(j, 2) - SakuzuGosa And CadData(i, 4) >= CadData(j, 2) - SakuzuGosa And CadData(i, 2) <= CadData(j, 4) + SakuzuGosa And CadData(i, 4) <= CadData(j, 4) + SakuzuGosa Then
                                Sum2 = Sum2 + Math.Abs(CadData(i, 2) - CadData(i, 4))
                            ElseIf CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And CadData(j, 4) >= CadData(i, 2) - SakuzuGosa And CadData(j, 2) <= CadData(i, 4) + SakuzuGosa And CadData(j, 4) <= CadData(i, 4) + SakuzuGosa Then
                                Sum2 = Sum2 + Math.Abs(CadData(j, 2) - CadData(j, 4))
                            End If
                        Else
                            If CadData(i, 2) >= CadData(j, 4) - SakuzuGosa And CadData(i, 4) >= CadData(j, 4) - SakuzuGosa And CadData(i, 2) <= CadData(j, 2) + SakuzuGosa And CadData(i, 4) <= CadData(j, 2) + SakuzuGosa Then
                                Sum2 = Sum2 + Math.Abs(CadData(i, 2) - CadData(i, 4))
                            ElseIf CadData(j, 2) >= CadData(i, 4) - SakuzuGosa And CadData(j, 4) >= CadData(i, 4) - SakuzuGosa And CadData(j, 2) <= CadData(i, 2) + SakuzuGosa And CadData(j, 4) <= CadData(i, 2) + SakuzuGosa Then
                                Sum2 = Sum2 + Math.Abs(CadData(j, 2) - CadData(j, 4))
                            End If
                        End If
                    End If
                Next
            End If
        Next
        If Sum = 0 Then
            TyokaKabeRituY(1) = 0
        Else
            TyokaKabeRituY(1) = Fix(Sum2 / Sum * 100) / 100
        End If

        ' A single group only gets index 1, and index 2 keeps the zeros set at the start.
        If Kaidate = 1 Then
            Exit Sub
        End If

        ' Group 3 is measured against group 2 with the same containment rules as above.
        Sum = 0
        Sum2 = 0
        For i = 1 To LineCount
            If CadData(i, 8) = 3 And CadData(i, 0) = 4 And CadData(i, 2) = CadData(i, 4) Then
                Sum = Sum + Math.Abs(CadData(i, 1) - CadData(i, 3))
                For j = 1 To LineCount
                    If CadData(j, 8) = 2 And CadData(j, 0) = 4 And CadData(j, 2) = CadData(j, 4) And CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And CadData(j, 2) <= CadData(i, 2) + SakuzuGosa Then
                        If CadData(j, 1) < CadData(j, 3) Then
                            If CadData(i, 1) >= CadData(j, 1) - SakuzuGosa And CadData(i, 3) >= CadData(j, 1) - SakuzuGosa And CadData(i, 1) <= CadData(j, 3) + SakuzuGosa And CadData(i, 3) <= CadData(j, 3) + SakuzuGosa Then
                                Sum2 = Sum2 + Math.Abs(CadData(i, 1) - CadData(i, 3))
                            ElseIf CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 3) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 3) + SakuzuGosa And CadData(j, 3) <= CadData(i, 3) + SakuzuGosa Then
                                Sum2 = Sum2 + Math.Abs(CadData(j, 1) - CadData(j, 3))
                            End If
                        Else
                            If CadData(i, 1) >= CadData(j, 3) - SakuzuGosa And CadData(i, 3) >= CadData(j, 3) - SakuzuGosa And CadData(i, 1) <= CadData(j, 1) + SakuzuGosa And CadData(i, 3) <= CadData(j, 1) + SakuzuGosa Then
                                Sum2 = Sum2 + Math.Abs(CadData(i, 1) - CadData(i, 3))
                            ElseIf CadData(j, 1) >= CadData(i, 3) - SakuzuGosa And CadData(j, 3) >= CadData(i, 3) - SakuzuGosa And CadData(j, 1) <= CadData(i, 1) + SakuzuGosa And CadData(j, 3) <= CadData(i, 1) + SakuzuGosa Then
                                Sum2 = Sum2 + Math.Abs(CadData(j, 1) - CadData(j, 3))
                            End If
                        End If
                    End If
                Next
            End If
        Next
        If Sum = 0 Then
            TyokaKabeRituX(2) = 0
        Else
            TyokaKabeRituX(2) = Fix(Sum2 / Sum * 100) / 100
        End If

        ' Plumb walls of group 3 against group 2, with results stored in TyokaKabeRituY(2).
        Sum = 0
        Sum2 = 0
        For i = 1 To LineCount
            If CadData(i, 8) = 3 And CadData(i, 0) = 4 And CadData(i, 1) = CadData(i, 3) Then
                Sum = Sum + Math.Abs(CadData(i, 2) - CadData(i, 4))
                For j = 1 To LineCount
                    If CadData(j, 8) = 2 And CadData(j, 0) = 4 And CadData(j, 1) = CadData(j, 3) And CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 1) + SakuzuGosa Then
                        If CadData(j, 2) < CadData(j, 4) Then
                            If CadData(i, 2) >= CadData(j, 2) - SakuzuGosa And CadData(i, 4) >= CadData(j, 2) - SakuzuGosa And CadData(i, 2) <= CadData(j, 4) + SakuzuGosa And CadData(i, 4) <= CadData(j, 4) + SakuzuGosa Then
                                Sum2 = Sum2 + Math.Abs(CadData(i, 2) - CadData(i, 4))
                            ElseIf CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And CadData(j, 4) >= CadData(i, 2) - SakuzuGosa And CadData(j, 2) <= CadData(i, 4) + SakuzuGosa And CadData(j, 4) <= CadData(i, 4) + SakuzuGosa Then
                                Sum2 = Sum2 + Math.Abs(CadData(j, 2) - CadData(j, 4))
                            End If
                        Else
                            If CadData(i, 2) >= CadData(j, 4) - SakuzuGosa And CadData(i, 4) >= CadData(j, 4) - SakuzuGosa And CadData(i, 2) <= CadData(j, 2) + SakuzuGosa And CadData(i, 4) <= CadData(j, 2) + SakuzuGosa Then
                                Sum2 = Sum2 + Math.Abs(CadData(i, 2) - CadData(i, 4))
                            ElseIf CadData(j, 2) >= CadData(i, 4) - SakuzuGosa And CadData(j, 4) >= CadData(i, 4) - SakuzuGosa And CadData(j, 2) <= CadData(i, 2) + SakuzuGosa And CadData(j, 4) <= CadData(i, 2) + SakuzuGosa Then
                                Sum2 = Sum2 + Math.Abs(CadData(j, 2) - CadData(j, 4))
                            End If
                        End If
                    End If
                Next
            End If
        Next
        ' Same cut to two decimals and the same zero case as for the other three results.
        If Sum = 0 Then
            TyokaKabeRituY(2) = 0
        Else
            TyokaKabeRituY(2) = Fix(Sum2 / Sum * 100) / 100
        End If
    End Sub
End Class
