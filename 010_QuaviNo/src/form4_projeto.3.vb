' Event handlers for a project settings form. They send test e-mails over SMTP using the server,
' port, sender and credential fields. They fill the recipient lists from the project's
' TXTs\alerta.txt, or from an INI value when that file is absent. They also copy chosen logo
' images into the project's images folder and record the names in the project's config INI. Most
' paths are built on form1.pastaprojeto and keyed by projeto, so both must hold values before
' these handlers run.
Imports System.IO
Partial Public Class form4_projeto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' False by default, which makes cria_atalho pick quavino.exe.
    ''' </summary>
    Dim isweb As Boolean

    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Open1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents textbox7 As System.Windows.Forms.ListBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Sends an HTML-flagged alert test from TextBox6 to textbox7's current text, which for a
    ''' ListBox is the selected item.
    ''' </summary>
    Private Sub Button3_Click_1(sender As Object, e As EventArgs)
        Try
            Dim from As String
            Dim emailTo As String

            Dim tit1 As String
            Dim texto As String

            from = TextBox6.Text
            emailTo = textbox7.Text

            tit1 = Trim("Alerta automático Cockpit")
            texto = "Teste de alerta: " & projeto


            ' A blank sender or recipient skips the whole send silently, with no message to the
            ' user.
            If from <> "" And emailTo <> "" Then
                Dim Message As New System.Net.Mail.MailMessage

                Message.From = New System.Net.Mail.MailAddress(from)
                Message.To.Add(emailTo)
                Message.Priority = System.Net.Mail.MailPriority.Normal

                Message.IsBodyHtml = True
                Message.Subject = tit1
                Message.Body = texto


                Message.SubjectEncoding = System.Text.Encoding.GetEncoding("UTF-8")
                Message.BodyEncoding = System.Text.Encoding.GetEncoding("UTF-8")

                Dim Smtp As New System.Net.Mail.SmtpClient

                ' CInt throws on a blank or non-numeric port, and the outer Catch reports that as
                ' ERRO.
                Smtp.Port = CInt(TextBox13.Text)
                Smtp.Host = TextBox9.Text

                ' Credentials are attached only when a user name is entered; otherwise the server
                ' is contacted without authentication. Setting UseDefaultCredentials clears them, so it goes first.
                Smtp.UseDefaultCredentials = False
                If Trim(TextBox10.Text) <> "" Then
                    Smtp.Credentials = New System.Net.NetworkCredential(TextBox10.Text, TextBox11.Text)
                End If


                ' Send failures get their own message, so the outer handler only reports setup
                ' errors such as a malformed address or port.
                Try
                    Smtp.Send(Message)
                    MessageBox.Show(Form.ActiveForm, "E-mail enviado com sucesso !")
                Catch ex As Exception
                    MessageBox.Show(Form.ActiveForm, "Ocorreram problemas no envio do e-mail. Error = " & ex.Message)
                End Try
                Message.Dispose()
            End If
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, "ERRO: " & ex.Message & vbCrLf)
        End Try
    End Sub

    Private Sub CheckBox8_CheckedChanged(sender As Object, e As EventArgs)
        If CheckBox8.Checked Then
            ' A checked CheckBox8 locks both fields.
            TextBox2.Enabled = False
            TextBox12.Enabled = False
        Else
            TextBox2.Enabled = True
            TextBox12.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' For txt = "Vendas" the message points to \BATs\AtalhoBI_Vendas.bat under form1.pastaprojeto.
    ''' </summary>
    Public Sub cria_atalho(txt As String)
        Dim str As String = "quavino.exe"
        If isweb Then
            str = "quavinocubo.exe"
        End If

        Try
        Catch ex As Exception

        End Try
        ' LCase makes the match case-insensitive, and InStr returns 0 when novoprojeto is absent
        ' from the command line, so the confirmation appears only then.
        If InStr(LCase(Command()), "novoprojeto") = 0 Then
            MessageBox.Show(Form.ActiveForm, "Atalhos criados em: " & form1.pastaprojeto _
            & vbCr & "com o nome: \BATs\AtalhoBI_" _
            & txt & ".bat")
        End If
    End Sub

    ''' <summary>
    ''' Opens the alert dialog modally and reloads textbox7 and ListBox2 only after it returns, so
    ''' both lists reflect alerta.txt as the dialog left it.
    ''' </summary>
    Private Sub Button4_Click_1(sender As Object, e As EventArgs) Handles Button4.Click
        fcadalerta.ShowDialog()
        textbox7.Items.Clear()
        Dim pathemail As String = form1.pastaprojeto & "\TXTs\alerta.txt"
        If File.Exists(pathemail) Then
            Dim colunas() As String
            Dim objReader As StreamReader
            objReader = New System.IO.StreamReader(pathemail)
            ' Peek returns -1 at end of stream, so each line is read exactly once.
            Do While objReader.Peek() <> -1
                Dim linha As String
                linha = objReader.ReadLine
                colunas = Split(linha, ";")
                ' The second ';'-separated field of each line of alerta.txt, trimmed, is the
                ' recipient listed. A line with no ';' is skipped.
                If UBound(colunas) >= 1 Then textbox7.Items.Add(Trim(colunas(1)))
            Loop
            objReader.Close()
        Else
            ' Without the file, a single entry is read with vpath, projeto and the key destino,
            ' defaulting to an empty string.
            textbox7.Items.Add(Trim(INI.INIRead(vpath, projeto, "destino", "", False, False)))
        End If

        '----------------------------------------
        ListBox2.Items.Clear()
        ' Repeats the same parsing for ListBox2, reopening the file so both lists receive
        ' identical entries.
        pathemail = form1.pastaprojeto & "\TXTs\alerta.txt"
        If File.Exists(pathemail) Then
            Dim colunas() As String
            Dim objReader As StreamReader
            objReader = New System.IO.StreamReader(pathemail)
            Do While objReader.Peek() <> -1
                Dim linha As String
                linha = objReader.ReadLine
                colunas = Split(linha, ";")
                If UBound(colunas) >= 1 Then ListBox2.Items.Add(Trim(colunas(1)))
            Loop
            objReader.Close()
        Else
            ListBox2.Items.Add(Trim(INI.INIRead(vpath, projeto, "destino", "", False, False)))
        End If
    End Sub

    ''' <summary>
    ''' Unlike Button3_Click_1, SSL follows CheckBox32, and credentials are attached whenever
    ''' CheckBox33 is unchecked, even with a blank user name. Every error ends in the single Catch,
    ''' which shows only the exception text.
    ''' </summary>
    Private Sub Button3_Click_2(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            Dim emailTo As String
            Dim tit1 As String
            Dim texto As String

            Dim server As String
            Dim from As String


            from = TextBox6.Text
            emailTo = textbox7.Text

            tit1 = Trim("Teste de email Cockpit")
            texto = Trim("Teste de email: " & projeto)
            ' This constructor throws on an empty sender or recipient, so blank fields here
            ' produce an error message instead of a silent skip.
            Dim newMessage As New System.Net.Mail.MailMessage(from, emailTo, tit1, texto)
            newMessage.IsBodyHtml = True
            newMessage.Priority = System.Net.Mail.MailPriority.Normal
            server = TextBox9.Text
            ' The constructor argument sets the host, and the port from TextBox13 replaces the
            ' default.
            Dim smtps As New System.Net.Mail.SmtpClient(server)
            smtps.Port = CInt(TextBox13.Text)
            smtps.UseDefaultCredentials = False

            If CheckBox32.Checked Then
                smtps.EnableSsl = True
            End If
            If Not (CheckBox33.Checked) Then
                smtps.Credentials = New System.Net.NetworkCredential(TextBox10.Text, TextBox11.Text)
            End If
            smtps.Send(newMessage)
            MessageBox.Show(Form.ActiveForm, "Teste realizado com sucesso.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Second logo: copies the chosen image into images\ under its own name, shows it here and on
    ''' form1, and writes the name as logo2 under TextBox1.Text in
    ''' Configs\config_&lt;projeto&gt;.ini.
    ''' </summary>
    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Open1.FileName = "*.bmp; *.jpg; *.png"
            If Open1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Label3.Text = Open1.SafeFileName
                Try
                    ' A failed copy is ignored; the picture is loaded from the original location,
                    ' so the display and INI entry still update.
                    File.Copy(Open1.FileName, form1.pastaprojeto & "\images\" & Label3.Text, True)
                Catch ex As Exception

                End Try
                PictureBox2.Load(Open1.FileName)
                form1.PictureBox1.Load(Open1.FileName)
                Dim strCamConf As String = form1.pastaprojeto & "\Configs\config_" & projeto & ".ini"
                INI.INIWrite(strCamConf, TextBox1.Text, "logo2", Label3.Text, False)
            End If

        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Starts the Windows ODBC Data Source Administrator from the system folder.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs)
        Dim cmd As New Process()

        cmd.StartInfo.WorkingDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.System)
        cmd.StartInfo.FileName = "odbcad32.exe"
        cmd.Start()
    End Sub

    ''' <summary>
    ''' First logo. Unlike Button2, the preview loads from the copied file in images\, so a failed
    ''' copy makes Load throw. The outer Catch then shows the error before logo1 is written.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim strext As String
            Open1.FileName = "*.bmp; *.jpg; *.png"
            If Open1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Label3.Text = Open1.SafeFileName
                strext = Open1.SafeFileName

                Try
                    File.Copy(Open1.FileName, form1.pastaprojeto & "\images\" & strext, True)
                Catch ex As Exception

                End Try
                PictureBox1.Load(form1.pastaprojeto & "\images\" & strext)
                Dim strCamConf As String = form1.pastaprojeto & "\Configs\config_" & projeto & ".ini"
                INI.INIWrite(strCamConf, TextBox1.Text, "logo1", strext, False)
                Try

                    ' strext is reused. After logo1 is recorded it becomes the extension with its
                    ' dot: C:\pics\logo.PNG gives ".PNG". With no dot in the path it keeps the
                    ' full file name.
                    Dim l As Integer = InStrRev(Open1.FileName, ".")
                    If l > 0 Then
                        strext = Mid(Open1.FileName, l)
                    End If

                    ' The six older project images, plain or fill in bmp, jpg and png, are removed
                    ' first so the new copy does not sit beside one of them. Delete failures are
                    ' ignored and the copy still runs.
                    Try
                        If File.Exists(form1.pastaprojeto & "\images\" & projeto & ".bmp") Then
                            File.Delete(form1.pastaprojeto & "\images\" & projeto & ".bmp")
                        End If
                        If File.Exists(form1.pastaprojeto & "\images\" & projeto & ".jpg") Then
                            File.Delete(form1.pastaprojeto & "\images\" & projeto & ".jpg")
                        End If
                        If File.Exists(form1.pastaprojeto & "\images\" & projeto & ".png") Then
                            File.Delete(form1.pastaprojeto & "\images\" & projeto & ".png")
                        End If
                        If File.Exists(form1.pastaprojeto & "\images\" & projeto & "fill.bmp") Then
                            File.Delete(form1.pastaprojeto & "\images\" & projeto & "fill.bmp")
                        End If
                        If File.Exists(form1.pastaprojeto & "\images\" & projeto & "fill.jpg") Then
                            File.Delete(form1.pastaprojeto & "\images\" & projeto & "fill.jpg")
                        End If
                        If File.Exists(form1.pastaprojeto & "\images\" & projeto & "fill.png") Then
                            File.Delete(form1.pastaprojeto & "\images\" & projeto & "fill.png")
                        End If
                    Catch ex As Exception
                    End Try
                    ' CheckBox4 picks the target name. With projeto "Alpha" and ".png", checked
                    ' gives Alphafill.png and unchecked gives Alpha.png.
                    If CheckBox4.Checked Then
                        File.Copy(Open1.FileName, form1.pastaprojeto & "\images\" & projeto & "fill" & strext, True)
                    Else
                        File.Copy(Open1.FileName, form1.pastaprojeto & "\images\" & projeto & strext, True)
                    End If
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' TextBox20 becomes visible on the first change and stays so; only its Enabled state follows
    ''' CheckBox15 afterwards.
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
