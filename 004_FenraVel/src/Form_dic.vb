' Provides a query-editing dialog. Load seeds TextBox1 from Me.Tag. Picking a ListBox1 entry fills
' DataGridView1 with tokens or column names, and double-clicking a row inserts its second cell at
' the caret. Button1 runs the text and shows the rows in DataGridView2. The two close menu items
' write the outcome back to Me.Tag, which the caller reads after the form closes. Each query goes
' through form1.ExecutaSQLDataTable with the shared conexao and tipo2 fields, and conexao is
' filled from xstring("") when it is blank.
Imports System.IO

Public Class Form_dic
    ''' <summary>
    ''' Connection string used by every ExecutaSQLDataTable call here. When blank it is replaced on
    ''' first use by xstring(""), so a caller can set it before showing the form to target another
    ''' connection.
    ''' </summary>
    Public conexao As String = ""
    ''' <summary>
    ''' Passed unchanged as the third argument to each ExecutaSQLDataTable call in this form.
    ''' </summary>
    Public tipo2 As String = ""
    Private Sub Form_dic_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Text = form1.Text
            Me.Icon = form1.Icon
            AutoScroll = True
            manual_translate(Me, "projeto")
            tutorial(MenuStrip1, "projeto")
            idioma(Me, "projeto")

            TextBox1.Text = ""

            ' Tag carries the incoming query and is cleared once read. If the form closes without
            ' either menu item, Tag therefore stays empty, the same as discarding.
            If Me.Tag <> "" Then
                TextBox1.Text = Me.Tag
                Me.Tag = ""
            End If

            ListBox1.Items.Clear()
            ' The list starts with one entry. ListBox1_SelectedIndexChanged passes the selected
            ' item through acha_idioma again and compares it with this same key to pick its
            ' branch.
            ListBox1.Items.Add(acha_idioma("*PeriodosFenraVel", Nothing, 0))

            qfonte()

        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.Message)
        End Try
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.SelectedItem IsNot Nothing Then
            ' Three branches: a fixed token catalogue, entries read from tabpage layout INI files,
            ' or, for anything else, the item is used as a table name whose columns are queried.
            If acha_idioma(ListBox1.SelectedItem, Nothing, 0) = "*PeriodosFenraVel" Then



                ' Each row pairs a description (TABELA) with the text to insert (COLUNA). Only the
                ' COLUNA cell is copied on double-click, so the surrounding single quotes go into
                ' the query too.
                Dim dt As New DataTable
                dt.Columns.Clear()
                dt.Columns.Add("TABELA")
                dt.Columns.Add("COLUNA")
                Dim newRow As DataRow = dt.NewRow()
                newRow("TABELA") = "Data Inicial (dd/mm/yyyy)"
                newRow("COLUNA") = "'#dt1#'"
                dt.Rows.Add(newRow)


                newRow = dt.NewRow()
                newRow("TABELA") = "Data Final (dd/mm/yyyy)"
                newRow("COLUNA") = "'#dt2#'"
                dt.Rows.Add(newRow)

                newRow = dt.NewRow()
                newRow("TABELA") = "Data Inicial (yyyymmdd)"
                newRow("COLUNA") = "'#dt1s#'"
                dt.Rows.Add(newRow)


                newRow = dt.NewRow()
                newRow("TABELA") = "Data Final (yyyymmdd)"
                newRow("COLUNA") = "'#dt2s#'"
                dt.Rows.Add(newRow)


                newRow = dt.NewRow()
                newRow("TABELA") = "1o dia da Data Inicial (dd/mm/yyyy)"
                newRow("COLUNA") = "'#dt_inicio#'"
                dt.Rows.Add(newRow)


                newRow = dt.NewRow()
                newRow("TABELA") = "1o dia da Data Inicial (yyyymmdd)"
                newRow("COLUNA") = "'#dt_inicios#'"
                dt.Rows.Add(newRow)


                newRow = dt.NewRow()
                newRow("TABELA") = "Último dia da Data Inicial (dd/mm/yyyy)"
                newRow("COLUNA") = "'#dt_fim#'"
                dt.Rows.Add(newRow)


                newRow = dt.NewRow()
                newRow("TABELA") = "Último dia da Data Inicial (yyyymmdd)"
                newRow("COLUNA") = "'#dt_fims#'"
                dt.Rows.Add(newRow)


                newRow = dt.NewRow()
                newRow("TABELA") = "Mes da primeira data (se estiver em formato DATE)"
                newRow("COLUNA") = "'#mes#'"
                dt.Rows.Add(newRow)

                newRow = dt.NewRow()
                newRow("TABELA") = "Dia Inicial do ano da primeira data (se estiver em formato DATE)"
                newRow("COLUNA") = "'#anoatual#'"
                dt.Rows.Add(newRow)

                newRow = dt.NewRow()
                newRow("TABELA") = "Converte string inicial, YYYYMM (ex.201204) para DATE (dd/mm/yyyy)"
                newRow("COLUNA") = "'#dtl1#'"
                dt.Rows.Add(newRow)

                newRow = dt.NewRow()
                newRow("TABELA") = "Converte string final, YYYYMM (ex.201204) para DATE (dd/mm/yyyy)"
                newRow("COLUNA") = "'#dtl2#'"
                dt.Rows.Add(newRow)

                newRow = dt.NewRow()
                newRow("TABELA") = "Converte data inicial para formato DDMMAAAA"
                newRow("COLUNA") = "'#dt1c#'"
                dt.Rows.Add(newRow)

                newRow = dt.NewRow()
                newRow("TABELA") = "Converte data final para formato DDMMAAAA"
                newRow("COLUNA") = "'#dt2c#'"
                dt.Rows.Add(newRow)

                newRow = dt.NewRow()
                newRow("TABELA") = "1o Filtro superior"
                newRow("COLUNA") = "'#tfiltro#'"
                dt.Rows.Add(newRow)

                newRow = dt.NewRow()
                newRow("TABELA") = "2o Filtro superior"
                newRow("COLUNA") = "'#tfiltro2#'"
                dt.Rows.Add(newRow)

                newRow = dt.NewRow()
                newRow("TABELA") = "3o Filtro superior"
                newRow("COLUNA") = "'#tfiltro3#'"
                dt.Rows.Add(newRow)

                newRow = dt.NewRow()
                newRow("TABELA") = "4o Filtro superior"
                newRow("COLUNA") = "'#tfiltro4#'"
                dt.Rows.Add(newRow)

                newRow = dt.NewRow()
                newRow("TABELA") = "5o Filtro superior"
                newRow("COLUNA") = "'#tfiltro5#'"
                dt.Rows.Add(newRow)

                newRow = dt.NewRow()
                newRow("TABELA") = "Descrição/Conteudo do Filtro"
                ' This COLUNA holds two alternative tokens plus trailing dots, and the whole
                ' string is inserted as is.
                newRow("COLUNA") = "'#tfiltro_list#' ou '#tfiltro2_list#'.."
                dt.Rows.Add(newRow)

                newRow = dt.NewRow()
                newRow("TABELA") = "Grid: acessar linha clicada"
                newRow("COLUNA") = "'#detalhes#'"
                dt.Rows.Add(newRow)

                newRow = dt.NewRow()
                newRow("TABELA") = "Grid: acessar linha a linha"
                newRow("COLUNA") = "'#linha#'"
                dt.Rows.Add(newRow)

                newRow = dt.NewRow()
                newRow("TABELA") = "Retorna dias uteis do mes e ano informados"
                newRow("COLUNA") = "'#diasuteis-Select month(mm)-year(yyyy) from ...#'"
                dt.Rows.Add(newRow)

                newRow = dt.NewRow()
                newRow("TABELA") = "Retorna dias uteis até a data, do mes, ano e data informados"
                newRow("COLUNA") = "'#diasuteis-Select month(mm)-year(yyyy)-day(dd) from ...#'"
                dt.Rows.Add(newRow)

                newRow = dt.NewRow()
                newRow("TABELA") = "Retorna o login utilizado"
                newRow("COLUNA") = "'#login#'"
                dt.Rows.Add(newRow)

                newRow = dt.NewRow()
                newRow("TABELA") = "Retorna a senha utilizada"
                newRow("COLUNA") = "'#senha#'"
                dt.Rows.Add(newRow)

                newRow = dt.NewRow()
                newRow("TABELA") = "Retorna o conteudo do parametro wher/wher2/wher3 passado na chamada ou tela de configuracoes"
                newRow("COLUNA") = "'#wher#' ou '#wher2#' ou '#wher3#'"
                dt.Rows.Add(newRow)

                ' The result grid is cleared so old query output does not sit beside the new list.
                ' The widths set next are overwritten by the common sizing after the If block.
                DataGridView1.DataSource = dt
                DataGridView2.DataSource = Nothing
                DataGridView1.Width = TextBox1.Width
                DataGridView1.Columns(0).Width = 300
                DataGridView1.Columns(1).Width = 250

            ElseIf acha_idioma(ListBox1.SelectedItem, Nothing, 0) = "*ObjetosFenraVel" Then


                Dim dt As New DataTable
                dt.Columns.Clear()
                dt.Columns.Add("TABELA")
                dt.Columns.Add("COLUNA")


                ' Val gives 0 for an empty or non-numeric setting, so the loop does not run and
                ' the grid receives an empty table.
                Dim tp As String = INI.INIRead(pconfig, projeto, "tabpages", "", False, False)
                Try

                    Dim linha As String
                    Dim fim As Integer
                    Dim secao As String

                    For x As Integer = 1 To Val(tp)
                        Dim arquivo_ini As String = ""

                        ' Trim turns the Integer into text. For x = 2 the path ends in
                        ' \ini\tabpage2\layout.ini. A missing file is skipped silently.
                        arquivo_ini = pastaprojeto & "\" & pasta & "\ini\tabpage" & Trim(x) & "\layout.ini"

                        If System.IO.File.Exists(pastaprojeto & "\" & pasta & "\ini\tabpage" & Trim(x) & "\layout.ini") Then

                            Using objReader As StreamReader = System.IO.File.OpenText(arquivo_ini)
                            While objReader.Peek <> -1

                                linha = objReader.ReadLine
                                ' Takes the text between the brackets: for "[grid1]", fim = 7 and
                                ' Mid(linha, 2, 5) gives "grid1". A line that starts with "[" but
                                ' lacks "]" gives a negative length. Mid then throws, and the
                                ' outer Catch ends the whole listing with a message.
                                If Mid(linha, 1, 1) = "[" Then
                                    fim = InStr(linha, "]")
                                    secao = Trim(Mid(linha, 2, fim - 2))

                                    ' Only sections with a non-blank value key are listed. For
                                    ' section grid1 in tabpage2, COLUNA becomes "/tabpage2/grid1"
                                    ' and TABELA holds that section's text key.
                                    If Trim(INI.INIRead(arquivo_ini, secao, "value", "", False, False)) <> "" Then


                                        Dim newRow As DataRow = dt.NewRow()
                                        newRow("COLUNA") = "/tabpage" & Trim(x) & "/" & Trim(secao)

                                        newRow("TABELA") = Trim(INI.INIRead(arquivo_ini, secao, "text", "", False, False))


                                        dt.Rows.Add(newRow)
                                    End If
                                End If
                            End While
                            objReader.Close()
                            End Using

                        End If
                    Next


                    DataGridView1.DataSource = dt
                    DataGridView2.DataSource = Nothing


                Catch ex As Exception
                    MessageBox.Show(ActiveForm, ex.Message)
                End Try

            Else

                ' Reads the SQL Server catalogue views SYSOBJECTS and SYSCOLUMNS, where XTYPE 'U'
                ' limits the match to user tables. Single quotes in the name are doubled so that
                ' it stays inside the string literal.
                Dim sql As String = "SELECT TABELAS.NAME AS TABELA, COLUNAS.NAME AS COLUNA " & _
                " FROM SYSOBJECTS TABELAS INNER JOIN SYSCOLUMNS COLUNAS ON (TABELAS.ID = COLUNAS.ID) " & _
                " WHERE TABELAS.XTYPE = 'U' /*'U' = TABELAS*/ and TABELAS.NAME='" & Replace(acha_idioma(ListBox1.SelectedItem, Nothing, 0), "'", "''") & "'" & _
                " ORDER BY TABELAS.NAME"

                Try
                    If Trim(conexao) = "" Then conexao = xstring("")
                    ' ExecutaSQLDataTable takes a TextBox rather than a string, so the SQL is
                    ' wrapped in a temporary one.
                    Dim tx As New TextBox
                    tx.Text = sql
                    Dim dtquery As DataTable = form1.ExecutaSQLDataTable(tx, conexao, tipo2, False, "", "")
                    DataGridView1.DataSource = dtquery
                    DataGridView2.DataSource = Nothing
                Catch ex As Exception
                    MessageBox.Show(ActiveForm, ex.Message)
                End Try
            End If

            ' Runs after every branch, so these widths win over earlier ones. It requires
            ' DataGridView1 to have at least two columns at this point, and it is outside any Try.
            DataGridView1.Columns(0).Width = 350
            DataGridView1.Columns(1).Width = 400
            DataGridView1.Width = TextBox1.Width

        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try

            Dim strSQL As String = TextBox1.Text

            ' The text passes through form1.repq and then form1.repc, and that result is what runs
            ' and what shows in txt. TextBox1 keeps the untransformed text, which is what saving
            ' returns.
            txt.Text = form1.repc(form1.repq(strSQL), "", Nothing, Nothing)

            If Trim(conexao) = "" Then conexao = xstring("")
            Dim tx As New TextBox
            tx.Text = txt.Text
            Dim dtquery As DataTable = form1.ExecutaSQLDataTable(tx, conexao, tipo2, False, "", "")
            ' Trim converts the Integer row count to text for the label.
            LabelControl4.Text = "Query executada: " & Trim(dtquery.Rows.Count) & " linhas retornadas."
            DataGridView2.DataSource = dtquery
        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.Message)
        End Try
    End Sub

    Private Sub SalvarEDairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarEDairToolStripMenuItem.Click
        ' A non-empty Tag after closing tells the caller to take the edited query.
        Me.Tag = TextBox1.Text
        Me.Close()
    End Sub

    Private Sub SairSemSalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairSemSalvarToolStripMenuItem.Click
        ' Empty Tag means discard, matching the state Load leaves when nothing is saved.
        Me.Tag = ""
        Me.Close()
    End Sub

    Private Sub FacilitadorDeQuerysToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FacilitadorDeQuerysToolStripMenuItem.Click
        Try

            ' Shown modally, and any exception it raises is ignored without a message.
            feditor.ShowDialog()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView1_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick
        ' Setting Text resets the caret, so the position is captured first and restored after the
        ' insert. With the caret at 7 in "SELECT  FROM t", the token lands at index 7 and the
        ' caret returns to 7, just before the inserted text.
        Dim istart As Integer = TextBox1.SelectionStart
        ' Uses the row of CurrentCell and its second cell (COLUNA), not the clicked column, so
        ' double-clicking a description still inserts the token.
        TextBox1.Text = TextBox1.Text.Insert(istart, DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(1).Value)
        TextBox1.Focus()
        TextBox1.Select(istart, 0)

    End Sub

    Sub qfonte()

        ' Settings come from the sPath INI under the projeto section. The font changes only when
        ' FontFromString returns something.
        Dim f As Font = form1.FontFromString(INI.INIRead(sPath, projeto, "query_fonte", "", False, False))
        If f IsNot Nothing Then TextBox1.Font = f

        Dim corfundo As String = INI.INIRead(sPath, projeto, "query_fonte_fundo", "", False, False)
        If corfundo <> "" Then
            Try
                ' The string is converted to Integer for FromArgb, so "-16777216" yields opaque
                ' black. A non-numeric value such as "LightYellow" fails that conversion and falls
                ' back to Color.FromName. Any failure there is ignored and the default colour
                ' stays.
                TextBox1.BackColor = Color.FromArgb(corfundo)
            Catch ex As Exception
                Try
                    TextBox1.BackColor = Color.FromName(corfundo)
                Catch ex2 As Exception

                End Try
            End Try

        End If
        ' The text colour accepts only the numeric form and has no fallback by name. A bad value
        ' is ignored.
        corfundo = INI.INIRead(sPath, projeto, "query_fonte_letras", "", False, False)
        If corfundo <> "" Then
            Try
                TextBox1.ForeColor = Color.FromArgb(corfundo)
            Catch ex As Exception

            End Try

        End If
    End Sub

    Private Sub ExportarParaXlsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarParaXlsToolStripMenuItem.Click
        ' ggrid is set to the result grid before the export call, so the query output, not the
        ' token or column list, is exported.
        ggrid = DataGridView2
        form1.ExportToTXT(ggrid, "")
    End Sub

    Private Sub ExportarParaExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarParaExcelToolStripMenuItem.Click
        ' Same preparation as the other export item: ggrid must point at DataGridView2 before
        ' form1's export routine runs.
        ggrid = DataGridView2
        form1.ExportToExcel(ggrid, "")
    End Sub
End Class
