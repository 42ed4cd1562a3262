''' <summary>
''' Column widths of pivot component Label1 (rows filled by form_prop_dashb: nomecampo, tamanho),
''' kept as "&lt;caption&gt;_width" in the tab's layout.ini.
''' </summary>
Public Class form_pivot_column

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        GridView2.EndEdit()
        For Each row As DataGridViewRow In GridView2.Rows
            Dim campo As String = Trim(snull(row.Cells(0).Value, ""))
            If campo <> "" Then
                INIWrite(vpath, Label1.Text, campo & "_width", Trim(snull(row.Cells(1).Value, "")), False)
            End If
        Next
        Me.Close()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
End Class
