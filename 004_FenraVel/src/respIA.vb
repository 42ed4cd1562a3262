''' <summary>
''' Holds one operation's inputs and outputs. The inputs are file, password, mode, data source,
''' user, token, operation name and question. The outputs are error and status flags and three
''' result strings.
''' </summary>
Public Class respIA

    Public Property arquivo As String
    Public Property senha As String
    Public Property modo As String '    Exportação/Importação
    Public Property fontedados As String '   Excel/Access/SqlServer

    Public Property erro As Boolean
    Public Property status As Boolean
    Public Property token As String
    Public Property oper As String 'TestConnection / ObterTabelas / GetDados 
    Public Property username As String
    Public Property perg As String
    Public Property result As String
    Public Property resultpuro As String
    Public Property resultpuroimg As String


End Class
