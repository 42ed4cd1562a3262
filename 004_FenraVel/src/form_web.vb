''' <summary>
''' Address of the web browser component vgauge (set by admin.cria_comp), kept in the tab's
''' layout.ini under the component's section, key "url".
''' </summary>
Public Class form_web

    Private Sub form_web_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.Text = INIRead(vpath, vgauge, "url", "", False, False)
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        INIWrite(vpath, vgauge, "url", TextBox1.Text, False)
        Me.Close()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
End Class
