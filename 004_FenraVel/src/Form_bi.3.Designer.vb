Partial Class Form_bi
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents CheckBox24 As System.Windows.Forms.CheckBox
End Class
