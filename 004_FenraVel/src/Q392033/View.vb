' Holds a list of DevExpress IDataColumnInfo entries, returned directly so callers can add or
' remove columns.
Imports DevExpress.Data

Namespace Q392033
    Public Class View

        Private fColumns As New List(Of IDataColumnInfo)()

        Public ReadOnly Property Columns() As List(Of IDataColumnInfo)
            Get
                Return fColumns
            End Get
        End Property
    End Class
End Namespace
