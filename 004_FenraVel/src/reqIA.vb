''' <summary>
''' Defines plain classes that map JSON to and from objects, using each property name as the key
''' because no attributes rename them. RequestData carries a model, instructions, tools and
''' code-interpreter file ids. MyBIgpt holds a list page of Datum records with first and last ids
''' and a has_more flag. Each Datum holds Content items, and type says whether text or image_file is
''' filled.
''' </summary>
Public Class RequestData
    Public Property model As String
    Public Property instructions As String
    ''' <summary>
    ''' Typed as Object so any JSON value or list can be assigned here without a fixed class.
    ''' </summary>
    Public Property tools As Object
    Public Property tool_resources As toolresources
End Class

Public Class toolresources
    Public Property code_interpreter As code_interpreter
End Class

Public Class code_interpreter
    Public Property file_ids As List(Of String)
End Class

Public Class Text
    Public Property value As String
    Public Property annotations As List(Of Object)
End Class

Public Class ImageFile
    Public Property file_id As String
End Class

Public Class Content
    Public Property type As String 'image_file   text
    Public Property image_file As ImageFile
    Public Property text As Text
End Class

Public Class MyBIgpt
    ''' <summary>
    ''' The brackets escape the Visual Basic keyword so the property keeps the JSON name "object".
    ''' </summary>
    Public Property [object] As String
    Public Property data As List(Of Datum)
    Public Property first_id As String
    Public Property last_id As String
    Public Property has_more As Boolean
End Class

Public Class Datum
    Public Property id As String
    Public Property [object] As String
    Public Property created_at As Integer
    Public Property assistant_id As String
    Public Property thread_id As String
    Public Property run_id As String
    Public Property role As String
    Public Property filename As String
    Public Property content As List(Of Content)
    Public Property file_ids As List(Of String)
    Public Property metadata As Object
End Class
