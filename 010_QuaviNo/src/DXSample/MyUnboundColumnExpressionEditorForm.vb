' Extends the unbound-column expression editor so callers can overwrite the expression memo text
' or restore it from the edited grid column. The context instance goes to the base constructor,
' and ResetMemoText later reads it back.
Imports DevExpress.XtraEditors.Design
Imports DevExpress.XtraGrid.Columns
Imports System.ComponentModel.Design

Namespace DXSample
    Public Class MyUnboundColumnExpressionEditorForm
        Inherits UnboundColumnExpressionEditorForm


        Public Sub New(ByVal contextInstance As Object, ByVal designerHost As IDesignerHost)
            MyBase.New(contextInstance, designerHost)

        End Sub

        ''' <summary>
        ''' If the context is not a GridColumn, this returns an empty string, so the reset clears
        ''' the memo.
        ''' </summary>
        Private Function GetExpressionMemoEditText() As String
            Dim gridColumn As GridColumn = TryCast(Me.ContextInstance, GridColumn)
            If gridColumn IsNot Nothing Then
                Return gridColumn.UnboundExpression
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
