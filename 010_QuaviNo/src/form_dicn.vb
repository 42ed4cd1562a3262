''' <summary>
''' A query editor dialog that lets the user write a query, insert placeholder tokens, run it and
''' return the text to its caller. On load it copies any text passed in through Tag into the editor,
''' applies the editor font and colors stored in the INI file, and fills DataGridView1 with token
''' descriptions and their literal text. Double-clicking a token inserts it at the caret. The run
''' button passes the editor text through form1's repq and repc, shows the result in txt, executes
''' it against conexao and binds the rows to DataGridView2. The two exit items hand the text back
''' through Tag, and the export items point the shared ggrid at the result grid before calling
''' form1's exporters.
''' </summary>
Public Class form_dicn
    ''' <summary>
    ''' Connection string used for runs; when blank at run time it is filled from xstring("") and
    ''' then kept for later runs.
    ''' </summary>
    Public conexao As String = ""
    ''' <summary>
    ''' Passed unchanged to ExecutaSQLDataTable on every run.
    ''' </summary>
    Public tipo2 As String = ""
    Private Sub Form_dicn_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Text = form1.Text
            Me.Icon = form1.Icon
            Me.AutoScroll = True

            manual_translate(Me, "projeto")
            tutorial(Me.MenuStrip1, "projeto")
            idioma(Me, "projeto")

            TextBox1.Text = ""
            ' Tag is the input channel from the caller. It is cleared after reading, so closing
            ' the window by any other route returns an empty Tag rather than the original text.
            If Me.Tag <> "" Then
                TextBox1.Text = Me.Tag
                Me.Tag = ""
            End If

            ListBox1.Items.Clear()
            ListBox1.Items.Add(acha_idioma("*PeriodosFenraVel", Nothing, 0))

            qfonte()
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message())
        End Try

        ' TABELA holds the description the user reads, and COLUNA holds the exact text, quotes
        ' included, that a double-click inserts into the query.
        Dim dt2 As System.Data.DataTable
        dt2 = New System.Data.DataTable
        dt2.Columns.Clear()
        dt2.Columns.Add("TABELA")
        dt2.Columns.Add("COLUNA")

        Dim dRow As Data.DataRow

        dRow = dt2.NewRow()
        dRow.Item("TABELA") = "Data Inicial (dd/mm/yyyy)"
        dRow.Item("COLUNA") = "'#dt1#'"
        dt2.Rows.Add(dRow)
        dRow = dt2.NewRow()
        dRow.Item("TABELA") = "Data Final (dd/mm/yyyy)"
        dRow.Item("COLUNA") = "'#dt2#'"
        dt2.Rows.Add(dRow)
        dRow = dt2.NewRow()
        dRow.Item("TABELA") = "Data Inicial (yyyymmdd)"
        dRow.Item("COLUNA") = "'#dt1s#'"
        dt2.Rows.Add(dRow)
        dRow = dt2.NewRow()
        dRow.Item("TABELA") = "Data Final (yyyymmdd)"
        dRow.Item("COLUNA") = "'#dt2s#'"
        dt2.Rows.Add(dRow)

        dRow = dt2.NewRow()
        dRow.Item("TABELA") = "1o dia da Data Inicial (dd/mm/yyyy)"
        dRow.Item("COLUNA") = "'#dt_inicio#'"
        dt2.Rows.Add(dRow)
        dRow = dt2.NewRow()
        dRow.Item("TABELA") = "1o dia da Data Inicial (yyyymmdd)"
        dRow.Item("COLUNA") = "'#dt_inicios#'"
        dt2.Rows.Add(dRow)
        dRow = dt2.NewRow()
        dRow.Item("TABELA") = "Último dia da Data Inicial (dd/mm/yyyy)"
        dRow.Item("COLUNA") = "'#dt_fim#'"
        dt2.Rows.Add(dRow)
        dRow = dt2.NewRow()
        dRow.Item("TABELA") = "Último dia da Data Inicial (yyyymmdd)"
        dRow.Item("COLUNA") = "'#dt_fims#'"
        dt2.Rows.Add(dRow)
        dRow = dt2.NewRow()
        dRow.Item("TABELA") = "Mes da primeira data (se estiver em formato DATE)"
        dRow.Item("COLUNA") = "'#mes#'"
        dt2.Rows.Add(dRow)
        dRow = dt2.NewRow()
        dRow.Item("TABELA") = "Dia Inicial do ano da primeira data (se estiver em formato DATE)"
        dRow.Item("COLUNA") = "'#anoatual#'"
        dt2.Rows.Add(dRow)
        dRow = dt2.NewRow()
        dRow.Item("TABELA") = "Converte string inicial, YYYYMM (ex.201204) para DATE (dd/mm/yyyy)"
        dRow.Item("COLUNA") = "'#dtl1#'"
        dt2.Rows.Add(dRow)
        dRow = dt2.NewRow()
        dRow.Item("TABELA") = "Converte string final, YYYYMM (ex.201204) para DATE (dd/mm/yyyy)"
        dRow.Item("COLUNA") = "'#dtl2#'"
        dt2.Rows.Add(dRow)
        dRow = dt2.NewRow()
        dRow.Item("TABELA") = "Converte data inicial para formato DDMMAAAA"
        dRow.Item("COLUNA") = "'#dt1c#'"
        dt2.Rows.Add(dRow)
        dRow = dt2.NewRow()
        dRow.Item("TABELA") = "Converte data final para formato DDMMAAAA"
        dRow.Item("COLUNA") = "'#dt2c#'"
        dt2.Rows.Add(dRow)
        dRow = dt2.NewRow()
        dRow.Item("TABELA") = "1o Filtro superior"
        dRow.Item("COLUNA") = "'#tfiltro#'"
        dt2.Rows.Add(dRow)
        dRow = dt2.NewRow()
        dRow.Item("TABELA") = "2o Filtro superior"
        dRow.Item("COLUNA") = "'#tfiltro2#'"
        dt2.Rows.Add(dRow)
        dRow = dt2.NewRow()
        dRow.Item("TABELA") = "3o Filtro superior"
        dRow.Item("COLUNA") = "'#tfiltro3#'"
        dt2.Rows.Add(dRow)
        dRow = dt2.NewRow()
        dRow.Item("TABELA") = "4o Filtro superior"
        dRow.Item("COLUNA") = "'#tfiltro4#'"
        dt2.Rows.Add(dRow)
        dRow = dt2.NewRow()
        dRow.Item("TABELA") = "5o Filtro superior"
        dRow.Item("COLUNA") = "'#tfiltro5#'"
        dt2.Rows.Add(dRow)
        dRow = dt2.NewRow()
        dRow.Item("TABELA") = "Descrição/Conteudo do Filtro"
        ' This COLUNA holds example text naming two tokens, so inserting it copies the whole
        ' string, including "ou" and the trailing dots.
        dRow.Item("COLUNA") = "'#tfiltro_list#' ou '#tfiltro2_list#'.."
        dt2.Rows.Add(dRow)
        dRow = dt2.NewRow()
        dRow.Item("TABELA") = "Grid: acessar linha clicada"
        dRow.Item("COLUNA") = "'#detalhes#'"
        dt2.Rows.Add(dRow)
        dRow = dt2.NewRow()
        dRow.Item("TABELA") = "Grid: acessar linha a linha"
        dRow.Item("COLUNA") = "'#linha#'"
        dt2.Rows.Add(dRow)
        dRow = dt2.NewRow()
        dRow.Item("TABELA") = "Retorna dias uteis do mes e ano informados"
        dRow.Item("COLUNA") = "'#diasuteis-Select month(mm)-year(yyyy) from ...#'"
        dt2.Rows.Add(dRow)
        dRow = dt2.NewRow()
        dRow.Item("TABELA") = "Retorna dias uteis até a data, do mes, ano e data informados"
        dRow.Item("COLUNA") = "'#diasuteis-Select month(mm)-year(yyyy)-day(dd) from ...#'"
        dt2.Rows.Add(dRow)
        dRow = dt2.NewRow()
        dRow.Item("TABELA") = "Retorna o login utilizado"
        dRow.Item("COLUNA") = "'#login#'"
        dt2.Rows.Add(dRow)
        dRow = dt2.NewRow()
        dRow.Item("TABELA") = "Retorna a senha utilizada"
        dRow.Item("COLUNA") = "'#senha#'"
        dt2.Rows.Add(dRow)
        dRow = dt2.NewRow()
        dRow.Item("TABELA") = "Retorna o conteudo do parametro wher/wher2/wher3 passado na chamada ou tela de configuracoes"
        dRow.Item("COLUNA") = "'#wher#' ou '#wher2#' ou '#wher3#'"
        dt2.Rows.Add(dRow)
        DataGridView1.DataSource = dt2
        ' Clears any result grid binding so no earlier output shows before the first run.
        DataGridView2.DataSource = Nothing

        ' The reference grid takes the editor's width, and its columns are then fixed at 300 and
        ' 250 pixels.
        Me.DataGridView1.Width = Me.TextBox1.Width
        Me.DataGridView1.Columns(0).Width = 300
        Me.DataGridView1.Columns(1).Width = 250

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim strQuery As String = TextBox1.Text
            ' The text shown in txt is the transformed query, not the raw editor text, and that
            ' transformed text is what gets executed.
            txt.Text = form1.repc(form1.repq(strQuery), "", Nothing, Nothing)

            If Trim(conexao) = "" Then
                conexao = xstring("")
            End If

            ' A temporary TextBox carries the query because ExecutaSQLDataTable takes a TextBox
            ' rather than a string.
            Dim TextBo As New TextBox()
            TextBo.Text = txt.Text
            Dim dt3 As System.Data.DataTable = form1.ExecutaSQLDataTable(TextBo, conexao, tipo2, False, "")
            ' Trim turns the integer count into text, so 12 rows gives "Query executada: 12 linhas
            ' retornadas.".
            LabelControl4.Text = "Query executada: " & Trim(dt3.Rows.Count) & " linhas retornadas."
            DataGridView2.DataSource = dt3
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message())
        End Try
    End Sub

    Private Sub SalvarEDairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarEDairToolStripMenuItem.Click
        ' The caller reads Tag after Close to get the saved query text.
        Me.Tag = TextBox1.Text
        Me.Close()
    End Sub

    Private Sub SairSemSalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairSemSalvarToolStripMenuItem.Click
        ' An empty Tag tells the caller there is nothing to save.
        Me.Tag = ""
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick
        ' Cells(1) is the COLUNA value of the row holding the current cell. After the insert the
        ' caret goes back to pos, which puts it in front of the inserted token. For example, with
        ' the caret at 7 in "SELECT  FROM", the token starts at 7 and the caret stays there.
        Dim pos As Integer = TextBox1.SelectionStart

        TextBox1.Text = TextBox1.Text.Insert(pos, DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(1).Value)

        TextBox1.Focus()
        TextBox1.Select(pos, 0)
    End Sub

    ''' <summary>
    ''' Reads three keys from the projeto section of the INI file at sPath, and applies each one
    ''' only when it has a value.
    ''' </summary>
    Public Sub qfonte()
        Dim f As System.Drawing.Font
        f = form1.FontFromString(INI.INIRead(sPath, projeto, "query_fonte", "", False, False))
        ' The font is applied only when FontFromString returns an object, so an empty or
        ' unparsable entry keeps the designer font.
        If f IsNot Nothing Then
            TextBox1.Font = f
        End If

        Dim f2 As String
        f2 = INI.INIRead(sPath, projeto, "query_fonte_fundo", "", False, False)
        If f2 <> "" Then
            ' The background is tried first as an integer ARGB value such as "-1". If CInt fails,
            ' it is tried as a color name such as "White", and a failure there is ignored.
            Try
                TextBox1.BackColor = Color.FromArgb(CInt(f2))
            Catch
                Try
                    TextBox1.BackColor = Color.FromName(f2)
                Catch ex As Exception
                End Try
            End Try

        End If
        ' The text color accepts only an integer ARGB value; there is no name fallback, and a
        ' non-numeric entry leaves the color unchanged.
        f2 = INI.INIRead(sPath, projeto, "query_fonte_letras", "", False, False)
        If f2 <> "" Then
            Try
                TextBox1.ForeColor = System.Drawing.Color.FromArgb(CInt(f2))
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub ExportarParaXlsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarParaXlsToolStripMenuItem.Click
        ' ggrid is shared state read by the exporters, so it must point at the result grid before
        ' each export call.
        ggrid = DataGridView2
        form1.ExportToTXT(ggrid, "")
    End Sub

    Private Sub ExportarParaExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarParaExcelToolStripMenuItem.Click
        ' Same order as above: set ggrid first, then export DataGridView2 through ExportToExcel.
        ggrid = DataGridView2
        form1.ExportToExcel(ggrid, "")
    End Sub
End Class
