' Collects report filter choices and turns them into a one-line summary for the main form. The
' choices are a start/end range (date pickers or lists), up to nine multi-value lists (listbox3
' through listbox3j) and two free-text boxes. monta_status reads which controls are visible and
' their values, then writes the summary into form1.statusfiltros. It runs when the range lists
' change and when the user confirms. OK and Aplicar check an optional same-year rule, rebuild the
' summary, save values to the project INI through salva_filtros when "sfiltro" is on, and hide the
' form; Aplicar may then reload data through form1.carrega_sql.
Partial Public Class Form_tfiltro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When True, monta_status returns at once and the status text keeps its last value; in this
    ''' class the flag is only read.
    ''' </summary>
    Dim emcancela As Boolean

    ''' <summary>
    ''' Each hover handler stores the list under the pointer in the shared rightcontrol variable.
    ''' </summary>
    Private Sub listbox3_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
        rightcontrol = sender
    End Sub
    Private Sub listbox3a_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
        rightcontrol = sender
    End Sub
    Private Sub listbox3b_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
        rightcontrol = sender
    End Sub
    Private Sub listbox3c_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
        rightcontrol = sender
    End Sub
    Private Sub listbox3d_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
        rightcontrol = sender
    End Sub
    Private Sub listbox3e_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
        rightcontrol = sender
    End Sub
    Private Sub listbox3f_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
        rightcontrol = sender
    End Sub
    ''' <summary>
    ''' One handler serves both listbox3i and listbox3j through its Handles clause.
    ''' </summary>
    Private Sub listbox3i_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles listbox3i.MouseHover, listbox3j.MouseHover
        rightcontrol = sender
    End Sub
    ''' <summary>
    ''' Builds the summary from two parts: p1 for the start/end range and fn for the list and
    ''' free-text filters.
    ''' </summary>
    Sub monta_status()
        If emcancela = True Then Exit Sub

        ' Controls are only hidden here, never shown again, so a control hidden on one tab stays
        ' hidden afterwards. When "mfiltro" is "True" outside desenv mode, the per-tab flags are
        ' skipped and visibility is left as it is.
        If Trim(INIRead(form1.sPath, projeto, "mfiltro", "", False, False)) <> "True" Or modo = "desenv" Then 'melhora desempenho, filtros prontos não devem mais alterar opçoes de filtragem  ao mudar de relatórios uma vez que lá tem que MANTER filtros já  definidos no 1º relatório,
            ' Tab keys are 1-based: SelectedTabPageIndex 1 (the second tab) reads
            ' "tabpages2_pfinal" and "tabpages2_pinicial".
            If Trim(INIRead(form1.sPath, projeto, "tabpages" & Trim(Trim(form1.TabControl1.SelectedTabPageIndex + 1)) & "_pfinal", "", False, False)) = "True" Then
                ListBox2.Visible = False
                pick2.Visible = False
                Label2.Visible = False
            End If
            ' "_pinicial" hides both range ends and ComboBox1, so it also covers everything
            ' "_pfinal" hides.
            If Trim(INIRead(form1.sPath, projeto, "tabpages" & Trim(Trim(form1.TabControl1.SelectedTabPageIndex + 1)) & "_pinicial", "", False, False)) = "True" Then
                ListBox1.Visible = False
                pick1.Visible = False
                pick2.Visible = False
                ListBox2.Visible = False
                Label1.Visible = False
                Label2.Visible = False
                ComboBox1.Visible = False
            End If
        End If

        ' A visible picker wins over its list. When only the end side is visible, p1 begins with "
        ' a ", and then the length test on p1 is non-empty.
        Dim p1 = ""
        If pick1.Visible = True Then
            p1 = pick1.Text
        ElseIf ListBox1.Visible = True Then
            p1 = ListBox1.Text
        End If

        If pick2.Visible = True Then
            p1 = p1 & " a " & pick2.Text
        ElseIf ListBox2.Visible = True Then
            p1 = p1 & " a " & ListBox2.Text
        End If

        Dim fn = ""
        If tfiltro.Visible = True Then
            Dim valores = Split(snull(listbox3.Text, ""), ",")
            Dim a = listbox3.Properties.Items.Count
            If (a = valores.Count) And a > 0 Then
                fn = fn & tfiltro.Text & " Todos"
            Else
                Dim b = ""
                fn = fn & tfiltro.Text & valores(0) & "..."
            End If
        End If
        ' Filter pieces are appended one after another with no separator between them.
        If tfiltroa.Visible = True And vtfiltroa <> "" And vtfiltroa <> "Selecione.." Then
            Dim valores = Split(snull(listbox3a.Text, ""), ",")
            Dim a = listbox3a.Properties.Items.Count
            If (a = valores.Count) And a > 0 Then
                fn = fn & tfiltroa.Text & " Todos"
            Else
                Dim b = ""
                fn = fn & tfiltroa.Text & valores(0) & "..."
            End If
        End If
        ' Filters a through j are left out of the summary when their value is empty or the
        ' placeholder "Selecione..". The base filter does not test its value at all.
        If tfiltrob.Visible = True And vtfiltrob <> "" And vtfiltrob <> "Selecione.." Then
            Dim valores = Split(snull(listbox3b.Text, ""), ",")
            Dim a = listbox3b.Properties.Items.Count
            If (a = valores.Count) And a > 0 Then
                fn = fn & tfiltrob.Text & " Todos"
            Else
                Dim b = ""
                fn = fn & tfiltrob.Text & valores(0) & "..."
            End If
        End If
        If tfiltroc.Visible = True And vtfiltroc <> "" And vtfiltroc <> "Selecione.." Then
            Dim valores = Split(snull(listbox3c.Text, ""), ",")
            Dim a = listbox3c.Properties.Items.Count
            If (a = valores.Count) And a > 0 Then
                fn = fn & tfiltroc.Text & " Todos"
            Else
                Dim b = ""
                fn = fn & tfiltroc.Text & valores(0) & "..."
            End If
        End If
        If tfiltrod.Visible = True And vtfiltrod <> "" And vtfiltrod <> "Selecione.." Then
            Dim valores = Split(snull(listbox3d.Text, ""), ",")
            Dim a = listbox3d.Properties.Items.Count
            If (a = valores.Count) And a > 0 Then
                fn = fn & tfiltrod.Text & " Todos"
            Else
                Dim b = ""
                fn = fn & tfiltrod.Text & valores(0) & "..."
            End If
        End If
        If tfiltroe.Visible = True And vtfiltroe <> "" And vtfiltroe <> "Selecione.." Then
            Dim valores = Split(snull(listbox3e.Text, ""), ",")
            Dim a = listbox3e.Properties.Items.Count
            If (a = valores.Count) And a > 0 Then
                fn = fn & tfiltroe.Text & " Todos"
            Else
                Dim b = ""
                fn = fn & tfiltroe.Text & valores(0) & "..."
            End If
        End If
        If tfiltrof.Visible = True And vtfiltrof <> "" And vtfiltrof <> "Selecione.." Then
            Dim valores = Split(snull(listbox3f.Text, ""), ",")
            Dim a = listbox3f.Properties.Items.Count
            If (a = valores.Count) And a > 0 Then
                fn = fn & tfiltrof.Text & " Todos"
            Else
                Dim b = ""
                fn = fn & tfiltrof.Text & valores(0) & "..."
            End If
        End If
        If tfiltroi.Visible = True And vtfiltroi <> "" And vtfiltroi <> "Selecione.." Then
            Dim valores = Split(snull(listbox3i.Text, ""), ",")
            Dim a = listbox3i.Properties.Items.Count
            If (a = valores.Count) And a > 0 Then
                fn = fn & tfiltroi.Text & " Todos"
            Else
                Dim b = ""
                fn = fn & tfiltroi.Text & valores(0) & "..."
            End If
        End If

        If tfiltroj.Visible = True And vtfiltroj <> "" And vtfiltroj <> "Selecione.." Then
            Dim valores = Split(snull(listbox3j.Text, ""), ",")
            Dim a = listbox3j.Properties.Items.Count
            If (a = valores.Count) And a > 0 Then
                fn = fn & tfiltroj.Text & " Todos"
            Else
                Dim b = ""
                fn = fn & tfiltroj.Text & valores(0) & "..."
            End If
        End If

        ' Both free-text boxes get the same ", F.Livre: " prefix, and only when they hold text.
        If TextBox1.Visible = True And TextBox1.Text <> "" Then
            fn = fn & ", F.Livre: " & TextBox1.Text
        End If
        If TextBox2.Visible = True And TextBox2.Text <> "" Then
            fn = fn & ", F.Livre: " & TextBox2.Text
        End If
        ' The translated "Filtros: " prefix is added only when there is a range part. The final
        ' join always puts a space between p1 and fn, so the text starts with a space when p1 is
        ' empty.
        If Trim(p1) <> "" Then
            p1 = acha_idioma("Filtros: ", Nothing, 0) & p1
        End If
        form1.statusfiltros.Text = p1 & " " & fn

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' While form1 is loading, selection changes do nothing. Otherwise the summary is rebuilt
        ' first, then the checks run for the base filter and filters a to e.
        If form1.emcarga = True Then Exit Sub
        monta_status()
        Me.verifica_filtro()
        Me.verifica_filtro_a()
        Me.verifica_filtro_b()
        Me.verifica_filtro_c()
        Me.verifica_filtro_d()
        Me.verifica_filtro_e()
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged
        ' Unlike ListBox1, this handler runs even while form1.emcarga is True.
        monta_status()
    End Sub

    Private Sub EsconderToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Hides the form without rebuilding the summary or saving.
        Hide()
    End Sub
    Private Sub FiltrosAdicionaisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FiltrosAdicionaisToolStripMenuItem.Click
        ' The dialog is modal, so form1.recarrega_filtros runs only after it closes.
        Using form4f = New Form4f
            form4f.ShowDialog()
        End Using
        form1.recarrega_filtros()
    End Sub

    Private Sub OKToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKToolStripMenuItem.Click
        If Trim(INIRead(form1.sPath, projeto, "mesmoano", "", False, False)) = "True" Then
            ' With "mesmoano" on, a start in one year and an end in the next shows the message,
            ' focuses pick1 and leaves the form open with nothing saved.
            If Year(pick1.Value) <> Year(pick2.Value) Then
                MsgBox("Anos devem ser iguais!")
                pick1.Focus()
                Exit Sub
            End If
        End If
        ' The summary is built before saving, so it reflects the visibility rules applied by
        ' monta_status.
        monta_status()
        If INIRead(form1.sPath, projeto, "sfiltro", "", False, False) = "True" Then
            salva_filtros()
        End If
        Hide()
    End Sub

    ''' <summary>
    ''' Same checks, summary, save and hide as OK, followed by an optional data reload.
    ''' </summary>
    Private Sub AplicarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AplicarToolStripMenuItem.Click
        If Trim(INIRead(form1.sPath, projeto, "mesmoano", "", False, False)) = "True" Then
            If Year(pick1.Value) <> Year(pick2.Value) Then
                MsgBox("Anos devem ser iguais!")
                pick1.Focus()
                Exit Sub
            End If
        End If
        monta_status()
        If INIRead(form1.sPath, projeto, "sfiltro", "", False, False) = "True" Then
            salva_filtros()
        End If
        Hide()

        ' The reload is skipped when any PictureBox on tabp has "arelatorio" set to "True" in its
        ' own section of vpath.
        Dim primeiravez = True
        For i = 0 To tabp.Controls.Count - 1
            If TypeOf (tabp.Controls(i)) Is PictureBox Then
                Dim ctb As PictureBox = tabp.Controls(i)
                If Trim(INIRead(vpath, ctb.Name, "arelatorio")) = "True" Then
                    primeiravez = False
                End If
            End If
        Next
        ' It also needs form1.primeiravez to be False.
        If primeiravez = True And form1.primeiravez = False Then
            form1.carrega_sql("sim", "", "sim", True, "", "", "", True)
        End If
    End Sub
    ''' <summary>
    ''' Writes each visible control's value under the key "&lt;control&gt;_&lt;prefil&gt;". Hidden
    ''' controls are not written, so their stored values stay as they were.
    ''' </summary>
    Sub salva_filtros()
        Dim prefil = ""
        ' When "identidade" is "sim", keys end with the login (for example "listbox3a_" plus the
        ' login), so each user keeps separate saved filters. Otherwise keys end with just the
        ' underscore and are shared.
        If Trim(INIRead(form1.sPath, projeto, "identidade", "", False, False)) = "sim" Then
            prefil = form1.xlogin
        End If

        If listbox3.Visible = True Then
            ' The multi-value lists store EditValue, while the range lists store Text and the
            ' pickers store Value.
            INIWrite(form1.sPath, projeto, "listbox3_" & prefil, listbox3.EditValue, False)
        End If
        If listbox3a.Visible = True Then
            INIWrite(form1.sPath, projeto, "listbox3a_" & prefil, listbox3a.EditValue, False)
        End If
        If listbox3b.Visible = True Then
            INIWrite(form1.sPath, projeto, "listbox3b_" & prefil, listbox3b.EditValue, False)
        End If
        If listbox3c.Visible = True Then
            INIWrite(form1.sPath, projeto, "listbox3c_" & prefil, listbox3c.EditValue, False)
        End If
        If listbox3d.Visible = True Then
            INIWrite(form1.sPath, projeto, "listbox3d_" & prefil, listbox3d.EditValue, False)
        End If
        If listbox3e.Visible = True Then
            INIWrite(form1.sPath, projeto, "listbox3e_" & prefil, listbox3e.EditValue, False)
        End If
        If listbox3f.Visible = True Then
            INIWrite(form1.sPath, projeto, "listbox3f_" & prefil, listbox3f.EditValue, False)
        End If
        If listbox3i.Visible = True Then
            INIWrite(form1.sPath, projeto, "listbox3i_" & prefil, listbox3i.EditValue, False)
        End If

        If listbox3j.Visible = True Then
            INIWrite(form1.sPath, projeto, "listbox3j_" & prefil, listbox3j.EditValue, False)
        End If

        If TextBox1.Visible = True Then
            INIWrite(form1.sPath, projeto, "textbox1_" & prefil, TextBox1.Text, False)
        End If
        If TextBox2.Visible = True Then
            INIWrite(form1.sPath, projeto, "textbox2_" & prefil, TextBox2.Text, False)
        End If
        If ListBox1.Visible = True Then
            INIWrite(form1.sPath, projeto, "listbox1_" & prefil, ListBox1.Text, False)
        End If
        If ListBox2.Visible = True Then
            INIWrite(form1.sPath, projeto, "listbox2_" & prefil, ListBox2.Text, False)
        End If
        If pick1.Visible = True Then
            INIWrite(form1.sPath, projeto, "pick1_" & prefil, pick1.Value, False)
        End If
        If pick2.Visible = True Then
            INIWrite(form1.sPath, projeto, "pick2_" & prefil, pick2.Value, False)
        End If
    End Sub
End Class
