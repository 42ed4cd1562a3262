' Edits, saves and copies a project's settings, with the shared values projeto, pasta and spath
' choosing the INI section and folders that every handler reads or writes. The save handlers check
' the name field and then call salvar. "Save as" works differently: it sets projeto and pasta to a
' new internal name, clones the old project's INI keys, tab-page folders, chart folders,
' templates, config file, datasources, TXTs and cenarios under that name, and sets both values
' back at its end. The checkbox handlers show or hide form1's menu items at once. qfonte applies
' the query font and colours stored in the project's section.
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts

Partial Public Class project
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Open1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox

    'DATASOURCES

    Private Sub DataSourcesDashboardToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Shows the datasource form modally through its default instance and blocks until it
        ' closes.
        Form_datasource.ShowDialog()
    End Sub

    '--------------


    'ACESSO RESTRITO

    Private Sub CheckBox22_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox22.CheckedChanged
        ' Applied live on every change: checked shows form1's table-editing menu item and
        ' unchecked hides it.
        form1.EditarTabelaToolStripMenuItem.Visible = CheckBox22.Checked
    End Sub

    Private Sub CheckBox23_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox23.CheckedChanged
        ' The logic is inverted: checking the box hides both form1 controls, and unchecking shows
        ' them again.
        form1.AtualizarEmToolStripMenuItem.Visible = Not CheckBox23.Checked
        form1.ToolStripComboBox1.Visible = Not CheckBox23.Checked
    End Sub

    '--------------

    'MENU

    Private Sub SairToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem1.Click
        ' Closes only this settings form, not form1.
        Close()
    End Sub

    Private Sub NovoToolStripMenuItem1_Click(sender As Object, e As EventArgs)
        novo()
    End Sub

    ''' <summary>
    ''' Clears every text field for a new project and enables the name box again. isweb is set to
    ''' True only when vmenu is False; otherwise isweb keeps its current value.
    ''' </summary>
    Sub novo()
        TextBox1.Enabled = True
        TextBox1.Text = ""
        TextBox5.Text = ""
        TextBox4.Text = ""
        TextBox1.Focus()
        TextBox8.Text = ""
        TextBox14.Text = ""
        TextBox20.Text = ""
        TextBox21.Text = ""
        TextBox22.Text = ""
        If vmenu = False Then
            isweb = True
        End If
    End Sub

    Private Sub SalvarNormalToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles SalvarNormalToolStripMenuItem.Click
        ' Trim rejects a name made only of spaces, so "   " counts as empty.
        If Trim(TextBox1.Text) = "" Then
            System.Windows.Forms.MessageBox.Show(System.Windows.Forms.Form.ActiveForm, "Nome de projeto inválido!", projeto, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            TextBox1.Focus()
            Return
        End If

        ' TextBox8 and TextBox5 are mutually exclusive: filling both blocks saving, while one or
        ' neither passes. And evaluates both sides, and focus returns to the name box rather than
        ' to either field.
        If Trim(TextBox8.Text) <> "" And Trim(TextBox5.Text) <> "" Then
            System.Windows.Forms.MessageBox.Show(System.Windows.Forms.Form.ActiveForm, "Selecione ou QTD de dias, ou Query!", projeto, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            TextBox1.Focus()
            Return
        End If
        salvar()

        ' Rebuilds form1's title from the caption key that salvar has just written, followed by
        ' the application version.
        form1.Text = INIRead(spath, projeto, "caption", "", False, False) & " Versão " & Application.ProductVersion

    End Sub

    Private Sub SalvarComoToolStripMenuItem1_Click_1(sender As Object, e As EventArgs) Handles SalvarComoToolStripMenuItem1.Click
        Dim nome_interno_antigo As String

        If Trim(TextBox1.Text) = "" Then
            System.Windows.Forms.MessageBox.Show(System.Windows.Forms.Form.ActiveForm, "Nome de projeto inválido!", projeto, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            TextBox1.Focus()
            Return
        End If


        ' The old internal name comes from the name box, not from projeto.
        nome_interno_antigo = TextBox1.Text

        ' projeto is overwritten so that the INIWrite calls below target the new section. Cancel
        ' or a blank entry returns an empty string, which puts the old name back and stops before
        ' anything is copied.
        projeto = InputBox("Novo projeto (nome interno, sem espacos e acentos):", , nome_interno_antigo)
        If Trim(projeto) = "" Then
            projeto = nome_interno_antigo
            System.Windows.Forms.MessageBox.Show(System.Windows.Forms.Form.ActiveForm, "Nome inválido. Projeto não foi salvo.")
            Return
        End If
        ' isweb is stored under the old section before any copying starts.
        INIWrite(spath, nome_interno_antigo, "isweb", isweb, False)

        Dim nome_projeto As String = ""
        ' Repeats until the text is non-empty, because Cancel also returns "". A single space
        ' still passes.
        Do While nome_projeto = ""
            nome_projeto = InputBox("Nome do projeto:", , TextBox4.Text)
        Loop

        pasta = projeto

        ' The tab count read from the old config file sets the loop bound below and is the
        ' fallback default for the tabpages key.
        Dim num_cfg As String = INIRead(pastaprojeto & "\Configs\config_" & nome_interno_antigo & ".ini", nome_interno_antigo, "tabpages", "", False, False)

        IO.Directory.CreateDirectory(Application.StartupPath & "\" & pasta)
        IO.Directory.CreateDirectory(Application.StartupPath & "\" & pasta & "\ini")
        ' Copies the tabpages key from the old section of spath to the new one, using num_cfg when
        ' the old key is missing.
        INIWrite(spath, projeto, "tabpages", INIRead(spath, nome_interno_antigo, "tabpages", Trim(num_cfg), False, False), False)

        ' Val gives 0 for empty or non-numeric text, so the loop is skipped. "3" processes
        ' Tabpage1 to Tabpage3.
        For i As Integer = 1 To Val(num_cfg)
            ' Tab pages without a layout.ini are skipped entirely, including their files and chart
            ' folders.
            ' Linux: the tab folders as form1 names them, Tabpage<N> (one folder under Windows).
            If File.Exists(Application.StartupPath & "\" & nome_interno_antigo & "\ini\Tabpage" & Trim(i) & "\layout.ini") = True Then
                IO.Directory.CreateDirectory(Application.StartupPath & "\" & pasta & "\ini\Tabpage" & Trim(i))
                ' Copies each per-tab key, for example tabpages2, into the new section.
                INIWrite(spath, projeto, "tabpages" & Trim(i), INIRead(spath, nome_interno_antigo, "tabpages" & Trim(i), "", False, False), False)

                For Each afile As String In Directory.GetFiles(Application.StartupPath & "\" & nome_interno_antigo & "\ini\Tabpage" & Trim(i))
                    Try
                        ' Each copy goes into the new project's tab folder, with the old name in
                        ' the file name replaced by the new one. Copy errors, such as an existing
                        ' target, are ignored.
                        File.Copy(afile, Application.StartupPath & "\" & pasta & "\ini\Tabpage" & Trim(i) & "\" & Path.GetFileName(afile).Replace(nome_interno_antigo, projeto))
                    Catch ex As Exception
                    End Try
                Next
                Try
                    ' Both paths point into the new project's tab folder under pastaprojeto. An
                    ' XML still carrying the old name there is renamed, and failures are ignored.
                    Dim file_antigo As String = pastaprojeto & "\" & projeto & "\ini\Tabpage" & Trim(i) & "\" & nome_interno_antigo & ".xml"
                    Dim file_novo As String = pastaprojeto & "\" & projeto & "\ini\Tabpage" & Trim(i) & "\" & projeto & ".xml"

                    If File.Exists(file_antigo) Then
                        File.Move(file_antigo, file_novo)
                    End If
                Catch ex As Exception
                End Try

                'parametros dos graficos
                Try
                    ' The layout is read from the old project's tab folder and scanned for chart
                    ' lines.
                    Dim aut = File.ReadAllLines(Application.StartupPath & "\" & nome_interno_antigo & "\ini\Tabpage" & Trim(i) & "\layout.ini")
                    ' ux keeps the index of the last chart line found; the layout is rewritten
                    ' only when it is 0 or more.
                    Dim ux As Integer = -1
                    For n As Integer = 0 To UBound(aut)
                        Dim t = InStr(aut(n), "nomeinterno")
                        If t > 0 Then
                            ' "nomeinterno" has 11 characters, so position t+12 is the first
                            ' character after "=". "nomeinterno=vendas_Tabpage1" yields
                            ' "vendas_Tabpage1", which is non-empty and is treated as a chart.
                            If Trim(Mid(aut(n), t + 12)) <> "" Then 'eh grafico

                                ' The source chart folder under form1.caminhocubo is built before
                                ' the line is rewritten, so it still uses the old chart name.
                                Dim pasta1 As String = Replace(form1.caminhocubo & "\" & aut(n), "nomeinterno=", "")
                                Dim nomeinterno As String = Replace(aut(n), "nomeinterno=", "")
                                ' The layout line is rewritten so the chart points at a folder
                                ' named as the chart with the old project name replaced by the new
                                ' one (a cube is made as <project>_TabpageN), else after the new
                                ' project.
                                Dim novoBI As String = If(InStr(LCase(nomeinterno), LCase(nome_interno_antigo)) > 0, Replace(LCase(nomeinterno), LCase(nome_interno_antigo), projeto), projeto)
                                ' The whole line is lower-cased and then rewritten. With old name
                                ' "vendas" and new name "lojas", "nomeinterno=vendas_Tabpage2"
                                ' becomes "nomeinterno=lojas_Tabpage2".
                                aut(n) = Replace(LCase(aut(n)), LCase(nomeinterno), novoBI)

                                ' Creates the target chart folder from the rewritten line, so its
                                ' name matches what the new layout will point at.
                                IO.Directory.CreateDirectory(Replace(form1.caminhocubo & "\" & aut(n), "nomeinterno=", ""))

                                For Each filep As String In Directory.GetFiles(pasta1)
                                    Try
                                        ' Each target path is the source path with the chart name
                                        ' swapped for novoBI, which places the file in the new
                                        ' folder. String.Replace here is case-sensitive, and copy
                                        ' errors are ignored.
                                        File.Copy(filep, filep.Replace(nomeinterno, novoBI))
                                    Catch ex As Exception
                                    End Try
                                Next

                                ux = n

                            End If
                        End If
                    Next
                    If ux >= 0 Then
                        Dim caminhoinitab As String = Application.StartupPath & "\" & projeto & "\ini\Tabpage" & Trim(i) & "\layout.ini"
                        ' Overwrites the layout.ini already copied into the new tab folder with
                        ' the rewritten lines. This happens only when a chart line was found.
                        File.WriteAllLines(caminhoinitab, aut)
                    End If
                Catch ex As Exception
                    ' Any failure in the chart step shows a message, and the loop then carries on
                    ' with the next tab page.
                    MsgBox(acha_idioma("Erro ao copiar BI, clique para prosseguir...", Nothing, 0))
                End Try

            End If
        Next
        ' Created even when the old project has no templates, so the new project always gets the
        ' folder.
        IO.Directory.CreateDirectory(Application.StartupPath & "\" & pasta & "\Templates")
        ' An old project without a Templates folder gives an empty list. As above, copy errors,
        ' such as an existing target, are ignored.
        For Each tfile As String In If(Directory.Exists(Application.StartupPath & "\" & nome_interno_antigo & "\Templates"), Directory.GetFiles(Application.StartupPath & "\" & nome_interno_antigo & "\Templates"), New String() {})
            Try
                File.Copy(tfile, Application.StartupPath & "\" & pasta & "\Templates\" & Path.GetFileName(tfile).Replace(nome_interno_antigo, projeto))
            Catch ex As Exception
            End Try
        Next

        ' Copies the config file with overwrite. The lines after it then rewrite the copy with a
        ' new header.
        File.Copy(Application.StartupPath & "\Configs\config_" & nome_interno_antigo & ".ini", Application.StartupPath & "\Configs\config_" & pasta & ".ini", True)

        Dim originalFilePath As String = Application.StartupPath & "\Configs\config_" & nome_interno_antigo & ".ini"
        Dim newFilePath As String = Application.StartupPath & "\Configs\config_" & pasta & ".ini"
        Dim linhas = File.ReadAllLines(originalFilePath)
        ' The first line is replaced with the new section header, for example "[lojas]". The code
        ' takes the header to be the first line of the file.
        linhas(0) = "[" & pasta & "]"
        File.WriteAllLines(newFilePath, linhas)

        ' The display name entered earlier is stored under the new section as its caption.
        INIWrite(spath, projeto, "caption", nome_projeto, False)
        If Not Directory.Exists(Application.StartupPath & "\Datasources\" & pasta) Then
            Directory.CreateDirectory(Application.StartupPath & "\Datasources\" & pasta)
        End If
        ' The datasources folder is created first and the old one's contents are then copied into
        ' it through form1.
        form1.CopyDirectory(Application.StartupPath & "\Datasources\" & nome_interno_antigo, Application.StartupPath & "\Datasources\" & projeto, False, False)

        If Not Directory.Exists(Application.StartupPath & "\TXTs\" & pasta) Then
            Directory.CreateDirectory(Application.StartupPath & "\TXTs\" & pasta)
        End If
        form1.CopyDirectory(Application.StartupPath & "\TXTs\" & nome_interno_antigo, Application.StartupPath & "\TXTs\" & projeto, False, False)
        ' Only files ending in .memo are renamed, with the old internal name in the file name
        ' replaced by the new one.
        Dim theFiles = From f In New DirectoryInfo(Application.StartupPath & "\TXTs\" & pasta).EnumerateFiles("*.memo")
        For Each f As FileInfo In theFiles
            File.Move(Application.StartupPath & "\TXTs\" & pasta & "\" & f.Name, Application.StartupPath & "\TXTs\" & pasta & "\" & Replace(f.Name, nome_interno_antigo, pasta))
        Next

        If Not Directory.Exists(Application.StartupPath & "\cenarios\" & pasta) Then
            Directory.CreateDirectory(Application.StartupPath & "\cenarios\" & pasta)
        End If
        form1.CopyDirectory(Application.StartupPath & "\cenarios\" & nome_interno_antigo, Application.StartupPath & "\cenarios\" & projeto, False, False)

        ' The name box shows the new name, but this form still works on the old project, which is
        ' why the message tells the user to close and reopen.
        TextBox1.Text = projeto
        System.Windows.Forms.MessageBox.Show(System.Windows.Forms.Form.ActiveForm, "Projeto novo criado. Voce deve FECHAR e abrir com o novo nome. Não esqueça de alterar a string de conexao e query inicial.", projeto, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)

        ' Receives the new internal name while projeto still holds it.
        cria_atalho(projeto)

        ' Sets the shared values back so that the rest of the session keeps working on the
        ' original project.
        projeto = nome_interno_antigo
        pasta = projeto

    End Sub

    Private Sub SalvarEReiniciarToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles SalvarEReiniciarToolStripMenuItem.Click

        If Trim(TextBox1.Text) = "" Then
            System.Windows.Forms.MessageBox.Show(System.Windows.Forms.Form.ActiveForm, "Nome de projeto inválido!", projeto, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            TextBox1.Focus()
            Return
        End If

        salvar()
        ' On Yes, starts quavino.exe from pastaprojeto with the same command line, closes form1,
        ' and End then ends this process at once.
        Dim r = System.Windows.Forms.MessageBox.Show(System.Windows.Forms.Form.ActiveForm, "Deseja reiniciar o sistema?", projeto, System.Windows.Forms.MessageBoxButtons.YesNo)
        If r = System.Windows.Forms.DialogResult.Yes Then
            Dim processo As New Process
            processo.StartInfo.WorkingDirectory = pastaprojeto
            processo.StartInfo.Arguments = commandline
            processo.StartInfo.FileName = "quavino.exe"
            processo.Start()
            form1.Close()
            End
        End If

    End Sub

    ''' <summary>
    ''' Inverted logic: checked hides form1's manual menu item, and unchecked shows it.
    ''' </summary>
    Private Sub CheckBox24_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox24.CheckedChanged
        If CheckBox24.Checked = True Then
            form1.ManualToolStripMenuItem.Visible = False
        Else
            form1.ManualToolStripMenuItem.Visible = True
        End If
    End Sub

    Private Sub CheckBox20_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox20.CheckedChanged
        ' Both branches are empty, so changing this box has no effect here.
        If CheckBox20.Checked = True Then
        Else
        End If
    End Sub

    Private Sub SalvarESairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarESairToolStripMenuItem.Click
        ' Saves without the name check that the other save handlers make, then closes form1.
        salvar()
        form1.Close()
    End Sub

    '----------------



    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim ico As Icon
        Try
            ' Sets the dialog's initial file name to the *.ico pattern.
            Open1.FileName = "*.ico"
            If Open1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Label3.Text = Open1.SafeFileName

                Try
                    ' Loads the preview and then copies the icon over images\<projeto>.ico. If
                    ' either step fails, the label and preview are cleared, but the code still
                    ' goes on to load the icon below.
                    PictureBox3.Load(Open1.FileName)
                    File.Copy(Open1.FileName, Application.StartupPath & "\images\" & projeto & ".ico", True)
                Catch ex As Exception
                    Label3.Text = ""
                    PictureBox3.Image = Nothing
                End Try

                ' Loads whatever icon file sits at the project path. If it cannot be read, the
                ' outer handler shows the exception message.
                ico = New Icon(pastaprojeto & "\images\" & projeto & ".ico")
                form1.Icon = ico
                form1.NotifyIcon1.Icon = ico
                Me.Icon = ico
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(System.Windows.Forms.Form.ActiveForm, ex.Message)
        End Try
    End Sub

    Private Sub CheckBox6_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox6.CheckedChanged
        ' Makes the two boxes mutually exclusive. Unchecking the other box fires its handler,
        ' which does nothing because that box is now unchecked.
        If CheckBox6.Checked Then CheckBox7.Checked = False
    End Sub

    Private Sub CheckBox7_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox7.CheckedChanged
        If CheckBox7.Checked Then CheckBox6.Checked = False
    End Sub

    Private Sub FonteToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' These three handlers pass the appearance choices on to form1.
        form1.qaparencia()
    End Sub

    Private Sub CorFundoToolStripMenuItem_Click(sender As Object, e As EventArgs)
        form1.qaparenciaf()
    End Sub

    Private Sub CorLetrasToolStripMenuItem_Click(sender As Object, e As EventArgs)
        form1.qaparencial()
    End Sub

    Sub qfonte()
        Dim fonte As String
        ' A Nothing result from form1.FontFromString leaves the three query boxes' fonts
        ' unchanged.
        Dim fonteQuery As Font = form1.FontFromString(INIRead(spath, projeto, "query_fonte", "", False, False))
        If Not fonteQuery Is Nothing Then
            TextBox5.Font = fonteQuery
            TextBox20.Font = fonteQuery
            TextBox23.Font = fonteQuery
        End If

        fonte = INIRead(spath, projeto, "query_fonte_fundo", "", False, False)
        If fonte <> "" Then
            Try
                ' Colours are stored as ARGB integers, so -16777216 gives opaque black. Text that
                ' CInt cannot convert ends in the empty handler.
                TextBox5.BackColor = Color.FromArgb(CInt(fonte))
                TextBox20.BackColor = Color.FromArgb(CInt(fonte))
                TextBox23.BackColor = Color.FromArgb(CInt(fonte))
            Catch ex As Exception
            End Try

        End If

        fonte = INIRead(spath, projeto, "query_fonte_letras", "", False, False)
        If fonte <> "" Then
            Try
                TextBox5.ForeColor = Color.FromArgb(CInt(fonte))
                TextBox20.ForeColor = Color.FromArgb(CInt(fonte))
                TextBox23.ForeColor = Color.FromArgb(CInt(fonte))
            Catch ex As Exception
            End Try

        End If

    End Sub

    Private Sub FiltrosAdicionaisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FiltrosAdicionaisToolStripMenuItem.Click
        ' Using disposes the dialog after it closes, so each click creates a fresh one.
        Using f4 As New Form4f
            f4.ShowDialog()
        End Using
    End Sub

    Private Sub Button5_Click_1(sender As Object, e As EventArgs) Handles Button5.Click
        form_conexao.ShowDialog()
    End Sub

    Private Sub CheckBox10_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox10.CheckedChanged
        ' Visibility changes only outside "desenv" mode. In that mode, toggling the box leaves
        ' form1 as it is.
        If modo <> "desenv" Then
            If CheckBox10.Checked = True Then
                form1.Projetom.Visible = True
            Else
                form1.Projetom.Visible = False
            End If
        End If
    End Sub

    Private Sub CheckBox12_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox12.CheckedChanged
        If modo <> "desenv" Then
            If CheckBox12.Checked = True Then
                ' The logic is inverted: checking hides the form1 item.
                form1.ToolStripMenuItem21.Visible = False
            Else
                form1.ToolStripMenuItem21.Visible = True
            End If
        End If
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Dim ss As String = InputBox("Nome script:")
        If Trim(ss) <> "" Then
            Dim existe As Boolean = False
            For i As Integer = 0 To ListBox1.Items.Count - 1
                ' Names are compared after trimming, so " abc" and "abc" count as duplicates.
                If Trim(ListBox1.Items(i)) = Trim(ss) Then
                    existe = True
                    Exit For
                End If
            Next
            If existe = True Then
                MsgBox(acha_idioma("Nome já existe!", Nothing, 0))
                Exit Sub
            End If
            ListBox1.Items.Add(Trim(ss))
            ' Selects the new entry so the user can fill in its details; this handler does not
            ' save anything.
            ListBox1.SetSelected(ListBox1.Items.Count - 1, True)
            MsgBox(acha_idioma("Complete os demais dados e não esqueça de clicar em SALVAR !", Nothing, 0))
        End If
    End Sub

End Class
