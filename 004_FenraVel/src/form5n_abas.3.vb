' Manages the tabs of the main form (nform): deleting a tab with its settings and folder, checking
' a typed tab name against existing ones, and exporting a tab to a chosen folder. Each tab is
' stored under numbered keys "tabpagesN" in the project section of the INI file returned by
' pconfig(), with user lists in the file from pconfigp(). Its files are in an "ini\tabpageN"
' folder under the project path. Deletion keeps the numbering contiguous: after tab N is removed,
' every later tab's keys and folder move down one number, the visible pages are renamed, and the
' stored count is rewritten. ComboBox1 holds the selected tab's key, such as "Tabpages3", and
' TextBox2 holds the name being entered.
Imports DevExpress.DashboardCommon
Imports DevExpress.DashboardCommon.Native
Imports System.IO

Partial Public Class form5n_abas
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Deletes the tab whose key is str, such as "tabpages3", after the user confirms. A backup and
    ''' an audit entry are made first. Then the tab's own INI keys and folder are removed, the
    ''' in-memory name list and TabControl pages are shifted, and every later tab is renumbered down
    ''' by one in the INI files and on disk.
    ''' </summary>
    Sub excluir(str)
        Dim s As Boolean = Trim(str) = ""
        ' The method goes on only when str is not blank and contains "tabpage" in any case, so a
        ' blank or unrelated value does nothing.
        If Not (s = True Or InStr(LCase(str), "tabpage") = 0) Then
            If MessageBox.Show(Form.ActiveForm, "Tem certeza de excluir a tabpage " & str & " ? (um backup será feito antes)", projeto, MessageBoxButtons.YesNo) = vbYes Then
                nform.backup(0, "sim")
                grava_auditoria(projeto, str, nform.login, "aba excluída")
                Dim arqini As String = pconfig()
                ' Errors while deleting keys are ignored, so a key that is missing or fails to
                ' delete does not stop the rest of the deletion.
                Try
                    INI.INIDelete(arqini, projeto, str)
                    INI.INIDelete(arqini, projeto, str & "_backcolor")
                    INI.INIDelete(arqini, projeto, str & "_drilldown")
                    INI.INIDelete(pconfigp(), projeto, str & "_usuarios")
                    INI.INIDelete(arqini, projeto, str & "_email")
                    INI.INIDelete(arqini, projeto, str & "_sms")
                    INI.INIDelete(arqini, projeto, str & "_fator")
                    INI.INIDelete(arqini, projeto, str & "_stret")
                    INI.INIDelete(arqini, projeto, str & "_pinicial")
                    INI.INIDelete(arqini, projeto, str & "_fundo")
                    INI.INIDelete(arqini, projeto, str & "_fator2")
                    INI.INIDelete(arqini, projeto, str & "_fator3")
                    INI.INIDelete(arqini, projeto, str & "_filtros")
                    INI.INIDelete(arqini, projeto, str & "__refresh")
                    INI.INIDelete(arqini, projeto, str & "_back")
                    INI.INIDelete(arqini, projeto, str & "_email")
                    INI.INIDelete(arqini, projeto, str & "_pinicial")
                    INI.INIDelete(arqini, projeto, str & "tabpages4_stret")
                    INI.INIDelete(arqini, projeto, str & "_fundo")
                    INI.INIDelete(arqini, projeto, str & "_sms")
                    INI.INIDelete(arqini, projeto, str & "_backcolor")
                    INI.INIDelete(arqini, projeto, str & "_drilldown")
                    INI.INIDelete(arqini, projeto, str & "_filtros")
                    INI.INIDelete(arqini, projeto, str)
                    INI.INIDelete(arqini, projeto, str & "_pnome")
                    INI.INIDelete(arqini, projeto, str & "_pfinal")
                    INI.INIDelete(arqini, projeto, str & "_pdashboard")
                    INI.INIDelete(arqini, projeto, str & "_contemBI")
                    INI.INIDelete(arqini, projeto, str & "_alturadashb")
                    INI.INIDelete(arqini, projeto, str & "_rodizio")
                    INI.INIDelete(arqini, projeto, str & "_original")
                    INI.INIDelete(arqini, projeto, str & "_sicone")
                    INI.INIDelete(arqini, projeto, str & "_headerbackcolor")
                    INI.INIDelete(arqini, projeto, str & "_icone")
                    INI.INIDelete(arqini, projeto, str & "_iconew")
                    INI.INIDelete(arqini, projeto, str & "_iconeh")
                Catch ex As Exception

                End Try
                Try
                    ' Replace removes every lowercase "s", so the key "tabpages3" maps to the
                    ' folder name "tabpage3".
                    If System.IO.Directory.Exists(pastaprojeto + "\" + pasta + "\ini\" & str.Replace("s", "")) Then
                        Directory.Delete(pastaprojeto + "\" + pasta + "\ini\" & str.Replace("s", ""), True)
                    End If

                    Dim vtab As Integer = 98
                    If Trim(ComboBox1.Text) <> "" Then
                        ' Mid from position 9 skips the 8-letter prefix "Tabpages". For example,
                        ' "Tabpages3" gives 3, minus 1 is the zero-based page index 2. When
                        ' ComboBox1 is empty, the index is taken from str in the same way.
                        vtab = Mid(ComboBox1.Text, 9) - 1
                    Else
                        vtab = Mid(str, 9) - 1
                    End If
                    ' Each name is moved one slot down, starting at the removed index. Because x +
                    ' 1 is read up to 99, vnometab must hold index 99, and that last slot keeps
                    ' its old value.
                    For x = vtab To 98
                        vnometab(x) = vnometab(x + 1)
                    Next

                    nform.TabControl1.TabPages.RemoveAt(vtab)
                    ' Pages are renamed by position so the names stay contiguous. For example,
                    ' after page index 2 is removed from five pages, the former "Tabpage4" becomes
                    ' "Tabpage3".
                    For i = 0 To nform.TabControl1.TabPages.Count - 1
                        nform.TabControl1.TabPages.Item(i).Name = "Tabpage" & Trim(i + 1)
                    Next
                Catch ex As Exception
                    MsgBox("Erro ao excluir: " & ex.Message)
                End Try
                Try
                    Dim liatabs As String = INI.INIRead(arqini, projeto, "tabpages")
                    ' The renumbering starts at the tab just after the deleted one. Deleting
                    ' "tabpages3" gives 4.
                    Dim vinicio As Integer = Mid(Trim(str), 9) + 1
                    ' Each suffix names a per-tab setting that is copied down during renumbering
                    ' and cleared for the last number. The keys written just before this loop
                    ' (_backcolor, _drilldown, _usuarios*, _email, _sms, _fator) are handled
                    ' separately because the _usuarios keys live in the pconfigp() file.
                    Dim sufixos() As String = {"_stret", "_pinicial", "_fundo", "_fator2", "_fator3", "_filtros", "__refresh", "_back", "_pnome", "_pfinal", "_pdashboard", "_contemBI", "_alturadashb", "_rodizio", "_original", "_sicone", "_headerbackcolor", "_headerforecolor", "_icone", "_iconew", "_iconeh", "_abririniciar", "_invisivel", "_ismobile", "_width", "_refresh", "_ababackcolor", "_cfonte", "_cfonteweb", "_cfontemobile", "_iconewmob", "_iconehmob", "_ftexto", "_itexto", "_tabelaedicao", "_transp", "_caminhorelatorio"}
                    ' The count is read as text. If it is blank or not a number, the conversion
                    ' throws and the whole renumbering is skipped with an error message.
                    For x As Integer = vinicio To liatabs
                        ' Each later tab's settings overwrite the number below it. With a stored
                        ' count of 5 and tab 3 deleted, x = 4 copies 4 to 3, then x = 5 copies 5
                        ' to 4. When the deleted tab was the last one, the loop does not run.
                        INI.INIWrite(arqini, projeto, "tabpages" & Trim(x - 1), INI.INIRead(arqini, projeto, "tabpages" & Trim(x)), False)
                        INI.INIWrite(arqini, projeto, "tabpages" & Trim(x - 1) & "_backcolor", INI.INIRead(arqini, projeto, "tabpages" & Trim(x) & "_backcolor"), False)
                        INI.INIWrite(arqini, projeto, "tabpages" & Trim(x - 1) & "_drilldown", INI.INIRead(arqini, projeto, "tabpages" & Trim(x) & "_drilldown"), False)
                        INI.INIWrite(pconfigp(), projeto, "tabpages" & Trim(x - 1) & "_usuarios", INI.INIRead(pconfigp(), projeto, "tabpages" & Trim(x) & "_usuarios"), False)
                        INI.INIWrite(pconfigp(), projeto, "tabpages" & Trim(x - 1) & "_usuarios1", INI.INIRead(pconfigp(), projeto, "tabpages" & Trim(x) & "_usuarios1"), False)
                        INI.INIWrite(pconfigp(), projeto, "tabpages" & Trim(x - 1) & "_usuarios2", INI.INIRead(pconfigp(), projeto, "tabpages" & Trim(x) & "_usuarios2"), False)
                        INI.INIWrite(arqini, projeto, "tabpages" & Trim(x - 1) & "_email", INI.INIRead(arqini, projeto, "tabpages" & Trim(x) & "_email"), False)
                        INI.INIWrite(arqini, projeto, "tabpages" & Trim(x - 1) & "_sms", INI.INIRead(arqini, projeto, "tabpages" & Trim(x) & "_sms"), False)
                        INI.INIWrite(arqini, projeto, "tabpages" & Trim(x - 1) & "_fator", INI.INIRead(arqini, projeto, "tabpages" & Trim(x) & "_fator"), False)
                        For Each suf As String In sufixos
                            INI.INIWrite(arqini, projeto, "tabpages" & Trim(x - 1) & suf, INI.INIRead(arqini, projeto, "tabpages" & Trim(x) & suf), False)
                        Next
                        Try
                            ' The folder of tab x takes the number x - 1. The first move goes into
                            ' the place of the folder deleted above. A failed move, for example
                            ' because the folder does not exist, is ignored and does not stop the
                            ' loop.
                            Directory.Move(pastaprojeto + "\" + pasta + "\ini\tabpage" + Trim(x), pastaprojeto + "\" + pasta + "\ini\tabpage" + Trim(x - 1))
                        Catch ex As Exception

                        End Try
                    Next x
                    ' After the shift, the highest number is a duplicate of the one below it, so
                    ' all of its keys are removed from both INI files.
                    INI.INIDelete(arqini, projeto, "tabpages" & Trim(liatabs))
                    INI.INIDelete(arqini, projeto, "tabpages" & Trim(liatabs) & "_backcolor")
                    INI.INIDelete(arqini, projeto, "tabpages" & Trim(liatabs) & "_drilldown")
                    INI.INIDelete(pconfigp(), projeto, "tabpages" & Trim(liatabs) & "_usuarios")
                    INI.INIDelete(pconfigp(), projeto, "tabpages" & Trim(liatabs) & "_usuarios1")
                    INI.INIDelete(pconfigp(), projeto, "tabpages" & Trim(liatabs) & "_usuarios2")
                    INI.INIDelete(arqini, projeto, "tabpages" & Trim(liatabs) & "_email")
                    INI.INIDelete(arqini, projeto, "tabpages" & Trim(liatabs) & "_sms")
                    INI.INIDelete(arqini, projeto, "tabpages" & Trim(liatabs) & "_fator")
                    For Each suf As String In sufixos
                        INI.INIDelete(arqini, projeto, "tabpages" & Trim(liatabs) & suf)
                    Next
                    INI.INIWrite(arqini, projeto, "tabpages", Trim(nform.TabControl1.TabPages.Count - 1), False)
                    MessageBox.Show(Form.ActiveForm, "Exclusão concluida!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MsgBox("Erro ao excluir: " & ex.Message)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True, after showing a message, when the name in TextBox2 is already used by a
    ''' different tab. The comparison trims spaces and ignores case.
    ''' </summary>
    Function existe() As Boolean
        Dim arqini As String = pconfig()
        Dim liatabs As Integer = Val(INI.INIRead(arqini, projeto, "tabpages", "", False))
        ' Val gives 0 for a missing or non-numeric count. In that case the loop checks one more
        ' number than there are pages.
        If liatabs = 0 Then
            liatabs = nform.TabControl1.TabPages.Count + 1
        End If
        For i = 1 To liatabs
            ' The tab selected in ComboBox1 is skipped, so keeping a tab's own name when editing
            ' it is not treated as a repeat.
            If Trim(LCase(INI.INIRead(arqini, projeto, "tabpages" & Trim(i), "", False))) = Trim(LCase(TextBox2.Text)) AndAlso Trim(LCase(ComboBox1.Text)) <> Trim(LCase("Tabpages" & Trim(i))) Then
                MessageBox.Show(Form.ActiveForm, "Não pode repetir nome de aba, já existente na aba: " & Trim(i), projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Copies the selected tab's folder, its scenario folder if present, and its dashboard
    ''' data-source files to a folder the user picks, and writes the tab's name and colour keys into
    ''' a config INI file there.
    ''' </summary>
    Private Sub ExportarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ExportarToolStripMenuItem1.Click
        Try
            Dim fd As New FolderBrowserDialog()
            fd.Description = "Selecione um caminho para exportar"
            ' The last export folder is stored under "pastabackup", so the dialog opens at the
            ' previous choice.
            Dim caminho = INI.INIRead(sPath, projeto, "pastabackup")
            If Trim(caminho) <> "" Then
                fd.SelectedPath = caminho
            End If
            If fd.ShowDialog() <> DialogResult.OK Then
                Return
            End If

            Dim selectpath As String = fd.SelectedPath
            If Trim(selectpath) <> "" Then
                INI.INIWrite(sPath, projeto, "pastabackup", selectpath, False)
                grava_auditoria(projeto, selectpath, nform.login, "aba exportada")
                ' The source folder uses the key with every "s" removed ("tabpage3"), but the copy
                ' is named with the key as shown in ComboBox1 ("Tabpages3").
                nform.CopyDirectory(pastaprojeto + "\" + pasta + "\ini\" + Replace(ComboBox1.Text, "s", ""), selectpath + "\" + ComboBox1.Text, False)
                If Directory.Exists(pastaprojeto + "\cenarios\" + pasta + "\ini\" + Replace(ComboBox1.Text, "s", "")) Then
                    nform.CopyDirectory(pastaprojeto + "\cenarios\" + pasta + "\ini\" + Replace(ComboBox1.Text, "s", ""), selectpath + "\cenarios\" + pasta + "\ini\" + ComboBox1.Text, False)
                End If
                Dim docm As String = pastaprojeto + "\" + pasta + "\ini\" + Replace(ComboBox1.Text, "s", "") + "\" + projeto + ".xml"
                If File.Exists(docm) Then
                    '---------------------------Dash
                    Dim le As New Dashboard
                    ' The tab's dashboard XML is loaded only to list its data sources. Each
                    ' source's component name is used to find a ".memo" file of that name, and any
                    ' existing file is copied into the export's datasources folder, overwriting an
                    ' older copy.
                    le.LoadFromXml(docm)
                    If Not Directory.Exists(selectpath + "\datasources\" + projeto) Then
                        Directory.CreateDirectory(selectpath + "\datasources\" + projeto)
                    End If
                    For x As Integer = 0 To le.DataSources.Count - 1
                        Dim dataSourceId As String = CType(le.DataSources(x), IDashboardComponent).Name
                        If File.Exists(pastaprojeto + "\datasources\" + projeto & "\" & dataSourceId & ".memo") Then
                            System.IO.File.Copy(pastaprojeto + "\datasources\" + projeto & "\" & dataSourceId & ".memo", selectpath + "\datasources\" + projeto & "\" & dataSourceId & ".memo", True)
                        End If
                    Next
                End If
                ' The four values are read from the sPath file and written to
                ' "config_<projeto>.ini" in the chosen folder under the same keys, trimmed.
                INI.INIWrite(selectpath & "\config_" & projeto & ".ini", projeto, Trim(ComboBox1.Text), Trim(INI.INIRead(sPath, projeto, Trim(ComboBox1.Text))), False)
                INI.INIWrite(selectpath & "\config_" & projeto & ".ini", projeto, Trim(ComboBox1.Text) & "_backcolor", Trim(INI.INIRead(sPath, projeto, Trim(ComboBox1.Text) & "_backcolor")), False)
                INI.INIWrite(selectpath & "\config_" & projeto & ".ini", projeto, Trim(ComboBox1.Text) & "_headerbackcolor", Trim(INI.INIRead(sPath, projeto, Trim(ComboBox1.Text) & "_headerbackcolor")), False)
                INI.INIWrite(selectpath & "\config_" & projeto & ".ini", projeto, Trim(ComboBox1.Text) & "_headerforecolor", Trim(INI.INIRead(sPath, projeto, Trim(ComboBox1.Text) & "_headerforecolor")), False)
                MessageBox.Show(Form.ActiveForm, "Aba exportada com sucesso em: " & selectpath)
            End If
        Catch ex As Exception
            MsgBox("Erro ao exportar: " & ex.Message)
        End Try
    End Sub

End Class
