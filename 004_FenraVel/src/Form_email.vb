' Composes a support e-mail and sends it over SMTP from a Windows form. On load, the sender field
' is filled from the project's INI section and a one-column attachment grid is built. The link
' adds chosen file paths to that grid. The send button builds the message from the category,
' subject and body, then attaches each grid path. It reads the server, login, password, SSL and
' port from the same INI section, sends, and then resets the fields.
Imports System.Net.Mime
Imports System.Net
Imports System.Windows.Forms

Public Class Form_email


    Private Sub Form_email_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim config As String = pconfig()
        TextBox2.Text = INI.INIRead(config, projeto, "origem", "", False, False)
        ComboBox1.SelectedIndex = 0
        ' The grid is rebuilt with a single column because the send code reads each attachment
        ' path from Cells(0). The width leaves 50 pixels spare.
        GridView1.AutoGenerateColumns = False
        GridView1.Rows.Clear()
        GridView1.Columns.Clear()
        GridView1.Columns.Add("arquivo", "Anexo")
        GridView1.Columns(0).Width = GridView1.Width - 50
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The pattern is only a default file name. Whatever file the user picks replaces it.
        Open1.FileName = ("*.bmp; *.jpg; *.png")
        If Open1.ShowDialog() = DialogResult.OK AndAlso Open1.FileName <> "" Then
            Dim row As String() = New String() {Trim(Open1.FileName)}
            GridView1.Rows.Add(row)
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim config As String = pconfig()
        Try
            Dim titulo As String
            Dim msg As String
            Dim para As String
            Dim origem As String
            Dim destino As String

            ' If the combo box shows "A" and the subject box holds "B", the subject becomes "A:
            ' B".
            titulo = ComboBox1.Text & ": " & TextBox1.Text

            msg = TextBox3.Text
            para = "suportetecnico@empresa.example"
            origem = TextBox2.Text
            ' When the sender field is empty, nothing is built or sent and no message is shown.
            If origem <> "" And para <> "" Then
                Dim x As Integer
                destino = para
                ' The recipient text is split on semicolons, so "a;b;c" gives To "a" and CC "b"
                ' and "c". With no semicolon, UBound is 0 and the whole string stays as To.
                Dim SemiPonto = Split(para, ";")
                If UBound(SemiPonto) > 0 Then
                    For x = 0 To UBound(SemiPonto)
                        If x = 0 Then
                            destino = SemiPonto(x)
                        End If
                    Next
                End If
                Using Mens As New Mail.MailMessage(origem, destino, titulo, msg)
                If UBound(SemiPonto) > 0 Then
                    For x = 0 To UBound(SemiPonto)
                        If x > 0 Then
                            Mens.CC.Add(SemiPonto(x))
                        End If
                    Next
                End If

                Dim view As Mail.AlternateView
                view = Mail.AlternateView.CreateAlternateViewFromString(msg & "<br/><br/><img src=cid:companylogo>", Nothing, System.Net.Mime.MediaTypeNames.Text.Html)
                Mens.IsBodyHtml = True
                Mens.Priority = System.Net.Mail.MailPriority.Normal

                Dim servidor As String
                servidor = INI.INIRead(config, projeto, "servidor", "", True, False)

                ' An empty server setting skips sending, attaching and resetting without any
                ' notice.
                If Trim(servidor) <> "" Then
                    Using cliente As New Mail.SmtpClient(servidor)
                    cliente.UseDefaultCredentials = False
                    ' Credentials are set only when a login is configured. SSL is read only inside
                    ' this branch and must equal exactly "True".
                    If Trim(INI.INIRead(config, projeto, "login", "", True, False)) <> "" Then
                        Dim login_servidor As New System.Net.NetworkCredential(INI.INIRead(config, projeto, "login", "", True, False), INI.INIRead(config, projeto, "senha", "", True, False))
                        cliente.Credentials = login_servidor
                        If Trim(INI.INIRead(config, projeto, "ssl", "False", False, False)) = "True" Then cliente.EnableSsl = True
                    End If

                    For Each Row As DataGridViewRow In GridView1.Rows
                        Dim Anexado As New Mail.Attachment(CType(Row.Cells(0).Value, String)) 'criando o Attachment com o arquivo
                        Mens.Attachments.Add(Anexado)
                    Next

                    ' Port 587 applies when the key is missing. A non-numeric value makes CInt
                    ' throw, which the Catch below handles.
                    cliente.Port = CInt(INI.INIRead(config, projeto, "porta", "587", True, False))
                    cliente.Send(Mens) 'método de envio 
                    MessageBox.Show(Form.ActiveForm, "E-mail enviado com sucesso!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information) 'alerta
                    TextBox1.Text = ""
                    ' The sender is refilled from the INI rather than cleared.
                    TextBox2.Text = INI.INIRead(config, projeto, "origem", "", False, False)
                    TextBox3.Text = ""
                    GridView1.Rows.Clear()
                    ComboBox1.Text = ""
                    End Using
                End If
                End Using
            End If
        Catch ex As Exception
            ' Any failure, such as an unreadable attachment path or an SMTP error, lands here with
            ' the fields untouched, so the user can retry.
            MessageBox.Show(Form.ActiveForm, "EXCEPTION " & ex.Message & vbNewLine)
        End Try
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
