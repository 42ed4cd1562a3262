Imports DevExpress.DashboardCommon
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors.DXErrorProvider

Partial Public Class Form9_chart
    Inherits System.Windows.Forms.Form

    'como os códigos da parte 1 são muitos e dificulta visualização, 
    'aqui também uso "partial class n" para manter uma certa ordem, unido por meio do .Designer

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Try
            ' Seeds the dialog with the current colour; any failure here is ignored and the dialog
            ' still opens.
            ColorDialog1.Color = LinkLabel4.ForeColor
        Catch ex As Exception

        End Try
        ' Only OK applies the choice, so cancelling leaves the link colour unchanged.
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            LinkLabel4.ForeColor = ColorDialog1.Color
        End If

    End Sub
End Class
