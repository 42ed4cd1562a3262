' Provides a query editor window that pairs a visual query builder with a text editor and a
' results grid over a project's database connection. On load it cleans the connection string, then
' calls ometa, oconexao and osyntax, which walk the same chain of INI flags and client name, to
' get a matching metadata provider, connection and SQL dialect, and connects. SQL the builder
' produces is copied into TextBox1, and selecting the data tab runs TextBox1's text through a
' command on the builder's connection with an adapter that odataadapter picks by the same rules.
' SQL comes in and goes out through Me.Tag, and pane sizes, editor font and colors and the UNION
' setting are kept in the project INI.
Imports System.Data
Imports System.Data.Odbc
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports FirebirdSql.Data.FirebirdClient
Imports Sap.Data.SQLAnywhere
Imports System.Data.OracleClient
Imports Npgsql
Imports DevExpress
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports System.ComponentModel
Imports ActiveQueryBuilder.Core
Imports ActiveQueryBuilder.View
Imports ActiveQueryBuilder.View.WinForms
Imports ActiveQueryBuilder.View.DatabaseSchemaView


Public Class Form16_qbuilder

    ''' <summary>
    ''' Connection string the caller may set before showing the form; blank means connstring(). Load
    ''' rewrites it in place, and the cleaned value is later passed to odataadapter, so both see the
    ''' same "driver" test.
    ''' </summary>
    Public nconexao As String = ""
    ''' <summary>
    ''' Client name passed as tipo1/tipo2 to every provider selector, so it must use the same
    ''' spellings the selectors compare against, such as "mysqlclient" or "Sybase".
    ''' </summary>
    Public ntipo As String = ""
    ''' <summary>
    ''' Stays False until Load has applied the stored pane heights, so Layout events raised during
    ''' startup do not write values back to the INI.
    ''' </summary>
    Private isQueryBuilderCreationDone As Boolean = False

    ''' <summary>
    ''' Returns the builder's SQL dialect object by the same decision chain as ometa and oconexao.
    ''' OLE DB, Sybase and the fallback case all get AutoSyntaxProvider, so only MySQL, PostgreSQL,
    ''' Firebird, Oracle and SQL Server get a fixed dialect.
    ''' </summary>
    Public Function osyntax(conexao As String, Optional tipo As String = "", Optional tipo1 As String = "")
        Try
            Dim conx As String = IIf(Trim(conexao) = "", connstring(), conexao)
            ' The SQL Server branch needs all three: INI "sqlclient" is "True", tipo1 is
            ' "sqlclient", and the string has no "driver". VB's Or does not short-circuit, so the
            ' INI is read here even when tipo1 alone decides.
            If INIRead(sPath, projeto, "sqlclient", "", False, False) <> "True" Or tipo1 <> "sqlclient" Or InStr(LCase(conx), "driver") > 0 Then
                If INIRead(sPath, projeto, "oledb", "", False, False) = "True" And (tipo1 = "" Or tipo1 = "oledb") And InStr(LCase(conx), "driver") = 0 Then
                    Return New AutoSyntaxProvider()
                ElseIf INIRead(sPath, projeto, "mysqlclient", "", False, False) = "True" Or tipo1 = "mysqlclient" Then
                    Return New MySQLSyntaxProvider()
                ElseIf INIRead(sPath, projeto, "postgreclient", "", False, False) = "True" Or tipo1 = "postgreclient" Then
                    Return New PostgreSQLSyntaxProvider()
                ElseIf INIRead(sPath, projeto, "firebirdclient", "", False, False) = "True" Or tipo1 = "firebirdclient" Then
                    Return New FirebirdSyntaxProvider()
                ElseIf INIRead(sPath, projeto, "Sybase", "", False, False) = "True" Or tipo1 = "Sybase" Then
                    Return New AutoSyntaxProvider()
                ElseIf INIRead(sPath, projeto, "oracleclient", "", False, False) = "True" Or tipo1 = "oracleclient" Then
                    Return New OracleSyntaxProvider()
                Else
                    Return New AutoSyntaxProvider()
                End If
            Else
                Return New MSSQLSyntaxProvider()
            End If
        Catch err As Exception
            ' After the message the function falls off its end and returns Nothing.
            MessageBox.Show(ActiveForm, err.Message)
        End Try
    End Function

    ''' <summary>
    ''' The choice follows the same INI flags and tipo1 rules as oconexao. When none applies the
    ''' ODBC provider is used, so this matches what oconexao builds for the same arguments.
    ''' </summary>
    Public Function ometa(conexao As String, Optional tipo As String = "", Optional tipo1 As String = "")
        Try
            Dim conx As String = IIf(Trim(conexao) = "", connstring(), conexao)
            If INIRead(sPath, projeto, "sqlclient", "", False, False) <> "True" Or tipo1 <> "sqlclient" Or InStr(LCase(conx), "driver") > 0 Then
                If INIRead(sPath, projeto, "oledb", "", False, False) = "True" And (tipo1 = "" Or tipo1 = "oledb") And InStr(LCase(conx), "driver") = 0 Then
                    Return New OLEDBMetadataProvider()
                ElseIf INIRead(sPath, projeto, "mysqlclient", "", False, False) = "True" Or tipo1 = "mysqlclient" Then
                    Return New MySQLMetadataProvider()
                ElseIf INIRead(sPath, projeto, "postgreclient", "", False, False) = "True" Or tipo1 = "postgreclient" Then
                    Return New PostgreSQLMetadataProvider()
                ElseIf INIRead(sPath, projeto, "firebirdclient", "", False, False) = "True" Or tipo1 = "firebirdclient" Then
                    Return New FirebirdMetadataProvider()
                ElseIf INIRead(sPath, projeto, "Sybase", "", False, False) = "True" Or tipo1 = "Sybase" Then
                    ' This branch gets the generic UniversalMetadataProvider, while oconexao pairs
                    ' the same case with an SAConnection.
                    Return New UniversalMetadataProvider()
                ElseIf INIRead(sPath, projeto, "oracleclient", "", False, False) = "True" Or tipo1 = "oracleclient" Then
                    Return New OracleMetadataProvider()
                Else
                    Return New ODBCMetadataProvider()
                End If
            Else
                Return New MSSQLMetadataProvider()
            End If
        Catch err As Exception
            ' Returns Nothing after the message. Load then fails when it sets Connection on the
            ' result, and that error is caught by its inner handler.
            MessageBox.Show(ActiveForm, err.Message)
        End Try
    End Function

    Private Sub Form16_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Closed in the Finally below, so the dialog goes away even when connecting fails.
        Dim wd As New DevExpress.Utils.WaitDialogForm(acha_idioma("Preparando diagrama...", Nothing, 0), acha_idioma("Aguarde", Nothing, 0))
        wd.Show()

        Dim vcultura As String = Trim(INIRead(sPath, projeto, "culture", "PT-BR", False, False))
        Me.WindowState = FormWindowState.Maximized
        Me.Text = "Editor de Querys"
        Me.Icon = form1.Icon
        QueryBuilder1.Clear()
        tabControl1.SelectedIndex = 0
        ' Of the sizes read here, only the columns pane height and the text box height are
        ' applied. Each defaults to 0, which keeps the designer size.
        Dim DesignPaneOverviewWidth As Integer = INIRead(sPath, projeto, "DesignPaneOverviewWidth", "0", False, False)
        Dim LeftTreePaneWidth As Integer = INIRead(sPath, projeto, "LeftTreePaneWidth", "0", False, False)
        Dim QueryColumnsPaneHeight As Integer = INIRead(sPath, projeto, "QueryColumnsPaneHeight", "0", False, False)
        Dim RightTreePaneWidth As Integer = INIRead(sPath, projeto, "RightTreePaneWidth", "0", False, False)
        Dim texth As Integer = INIRead(sPath, projeto, "textbox1h", "0", False, False)
        If (QueryColumnsPaneHeight <> 0) And (QueryColumnsPaneHeight <> 0) Then QueryBuilder1.PanesConfigurationOptions.QueryColumnsPaneHeight = QueryColumnsPaneHeight
        If texth <> 0 Then TextBox1.Height = texth
        ' Set after the heights above are applied, which opens INI persistence in the Layout
        ' handler.
        isQueryBuilderCreationDone = True
        qfonte()
        Try
            Try
                Dim vpar As String = ""
                If Trim(nconexao) = "" Then nconexao = connstring() 'define uma conexao padrao para o projeto
                'Tratamento para conexao direct
                Dim lcx As Integer = InStr(LCase(nconexao), "direct")
                If lcx > 0 Then
                    vpar = Mid(nconexao, lcx)
                    nconexao = Mid(nconexao, 1, lcx - 1)
                End If
                ' Drops the provider part and everything after it from the head of the string.
                Dim lcxp As Integer = InStr(LCase(nconexao), ";provider")
                If lcxp > 0 Then
                    nconexao = Mid(nconexao, 1, lcxp - 1)
                End If
                If vpar <> "" Then
                    Dim vstring() = Split(vpar, ";")
                    For kk = 0 To vstring.Length - 1
                        ' Tail pieces that mention "direct" or "provider" are skipped. Every other
                        ' piece is appended with a leading ";".
                        If InStr(LCase(vstring(kk)), "direct") <= 0 Then
                            If InStr(LCase(vstring(kk)), "provider") <= 0 Then
                                nconexao = nconexao & ";" & vstring(kk)
                            End If
                        End If
                    Next
                End If
                ' Case-sensitive replace of every literal "path" with the project folder, for
                ' example "Data Source=path\db.fdb".
                nconexao = Replace(nconexao, "path", pastaprojeto)
                ' The provider and its connection are built from the same string and client name,
                ' so they come from the same client family. The connection is attached before
                ' Connect is called.
                Dim ometas As Object = ometa(nconexao, "", ntipo)
                ometas.Connection = oconexao(nconexao, "", ntipo)
                ometas.Connect()
                QueryBuilder1.MetadataProvider = ometas
                QueryBuilder1.SyntaxProvider = osyntax(nconexao, "", ntipo)

                ' Incoming SQL arrives in Me.Tag. The editor gets it unchanged, while the builder
                ' gets it with every lowercase "exec" removed.
                If Trim(Me.Tag) <> "" Then
                    TextBox1.Text = Me.Tag : QueryBuilder1.SQL = Trim(Replace(Me.Tag, "exec", ""))
                End If

                ' Tag is cleared so that the form ends with an empty Tag unless SalvarESair puts
                ' the editor text back.
                Me.Tag = ""

                If Not QueryBuilder1.MetadataProvider Is Nothing AndAlso QueryBuilder1.MetadataProvider.Connected Then
                    QueryBuilder1.MetadataContainer.Items.Clear()
                    ' Only the default database is loaded, and system objects are left out, before
                    ' the schema tree is built.
                    QueryBuilder1.MetadataLoadingOptions.LoadDefaultDatabaseOnly = True
                    QueryBuilder1.MetadataLoadingOptions.LoadSystemObjects = False
                    QueryBuilder1.InitializeDatabaseSchemaTree()
                Else
                    MessageBox.Show("Nenhum provedor de metadados associado, verifique com seu fornecedor um específico para seu banco de dados")
                End If
            Catch err As Exception
                MessageBox.Show(err.Message)
            End Try
        Finally
            wd.Close()
        End Try
        ' The INI string "True"/"False" converts implicitly to Boolean. The caption then names the
        ' action a click would perform.
        DesativarOpçãoUNIONToolStripMenuItem.Checked = INIRead(sPath, projeto, "desativarunion", "False", False, False)
        If DesativarOpçãoUNIONToolStripMenuItem.Checked = True Then
            DesativarOpçãoUNIONToolStripMenuItem.Text = "Ativar opção UNION"
        Else
            DesativarOpçãoUNIONToolStripMenuItem.Text = "Desativar opção UNION"
        End If
    End Sub

    ''' <summary>
    ''' Builds the ADO.NET connection for the same case ometa picks. An empty conexao falls back to
    ''' connstring(), and a failure shows the error and returns Nothing.
    ''' </summary>
    Public Function oconexao(Optional conexao As String = "", Optional tipo As String = "", Optional tipo1 As String = "")
        Try
            Dim conx As String = IIf(Trim(conexao) = "", connstring(), conexao)
            If INIRead(sPath, projeto, "sqlclient", "", False, False) <> "True" Or tipo1 <> "sqlclient" Or InStr(LCase(conx), "driver") > 0 Then
                If INIRead(sPath, projeto, "oledb", "", False, False) = "True" And (tipo1 = "" Or tipo1 = "oledb") And InStr(LCase(conx), "driver") = 0 Then
                    Return New OleDbConnection(conx)

                ElseIf INIRead(sPath, projeto, "mysqlclient", "", False, False) = "True" Or tipo1 = "mysqlclient" Then
                    Return New MySqlConnection(conx)

                ElseIf INIRead(sPath, projeto, "postgreclient", "", False, False) = "True" Or tipo1 = "postgreclient" Then
                    Return New NpgsqlConnection(conx)

                ElseIf INIRead(sPath, projeto, "firebirdclient", "", False, False) = "True" Or tipo1 = "firebirdclient" Then
                    Return New FirebirdSql.Data.FirebirdClient.FbConnection(conx)

                ElseIf INIRead(sPath, projeto, "Sybase", "", False, False) = "True" Or tipo1 = "Sybase" Then
                    Return New Sap.Data.SQLAnywhere.SAConnection(conx)

                ElseIf INIRead(sPath, projeto, "oracleclient", "", False, False) = "True" Or tipo1 = "oracleclient" Then
                    Return New OracleConnection(conx)

                Else
                    Return New Odbc.OdbcConnection(conx)
                End If
            Else

                Return New SqlConnection(conx)
            End If
        Catch err As Exception
            MessageBox.Show(ActiveForm, err.Message)
        End Try
    End Function

    Private Sub TabControl1_Selected(sender As Object, e As System.Windows.Forms.TabControlEventArgs) Handles tabControl1.Selected
        Try
            'seleciona o aba
            QueryBuilder1.Focus()
            ' Lets pending UI messages run before the query executes.
            Application.DoEvents()
            If e.TabPage Is tabPageData Then
                'Executa query
                TextBox2.Text = form1.repc(form1.repq(TextBox1.Text), "", Nothing, Nothing)
                TextBox2.Refresh()
                ' Cleared first, so a failed or skipped run leaves an empty grid rather than old
                ' rows.
                dataGridView1.DataSource = Nothing
                If Trim(TextBox1.Text) = "" Then
                    MessageBox.Show(ActiveForm, "Digite alguma Query!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tabControl1.SelectedIndex = 0
                    Return
                End If
                Dim command
                ' The command comes from the builder's own connection, opened in Load. If that
                ' connection is not connected, nothing runs and no message is shown.
                If Not QueryBuilder1.MetadataProvider Is Nothing AndAlso QueryBuilder1.MetadataProvider.Connected Then
                    command = QueryBuilder1.MetadataProvider.Connection.CreateCommand()
                    command.CommandTimeout = 30
                    Dim querys As String = TextBox1.Text
                    ' Text with no select/delete/insert, and not starting with exec, call or
                    ' execute, may instead name a stored .memo file.
                    If (InStr(LCase(querys), "select") = 0 And InStr(LCase(querys), "delete") = 0 And InStr(LCase(querys), "insert") = 0 And querys <> "" And Mid(Trim(LCase(querys)), 1, 4) <> "exec" And Mid(Trim(LCase(querys)), 1, 4) <> "call" And Mid(Trim(LCase(querys)), 1, 7) <> "execute") Then
                        If InStr(LCase(querys), "datasource") > 0 Then
                            ' The name is read from the 12th character of the trimmed text up to
                            ' the first space. Example: "datasource vendas x" gives "vendas", so
                            ' the file read is pastaprojeto\pasta\vendas.memo.
                            Dim y = Trim(Mid(Trim(querys), 12))
                            Dim s As Integer = InStr(y, " ")
                            Dim nome_q = y
                            If s > 0 Then
                                nome_q = Mid(y, 1, s - 1)
                            End If
                            Dim nome = pastaprojeto & "\" & pasta & "\" & nome_q & ".memo"
                            Dim vfile As String = ""
                            If System.IO.File.Exists(nome) Then
                                Dim reader As New IO.StreamReader(nome)
                                Do While reader.Peek <> -1
                                    ' Each line is wrapped in spaces and ended with a newline so
                                    ' tokens on adjacent lines stay apart. If the file is missing,
                                    ' the original text is run.
                                    vfile = vfile & " " & reader.ReadLine & " " & vbNewLine
                                Loop
                                reader.Close()
                                querys = vfile
                            End If
                        End If
                    End If
                    command.CommandText = form1.repc(form1.repq(querys), "", Nothing, Nothing)
                    ' The adapter is chosen with the same cleaned string and client name as the
                    ' connection, so its type matches the command's.
                    Dim adapter = odataadapter(command, "", nconexao, ntipo)
                    Dim dataset As New DataSet()
                    ' A Nothing adapter means odataadapter already showed an error, and the whole
                    ' form closes.
                    If adapter Is Nothing Then Me.Close() : Return
                    Try
                        ' SQL errors are reported here, and the form stays on the data tab with an
                        ' empty grid.
                        adapter.Fill(dataset, "QueryResult")
                        dataGridView1.DataSource = dataset.Tables("QueryResult")
                    Catch err As System.Exception
                        MessageBox.Show(err.Message, "SQL query error")
                    End Try
                End If
            End If
        Catch err As Exception
            MessageBox.Show(ActiveForm, err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' tipo "x" sends every case to the non-SQL Server chain. The adapter is built from a command
    ''' passed as Object, so the constructor overload is resolved at run time and must match the
    ''' command's client type.
    ''' </summary>
    Public Function odataadapter(ByVal commandx As Object, Optional tipo As String = "", Optional conx As String = "", Optional tipo2 As String = "")
        Try
            ' SqlDataAdapter is used when the INI "sqlclient" flag is "True" and tipo2 is
            ' "sqlclient", unless tipo is "x" or the string has "driver". The other branches
            ' follow the same order as oconexao.
            If INIRead(sPath, projeto, "sqlclient", "", False, False) <> "True" Or tipo2 <> "sqlclient" Or tipo = "x" Or InStr(LCase(conx), "driver") > 0 Then
                If INIRead(sPath, projeto, "oledb", "", False, False) = "True" And (tipo2 = "" Or tipo2 = "oledb") And InStr(LCase(conx), "driver") = 0 Then
                    Return New OleDbDataAdapter(commandx)
                ElseIf INIRead(sPath, projeto, "mysqlclient", "", False, False) = "True" Or tipo2 = "mysqlclient" Then
                    Return New MySqlDataAdapter(commandx)
                ElseIf INIRead(sPath, projeto, "postgreclient", "", False, False) = "True" Or tipo2 = "postgreclient" Then
                    Return New NpgsqlDataAdapter(commandx)
                ElseIf INIRead(sPath, projeto, "firebirdclient", "", False, False) = "True" Or tipo2 = "firebirdclient" Then
                    Return New FirebirdSql.Data.FirebirdClient.FbDataAdapter(commandx)
                ElseIf INIRead(sPath, projeto, "Sybase", "", False, False) = "True" Or tipo2 = "Sybase" Then
                    Return New Sap.Data.SQLAnywhere.SADataAdapter(commandx)
                ElseIf INIRead(sPath, projeto, "oracleclient", "", False, False) = "True" Or tipo2 = "oracleclient" Then
                    Return New OracleDataAdapter(commandx)
                Else
                    Return New Odbc.OdbcDataAdapter(commandx)
                End If
            Else
                Return New SqlDataAdapter(commandx)
            End If
        Catch err As Exception
            MessageBox.Show(ActiveForm, "erro(Odtadapter)= " & err.Message)
        End Try
    End Function

    ''' <summary>
    ''' Hands the editor text back through Tag, which the caller reads after the form closes.
    ''' </summary>
    Private Sub SalvarESairToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles SalvarESairToolStripMenuItem.Click
        'salva e sai
        Me.Tag = TextBox1.Text
        Me.Close()
    End Sub

    Private Sub ExecutarQUERYToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExecutarQUERYToolStripMenuItem.Click
        ' Switching the tab index raises the Selected handler, which runs the query when the new
        ' page is tabPageData.
        tabControl1.SelectedIndex = 1
    End Sub

    Private Sub tabControl1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles tabControl1.SelectedIndexChanged
        'Copia a query do construtor para o editor
        If Trim(QueryBuilder1.SQL) <> "" Then
            TextBox1.Text = QueryBuilder1.SQL
        End If
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles SairToolStripMenuItem.Click
        'Sai sem salvar
        Me.Close()
    End Sub

    Private Sub QueryBuilder1_SQLUpdated1(sender As Object, e As System.EventArgs) Handles QueryBuilder1.SQLUpdated
        ' Keeps the editor in step with the diagram. A blank result leaves the editor text as it
        ' is.
        If Trim(QueryBuilder1.SQL.ToString) <> "" Then
            TextBox1.Text = QueryBuilder1.SQL.ToString
        End If
    End Sub

    Private Sub QueryBuilder1_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles QueryBuilder1.Layout
        ' Saves the sizes on every layout pass after startup. These keys are the ones Load reads
        ' back.
        If isQueryBuilderCreationDone Then
            INIWrite(sPath, projeto, "QueryColumnsPaneHeight", CStr(QueryBuilder1.PanesConfigurationOptions.QueryColumnsPaneHeight), False)
            INIWrite(sPath, projeto, "textbox1h", CStr(TextBox1.Height), False)
        End If
    End Sub

    Sub qfonte()
        ' A Nothing font leaves the designer font in place.
        Dim vfont As Font = form1.FontFromString(INIRead(sPath, projeto, "query_fonte", "", False, False))
        If Not vfont Is Nothing Then
            TextBox1.Font = vfont
        End If
        Dim vstr As String = INIRead(sPath, projeto, "query_fonte_fundo", "", False, False)
        If vstr <> "" Then
            Try
                ' The string is first converted to an ARGB integer. If that throws, the value is
                ' tried as a color name, and any further error is ignored.
                TextBox1.BackColor = Color.FromArgb((vstr))
            Catch ex As Exception
                Try
                    TextBox1.BackColor = Color.FromName(vstr)
                Catch ex1 As Exception

                End Try
            End Try
        End If
        vstr = INIRead(sPath, projeto, "query_fonte_letras", "", False, False)
        If vstr <> "" Then
            Try
                ' The text color accepts only the numeric ARGB form, and a bad value leaves the
                ' current color.
                TextBox1.ForeColor = Color.FromArgb((vstr))
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub EToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles EToolStripMenuItem.Click
        ' The grid is stored in the shared ggrid before export.
        ggrid = dataGridView1
        form1.ExportToExcel(ggrid, "")
    End Sub

    Private Sub DesativarOpçãoUNIONToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DesativarOpçãoUNIONToolStripMenuItem.Click
        If DesativarOpçãoUNIONToolStripMenuItem.Checked = False Then
            DesativarOpçãoUNIONToolStripMenuItem.Checked = True
            DesativarOpçãoUNIONToolStripMenuItem.Text = "Ativar opção UNION"
        Else
            DesativarOpçãoUNIONToolStripMenuItem.Checked = False
            DesativarOpçãoUNIONToolStripMenuItem.Text = "Desativar opção UNION"
        End If
        ' Trim turns the Boolean into "True" or "False", which Load converts back when it reads
        ' the setting.
        INIWrite(sPath, projeto, "desativarunion", Trim(DesativarOpçãoUNIONToolStripMenuItem.Checked), False)
    End Sub
End Class
