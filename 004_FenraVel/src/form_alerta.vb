''' <summary>
''' Alert of data source Label4 (set by form_dashb): the condition and the e-mail to warn, kept in
''' the project's config under the data source's section (alerta, alerta_email).
''' </summary>
Public Class form_alerta

    Private Sub form_alerta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.Text = INIRead(sPath, Label4.Text, "alerta", "", False, False)
        TextBox2.Text = INIRead(sPath, Label4.Text, "alerta_email", "", False, False)
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        INIWrite(sPath, Label4.Text, "alerta", TextBox1.Text, False)
        INIWrite(sPath, Label4.Text, "alerta_email", TextBox2.Text, False)
        Me.Close()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
End Class
