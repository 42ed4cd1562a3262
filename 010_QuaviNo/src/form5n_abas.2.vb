' Manages the tab pages of the main form's TabControl: deleting a tab, checking that a new tab
' name is unique, exporting a tab's folder and settings, and preparing an entry for a new tab. Tab
' settings are INI keys named "tabpages" plus a 1-based number and a suffix. Each tab also owns a
' folder ini\tabpageN under the project path. Deleting a tab therefore removes its keys and
' folder, then shifts every later tab's keys, folders and in-memory name down by one. The combo
' box text, such as "Tabpages3", selects the tab for deletion, duplicate checking and export.
Imports System.ComponentModel
Imports System.Net.Mail
Imports DevExpress.XtraPrinting
Partial Public Class form5n_abas
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Deletes the tab named by str, expected as "Tabpages3", after the user confirms. Blank input,
    ''' or a name without "tabpage" in any case, returns at once. The steps run in a fixed order:
    ''' remove the tab's keys, delete its folder and page, renumber later tabs, store the new count,
    ''' then restart. The three Try blocks are independent, so an error in one does not stop the
    ''' next.
    ''' </summary>
    Public Sub excluir(ByVal str)
        If Trim(str) = "" Or InStr(LCase(str), "tabpage") = 0 Then
            Exit Sub
        End If

        If MessageBox.Show(Form.ActiveForm, "Tem certeza de excluir a tabpage " & str & " ? (um backup será feito antes)", projeto, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            ' The backup runs before anything is erased, so the settings about to be removed are
            ' saved first.
            form1.backup(0, "sim", False, False, False)
            grava_auditoria(projeto, str, form1.login, "aba excluída")

            Dim p As String = pconfig()
            ' Any exception silently ends the remaining key deletions, and the method goes on to
            ' the folder step.
            Try
                INI.INIDelete(p, projeto, str)
                INI.INIDelete(p, projeto, str & "_backcolor")
                INI.INIDelete(p, projeto, str & "_drilldown")
                ' The tab's user list is kept in the file at pconfigp, not in the main config file
                ' p.
                INI.INIDelete(pconfigp, projeto, str & "_usuarios")

                INI.INIDelete(p, projeto, str & "_email")
                INI.INIDelete(p, projeto, str & "_sms")
                INI.INIDelete(p, projeto, str & "_fator")

                INI.INIDelete(p, projeto, str & "_stret")
                INI.INIDelete(p, projeto, str & "_pinicial")
                INI.INIDelete(p, projeto, str & "_fundo")
                INI.INIDelete(p, projeto, str & "_fator2")
                INI.INIDelete(p, projeto, str & "_fator3")
                INI.INIDelete(p, projeto, str & "_filtros")

                INI.INIDelete(p, projeto, str & "__refresh")
                INI.INIDelete(p, projeto, str & "_back")
                INI.INIDelete(p, projeto, str & "_email")
                INI.INIDelete(p, projeto, str & "_pinicial")
                INI.INIDelete(p, projeto, str & "tabpages4_stret")
                INI.INIDelete(p, projeto, str & "_fundo")
                INI.INIDelete(p, projeto, str & "_sms")
                INI.INIDelete(p, projeto, str & "_backcolor")
                INI.INIDelete(p, projeto, str & "_drilldown")

                INI.INIDelete(p, projeto, str & "_filtros")
                INI.INIDelete(p, projeto, str)

                INI.INIDelete(p, projeto, str & "_pnome")
                INI.INIDelete(p, projeto, str & "_pfinal")
                INI.INIDelete(p, projeto, str & "_pdashboard")
                INI.INIDelete(p, projeto, str & "_contemBI")
                INI.INIDelete(p, projeto, str & "_alturadashb")
                INI.INIDelete(p, projeto, str & "_rodizio")
                INI.INIDelete(p, projeto, str & "_original")
                INI.INIDelete(p, projeto, str & "_sicone")
                INI.INIDelete(p, projeto, str & "_headerbackcolor")
                INI.INIDelete(p, projeto, str & "_icone")
                INI.INIDelete(p, projeto, str & "_iconew")
                INI.INIDelete(p, projeto, str & "_iconeh")
            Catch ex As Exception
            End Try

            Try
                ' Replace("s", "") drops every lowercase s, so "Tabpages3" becomes the folder name
                ' "Tabpage3". The delete is recursive.
                If IO.Directory.Exists(pastaprojeto & "\" & pasta & "\ini\" & str.Replace("s", "")) Then
                    IO.Directory.Delete(pastaprojeto & "\" & pasta & "\ini\" & str.Replace("s", ""), True)
                End If

                Dim x As Integer = 98
                If Trim(ComboBox1.Text) <> "" Then
                    ' Mid from character 9 takes the number after "Tabpages", and subtracting 1
                    ' gives the zero-based page index: "Tabpages3" gives 2. A non-blank combo
                    ' selection takes priority over str.
                    x = Mid(ComboBox1.Text, 9) - 1
                Else
                    x = Mid(str, 9) - 1
                End If
                ' Shifts the in-memory tab names left from x, so each slot takes the next slot's
                ' value. The loop stops at 98 because it reads i+1, which reaches index 99.
                For i = x To 98
                    vnometab(i) = vnometab(i + 1)
                Next
                form1.TabControl1.TabPages.RemoveAt(x)
                ' Renames the remaining pages so each Name matches its new 1-based position.
                For i = 0 To form1.TabControl1.TabPages.Count - 1
                    form1.TabControl1.TabPages(i).Name = "Tabpage" & Trim(i + 1)
                Next
            Catch ex As Exception
                MsgBox("Erro ao excluir: " & ex.Message)
            End Try

            Try
                Dim t As String, n As String
                t = INI.INIRead(p, projeto, "tabpages")
                n = Mid(Trim(str), 9)
                Dim sufixos() As String = {"_stret", "_pinicial", "_fundo", "_fator2", "_fator3", "_filtros", "_refresh", "_back", "_pnome", "_pfinal", "_pdashboard", "_contemBI", "_alturadashb", "_rodizio", "_original", "_sicone", "_headerbackcolor", "_headerforecolor", "_icone", "_iconew", "_iconeh", "_ismobile", "_width", "_cfonte", "_cfonteWeb", "_cfontemobile", "_iconewmob", "_iconehmob", "_ftexto", "_itexto", "_invisivel", "_ababackcolor"}
                ' Moves each later tab down one number. With 5 tabs and str "Tabpages3", n is 3
                ' and i runs over 4 and 5: tab 4's keys and folder become tab 3's, and tab 5's
                ' become tab 4's. When n equals t the loop does not run.
                For i As Integer = n + 1 To t
                    INI.INIWrite(p, projeto, "tabpages" & Trim(i - 1), INI.INIRead(p, projeto, "tabpages" & Trim(i)), False)
                    INI.INIWrite(p, projeto, "tabpages" & Trim(i - 1) & "_backcolor", INI.INIRead(p, projeto, "tabpages" & Trim(i) & "_backcolor"), False)
                    INI.INIWrite(p, projeto, "tabpages" & Trim(i - 1) & "_drilldown", INI.INIRead(p, projeto, "tabpages" & Trim(i) & "_drilldown"), False)
                    INI.INIWrite(pconfigp, projeto, "tabpages" & Trim(i - 1) & "_usuarios", INI.INIRead(pconfigp, projeto, "tabpages" & Trim(i) & "_usuarios"), False)
                    INI.INIWrite(p, projeto, "tabpages" & Trim(i - 1) & "_email", INI.INIRead(p, projeto, "tabpages" & Trim(i) & "_email"), False)
                    INI.INIWrite(p, projeto, "tabpages" & Trim(i - 1) & "_sms", INI.INIRead(p, projeto, "tabpages" & Trim(i) & "_sms"), False)
                    INI.INIWrite(p, projeto, "tabpages" & Trim(i - 1) & "_fator", INI.INIRead(p, projeto, "tabpages" & Trim(i) & "_fator"), False)
                    For Each k As String In sufixos
                        INI.INIWrite(p, projeto, "tabpages" & Trim(i - 1) & k, INI.INIRead(p, projeto, "tabpages" & Trim(i) & k), False)
                    Next
                    Try
                        ' A failed move, such as for a tab that has no folder, is ignored so the
                        ' other tabs still get renumbered.
                        IO.Directory.Move(pastaprojeto & "\" & pasta & "\ini\" & "tabpage" & Trim(i), pastaprojeto & "\" & pasta & "\ini\" & "tabpage" & Trim((i - 1)))
                    Catch ex As Exception
                    End Try
                Next
                ' After the shift, number t holds a duplicate of the settings now stored under
                ' t-1, so its keys are removed.
                INI.INIDelete(p, projeto, "tabpages" & Trim(t))
                INI.INIDelete(p, projeto, "tabpages" & Trim(t) & "_backcolor")
                INI.INIDelete(p, projeto, "tabpages" & Trim(t) & "_drilldown")
                INI.INIDelete(pconfigp, projeto, "tabpages" & Trim(t) & "_usuarios")
                INI.INIDelete(p, projeto, "tabpages" & Trim(t) & "_email")
                INI.INIDelete(p, projeto, "tabpages" & Trim(t) & "_sms")
                INI.INIDelete(p, projeto, "tabpages" & Trim(t) & "_fator")
                For Each k As String In sufixos
                    INI.INIDelete(p, projeto, "tabpages" & Trim(t) & k)
                Next
                ' The stored count is taken from the TabControl after RemoveAt, so it drops by one
                ' when the page removal succeeded.
                INI.INIWrite(p, projeto, "tabpages", Trim(form1.TabControl1.TabPages.Count), False)

                MessageBox.Show(Form.ActiveForm, "Exclusão concluida! O sistema será reiniciado.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Starts quavino.exe again from the project folder with the same command-line
                ' arguments. End then stops this process, so the new one loads the renumbered
                ' configuration.
                Dim aProcess As New Process
                aProcess.StartInfo.WorkingDirectory = pastaprojeto
                aProcess.StartInfo.Arguments = Command()
                aProcess.StartInfo.FileName = "quavino.exe"
                aProcess.Start()
                End
            Catch ex As Exception
                MsgBox("Erro ao excluir: " & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns True and shows a warning when the name typed in TextBox2 already belongs to another
    ''' tab; names are trimmed and compared case-insensitively. A match on the tab selected in
    ''' ComboBox1 is allowed, so a tab can keep its own name. Otherwise it returns the default,
    ''' False.
    ''' </summary>
    Function existe() As Boolean
        Dim p As String = pconfig(), configr As String, novonome As String, t As Integer
        configr = INI.INIRead(p, projeto, "tabpages", "", False, False)
        t = Val(configr)
        ' Val gives 0 for a missing or non-numeric count. In that case the check runs up to one
        ' past the current page count.
        If t = 0 Then
            t = form1.TabControl1.TabPages.Count + 1
        End If
        Dim v As Integer = 0
        For i = 1 To t
            novonome = INI.INIRead(p, projeto, "tabpages" & Trim(i), "", False, False)
            If Trim(LCase(novonome)) = Trim(LCase(TextBox2.Text)) Then
                If Trim(LCase(ComboBox1.Text)) <> Trim(LCase("Tabpages" & Trim(i))) Then
                    MessageBox.Show(Form.ActiveForm, "Não pode repetir nome de aba, já existente na aba: " & Trim(i), projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    existe = True
                    Exit Function
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Exports the tab selected in ComboBox1 to a folder the user picks. It copies the tab's ini
    ''' folder, its cenarios folder when present, the .memo file of every data source its dashboard
    ''' uses, and four display keys into config_&lt;projeto&gt;.ini in the target. The chosen path
    ''' is saved as "pastabackup" and preselected next time.
    ''' </summary>
    Private Sub ExportarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ExportarToolStripMenuItem1.Click
        Try
            Dim FolderDialog As New FolderBrowserDialog
            FolderDialog.Description = "Selecione um caminho para exportar"
            Dim caminho As String = INI.INIRead(sPath, projeto, "pastabackup")
            If Trim(caminho) <> "" Then
                FolderDialog.SelectedPath = caminho
            End If
            If FolderDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
            Dim selectpath As String = FolderDialog.SelectedPath
            If Trim(selectpath) <> "" Then
                INI.INIWrite(sPath, projeto, "pastabackup", selectpath, False)
                grava_auditoria(projeto, selectpath, form1.login, "aba exportada")
                ' The source folder name drops the s ("Tabpage3"), while the copy is named after
                ' the combo text ("Tabpages3").
                form1.CopyDirectory(pastaprojeto & "\" & pasta & "\ini\" & Replace(ComboBox1.Text, "s", ""), selectpath & "\" & ComboBox1.Text, False, False)
                If IO.Directory.Exists(pastaprojeto & "\cenarios\" & pasta & "\ini\" & Replace(ComboBox1.Text, "s", "")) Then
                    form1.CopyDirectory(pastaprojeto & "\cenarios\" & pasta & "\ini\" & Replace(ComboBox1.Text, "s", ""), selectpath & "\cenarios\" & pasta & "\ini\" & ComboBox1.Text, False, False)
                End If

                Dim dashboard As String = pastaprojeto & "\" & pasta & "\ini\" & Replace(ComboBox1.Text, "s", "") & "\" & projeto & ".xml"

                If IO.File.Exists(dashboard) Then
                    Dim db As New DevExpress.DashboardCommon.Dashboard
                    ' The dashboard XML is loaded only to list its data sources. Each source's
                    ' file is expected at datasources\<projeto>\<name>.memo and overwrites any
                    ' copy already in the target.
                    db.LoadFromXml(dashboard)
                    If IO.Directory.Exists(selectpath & "\datasources\" & projeto) = False Then
                        IO.Directory.CreateDirectory(selectpath & "\datasources\" & projeto)
                    End If
                    For i = 0 To db.DataSources.Count - 1
                        Dim nomedatasource As String
                        nomedatasource = db.DataSources(i).Name
                        IO.File.Copy(pastaprojeto & "\datasources\" & projeto & "\" & nomedatasource & ".memo", selectpath & "\datasources\" & projeto & "\" & nomedatasource & ".memo", True)
                    Next
                End If

                ' These four keys are read from sPath, the same file that holds pastabackup, and
                ' written under the combo text.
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

    ''' <summary>
    ''' Adds the next numbered entry to both lists and selects it; for example, "Tabpages4" is added
    ''' when three exist. It disables the combo so the selection cannot change while the name is
    ''' typed, clears and focuses TextBox2, and sets Button1.Tag to "nova" for code that checks the
    ''' active mode.
    ''' </summary>
    Sub nova()
        ComboBox1.Enabled = False
        ComboBox1.Items.Add("Tabpages" & Trim(ComboBox1.Items.Count + 1))
        ' ComboBox1 already contains the new item at this point, so its Count equals the number
        ' just added and both lists get the same name.
        textbox1.Items.Add("Tabpages" & Trim(ComboBox1.Items.Count))
        ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
        Button1.Tag = "nova"
        TextBox2.Text = ""
        TextBox2.Focus()
        Button1.BackColor = Color.White
        Button13.ForeColor = Color.Black
    End Sub

    Private Sub AgrupamentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgrupamentoToolStripMenuItem.Click
        ' Opens the grouping form modally, so this handler waits until that form closes.
        Form_tabpgrupos.ShowDialog()
    End Sub

    Private Sub SairToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem1.Click
        Close()
    End Sub
End Class
