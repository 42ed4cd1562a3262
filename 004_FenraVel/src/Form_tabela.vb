''' <summary>
''' Lists the tables of the database reached through the connection string in conexaot, which the
''' caller must set before the form loads, in ComboBox7. It preselects each table whose name appears
''' anywhere in that string, ignoring case, so the last such table wins. Confirm puts the chosen
''' name in Tag and only hides the form, so the caller can still read it. Cancel sets Tag to an
''' empty string and closes the form.
''' </summary>
Public Class Form_tabela
    Public conexaot As String = ""
    Private Sub Form_tabela_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim xconexao As String = conexaot
        ComboBox7.Items.Clear()
        Dim conexao As Object = oconexao(xconexao, "x", "", "", "")
        conexao.open()
        Dim dataTable As DataTable = conexao.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Tables, New [Object]() {Nothing, Nothing, Nothing, "TABLE"})
        For Each row As DataRow In dataTable.Rows

            ComboBox7.Items.Add(row(2))
            If InStr(LCase(xconexao), LCase(row(2))) > 0 Then
                ComboBox7.Text = row(2)
            End If
        Next
        conexao.close()
    End Sub

    Private Sub ConfirmarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfirmarToolStripMenuItem.Click
        Me.Tag = ComboBox7.Text
        Me.Hide()
    End Sub

    Private Sub CancelarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelarToolStripMenuItem.Click
        Me.Tag = ""
        Me.Close()
    End Sub
End Class
