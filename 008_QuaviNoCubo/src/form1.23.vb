' Prints or emails a screenshot of the form, runs the chart style wizard, and builds a table of
' the highest number seen for each name prefix in a settings file, plus small lookup helpers. The
' print and email paths both call criaimagem first and then use a fixed image file under
' pastaprojeto\temp. The email path reads its settings through INIRead from the pconfig() file and
' the user's section. monta_db fills the shared db table (rows of prefix and number) and
' verifica_db only reads it, so monta_db must run before verifica_db.
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.IO
Imports System.Net.Dns

Imports System.Security.Cryptography
Imports System.Text
Imports System.Drawing.Text

Imports System.Drawing.Drawing2D
Imports System.Data.Common
Imports Devart.Data.SapHana

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars.Docking
Imports DevExpress.Utils
Imports DevExpress.XtraBars

Imports DevExpress.XtraNavBar
Imports DevExpress.XtraTab
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraBars.Controls
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraCharts
Imports System.Runtime.CompilerServices
Imports DevExpress.XtraPrinting

Partial Public Class form1
    Inherits System.Windows.Forms.Form

    Public Sub imprimir()

        ' criaimagem(1, "") is called before the BMP path below is handed to the shell, so that
        ' call must come first.
        criaimagem(1, "")

        Try
            Dim pProcess As New System.Diagnostics.Process
            With pProcess.StartInfo
                .UseShellExecute = True
                .Verb = "print"
                .WindowStyle = ProcessWindowStyle.Hidden
                .FileName = pastaprojeto + "\temp\MelleTecBI.bmp"
            End With
            ' Process.Start with the "print" verb returns once the shell has the file, so the
            ' success message means the print was launched, not that it finished.
            pProcess.Start()

            MessageBox.Show(Form.ActiveForm, acha_idioma("Tela impressa!", Nothing, 0), projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, acha_idioma("Ocorreu um erro ao imprimir a tela: ", Nothing, 0) & ex.Message, projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub ToolStripMenuItem28_Click(sender As Object, e As EventArgs)
        ' With no argument n is -1, the interactive path in email.
        email()
    End Sub


    ''' <summary>
    ''' n picks the mode: -1 tries the user's saved settings and falls back to prompts, 4 is set
    ''' when saved settings are complete, and any other value reads the recipients and title from
    ''' the command line and closes the form afterwards.
    ''' </summary>
    Sub email(Optional n As Integer = -1)

        Try

            Dim spath0 = pconfig()
            Dim titulo As String = "", texto As String = "", emaild As String = "", remetente As String = ""
            Dim abas() As String, emails As String = "", txtabas As String = ""

            If n = -1 Then

                ' The section is the login plus "_email", so login "user1" reads "[user1_email]";
                ' a blank login reads "[_email]".
                Dim s As String = xlogin & "_email"
                If Trim(xlogin) = "" Then s = "_email"

                titulo = INIRead(spath, s, "titulo")
                texto = INIRead(spath, s, "texto")
                emails = INIRead(spath, s, "emails")
                emaild = emails
                txtabas = INIRead(spath, s, "abas")
                ' A tab list "A;B" becomes two entries, each turned into "tabpage" plus the number
                ' acha_tabn returns for that name.
                abas = Split(txtabas, ";")

                For i = 0 To UBound(abas)
                    abas(i) = "tabpage" & acha_tabn(abas(i))
                Next

                ' All three of recipients, title and tabs must be non-blank for the saved settings
                ' to be used; otherwise n stays -1 and the user is prompted.
                If Trim(emails) <> "" And Trim(titulo) <> "" And Trim(txtabas) <> "" Then
                    n = 4
                    remetente = INIRead(spath0, projeto, "origem", "", False, False)
                    Me.Tag = "email"
                End If

            End If


            If n = -1 Then

                titulo = InputBox(acha_idioma("Titulo do e-mail: ", Nothing, 0), "", acha_idioma("Tela ", Nothing, 0) & Me.Text & acha_idioma(" em ", Nothing, 0) & Now)
                texto = InputBox(acha_idioma("Texto do e-mail: ", Nothing, 0))
                emaild = InputBox(acha_idioma("Destinatário do e-mail: ", Nothing, 0))

                remetente = INIRead(spath0, projeto, "origem", "", False, False)

            Else

                If n <> 4 Then

                    remetente = INIRead(spath0, projeto, "origem", "", True, False)

                    ' The command line is split on "/"; the part holding "enviaemail:" (any case)
                    ' is split on "=" into field 1 tabs separated by ";", field 2 recipients and
                    ' field 3 title. With fewer fields the index fails and the outer Catch shows
                    ' the error.
                    Dim params = Split(commandline, "/")
                    For i = 0 To UBound(params)

                        If InStr(LCase(params(i)), "enviaemail:") > 0 Then

                            Dim emaildest() = Split(params(i), "=")
                            ' Exit For leaves after the first pass, so this loop runs once.
                            For j = 0 To UBound(emaildest)
                                abas = Split(emaildest(1), ";")
                                emaild = emaildest(2)
                                titulo = Trim(emaildest(3))
                                texto = "Email automático emitido em: " & Now
                                Exit For
                            Next

                            Exit For
                        End If

                    Next

                End If
            End If


            ' Without a sender or a recipient nothing is sent and no message is shown.
            If remetente <> "" And emaild <> "" Then

                Dim emaild1 = emaild
                ' Recipients are separated by ";". The first one goes into the constructor; each
                ' later one is sent its own copy further down.
                Dim emaildest() = Split(emaild, ";")

                If UBound(emaildest) > 0 Then

                    For j = 0 To UBound(emaildest)
                        If j = 0 Then emaild1 = emaildest(j)

                    Next
                End If

                Using mailMsg As New System.Net.Mail.MailMessage(remetente, emaild1, titulo, texto)
                mailMsg.IsBodyHtml = True
                mailMsg.Priority = System.Net.Mail.MailPriority.Normal
                ' The text goes through repq and then repc, and an image tag pointing to content
                ' id "companylogo" is appended. It must match the ContentId of the linked resource
                ' below.
                Dim htmlBody As System.Net.Mail.AlternateView = System.Net.Mail.AlternateView.CreateAlternateViewFromString(repc(repq(texto), "") & "<br/><br/><img src=cid:companylogo>", Nothing, "text/html")
                ' The image of the open tab goes in the body and as the attachment.
                criaimagem(2, "")
                ' The JPG that follows criaimagem(2, "") is both embedded in the HTML body and
                ' attached.
                Dim lkres As New System.Net.Mail.LinkedResource(pastaprojeto & "\temp\MelleTecBI.jpg") With {
                    .ContentId = "companylogo"
                }
                htmlBody.LinkedResources.Add(lkres)
                mailMsg.AlternateViews.Add(htmlBody)
                Dim att As System.Net.Mail.Attachment

                att = New System.Net.Mail.Attachment(pastaprojeto & "\temp\MelleTecBI.jpg")
                mailMsg.Attachments.Add(att)

                Dim cserver As String = INIRead(spath0, projeto, "servidor", "", True, False)

                ' Sending happens only when a server name is set. The close steps below run
                ' either way.
                If Trim(cserver) <> "" Then

                    ' The log markers pos2, pos3 and pos4 are written only outside the interactive
                    ' mode and show how far the send got.
                    If n <> -1 Then grava_log("envia_email", "pos2", "", "")
                    ' The port defaults to "587"; a non-numeric value makes CInt throw, and the
                    ' outer Catch reports it.
                    Using smp As New System.Net.Mail.SmtpClient(cserver) With {
                        .UseDefaultCredentials = False,
                        .Port = CInt(Trim(INIRead(spath0, projeto, "porta", "587", True, False)))
                    }

                    ' Credentials are set only when a login is present and "semaut" is not exactly
                    ' "True"; "true" in lower case does not count.
                    If Trim(INIRead(spath0, projeto, "login", "", True, False)) <> "" And Trim(INIRead(spath0, projeto, "semaut", "False", False, False)) <> "True" Then
                        Dim aut As New System.Net.NetworkCredential(INIRead(spath0, projeto, "login", "", True, False), INIRead(spath0, projeto, "senha", "", True, False))
                        smp.Credentials = aut
                    End If

                    ' SSL turns on only for the exact text "True".
                    If Trim(INIRead(spath0, projeto, "ssl", "False", False, False)) = "True" Then smp.EnableSsl = True

                    If n <> -1 Then grava_log("envia_email", "pos3", "", "")

                    smp.Send(mailMsg)

                    ' For "a;b;c" the first Send went to a; this loop clears To and sends the same
                    ' message to b, then to c.
                    If UBound(emaildest) > 0 Then
                        For j = 0 To UBound(emaildest)
                            If j > 0 Then

                                mailMsg.To.Clear()
                                mailMsg.To.Add(emaildest(j))
                                smp.Send(mailMsg)

                            End If
                        Next

                    End If
                    If n <> -1 Then grava_log("envia_email", "pos4", "", "")
                    End Using

                    ' Only the interactive mode confirms with a message box.
                    If n = -1 Then
                        MessageBox.Show(Form.ActiveForm, acha_idioma("E-mail enviado com sucesso!", Nothing, 0), projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                End If

                ' Mode 4 clears the "email" tag set earlier. Other automatic modes close the form
                ' after sending.
                If n = 4 Then
                    Me.Tag = ""
                    MsgBox(acha_idioma("E-mail(s) enviado(s)!", Nothing, 0))
                Else

                    If n <> -1 Then
                        Me.Close()
                    End If

                End If

                End Using
            End If

        Catch ex As Exception
            ' Any failure in building or sending ends here with a plain message.
            MessageBox.Show(Form.ActiveForm, "EXCEPTION " & ex.Message & vbCrLf)
        End Try

    End Sub

    Private Sub SeletorDeEstilosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SeletorDeEstilosToolStripMenuItem.Click

        Dim cc As ChartControl = rightcontrol
        ' The view type name loses its namespace and the "SeriesView" suffix, so
        ' "DevExpress.XtraCharts.SideBySideBarSeriesView" becomes "SideBySideBar", which is then
        ' stored as "Bar".
        Dim tipografico = Replace(Replace(cc.SeriesTemplate.View.GetType.ToString, "DevExpress.XtraCharts.", ""), "SeriesView", "")

        If tipografico = "SideBySideBar" Then tipografico = "Bar"

        ' This runs before vgauge is changed to this chart's name, so "tipo_old" goes under the
        ' section vgauge named before this call.
        INIWrite(spath, vgauge, "tipo_old", tipografico, False)

        vgauge = cc.Name
        Dim wiz = New DevExpress.XtraCharts.Wizard.ChartWizard(cc)
        wiz.UnregisterGroup(wiz.Groups(1))
        wiz.Groups(0).UnregisterPage(wiz.Groups(0).Pages(3))

        ' Only an OK dialog result is treated as confirmed.
        Dim opcao = wiz.ShowDialog = System.Windows.Forms.DialogResult.OK
        ' The folder defaults to the 1-based selected index (index 0 gives "Tabpage1"). A positive
        ' number from acha_tabn for the tab text replaces it; conversion errors keep the default.
        Dim stab = "Tabpage" & Trim(TabControl1.SelectedTabPageIndex + 1)

        Try
            Dim aba As Integer = CInt(Trim(acha_tabn(tabp.Text)))
            If aba > 0 Then stab = "Tabpage" & Trim(aba)
        Catch ex As Exception

        End Try

        If opcao = True Then
            Try

                Dim srcpath = pastaprojeto & "\" & pasta & "\ini\" & stab & "\" & cc.Name & ".xml"
                Dim srcpath1 = pastaprojeto & "\" & pasta & "\ini\" & stab & "\" & cc.Name & "_copy.xml"

                ' The current XML is copied to "_copy.xml", overwriting it, before the chart is
                ' saved. If the copy throws, the empty Catch also skips the save.
                System.IO.File.Copy(srcpath, srcpath1, True)
                cc.SaveToFile(srcpath)

            Catch ex As Exception

            End Try

            ' This local spath points to the tab's own layout.ini and hides the field of the same
            ' name.
            Dim spath As String = pastaprojeto & "\" & pasta & "\ini\" & stab & "\layout.ini"

            tipografico = Replace(Replace(cc.SeriesTemplate.View.GetType.ToString, "DevExpress.XtraCharts.", ""), "SeriesView", "")
            If tipografico = "SideBySideBar" Then tipografico = "Bar"
            INIWrite(spath, vgauge, "tipo", tipografico, False)

            Dim ccp As ChartControl = Nothing

            ' The chart is reloaded after the new type is recorded.
            load_chart(cc, ccp, True, "", "", "", "", "", "", "")

        End If

    End Sub

    Function acha_tipoc(txt As String) As String

        ' The match is case-sensitive. Any unlisted text, "mysql" included, is returned unchanged.
        Select Case txt

            Case "ODBC"
                acha_tipoc = "odbc"

            Case "OLEDB"
                acha_tipoc = "oledb"

            Case "SQL"
                acha_tipoc = "sqlclient"

            Case "MySQL"
                acha_tipoc = "mysqlclient"

            Case "Postgre"
                acha_tipoc = "postgreclient"

            Case "Firebird"
                acha_tipoc = "firebirdclient"

            Case "Advantage"
                acha_tipoc = "advantageclient"

            Case "Oracle"
                acha_tipoc = "oracleclient"

            Case "hana"
                acha_tipoc = "hana"

            Case Else
                acha_tipoc = txt

        End Select

    End Function

    Function verifica_db(txt As String) As Integer

        ' i collects a sum for the "xxx" case.
        Dim cont = 0, i = 0.0

        Do While cont < 20
            ' The argument is trimmed and lower-cased before comparing, and the first matching
            ' row's number is returned.
            If Trim(db(cont, 0)) = Trim(LCase(txt)) And txt <> "xxx" Then
                verifica_db = db(cont, 1)
                Exit Function

            ElseIf (Trim(db(cont, 0)) = "label_" Or Trim(db(cont, 0)) = "combo_" Or Trim(db(cont, 0)) = "list_" Or Trim(db(cont, 0)) = "lookup_") And txt = "xxx" Then
                i += db(cont, 1)
            End If
            cont += 1
        Loop

        If i > 0 Then
            verifica_db = i
        Else
            verifica_db = -1
        End If

    End Function

    Sub monta_db(xpath As String)

        Try
            If File.Exists(xpath) Then

                ' The file is read and db is cleared when the path differs from slines. Since
                ' slines is emptied at the end, every call rereads the file and clears db.
                If slines <> xpath Then

                    lines = System.IO.File.ReadAllLines(xpath, System.Text.Encoding.Default)
                    slines = xpath

                    Dim cont = 0

                    Do While cont < 20
                        db(cont, 0) = ""
                        db(cont, 1) = 0
                        cont += 1
                    Loop

                End If

                Dim s = ""
                Dim maxi = -1, g
                For Each line In lines

                    If Trim(line) <> "" Then

                        ' For "[label_12]", s is "label_12" and i is 6. A second underscore trims
                        ' the rest, so "label_12_x" becomes "label_12", with prefix "label_" and
                        ' number "12".
                        If Mid(line, 1, 1) = "[" Then

                            g = InStr(line, "]")
                            s = Trim(Mid(line, 2, g - 2))

                            Dim i = InStr(LCase(s), "_")

                            If i > 0 Then
                                If InStr(Mid(s, i + 1), "_") > 0 Then
                                    Dim ii = InStr(i + 1, s, "_")

                                    If ii > 0 Then
                                        s = Mid(s, 1, ii - 1)
                                    End If

                                End If

                                Dim cont = -1

                                ' The prefix row is looked up. When it is not found, maxi holds
                                ' the last non-empty row seen and the new prefix goes in the row
                                ' after it.
                                For cont1 = 0 To 19
                                    If db(cont1, 0) = Trim(LCase(Mid(s, 1, i))) Then
                                        cont = cont1
                                        Exit For
                                    Else
                                        If Trim(db(cont1, 0)) <> "" Then maxi = cont1
                                    End If
                                Next

                                If cont = -1 Then
                                    maxi += 1
                                    cont = maxi
                                End If

                                ' Val compares the numbers, so each prefix keeps its highest:
                                ' sections 3, 12 and 7 leave "label_" with 12.
                                If Val(Mid(s, i + 1)) > Val(db(cont, 1)) Then

                                    db(cont, 0) = Mid(s, 1, i)
                                    db(cont, 1) = Mid(s, i + 1)

                                End If

                            End If

                        End If

                    End If

                Next

                lines = Nothing
                slines = ""

            End If
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, "Erro monta_db: " & ex.Message)
        End Try

    End Sub

    Private Sub EditarTabelaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditarTabelaToolStripMenuItem.Click
        form_dtabela.ShowDialog()
    End Sub

    Function sit(n As Integer) As String

        ' Each integer falls in exactly one band; for example 17 gives "Bom", and 40 or more gives
        ' "Muito Ruim".
        If n < 15 Then
            sit = "Ótimo"
        ElseIf n >= 15 And n < 20 Then
            sit = "Bom"
        ElseIf n >= 20 And n < 40 Then
            sit = "Ruim"
        ElseIf n >= 40 Then
            sit = "Muito Ruim"
        End If

    End Function


    Function acha_log1(lines() As String, str As String, Optional p As String = "") As String

        acha_log1 = Nothing

        For cont = 0 To lines.Length - 1

            Dim line = lines(cont)

            ' The match is a case-insensitive substring test. Without p, the first 19 characters
            ' of the first matching line are returned as its timestamp. With no match the result
            ' is Nothing.
            If InStr(Trim(LCase(line)), Trim(LCase(str))) > 0 And p = "" Then

                acha_log1 = Mid(line, 1, 19)
                Exit Function

            ElseIf InStr(Trim(LCase(line)), Trim(LCase(str))) > 0 And p <> "" Then

                Dim d0 = Mid(line, 1, 19)
                If cont + 1 > lines.Length - 1 Then Exit Function
                Dim d1 = Mid(lines(cont + 1), 1, 19)

                ' With p set, the result is the seconds between this line's stamp and the next
                ' line's. For 10:00:05 then 10:00:17 it is "12". Without a following line the
                ' result is Nothing.
                acha_log1 = DateDiff(DateInterval.Second, CDate(d0), CDate(d1))
                Exit Function

            End If

        Next

    End Function


    Private Sub AbrirLOGToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AbrirLOGToolStripMenuItem.Click

        ' The log opens in whatever program the shell links to .html. If the file is missing,
        ' nothing happens.
        If File.Exists(pastaprojeto & "\log\log_cubo.html") Then
            Dim proc As New Process With {
            .StartInfo = New ProcessStartInfo(pastaprojeto & "\log\log_cubo.html")
        }
            proc.Start()
        End If

    End Sub

    Private Sub ResumidoToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Call performance(0)
    End Sub

End Class
