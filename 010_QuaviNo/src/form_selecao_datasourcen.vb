''' <summary>
''' Datasource picker whose ComboBox1 text doubles as the outcome: selecting hides the form with the
''' entry kept, exit sets "sair", and new clears it. A confirmed delete also clears the matching
''' name stored in the INI file at vpathf, under the section named by projeto.
''' </summary>
Public Class form_selecao_datasourcen

    ''' <summary>
    ''' Holds the stored name after a confirmed delete, emptied when it was the deleted one.
    ''' </summary>
    Public nomedatasource As String = ""
    ''' <summary>
    ''' INI file path; must be set before a delete, since both the read and the write use it.
    ''' </summary>
    Public vpathf As String = ""
    Private Sub form_selecao_datasourcen_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = form1.Icon
        Me.Text = "Seleção gráfico dashboard"


    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        ' "sair" marks an exit, as distinct from the empty text a new-datasource request leaves.
        Me.ComboBox1.Text = "sair"
        Me.Close()
    End Sub

    Private Sub ExcluirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem.Click

        If Me.ComboBox1.SelectedIndex >= 0 Then
            If MsgBox("Deseja excluir o datasource: " & Me.ComboBox1.Text & " do relatorio?", vbYesNo) = vbYes Then

                Dim vtemp As String = INI.INIRead(vpathf, projeto, "nomedatasource")
                ' The stored value is one datasource name (as form_link writes it): it is emptied
                ' only when it is the name deleted, so a name that merely contains it stays whole.
                nomedatasource = If(vtemp = Me.ComboBox1.Text, "", vtemp)
                INI.INIWrite(vpathf, projeto, "nomedatasource", nomedatasource, False)

                ' The item is removed only after the INI is rewritten, while SelectedIndex and
                ' Text still name it.
                Me.ComboBox1.Items.RemoveAt(Me.ComboBox1.SelectedIndex)

            End If
        End If

    End Sub

    Private Sub SelecionarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelecionarToolStripMenuItem.Click
        ' Hiding rather than closing leaves the form undisposed, so its selection stays readable.
        Me.Hide()
    End Sub

    Private Sub NovoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NovoToolStripMenuItem.Click
        Me.ComboBox1.Text = ""
        Me.Close()
    End Sub
End Class
