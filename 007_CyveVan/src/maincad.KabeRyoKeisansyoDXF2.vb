' Writes one row of a DXF text table: after lowering dInjiTop, it emits a label and three values
' read at index MM from SumYukaMensekiSub, SumNXSub and SumNYSub. Each item is written as
' group-code pairs 10 (X), 20 (Y), 40 (height) and 1 (text) between DXF_Hakidasi1 and
' DXF_Hakidasi2, all at one Y and differing only in X offset.
Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' Index at which the three sums are read.
    ''' </summary>
    Dim MM As Integer


    Private Sub KabeRyoKeisansyoDXF2()
        Dim JJJ As String

        JJJ = ""

        ' Drop by dKaigyo2, call DXF_Hakidasi3, then drop by dKaigyo1.
        dInjiTop = dInjiTop - dKaigyo2
        DXF_Hakidasi3()
        dInjiTop = dInjiTop - dKaigyo1

        JJJ = "下階重心算定用　[ ]を加算しない"
        DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 100)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, JJJ)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        JJJ = Format(SumYukaMensekiSub(MM), "###0.00")
        ' Left-pad to nine characters so values align right; 12.5 becomes "12.50" plus four
        ' spaces.
        If Len(JJJ) < 9 Then JJJ = Space(9 - Len(JJJ)) + JJJ
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 5100)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, JJJ)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        JJJ = Format(SumNXSub(MM), "###0.000")
        If Len(JJJ) < 9 Then JJJ = Space(9 - Len(JJJ)) + JJJ
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 9700)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, JJJ)
        DXF_Hakidasi2()
        DXF_Hakidasi1()
        JJJ = Format(SumNYSub(MM), "###0.000")
        If Len(JJJ) < 9 Then JJJ = Space(9 - Len(JJJ)) + JJJ
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, dInjiLeft + 14300)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, JJJ)
        DXF_Hakidasi2()
    End Sub
End Class
