' Restores saved filter values from the project INI file, can snapshot the current selections and
' roll back to them, packs the visible filter rows upward and sizes the panel and form to fit, and
' builds free-filter entries from a query's columns. filtros_load runs the loaders and, when
' sfiltro is "True", calls le_filtros, which fills the controls and copies the listbox3 values
' into the vtfiltro globals. salva_original must run before the cancel menu item, or that item has
' no snapshot to restore. ComboBox2 fills ComboBox3 with the chosen query's columns, Button1 and
' Button2 add and remove ListBox4 entries, and selecting an entry loads it back into the editors.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Partial Public Class form_tfiltron
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills the filter controls from the project's INI section, touching only controls that are
    ''' visible, then publishes the listbox3 values and refreshes the status through monta_status.
    ''' </summary>
    Public Sub le_filtros()
        Dim data1, data2 As String
        Me.Visible = True
        Dim identificado As String = ""
        ' When "identidade" is "sim", every key gets the login as its suffix, so each user keeps
        ' separate filters. Otherwise the suffix is empty and keys read as "listbox3_", "pick1_"
        ' and so on.
        If Trim(INIRead(sPath, projeto, "identidade", "", False, False)) = "sim" Then
            identificado = nform.xlogin
        End If
        If listbox3.Visible Then
            listbox3.EditValue = INIRead(sPath, projeto, "listbox3_" & identificado)
            listbox3.Text = listbox3.EditValue
        End If
        If listbox3a.Visible Then
            listbox3a.EditValue = INIRead(sPath, projeto, "listbox3a_" & identificado)
            listbox3a.Text = listbox3a.EditValue
        End If
        If listbox3b.Visible Then
            listbox3b.EditValue = INIRead(sPath, projeto, "listbox3b_" & identificado)
            listbox3b.Text = listbox3b.EditValue
        End If
        If listbox3c.Visible Then
            listbox3c.EditValue = INIRead(sPath, projeto, "listbox3c_" & identificado)
            listbox3c.Text = listbox3c.EditValue
        End If
        If listbox3d.Visible Then
            listbox3d.EditValue = INIRead(sPath, projeto, "listbox3d_" & identificado)
            listbox3d.Text = listbox3d.EditValue
        End If
        If listbox3e.Visible Then
            listbox3e.EditValue = INIRead(sPath, projeto, "listbox3e_" & identificado)
            listbox3e.Text = listbox3e.EditValue
        End If
        If listbox3f.Visible Then
            listbox3f.EditValue = INIRead(sPath, projeto, "listbox3f_" & identificado)
            listbox3f.Text = listbox3f.EditValue
        End If
        If listbox3i.Visible Then
            listbox3i.EditValue = INIRead(sPath, projeto, "listbox3i_" & identificado)
            listbox3i.Text = listbox3i.EditValue
        End If
        If listbox3j.Visible Then
            listbox3j.EditValue = INIRead(sPath, projeto, "listbox3j_" & identificado)
            listbox3j.Text = listbox3j.EditValue
        End If
        If Me.ListBox1.Visible Then
            Me.ListBox1.Text = INIRead(sPath, projeto, "listbox1_" & identificado)
        End If
        If Me.ListBox2.Visible Then
            Me.ListBox2.Text = INIRead(sPath, projeto, "listbox2_" & identificado)
        End If
        If Me.pick1.Visible Then
            Dim td As String = INIRead(sPath, projeto, "pick1_" & identificado)
            ' A stored value that is not a date is ignored, so the picker keeps its current value.
            If IsDate(td) Then
                Me.pick1.EditValue = td
            End If
        End If
        If Me.pick2.Visible Then
            Dim td1 As String = INIRead(sPath, projeto, "pick2_" & identificado)
            If IsDate(td1) Then
                Me.pick2.EditValue = td1
            End If
        End If
        ' The globals are copied from every listbox3 control, hidden ones included, so a hidden
        ' control passes on whatever it already held.
        vtfiltro = listbox3.EditValue
        vtfiltroa = listbox3a.EditValue
        vtfiltrob = listbox3b.EditValue
        vtfiltroc = listbox3c.EditValue
        vtfiltrod = listbox3d.EditValue
        vtfiltroe = listbox3e.EditValue
        vtfiltrof = listbox3f.EditValue
        vtfiltroi = listbox3i.EditValue
        vtfiltroj = listbox3j.EditValue
        data1 = INIRead(sPath, projeto, "textbox1_" & identificado)
        ' An empty stored value leaves TextBox1 unchanged instead of clearing it.
        If data1 <> "" Then
            TextBox1.Text = data1
        End If
        data2 = INIRead(sPath, projeto, "textbox2_" & identificado)
        If data2 <> "" Then
            TextBox2.Text = data2
        End If
        monta_status()
    End Sub

    Public Sub filtros_load()
        ' vopen is set first so that any acerta_local call made while loading skips resizing the
        ' form.
        vopen = True
        carrega_periodo()
        carrega_filtros()
        If INIRead(sPath, projeto, "sfiltro", "", False, False) = "True" Then
            le_filtros()
        End If
        ' le_filtros makes the form visible, so it is hidden again once loading ends.
        Me.Hide()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        ' emcancela is held True only while the snapshot from salva_original is put back, and is
        ' cleared before the form closes.
        emcancela = True
        ListBox1.Text = listbox1s
        ListBox2.Text = listbox2s
        pick1.Text = pick1s
        pick2.Text = pick2s
        listbox3.EditValue = listbox3s
        listbox3a.EditValue = listbox3as
        listbox3b.EditValue = listbox3bs
        listbox3c.EditValue = listbox3cs
        listbox3d.EditValue = listbox3ds
        listbox3e.EditValue = listbox3es
        listbox3f.EditValue = listbox3fs
        listbox3i.EditValue = listbox3is
        listbox3j.EditValue = listbox3js
        emcancela = False
        Me.Close()
    End Sub
    ''' <summary>
    ''' Records the current selections so that ToolStripMenuItem1_Click can put them back on cancel.
    ''' </summary>
    Public Sub salva_original()
        listbox1s = ListBox1.Text
        listbox2s = ListBox2.Text
        pick1s = pick1.Text
        pick2s = pick2.Text
        listbox3s = listbox3.EditValue
        listbox3as = listbox3a.EditValue
        listbox3bs = listbox3b.EditValue
        listbox3cs = listbox3c.EditValue
        listbox3ds = listbox3d.EditValue
        listbox3es = listbox3e.EditValue
        listbox3fs = listbox3f.EditValue
        listbox3is = listbox3i.EditValue
        listbox3js = listbox3j.EditValue
    End Sub
    Public Sub acerta_local()
        ' Row n holds the listbox Top in column 0 and the caption Top in column 1. After the first
        ' row, rows are mostly 37 apart and each caption sits 13 above its box.
        Dim campos(9, 2) As String
        Dim campos_v As String
        ' ntresult ends as one more than the index of the last visible row, or 0 when no row is
        ' visible.
        Dim ntresult = 0
        campos(0, 0) = "18"
        campos(0, 1) = "0"
        campos(1, 0) = "58"
        campos(1, 1) = "43"
        campos(2, 0) = "93"
        campos(2, 1) = "80"
        campos(3, 0) = "130"
        campos(3, 1) = "117"
        campos(4, 0) = "167"
        campos(4, 1) = "154"
        campos(5, 0) = "204"
        campos(5, 1) = "191"
        campos(6, 0) = "241"
        campos(6, 1) = "228"
        campos(7, 0) = "278"
        campos(7, 1) = "265"
        campos(8, 0) = "315"
        campos(8, 1) = "302"
        ' campos_v starts with "0" only when the first field is visible. Otherwise it starts with
        ' a comma, which is trimmed before Split.
        campos_v = ""
        ' ultf is overwritten by the packing loop, or set to 9 when all nine rows show, so these
        ' branch values remain only when no row is placed.
        ultf = 1
        If tfiltro.Visible Then
            campos_v = "0"
            ntresult = 1
        End If
        If tfiltroa.Visible Then
            campos_v = campos_v & ",1"
            ntresult = 2
        Else
            ultf = 2
        End If
        If tfiltrob.Visible Then
            campos_v = campos_v & ",2"
            ntresult = 3
        Else
            ultf = 3
        End If
        If tfiltroc.Visible Then
            campos_v = campos_v & ",3"
            ntresult = 4
        Else
            ultf = 4
        End If
        If tfiltrod.Visible Then
            campos_v = campos_v & ",4"
            ntresult = 5
        Else
            ultf = 5
        End If
        If tfiltroe.Visible Then
            campos_v = campos_v & ",5"
            ntresult = 6
        Else
            ultf = 6
        End If
        If tfiltrof.Visible Then
            campos_v = campos_v & ",6"
            ntresult = 7
        Else
            ultf = 7
        End If
        ' Rows 7 and 8 count as visible when either their label or their listbox shows, because
        ' each row also carries a TextBox.
        If Label3.Visible Or listbox3i.Visible Then
            campos_v = campos_v & ",7"
            ntresult = 8
        Else
            ultf = 8
        End If
        If Label4.Visible Or listbox3j.Visible Then
            campos_v = campos_v & ",8"
            ntresult = 9
        Else
            ultf = 9
        End If
        Dim n As Integer = 0
        ' Packs visible rows upward: the i-th visible row takes slot i. For example, if only rows
        ' 0, 2 and 5 show, campos_v is "0,2,5", row 2 moves to 58/43 and row 5 to 93/80. When no
        ' row shows, Split of an empty string returns one empty element, so nothing is moved.
        Dim arr() = Split(campos_v.TrimStart(","c), ",")
        ' Nothing is moved when Split returns 9 elements. That happens only when all nine rows
        ' are visible.
        If arr.Length < 9 Then
            For i = 0 To arr.Length - 1
                If Trim(arr(i)) <> "" Then
                    Select Case Trim(arr(i))
                        Case 0
                            ' Rows 0 to 5 are moved only when the listbox is not already in its
                            ' slot. Rows 6 to 8 are always set.
                            If listbox3.Top <> campos(n, 0) Then
                                listbox3.Top = campos(n, 0)
                                tfiltro.Top = campos(n, 1)
                            End If
                        Case 1
                            If listbox3a.Top <> campos(n, 0) Then
                                listbox3a.Top = campos(n, 0)
                                tfiltroa.Top = campos(n, 1)
                            End If
                        Case 2
                            If listbox3b.Top <> campos(n, 0) Then
                                listbox3b.Top = campos(n, 0)
                                tfiltrob.Top = campos(n, 1)
                            End If
                        Case 3
                            If listbox3c.Top <> campos(n, 0) Then
                                listbox3c.Top = campos(n, 0)
                                tfiltroc.Top = campos(n, 1)
                            End If
                        Case 4
                            If listbox3d.Top <> campos(n, 0) Then
                                listbox3d.Top = campos(n, 0)
                                tfiltrod.Top = campos(n, 1)
                            End If
                        Case 5
                            If listbox3e.Top <> campos(n, 0) Then
                                listbox3e.Top = campos(n, 0)
                                tfiltroe.Top = campos(n, 1)
                            End If
                        Case 6
                            listbox3f.Top = campos(n, 0)
                            tfiltrof.Top = campos(n, 1)
                        Case 7
                            TextBox1.Top = campos(n, 0)
                            Label3.Top = campos(n, 1)
                            listbox3i.Top = campos(n, 0)
                            tfiltroi.Top = campos(n, 1)
                        Case 8
                            TextBox2.Top = campos(n, 0)
                            Label4.Top = campos(n, 1)
                            listbox3j.Top = campos(n, 0)
                            tfiltroj.Top = campos(n, 1)
                    End Select
                    ' After the loop, ultf is the 0-based slot of the last placed row. With three
                    ' visible rows it is 2.
                    ultf = n
                    n = n + 1
                End If
            Next
        Else
            ultf = 9
        End If
        Dim hpanel As Integer = 0
        ' The panel grows by 40 for each visible row, from 140 for one row up to 460 for nine. For
        ' example, three rows give 220.
        Select Case arr.Length
            Case 9
                hpanel = 460
            Case 8
                hpanel = 420
            Case 7
                hpanel = 380
            Case 6
                hpanel = 340
            Case 5
                hpanel = 300
            Case 4
                hpanel = 260
            Case 3
                hpanel = 220
            Case 2
                hpanel = 180
            Case 1
                hpanel = 140
        End Select
        ' Sizing happens only after loading, when vopen is False. Continuing the example, three
        ' rows give Panel1 240 and the form 250. If Panel2 is visible, the form is raised to 400.
        If Not vopen Then
            If ntresult > 0 Then
                Me.Panel1.Height = hpanel + 20
            Else
                Me.Panel1.Height = 200
            End If
            If Me.Panel1.Height < 200 Then
                Me.Panel1.Height = 200
            End If
            Me.Height = Me.Panel1.Height + 10
            If Me.Height < 400 And Me.Panel2.Visible Then
                Me.Height = 400
            End If
            ' Without temfiltro the sizes are fixed at 200 and 250, whatever rows are visible.
            If Not temfiltro Then
                Me.Panel1.Height = 200
                Me.Height = 250
            End If
            ' The final heights are kept in wult and wpult.
            wult = Me.Height
            wpult = Me.Panel1.Height
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Does nothing when no entry is selected.
        If ListBox4.SelectedIndex >= 0 Then
            ListBox4.Items.RemoveAt(ListBox4.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' Appends a free-filter entry to ListBox4 from the query, column, chosen values and operator.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Trim(ComboBox2.Text) = "" Or Trim(ComboBox3.Text) = "" Or Trim(Checked1.EditValue) = "" Then
            MsgBox("Selecione os 3 campos para criar o filtro livre..")
        Else
            ' In edit mode the selected entry is removed and a new one is appended, so an edited
            ' entry moves to the end of the list. If nothing is selected, the old entry stays and
            ' a new one is still added.
            If Button1.Text = "Alterar Filtro" Then
                If ListBox4.SelectedIndex >= 0 Then
                    ListBox4.Items.RemoveAt(ListBox4.SelectedIndex)
                    Button1.Text = "Adicionar Filtro"
                    ListBox4.SelectedIndex = -1
                End If
            End If
            Dim campos As String = ""
            Dim arr = Split(snull(Checked1.EditValue, ""), ",")
            Dim qtitens As Object = Checked1.Properties.Items.Count
            If qtitens = arr.Count And qtitens > 0 Then
                'todos
                campos = "Todos"
            Else
                For I = 0 To UBound(arr)
                    If Trim(campos) <> "" Then
                        ' Values are joined as quoted strings unless CheckBox1 is checked. For
                        ' example, A and B become 'A','B' normally, or 'A,B' with CheckBox1
                        ' checked, once the outer quotes are added below.
                        If Not CheckBox1.Checked Then
                            campos = campos & "','"
                        Else
                            campos = campos & ","
                        End If
                    End If
                    campos = campos & Trim(arr(I))
                Next
            End If
            ' The entry has the form "query | column | 'values' | operator | True/False", and
            ' ListBox4_SelectedIndexChanged splits it on "|".
            ListBox4.Items.Add(ComboBox2.Text & " | " & ComboBox3.Text & " | " & "'" & campos & "'" & " | " & ComboBox4.Text & " | " & CheckBox1.Checked)
        End If
    End Sub

    ''' <summary>
    ''' The connection string and type of source nome_query, as the field lists read them.
    ''' Precedence runs from the project or per-query connection, to the _conexao.ini copy when
    ''' dconexao is set, to the general file when conexgeral is "True".
    ''' </summary>
    Private Sub conexao_fonte(nome_query As String, ByRef connstringb As String, ByRef tipoconnb As String)
        ' Replaces the last four characters of sPath with "_conexao.ini". For example, proj.ini
        ' becomes proj_conexao.ini.
        Dim sPathconex = Mid(sPath, 1, Len(sPath) - 4) & "_conexao.ini"
        Dim nomeconexao = INIRead(sPath, projeto, nome_query & "_nomeconexao")
        If nomeconexao = "Conexão do Projeto" Then
            connstringb = INIRead(sPath, projeto, "stringODBC")
            tipoconnb = acha_conexao(nomeconexao)
            If dconexao Then
                connstringb = INIRead(sPathconex, projeto, "stringODBC")
                tipoconnb = acha_conexao(nomeconexao)
            End If
        Else
            connstringb = decifrar(INIRead(sPath, nome_query, "nome_stringODBC", "", False, False))
            tipoconnb = decifrar(INIRead(sPath, nome_query, "tipo_stringODBC", "", False, False))
            If dconexao Then
                connstringb = decifrar(INIRead(sPathconex, nome_query, "nome_stringODBC", "", False, False))
                ' In this branch the type comes from acha_conexao and not from the decrypted
                ' tipo_stringODBC in the _conexao.ini copy.
                tipoconnb = acha_conexao(nomeconexao)
            End If
        End If
        ' When this flag is set, the general file's values replace whatever was chosen above,
        ' including any empty ones.
        If Trim(INIRead(spathg, "geral", "conexgeral", "", False, False)) = "True" Then
            connstringb = decifrar(INIRead(spathg, nome_query, "nome_stringODBC", "", False, False))
            tipoconnb = decifrar(INIRead(spathg, nome_query, "tipo_stringODBC", "", False, False))
        End If
    End Sub

    ''' <summary>
    ''' Runs the selected query and lists its result columns in ComboBox3 as the fields a free
    ''' filter can use.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        If Trim(ComboBox2.Text) <> "" Then
            Dim xwait As New WaitDialogForm("", "Aguarde, processando campos....")
            xwait.Show()
            Try
                Dim nome_query = Me.ComboBox2.Text
                Dim connstringb As String
                Dim tipoconnb As String
                ' An empty result falls back to connstring().
                conexao_fonte(nome_query, connstringb, tipoconnb)
                If Trim(connstringb) = "" Then
                    connstringb = connstring()
                End If
                Dim tipoconex As String = acha_tipoc(tipoconnb)
                ' Every "path" token in the connection string is replaced with the value from
                ' pparceiro for the project folder.
                connstringb = Replace(connstringb, "path", pparceiro(pastaprojeto, ""))
                Dim mem As String = pastaprojeto & "\datasources\" & projeto & "\" & nome_query & ".memo"
                Dim sqlquery As String = ""
                ' The query text comes from a .memo file whose lines are joined with spaces. If
                ' the file is missing, an empty query is still run.
                If IO.File.Exists(mem) Then
                    Dim objReader As New System.IO.StreamReader(mem)
                    Do While objReader.Peek() <> -1
                        sqlquery = sqlquery & " " & objReader.ReadLine()
                    Loop
                    objReader.Close()
                End If
                sqlquery = Trim(Replace(Replace(sqlquery, vbLf, ""), vbCr, ""))
                sqlquery = nform.repc(nform.repq(sqlquery), "", Nothing, Nothing)
                ' ExecutaSQLDataTable takes the SQL through a TextBox, so a temporary one is
                ' created to hold it.
                Dim txtsqlv As New TextBox
                txtsqlv.Text = sqlquery
                Dim dt As DataTable = nform.ExecutaSQLDataTable(txtsqlv, connstringb, tipoconex, False, "", "")
                Me.ComboBox3.Items.Clear()
                Dim autorizados As String = INIRead(sPath, nome_query, "camposautorizados")
                Dim arrc = Split(autorizados, ",")
                For x As Integer = 0 To dt.Columns.Count - 1
                    Dim mostra As Boolean = True
                    ' Outside "desenv" mode, a non-empty camposautorizados list limits the columns
                    ' shown to those it names. An empty list shows them all.
                    If Trim(autorizados) <> "" And modo <> "desenv" Then
                        mostra = False
                    End If
                    If modo <> "desenv" Then
                        For y = 0 To UBound(arrc)
                            If Trim(arrc(y)) = Trim(dt.Columns(x).ColumnName) Then
                                mostra = True
                                Exit For
                            End If
                        Next
                    End If
                    If mostra Then
                        Me.ComboBox3.Items.Add(dt.Columns(x).ColumnName)
                    End If
                Next
            Catch ex As Exception
                ' On any failure the column list is left empty, so no stale fields from the
                ' previous query remain.
                MsgBox(acha_idioma("Erro ao executar query: ", Nothing, 0) & ex.Message)
                Me.ComboBox3.Items.Clear()
            Finally
                ' Closes the wait dialog on both success and failure.
                xwait.Close()
            End Try
        End If
    End Sub

    Private Sub Checked1_EditValueChanged(sender As Object, e As EventArgs) Handles Checked1.EditValueChanged
        Button1.Enabled = True
    End Sub

    Private Sub ListBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox4.SelectedIndexChanged
        ' Enables removal of the selected entry.
        Button2.Enabled = True
        If ListBox4.SelectedItem IsNot Nothing Then
            ' Only the first four fields are read back here, the values without the quotes that
            ' Button1_Click added. The fifth field, the CheckBox1 state, is not restored.
            Dim arrc = Split(ListBox4.SelectedItem, "|")
            Me.ComboBox2.Text = Trim(arrc(0))
            Me.ComboBox3.Text = Trim(arrc(1))
            Me.Checked1.Text = Replace(Mid(Trim(arrc(2)), 2, Len(Trim(arrc(2))) - 2), "','", ",")
            Me.ComboBox4.Text = Trim(arrc(3))
            ' Switches Button1 into edit mode, so its next click replaces this entry.
            Button1.Text = "Alterar Filtro"
        End If
    End Sub

End Class
