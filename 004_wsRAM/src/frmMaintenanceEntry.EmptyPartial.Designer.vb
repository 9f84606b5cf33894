Partial Class frmMaintenanceEntry
    Inherits System.Windows.Forms.Form

End Class
