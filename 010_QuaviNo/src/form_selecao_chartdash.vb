''' <summary>
''' Dialog that hides itself once a chart is chosen in ComboBox1, leaving the instance and its
''' selection intact.
''' </summary>
Public Class form_selecao_chartdash
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Me.Hide()
    End Sub

    Private Sub form_selecao_chartdash_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = form1.Icon
        Me.Text = "Seleção gráfico dashboard"
    End Sub

End Class
