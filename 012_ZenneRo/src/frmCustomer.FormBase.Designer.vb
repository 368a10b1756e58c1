Partial Class frmCustomer
    Inherits System.Windows.Forms.Form

End Class
