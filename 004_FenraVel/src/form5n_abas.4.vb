' Handles the tab menu actions of form5n_abas: importing an exported tab folder, duplicating an
' existing tab, starting a new tab entry, opening the grouping dialog and closing. Import and
' duplication both take the next number from the "tabpages" key of the config file returned by
' pconfig. They copy an ini folder to TabpageN, rewrite the old tab folder name inside its
' layout.ini to TabpageN, store per-tab keys as TabpagesN and write the new count back. Both then
' work on nform.TabControl1, whose last page, marked by the tooltip "Nova aba", is a placeholder
' that is removed or reused and then added again at the end. ComboBox1 lists the tab keys as
' TabpagesN and gets each new number.
Imports DevExpress.XtraPrinting
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraReports.UI
Imports System.Text
Imports DevExpress.XtraEditors.Controls
Partial Public Class form5n_abas
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Imports a tab from a folder the user picks, which must have "Tabpages" in its path. The new
    ''' number is one past the stored "tabpages" count: a count of 4 gives Tabpage5. A picked folder
    ''' D:\bk\Tabpages3 has the parent D:\bk, whose config_&lt;projeto&gt;.ini supplies the old
    ''' keys. Any exception ends in the message below and leaves whatever was already copied in
    ''' place.
    ''' </summary>
    Private Sub ImportarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ImportarToolStripMenuItem1.Click
        Try
            Dim arquivo As String = pconfig()
            ' CInt throws when the stored value is not numeric, which lands in the outer error
            ' message.
            Dim ultimo = CInt(INIRead(arquivo, projeto, "tabpages"))
            ultimo += 1
            Dim fbd As New FolderBrowserDialog
            fbd.Description = "Selecione a ABA a importar"

            Dim pastabackup As String = INIRead(arquivo, projeto, "pastabackup")
            If Trim(pastabackup) <> "" Then
                fbd.SelectedPath = pastabackup
            End If
            ' The dialog result is not read, so only the path test below decides whether to go on.
            fbd.ShowDialog()
            Dim arq As String = fbd.SelectedPath
            If arq.Contains("Tabpages") = False Then
                MsgBox("Selecione a pasta exportada!")
                Exit Sub
            End If

            ' Stops before anything is copied if the target TabpageN folder already exists, so an
            ' import never merges into an existing folder.
            If Directory.Exists(pastaprojeto & "\" & pasta & "\ini\" & "Tabpage" & Trim(ultimo)) Then
                MsgBox("Atenção, pasta ja existe, remova ela antes: " & pastaprojeto & "\" & pasta & "\ini\" & "Tabpage" & Trim(ultimo))
                Exit Sub
            End If
            If Directory.Exists(pastaprojeto & "\" & pasta & "\ini\" & "Tabpage" & Trim(ultimo)) Then
                MsgBox("Atenção, ja existe folder: " & pastaprojeto & "\" & pasta & "\ini\" & "Tabpage" & Trim(ultimo) & vbCr & "Delete antes de prosseguir!")
                Exit Sub
            End If
            Dim pasta1 As String = ""
            ' Keeps everything before the last backslash, which is the parent of the picked
            ' folder; it stays empty when the path has no backslash.
            For i = Len(arq) To 1 Step -1
                If Mid(arq, i, 1) = "\" Then
                    pasta1 = Mid(arq, 1, i - 1)
                    Exit For
                End If
            Next
            If Trim(arq) <> "" Then
                nform.DefaultLookAndFeel1.LookAndFeel.SetSkinStyle("DevExpress Style")
                Dim TabpageName As String = InputBox("Nome da aba: ", "")

                Dim tabname As String = InputBox("Nome do projeto antigo: ", "Nome antigo")
                grava_auditoria(projeto, arq, nform.login, "aba importada")
                'criar os datasources
                Dim d1 = pasta1 & "\cenarios\" & tabname & "\ini"
                ' Scenario files are looked up beside the exported folder under cenarios\<old
                ' project>\ini, and each subfolder there is merged into this project's cenarios
                ' TabpageN folder.
                If Directory.Exists(d1) Then
                    Dim d As String
                    For Each d In Directory.GetFileSystemEntries(d1)
                        If Directory.Exists(d) Then
                            nform.CopyDirectory(d, pastaprojeto & "\cenarios\" & pasta & "\ini\" & "Tabpage" & Trim(ultimo), False, False)
                        End If
                    Next
                    d1 = pastaprojeto & "\cenarios\" & pasta & "\ini\" & "Tabpage" & Trim(ultimo)
                    ' Each copied file whose first line contains the old project's section header,
                    ' such as "[old]", has that whole line replaced by "[<pasta>]", so its keys
                    ' are read under this project's section.
                    For Each d In Directory.GetFileSystemEntries(d1)
                        Dim linhas() As String = File.ReadAllLines(d, System.Text.Encoding.Default)
                        If linhas.Length > 0 Then
                            If InStr(linhas(0), "[" & tabname & "]") > 0 Then
                                linhas(0) = "[" & pasta & "]"
                                File.WriteAllLines(d, linhas, System.Text.Encoding.Default)
                            End If
                        End If
                    Next
                End If

                ' The exported folder itself becomes ini\TabpageN, and the old project's
                ' datasources folder is copied into this project's datasources folder.
                nform.CopyDirectory(arq, pastaprojeto & "\" & pasta & "\ini\" & "Tabpage" & Trim(ultimo), False, False)
                nform.CopyDirectory(pastaprojeto & "\datasources\" & tabname, pastaprojeto & "\datasources\" & pasta, False, False)
                Try
                    Dim fonte As String = Trim(pastaprojeto & "\" & pasta & "\ini\" & "Tabpage" & Trim(ultimo) & "\" & tabname & ".xml")
                    Dim destino As String = Trim(pastaprojeto & "\" & pasta & "\ini\" & "Tabpage" & Trim(ultimo) & "\" & projeto & ".xml")

                    ' Renames the old project's <name>.xml to <projeto>.xml. A missing source is
                    ' skipped, and any move error, such as a destination that already exists, is
                    ' swallowed so the import goes on.
                    Try

                        ' Verificar se o arquivo de origem existe
                        If File.Exists(fonte) Then
                            ' Mover o arquivo para o destino
                            File.Move(fonte, destino)
                        End If
                    Catch ex As Exception
                    End Try

                Catch ex As Exception

                End Try

                'copiar as configurações
                ' Only the placeholder goes: form1 (linked from 008) opens with none.
                If nform.TabControl1.TabPages(nform.TabControl1.TabPages.Count - 1).Tooltip = "Nova aba" Then nform.TabControl1.TabPages.RemoveAt(nform.TabControl1.TabPages.Count - 1)
                Dim begin As String = ""
                Dim after As String = ""

                ' after is the picked folder's own name, the key under which the source config
                ' stored the tab (for example "Tabpages3"); begin is its parent.
                For i = Len(arq) To 1 Step -1
                    If Mid(arq, i, 1) = "\" Then
                        begin = Mid(arq, 1, i - 1)
                        after = Mid(arq, i + 1)
                        Exit For
                    End If
                Next
                ' Copies the tab's name and three color keys from the source config to TabpagesN
                ' here. The back color falls back to White, the header fore color to Black and the
                ' header back color to empty.
                INIWrite(arquivo, projeto, "Tabpages" & Trim(ultimo), INIRead(Trim(begin & "\config_" & projeto & ".ini"), projeto, after), False)
                INIWrite(arquivo, projeto, "Tabpages" & Trim(ultimo) & "_backcolor", INIRead(Trim(begin & "\config_" & projeto & ".ini"), projeto, after & "_backcolor", "White", False, False), False)
                INIWrite(arquivo, projeto, "Tabpages" & Trim(ultimo) & "_headerbackcolor", INIRead(Trim(begin & "\config_" & projeto & ".ini"), projeto, after & "_headerbackcolor", "", False, False), False)
                INIWrite(arquivo, projeto, "Tabpages" & Trim(ultimo) & "_headerforecolor", INIRead(Trim(begin & "\config_" & projeto & ".ini"), projeto, after & "_headerforecolor", "Black", False, False), False)

                ' The name typed at the prompt then replaces the copied name key.
                INIWrite(arquivo, projeto, "Tabpages" & Trim(ultimo), TabpageName, False)
                nform.TabControl1.TabPages.Add(TabpageName)
                nform.TabControl1.TabPages(nform.TabControl1.TabPages.Count - 1).Tooltip = ""

                ' Color.FromName gives an empty-valued color for an unknown name rather than
                ' throwing.
                nform.TabControl1.TabPages(nform.TabControl1.TabPages.Count - 1).BackColor = Color.FromName(INIRead(Trim(begin & "\config_" & projeto & ".ini"), projeto, after & "_backcolor", "White", False, False))

                ' The page's control Name comes from the old name value in the source config,
                ' while its caption is the typed name.
                nform.TabControl1.TabPages(nform.TabControl1.TabPages.Count - 1).Name = Trim(INIRead(Trim(begin & "\config_" & projeto & ".ini"), projeto, after))

                'vamos trocar o nome da tabpage original para o nome da criada:
                Dim layoutini As String = pastaprojeto & "\" & pasta & "\ini\" & "Tabpage" & Trim(ultimo) & "\" & "layout.ini"
                If File.Exists(layoutini) Then
                    Dim configlayout() As String = File.ReadAllLines(layoutini, System.Text.Encoding.Default)
                    ' Turns the key form into the folder form, so "Tabpages3" becomes "Tabpage3"
                    ' and every layout line that mentions it is pointed at the new folder, for
                    ' example Tabpage5.
                    after = Replace(after, "Tabpages", "Tabpage")
                    after = Replace(after, "tabpages", "Tabpage")

                    For i = 0 To configlayout.Length - 1
                        If InStr(configlayout(i), after) > 0 Then
                            configlayout(i) = Replace(configlayout(i), after, "Tabpage" & Trim(ultimo))
                        End If
                    Next
                    File.WriteAllLines(layoutini, configlayout, System.Text.Encoding.Default)
                End If
                ComboBox1.Items.Add("Tabpages" & Trim(ultimo))
                textbox1.Items.Add("Tabpages" & Trim(ultimo))
                MessageBox.Show(Form.ActiveForm, "Aba importada com sucesso, na última posição.")

                ' The count is saved only after the files and the page are in place. An exception
                ' before this leaves the count unchanged, so a retry picks the same number and is
                ' stopped by the folder check.
                INIWrite(arquivo, projeto, "tabpages", Trim(ultimo), False)

                ' Adds the placeholder page again at the end, with the nova.png icon scaled to 20
                ' by 20 pixels, no text and the "Nova aba" tooltip that marks it.
                Dim pagina = New XtraTabPage
                nform.TabControl1.TabPages.Add(pagina)
                Dim def = Application.StartupPath & "\images\nova.png"
                If File.Exists(def) Then
                    Dim img1 As Image = New Bitmap(def)
                    Dim bmp = New Bitmap(20, 20)
                    With Graphics.FromImage(bmp)
                        ' Drawing one pixel past the bitmap size makes the scaled image reach the
                        ' last column and row.
                        .DrawImage(img1, 0, 0, bmp.Width + 1, bmp.Height + 1)
                    End With
                    nform.TabControl1.TabPages(nform.TabControl1.TabPages.Count - 1).Image = bmp
                End If
                nform.TabControl1.TabPages(nform.TabControl1.TabPages.Count - 1).Text = ""
                nform.TabControl1.TabPages(nform.TabControl1.TabPages.Count - 1).Tooltip = "Nova aba"

            End If
        Catch ex As Exception
            MsgBox("Erro ao importar aba: " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Prepares the form for a new tab entry. ComboBox1 gets TabpagesK, with K one past its current
    ''' count, and is disabled on that item; textbox1 gets the same key because the count is read
    ''' after the first add. With 3 items, both lists get "Tabpages4". Button1's tag is set to
    ''' "nova" and TextBox2 is cleared to take the name.
    ''' </summary>
    Public Sub nova()
        ComboBox1.Enabled = False
        ComboBox1.Items.Add("Tabpages" & Trim(ComboBox1.Items.Count + 1))
        textbox1.Items.Add("Tabpages" & Trim(ComboBox1.Items.Count))
        ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
        Button1.Tag = "nova"
        TextBox2.Text = ""
        TextBox2.Focus()
        Button1.BackColor = Color.White
        Button13.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' The files of Duplicar, here and in Form5_abas (quavinoapp, quavinocubo): asks the new tab's
    ''' name, copies the ini folder of aba ("TabpagesN") to the next TabpageN with its layout and
    ''' config keys, and writes the count and the name. Returns the new number, or 0 when the name
    ''' is taken.
    ''' </summary>
    Public Shared Function duplica(aba As String, n As Integer, ByRef nome As String) As Integer
        Try
            Dim arquivo As String = pconfig()

            Dim dir As String

            ' The source is read from projeto's ini folder while the copy goes to pasta's.
            ' Removing every "s" turns a key such as "Tabpages3" into the folder name "Tabpage3".
            dir = pastaprojeto & "\" & projeto & "\ini\" & aba.Replace("s", "")

            ' n is the fallback used when "tabpages" is absent; the caller passes ComboBox1's item
            ' count.
            Dim ultimo = CInt(INIRead(arquivo, projeto, "tabpages", Trim(n), False, False))
            ultimo = ultimo + 1

            Dim copyto As String = dir & ""
            nome = InputBox("Nome da aba: ", "")
            ' A blank name skips the clash check and the copy still goes on. A name that
            ' nform.existe reports returns 0 before anything is copied.
            If Trim(nome) <> "" Then
                If nform.existe(nome) = True Then
                    Return 0
                End If
            End If

            nform.CopyDirectory(copyto, pastaprojeto & "\" & pasta & "\ini\" & "Tabpage" & Trim(ultimo), False, False)
            Dim begin As String = ""
            Dim after As String = ""


            For i = Len(copyto) To 1 Step -1
                If Mid(copyto, i, 1) = "\" Then
                    begin = Mid(copyto, 1, i - 1)
                    after = Mid(copyto, i + 1)
                    Exit For
                End If
            Next
            ' The count is stored right after the copy, before the layout and config keys are
            ' rewritten.
            INIWrite(arquivo, projeto, "tabpages", Trim(ultimo), False)

            'vamos trocar o nome da tabpage original para o nome da criada:
            Dim layoutini As String = pastaprojeto & "\" & pasta & "\ini\" & "Tabpage" & Trim(ultimo) & "\" & "layout.ini"
            ' The audit record and the config key copy run only when the copied folder has a
            ' layout.ini; without one, only the name key is written.
            If File.Exists(layoutini) Then
                Dim configlayout() As String = File.ReadAllLines(layoutini, System.Text.Encoding.Default)
                after = Replace(after, "Tabpages", "Tabpage")
                For i = 0 To configlayout.Length - 1
                    If InStr(configlayout(i), after) > 0 Then
                        configlayout(i) = Replace(configlayout(i), after, "Tabpage" & Trim(ultimo))
                    End If
                Next
                File.WriteAllLines(layoutini, configlayout, System.Text.Encoding.Default)
                grava_auditoria(projeto, copyto, nform.login, "aba duplicada")
                Try
                    For i = Len(copyto) To 1 Step -1
                        If Mid(copyto, i, 1) = "\" Then
                            begin = Mid(copyto, 1, i - 1)
                            after = Mid(copyto, i + 1)
                            Exit For
                        End If
                    Next
                    ' Config keys are matched in lowercase plural form, so the folder name
                    ' "Tabpage3" becomes "tabpages3". Each config line containing it, in any case, is
                    ' copied under the new number. For example, "Tabpages3_backcolor=Red" is written
                    ' as "tabpages7_backcolor".
                    after = LCase(after)
                    after = Replace(after, "tabpage", "tabpages")
                    Dim config = pastaprojeto & "\" & "Configs\config_" & projeto & ".ini" ' as pconfig names it: file names are case-sensitive here
                    If File.Exists(config) Then
                        Dim lines = File.ReadAllLines(config, System.Text.Encoding.Default)
                        For i = 0 To lines.Length - 1
                            If InStr(LCase(lines(i)), after) > 0 Then
                                ' Splits at the first "=", so a value that itself contains "="
                                ' stays whole. Lines without an "=" are skipped.
                                Dim pos = InStr(lines(i), "=")
                                If pos > 0 Then
                                    Dim value = Mid(lines(i), pos + 1)
                                    Dim secao = Mid(lines(i), 1, pos - 1)

                                    secao = Replace(LCase(secao), after, "tabpages" & Trim(ultimo))
                                    ' The keys are written, all in lowercase, to the projeto
                                    ' section of the pconfig file.
                                    INIWrite(arquivo, projeto, secao, value, False)
                                End If
                            End If
                        Next
                    End If
                Catch ex As Exception
                    MsgBox("Erro ao alterar config: " & ex.Message)
                End Try

            End If


            INIWrite(arquivo, projeto, "Tabpages" & Trim(ultimo), nome, False)
            ' Any exception reaches the empty Catch, and the function then ends without a Return,
            ' so it yields 0, the same value as a name clash.
            Return ultimo
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Runs duplica on the selected tab and turns its result into a visible page. A result of 0,
    ''' from a name clash or an error, stops before the tab control is touched.
    ''' </summary>
    Private Sub DuplicarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DuplicarToolStripMenuItem.Click
        Try
            Dim nome As String = ""
            Dim ultimo = duplica(ComboBox1.Text, ComboBox1.Items.Count, nome)
            If ultimo = 0 Then Exit Sub
            ComboBox1.Items.Add("Tabpages" & Trim(ultimo))
            ' The current last tab, the placeholder, becomes the duplicate. A new placeholder is
            ' added at the end afterwards. form1 (linked from 008) opens with no placeholder: one
            ' is added first.
            If nform.TabControl1.TabPages(nform.TabControl1.TabPages.Count - 1).Tooltip <> "Nova aba" Then nform.TabControl1.TabPages.Add(New XtraTabPage)
            nform.TabControl1.TabPages(nform.TabControl1.TabPages.Count - 1).Image = Nothing
            nform.TabControl1.TabPages(nform.TabControl1.TabPages.Count - 1).Tooltip = ""

            Dim backcolor As String
            ' The source ini folder's parent, so the back color is read from the
            ' config_<projeto>.ini inside it.
            backcolor = INIRead(Trim(pastaprojeto & "\" & projeto & "\ini\config_" & projeto & ".ini"), projeto, ComboBox1.Text.Replace("s", "") & "_backcolor")
            ' An empty value leaves the page's current back color unchanged.
            If Trim(backcolor) <> "" Then
                nform.TabControl1.TabPages(nform.TabControl1.TabPages.Count - 1).BackColor = Color.FromName(backcolor)
            End If

            ' Unlike an imported tab, a duplicate's Name is the folder name TabpageN, and its
            ' caption is the typed name.
            nform.TabControl1.TabPages(nform.TabControl1.TabPages.Count - 1).Name = "Tabpage" & Trim(ultimo)
            nform.TabControl1.TabPages(nform.TabControl1.TabPages.Count - 1).Text = nome

            ' Adds a new placeholder at the end, built the same way as after an import.
            Dim pagina = New XtraTabPage
            nform.TabControl1.TabPages.Add(pagina)
            Dim def = Application.StartupPath & "\images\nova.png"
            If File.Exists(def) Then
                Dim img1 As Image = New Bitmap(def)
                Dim bmp = New Bitmap(20, 20)
                With Graphics.FromImage(bmp)
                    .DrawImage(img1, 0, 0, bmp.Width + 1, bmp.Height + 1)
                End With
                nform.TabControl1.TabPages(nform.TabControl1.TabPages.Count - 1).Image = bmp
            End If
            nform.TabControl1.TabPages(nform.TabControl1.TabPages.Count - 1).Text = ""
            nform.TabControl1.TabPages(nform.TabControl1.TabPages.Count - 1).Tooltip = "Nova aba"
            MessageBox.Show(Form.ActiveForm, "Aba duplicada com sucesso, na última posição.")
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opens the tab grouping form modally, so this handler waits until that form is closed.
    ''' </summary>
    Private Sub AgrupamentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgrupamentoToolStripMenuItem.Click
        Form_tabpgrupos.ShowDialog()
    End Sub

    Private Sub SairToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem1.Click
        Me.Close()
    End Sub

End Class
