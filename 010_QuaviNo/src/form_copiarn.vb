''' <summary>
''' Dialog whose Tag is cleared on load and set to "executar" only when SimpleButton1 closes it,
''' while Button1 closes it with Tag left empty.
''' </summary>
Public Class form_copiarn
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Me.Tag = "executar"
        Me.Close()
    End Sub

    Private Sub form_copiarn_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = form1.Icon
        Me.Tag = ""
        Me.Text = "Selecione para copiar"
    End Sub
End Class
