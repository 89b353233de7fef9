' Finds where a straight cut line, vertical or horizontal as chosen by JPNumber, crosses the edges
' of the outline in aaaX/aaaY, and stores up to two crossing points in JusokuKotenX/JusokuKotenY.
' Each edge is written as a line equation and solved against the cut line. The result is kept only
' if it lies within that edge's coordinate range. Slot 4 of aaaX/aaaY holds the candidate point,
' so indexes 0 to 4 are used.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "変数定義"
#End Region

    Private Sub JusokuKAIBETU3Menseki()
        Dim ap, bp, cp, dp, ep, fp, i, j, k, l, m, n As Double
        Dim ii, kx As Integer

        Dim arrX(1) As Double
        Dim arrY(1) As Double


        Dim XS As Double = 0
        Dim aaW, AX, ZX As Double
        Dim YS As Double = 0
        aaW = 0
        Dim aaS As Double = 0
        AX = 0
        Dim AY As Double = 0
        ZX = 0
        Dim ZY As Double = 0

        ' JPNumber 1 or 2 gives the vertical line x = Jusoku1 or jusoku2, and 3 or 4 the
        ' horizontal line y = Jusoku1 or jusoku2, spanned from -100000 to 100000. Any other value
        ' leaves all four ends at zero, so every determinant is zero and nothing is stored.
        If JPNumber = 1 Then
            XS = Jusoku1
            YS = -100000
            aaW = Jusoku1
            aaS = 100000


        ElseIf JPNumber = 2 Then
            XS = jusoku2
            YS = -100000
            aaW = jusoku2
            aaS = 100000


        ElseIf JPNumber = 3 Then
            XS = -100000
            YS = Jusoku1
            aaW = 100000
            aaS = Jusoku1


        ElseIf JPNumber = 4 Then
            XS = -100000
            YS = jusoku2
            aaW = 100000
            aaS = jusoku2


        End If


        k = aaW - XS
        m = aaS - YS

        ' The cut line becomes ap*x + cp*y + ep = 0; JPNumber 1 with Jusoku1 = 50 gives ap =
        ' -200000, cp = 0, ep = 10000000, which is x = 50.
        ap = -m
        cp = k
        ep = XS * aaS - aaW * YS


        kx = 0

        ' Only the edges 0-1, 1-2 and 2-3 are tested; no edge from point 3 back to point 0 is
        ' checked.
        For ii = 0 To 2

            AX = aaaX(ii)
            AY = aaaY(ii)
            ZX = aaaX(ii + 1)
            ZY = aaaY(ii + 1)
            l = ZX - AX
            n = ZY - AY
            bp = -n
            dp = l
            ' The edge from point ii to ii+1 becomes bp*x + dp*y + fp = 0, in the same form as the
            ' cut line.
            fp = AX * ZY - ZX * AY
            ' A determinant below 0.000001 in size means the edge runs parallel to the cut, and it
            ' is skipped.
            i = ap * dp - bp * cp
            j = 0.000001
            If Math.Abs(i) < j Then
            Else

                ' Cramer's rule, truncated toward zero to one decimal; edge (0,0)-(100,0) against
                ' x = 50 gives i = -20000000, x = 50, y = 0.
                aaaX(4) = Fix((cp * fp - dp * ep) / i * 10) / 10
                aaaY(4) = Fix((bp * ep - ap * fp) / i * 10) / 10


                ' A vertical edge is checked by y only; any other edge must hold the point within
                ' both its x and y range, in either direction.
                If aaaX(ii) = aaaX(ii + 1) Then
                    If aaaY(ii) <= aaaY(ii + 1) And aaaY(ii) <= aaaY(4) And aaaY(4) <= aaaY(ii + 1) Then
                        GoTo okey

                    ElseIf aaaY(ii) > aaaY(ii + 1) And aaaY(ii) >= aaaY(4) And aaaY(4) >= aaaY(ii + 1) Then
                        GoTo okey

                    Else
                        GoTo 10

                    End If

                Else
                    If aaaX(ii) <= aaaX(ii + 1) And aaaX(ii) <= aaaX(4) And aaaX(4) <= aaaX(ii + 1) Then
                        If aaaY(ii) <= aaaY(ii + 1) And aaaY(ii) <= aaaY(4) And aaaY(4) <= aaaY(ii + 1) Then
                            GoTo okey

                        ElseIf aaaY(ii) > aaaY(ii + 1) And aaaY(ii) >= aaaY(4) And aaaY(4) >= aaaY(ii + 1) Then
                            GoTo okey

                        Else
                            GoTo 10

                        End If

                    ElseIf aaaX(ii) > aaaX(ii + 1) And aaaX(ii) >= aaaX(4) And aaaX(4) >= aaaX(ii + 1) Then
                        If aaaY(ii) <= aaaY(ii + 1) And aaaY(ii) <= aaaY(4) And aaaY(4) <= aaaY(ii + 1) Then
                            GoTo okey
                        ElseIf aaaY(ii) > aaaY(ii + 1) And aaaY(ii) >= aaaY(4) And aaaY(4) >= aaaY(ii + 1) Then
                            GoTo okey
                        Else
                            GoTo 10

                        End If


                    Else
10:
                    End If
                End If
                ' Reached only when the candidate lies outside the edge, so it is dropped.
                GoTo 70
okey:
                ' Both arrays need two slots. A slot not reached keeps its earlier value.
                ' A vertex on the line ends one edge and starts the next: it is taken once.
                If kx = 1 AndAlso aaaX(4) = JusokuKotenX(0) AndAlso aaaY(4) = JusokuKotenY(0) Then GoTo 70
                JusokuKotenX(kx) = aaaX(4)
                JusokuKotenY(kx) = aaaY(4)
                kx += 1

                If kx = 2 Then
                    Exit Sub
                End If



            End If
70:
        Next



    End Sub


End Class
