''' <summary>
''' The registration dialog form1's licence check opens (Form1_shown): the same dialog as
''' form_serialn (004), with the members form1 reads (computador, serial1, Label5).
''' </summary>
Public Class form_serial
    Inherits form_serialn
End Class
