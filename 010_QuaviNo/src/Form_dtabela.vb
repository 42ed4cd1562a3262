' Shows one database table in an editable grid and writes the user's edits back to the database.
' On load, the connection list is built from sections of the sPath file, the saved connection and
' table are restored from the project config, and then carrega runs. carrega works out the
' connection string and type, lists the tables and calls popular. popular builds a data adapter
' with a command builder and fills a DataTable, which it binds to the grid through a
' BindingSource. The save menu item calls Update on that same adapter, so popular must have
' succeeded before any save can work.
Imports DevExpress.Utils.Drawing
Imports System.Data.OleDb
Imports System.IO
Imports System.Text
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Data.Odbc
Imports System.Security
Imports System.Security.Cryptography
Imports System.Data.OracleClient

Public Class form_dtabela

    ''' <summary>
    ''' Late-bound Object fields, so provider-specific adapter and command types fit. popular sets
    ''' table, da and bs, and the save handler reuses them.
    ''' </summary>
    Dim table, com, da, bs As Object
    ''' <summary>
    ''' When non-empty, this query replaces the table select and locks the table-choice controls. If
    ''' loading it fails, the form closes.
    ''' </summary>
    Public dsql As String = ""

    Private Sub ConfirmarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfirmarToolStripMenuItem.Click
        Me.Close()

    End Sub

    Private Sub form_dtabela_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "Edição de Dados"
        Me.Icon = form1.Icon

        Dim conexao As String = ""

        ComboBox2.Items.Clear()
        ComboBox2.Items.Add(acha_idioma("Conexão do Projeto", Nothing, 0))

        Dim sLine(), conteudo As String
        Dim posi As Integer
        ' Each line containing nome_stringODBC is tied to the nearest line above it that has "]",
        ' which is taken as its section header. For "[Vendas]", posi is 8 and Mid(nome, 2, 6)
        ' gives "Vendas".
        sLine = File.ReadAllLines(sPath, System.Text.Encoding.Default)

        For i As Integer = 0 To UBound(sLine)
            conteudo = sLine(i)
            If InStr(conteudo, "nome_stringODBC") > 0 Then
                posi = 0
                Dim nome As String = ""
                For o As Integer = i - 1 To 0 Step -1

                    posi = InStr(sLine(o), "]")
                    If posi > 0 Then
                        nome = sLine(o)
                        Exit For
                    End If
                Next
                ' posi was reset to 0, so if no line above holds "]", no name is added.
                If posi > 0 Then

                    Dim name As String = Trim(Mid(nome, 2, posi - 2))
                    ' Skips a section whose translated name equals the project-connection entry,
                    ' so that entry is not listed twice.
                    If Trim(acha_idioma(name, Nothing, 0)) <> "Conexão do Projeto" Then
                        ComboBox2.Items.Add(name)
                    End If
                End If

            End If
        Next


        Dim config As String = pastaprojeto & "\Configs\config_" & projeto & ".ini"
        ' Both saved values are set before carrega, because carrega reads ComboBox2.Text to choose
        ' the connection.
        ComboBox2.Text = decifrar(Trim(INIRead(config, projeto, "dtabela_conexao")))

        ComboBox7.Text = decifrar(Trim(INIRead(config, projeto, "dtabela")))
        carrega()

        DataGridView1.Width = Me.Width - 20

    End Sub

    Sub carrega()
        ComboBox7.Items.Clear()

        Dim config As String = pastaprojeto & "\Configs\config_" & projeto & ".ini"
        Dim tabes As String = decifrar(INIRead(config, projeto, "table_permis"))


        ' Outside desenv mode, the controls for choosing the connection, authorizing tables and
        ' repopulating are hidden.
        If modo <> "desenv" Then
            Button2.Visible = False
            Button3.Visible = False
            ComboBox2.Visible = False
            Label2.Visible = False
            TextBox1.Visible = False
            PopularToolStripMenuItem.Visible = False

        End If

        Dim conexao As String = ComboBox2.Text

        Dim srtconex, tpconexc, s_configg As String
        srtconex = ""
        tpconexc = ""

        ' A blank connection or the project label uses the project's stringODBC and the
        ' acha_conexao type. Any other name is looked up in its own section first, then as
        ' "<name>_conexao" under projeto, then under this form's name.
        If conexao = "Conexão do Projeto" Or conexao = acha_idioma("Conexão do Projeto", Nothing, 0) Or Trim(conexao) = "" Then
            srtconex = INIRead(sPath, projeto, "stringODBC")
            tpconexc = acha_conexao()

        Else
            srtconex = decifrar(INIRead(sPath, conexao, "nome_stringODBC", String.Empty, False, False))
            tpconexc = decifrar(INIRead(sPath, conexao, "tipo_stringODBC", String.Empty, False, False))

            If Trim(srtconex) = "" Then
                srtconex = decifrar(INIRead(sPath, projeto, conexao & "_conexao", String.Empty, False, False))
                If Trim(srtconex) = "" Then
                    srtconex = decifrar(INIRead(sPath, Me.Name, conexao & "_conexao", String.Empty, False, False))
                End If
            End If

        End If

        s_configg = pastaprojeto & "\configs\config_geral.ini"
        ' When conexgeral is "True", config_geral.ini overrides both values from its section named
        ' after the current connection, even when that name is the project label.
        If Trim(INIRead(s_configg, "geral", "conexgeral", "", False, False)) = "True" Then
            srtconex = decifrar(INIRead(s_configg, conexao, "nome_stringODBC", String.Empty, False, False))
            tpconexc = decifrar(INIRead(s_configg, conexao, "tipo_stringODBC", String.Empty, False, False))
        End If

        ' popular reads the connection string and type back from these two text boxes, so carrega
        ' must run before popular.
        TextBox1.Text = srtconex
        TextBox2.Text = tpconexc


        Try
            Dim cn As Object = oconexao(srtconex, "", tpconexc, "")
            cn.Open()
            Try
            ' The connection is closed in Finally, even if reading the schema or filling the list
            ' throws.
            Dim dt As DataTable = cn.getschema("Tables")

            Dim view_tabela As New DataView(dt)

            ' Sorts by TABLE_NAME so the table list appears in alphabetical order.
            view_tabela.Sort = " TABLE_NAME"

            Dim dtSortedUsingDataView As DataTable = view_tabela.ToTable()

            Dim iii As Boolean = False ''  REPORT_PREFIX, CATALOG_NAME, SCHEMA_NAME, TABLE_NAME, TABLE_TYPE, TABLE_PROPID, IS_BINARY, DATE_CREATED, DATE_MODIFIED
            For Each row As DataRow In dtSortedUsingDataView.Rows
                ' And binds tighter than Or, and iii is False. Outside desenv mode, only rows
                ' whose type is "TABLE" are listed; in desenv mode, every schema row is listed.
                If row("TABLE_TYPE").ToString = "TABLE" Or row("TABLE_TYPE").ToString = "BASE TABLE" And iii = True Or modo = "desenv" Then
                    ComboBox7.Items.Add(row("TABLE_NAME").ToString)
                End If
            Next

            Finally
                cn.close()
            End Try
            ' The table authorized in table_permis is shown, whether or not it appears in the
            ' list.
            ComboBox7.Text = tabes
            If modo <> "desenv" Then
                DataGridView1.Dock = DockStyle.Fill
            End If
            ' A connection or schema error jumps to the Catch, so popular is skipped and only the
            ' message appears.
            popular()

        Catch ex As Exception
            MsgBox("Erro ao conectar no banco: " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Returns the type for the first flag found "True" in this order, or "ODBC" if none is set. If
    ''' oledb and mysqlclient are both "True", the result is "OLEDB". There is no Sybase check here,
    ''' unlike ocommandBuilder.
    ''' </summary>
    Function acha_conexao() As String
        Dim tconex As String = ""
        Dim s_config As String
        s_config = sPath


        If INIRead(s_config, projeto, "sqlclient", "", False, False) = "True" Then
            tconex = "SQL"
        ElseIf INIRead(s_config, projeto, "oledb", "", False, False) = "True" Then
            tconex = "OLEDB"
        ElseIf INIRead(s_config, projeto, "mysqlclient", "", False, False) = "True" Then
            tconex = "MySQL"
        ElseIf INIRead(s_config, projeto, "postgreclient", "", False, False) = "True" Then
            tconex = "Postgre"
        ElseIf INIRead(s_config, projeto, "firebirdclient", "", False, False) = "True" Then
            tconex = "Firebird"
        ElseIf INIRead(s_config, projeto, "hive", "", False, False) = "True" Then
            tconex = "Hive"
        ElseIf INIRead(s_config, projeto, "advantageclient", "", False, False) = "True" Then
            tconex = "Advantage"
        ElseIf INIRead(s_config, projeto, "oracleclient", "", False, False) = "True" Then
            tconex = "Oracle"
        Else
            tconex = "ODBC"
        End If

        Return tconex
    End Function

    Private Sub CancelarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelarToolStripMenuItem.Click
        Try
            ' EndEdit commits the cell being edited into table before Update. Update then sends
            ' changed rows through the commands popular set on da.
            If DataGridView1.RowCount > 0 Then
                bs.EndEdit()
                da.Update(table)
            End If

            If modo = "desenv" Then
            End If
            MessageBox.Show("Dados salvos")
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        popular()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim config As String = pastaprojeto & "\Configs\config_" & projeto & ".ini"

        ' Authorizes the selected table and stores the connection. carrega then reloads the list
        ' and the grid from these values.
        INIWrite(config, projeto, "table_permis", ComboBox7.Text, True)
        INIWrite(config, projeto, "dtabela_conexao", ComboBox2.Text, True)
        MsgBox(ComboBox7.Text & " autorizado.")
        carrega()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim config As String = pastaprojeto & "\Configs\config_" & projeto & ".ini"
        ' Clears the authorization. When carrega runs popular, the empty table_permis makes it
        ' unbind the grid.
        INIWrite(config, projeto, "table_permis", "", True)
        INIWrite(config, projeto, "dtabela_conexao", ComboBox2.Text, True)
        MsgBox(ComboBox7.Text & " desautorizado.")

        carrega()
    End Sub

    Sub popular()


        ' The grid shows the table stored in table_permis, not whatever is selected in ComboBox7.
        ' A new selection only takes effect after Button2 saves it.
        Dim tabes As String = decifrar(INIRead(pconfig(), projeto, "table_permis"))

        Dim sql As String

        If Trim(tabes) <> "" Then
            ' The stored table name is placed directly into the SQL text.
            sql = "select * from " & tabes

            If dsql <> "" Then
                ComboBox7.Enabled = False

                PopularToolStripMenuItem.Enabled = False
                Button2.Enabled = False
                Button3.Enabled = False

                sql = dsql
            End If

            com = ocommand(sql, Nothing, "", "", "", "")
            com.commandtext = sql

            ' The previous adapter is kept so it can be restored if building the new one fails.
            Dim da_ant = da
            da = odataadapter(com, "", "", "")

            ' Uses the connection string and type that carrega placed in TextBox1 and TextBox2.
            da.selectCommand.Connection = oconexao(TextBox1.Text, "", TextBox2.Text, "")

            Try
                ' Commands are generated before Fill, so a select without key information fails
                ' here and nothing is loaded. Each call creates its own builder.
                da.updateCommand = ocommandBuilder(da).getupdatecommand
                da.insertCommand = ocommandBuilder(da).getinsertcommand
                da.deleteCommand = ocommandBuilder(da).getdeletecommand

                ' A new table and BindingSource are made on each successful load, replacing the
                ' ones the save handler uses.
                table = New DataTable
                da.Fill(table)
                bs = New BindingSource

                bs.Datasource = table
                DataGridView1.DataSource = bs


                DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.Aqua

            Catch ex As InvalidOperationException
                da = da_ant ' the grid keeps the table loaded before, and its adapter
                MessageBox.Show("Erro ao popular grid, tabela provavelmente não tem chave primária definida")
                ' In dsql mode, the table controls are locked, so a failed load closes the form.
                If Trim(dsql) <> "" Then
                    Me.Close()
                End If
            End Try

        Else
            ' The grid is unbound, but table, da and bs keep their previous values.
            DataGridView1.DataSource = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Picks the builder from the first flag set to "True" in this order; throws
    ''' InvalidOperationException, which popular handles, for Advantage and on any error.
    ''' </summary>
    Function ocommandBuilder(ByVal da As IDataAdapter)
        Try
            Dim l_pconex As String = projeto
            Dim l_spath As String = sPath
            ' With conexgeral "True", the flags are read from the "geral" section of spathg
            ' instead of the projeto section of sPath.
            If Trim(INIRead(spathg, "geral", "conexgeral", "", False, False)) = "True" Then
                l_spath = spathg
                l_pconex = "geral"
            End If
            If INIRead(l_spath, l_pconex, "sqlclient", "", False, False) = "True" Then
                Return New SqlClient.SqlCommandBuilder(da)
            ElseIf INIRead(l_spath, l_pconex, "oledb", "", False, False) = "True" Then
                Return New OleDb.OleDbCommandBuilder(da)
            ElseIf INIRead(l_spath, l_pconex, "mysqlclient", "", False, False) = "True" Then
                ' MySQL, Oracle, PostgreSQL and Firebird all use the same Devart universal
                ' builder.
                Return New Devart.Data.Universal.UniCommandBuilder(da)
            ElseIf INIRead(l_spath, l_pconex, "oracleclient", "", False, False) = "True" Then
                Return New Devart.Data.Universal.UniCommandBuilder(da)
            ElseIf INIRead(l_spath, l_pconex, "postgreclient", "", False, False) = "True" Then
                Return New Devart.Data.Universal.UniCommandBuilder(da)
            ElseIf INIRead(l_spath, l_pconex, "firebirdclient", "", False, False) = "True" Then
                Return New Devart.Data.Universal.UniCommandBuilder(da)
            ElseIf INIRead(l_spath, l_pconex, "Sybase", "", False, False) = "True" Then
                Return New Sap.Data.SQLAnywhere.SACommandBuilder(da)
            ElseIf INIRead(l_spath, l_pconex, "advantageclient", "", False, False) = "True" Then
                Throw New InvalidOperationException("advantageclient")
            Else
                Return New Odbc.OdbcCommandBuilder(da)
            End If
        Catch ex As Exception
            ' The error is shown here and then rethrown. popular's catch also shows its
            ' primary-key message, so the user sees two messages.
            MessageBox.Show(Form.ActiveForm, "erro(ocommandbuilder)= " & ex.Message)
            Throw New InvalidOperationException("ocommandbuilder")
        End Try


    End Function

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' Changing the connection reloads the table list and the grid.
        carrega()
    End Sub

    Private Sub PopularToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopularToolStripMenuItem.Click
        ' Reloads the grid from the stored authorization and the current connection text boxes.
        popular()
    End Sub

End Class
