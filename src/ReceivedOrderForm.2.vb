Partial Class frmhrksiparisalinan
    Inherits System.Windows.Forms.Form

End Class
