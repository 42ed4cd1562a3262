''' <summary>
''' Form closed by its Concluir menu item, exposing a public modo string that starts empty.
''' </summary>
Public Class Form_fields

    Public modo As String = ""
    Private Sub Form_fields_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub ConcluirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConcluirToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
