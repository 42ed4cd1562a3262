''' <summary>
''' Menu handlers end the form three ways: Confirmar only hides it, keeping the instance and its
''' entered texts; Cancelar empties cbText1 and cbtext2, then closes; Sair just closes.
''' </summary>
Public Class form_filtro
    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub ConfirmarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfirmarToolStripMenuItem.Click
        Me.Hide()
    End Sub

    Private Sub CancelarRankingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelarRankingToolStripMenuItem.Click
        cbText1.Text = ""
        cbtext2.Text = ""
        Close()
    End Sub
End Class
