' Writes a two-row text table into the DXF output on fileNO, then draws vertical LINE entities
' that divide it into 1000-unit columns. The label row comes from row 0 of KanaITIRAN and the
' value row from row 1 or 2. dInjiTop is the vertical cursor shared with the form's other DXF
' routines; it is lowered after each row, so later output starts below the table. DXF_Hakidasi6 is
' called before each row and after the last one, and every text entity is wrapped by DXF_Hakidasi1
' and DXF_Hakidasi2.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These fields are declared without a type, so they hold Object values; dInjiWW1 keeps the
    ''' table's top Y so the dividers drawn last can reach back up to it.
    ''' </summary>
    Dim dInjiWW1
    Dim dMojiH
    Dim dKaigyo1
    Dim dKaigyo2
    Dim dKaigyo3

    ''' <summary>
    ''' Nothing is written when Kaidate is 2, SetugoKekkaKeisanCHK is False or KanaHyojiCHK is 3;
    ''' these checks run before the error handler is set up.
    ''' </summary>
    Private Sub KanamonoIchiranDXF()
        Dim KK As Integer
        Dim BB As String = ""
        If Kaidate = 2 Then
            Exit Sub
        End If
        If SetugoKekkaKeisanCHK = False Then
            Exit Sub
        End If
        If KanaHyojiCHK = 3 Then
            Exit Sub
        End If

        ' After this point a runtime error jumps to the end, leaving the entities already printed
        ' in the file and dInjiTop at its lowered value.
        On Error GoTo ErrHandler


        dInjiWW1 = dInjiTop
        DXF_Hakidasi6()

        ' The cursor drops by dKaigyo1 before a row is printed and by dKaigyo2 after it.
        dInjiTop = dInjiTop - dKaigyo1
        If SetugoDXFChk = 0 Then
            ' Eleven columns, 0 to 10, each 1000 wide, with the text centred by subtracting half
            ' its estimated width: with dInjiLeft 0, KK 2, a 4-character label and dMojiH 100, X
            ' is 500 + 2000 - 200 = 2300.
            For KK = 0 To 10 Step 1
                BB = KanaITIRAN(0, KK)

                DXF_Hakidasi1()
                ' Group codes 10, 20, 40 and 1 carry the insertion X, insertion Y, text height and
                ' string.
                PrintLine(fileNO, " 10")
                ' When DxfCADType is not 1, the character width is scaled by dMojiP before
                ' centring.
                If DxfCADType = 1 Then
                    PrintLine(fileNO, dInjiLeft + 500 + 1000 * KK - Len(BB) * dMojiH / 2)
                Else
                    PrintLine(fileNO, dInjiLeft + 500 + 1000 * KK - Len(BB) * dMojiH * dMojiP / 2)
                End If
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, BB)
                DXF_Hakidasi2()

            Next KK
        Else
            ' Column 0 is skipped, and KK - 1 shifts the other ten labels one column left, so the
            ' first label starts at dInjiLeft.
            For KK = 1 To 10 Step 1
                BB = KanaITIRAN(0, KK)

                DXF_Hakidasi1()
                PrintLine(fileNO, " 10")
                If DxfCADType = 1 Then
                    PrintLine(fileNO, dInjiLeft + 500 + 1000 * (KK - 1) - Len(BB) * dMojiH / 2)
                Else
                    PrintLine(fileNO, dInjiLeft + 500 + 1000 * (KK - 1) - Len(BB) * dMojiH * dMojiP / 2)
                End If
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, BB)
                DXF_Hakidasi2()

            Next KK
        End If
        dInjiTop = dInjiTop - dKaigyo2

        DXF_Hakidasi6()

        dInjiTop = dInjiTop - dKaigyo1
        If SetugoDXFChk = 0 Then
            For KK = 0 To 10 Step 1
                ' MMKai picks row 1 or row 2 of KanaITIRAN, and the column positions match the
                ' label row so each value sits under its label.
                If MMKai = 1 Then
                    BB = KanaITIRAN(1, KK)
                End If
                If MMKai = 2 Then
                    BB = KanaITIRAN(2, KK)
                End If
                DXF_Hakidasi1()
                PrintLine(fileNO, " 10")
                If DxfCADType = 1 Then
                    PrintLine(fileNO, dInjiLeft + 500 + 1000 * KK - Len(BB) * dMojiH / 2)
                Else
                    PrintLine(fileNO, dInjiLeft + 500 + 1000 * KK - Len(BB) * dMojiH * dMojiP / 2)
                End If
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, BB)
                DXF_Hakidasi2()
            Next KK
        Else
            For KK = 1 To 10 Step 1
                If MMKai = 1 Then
                    BB = KanaITIRAN(1, KK)
                End If
                If MMKai = 2 Then
                    BB = KanaITIRAN(2, KK)
                End If
                DXF_Hakidasi1()
                PrintLine(fileNO, " 10")
                If DxfCADType = 1 Then
                    PrintLine(fileNO, dInjiLeft + 500 + 1000 * (KK - 1) - Len(BB) * dMojiH / 2)
                Else
                    PrintLine(fileNO, dInjiLeft + 500 + 1000 * (KK - 1) - Len(BB) * dMojiH * dMojiP / 2)
                End If
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, " 40")
                PrintLine(fileNO, dMojiH)
                PrintLine(fileNO, "  1")
                PrintLine(fileNO, BB)
                DXF_Hakidasi2()
            Next KK
        End If
        dInjiTop = dInjiTop - dKaigyo2

        DXF_Hakidasi6()

        '仕切り
        PrintLine(fileNO, "LINE")
        ' Each divider is a LINE on layer 11 with linetype CONTINUOUS and colour 5; the closing
        ' group 0 begins the next entity.
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     5")
        PrintLine(fileNO, " 10")
        ' The left border runs from dInjiWW1 down to the cursor's final position, so it spans both
        ' rows.
        PrintLine(fileNO, dInjiLeft)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiWW1)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, dInjiLeft)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     5")
        PrintLine(fileNO, " 10")
        ' The right border is at 11000 with nine-plus-two dividers for eleven columns, or at 10000
        ' with nine inner dividers for ten columns, matching the text loops.
        If SetugoDXFChk = 0 Then
            PrintLine(fileNO, dInjiLeft + 11000)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiWW1)
            PrintLine(fileNO, " 11")
            PrintLine(fileNO, dInjiLeft + 11000)
            PrintLine(fileNO, " 21")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, "  0")
            For KK = 1 To 10 Step 1
                PrintLine(fileNO, "LINE")
                PrintLine(fileNO, "  8")
                PrintLine(fileNO, "11")
                PrintLine(fileNO, "  6")
                PrintLine(fileNO, "CONTINUOUS")
                PrintLine(fileNO, " 62")
                PrintLine(fileNO, "     5")
                PrintLine(fileNO, " 10")
                PrintLine(fileNO, dInjiLeft + KK * 1000)
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiWW1)
                PrintLine(fileNO, " 11")
                PrintLine(fileNO, dInjiLeft + KK * 1000)
                PrintLine(fileNO, " 21")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, "  0")
            Next KK
        Else
            PrintLine(fileNO, dInjiLeft + 10000)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, dInjiWW1)
            PrintLine(fileNO, " 11")
            PrintLine(fileNO, dInjiLeft + 10000)
            PrintLine(fileNO, " 21")
            PrintLine(fileNO, dInjiTop)
            PrintLine(fileNO, "  0")
            For KK = 1 To 9 Step 1
                PrintLine(fileNO, "LINE")
                PrintLine(fileNO, "  8")
                PrintLine(fileNO, "11")
                PrintLine(fileNO, "  6")
                PrintLine(fileNO, "CONTINUOUS")
                PrintLine(fileNO, " 62")
                PrintLine(fileNO, "     5")
                PrintLine(fileNO, " 10")
                PrintLine(fileNO, dInjiLeft + KK * 1000)
                PrintLine(fileNO, " 20")
                PrintLine(fileNO, dInjiWW1)
                PrintLine(fileNO, " 11")
                PrintLine(fileNO, dInjiLeft + KK * 1000)
                PrintLine(fileNO, " 21")
                PrintLine(fileNO, dInjiTop)
                PrintLine(fileNO, "  0")
            Next KK
        End If
' Normal completion also reaches this label, so it simply ends the method.
ErrHandler:
    End Sub
End Class
