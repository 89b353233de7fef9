Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the eccentricity sheet of the performance display, one 67-unit block per storey, in
    ''' the layout of 偏心率算定 but from the Seino_ results (rigidity centre, torsional stiffness,
    ''' elastic radius, eccentric distance and ratio). The centre of gravity has no Seino_ value
    ''' and is read from JusinX/JusinY, as the plain sheet does.
    ''' </summary>
    Private Sub 性能表示偏心率出力(ByVal g As System.Drawing.Graphics)
        偏心率出力(g, True)
    End Sub

End Class
