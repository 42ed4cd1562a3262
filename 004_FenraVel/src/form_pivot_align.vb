''' <summary>
''' Alignment of pivot component Label1 (fields listed in ComboBox3 by form_prop_dashb), kept as
''' "align" in the tab's layout.ini, where form_prop_dashb reads it back into ComboBox1.
''' </summary>
Public Class form_pivot_align

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        INIWrite(vpath, Label1.Text, "align", ComboBox1.Text, False)
        Me.Close()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
End Class
