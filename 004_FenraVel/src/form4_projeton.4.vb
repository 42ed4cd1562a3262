' Manages a project's settings screen: the alert recipient lists, a test e-mail over SMTP, the two
' logo images and one optional text field. The handlers share the project folder `pastaprojeto`,
' the project name `projeto` and the settings path `vpath`. The recipient lists are read from
' `TXTs\alerta.txt` when that file exists, otherwise from the INI key `destino`. The test mail
' sends to whatever text `TextBox7` shows. Chosen logos are copied into `images` and their file
' names recorded in `config_<projeto>.ini`, in the section named by `TextBox1`.
Imports System.IO
Imports DevExpress.XtraEditors.Controls

Partial Public Class form4_projeton
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Used as the process-wide certificate callback in `Button3_Click_2`. It accepts a server
    ''' certificate only when the framework reported no policy error at all, so an unknown issuer or
    ''' a wrong host name makes `Send` fail.
    ''' </summary>
    Public Function AcceptAllCertifications(sender As Object, certification As System.Security.Cryptography.X509Certificates.X509Certificate, chain As System.Security.Cryptography.X509Certificates.X509Chain, sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean
        Return sslPolicyErrors = System.Net.Security.SslPolicyErrors.None
    End Function

    Private Sub Button4_Click_1(sender As Object, e As EventArgs) Handles Button4.Click
        ' The dialog is modal, so the lists below are rebuilt only after it closes and show any
        ' edits made there.
        My.Forms.fcadalerta.ShowDialog()

        TextBox7.Items.Clear()
        Dim file As String = pastaprojeto & "\TXTs\alerta.txt"
        If IO.File.Exists(file) Then
            Using oRead1 As System.IO.StreamReader = New System.IO.StreamReader(file)
            Do While oRead1.Peek <> -1  ' -1 quando não há mais linhas a serem lidas
                ' Each line needs at least one ';'. The address is the text after the first one,
                ' and a line without it is skipped.
                Dim texto() As String = Split(oRead1.ReadLine(), ";")
                If texto.Length > 1 Then TextBox7.Items.Add(Trim(texto(1)))
            Loop

            oRead1.Close()
            End Using
        Else
            ' With no alert file, the list holds a single entry: the trimmed `destino` value from
            ' section `projeto` of `vpath`. That entry may be empty.
            TextBox7.Items.Add(Trim(INI.INIRead(vpath, projeto, "destino", "", False, False)))
        End If
        Listbox2.Items.Clear()
        Dim arquivo As String
        arquivo = pastaprojeto & "\TXTs\alerta.txt"
        If IO.File.Exists(arquivo) Then
            Using oRead2 As System.IO.StreamReader = New System.IO.StreamReader(arquivo)

            Do While oRead2.Peek <> -1  ' -1 quando não há mais linhas a serem lidas
                Dim texto() As String = Split(oRead2.ReadLine(), ";")
                If texto.Length > 1 Then Listbox2.Items.Add(Trim(texto(1)))
            Loop

            oRead2.Close()
            End Using

        Else
            Listbox2.Items.Add(Trim(INI.INIRead(vpath, projeto, "destino", "", False, False)))
        End If
    End Sub

    Private Sub Button3_Click_2(sender As Object, e As EventArgs) Handles Button3.Click

        Try
            ' Configurações do servidor SMTP
            Dim smtpFrom As String = TextBox6.Text
            ' The recipient is the combo text, not the selected list item. An empty or malformed
            ' address makes `MailMessage` throw, which the `Catch` reports.
            Dim smtpTo As String = TextBox7.Text
            Dim subject As String = Trim("Teste de email Cockpit")
            Dim body As String = Trim("Teste de email: " & projeto)

            ' Cria mensagem de e-mail
            Using mail As New System.Net.Mail.MailMessage(smtpFrom, smtpTo, subject, body)
            ' The body is sent as HTML, so any markup in the project name is interpreted.
            mail.IsBodyHtml = True
            mail.Priority = System.Net.Mail.MailPriority.Normal
            ' Configura cliente SMTP

            Using smtpClient As New System.Net.Mail.SmtpClient(TextBox9.Text)
            ' A non-numeric port throws here, before any connection is tried. The error message is
            ' shown by the `Catch`.
            smtpClient.Port = CInt(TextBox13.Text)
            smtpClient.UseDefaultCredentials = False
            ' When unchecked, `EnableSsl` keeps its default rather than being set to `False`.
            If CheckBox32.Checked Then
                smtpClient.EnableSsl = True   ' se não estiver criando mudar esta linha para False e tentar novamente
            End If

            ' Both `ServicePointManager` settings apply to the whole process, so later connections
            ' made elsewhere in the program use them too.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
            System.Net.ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf AcceptAllCertifications)


            ' When `CheckBox33` is checked, no credentials are set. Because
            ' `UseDefaultCredentials` is `False`, the message is then sent without authentication.
            If CheckBox33.Checked = False Then
                smtpClient.Credentials = New Net.NetworkCredential(TextBox10.Text, TextBox11.Text)
            End If

            smtpClient.Send(mail)
            End Using
            End Using

            MessageBox.Show(Form.ActiveForm, "Teste realizado com sucesso.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            ' The pattern is placed in the dialog's file-name box as starting text.
            Open1.FileName = "*.bmp; *.jpg; *.png"
            If Open1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Label3.Text = Open1.SafeFileName
                Try
                    ' An existing image with the same name is overwritten. A failed copy that
                    ' leaves no image of that name there is reported by the outer Catch, and
                    ' nothing is loaded or written.
                    IO.File.Copy(Open1.FileName, pastaprojeto & "\images\" & Label3.Text, True)
                Catch ex As Exception
                    ' When the copy fails but a file of that name already exists in `images`, the
                    ' handler continues and uses that existing file.
                    If Not File.Exists(pastaprojeto & "\images\" & Label3.Text) Then Throw
                End Try
                ' Both previews load from the file the user picked, not from the copy in `images`.
                PictureBox2.Load(Open1.FileName)
                PictureBox1.Load(Open1.FileName)
                ' Records the logo under key `logo2`. `Button1_Click_1` uses `logo1` in the same
                ' section.
                INI.INIWrite(pastaprojeto & "\Configs\config_" & projeto & ".ini", TextBox1.Text, "logo2", Label3.Text, False)
            End If


        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        Try


            Open1.FileName = "*.bmp; *.jpg; *.png"
            If Open1.ShowDialog() = Windows.Forms.DialogResult.OK Then


                Label3.Text = Open1.SafeFileName

                Dim fileName As String = Open1.SafeFileName

                Try
                    ' A failed copy that leaves no image of that name there is passed on here.
                    ' The outer Catch then reports the error, and logo1 is not written.
                    IO.File.Copy(Open1.FileName, pastaprojeto & "\images\" & fileName, True)
                Catch ex As Exception
                    ' Same rule as `Button2_Click`: the handler goes on when an image of that name
                    ' is already there.
                    If Not File.Exists(pastaprojeto & "\images\" & fileName) Then Throw
                End Try

                ' Unlike `Button2_Click`, this preview loads the copied file.
                PictureBox1.Load(pastaprojeto & "\images\" & fileName)

                ' The INI write happens before the cleanup below, so a cleanup failure never
                ' undoes it.
                INI.INIWrite(pastaprojeto & "\Configs\config_" & projeto & ".ini", TextBox1.Text, "logo1", fileName, False)

                Try
                    Dim posicao As Integer
                    posicao = InStr(Open1.FileName, ".")
                    If posicao > 0 Then fileName = Mid(Open1.FileName, posicao)
                    Try

                        ' Removes older project-named logos but keeps the one just chosen,
                        ' compared case-insensitively. For example, with `projeto` "Alfa" and the
                        ' choice "alfa.PNG", "Alfa.png" stays while "Alfa.bmp" and "Alfa.jpg" are
                        ' deleted.
                        If File.Exists(pastaprojeto & "\images\" & projeto & ".bmp") AndAlso Not String.Equals(projeto & ".bmp", Label3.Text, StringComparison.OrdinalIgnoreCase) Then
                            File.Delete(pastaprojeto & "\images\" & projeto & ".bmp")
                        End If
                        If File.Exists(pastaprojeto & "\images\" & projeto & ".jpg") AndAlso Not String.Equals(projeto & ".jpg", Label3.Text, StringComparison.OrdinalIgnoreCase) Then
                            File.Delete(pastaprojeto & "\images\" & projeto & ".jpg")
                        End If
                        If File.Exists(pastaprojeto & "\images\" & projeto & ".png") AndAlso Not String.Equals(projeto & ".png", Label3.Text, StringComparison.OrdinalIgnoreCase) Then
                            File.Delete(pastaprojeto & "\images\" & projeto & ".png")
                        End If
                        ' The "fill" variants are deleted whenever they exist, with no check
                        ' against the chosen name.
                        If File.Exists(pastaprojeto & "\images\" & projeto & "fill.bmp") Then
                            File.Delete(pastaprojeto & "\images\" & projeto & "fill.bmp")
                        End If
                        If File.Exists(pastaprojeto & "\images\" & projeto & "fill.jpg") Then
                            File.Delete(pastaprojeto & "\images\" & projeto & "fill.jpg")
                        End If
                        If File.Exists(pastaprojeto & "\images\" & projeto & "fill.png") Then
                            File.Delete(pastaprojeto & "\images\" & projeto & "fill.png")
                        End If

                    Catch ex As Exception
                    End Try


                Catch ex As Exception
                End Try
            End If

        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' `TextBox20` becomes visible on the first change, either way, and stays visible afterwards.
    ''' After that, only its enabled state follows the check box.
    ''' </summary>
    Private Sub CheckBox15_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox15.CheckedChanged
        TextBox20.Visible = True
        If (CheckBox15.Checked = True) Then
            TextBox20.Enabled = True
        Else
            TextBox20.Enabled = False
        End If
    End Sub
End Class
