''' <summary>
''' Declares a class that defines no members, fields or behavior.
''' </summary>
Public Class form_grupouser


End Class
