''' <summary>
''' Licensing (menu Licenciamento, modo desenv): the registration dialog of form_serialn (004) for
''' this computer, whose name goes to the licence server with the user's login.
''' </summary>
Public Class form_licenciamento
    Inherits form_serialn

    Public Sub New()
        MyBase.New()
        computador = fnc_RetiraAcentos(Net.Dns.GetHostName)
    End Sub
End Class
