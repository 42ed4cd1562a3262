' Implements the tab-maintenance actions of the tab editor form: deleting a tab, checking a tab
' name for duplicates, exporting one tab, and preparing the form for a new tab. Each tab's
' settings live in INI keys named "tabpagesN" plus suffixes, with per-user keys in form1.pconfigp
' and a folder under "ini\tabpageN". Deleting a tab shifts every later slot down one number,
' renames the live TabControl pages to match, and then restarts the program so all state is
' reloaded. Export copies one tab's folders, its dashboard data-source files and its colour keys
' into a user-chosen folder.
Imports System.ComponentModel
Imports System.IO
Imports DevExpress.DashboardCommon


Partial Public Class Form5_abas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the tab named in str (for example "Tabpages2"), whose number starts at character 9.
    ''' It runs in this order: confirm, backup, delete the slot's keys, delete its folder, close the
    ''' gap in memory and the UI, renumber INI keys and folders, then restart.
    ''' </summary>
    Public Sub excluir(ByVal str)
        Dim s As Boolean = Trim(str) = ""
        ' Blank names and names without "tabpage" in any letter case are ignored silently, before
        ' any prompt or backup.
        s = s Or InStr(LCase(str), "tabpage") = 0
        If s Then
            Exit Sub
        End If

        If MessageBox.Show(Form.ActiveForm, "Tem certeza de excluir a tabpage " & str & " ? (um backup será feito antes)", projeto, MessageBoxButtons.YesNo) = vbYes Then : Else : Exit Sub : End If
        ' The backup runs before anything is removed, so the user can restore the project if the
        ' deletion or renumbering fails partway.
        form1.backup(0, "sim", False, False)
        Dim ArquivoINI = form1.pconfig
        ' Failures while deleting keys are swallowed, so the folder removal and renumbering below
        ' still run.
        Try
            INIDelete(ArquivoINI, projeto, str)
            INIDelete(ArquivoINI, projeto, str & "_backcolor")
            INIDelete(ArquivoINI, projeto, str & "_drilldown")
            INIDelete(form1.pconfigp, projeto, str & "_usuarios")
            INIDelete(ArquivoINI, projeto, str & "_email")
            INIDelete(ArquivoINI, projeto, str & "_sms")
            INIDelete(ArquivoINI, projeto, str & "_fator")
            INIDelete(ArquivoINI, projeto, str & "_stret")
            INIDelete(ArquivoINI, projeto, str & "_pinicial")
            INIDelete(ArquivoINI, projeto, str & "_fundo")

            INIDelete(ArquivoINI, projeto, str & "_fator2")
            INIDelete(ArquivoINI, projeto, str & "_fator3")
            INIDelete(ArquivoINI, projeto, str & "_filtros")
            INIDelete(ArquivoINI, projeto, str & "__refresh")

            INIDelete(ArquivoINI, projeto, str & "_back")
            INIDelete(ArquivoINI, projeto, str & "_email")
            INIDelete(ArquivoINI, projeto, str & "_pinicial")
            INIDelete(ArquivoINI, projeto, str & "tabpages4_stret")
            INIDelete(ArquivoINI, projeto, str & "_fundo")
            INIDelete(ArquivoINI, projeto, str & "_sms")
            INIDelete(ArquivoINI, projeto, str & "_backcolor")
            INIDelete(ArquivoINI, projeto, str & "_drilldown")
            INIDelete(ArquivoINI, projeto, str & "_filtros")
            INIDelete(ArquivoINI, projeto, str)
            INIDelete(ArquivoINI, projeto, str & "_pnome")
            INIDelete(ArquivoINI, projeto, str & "_pfinal")
            INIDelete(ArquivoINI, projeto, str & "_pdashboard")
            INIDelete(ArquivoINI, projeto, str & "_contemBI")
            INIDelete(ArquivoINI, projeto, str & "_alturadashb")
            INIDelete(ArquivoINI, projeto, str & "_rodizio")
            INIDelete(ArquivoINI, projeto, str & "_original")
            INIDelete(ArquivoINI, projeto, str & "_sicone")
            INIDelete(ArquivoINI, projeto, str & "_headerbackcolor")
            INIDelete(ArquivoINI, projeto, str & "_icone")
            INIDelete(ArquivoINI, projeto, str & "_iconew")
            INIDelete(ArquivoINI, projeto, str & "_iconeh")

        Catch ex As Exception

        End Try
        Try

            '=========================================================================================
            If System.IO.Directory.Exists(form1.pastaprojeto & "\" & pasta & "\ini\" & str.Replace("s", "")) = True Then
                System.IO.Directory.Delete(form1.pastaprojeto & "\" & pasta & "\ini\" & str.Replace("s", ""), True)
            End If
            Dim leftchar = 98
            If Trim(ComboBox1.Text) <> "" Then
                ' Turns the 1-based tab number into a 0-based index. "Tabpages3" gives Mid = "3",
                ' so leftchar = 2. The ComboBox selection takes priority over str.
                leftchar = Mid(ComboBox1.Text, 9) - 1
            Else
                leftchar = Mid(str, 9) - 1
            End If
            ' Shifts names down over the removed slot. Since x + 1 reaches 99, vnometab must hold
            ' at least 100 entries.
            For x = leftchar To 98

                form1.vnometab(x) = form1.vnometab(x + 1)
            Next

            form1.TabControl1.TabPages.RemoveAt(leftchar)
            ' After RemoveAt, the remaining pages are renamed Tabpage1..N in order, so page names
            ' match their new positions.
            For i As Integer = 0 To form1.TabControl1.TabPages.Count - 1
                form1.TabControl1.TabPages(i).Name = "Tabpage" & Trim(i + 1)
            Next
        Catch ex As Exception
            MsgBox("Erro ao excluir: " & ex.Message)
        End Try


        Try
            ' maxtabs is the stored count before deletion. The loop below reads slots up to this
            ' number, and the last slot is cleared afterward.
            Dim maxtabs = INIRead(ArquivoINI, projeto, "tabpages")
            Dim pag = Mid(Trim(str), 9)
            ' These suffixes are copied and cleared in addition to the seven keys handled one by
            ' one inside the loop.
            Dim sufixos() As String = {"_stret", "_pinicial", "_fundo", "_fator2", "_fator3", "_filtros", "_refresh", "_back", "_pnome", "_pfinal", "_pdashboard", "_contemBI", "_alturadashb", "_rodizio", "_original", "_sicone", "_headerbackcolor", "_headerforecolor", "_icone", "_iconew", "_iconeh", "_ismobile", "_width", "_cfonte", "_cfonteWeb", "_cfontemobile", "_iconewmob", "_iconehmob", "_ftexto", "_itexto"}
            ' Walks upward so each slot is copied down only after the slot below it has been
            ' emptied. With 5 tabs and "Tabpages2" deleted, pag is 2 and slots 3..5 move to 2..4.
            For i As Integer = pag + 1 To maxtabs
                INIWrite(ArquivoINI, projeto, "tabpages" & Trim(i - 1), INIRead(ArquivoINI, projeto, "tabpages" & Trim(i)), False)
                INIWrite(ArquivoINI, projeto, "tabpages" & Trim(i - 1) & "_backcolor", INIRead(ArquivoINI, projeto, "tabpages" & Trim(i) & "_backcolor"), False)
                INIWrite(ArquivoINI, projeto, "tabpages" & Trim(i - 1) & "_drilldown", INIRead(ArquivoINI, projeto, "tabpages" & Trim(i) & "_drilldown"), False)
                ' Per-user access keys live in the separate pconfigp file, so they are shifted
                ' there and not in ArquivoINI.
                INIWrite(form1.pconfigp, projeto, "tabpages" & Trim(i - 1) & "_usuarios", INIRead(form1.pconfigp, projeto, "tabpages" & Trim(i) & "_usuarios"), False)
                INIWrite(ArquivoINI, projeto, "tabpages" & Trim(i - 1) & "_email", INIRead(ArquivoINI, projeto, "tabpages" & Trim(i) & "_email"), False)
                INIWrite(ArquivoINI, projeto, "tabpages" & Trim(i - 1) & "_sms", INIRead(ArquivoINI, projeto, "tabpages" & Trim(i) & "_sms"), False)
                INIWrite(ArquivoINI, projeto, "tabpages" & Trim(i - 1) & "_fator", INIRead(ArquivoINI, projeto, "tabpages" & Trim(i) & "_fator"), False)
                For Each k As String In sufixos
                    INIWrite(ArquivoINI, projeto, "tabpages" & Trim(i - 1) & k, INIRead(ArquivoINI, projeto, "tabpages" & Trim(i) & k), False)
                Next
                Try
                    ' Renames the slot's folder down one number in step with its keys. If the
                    ' folder is missing or the move fails, that slot is skipped silently.
                    System.IO.Directory.Move(form1.pastaprojeto & "\" & pasta & "\ini\tabpage" & Trim(i), form1.pastaprojeto & "\" & pasta & "\ini\tabpage" & Trim(i - 1))
                Catch
                End Try

            Next
            ' After the shift, the highest slot duplicates the one below it, so its keys are
            ' removed. With 5 tabs, slot 5 is cleared after being copied to 4.
            INIDelete(ArquivoINI, projeto, "tabpages" & Trim(maxtabs))
            INIDelete(ArquivoINI, projeto, "tabpages" & Trim(maxtabs) & "_backcolor")
            INIDelete(ArquivoINI, projeto, "tabpages" & Trim(maxtabs) & "_drilldown")
            INIDelete(form1.pconfigp, projeto, "tabpages" & Trim(maxtabs) & "_usuarios")
            INIDelete(ArquivoINI, projeto, "tabpages" & Trim(maxtabs) & "_email")
            INIDelete(ArquivoINI, projeto, "tabpages" & Trim(maxtabs) & "_sms")
            INIDelete(ArquivoINI, projeto, "tabpages" & Trim(maxtabs) & "_fator")
            For Each k As String In sufixos
                INIDelete(ArquivoINI, projeto, "tabpages" & Trim(maxtabs) & k)
            Next
            ' The new count is taken from the live TabControl after RemoveAt, not computed as
            ' maxtabs - 1.
            INIWrite(ArquivoINI, projeto, "tabpages", Trim(form1.TabControl1.TabPages.Count), False)
            MessageBox.Show(Form.ActiveForm, "Exclusão concluida! O sistema será reiniciado.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim pc1 As New Process()
            pc1.StartInfo.WorkingDirectory = form1.pastaprojeto
            ' Relaunches quavino.exe from the project folder with the current command-line
            ' arguments. End then terminates this instance, so nothing after the message runs in
            ' it.
            pc1.StartInfo.Arguments = Command()
            pc1.StartInfo.FileName = "quavino.exe"
            pc1.Start()
            End
        Catch ex As Exception
            MsgBox("Erro ao excluir: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True and shows a message when TextBox2 holds a name already used by another tab. The
    ''' slot currently selected in ComboBox1 is excluded, so a tab may keep its own name. If no
    ''' match is found, the function ends without an explicit Return and gives the default False.
    ''' </summary>
    Function existe() As Boolean

        Dim arquivoini = form1.pconfig
        Dim maxtabs As String = INIRead(arquivoini, projeto, "tabpages", "", False, False)
        ' A missing or non-numeric count becomes 0 through Val. In that case the loop checks one
        ' slot beyond the open tabs instead.
        Dim tabpage As Integer = Val(maxtabs)
        If tabpage = 0 Then
            tabpage = form1.TabControl1.TabPages.Count + 1
        End If
        Dim tl As String
        Dim i = 0

        For i = 1 To tabpage
            tl = INIRead(arquivoini, projeto, "tabpages" & Trim(i), "", False, False)
            ' The comparison ignores letter case and surrounding spaces on both sides. For
            ' example, " Vendas" matches "vendas" in slot 3 unless ComboBox1 shows "Tabpages3".
            If Trim(LCase(tl)) = Trim(LCase(TextBox2.Text)) AndAlso Trim(LCase(ComboBox1.Text)) <> Trim(LCase("Tabpages" & Trim(i))) Then
                MessageBox.Show(Form.ActiveForm, "Não pode repetir nome de aba, já existente na aba: " & Trim(i), projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return True
            End If
        Next

    End Function

    ''' <summary>
    ''' Exports the tab selected in ComboBox1. Both tab folders are copied under the ComboBox name,
    ''' which keeps the "s". Any error in any step is reported by the single Catch below.
    ''' </summary>
    Private Sub ExportarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ExportarToolStripMenuItem1.Click
        Try
            Dim FBD As New FolderBrowserDialog
            FBD.Description = "Selecione um caminho para exportar"
            ' The last export folder is remembered under "pastabackup" and offered as the dialog's
            ' starting path.
            Dim strinipasta = INIRead(form1.sPath, projeto, "pastabackup")
            If Trim(strinipasta) <> "" Then
                FBD.SelectedPath = strinipasta
            End If
            If FBD.ShowDialog() <> DialogResult.OK Then Exit Sub
            Dim newpath As String = (FBD.SelectedPath)
            If Trim(newpath) <> "" Then
                INIWrite(form1.sPath, projeto, "pastabackup", newpath, False)
                form1.CopyDirectory(form1.pastaprojeto & "\" & pasta & "\ini\" & Replace(ComboBox1.Text, "s", ""), newpath & "\" & ComboBox1.Text, False, False)
                ' The scenario copy of the tab folder is exported to a parallel "cenarios" tree
                ' inside the target folder.
                form1.CopyDirectory(form1.pastaprojeto & "\cenarios\" & pasta & "\ini\" & Replace(ComboBox1.Text, "s", ""), newpath & "\cenarios\" & pasta & "\ini\" & ComboBox1.Text, False, False)

                Dim arquivoprojeto As String = form1.pastaprojeto & "\" & pasta & "\ini\" & Replace(ComboBox1.Text, "s", "") & "\" & projeto & ".xml"
                Dim nome As String
                ' Data-source files are exported only when the tab has a dashboard XML. Each data
                ' source named in it must have a matching .memo file, or the Copy throws and the
                ' export stops with an error.
                If IO.File.Exists(arquivoprojeto) = True Then
                    Dim dashboard As New DevExpress.DashboardCommon.Dashboard
                    dashboard.LoadFromXml(arquivoprojeto)
                    If System.IO.Directory.Exists(newpath & "\datasources\" & projeto) = False Then
                        System.IO.Directory.CreateDirectory(newpath & "\datasources\" & projeto)
                    End If
                    For i = 0 To dashboard.DataSources.Count - 1
                        nome = dashboard.DataSources(i).Name
                        IO.File.Copy(form1.pastaprojeto & "\datasources\" & projeto & "\" & nome & ".memo", newpath & "\datasources\" & projeto & "\" & nome & ".memo", True)
                    Next
                End If
                Dim ini As String = form1.pconfig
                ' Only the tab's name and three colour keys are written to the target's
                ' config_<projeto>.ini. The other suffix keys are not exported.
                INIWrite(newpath & "\" & "config_" & projeto & ".ini", projeto, Trim(ComboBox1.Text), Trim(INIRead(ini, projeto, Trim(ComboBox1.Text))), False)
                INIWrite(newpath & "\" & "config_" & projeto & ".ini", projeto, Trim(ComboBox1.Text) & "_backcolor", Trim(INIRead(ini, projeto, Trim(ComboBox1.Text) & "_backcolor")), False)
                INIWrite(newpath & "\" & "config_" & projeto & ".ini", projeto, Trim(ComboBox1.Text) & "_headerbackcolor", Trim(INIRead(ini, projeto, Trim(ComboBox1.Text) & "_headerbackcolor")), False)
                INIWrite(newpath & "\" & "config_" & projeto & ".ini", projeto, Trim(ComboBox1.Text) & "_headerforecolor", Trim(INIRead(ini, projeto, Trim(ComboBox1.Text) & "_headerforecolor")), False)
                MessageBox.Show(Form.ActiveForm, "Aba exportada com sucesso em: " & newpath)
            End If

        Catch ex As Exception
            MsgBox("Erro ao exportar: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Appends the next slot name to both lists. With 3 items, ComboBox1 gets "Tabpages4", and
    ''' textbox1 gets the same name because the count is read after the first Add.
    ''' </summary>
    Public Sub nova()
        ' The ComboBox stays disabled so the selection cannot move off the new slot while it is
        ' being created.
        ComboBox1.Enabled = False
        ComboBox1.Items.Add("Tabpages" & Trim(ComboBox1.Items.Count + 1))
        textbox1.Items.Add("Tabpages" & Trim(ComboBox1.Items.Count))
        ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
        ' Tag "nova" marks Button1 so its handler can tell a new tab from an edit of an existing
        ' one.
        Button1.Tag = "nova"
        TextBox2.Text = ""
        TextBox2.Focus()
        Button4.BackColor = Color.White
        Button1.BackColor = Color.White
        Button13.ForeColor = Color.Black
    End Sub


End Class
