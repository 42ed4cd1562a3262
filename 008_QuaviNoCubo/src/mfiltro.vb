''' <summary>
''' Dimension filter of the cube grids (OnDimTitleDblClick in Form_ccubex): Label2 holds the
''' dimension's caption and Label3 its name, as the grid hands them over. The dimension's values are
''' listed, checked when shown; OK applies the choice to the grid of the current tab (vgauge) and
''' shows it in form1's status bar.
''' </summary>
Public Class mfiltro
    Private grade As AxCCubeX4.AxContourCubeX

    Private Sub mfiltro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = form1.Icon
        Me.Text = Label2.Text
        Dim f As Form_ccubex = tabp.Controls("form_ccubex")
        grade = f.dcube1n(f)
        Dim dimensao = grade.Cube.Dims(Label3.Text)
        CheckedListBox1.Items.Clear()
        For Each valor In dimensao.GetValues(1)
            CheckedListBox1.Items.Add(valor, True)
        Next
        For Each valor In dimensao.GetValues(2)
            CheckedListBox1.Items.Add(valor, False)
        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim dimensao = grade.Cube.Dims(Label3.Text)
        For i = 0 To CheckedListBox1.Items.Count - 1
            dimensao.FilterValue(CheckedListBox1.Items(i), Not CheckedListBox1.GetItemChecked(i))
        Next
        grade.Cube.DimensionsFilter.Apply()
        form1.mostra_filtro()
        Close()
    End Sub
End Class
