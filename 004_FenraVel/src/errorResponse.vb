' Maps a JSON error body, an "error" object holding message, type, param and code, onto these
' classes through Newtonsoft's property-name attributes.
Imports Newtonsoft.Json
Public Class ErrorResponse
    <JsonProperty("error")>
    Public Property ErrorDetails As ErrorDetail
End Class

Public Class ErrorDetail
    <JsonProperty("message")>
    Public Property Message As String

    <JsonProperty("type")>
    Public Property Type As String

    <JsonProperty("param")>
    Public Property Param As Object ' Pode ser null, então usamos Object

    <JsonProperty("code")>
    Public Property Code As String
End Class
