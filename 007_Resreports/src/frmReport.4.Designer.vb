Partial Class frmReport
    Inherits System.Windows.Forms.Form

End Class
