' nova of the tab editor, which 008's copy calls: from 010's Form5_abas.3.vb (the rest of that file
' stands in 008's copy). qfonte and the icon, colour and font buttons are 010's Form5_abas.4.vb.
Partial Class Form5_abas
    Public Sub nova()
        ' Keeps the new slot selected while its name is being entered.
        ComboBox1.Enabled = False
        ComboBox1.Items.Add("Tabpages" & Trim(ComboBox1.Items.Count + 1))
        textbox1.Items.Add("Tabpages" & Trim(ComboBox1.Items.Count + 1))
        ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
        Button1.Tag = "nova"
        TextBox2.Text = ""
        TextBox2.Focus()
        Button4.BackColor = Color.White
        Button1.BackColor = Color.White
        Button13.ForeColor = Color.Black
    End Sub
End Class
