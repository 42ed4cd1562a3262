' Handlers for a project-settings form. They delete a project's files, open the filter dialog,
' pick notification colors, fill connection strings, schedule email scripts, check web-service
' keys and register new menu panels. Most of them read or write per-project values with
' INIRead/INIWrite, using the file form1.sPath and the section named by projeto. File and folder
' paths are built under form1.pastaprojeto. Deletion ends the whole application, and the filter,
' folder, scheduler and panel dialogs are shown modally, so each handler resumes only after its
' dialog closes.
Imports System.IO

Partial Public Class form4_projeto
    Inherits System.Windows.Forms.Form

    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Maps ComboBox8.SelectedIndex to a resource icon. Indexes mapped to Nothing have no icon. An
    ''' index outside 0 to 42, such as -1 when nothing is selected, matches no case, so the function
    ''' returns its default, Nothing.
    ''' </summary>
    Function imag() As Image
        Select Case ComboBox8.SelectedIndex
            Case 0
                imag = My.Resources.sair1
            Case 1
                imag = My.Resources.Help
            Case 2
                imag = My.Resources.exportar
            Case 3
                imag = Nothing
            Case 4
                imag = My.Resources.exportar_html
            Case 5
                imag = Nothing
            Case 6
                imag = Nothing
            Case 7
                imag = Nothing
            Case 8
                imag = Nothing
            Case 9
                imag = My.Resources.recarregar
            Case 10
                imag = Nothing
            Case 11
                imag = Nothing
            Case 12
                imag = Nothing
            Case 13
                imag = Nothing
            Case 14
                imag = My.Resources.exportar
            Case 15
                imag = My.Resources.reg_salvar
            Case 16
                imag = My.Resources.OPEN
            Case 17
                imag = My.Resources.favoritos_2
            Case 18
                imag = My.Resources.Grid_swap
            Case 19
                imag = My.Resources.Grid_collapse
            Case 20
                imag = My.Resources.Grid_expand
            Case 21
                imag = Nothing
            Case 22
                imag = My.Resources.SortByFact_row
            Case 23
                imag = My.Resources.SortByFact_col
            Case 24
                imag = My.Resources.Printer
            Case 25
                imag = My.Resources.exportar_word
            Case 26
                imag = My.Resources.exportar_excel
            Case 27
                imag = My.Resources.exportar_excel
            Case 28
                imag = My.Resources.exportar_excel
            Case 29
                imag = Nothing
            Case 30
                imag = My.Resources.auto_analise_2
            Case 31
                imag = My.Resources.correlacionar
            Case 32
                imag = My.Resources.video1
            Case 33
                imag = Nothing
            Case 34
                imag = Nothing
            Case 35
                imag = Nothing
            Case 36
                imag = My.Resources.filtro
            Case 37
                imag = My.Resources.informacao
            Case 38
                imag = Nothing
            Case 39, 40, 41, 42
                imag = Nothing
        End Select
    End Function

    ''' <summary>
    ''' Compares trimmed captions, so "Vendas " matches "Vendas". The loop never exits early, so
    ''' when captions repeat the last matching tab wins, and Nothing is returned when none match.
    ''' </summary>
    Function acha_tab(ByVal nome As String) As TabPage
        acha_tab = Nothing

        For i = 0 To TabControl1.TabPages.Count - 1
            If Trim(TabControl1.TabPages(i).Text) = Trim(nome) Then
                acha_tab = TabControl1.TabPages(i)

            End If
        Next
    End Function
    ''' <summary>
    ''' Each group of deletions has its own Try with an empty Catch. A missing folder or a locked
    ''' file is silently skipped and the remaining deletions still run.
    ''' </summary>
    Private Sub ExcluirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem.Click
        If (MsgBox("Deseja realmente excluir o projeto?", MsgBoxStyle.YesNo)) = vbYes Then
            Try
                Dim localconfig = form1.pastaprojeto & "\BATs\AtalhoBI_" & projeto & ".bat"
                If File.Exists(localconfig) Then
                    File.Delete(localconfig)
                End If
                localconfig = form1.pastaprojeto & "\BATs\AtalhoBI_" & projeto & "_cliente.bat"
                If File.Exists(localconfig) Then
                    File.Delete(localconfig)
                End If
            Catch ex As Exception

            End Try

            Try
                ' The recursive flag removes the project folder together with every file and
                ' subfolder inside it.
                Directory.Delete(form1.pastaprojeto & "\" & projeto, True)


            Catch ex As Exception

            End Try
            Try
                Directory.Delete(form1.pastaprojeto & "\datasources\" & projeto, True)

            Catch ex As Exception

            End Try

            Try
                Directory.Delete(form1.pastaprojeto & "\txts\" & projeto, True)

            Catch ex As Exception

            End Try
            Try
                Directory.Delete(form1.pastaprojeto & "\cenarios\" & projeto, True)

            Catch ex As Exception

            End Try
            Try
                ' The image names are projeto followed directly by "fill.jpg" and by ".jpg", with
                ' no separator.
                If File.Exists(form1.pastaprojeto & "\images\" & projeto & "fill.jpg") Then
                    File.Delete(form1.pastaprojeto & "\images\" & projeto & "fill.jpg")
                End If
                If File.Exists(form1.pastaprojeto & "\images\" & projeto & ".jpg") Then
                    File.Delete(form1.pastaprojeto & "\images\" & projeto & ".jpg")
                End If
            Catch ex As Exception
            End Try
            Try
                Dim localconfig = form1.pastaprojeto & "\configs\config_" & projeto & ".ini"
                ' This delete has no existence check. If it throws, the .dll and configp deletions
                ' that follow in the same Try are skipped.
                File.Delete(localconfig)
                localconfig = form1.pastaprojeto & "\configs\config_" & projeto & ".dll"
                If File.Exists(localconfig) Then
                    File.Delete(localconfig)
                End If
                localconfig = form1.pastaprojeto & "\configs\configp_" & projeto & ".ini"
                If File.Exists(localconfig) Then
                    File.Delete(localconfig)
                End If
            Catch ex As Exception

            End Try

            ' After this message the End statement stops the whole application at once, so the
            ' form never returns to a state referring to the deleted project.
            MsgBox("Exclusão concluída, projeto será fechado.")

            End


        End If
    End Sub

    ''' <summary>
    ''' Saves first, then reloads the period and filter lists, so the dialog opens on current
    ''' settings.
    ''' </summary>
    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles Button9.Click
        salvar()
        Form_tfiltro.carrega_periodo()

        form1.recarrega_filtros()


        Form_tfiltro.Width = 532
        ' When filtrolivre is "True" the dialog widens from 532 to 952 to show Panel2 and the
        ' authorized-fields menu, and otherwise both stay hidden.
        If INIRead(form1.sPath, projeto, "filtrolivre", False) = "True" Then
            Form_tfiltro.Width = 952
            Form_tfiltro.Panel2.Visible = True
            Form_tfiltro.CamposAutorizadosToolStripMenuItem.Visible = True
        Else
            Form_tfiltro.Panel2.Visible = False
            Form_tfiltro.CamposAutorizadosToolStripMenuItem.Visible = False
        End If
        Form_tfiltro.StartPosition = FormStartPosition.CenterScreen
        Form_tfiltro.FormBorderStyle = FormBorderStyle.Sizable
        ' The dialog is modal, so the lines after it run only once it closes. They turn it back
        ' into a borderless zero-size form at a fixed position.
        Form_tfiltro.ShowDialog()
        Form_tfiltro.FormBorderStyle = FormBorderStyle.None
        Form_tfiltro.Width = 0
        Form_tfiltro.Height = 0
        Form_tfiltro.Top = 52
        Form_tfiltro.Left = 512
    End Sub

    ''' <summary>
    ''' Preselects the saved background color. If the stored value cannot be converted, the
    ''' exception is ignored and the dialog keeps its previous color.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            ColorDialog1.Color = ColorTranslator.FromHtml(INIRead(form1.sPath, projeto, "notecolor"))
        Catch ex As Exception

        End Try
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            ' ToHtml stores known colors by name and others as hex, for example Color.Red gives
            ' "Red" and RGB(255,0,1) gives "#FF0001".
            INIWrite(form1.sPath, projeto, "notecolor", ColorTranslator.ToHtml(ColorDialog1.Color), False)
            MsgBox("Cor da notificação, fundo, salva!")
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the background color, but it uses the notefcolor key for the text color.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ColorDialog1.Color = ColorTranslator.FromHtml(INIRead(form1.sPath, projeto, "notefcolor"))
        Catch ex As Exception

        End Try
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            INIWrite(form1.sPath, projeto, "notefcolor", ColorTranslator.ToHtml(ColorDialog1.Color), False)
            MsgBox("Cor da notificação, letras, salva!")
        End If

    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        altera_conexao()

    End Sub
    ''' <summary>
    ''' The box is first cleared and locked, and then one of three cases applies. "Conexão do
    ''' Projeto" loads the project's stringODBC. "Customizada" unlocks an empty box for typing. Any
    ''' other choice is used as an INI section name, and its nome_stringODBC is read.
    ''' </summary>
    Sub altera_conexao()
        TextBox35.Enabled = False
        TextBox35.Text = ""
        If acha_idioma(ComboBox2.Text) = "Conexão do Projeto" Then
            TextBox35.Text = INIRead(form1.sPath, projeto, "stringODBC")
        ElseIf acha_idioma(ComboBox2.Text) = "Customizada" Then
            TextBox35.Enabled = True
        Else
            TextBox35.Text = INIRead(form1.sPath, acha_idioma(ComboBox2.Text), "nome_stringODBC")
        End If

    End Sub
    ''' <summary>
    ''' The starting folder is pastaprojeto plus ".\temp", replaced by the report path saved for
    ''' form1's selected tab. The key uses index plus one, so tab index 0 reads
    ''' "tabpages1_caminhorelatorio".
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim path As String
        Dim browseDialog As New FolderBrowserDialog
        browseDialog.Description = acha_idioma("Selecione a pasta de Relatórios:")

        path = Trim(INIRead(form1.sPath, projeto, "tabpages" & Trim(form1.TabControl1.SelectedTabPageIndex + 1) & "_caminhorelatorio"))
        browseDialog.SelectedPath = form1.pastaprojeto & ".\temp"
        If Trim(path) <> "" Then
            browseDialog.SelectedPath = path
        End If


        If browseDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The chosen folder only goes into TextBox47, and this handler saves nothing.
            TextBox47.Text = browseDialog.SelectedPath
        End If
    End Sub

    Private Sub SimpleButton5_Click_1(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        Dim destinatarios As String = ""
        ' Selected recipients are joined with ";" and no trailing separator, e.g. "A;B".
        For i = 0 To ListBox2.SelectedItems.Count - 1
            If Trim(destinatarios) <> "" Then
                destinatarios = destinatarios & ";"
            End If

            destinatarios = destinatarios & ListBox2.SelectedItems(i)
        Next
        Dim tabpages As String = ""
        ' Each selected tab becomes "tabpage" plus one more than acha_tabi's result, so a result
        ' of 2 gives "tabpage3". The names are joined with ";".
        For i = 0 To ListBox3.SelectedItems.Count - 1
            If Trim(tabpages) <> "" Then
                tabpages = tabpages & ";"
            End If

            tabpages = tabpages & "tabpage" & Trim(form1.acha_tabi(ListBox3.SelectedItems(i)) + 1)
        Next
        Dim sufixo As String = ""
        Dim anexo As String

        ' Any versao other than "32" selects the 64-bit executable, quavinoapp64.exe.
        If form1.versao = "32" Then
            sufixo = ""
        Else
            sufixo = "64"
        End If
        Dim scheduler As New form_scheduler
        scheduler.programa.Text = "quavinoapp" & sufixo & ".exe"

        ' anexo carries its own leading separator, so when CheckBox44 is unchecked the parameters
        ' simply end after the ListBox1 item.
        anexo = ""
        If CheckBox44.Checked Then
            anexo = "=imagem"
        End If

        ' Fields are separated by "=": tabpages, recipients, TextBox17, the selected ListBox1 item,
        ' and optionally "imagem". A value that itself contains "=" shifts every later field.
        scheduler.parametros.Text = "cliente/" & projeto & "/enviaemail:=" & tabpages & "=" & destinatarios & "=" & TextBox17.Text & "=" & ListBox1.SelectedItem & anexo
        scheduler.ComboBox1.Text = "Email script " & ListBox1.SelectedItem
        ' The scheduler is modal, and agendador.exe is started after it closes whatever the dialog
        ' result.
        scheduler.ShowDialog()

        Process.Start(form1.pastaprojeto & "\agendador.exe")

    End Sub

    ''' <summary>
    ''' Only the exact text "String" disables these thirteen controls, and any other type enables
    ''' the same thirteen. Both branches must list the same controls, or a control could stay stuck
    ''' in the other state.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        If ComboBox1.Text = "String" Then
            TextBox8.Enabled = False
            CheckBox2.Enabled = False
            CheckBox46.Enabled = False
            CheckBox49.Enabled = False
            CheckBox5.Enabled = False
            CheckBox11.Enabled = False
            CheckBox42.Enabled = False
            CheckBox31.Enabled = False
            GroupBox11.Enabled = False
            TextBox33.Enabled = False
            TextBox14.Enabled = False
            TextBox43.Enabled = False
            TextBox40.Enabled = False

        Else
            TextBox8.Enabled = True
            CheckBox2.Enabled = True
            CheckBox46.Enabled = True
            CheckBox49.Enabled = True
            CheckBox5.Enabled = True
            CheckBox11.Enabled = True
            CheckBox42.Enabled = True
            CheckBox31.Enabled = True
            GroupBox11.Enabled = True
            TextBox33.Enabled = True
            TextBox14.Enabled = True
            TextBox43.Enabled = True
            TextBox40.Enabled = True

        End If
    End Sub

    Private Sub Label52_Click(sender As Object, e As EventArgs) Handles Label52.Click

    End Sub

    Private Sub TextBox34_TextChanged(sender As Object, e As EventArgs) Handles TextBox34.TextChanged

    End Sub

    ''' <summary>
    ''' Same three cases as altera_conexao, but the text is not cleared first, so choosing
    ''' "Customizada" keeps whatever TextBox52 already held.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        TextBox52.Enabled = False
        If acha_idioma(ComboBox3.Text) = "Conexão do Projeto" Then
            TextBox52.Text = INIRead(form1.sPath, projeto, "stringODBC")
        ElseIf acha_idioma(ComboBox3.Text) = "Customizada" Then
            TextBox52.Enabled = True
        Else
            TextBox52.Text = INIRead(form1.sPath, acha_idioma(ComboBox3.Text), "nome_stringODBC")
        End If
    End Sub

    ''' <summary>
    ''' All three fields must be non-blank before the request is sent. The keys are appended as a
    ''' query string to the URL in TextBox51, and a download failure shows its message and exits.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        If Trim(TextBox51.Text) = "" Or Trim(TextBox53.Text) = "" Or Trim(TextBox54.Text) = "" Then
            MsgBox("Digite os 3 campos WS requeridos!")
        Else


            Dim strUrl As String = TextBox51.Text
            Dim strDataPost As String = "?chave=" & TextBox53.Text & "&chavepropria=" & TextBox54.Text

            Dim oWebClient As New System.Net.WebClient()
            Dim strWebData As String = ""
            Try
                strWebData = oWebClient.DownloadString(strUrl & strDataPost)
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            Finally
                oWebClient.Dispose()
            End Try
            Dim ini As Integer
            Dim fim As Integer
            Dim pos1 As Integer
            ini = InStr(strWebData, "contraChave")
            pos1 = InStr(strWebData, "retorno")
            fim = InStr(strWebData, "error")

            ' Reads five characters starting 9 past the start of "retorno", skipping the word and
            ' two more characters. In "retorno":false this lands on "false".
            If Trim(LCase(Mid(strWebData, pos1 + 9, 5))) = "false" Then
                ' fim2 is the first "]" after "error". The text shown runs from 9 past "error" to
                ' just before the character ahead of "]". In error":["Chave invalida"] that is
                ' Chave invalida, without its quotes.
                Dim fim2 As Object = If(fim > 0, InStr(fim, strWebData, "]"), 0)
                If fim2 - fim - 10 > 0 Then
                    MsgBox(Mid(strWebData, fim + 9, fim2 - fim - 10))
                Else
                    MsgBox("Erro na validação!")

                End If
            Else
                ' Reads from 14 past "contraChave" up to the character before the next comma. In
                ' contraChave":"X1", that gives X1, which must equal TextBox55. A missing marker
                ' or comma makes the length negative and reports a parameter error.
                Dim ini2 As Integer = If(ini > 0, InStr(ini, strWebData, ","), 0)
                If ini2 - ini - 15 < 0 OrElse Mid(strWebData, ini + 14, ini2 - ini - 15) <> TextBox55.Text Then
                    MsgBox("Erro de Parâmetros de Webservice.")

                Else
                    MsgBox("Acesso autorizado!")

                End If
            End If


        End If
    End Sub
    ''' <summary>
    ''' Adds a new panel section to menubi_config.ini. The default image name comes from
    ''' config1.ini, with "logonovo.bmp" when unset.
    ''' </summary>
    Sub novopanel(Optional ByVal titulo As String = "", Optional ByVal nmodulo As String = "", Optional ByVal produto As String = "")
        Dim localconfig, imagemp, imagem_padrao As String
        Dim Panel As Form3_panels

        ' ate 200 botoes

        localconfig = form1.pastaprojeto & "\configs\config1.ini"
        Dim localconfigmenu As String = form1.pastaprojeto & "\configs\menubi_config.ini"

        imagem_padrao = INI.INIRead(localconfig, "Section", "imagem_padrao", "logonovo.bmp", False)
        imagemp = Application.StartupPath & "\images\" & imagem_padrao
        Dim nome As String = ""
        ' The module name is asked for only when nmodulo is empty, and a blank or cancelled answer
        ' stops before anything is written.
        If nmodulo = "" Then
            nome = InputBox("Projeto: (nome interno)")
        Else
            nome = nmodulo
        End If
        If Trim(nome) = "" Then

            Exit Sub
        End If
        Dim ultimo_com_projeto As Integer = 0

        ' Sections panel0 to panel200 are scanned in full. ultimo_com_projeto ends at the highest
        ' filled index, so gaps below it are never reused. When nothing is filled, the new section
        ' is panel1.
        For i = 0 To 200
            Dim vlr As String = INIRead(localconfigmenu, "panel" & Trim(i), "modulo")
            If Trim(vlr) <> "" Then
                ultimo_com_projeto = i
            End If
            ' The name is checked against the trimmed names of every existing section, and a match
            ' aborts before any write.
            If Trim(vlr) = Trim(nome) Then
                MsgBox("Nome de projeto já existente!")
                Exit Sub

            End If
        Next
        ' If panel0, panel1 and panel4 hold modules, ultimo_com_projeto ends at 4 and the new
        ' section is panel5.
        Dim secaoini As String = "panel" & Trim(ultimo_com_projeto + 1)
        INIWrite(localconfigmenu, secaoini, "image", Application.StartupPath & "\images\" & imagem_padrao, False)
        INIWrite(localconfigmenu, secaoini, "titulo", titulo, False)
        ' The produto key is always written as the literal "Dashboard".
        INIWrite(localconfigmenu, secaoini, "produto", "Dashboard", False)
        INIWrite(localconfigmenu, secaoini, "modulo", nome, False)
        ' Opens the panel editor on the new section, with its title and with the module name
        ' locked so it stays equal to the key just written.
        Panel = New Form3_panels
        Panel.Label3.Text = secaoini
        Panel.TextBox1.Text = titulo
        Panel.TextBox2.Text = nome
        Panel.TextBox2.Enabled = False
        Panel.ShowDialog()
    End Sub


End Class
