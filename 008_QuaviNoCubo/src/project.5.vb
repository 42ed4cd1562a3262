' Manages a project form's e-mail script editor, icon picker, project removal, filter dialog and
' notification colours. Selecting a script in ListBox1 loads its title, users and tabs from an INI
' section named after the script plus "_email", and its body from a text file. SimpleButton3
' writes the same keys and file back, so the key and path built in each handler must match
' exactly. SimpleButton1 turns the current selections into a one-line .bat command, and
' SimpleButton4 removes a script's keys, body file and list entry. ComboBox8's index chooses an
' INI key through fquemm, a stored image file or a built-in resource, and for some indexes a menu
' item on form1.
Imports System.IO

Partial Public Class project
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

    ''' <summary>
    ''' Fills the editor from the selected script: three INI values, then the body file, then the
    ''' user and tab selections.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

        ' The section name is the selected item's text plus "_email", trimmed; e.g. the item
        ' "vendas" gives the section "vendas_email". Every handler below builds the same string,
        ' so reads, writes and deletes all reach one section.
        Dim email As String = Trim(ListBox1.SelectedItem & "_email")

        Dim usu As String = INIRead(spath, email, "usuarios")
        Dim abas As String = INIRead(spath, email, "abas")
        TextBox17.Text = INIRead(spath, email, "titulo")


        ' The body file has no extension and sits at StartupPath\TXTs\<projeto>\<script>_email.
        ' SimpleButton3 writes to the same path. If the file is missing, TextBox39 is left empty.
        Dim arquivo As String = Application.StartupPath & "\TXTs\" & projeto & "\" & email
        TextBox39.Text = ""
        If File.Exists(arquivo) = True Then

            ' Cria uma instância de StreamReader para ler de um arquivo.
            Dim sr As StreamReader = New StreamReader(arquivo)
            Dim linha As String = ""
            ' Each line read is appended with a CRLF, so a non-empty file comes back with a
            ' trailing line break, and saving writes that break back to the file.
            While sr.Peek <> -1
                linha = sr.ReadLine()
                TextBox39.Text = TextBox39.Text & linha & vbCrLf
            End While

            sr.Close()

        End If

        Dim UsuariosLista() As String
        ' Inicialize o array UsuariosLista com a string usuarios, separando os usuarios onde houver pontos-e-vírgulas.
        UsuariosLista = Split(usu, ";")
        ' Seleciona cada usuario do array UsuariosLista.
        For cont = 0 To ListBox2.Items.Count - 1
            ListBox2.SetSelected(cont, False)
            For cont2 = 0 To UBound(UsuariosLista)
                If Trim(ListBox2.Items(cont)) = Trim(UsuariosLista(cont2)) Then
                    ListBox2.SetSelected(cont, True)
                    Exit For
                End If
            Next
        Next

        Dim AbasLista() As String
        ' Inicialize o array AbasLista com a string abas, separando as abas onde houver pontos-e-vírgulas.
        AbasLista = Split(abas, ";")
        ' Seleciona cada aba do array AbasLista.
        For cont = 0 To ListBox3.Items.Count - 1
            ListBox3.SetSelected(cont, False)
            For cont2 = 0 To UBound(AbasLista)
                If Trim(ListBox3.Items(cont)) = Trim(AbasLista(cont2)) Then
                    ListBox3.SetSelected(cont, True)
                    Exit For
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Writes back everything ListBox1_SelectedIndexChanged reads, plus the project's whole script
    ''' list.
    ''' </summary>
    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click
        Dim email As String = Trim(ListBox1.SelectedItem & "_email")

        INIWrite(spath, email, "titulo", TextBox17.Text, False)
        Dim arquivo As String = Application.StartupPath & "\TXTs\" & projeto & "\" & email
        ' False means overwrite, so the body file is replaced on each save rather than appended
        ' to.
        Dim sw As New StreamWriter(arquivo, False)
        sw.Write(TextBox39.Text)
        sw.Close()
        Dim rel As String = ""
        ' Joins the selected users with ";" and no spaces, e.g. "ana" and "rui" become "ana;rui",
        ' the format the load handler splits. The separator is added only once rel is non-blank.
        For cont = 0 To ListBox2.SelectedItems.Count - 1
            If Trim(rel) <> "" Then
                rel = rel & ";"
            End If
            rel = rel & ListBox2.SelectedItems(cont)
        Next
        INIWrite(spath, email, "usuarios", rel, False)

        rel = ""
        For cont = 0 To ListBox3.SelectedItems.Count - 1
            If Trim(rel) <> "" Then
                rel = rel & ";"
            End If
            rel = rel & ListBox3.SelectedItems(cont)
        Next
        INIWrite(spath, email, "abas", rel, False)

        rel = ""
        ' All items of ListBox1 are joined, not just the selected one, so the project's
        ' "emails_scripts" key is rebuilt from the list's current contents on every save.
        For cont = 0 To ListBox1.Items.Count - 1
            If Trim(rel) <> "" Then
                rel = rel & ";"
            End If
            rel = rel & ListBox1.Items(cont)
        Next
        INIWrite(spath, projeto, "emails_scripts", rel, False)


        MsgBox(acha_idioma("Script ", Nothing, 0) & Trim(ListBox1.SelectedItem) & acha_idioma(" salvo!", Nothing, 0))

    End Sub

    Private Sub SimpleButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        ' The .bat file is named after the script, sits in StartupPath\BATs and is overwritten
        ' each time.
        Dim arquivo As String = Application.StartupPath & "\BATs\" & ListBox1.SelectedItem & ".bat"

        Dim sw As New StreamWriter(arquivo, False)

        Dim rel As String = ""
        For cont = 0 To ListBox2.SelectedItems.Count - 1
            If Trim(rel) <> "" Then
                rel = rel & ";"
            End If
            rel = rel & ListBox2.SelectedItems(cont)
        Next
        Dim tabs As String = ""
        For cont = 0 To ListBox3.SelectedItems.Count - 1
            If Trim(tabs) <> "" Then
                tabs = tabs & ";"
            End If
            ' Each selected tab becomes "tabpage" plus one more than the index form1.acha_tabi
            ' returns; e.g. a returned 2 gives "tabpage3".
            tabs = tabs & "tabpage" & Trim(form1.acha_tabi(ListBox3.SelectedItems(cont)) + 1)
        Next
        Dim vb As String = ""
        ' A versao of "32" selects quavinoapp.exe. Any other value selects quavinoapp64.exe.
        If form1.versao = "32" Then
            vb = ""
        Else
            vb = "64"
        End If
        ' For project "p", tab "tabpage3", users "ana;rui", title "T", script "s" and a 64
        ' setting, the line is ..\quavinoapp64.exe cliente/p/enviaemail:=tabpage3=ana;rui=T=s,
        ' with four "="-separated fields after "enviaemail:". The executable path is relative to
        ' the batch file's working directory.
        sw.WriteLine("..\quavinoapp" & vb & ".exe cliente/" & projeto & "/enviaemail:=" & tabs & "=" & rel & "=" & TextBox17.Text & "=" & ListBox1.SelectedItem)
        sw.Close()

        MsgBox("Script " & arquivo & acha_idioma(" gerado!", Nothing, 0))

    End Sub

    Private Sub SimpleButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton4.Click
        Dim email As String = Trim(ListBox1.SelectedItem & "_email")
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        ' The name is kept before RemoveAt so the closing message can still show it.
        Dim nomeScript As String = Trim(ListBox1.SelectedItem)

        INIDelete(spath, email, "titulo")
        INIDelete(spath, email, "usuarios")
        INIDelete(spath, email, "abas")
        ' The body file is deleted only when it exists.
        If File.Exists(Application.StartupPath & "\TXTs\" & projeto & "\" & email) Then File.Delete(Application.StartupPath & "\TXTs\" & projeto & "\" & email)

        ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
        ' After removal the remaining names are joined and rewritten to "emails_scripts" in the
        ' same format SimpleButton3 uses.
        Dim rel As String = ""
        For cont = 0 To ListBox1.Items.Count - 1
            If Trim(rel) <> "" Then
                rel = rel & ";"
            End If
            rel = rel & ListBox1.Items(cont)
        Next
        INIWrite(spath, projeto, "emails_scripts", rel, False)


        MsgBox("Script " & nomeScript & acha_idioma(" removido!", Nothing, 0))
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' fimage returns only the chosen file's bare name. The full source path is read back from
        ' Open1.FileName, so the copy relies on the dialog state fimage left behind.
        Dim lk As String = fimage()

        ' Nothing means the dialog was cancelled or failed, and nothing changes.
        If lk Is Nothing Then
        Else
            Try
                Try
                    ' A copy onto the same file is ignored, so the file already in the images folder
                    ' is used; any other failed copy is reported. Only the bare file name is
                    ' stored, relative to that folder.
                    File.Copy(Open1.FileName, Application.StartupPath & "\images\" & lk, True)
                Catch ex3 As Exception
                    If Not String.Equals(Path.GetFullPath(Open1.FileName), Path.GetFullPath(Application.StartupPath & "\images\" & lk), StringComparison.OrdinalIgnoreCase) Then Throw
                End Try
                Dim que As String = fquemm(ComboBox8.SelectedIndex)

                ' The preview loads before the INI write, so an invalid image fails here and
                ' leaves the stored setting untouched.
                imagex.Image = Image.FromFile(Application.StartupPath & "\images\" & lk)

                ' Stored under section "imagens" of spathg. ComboBox8_SelectedIndexChanged reads
                ' this entry first, and Label57 deletes it.
                INIWrite(spathg, "imagens", que, lk, False)

                ' Only indexes 0 to 6 and 9 to 13 update a form1 menu item at once. Other indexes
                ' only store the setting and the preview.
                Select Case ComboBox8.SelectedIndex
                    Case 0
                        form1.SairToolStripMenuItem.Image = Image.FromFile(Application.StartupPath & "\images\" & lk)
                    Case 1
                        form1.ManualToolStripMenuItem.Image = Image.FromFile(Application.StartupPath & "\images\" & lk)
                    Case 2
                        form1.ExportarTelaToolStripMenuItem.Image = Image.FromFile(Application.StartupPath & "\images\" & lk)
                    Case 3
                        form1.ImagemToolStripMenuItem.Image = Image.FromFile(Application.StartupPath & "\images\" & lk)
                    Case 4
                        form1.HTMLToolStripMenuItem.Image = Image.FromFile(Application.StartupPath & "\images\" & lk)
                    Case 5
                        form1.ImprimirToolStripMenuItem1.Image = Image.FromFile(Application.StartupPath & "\images\" & lk)
                    Case 6
                        form1.EnviarEmailToolStripMenuItem.Image = Image.FromFile(Application.StartupPath & "\images\" & lk)
                    Case 9
                        form1.AtualizarEmToolStripMenuItem.Image = Image.FromFile(Application.StartupPath & "\images\" & lk)
                    Case 10
                        form1.ToolStripMenuItem21.Image = Image.FromFile(Application.StartupPath & "\images\" & lk)
                    Case 11
                        form1.AbasToolStripMenuItem.Image = Image.FromFile(Application.StartupPath & "\images\" & lk)
                    Case 12
                        form1.DesenvToolStripMenuItem.Image = Image.FromFile(Application.StartupPath & "\images\" & lk)
                    Case 13
                        form1.Projetom.Image = Image.FromFile(Application.StartupPath & "\images\" & lk)
                End Select

            Catch ex As Exception
                ' Any failure shows the full exception text and then a translated generic message.
                MessageBox.Show(Form.ActiveForm, ex.ToString)
                MsgBox(acha_idioma("Imagem inválida!", Nothing, 0))
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Opens Open1 with "*.ico" as the initial name. It returns SafeFileName on OK and Nothing on
    ''' cancel. After an exception it shows the message and falls through the end of the function,
    ''' which also returns Nothing.
    ''' </summary>
    Public Function fimage()
        Try
            Open1.FileName = "*.ico"
            If Open1.ShowDialog() = DialogResult.OK Then
                Return Open1.SafeFileName
            Else
                Return Nothing
            End If

        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)


        End Try
    End Function

    Private Sub Label57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label57.Click

        ' Removes only the spathg "imagens" entry for this slot and clears the preview. A later
        ' selection can still fall back to the project key or to a built-in resource.
        Dim que As String = fquemm(ComboBox8.SelectedIndex)
        INIDelete(spathg, "imagens", que)

        imagex.Image = Nothing

    End Sub

    Private Sub ComboBox8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox8.SelectedIndexChanged
        Try
            Dim que As String = fquemm(ComboBox8.SelectedIndex)
            ' Lookup order: the spathg "imagens" entry, then the same key in the project's section
            ' of spath, then imag(). e.g. with both values blank and index 1, the preview shows
            ' My.Resources.Help.
            Dim lk As String = INIRead(spathg, "imagens", que)
            If Trim(lk) = "" Then
                lk = INIRead(spath, projeto, que)
            End If

            If Trim(lk) <> "" Then
                ' A stored name whose file is missing leaves the preview unchanged.
                If File.Exists(Application.StartupPath & "\images\" & lk) Then
                    imagex.Image = Image.FromFile(Application.StartupPath & "\images\" & lk)
                End If

            Else
                imag()

                ' imag() returning Nothing clears the preview.
                If imag() Is Nothing = False Then
                    imagex.Image = imag()
                Else
                    imagex.Image = Nothing
                End If


            End If
        Catch ex As Exception
            MsgBox(acha_idioma("Erro ao selecionar imagem: ", Nothing, 0) & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Maps ComboBox8's index to a built-in image. Indexes 2 and 14 share one resource, as do 26 to
    ''' 28. Empty cases, unlisted indexes and -1 (nothing selected) leave the Select without a
    ''' Return, so the function returns Nothing.
    ''' </summary>
    Public Function imag() As Image
        Select Case ComboBox8.SelectedIndex
            Case 0
                Return My.Resources.sair1
            Case 1
                Return My.Resources.Help
            Case 2
                Return My.Resources.exportar
            Case 3

            Case 4
                Return My.Resources.exportar_html
            Case 5

            Case 6

            Case 7

            Case 8

            Case 9
                Return My.Resources.recarregar
            Case 10

            Case 11

            Case 12

            Case 13

            Case 14
                Return My.Resources.exportar
            Case 15
                Return My.Resources.reg_salvar
            Case 16
                Return My.Resources.OPEN
            Case 17
                Return My.Resources.favoritos_2
            Case 18
                Return My.Resources.Grid_swap
            Case 19
                Return My.Resources.Grid_collapse
            Case 20
                Return My.Resources.Grid_expand
            Case 21

            Case 22
                Return My.Resources.SortByFact_row
            Case 23
                Return My.Resources.SortByFact_col
            Case 24
                Return My.Resources.Printer
            Case 25
                Return My.Resources.exportar_word
            Case 26
                Return My.Resources.exportar_excel
            Case 27
                Return My.Resources.exportar_excel
            Case 28
                Return My.Resources.exportar_excel
            Case 29

            Case 30
                Return My.Resources.auto_analise_2

            Case 31
                Return My.Resources.correlacionar
            Case 32
                Return My.Resources.video1
            Case 33

            Case 34

            Case 35

            Case 36
                Return My.Resources.filtro
            Case 37
                Return My.Resources.informacao
            Case 38

            Case 39, 40, 41, 42

        End Select
    End Function

    ''' <summary>
    ''' Checks every tab without stopping at a match, so with duplicate trimmed titles the last one
    ''' wins. No match returns Nothing.
    ''' </summary>
    Public Function acha_tab(ByVal nome As String) As TabPage
        acha_tab = Nothing
        For cont = 0 To TabControl1.TabPages.Count - 1
            If Trim(TabControl1.TabPages(cont).Text) = Trim(nome) Then
                acha_tab = TabControl1.TabPages(cont)
            End If
        Next
    End Function

    Private Sub ExcluirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcluirToolStripMenuItem.Click
        If MsgBox("Deseja realmente excluir o projeto?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Each group of deletes has its own Try with an empty Catch, so a failure in one group
            ' neither stops the others nor is reported.
            Try
                Dim Arquivo As String = pastaprojeto & "\BATs\AtalhoBI_" & projeto & ".bat"
                If File.Exists(Arquivo) Then
                    File.Delete(Arquivo)
                End If

                Arquivo = pastaprojeto & "\BATs\AtalhoBI_" & projeto & "_cliente.bat"
                If File.Exists(Arquivo) Then
                    File.Delete(Arquivo)
                End If
            Catch ex As Exception

            End Try


            Try
                ' Recursive delete of the project folder with all its contents.
                System.IO.Directory.Delete(pastaprojeto & "\" & projeto, True)
            Catch ex As Exception

            End Try
            Try
                System.IO.Directory.Delete(pastaprojeto & "\" & projeto & "\datasources\" & projeto, True)
            Catch ex As Exception

            End Try
            Try
                System.IO.Directory.Delete(pastaprojeto & "\" & projeto & "\txts\" & projeto, True)
            Catch ex As Exception

            End Try

            Try
                ' Within this Try, an exception from any delete skips the config deletes that
                ' follow it.
                Dim arqprin As String = pastaprojeto & "\configs\config_" & projeto & ".ini"
                System.IO.File.Delete(arqprin)

                arqprin = pastaprojeto & "\configs\config_" & projeto & ".dll"
                If File.Exists(arqprin) Then
                    File.Delete(arqprin)
                End If

                arqprin = pastaprojeto & "\configs\configp_" & projeto & ".ini"
                If File.Exists(arqprin) Then
                    File.Delete(arqprin)
                End If
            Catch ex As Exception

            End Try


            ' After the message, End stops the whole application at once.
            MsgBox("Exclusão concluída, projeto será fechado.")
            End

        End If
    End Sub


    Private Sub SimpleButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton5.Click
        ' salvar runs before the filter form reloads its period and before form1 reloads its
        ' filters.
        salvar()

        Form_tfiltro.carrega_periodo()

        form1.recarrega_filtros()

        ' The default width is 532. When the project's "filtrolivre" reads "True", the form widens
        ' to 952 and shows Panel2 and the authorized-fields menu item.
        Form_tfiltro.Width = 532
        If INIRead(spath, projeto, "filtrolivre", False, False, False) = "True" Then
            Form_tfiltro.Width = 952
            Form_tfiltro.Panel2.Visible = True
            Form_tfiltro.CamposAutorizadosToolStripMenuItem.Visible = True
        Else
            Form_tfiltro.Panel2.Visible = False
            Form_tfiltro.CamposAutorizadosToolStripMenuItem.Visible = False
        End If

        Form_tfiltro.StartPosition = FormStartPosition.CenterScreen
        Form_tfiltro.FormBorderStyle = FormBorderStyle.Sizable


        ' ShowDialog blocks until the filter form closes, so the resets below run only afterwards.
        Form_tfiltro.ShowDialog()

        ' After the dialog closes, the form goes back to borderless and zero size at left 512, top
        ' 52, undoing the sizing used for display.
        Form_tfiltro.FormBorderStyle = FormBorderStyle.None
        Form_tfiltro.Width = 0
        Form_tfiltro.Height = 0
        Form_tfiltro.Top = 52
        Form_tfiltro.Left = 512
    End Sub


    Private Sub LinkLabel2_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' ToHtml stores a named colour by its name, e.g. "Red", and other colours as
            ' "#RRGGBB".
            INIWrite(spath, projeto, "notecolor", System.Drawing.ColorTranslator.ToHtml(ColorDialog1.Color), False)
            MsgBox("Cor notificação salva!")
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Same as LinkLabel2, but the colour goes under the "notefcolor" key.
            INIWrite(spath, projeto, "notefcolor", System.Drawing.ColorTranslator.ToHtml(ColorDialog1.Color), False)
            MsgBox("Cor notificação salva!")
        End If
    End Sub

End Class
