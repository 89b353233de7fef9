' Snaps the form's working point WX, WY in place to the nearest point of a grid whose spacing
' comes from GRID and whose subdivision comes from GridBunkatu. Each axis is handled on its own.
' The method finds the remainder within one grid period and compares its size with the midpoints
' between snap points to choose the nearest one. Callers read WX and WY again after the call.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' GridBunkatu values other than 2, 3, 4 and 6 match no branch and leave WX and WY unchanged.
    ''' Ties on a midpoint go to the snap point nearer zero within the period, because every first
    ''' test uses &lt;=.
    ''' </summary>
    Private Sub GridTen()
        '------------------------
        'X,Y を本来のグリッドにあわせる
        '------------------------

        If GridBunkatu = 2 Then
            Dim wg As Single = GRID
            Dim WWX, WWY
            ' Fix truncates toward zero, so the remainder has the sign of WX. For example, with
            ' GRID=10 and WX=-17, Fix(-1.7)=-1 and WWX=-7.
            WWX = WX - Fix(WX / wg) * wg
            If Math.Abs(WWX) <= wg / 2 Then
                WX = Fix(WX / wg) * wg
            ElseIf Math.Abs(WWX) > wg / 2 Then
                ' Rounding away from zero needs quotient-1 for negatives. With WX=-17, |WWX|=7 is
                ' more than 5, so WX becomes (-1-1)*10=-20.
                If WX < 0 Then WX = (Fix(WX / wg) - 1) * wg Else WX = (Fix(WX / wg) + 1) * wg
            Else
                ' Reached only when neither comparison holds, as with a NaN remainder. Exiting
                ' here leaves both WX and WY unsnapped.
                Console.Beep()
                Exit Sub
            End If

            ' The Y axis repeats the X logic independently, so the two coordinates may round in
            ' different directions.
            WWY = WY - Fix(WY / wg) * wg
            If Math.Abs(WWY) <= wg / 2 Then
                WY = Fix(WY / wg) * wg
            Else
                If Math.Abs(WWY) > wg / 2 Then
                    If WY < 0 Then WY = (Fix(WY / wg) - 1) * wg Else WY = (Fix(WY / wg) + 1) * wg
                Else
                    Console.Beep()
                    Exit Sub
                End If
            End If
        ElseIf GridBunkatu = 3 Then
            Dim WWX, WWY
            ' The period here is 2*GRID, split into thirds. The snap points are 0, 2G/3, 4G/3 and
            ' 2G, and the tested bounds G/3, G and 5G/3 are the midpoints between them.
            WWX = WX - Fix(WX / (GRID * 2)) * GRID * 2
            If Math.Abs(WWX) <= GRID / 3 Then
                WX = Fix(WX / (GRID * 2)) * GRID * 2
            ElseIf Math.Abs(WWX) <= GRID Then
                If WX < 0 Then
                    ' Offsets are rounded to one decimal. With GRID=10, Fix(66.67+0.5)/10 gives
                    ' 6.7, so WX=-7 becomes -6.7.
                    WX = Fix(WX / (GRID * 2)) * GRID * 2 - Fix(GRID * 2 * 10 / 3 + 0.5) / 10
                Else
                    WX = Fix(WX / (GRID * 2)) * GRID * 2 + Fix(GRID * 2 * 10 / 3 + 0.5) / 10
                End If
            ElseIf Math.Abs(WWX) <= GRID * 5 / 3 Then
                If WX < 0 Then
                    ' With GRID=10 this offset is Fix(133.33+0.5)/10=13.3, so any |WWX| from 10 up
                    ' to 16.67 lands on 13.3 past the period base.
                    WX = Fix(WX / (GRID * 2)) * GRID * 2 - Fix(GRID * 4 * 10 / 3 + 0.5) / 10
                Else
                    WX = Fix(WX / (GRID * 2)) * GRID * 2 + Fix(GRID * 4 * 10 / 3 + 0.5) / 10
                End If
            ElseIf Math.Abs(WWX) > GRID * 5 / 3 Then
                If WX < 0 Then
                    ' When the remainder lies beyond 5G/3, the point moves to the next multiple of
                    ' 2*GRID away from zero.
                    WX = (Fix(WX / (GRID * 2)) - 1) * GRID * 2
                Else
                    WX = (Fix(WX / (GRID * 2)) + 1) * GRID * 2
                End If
            Else
                Console.Beep()
                Exit Sub
            End If

            WWY = WY - Fix(WY / (GRID * 2)) * GRID * 2
            If Math.Abs(WWY) <= GRID / 3 Then
                WY = Fix(WY / (GRID * 2)) * GRID * 2
            ElseIf Math.Abs(WWY) <= GRID Then
                If WY < 0 Then
                    WY = Fix(WY / (GRID * 2)) * GRID * 2 - Fix(GRID * 2 * 10 / 3 + 0.5) / 10
                Else
                    WY = Fix(WY / (GRID * 2)) * GRID * 2 + Fix(GRID * 2 * 10 / 3 + 0.5) / 10
                End If
            ElseIf Math.Abs(WWY) <= GRID * 5 / 3 Then
                If WY < 0 Then
                    WY = Fix(WY / (GRID * 2)) * GRID * 2 - Fix(GRID * 4 * 10 / 3 + 0.5) / 10
                Else
                    WY = Fix(WY / (GRID * 2)) * GRID * 2 + Fix(GRID * 4 * 10 / 3 + 0.5) / 10
                End If
            ElseIf Math.Abs(WWY) > GRID * 5 / 3 Then
                If WY < 0 Then
                    WY = (Fix(WY / (GRID * 2)) - 1) * GRID * 2
                Else
                    WY = (Fix(WY / (GRID * 2)) + 1) * GRID * 2
                End If
            Else
                Console.Beep()
                Exit Sub
            End If
        ElseIf GridBunkatu = 4 Then
            Dim WWX, WWY
            ' Halves of GRID: the snap points are 0, G/2 and G, and they are split at G/4 and
            ' 3G/4.
            WWX = WX - Fix(WX / GRID) * GRID
            If Math.Abs(WWX) <= GRID / 4 Then
                WX = Fix(WX / GRID) * GRID
            ElseIf Math.Abs(WWX) <= GRID * 3 / 4 Then
                If WX < 0 Then
                    ' The half-grid offset is rounded to one decimal. GRID=3 gives
                    ' Fix(15.5)/10=1.5.
                    WX = Fix(WX / GRID) * GRID - Fix(GRID * 10 / 2 + 0.5) / 10
                Else
                    WX = Fix(WX / GRID) * GRID + Fix(GRID * 10 / 2 + 0.5) / 10
                End If
            ElseIf Math.Abs(WWX) > GRID * 3 / 4 Then
                If WX < 0 Then
                    WX = (Fix(WX / GRID) - 1) * GRID
                Else
                    WX = (Fix(WX / GRID) + 1) * GRID
                End If
            Else
                Console.Beep()
                Exit Sub
            End If

            WWY = WY - Fix(WY / GRID) * GRID
            If Math.Abs(WWY) <= GRID / 4 Then
                WY = Fix(WY / GRID) * GRID
            ElseIf Math.Abs(WWY) <= GRID * 3 / 4 Then
                If WY < 0 Then
                    WY = Fix(WY / GRID) * GRID - Fix(GRID * 10 / 2 + 0.5) / 10
                Else
                    WY = Fix(WY / GRID) * GRID + Fix(GRID * 10 / 2 + 0.5) / 10
                End If
            ElseIf Math.Abs(WWY) > GRID * 3 / 4 Then
                If WY < 0 Then
                    WY = (Fix(WY / GRID) - 1) * GRID
                Else
                    WY = (Fix(WY / GRID) + 1) * GRID
                End If
            Else
                Console.Beep()
                Exit Sub
            End If
        ElseIf GridBunkatu = 6 Then
            Dim WWX, WWY
            ' Thirds of GRID: the snap points are 0, G/3, 2G/3 and G, with midpoints G/6, G/2 and
            ' 5G/6. With GRID=10 and WX=14, WWX=4 is at most 5, so WX becomes 10+3.3=13.3.
            WWX = WX - Fix(WX / GRID) * GRID
            If Math.Abs(WWX) <= GRID / 6 Then
                WX = Fix(WX / GRID) * GRID
            ElseIf Math.Abs(WWX) <= GRID / 2 Then
                If WX < 0 Then
                    WX = Fix(WX / GRID) * GRID - Fix(GRID * 10 / 3 + 0.5) / 10
                Else
                    WX = Fix(WX / GRID) * GRID + Fix(GRID * 10 / 3 + 0.5) / 10
                End If
            ElseIf Math.Abs(WWX) <= GRID * 5 / 6 Then
                If WX < 0 Then
                    ' With GRID=10 the two-thirds offset is Fix(67.17)/10=6.7, so WX=-17 gives
                    ' -10-6.7=-16.7.
                    WX = Fix(WX / GRID) * GRID - Fix(GRID * 10 * 2 / 3 + 0.5) / 10
                Else
                    WX = Fix(WX / GRID) * GRID + Fix(GRID * 10 * 2 / 3 + 0.5) / 10
                End If
            ElseIf Math.Abs(WWX) > GRID * 5 / 6 Then
                If WX < 0 Then
                    WX = (Fix(WX / GRID) - 1) * GRID
                Else
                    WX = (Fix(WX / GRID) + 1) * GRID
                End If
            Else
                Console.Beep()
                Exit Sub
            End If

            ' Y is treated exactly as X, and it is reached only if the X branch did not exit.
            WWY = WY - Fix(WY / GRID) * GRID
            If Math.Abs(WWY) <= GRID / 6 Then
                WY = Fix(WY / GRID) * GRID
            ElseIf Math.Abs(WWY) <= GRID / 2 Then
                If WY < 0 Then
                    WY = Fix(WY / GRID) * GRID - Fix(GRID * 10 / 3 + 0.5) / 10
                Else
                    WY = Fix(WY / GRID) * GRID + Fix(GRID * 10 / 3 + 0.5) / 10
                End If
            ElseIf Math.Abs(WWY) <= GRID * 5 / 6 Then
                If WY < 0 Then
                    WY = Fix(WY / GRID) * GRID - Fix(GRID * 10 * 2 / 3 + 0.5) / 10
                Else
                    WY = Fix(WY / GRID) * GRID + Fix(GRID * 10 * 2 / 3 + 0.5) / 10
                End If
            ElseIf Math.Abs(WWY) > GRID * 5 / 6 Then
                If WY < 0 Then
                    WY = (Fix(WY / GRID) - 1) * GRID
                Else
                    WY = (Fix(WY / GRID) + 1) * GRID
                End If
            Else
                ' As with the X axis, the beep-and-exit path is taken only when no size comparison
                ' on WWY succeeds.
                Console.Beep()
                Exit Sub
            End If
        End If
    End Sub
End Class
