' Lets the user compose a support message, pick image files as attachments in a grid and send it
' by SMTP. Load fills the sender field from the configuration and sets up the single attachment
' column. The link adds chosen files to the grid. The send button builds the message from the form
' fields, reads server, login, password and port from the same configuration section, attaches
' each grid row and sends, then resets the fields for another message.
Imports System.Net
Imports System.Net.Mail
Public Class Form_email

    Private Sub Form_email_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim config As String
        config = pconfig()

        TextBox2.Text = INIRead(config, projeto, "origem", "", False, False)
        ComboBox1.SelectedIndex = 0

        GridView1.AutoGenerateColumns = False
        GridView1.Rows.Clear()
        GridView1.Columns.Clear()
        GridView1.Columns.Add("arquivo", "Anexo")
        ' The column spans the grid width minus 50 pixels, so its size follows the grid's width at
        ' load time.
        GridView1.Columns(0).Width = GridView1.Width - 50

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        Open1.FileName = "*.bmp; *.jpg; *.png"
        Dim resultado As DialogResult = Open1.ShowDialog()

        ' Each accepted file becomes one row holding its trimmed path; picking the same file twice
        ' adds two rows.
        If resultado = DialogResult.OK And Open1.FileName <> "" Then
            Dim fila(0) As String
            fila(0) = Trim(Open1.FileName)
            Me.GridView1.Rows.Add(fila)
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim config As String
        config = pconfig()

        Dim subject As String, body As String, fromAddress As String, toAddress As String, userName As String, password As String

        Try

            ' The subject joins the chosen category and the typed text, e.g. "Erro: Login fails".
            subject = ComboBox1.Text + ": " + TextBox1.Text
            body = TextBox3.Text
            toAddress = "suporte@support.example"
            fromAddress = TextBox2.Text

            If fromAddress <> "" And toAddress <> "" Then
                Dim toEmail As String = toAddress
                ' Splitting on ";" makes the first entry the main recipient and the rest CC, e.g.
                ' "a;b;c" gives To a, CC b and c; with no ";" the whole string stays the
                ' recipient.
                Dim arr() As String = Split(toAddress, ";")
                If UBound(arr) > 0 Then
                    For i = 0 To UBound(arr)
                        If i = 0 Then
                            toEmail = arr(i)
                        End If
                    Next
                End If

                Using message As New MailMessage(fromAddress, toEmail, subject, body)
                If UBound(arr) > 0 Then
                    For i = 0 To UBound(arr)
                        If i > 0 Then
                            message.CC.Add(arr(i))
                        End If
                    Next
                End If


                Dim htmlBody As AlternateView = AlternateView.CreateAlternateViewFromString(body + "<br/><br/><img src=cid:companylogo>", Nothing, "text/html")

                message.IsBodyHtml = True
                message.Priority = MailPriority.Normal

                Dim mySmtpServer As String = INIRead(config, projeto, "servidor", "", True, False)

                ' With no server configured nothing is sent and no message is shown.
                If Trim(mySmtpServer) <> "" Then
                    Using client As New SmtpClient(mySmtpServer)
                    client.UseDefaultCredentials = False

                    ' Credentials are set only when a login is configured; otherwise the client
                    ' sends without any, since default credentials are turned off.
                    If Trim(INIRead(config, projeto, "login", "", True, False)) <> "" Then
                        userName = INIRead(config, projeto, "login", "", True, False)
                        password = INIRead(config, projeto, "senha", "", True, False)
                        client.Credentials = New System.Net.NetworkCredential(userName, password)
                    End If

                    ' Each row's path is opened as an attachment; a missing file throws, is caught
                    ' below, and nothing is sent.
                    For Each row As DataGridViewRow In GridView1.Rows
                        Dim st As String = CStr(row.Cells(0).Value)
                        Dim anexo As New Attachment(st)

                        message.Attachments.Add(anexo)
                    Next

                    ' The port falls back to 587; a non-numeric value makes CInt throw into the
                    ' handler below.
                    client.Port = CInt(INIRead(config, projeto, "porta", "587", True, False))
                    client.Send(message)

                    MessageBox.Show(Form.ActiveForm, "E-mail enviado com sucesso!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    TextBox1.Text = ""
                    TextBox2.Text = INIRead(config, projeto, "origem", "", False, False)
                    TextBox3.Text = ""
                    GridView1.Rows.Clear()
                    ComboBox1.Text = ""

                    End Using
                End If
                End Using

            End If

        Catch ex As Exception
            ' Any failure is reported here and the form keeps its contents so the user can retry.
            MessageBox.Show(Form.ActiveForm, "EXCEPTION " + ex.Message + vbCrLf)
            Return
        End Try

    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
