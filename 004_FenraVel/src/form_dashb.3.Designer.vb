Partial Class form_dashb
    Inherits System.Windows.Forms.Form

End Class
