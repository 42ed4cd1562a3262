' Wraps one list of DevExpress column descriptors; the read-only property returns that same list,
' so callers edit it in place.
Imports System.Collections.Generic
Imports DevExpress.Data

Namespace Q392033
    Public Class View

        Private fColumns As List(Of IDataColumnInfo) = New List(Of IDataColumnInfo)()

        Public ReadOnly Property Columns() As List(Of IDataColumnInfo)
            Get
                Return fColumns
            End Get
        End Property
    End Class
End Namespace
