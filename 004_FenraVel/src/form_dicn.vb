''' <summary>
''' A query editor dialog. The text to edit arrives in Tag and goes into TextBox1. A grid lists
''' placeholder tokens, and double-clicking a row inserts its token at the caret. Button1 runs the
''' expanded text through nform and shows the returned rows in DataGridView2, which the export menus
''' write out. On close, Tag carries the result back: the edited text from "save and exit", or an
''' empty string from "exit without saving" or from closing the window, because load clears Tag.
''' </summary>
Public Class form_dicn
    ''' <summary>
    ''' Connection passed to ExecutaSQLDataTable. If it is blank when a query runs, it is filled
    ''' from xstring("") and kept for later runs.
    ''' </summary>
    Public conexao As String = ""
    ''' <summary>
    ''' Passed unchanged as the type argument of ExecutaSQLDataTable.
    ''' </summary>
    Public tipo2 As String = ""
    Private Sub Form_dicn_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Text = nform.Text
            Me.Icon = nform.Icon
            Me.AutoScroll = True
            manual_translate(Me, "projeto")
            tutorial(MenuStrip1, "projeto")
            idioma(Me, "projeto")

            TextBox1.Text = ""
            ' Tag is the input channel. It is cleared after copying, so if the window closes
            ' without either menu item, Tag is left empty.
            If Tag <> "" Then
                TextBox1.Text = Tag
                Tag = ""
            End If

            ListBox1.Items.Clear()
            ListBox1.Items.Add(acha_idioma("*PeriodosFenraVel", Nothing, 0))
            qfonte()
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try

        ' Reference table of tokens. TABELA is the description shown to the user, and COLUNA is
        ' the exact text inserted into the query. Most tokens are wrapped in single quotes, so
        ' they sit in the SQL as string literals.
        Dim dtPeriodo As New DataTable
        Dim rowPeriodo As DataRow

        dtPeriodo.Columns.Clear()
        dtPeriodo.Columns.Add("TABELA")
        dtPeriodo.Columns.Add("COLUNA")

        rowPeriodo = dtPeriodo.NewRow
        rowPeriodo("TABELA") = "Data Inicial (dd/mm/yyyy)"
        rowPeriodo("COLUNA") = "'#dt1#'"
        dtPeriodo.Rows.Add(rowPeriodo)

        rowPeriodo = dtPeriodo.NewRow
        rowPeriodo("TABELA") = "Data Final (dd/mm/yyyy)"
        rowPeriodo("COLUNA") = "'#dt2#'"
        dtPeriodo.Rows.Add(rowPeriodo)

        rowPeriodo = dtPeriodo.NewRow
        rowPeriodo("TABELA") = "Data Inicial (yyyymmdd)"
        rowPeriodo("COLUNA") = "'#dt1s#'"
        dtPeriodo.Rows.Add(rowPeriodo)

        rowPeriodo = dtPeriodo.NewRow
        rowPeriodo("TABELA") = "Data Final (yyyymmdd)"
        rowPeriodo("COLUNA") = "'#dt2s#'"
        dtPeriodo.Rows.Add(rowPeriodo)

        rowPeriodo = dtPeriodo.NewRow
        rowPeriodo("TABELA") = "1o dia da Data Inicial (dd/mm/yyyy)"
        rowPeriodo("COLUNA") = "'#dt_inicio#'"
        dtPeriodo.Rows.Add(rowPeriodo)

        rowPeriodo = dtPeriodo.NewRow
        rowPeriodo("TABELA") = "1o dia da Data Inicial (yyyymmdd)"
        rowPeriodo("COLUNA") = "'#dt_inicios#'"
        dtPeriodo.Rows.Add(rowPeriodo)

        rowPeriodo = dtPeriodo.NewRow
        rowPeriodo("TABELA") = "Último dia da Data Inicial (dd/mm/yyyy)"
        rowPeriodo("COLUNA") = "'#dt_fim#'"
        dtPeriodo.Rows.Add(rowPeriodo)

        rowPeriodo = dtPeriodo.NewRow
        rowPeriodo("TABELA") = "Último dia da Data Inicial (yyyymmdd)"
        rowPeriodo("COLUNA") = "'#dt_fims#'"
        dtPeriodo.Rows.Add(rowPeriodo)

        rowPeriodo = dtPeriodo.NewRow
        rowPeriodo("TABELA") = "Mes da primeira data (se estiver em formato DATE)"
        rowPeriodo("COLUNA") = "'#mes#'"
        dtPeriodo.Rows.Add(rowPeriodo)

        rowPeriodo = dtPeriodo.NewRow
        rowPeriodo("TABELA") = "Dia Inicial do ano da primeira data (se estiver em formato DATE)"
        rowPeriodo("COLUNA") = "'#anoatual#'"
        dtPeriodo.Rows.Add(rowPeriodo)

        rowPeriodo = dtPeriodo.NewRow
        rowPeriodo("TABELA") = "Converte string inicial, YYYYMM (ex.201204) para DATE (dd/mm/yyyy)"
        rowPeriodo("COLUNA") = "'#dtl1#'"
        dtPeriodo.Rows.Add(rowPeriodo)

        rowPeriodo = dtPeriodo.NewRow
        rowPeriodo("TABELA") = "Converte string final, YYYYMM (ex.201204) para DATE (dd/mm/yyyy)"
        rowPeriodo("COLUNA") = "'#dtl2#'"
        dtPeriodo.Rows.Add(rowPeriodo)

        rowPeriodo = dtPeriodo.NewRow
        rowPeriodo("TABELA") = "Converte data inicial para formato DDMMAAAA"
        rowPeriodo("COLUNA") = "'#dt1c#'"
        dtPeriodo.Rows.Add(rowPeriodo)

        rowPeriodo = dtPeriodo.NewRow
        rowPeriodo("TABELA") = "Converte data final para formato DDMMAAAA"
        rowPeriodo("COLUNA") = "'#dt2c#'"
        dtPeriodo.Rows.Add(rowPeriodo)

        rowPeriodo = dtPeriodo.NewRow
        rowPeriodo("TABELA") = "1o Filtro superior"
        rowPeriodo("COLUNA") = "'#tfiltro#'"
        dtPeriodo.Rows.Add(rowPeriodo)

        rowPeriodo = dtPeriodo.NewRow
        rowPeriodo("TABELA") = "2o Filtro superior"
        rowPeriodo("COLUNA") = "'#tfiltro2#'"
        dtPeriodo.Rows.Add(rowPeriodo)

        rowPeriodo = dtPeriodo.NewRow
        rowPeriodo("TABELA") = "3o Filtro superior"
        rowPeriodo("COLUNA") = "'#tfiltro3#'"
        dtPeriodo.Rows.Add(rowPeriodo)

        rowPeriodo = dtPeriodo.NewRow
        rowPeriodo("TABELA") = "4o Filtro superior"
        rowPeriodo("COLUNA") = "'#tfiltro4#'"
        dtPeriodo.Rows.Add(rowPeriodo)

        rowPeriodo = dtPeriodo.NewRow
        rowPeriodo("TABELA") = "5o Filtro superior"
        rowPeriodo("COLUNA") = "'#tfiltro5#'"
        dtPeriodo.Rows.Add(rowPeriodo)

        rowPeriodo = dtPeriodo.NewRow
        rowPeriodo("TABELA") = "Descrição/Conteudo do Filtro"
        ' This row and the wher row hold several alternatives joined by "ou". Double-clicking
        ' either inserts the whole text, which the user must trim.
        rowPeriodo("COLUNA") = "'#tfiltro_list#' ou '#tfiltro2_list#'.."
        dtPeriodo.Rows.Add(rowPeriodo)

        rowPeriodo = dtPeriodo.NewRow
        rowPeriodo("TABELA") = "Grid: acessar linha clicada"
        rowPeriodo("COLUNA") = "'#detalhes#'"
        dtPeriodo.Rows.Add(rowPeriodo)

        rowPeriodo = dtPeriodo.NewRow
        rowPeriodo("TABELA") = "Grid: acessar linha a linha"
        rowPeriodo("COLUNA") = "'#linha#'"
        dtPeriodo.Rows.Add(rowPeriodo)

        rowPeriodo = dtPeriodo.NewRow
        rowPeriodo("TABELA") = "Retorna dias uteis do mes e ano informados"
        ' The text after "diasuteis-" is a template whose "from ..." part the user completes
        ' before running.
        rowPeriodo("COLUNA") = "'#diasuteis-Select month(mm)-year(yyyy) from ...#'"
        dtPeriodo.Rows.Add(rowPeriodo)

        rowPeriodo = dtPeriodo.NewRow
        rowPeriodo("TABELA") = "Retorna dias uteis até a data, do mes, ano e data informados"
        rowPeriodo("COLUNA") = "'#diasuteis-Select month(mm)-year(yyyy)-day(dd) from ...#'"
        dtPeriodo.Rows.Add(rowPeriodo)

        rowPeriodo = dtPeriodo.NewRow
        rowPeriodo("TABELA") = "Retorna o login utilizado"
        rowPeriodo("COLUNA") = "'#login#'"
        dtPeriodo.Rows.Add(rowPeriodo)

        rowPeriodo = dtPeriodo.NewRow
        rowPeriodo("TABELA") = "Retorna a senha utilizada"
        rowPeriodo("COLUNA") = "'#senha#'"
        dtPeriodo.Rows.Add(rowPeriodo)

        rowPeriodo = dtPeriodo.NewRow
        rowPeriodo("TABELA") = "Retorna o conteudo do parametro wher/wher2/wher3 passado na chamada ou tela de configuracoes"
        rowPeriodo("COLUNA") = "'#wher#' ou '#wher2#' ou '#wher3#'"
        dtPeriodo.Rows.Add(rowPeriodo)

        ' DataGridView2 is cleared so old results do not show beside a freshly loaded query.
        DataGridView1.DataSource = dtPeriodo 'preenche datagrid
        DataGridView2.DataSource = Nothing
        DataGridView1.Width = TextBox1.Width
        ' Indexes 0 and 1 rely on the two columns being added above in the order TABELA, COLUNA.
        DataGridView1.Columns(0).Width = 300
        DataGridView1.Columns(1).Width = 250
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try


            ' The raw editor text goes through repq and then repc, and the expanded result is
            ' stored in txt. TextBox1 keeps the untouched tokens, so the query can be rerun or
            ' saved as a template.
            txt.Text = nform.repc(nform.repq(TextBox1.Text), "", Nothing, Nothing)
            If Trim(conexao) = "" Then conexao = xstring("")
            ' ExecutaSQLDataTable takes a TextBox, so a new, unparented one wraps the expanded SQL
            ' instead of passing TextBox1.
            Dim txtsql = New TextBox()
            txtsql.Text = txt.Text
            Dim dtReader As DataTable = nform.ExecutaSQLDataTable(txtsql, conexao, tipo2, False, "", "")
            ' Trim turns the integer row count into text for the label.
            LabelControl4.Text = "Query executada: " & Trim(dtReader.Rows.Count) & " linhas retornadas."
            DataGridView2.DataSource = dtReader
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
    End Sub

    Private Sub SalvarEDairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarEDairToolStripMenuItem.Click
        ' The edited text, tokens still unexpanded, is handed back through Tag.
        Tag = TextBox1.Text
        Me.Close()
    End Sub

    Private Sub SairSemSalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairSemSalvarToolStripMenuItem.Click
        Tag = ""
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick
        ' The token goes in at the caret. For example, with text "WHERE d = " and the caret at 10,
        ' double-clicking the first row gives "WHERE d = '#dt1#'". Select then puts the caret back
        ' at 10, at the start of the inserted token, not after it.
        Dim cursorPosition As Int32 = TextBox1.SelectionStart
        ' The value read is always the COLUNA cell of the current row, whichever cell was
        ' double-clicked.
        TextBox1.Text = TextBox1.Text.Insert(cursorPosition, DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(1).Value)
        TextBox1.Focus()
        TextBox1.Select(cursorPosition, 0)
    End Sub

    Public Sub qfonte()
        ' Font settings come from the INI file at sPath, section projeto. When FontFromString
        ' returns Nothing, the editor keeps its designer font.
        Dim theFont As Font = form1.FontFromString(INIRead(sPath, projeto, "query_fonte", "", False, False))
        If theFont IsNot Nothing Then TextBox1.Font = theFont
        Dim thefundo As String = INIRead(sPath, projeto, "query_fonte_fundo", "", False, False)
        If thefundo <> "" Then
            Try
                ' A numeric ARGB value stored as text converts implicitly here. A non-numeric
                ' value such as a color name makes the conversion throw, and the code falls back
                ' to Color.FromName. Any error there is ignored and the background stays as it
                ' was.
                TextBox1.BackColor = Color.FromArgb(thefundo)
            Catch ex As Exception
                Try
                    TextBox1.BackColor = Color.FromName(thefundo)
                Catch ex1 As Exception
                End Try
            End Try
        End If
        ' The same variable is reused for the text color. Only the numeric form is tried, with no
        ' name fallback, and a bad value is silently ignored.
        thefundo = INIRead(sPath, projeto, "query_fonte_letras", "", False, False)
        If thefundo <> "" Then
            Try
                TextBox1.ForeColor = Color.FromArgb(thefundo)
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub ExportarParaXlsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarParaXlsToolStripMenuItem.Click
        ' ggrid is shared state read by the export routine. Both export items point it at
        ' DataGridView2, the grid holding the last query's results.
        ggrid = DataGridView2
        nform.ExportToTXT(ggrid, "")
    End Sub

    Private Sub ExportarParaExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarParaExcelToolStripMenuItem.Click
        ggrid = DataGridView2
        nform.ExportToExcel(ggrid, "")
    End Sub

End Class
