Partial Class BuzaiMain
    Inherits System.Windows.Forms.Form

End Class
