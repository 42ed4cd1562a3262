''' <summary>
''' Provides a query editor dialog: TextBox1 holds SQL text, DataGridView1 lists reference items
''' that a double-click inserts into that text, and DataGridView2 shows the result of running the
''' query. Text enters through Me.Tag on load and leaves through Me.Tag on close; the Tag is left
''' empty when the user exits without saving. Choosing a ListBox1 entry fills DataGridView1 with one
''' of three things: fixed placeholder tokens, objects read from per-tab layout.ini files, or the
''' columns of a database table of that name. Queries go through form1.ExecutaSQLDataTable with the
''' conexao and tipo2 fields. qfonte styles the editor from the project INI.
''' </summary>
Public Class Form_dic
    ''' <summary>
    ''' Connection string passed to every query. A caller may preset it; if it is blank when a query
    ''' runs, it is filled once from form1.xstring("") and then reused.
    ''' </summary>
    Public conexao As String = ""
    ''' <summary>
    ''' Passed unchanged as the third argument of form1.ExecutaSQLDataTable for both the
    ''' table-column lookup and the user's query.
    ''' </summary>
    Public tipo2 As String = ""
    Private Sub Form_dic_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            Me.Text = form1.Text
            Me.Icon = form1.Icon

            Me.AutoScroll = True

            manual_translate(Me, "projeto")
            tutorial(MenuStrip1, "projeto")
            idioma(Me, "projeto")

            TextBox1.Text = ""
            ' Tag is the handoff in both directions. Text supplied before the form opens seeds the
            ' editor, and Tag is then cleared so the same text is not mistaken for the saved
            ' result on close.
            If Me.Tag <> "" Then
                TextBox1.Text = Me.Tag
                Me.Tag = ""
            End If
            ListBox1.Items.Clear()

            ' This is the only entry added here. It is the translated label of the placeholder
            ' key, so the selection handler must map it back through acha_idioma before comparing.
            ListBox1.Items.Add(acha_idioma("*PeriodosFenraVel", Nothing, 0))

            qfonte() 'ajusta a fonte do memoedit

        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged

        If ListBox1.SelectedItem Is Nothing Then
            'do nothing
        Else
            ' The displayed item is passed through acha_idioma and compared with the untranslated
            ' keys. Any other item is treated as a table name.
            If acha_idioma(ListBox1.SelectedItem, Nothing, 0) = "*PeriodosFenraVel" Then
                ' Each row pairs a description (TABELA) with the token (COLUNA) that a
                ' double-click inserts into the query. The tokens keep their surrounding quotes so
                ' they land in SQL as string literals.
                Dim dt_analises As Data.DataTable = New Data.DataTable
                dt_analises.Columns.Clear()
                dt_analises.Columns.Add("TABELA")
                dt_analises.Columns.Add("COLUNA")
                Dim dr As Data.DataRow = dt_analises.NewRow
                dr("TABELA") = "Data Inicial (dd/mm/yyyy)"
                dr("COLUNA") = "'#dt1#'"
                dt_analises.Rows.Add(dr)
                dr = dt_analises.NewRow
                dr("TABELA") = "Data Final (dd/mm/yyyy)"
                dr("COLUNA") = "'#dt2#'"
                dt_analises.Rows.Add(dr)
                dr = dt_analises.NewRow
                dr("TABELA") = "Data Inicial (yyyymmdd)"
                dr("COLUNA") = "'#dt1s#'"
                dt_analises.Rows.Add(dr)
                dr = dt_analises.NewRow
                dr("TABELA") = "Data Final (yyyymmdd)"
                dr("COLUNA") = "'#dt2s#'"
                dt_analises.Rows.Add(dr)
                dr = dt_analises.NewRow
                dr("TABELA") = "1o dia da Data Inicial (dd/mm/yyyy)"
                dr("COLUNA") = "'#dt_inicio#'"
                dt_analises.Rows.Add(dr)
                dr = dt_analises.NewRow
                dr("TABELA") = "1o dia da Data Inicial (yyyymmdd)" 'Ajusta em casos de DATE em SQL
                dr("COLUNA") = "'#dt_inicios#'"
                dt_analises.Rows.Add(dr)
                dr = dt_analises.NewRow
                dr("TABELA") = "Último dia da Data Inicial (dd/mm/yyyy)"
                dr("COLUNA") = "'#dt_fim#'"
                dt_analises.Rows.Add(dr)
                dr = dt_analises.NewRow
                dr("TABELA") = "Último dia da Data Inicial (yyyymmdd)" 'Ajusta em casos de DATE em SQL
                dr("COLUNA") = "'#dt_fims#'"
                dt_analises.Rows.Add(dr)
                dr = dt_analises.NewRow
                dr("TABELA") = "Mes da primeira data (se estiver em formato DATE)"
                dr("COLUNA") = "'#mes#'"
                dt_analises.Rows.Add(dr)
                dr = dt_analises.NewRow
                dr("TABELA") = "Converte string inicial, YYYYMM (ex.201204) para DATE (dd/mm/yyyy)"
                dr("COLUNA") = "'#dtl1#'"
                dt_analises.Rows.Add(dr)
                dr = dt_analises.NewRow
                dr("TABELA") = "Converte string final, YYYYMM (ex.201204) para DATE (dd/mm/yyyy)"
                dr("COLUNA") = "'#dtl2#'"
                dt_analises.Rows.Add(dr)
                dr = dt_analises.NewRow
                dr("TABELA") = "1o Filtro superior"
                dr("COLUNA") = "'#tfiltro#'"
                dt_analises.Rows.Add(dr)
                dr = dt_analises.NewRow
                dr("TABELA") = "2o Filtro superior"
                dr("COLUNA") = "'#tfiltro2#'"
                dt_analises.Rows.Add(dr)
                dr = dt_analises.NewRow
                dr("TABELA") = "3o Filtro superior"
                dr("COLUNA") = "'#tfiltro3#'"
                dt_analises.Rows.Add(dr)
                dr = dt_analises.NewRow
                dr("TABELA") = "4o Filtro superior"
                dr("COLUNA") = "'#tfiltro4#'"
                dt_analises.Rows.Add(dr)
                dr = dt_analises.NewRow
                dr("TABELA") = "5o Filtro superior"
                dr("COLUNA") = "'#tfiltro5#'"
                dt_analises.Rows.Add(dr)
                dr = dt_analises.NewRow
                dr("TABELA") = "Grid: acessar linha clicada"
                dr("COLUNA") = "'#detalhes#'"
                dt_analises.Rows.Add(dr)
                dr = dt_analises.NewRow
                dr("TABELA") = "Grid: acessar linha a linha"
                dr("COLUNA") = "'#linha#'"
                dt_analises.Rows.Add(dr)
                dr = dt_analises.NewRow
                dr("TABELA") = "Grid: acessar com checkbox (adaptar conforme seu ID)"
                dr("COLUNA") = "in #datagridview1_1# or in #datagridview1_1_todos#"
                dt_analises.Rows.Add(dr)
                dr = dt_analises.NewRow
                dr("TABELA") = "Grid: ler a chave selecionada"
                dr("COLUNA") = "'#datagridview1_1/chave1#'"
                dt_analises.Rows.Add(dr)
                dr = dt_analises.NewRow
                dr("TABELA") = "Grid: usado para detalhar informação em gauge ou gráfico"
                dr("COLUNA") = "'#variavel#'"
                dt_analises.Rows.Add(dr)
                dr = dt_analises.NewRow
                dr("TABELA") = "Retorna dias uteis do mes e ano informados"
                dr("COLUNA") = "'#diasuteis-Select(month(mm)-year(yyyy) from ...)#'"
                dt_analises.Rows.Add(dr)
                dr = dt_analises.NewRow
                dr("TABELA") = "Retorna dias uteis até a data, do mes, ano e data informados"
                dr("COLUNA") = "'#diasuteis-Select(month(mm)-year(yyyy)-day(dd) from ...)#'"
                dt_analises.Rows.Add(dr)
                DataGridView1.DataSource = dt_analises
                DataGridView2.DataSource = Nothing
                DataGridView1.Width = TextBox1.Width
                ' These widths are overwritten by the common width settings after the branch.
                DataGridView1.Columns(0).Width = 300
                DataGridView1.Columns(1).Width = 250
            ElseIf acha_idioma(ListBox1.SelectedItem, Nothing, 0) = "*ObjetosFenraVel" Then
                Dim dt_analises As Data.DataTable = New Data.DataTable
                dt_analises.Columns.Clear()
                dt_analises.Columns.Add("TABELA")
                dt_analises.Columns.Add("COLUNA")

                ' Number of tab pages stored under the project section of the main config. Val of
                ' an empty or non-numeric value gives 0, so no layout file is read and the grid
                ' gets an empty table.
                Dim tabpages As String = INI.INIRead(form1.pconfig(), projeto, "tabpages", "", False, False)
                'carrega a quantidade de pestanas em tabpages()
                Try
                    Dim strLine As String
                    Dim strTag As String
                    Dim fim As Integer
                    For ntab As Integer = 1 To Val(tabpages)
                        ' Per-tab layout file path. For example, tab 2 gives
                        ' StartupPath\<pasta>\ini\tabpage2\layout.ini. A missing file is skipped
                        ' silently.
                        Dim arquivo As String = Application.StartupPath & "\" & pasta & "\ini\tabpage" & Trim(ntab) & "\layout.ini"
                        If System.IO.File.Exists(Application.StartupPath & "\" & pasta & "\ini\tabpage" & Trim(ntab) & "\layout.ini") Then
                            'vamos ler todas as relacoes
                            Dim xtext As String
                            Using objRead As IO.StreamReader = System.IO.File.OpenText(arquivo)
                            Do While objRead.Peek <> -1
                                strLine = objRead.ReadLine
                                ' Only section headers are used; the keys of each section are
                                ' fetched by INIRead. For "[TextBox3]", InStr returns 10 and
                                ' Mid(strLine, 2, 8) yields "TextBox3".
                                If Mid(strLine, 1, 1) = "[" Then
                                    'localiza o fechamento da tag
                                    fim = InStr(strLine, "]")
                                    'retorna a tag
                                    strTag = Trim(Mid(strLine, 2, fim - 2))
                                    ' Objects with a blank or missing "value" key are left out of
                                    ' the list.
                                    xtext = Trim(INI.INIRead(arquivo, strTag, "value", "", False, False))
                                    If Trim(xtext) = "" Then
                                        'nao faz nada
                                    Else
                                        'seleciona somente objetos que possuem value
                                        Dim dr As Data.DataRow = dt_analises.NewRow
                                        ' The inserted reference takes the form /tabpageN/section,
                                        ' for example /tabpage2/TextBox3. Its description is the
                                        ' object's "text" key.
                                        dr("COLUNA") = "/tabpage" & Trim(ntab) & "/" & Trim(strTag)
                                        dr("TABELA") = Trim(INI.INIRead(arquivo, strTag, "text", "", False, False))
                                        dt_analises.Rows.Add(dr)
                                    End If
                                End If
                            Loop
                            End Using
                        End If
                    Next
                    DataGridView1.DataSource = dt_analises
                    DataGridView2.DataSource = Nothing
                Catch ex As Exception
                    MessageBox.Show(Form.ActiveForm, ex.Message)
                End Try
            Else
                ' Lists the columns of the user table (XTYPE 'U') whose name equals the selection.
                ' Single quotes are doubled so the name stays one SQL literal, e.g. O'Brien
                ' becomes O''Brien.
                Dim xquery As String = "SELECT TABELAS.NAME AS TABELA, COLUNAS.NAME AS COLUNA " & _
                                        " FROM SYSOBJECTS TABELAS INNER JOIN SYSCOLUMNS COLUNAS ON (TABELAS.ID = COLUNAS.ID) " & _
                                        " WHERE TABELAS.XTYPE = 'U' /*'U' = TABELAS*/ and TABELAS.NAME='" _
                                        & Replace(acha_idioma(ListBox1.SelectedItem, Nothing, 0), "'", "''") & "'" & " ORDER BY TABELAS.NAME"
                Try
                    If Trim(conexao) = "" Then
                        conexao = form1.xstring("")
                    End If
                    ' Any failure, including a bad connection, is shown in a message box, and
                    ' DataGridView2 keeps its previous content.
                    Dim dt_campos As Data.DataTable = form1.ExecutaSQLDataTable(xquery, conexao, tipo2)
                    DataGridView1.DataSource = dt_campos
                    DataGridView2.DataSource = Nothing
                Catch ex As Exception
                    MessageBox.Show(Form.ActiveForm, ex.Message)
                End Try
            End If
            ' Runs after every branch, so the placeholder list also ends up at 350/400. It assumes
            ' DataGridView1 has at least two columns bound.
            DataGridView1.Columns(0).Width = 350
            DataGridView1.Columns(1).Width = 400
            DataGridView1.Width = TextBox1.Width
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Try

            Dim t As String = TextBox1.Text
            ' The editor text goes through form1.repq and then form1.repc before running. The
            ' transformed SQL is shown in txt, and that text, not TextBox1, is what gets executed.
            txt.Text = form1.repc(form1.repq(t), "")

            If Trim(conexao) = "" Then
                conexao = form1.xstring("")
            End If

            ' The result replaces DataGridView2 only. The reference list in DataGridView1 is
            ' untouched.
            Dim dt_campos As Data.DataTable = form1.ExecutaSQLDataTable(txt.Text, conexao, tipo2)
            DataGridView2.DataSource = dt_campos


        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try

    End Sub


    Private Sub SalvarEDairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarEDairToolStripMenuItem.Click
        ' Saving hands the edited text back through Tag before closing.
        Me.Tag = TextBox1.Text
        Me.Close()
    End Sub

    Private Sub SairSemSalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairSemSalvarToolStripMenuItem.Click
        ' An empty Tag on close tells the caller nothing was saved.
        Me.Tag = ""
        Me.Close()
    End Sub

    Private Sub FacilitadorDeQuerysToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FacilitadorDeQuerysToolStripMenuItem.Click
        Try
            ' Opens the query helper modally. Any exception from it is swallowed, so the editor
            ' stays open and unchanged.
            feditor.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView1_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick
        ' The insertion point is the caret position taken before the text is rebuilt.
        Dim pos As Integer = TextBox1.SelectionStart
        ' Inserts the COLUNA value of the current row at the caret. With "WHERE d = " and the
        ' caret at 10, choosing the '#dt1#' row gives "WHERE d = '#dt1#'".
        TextBox1.Text = TextBox1.Text.Insert(pos, DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(1).Value)
        TextBox1.Focus()
        ' Puts the caret back at pos, which is before the inserted token, not after it.
        TextBox1.Select(pos, 0)
    End Sub

    ''' <summary>
    ''' Reads the editor font and colours from the query_fonte* keys of the project section in
    ''' spath. A key that is empty or unparsable leaves the current setting in place.
    ''' </summary>
    Public Sub qfonte() 'Ajusta a fonte de visualizacao de algumas telas
        Dim xfonte As Font = form1.FontFromString(INI.INIRead(spath, projeto, "query_fonte", "", False, False))
        ' FontFromString may return Nothing for an empty or bad value. In that case the designer
        ' font is kept.
        If Not xfonte Is Nothing Then
            TextBox1.Font = xfonte 'nome da fonte salva em ini project
        End If
        'Fundo
        Dim xcolor As String = INI.INIRead(spath, projeto, "query_fonte_fundo", "", False, False)
        If xcolor <> "" Then
            Try
                ' The INI string is converted implicitly to an Integer ARGB value; for example,
                ' "-16777216" gives opaque black. If the conversion throws, a colour name such as
                ' "Red" is tried next.
                TextBox1.BackColor = Color.FromArgb(xcolor)
            Catch ex As Exception
                Try
                    ' A failed name lookup is ignored, so the background stays as it was.
                    TextBox1.BackColor = Color.FromName(xcolor)
                Catch ex2 As Exception
                End Try
            End Try
        End If
        'Letras
        xcolor = INI.INIRead(spath, projeto, "query_fonte_letras", "", False, False)
        If xcolor <> "" Then
            Try
                ' Text colour accepts only the numeric ARGB form. A colour name fails here and
                ' leaves the current ForeColor.
                TextBox1.ForeColor = Color.FromArgb(xcolor)
            Catch ex As Exception
            End Try
        End If
    End Sub
End Class
