' Runs a publishing dialog that copies a project's output and settings to a chosen destination, or
' hands publication to form1.backup. Named publication profiles are listed in a shared ftp_ INI
' that holds up to ten names. Each profile has its own INI with folder, root and option values:
' selecting a name loads it, and saving writes it back. The publish click first saves the current
' profile and records the chosen route in the vpath INI. It then runs the file-system copy, the
' web backup, or a backup followed by an update to temp\versao.txt. A run that completes is
' audited and closes the form.
Imports System.IO

Public Class Publicar
    ''' <summary>
    ''' Work runs on the UI thread, so the button is disabled and the wait cursor shown until
    ''' Finally restores both, however the method leaves.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles btnPublicar.Click
        ' For web projects, a PivotGridControl as the first control of tabp stops publication
        ' before anything is saved or written.
        If isweba = True Then
            If tabp.Controls.Count > 0 Then
                If TypeOf tabp.Controls(0) Is DevExpress.XtraPivotGrid.PivotGridControl Then
                    MsgBox("Projeto WEB não pode ter BI na 1a aba!")
                    Exit Sub
                End If
            End If
        End If

        ' salvar shows a prompt and writes nothing when no profile name is chosen, but publication
        ' still continues afterwards.
        salvar()
        btnPublicar.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Try
            INIWrite(vpath, projeto, "publicar_abaatual", CheckBox1.Checked, False)
            INIWrite(vpath, projeto, "publicar_somenteabas", CheckBox2.Checked, False)
            INIWrite(vpath, projeto, "catual", ComboBox1.Text, False)
            ' All route flags are reset first so that, after a successful run, only the route
            ' actually used can be left True for Form18_Load to restore.
            INIWrite(vpath, projeto, "viasa", "False", False)
            INIWrite(vpath, projeto, "viaweb", "False", False)
            INIWrite(vpath, projeto, "viaftp", "False", False)
            If _radPubSistemaArquivos.Checked = True Then
                publicar_via_Sa()
                ' The Return still passes through Finally, so the button is re-enabled, the form
                ' stays open, viasa stays False and no audit entry is written.
                If falhouSa Then Return
                INIWrite(vpath, projeto, "viasa", "True", False)
            ElseIf RadioButton1.Checked = True Then
                publicar_via_web() 'pode nao funcionar - sem debug...
                INIWrite(vpath, projeto, "viaweb", "True", False)
            ElseIf RadioButton2.Checked = True Then
                Dim local1 As String
                Dim baix(), sp() As String
                Dim x As Integer
                ' The update site is read from sPath, not vpath; a blank value stops here before
                ' any backup is made.
                local1 = INIRead(sPath, projeto, "lsite", "", False, False)
                If Trim(local1) = "" Then
                    MsgBox("Você precisa configurar seu site de atualização no menu configurações - diversos !")
                    Return
                End If
                form1.backup(11, "", False, False, False)
                ' If temp\versao.txt exists, it is rewritten with this project's line updated or
                ' added. If only the startup folder has versao.txt, a line is appended to
                ' temp\versao.txt, which StreamWriter creates when absent. Otherwise
                ' temp\versao.txt is created with one line. Each line is project,timestamp,
                ' formatted by the current culture.
                If File.Exists(Application.StartupPath & "\temp\versao.txt") Then
                    baix = File.ReadAllLines(Application.StartupPath & "\temp\versao.txt")
                    Dim achou As Boolean = False
                    For x = 0 To baix.Length - 1
                        ' Split on an empty line yields one empty field, so sp(0) is present for
                        ' every line.
                        sp = Split(baix(x), ",")
                        ' The first field is trimmed and lowercased before it is compared with
                        ' projeto, also lowercased. If no line matches, a new entry is appended.
                        If Trim(LCase(sp(0))) = LCase(projeto) Then
                            ' The loop does not stop at a match, so every line for the project
                            ' gets the new timestamp.
                            baix(x) = projeto & "," & Now
                            achou = True
                        End If
                    Next
                    If Not achou Then
                        ' ReDim to the old length adds one slot: with 3 lines, baix(3) becomes the
                        ' fourth element and receives the new entry.
                        ReDim Preserve baix(baix.Length)
                        baix(baix.Length - 1) = projeto & "," & Now
                    End If
                    File.WriteAllLines(Application.StartupPath & "\temp\versao.txt", baix)
                ElseIf File.Exists(Application.StartupPath & "\versao.txt") Then
                    Dim objWriter As New StreamWriter(Application.StartupPath & "\temp\versao.txt", True)
                    objWriter.WriteLine(projeto & "," & Now)
                    objWriter.Close()
                Else
                    Dim objWriter As New StreamWriter(Application.StartupPath & "\temp\versao.txt", False)
                    objWriter.WriteLine(projeto & "," & Now)
                    objWriter.Close()
                End If
                MsgBox("Projeto pronto para subir no local: " & local1 & vbCr &
                       "Suba os arquivos: " & vbCr &
                       "- " & Application.StartupPath & "\temp\versao.txt" & vbCr &
                       "- " & Application.StartupPath & "\temp\" & projeto & ".zip")
            End If
            ' Reached for every route that did not return early, including when no route radio is
            ' checked.
            grava_auditoria(projeto, "projeto", form1.login, "publicado")
            status.Text = "Publicado com sucesso!"
            status.ForeColor = Color.Red
            Me.Close()
            Exit Sub
        Catch ex As Exception
            ' Exceptions from publicar_via_Sa's folder creation, which runs before its own Try,
            ' also land here and leave the form open.
            MessageBox.Show(Form.ActiveForm, ex.Message)
        Finally
            btnPublicar.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Public Sub publicar_via_web()
        form1.backup(10, "", CheckBox1.Checked, CheckBox2.Checked, False)
    End Sub
    ''' <summary>
    ''' Set by publicar_via_Sa and read by the click handler right after that call.
    ''' </summary>
    Private falhouSa As Boolean
    ''' <summary>
    ''' Cleared first so an earlier failure does not block a retry. Config-copy errors are only
    ''' reported and leave it False; an error in the main copy block sets it.
    ''' </summary>
    Public Sub publicar_via_Sa()
        falhouSa = False
        If txtCaminhoPubSa.Text = "" Then
            MsgBox("Informe o caminho de publicação!")
            falhouSa = True
            Exit Sub
        End If
        If Not Directory.Exists(txtCaminhoPubSa.Text & "\ini") Then Directory.CreateDirectory(txtCaminhoPubSa.Text & "\ini")
        Dim strDestino As String = ""
        Dim caminho As String
        pbProgresso.Value = 0
        Dim periodica As String
        Dim prj As String
        Dim caminhosa2 As String
        prj = raiz.Text
        ' Keeps the first path segment after the root and one separator. Example: raiz C:\site and
        ' path C:\site\app\cockpit give Mid from position 9, app\cockpit, which the loop turns
        ' into \app. A path no longer than the root plus one character yields an empty value, so
        ' folders land under the root itself.
        caminhosa2 = Mid(txtCaminhoPubSa.Text, Len(raiz.Text) + 2)
        ' A backslash is searched for before a slash, and either match exits on the first pass;
        ' with no separator the loop changes nothing.
        For i = 1 To Len(caminhosa2)
            If InStr(caminhosa2, "\", CompareMethod.Binary) > 0 Then caminhosa2 = "\" & Mid(caminhosa2, 1, InStr(caminhosa2, "\", CompareMethod.Binary) - 1) : Exit For
            If InStr(caminhosa2, "/", CompareMethod.Binary) > 0 Then caminhosa2 = "\" & Mid(caminhosa2, 1, InStr(caminhosa2, "/", CompareMethod.Binary) - 1) : Exit For
        Next
        ' A remainder without separators, such as app, becomes \app here.
        If caminhosa2 <> "" AndAlso Not caminhosa2.StartsWith("\") Then caminhosa2 = "\" & caminhosa2
        If Not Directory.Exists(prj & caminhosa2 & "\TXTs") Then Directory.CreateDirectory(prj & caminhosa2 & "\TXTs")
        If Not Directory.Exists(prj & caminhosa2 & "\datasources") Then Directory.CreateDirectory(prj & caminhosa2 & "\datasources")
        If Not Directory.Exists(prj & caminhosa2 & "\datasources\" & pasta) Then Directory.CreateDirectory(prj & caminhosa2 & "\datasources\" & pasta)
        Try
            periodica = INIRead(sPath, projeto, "tabpages", "", False, False)
            Dim ppage As Integer
            ppage = Val(periodica)
            AtualizaStatus(True, "Aguarde, publicando projeto...")
            pbProgresso.Value = 20
            ' With CheckBox2 checked (saved as publicar_somenteabas), configs, data sources,
            ' images and text files are skipped and only the project folder below is copied.
            If CheckBox2.Checked = False Then
                Try
                    'copia arquivo de conexao e configs
                    File.Copy(pastaprojeto & "\Configs\config_" & projeto & ".ini", txtCaminhoPubSa.Text & "\config_" & projeto & ".ini", True)
                    If File.Exists(pastaprojeto & "\Configs\configp_" & projeto & ".ini") Then File.Copy(pastaprojeto & "\Configs\configp_" & projeto & ".ini", txtCaminhoPubSa.Text & "\configp_" & projeto & ".ini", True)
                    If File.Exists(pastaprojeto & "\Configs\config_geral.ini") Then File.Copy(pastaprojeto & "\Configs\config_geral.ini", txtCaminhoPubSa.Text & "\config_geral.ini", True)
                    If File.Exists(pastaprojeto & "\Configs\config_" & projeto & "_conexao.ini") Then File.Copy(pastaprojeto & "\Configs\config_" & projeto & "_conexao.ini", txtCaminhoPubSa.Text & "\config_" & projeto & "_conexao.ini", True)
                Catch ex As Exception
                    MsgBox("Erro ao copiar config: " & ex.Message)
                End Try
                pbProgresso.Value = 40
                Try
                    If File.Exists(pastaprojeto & "\Configs\config_" & projeto & ".dll") Then
                        File.Copy(pastaprojeto & "\Configs\config_" & projeto & ".dll", txtCaminhoPubSa.Text & "\config_" & projeto & ".dll", True) 'copia arquivo de conexao e configs
                    End If
                Catch ex As Exception
                    MsgBox("Erro ao copiar config _conexao.dll: " & ex.Message)
                End Try
                pbProgresso.Value = 50
                caminho = prj & caminhosa2 & "\datasources\" & pasta
                ' strDestino is set before each copy so the outer Catch names the destination
                ' being written when it failed.
                strDestino = caminho
                If Trim(strDestino) <> "" Then form1.CopyDirectory(pastaprojeto & "\datasources\" & pasta, strDestino, True, False)
                ' Images go under the root itself, not under the first segment taken from the
                ' publish path.
                caminho = prj & "\imagens"
                strDestino = caminho
                If Trim(strDestino) <> "" Then form1.CopyDirectory(pastaprojeto & "\imagens", strDestino, True, False)
                caminho = prj & caminhosa2 & "\TXTs"
                strDestino = caminho
                If Trim(strDestino) <> "" Then form1.CopyDirectory(pastaprojeto & "\TXTs", strDestino, True, False)
            End If
            pbProgresso.Value = 60

            strDestino = txtCaminhoPubSa.Text
            ' This copy runs in both modes; CheckBox1 (publicar_abaatual) is passed through to
            ' CopyDirectory.
            If Trim(strDestino) <> "" Then form1.CopyDirectory(pastaprojeto & "\" & pasta, strDestino, True, CheckBox1.Checked)
            pbProgresso.Value = 70

            pbProgresso.Value = 100
            AtualizaStatus(True, "Indicadores publicados com sucesso.")
            status.ForeColor = Color.Red
            MessageBox.Show(Form.ActiveForm, acha_idioma("Publicação efetuada com sucesso em: ", Nothing, 0) & txtCaminhoPubSa.Text)
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, "erro ao copiar para: " & strDestino, projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            falhouSa = True
        Finally
            AtualizaStatus(False)
        End Try
    End Sub
    ''' <summary>
    ''' Pumps pending messages after updating so the label and pbProgresso1 repaint during the long
    ''' copy; btnPublicar is already disabled then, so clicks on it are not acted on.
    ''' </summary>
    Private Sub AtualizaStatus(ByVal Trabalhando As Boolean, Optional ByVal Msg As String = "")
        pbProgresso1.Visible = Trabalhando
        If (Trabalhando = True) Then
            lblInfo.Text = Msg
        Else
            lblInfo.Text = String.Empty
        End If
        My.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Runs once, before the form is first shown; since Sair only hides the form, showing the same
    ''' instance again does not repeat this.
    ''' </summary>
    Private Sub Form18_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pbProgresso.Value = 0
        status.Text = ""
        Me.Icon = form1.Icon
        Me.Text = form1.Text
        Me.Top = 10
        manual_translate(Me, "projeto")
        tutorial(MenuStrip1, "projeto")
        idioma(Me, "projeto")
        Dim ini1
        ini1 = pastaprojeto & "\Configs\ftp_" & projeto & ".ini"
        Dim fini As String
        fini = ""
        ComboBox1.Items.Clear()
        ' Names come from keys nomes_publicar1 to nomes_publicar10 of the shared INI; blank slots
        ' are skipped, so the list keeps slot order without gaps.
        For i = 1 To 10
            fini = Trim(INIRead(ini1, projeto, "nomes_publicar" & Trim(i)))
            If fini <> "" Then
                ComboBox1.Items.Add(fini)
            End If
        Next
        ' An empty path gets a default built from projeto and pasta.
        If txtCaminhoPubSa.Text = "" Then txtCaminhoPubSa.Text = "C:\inetpub\wwwroot\biweb_dados\" & projeto & "\cockpit\Quavino\" & pasta

        If (perfildesenv And perfildesenvuser) = True Then
            grpFs.Enabled = False
        End If
        ComboBox1.Text = INIRead(vpath, projeto, "catual")
        ' Applied after the profile name, so a True flag left by the last publish sets the route
        ' last.
        If Trim(INIRead(vpath, projeto, "viasa")) = "True" Then radPubSistemaArquivos.Checked = True
        If Trim(INIRead(vpath, projeto, "viaweb")) = "True" Then RadioButton1.Checked = True
        MenuStrip1.Visible = True
    End Sub

    ''' <summary>
    ''' Loads the selected profile's INI, falling back to the shared ftp_ INI when that file does
    ''' not exist. INI strings convert to Boolean implicitly; a non-Boolean publicar_automatico
    ''' raises InvalidCastException, which the Try turns into False.
    ''' </summary>
    Private Sub CarregaConfigsForm()
        Dim Publicar_Opcao_Ftp1 As Boolean
        Dim Ftp_Path As String
        Dim publica_automatico As String
        Dim publica_sa As String
        Dim inifiledx As String
        inifiledx = pastaprojeto & "\Configs\ftp_" & projeto & "_" & Trim(ComboBox1.Text) & ".ini"
        If Not File.Exists(inifiledx) Then inifiledx = pastaprojeto & "\Configs\ftp_" & projeto & ".ini"
        Ftp_Path = INIRead(inifiledx, projeto, "publicar_pasta")
        txtCaminhoPubSa.Text = Ftp_Path

        publica_automatico = INIRead(inifiledx, projeto, "publicar_automatico")
        raiz.Text = INIRead(inifiledx, projeto, "raiz")
        CheckBox1.Checked = INIRead(inifiledx, projeto, "publicar_abaatual", "False", False, False)
        CheckBox2.Checked = INIRead(inifiledx, projeto, "publicar_somenteabas", "False", False, False)
        Try
            If publica_automatico <> "" Then
                chkPublicacaoAutomatica.Checked = publica_automatico
            Else
                chkPublicacaoAutomatica.Checked = False
            End If
        Catch ex As Exception
            chkPublicacaoAutomatica.Checked = False
        End Try

        publica_sa = INIRead(inifiledx, projeto, "publicar_opcao_sa")
        Try
            If publica_sa <> "" Then
                radPubSistemaArquivos.Checked = publica_automatico
            Else
                radPubSistemaArquivos.Checked = False
            End If
        Catch ex As Exception
            radPubSistemaArquivos.Checked = False
        End Try

        ' Either branch checks one of the two radios, so this step decides the route the form ends
        ' with; salvar writes this key from RadioButton1.
        Publicar_Opcao_Ftp1 = INIRead(inifiledx, projeto, "publicar_opcao_ftp1", "False", False, False)
        If Publicar_Opcao_Ftp1 = True Then
            RadioButton1.Checked = True
        Else
            radPubSistemaArquivos.Checked = True
        End If

    End Sub
    ''' <summary>
    ''' Writes the folder and file-system choice to the shared ftp_ INI, not to a profile file.
    ''' </summary>
    Private Sub SalvaConfigsForm()
        Dim inifile As String

        inifile = pastaprojeto & "\Configs\ftp_" & projeto & ".ini"

        INIWrite(inifile, projeto, "publicar_pasta", txtCaminhoPubSa.Text, False)
        INIWrite(inifile, projeto, "publicar_opcao_sa", radPubSistemaArquivos.Checked, False)

    End Sub

    ''' <summary>
    ''' Hides rather than closes, so the instance and its control values are kept.
    ''' </summary>
    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Hide()
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Registers the name in the shared list and writes its settings to the per-name INI that
    ''' CarregaConfigsForm reads first.
    ''' </summary>
    Sub salvar()
        If Trim(ComboBox1.Text) = "" Then
            MsgBox("Selecione um nome para salvar...")
            Exit Sub
        End If
        Dim inifile As Object, inifiledx As String

        inifile = pastaprojeto & "\Configs\ftp_" & projeto & ".ini"

        ' A name that already exists breaks out of the loop, and its settings are written. A new
        ' name is placed in the first empty slot, and its settings are written as well. When all
        ' ten slots are taken by other names, the settings are
        ' still written, but the name is not listed.
        For i = 1 To 10
            If Trim(INIRead(inifile, projeto, "nomes_publicar" & Trim(i))) = Trim(ComboBox1.Text) Then
                Exit For
            ElseIf Trim(INIRead(inifile, projeto, "nomes_publicar" & Trim(i))) = "" Then
                INIWrite(inifile, projeto, "nomes_publicar" & Trim(i), Trim(ComboBox1.Text), False)
                Exit For
            End If
        Next
        ' Built from the trimmed combo text exactly as CarregaConfigsForm builds it, so a saved
        ' profile is found again when selected.
        inifiledx = pastaprojeto & "\Configs\ftp_" & projeto & "_" & Trim(ComboBox1.Text) & ".ini"
        INIWrite(inifiledx, projeto, "publicar_pasta", txtCaminhoPubSa.Text, False)
        INIWrite(inifiledx, projeto, "raiz", raiz.Text, False)
        INIWrite(inifiledx, projeto, "publicar_automatico", chkPublicacaoAutomatica.Checked, False)
        INIWrite(inifiledx, projeto, "publicar_abaatual", CheckBox1.Checked, False)
        INIWrite(inifiledx, projeto, "publicar_somenteabas", CheckBox2.Checked, False)
        INIWrite(inifiledx, projeto, "publicar_opcao_ftp1", RadioButton1.Checked, False)
        status.Text = "Salvo com sucesso!"
        status.ForeColor = Color.Red
    End Sub

    ''' <summary>
    ''' Checked is not tested, so this runs on both checking and unchecking.
    ''' </summary>
    Private Sub radPubSistemaArquivos_CheckedChanged_1(sender As Object, e As EventArgs) Handles radPubSistemaArquivos.CheckedChanged
        grpFs.Enabled = True
    End Sub

    Private Sub radPubFTP_CheckedChanged_1(sender As Object, e As EventArgs)
        grpFs.Enabled = False
    End Sub

    ''' <summary>
    ''' CarregaConfigsForm sets radios whose handlers change grpFs, so the profile lock is applied
    ''' again afterwards.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        CarregaConfigsForm()
        If (perfildesenv And perfildesenvuser) = True Then
            grpFs.Enabled = False
        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged_1(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        grpFs.Enabled = False
    End Sub

    ''' <summary>
    ''' salvar's own status text is replaced only when a name was given, since salvar writes nothing
    ''' otherwise.
    ''' </summary>
    Private Sub SalvarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem1.Click
        salvar()
        If Trim(ComboBox1.Text) <> "" Then status.Text = "Configurações salvas."
    End Sub
End Class
