''' <summary>
''' Tab chooser: carrega_tabpages (form1) lists "Mesma tabpage" and one "TabpageN" per visible tab
''' in ComboBox1; the choice is read from ComboBox1.Text when the dialog closes with OK.
''' </summary>
Public Class Form_tabpages
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class
