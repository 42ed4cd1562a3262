Partial Class form_prop_dashb
    Inherits System.Windows.Forms.Form

End Class
