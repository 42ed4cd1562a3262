' Dialog that reports its outcome through Tag: "executar" after SimpleButton1 confirms, otherwise
' empty, so the caller checks Tag after the form closes.
Imports DevExpress.XtraEditors

Public Class form_copiarn
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Me.Tag = "executar"
        Me.Close()
    End Sub

    Private Sub form_copiarn_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = nform.Icon
        ' Cleared on load so a reopened instance does not keep an earlier confirmation.
        Me.Tag = ""
        Me.Text = "Selecione para copiar"
    End Sub
End Class
