Partial Class EditDash
    Inherits System.Windows.Forms.Form

End Class
