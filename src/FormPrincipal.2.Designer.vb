Partial Class FormPrincipal
    Inherits System.Windows.Forms.Form

End Class
