' Manages groups of tabs for the main form. Tab names come from the project INI: "tabpages" holds
' the count, and "tabpages1" to "tabpagesN" hold the names. Group names are kept one per line in
' grupos.ini, inside the pasta folder under the application directory. Each group's members are
' saved as one comma-separated line in a file named after the group with an .ini extension, and
' its main tab is saved under the project key "<group>_abaprincipal". Selecting a group in
' ListBox2 reloads its file and selects its tabs in ListBox1, and that selection is what the
' associate, visibility and delete buttons act on.
Imports System.IO

Public Class Form_tabpgrupos

    'tabpages.invisivel = tt sim
    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub Form_tabpgrupos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Grupos de Abas"
        Me.Icon = form1.Icon
        ' Outside "desenv" mode the controls for creating and associating groups are hidden, and
        ' the tab list is disabled so the user cannot change which tabs are selected.
        If modo <> "desenv" Then
            Label3.Visible = False
            TextBox1.Visible = False
            Button1.Visible = False
            ListBox1.Enabled = False
            Button2.Visible = False
            Button3.Visible = False
        End If
        ' A missing or zero count is treated as 1, so at least "tabpages1" is read; a count of "3"
        ' reads tabpages1, tabpages2 and tabpages3 in that order.
        Dim numtabs As Integer = Val(INIRead(spath, projeto, "tabpages", "", False, False))
        If numtabs = 0 Then numtabs = 1
        Dim nome As String
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        For i = 1 To numtabs
            nome = INIRead(spath, projeto, "tabpages" & Trim(i), "", False, False)
            ListBox1.Items.Add(nome)
        Next
        ' grupos.ini holds only group names; which tabs belong to a group is read from each
        ' group's own file.
        Dim nomegr As String = Application.StartupPath & "\" & pasta & "\grupos.ini"
        If System.IO.File.Exists(nomegr) Then
            Dim sr As System.IO.StreamReader = New System.IO.StreamReader(nomegr)
            Do While sr.Peek <> -1
                ListBox2.Items.Add(sr.ReadLine)
            Loop
            sr.Close()
        End If
        ' The stored text is implicitly converted to Boolean, so it must read "True" or "False",
        ' which is what CStr writes in Salvar; "False" is the default when the key is absent.
        CheckBox1.Checked = Trim(INIRead(spath, projeto, "modoresumido", "False", False, False))
    End Sub

    ''' <summary>
    ''' The new group exists only in the list until Salvar or a delete rewrites grupos.ini.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click 'novo grupo
        ListBox2.Items.Add(TextBox1.Text)
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        Dim nomegr As String = Application.StartupPath & "\" & pasta & "\grupos.ini"
        ' Opening without append overwrites grupos.ini, so the file ends up holding exactly the
        ' current list, in order.
        Dim sw1 As New StreamWriter(nomegr)
        For i = 0 To ListBox2.Items.Count - 1
            sw1.WriteLine(ListBox2.Items.Item(i))
        Next
        sw1.Close()
        ' The compact-mode checkbox shows or hides the main form's expand and retract menu items
        ' immediately, and the setting is then saved under "modoresumido".
        If CheckBox1.Checked = True Then
            form1.ExpandirGrupoAbasToolStripMenuItem.Visible = True
            form1.RetrairGrupoDeAbasToolStripMenuItem.Visible = True
        Else
            form1.ExpandirGrupoAbasToolStripMenuItem.Visible = False
            form1.RetrairGrupoDeAbasToolStripMenuItem.Visible = False
        End If
        INIWrite(spath, projeto, "modoresumido", CStr(CheckBox1.Checked), False)
        MsgBox("Grupos salvos com sucesso!", vbInformation)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click 'associar
        ' Associating needs at least two tabs and exactly one target group.
        If ListBox1.SelectedItems.Count <= 1 Then
            MessageBox.Show("Selecione ao menos 2 abas para agrupar", "Agrupamento", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf ListBox2.SelectedItems.Count <> 1 Then
            MessageBox.Show("Selecione UM grupo para associar ou desassociar", "Agrupamento", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim conc As String = ""
        Dim nomegr As String
        ' A comma is added only once conc already has text; for example, selecting tabs A, B and C
        ' gives "A,B,C".
        For i = 0 To ListBox1.SelectedItems.Count - 1
            If Trim(conc) <> "" Then conc = conc & ","
            conc = conc & ListBox1.SelectedItems.Item(i).ToString
        Next
        nomegr = ListBox2.SelectedItem
        ' The group name becomes part of a file name, so any character that is invalid in file
        ' names stops the operation before anything is written.
        If nomegr.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Then
            MessageBox.Show("Nome de grupo inválido para arquivo", "Agrupamento", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If MsgBox("Confirma associação das abas: " & conc & " ao grupo " & nomegr & "?", vbYesNo) = vbYes Then
            nomegr = Application.StartupPath & "\" & pasta & "\" & nomegr & ".ini"
            ' Append is False, so associating again replaces the group's previous membership
            ' instead of adding to it.
            Dim sw1 As New StreamWriter(nomegr, False)
            sw1.WriteLine(conc)
            sw1.Close()
            ' The combo is refilled with the new members so the main tab can be chosen from among
            ' them.
            ComboBox1.Items.Clear()
            For i = 0 To ListBox1.SelectedItems.Count - 1
                ComboBox1.Items.Add(ListBox1.SelectedItems.Item(i))
            Next
            MsgBox("Grupo associado com sucesso!", vbInformation)
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click 'desassociar
        If ListBox2.SelectedItems.Count <> 1 Then
            MessageBox.Show("Selecione UM grupo para associar ou desassociar", "Agrupamento", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim nomegr As String = ListBox2.SelectedItem

        If MsgBox("Confirma desassociação do grupo: " & nomegr & "?", vbYesNo) = vbYes Then
            ' Only the membership file is deleted; the group name stays in ListBox2 and in
            ' grupos.ini.
            Dim path As String = Application.StartupPath & "\" & pasta
            If System.IO.File.Exists(path & "\" & nomegr & ".ini") Then
                System.IO.File.Delete(path & "\" & nomegr & ".ini")
            End If
            MsgBox("Grupo desassociado com sucesso!", vbInformation)
        End If
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged
        Dim nomegr As String = ListBox2.SelectedItem
        Dim path As String = Application.StartupPath & "\" & pasta & "\" & nomegr & ".ini"
        ' All tabs are deselected first, so only the members of the newly selected group end up
        ' selected.
        ComboBox1.Items.Clear()
        For i = 0 To ListBox1.Items.Count - 1
            ListBox1.SetSelected(i, False)
        Next
        If System.IO.File.Exists(path) Then
            Dim sr As New StreamReader(path)
            Dim gr As String = sr.ReadLine
            sr.Close()
            ' Each comma-separated name is trimmed and selects the first tab with equal text;
            ' names with no matching tab are skipped. For example, "A, B" selects A and B and adds
            ' both to the combo.
            Dim aux = Split(gr, ",")
            For i = 0 To UBound(aux)
                For j = 0 To ListBox1.Items.Count - 1
                    If ListBox1.Items.Item(j) = Trim(aux(i)) Then
                        ListBox1.SetSelected(j, True)
                        ComboBox1.Items.Add(Trim(aux(i)))
                        Exit For
                    End If
                Next
            Next
            ' Restores the main tab saved for this group, if any.
            ComboBox1.Text = INIRead(spath, projeto, nomegr & "_" & "abaprincipal")
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click 'visivel
        If ListBox2.SelectedItems.Count <> 1 Then
            MessageBox.Show("Selecione UM grupo para tornar visível", "Agrupamento", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Acts on the tabs currently selected in ListBox1, normally the group's members as loaded
        ' by ListBox2_SelectedIndexChanged; a tab that acha_tabi cannot find returns a negative
        ' index and is skipped.
        For i = 0 To ListBox1.SelectedItems.Count - 1
            Dim idx As Integer = form1.acha_tabi(ListBox1.SelectedItems.Item(i).ToString)
            If idx >= 0 Then
                form1.TabControl1.TabPages(idx).PageVisible = True
                ' The flag is written with the tab name in the position where other calls pass
                ' projeto, as invisivel = "nao"; Button5 writes "sim" in the same place.
                INIWrite(spath, ListBox1.SelectedItems.Item(i), "invisivel", "nao", False)
            End If
        Next
        ' The dialog closes right after, returning the user to the main form with the changed
        ' tabs.
        Close()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click 'invisivel
        If ListBox2.SelectedItems.Count <> 1 Then
            MessageBox.Show("Selecione UM grupo para tornar invisível", "Agrupamento", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        For i = 0 To ListBox1.SelectedItems.Count - 1
            Dim idx As Integer = form1.acha_tabi(ListBox1.SelectedItems.Item(i).ToString)
            If idx >= 0 Then
                form1.TabControl1.TabPages(idx).PageVisible = False
                INIWrite(spath, ListBox1.SelectedItems.Item(i).ToString, "invisivel", "sim", False)
            End If
        Next
        Close()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click 'excluir
        If ListBox2.SelectedIndex < 0 Then
            MessageBox.Show("Selecione UM grupo para excluir", "Agrupamento", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim nomegr As String = ListBox2.SelectedItem
        Dim path As String = Application.StartupPath & "\" & pasta & "\" & nomegr & ".ini"
        ' This runs before the confirmation, so the selected tabs are made visible again even if
        ' the user answers No.
        For i = 0 To ListBox1.SelectedItems.Count - 1
            Dim idx As Integer = form1.acha_tabi(ListBox1.SelectedItems.Item(i))
            If idx >= 0 Then
                form1.TabControl1.TabPages(idx).PageVisible = True
            End If
        Next
        If MsgBox("Tem certeza de excluir o grupo: " & nomegr, vbYesNo) = vbYes Then
            If System.IO.File.Exists(path) Then
                System.IO.File.Delete(path)
            End If
            ListBox2.Items.RemoveAt(ListBox2.SelectedIndex)
            Dim nomegr2 As String = Application.StartupPath & "\" & pasta & "\grupos.ini"
            ' grupos.ini is rewritten here immediately, whereas adding a group waits for Salvar.
            Dim sw1 As New StreamWriter(nomegr2)
            For i = 0 To ListBox2.Items.Count - 1
                sw1.WriteLine(ListBox2.Items.Item(i))
            Next
            sw1.Close()
            ListBox1.SelectedItems.Clear()
            MsgBox("Grupo removido!")
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim nomegr As String = ListBox2.SelectedItem
        ' The key is the group name plus "_abaprincipal"; for example, group "Vendas" stores its
        ' main tab under "Vendas_abaprincipal".
        INIWrite(spath, projeto, nomegr & "_" & "abaprincipal", ComboBox1.Text, False)
    End Sub
End Class
