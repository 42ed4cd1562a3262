''' <summary>
''' Form that copies its icon and title from nform when it loads, and declares a private enum of
''' service response statuses; its click and tree-selection handlers have empty bodies.
''' </summary>
Public Class Form1_mapa

    Private Sub btnMapIt_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Form1_mapa_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = nform.Icon
        Me.Text = nform.Text
    End Sub

    ''' <summary>
    ''' Unknown is zero, so a variable of this enum that has not been assigned reads as Unknown
    ''' rather than Ok.
    ''' </summary>
    Private Enum ServiceResponseStatus
        Unknown = 0

        Ok = 1

        InvalidRequest = 2

        ZeroResults = 3

        OverQueryLimit = 4

        RequestDenied = 5
    End Enum

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

    End Sub

    Private Sub ResultsTreeview_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles ResultsTreeview.AfterSelect

    End Sub
End Class
