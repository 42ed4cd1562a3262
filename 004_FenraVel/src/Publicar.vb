' Publishes a project's dashboard output to one of three targets chosen by radio button: a
' file-system folder, a whole-project web package through nform.backup(10), or an update-site
' package through nform.backup(11) plus a versao.txt list of timestamps. The publish click first
' saves the named publish profile with salvar, resets and then records the chosen mode flags in
' the vpath INI, and dispatches to the selected branch. publicar_via_Sa reports failure through
' the falhouSa field, which the click handler reads right after the call. Named profiles live as
' nomes_publicarN keys (N from 1 to 10) in ftp_<projeto>.ini, and each has its own
' ftp_<projeto>_<name>.ini holding folder, root, url and mode; choosing a name in the combo
' reloads the fields through CarregaConfigsForm. After a successful publish with a URL set,
' SimpleButton1 opens that URL.
Imports System.IO

Public Class Publicar

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles btnPublicar.Click

        ' When isweba is set, a pivot grid as the first tab's control blocks publishing before
        ' anything is saved or written.
        If isweba = True AndAlso tabp.Controls.Count > 0 Then
            If TypeOf (tabp.Controls.Item(0)) Is DevExpress.XtraPivotGrid.PivotGridControl Then
                MsgBox("Projeto WEB não pode ter BI na 1a aba!")
                Exit Sub
            End If
        End If


        ' salvar runs first so the current profile is stored before publishing; with an empty
        ' combo it only shows a message and returns, and publishing still goes on.
        salvar()

        If RadioButton1.Checked Then
            Label4.Visible = False
        Else
            Label4.Visible = True
        End If

        ' The button and cursor are changed before the Try, and the Finally restores both,
        ' including on the Exit Sub paths inside the Try.
        btnPublicar.Enabled = False
        Cursor = Cursors.WaitCursor
        Try

            ' All three mode flags are reset to False first, and only a branch that completes sets
            ' its own flag, so a failed file-system publish leaves all three False; Form18_Load
            ' reads viasa and viaweb back to preselect the radio.
            INIWrite(vpath, projeto, "catual", ComboBox1.Text, False)
            INIWrite(vpath, projeto, "viasa", "False", False)
            INIWrite(vpath, projeto, "viaweb", "False", False)
            INIWrite(vpath, projeto, "viaftp", "False", False)

            INIWrite(vpath, projeto, "url", TextEdit1.Text, False) 'dashboard web

            If radPubSistemaArquivos.Checked Then
                publicar_via_Sa()
                ' Leaving here skips the audit record and the success status, while the Finally
                ' still re-enables the button.
                If falhouSa Then Exit Sub
                INIWrite(vpath, projeto, "viasa", "True", False)
            ElseIf RadioButton1.Checked Then
                'projeto inteiro

                publicar_via_web()
                INIWrite(vpath, projeto, "viaweb", "True", False)
            ElseIf RadioButton2.Checked Then

                ' Update-site mode needs the lsite key in sPath; without it nothing is packaged
                ' and the flags stay False.
                Dim loc = INIRead(sPath, projeto, "lsite", "", False, False)
                If Trim(loc) = "" Then
                    MsgBox("Você precisa configurar seu site de atualização no menu configurações - diversos !")
                    Exit Sub
                End If

                ' The message below tells the user to upload temp\<projeto>.zip together with
                ' temp\versao.txt after this call.
                nform.backup(11, "", False, False, False)

                If File.Exists(Application.StartupPath & "\temp\versao.txt") Then
                    Dim arrLinhas As String()
                    Dim arrLinha As String()
                    arrLinhas = System.IO.File.ReadAllLines(Application.StartupPath & "\temp\versao.txt")

                    ' Each line is "project,timestamp". Only a matching line gets the current
                    ' time, and if no line matches, a new entry is appended.
                    Dim achou As Boolean = False
                    For x = 0 To arrLinhas.Length - 1
                        arrLinha = Split(arrLinhas(x), ",")
                        ' The match ignores case and spaces around the stored name, and every
                        ' matching line is replaced, not only the first; a line without a comma
                        ' still splits into one element, so arrLinha(0) exists.
                        If Trim(LCase(arrLinha(0))) = LCase(projeto) Then
                            arrLinhas(x) = projeto & "," & Now()
                            achou = True
                        End If

                    Next
                    If Not achou Then
                        ' ReDim Preserve with the old length as the new upper bound grows the
                        ' array by one: 3 lines become 4 and index 3 takes the new entry.
                        ReDim Preserve arrLinhas(arrLinhas.Length)
                        arrLinhas(arrLinhas.Length - 1) = projeto & "," & Now()
                    End If
                    System.IO.File.WriteAllLines(Application.StartupPath & "\temp\versao.txt", arrLinhas)
                ElseIf File.Exists(Application.StartupPath & "\versao.txt") Then
                    Dim objWriter As New StreamWriter(Application.StartupPath & "\temp\versao.txt", True)
                    objWriter.WriteLine(projeto & "," & Now())
                    objWriter.Close()
                Else
                    Dim objWriter As New StreamWriter(Application.StartupPath & "\temp\versao.txt", False)
                    objWriter.WriteLine(projeto & "," & Now())
                    objWriter.Close()
                End If

                MsgBox("Projeto pronto para subir no local: " & loc & vbCr & "Suba os arquivos: " & vbCr & "- " & Application.StartupPath & "\temp\versao.txt" & vbCr & "- " & Application.StartupPath & "\temp\" & projeto & ".zip")

            End If


            ' This runs whenever no exception escapes and publicar_via_Sa did not fail.
            grava_auditoria(projeto, "projeto", nform.login, "publicado")
            status.Text = "Publicado com sucesso!"
            status.ForeColor = Color.Red

            ' The open-dashboard button is enabled only after a publish that got this far and has
            ' a URL; RadioButton4 picks the dashweb form of the cockpit value in chamada.
            If TextEdit1.Text <> "" Then
                SimpleButton1.Enabled = True
                RadioButton4.Checked = True
            End If

        Catch ex As Exception
            ' An exception from any mode branch is shown and stops the publish before the audit
            ' record and success status.
            MessageBox.Show(ActiveForm, ex.Message)
        Finally
            btnPublicar.Enabled = True
            Cursor = Cursors.Default

        End Try

    End Sub

    Sub publicar_via_web()
        nform.backup(10, "", False, False, False)
    End Sub

    ''' <summary>
    ''' Set by publicar_via_Sa and read by the click handler right after the call; it ends True for
    ''' an empty path or when the outer copy block fails.
    ''' </summary>
    Private falhouSa As Boolean
    Sub publicar_via_Sa()
        ' Variaveis 
        Dim PastaDestino As String


        ' An empty publish path publishes nothing and says so.
        falhouSa = (txtCaminhoPubSa.Text = "")
        If falhouSa Then MsgBox("Informe o caminho de publicação!")
        If txtCaminhoPubSa.Text <> "" Then


            If Not Directory.Exists(txtCaminhoPubSa.Text & "\ini") Then
                Directory.CreateDirectory(txtCaminhoPubSa.Text & "\ini")
            End If

            PastaDestino = ""
            pbProgresso.Value = 0

            Dim rz = raiz.Text
            Dim subpasta As String
            ' subpasta is the first path segment after raiz, which assumes the publish path starts
            ' with raiz plus one separator: raiz "C:\inetpub" (length 10) and path
            ' "C:\inetpub\biweb\x" give Mid from position 12, "biweb\x", cut to "\biweb".
            subpasta = Mid(txtCaminhoPubSa.Text, Len(raiz.Text) + 2)
            If InStr(subpasta, "\") > 0 Then
                subpasta = "\" & Mid(subpasta, 1, InStr(subpasta, "\") - 1)
            End If
            If InStr(subpasta, "/") > 0 Then
                subpasta = "\" & Mid(subpasta, 1, InStr(subpasta, "\") - 1)
            End If
            ' A single segment with no separator, such as "biweb", still becomes "\biweb"; an
            ' empty result leaves subpasta empty so folders go straight under rz.
            If subpasta <> "" AndAlso Not subpasta.StartsWith("\") Then subpasta = "\" & subpasta


            'INTRANET
            If Not Directory.Exists(raiz.Text & "\intranet") Then
                Directory.CreateDirectory(rz & subpasta & "\intranet")
            End If

            If Not Directory.Exists(raiz.Text & "\intranet\" & projeto) Then
                Directory.CreateDirectory(rz & subpasta & "\intranet\" & projeto)
            End If

            If Not Directory.Exists(raiz.Text & "\intranet\" & projeto) Then
                Directory.CreateDirectory(rz & subpasta & "\intranet\" & projeto & "\DashboardWeb")
            End If


            ' Val turns a missing or non-numeric tabpages value into 0, so the loop below then
            ' copies no tab files.
            Dim xfinal = CInt(Val(INIRead(sPath, projeto, "tabpages", "", False, False)))
            If Directory.Exists(rz & subpasta & "\intranet\" & projeto & "\DashboardWeb") Then
                For x = 1 To xfinal
                    ' Tabs flagged as containing BI jump to prx9 and are skipped; the other tabs
                    ' have their xml copied and renamed <projeto>_<n>.xml.
                    If INIRead(sPath, projeto, "tabpages" & Trim(x) & "_contemBI") = "True" Then
                        GoTo prx9
                    End If

                    Dim onde As String = "Tabpage" & Trim(x)
                    Dim lx = pastaprojeto & "\" & projeto & "\ini\" & onde

                    'xml
                    If File.Exists(lx & "\" & projeto & ".xml") Then
                        ' Overwrite is on, so publishing again replaces the earlier copies.
                        File.Copy(lx & "\" & projeto & ".xml", rz & subpasta & "\intranet\" & projeto & "\dashboardweb\" & projeto & "_" & Trim(x) & ".xml", True)
                    End If
prx9:

                Next

                'formatacao
                Dim ff As String = pastaprojeto & "\TXTs\" & projeto & "\formatacao.ini"
                If File.Exists(ff) Then
                    File.Copy(ff, rz & subpasta & "\intranet\" & projeto & "\formatacao.ini", True)
                End If
            End If

            If Not Directory.Exists(rz & subpasta & "\TXTs") Then
                Directory.CreateDirectory(rz & subpasta & "\TXTs")
            End If


            If Not Directory.Exists(rz & subpasta & "\datasources") Then
                Directory.CreateDirectory(rz & subpasta & "\datasources")
            End If

            If Not Directory.Exists(rz & subpasta & "\datasources\" & pasta) Then
                Directory.CreateDirectory(rz & subpasta & "\datasources\" & pasta)
            End If

            ' A failure in this outer block marks falhouSa, while the two inner Try blocks for
            ' config files only show a message and let publishing continue.
            Try

                AtualizaStatus(True, "Aguarde, publicando projeto...")

                ' ================
                ' = Arquivo ini =
                ' ================
                pbProgresso.Value = 20

                Try
                    ' config_<projeto>.ini is copied without an existence check, so if that copy
                    ' throws, the inner Catch also skips the configp, config_geral and _conexao
                    ' copies that follow.
                    File.Copy(pastaprojeto & "\Configs\config_" & projeto & ".ini", txtCaminhoPubSa.Text & "\config_" & projeto & ".ini", True)

                    If File.Exists(pastaprojeto & "\Configs\configp_" & projeto & ".ini") Then
                        File.Copy(pastaprojeto & "\Configs\configp_" & projeto & ".ini", txtCaminhoPubSa.Text & "\configp_" & projeto & ".ini", True)
                    End If


                    If File.Exists(pastaprojeto & "\Configs\config_geral.ini") Then
                        File.Copy(pastaprojeto & "\Configs\config_geral.ini", txtCaminhoPubSa.Text & "\config_geral.ini", True)
                    End If

                    If File.Exists(pastaprojeto & "\Configs\config_" & projeto & "_conexao.ini") Then
                        File.Copy(pastaprojeto & "\Configs\config_" & projeto & "_conexao.ini", txtCaminhoPubSa.Text & "\config_" & projeto & "_conexao.ini", True)
                    End If

                Catch ex As Exception
                    MsgBox("Erro ao copiar config: " & ex.Message)
                End Try


                pbProgresso.Value = 40

                Try

                    If File.Exists(pastaprojeto & "\Configs\config_" & projeto & ".dll") Then
                        File.Copy(pastaprojeto & "\Configs\config_" & projeto & ".dll", txtCaminhoPubSa.Text & "\config_" & projeto & ".dll", True)
                    End If

                Catch ex As Exception
                    MsgBox("Erro ao copiar config _conexao.dll: " & ex.Message)
                End Try

                ' ==============
                ' = Data Sources =
                ' ==============
                pbProgresso.Value = 50
                ' PastaDestino is set before each copy so the error message in the Catch names the
                ' destination being copied when the failure happened.
                PastaDestino = rz & subpasta & "\datasources\" & pasta
                If Trim(PastaDestino) <> "" Then
                    nform.CopyDirectory(pastaprojeto & "\datasources\" & pasta, PastaDestino, True, False)
                End If

                '===============
                '=     imagens   =
                '===============
                PastaDestino = rz & "\imagens"
                ' Images are copied to the root folder itself, not under subpasta.
                If Trim(PastaDestino) <> "" Then
                    nform.CopyDirectory(pastaprojeto & "\imagens", PastaDestino, True, False)
                End If


                ' ==============
                ' = TXTs =
                ' ==============
                PastaDestino = rz & subpasta & "\TXTs"
                If Trim(PastaDestino) <> "" Then
                    nform.CopyDirectory(pastaprojeto & "\TXTs", PastaDestino, True, False)
                End If

                ' ==========
                ' = Relatorio Bi =
                ' ==========
                pbProgresso.Value = 60
                ' The project's pasta folder is copied into the publish path itself.
                PastaDestino = txtCaminhoPubSa.Text
                If Trim(PastaDestino) <> "" Then
                    nform.CopyDirectory(pastaprojeto & "\" & pasta, PastaDestino, True, False)
                End If

                pbProgresso.Value = 70

                pbProgresso.Value = 100
                AtualizaStatus(True, "Indicadores publicados com sucesso.")
                status.ForeColor = Color.Red
                MessageBox.Show(ActiveForm, acha_idioma("Publicação efetuada com sucesso em: ", Nothing, 0) & txtCaminhoPubSa.Text)
            Catch ex As Exception
                MessageBox.Show(ActiveForm, "erro ao copiar para: " & PastaDestino, projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
                falhouSa = True
            Finally

                ' Runs on success and failure alike, hiding pbProgresso1 and clearing the label.
                AtualizaStatus(False, "")

            End Try
        End If


    End Sub

    ''' <summary>
    ''' Toggles pbProgresso1, separate from the percentage bar pbProgresso, and calls DoEvents so
    ''' the label repaints while the synchronous copies run.
    ''' </summary>
    Private Sub AtualizaStatus(ByVal Trabalhando As Boolean, ByVal Msg As String)
        pbProgresso1.Visible = Trabalhando
        If Trabalhando Then
            lblInfo.Text = Msg
        Else
            lblInfo.Text = String.Empty
        End If
        My.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Handles Shown, not Load, so the profile list, status and button are reset each time the form
    ''' is displayed.
    ''' </summary>
    Private Sub Form18_Load(sender As Object, e As EventArgs) Handles Me.Shown
        pbProgresso.Value = 0
        status.Text = ""
        btnPublicar.Enabled = True

        RadioButton3.Visible = True
        RadioButton4.Visible = True

        Label3.Visible = True
        Label4.Visible = True

        Me.Icon = nform.Icon
        Me.Text = nform.Text
        Me.Top = 10

        manual_translate(Me, "projeto")
        tutorial(MenuStrip1, "projeto")
        idioma(Me, "projeto")

        'Find the value 
        Dim s As String
        Dim arquivo As Object
        arquivo = pastaprojeto & "\Configs\ftp_" & projeto & ".ini"

        s = ""
        Dim z As Integer
        ComboBox1.Items.Clear()

        ' Only slots 1 to 10 are read, the same range salvar fills, and empty slots are skipped so
        ' gaps add no blank items.
        For z = 1 To 10
            s = Trim(INIRead(arquivo, projeto, "nomes_publicar" & Trim(z)))
            If s <> "" Then
                ComboBox1.Items.Add(s)
            End If
        Next

        ' The default path is used only when the box is empty.
        If txtCaminhoPubSa.Text = "" Then
            txtCaminhoPubSa.Text = "C:\inetpub\wwwroot\biweb_dados\" & projeto & "\cockpit\Quavino\" & pasta
        End If

        SimpleButton1.Enabled = False

        If perfildesenv = True And perfildesenvuser = True Then
            grpFs.Enabled = False
        End If

        ' The stored catual name and mode flags restore the choices of the last publish.
        ComboBox1.Text = INIRead(vpath, projeto, "catual")
        If Trim(INIRead(vpath, projeto, "viasa")) = "True" Then
            radPubSistemaArquivos.Checked = True
        End If

        If Trim(INIRead(vpath, projeto, "viaweb")) = "True" Then
            RadioButton1.Checked = True
        End If

        MenuStrip1.Visible = True

    End Sub

    Private Sub CarregaConfigsForm()
        Dim arquivo As String

        ' A per-profile file is preferred, falling back to the shared list file when that profile
        ' has none.
        arquivo = pastaprojeto & "\Configs\ftp_" & projeto & "_" & Trim(ComboBox1.Text) & ".ini"
        If Not File.Exists(arquivo) Then
            arquivo = pastaprojeto & "\Configs\ftp_" & projeto & ".ini"
        End If

        Dim auto_pub As String = ""
        txtCaminhoPubSa.Text = INIRead(arquivo, projeto, "publicar_pasta")
        auto_pub = INIRead(arquivo, projeto, "publicar_automatico")

        raiz.Text = INIRead(arquivo, projeto, "raiz")
        TextEdit1.Text = INIRead(arquivo, projeto, "url")

        Dim x As String
        x = INIRead(arquivo, projeto, "publicar_opcao_sa")

        Try
            If x <> "" Then
                ' auto_pub is a string converted to Boolean here; "True" or "False" convert, while
                ' empty or other text throws and the Catch unchecks the option.
                radPubSistemaArquivos.Checked = auto_pub
            Else
                radPubSistemaArquivos.Checked = False
            End If
        Catch ex As Exception

            radPubSistemaArquivos.Checked = False
        End Try


        'option sa
        Dim opt_sa = INIRead(arquivo, projeto, "publicar_opcao_ftp1", "False", False, False)
        If CBool(opt_sa) Then
            RadioButton1.Checked = True
        Else
            radPubSistemaArquivos.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Writes the path and file-system flag to the shared ftp_&lt;projeto&gt;.ini rather than the
    ''' per-profile file salvar uses.
    ''' </summary>
    Private Sub SalvaConfigsForm()
        Dim arquivo As String
        arquivo = pastaprojeto & "\Configs\ftp_" & projeto & ".ini"

        INIWrite(arquivo, projeto, "publicar_pasta", txtCaminhoPubSa.Text, False)
        'option sa
        INIWrite(arquivo, projeto, "publicar_opcao_sa", radPubSistemaArquivos.Checked, False)
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Hide()
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' The name is found among slots 1 to 10 or written to the first empty one; if all ten hold
    ''' other names, it is not listed but its per-profile file is still written.
    ''' </summary>
    Sub salvar()
        Dim reg
        If Trim(ComboBox1.Text) = "" Then
            MsgBox("Selecione um nome para salvar...")
            Exit Sub
        End If

        Dim z As Integer

        Dim arquivo As Object
        arquivo = pastaprojeto & "\Configs\ftp_" & projeto & ".ini"

        For z = 1 To 10
            reg = INIRead(arquivo, projeto, "nomes_publicar" & Trim(z))
            If Trim(reg) = Trim(ComboBox1.Text) Then
                Exit For
            End If
            If Trim(reg) = "" Then
                INIWrite(arquivo, projeto, "nomes_publicar" & Trim(z), Trim(ComboBox1.Text), False)
                Exit For
            End If
        Next

        Dim arquivoz As String
        arquivoz = pastaprojeto & "\Configs\ftp_" & projeto & "_" & Trim(ComboBox1.Text) & ".ini"

        INIWrite(arquivoz, projeto, "publicar_pasta", txtCaminhoPubSa.Text, False)
        INIWrite(arquivoz, projeto, "url", TextEdit1.Text, False)
        INIWrite(arquivoz, projeto, "raiz", raiz.Text, False)

        INIWrite(arquivoz, projeto, "url", TextEdit1.Text, False)

        'option sa
        INIWrite(arquivoz, projeto, "publicar_opcao_ftp1", RadioButton1.Checked, False)

        status.Text = "Salvo com sucesso!"
        status.ForeColor = Color.Red

    End Sub

    Private Sub radPubSistemaArquivos_CheckedChanged_1(sender As Object, e As EventArgs) Handles radPubSistemaArquivos.CheckedChanged
        grpFs.Enabled = True
    End Sub

    Private Sub radPubFTP_CheckedChanged_1(sender As Object, e As EventArgs)
        grpFs.Enabled = False
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        'onde salvar
        CarregaConfigsForm()
        ' The developer-profile restriction is applied again after loading, because the radio
        ' changes made in CarregaConfigsForm run the CheckedChanged handlers that set grpFs.
        If perfildesenv = True And perfildesenvuser = True Then
            grpFs.Enabled = False
        End If

    End Sub

    Private Sub RadioButton1_CheckedChanged_1(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        grpFs.Enabled = False
    End Sub

    Private Sub SalvarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem1.Click
        salvar()
        ' The status text changes only when a name is present, since salvar returns early
        ' otherwise.
        If Trim(ComboBox1.Text) <> "" Then status.Text = "Configurações salvas."
    End Sub

    Private Sub SimpleButton1_Click_1(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        chamada()
    End Sub

    ''' <summary>
    ''' rz and cockpit are computed from the path and radio choice, but only TextEdit1.Text is
    ''' passed to the process.
    ''' </summary>
    Sub chamada()

        Dim url As String
        Dim cockpit As String
        Dim rz As String

        rz = Mid(txtCaminhoPubSa.Text, Len(raiz.Text) + 2)
        If InStr(rz, "\") > 0 Then
            rz = Mid(rz, 1, InStr(rz, "\") - 1)
        End If
        If InStr(rz, "/") > 0 Then
            rz = Mid(rz, 1, InStr(rz, "\") - 1)
        End If


        If RadioButton3.Checked Then
            cockpit = "&cockpit=sim&retorno=" & TextEdit1.Text
        Else
            cockpit = "&cockpit=dashweb&retorno=" & TextEdit1.Text
        End If

        Try
            url = TextEdit1.Text

            'abertura com navegador padrao-------------------------
            Dim abrir As New Diagnostics.Process()
            ' The URL text is used as the process file name; a failure to start is shown as a
            ' message instead of propagating.
            abrir.StartInfo.FileName = url
            abrir.Start()

        Catch ex As Exception
            MsgBox("Erro ao abrir: " & ex.Message)
        End Try

    End Sub

    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged

    End Sub
End Class
