''' <summary>
''' Takes its caption and icon from nform when it loads. Confirmar hides the form and keeps cbText1,
''' Cancelar Ranking clears cbText1 and then hides it, and any other menu item, including Sair,
''' closes it through ItemClicked. Hiding keeps the instance and its cbText1 value, while closing
''' ends it.
''' </summary>
Public Class form_rank
    Private Sub form_rank_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = nform.Text
        Me.Icon = nform.Icon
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

    ''' <summary>
    ''' ItemClicked fires for every menu item; Confirmar and Cancelar Ranking only hide the form.
    ''' </summary>
    Private Sub MenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked
        If e.ClickedItem Is ConfirmarToolStripMenuItem OrElse e.ClickedItem Is CancelarRankingToolStripMenuItem Then Return
        Me.Close()
    End Sub

End Class
