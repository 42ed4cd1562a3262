''' <summary>
''' A Windows form that, when loaded, takes its icon and title from form1; its other event handlers
''' have empty bodies.
''' </summary>
Public Class Form1_mapa
    ''' <summary>
    ''' Unknown has the value zero, so it is the default for any unassigned variable of this type.
    ''' </summary>
    Private Enum ServiceResponseStatus
        Unknown = 0
        Ok = 1
        InvalidRequest = 2
        ZeroResults = 3
        OverQueryLimit = 4
        RequestDenied = 5
    End Enum


    Private Sub btnMapIt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    Private Sub Form1_mapa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reading My.Forms.form1 creates form1's default instance if it does not exist yet.
        Icon = My.Forms.form1.Icon
        Text = My.Forms.form1.Text
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    End Sub

    Private Sub ResultsTreeview_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles ResultsTreeview.AfterSelect

    End Sub
End Class
