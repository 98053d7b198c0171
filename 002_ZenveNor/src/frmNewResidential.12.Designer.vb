Partial Class frmNewResidential
    Inherits System.Windows.Forms.Form

End Class
