Partial Class NetuMain
    Inherits System.Windows.Forms.Form

End Class
