Public Class form_filtropadrao
    ''' <summary>
    ''' Caches the item's query result for the form's lifetime. atualiza queries only while it is
    ''' Nothing, so each later column change reuses the same table.
    ''' </summary>
    Private dt As DataTable

    Public Sub New()
        InitializeComponent()
        ' Load is attached here by hand rather than through a Handles clause.
        AddHandler Me.Load, AddressOf form_filtropadrao_Load
    End Sub

    ''' <summary>
    ''' Shows the saved default filter of the item named in Label1 (field, values, "first value"),
    ''' reading the item's data source once (dt is emptied so that atualiza queries it).
    ''' </summary>
    Private Sub form_filtropadrao_Load(sender As Object, e As EventArgs)
        dt = Nothing
        ' Setting Checked fires CheckBox1_CheckedChanged, so a saved "True" clears and disables
        ' the list before any values are read.
        CheckBox1.Checked = (INIRead(vpath, Label1.Text, "filtropadraoprim", "", False, False) = "True")
        Dim campo As String = INIRead(vpath, Label1.Text, "filtropadraoc", "", False, False)
        ComboBox1.Text = campo
        ' When the saved mode is "first value", no query runs, dt stays Nothing, and the combo
        ' shows only the saved field text.
        If Trim(campo) <> "" And Not CheckBox1.Checked Then atualiza()
        ' Column names come from dt, so the combo is filled only after a query. The saved field is
        ' set again after the items are replaced.
        If dt IsNot Nothing Then
            ComboBox1.Items.Clear()
            For Each c As DataColumn In dt.Columns
                ComboBox1.Items.Add(c.ColumnName)
            Next
            ComboBox1.Text = campo
        End If
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        Dim marcados As String = ""
        ' Selected values are joined with "|", so A and B give "A|B". atualiza splits that same
        ' string to restore the selection.
        For i = 0 To ListBox1.SelectedItems.Count - 1
            If Trim(marcados) <> "" Then
                marcados = marcados & "|"
            End If
            marcados = marcados & ListBox1.SelectedItems(i)
        Next

        INIWrite(vpath, Label1.Text, "filtropadrao", marcados, False)
        INIWrite(vpath, Label1.Text, "filtropadraoc", ComboBox1.Text, False)
        ' The Boolean is written as "True" or "False", which matches the "True" comparison in
        ' Load.
        INIWrite(vpath, Label1.Text, "filtropadraoprim", CheckBox1.Checked, False)

        MsgBox("Salvo com sucesso!")

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Each field change lists that column's distinct values and reapplies the saved selection.
        atualiza()
    End Sub

    Sub atualiza()
        ListBox1.Items.Clear()

        ' Only the first call builds the connection and runs the query. Later calls only re-list
        ' values from the cached dt.
        If dt Is Nothing Then
            ListBox1.Items.Clear()
            Dim databasecombo As String = nform.dash.SelectedDataSource.Name
            Dim memosql As String = ""
            Dim nconexao As String = decifrar(INIRead(sPath, projeto, databasecombo & "_nomeconexao", String.Empty, False, False))
            Dim geral As Boolean = False

            ' The query text comes from the data source's .memo file, with its lines joined by
            ' spaces.
            Dim arquivo As String = pastaprojeto & "\datasources\" & projeto & "\" & databasecombo & ".memo"
            If IO.File.Exists(arquivo) Then
                Dim objReader As New System.IO.StreamReader(arquivo)
                Do While objReader.Peek() <> -1
                    memosql = memosql & " " & objReader.ReadLine()
                Loop
                objReader.Close()
            End If
            memosql = decifrar(memosql)

            Dim stringodbc As String = ""
            Dim tipoodbc As String = ""

            If geral = False Then


                ' "Conexão do Projeto" selects the project's own ODBC string. Any other name reads
                ' that connection's settings.
                If nconexao = "Conexão do Projeto" Then
                    stringodbc = INIRead(sPath, projeto, "stringODBC")
                    tipoodbc = acha_conexao("")
                Else
                    stringodbc = decifrar(INIRead(sPath, nconexao, "nome_stringODBC", String.Empty, False, False))
                    tipoodbc = decifrar(INIRead(sPath, nconexao, "tipo_stringODBC", String.Empty, False, False))
                End If
                ' The global conexgeral flag overrides both choices with the same connection name
                ' read from spathg.
                If Trim(INIRead(spathg, "geral", "conexgeral", "", False, False)) = "True" Then
                    stringodbc = decifrar(INIRead(spathg, nconexao, "nome_stringODBC", String.Empty, False, False))
                    tipoodbc = decifrar(INIRead(spathg, nconexao, "tipo_stringODBC", String.Empty, False, False))
                End If
                memosql = Trim(Replace(Replace(decifrar(memosql), vbLf, ""), vbCr, ""))
            End If
            If Trim(stringodbc) = "" Then
                ' When no connection string was found, the one from connstring() is used.
                stringodbc = connstring()
            End If
            Dim tipoc As String = acha_tipoc(tipoodbc)

            ' Every occurrence of "path" in the connection string is replaced by the pparceiro
            ' result.
            stringodbc = Replace(stringodbc, "path", pparceiro(pastaprojeto, ""))
            grava_log("filtro padrao", stringodbc, tipoc, "")

            memosql = nform.repc(nform.repq(decifrar(memosql)), "", Nothing, Nothing)
            ' ExecutaSQLDataTable takes its query from a TextBox, so a temporary one carries the
            ' text.
            Dim tb As New TextBox
            tb.Text = memosql
            dt = nform.ExecutaSQLDataTable(tb, stringodbc, tipoc, False, "", "")
        End If


        Try

            ' ToTable(True, column) keeps the distinct values of that one column, so X, Y, X gives
            ' two rows. A field name that is not a column throws, and the handler below reports
            ' it.
            Dim t As DataTable = dt.DefaultView.ToTable(True, ComboBox1.Text)
            For i = 0 To t.Rows.Count - 1
                ListBox1.Items.Add(t.Rows(i).Item(0))
            Next

            Dim txt As String = INIRead(vpath, Label1.Text, "filtropadrao")

            If Trim(txt) <> "" Then

                Dim linhas() As String = Split(txt, "|")

                For t1 = 0 To UBound(linhas)
                    For t4 = 0 To ListBox1.Items.Count - 1
                        ' Saved values match list items by trimmed text, and a saved value absent
                        ' from the data is skipped.
                        If Trim(linhas(t1)) = Trim(ListBox1.Items(t4).ToString()) Then
                            Try
                                ' A failure on one item is ignored, so the remaining saved values
                                ' are still selected.
                                ListBox1.SetSelected(t4, True)
                            Catch ex As Exception

                            End Try
                        End If
                    Next
                Next

            End If

        Catch ex As Exception
            MsgBox("Erro ao popular: " & ex.Message)
        End Try

    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            ' Because the list is emptied, a later Save writes an empty filtropadrao value.
            ListBox1.Items.Clear()
            ListBox1.Enabled = False
        Else
            ListBox1.Enabled = True
        End If
    End Sub
End Class
