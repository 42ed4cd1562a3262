Imports DevExpress.Data

Namespace Q392033
    ''' <summary>
    ''' A column of a query result as the expression editor lists it (type and caption).
    ''' </summary>
    Public Class Column
        Implements IDataColumnInfo

        Private ReadOnly fType As Type
        Private ReadOnly fCaption As String

        ''' <summary>
        ''' Stores both values without checks. The caption also serves as the field name, so two
        ''' columns with the same caption cannot be told apart by the editor.
        ''' </summary>
        Public Sub New(tipo As Type, caption As String)
            fType = tipo
            fCaption = caption
        End Sub

        Public ReadOnly Property Caption As String Implements IDataColumnInfo.Caption
            Get
                Return fCaption
            End Get
        End Property

        Public ReadOnly Property FieldName As String Implements IDataColumnInfo.FieldName
            Get
                ' Same value as Caption: a column captioned Total is also named Total.
                Return fCaption
            End Get
        End Property

        Public ReadOnly Property FieldType As Type Implements IDataColumnInfo.FieldType
            Get
                Return fType
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The column being edited (fieldName) with the columns of view to pick from, as the expression
    ''' editor takes it.
    ''' </summary>
    Public Class ColumnWrapper
        Implements IDataColumnInfo

        ''' <summary>
        ''' Read only by Columns. A Nothing view makes that property throw NullReferenceException.
        ''' </summary>
        Private ReadOnly fView As View
        Private ReadOnly fName As String

        Public Sub New(view As View, fieldName As String)
            fView = view
            fName = fieldName
        End Sub

        Public ReadOnly Property Caption As String Implements IDataColumnInfo.Caption
            Get
                Return fName
            End Get
        End Property

        Public ReadOnly Property FieldName As String Implements IDataColumnInfo.FieldName
            Get
                Return fName
            End Get
        End Property

        Public ReadOnly Property FieldType As Type Implements IDataColumnInfo.FieldType
            Get
                ' Always Object, whatever the type of the edited column's values.
                Return GetType(Object)
            End Get
        End Property

        Public ReadOnly Property Columns As List(Of IDataColumnInfo)
            Get
                ' Hands back View.Columns as it stands, with no copy or filter made here.
                Return fView.Columns
            End Get
        End Property
    End Class
End Namespace
