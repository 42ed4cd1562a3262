''' <summary>
''' New project dialog shown by admin (AccordionControlElement29): TextBox2 is the project name
''' (empty means cancelled), TextBox1 the title, textbox6 the group (filled by admin), CheckBox1 web.
''' </summary>
Public Class form_novoprojeto

    Private Sub form_novoprojeto_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox2.Focus()
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        TextBox2.Text = Trim(TextBox2.Text)
        Me.Close()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        TextBox2.Text = ""
        Me.Close()
    End Sub
End Class
