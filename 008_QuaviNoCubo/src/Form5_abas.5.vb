' nova of the tab editor, which 008's copy calls, and Agrupamento: from 010's Form5_abas.3.vb (the
' rest of that file stands in 008's copy); Duplicar. qfonte and the icon, colour and font buttons
' are 010's Form5_abas.4.vb.
Partial Class Form5_abas
    Public Sub nova()
        ' Keeps the new slot selected while its name is being entered.
        ComboBox1.Enabled = False
        ComboBox1.Items.Add("Tabpages" & Trim(ComboBox1.Items.Count + 1))
        textbox1.Items.Add("Tabpages" & Trim(ComboBox1.Items.Count))
        ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
        Button1.Tag = "nova"
        TextBox2.Text = ""
        TextBox2.Focus()
        Button4.BackColor = Color.White
        Button1.BackColor = Color.White
        Button13.ForeColor = Color.Black
    End Sub

    Private Sub AgrupamentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgrupamentoToolStripMenuItem.Click
        Form_tabpgrupos.ShowDialog()
    End Sub

    ''' <summary>
    ''' A new last tab with the selected tab's settings and a copy of its ini folder (the files as
    ''' FenraVel's tab editor writes them, form5n_abas.duplica), listed here and added to form1 as
    ''' salvar adds a new tab.
    ''' </summary>
    Private Sub DuplicarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DuplicarToolStripMenuItem.Click
        Try
            Dim nome As String = ""
            Dim n As Integer = form5n_abas.duplica(ComboBox1.Text, ComboBox1.Items.Count, nome)
            If n = 0 Then Exit Sub
            ntabpages = n
            ComboBox1.Items.Add("Tabpages" & Trim(n))
            textbox1.Items.Add("Tabpages" & Trim(n))
            ' Selecting it loads the copied settings into the editor, which cria_aba gives the tab.
            ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
            cria_aba()
            MessageBox.Show(ActiveForm, "Aba duplicada com sucesso, na última posição.")
        Catch ex As Exception
            MsgBox("Erro ao duplicar aba: " & ex.Message)
        End Try
    End Sub
End Class
