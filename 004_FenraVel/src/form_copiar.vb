''' <summary>
''' Closes with Tag "executar" when SimpleButton1 is clicked, and with an empty Tag otherwise, so
''' readers of Tag can detect confirmation.
''' </summary>
Public Class form_copiar

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Me.Tag = "executar"
        Me.Close()
    End Sub

    Private Sub form_copiar_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = form1.Icon
        Me.Tag = ""
        Me.Text = "Selecione para copiar"
    End Sub
End Class
