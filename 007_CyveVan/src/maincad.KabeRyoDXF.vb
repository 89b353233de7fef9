Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '********************************************************************************
    '           壁量計算書（ＤＸＦ）
    '********************************************************************************
    ''' <summary>
    ''' Writes the wall-quantity sheet of floor MMKai into the open DXF file: the required wall
    ''' quantity (KabeRyoKeisansyoDXF1), then for each storey above it, whose floors the
    ''' centre of gravity of this floor takes in, its summary row (KabeRyoKeisansyoDXF2) and its
    ''' floor rows (KabeRyoKeisansyoDXF3). MM carries the storey to the three routines.
    ''' </summary>
    Private Sub KabeRyoKeisansyoDXF()
        MM = MMKai
        Call KabeRyoKeisansyoDXF1()
        For MM = MMKai + 1 To Kaidate + 1
            Call KabeRyoKeisansyoDXF2()
            Call KabeRyoKeisansyoDXF3()
        Next
        MM = MMKai
    End Sub

End Class
