''' <summary>
''' Chart series options of component Label3 (filled by form_prop_dashb): the series picked in
''' ListBox1/ListBox2 are kept "|"-separated in chartlargura/chartlabel, with chartlarguran and
''' chartqtdseries, in the tab's layout.ini.
''' </summary>
Public Class form_series

    Private Function selecionadas(lista As ListBox) As String
        Dim s As String = ""
        For Each item As Object In lista.SelectedItems
            If s <> "" Then s = s & "|"
            s = s & Trim(item)
        Next
        Return s
    End Function

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        INIWrite(vpath, Label3.Text, "chartlargura", selecionadas(ListBox1), False)
        INIWrite(vpath, Label3.Text, "chartlabel", selecionadas(ListBox2), False)
        INIWrite(vpath, Label3.Text, "chartlarguran", TextBox1.Text, False)
        INIWrite(vpath, Label3.Text, "chartqtdseries", TextBox2.Text, False)
        Me.Close()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
End Class
