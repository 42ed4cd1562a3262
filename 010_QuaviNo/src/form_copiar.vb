''' <summary>
''' The caller reads Tag after the dialog closes to decide whether to copy.
''' </summary>
Public Class form_copiar
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Me.Tag = "executar"
        Me.Close()
    End Sub

    Private Sub form_copiar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = form1.Icon
        ' Tag is cleared on each load, so closing by any other means leaves it empty.
        Me.Tag = ""
        Me.Text = "Selecione para copiar"
    End Sub
End Class
