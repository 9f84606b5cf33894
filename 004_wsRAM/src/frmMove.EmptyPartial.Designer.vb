Partial Class frmMove
    Inherits System.Windows.Forms.Form

End Class
