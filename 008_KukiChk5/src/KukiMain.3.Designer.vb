Partial Class KukiMain
    Inherits System.Windows.Forms.Form

End Class
