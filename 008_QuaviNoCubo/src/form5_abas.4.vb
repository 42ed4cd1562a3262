' Manages the tabs of the main form's project: deleting a tab, checking a tab name for duplicates,
' and exporting or importing one tab. Each tab N is stored as keys named tabpagesN plus suffixes
' in the ini from form1.pconfig (user lists in form1.pconfigp), a counter key tabpages, and a
' folder ini\tabpageN. Deletion keeps numbering contiguous by shifting every later tab's keys and
' folder down by one, then rewriting the counter from the tab control. Export writes the folder
' plus a config_<projeto>.ini beside it, and import reads that same layout back into slot count+1.
Partial Public Class Form5_abas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects str to be a tab key such as "tabpages3". It removes that tab's keys and folder,
    ''' removes the selected page from form1.TabControl1, renumbers the tabs after it, and finally
    ''' stores the new page count.
    ''' </summary>
    Public Sub excluir(ByVal str) 'deleta
        Dim a As Boolean
        If Trim(str) = "" Then
            a = True
        End If
        ' Goes on only when str is not blank and contains "tabpage" in any letter case. Anything
        ' else returns silently without asking.
        If Not (a = True Or InStr(LCase(str), "tabpage") = 0) Then
            If MessageBox.Show(ActiveForm, "Tem certeza de excluir a tabpage " & str & " ? (um backup será feito e, após, o projeto será fechado e reaberto)", projeto, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                'backup
                form1.backup(0)
                ' The main ini path is reused by the renumbering block below, so it is read once
                ' here.
                Dim arquvo As String = form1.pconfig()
                Try
                    ' Clears the deleted tab's own keys before the shift. The _usuarios key lives
                    ' in the separate pconfigp file. Any failure is swallowed, so folder removal
                    ' and renumbering still run.
                    INIDelete(arquvo, projeto, str)
                    INIDelete(arquvo, projeto, str & "_backcolor")
                    INIDelete(arquvo, projeto, str & "_drilldown")
                    INIDelete(form1.pconfigp(), projeto, str & "_usuarios")
                    INIDelete(arquvo, projeto, str & "_email")
                    INIDelete(arquvo, projeto, str & "_sms")
                    INIDelete(arquvo, projeto, str & "_fator")
                    INIDelete(arquvo, projeto, str & "_stret")
                    INIDelete(arquvo, projeto, str & "_pinicial")
                    INIDelete(arquvo, projeto, str & "_fundo")
                    INIDelete(arquvo, projeto, str & "_fator2")
                    INIDelete(arquvo, projeto, str & "_fator3")
                    INIDelete(arquvo, projeto, str & "_filtros")
                Catch ex As Exception

                End Try
                Try
                    ' The folder name is str with every "s" removed, so "tabpages3" maps to folder
                    ' "tabpage3" under pasta\ini.
                    If IO.Directory.Exists(Application.StartupPath & "\" & pasta & "\ini\" & str.Replace("s", "")) Then
                        Dim arquivos() As String = {}
                        arquivos = IO.Directory.GetFiles(Application.StartupPath & "\" & pasta & "\ini\" & str.Replace("s", ""), "*.*")
                        ' Files are deleted one by one so that one locked file only shows a
                        ' message and the rest are still tried. The recursive delete after the
                        ' loop then removes the folder and any subfolders.
                        For I = 0 To arquivos.Length - 1
                            Try
                                IO.File.Delete(arquivos(I))
                            Catch exx As Exception
                                MsgBox("Erro ao excluir arquivo: " & exx.Message)
                            End Try
                        Next
                        IO.Directory.Delete(Application.StartupPath & "\" & pasta & "\ini\" & str.Replace("s", ""), True)
                    End If

                    ' Removes the currently selected page, not one looked up by str. The matching
                    ' tab must therefore already be selected when this is called.
                    form1.TabControl1.TabPages.RemoveAt(form1.TabControl1.SelectedTabPageIndex)
                Catch ex As Exception
                    MsgBox("Erro ao excluir: " & ex.Message)
                End Try
                Try
                    ' qtd is the tab count before the deletion. It is the highest index whose keys
                    ' must be moved down and then cleared.
                    Dim qtd As String = INIRead(arquvo, projeto, "tabpages")
                    ' Extra suffixes shifted and cleared in bulk, on top of the ones handled one
                    ' by one in the loop.
                    Dim sufixos() As String = {"_stret", "_pinicial", "_fundo", "_fator2", "_fator3", "_filtros", "_back", "_pnome", "_pfinal", "_pdashboard", "_contemBI", "_alturadashb", "_rodizio", "_original", "_sicone", "_headerbackcolor", "_headerforecolor", "_icone", "_iconew", "_iconeh", "_abririniciar", "_invisivel", "_ismobile", "_width", "_refresh", "_ababackcolor", "_cfonte", "_cfonteweb", "_cfontemobile", "_iconewmob", "_iconehmob", "_ftexto", "_itexto", "_ttip", "_tabelaedicao", "_transp", "_caminhorelatorio"}
                    ' Mid from position 9 skips the eight letters of "tabpages" and leaves the
                    ' number. Deleting "tabpages3" with qtd = 5 gives x = 4 and 5, so tab 4
                    ' becomes 3 and tab 5 becomes 4.
                    For x As Integer = Mid(Trim(str), 9) + 1 To qtd Step 1
                        ' Each key of slot x is copied into slot x-1. Because the loop runs
                        ' upward, slot x-1 has already been copied down and can be overwritten.
                        INIWrite(arquvo, projeto, "tabpages" & Trim(x - 1), INIRead(arquvo, projeto, "tabpages" & Trim(x)), False)
                        INIWrite(arquvo, projeto, "tabpages" & Trim(x - 1) & "_backcolor", INIRead(arquvo, projeto, "tabpages" & Trim(x) & "_backcolor"), False)

                        INIWrite(arquvo, projeto, "tabpages" & Trim(x - 1) & "_drilldown", INIRead(arquvo, projeto, "tabpages" & Trim(x) & "_drilldown"), False)
                        ' The three user-list keys are shifted in the pconfigp file, not the main
                        ' ini, so they stay aligned with the main ini's numbering.
                        INIWrite(form1.pconfigp(), projeto, "tabpages" & Trim(x - 1) & "_usuarios", INIRead(form1.pconfigp(), projeto, "tabpages" & Trim(x) & "_usuarios"), False)
                        INIWrite(form1.pconfigp(), projeto, "tabpages" & Trim(x - 1) & "_usuarios1", INIRead(form1.pconfigp(), projeto, "tabpages" & Trim(x) & "_usuarios1"), False)
                        INIWrite(form1.pconfigp(), projeto, "tabpages" & Trim(x - 1) & "_usuarios2", INIRead(form1.pconfigp(), projeto, "tabpages" & Trim(x) & "_usuarios2"), False)
                        INIWrite(arquvo, projeto, "tabpages" & Trim(x - 1) & "_email", INIRead(arquvo, projeto, "tabpages" & Trim(x) & "_email"), False)
                        INIWrite(arquvo, projeto, "tabpages" & Trim(x - 1) & "_sms", INIRead(arquvo, projeto, "tabpages" & Trim(x) & "_sms"), False)
                        INIWrite(arquvo, projeto, "tabpages" & Trim(x - 1) & "_fator", INIRead(arquvo, projeto, "tabpages" & Trim(x) & "_fator"), False)
                        For Each suf As String In sufixos
                            INIWrite(arquvo, projeto, "tabpages" & Trim(x - 1) & suf, INIRead(arquvo, projeto, "tabpages" & Trim(x) & suf), False)
                        Next

                        ' The ascending order matters, because each move targets the folder that
                        ' was just deleted or vacated. Going downwards would find the target
                        ' folder still present. A tab without a folder has none to move.
                        If IO.Directory.Exists(Application.StartupPath & "\" & pasta & "\ini\tabpage" & Trim(x)) Then
                            IO.Directory.Move(Application.StartupPath & "\" & pasta & "\ini\tabpage" & Trim(x), Application.StartupPath & "\" & pasta & "\ini\tabpage" & Trim(x - 1))
                        End If

                    Next
                    ' After the shift, the last slot still holds a copy of what moved to qtd-1.
                    ' Its keys are removed so the slot no longer exists. In the qtd = 5 example,
                    ' everything under tabpages5 is cleared.
                    INIDelete(arquvo, projeto, "tabpages" & Trim(qtd))
                    INIDelete(arquvo, projeto, "tabpages" & Trim(qtd) & "_backcolor")
                    INIDelete(arquvo, projeto, "tabpages" & Trim(qtd) & "_drilldown")
                    INIDelete(form1.pconfigp(), projeto, "tabpages" & Trim(qtd) & "_usuarios")
                    INIDelete(form1.pconfigp(), projeto, "tabpages" & Trim(qtd) & "_usuarios1")
                    INIDelete(form1.pconfigp(), projeto, "tabpages" & Trim(qtd) & "_usuarios2")
                    INIDelete(arquvo, projeto, "tabpages" & Trim(qtd) & "_email")
                    INIDelete(arquvo, projeto, "tabpages" & Trim(qtd) & "_sms")
                    INIDelete(arquvo, projeto, "tabpages" & Trim(qtd) & "_fator")
                    For Each suf As String In sufixos
                        INIDelete(arquvo, projeto, "tabpages" & Trim(qtd) & suf)
                    Next
                    ' The counter is taken from the tab control after RemoveAt, which is one less
                    ' than qtd when the removal succeeded.
                    INIWrite(arquvo, projeto, "tabpages", Trim(form1.TabControl1.TabPages.Count), False)
                    MessageBox.Show(ActiveForm, "Exclusão concluida!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MsgBox("Erro ao excluir: " & ex.Message)
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True and shows a message when TextBox2's name matches another tab's stored name,
    ''' ignoring case and surrounding spaces.
    ''' </summary>
    Public Function existe() As Boolean
        'verifica se ja existe o nome da aba
        Dim arquvo As String = form1.pconfig()
        ' Val turns a missing or non-numeric counter into 0. In that case the scan uses the page
        ' count plus one as its upper bound.
        Dim totaltabs As Integer = Val(INIRead(arquvo, projeto, "tabpages", "", False, False))
        If totaltabs = 0 Then
            totaltabs = form1.TabControl1.TabPages.Count + 1
        End If
        existe = False
        For p = 1 To totaltabs
            If Trim(LCase(INIRead(arquvo, projeto, "tabpages" & Trim(p), "", False, False))) = Trim(LCase(TextBox2.Text)) Then

                ' A match on the tab chosen in ComboBox1 itself is ignored, so renaming a tab to
                ' its own current name is allowed.
                If Trim(LCase(ComboBox1.Text)) <> Trim(LCase("Tabpages" & Trim(p))) Then
                    MessageBox.Show(ActiveForm, "Não pode repetir nome de aba, já existente na aba: " & Trim(p), projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    existe = True
                    Exit For
                End If

            End If
        Next
    End Function

    ''' <summary>
    ''' Exports the tab chosen in ComboBox1 by copying its folder into the chosen path, and writes
    ''' its name and color keys into a config_&lt;projeto&gt;.ini there. The import handler reads
    ''' this same layout back.
    ''' </summary>
    Private Sub ExportarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ExportarToolStripMenuItem1.Click
        Try
            Dim fd As FolderBrowserDialog = New FolderBrowserDialog()
            Dim resultado As DialogResult

            fd.Description = "Selecione um caminho para exportar"
            resultado = fd.ShowDialog()
            Dim newpath = fd.SelectedPath

            ' A cancelled dialog leaves SelectedPath empty, so nothing is exported.
            If Trim(newpath) <> "" Then
                ' The source folder drops every "s" from the key, so "Tabpages2" becomes folder
                ' Tabpage2. The exported folder keeps the full key as its name, which import later
                ' uses as the key prefix.
                form1.CopyDirectory(pastaprojeto & "\" & pasta & "\ini\" & Replace(ComboBox1.Text, "s", ""), newpath & "\" & ComboBox1.Text, False, False)
                Dim arquivo As String = form1.pconfig()
                ' Only four keys travel with the export: the name, the page back color and the two
                ' header colors, all stored under the same key names.
                INIWrite(newpath & "\config_" & projeto & ".ini", projeto, Trim(ComboBox1.Text), Trim(INIRead(arquivo, projeto, Trim(ComboBox1.Text))), False)
                INIWrite(newpath & "\config_" & projeto & ".ini", projeto, Trim(ComboBox1.Text) & "_backcolor", Trim(INIRead(arquivo, projeto, Trim(ComboBox1.Text) & "_backcolor")), False)
                INIWrite(newpath & "\config_" & projeto & ".ini", projeto, Trim(ComboBox1.Text) & "_headerbackcolor", Trim(INIRead(arquivo, projeto, Trim(ComboBox1.Text) & "_headerbackcolor")), False)
                INIWrite(newpath & "\config_" & projeto & ".ini", projeto, Trim(ComboBox1.Text) & "_headerforecolor", Trim(INIRead(arquivo, projeto, Trim(ComboBox1.Text) & "_headerforecolor")), False)
                MessageBox.Show(ActiveForm, "Aba exportada com sucesso em: " & newpath)
            End If
        Catch ex As Exception
            MsgBox("Erro ao exportar: " & ex.Message)
        End Try

    End Sub

    Private Sub ImportarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ImportarToolStripMenuItem1.Click
        Try
            Dim arquivo As String = form1.pconfig()
            Dim totaltab As Integer
            ' The new tab takes slot count+1. A non-numeric counter fails the conversion, which is
            ' reported by the outer catch.
            totaltab = INIRead(arquivo, projeto, "tabpages")
            totaltab = totaltab + 1

            Dim fd As FolderBrowserDialog = New FolderBrowserDialog()
            Dim resultado As DialogResult
            fd.Description = "Selecione a ABA a importar"
            resultado = fd.ShowDialog()

            Dim str As String = fd.SelectedPath
            ' Import refuses to overwrite an existing folder for the new slot. The user must
            ' delete it first.
            If IO.Directory.Exists(pastaprojeto & "\" & pasta & "\ini\Tabpage" & Trim(totaltab)) = True Then
                MsgBox("Atenção, pasta ja existe, remova ela antes: " & pastaprojeto & "\" & pasta & "\ini\Tabpage" & Trim(totaltab))
                Exit Sub
            End If
            If IO.Directory.Exists(pastaprojeto & "\" & pasta & "\ini\Tabpage" & Trim(totaltab)) = True Then
                MsgBox("Atenção, ja existe folder: " & pastaprojeto & "\" & pasta & "\ini\Tabpage" & Trim(totaltab) & vbCr & "Delete antes de prosseguir!")
                Exit Sub
            End If
            Dim folderorigem = ""
            ' Walks back to the last backslash to get the parent of the selected folder. That
            ' parent is where export placed config_<projeto>.ini, and it is also where the
            ' datasources folder is looked for.
            For p = Len(str) To 1 Step -1
                If Mid(str, p, 1) = "\" Then
                    folderorigem = Mid(str, 1, p - 1)
                    Exit For
                End If
            Next
            If Trim(str) <> "" Then
                form1.DefaultLookAndFeel1.LookAndFeel.SetSkinStyle("DevExpress Style")
                Dim nome As String = InputBox("Nome da aba: ")
                Dim projetoantigo As String = InputBox("Nome do projeto antigo: ")
                ' The exported folder is copied into the new slot's folder, and the old project's
                ' datasources into this project's datasources.
                form1.CopyDirectory(str, pastaprojeto & "\" & pasta & "\ini\Tabpage" & Trim(totaltab), False, False)
                form1.CopyDirectory(folderorigem & "\datasources\" & projetoantigo, pastaprojeto & "\datasources\" & pasta, False, False)
                Dim arquivoorigem As String = Trim(pastaprojeto & "\" & pasta & "\ini\Tabpage" & Trim(totaltab) & "\" & projetoantigo & ".xml")
                Dim arquivodestino As String = Trim(pastaprojeto & "\" & pasta & "\ini\Tabpage" & Trim(totaltab) & "\" & projeto & ".xml")
                'renomeia o arquivo de origem
                Do Until IO.File.Exists(arquivoorigem) = True
                    If MsgBox("Atenção, verifique o nome do projeto antigo, se existe o caminho: " & arquivoorigem & vbCr & "Deseja corrigir?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        projetoantigo = InputBox("Nome do projeto antigo: ", , projetoantigo)
                        arquivoorigem = Trim(pastaprojeto & "\" & pasta & "\ini\Tabpage" & Trim(totaltab) & "\" & projetoantigo & ".xml")
                    Else
                        Exit Do
                    End If
                Loop
                'Muda o arquivo antigo para o arquivo novo
                Try
                    If IO.File.Exists(arquivoorigem) Then
                        IO.File.Move(arquivoorigem, arquivodestino)
                    End If
                Catch ex As Exception

                End Try
                Dim folderaba As String = ""
                Dim projetoaba As String = ""
                ' Splits the selected path into its parent (folderaba) and its last segment
                ' (projetoaba). For example, ...\exp\Tabpages2 gives exp and Tabpages2, and
                ' Tabpages2 is the key prefix inside the exported config.
                For p = Len(str) To 1 Step -1
                    If Mid(str, p, 1) = "\" Then
                        folderaba = Mid(str, 1, p - 1)
                        projetoaba = Mid(str, p + 1)
                        Exit For
                    End If
                Next
                ' The name copied from the export is overwritten by the typed name a few lines
                ' later. The color keys fall back to White, White and Black when missing.
                INIWrite(arquivo, projeto, "Tabpages" & Trim(totaltab), INIRead(Trim(folderaba & "\config_" & projeto & ".ini"), projeto, projetoaba), False)
                INIWrite(arquivo, projeto, "Tabpages" & Trim(totaltab) & "_backcolor", INIRead(Trim(folderaba & "\config_" & projeto & ".ini"), projeto, projetoaba & "_backcolor", "White", False, False), False)
                INIWrite(arquivo, projeto, "Tabpages" & Trim(totaltab) & "_headerbackcolor", INIRead(Trim(folderaba & "\config_" & projeto & ".ini"), projeto, projetoaba & "_headerbackcolor", "White", False, False), False)
                INIWrite(arquivo, projeto, "Tabpages" & Trim(totaltab) & "_headerforecolor", INIRead(Trim(folderaba & "\config_" & projeto & ".ini"), projeto, projetoaba & "_headerforecolor", "Black", False, False), False)
                INIWrite(arquivo, projeto, "Tabpages" & Trim(totaltab), nome, False)
                ' The counter is raised only after all the new slot's keys are written.
                INIWrite(arquivo, projeto, "tabpages", Trim(totaltab), False)
                form1.TabControl1.TabPages.Add(nome)
                ' New pages get the same drag handlers and AllowDrop as other tabs, so they accept
                ' drops.
                AddHandler form1.TabControl1.TabPages(form1.TabControl1.TabPages.Count - 1).DragEnter, New Windows.Forms.DragEventHandler(AddressOf form1.TabPage1_DragEnter)
                AddHandler form1.TabControl1.TabPages(form1.TabControl1.TabPages.Count - 1).DragDrop, New Windows.Forms.DragEventHandler(AddressOf form1.TabPage1_DragDrop)
                form1.TabControl1.TabPages(form1.TabControl1.TabPages.Count - 1).AllowDrop = True
                form1.TabControl1.TabPages(form1.TabControl1.TabPages.Count - 1).BackColor = Color.FromName(INIRead(Trim(folderaba & "\config_" & projeto & ".ini"), projeto, projetoaba & "_backcolor", "White", False, False))
                ' The page's Name is the tab name stored in the export, while its caption is the
                ' name typed by the user.
                form1.TabControl1.TabPages(form1.TabControl1.TabPages.Count - 1).Name = Trim(INIRead(Trim(folderaba & "\config_" & projeto & ".ini"), projeto, projetoaba))
                'modifica o xml para colocar o nome novo da aba dos datasources
                Dim xml As String = pastaprojeto & "\" & pasta & "\ini\Tabpage" & Trim(totaltab) & "\layout.ini"
                If IO.File.Exists(xml) = True Then
                    Dim afilelines() As String = IO.File.ReadAllLines(xml, System.Text.Encoding.Default)
                    ' layout.ini refers to the tab by its folder name. Both key spellings are
                    ' reduced to "TabpageN", and each line containing it is rewritten to the new
                    ' slot. For example, Tabpages2 imported as slot 7 turns "Tabpage2" into
                    ' "Tabpage7".
                    projetoaba = Replace(projetoaba, "Tabpages", "Tabpage")
                    projetoaba = Replace(projetoaba, "tabpages", "Tabpage")
                    For k = 0 To afilelines.Length - 1
                        If InStr(afilelines(k), projetoaba) > 0 Then
                            afilelines(k) = Replace(afilelines(k), projetoaba, "Tabpage" & Trim(totaltab))
                        End If
                    Next
                    IO.File.WriteAllLines(xml, afilelines, System.Text.Encoding.Default)
                End If
                ' Both selectors get the new key, so the imported tab can be chosen right away.
                ComboBox1.Items.Add("Tabpages" & Trim(totaltab))
                textbox1.Items.Add("Tabpages" & Trim(totaltab))
                MessageBox.Show(ActiveForm, "Aba importada com sucesso, na última posição.")

            End If

        Catch ex As Exception
            MsgBox("Erro ao importar aba: " & ex.Message)
        End Try


    End Sub

End Class
