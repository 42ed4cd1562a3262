Imports DevExpress.Snap.Extensions.Native
Imports System.DirectoryServices
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraLayout.Converter
Imports DevExpress.Data.ODataLinq.Helpers
Imports System.IO

''' <summary>
''' Lets a user view and edit the rows of one database table in a DevExpress grid. In developer mode
''' ("desenv") it also lets the user choose the connection, table and filter, and mark columns. On
''' load the form lists connections from the sections of the INI at sPath and resolves the
''' connection string and type into TextBox1 and TextBox2. It then lists tables through carrega, and
''' builds the query and binds the grid through popular. Three comma-separated column lists (tmens,
''' bmens, omens) are shared by the grid handlers and the list boxes: they mark check-box columns,
''' read-only columns and hidden columns. salvar writes the choices back to the per-project INI, and
''' saving pushes grid edits through the data adapter, whose update, insert and delete commands
''' popular derives with a command builder.
''' </summary>
Public Class form_edit
    ''' <summary>
    ''' Holds the rows filled by popular or monta; it is replaced with a new instance on each fill
    ''' and is the table handed to da.Update on save.
    ''' </summary>
    Dim table As New DataTable
    ''' <summary>
    ''' Declared as Object so the provider-specific command and adapter returned by ocommand and
    ''' odataadapter are called late-bound, e.g. da.Update and com.commandtext.
    ''' </summary>
    Dim com, da As Object
    ''' <summary>
    ''' Comma-separated column names from the table_dcheck key; these columns are drawn as
    ''' "Sim"/blank by dtext1 and edited with the check editor. An empty string turns both features
    ''' off.
    ''' </summary>
    Dim tmens As String = ""
    ''' <summary>
    ''' Comma-separated names of columns made read-only in the grid, read from table_bloq.
    ''' </summary>
    Dim bmens As String = ""
    ''' <summary>
    ''' Comma-separated names of columns hidden in the grid, read from table_ocultar.
    ''' </summary>
    Dim omens As String = ""
    ''' <summary>
    ''' Check-box editor created in Load and registered with the grid; the same instance is reused
    ''' for every column listed in tmens.
    ''' </summary>
    Dim editorForEditing As DevExpress.XtraEditors.Repository.RepositoryItem
    ''' <summary>
    ''' When not empty, popular runs this SQL instead of "select * from" the chosen table and
    ''' disables the table picker and the authorize/unauthorize buttons.
    ''' </summary>
    Public dsql As String = ""
    Private bs As New BindingSource
    ''' <summary>
    ''' Used only to build an INI key prefix: a value of 0 gives "Tabpages1", so the key read is
    ''' "Tabpages1_tabelaedicao".
    ''' </summary>
    Public si As Integer
    Private Sub ConfirmarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfirmarToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub form_dtabela_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Edição de Dados"
        Me.Icon = iconn
        ComboBox2.Properties.Items.Clear()
        ' The translated project-connection label is the first choice; the loop below adds named
        ' connections after it.
        ComboBox2.Properties.Items.Add(acha_idioma("Conexão do Projeto", Nothing, 0))
        Dim config() As String = File.ReadAllLines(sPath, System.Text.Encoding.Default)

        ' A line containing nome_stringODBC marks a connection section; the section name is
        ' recovered from the nearest earlier line that holds "]".
        For i As Integer = 0 To UBound(config)
            If InStr(config(i), "nome_stringODBC") > 0 Then
                Dim linhaante As String = ""
                Dim fim As Integer = 0
                For j As Integer = i - 1 To 0 Step -1
                    fim = InStr(config(j), "]")
                    If fim > 0 Then
                        linhaante = config(j)
                        Exit For
                    End If
                Next
                If fim > 0 Then
                    ' Strips the brackets: for "[Vendas]" fim is 8, and Mid from position 2 for 6
                    ' characters gives "Vendas".
                    Dim secao As String = Trim(Mid(linhaante, 2, fim - 2))
                    ' A section whose translated name equals the project label is skipped so it is
                    ' not listed twice.
                    If Trim(acha_idioma(secao, Nothing, 0)) <> "Conexão do Projeto" Then
                        ComboBox2.Properties.Items.Add(secao)
                    End If
                End If
            End If
        Next
        Dim config_projeto = pastaprojeto & "\Configs\" & "config_" & projeto & ".ini"
        ' The filter and the chosen connection are restored from the per-project INI before the
        ' connection is resolved.
        TextBox4.Text = decifrar(Trim(INIRead(config_projeto, projeto, "filtro")))
        ComboBox2.Text = decifrar(Trim(INIRead(config_projeto, projeto, "dtabela_conexao")))
        Dim nomeconexao As String = ComboBox2.Text
        Dim nomeodbc As String = ""
        Dim tipoodbc As String = ""
        ' The project connection is chosen by its Portuguese label, its translated label or a
        ' blank box; it uses stringODBC from the project section and the type flags read by
        ' acha_conexao.
        If nomeconexao = "Conexão do Projeto" Or nomeconexao = acha_idioma("Conexão do Projeto", Nothing, 0) Or Trim(nomeconexao) = "" Then
            nomeodbc = INIRead(sPath, projeto, "stringODBC")
            tipoodbc = acha_conexao()
        Else
            ' A named connection takes its string and type from its own section; when the string
            ' is blank it falls back to the key "<name>_conexao" in the project section, then in a
            ' section named after this form.
            nomeodbc = decifrar(INIRead(sPath, nomeconexao, "nome_stringODBC", String.Empty, False, False))
            tipoodbc = decifrar(INIRead(sPath, nomeconexao, "tipo_stringODBC", String.Empty, False, False))
            If Trim(nomeodbc) = "" Then
                nomeodbc = decifrar(INIRead(sPath, projeto, nomeconexao + "_conexao", String.Empty, False, False))
                If Trim(nomeodbc) = "" Then
                    nomeodbc = decifrar(INIRead(sPath, Me.Name, nomeconexao + "_conexao", String.Empty, False, False))
                End If
            End If
        End If
        Dim confg = pastaprojeto & "\configs\config_geral.ini"
        ' When config_geral.ini has conexgeral set to True, its section for the same connection
        ' name overrides both values, even for the project connection.
        If Trim(INIRead(confg, "geral", "conexgeral", "", False, False)) = "True" Then
            nomeodbc = decifrar(INIRead(confg, nomeconexao, "nome_stringODBC", String.Empty, False, False))
            tipoodbc = decifrar(INIRead(confg, nomeconexao, "tipo_stringODBC", String.Empty, False, False))
        End If
        TextBox1.Text = nomeodbc
        TextBox2.Text = tipoodbc
        ' For MySQL carrega is not called here, so the table list is not filled and the reload
        ' button stays hidden.
        If tipoodbc <> "MySQL" Then
            carrega()

            SimpleButton1.Visible = True
            If modo = "desenv" Then
                ComboBox7.Visible = True
            Else
                ComboBox7.Visible = False
            End If
        Else
            SimpleButton1.Visible = False

            ComboBox7.Visible = False
        End If
        ' The editor must be in the grid's repository before popular assigns it to columns and
        ' before the editing handler returns it.
        editorForEditing = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        GridView1.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {editorForEditing})

        GridView1.OptionsFind.AllowFindPanel = True

        GridView1.OptionsFilter.AllowFilterEditor = True
        GridView1.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always

        GridControl1.Width = Me.Width - 50


        ' The column lists are read after carrega but before popular, which uses them to select
        ' list items and add check columns.
        tmens = decifrar(INIRead(sPath, projeto, "table_dcheck"))
        bmens = decifrar(INIRead(sPath, projeto, "table_bloq"))
        omens = decifrar(INIRead(sPath, projeto, "table_ocultar"))

        ComboBox7.Text = decifrar(Trim(INIRead(config_projeto, projeto, "dtabela")))
        ' A table configured for this tab page overrides the saved table and locks the picker;
        ' monta then fills the column lists for it.
        Dim nametbp = "Tabpages" + Trim(Trim(si + 1))

        Dim ttab As String = Trim(INIRead(sPath, projeto, nametbp + "_tabelaedicao", "", False, False))

        If ttab <> "" Then
            ComboBox7.Text = ttab
            ComboBox7.Enabled = False
            monta()
        End If
        ' Attached here, after tmens has been read, so cell drawing follows the loaded list.
        AddHandler GridView1.CustomDrawCell, AddressOf dtext1
        popular()
        popular()
        Try
            ' Applied after popular has created the columns. Locked columns lose editing, and
            ' hidden ones get width 0 and are made invisible. BestFitColumns then sizes the rest,
            ' since automatic width is turned off.
            For Each column As DevExpress.XtraGrid.Columns.GridColumn In GridView1.Columns
                column.OptionsColumn.FixedWidth = False
                column.OptionsFilter.AllowFilter = True
                If Array.IndexOf(Split(bmens, ","), column.FieldName) >= 0 Then
                    column.OptionsColumn.AllowEdit = False
                End If
                If Array.IndexOf(Split(omens, ","), column.FieldName) >= 0 Then
                    column.Width = 0
                    column.Visible = False
                End If


            Next
            GridView1.OptionsView.ColumnAutoWidth = False
            GridView1.BestFitColumns()

        Catch ex As Exception
            MsgBox("Erro ao iniciar: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Changes only the drawn text, not the cell value. In a column listed in tmens, a value shown
    ''' as "True" or "Sim" is drawn as "Sim", and anything else, including "False" or empty, is
    ''' drawn blank.
    ''' </summary>
    Sub dtext1(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs)
        If tmens <> "" Then
            Dim nomes() = Split(tmens, ",")

            For i = 0 To nomes.Length - 1
                If nomes(i) = e.Column.FieldName Then
                    If Trim(e.DisplayText) = "True" Or Trim(e.DisplayText) = "Sim" Then
                        e.DisplayText = "Sim"
                    Else
                        e.DisplayText = ""
                    End If

                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Commits the binding source's pending edit and writes changed rows through the adapter; any
    ''' exception is discarded, so nothing is reported.
    ''' </summary>
    Sub updated(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs)
        Try
            bs.EndEdit()
            da.Update(table)
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' While a cell is being edited, columns listed in tmens get the shared check editor; other
    ''' columns keep their default editor. The loop stops at the first match.
    ''' </summary>
    Private Sub gridView1_CustomRowCellEditForEditing(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles GridView1.CustomRowCellEditForEditing

        If tmens <> "" Then
            Dim nomes() = Split(tmens, ",")

            For i = 0 To nomes.Length - 1
                If nomes(i) = e.Column.FieldName Then

                    e.RepositoryItem = editorForEditing
                    Exit Sub
                End If

            Next
        End If

    End Sub

    ''' <summary>
    ''' Reloads the table picker. It shows or hides configuration controls according to modo,
    ''' resolves the connection the same way as Load and lists tables from the database schema. It
    ''' then restores the table name from the INI.
    ''' </summary>
    Sub carrega()
        ComboBox7.Properties.Items.Clear()
        Dim config_projeto = pastaprojeto & "\Configs\" & "config_" & projeto & ".ini"

        Dim tablea As String = Trim(decifrar(INIRead(config_projeto, projeto, "table_permis")))
        ' Outside developer mode every configuration control is hidden, so the user sees only the
        ' grid; the developer branch shows a subset and leaves the column lists' visibility as it
        ' was.
        If modo <> "desenv" Then

            Label6.Visible = False
            Label7.Visible = False
            List1.Visible = False
            list2.Visible = False
            Label9.Visible = False
            Label8.Visible = False
            list3.Visible = False
            Label11.Visible = False
            Label10.Visible = False
            SimpleButton2.Visible = False
            ComboBox7.Visible = False
            SimpleButton3.Visible = False
            ComboBox2.Visible = False
            Label2.Visible = False
            TextBox1.Visible = False
            SimpleButton1.Visible = False
            TextBox3.Visible = False
            Label1.Visible = False
            Label4.Visible = False
            Label5.Visible = False
            TextBox4.Visible = False
        Else
            SimpleButton2.Visible = True
            SimpleButton3.Visible = True
            ComboBox2.Visible = True
            ComboBox7.Visible = True
            Label2.Visible = True
            TextBox1.Visible = True
            SimpleButton1.Visible = True
            TextBox3.Visible = True
            Label1.Visible = True

        End If

        Dim nomeconexao As String = ComboBox2.Text
        Dim nomeodbc As String = ""
        Dim tipoodbc As String = ""
        ' Same resolution order as in Load; the result replaces TextBox1 and TextBox2, which
        ' popular and monta read.
        If nomeconexao = "Conexão do Projeto" Or nomeconexao = acha_idioma("Conexão do Projeto", Nothing, 0) Or Trim(nomeconexao) = "" Then
            nomeodbc = INIRead(sPath, projeto, "stringODBC")
            tipoodbc = acha_conexao()
        Else
            nomeodbc = decifrar(INIRead(sPath, nomeconexao, "nome_stringODBC", String.Empty, False, False))
            tipoodbc = decifrar(INIRead(sPath, nomeconexao, "tipo_stringODBC", String.Empty, False, False))
            If Trim(nomeodbc) = "" Then
                nomeodbc = decifrar(INIRead(sPath, projeto, nomeconexao + "_conexao", String.Empty, False, False))
                If Trim(nomeodbc) = "" Then
                    nomeodbc = decifrar(INIRead(sPath, Me.Name, nomeconexao + "_conexao", String.Empty, False, False))
                End If
            End If
        End If
        Dim confg = pastaprojeto & "\configs\config_geral.ini"
        If Trim(INIRead(confg, "geral", "conexgeral", "", False, False)) = "True" Then
            nomeodbc = decifrar(INIRead(confg, nomeconexao, "nome_stringODBC", String.Empty, False, False))
            tipoodbc = decifrar(INIRead(confg, nomeconexao, "tipo_stringODBC", String.Empty, False, False))
        End If
        TextBox1.Text = nomeodbc
        TextBox2.Text = tipoodbc
        Try
            Dim All_Tables As String = "TABLES"
            Dim all_tables_dt As DataTable
            ' The type text is mapped with acha_tipoc before opening; the Finally block closes the
            ' connection whether or not schema reading succeeds.
            Dim conexao = oconexao(TextBox1.Text, "", acha_tipoc(TextBox2.Text), "", "")
            conexao.Open()
            Try
            ' GetSchema("TABLES") returns one row per table; the column layout depends on the
            ' provider.
            all_tables_dt = conexao.getschema(All_Tables)
            Dim dtView As New DataView(all_tables_dt)
            ' Sorting by TABLE_NAME is skipped for MySQL.
            If TextBox2.Text <> "MySQL" Then
                dtView.Sort = " TABLE_NAME"
            End If
            all_tables_dt = dtView.ToTable()
            For Each row1 As DataRow In all_tables_dt.Rows
                If modo = "desenv" Then
                    ' With SqlClient the table name is the third schema column (catalog, schema,
                    ' name); other types use the first column. Names are listed only in developer
                    ' mode.
                    If TextBox2.Text = "SQL" Then
                        ComboBox7.Properties.Items.Add(row1(2).ToString)
                    Else
                        ComboBox7.Properties.Items.Add(row1(0).ToString)
                    End If

                End If

            Next
            Finally
                conexao.close()
            End Try
            ' After the list is rebuilt, the saved table and then any tab-page table are put back
            ' into the picker text.
            ComboBox7.Text = decifrar(Trim(INIRead(config_projeto, projeto, "dtabela")))

            Dim nametbp = "Tabpages" + Trim(Trim(si + 1))

            Dim ttab As String = Trim(INIRead(sPath, projeto, nametbp + "_tabelaedicao", "", False, False))

            If ttab <> "" Then
                ComboBox7.Text = ttab
            End If
            ' Outside developer mode the grid fills the form, because the configuration controls
            ' are hidden.
            If modo <> "desenv" Then
                GridControl1.Dock = DockStyle.Fill
            Else
                GridControl1.Dock = DockStyle.None
            End If

        Catch ex As Exception
            MsgBox("Erro ao conectar no banco: " & ex.Message)
        End Try


    End Sub



    ''' <summary>
    ''' Returns the project connection type from flags in the project section of sPath. The first
    ''' flag equal to "True", in this order, wins: sqlclient and oledb both True gives "SQL". With
    ''' no flag set the result is "ODBC".
    ''' </summary>
    Function acha_conexao() As String
        Dim config = sPath
        If INIRead(config, projeto, "sqlclient", "", False, False) = "True" Then
            acha_conexao = "SQL"
        ElseIf INIRead(config, projeto, "oledb", "", False, False) = "True" Then
            acha_conexao = "OLEDB"
        ElseIf INIRead(config, projeto, "mysqlclient", "", False, False) = "True" Then
            acha_conexao = "MySQL"
        ElseIf INIRead(config, projeto, "postgreclient", "", False, False) = "True" Then
            acha_conexao = "Postgre"
        ElseIf INIRead(config, projeto, "firebirdclient", "", False, False) = "True" Then
            acha_conexao = "Firebird"
        ElseIf INIRead(config, projeto, "hive", "", False, False) = "True" Then
            acha_conexao = "Hive"
        ElseIf INIRead(config, projeto, "advantageclient", "", False, False) = "True" Then
            acha_conexao = "Advantage"
        ElseIf INIRead(config, projeto, "oracleclient", "", False, False) = "True" Then
            acha_conexao = "Oracle"
        Else
            acha_conexao = "ODBC"
        End If
    End Function


    ''' <summary>
    ''' Pushes pending edits only when the grid shows at least one row; the confirmation is shown
    ''' either way.
    ''' </summary>
    Private Sub CancelarToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Try
            If GridControl1.DefaultView.RowCount > 0 Then
                bs.EndEdit()
                da.Update(table)
            End If

            MessageBox.Show("Dados salvos")

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        popular()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Clears the authorized table, keeps the connection and filter, and reloads the picker.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs)
        Dim config_projeto = pastaprojeto & "\Configs\" & "config_" & projeto & ".ini"
        INIWrite(config_projeto, projeto, "table_permis", "", True)
        INIWrite(config_projeto, projeto, "dtabela_conexao", ComboBox2.Text, True)
        INIWrite(config_projeto, projeto, "filtro", TextBox4.Text, True)
        MsgBox(ComboBox7.Text + " desautorizado.")
        carrega()
    End Sub
    ''' <summary>
    ''' Builds the query and fills table through a data adapter with generated update, insert and
    ''' delete commands. It then binds the grid and syncs the three column list boxes with tmens,
    ''' bmens and omens.
    ''' </summary>
    Sub popular()
        ' The table name comes from dtabela in sPath1; the tab-page key in sPath overrides it when
        ' set.
        ComboBox7.Text = decifrar(Trim(INIRead(sPath1, projeto, "dtabela")))
        Dim nametbp = "Tabpages" + Trim(Trim(si + 1))

        Dim ttab As String = Trim(INIRead(sPath, projeto, nametbp + "_tabelaedicao", "", False, False))

        If ttab <> "" Then
            ComboBox7.Text = ttab
        End If

        ' The table name is concatenated as typed; e.g. Clientes gives "select * from Clientes".
        Dim sql1 As String = "select * from " & ComboBox7.Text
        If dsql <> "" Then
            ComboBox7.Enabled = False
            SimpleButton2.Enabled = False
            SimpleButton3.Enabled = False
            sql1 = dsql
        End If
        ' The filter text goes through form5.repq and then form5.repc and is appended after "
        ' where ", so it must be a bare condition without the keyword. It is appended to dsql too
        ' when that is used.
        If TextBox4.Text <> "" Then
            sql1 += " where " & form5.repc(form5.repq(TextBox4.Text), "", Nothing, Nothing)
            ' A "#" left in the SQL after replacement is reported in developer mode, but the query
            ' still runs.
            If InStr(sql1, "#") > 0 And modo = "desenv" Then
                grava_log("erro macro", sql1, "", "")

                MsgBox("Atenção, algum(ns) macro(s) não foram convertidos, executando query...")
            End If
        End If
        Try

            grava_log("após trocar macros", sql1, "", "")


            com = ocommand(sql1, Nothing, "", TextBox1.Text, TextBox2.Text, "")
            com.commandtext = sql1

            da = odataadapter(com, "", "", TextBox2.Text)

            Try

                ' The select command gets its own connection from oconexao; the adapter opens and
                ' closes it during Fill and Update.
                da.selectCommand.Connection = oconexao(TextBox1.Text, "", TextBox2.Text, "", "")
                ' Each command builder derives its statements from the select command. Any error
                ' here is shown as a query problem, and the grid is still bound below.
                da.updateCommand = ocommandBuilder(da, TextBox2.Text).getupdatecommand
                da.insertCommand = ocommandBuilder(da, TextBox2.Text).getinsertcommand
                da.deleteCommand = ocommandBuilder(da, TextBox2.Text).getdeletecommand
                ' A fresh DataTable keeps rows and columns from an earlier fill from being merged
                ' in.
                table = New DataTable
                da.Fill(table)
            Catch ex As Exception
                MsgBox("Erro ao preparar dados, verifique a query: " & ex.Message)
            End Try
            grava_log("passou1", "", "", "")
            ' Binding through bs lets EndEdit commit the current row before da.Update in the save
            ' handlers.
            bs.DataSource = table

            GridControl1.DataSource = bs

            GridControl1.RefreshDataSource()
            ' PopulateColumns rebuilds the grid columns from the new table, which is why Load
            ' applies the lock and hide settings after popular.
            GridView1.PopulateColumns()
            grava_log("passou2", "", "", "")

            List1.Items.Clear()
            list2.Items.Clear()

            list3.Items.Clear()
            ' The list boxes are filled in table column order, so index i in each list matches
            ' table.Columns(i) in the selection loops below.
            For i As Integer = 0 To table.Columns.Count - 1
                List1.Items.Add(table.Columns(i).ColumnName)
                list2.Items.Add(table.Columns(i).ColumnName)
                list3.Items.Add(table.Columns(i).ColumnName)
            Next

            If tmens <> "" Then
                For i As Integer = 0 To table.Columns.Count - 1
                    If Array.IndexOf(Split(tmens, ","), table.Columns(i).ColumnName) >= 0 Then
                        List1.SetSelected(i, True)
                    Else
                        List1.SetSelected(i, False)
                    End If
                Next
                ' For each name in tmens, a column captioned with a trailing underscore is added
                ' for the same field name. The column found by that name then receives the check
                ' editor and is hidden.
                Dim nomes() As String = Split(tmens, ",")
                For i As Integer = 0 To nomes.Length - 1
                    With GridView1.Columns
                        Dim column4 As New DevExpress.XtraGrid.Columns.GridColumn()

                        column4.Caption = nomes(i) & "_"

                        column4.FieldName = nomes(i)
                        column4.UnboundDataType = GetType(System.String)
                        column4.Visible = True
                        .Add(column4)
                        GridView1.Columns(nomes(i)).ColumnEdit = editorForEditing
                        GridView1.Columns(nomes(i)).Visible = False

                    End With
                Next
            End If
            If bmens <> "" Then

                For i As Integer = 0 To table.Columns.Count - 1
                    If Array.IndexOf(Split(bmens, ","), table.Columns(i).ColumnName) >= 0 Then
                        list2.SetSelected(i, True)
                    Else
                        list2.SetSelected(i, False)
                    End If
                Next

            End If
            If omens <> "" Then
                For i As Integer = 0 To table.Columns.Count - 1
                    If Array.IndexOf(Split(omens, ","), table.Columns(i).ColumnName) >= 0 Then
                        list3.SetSelected(i, True)
                    Else
                        list3.SetSelected(i, False)
                    End If
                Next
            End If


        Catch ex As InvalidOperationException
            ' On InvalidOperationException the grid is unbound and the table is still written as
            ' table_permis; with dsql set, the form closes.
            MessageBox.Show("Erro ao popular grid, tabela provavelmente não tem chave primária definida: " & ex.Message)
            GridControl1.DataSource = Nothing
            Dim config_projeto = pastaprojeto & "\Configs\" & "config_" & projeto & ".ini"
            If TextBox3.Text <> "" Then
                INIWrite(config_projeto, projeto, "table_permis", TextBox3.Text, True)
            Else
                INIWrite(config_projeto, projeto, "table_permis", ComboBox7.Text, True)
            End If
            If Trim(dsql) <> "" Then
                Me.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Creates the command builder for the type mapped by acha_tipoc. It uses SqlClient, OleDb or
    ''' SQL Anywhere, the Devart universal builder for mysqlclient, postgreclient, firebirdclient
    ''' and oracleclient, and ODBC for any other value. On an exception it shows a message and
    ''' returns DBNull.Value.
    ''' </summary>
    Function ocommandBuilder(ByVal da As IDataAdapter, ByVal tipo As String)
        Dim tipoc = acha_tipoc(tipo)
        Try
            Select Case LCase(tipoc)
                Case "sqlclient"
                    Dim odatadap = da
                    Return New System.Data.SqlClient.SqlCommandBuilder(odatadap)
                Case "oledb"
                    Dim odatadap = da
                    Return New System.Data.OleDb.OleDbCommandBuilder(odatadap)
                Case "mysqlclient"
                    Dim odatadap = da
                    Return New Devart.Data.Universal.UniCommandBuilder(odatadap)
                Case "postgreclient"
                    Dim odatadap = da
                    Return New Devart.Data.Universal.UniCommandBuilder(odatadap)
                Case "firebirdclient"
                    Dim odatadap = da
                    Return New Devart.Data.Universal.UniCommandBuilder(odatadap)
                Case "oracleclient"
                    Dim odatadap = da
                    Return New Devart.Data.Universal.UniCommandBuilder(odatadap)
                Case "sybase"
                    Dim odatadap = da
                    Return New Sap.Data.SQLAnywhere.SACommandBuilder(odatadap)


                Case Else
                    Dim odatadap = da
                    Return New System.Data.Odbc.OdbcCommandBuilder(odatadap)

            End Select

        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, "erro(ocommandbuilder)= " + ex.Message)
        End Try
        Return DBNull.Value
    End Function

    Private Sub PopularToolStripMenuItem_Click(sender As Object, e As EventArgs)
        popular()
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs)
        carrega()
    End Sub

    ''' <summary>
    ''' Reloads tables for the new connection and hides the reload button and the table picker when
    ''' the type maps to mysqlclient.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs)
        carrega()
        If acha_tipoc(TextBox2.Text) = "mysqlclient" Then
            SimpleButton1.Visible = False


            ComboBox7.Visible = False
        Else
            SimpleButton1.Visible = True


            ComboBox7.Visible = True
        End If
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        carrega()
    End Sub

    ''' <summary>
    ''' Saves the settings, confirms, then re-runs popular so the grid and lists reflect the new
    ''' column lists.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        salvar()
        MsgBox(ComboBox7.Text + " autorizado e salvo!")
        popular()
    End Sub
    ''' <summary>
    ''' Writes the authorized table (TextBox3 if filled, else the picker), the connection and the
    ''' filter to the per-project INI. It then writes each list's selected column names joined by
    ''' commas: selecting Ativo and Pago gives "Ativo,Pago".
    ''' </summary>
    Sub salvar()
        Dim config_projeto = pastaprojeto & "\Configs\" & "config_" & projeto & ".ini"
        If TextBox3.Text <> "" Then
            INIWrite(config_projeto, projeto, "table_permis", TextBox3.Text, True)
        Else
            INIWrite(config_projeto, projeto, "table_permis", ComboBox7.Text, True)
        End If

        INIWrite(config_projeto, projeto, "dtabela_conexao", ComboBox2.Text, True)
        INIWrite(config_projeto, projeto, "filtro", TextBox4.Text, True)

        Dim mens As String = ""
        For i As Integer = 0 To List1.SelectedItems.Count - 1
            If mens <> "" Then
                mens += ","
            End If
            mens &= List1.SelectedItems(i)
        Next

        ' With nothing selected the key is not written, so the previous list stays in the INI and
        ' the field keeps its old value.
        If mens <> "" Then
            INIWrite(config_projeto, projeto, "table_dcheck", mens, True)
            ' The in-memory list is refreshed by reading the key back, ready for the next popular.
            tmens = decifrar(INIRead(sPath, projeto, "table_dcheck"))
        End If
        mens = ""
        For i As Integer = 0 To list2.SelectedItems.Count - 1
            If mens <> "" Then
                mens += ","
            End If
            mens &= list2.SelectedItems(i)
        Next

        If mens <> "" Then
            INIWrite(config_projeto, projeto, "table_bloq", mens, True)
            bmens = decifrar(INIRead(sPath, projeto, "table_bloq"))
        End If

        mens = ""
        For i As Integer = 0 To list3.SelectedItems.Count - 1
            If mens <> "" Then
                mens += ","
            End If
            mens &= list3.SelectedItems(i)
        Next

        If mens <> "" Then
            INIWrite(config_projeto, projeto, "table_ocultar", mens, True)
            omens = decifrar(INIRead(sPath, projeto, "table_ocultar"))
        End If

    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        Dim config_projeto = pastaprojeto & "\Configs\" & "config_" & projeto & ".ini"

        INIWrite(config_projeto, projeto, "table_permis", "", True)
        INIWrite(config_projeto, projeto, "filtro", TextBox4.Text, True)
        INIWrite(config_projeto, projeto, "dtabela_conexao", ComboBox2.Text, True)
        GridControl1.DataSource = Nothing

        MsgBox(ComboBox7.Text + " desautorizado.")

        carrega()
    End Sub

    ''' <summary>
    ''' Reloads tables for the chosen connection, and shows the table picker again only in developer
    ''' mode when the type is not mysqlclient.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged_2(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        carrega()
        If acha_tipoc(TextBox2.Text) = "mysqlclient" Then
            SimpleButton1.Visible = False


            ComboBox7.Visible = False
        Else
            SimpleButton1.Visible = True


            If modo = "desenv" Then
                ComboBox7.Visible = True
            End If
        End If
    End Sub

    Private Sub ComboBox7_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles ComboBox7.SelectedIndexChanged
        monta()
    End Sub
    ''' <summary>
    ''' Fills the three column list boxes and marks the saved selections. When table has no columns
    ''' yet, it first loads one from the table named in table_permis, applying the filter.
    ''' </summary>
    Sub monta()
        If table.Columns.Count = 0 Then
            Dim iniqsql = decifrar(INIRead(sPath, projeto, "table_permis"))

            If Trim(iniqsql) <> "" Then


                Dim sql1 As String = "select * from " & iniqsql
                If TextBox4.Text <> "" Then
                    ' Replaces the quoted token '#login#' including its quotes: "usuario =
                    ' '#login#'" becomes "usuario = " followed by GlobalVariables.LoginName.
                    sql1 += " where " & Replace(TextBox4.Text, "'#login#'", GlobalVariables.LoginName)
                End If
                com = ocommand(sql1, Nothing, "", TextBox1.Text, TextBox2.Text, "")
                com.commandtext = sql1

                da = odataadapter(com, "", "", TextBox2.Text)
                ' Only the select side is set up here; the update, insert and delete commands are
                ' generated in popular.
                da.selectCommand.Connection = oconexao(TextBox1.Text, "", TextBox2.Text, "", "")
                Try
                    table = New DataTable
                    da.Fill(table)
                Catch ex As Exception
                    MsgBox("Erro ao pegar campos: " + ex.Message)
                End Try

            Else
                ' Without table_permis there is nothing to list, so the lists are left untouched.
                MsgBox("Selecione a tabela primeiro!")
                Exit Sub
            End If
        End If

        List1.Items.Clear()
        list2.Items.Clear()

        list3.Items.Clear()
        For i As Integer = 0 To table.Columns.Count - 1
            List1.Items.Add(table.Columns(i).ColumnName)
            list2.Items.Add(table.Columns(i).ColumnName)

            list3.Items.Add(table.Columns(i).ColumnName)

        Next


        If tmens <> "" Then
            For i As Integer = 0 To table.Columns.Count - 1
                If Array.IndexOf(Split(tmens, ","), table.Columns(i).ColumnName) >= 0 Then
                    List1.SetSelected(i, True)
                Else
                    List1.SetSelected(i, False)
                End If
            Next
        End If
        If bmens <> "" Then

            For i As Integer = 0 To table.Columns.Count - 1
                If Array.IndexOf(Split(bmens, ","), table.Columns(i).ColumnName) >= 0 Then
                    list2.SetSelected(i, True)
                Else
                    list2.SetSelected(i, False)
                End If
            Next

        End If
        If omens <> "" Then
            For i As Integer = 0 To table.Columns.Count - 1
                If Array.IndexOf(Split(omens, ","), table.Columns(i).ColumnName) >= 0 Then
                    list3.SetSelected(i, True)
                Else
                    list3.SetSelected(i, False)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' In developer mode the column settings are written first; then the current edit is committed
    ''' and changed rows go through da.Update. The message asks developers to run popular again so
    ''' the new settings take effect.
    ''' </summary>
    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        If modo = "desenv" Then
            salvar()
        End If
        Try
            bs.EndEdit()

            da.Update(table)
            If modo = "desenv" Then
                MsgBox("Salvo com sucesso! Necessário popular novamente!")
            Else
                MsgBox("Salvo com sucesso!")
            End If

        Catch ex As Exception
            MsgBox("Erro ao salvar: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each click re-reads the data source, so the grid redraws from bs.
    ''' </summary>
    Private Sub GridControl1_Click(sender As Object, e As EventArgs) Handles GridControl1.Click
        GridControl1.RefreshDataSource()
    End Sub

    Private Sub PopularToolStripMenuItem_Click_1(sender As Object, e As EventArgs)
        popular()
    End Sub

End Class
