' Draws the triangular marker symbols for the print form, sets up the print coordinate transform,
' and checks the stored password text against the time-based values to set PTypeChk. The drawing
' routine reads rows of CadData and the symbol sizes Yhaba, Ykiten and Ytaka, and it expects the
' Graphics transform to be in place already. The transform routine scales and flips the Y axis
' before shifting the origin, so drawing coordinates are world units with Y pointing up. The
' password routine reads only form-level strings and writes its result into PTypeChk.
Imports System.Drawing.Drawing2D
Partial Public Class insatu
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Draws a filled triangle for each CadData row whose column 0 is 200 and whose column 8 equals
    ''' MMkai, but only when DanperUMUchk is on. Column 10 picks the colour and direction: codes 0
    ''' to 3 are filled white, 4 to 7 are filled black, and code mod 4 picks the side of the point
    ''' (+Y, +X, -Y, -X). Any other code draws nothing.
    ''' </summary>
    Private Sub 制震金具表示(ByVal g As Graphics)
        Dim i As Integer
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))

        Dim myBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myPts() As Point = {New Point(-3000, -3000), New Point(-1000, -3000), New Point(-2500, -500)}
        Const nPoints As Integer = 3
        Dim RX(nPoints) As Single
        Dim RY(nPoints) As Single
        ' Exit Sub inside this Try still runs the Finally block, so the starting pen and brush are
        ' released on the early exits too.
        Try

        '-----------------------------------------------------------
        If DanperUMUchk = False Then
            Exit Sub
        End If
        '-----------------------------------------------------------
        If LineCount = 0 Then Exit Sub

        ' Rows are read from 1 through LineCount, so row 0 of CadData is never drawn.
        For i = 1 To LineCount
            If CadData(i, 8) = MMkai And CadData(i, 0) = 200 Then

                If CadData(i, 10) = 0 Or CadData(i, 10) = 4 Then
                    ' The previous brush is disposed before a new one is made, so only one brush
                    ' is alive at a time and the Finally block releases the last one.
                    myBrush.Dispose()
                    If CadData(i, 10) = 0 Then
                        myBrush = New SolidBrush(Color.White)
                    Else
                        myBrush = New SolidBrush(Color.Black)
                    End If
                    ' The tip sits Ykiten from the point and the base sits a further Ytaka beyond
                    ' it, with half-width Yhaba. For example, X=1000, Y=500, Yhaba=100, Ykiten=50,
                    ' Ytaka=200 gives (900,750), (1100,750) and a tip at (1000,550). Val reads the
                    ' leading number of the stored value, and Int rounds down.
                    RX(0) = Int(Val(CadData(i, 1)) - Yhaba)
                    RY(0) = Int(Val(CadData(i, 2)) + Ykiten + Ytaka)
                    RX(1) = Int(Val(CadData(i, 1)) + Yhaba)
                    RY(1) = Int(Val(CadData(i, 2)) + Ykiten + Ytaka)
                    RX(2) = Int(Val(CadData(i, 1)))
                    RY(2) = Int(Val(CadData(i, 2)) + Ykiten)

                    ' The width is in transformed drawing units, so it scales with the print
                    ' magnification.
                    myPen.Width = 30
                    myPen.DashStyle = DashStyle.Solid
                    myPts = {New Point(RX(0), RY(0)), New Point(RX(1), RY(1)), New Point(RX(2), RY(2))}
                    ' The polygon is filled first and outlined afterwards, so the black edge stays
                    ' visible over a white fill.
                    g.FillPolygon(myBrush, myPts)
                    g.DrawPolygon(myPen, myPts)
                ElseIf CadData(i, 10) = 1 Or CadData(i, 10) = 5 Then
                    myBrush.Dispose()
                    If CadData(i, 10) = 1 Then
                        myBrush = New SolidBrush(Color.White)
                    Else
                        myBrush = New SolidBrush(Color.Black)
                    End If
                    RX(0) = Int(Val(CadData(i, 1)) + Ykiten + Ytaka)
                    RY(0) = Int(Val(CadData(i, 2)) - Yhaba)
                    RX(1) = Int(Val(CadData(i, 1)) + Ykiten + Ytaka)
                    RY(1) = Int(Val(CadData(i, 2)) + Yhaba)
                    RX(2) = Int(Val(CadData(i, 1)) + Ykiten)
                    RY(2) = Int(Val(CadData(i, 2)))

                    myPen.Width = 30
                    myPen.DashStyle = DashStyle.Solid
                    myPts = {New Point(RX(0), RY(0)), New Point(RX(1), RY(1)), New Point(RX(2), RY(2))}
                    g.FillPolygon(myBrush, myPts)
                    g.DrawPolygon(myPen, myPts)
                ElseIf CadData(i, 10) = 2 Or CadData(i, 10) = 6 Then
                    myBrush.Dispose()
                    If CadData(i, 10) = 2 Then
                        myBrush = New SolidBrush(Color.White)
                    Else
                        myBrush = New SolidBrush(Color.Black)

                    End If
                    RX(0) = Int(Val(CadData(i, 1)) - Yhaba)
                    RY(0) = Int(Val(CadData(i, 2)) - Ykiten - Ytaka)
                    RX(1) = Int(Val(CadData(i, 1)) + Yhaba)
                    RY(1) = Int(Val(CadData(i, 2)) - Ykiten - Ytaka)
                    RX(2) = Int(Val(CadData(i, 1)))
                    RY(2) = Int(Val(CadData(i, 2)) - Ykiten)
                    myPen.Width = 30
                    myPen.DashStyle = DashStyle.Solid
                    myPts = {New Point(RX(0), RY(0)), New Point(RX(1), RY(1)), New Point(RX(2), RY(2))}
                    g.FillPolygon(myBrush, myPts)
                    g.DrawPolygon(myPen, myPts)
                ElseIf CadData(i, 10) = 3 Or CadData(i, 10) = 7 Then
                    myBrush.Dispose()
                    If CadData(i, 10) = 3 Then
                        myBrush = New SolidBrush(Color.White)
                    Else
                        myBrush = New SolidBrush(Color.Black)
                    End If
                    RX(0) = Int(Val(CadData(i, 1)) - Ykiten - Ytaka)
                    RY(0) = Int(Val(CadData(i, 2)) - Yhaba)
                    RX(1) = Int(Val(CadData(i, 1)) - Ykiten - Ytaka)
                    RY(1) = Int(Val(CadData(i, 2)) + Yhaba)
                    RX(2) = Int(Val(CadData(i, 1)) - Ykiten)
                    RY(2) = Int(Val(CadData(i, 2)))
                    myPen.Width = 30
                    myPen.DashStyle = DashStyle.Solid
                    myPts = {New Point(RX(0), RY(0)), New Point(RX(1), RY(1)), New Point(RX(2), RY(2))}
                    g.FillPolygon(myBrush, myPts)
                    g.DrawPolygon(myPen, myPts)
                End If
            End If
        Next i
        Finally
            myBrush.Dispose()
            myPen.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Changes the Graphics transform for printing and then pauses to let the UI process pending
    ''' messages.
    ''' </summary>
    Private Sub グリッド作図取止(ByVal g As Graphics)
        ' A negative Y scale flips the axis so that Y points up. For example, GridBairitu=2 gives
        ' a scale of 0.5 and -0.5.
        g.ScaleTransform(1 / GridBairitu, -1 / GridBairitu)
        ' TranslateTransform prepends to the matrix, so the offsets below are applied before the
        ' scale and are given in unscaled units.
        If SmollPrint = 1 And GridBairituChk = True Then
            If SyuturyokuHoko = 1 Then
                g.TranslateTransform(-PrWidth / 2, -PrHeight / 2 + 74)
            Else
                g.TranslateTransform(-PrWidth / 2, -PrHeight / 2 - 46)
            End If
        Else
            g.TranslateTransform(-PrWidth / 2, -PrHeight / 2 + 33)
        End If
        ' The 100 ms pause and DoEvents let queued window messages run before drawing continues.
        System.Threading.Thread.Sleep(100)
        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Sets PTypeChk to 1 on a failed check, or to one of three fixed codes on success. If the
    ''' prefix or suffix does not match, PTypeChk is left unchanged.
    ''' </summary>
    Private Sub PasswordCHK39()
        Dim m As Integer
        Dim MText As String = ""
        Dim MText1 As String = ""
        Dim MText2 As String = ""
        ' Both stored copies must agree before any decoding is done.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            PTypeChk = 1
            Exit Sub
        End If
        If Strings.Left(PASSWORD1, 5) = abcKbPw Or Strings.Left(PASSWORD1, 5) = RbcKbPw Then
            If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Or Strings.Right(PASSWORD1, 3) = abeKbPw Then

                ' Branches with no body accept the suffix as it is. The third suffix also needs
                ' Time_PASSWORD1(2) to end with abfKbPw, and otherwise the routine jumps to the
                ' end without setting PTypeChk.
                If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Right(Time_PASSWORD1(2), 3) = abfKbPw Then
                Else
                    GoTo Chk39Rtn
                End If

                ' Takes the text after the five-character prefix, then cuts it at the first place
                ' the suffix appears.
                MText1 = Mid(PASSWORD1, 6)
                If Strings.Right(MText1, 3) = abdKbPw Then
                    MText = Strings.Left(MText1, InStr(MText1, abdKbPw) - 1)
                    MText1 = MText
                    MText = ""
                ElseIf Strings.Right(MText1, 3) = RbdKbPw Then
                    MText = Strings.Left(MText1, InStr(MText1, RbdKbPw) - 1)
                    MText1 = MText
                    MText = ""
                ElseIf Strings.Right(MText1, 3) = abeKbPw Then
                    MText = Strings.Left(MText1, InStr(MText1, abeKbPw) - 1)
                    MText1 = MText
                    MText = ""
                    ' For the third suffix, the middle text must equal the part of
                    ' Time_PASSWORD1(2) from character 9 up to abfKbPw, with its two
                    ' hyphen-separated halves swapped.
                    Dim MTexta As String = Mid(Time_PASSWORD1(2), 9)
                    Dim MText12 As String = Strings.Left(MTexta, InStr(MTexta, abfKbPw) - 1)
                    Dim MText22a As String = Mid(MText12, InStr(MText12, "-") + 1)
                    MTexta = MText22a + "-" + Strings.Left(MText12, InStr(MText12, "-") - 1)
                    MText12 = ""
                    MText22a = ""
                    If MText1 <> MTexta Then
                        PTypeChk = 1
                        Exit Sub
                    End If
                End If

                ' Hyphens are removed, and each two-digit pair is then converted to the character
                ' with that code.
                For m = 1 To Len(MText1)
                    W = Mid(MText1, m, 1)
                    If W <> "-" Then MText = MText & W
                Next

                MText1 = ""
                MText2 = ""
                For m = 1 To Len(MText) Step 2
                    MText1 = MText1 & ChrW(CInt(Mid(MText, m, 2)))
                Next
                ' The decoded text is read as a number and halved. Trim removes the leading space
                ' that Str adds.
                MText1 = Trim(Str(Val(MText1) / 2))
                ' Reorders the two-digit groups as 1,3,4,2. For example, "12345678" becomes
                ' "12567834".
                MText2 = MText2 & Mid(MText1, 1, 2)
                MText2 = MText2 & Mid(MText1, 5, 2)
                MText2 = MText2 & Mid(MText1, 7, 2)
                MText2 = MText2 & Mid(MText1, 3, 2)
                ' A different offset is subtracted for each accepted suffix.
                If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                    MText = Trim(Str(Val(MText2) - SaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                    MText = Trim(Str(Val(MText2) - RaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw Then
                    MText = Trim(Str(Val(MText2) - GtcMeW))
                End If
                ' The result is left-padded with zeros to 8 digits so that the fixed Mid positions
                ' below line up.
                If Len(MText) < 8 Then
                    For m = 1 To 8 - Len(MText)
                        MText = "0" & MText
                    Next
                End If
                ' Reorders the groups as 1,4,3,2. For example, "12345678" becomes "12785634".
                MText1 = ""
                MText1 = MText1 & Mid(MText, 1, 2)
                MText1 = MText1 & Mid(MText, 7, 2)
                MText1 = MText1 & Mid(MText, 5, 2)
                MText1 = MText1 & Mid(MText, 3, 2)
                ' The reordered value is tripled and padded to 8 digits so it can be compared as
                ' text.
                MText1 = Trim(Str(Val(MText1) * 3))
                If Len(MText1) < 8 Then
                    For m = 1 To 8 - Len(MText1)
                        MText1 = "0" & MText1
                    Next
                End If
                ' The result must match both stored copies.
                If MText1 = Time_PASSWORD1(0) And MText1 = Time_PASSWORD1(3) Then

                    ' The code chosen depends on the suffix. The third suffix also needs
                    ' Time_PASSWORD1(2) to start with abgKbPw.
                    If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                        PTypeChk = 1986250000
                    ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                        PTypeChk = 1986350000
                    ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw Then
                        If Strings.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                            PTypeChk = 1681963370
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            End If

        End If
Chk39Rtn:
    End Sub

End Class
