''' <summary>
''' Holds shared, process-wide settings strings plus a login flag and login name, all starting empty
''' or False; any code can overwrite them.
''' </summary>
Public Class GlobalVariables
    Public Shared lerbase As String = String.Empty
    Public Shared somenteorca As String = String.Empty
    Public Shared pot As String = String.Empty
    Public Shared conexaou As String = String.Empty
    Public Shared sqlu As String = String.Empty
    Public Shared Logged As Boolean = False
    Public Shared LoginName As String = String.Empty
End Class
