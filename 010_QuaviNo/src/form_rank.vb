''' <summary>
''' A ranking dialog that takes its title and icon from form1 when it loads. Confirmar hides the
''' form, and Cancelar clears cbText1 and then hides it, so the caller can still read cbText1
''' afterwards. ItemClicked closes the form for any clicked item other than those two.
''' </summary>
Public Class form_rank
    Private Sub form_rank_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = form1.Text
        Me.Icon = form1.Icon
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ConfirmarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfirmarToolStripMenuItem.Click
        Me.Hide()
    End Sub

    Private Sub CancelarRankingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelarRankingToolStripMenuItem.Click
        cbText1.Text = ""
        Me.Hide()
    End Sub
    Private Sub MenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked
        If e.ClickedItem Is ConfirmarToolStripMenuItem OrElse e.ClickedItem Is CancelarRankingToolStripMenuItem Then Return
        Me.Close()
    End Sub
End Class
