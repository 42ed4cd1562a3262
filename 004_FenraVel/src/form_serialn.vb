Imports System.Net

''' <summary>
''' Licence activation asked for by splash_Load: the user's licence login and password go with the
''' computer name to the licence server; serial1 returns the server's answer for splash to read:
''' "" when cancelled, "falso" when the server refuses, "-3" when it cannot be reached, else the serial.
''' The server address is config1.ini [section] url_lic.
''' </summary>
Public Class form_serialn

    Public computador As String = ""
    Public serial1 As String = ""

    Private Sub form_serialn_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        serial1 = ""
        Label2.Text = computador
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim url As String = INIRead(pastaprojeto & "\configs\config1.ini", "section", "url_lic", "https://www.licencas.example/biweb/serial.aspx", False, False)
        Dim dados As String = "param1=" & Uri.EscapeDataString(TextBox1.Text) & "&param2=" & Uri.EscapeDataString(TextBox2.Text) & "&param3=" & Uri.EscapeDataString(computador) & "&param4=fenravel"
        Dim resposta As String
        Try
            Dim webclient As New WebClient()
            webclient.Headers(HttpRequestHeader.ContentType) = "application/x-www-form-urlencoded"
            resposta = Trim(webclient.UploadString(url, dados))
        Catch ex As Exception
            serial1 = "-3"
            Me.Close()
            Exit Sub
        End Try
        If resposta = "" Or LCase(Mid(resposta, 1, 5)) = "falso" Then
            serial1 = "falso"
        Else
            serial1 = resposta
        End If
        Me.Close()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        serial1 = ""
        Me.Close()
    End Sub
End Class
