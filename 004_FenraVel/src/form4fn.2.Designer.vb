Partial Class form4fn
    Inherits DevExpress.XtraEditors.XtraForm

End Class
