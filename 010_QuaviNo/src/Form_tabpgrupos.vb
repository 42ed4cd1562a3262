''' <summary>
''' Edits tab groups for the current project: the left list holds tab names read from the project
''' INI, and the right list holds group names kept one per line in grupos.ini under the project's
''' TXTs folder. Each group's member tabs are stored as one comma-separated line in a file named
''' after the group. That file is written when tabs are associated and read back when a group is
''' selected, so its tabs are preselected. Selecting a group also loads its width and two font
''' settings into TextBox7, Button8 and Button7, and Save writes them back for the selected group
''' only. Saving rewrites the group list and offers to restart the program.
''' </summary>
Public Class Form_tabpgrupos

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub Form_tabpgrupos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim conta, numtabs As Integer
        Dim grupo As String
        Dim sLine As String
        Dim sr As System.IO.StreamReader

        Me.Text = "Grupos de Abas"
        Me.Icon = Form1.Icon

        ' Outside "desenv" mode the controls for adding groups and changing tab membership are
        ' hidden and the tab list is disabled, so only viewing, ordering, fonts and the summarized
        ' flag remain usable.
        If modo <> "desenv" Then

            Label3.Visible = False
            TextBox1.Visible = False
            Button1.Visible = False
            ListBox1.Enabled = False
            Button2.Visible = False
            Button3.Visible = False

        End If

        ' Val of an empty or missing value gives 0, which is raised to 1 so the loop below still
        ' reads key "tabpages1".
        numtabs = Val(INI.INIRead(sPath, projeto, "tabpages", "", False, False))

        If numtabs = 0 Then numtabs = 1

        ListBox1.Items.Clear()
        ListBox2.Items.Clear()

        'popular ListBox1 com todos os tabpages
        For conta = 1 To numtabs
            ' Tab names come from keys "tabpages1" to "tabpagesN"; Trim turns the counter into
            ' unpadded text, e.g. 3 becomes "tabpages3".
            grupo = INI.INIRead(sPath, projeto, "tabpages" & Trim(conta), "", False, False)
            ListBox1.Items.Add(grupo)
        Next conta

        ' grupos.ini holds one group name per line in display order, and each line becomes one
        ' ListBox2 entry.
        grupo = pastaprojeto & "\TXTs\" & pasta & "\grupos.ini"
        If System.IO.File.Exists(grupo) Then
            sr = New System.IO.StreamReader(grupo)

            Do While sr.Peek() <> -1
                sLine = sr.ReadLine()
                ListBox2.Items.Add(sLine)
            Loop
            sr.Close()
        End If

        ' The stored text "True" or "False" is converted implicitly to Boolean, with "False" used
        ' when the key is absent.
        CheckBox1.Checked = Trim(INI.INIRead(sPath, projeto, "modoresumido", "False", False, False))

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Only adds the name to the list; nothing reaches disk until Save rewrites grupos.ini.
        ListBox2.Items.Add(TextBox1.Text)
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        Dim arquivo As String
        arquivo = pastaprojeto & "\TXTs\" & pasta & "\grupos.ini"
        ' Blocks turning grouping on when grupos.ini does not exist and no group is listed either.
        If CheckBox1.Checked = True AndAlso (System.IO.File.Exists(arquivo) = False And ListBox2.Items.Count = 0) Then
            MsgBox("Não ative o agrupamento sem existir grupos criados!")
            Exit Sub
        End If

        Dim I As Integer
        ' Opened with append False, so grupos.ini is overwritten with exactly the current list
        ' order, which is how the up/down arrows take effect.
        Dim sw As New System.IO.StreamWriter(arquivo, False)
        For I = 0 To ListBox2.Items.Count - 1
            sw.WriteLine(ListBox2.Items(I))
        Next
        sw.Close()

        ' Width and fonts are saved only for the selected group, under keys like
        ' "grupo_Vendas_width"; other groups keep what was stored before.
        If ListBox2.SelectedIndex >= 0 Then
            INI.INIWrite(sPath, projeto, "grupo_" & Trim(ListBox2.SelectedItem) & "_width", TextBox7.Text, False)
            INI.INIWrite(sPath, projeto, "grupo_" & Trim(ListBox2.SelectedItem) & "_cfonte", form1.FontToString(Button8.Font), False)
            INI.INIWrite(sPath, projeto, "grupo_" & Trim(ListBox2.SelectedItem) & "_cfonteweb", form1.FontToString(Button7.Font), False)
        End If

        INI.INIWrite(sPath, projeto, "modoresumido", CheckBox1.Checked, False)

        ' New groups apply only after a restart: the program is launched again from the project
        ' folder with the same command-line arguments, then End stops this instance.
        If (MsgBox("Grupos salvos com sucesso! É necessário reiniciar o sistema, deseja agora?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
            Dim proc As New Process
            proc.StartInfo.WorkingDirectory = pastaprojeto
            proc.StartInfo.Arguments = Command()
            proc.StartInfo.FileName = "quavino.exe"
            proc.Start()

            End
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim arquivo As String
        Dim itens As String = ""
        Dim grupo As String
        Dim i As Integer

        If ListBox2.SelectedItems.Count <> 1 Then

            MessageBox.Show("Selecione UM grupo para associar ou desassociar", "Agrupamento", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub

        End If

        ' Joins the selected tab names with commas, e.g. "Aba1,Aba2", and the emptiness check
        ' keeps a leading comma out. With no tabs selected, an empty line is written.
        For i = 0 To ListBox1.SelectedItems.Count - 1
            If Trim(itens) <> "" Then itens = itens & ","
            itens = itens & ListBox1.SelectedItems(i).ToString
        Next i

        grupo = ListBox2.SelectedItem
        ' The group name becomes a file name, so characters the file system rejects stop the
        ' operation before any file is created.
        If grupo.IndexOfAny(System.IO.Path.GetInvalidFileNameChars()) >= 0 Then
            MessageBox.Show("Nome de grupo inválido para arquivo", "Agrupamento", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If MsgBox("Confirma associação das abas: " & itens & " ao grupo " & grupo & "?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Overwrites any earlier membership for this group, so the file holds just the current
            ' selection.
            arquivo = pastaprojeto & "\TXTs\" & pasta & "\" & grupo & ".ini"

            Dim sw As New System.IO.StreamWriter(arquivo, False)

            sw.WriteLine(itens)

            sw.Close()

            MsgBox("Grupo associado com sucesso!", MsgBoxStyle.Information)
        End If

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim arquivo As String
        Dim grupo As String

        If ListBox2.SelectedItems.Count <> 1 Then

            MessageBox.Show("Selecione UM grupo para associar ou desassociar", "Agrupamento", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub

        End If

        grupo = ListBox2.SelectedItem
        If MsgBox("Confirma desassociação do grupo: " & grupo & "?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            arquivo = pastaprojeto & "\TXTs\" & pasta & "\" & grupo & ".ini"

            ' Removing the membership file leaves the group itself in the list and in grupos.ini.
            ' The success message appears whether or not the file existed.
            If System.IO.File.Exists(arquivo) Then
                System.IO.File.Delete(arquivo)
            End If

            MsgBox("Grupo desassociado com sucesso!", MsgBoxStyle.Information)
        End If

    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged
        Dim conta As Integer
        Dim arquivo, itens As String
        Dim sr As System.IO.StreamReader
        Dim temp() As String
        Dim i As Integer
        Dim grupo As String
        Dim fdata As String

        grupo = ListBox2.SelectedItem

        arquivo = pastaprojeto & "\TXTs\" & pasta & "\" & grupo & ".ini"

        ' Clears every tab selection first, so a group without a membership file shows no tabs
        ' selected.
        For conta = 0 To ListBox1.Items.Count - 1
            ListBox1.SetSelected(conta, False)
        Next conta

        If System.IO.File.Exists(arquivo) Then
            sr = New System.IO.StreamReader(arquivo)

            ' Only the first line is read; it holds the comma-separated tab names written by
            ' Button2_Click.
            itens = sr.ReadLine

            sr.Close()

            temp = Split(itens, ",", , CompareMethod.Binary)

            ' Each name is trimmed and matched exactly against the tab list. The inner loop stops
            ' at the first match, so a duplicated tab name selects only its first entry.
            For i = 0 To UBound(temp)
                For conta = 0 To ListBox1.Items.Count - 1
                    If ListBox1.Items(conta) = Trim(temp(i)) Then
                        ListBox1.SetSelected(conta, True)
                        Exit For
                    End If

                Next conta
            Next i
        End If
        TextBox7.Text = INI.INIRead(sPath, projeto, "grupo_" & Trim(ListBox2.SelectedItem) & "_width", "", False, False)

        fdata = INI.INIRead(sPath, projeto, "grupo_" & Trim(ListBox2.SelectedItem) & "_cfonte")
        ' An empty font entry falls back to the fonts held by Button4 and Button5, so a later Save
        ' stores those fonts for this group.
        If Trim(fdata) <> "" Then
            Button8.Font = form1.FontFromString(fdata)
        Else
            Button8.Font = Button4.Font
        End If

        fdata = INI.INIRead(sPath, projeto, "grupo_" & Trim(ListBox2.SelectedItem) & "_cfonteweb")
        If Trim(fdata) <> "" Then
            Button7.Font = form1.FontFromString(fdata)
        Else
            Button7.Font = Button5.Font
        End If

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs)
        Dim i, pos As Integer

        If ListBox2.SelectedItems.Count <> 1 Then

            MessageBox.Show("Selecione UM grupo para tornar visível", "Agrupamento", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub

        End If

        For i = 0 To ListBox1.SelectedItems.Count - 1
            pos = acha_tabi(ListBox1.SelectedItems(i).ToString)

            If pos >= 0 Then
                Form1.TabControl1.TabPages(pos).PageVisible = True
                INI.INIWrite(sPath, ListBox1.SelectedItems(i), "invisivel", "nao", False)
            Else
                Form1.TabControl1.TabPages(pos).PageVisible = False
            End If

        Next i

        Me.Close()

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs)
        Dim i, pos As Integer

        If ListBox2.SelectedItems.Count <> 1 Then

            MessageBox.Show("Selecione UM grupo para tornar invisível", "Agrupamento", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub

        End If

        ' Hides each selected tab that acha_tabi finds and records "invisivel" = "sim" in the INI
        ' section named after that tab; tabs it does not find are skipped.
        For i = 0 To ListBox1.SelectedItems.Count - 1
            pos = acha_tabi(ListBox1.SelectedItems(i).ToString)

            If pos >= 0 Then
                Form1.TabControl1.TabPages(pos).PageVisible = False
                INI.INIWrite(sPath, ListBox1.SelectedItems(i).ToString, "invisivel", "sim", False)
            End If

        Next i

        Me.Close()

    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim arquivo, grupo As String
        Dim I, pos As Integer
        Dim sw As System.IO.StreamWriter

        grupo = ListBox2.SelectedItem
        arquivo = pastaprojeto & "\TXTs\" & pasta & "\" & grupo & ".ini"

        ' Selected tabs are made visible again before the confirmation, so they stay visible even
        ' when deletion is declined.
        For I = 0 To ListBox1.SelectedItems.Count - 1
            pos = acha_tabi(ListBox1.SelectedItems(I))

            If pos >= 0 Then Form1.TabControl1.TabPages(pos).PageVisible = True
        Next I

        If MsgBox("Tem certeza de excluir o grupo: " & grupo, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            If System.IO.File.Exists(arquivo) Then
                System.IO.File.Delete(arquivo)
            End If

            ' With no groups left, grupos.ini is deleted. Otherwise the selected group is removed
            ' and the remaining names are written back in order.
            If ListBox2.Items.Count = 0 Then
                If System.IO.File.Exists(pastaprojeto & "\TXTs\" & pasta & "\grupos.ini") Then
                    System.IO.File.Delete(pastaprojeto & "\TXTs\" & pasta & "\grupos.ini")
                End If

            Else
                ListBox2.Items.RemoveAt(ListBox2.SelectedIndex)

                arquivo = pastaprojeto & "\TXTs\" & pasta & "\grupos.ini"

                sw = New System.IO.StreamWriter(arquivo, False)

                For I = 0 To ListBox2.Items.Count - 1
                    sw.WriteLine(ListBox2.Items(I))
                Next I

                sw.Close()

            End If

            ' Clears the tab selection so it no longer reflects the removed group.
            ListBox1.SelectedItems.Clear()

            MsgBox("Grupo removido!")

        End If

    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        ' Index 0 cannot move up. A copy is inserted one slot above, the selected original is
        ' removed, and the copy is selected; e.g. A,B,C with B selected ends as B,A,C with index 0
        ' selected.
        If ListBox2.SelectedIndex > 0 Then
            Dim index = ListBox2.SelectedIndex - 1
            ListBox2.Items.Insert(index, ListBox2.SelectedItem)
            ListBox2.Items.RemoveAt(ListBox2.SelectedIndex)
            ListBox2.SelectedIndex = index
        End If
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        ' The last entry cannot move down. The copy goes two slots ahead because the original
        ' still holds its slot: A,B,C with B at 1 inserts at 3 giving A,B,C,B, removing index 1
        ' gives A,C,B, and index 2 is selected.
        If ListBox2.SelectedIndex >= 0 AndAlso ListBox2.SelectedIndex < ListBox2.Items.Count - 1 Then
            Dim index = ListBox2.SelectedIndex + 2
            ListBox2.Items.Insert(index, ListBox2.SelectedItem)
            ListBox2.Items.RemoveAt(ListBox2.SelectedIndex)
            ListBox2.SelectedIndex = index - 1
        End If
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ' The dialog starts from the button's current font. The chosen font is kept on Button8
        ' itself and stored as the group's "_cfonte" setting on Save.
        Dim dlg As New FontDialog
        dlg.Font = Button8.Font
        If dlg.ShowDialog() = DialogResult.OK Then
            Button8.Font = dlg.Font
        End If
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' Works like Button8_Click but holds the font stored as the group's "_cfonteweb" setting.
        Dim dlg As New FontDialog
        dlg.Font = Button7.Font
        If dlg.ShowDialog() = DialogResult.OK Then
            Button7.Font = dlg.Font
        End If
    End Sub
End Class
