''' <summary>
''' Window that takes its title and icon from form1 and closes from its menu.
''' </summary>
Public Class Form17_drill_bi
    Private Sub Form17_drill_bi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = form1.Text
        Me.Icon = form1.Icon


    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
