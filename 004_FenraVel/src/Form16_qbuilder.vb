' Wraps an ActiveQueryBuilder control in a query editor. On load it cleans up a connection string.
' It then builds a metadata provider, a connection and a syntax provider through three parallel
' selectors, all driven by INI flags and a type argument. SQL handed in through the form's Tag is
' loaded into both the builder and TextBox1, and the builder's SQLUpdated event keeps TextBox1 in
' step. Selecting the data tab runs TextBox1's text through a data adapter picked by the same
' rules and fills the grid. Save-and-exit puts the text back in Tag, where the caller reads it.
' Pane size, text box height, fonts, colors and the UNION toggle are kept in the INI file.
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Data.OracleClient
Imports System.Data.SqlClient

Public Class Form16_qbuilder
    ''' <summary>
    ''' Connection string used by Load; blank means connstring(). Load rewrites it in place, and
    ''' odataadapter later receives the rewritten value as conx.
    ''' </summary>
    Public nconexao As String = ""
    ''' <summary>
    ''' Passed as tipo1 or tipo2 to every selector, so it can force a provider family even when that
    ''' family's INI flag is not "True".
    ''' </summary>
    Public ntipo As String = ""

    ''' <summary>
    ''' Returns an untyped Object; if an exception is caught, nothing is assigned and the result is
    ''' Nothing.
    ''' </summary>
    Function osyntax(ByVal conexao As String, Optional tipo As String = "", Optional tipo1 As String = "")
        Try
            ' A blank conexao falls back to connstring(); IIf evaluates both arguments, so
            ' connstring() is called in either case.
            Dim conn As String = IIf(Trim(conexao) = "", connstring(), conexao)
            ' MSSQL is chosen only when the INI flag "sqlclient" is "True", tipo1 is "sqlclient"
            ' and the string contains no "driver". Otherwise the chain below runs top to bottom,
            ' and an INI flag earlier in the chain wins over a later tipo1. For example,
            ' mysqlclient=True with tipo1 "oracleclient" yields MySQL.
            If INIRead(sPath, projeto, "sqlclient", "", False, False) <> "True" Or tipo1 <> "sqlclient" Or InStr(LCase(conn), "driver") > 0 Then
                If INIRead(sPath, projeto, "oledb", "", False, False) = "True" And (tipo1 = "" Or tipo1 = "oledb") And InStr(LCase(conn), "driver") = 0 Then
                    ' The oledb branch needs the flag, a tipo1 of "" or "oledb", and no "driver"
                    ' in the string. It gets the automatic syntax provider, as do Sybase and the
                    ' fallback.
                    osyntax = New ActiveQueryBuilder.Core.AutoSyntaxProvider
                ElseIf INIRead(sPath, projeto, "mysqlclient", "", False, False) = "True" Or tipo1 = "mysqlclient" Then
                    osyntax = New ActiveQueryBuilder.Core.MySQLSyntaxProvider
                ElseIf INIRead(sPath, projeto, "postgreclient", "", False, False) = "True" Or tipo1 = "postgreclient" Then
                    osyntax = New ActiveQueryBuilder.Core.PostgreSQLSyntaxProvider
                ElseIf INIRead(sPath, projeto, "firebirdclient", "", False, False) = "True" Or tipo1 = "firebirdclient" Then
                    osyntax = New ActiveQueryBuilder.Core.FirebirdSyntaxProvider
                ElseIf INIRead(sPath, projeto, "Sybase", "", False, False) = "True" Or tipo1 = "Sybase" Then
                    osyntax = New ActiveQueryBuilder.Core.AutoSyntaxProvider
                ElseIf INIRead(sPath, projeto, "oracleclient", "", False, False) = "True" Or tipo1 = "oracleclient" Then
                    osyntax = New ActiveQueryBuilder.Core.OracleSyntaxProvider
                Else
                    osyntax = New ActiveQueryBuilder.Core.AutoSyntaxProvider
                End If
            Else
                osyntax = New ActiveQueryBuilder.Core.MSSQLSyntaxProvider
            End If
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' The provider follows the same INI flags and tipo1 rules as oconexao; when none applies it is
    ''' the ODBC provider. On an exception the message is shown and Nothing is returned.
    ''' </summary>
    Function ometa(ByVal conexao As String, Optional tipo As String = "", Optional tipo1 As String = "")
        Try
            Dim conn As String = IIf(Trim(conexao) = "", connstring(), conexao)
            If INIRead(sPath, projeto, "sqlclient", "", False, False) <> "True" Or tipo1 <> "sqlclient" Or InStr(LCase(conn), "driver") > 0 Then
                If INIRead(sPath, projeto, "oledb", "", False, False) = "True" And (tipo1 = "" Or tipo1 = "oledb") And InStr(LCase(conn), "driver") = 0 Then
                    ' Each branch here pairs with the connection type oconexao builds under the
                    ' same conditions, which Load relies on when it assigns that connection to
                    ' this provider.
                    ometa = New ActiveQueryBuilder.Core.OLEDBMetadataProvider
                ElseIf INIRead(sPath, projeto, "mysqlclient", "", False, False) = "True" Or tipo1 = "mysqlclient" Then
                    ometa = New ActiveQueryBuilder.Core.MySQLMetadataProvider
                ElseIf INIRead(sPath, projeto, "postgreclient", "", False, False) = "True" Or tipo1 = "postgreclient" Then
                    ometa = New ActiveQueryBuilder.Core.PostgreSQLMetadataProvider
                ElseIf INIRead(sPath, projeto, "firebirdclient", "", False, False) = "True" Or tipo1 = "firebirdclient" Then
                    ometa = New ActiveQueryBuilder.Core.FirebirdMetadataProvider
                ElseIf INIRead(sPath, projeto, "Sybase", "", False, False) = "True" Or tipo1 = "Sybase" Then
                    ometa = New ActiveQueryBuilder.Core.UniversalMetadataProvider 'sybase
                ElseIf INIRead(sPath, projeto, "oracleclient", "", False, False) = "True" Or tipo1 = "oracleclient" Then
                    ometa = New ActiveQueryBuilder.Core.OracleMetadataProvider
                Else
                    ' The fallback is ODBC, matching the OdbcConnection fallback in oconexao.
                    ometa = New ActiveQueryBuilder.Core.ODBCMetadataProvider
                End If
            Else
                ometa = New ActiveQueryBuilder.Core.MSSQLMetadataProvider
            End If
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
    End Function

    Private Sub Form16_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' The wait dialog is closed in the Finally of the connection block, so it goes away even
        ' when connecting fails.
        Dim wait = New DevExpress.Utils.WaitDialogForm(acha_idioma("Preparando diagrama...", Nothing, 0), acha_idioma("Aguarde", Nothing, 0))

        wait.Show()

        Dim culture As String = Trim(INIRead(sPath, projeto, "culture", "PT-BR", False, False))

        Me.WindowState = FormWindowState.Maximized
        Me.Text = "Editor de Querys"
        Me.Icon = nform.Icon

        ' The builder is cleared before any provider is attached, so no earlier query or schema
        ' carries over.
        QueryBuilder1.Clear()
        tabControl1.SelectedIndex = 0
        Dim DesignPaneOverviewWidth As Integer = INIRead(sPath, projeto, "DesignPaneOverviewWidth", "0", False, False)
        Dim LeftTreePaneWidth As Integer = INIRead(sPath, projeto, "LeftTreePaneWidth", "0", False, False)
        Dim QueryColumnsPaneHeight As Integer = INIRead(sPath, projeto, "QueryColumnsPaneHeight", "0", False, False)
        Dim RightTreePaneWidth As Integer = INIRead(sPath, projeto, "RightTreePaneWidth", "0", False, False)
        Dim tbh As Integer = INIRead(sPath, projeto, "textbox1h", "0", False, False)

        ' Zero means no saved height, so the builder keeps its default pane height.
        If QueryColumnsPaneHeight <> 0 And QueryColumnsPaneHeight <> 0 Then QueryBuilder1.PanesConfigurationOptions.QueryColumnsPaneHeight = QueryColumnsPaneHeight
        If tbh <> 0 Then TextBox1.Height = tbh
        ' Set only after the saved sizes are applied, so QueryBuilder1_Layout does not write to
        ' the INI file while the form is still being sized.
        isQueryBuilderCreationDone = True

        qfonte()

        Try
            Dim direct As String = ""

            If Trim(nconexao) = "" Then nconexao = connstring()
            ' The match is on any occurrence of "direct", including inside a longer key.
            ' Everything from that point is set aside, and its pieces are re-appended below.
            Dim m As Integer = InStr(LCase(nconexao), "direct")
            If m > 0 Then
                direct = Mid(nconexao, m)
                nconexao = Mid(nconexao, 1, m - 1)
            End If
            ' Cuts everything from ";provider" onward. Example:
            ' "Server=s;Provider=X;Direct=1;User=u" becomes "Server=s;Provider=X;" at the previous
            ' step and "Server=s" here.
            m = InStr(LCase(nconexao), ";provider")
            If m > 0 Then
                nconexao = Mid(nconexao, 1, m - 1)
            End If
            If direct <> "" Then
                Dim nname() As String
                nname = Split(direct, ";")
                For i As Integer = 0 To nname.Length - 1
                    ' Continuing the example, "Direct=1" is skipped and "User=u" is appended,
                    ' giving "Server=s;User=u".
                    If InStr(LCase(nname(i)), "direct") <= 0 And InStr(LCase(nname(i)), "provider") <= 0 Then nconexao = nconexao & ";" & nname(i)
                Next
            End If

            ' Replace is case-sensitive by default, and every "path" in the string becomes the
            ' project folder.
            nconexao = Replace(nconexao, "path", pastaprojeto)

            ' The connection must be assigned before Connect. If ometa returned Nothing, the next
            ' line throws and the Catch shows the message.
            Dim t = ometa(nconexao, "", ntipo)
            t.Connection = oconexao(nconexao, "", ntipo)
            t.Connect()
            QueryBuilder1.MetadataProvider = t
            ' The syntax provider is chosen with the same string and type, so it matches the
            ' metadata provider.
            QueryBuilder1.SyntaxProvider = osyntax(nconexao, "", ntipo)

            If Trim(Me.Tag) <> "" Then
                TextBox1.Text = Me.Tag
                ' TextBox1 keeps the text as received, while the builder gets it with every
                ' lowercase "exec" removed.
                QueryBuilder1.SQL = Trim(Replace(Me.Tag, "exec", ""))
            End If
            ' Tag is emptied, so after closing it holds text only if Save-and-exit set it.
            Me.Tag = ""

            If QueryBuilder1.MetadataProvider IsNot Nothing AndAlso QueryBuilder1.MetadataProvider.Connected Then
                QueryBuilder1.MetadataContainer.Items.Clear()
                ' Only the default database is loaded, without system objects, which keeps the
                ' schema tree small.
                QueryBuilder1.MetadataLoadingOptions.LoadDefaultDatabaseOnly = True
                QueryBuilder1.MetadataLoadingOptions.LoadSystemObjects = False
                QueryBuilder1.InitializeDatabaseSchemaTree()
            Else
                MessageBox.Show("Nenhum provedor de metadados associado, verifique com seu fornecedor um específico para seu banco de dados")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            wait.Close()
        End Try

        ' The stored "True" or "False" is converted to Boolean; the menu text then names the
        ' action the next click performs.
        DesativarOpçãoUNIONToolStripMenuItem.Checked = INIRead(sPath, projeto, "desativarunion", "False", False, False)
        If DesativarOpçãoUNIONToolStripMenuItem.Checked = True Then
            DesativarOpçãoUNIONToolStripMenuItem.Text = "Ativar opção UNION"
        Else
            DesativarOpçãoUNIONToolStripMenuItem.Text = "Desativar opção UNION"
        End If

    End Sub

    ''' <summary>
    ''' Returns a connection object that is not opened here; Load opens it through the metadata
    ''' provider's Connect. The selection rules are the same as in osyntax.
    ''' </summary>
    Function oconexao(Optional ByVal conexao As String = "", Optional tipo As String = "", Optional tipo1 As String = "")
        Try
            Dim conn As String = IIf(Trim(conexao) = "", connstring(), conexao)
            If INIRead(sPath, projeto, "sqlclient", "", False, False) <> "True" Or tipo1 <> "sqlclient" Or InStr(LCase(conn), "driver") > 0 Then
                If INIRead(sPath, projeto, "oledb", "", False, False) = "True" And (tipo1 = "" Or tipo1 = "oledb") And InStr(LCase(conn), "driver") = 0 Then
                    oconexao = New OleDbConnection(conn)
                ElseIf INIRead(sPath, projeto, "mysqlclient", "", False, False) = "True" Or tipo1 = "mysqlclient" Then
                    oconexao = New MySql.Data.MySqlClient.MySqlConnection(conn)
                ElseIf INIRead(sPath, projeto, "postgreclient", "", False, False) = "True" Or tipo1 = "postgreclient" Then
                    oconexao = New Npgsql.NpgsqlConnection(conn)
                ElseIf INIRead(sPath, projeto, "firebirdclient", "", False, False) = "True" Or tipo1 = "firebirdclient" Then
                    oconexao = New FirebirdSql.Data.FirebirdClient.FbConnection(conn)
                ElseIf INIRead(sPath, projeto, "Sybase", "", False, False) = "True" Or tipo1 = "Sybase" Then
                    oconexao = New Sap.Data.SQLAnywhere.SAConnection(conn)
                ElseIf INIRead(sPath, projeto, "oracleclient", "", False, False) = "True" Or tipo1 = "oracleclient" Then
                    oconexao = New System.Data.OracleClient.OracleConnection(conn)
                Else
                    oconexao = New OdbcConnection(conn)
                End If
            Else
                oconexao = New SqlConnection(conn) 'conecta
            End If
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
    End Function

    Private Sub TabControl1_Selected(ByVal sender As Object, ByVal e As TabControlEventArgs) Handles tabControl1.Selected
        Try
            QueryBuilder1.Focus()
            ' Pending window messages are processed before TextBox1 is read.
            Application.DoEvents()
            If e.TabPage Is tabPageData Then
                ' user clicked Execute SQL
                TextBox2.Text = nform.repc(nform.repq(TextBox1.Text), "", Nothing, Nothing)
                TextBox2.Refresh()
                dataGridView1.DataSource = Nothing
                ' A blank query sends the user back to the first tab, and nothing runs.
                If Trim(TextBox1.Text) = "" Then
                    MessageBox.Show(Form.ActiveForm, "Digite alguma Query!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tabControl1.SelectedIndex = 0
                    Exit Sub
                End If

                ' Without a connected provider, nothing runs and no message is shown; the grid
                ' stays empty.
                If QueryBuilder1.MetadataProvider IsNot Nothing AndAlso QueryBuilder1.MetadataProvider.Connected Then

                    ' Late-bound, so the command's type is whatever the provider's connection
                    ' creates. CommandTimeout is in seconds.
                    Dim nCommand As Object = QueryBuilder1.MetadataProvider.Connection.CreateCommand()
                    nCommand.CommandTimeout = 30
                    Dim sql1 As String = TextBox1.Text
                    ' The datasource form is looked for only when the text has no "select",
                    ' "delete" or "insert" anywhere and does not start with "exec", "call" or
                    ' "execute".
                    If (InStr(LCase(sql1), "select") = 0 And InStr(LCase(sql1), "delete") = 0 And InStr(LCase(sql1), "insert") = 0) And sql1 <> "" And Mid(Trim(LCase(sql1)), 1, 4) <> "exec" And Mid(Trim(LCase(sql1)), 1, 4) <> "call" And Mid(Trim(LCase(sql1)), 1, 7) <> "execute" Then
                        If InStr(LCase(sql1), "datasource") > 0 Then
                            'datasource Consulta de produtos.sql
                            ' @datasource=Consulta de produtos.sql
                            Dim nnfile As String = Trim(Mid(Trim(sql1), 12))
                            ' Mid from position 12 skips the first 11 characters, "datasource ".
                            ' For "datasource Vendas.sql x", nnfile is "Vendas.sql x" and the name
                            ' is cut at the first space, giving "Vendas.sql".
                            Dim a1 As Integer = InStr(nnfile, " ")
                            Dim fname As String = nnfile
                            If a1 > 0 Then
                                fname = Mid(nnfile, 1, a1 - 1)
                            End If
                            ' Continuing the example, the file read is
                            ' pastaprojeto\pasta\Vendas.sql.memo.
                            Dim ffile1 As String = pastaprojeto & "\" & pasta & "\" & fname & ".memo"
                            Dim strmemo As String = ""
                            If System.IO.File.Exists(ffile1) = True Then
                                Dim objReader As New System.IO.StreamReader(ffile1)
                                ' Lines are joined with surrounding spaces and CRLF. If the file
                                ' is missing, sql1 stays as typed and is sent as is.
                                Do While objReader.Peek() <> -1
                                    strmemo = strmemo & " " & objReader.ReadLine() & " " & vbCrLf
                                Loop
                                objReader.Close()
                                sql1 = strmemo
                            End If
                        End If
                    End If
                    nCommand.CommandText = nform.repc(nform.repq(sql1), "", Nothing, Nothing)
                    ' tipo is "" and the rewritten nconexao and ntipo are passed, so the adapter
                    ' family matches the connection built in Load.
                    Dim DataAdapter1 = odataadapter(nCommand, "", nconexao, ntipo)
                    Dim ds1 As DataSet = New DataSet()
                    ' A Nothing adapter means odataadapter already showed an error; the form then
                    ' closes instead of running the query.
                    If DataAdapter1 Is Nothing Then
                        Me.Close()
                        Exit Sub
                    End If
                    Try
                        ' Fill errors are shown under their own caption, and the grid keeps the
                        ' Nothing DataSource set above.
                        DataAdapter1.Fill(ds1, "QueryResult")
                        dataGridView1.DataSource = ds1.Tables("QueryResult")
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "SQL query error")
                    End Try

                End If
            End If
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' commandx is late-bound, so its type must suit the chosen adapter's constructor. Otherwise
    ''' construction fails at run time, the message is shown with an "erro(Odtadapter)" prefix, and
    ''' Nothing is returned.
    ''' </summary>
    Function odataadapter(ByVal commandx As Object, Optional ByVal tipo As String = "", Optional ByVal conx As String = "", Optional ByVal tipo2 As String = "")
        Try
            ' SqlDataAdapter is used when the INI flag "sqlclient" is True and tipo2 is
            ' "sqlclient", tipo is not "x" and conx has no "driver". tipo "x" always forces the
            ' other chain, in the same order as oconexao.
            If INIRead(sPath, projeto, "sqlclient", "", False, False) <> "True" Or tipo2 <> "sqlclient" Or tipo = "x" Or InStr(LCase(conx), "driver") > 0 Then
                If INIRead(sPath, projeto, "oledb", "", False, False) = "True" And (tipo2 = "" Or tipo2 = "oledb") And InStr(LCase(conx), "driver") = 0 Then
                    odataadapter = New OleDbDataAdapter(commandx)
                ElseIf INIRead(sPath, projeto, "mysqlclient", "", False, False) = "True" Or tipo2 = "mysqlclient" Then
                    odataadapter = New MySql.Data.MySqlClient.MySqlDataAdapter(commandx)
                ElseIf INIRead(sPath, projeto, "postgreclient", "", False, False) = "True" Or tipo2 = "postgreclient" Then
                    odataadapter = New Npgsql.NpgsqlDataAdapter(commandx)
                ElseIf INIRead(sPath, projeto, "firebirdclient", "", False, False) = "True" Or tipo2 = "firebirdclient" Then
                    odataadapter = New FirebirdSql.Data.FirebirdClient.FbDataAdapter(commandx)
                ElseIf INIRead(sPath, projeto, "Sybase", "", False, False) = "True" Or tipo2 = "Sybase" Then
                    odataadapter = New Sap.Data.SQLAnywhere.SADataAdapter(commandx)
                ElseIf INIRead(sPath, projeto, "oracleclient", "", False, False) = "True" Or tipo2 = "oracleclient" Then
                    odataadapter = New OracleDataAdapter(commandx)
                Else
                    odataadapter = New OdbcDataAdapter(commandx)
                End If
            Else
                odataadapter = New SqlDataAdapter(commandx)
            End If
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, "erro(Odtadapter)= " & ex.Message)
        End Try
    End Function

    Private Sub SalvarESairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarESairToolStripMenuItem.Click
        ' The caller reads the edited SQL from Tag after the form closes; Load cleared Tag, so
        ' other exits leave it empty.
        Me.Tag = TextBox1.Text
        Me.Close()
    End Sub

    Private Sub ExecutarQUERYToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExecutarQUERYToolStripMenuItem.Click
        ' Changing the index raises tabControl1.Selected, which runs the query when the new page
        ' is tabPageData.
        tabControl1.SelectedIndex = 1
    End Sub

    Private Sub tabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabControl1.SelectedIndexChanged
        ' Blank builder SQL leaves TextBox1 alone, so hand-typed text that the builder did not
        ' parse is kept.
        If Trim(QueryBuilder1.SQL) <> "" Then TextBox1.Text = QueryBuilder1.SQL
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub QueryBuilder1_SQLUpdated1(sender As Object, e As EventArgs) Handles QueryBuilder1.SQLUpdated
        ' Keeps TextBox1 in step with visual edits; the same non-blank guard as the tab handler
        ' applies.
        If Trim(QueryBuilder1.SQL.ToString) <> "" Then TextBox1.Text = QueryBuilder1.SQL.ToString()
    End Sub

    Private Sub QueryBuilder1_Layout(sender As Object, e As LayoutEventArgs) Handles QueryBuilder1.Layout
        ' Fires on every layout pass after Load finishes, so the last pane height and text box
        ' height are what Load reads next time.
        If isQueryBuilderCreationDone Then
            INIWrite(sPath, projeto, "QueryColumnsPaneHeight", QueryBuilder1.PanesConfigurationOptions.QueryColumnsPaneHeight, False)
            INIWrite(sPath, projeto, "textbox1h", TextBox1.Height, False)
        End If
    End Sub

    Private Sub EToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EToolStripMenuItem.Click
        ' The grid is stored in the shared ggrid before the export call.
        ggrid = dataGridView1
        nform.ExportToExcel(ggrid, "")
    End Sub

    Private Sub DesativarOpçãoUNIONToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DesativarOpçãoUNIONToolStripMenuItem.Click
        If DesativarOpçãoUNIONToolStripMenuItem.Checked = False Then
            DesativarOpçãoUNIONToolStripMenuItem.Checked = True
            DesativarOpçãoUNIONToolStripMenuItem.Text = "Ativar opção UNION"
        Else
            DesativarOpçãoUNIONToolStripMenuItem.Checked = False
            DesativarOpçãoUNIONToolStripMenuItem.Text = "Desativar opção UNION"
        End If
        ' Trim converts the Boolean to "True" or "False", the form Load converts back at start-up.
        INIWrite(sPath, projeto, "desativarunion", Trim(DesativarOpçãoUNIONToolStripMenuItem.Checked), False)
    End Sub

    ''' <summary>
    ''' Gates the INI writes in QueryBuilder1_Layout; it becomes True in Load once the saved sizes
    ''' are applied.
    ''' </summary>
    Private isQueryBuilderCreationDone As Boolean = False
    ''' <summary>
    ''' Applies the query font and colors from the INI file to TextBox1. Missing or unusable values
    ''' leave the defaults.
    ''' </summary>
    Sub qfonte()
        Dim fonte As Font
        fonte = form1.FontFromString(INIRead(sPath, projeto, "query_fonte", "", False, False))
        If fonte IsNot Nothing Then TextBox1.Font = fonte
        Dim strcolor As String = INIRead(sPath, projeto, "query_fonte_fundo", "", False, False)
        If strcolor <> "" Then
            Try
                ' The background is tried first as a signed ARGB integer; for example "-16777216"
                ' is 0xFF000000, opaque black. If that fails it is read as a color name, and any
                ' error there is ignored.
                TextBox1.BackColor = System.Drawing.Color.FromArgb(CInt(strcolor))
            Catch ex As Exception
                Try
                    TextBox1.BackColor = System.Drawing.Color.FromName(strcolor)
                Catch ex1 As Exception

                End Try
            End Try
        End If
        strcolor = INIRead(sPath, projeto, "query_fonte_letras", "", False, False)
        If strcolor <> "" Then
            Try
                ' The text color is accepted only in the integer ARGB form; any failure is
                ' ignored.
                TextBox1.ForeColor = System.Drawing.Color.FromArgb(CInt(strcolor))
            Catch ex As Exception

            End Try
        End If
    End Sub
End Class
