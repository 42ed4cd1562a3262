' Handles the actions of a project settings form: sending a test e-mail through the SMTP server
' typed into the form, filling the alert recipient lists from the project's alert file, and
' choosing logo images that are copied into the project's images folder and recorded in the
' project config INI. Every handler builds its paths from the shared project folder pastaprojeto
' and project name projeto, as TXTs\alerta.txt, Configs\config_<projeto>.ini and images\. The logo
' handlers copy the picked file first and only then load it and write the INI. Button4 reads the
' alert file only after the alert dialog closes.
Imports System.IO
Imports devart.data
Imports System.Net.Mail

Partial Public Class form4_projeton
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Not attached to Button3: its test message is Button3_Click_2's, which honours the SSL and
    ''' no-credentials boxes, so one click sends one message.
    ''' </summary>
    Private Sub Button3_Click_1(sender As Object, e As EventArgs)
        Try
            Dim configfile, strerr, body As String
            Dim assunto As String

            Dim from As String = TextBox6.Text
            Dim htmlstr As String
            Dim destin As String
            Dim smtp As String


            destin = textbox7.Text
            assunto = Trim("Alerta automático Cockpit")
            body = "Teste de alerta: " & projeto
            ' Both addresses must be non-empty; otherwise nothing is sent and no message appears.
            If from <> "" And destin <> "" Then
                Dim mail As New System.Net.Mail.MailMessage()
                mail.From = New System.Net.Mail.MailAddress(from)
                mail.To.Add(destin)
                mail.Priority = MailPriority.Normal
                mail.IsBodyHtml = True

                mail.Subject = assunto
                mail.Body = body
                mail.SubjectEncoding = System.Text.Encoding.GetEncoding("UTF-8")
                mail.BodyEncoding = System.Text.Encoding.GetEncoding("UTF-8")
                Dim cliente_smtp As New System.Net.Mail.SmtpClient
                ' The port text is converted implicitly, so non-numeric text throws and is
                ' reported by the outer Catch with the "ERRO:" prefix.
                cliente_smtp.Port = TextBox13.Text
                cliente_smtp.Host = TextBox9.Text
                ' Before the credentials: setting UseDefaultCredentials clears them.
                cliente_smtp.UseDefaultCredentials = False
                ' A blank user name sends no credentials at all, and the password box is then
                ' ignored.
                If (Trim(TextBox10.Text) <> "") Then
                    cliente_smtp.Credentials = New Net.NetworkCredential(TextBox10.Text, TextBox11.Text)
                End If
                ' The inner Try gives a send failure its own message, and the message is still
                ' disposed afterwards.
                Try
                    cliente_smtp.Send(mail)
                    MessageBox.Show(Form.ActiveForm, "E-mail enviado com sucesso !")
                Catch ex As System.Exception
                    MessageBox.Show(Form.ActiveForm, "Ocorreram problemas no envio do e-mail. Error = " & ex.Message)
                End Try
                mail.Dispose()

            End If
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, "ERRO: " & ex.Message & vbCrLf)
        End Try
    End Sub
    ''' <summary>
    ''' Sets exe to quavinocubo.exe when isweb is set. Unless the command line asks for a new
    ''' project, it tells the user the folder and BAT name of the shortcut for txt.
    ''' </summary>
    Sub cria_atalho(txt As String)
        Dim exe As String = "quavino.exe"

        If isweb Then exe = "quavinocubo.exe"
        Try
        Catch ex As Exception

        End Try
        ' LCase makes the match case-insensitive, and InStr returns 0 when the text is absent, so
        ' the message appears only when "novoprojeto" is nowhere in the arguments.
        If InStr(LCase(Command()), "novoprojeto") = 0 Then

            MessageBox.Show(Form.ActiveForm, "Atalhos criados em: " & pastaprojeto & vbCr & "com o nome: \BATs\AtalhoBI_" & txt & ".bat")
        End If
    End Sub

    ''' <summary>
    ''' Both textbox7 and ListBox2 are rebuilt from the same source with the same parsing. With no
    ''' alert file, each gets one entry: the "destino" key of section projeto in vpath.
    ''' </summary>
    Private Sub Button4_Click_1(sender As Object, e As EventArgs) Handles Button4.Click
        fcadalerta.ShowDialog()
        textbox7.Items.Clear()
        Dim arquivo As String
        arquivo = pastaprojeto & "\TXTs\alerta.txt"
        If File.Exists(arquivo) Then
            Dim Reader1 As New System.IO.StreamReader(arquivo)
            ' Peek returns -1 at the end of the stream. An existing but empty file leaves both
            ' lists empty, with no INI fallback.
            While Reader1.Peek <> -1
                Dim txt As String
                txt = Reader1.ReadLine
                Dim parts() As String
                ' The text after the first ";" is the address; a line without one is skipped.
                parts = Split(txt, ";")
                ' For example, the line "x ; y ; z" adds "y". Only the second field is used.
                If UBound(parts) >= 1 Then textbox7.Items.Add(Trim(parts(1)))
            End While
            Reader1.Close()
        Else
            textbox7.Items.Add(Trim(INIRead(vpath, projeto, "destino", "", False, False)))
        End If
        ListBox2.Items.Clear()
        arquivo = pastaprojeto & "\TXTs\alerta.txt"
        If File.Exists(arquivo) Then
            Dim Reader1 As New System.IO.StreamReader(arquivo)
            While Reader1.Peek <> -1
                Dim txt As String
                txt = Reader1.ReadLine
                Dim parts() As String
                parts = Split(txt, ";")
                If UBound(parts) >= 1 Then ListBox2.Items.Add(Trim(parts(1)))

            End While
            Reader1.Close()
        Else
            ListBox2.Items.Add(Trim(INIRead(vpath, projeto, "destino", "", False, False)))
        End If
    End Sub

    ''' <summary>
    ''' The MailMessage constructor checks both addresses, so an empty or malformed sender or
    ''' recipient throws before any connection is made, and the Catch shows that error.
    ''' </summary>
    Private Sub Button3_Click_2(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            Dim configfile, strerr, body As String
            Dim assunto As String
            Dim message As System.Net.Mail.MailMessage
            Dim mailer As SmtpClient

            configfile = pastaprojeto & "\Configs\config_" & projeto & ".ini"

            Dim smtp, from, destin As String
            Dim from1 As String
            Dim result As Integer
            smtp = configfile
            from = TextBox6.Text
            destin = textbox7.Text
            assunto = Trim("Teste de email Cockpit")

            body = Trim("Teste de email: " & projeto)


            message = New System.Net.Mail.MailMessage(from, destin, assunto, body)

            message.IsBodyHtml = True
            message.Priority = System.Net.Mail.MailPriority.Normal
            ' The host comes from TextBox9 through the constructor. The port follows the same
            ' implicit text conversion as the other handler.
            mailer = New System.Net.Mail.SmtpClient(TextBox9.Text) ' criar o ambiente email
            mailer.Port = TextBox13.Text
            mailer.UseDefaultCredentials = False

            ' Leaving the box unchecked keeps the client's default of no SSL.
            If CheckBox32.Checked Then
                mailer.EnableSsl = True
            End If

            ' ServicePointManager is process-wide, so this limits every later connection in the
            ' application to TLS 1.2, not just this send.
            Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
            ' A checked CheckBox33 means no credentials, and with UseDefaultCredentials off the
            ' message is sent unauthenticated.
            If CheckBox33.Checked = False Then
                mailer.Credentials = New Net.NetworkCredential(TextBox10.Text, TextBox11.Text)
            End If

            mailer.Send(message)


            MessageBox.Show(Form.ActiveForm, "Teste realizado com sucesso.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the second logo. The picked file is copied into images under its own name, shown on
    ''' this form and on form1, and its name is stored as logo2.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            ' No Filter is set, so this pattern only appears as the initial file name in the
            ' dialog.
            Open1.FileName = "*.bmp; *.jpg; *.png"

            If Open1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Label3.Text = Open1.SafeFileName
                Try
                    ' A failed copy that leaves no image of that name there is reported by the
                    ' outer Catch, and nothing is loaded or written.
                    File.Copy(Open1.FileName, pastaprojeto & "\images\" & Label3.Text, True)
                Catch ex As Exception
                    ' Copying a file onto itself, such as one picked from the images folder,
                    ' throws. The error is ignored when a file of that name is already there.
                    If Not File.Exists(pastaprojeto & "\images\" & Label3.Text) Then Throw
                End Try
                PictureBox2.Load(Open1.FileName)
                form1.PictureBox1.Load(Open1.FileName)

                Dim configfile As String
                configfile = pastaprojeto & "\Configs\config_" & projeto & ".ini"
                ' The INI section is whatever TextBox1 holds, while the file itself is named after
                ' projeto.
                INIWrite(configfile, TextBox1.Text, "logo2", Label3.Text, False)
            End If

        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the main logo. After storing logo1 it also keeps a copy named after the project, in
    ''' plain or "fill" form.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Open1.FileName = "*.bmp; *.jpg; *.png"

            If Open1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Label3.Text = Open1.SafeFileName
                Dim logotipo As String = Open1.SafeFileName
                Try
                    File.Copy(Open1.FileName, pastaprojeto & "\images\" & logotipo, True)
                Catch ex As Exception
                    If Not File.Exists(pastaprojeto & "\images\" & logotipo) Then Throw
                End Try

                ' Loads the copy. A failed copy that left no image there was reported, and logo1
                ' is not written.
                PictureBox1.Load(pastaprojeto & "\images\" & logotipo)

                Dim configfile As String
                configfile = pastaprojeto & "\Configs\config_" & projeto & ".ini"
                INIWrite(configfile, TextBox1.Text, "logo1", logotipo, False)
                ' Any failure from here on is silently ignored, since logo1 is already saved and
                ' shown.
                Try

                    ' The extension includes its dot, as in "C:\a\logo.png" giving ".png". Without
                    ' a dot, logotipo keeps the whole file name.
                    Dim posp As Integer = InStrRev(Open1.FileName, ".")
                    If posp > 0 Then
                        logotipo = Mid(Open1.FileName, posp)
                    End If
                    ' Clears every earlier bmp, jpg and png copy, plain or fill, so only the one
                    ' written below remains. Deletion errors are ignored.
                    Try
                        If File.Exists(pastaprojeto & "\images\" & projeto & ".bmp") Then File.Delete(pastaprojeto & "\images\" & projeto & ".bmp")
                        If File.Exists(pastaprojeto & "\images\" & projeto & ".jpg") Then File.Delete(pastaprojeto & "\images\" & projeto & ".jpg")
                        If File.Exists(pastaprojeto & "\images\" & projeto & ".png") Then File.Delete(pastaprojeto & "\images\" & projeto & ".png")
                        If File.Exists(pastaprojeto & "\images\" & projeto & "fill.bmp") Then File.Delete(pastaprojeto & "\images\" & projeto & "fill.bmp")
                        If File.Exists(pastaprojeto & "\images\" & projeto & "fill.jpg") Then File.Delete(pastaprojeto & "\images\" & projeto & "fill.jpg")
                        If File.Exists(pastaprojeto & "\images\" & projeto & "fill.png") Then File.Delete(pastaprojeto & "\images\" & projeto & "fill.png")

                    Catch ex As Exception

                    End Try
                    ' For project P and a ".jpg" pick, a checked CheckBox4 writes
                    ' images\Pfill.jpg; otherwise it writes images\P.jpg.
                    If CheckBox4.Checked Then
                        File.Copy(Open1.FileName, pastaprojeto & "\images\" & projeto & "fill" & logotipo, True)
                    Else
                        File.Copy(Open1.FileName, pastaprojeto & "\images\" & projeto & logotipo, True)

                    End If
                Catch ex As Exception

                End Try

            End If

        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' TextBox20 is made visible the first time either way and stays visible. Only its enabled
    ''' state follows CheckBox15.
    ''' </summary>
    Private Sub CheckBox15_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox15.CheckedChanged
        TextBox20.Visible = True
        If CheckBox15.Checked Then
            TextBox20.Enabled = True
        Else
            TextBox20.Enabled = False
        End If
    End Sub
End Class
