''' <summary>
''' Edits the project's tab groups: the group names are kept one per line in grupos.ini, and each
''' group has a file named after it whose first line lists its tab names separated by commas. Load
''' fills the left list with tab names from the project settings and the right list with the group
''' names. Choosing a group selects its tabs on the left and loads its width and two fonts.
''' Associate, dissociate and delete change the group files at once, while added or reordered names,
''' the summary-mode flag and the selected group's width and fonts are written by the Save menu.
''' </summary>
Public Class Form_tabpgrupos

    Private Sub SairToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub Form_tabpgrupos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "Grupos de Abas"
        Me.Icon = nform.Icon
        ' Any mode other than "desenv" hides the add, associate and dissociate controls and
        ' disables the tab list, so users can only view and reorder.
        If modo <> "desenv" Then
            Label3.Visible = False
            TextBox1.Visible = False
            Button1.Visible = False
            ListBox1.Enabled = False
            Button2.Visible = False
            Button3.Visible = False
        End If
        Dim n As Integer, nome As String
        ' Val yields 0 for a missing or non-numeric count, and the count is then raised to 1, so
        ' at least the key "tabpages1" is always read and added, even if it comes back empty.
        n = Val(INI.INIRead(sPath, projeto, "tabpages", "", False, False))
        If n = 0 Then
            n = 1
        End If
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        For i = 1 To n
            ' Keys run tabpages1..tabpagesN; Trim turns the loop integer into a string with no
            ' leading space, so for i = 3 the key is "tabpages3".
            nome = INI.INIRead(sPath, projeto, "tabpages" & Trim(i), "", False, False)
            ListBox1.Items.Add(nome)
        Next

        Dim sArq As String
        ' The order of lines in this file is the order in which groups appear in the right list
        ' and in which Save writes them back.
        sArq = pastaprojeto & "\TXTs\" & pasta & "\grupos.ini"
        If IO.File.Exists(sArq) Then
            Dim oRead As IO.StreamReader
            oRead = New IO.StreamReader(sArq)
            While oRead.Peek <> -1
                ListBox2.Items.Add(oRead.ReadLine)
            End While
            oRead.Close()
        End If

        ' The stored text "True" or "False" is converted to Boolean; when the key is missing, the
        ' default "False" leaves grouping off.
        CheckBox1.Checked = Trim(INI.INIRead(sPath, projeto, "modoresumido", "False", False, False))

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ListBox2.Items.Add(TextBox1.Text)
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarToolStripMenuItem.Click

        Dim sArq As String
        sArq = pastaprojeto & "\TXTs\" & pasta & "\grupos.ini"

        ' Turning grouping on is refused only when there is no grupos.ini on disk and the list is
        ' empty as well.
        If CheckBox1.Checked AndAlso (IO.File.Exists(sArq) = False And ListBox2.Items.Count = 0) Then
            MsgBox("Não ative o agrupamento sem existir grupos criados!")
            Exit Sub
        End If

        Dim sw As IO.StreamWriter

        ' Passing False overwrites grupos.ini, so the file ends up holding exactly the current
        ' list in its current order.
        sw = New IO.StreamWriter(sArq, False)
        For i = 0 To ListBox2.Items.Count - 1
            sw.WriteLine(ListBox2.Items(i))
        Next
        sw.Close()

        ' Width and fonts are saved only for the group selected at save time, under keys such as
        ' "grupo_<name>_width", which are the same keys the selection handler reads.
        If ListBox2.SelectedIndex >= 0 Then
            INI.INIWrite(sPath, projeto, "grupo_" & Trim(ListBox2.SelectedItem) & "_width", TextBox7.Text, False)
            INI.INIWrite(sPath, projeto, "grupo_" & Trim(ListBox2.SelectedItem) & "_cfonte", form1.FontToString(Button8.Font), False)
            INI.INIWrite(sPath, projeto, "grupo_" & Trim(ListBox2.SelectedItem) & "_cfonteweb", form1.FontToString(Button7.Font), False)
        End If
        INI.INIWrite(sPath, projeto, "modoresumido", CheckBox1.Checked, False)
        MsgBox("Grupos salvos com sucesso! É necessário reiniciar o sistema!")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ListBox2.SelectedItems.Count <> 1 Then
            MessageBox.Show("Selecione UM grupo para associar ou desassociar", "Agrupamento", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        Dim abas As String
        abas = ""
        ' Builds a comma list from the selected tabs, for example "A,B,C". A comma is added only
        ' once the text built so far is non-blank.
        For i = 0 To ListBox1.SelectedItems.Count - 1
            If Trim(abas) <> "" Then
                abas = abas & ","
            End If
            abas = abas & ListBox1.SelectedItems(i).ToString
        Next

        Dim grupo As String, sArq As String
        grupo = ListBox2.SelectedItem
        If MsgBox("Confirma associação das abas: " & abas & " ao grupo " & grupo & "?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            ' The group file is named after the group and overwritten, so associating replaces the
            ' group's previous tab list instead of adding to it.
            sArq = pastaprojeto & "\TXTs\" & pasta & "\" & grupo & ".ini"

            Dim sw As IO.StreamWriter

            sw = New IO.StreamWriter(sArq, False)

            sw.WriteLine(abas)
            sw.Close()
            MsgBox("Grupo associado com sucesso!", MsgBoxStyle.Information)

        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If ListBox2.SelectedItems.Count <> 1 Then
            MessageBox.Show("Selecione UM grupo para associar ou desassociar", "Agrupamento", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        Dim grupo As String
        grupo = ListBox2.SelectedItem
        If MsgBox("Confirma desassociação do grupo: " & grupo & "?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim sArq As String
            ' Only the group's tab file is removed. The name stays in the list and in grupos.ini,
            ' so the group remains with no tabs.
            sArq = pastaprojeto & "\TXTs\" & pasta & "\" & grupo & ".ini"

            If IO.File.Exists(sArq) Then
                IO.File.Delete(sArq)
            End If
            MsgBox("Grupo desassociado com sucesso!", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged

        Dim grupo As String
        grupo = ListBox2.SelectedItem

        Dim sArq As String
        sArq = pastaprojeto & "\TXTs\" & pasta & "\" & grupo & ".ini"

        ' Clears every selection first, so tabs from the previously chosen group do not stay
        ' highlighted.
        For i = 0 To ListBox1.Items.Count - 1
            ListBox1.SetSelected(i, False)
        Next

        If IO.File.Exists(sArq) Then
            Dim sr As IO.StreamReader
            Dim line As String
            sr = New IO.StreamReader(sArq)
            ' Only the first line is read, which matches the single line written when tabs are
            ' associated.
            line = sr.ReadLine
            sr.Close()

            Dim tab As String()

            tab = Split(line, ",")

            For t = 0 To UBound(tab)

                For i = 0 To ListBox1.Items.Count - 1
                    ' Entries are trimmed before they are compared, so " B" in "A, B" still
                    ' matches tab "B". Exit For stops at the first tab with that name.
                    If ListBox1.Items(i) = Trim(tab(t)) Then
                        ListBox1.SetSelected(i, True)
                        Exit For
                    End If
                Next
            Next

        End If

        TextBox7.Text = INI.INIRead(sPath, projeto, "grupo_" & Trim(ListBox2.SelectedItem) & "_width", "", False, False)

        Dim cfonte As String
        cfonte = INI.INIRead(sPath, projeto, "grupo_" & Trim(ListBox2.SelectedItem) & "_cfonte")
        ' An empty stored font falls back to the font of Button4, and the web font on the next
        ' step falls back to Button5.
        If Trim(cfonte) <> "" Then
            Button8.Font = form1.FontFromString(cfonte)
        Else
            Button8.Font = Button4.Font
        End If

        cfonte = INI.INIRead(sPath, projeto, "grupo_" & Trim(ListBox2.SelectedItem) & "_cfonteweb")
        If Trim(cfonte) <> "" Then
            Button7.Font = form1.FontFromString(cfonte)
        Else
            Button7.Font = Button5.Font
        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ListBox2.SelectedItems.Count <> 1 Then
            MessageBox.Show("Selecione UM grupo para tornar visível", "Agrupamento", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        For i = 0 To ListBox1.SelectedItems.Count - 1
            Dim tabi As Integer
            tabi = acha_tabi(ListBox1.SelectedItems(i).ToString)
            ' A tab found by name is shown, and "invisivel" = "nao" is written in the INI section
            ' named after that tab.
            If tabi >= 0 Then
                nform.TabControl1.TabPages(tabi).PageVisible = True
                INI.INIWrite(sPath, ListBox1.SelectedItems(i), "invisivel", "nao", False)
            Else
                nform.TabControl1.TabPages(tabi).PageVisible = False
            End If
        Next
        Me.Close()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ListBox2.SelectedItems.Count <> 1 Then
            MessageBox.Show("Selecione UM grupo para tornar invisível", "Agrupamento", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        For i = 0 To ListBox1.SelectedItems.Count - 1
            Dim tabi As Integer
            tabi = acha_tabi(ListBox1.SelectedItems(i).ToString)
            ' The mirror of the show action: the tab is hidden and "invisivel" is recorded as
            ' "sim".
            If tabi >= 0 Then
                nform.TabControl1.TabPages(tabi).PageVisible = False
                INI.INIWrite(sPath, ListBox1.SelectedItems(i).ToString, "invisivel", "sim", False)
            End If
        Next
        Me.Close()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        Dim grupo As String, sArq As String
        grupo = ListBox2.SelectedItem
        sArq = pastaprojeto & "\TXTs\" & pasta & "\" & grupo & ".ini"

        ' The selected tabs are made visible before the confirmation prompt, so they stay visible
        ' even if the deletion is declined.
        For i = 0 To ListBox1.SelectedItems.Count - 1
            Dim tabi As Integer
            tabi = acha_tabi(CStr(ListBox1.SelectedItems(i)))
            If tabi >= 0 Then
                nform.TabControl1.TabPages(tabi).PageVisible = True
            End If
        Next

        If MsgBox("Tem certeza de excluir o grupo: " & grupo, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            If IO.File.Exists(sArq) Then
                IO.File.Delete(sArq)
            End If

            ' With an empty list, the whole grupos.ini is deleted. Otherwise the selected name is
            ' removed and the file is rewritten with the names that remain, in their existing
            ' order.
            If ListBox2.Items.Count = 0 Then
                Dim s As String
                s = pastaprojeto & "\TXTs\" & pasta & "\grupos.ini"
                If IO.File.Exists(s) Then
                    IO.File.Delete(s)
                End If
            Else
                ListBox2.Items.RemoveAt(ListBox2.SelectedIndex)
                Dim sArq2 As String
                sArq2 = pastaprojeto & "\TXTs\" & pasta & "\grupos.ini"
                Dim sw As IO.StreamWriter
                sw = New IO.StreamWriter(sArq2, False)
                For i = 0 To ListBox2.Items.Count - 1
                    sw.WriteLine(ListBox2.Items(i))
                Next
                sw.Close()
            End If
            ListBox1.SelectedItems.Clear()
            MsgBox("Grupo removido!")
        End If
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If ListBox2.SelectedIndex > 0 Then
            Dim index As Object
            ' Moves the selected group up one place. With selection 3, the index becomes 2, a copy
            ' is inserted at 2, the entry at the current selection is removed, and the selection
            ' is set to 2.
            index = ListBox2.SelectedIndex - 1
            ListBox2.Items.Insert(index, ListBox2.SelectedItem)
            ListBox2.Items.RemoveAt(ListBox2.SelectedIndex)
            ListBox2.SelectedIndex = index
        End If
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If ListBox2.SelectedIndex >= 0 AndAlso ListBox2.SelectedIndex < ListBox2.Items.Count - 1 Then
            Dim index As Object
            ' Moves the selected group down one place. With selection 1, the copy is inserted at
            ' 3, past the next item. Once the original at 1 is removed, the copy sits at 2, which
            ' is index − 1.
            index = ListBox2.SelectedIndex + 2
            ListBox2.Items.Insert(index, ListBox2.SelectedItem)
            ListBox2.Items.RemoveAt(ListBox2.SelectedIndex)
            ListBox2.SelectedIndex = index - 1
        End If
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        Dim fd As New FontDialog()
        ' The dialog opens on the current font, and only OK changes it. The new font is stored
        ' only when Save runs with this group selected.
        fd.Font = Button8.Font
        If fd.ShowDialog() = DialogResult.OK Then
            Button8.Font = fd.Font
        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        Dim fd As New FontDialog()
        ' Same as the other font button, but for the web font saved under "_cfonteweb".
        fd.Font = Button7.Font
        If fd.ShowDialog() = DialogResult.OK Then
            Button7.Font = fd.Font
        End If
    End Sub

End Class
