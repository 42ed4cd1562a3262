' Manages a filter dialog: it loads saved filter values from the project INI file, keeps a
' snapshot of the control texts so a cancel can put them back, and packs the visible filter groups
' into fixed vertical slots before sizing the form. It also builds a list of free filters.
' Choosing a source in ComboBox2 runs that source's stored query to fill the column list
' ComboBox3. Button1 turns the source, column, checked values and ComboBox4 text into a
' pipe-separated line in ListBox4. Selecting a line copies it back into the editors for changing.
' salva_original must run before the cancel menu item, which writes its snapshot back.
Imports DevExpress.XtraEditors.Controls
Partial Public Class Form_tfiltro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Slot index of the last filter group placed by acerta_local, or 9 when all nine groups are
    ''' visible.
    ''' </summary>
    Dim ultf As Integer
    ''' <summary>
    ''' Snapshot of control texts taken by salva_original and written back by
    ''' ToolStripMenuItem1_Click; the rest of the snapshot fields are declared further down.
    ''' </summary>
    Dim listbox1s, listbox2s, pick1s, pick2s, listbox3s, listbox3as, listbox3bs, listbox3cs As String
    ''' <summary>
    ''' When False, acerta_local drops the computed layout and uses fixed heights of 200 for Panel1
    ''' and 250 for the form.
    ''' </summary>
    Dim temfiltro As Boolean
    ''' <summary>
    ''' Form height and Panel1 height as left at the end of acerta_local.
    ''' </summary>
    Dim wult, wpult As Integer
    ''' <summary>
    ''' Loads each filter control from the project section of the INI file, pushes the selector
    ''' values into the shared vtfiltro variables, and then calls monta_status once every value is
    ''' in place.
    ''' </summary>
    Public Sub le_filtros()
        Dim identi As String = ""
        ' When the project's identidade setting is "sim", the login is appended to every key
        ' below, so each user keeps separate filter values; otherwise keys end in a bare
        ' underscore, such as "listbox1_".
        If Trim(INI.INIRead(form1.sPath, projeto, "identidade", "", False, False)) = "sim" Then identi = form1.xlogin

        ' Only visible selectors are loaded; Text is copied from EditValue so the shown text
        ' matches the stored value.
        If listbox3.Visible Then
            listbox3.EditValue = INI.INIRead(form1.sPath, projeto, "listbox3_" & identi)
            listbox3.Text = listbox3.EditValue
        End If
        If listbox3a.Visible Then
            listbox3a.EditValue = INI.INIRead(form1.sPath, projeto, "listbox3a_" & identi)
            listbox3a.Text = listbox3a.EditValue
        End If
        If listbox3b.Visible Then
            listbox3b.EditValue = INI.INIRead(form1.sPath, projeto, "listbox3b_" & identi)
            listbox3b.Text = listbox3b.EditValue
        End If
        If listbox3c.Visible Then
            listbox3c.EditValue = INI.INIRead(form1.sPath, projeto, "listbox3c_" & identi)
            listbox3c.Text = listbox3c.EditValue
        End If
        If listbox3d.Visible Then
            listbox3d.EditValue = INI.INIRead(form1.sPath, projeto, "listbox3d_" & identi)
            listbox3d.Text = listbox3d.EditValue
        End If
        If listbox3e.Visible Then
            listbox3e.EditValue = INI.INIRead(form1.sPath, projeto, "listbox3e_" & identi)
            listbox3e.Text = listbox3e.EditValue
        End If
        If listbox3f.Visible Then
            listbox3f.EditValue = INI.INIRead(form1.sPath, projeto, "listbox3f_" & identi)
            listbox3f.Text = listbox3f.EditValue
        End If
        If listbox3i.Visible Then
            listbox3i.EditValue = INI.INIRead(form1.sPath, projeto, "listbox3i_" & identi)
            listbox3i.Text = listbox3i.EditValue
        End If
        If listbox3j.Visible Then
            listbox3j.EditValue = INI.INIRead(form1.sPath, projeto, "listbox3j_" & identi)
            listbox3j.Text = listbox3j.EditValue
        End If
        If ListBox1.Visible Then ListBox1.Text = INI.INIRead(form1.sPath, projeto, "listbox1_" & identi)
        If ListBox2.Visible Then ListBox2.Text = INI.INIRead(form1.sPath, projeto, "listbox2_" & identi)
        ' A stored date is applied only if IsDate accepts it, so a blank or malformed entry leaves
        ' the picker on its current value.
        If pick1.Visible Then
            Dim wpcl1 As String = INI.INIRead(form1.sPath, projeto, "pick1_" & identi)
            If IsDate(wpcl1) Then
                pick1.Value = wpcl1
            End If
        End If
        If pick2.Visible Then
            Dim wpcl2 As String = INI.INIRead(form1.sPath, projeto, "pick2_" & identi)
            If IsDate(wpcl2) Then
                pick2.Value = wpcl2
            End If
        End If
        ' Every selector is copied, hidden ones included; a hidden selector passes on whatever
        ' EditValue it already had.
        vtfiltro = listbox3.EditValue
        vtfiltroa = listbox3a.EditValue
        vtfiltrob = listbox3b.EditValue
        vtfiltroc = listbox3c.EditValue
        vtfiltrod = listbox3d.EditValue
        vtfiltroe = listbox3e.EditValue
        vtfiltrof = listbox3f.EditValue
        vtfiltroi = listbox3i.EditValue
        vtfiltroj = listbox3j.EditValue
        ' The two text boxes are loaded whether or not they are visible.
        TextBox1.Text = INI.INIRead(form1.sPath, projeto, "textbox1_" & identi)
        TextBox2.Text = INI.INIRead(form1.sPath, projeto, "textbox2_" & identi)
        monta_status()
    End Sub


    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' emcancela is True while the saved texts are written back and is cleared before the form
        ' closes.
        emcancela = True
        ListBox1.Text = listbox1s
        ListBox2.Text = listbox2s
        pick1.Text = pick1s
        pick2.Text = pick2s
        listbox3.Text = listbox3s
        listbox3a.Text = listbox3as
        listbox3b.Text = listbox3bs
        listbox3c.Text = listbox3cs
        listbox3d.Text = listbox3ds
        listbox3e.Text = listbox3es
        listbox3f.Text = listbox3fs
        listbox3i.Text = listbox3is
        listbox3j.Text = listbox3js
        emcancela = False
        Me.Close()
    End Sub
    ''' <summary>
    ''' Snapshot fields for the selectors not covered by the earlier declaration.
    ''' </summary>
    Dim listbox3ds, listbox3es, listbox3fs, listbox3is, listbox3js As String
    ''' <summary>
    ''' Records the current texts so the cancel menu item can restore exactly these values; call it
    ''' before the user starts editing.
    ''' </summary>
    Public Sub salva_original()
        listbox1s = ListBox1.Text
        listbox2s = ListBox2.Text
        pick1s = pick1.Text
        pick2s = pick2.Text
        listbox3s = listbox3.Text
        listbox3as = listbox3a.Text
        listbox3bs = listbox3b.Text
        listbox3cs = listbox3c.Text
        listbox3ds = listbox3d.Text
        listbox3es = listbox3e.Text
        listbox3fs = listbox3f.Text
        listbox3is = listbox3i.Text
        listbox3js = listbox3j.Text
    End Sub
    ''' <summary>
    ''' Each row of topos is one vertical slot, with the selector or text box top in column 0 and
    ''' its caption top in column 1; row 9 is never used.
    ''' </summary>
    Public Sub acerta_local()
        Dim topos(9, 2) As String
        topos(0, 0) = "18"
        topos(0, 1) = "0"
        topos(1, 0) = "58"
        topos(1, 1) = "43"
        topos(2, 0) = "93"
        topos(2, 1) = "80"
        topos(3, 0) = "130"
        topos(3, 1) = "117"
        topos(4, 0) = "167"
        topos(4, 1) = "154"
        topos(5, 0) = "204"
        topos(5, 1) = "191"
        topos(6, 0) = "241"
        topos(6, 1) = "228"
        topos(7, 0) = "278"
        topos(7, 1) = "265"
        topos(8, 0) = "315"
        topos(8, 1) = "302"

        Dim i As Integer
        Dim w As Integer
        Dim wseq As String = ""

        ' w ends as one more than the index of the last visible group, so it stays 0 only when no
        ' group is visible.
        w = 0
        ultf = 1

        ' wseq lists the indexes of the visible groups. When tfiltro is hidden it starts with a
        ' comma, which is trimmed before Split.
        If tfiltro.Visible Then
            wseq = "0"
            w = 1
        End If
        If tfiltroa.Visible Then
            wseq = wseq & ",1"
            w = 2
        Else
            ultf = 2
        End If
        If tfiltrob.Visible Then
            wseq = wseq & ",2"
            w = 3
        Else
            ultf = 3
        End If
        If tfiltroc.Visible Then
            wseq = wseq & ",3"
            w = 4
        Else
            ultf = 4
        End If
        If tfiltrod.Visible Then
            wseq = wseq & ",4"
            w = 5
        Else
            ultf = 5
        End If
        If tfiltroe.Visible Then
            wseq = wseq & ",5"
            w = 6
        Else
            ultf = 6
        End If
        If tfiltrof.Visible Then
            wseq = wseq & ",6"
            w = 7
        Else
            ultf = 7
        End If
        ' Groups 7 and 8 count as visible when either their label or their selector is shown; the
        ' text box, label, selector and caption of each share one slot.
        If Label3.Visible Or listbox3i.Visible Then
            wseq = wseq & ",7"
            w = 8
        Else
            ultf = 8
        End If
        If Label4.Visible Or listbox3j.Visible Then
            wseq = wseq & ",8"
            w = 9
        Else
            ultf = 9
        End If
        i = 0
        Dim aw As String()
        ' Visible groups are packed upward in order: with groups 0, 2 and 5 visible, aw is
        ' {"0","2","5"} and they take slots 0, 1 and 2, so group 5's selector moves to top 93 and
        ' its caption to 80.
        aw = Split(wseq.TrimStart(","c), ",")
        ' With all nine groups visible, nothing is moved and the designer positions are kept.
        If aw.Length < 9 Then

            For j = 0 To aw.Length - 1
                ' Splitting an empty list still gives one empty element, and this check skips it.
                If Trim(aw(j)) <> "" Then
                    Select Case Trim(aw(j))
                        Case 0
                            ' Groups 0 to 5 are moved only when the selector is not already in its
                            ' slot; groups 6 to 8 are always moved.
                            If listbox3.Top <> topos(i, 0) Then
                                listbox3.Top = topos(i, 0)
                                tfiltro.Top = topos(i, 1)
                            End If
                        Case 1
                            If listbox3a.Top <> topos(i, 0) Then
                                listbox3a.Top = topos(i, 0)
                                tfiltroa.Top = topos(i, 1)
                            End If

                        Case 2
                            If listbox3b.Top <> topos(i, 0) Then
                                listbox3b.Top = topos(i, 0)
                                tfiltrob.Top = topos(i, 1)
                            End If
                        Case 3
                            If listbox3c.Top <> topos(i, 0) Then
                                listbox3c.Top = topos(i, 0)
                                tfiltroc.Top = topos(i, 1)
                            End If
                        Case 4
                            If listbox3d.Top <> topos(i, 0) Then
                                listbox3d.Top = topos(i, 0)
                                tfiltrod.Top = topos(i, 1)
                            End If
                        Case 5
                            If listbox3e.Top <> topos(i, 0) Then
                                listbox3e.Top = topos(i, 0)
                                tfiltroe.Top = topos(i, 1)
                            End If
                        Case 6
                            listbox3f.Top = topos(i, 0)
                            tfiltrof.Top = topos(i, 1)
                        Case 7
                            TextBox1.Top = topos(i, 0)
                            Label3.Top = topos(i, 1)
                            listbox3i.Top = topos(i, 0)
                            tfiltroi.Top = topos(i, 1)
                        Case 8
                            TextBox2.Top = topos(i, 0)
                            Label4.Top = topos(i, 1)
                            listbox3j.Top = topos(i, 0)
                            tfiltroj.Top = topos(i, 1)

                    End Select
                    ' This overwrites the ultf values set in the Else branches above, so those
                    ' values remain only when no group is placed.
                    ultf = i
                    i = i + 1
                End If
            Next
        Else
            ultf = 9
        End If

        Dim wt As Integer = 0
        ' The base height grows by 40 for each visible group, from 140 for one group to 460 for
        ' nine.
        Select Case aw.Length
            Case 9
                wt = 460
            Case 8
                wt = 420
            Case 7
                wt = 380
            Case 6
                wt = 340
            Case 5
                wt = 300
            Case 4
                wt = 260
            Case 3
                wt = 220
            Case 2
                wt = 180
            Case 1
                wt = 140
        End Select

        ' Three visible groups give wt 220, Panel1 240 and a form of 250, raised to 400 when
        ' Panel2 is shown; with no group visible, Panel1 gets 200 even though aw still has one
        ' element.
        If w > 0 Then
            Panel1.Height = wt + 20
        Else
            Panel1.Height = 200
        End If
        If Panel1.Height < 200 Then Panel1.Height = 200
        Me.Height = Panel1.Height + 10
        If Me.Height < 400 And Panel2.Visible Then
            Me.Height = 400
        End If
        If Not temfiltro Then
            Panel1.Height = 200
            Me.Height = 250
        End If
        wult = Me.Height
        wpult = Panel1.Height
    End Sub

    ''' <summary>
    ''' Does nothing when no entry is selected.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ListBox4.SelectedIndex >= 0 Then
            ListBox4.Items.RemoveAt(ListBox4.SelectedIndex)
        End If
    End Sub
    ''' <summary>
    ''' Adds a free filter to ListBox4, or replaces the selected one while the button reads "Alterar
    ''' Filtro".
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Source, column and at least one value must be set; ComboBox4 may be blank.
        If Trim(ComboBox2.Text) = "" Or Trim(ComboBox3.Text) = "" Or Trim(Checked1.EditValue) = "" Then
            MsgBox("Selecione os 3 campos para criar o filtro livre..")
            Exit Sub
        End If
        ' In edit mode the selected entry is removed and the new one is appended, so an edited
        ' filter moves to the end of the list; with no selection the entry is only added and the
        ' button text stays.
        If Button1.Text = "Alterar Filtro" Then
            If ListBox4.SelectedIndex >= 0 Then
                ListBox4.Items.RemoveAt(ListBox4.SelectedIndex)
                Button1.Text = "Adicionar Filtro"
                ListBox4.SelectedIndex = -1
            End If
        End If
        Dim waa As Object
        Dim v0 As Object()

        Dim wni As Integer
        Dim wfl As String = ""


        v0 = Split(snull(Checked1.EditValue, ""), ",")

        waa = Checked1.Properties.Items.Count
        If waa = v0.Count And waa > 0 Then
            wfl = "Todos"
        Else
            For wni = 0 To UBound(v0)
                If Trim(wfl) <> "" Then
                    ' With CheckBox1 cleared, A and B become 'A','B' once the outer quotes are
                    ' added below; with it checked they become the single quoted string 'A,B'.
                    If CheckBox1.Checked = False Then
                        wfl = wfl & "','"
                    Else
                        wfl = wfl & ","
                    End If
                End If
                wfl = wfl & Trim(v0(wni))
            Next
        End If


        ' The entry reads source | column | 'values' | ComboBox4 text | True or False, and
        ' ListBox4_SelectedIndexChanged splits it on the pipe character.
        ListBox4.Items.Add(ComboBox2.Text & " | " & ComboBox3.Text & " | '" & wfl & "' | " & ComboBox4.Text & " | " & CheckBox1.Checked)
    End Sub

    ''' <summary>
    ''' Runs the chosen source's stored query and fills ComboBox3 with the result's column names,
    ''' limited to the authorized list outside desenv mode.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        If Trim(ComboBox2.Text) <> "" Then
            ' The wait dialog is closed in Finally, on success and on error alike.
            Dim waguarde As New DevExpress.Utils.WaitDialogForm("", "Aguarde, processando campos....")
            waguarde.Show()

            Try
                Dim wnomeconex, cs, tb, wstr, sstring, wcampos2 As String

                Dim wcampos() As String
                Dim dttemp As DataTable
                Dim file As System.IO.StreamReader
                Dim xachou As Boolean
                Dim w, k As Integer


                Dim dw As String
                dw = ComboBox2.Text
                sstring = ""
                Dim wini As String
                ' The connection file sits beside the main INI with its last four characters
                ' replaced, so a path ending in proj.ini gives proj_conexao.ini.
                wini = Mid(form1.sPath, 1, Len(form1.sPath) - 4) & "_conexao.ini"
                wnomeconex = INI.INIRead(form1.sPath, projeto, dw & "_nomeconexao")
                ' The shared project connection is read from the project section; any other named
                ' connection is read, through decifrar, from the source's own section. With
                ' form1.dconexao set, the string comes from the connection file instead.
                If wnomeconex = "Conexão do Projeto" Then
                    sstring = INI.INIRead(form1.sPath, projeto, "stringODBC")
                    tb = form1.acha_conexao
                    If form1.dconexao Then
                        sstring = INI.INIRead(wini, projeto, "stringODBC")
                        tb = form1.acha_conexao
                    End If
                Else
                    sstring = decifrar(INI.INIRead(form1.sPath, dw, "nome_stringODBC", String.Empty, False, False))
                    tb = decifrar(INI.INIRead(form1.sPath, dw, "tipo_stringODBC", String.Empty, False, False))
                    If form1.dconexao Then
                        sstring = decifrar(INI.INIRead(wini, dw, "nome_stringODBC", String.Empty, False, False))
                        tb = form1.acha_conexao
                    End If
                End If

                ' When the general INI has conexgeral set to True, it overrides both choices above
                ' with the source's entry there.
                If Trim(INI.INIRead(form1.spathg, "geral", "conexgeral", "", False, False)) = "True" Then
                    sstring = decifrar(INI.INIRead(form1.spathg, dw, "nome_stringODBC", String.Empty, False, False))
                    tb = decifrar(INI.INIRead(form1.spathg, dw, "tipo_stringODBC", String.Empty, False, False))

                End If
                ' With no connection string found, the form1 default is used.
                If Trim(sstring) = "" Then
                    sstring = form1.connstring
                End If
                cs = tb
                tb = form1.acha_tipoc(tb)
                ' Any "path" text in the connection string is replaced by the folder that
                ' form1.pparceiro returns for the project folder.
                sstring = Replace(sstring, "path", form1.pparceiro(form1.pastaprojeto, ""))
                ' The query text lives in a .memo file under the project's datasources folder and
                ' is named after the source.
                Dim pathsql As String = form1.pastaprojeto & "\datasources\" & projeto & "\" & dw & ".memo"
                wstr = ""
                If System.IO.File.Exists(pathsql) Then
                    file = New System.IO.StreamReader(pathsql)

                    ' Lines are joined with spaces so a statement split over several lines keeps
                    ' its words apart; any CR or LF left over is removed below.
                    While file.Peek <> -1
                        wstr = wstr & " " & file.ReadLine()

                    End While
                    file.Close()
                End If

                wstr = Trim(Replace(Replace(wstr, vbLf, ""), vbCr, ""))
                wstr = form1.repc(form1.repq(wstr), "", Nothing, Nothing)


                ' Only the column list of the returned table is used here.
                dttemp = form1.ExecutaSQLDataTable(wstr, sstring, tb, False, "")

                ' The column list is cleared after the query returns, and also when it fails.
                ComboBox3.Items.Clear()

                wcampos2 = INI.INIRead(form1.sPath, dw, "camposautorizados")

                wcampos = Split(wcampos2, ",")

                For w = 0 To dttemp.Columns.Count - 1
                    xachou = True
                    ' Outside desenv mode, a non-empty camposautorizados list admits only the
                    ' columns whose trimmed names appear in it; an empty list admits every column.
                    If Not Trim(wcampos2) = "" And Not modo = "desenv" Then xachou = False
                    If modo <> "desenv" Then
                        For k = 0 To UBound(wcampos)
                            If Trim(wcampos(k)) = Trim(dttemp.Columns(w).ColumnName) Then
                                xachou = True
                                Exit For
                            End If
                        Next
                    End If
                    If xachou Then
                        ComboBox3.Items.Add(dttemp.Columns(w).ColumnName)
                    End If
                Next
            Catch oErr As Exception
                ' On a failed query the user sees the message and the column list is left empty.
                MsgBox(acha_idioma("Erro ao executar query: ", Nothing, 0) & oErr.Message)
                ComboBox3.Items.Clear()
            Finally
                waguarde.Close()
            End Try
        End If
    End Sub

    Private Sub Checked1_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Checked1.EditValueChanged
        ' Any change to the checked values enables the add button.
        Button1.Enabled = True
    End Sub

    Private Sub ListBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox4.SelectedIndexChanged
        ' Enables removal and, for a selected entry, loads its fields back into the editors and
        ' switches Button1 to edit mode.
        Button2.Enabled = True
        If ListBox4.SelectedItem IsNot Nothing Then
            Dim wtt As String = ListBox4.SelectedItem
            Dim v0 As String()
            ' Only the first four fields are copied back; the CheckBox1 state is not restored
            ' here. The quotes added in Button1_Click are removed from the values.
            v0 = Split(wtt, "|")
            ComboBox2.Text = Trim(v0(0))
            ComboBox3.Text = Trim(v0(1))
            ' For example, the field 'A','B' becomes A,B, the comma-separated form the checked
            ' list uses.
            Checked1.Text = Replace(Mid(Trim(v0(2)), 2, Len(Trim(v0(2))) - 2), "','", ",")
            ComboBox4.Text = Trim(v0(3))
            Button1.Text = "Alterar Filtro"
        End If
    End Sub

End Class
