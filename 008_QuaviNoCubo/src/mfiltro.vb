''' <summary>
''' Dimension title dialog of the cube grids (OnDimTitleDblClick in Form_ccubex): Label2 holds the
''' dimension's caption and Label3 its name, as the grid hands them over.
''' </summary>
Public Class mfiltro
    Private Sub mfiltro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = form1.Icon
        Me.Text = Label2.Text
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Close()
    End Sub
End Class
