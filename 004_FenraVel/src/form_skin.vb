''' <summary>
''' Skin picker read by admin: ComboBoxEdit1.Text is the chosen skin name, empty when cancelled.
''' </summary>
Public Class form_skin

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Me.Close()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        ComboBoxEdit1.Text = ""
        Me.Close()
    End Sub
End Class
