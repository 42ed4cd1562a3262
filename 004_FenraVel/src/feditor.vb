''' <summary>
''' Lets the user edit a project's query definitions in a grid, in one of three modes picked by
''' RadioButton1 to RadioButton3: tab layout fields (querys), spreadsheet cell queries (planilhas)
''' and named variables with their datasources (variaveis). Each loader builds a DataTable from
''' files under pastaprojeto and binds it to GridView1. The save menu writes the grid back to the
''' same files, choosing the format by the checked radio button, so the cell indexes used when
''' saving and in the query-builder handlers must match the column order each loader creates. Query
''' text for the current row goes to Form16_qbuilder through its Tag and comes back through Tag
''' after the dialog closes; an empty Tag leaves the cell unchanged. In variables mode, the link
''' column opens form_dashb to create or edit a datasource, run its query and store the query and
''' connection settings.
''' </summary>
Public Class feditor
    Private Sub feditor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = form1.Icon
        Me.Text = form1.Text
        GridView1.ContextMenuStrip = ContextMenuStrip1
        ' If this changes the checked state, RadioButton1_CheckedChanged also clears and loads the
        ' grid; querys is called below in either case, so the field list is shown on first open.
        RadioButton1.Checked = True
        ' The grid is kept 250 pixels shorter than the form to leave room for the controls around
        ' it; the Resize handler keeps the same margin.
        GridView1.Height = Me.Height - 250
        querys()
        Label7.Text = ""
    End Sub

    Private Sub feditor_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' For example, a 900 by 700 form gives a grid 800 wide and 450 tall.
        GridView1.Height = Me.Height - 250
        GridView1.Width = Me.Width - 100
    End Sub

    ''' <summary>
    ''' Saves the grid in the format of the current mode. Any exception shows its message and
    ''' returns before the success message, but rows written before the failure stay written.
    ''' </summary>
    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        Try
            ' Commits a cell that is still being edited, so its new text is in Value when the loop
            ' reads it.
            GridView1.EndEdit()
            If RadioButton1.Checked Then
                For y As Integer = 0 To GridView1.Rows.Count - 1
                    If GridView1.Rows(y).IsNewRow Then Continue For
                    ' Cell indexes follow the columns built by querys: 0 tabpage, 1 campo, 2
                    ' descr, 3 query, 4 querym. So tab holds the field (section) name, desc the
                    ' query text, ids the description and campo the stored value.
                    Dim tab As String = Trim(GridView1.Rows(y).Cells(1).Value)
                    Dim desc As String = Trim(GridView1.Rows(y).Cells(3).Value)
                    Dim ids As String = Trim(GridView1.Rows(y).Cells(2).Value)
                    Dim campo As String = Trim(GridView1.Rows(y).Cells(4).Value)

                    ' Each row goes to the layout.ini of its own tab folder, for example
                    ' ini\tabpage2\layout.ini under the project folder.
                    Dim arquivopath As String = pastaprojeto & "\" & pasta & "\ini\" & Trim(GridView1.Rows(y).Cells(0).Value) & "\layout.ini"
                    ' A stored value containing "_memo" points to a separate file, so the query
                    ' text is written there and the ini value is left pointing at it; for example
                    ' campo "q1_memo" writes the query to ini\tabpage2\q1.memo.
                    If InStr(LCase(campo), "_memo") > 0 Then
                        Dim arquivopath2 As String = pastaprojeto & "\" & pasta & "\ini\" & Trim(GridView1.Rows(y).Cells(0).Value) & "\" & Replace(campo, "_memo", ".memo")
                        ' Append is False, so the memo file is overwritten with the single line of
                        ' query text.
                        Dim SW As New IO.StreamWriter(arquivopath2, False)
                        SW.WriteLine(desc)
                        SW.Close()
                    Else
                        INIWrite(arquivopath, tab, "value", desc, False)
                    End If
                    ' The description is written to the id key whether or not the query went to a
                    ' memo file.
                    INIWrite(arquivopath, tab, "id", ids, False)
                Next
            ElseIf RadioButton2.Checked Then
                For y As Integer = 0 To GridView1.Rows.Count - 1
                    If GridView1.Rows(y).IsNewRow Then Continue For
                    ' Cell indexes follow the columns built by planilhas: 0 tabpage, 1 planilha, 2
                    ' linha, 3 coluna, 4 query, 5 conex. So tab is the sheet, desc the column, ids
                    ' the row, campo the query and campo2 the connection.
                    Dim tab As String = Trim(GridView1.Rows(y).Cells(1).Value)
                    Dim desc As String = Trim(GridView1.Rows(y).Cells(3).Value)
                    Dim ids As String = Trim(GridView1.Rows(y).Cells(2).Value)
                    Dim campo As String = Trim(GridView1.Rows(y).Cells(4).Value)
                    Dim campo2 As String = Trim(GridView1.Rows(y).Cells(5).Value)

                    Dim arquivopath As String = pastaprojeto & "\" & pasta & "\ini\" & Trim(GridView1.Rows(y).Cells(0).Value) & "\layout_" & tab & ".ini"
                    ' Keys take the form v_<column>_<row> and c_<column>_<row>, the form planilhas
                    ' parses; sheet Plan1, column B, row 5 writes v_B_5 and c_B_5 into section
                    ' Plan1 of layout_Plan1.ini in that tab's folder.
                    INIWrite(arquivopath, tab, "v_" & Trim(desc) & "_" & Trim(ids), Trim(campo), False)
                    INIWrite(arquivopath, tab, "c_" & Trim(desc) & "_" & Trim(ids), Trim(campo2), False)
                Next
            ElseIf RadioButton3.Checked Then
                ' The whole variables file is rewritten from the grid, since the writer is opened
                ' with append False.
                Dim SR1 As New System.IO.StreamWriter(pastaprojeto & "\TXTs\variaveis_" & projeto & ".txt", False)
                Try
                    ' The loop ends at Count - 2, so the last grid row is not read.
                    For y As Integer = 0 To GridView1.Rows.Count - 2
                        ' Cell indexes follow variaveis: 0 nome, 1 grupo, 2 datasource, 3 link.
                        ' Each line is written as name|datasource|group, for example
                        ' "vendas|ds1|g1", the field order variaveis reads back. Rows with a blank
                        ' name are dropped.
                        Dim campo As String = Trim(GridView1.Rows(y).Cells(0).Value)
                        Dim grupo As String = ""
                        Try
                            ' An empty cell holds DBNull, which Trim cannot convert; the empty
                            ' Catch then leaves grupo as "". The datasource cell uses
                            ' Convert.ToString, which gives "" for DBNull.
                            grupo = Trim(GridView1.Rows(y).Cells(1).Value)
                        Catch ex As Exception

                        End Try


                        If Trim(campo) <> "" Then
                            SR1.WriteLine(campo & "|" & Trim(Convert.ToString(GridView1.Rows(y).Cells(2).Value)) & "|" & grupo)
                        End If
                    Next
                Catch ex As Exception
                    ' Rethrows so the outer handler shows the message; the Finally still closes
                    ' the writer first.
                    Throw
                Finally
                    SR1.Close()
                End Try

            End If
        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.Message)
            Exit Sub
        End Try
        ' Reached only when no exception got to the outer Catch.
        MessageBox.Show(ActiveForm, "Dados gravados com sucesso.")
    End Sub

    ''' <summary>
    ''' Builds the field list from each tab's layout.ini. The tab count is the tabpages key of the
    ''' project's section in pconfig(); Val gives 0 for an empty or non-numeric value, so no tab is
    ''' read and the grid is empty. Sections with an empty value key are left out.
    ''' </summary>
    Sub querys()
        Dim DT As New DataTable
        DT.Columns.Add("tabpage", GetType(String))
        DT.Columns.Add("campo", GetType(String))
        DT.Columns.Add("descr", GetType(String))
        DT.Columns.Add("query", GetType(String))
        ' querym keeps the value as stored in the ini (possibly a memo reference), while query
        ' holds the text shown and edited; Save reads querym to decide where the text goes.
        DT.Columns.Add("querym", GetType(String))

        Dim tp As String = INIRead(pconfig(), projeto, "tabpages", "", False, False)

        Try
            Dim linha As String, var As String
            Dim I1 As Integer
            ' Tabs are numbered from 1, and folder names are "tabpage" plus the number, for
            ' example tabpage3.
            For i As Integer = 1 To Val(tp)
                Dim arquivopath1 As String = pastaprojeto & "\" & pasta & "\ini\" & "tabpage" & Trim(i) & "\layout.ini"
                If System.IO.File.Exists(arquivopath1) Then
                    Dim Sr As System.IO.StreamReader = System.IO.File.OpenText(arquivopath1)
                    Try
                    ' Only section headers are used from this scan; each key is then fetched with
                    ' INIRead for that section.
                    While Sr.Peek <> -1
                        linha = Sr.ReadLine
                        If Mid(linha, 1, 1) = "[" Then
                            ' For "[abc]", I1 = 5 and Mid(linha, 2, 3) gives "abc". A header
                            ' without "]" makes Mid throw, and the Catch then skips the rest of
                            ' that tab.
                            I1 = InStr(linha, "]")
                            var = Trim(Mid(linha, 2, I1 - 2))
                            If Trim(INIRead(arquivopath1, var, "value", "", False, False)) <> "" Then
                                Dim newrow As DataRow = DT.NewRow
                                newrow.Item("tabpage") = "tabpage" & Trim(i)
                                newrow.Item("campo") = Trim(var)
                                newrow.Item("descr") = Trim(INIRead(arquivopath1, var, "id", "", False, False))
                                Dim querym As String = Trim(INIRead(arquivopath1, var, "value", "", False, False))
                                newrow.Item("querym") = querym
                                ' A memo reference is loaded from its file with every line
                                ' prefixed by a space, so the lines "select a" and "from t" become
                                ' " select a from t".
                                If InStr(LCase(querym), "_memo") > 0 Then
                                    Dim arquivopath2 As String = pastaprojeto & "\" & pasta & "\ini\" & "Tabpage" & Trim(i) & "\" & Replace(querym, "_memo", ".memo")
                                    ' A missing memo file throws here; the tab's Catch shows the
                                    ' message and skips the rest of that tab, and the For goes on
                                    ' with the next tab.
                                    Dim s1 As New System.IO.StreamReader(arquivopath2)
                                    Dim query As String = ""
                                    While s1.Peek <> -1
                                        query = query & " " & s1.ReadLine
                                    End While
                                    s1.Close()
                                    newrow.Item("query") = query
                                Else
                                    newrow.Item("query") = querym
                                End If


                                DT.Rows.Add(newrow)
                            End If
                        End If
                    End While
                    Catch ex As Exception
                        MessageBox.Show(ActiveForm, ex.Message)
                    Finally
                        Sr.Close()
                    End Try

                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.Message)
        End Try

        ' Binding generates the grid columns in DataTable order, which the header and width
        ' settings below index into.
        GridView1.DataSource = DT
        GridView1.Columns(0).HeaderText = "Aba"
        GridView1.Columns(1).HeaderText = "Nome campo"
        GridView1.Columns(2).HeaderText = "Descrição"
        GridView1.Columns(3).HeaderText = "Query"
        GridView1.Columns(2).Width = 500
        GridView1.Columns(3).Width = 700
        GridView1.Columns(4).Width = 0
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        ' Columns are cleared when the button is checked or unchecked, but only the checked one
        ' reloads the grid.
        GridView1.Columns.Clear()
        If RadioButton1.Checked Then
            querys()
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        GridView1.Columns.Clear()
        If RadioButton2.Checked Then
            planilhas()
        End If
    End Sub

    ''' <summary>
    ''' Builds the list of spreadsheet cell queries. For each section of a tab's layout.ini, it
    ''' opens layout_&lt;section&gt;.ini in the same folder, skips its first line and reads the rest
    ''' as pairs of a v_ line (query) and a c_ line (connection), one grid row per pair.
    ''' </summary>
    Sub planilhas()
        Dim DT As New DataTable
        DT.Columns.Add("tabpage", GetType(String))
        DT.Columns.Add("planilha", GetType(String))
        DT.Columns.Add("linha", GetType(String))
        DT.Columns.Add("coluna", GetType(String))
        DT.Columns.Add("query", GetType(String))
        DT.Columns.Add("conex", GetType(String))

        Dim tp As String = INIRead(pconfig(), projeto, "tabpages", "", False, False)

        Try
            Dim linha As String, var As String
            Dim I1 As Integer
            For i As Integer = 1 To Val(tp)
                ' Missing tab folders or files are skipped without a message.
                Dim arquivopath1 As String = pastaprojeto & "\" & pasta & "\ini\" & "tabpage" & Trim(i) & "\layout.ini"
                If System.IO.File.Exists(arquivopath1) Then
                    Dim Sr As System.IO.StreamReader = System.IO.File.OpenText(arquivopath1)
                    Try
                    While Sr.Peek <> -1
                        linha = Sr.ReadLine
                        If Mid(linha, 1, 1) = "[" Then
                            I1 = InStr(linha, "]")
                            var = Trim(Mid(linha, 2, I1 - 2))
                            Dim arquivopath2 As String = pastaprojeto & "\" & pasta & "\ini\" & "tabpage" & Trim(i) & "\layout_" & var & ".ini"
                            If System.IO.File.Exists(arquivopath2) Then
                                Using SR2 As New System.IO.StreamReader(arquivopath2)
                                If SR2.Peek <> -1 Then		'Check to see if this is the end of the file.
                                    SR2.ReadLine()	'Read the first line of the file
                                End If
                                While SR2.Peek <> -1
                                    Dim query As String = ""
                                    Dim linha2 As String = ""
                                    Dim coluna2 As String = ""
                                    ' Lines are taken two at a time, in the order Save writes
                                    ' them. If the file ends after a v_ line, line2 is Nothing,
                                    ' InStr gives 0 and conex is set to "".
                                    Dim line As String = SR2.ReadLine	'Read the line into a variable.
                                    Dim line2 As String = SR2.ReadLine

                                    ' Keys have the form v_<column>_<row>; the search starts at
                                    ' position 3 to skip the prefix. For example, "v_B_5=..."
                                    ' gives a1 = 6, Mid(line, 3, 3) = "B_5", so the column is "B"
                                    ' and the row is "5". A key without "_" makes splitresult(1)
                                    ' throw, and the Catch then skips the rest of that tab.
                                    Dim a1 As Integer = InStr(3, line, "=")
                                    ' A line with no "=" after its prefix adds no row, and its
                                    ' partner line is discarded with it.
                                    If a1 > 0 Then
                                        Dim splitresult() As String = Split(Mid(Trim(line), 3, a1 - 3), "_")
                                        coluna2 = Trim(splitresult(0))
                                        linha2 = Trim(splitresult(1))

                                        ' The value is everything after the first "=", trimmed and
                                        ' passed through decifrar.
                                        Dim a2 As Integer = InStr(line, "=")
                                        query = decifrar(Trim(Mid(line, a2 + 1)))

                                        Dim newrow As DataRow = DT.NewRow
                                        newrow.Item("tabpage") = "tabpage" & Trim(i)
                                        newrow.Item("planilha") = Trim(var)
                                        newrow.Item("linha") = Trim(linha2)
                                        newrow.Item("coluna") = Trim(coluna2)
                                        newrow.Item("query") = query

                                        a1 = InStr(line2, "=")
                                        If a1 > 0 Then
                                            line2 = decifrar(Mid(Trim(line2), a1 + 1))
                                            newrow.Item("conex") = line2
                                        Else
                                            newrow.Item("conex") = ""
                                        End If

                                        DT.Rows.Add(newrow)
                                    End If
                                End While
                                SR2.Close()
                                End Using
                            End If
                        End If
                    End While
                    Catch ex As Exception
                        MessageBox.Show(ActiveForm, ex.Message)
                    Finally
                        Sr.Close()
                    End Try
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.Message)
        End Try

        ' Header texts index the six generated columns, from tabpage (0) to conex (5).
        GridView1.DataSource = DT
        GridView1.Columns(0).HeaderText = "Aba"
        GridView1.Columns(1).HeaderText = "Planilha"
        GridView1.Columns(2).HeaderText = "Linha"
        GridView1.Columns(3).HeaderText = "Coluna"
        GridView1.Columns(4).HeaderText = "Query"
        GridView1.Columns(5).HeaderText = "Conexão (alternativa, opcional)"
        GridView1.Columns(4).Width = 600
        GridView1.Columns(5).Width = 600
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        variaveis()
    End Sub

    ''' <summary>
    ''' Loads variables from TXTs\variaveis_&lt;projeto&gt;.txt, one pipe-separated line each.
    ''' "vendas|ds1|g1" gives name vendas, datasource ds1 and group g1; a line of just "vendas"
    ''' gives an empty datasource and leaves the group DBNull. With no file, the grid shows only the
    ''' headers.
    ''' </summary>
    Sub variaveis()
        Dim DT As New DataTable
        DT.Columns.Add("nome", GetType(String))
        DT.Columns.Add("grupo", GetType(String))
        DT.Columns.Add("query", GetType(String))

        If System.IO.File.Exists(pastaprojeto & "\TXTs\variaveis_" & projeto & ".txt") Then
            Dim SR1 As System.IO.StreamReader = System.IO.File.OpenText(pastaprojeto & "\TXTs\variaveis_" & projeto & ".txt")
            While SR1.Peek <> -1
                Dim st1() As String = Split(SR1.ReadLine, "|")
                Dim nome As String = Trim(st1(0))
                Dim newrow As DataRow = DT.NewRow
                newrow.Item("nome") = Trim(nome)
                ' The datasource is taken from the second field and the group from the third.
                newrow.Item("query") = If(UBound(st1) >= 1, Trim(st1(1)), "")
                If UBound(st1) >= 2 Then
                    newrow.Item("grupo") = Trim(st1(2))
                End If
                DT.Rows.Add(newrow)
            End While

            SR1.Close()
        End If

        GridView1.DataSource = DT
        GridView1.Columns(0).HeaderText = "Nome variável"
        GridView1.Columns(1).HeaderText = "Grupo (opcional, ja deve existir)"
        GridView1.Columns(2).HeaderText = "Datasource"
        GridView1.Columns(2).Width = 400

        ' The link column is appended after the three data columns, so it is index 3, the index
        ' GridView1_CellContentClick checks; every cell shows the text "Novo datasource".
        Dim link As New DataGridViewLinkColumn
        link.HeaderText = "Novo Datasource"
        link.Name = "datasource"
        link.Text = "Novo datasource"
        link.UseColumnTextForLinkValue = True
        GridView1.Columns.Insert(GridView1.Columns.Count, link)
    End Sub

    Private Sub DicionárioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DicionárioToolStripMenuItem.Click
        ' Picks the query column of the current mode: 2 for variables, 4 for spreadsheets, 3 for
        ' fields.
        Dim col As Integer = If(RadioButton3.Checked, 2, If(RadioButton2.Checked, 4, 3))
        ' The current row's query goes to the builder through Tag, and whatever Tag holds after
        ' the modal dialog closes is written back unless it is empty.
        Form16_qbuilder.Tag = Trim(Convert.ToString(GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells(col).Value))
        Form16_qbuilder.ShowDialog()
        If Form16_qbuilder.Tag <> "" Then
            GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells(col).Value = Form16_qbuilder.Tag
        End If
    End Sub

    Private Sub GridView1_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridView1.CellContentDoubleClick
        If RadioButton3.Checked Then
            ' The datasource cell holds DBNull for a row typed in, so it is mapped to "" before
            ' being passed on.
            Form16_qbuilder.Tag = IIf(IsDBNull(GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells(2).Value), "", GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells(2).Value)
        ElseIf RadioButton2.Checked Then
            ' Spreadsheet mode passes the query column (4), field mode the query column (3),
            ' matching the columns written back after the dialog.
            Form16_qbuilder.Tag = Trim(GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells(4).Value)
        Else
            Form16_qbuilder.Tag = Trim(GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells(3).Value)
        End If


        ' The dialog is modal, so Tag is read only after the user closes it.
        Form16_qbuilder.ShowDialog()
        If RadioButton3.Checked Then
            If Form16_qbuilder.Tag <> "" Then
                GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells(2).Value = Form16_qbuilder.Tag
            End If
        ElseIf RadioButton2.Checked Then
            If Form16_qbuilder.Tag <> "" Then
                GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells(4).Value = Form16_qbuilder.Tag
            End If
        Else
            If Form16_qbuilder.Tag <> "" Then
                GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells(3).Value = Form16_qbuilder.Tag
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same Tag exchange with Form16_qbuilder as the cell double-click, started from the context
    ''' menu for the current row.
    ''' </summary>
    Private Sub QueryBuilderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QueryBuilderToolStripMenuItem.Click
        If RadioButton3.Checked Then
            Form16_qbuilder.Tag = Trim(Convert.ToString(GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells(2).Value))
        ElseIf RadioButton2.Checked Then
            Form16_qbuilder.Tag = Trim(GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells(4).Value)
        Else
            Form16_qbuilder.Tag = Trim(GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells(3).Value)
        End If

        Form16_qbuilder.ShowDialog()
        If RadioButton3.Checked Then
            If Form16_qbuilder.Tag <> "" Then
                GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells(2).Value = Form16_qbuilder.Tag
            End If
        ElseIf RadioButton2.Checked Then
            If Form16_qbuilder.Tag <> "" Then
                GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells(4).Value = Form16_qbuilder.Tag
            End If
        Else
            If Form16_qbuilder.Tag <> "" Then
                GridView1.Rows(GridView1.CurrentCell.RowIndex).Cells(3).Value = Form16_qbuilder.Tag
            End If
        End If
    End Sub

    ''' <summary>
    ''' In variables mode, a click on the link column opens form_dashb to create or edit the
    ''' datasource named in the row. The datasource's query and connections are read from
    ''' TXTs\&lt;name&gt;_&lt;projeto&gt;.txt and .ini, and the dialog repeats until its query
    ''' returns rows or the user gives up.
    ''' </summary>
    Private Sub GridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridView1.CellContentClick
        If RadioButton3.Checked Then
            If e.ColumnIndex = 3 Then
                Dim nomedatasource As Object = Convert.ToString(GridView1.Rows(e.RowIndex).Cells(2).Value)
                Dim n1 As Boolean = False
                ' The tab folder starts from form1's selected tab (index plus 1) and is replaced
                ' by acha_tabn(tabp.Text) when that gives a positive number; if the lookup throws,
                ' the default is kept.
                Dim tabpage As String = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)
                Try
                    Dim n2 As Integer = Trim(acha_tabn(tabp.Text))
                    If n2 > 0 Then
                        tabpage = "Tabpage" & Trim(n2)
                    End If
                Catch ex As Exception

                End Try
                Dim arquivopath As String = pastaprojeto & "\TXTs\" & nomedatasource & "_" & projeto & ".txt"

                Dim query As Object = String.Empty
                Dim conn As Object = String.Empty
                Dim nomeconn As Object = String.Empty
                Dim nomeconnw As Object = String.Empty
                Dim connw As Object = String.Empty
                Dim tp As Object = String.Empty
                form_dashb.textbox1.Text = nomedatasource
                ' No query file means a new datasource: n1 is set and both connections start from
                ' connstring(). An empty name is replaced with projeto in the dialog.
                If Not System.IO.File.Exists(arquivopath) Then
                    n1 = True
                    conn = connstring()
                    connw = connstring()
                    form_dashb.ComboBox1.Text = "Conexão do Projeto"
                    form_dashb.Text = "Novo Datasource"
                    If Trim(nomedatasource) = "" Then form_dashb.textbox1.Text = projeto
                    form_dashb.textbox5.Focus()
                Else
                    query = ""
                    Dim SR1 As System.IO.StreamReader = New System.IO.StreamReader(arquivopath)
                    While SR1.Peek <> -1	'Check to see if this is the end of the file.
                        ' Each line is read with a space before it and a space plus CRLF after it,
                        ' so the line breaks stay visible in the dialog.
                        query = query & " " & SR1.ReadLine & " " & vbCrLf
                    End While
                    SR1.Close()
                End If

                Dim arquivoini As String = pastaprojeto & "\TXTs\" & nomedatasource & "_" & projeto & ".ini"
                If System.IO.File.Exists(arquivoini) Then
                    ' The stored connection strings are passed through decifrar before being
                    ' shown.
                    conn = decifrar(INIRead(arquivoini, projeto, nomedatasource & "_conexao", String.Empty, False, False))
                    connw = decifrar(INIRead(arquivoini, projeto, nomedatasource & "_conexaoweb", String.Empty, False, False))
                End If
                tp = INIRead(arquivoini, projeto, nomedatasource & "_tpconexao", String.Empty, False, False)
                nomeconn = decifrar(INIRead(arquivoini, projeto, nomedatasource & "_nomeconexao", String.Empty, False, False))
                nomeconnw = decifrar(INIRead(arquivoini, projeto, nomedatasource & "_nomeconexaoweb", String.Empty, False, False))
                If Trim(nomeconn) = "" Then
                    form_dashb.ComboBox1.Text = "Conexão do Projeto"
                Else
                    form_dashb.ComboBox1.Text = nomeconn
                End If
                If Trim(nomeconnw) = "" Then
                    form_dashb.ComboBox2.Text = "Conexão do Projeto"
                Else
                    form_dashb.ComboBox2.Text = nomeconnw
                End If

                ' An existing datasource with no stored connection and no connection type returns
                ' here without opening the dialog.
                If Not n1 = True And Trim(conn) = "" And Trim(tp) = "" Then
                    Exit Sub
                End If

                form_dashb.Text = "Editar Datasource"
                form_dashb.textbox5.Text = query
                form_dashb.textbox2.Text = conn
                form_dashb.textbox3.Text = connw
                Dim acabo As Object = False
                Dim dt As New DataTable
                ' Clearing the name in the dialog leaves without saving. An empty query ends the
                ' loop and goes on to save. Zero rows asks whether to continue: No leaves the loop
                ' and saves, Yes opens the dialog again. A Nothing result asks whether to stay: No
                ' leaves the loop and saves, otherwise the dialog opens again.
                Do While Not acabo
                    form_dashb.ShowDialog()
                    If form_dashb.textbox1.Text = "" Then
                        Exit Sub
                    End If
                    query = form_dashb.textbox5.Text
                    If Trim(query) = "" Then
                        Exit Do
                    End If
                    If form_dashb.ComboBox1.Text = "Conexão do Projeto" Then
                        ' The type comes from acha_conexao for the project connection, or from the
                        ' tipo_stringODBC key of the chosen connection's section in sPath.
                        ' acha_tipoc then turns it into the value passed to ExecutaSQLDataTable.
                        tp = acha_conexao("")
                    Else
                        tp = INIRead(sPath, form_dashb.ComboBox1.Text, "tipo_stringODBC", "", False, False)
                    End If
                    Dim tipoc As String = acha_tipoc(tp)
                    conn = form_dashb.textbox2.Text
                    Dim text1 As New TextBox
                    ' The query is run through form1.repq and then form1.repc twice before it is
                    ' executed against conn, so the test runs the transformed text and not the raw
                    ' one.
                    text1.Text = form1.repc(form1.repc(form1.repq(query), "", Nothing, Nothing), "", Nothing, Nothing)
                    dt = form1.ExecutaSQLDataTable(text1, conn, tipoc, False, "", "")
                    If dt IsNot Nothing Then
                        If dt.Rows.Count = 0 Then
                            If MessageBox.Show("A consulta não retornou nenhum registro, pode estar mal escrita. Deseja continuar?", projeto, MessageBoxButtons.YesNo) = DialogResult.No Then
                                Exit Do
                            Else
                                Continue Do
                            End If
                        Else
                            acabo = True
                        End If
                    Else
                        If MsgBox("Nenhum dado retornou, pode ter ocorrido algum erro na query ou conexao, deseja permanecer nessa tela?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            Exit Do
                        End If
                    End If
                Loop
                ' A new datasource takes the name from the dialog back into the grid, and its query
                ' goes to ini\<tabpage>\<name>.memo.
                If n1 = True Then
                    nomedatasource = form_dashb.textbox1.Text
                    GridView1.Rows(e.RowIndex).Cells(2).Value = nomedatasource

                    ' A new datasource's query goes under the tab folder chosen above, not into
                    ' the TXTs file checked at the start.
                    arquivopath = pastaprojeto & "\" & pasta & "\ini\" & tabpage & "\" & nomedatasource & ".memo"
                End If

                ' Create the file, or overwrite if the file exists.
                query = form_dashb.textbox5.Text
                Dim SW1 As System.IO.StreamWriter = New System.IO.StreamWriter(arquivopath)
                SW1.WriteLine(query)
                SW1.Close()

                conn = form_dashb.textbox2.Text
                connw = form_dashb.textbox3.Text

                ' gravarsem is read from sPath as text, with "False" as the default, and converted
                ' to Boolean. Its negation is passed only for the two connection-string writes;
                ' the names and the type are written with False.
                Dim gravarsem As Boolean = INIRead(sPath, projeto, "gravarsem", "False", False, False)
                INIWrite(arquivoini, projeto, nomedatasource & "_conexao", conn, Not gravarsem)
                nomeconn = form_dashb.ComboBox1.Text
                nomeconnw = form_dashb.ComboBox2.Text

                ' The names chosen in the two combo boxes are saved, so the next edit shows them
                ' again; an empty name is shown as "Conexão do Projeto".
                INIWrite(arquivoini, projeto, nomedatasource & "_nomeconexao", nomeconn, False)
                INIWrite(arquivoini, projeto, nomedatasource & "_nomeconexaoweb", nomeconnw, False)

                INIWrite(arquivoini, projeto, nomedatasource & "_conexaoweb", connw, Not gravarsem)
                INIWrite(arquivoini, projeto, nomedatasource & "_tpconexao", tp, False)
            End If
        End If
    End Sub
End Class
