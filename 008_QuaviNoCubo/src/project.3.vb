' Edits and saves one project's settings from a Windows form. Two handlers send a test e-mail over
' SMTP using the form's sender, recipient, server, port and login fields. Two others pick a logo
' image, copy it into the images folder under StartupPath and record its name in the project's
' config INI, and another refills the recipient list from TXTs\alerta.txt. salvar validates the
' project name, stores it in the shared projeto, pasta and spath1 fields, and writes the form's
' values as keys under the projeto section of the INI at spath. On a normal start, for a new
' project, it then creates the project folders, starts a new instance on that project and ends
' this one, while projeto also names the image files written for the logo.
Imports DevExpress.XtraCharts
Imports System.IO
Imports System.IO.StringWriter
Imports System.Text
Imports Microsoft.VisualBasic
Imports System.Security.Cryptography
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Media
Imports System.Net
Imports System.Web
Imports DevExpress.XtraEditors

Partial Public Class project
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends a fixed "Alerta automático Cockpit" message from TextBox6 to the address in textbox7,
    ''' and does nothing at all, with no message, when either field is blank. Credentials are
    ''' attached only when TextBox10 holds non-blank text, with TextBox11 as the password. Otherwise
    ''' no credentials reach the server, since default credentials are switched off. Send failures
    ''' are shown by the inner Catch, while a bad address or port ends in the outer one.
    ''' </summary>
    Private Sub Button3_Click_1(sender As Object, e As EventArgs)
        Try
            Dim from As String
            Dim fto As String
            Dim fsubject As String
            Dim fbody As String
            from = TextBox6.Text
            fto = textbox7.Text
            fsubject = Trim("Alerta automático" + " " + "Cockpit")
            fbody = "Teste de alerta: " & projeto
            If from <> "" And fto <> "" Then
                Dim message As New MailMessage()
                message.From = New MailAddress(from)
                message.To.Add(fto)
                message.Priority = MailPriority.Normal
                message.IsBodyHtml = True
                message.Subject = fsubject
                message.Body = fbody
                message.SubjectEncoding = System.Text.Encoding.GetEncoding("UTF-8")
                message.BodyEncoding = System.Text.Encoding.GetEncoding("UTF-8")
                Dim mySmtp As New SmtpClient()
                ' The text is converted to Integer implicitly: "587" becomes 587, while blank or
                ' non-numeric text throws and ends in the outer Catch before anything is sent.
                mySmtp.Port = TextBox13.Text '587
                mySmtp.Host = TextBox9.Text ' "smtp-mail.outlook.com"

                mySmtp.UseDefaultCredentials = False
                If Trim(TextBox10.Text) <> "" Then
                    Dim myCred As New NetworkCredential(TextBox10.Text, TextBox11.Text)
                    mySmtp.Credentials = myCred
                End If
                Try
                    mySmtp.Send(message)
                    MessageBox.Show(ActiveForm, "E-mail enviado com sucesso !")
                Catch ex As Exception
                    MessageBox.Show(ActiveForm, "Ocorreram problemas no envio do e-mail. Error = " & ex.Message)
                End Try
                ' Dispose runs after either outcome of Send, because the inner Catch does not
                ' rethrow.
                message.Dispose()
            End If
        Catch ex As Exception
            MessageBox.Show(ActiveForm, "ERRO: " & ex.Message + vbCr + vbLf)
        End Try


    End Sub

    ''' <summary>
    ''' Checking CheckBox8 (saved as mantercheia) disables the two size boxes that salvar stores as
    ''' heightp (TextBox2) and widthp (TextBox12), and unchecking enables them again. Their text is
    ''' saved either way.
    ''' </summary>
    Private Sub CheckBox8_CheckedChanged(sender As Object, e As EventArgs)
        If CheckBox8.Checked Then
            TextBox2.Enabled = False
            TextBox12.Enabled = False
        Else
            TextBox2.Enabled = True
            TextBox12.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only shows where the .bat shortcut for txt is named under pastaprojeto and writes no file
    ''' itself. The message is suppressed when the command line contains "novoprojeto" in any letter
    ''' case. Example: txt "Vendas" shows the name \BATs\AtalhoBI_Vendas.bat.
    ''' </summary>
    Sub cria_atalho(txt As String)
        If InStr(LCase(commandline), "novoprojeto") = 0 Then
            MessageBox.Show(ActiveForm, "Atalhos criados em: " & pastaprojeto & vbCr & "com o nome: " & "\BATs\AtalhoBI_" & txt & ".bat")
        End If

    End Sub

    Private Sub Button4_Click_1(sender As Object, e As EventArgs) Handles Button4.Click

        ' The dialog is modal, so the list below is rebuilt only after fcadalerta closes and
        ' reflects alerta.txt as it stands then.
        fcadalerta.ShowDialog()
        textbox7.Items.Clear()
        Dim fpath As String = Application.StartupPath & "\TXTs\alerta.txt"
        If System.IO.File.Exists(fpath) Then
            Using objReader As New System.IO.StreamReader(fpath)
            ' Peek returns -1 at end of file, so an empty alerta.txt leaves the list empty and the
            ' INI value below is not used.
            Do While objReader.Peek() <> -1
                Dim txt As String = objReader.ReadLine()
                ' The second field is the address; a line without a ";" is skipped.
                Dim w() = Split(txt, ";")
                ' Example: the line "a;b;c" adds "b", and fields after the second are ignored.
                If UBound(w) > 0 Then textbox7.Items.Add(Trim(w(1)))
            Loop
            End Using
        Else
            ' With no alerta.txt, the single "destino" value from the INI at vpath is trimmed and
            ' added as one item, without splitting it.
            textbox7.Items.Add(Trim(INI.INIRead(vpath, projeto, "destino", "", False, False)))
        End If

    End Sub

    ''' <summary>
    ''' Sends a test message with the same fields that salvar stores. EnableSsl follows CheckBox32
    ''' (saved as ssl), and credentials from TextBox10 and TextBox11 are attached unless CheckBox33
    ''' (saved as semaut) is checked, so an empty login is still sent when that box is clear. Every
    ''' failure, from a blank address to a rejected send, is shown through the single Catch.
    ''' </summary>
    Private Sub Button3_Click_2(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            Dim from As String
            Dim fto As String
            Dim fsubject As String
            Dim fbody As String
            from = TextBox6.Text
            fto = textbox7.Text
            fsubject = Trim("Teste de email" & " " & "Cockpit")
            fbody = Trim("Teste de email: " & projeto)
            ' This constructor takes sender and recipient as strings, so a blank or malformed
            ' address throws here, before any connection is attempted.
            Dim message As New MailMessage(from, fto, fsubject, fbody)
            message.IsBodyHtml = True
            message.Priority = MailPriority.Normal
            Dim servidor As String
            servidor = TextBox9.Text
            Dim mySmtp As New SmtpClient(servidor) ' "smtp-mail.outlook.com"
            ' Same implicit conversion as in the other sender: text that is not a whole number
            ' throws before Send.
            mySmtp.Port = TextBox13.Text '587
            mySmtp.UseDefaultCredentials = False

            If CheckBox32.Checked Then
                mySmtp.EnableSsl = True
            End If

            If CheckBox33.Checked = False Then
                Dim myCred As New NetworkCredential(TextBox10.Text, TextBox11.Text)
                mySmtp.Credentials = myCred
            End If

            mySmtp.Send(message)
            MessageBox.Show(ActiveForm, "Teste realizado com sucesso.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Label3 receives the bare file name, which serves both as the copy's name in images and as
    ''' the logo2 value written to the INI.
    ''' </summary>
    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Open1.FileName = "*.bmp; *.jpg; *.png"
            If Open1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Label3.Text = Open1.SafeFileName
                Try
                    ' A failed copy that leaves no image of that name there is reported by the
                    ' outer Catch, and nothing is loaded or written.
                    System.IO.File.Copy(Open1.FileName, Application.StartupPath & "\images\" & Label3.Text, True)
                Catch ex As Exception
                    ' File.Copy throws, for instance, when the chosen file is already the one in
                    ' images. This check lets that case continue because the image is present.
                    If Not System.IO.File.Exists(Application.StartupPath & "\images\" & Label3.Text) Then Throw
                End Try

                ' Unlike Button1, both pictures load from the original location, not from the copy
                ' in images.
                PictureBox2.Load(Open1.FileName)
                form1.PictureBox1.Load(Open1.FileName)
                ' The section is TextBox1.Text, the name currently in the box, and the file sits
                ' under StartupPath, not the projeto and pastaprojeto that salvar uses.
                INI.INIWrite(Application.StartupPath & "\Configs\config_" & (projeto) & ".ini", TextBox1.Text, "logo2", Label3.Text, False)

            End If
        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Starts odbcad32.exe with the Windows system folder as working directory and returns at once.
    ''' Nothing is waited on, and a failed start throws to the caller because there is no handler
    ''' here.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs)
        Dim Process1 As New Process
        Process1.StartInfo.WorkingDirectory = Environment.GetFolderPath(Environment.SpecialFolder.System)
        Process1.StartInfo.FileName = "odbcad32.exe"
        Process1.Start()

    End Sub

    ''' <summary>
    ''' Picks the main logo. It copies the image into images under its own name, shows and records
    ''' that copy as logo1, and then stores a second copy named after the project, replacing any
    ''' older project image.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        Dim s As String

        Try
            Open1.FileName = "*.bmp; *.jpg; *.png"
            If Open1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Label3.Text = Open1.SafeFileName
                s = Open1.SafeFileName

                Try
                    System.IO.File.Copy(Open1.FileName, Application.StartupPath & "\images\" & s, True)
                Catch ex As Exception
                    If Not System.IO.File.Exists(Application.StartupPath & "\images\" & s) Then Throw
                End Try
                ' Loads the copy in images. A failed copy that left no image there was reported
                ' above, and logo1 is not written.
                PictureBox1.Load(Application.StartupPath & "\images\" & s)
                INI.INIWrite(Application.StartupPath & "\Configs\config_" & (projeto) & ".ini", TextBox1.Text, "logo1", s, False)
                ' Failures from here on are swallowed with no message, so logo1 can be saved while
                ' the project-named copy is missing.
                Try
                    Dim v As Integer
                    ' s becomes the extension with its dot, taken after the last "." in the full
                    ' path. Example: C:\img\logo.final.png gives s = ".png". With no dot, v is 0
                    ' and s keeps the bare file name.
                    v = InStrRev(Open1.FileName, ".")
                    If v > 0 Then
                        s = Mid(Open1.FileName, v)
                    End If

                    Try
                        ' Removes each earlier variant (.bmp, .jpg, .png, with and without "fill")
                        ' so one project image remains. The first delete that fails skips the rest
                        ' of this block without a message.
                        If System.IO.File.Exists(Application.StartupPath & "\images\" & projeto & ".bmp") Then
                            System.IO.File.Delete(Application.StartupPath & "\images\" & projeto & ".bmp")
                        End If
                        If System.IO.File.Exists(Application.StartupPath & "\images\" & projeto & ".jpg") Then
                            System.IO.File.Delete(Application.StartupPath & "\images\" & projeto & ".jpg")
                        End If
                        If System.IO.File.Exists(Application.StartupPath & "\images\" & projeto & ".png") Then
                            System.IO.File.Delete(Application.StartupPath & "\images\" & projeto & ".png")
                        End If
                        If System.IO.File.Exists(Application.StartupPath & "\images\" & projeto & "fill.bmp") Then
                            System.IO.File.Delete(Application.StartupPath & "\images\" & projeto & "fill.bmp")
                        End If
                        If System.IO.File.Exists(Application.StartupPath & "\images\" & projeto & "fill.jpg") Then
                            System.IO.File.Delete(Application.StartupPath & "\images\" & projeto & "fill.jpg")
                        End If
                        If System.IO.File.Exists(Application.StartupPath & "\images\" & projeto & "fill.png") Then
                            System.IO.File.Delete(Application.StartupPath & "\images\" & projeto & "fill.png")
                        End If
                    Catch ex As Exception
                    End Try

                    ' CheckBox4 is the box saved as imagedock "fill". Example: projeto "Vendas",
                    ' logo.jpg and CheckBox4 checked give images\Vendasfill.jpg, while unchecked
                    ' gives images\Vendas.jpg.
                    If CheckBox4.Checked Then
                        System.IO.File.Copy(Open1.FileName, Application.StartupPath & "\images\" & projeto & "fill" & s, True)
                    Else
                        System.IO.File.Copy(Open1.FileName, Application.StartupPath & "\images\" & projeto & s, True)
                    End If

                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' TextBox20 (saved as qhora) is made visible on any change, and it is enabled only while
    ''' CheckBox15 (saved as hora) is checked.
    ''' </summary>
    Private Sub CheckBox15_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox15.CheckedChanged
        TextBox20.Visible = True
        If CheckBox15.Checked Then
            TextBox20.Enabled = True
        Else
            TextBox20.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Validates, writes the form to the INI, and finishes according to whether the project is new
    ''' and how the program was started. A validation failure shows a message and returns before any
    ''' shared field or file changes.
    ''' </summary>
    Sub salvar()
        Dim pos As Integer

        ' Each character must be an ASCII letter, digit, "_" or "-". Example: "Vendas_2" passes,
        ' "Vendas 2" stops at the space and "Ação" stops at "ç". An empty name passes, since the
        ' loop never runs.
        For pos = 1 To Len(TextBox1.Text)
            If (Asc(Mid(TextBox1.Text, pos, 1)) >= 97 And Asc(Mid(TextBox1.Text, pos, 1)) <= 122) Or (Asc(Mid(TextBox1.Text, pos, 1)) >= 65 And Asc(Mid(TextBox1.Text, pos, 1)) <= 90) Or (Mid(TextBox1.Text, pos, 1) = "_") Or (Mid(TextBox1.Text, pos, 1) = "-") Or (Asc(Mid(TextBox1.Text, pos, 1)) >= 48 And Asc(Mid(TextBox1.Text, pos, 1)) <= 57) Then
            Else
                MessageBox.Show(ActiveForm, "Atenção, o nome do projeto nao pode conter acentos, espaços ou qualquer caracter especial!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        ' TextBox43 (saved as xdias) may be blank; any other value must pass IsNumeric.
        If Trim(TextBox43.Text) <> "" Then
            If Not IsNumeric(TextBox43.Text) Then
                MsgBox(acha_idioma("Valor deve ser numérico!", Nothing, 0))
                TextBox43.Focus()
                Exit Sub
            End If
        End If

        ' These shared fields change before any write, so later code sees the new name. spath1
        ' points at this project's config file under pastaprojeto, while the writes below go to
        ' spath.
        projeto = TextBox1.Text
        pasta = projeto
        spath1 = pastaprojeto & "\Configs\config_" & (projeto) & ".ini"

        Dim selectedoptions As String
        Dim i As Integer

        ' Joins the selected ListBox4 items with commas, so "A" and "B" give "A,B". A blank first
        ' item suppresses the following comma, because the separator is added only once the joined
        ' text is non-blank.
        selectedoptions = ""
        For i = 0 To ListBox4.SelectedItems.Count - 1
            If Trim(selectedoptions) <> "" Then
                selectedoptions = selectedoptions & ","
            End If

            selectedoptions = selectedoptions & ListBox4.SelectedItems(i)
        Next

        ' Nothing is written when no item is selected, so the previous menubionline value stays in
        ' the file.
        If Trim(selectedoptions) <> "" Then
            INI.INIWrite(spath, projeto, "menubionline", selectedoptions, False)
        End If

        ' A disabled name box marks an existing project, and only then is the full set of keys
        ' written. For a new project this branch writes only isweb.
        If TextBox1.Enabled = False Then
            Dim selectedoptions2 As String
            selectedoptions2 = ""
            ' Recipients are joined with ";", so "a" and "b" give "a;b". Unlike menubionline, this
            ' key is written even when nothing is selected, which clears it.
            For i = 0 To textbox7.SelectedItems.Count - 1
                If Trim(selectedoptions2) <> "" Then
                    selectedoptions2 = selectedoptions2 & ";"
                End If

                selectedoptions2 = selectedoptions2 & textbox7.SelectedItems(i)
            Next

            INI.INIWrite(spath, projeto, "origem", TextBox6.Text, False)
            INI.INIWrite(spath, projeto, "perm_query", TextBox23.Text, False)
            INI.INIWrite(spath, projeto, "perm_result", TextBox24.Text, False)
            INI.INIWrite(spath, projeto, "perm_msg", TextBox25.Text, False)
            ' These six keys (smsprovedor, smsquery, porta, servidor, login, senha) pass True as
            ' the last INIWrite argument, and all other keys pass False. A key added next to them
            ' does not inherit that flag.
            INI.INIWrite(spath, projeto, "smsprovedor", TextBox3.Text, True)
            INI.INIWrite(spath, projeto, "smsquery", TextBox15.Text, True)
            INI.INIWrite(spath, projeto, "destino", selectedoptions2, False)
            INI.INIWrite(spath, projeto, "porta", TextBox13.Text, True)
            INI.INIWrite(spath, projeto, "servidor", TextBox9.Text, True)
            INI.INIWrite(spath, projeto, "login", TextBox10.Text, True)
            INI.INIWrite(spath, projeto, "senha", TextBox11.Text, True)
            INI.INIWrite(spath, projeto, "widthp", TextBox12.Text, False)
            INI.INIWrite(spath, projeto, "heightp", TextBox2.Text, False)
            INI.INIWrite(spath, projeto, "heightpweb", TextBox34.Text, False)
            INI.INIWrite(spath, projeto, "reswidth", TextBox28.Text, False)
            INI.INIWrite(spath, projeto, "resheight", TextBox27.Text, False)
            INI.INIWrite(spath, projeto, "ndias", TextBox8.Text, False)
            INI.INIWrite(spath, projeto, "pdias", TextBox14.Text, False)

            INI.INIWrite(spath, projeto, "popup", ComboBox4.Text, False)
            ' Booleans go to INIWrite directly as Checked, while the IIf keys below store "sim",
            ' "nao" or an empty string. Code reading these keys must expect the matching form.
            INI.INIWrite(spath, projeto, "linhasalvar", CheckBox39.Checked, False)
            INI.INIWrite(spath, projeto, "tempoatualizacao", CheckBox43.Checked, False)

            INI.INIWrite(spath, projeto, "scriptografado", CheckBox50.Checked, False)

            INI.INIWrite(spath, projeto, "date230", TextBox33.Text, False)
            INI.INIWrite(spath, projeto, "xdias", TextBox43.Text, False)
            INI.INIWrite(spath, projeto, "datef30", TextBox40.Text, False)


            ' spath1 is reassigned here, so after an existing-project save it points at
            ' config1.ini rather than the project file. editarmanual is kept in that file under
            ' "section".
            spath1 = pastaprojeto & "\Configs\config1.ini"
            INI.INIWrite(spath1, "section", "editarmanual", CheckBox38.Checked, False)

            INI.INIWrite(spath, projeto, "caption", TextBox4.Text, False)

            INI.INIWrite(spath, projeto, "formatdate", LCase(ComboBox1.Text), False)
            INI.INIWrite(spath, projeto, "query_combo", TextBox5.Text, False)
            INI.INIWrite(spath, projeto, "qhora", TextBox20.Text, False)
            INI.INIWrite(spath, projeto, "ihora", TextBox21.Text, False)
            INI.INIWrite(spath, projeto, "fhora", TextBox22.Text, False)

            INI.INIWrite(spath, projeto, "ftexto", TextBox41.Text, False)
            INI.INIWrite(spath, projeto, "itexto", TextBox42.Text, False)
            INI.INIWrite(spath, projeto, "date2", CheckBox1.Checked, False)
            INI.INIWrite(spath, projeto, "wher_salvar", CheckBox28.Checked, False)
            INI.INIWrite(spath, projeto, "wher_texto", TextBox18.Text, False)
            INI.INIWrite(spath, projeto, "wher_dias", TextBox19.Text, False)
            INI.INIWrite(spath, projeto, "hora", CheckBox15.Checked, False)
            INI.INIWrite(spath, projeto, "datelimite", CheckBox11.Checked, False)
            INI.INIWrite(spath, projeto, "imagedock", IIf(CheckBox4.Checked, "fill", ""), False)
            INI.INIWrite(spath, projeto, "backup", CheckBox17.Checked, False)
            INI.INIWrite(spath, projeto, "invisivel", CheckBox18.Checked, False)
            INI.INIWrite(spath, projeto, "exportar", CheckBox25.Checked, False)
            INI.INIWrite(spath, projeto, "exportardashb", CheckBox36.Checked, False)

            INI.INIWrite(spath, projeto, "nalerta", CheckBox13.Checked, False)
            INI.INIWrite(spath, projeto, "okf", CheckBox21.Checked, False)

            INI.INIWrite(spath, projeto, "memoria", CheckBox37.Checked, False)

            INI.INIWrite(spath, projeto, "tipo_ppt", CheckBox26.Checked, False)

            INI.INIWrite(spath, projeto, "desativar", IIf(CheckBox9.Checked, "sim", ""), False)
            INI.INIWrite(spath, projeto, "full", IIf(CheckBox6.Checked, "sim", ""), False)
            INI.INIWrite(spath, projeto, "mantercheia", IIf(CheckBox8.Checked, "sim", ""), False)
            INI.INIWrite(spath, projeto, "telacheia", IIf(CheckBox7.Checked, "sim", ""), False)
            INI.INIWrite(spath, projeto, "F11", CheckBox19.Checked, False)
            INI.INIWrite(spath, projeto, "mesmoano", CheckBox42.Checked, False)
            INI.INIWrite(spath, projeto, "midiomas", CheckBox3.Checked, False)
            INI.INIWrite(spath, projeto, "patual", CheckBox2.Checked, False)
            INI.INIWrite(spath, projeto, "satual", CheckBox49.Checked, False)
            INI.INIWrite(spath, projeto, "aatual", CheckBox5.Checked, False)
            INI.INIWrite(spath, projeto, "ssl", CheckBox32.Checked, False)
            INI.INIWrite(spath, projeto, "semaut", CheckBox33.Checked, False)
            INI.INIWrite(spath, projeto, "atalhodatas", CheckBox31.Checked, False)
            INI.INIWrite(spath, projeto, "versao5", CheckBox20.Checked, False)
            INI.INIWrite(spath, projeto, "tdinamica", CheckBox22.Checked, False)
            INI.INIWrite(spath, projeto, "naomostrarF5", CheckBox23.Checked, False)
            INI.INIWrite(spath, projeto, "ajuda", IIf(CheckBox24.Checked, "nao", ""), False)
            INI.INIWrite(spath, projeto, "tutorial", IIf(CheckBox35.Checked, "nao", ""), False)

            INI.INIWrite(spath, projeto, "mprojeto", CheckBox10.Checked, False)
            INI.INIWrite(spath, projeto, "mfiltro", CheckBox12.Checked, False)
        Else
            INI.INIWrite(spath, projeto, "isweb", isweb, False)
        End If

        ' Written on every save that passes validation, in both branches above.
        INI.INIWrite(spath, projeto, "decripto", "True", False)

        Dim alias1 As String

        ' Runs for a new project or a novoprojeto start. CreateDirectory also creates missing
        ' parent folders and does not fail for folders that already exist.
        If TextBox1.Enabled Or InStr(LCase(commandline), "novoprojeto") > 0 Then
            System.IO.Directory.CreateDirectory(Application.StartupPath & "\" & pasta)
            System.IO.Directory.CreateDirectory(Application.StartupPath & "\" & pasta & "\ini")
            System.IO.Directory.CreateDirectory(Application.StartupPath & "\" & pasta & "\ini\TabPage1")
            System.IO.Directory.CreateDirectory(Application.StartupPath & "\" & pasta & "\Templates")
            INI.INIWrite(spath, projeto, "tabpages", "1", False)
            alias1 = "BI"
            Dim parameters As String()
            Dim j As Integer

            ' Scans the raw command line split on "/", and the last part containing "nomeaba" in
            ' any case sets the tab name. Mid from 9 drops the first eight characters, so
            ' "nomeaba=Vendas" gives "Vendas", and a trailing space before the next "/" is kept.
            ' With no such part the name stays "BI".
            parameters = Split(Command(), "/")
            For j = 0 To UBound(parameters)
                If InStr(LCase(parameters(j)), "nomeaba") > 0 Then
                    alias1 = Mid(parameters(j), 9)
                End If
            Next

            INI.INIWrite(spath, projeto, "tabpages1", alias1, False)
            INI.INIWrite(spath, projeto, "caption", TextBox4.Text, False)
            ' For a new project these set telacheia and mantercheia to "sim", even where the full
            ' branch above wrote other values.
            INI.INIWrite(spath, projeto, "telacheia", "sim", False)
            INI.INIWrite(spath, projeto, "mantercheia", "sim", False)
        End If


        ' Backs up the config file returned by form1.pconfig() to the same name plus "_bkp",
        ' overwriting the last backup. There is no handler here, so a failed copy propagates to
        ' the caller and the restart or close steps below do not run.
        System.IO.File.Copy(form1.pconfig(), form1.pconfig() & "_bkp", True)

        ' Only a normal start (no "novoprojeto" on the command line and vmenu False) restarts or
        ' reports. A novoprojeto start just closes this form.
        If InStr(LCase(commandline), "novoprojeto") = 0 And vmenu = False Then
            If TextBox1.Enabled Then
                MsgBox(acha_idioma("Projeto criado, será iniciado o projeto novo agora!", Nothing, 0))
                TextBox1.Enabled = False
                Dim Process1 As New Process
                Dim xtext As String
                Dim xtext1 As String
                xtext = commandline
                Dim v As Integer

                ' Keeps the command line up to and including its first "/" and appends the new
                ' name. Example: "arg /Antigo" gives "arg /Vendas". With no "/", v is 0 and the
                ' argument is only the name.
                v = InStr(xtext, "/")
                xtext1 = Mid(xtext, 1, v) & TextBox1.Text
                Process1.StartInfo.WorkingDirectory = pastaprojeto
                Process1.StartInfo.Arguments = xtext1
                ' isweb picks which of the two executables is started from pastaprojeto.
                If isweb Then
                    Process1.StartInfo.FileName = "quavinoCubo.exe"
                Else
                    Process1.StartInfo.FileName = "quavino.exe"
                End If
                ' End terminates this process as soon as the new one has started, so the new
                ' instance takes over.
                Process1.Start()
                End
                form1.Close()
            Else
                Status.Text = acha_idioma("Projeto salvo.", Nothing, 0)
            End If
        Else
            If InStr(LCase(commandline), "novoprojeto") > 0 Then
                Me.Close()
            End If
        End If

        ' Runs after the branches above, so with vmenu and flag1 both True the form closes even
        ' after an existing-project save.
        If vmenu = True And flag1 Then
            Me.Close()
        End If


    End Sub

End Class
