''' <summary>
''' Takes the main form's caption and icon when loaded; the exit menu item closes it.
''' </summary>
Public Class Form17_drill_bi

    Private Sub Form17_drill_bi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = nform.Text
        Me.Icon = nform.Icon

    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
