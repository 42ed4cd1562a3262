''' <summary>
''' Adds the calculated field described by the selected ListBox1 line to the data source currently
''' selected in form1's dashboard. A field is added only when a data source and a line are both
''' selected, and no calculated field there already has the same trimmed name.
''' </summary>
Public Class form_calculated
    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub AdicionarNoDatasourceCorrenteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdicionarNoDatasourceCorrenteToolStripMenuItem.Click
        If form1.dash.SelectedDataSource Is Nothing = False And ListBox1.SelectedItem Is Nothing = False Then
            Dim nome As String
            Try
                Dim linha As String = ListBox1.SelectedItem
                Dim primeiro_campo As String = Trim(Mid(linha, 1, InStr(linha, ":") - 1))
                ' Each line reads "field:name:formula". For example, in "A:Total:[x]*2" the second
                ' colon is at 8, so segundo_delim is 9, the formula is "[x]*2" and the name is
                ' "Total".
                Dim segundo_delim As Integer = InStr(InStr(linha, ":") + 1, linha, ":") + 1

                Dim formula As String = Trim(Mid(linha, segundo_delim))
                Dim desc As String = Trim(Mid(linha, InStr(linha, ":") + 1, segundo_delim - InStr(linha, ":") - 2))

                ' The name check ignores surrounding spaces on both sides.
                For i = 0 To form1.dash.SelectedDataSource.CalculatedFields.Count - 1
                    nome = form1.dash.SelectedDataSource.CalculatedFields(i).Name
                    If Trim(nome) = Trim(desc) Then
                        MsgBox("Campo Calculado já existente com este nome no datasource corrente!")
                        Exit Sub
                    End If
                Next
                form1.dash.SelectedDataSource.CalculatedFields.Add(formula, desc)
            Catch ex As Exception
                ' A line missing either colon makes Mid receive a negative length and ends up
                ' here.
                MsgBox("Erro ao adicionar: " & ex.Message)
                Exit Sub
            End Try
            MsgBox("Cálculo adicionado ao datasource corrente!")
        End If
    End Sub

    Private Sub form_calculated_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = form1.Icon
        Me.Text = "Campos Calculados"
    End Sub
End Class
