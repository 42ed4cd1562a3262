' Extends the grid's unbound-column expression editor form so callers can overwrite its memo text
' or reload it from the edited column's UnboundExpression.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Design
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports System.ComponentModel.Design


Namespace DXSample
Public Class MyUnboundColumnExpressionEditorForm
    Inherits UnboundColumnExpressionEditorForm

    Public Sub New(contextInstance As Object, designerHost As IDesignerHost)
        MyBase.New(contextInstance, designerHost)
    End Sub

    ''' <summary>
    ''' Yields an empty string when the context instance is not a GridColumn.
    ''' </summary>
    Private Function GetExpressionMemoEditText() As String
        Dim column As GridColumn = TryCast(ContextInstance, GridColumn)
        If column IsNot Nothing Then
            Return column.UnboundExpression
        End If
        Return String.Empty
    End Function
    Public Sub ResetMemoText()
        ExpressionMemoEdit.Text = GetExpressionMemoEditText()
    End Sub
    Public Sub SetMemoText(ByVal text As String)
        ExpressionMemoEdit.Text = text
    End Sub
End Class
End Namespace
