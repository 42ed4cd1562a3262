' Provides a query editor: TextBox1 holds SQL text, and ListBox1 picks a reference list for
' DataGridView1, which is either fixed date and filter tokens, objects read from the project's tab
' page layout.ini files, or the columns of a database table. Double-clicking a reference row
' inserts its COLUNA value at the caret. The run button sends the text through form1 and shows the
' result in DataGridView2, which the export menus use. Tag carries the query in on load and back
' out on close, and conexao is filled from form1 the first time either database path runs with it
' blank.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.Data
Imports DevExpress.XtraEditors

Public Class Form_dic
    ''' <summary>
    ''' Connection string shared by the table lookup and the run button; once filled from
    ''' form1.xstring("") it is reused for the life of the form.
    ''' </summary>
    Public conexao As String = ""
    ''' <summary>
    ''' Passed unchanged to every ExecutaSQLDataTable call; nothing in this form assigns it.
    ''' </summary>
    Public tipo2 As String = ""

    Private Sub Form_dic_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The window title and icon are copied from form1, so they match the main window.
            Me.Text = form1.Text
            Me.Icon = form1.Icon
            Me.AutoScroll = True
            manual_translate(Me, "projeto")
            tutorial(MenuStrip1, "projeto")
            idioma(Me, "projeto")
            TextBox1.Text = ""
            ' Tag is cleared after it is read, so closing the window by any path other than the
            ' save item leaves Tag empty for the caller.
            If Me.Tag <> "" Then
                TextBox1.Text = Me.Tag
                Me.Tag = ""
            End If
            ' Only this one entry is added here.
            ListBox1.Items.Clear()
            ' SelectedIndexChanged compares items after the same acha_idioma call, so this key
            ' must match the "*PeriodosFenraVel" check there.
            ListBox1.Items.Add(acha_idioma("*PeriodosFenraVel", Nothing, 0))
            ' Font and colors are applied last, after the translation calls at 16–18.
            qfonte()
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
    End Sub


    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim dr As DataRow
        If ListBox1.SelectedItem IsNot Nothing Then
            ' Three cases: the fixed placeholder list, the "*ObjetosFenraVel" page objects, and
            ' anything else taken as a database table name.
            If acha_idioma(ListBox1.SelectedItem, Nothing, 0) = "*PeriodosFenraVel" Then
                ' Every branch builds a two-column table of TABELA and COLUNA, because the
                ' double-click handler always inserts column 1. Here TABELA is a description and
                ' COLUNA is the token text, wrapped in single quotes so it sits in the SQL as a
                ' string literal.
                Dim DT As New DataTable
                DT.Columns.Clear()
                DT.Columns.Add("TABELA")
                DT.Columns.Add("COLUNA")
                dr = DT.NewRow
                dr("TABELA") = "Data Inicial (dd/mm/yyyy)"
                dr("COLUNA") = "'#dt1#'"
                DT.Rows.Add(dr)
                dr = DT.NewRow
                dr("TABELA") = "Data Final (dd/mm/yyyy)"
                dr("COLUNA") = "'#dt2#'"
                DT.Rows.Add(dr)
                dr = DT.NewRow
                dr("TABELA") = "Data Inicial (yyyymmdd)"
                dr("COLUNA") = "'#dt1s#'"
                DT.Rows.Add(dr)
                dr = DT.NewRow
                dr("TABELA") = "Data Final (yyyymmdd)"
                dr("COLUNA") = "'#dt2s#'"
                DT.Rows.Add(dr)
                dr = DT.NewRow
                dr("TABELA") = "1o dia da Data Inicial (dd/mm/yyyy)"
                dr("COLUNA") = "'#dt_inicio#'"
                DT.Rows.Add(dr)
                dr = DT.NewRow
                dr("TABELA") = "1o dia da Data Inicial (yyyymmdd)"
                dr("COLUNA") = "'#dt_inicios#'"
                DT.Rows.Add(dr)
                dr = DT.NewRow
                dr("TABELA") = "Último dia da Data Inicial (dd/mm/yyyy)"
                dr("COLUNA") = "'#dt_fim#'"
                DT.Rows.Add(dr)
                dr = DT.NewRow
                dr("TABELA") = "Último dia da Data Inicial (yyyymmdd)"
                dr("COLUNA") = "'#dt_fims#'"
                DT.Rows.Add(dr)
                dr = DT.NewRow
                dr("TABELA") = "Mes da primeira data (se estiver em formato DATE)"
                dr("COLUNA") = "'#mes#'"
                DT.Rows.Add(dr)
                dr = DT.NewRow
                dr("TABELA") = "Dia Inicial do ano da primeira data (se estiver em formato DATE)"
                dr("COLUNA") = "'#anoatual#'"
                DT.Rows.Add(dr)
                dr = DT.NewRow
                dr("TABELA") = "Converte string inicial, YYYYMM (ex.201204) para DATE (dd/mm/yyyy)"
                dr("COLUNA") = "'#dtl1#'"
                DT.Rows.Add(dr)
                dr = DT.NewRow
                dr("TABELA") = "Converte string final, YYYYMM (ex.201204) para DATE (dd/mm/yyyy)"
                dr("COLUNA") = "'#dtl2#'"
                DT.Rows.Add(dr)
                dr = DT.NewRow
                dr("TABELA") = "Converte data inicial para formato DDMMAAAA"
                dr("COLUNA") = "'#dt1c#'"
                DT.Rows.Add(dr)
                dr = DT.NewRow
                dr("TABELA") = "Converte data final para formato DDMMAAAA"
                dr("COLUNA") = "'#dt2c#'"
                DT.Rows.Add(dr)
                dr = DT.NewRow
                dr("TABELA") = "1o Filtro superior"
                dr("COLUNA") = "'#tfiltro#'"
                DT.Rows.Add(dr)
                dr = DT.NewRow
                dr("TABELA") = "2o Filtro superior"
                dr("COLUNA") = "'#tfiltro2#'"
                DT.Rows.Add(dr)
                dr = DT.NewRow
                dr("TABELA") = "3o Filtro superior"
                dr("COLUNA") = "'#tfiltro3#'"
                DT.Rows.Add(dr)
                dr = DT.NewRow
                dr("TABELA") = "4o Filtro superior"
                dr("COLUNA") = "'#tfiltro4#'"
                DT.Rows.Add(dr)
                dr = DT.NewRow
                dr("TABELA") = "5o Filtro superior"
                dr("COLUNA") = "'#tfiltro5#'"
                DT.Rows.Add(dr)
                dr = DT.NewRow
                dr("TABELA") = "Descrição/Conteudo do Filtro"
                dr("COLUNA") = "'#tfiltro_list#' ou '#tfiltro2_list#'.."
                DT.Rows.Add(dr)
                dr = DT.NewRow
                dr("TABELA") = "Grid: acessar linha clicada"
                dr("COLUNA") = "'#detalhes#'"
                DT.Rows.Add(dr)
                dr = DT.NewRow
                dr("TABELA") = "Grid: acessar linha a linha"
                dr("COLUNA") = "'#linha#'"
                DT.Rows.Add(dr)
                dr = DT.NewRow
                dr("TABELA") = "Retorna dias uteis do mes e ano informados"
                dr("COLUNA") = "'#diasuteis-Select month(mm)-year(yyyy) from ...#'"
                DT.Rows.Add(dr)
                dr = DT.NewRow
                dr("TABELA") = "Retorna dias uteis até a data, do mes, ano e data informados"
                dr("COLUNA") = "'#diasuteis-Select month(mm)-year(yyyy)-day(dd) from ...#'"
                DT.Rows.Add(dr)
                dr = DT.NewRow
                dr("TABELA") = "Retorna o login utilizado"
                dr("COLUNA") = "'#login#'"
                DT.Rows.Add(dr)
                dr = DT.NewRow
                dr("TABELA") = "Retorna a senha utilizada"
                dr("COLUNA") = "'#senha#'"
                DT.Rows.Add(dr)
                dr = DT.NewRow
                dr("TABELA") = "Retorna o conteudo do parametro wher/wher2/wher3 passado na chamada ou tela de configuracoes"
                dr("COLUNA") = "'#wher#' ou '#wher2#' ou '#wher3#'"
                DT.Rows.Add(dr)
                DataGridView1.DataSource = DT
                DataGridView2.DataSource = Nothing
                DataGridView1.Width = TextBox1.Width
                DataGridView1.Columns(0).Width = 300
                DataGridView1.Columns(1).Width = 250
            ElseIf acha_idioma(ListBox1.SelectedItem, Nothing, 0) = "*ObjetosFenraVel" Then
                Dim DT As New DataTable
                DT.Columns.Clear()
                DT.Columns.Add("TABELA")
                DT.Columns.Add("COLUNA")
                ' The tab page count comes from the project config. Val returns 0 for an empty or
                ' non-numeric value, so the loop does not run and the grid shows an empty table.
                Dim ini_pconfig As String = form1.pconfig()
                Dim tabpages As String = INI.INIRead(ini_pconfig, projeto, "tabpages", "", False, False)
                Dim linha As String
                Dim fim As Integer
                Dim res As String
                Dim arq As System.IO.StreamReader
                Dim psalvar As String
                Dim pacha_ini_p As Boolean = False
                Try
                    For ntab As Integer = 1 To Val(tabpages)
                        ' Example: ntab = 3 gives <pastaprojeto>\<pasta>\ini\tabpage3\layout.ini.
                        psalvar = form1.pastaprojeto + "\" + pasta + "\ini\tabpage" + Trim(ntab) + "\layout.ini"
                        ' Tab pages without a layout.ini are skipped without a message.
                        If System.IO.File.Exists(form1.pastaprojeto + "\" + pasta + "\ini\tabpage" + Trim(ntab) + "\layout.ini") Then
                            arq = System.IO.File.OpenText(psalvar)
                            Using arq
                            While arq.Peek <> -1
                                linha = arq.ReadLine()
                                ' Only section headers are used. For "[grid1]", InStr gives 7, and
                                ' Mid(linha, 2, 5) yields "grid1".
                                If Mid(linha, 1, 1) = "[" Then
                                    fim = InStr(linha, "]")
                                    ' If a line starts with "[" but has no "]", fim is 0 and Mid
                                    ' gets a negative length and throws. The Catch at 198 then
                                    ' shows the message, and DataGridView1 keeps its previous
                                    ' source.
                                    res = Trim(Mid(linha, 2, fim - 2))
                                    ' A section is listed only when its "value" key is non-blank.
                                    ' Its row gets the path "/tabpageN/section" as COLUNA and its
                                    ' "text" key as TABELA.
                                    If Trim(INI.INIRead(psalvar, res, "value", "", False, False)) <> "" Then
                                        dr = DT.NewRow
                                        dr("COLUNA") = "/tabpage" + Trim(ntab) + "/" + Trim(res)
                                        dr("TABELA") = Trim(INI.INIRead(psalvar, res, "text", "", False, False))
                                        DT.Rows.Add(dr)
                                    End If
                                End If
                            End While
                            arq.Close()
                            End Using
                        End If
                    Next

                    DataGridView1.DataSource = DT
                    DataGridView2.DataSource = Nothing
                Catch ex As Exception
                    MessageBox.Show(Form.ActiveForm, ex.Message)
                End Try
            Else
                ' Lists the columns of one user table (xtype 'U') from the SQL Server system
                ' views. Quotes in the name are doubled, so O'Brien becomes O''Brien inside the
                ' literal. The aliases TABELA and COLUNA match the other two branches.
                Dim query As String = "SELECT TABELAS.NAME AS TABELA, COLUNAS.NAME AS COLUNA " &
                                    " FROM SYSOBJECTS TABELAS INNER JOIN SYSCOLUMNS COLUNAS ON (TABELAS.ID = COLUNAS.ID)  " &
                                    "WHERE TABELAS.XTYPE = 'U' /*'U' = TABELAS*/ and TABELAS.NAME='" & Replace(acha_idioma(ListBox1.SelectedItem, Nothing, 0), "'", "''") & "' ORDER BY TABELAS.NAME"
                Try
                    ' Lazy fill of the shared connection. The run button repeats the same check,
                    ' so whichever runs first sets it.
                    If Trim(conexao) = "" Then
                        conexao = form1.xstring("")
                    End If
                    Dim dt2 As DataTable = form1.ExecutaSQLDataTable(query, conexao, tipo2, False, "")
                    DataGridView1.DataSource = dt2
                    DataGridView2.DataSource = Nothing
                Catch ex As Exception
                    MessageBox.Show(Form.ActiveForm, ex.Message)
                End Try
            End If
            ' All three sources give exactly two columns, so indexes 0 and 1 exist whenever a
            ' branch has set DataSource.
            DataGridView1.Columns(0).Width = 350
            DataGridView1.Columns(1).Width = 400
            DataGridView1.Width = TextBox1.Width
        End If
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim sql As String = TextBox1.Text
            ' The SQL goes through form1.repq, then form1.repc, and the result is shown in txt.
            ' That transformed text, not TextBox1, is what gets executed.
            txt.Text = form1.repc(form1.repq(sql), "", Nothing, Nothing)
            If Trim(conexao) = "" Then
                conexao = form1.xstring("")
            End If
            Dim dados As DataTable = form1.ExecutaSQLDataTable(txt.Text, conexao, tipo2, False, "")
            ' Trim turns the integer row count into its digit string for the label.
            LabelControl4.Text = "Query executada: " + Trim(dados.Rows.Count) + " linhas retornadas."
            ' The query results always go to DataGridView2, which the two export menus read.
            DataGridView2.DataSource = dados

        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
    End Sub

    Private Sub SalvarEDairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarEDairToolStripMenuItem.Click
        ' The caller reads the edited query from Tag after the form closes.
        Me.Tag = TextBox1.Text
        Me.Close()
    End Sub


    Private Sub SairSemSalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairSemSalvarToolStripMenuItem.Click
        ' An empty Tag means the caller gets no query back.
        Me.Tag = ""
        Me.Close()
    End Sub

    Private Sub FacilitadorDeQuerysToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FacilitadorDeQuerysToolStripMenuItem.Click
        Try
            ' Any exception from the dialog is swallowed, so this form stays open and unchanged.
            feditor.ShowDialog()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView1_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick
        ' The text goes in at the caret. The double-clicked cell is already the current cell, so
        ' CurrentCell.RowIndex is the clicked row. Column 1 is COLUNA in all three sources.
        Dim pos As Integer = TextBox1.SelectionStart
        TextBox1.Text = TextBox1.Text.Insert(pos, DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(1).Value)
        TextBox1.Focus()
        ' The caret is put back at pos, the start of the inserted text. For example, inserting
        ' "'#dt1#'" at position 7 leaves the caret at 7 with no selection.
        TextBox1.Select(pos, 0)
    End Sub
    ''' <summary>
    ''' Reads the editor font and colors from the settings file at form1.sPath, under the section
    ''' named by projeto. Each setting is applied only when it is present and usable.
    ''' </summary>
    Public Sub qfonte()
        Dim fonte As Font = form1.FontFromString(INI.INIRead(form1.sPath, projeto, "query_fonte", "", False, False))
        ' The font is applied only when FontFromString returns something, so an empty setting
        ' keeps the designer font.
        If fonte IsNot Nothing Then
            TextBox1.Font = fonte
        End If
        Dim f As String = ""
        f = INI.INIRead(form1.sPath, projeto, "query_fonte_fundo", "", False, False)
        If f <> "" Then
            Try
                ' A numeric string is converted to Integer as ARGB, so "-16777216" gives opaque
                ' black. A name such as "LightYellow" fails that conversion and is tried with
                ' Color.FromName instead.
                TextBox1.BackColor = Color.FromArgb(f)
            Catch ex As Exception
                Try
                    TextBox1.BackColor = Color.FromName(f)
                Catch e1 As Exception
                End Try
            End Try
        End If
        f = INI.INIRead(form1.sPath, projeto, "query_fonte_letras", "", False, False)
        If f <> "" Then
            Try
                ' The text color accepts only the numeric ARGB form; any other value is ignored
                ' and the current color stays.
                TextBox1.ForeColor = Color.FromArgb(f)
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub ExportarParaXlsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarParaXlsToolStripMenuItem.Click
        ' ggrid is set before each export so both exports act on the query results, not on the
        ' reference grid.
        ggrid = DataGridView2
        form1.ExportToTXT(ggrid, "")
    End Sub
    Private Sub ExportarParaExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarParaExcelToolStripMenuItem.Click
        ggrid = DataGridView2
        form1.ExportToExcel(ggrid, "")
    End Sub
End Class
