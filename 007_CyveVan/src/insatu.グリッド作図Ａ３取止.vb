' Prepares the Graphics transform for A3 grid drawing by shrinking by GridBairitu and flipping y
' upward.
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class insatu

    Inherits System.Windows.Forms.Form

    Private Sub グリッド作図Ａ３取止(ByVal g As System.Drawing.Graphics)

        g.ScaleTransform(1 / GridBairitu, -1 / GridBairitu)
        ' Prepended after the scale, so it applies first and moves the point (PrWidth/2,
        ' PrHeight/2 + 13) onto the origin.
        g.TranslateTransform((-PrWidth) / 2, ((-PrHeight) / 2) - 13)
        System.Threading.Thread.Sleep(100)
        System.Windows.Forms.Application.DoEvents()

    End Sub
End Class
