' Handles a mouse release on the sub_bord drawing surface. It turns the click's pixel position
' into drawing coordinates and finds the first ItijiData row whose box contains that point. It
' then changes a code stored for that row, writing the new value both to the ItijiData row and to
' the CadData row named by its column 0, so the two tables stay in step. Which codes are reachable
' depends on the row's column 9 value, on TutiKABEBairituChk and on the mouse button: left steps
' forward through a cycle and right steps backward. Short rows may first need RenkabeChk to
' approve them, and a handled hit ends with a call to GamenSaiHyoji2.
Imports Microsoft.VisualBasic.PowerPacks
Imports System.IO.Ports

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The handler returns nothing and works only through shared fields of the form. scaleFactor
    ''' must be non-zero for the transform and the pixel conversion to give finite coordinates.
    ''' GentenX and GentenY act as fractions of the surface size, because the origin is shifted by
    ''' width times GentenX and height times GentenY.
    ''' </summary>
    Private Sub sub_bord_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles sub_bord.MouseUp
        ' Width and height are read in pixels here. A few lines down, both fields are overwritten
        ' with the same sizes in drawing units, so anything reading wSub or hSub after this
        ' handler sees drawing-unit values.
        gSubS = sub_bord.CreateGraphics
        wSub = sub_bord.Width
        hSub = sub_bord.Height

        ' The drawing origin sits at the horizontal centre and four fifths of the way down, then
        ' shifts by GentenX and GentenY fractions of the surface size. Example: an 800 by 600
        ' pixel surface with both offsets 0 puts the origin at pixel (400, 480).
        gSubS.TranslateTransform(wSub / 2 + wSub * GentenX, hSub * 4 / 5 + hSub * GentenY)
        ' The negative Y scale makes drawing Y grow upward while pixel Y grows downward. The click
        ' conversion below applies the same flip by hand, because e.X and e.Y are raw pixels that
        ' this Graphics transform does not touch.
        gSubS.ScaleTransform(scaleFactor, -scaleFactor)

        ' From here on, wSub and hSub are the visible extent in drawing units, truncated by Int.
        ' With scaleFactor 0.5, the 800 by 600 surface becomes 1600 by 1200.
        wSub = Int(wSub / scaleFactor)
        hSub = Int(hSub / scaleFactor)

        Dim i, Xx1, kyoX, y1, y2 As Integer
        ' Xx1 is the drawing X of the left edge of the surface, which is minus the origin's pixel
        ' X divided by scaleFactor. In the example, Int(-1600 / 2 - 0) gives -800. kyoX is the
        ' matching right edge, 800 in the example.
        Xx1 = Int(-wSub / 2 - wSub * GentenX)
        kyoX = Int(wSub / 2 - wSub * GentenX)

        ' y2 is the distance in drawing units from the top edge down to the origin, so pixel Y 0
        ' maps to drawing Y equal to y2. In the example, Int(1200 * 4 / 5) gives 960; y1 works out
        ' to 240.
        y2 = Int(hSub * 4 / 5 + hSub * GentenY)
        y1 = Int(hSub / 5 + hSub * GentenY)
        ' HozonCHK is set before every early exit. Any mouse release on the surface therefore sets
        ' it, including one that is then ignored or hits nothing.
        HozonCHK = True
        ' While DXF_HyojiChk is True, the release goes no further than the flag above: no row is
        ' looked up, no code changes and GamenSaiHyoji2 is not called.
        If DXF_HyojiChk = True Then Exit Sub

        ' Pixel to drawing conversion: divide by scaleFactor, shift X by the left edge and flip Y
        ' against y2. Example: a release at pixel (500, 280) gives 1000 and 560, so WX = 1000 -
        ' 800 = 200 and WY = 960 - 560 = 400. This matches (500 - 400) / 0.5 and (480 - 280) / 0.5
        ' measured from the origin pixel.
        WX = e.X

        WY = e.Y
        WX /= scaleFactor
        WY /= scaleFactor

        WX = WX + Xx1
        WY = y2 - WY

        ' Linear search over ItijiData rows 1 to ItijiDataCount; row 0 is never examined. Columns
        ' 1 and 3 bound X and columns 2 and 4 bound Y. A point can only fit when column 1 is below
        ' column 3 and column 2 is below column 4.
        For i = 1 To ItijiDataCount
            wxx1 = ItijiData(i, 1)
            wyy1 = ItijiData(i, 2)
            wxx2 = ItijiData(i, 3)
            wyy2 = ItijiData(i, 4)
            ' The comparisons are strict, so a click exactly on a box edge misses that box. Where
            ' boxes overlap, the lowest-numbered row wins because the loop exits at the first hit.
            ' ItijiHyoji holds that row number for the rest of the handler.
            If wxx1 < WX And WX < wxx2 And wyy1 < WY And WY < wyy2 Then
                ItijiHyoji = i
                Exit For
            End If
        Next
        ' A For loop that ends without Exit For leaves i one past its end value, so this test
        ' detects a miss. With ItijiDataCount 0 the body never runs and i is 1, which also counts
        ' as a miss. ItijiHyoji is only assigned on a hit, but the handler returns here before
        ' reading it.
        If i = ItijiDataCount + 1 Then
            Console.Beep()
            Exit Sub
        End If

        ' When Miman900Chk is True, the length test is skipped and any hit row may be edited.
        If Miman900Chk = False Then
            ' Length of the CadData row referenced by column 0, taking columns 1 and 2 as one end
            ' and columns 3 and 4 as the other; Fix drops the fraction. Example: ends (0, 0) and
            ' (600, 600) give sqrt(720000), about 848.5, so SumSyahen is 848.
            SumSyahen = Fix(Math.Sqrt((CadData(ItijiData(ItijiHyoji, 0), 3) - CadData(ItijiData(ItijiHyoji, 0), 1)) ^ 2 +
                     (CadData(ItijiData(ItijiHyoji, 0), 4) - CadData(ItijiData(ItijiHyoji, 0), 2)) ^ 2))
            ' Only lengths of 898 or less after truncation need approval. A length of 899.7
            ' truncates to 899 and fails the test, so it is edited without the check. The same
            ' goes for (0, 0) to (900, 0), whose length is 900.
            If SumSyahen < 899 Then
                ' With DFRenkabe False, a short row cannot be edited at all; the handler returns
                ' without calling GamenSaiHyoji2.
                If DFRenkabe = False Then Exit Sub
                ' RenkabeDATAChk receives columns 0 to 4, 8 and 12 of the CadData row in slots 0
                ' to 6. It is filled immediately before the call to RenkabeChk, which takes no
                ' arguments.
                RenkabeDATAChk(0) = CadData(ItijiData(ItijiHyoji, 0), 0)
                RenkabeDATAChk(1) = CadData(ItijiData(ItijiHyoji, 0), 1)
                RenkabeDATAChk(2) = CadData(ItijiData(ItijiHyoji, 0), 2)
                RenkabeDATAChk(3) = CadData(ItijiData(ItijiHyoji, 0), 3)
                RenkabeDATAChk(4) = CadData(ItijiData(ItijiHyoji, 0), 4)
                RenkabeDATAChk(5) = CadData(ItijiData(ItijiHyoji, 0), 8)
                RenkabeDATAChk(6) = CadData(ItijiData(ItijiHyoji, 0), 12)
                ' After RenkabeChk, the handler reads Renkabe; only True lets the short row
                ' through to the edit below.
                RenkabeChk()
                If Renkabe = False Then Exit Sub
            End If
        End If

        ' A column 10 value of 30 selects a separate mode in which column 11 is toggled instead of
        ' column 10 being cycled. The mouse button is not consulted here, so left and right
        ' releases act the same.
        If ItijiData(ItijiHyoji, 10) = 30 Then
            ' Column 11 flips within the pairs 1 and 2, 4 and 5, and 7 and 8, and each branch
            ' writes the same value to the ItijiData row and its CadData row. Any other column 11
            ' value matches no branch and stays as it is, though the end of the handler still
            ' runs.
            If ItijiData(ItijiHyoji, 11) = 1 Then
                ItijiData(ItijiHyoji, 11) = 2
                CadData(ItijiData(ItijiHyoji, 0), 11) = 2
            ElseIf ItijiData(ItijiHyoji, 11) = 2 Then
                ItijiData(ItijiHyoji, 11) = 1
                CadData(ItijiData(ItijiHyoji, 0), 11) = 1
            ElseIf ItijiData(ItijiHyoji, 11) = 4 Then
                ItijiData(ItijiHyoji, 11) = 5
                CadData(ItijiData(ItijiHyoji, 0), 11) = 5
            ElseIf ItijiData(ItijiHyoji, 11) = 5 Then
                ItijiData(ItijiHyoji, 11) = 4
                CadData(ItijiData(ItijiHyoji, 0), 11) = 4
            ElseIf ItijiData(ItijiHyoji, 11) = 7 Then
                ItijiData(ItijiHyoji, 11) = 8
                CadData(ItijiData(ItijiHyoji, 0), 11) = 8
            ElseIf ItijiData(ItijiHyoji, 11) = 8 Then
                ItijiData(ItijiHyoji, 11) = 7
                CadData(ItijiData(ItijiHyoji, 0), 11) = 7
            End If
        Else
            ' Two cycle tables follow, chosen by TutiKABEBairituChk; the False table uses codes up
            ' to 20. In the True table, every column 9 value from 1.5 to 5 also reaches codes in
            ' the 40s or 50s. Column 9 picks the cycle, and a column 9 value not listed matches no
            ' branch, so nothing changes.
            If TutiKABEBairituChk = False Then
                ' Column 9 of 0.5 has no cycle. Any button sets code 20 directly, so repeated
                ' clicks leave it at 20.
                If ItijiData(ItijiHyoji, 9) = 0.5 Then
                    ItijiData(ItijiHyoji, 10) = 20
                    CadData(ItijiData(ItijiHyoji, 0), 10) = 20
                ElseIf ItijiData(ItijiHyoji, 9) = 1 Then
                    ' Only the left and right buttons are handled. A middle or other button
                    ' release matches no Case and leaves the code unchanged, but the handler still
                    ' reaches its end. This holds for every Select Case in both tables.
                    Select Case e.Button
                        Case Windows.Forms.MouseButtons.Left
                            ' Left steps 1, 2, 4 and back to 1, and the right branch walks the
                            ' same three codes backward. A code outside 1, 2 and 4 matches no
                            ' branch and stays.
                            If ItijiData(ItijiHyoji, 10) = 1 Then
                                ItijiData(ItijiHyoji, 10) = 2
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 2
                            ElseIf ItijiData(ItijiHyoji, 10) = 2 Then
                                ItijiData(ItijiHyoji, 10) = 4
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 4
                            ElseIf ItijiData(ItijiHyoji, 10) = 4 Then
                                ItijiData(ItijiHyoji, 10) = 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 1
                            End If
                        Case Windows.Forms.MouseButtons.Right
                            If ItijiData(ItijiHyoji, 10) = 1 Then
                                ItijiData(ItijiHyoji, 10) = 4
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 4
                            ElseIf ItijiData(ItijiHyoji, 10) = 2 Then
                                ItijiData(ItijiHyoji, 10) = 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 1
                            ElseIf ItijiData(ItijiHyoji, 10) = 4 Then
                                ItijiData(ItijiHyoji, 10) = 2
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 2
                            End If
                    End Select
                ElseIf ItijiData(ItijiHyoji, 9) = 1.5 Then
                    ' Pattern used by most cycles below: left adds 1 while below the top code and
                    ' wraps to the bottom code otherwise. A value that lands on a code missing
                    ' from the cycle is then moved up to the next member. Here the cycle is 1, 2,
                    ' 4, 5, 6, 8; for example, 6 becomes 7 and then 8.
                    Select Case e.Button
                        Case Windows.Forms.MouseButtons.Left
                            ' The wrap depends only on this comparison, so a code above the top,
                            ' such as 12, also goes to 1 on a left click.
                            If ItijiData(ItijiHyoji, 10) < 8 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) + 1
                                ' CadData receives the raw step first and is overwritten if a jump
                                ' follows, so both tables end with the same code.
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 3 Then
                                    ItijiData(ItijiHyoji, 10) = 4
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 4
                                ElseIf ItijiData(ItijiHyoji, 10) = 7 Then
                                    ItijiData(ItijiHyoji, 10) = 8
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 8
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 1
                            End If
                        ' Right mirrors left: subtract 1 while above the bottom code, else wrap to
                        ' the top code, then move a skipped value down to the next lower member.
                        ' Here 8 becomes 7 and then 6, and 4 becomes 3 and then 2, giving the same
                        ' six codes in reverse.
                        Case Windows.Forms.MouseButtons.Right
                            If ItijiData(ItijiHyoji, 10) > 1 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) - 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 7 Then
                                    ItijiData(ItijiHyoji, 10) = 6
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 6
                                ElseIf ItijiData(ItijiHyoji, 10) = 3 Then
                                    ItijiData(ItijiHyoji, 10) = 2
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 2
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 8
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 8
                            End If
                    End Select
                ElseIf ItijiData(ItijiHyoji, 9) = 2 Then
                    ' Column 9 of 2: cycle 1, 2, 3, 4, 5, 6, 8, with 7 skipped in both directions.
                    Select Case e.Button
                        Case Windows.Forms.MouseButtons.Left
                            If ItijiData(ItijiHyoji, 10) < 8 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) + 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 7 Then
                                    ItijiData(ItijiHyoji, 10) = 8
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 8
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 1
                            End If
                        Case Windows.Forms.MouseButtons.Right
                            If ItijiData(ItijiHyoji, 10) > 1 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) - 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 7 Then
                                    ItijiData(ItijiHyoji, 10) = 6
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 6
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 8
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 8
                            End If
                    End Select
                ElseIf ItijiData(ItijiHyoji, 9) = 2.5 Then
                    ' Column 9 of 2.5: plain cycle 4 to 10 with no gaps; left wraps 10 to 4 and
                    ' right wraps 4 to 10. A code below 4 is not corrected on a left click, so 2
                    ' simply becomes 3.
                    Select Case e.Button
                        Case Windows.Forms.MouseButtons.Left
                            If ItijiData(ItijiHyoji, 10) < 10 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) + 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                            Else
                                ItijiData(ItijiHyoji, 10) = 4
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 4
                            End If
                        Case Windows.Forms.MouseButtons.Right
                            If ItijiData(ItijiHyoji, 10) > 4 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) - 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                            Else
                                ItijiData(ItijiHyoji, 10) = 10
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 10
                            End If
                    End Select
                ElseIf ItijiData(ItijiHyoji, 9) = 3 Then
                    ' Column 9 of 3: cycle 1, 2, 3, 4, 8, 9, 10, 12, 13, 14, 15. Left moves 5 to 8
                    ' and 11 to 12, and right moves 7 to 4 and 11 to 10. Codes 5, 6, 7 and 11 are
                    ' therefore never left in place by a step.
                    Select Case e.Button
                        Case Windows.Forms.MouseButtons.Left
                            If ItijiData(ItijiHyoji, 10) < 15 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) + 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 5 Then
                                    ItijiData(ItijiHyoji, 10) = 8
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 8
                                ElseIf ItijiData(ItijiHyoji, 10) = 11 Then
                                    ItijiData(ItijiHyoji, 10) = 12
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 12
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 1
                            End If
                        Case Windows.Forms.MouseButtons.Right
                            If ItijiData(ItijiHyoji, 10) > 1 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) - 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 7 Then
                                    ItijiData(ItijiHyoji, 10) = 4
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 4
                                ElseIf ItijiData(ItijiHyoji, 10) = 11 Then
                                    ItijiData(ItijiHyoji, 10) = 10
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 10
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 15
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 15
                            End If
                    End Select


                ElseIf ItijiData(ItijiHyoji, 9) = 3.5 Then
                    ' Column 9 of 3.5: cycle 4 to 10, then 12 to 17, with 11 skipped. Left wraps
                    ' 17 to 4 and right wraps 4 to 17.
                    Select Case e.Button
                        Case Windows.Forms.MouseButtons.Left
                            If ItijiData(ItijiHyoji, 10) < 17 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) + 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 11 Then
                                    ItijiData(ItijiHyoji, 10) = 12
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 12
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 4
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 4
                            End If
                        Case Windows.Forms.MouseButtons.Right
                            If ItijiData(ItijiHyoji, 10) > 4 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) - 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 11 Then
                                    ItijiData(ItijiHyoji, 10) = 10
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 10
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 17
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 17
                            End If
                    End Select
                ElseIf ItijiData(ItijiHyoji, 9) = 4 Then
                    ' Column 9 of 4: cycle 3, 4, then 8 to 17. Left jumps from 4 to 8 through the
                    ' 5 check, right jumps from 8 to 4 through the 7 check, and the wrap points
                    ' are 17 and 3.
                    Select Case e.Button
                        Case Windows.Forms.MouseButtons.Left
                            If ItijiData(ItijiHyoji, 10) < 17 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) + 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 5 Then
                                    ItijiData(ItijiHyoji, 10) = 8
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 8
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 3
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 3
                            End If
                        Case Windows.Forms.MouseButtons.Right
                            If ItijiData(ItijiHyoji, 10) > 3 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) - 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 7 Then
                                    ItijiData(ItijiHyoji, 10) = 4
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 4
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 17
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 17
                            End If
                    End Select
                ElseIf ItijiData(ItijiHyoji, 9) = 4.5 Then
                    ' Column 9 of 4.5: plain cycle 7 to 15, wrapping 15 to 7 on left and 7 to 15
                    ' on right.
                    Select Case e.Button
                        Case Windows.Forms.MouseButtons.Left
                            If ItijiData(ItijiHyoji, 10) < 15 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) + 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                            Else
                                ItijiData(ItijiHyoji, 10) = 7
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 7
                            End If
                        Case Windows.Forms.MouseButtons.Right
                            If ItijiData(ItijiHyoji, 10) > 7 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) - 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                            Else
                                ItijiData(ItijiHyoji, 10) = 15
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 15
                            End If
                    End Select
                ElseIf ItijiData(ItijiHyoji, 9) = 5 Then
                    ' Column 9 of 5: cycle 3, 4, 8 to 15, then 18. Left moves 5 to 8 and 16 to 18,
                    ' and right moves 7 to 4 and 17 to 15. Example: a left click from 15 gives 16
                    ' and then 18; from 18, the code is not below 18, so it wraps to 3.
                    Select Case e.Button
                        Case Windows.Forms.MouseButtons.Left
                            If ItijiData(ItijiHyoji, 10) < 18 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) + 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 5 Then
                                    ItijiData(ItijiHyoji, 10) = 8
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 8
                                ElseIf ItijiData(ItijiHyoji, 10) = 16 Then
                                    ItijiData(ItijiHyoji, 10) = 18
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 18
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 3
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 3
                            End If
                        Case Windows.Forms.MouseButtons.Right
                            If ItijiData(ItijiHyoji, 10) > 3 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) - 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 7 Then
                                    ItijiData(ItijiHyoji, 10) = 4
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 4
                                ElseIf ItijiData(ItijiHyoji, 10) = 17 Then
                                    ItijiData(ItijiHyoji, 10) = 15
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 15
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 18
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 18
                            End If
                    End Select
                End If
            Else
                ' With TutiKABEBairituChk True, the cycles extend the ones above with higher
                ' codes. Column 9 of 0.5 still fixes the code at 20.
                If ItijiData(ItijiHyoji, 9) = 0.5 Then
                    ItijiData(ItijiHyoji, 10) = 20
                    CadData(ItijiData(ItijiHyoji, 0), 10) = 20
                ElseIf ItijiData(ItijiHyoji, 9) = 1 Then
                    ' Column 9 of 1: four-step cycle 1, 2, 4, 20. Right walks it backward, so 1
                    ' goes to 20 and 20 goes to 4.
                    Select Case e.Button
                        Case Windows.Forms.MouseButtons.Left
                            If ItijiData(ItijiHyoji, 10) = 1 Then
                                ItijiData(ItijiHyoji, 10) = 2
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 2
                            ElseIf ItijiData(ItijiHyoji, 10) = 2 Then
                                ItijiData(ItijiHyoji, 10) = 4
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 4
                            ElseIf ItijiData(ItijiHyoji, 10) = 4 Then
                                ItijiData(ItijiHyoji, 10) = 20
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 20
                            ElseIf ItijiData(ItijiHyoji, 10) = 20 Then
                                ItijiData(ItijiHyoji, 10) = 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 1
                            End If
                        Case Windows.Forms.MouseButtons.Right
                            If ItijiData(ItijiHyoji, 10) = 1 Then
                                ItijiData(ItijiHyoji, 10) = 20
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 20
                            ElseIf ItijiData(ItijiHyoji, 10) = 2 Then
                                ItijiData(ItijiHyoji, 10) = 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 1
                            ElseIf ItijiData(ItijiHyoji, 10) = 4 Then
                                ItijiData(ItijiHyoji, 10) = 2
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 2
                            ElseIf ItijiData(ItijiHyoji, 10) = 20 Then
                                ItijiData(ItijiHyoji, 10) = 4
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 4
                            End If
                    End Select
                ElseIf ItijiData(ItijiHyoji, 9) = 1.5 Then
                    ' Column 9 of 1.5: cycle 1, 2, 4, 5, 6, 8, 20, 46. From 8, left gives 9 and
                    ' then 20; from 20, it gives 21 and then 46. Since 46 is not below 21, the
                    ' next left click wraps to 1.
                    Select Case e.Button
                        Case Windows.Forms.MouseButtons.Left
                            If ItijiData(ItijiHyoji, 10) < 21 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) + 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 3 Then
                                    ItijiData(ItijiHyoji, 10) = 4
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 4
                                ElseIf ItijiData(ItijiHyoji, 10) = 7 Then
                                    ItijiData(ItijiHyoji, 10) = 8
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 8
                                ElseIf ItijiData(ItijiHyoji, 10) = 9 Then
                                    ItijiData(ItijiHyoji, 10) = 20
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 20
                                ElseIf ItijiData(ItijiHyoji, 10) = 21 Then
                                    ItijiData(ItijiHyoji, 10) = 46
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 46
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 1
                            End If
                        ' Right mirrors the left jumps: 45 goes back to 20, 19 to 8, 7 to 6 and 3
                        ' to 2, and 1 wraps to 46. Example: from 20, right gives 19 and then 8.
                        Case Windows.Forms.MouseButtons.Right
                            If ItijiData(ItijiHyoji, 10) > 1 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) - 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 45 Then
                                    ItijiData(ItijiHyoji, 10) = 20
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 20
                                ElseIf ItijiData(ItijiHyoji, 10) = 19 Then
                                    ItijiData(ItijiHyoji, 10) = 8
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 8
                                ElseIf ItijiData(ItijiHyoji, 10) = 7 Then
                                    ItijiData(ItijiHyoji, 10) = 6
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 6
                                ElseIf ItijiData(ItijiHyoji, 10) = 3 Then
                                    ItijiData(ItijiHyoji, 10) = 2
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 2
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 46
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 46
                            End If
                    End Select
                ElseIf ItijiData(ItijiHyoji, 9) = 2 Then
                    ' Column 9 of 2: cycle 1 to 6, 8, 40, 41, 46, 47. Left jumps 7 to 8, 9 to 40
                    ' and 42 to 46, and wraps 47 to 1. Example: from 41, left gives 42 and then
                    ' 46.
                    Select Case e.Button
                        Case Windows.Forms.MouseButtons.Left
                            If ItijiData(ItijiHyoji, 10) < 47 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) + 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 7 Then
                                    ItijiData(ItijiHyoji, 10) = 8
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 8
                                ElseIf ItijiData(ItijiHyoji, 10) = 9 Then
                                    ItijiData(ItijiHyoji, 10) = 40
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 40
                                ElseIf ItijiData(ItijiHyoji, 10) = 42 Then
                                    ItijiData(ItijiHyoji, 10) = 46
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 46
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 1
                            End If
                        ' Right jumps 45 to 41, 39 to 8 and 7 to 6, and wraps 1 to 47, so 42 to 45
                        ' are skipped in both directions.
                        Case Windows.Forms.MouseButtons.Right
                            If ItijiData(ItijiHyoji, 10) > 1 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) - 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 45 Then
                                    ItijiData(ItijiHyoji, 10) = 41
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 41
                                ElseIf ItijiData(ItijiHyoji, 10) = 39 Then
                                    ItijiData(ItijiHyoji, 10) = 8
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 8
                                ElseIf ItijiData(ItijiHyoji, 10) = 7 Then
                                    ItijiData(ItijiHyoji, 10) = 6
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 6
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 47
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 47
                            End If
                    End Select
                ElseIf ItijiData(ItijiHyoji, 9) = 2.5 Then
                    ' Column 9 of 2.5: cycle 4 to 10, 40 to 43, 46, 47. Left moves 11 to 40 and 44
                    ' to 46 and wraps 47 to 4. Right moves 45 to 43 and 39 to 10 and wraps 4 to
                    ' 47.
                    Select Case e.Button
                        Case Windows.Forms.MouseButtons.Left
                            If ItijiData(ItijiHyoji, 10) < 47 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) + 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 11 Then
                                    ItijiData(ItijiHyoji, 10) = 40
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 40
                                ElseIf ItijiData(ItijiHyoji, 10) = 44 Then
                                    ItijiData(ItijiHyoji, 10) = 46
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 46
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 4
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 4
                            End If
                        Case Windows.Forms.MouseButtons.Right
                            If ItijiData(ItijiHyoji, 10) > 4 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) - 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 45 Then
                                    ItijiData(ItijiHyoji, 10) = 43
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 43
                                ElseIf ItijiData(ItijiHyoji, 10) = 39 Then
                                    ItijiData(ItijiHyoji, 10) = 10
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 10
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 47
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 47
                            End If
                    End Select
                ElseIf ItijiData(ItijiHyoji, 9) = 3 Then
                    ' Column 9 of 3: cycle 1, 2, 3, 4, 8, 9, 10, 12 to 15, 40 to 44, 46, 47. Left
                    ' jumps 5 to 8, 11 to 12, 16 to 40 and 45 to 46. Only one jump applies per
                    ' click, because the ElseIf chain tests just the value after the single step.
                    Select Case e.Button
                        Case Windows.Forms.MouseButtons.Left
                            If ItijiData(ItijiHyoji, 10) < 47 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) + 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 5 Then
                                    ItijiData(ItijiHyoji, 10) = 8
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 8
                                ElseIf ItijiData(ItijiHyoji, 10) = 11 Then
                                    ItijiData(ItijiHyoji, 10) = 12
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 12
                                ElseIf ItijiData(ItijiHyoji, 10) = 16 Then
                                    ItijiData(ItijiHyoji, 10) = 40
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 40
                                ElseIf ItijiData(ItijiHyoji, 10) = 45 Then
                                    ItijiData(ItijiHyoji, 10) = 46
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 46
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 1
                            End If
                        Case Windows.Forms.MouseButtons.Right
                            ' Right jumps 45 to 44, 39 to 15, 7 to 4 and 11 to 10, and 1 wraps to
                            ' 47. Example: from 40, right gives 39 and then 15.
                            If ItijiData(ItijiHyoji, 10) > 1 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) - 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 45 Then
                                    ItijiData(ItijiHyoji, 10) = 44
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 44
                                ElseIf ItijiData(ItijiHyoji, 10) = 39 Then
                                    ItijiData(ItijiHyoji, 10) = 15
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 15
                                ElseIf ItijiData(ItijiHyoji, 10) = 7 Then
                                    ItijiData(ItijiHyoji, 10) = 4
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 4
                                ElseIf ItijiData(ItijiHyoji, 10) = 11 Then
                                    ItijiData(ItijiHyoji, 10) = 10
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 10
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 47
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 47
                            End If
                    End Select
                ElseIf ItijiData(ItijiHyoji, 9) = 3.5 Then
                    ' Column 9 of 3.5: cycle 4 to 10, 12 to 17, 42, 43, 45 to 49. Left moves 11 to
                    ' 12, 18 to 42 and 44 to 45, and wraps 49 to 4. Right moves 44 to 43, 41 to 17
                    ' and 11 to 10, and wraps 4 to 49.
                    Select Case e.Button
                        Case Windows.Forms.MouseButtons.Left
                            If ItijiData(ItijiHyoji, 10) < 49 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) + 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 11 Then
                                    ItijiData(ItijiHyoji, 10) = 12
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 12
                                ElseIf ItijiData(ItijiHyoji, 10) = 18 Then
                                    ItijiData(ItijiHyoji, 10) = 42
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 42
                                ElseIf ItijiData(ItijiHyoji, 10) = 44 Then
                                    ItijiData(ItijiHyoji, 10) = 45
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 45
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 4
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 4
                            End If
                        Case Windows.Forms.MouseButtons.Right
                            If ItijiData(ItijiHyoji, 10) > 4 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) - 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 44 Then
                                    ItijiData(ItijiHyoji, 10) = 43
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 43
                                ElseIf ItijiData(ItijiHyoji, 10) = 41 Then
                                    ItijiData(ItijiHyoji, 10) = 17
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 17
                                ElseIf ItijiData(ItijiHyoji, 10) = 11 Then
                                    ItijiData(ItijiHyoji, 10) = 10
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 10
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 49
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 49
                            End If
                    End Select
                ElseIf ItijiData(ItijiHyoji, 9) = 4 Then
                    ' Column 9 of 4: cycle 3, 4, 8 to 17, 40, 41, 44, 46 to 51. From 41, left
                    ' gives 42 and then 44; from 44, it gives 45 and then 46. Right from 44 gives
                    ' 43 and then 41, and from 40 it gives 39 and then 17. The wrap points are 51
                    ' and 3.
                    Select Case e.Button
                        Case Windows.Forms.MouseButtons.Left
                            If ItijiData(ItijiHyoji, 10) < 51 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) + 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 5 Then
                                    ItijiData(ItijiHyoji, 10) = 8
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 8
                                ElseIf ItijiData(ItijiHyoji, 10) = 18 Then
                                    ItijiData(ItijiHyoji, 10) = 40
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 40
                                ElseIf ItijiData(ItijiHyoji, 10) = 42 Then
                                    ItijiData(ItijiHyoji, 10) = 44
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 44
                                ElseIf ItijiData(ItijiHyoji, 10) = 45 Then
                                    ItijiData(ItijiHyoji, 10) = 46
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 46
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 3
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 3
                            End If
                        Case Windows.Forms.MouseButtons.Right
                            If ItijiData(ItijiHyoji, 10) > 3 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) - 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 45 Then
                                    ItijiData(ItijiHyoji, 10) = 44
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 44
                                ElseIf ItijiData(ItijiHyoji, 10) = 43 Then
                                    ItijiData(ItijiHyoji, 10) = 41
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 41
                                ElseIf ItijiData(ItijiHyoji, 10) = 39 Then
                                    ItijiData(ItijiHyoji, 10) = 17
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 17
                                ElseIf ItijiData(ItijiHyoji, 10) = 7 Then
                                    ItijiData(ItijiHyoji, 10) = 4
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 4
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 51
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 51
                            End If
                    End Select
                ElseIf ItijiData(ItijiHyoji, 9) = 4.5 Then
                    ' Column 9 of 4.5: cycle 7 to 15, 42, 43, 45 to 51. Left moves 16 to 42 and 44
                    ' to 45 and wraps 51 to 7. Right moves 44 to 43 and 41 to 15 and wraps 7 to
                    ' 51.
                    Select Case e.Button
                        Case Windows.Forms.MouseButtons.Left
                            If ItijiData(ItijiHyoji, 10) < 51 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) + 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 16 Then
                                    ItijiData(ItijiHyoji, 10) = 42
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 42
                                ElseIf ItijiData(ItijiHyoji, 10) = 44 Then
                                    ItijiData(ItijiHyoji, 10) = 45
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 45
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 7
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 7
                            End If
                        Case Windows.Forms.MouseButtons.Right
                            If ItijiData(ItijiHyoji, 10) > 7 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) - 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 44 Then
                                    ItijiData(ItijiHyoji, 10) = 43
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 43
                                ElseIf ItijiData(ItijiHyoji, 10) = 41 Then
                                    ItijiData(ItijiHyoji, 10) = 15
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 15
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 51
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 51
                            End If
                    End Select
                ElseIf ItijiData(ItijiHyoji, 9) = 5 Then
                    ' Column 9 of 5: cycle 3, 4, 8 to 15, 18, 44 to 51. From 18, left gives 19 and
                    ' then 44. From 44, right gives 43 and then 18, and from 18 it gives 17 and
                    ' then 15.
                    Select Case e.Button
                        Case Windows.Forms.MouseButtons.Left
                            If ItijiData(ItijiHyoji, 10) < 51 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) + 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 5 Then
                                    ItijiData(ItijiHyoji, 10) = 8
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 8
                                ElseIf ItijiData(ItijiHyoji, 10) = 16 Then
                                    ItijiData(ItijiHyoji, 10) = 18
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 18
                                ElseIf ItijiData(ItijiHyoji, 10) = 19 Then
                                    ItijiData(ItijiHyoji, 10) = 44
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 44
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 3
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 3
                            End If
                        Case Windows.Forms.MouseButtons.Right
                            If ItijiData(ItijiHyoji, 10) > 3 Then
                                ItijiData(ItijiHyoji, 10) = ItijiData(ItijiHyoji, 10) - 1
                                CadData(ItijiData(ItijiHyoji, 0), 10) = ItijiData(ItijiHyoji, 10)
                                If ItijiData(ItijiHyoji, 10) = 43 Then
                                    ItijiData(ItijiHyoji, 10) = 18
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 18
                                ElseIf ItijiData(ItijiHyoji, 10) = 17 Then
                                    ItijiData(ItijiHyoji, 10) = 15
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 15
                                ElseIf ItijiData(ItijiHyoji, 10) = 7 Then
                                    ItijiData(ItijiHyoji, 10) = 4
                                    CadData(ItijiData(ItijiHyoji, 0), 10) = 4
                                End If
                            Else
                                ItijiData(ItijiHyoji, 10) = 51
                                CadData(ItijiData(ItijiHyoji, 0), 10) = 51
                            End If
                    End Select
                End If
            End If
        End If
        ' This block runs only after a hit row got past the checks above, since every earlier exit
        ' returns first. It clears SetugoKekkaKeisanCHK, sets KanaHyojiCHK to 3, and unchecks and
        ' disables the menu items listed. Nothing in this handler turns those items back on.
        If SetugoKekkaKeisanCHK = True Then
            SetugoKekkaKeisanCHK = False
            KanaHyojiCHK = 3
            金物平面表示ToolStripMenuItem.Checked = False
            金物Ｎ値平面表示ToolStripMenuItem.Checked = False
            金物い平面表示無ToolStripMenuItem.Checked = False
            金物平面表示ToolStripMenuItem.Enabled = False
            金物Ｎ値平面表示ToolStripMenuItem.Enabled = False
            金物い平面表示無ToolStripMenuItem.Enabled = False
            金物数量一覧ToolStripMenuItem.Enabled = False
        End If
        ' Reached by every release that found a row and passed the length check, whether or not a
        ' code actually changed.
        Call GamenSaiHyoji2()
    End Sub

End Class
