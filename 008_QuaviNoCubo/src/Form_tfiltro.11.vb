' Builds a list of free filters, one per line in ListBox4, from a data source, one of its columns
' and a set of that column's values. Choosing a source in ComboBox2 runs the source's query and
' lists its columns in ComboBox3. Choosing a column runs the query again and fills Checked1 with
' that column's distinct values. Both handlers take the connection from conexao_fonte and the
' query from the source's .memo file. Button1 writes the line "source | column | 'values' |
' ComboBox4 | CheckBox1" to ListBox4. Selecting a line loads it back into the controls and
' switches Button1 into edit mode.
Imports System.Windows.Forms
Imports System.Data
Imports System.Drawing.Graphics
Imports System.Drawing.Bitmap
Imports System.Drawing.Image
Imports System.IO
Imports System.Data.OleDb
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Drawing
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraBars
Imports DevExpress.XtraTab

Partial Class Form_tfiltro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removes the selected filter line; does nothing when no line is selected.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ListBox4.SelectedIndex >= 0 Then
            ListBox4.Items.RemoveAt(ListBox4.SelectedIndex)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' All three parts are required: source, column and at least one checked value.
        If Trim(ComboBox2.Text) = "" Or Trim(ComboBox3.Text) = "" Or Trim(Checked1.EditValue) = "" Then
            MsgBox("Selecione os 3 campos para criar o filtro livre..")
            Exit Sub
        End If

        ' In edit mode the selected line is removed first, so the new line replaces it. With no
        ' line selected, nothing is removed and the line is simply added.
        If Button1.Text = "Alterar Filtro" Then
            If ListBox4.SelectedIndex >= 0 Then
                ListBox4.Items.RemoveAt(ListBox4.SelectedIndex)
                Button1.Text = "Adicionar Filtro"
                ' With no item selected, ListBox4_SelectedIndexChanged only enables Button2 and
                ' leaves the fields alone.
                ListBox4.SelectedIndex = -1
            End If
        End If

        Dim vTags As String = ""
        Dim strValor As String = snull(Checked1.EditValue, "")
        ' Checked1.EditValue holds the checked values as one comma-separated string, so the split
        ' gives one entry per checked value.
        Dim var = Split(strValor, ",")
        Dim Caixa = Checked1.Properties
        Dim ce = Caixa.Items.Count

        If ce = var.Count And ce > 0 Then
            vTags = "Todos"
        Else

            For i As Integer = 0 To UBound(var)

                If Trim(vTags) <> "" Then

                    ' The separator depends on CheckBox1. Checking A and B gives 'A','B' when
                    ' CheckBox1 is unchecked and 'A,B' when it is checked. The outer quotes are
                    ' added when the line is built.
                    If CheckBox1.Checked = False Then
                        vTags += "','"
                    Else
                        vTags += ","
                    End If
                End If

                vTags += Trim(var(i))

            Next

        End If

        ' ListBox4_SelectedIndexChanged splits on "|" and trims, so this field order must stay in
        ' step with it.
        ListBox4.Items.Add(ComboBox2.Text & " | " & ComboBox3.Text & " | " & "'" & vTags & "'" & " | " & ComboBox4.Text & " | " & CheckBox1.Checked)

    End Sub

    ' The connection of source nc, as the field lists read it: the project or per-source string
    ' first, then the _conexao file when dconexao is set, then the general file when conexgeral
    ' is "True"; later steps override earlier ones.
    Private Sub conexao_fonte(nc As String, ByRef c As String, ByRef tc As String)
        ' Drops the last four characters of spath, so a path ending in proj.ini gives
        ' proj_conexao.ini in the same folder.
        Dim ArquivoIni As String = Mid(spath, 1, Len(spath) - 4) & "_conexao.ini"

        If INIRead(spath, projeto, nc & "_nomeconexao") = "Conexão do Projeto" Then
            c = INIRead(spath, projeto, "stringODBC")
            tc = form1.acha_conexao
            If form1.dconexao Then
                c = INIRead(ArquivoIni, projeto, "stringODBC")
                tc = form1.acha_conexao
            End If
        Else
            ' Per-source strings are stored ciphered and pass through decifrar.
            c = decifrar(INIRead(spath, nc, "nome_stringODBC", String.Empty, False, False))
            tc = decifrar(INIRead(spath, nc, "tipo_stringODBC", String.Empty, False, False))
            If form1.dconexao Then
                c = decifrar(INIRead(ArquivoIni, nc, "nome_stringODBC", String.Empty, False, False))
                ' Under dconexao, only the string comes from the _conexao file; the type comes
                ' from form1.acha_conexao.
                tc = form1.acha_conexao
            End If
        End If

        ' conexgeral is read from the general file spathg, not from the project file.
        Dim connGeral = INIRead(spathg, "geral", "conexgeral", "", False, False)

        If Trim(connGeral) = "True" Then
            c = decifrar(INIRead(spathg, nc, "nome_stringODBC", String.Empty, False, False))
            tc = decifrar(INIRead(spathg, nc, "tipo_stringODBC", String.Empty, False, False))
        End If
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        'listar campos

        Dim val = Trim(ComboBox2.Text)
        If val = "" Then
            Exit Sub
        End If

        ' The wait dialog is closed in Finally, so it also closes when the Catch exits early.
        Dim form_espera As WaitDialogForm = New WaitDialogForm("", "Aguarde, processando campos....")
        form_espera.Show()

        Try

            Dim nc = ComboBox2.Text
            Dim c As String
            Dim tc As String
            ' connstring() is used only if conexao_fonte left the string empty.
            conexao_fonte(nc, c, tc)

            If Trim(c) = "" Then
                c = connstring()
            End If

            Dim tipoquery = tc
            Dim tipoc = form1.acha_tipoc(tipoquery)
            ' The literal "path" in the connection string is replaced with the folder given by
            ' form1.pparceiro.
            c = Replace(c, "path", form1.pparceiro(pastaprojeto, ""))

            ' The source's query lives in datasources\<projeto>\<source>.memo. Its lines are
            ' joined with spaces, and a missing file leaves the query empty.
            Dim nomearq = pastaprojeto & "\datasources\" & projeto & "\" & nc & ".memo"
            Dim strq As String = ""
            If System.IO.File.Exists(nomearq) = True Then
                Dim objReader As New System.IO.StreamReader(nomearq)
                Do While objReader.Peek() <> -1
                    strq += " " & objReader.ReadLine()
                Loop
                objReader.Close()
            End If

            strq = Trim(Replace(Replace(strq, vbLf, ""), vbCr, ""))
            strq = form1.repq(strq)
            strq = form1.repc(strq, "")

            ' The whole query runs here only to learn its column names.
            Dim allData As DataTable = form1.ExecutaSQLDataTable(strq, c, tipoc)

            ComboBox3.Items.Clear()

            ' camposautorizados is a comma list of the column names allowed for this source.
            Dim tampf As String = INIRead(spath, nc, "camposautorizados")
            Dim arrAut() As String = Split(tampf, ",")

            For i As Integer = 0 To allData.Columns.Count - 1
                Dim pode = True
                ' In "desenv" mode every column is listed. Otherwise, an empty list leaves every
                ' column allowed, and a non-empty list allows only the names in it. With "cod,
                ' nome" and columns cod, nome, valor, valor is hidden. Names are trimmed before
                ' comparing.
                If Trim(tampf) <> "" And modo <> "desenv" Then
                    pode = False
                End If

                If modo <> "desenv" Then
                    For aa As Integer = 0 To UBound(arrAut)

                        If Trim(arrAut(aa)) = Trim(allData.Columns(i).ColumnName) Then
                            pode = True
                            Exit For
                        End If

                    Next
                End If

                If pode = True Then
                    ComboBox3.Items.Add(allData.Columns(i).ColumnName)
                End If

            Next

        Catch ex As Exception
            MsgBox(acha_idioma("Erro ao executar query: ", Nothing, 0) & ex.Message)
            ' ComboBox3 is cleared so no column list from a previous source remains after a
            ' failure.
            ComboBox3.Items.Clear()
            Exit Sub
        Finally
            form_espera.Close()
        End Try

    End Sub

    Private Sub Checked1_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Checked1.EditValueChanged
        ' Any change to the checked values makes Button1 usable.
        Button1.Enabled = True
    End Sub

    Private Sub ListBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox4.SelectedIndexChanged

        Button2.Enabled = True
        If ListBox4.SelectedItem IsNot Nothing Then

            Dim arr = Split(ListBox4.SelectedItem, "|")
            ComboBox2.Text = Trim(arr(0))
            ComboBox3.Text = Trim(arr(1))
            ' The third field keeps the quotes added in Button1_Click; they are removed here.
            Checked1.Text = Replace(Mid(Trim(arr(2)), 2, Len(Trim(arr(2))) - 2), "','", ",")
            ComboBox4.Text = Trim(arr(3))
            ' The next Button1 click replaces this line instead of adding a new one.
            Button1.Text = "Alterar Filtro"

        End If

    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged

        ' Both a source and a column must be set before values are loaded.
        If Trim(ComboBox2.Text) <> "" And Trim(ComboBox3.Text) <> "" Then

            Dim form_espera As WaitDialogForm = New WaitDialogForm("", "Aguarde, processando conteúdo...")
            form_espera.Show()

            Try

                Dim nc = Trim(ComboBox2.Text)

                Dim c As String = ""
                Dim tc As String = ""

                ' The connection is resolved the same way as when listing columns, including the
                ' dconexao and conexgeral overrides.
                conexao_fonte(nc, c, tc)

                c = Replace(c, "path", form1.pparceiro(pastaprojeto, ""))

                Dim nomearq = pastaprojeto & "\datasources\" & projeto & "\" & nc & ".memo"
                Dim strq As String = ""
                If System.IO.File.Exists(nomearq) = True Then
                    Dim objReader As New System.IO.StreamReader(nomearq)
                    Do While objReader.Peek() <> -1
                        strq += " " & objReader.ReadLine()
                    Loop
                    objReader.Close()
                End If

                ' With no .memo query, nothing runs and Checked1 keeps its previous items.
                If Trim(strq) <> "" Then

                    strq = Trim(Replace(Replace(strq, vbLf, ""), vbCr, ""))

                    If Trim(c) = "" Then
                        c = connstring()
                    End If

                    Dim tipoquery = tc
                    Dim tipoc = form1.acha_tipoc(tipoquery)

                    strq = form1.repq(strq)
                    strq = form1.repc(strq, "")

                    Dim allData As DataTable = New DataTable

                    ' Sources whose type resolves to json are skipped, leaving Checked1 unchanged.
                    If Trim(LCase(tipoc)) <> "json" Then
                        allData = form1.ExecutaSQLDataTable(strq, c, tipoc)

                        If allData IsNot Nothing Then

                            ' The table is sorted on the chosen column and copied with ToTable, so
                            ' the values come out in ascending order.
                            allData.DefaultView.Sort = ComboBox3.Text & " ASC"

                            allData = allData.DefaultView.ToTable()

                            ' Null cells are left out, so DBNull never reaches the checked list.
                            Dim query = From d In allData Where Not d.IsNull(Trim(ComboBox3.Text)) Select New With {
                                                   .id = d.Item(Trim(ComboBox3.Text))
                                                   }

                            ' Distinct keeps the first occurrence of each value, which preserves
                            ' the ascending order from the sort.
                            Dim distinctSet As IEnumerable = query.Select(Function(dr) dr.id).Distinct

                            ' The old values are cleared first, so the list holds only the current
                            ' column's values.
                            Checked1.Properties.Items.Clear()

                            For Each Str As String In distinctSet
                                Checked1.Properties.Items.Add(Str)

                            Next

                        End If

                    End If

                End If

            Catch ex As Exception
                MsgBox("Erro ao processar conteudo do campo: " & ex.Message)
                Exit Sub
            Finally
                form_espera.Close()
            End Try

        End If

    End Sub

    Private Sub CamposAutorizadosToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CamposAutorizadosToolStripMenuItem.Click
        form_camposautorizados.ShowDialog()
    End Sub

End Class
