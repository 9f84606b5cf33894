Partial Class frmAudit
    Inherits System.Windows.Forms.Form

End Class
