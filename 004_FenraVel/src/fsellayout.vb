''' <summary>
''' Picks the key field of form_power from the fields listed in its ComboBox1.
''' </summary>
Public Class fsellayout

    Private Sub fsellayout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListBox1.Items.Clear()
        For Each item As Object In form_power.ComboBox1.Items
            ListBox1.Items.Add(item)
        Next
        ListBox1.SelectedItem = form_power.ComboBox1.Text
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        If ListBox1.SelectedItem IsNot Nothing Then form_power.ComboBox1.Text = ListBox1.SelectedItem.ToString
        Me.Close()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
End Class
