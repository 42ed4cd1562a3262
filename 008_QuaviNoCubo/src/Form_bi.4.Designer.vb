Partial Class Form_bi
    Inherits System.Windows.Forms.Form

End Class
