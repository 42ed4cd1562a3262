' Lets a user view and edit one database table in a grid. On load, the form lists the connections
' named in the sPath INI file, restores the saved connection and table, and calls carrega. carrega
' resolves the connection string and provider type, lists the database's tables, then calls
' popular. popular loads the authorized table (table_permis), or the dsql query, into a DataTable
' through an adapter whose update, insert and delete commands come from ocommandBuilder. The
' table, da and bs fields hold that state until the save handler writes the edits back with
' da.Update.
Imports Devart.Data.Universal

Public Class form_dtabela
    ''' <summary>
    ''' These fields are late-bound Objects; popular sets da, table and bs, and the save handler
    ''' needs popular to have run once.
    ''' </summary>
    Dim table, com, da, bs
    ''' <summary>
    ''' When not empty, popular runs this query instead of the authorized table and locks the
    ''' selection controls; it must be set before Load, because Load ends in popular.
    ''' </summary>
    Public dsql As String = ""

    Private Sub ConfirmarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfirmarToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub form_dtabela_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Edição de Dados"
        Me.Icon = form1.Icon
        ComboBox2.Items.Clear()

        ' The first entry is the localized project connection; carrega treats it, its untranslated
        ' text and a blank value as the project default.
        ComboBox2.Items.Add(acha_idioma("Conexão do Projeto", Nothing, 0))

        ' Each line containing nome_stringODBC marks a connection section, whose name is taken
        ' from the nearest earlier line holding "]".
        Dim listaG() As String = IO.File.ReadAllLines(sPath, System.Text.Encoding.Default)
        For i = 0 To UBound(listaG)
            If InStr(listaG(i), "nome_stringODBC") > 0 Then
                Dim titulo As String = ""
                Dim k As Integer = 0
                For co = i - 1 To 0 Step -1
                    k = InStr(listaG(co), "]")
                    If k > 0 Then
                        titulo = listaG(co)
                        Exit For
                    End If
                Next

                If k > 0 Then
                    ' Takes the text between the first character and the "]": for "[Vendas]" k is
                    ' 8, so Mid(titulo, 2, 6) gives "Vendas".
                    Dim nome = Trim(Mid(titulo, 2, k - 2))
                    ' This skips a section whose name translates to the project connection, so
                    ' that entry does not appear twice.
                    If Trim(acha_idioma(nome, Nothing, 0)) <> "Conexão do Projeto" Then
                        ComboBox2.Items.Add(nome)
                    End If
                End If

            End If
        Next
        Dim iniFile As String = pastaprojeto & "\Configs\config_" & projeto & ".ini"
        ' This restores the connection last stored by Button2 or Button3.
        ComboBox2.Text = decifrar(Trim(INIRead(iniFile, projeto, "dtabela_conexao")))
        ComboBox7.Text = decifrar(Trim(INIRead(iniFile, projeto, "dtabela")))
        carrega()
        DataGridView1.Width = Me.Width - 20
    End Sub
    Sub carrega()

        ComboBox7.Items.Clear()
        ' table_permis names the one table the grid may load.
        Dim nome As String = decifrar(INIRead(pastaprojeto & "\Configs\config_" & projeto & ".ini", projeto, "table_permis"))

        ' Outside desenv mode, this hides the controls that pick the connection, show it, or
        ' authorize tables.
        If modo <> "desenv" Then
            Button2.Visible = False
            Button3.Visible = False
            ComboBox2.Visible = False
            Label2.Visible = False
            TextBox1.Visible = False
            PopularToolStripMenuItem.Visible = False
        End If

        Dim nconex As String = ComboBox2.Text
        Dim stringODBC As String = ""
        Dim tipo_strODBC As String = ""
        ' For the project default, the string comes from the project section and the type from
        ' acha_conexao's flags.
        If nconex = "Conexão do Projeto" Or nconex = acha_idioma("Conexão do Projeto", Nothing, 0) Or Trim(nconex) = "" Then
            stringODBC = INIRead(sPath, projeto, "stringODBC")
            tipo_strODBC = acha_conexao()
        Else
            ' For a named connection, the section nconex is read first; if its string is blank,
            ' the key nconex_conexao is tried in the project section, then in a section named
            ' after this form.
            stringODBC = decifrar(INIRead(sPath, nconex, "nome_stringODBC", String.Empty, False, False))
            tipo_strODBC = decifrar(INIRead(sPath, nconex, "tipo_stringODBC", String.Empty, False, False))

            If Trim(stringODBC) = "" Then
                stringODBC = decifrar(INIRead(sPath, projeto, nconex & "_conexao", String.Empty, False, False))
                If Trim(stringODBC) = "" Then
                    stringODBC = decifrar(INIRead(sPath, Me.Name, nconex & "_conexao", String.Empty, False, False))
                End If
            End If
        End If
        Dim iniFile As String = pastaprojeto & "\configs\config_geral.ini"
        ' When conexgeral is "True" in config_geral.ini, both values are reread from that file,
        ' replacing everything resolved above.
        If Trim(INIRead(iniFile, "geral", "conexgeral", "", False, False)) = "True" Then
            stringODBC = decifrar(INIRead(iniFile, nconex, "nome_stringODBC", String.Empty, False, False))
            tipo_strODBC = decifrar(INIRead(iniFile, nconex, "tipo_stringODBC", String.Empty, False, False))
        End If

        ' popular reconnects from these two boxes, so they carry the connection resolved here.
        TextBox1.Text = stringODBC
        TextBox2.Text = tipo_strODBC

        Try
            Dim oconecta = oconexao(stringODBC, "", tipo_strODBC, "", "")
            oconecta.Open()
            Try
            Dim dt As DataTable = oconecta.getschema("Tables")
            Dim dv As DataView = New DataView(dt)
            ' Sorting on TABLE_NAME puts the table list in alphabetical order.
            dv.Sort = " TABLE_NAME"
            Dim odtabela = dv.ToTable
            Dim ax As Boolean = False

            For Each dr As DataRow In odtabela.Rows
                ' Only "TABLE" or "BASE TABLE" rows are listed, which leaves views out; ax stays
                ' False, so tables are listed only in desenv mode.
                If (dr("TABLE_TYPE").ToString = "TABLE" Or dr("TABLE_TYPE").ToString = "BASE TABLE") AndAlso (ax Or (modo = "desenv")) Then
                    ComboBox7.Items.Add(dr("TABLE_NAME").ToString)
                End If
            Next dr
            Finally
                ' The schema connection is closed even when GetSchema fails; popular opens its own
                ' connection.
                oconecta.close()
            End Try
            ComboBox7.Text = nome
            If modo <> "desenv" Then
                DataGridView1.Dock = DockStyle.Fill
            End If
            ' Errors from popular other than InvalidOperationException reach the catch below and
            ' are reported as connection errors.
            popular()
        Catch ex As Exception
            MsgBox("Erro ao conectar no banco: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The first flag equal to "True", in this order, picks the provider; with none set, the result
    ''' is ODBC. Only the project section of Module1.sPath is read here.
    ''' </summary>
    Function acha_conexao() As String
        Dim sPath As String = Module1.sPath
        If INIRead(sPath, projeto, "sqlclient", "", False, False) = "True" Then
            Return "SQL"
        ElseIf INIRead(sPath, projeto, "oledb", "", False, False) = "True" Then
            Return "OLEDB"
        ElseIf INIRead(sPath, projeto, "mysqlclient", "", False, False) = "True" Then
            Return "MySQL"
        ElseIf INIRead(sPath, projeto, "sybaseclient", "", False, False) = "True" Then
            Return "Sybase"
        ElseIf INIRead(sPath, projeto, "postgreclient", "", False, False) = "True" Then
            Return "Postgre"
        ElseIf INIRead(sPath, projeto, "firebirdclient", "", False, False) = "True" Then
            Return "Firebird"
        ElseIf INIRead(sPath, projeto, "hive", "", False, False) = "True" Then
            Return "Hive"
        ElseIf INIRead(sPath, projeto, "advantageclient", "", False, False) = "True" Then
            Return "Advantage"
        ElseIf INIRead(sPath, projeto, "oracleclient", "", False, False) = "True" Then
            Return "Oracle"
        Else
            Return "ODBC"
        End If
    End Function

    Private Sub CancelarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelarToolStripMenuItem.Click
        Try
            ' EndEdit commits the cell being edited into the table before Update sends the added,
            ' changed and deleted rows. If popular never ran, bs is Nothing, and the exception is
            ' shown.
            If DataGridView1.RowCount > 0 Then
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
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim iniFile As String = pastaprojeto & "\Configs\config_" & projeto & ".ini"
        ' Authorizing stores the selected table and connection; carrega then reloads, and the grid
        ' shows the new table.
        INIWrite(iniFile, projeto, "table_permis", ComboBox7.Text, True)
        INIWrite(iniFile, projeto, "dtabela_conexao", ComboBox2.Text, True)
        MsgBox(ComboBox7.Text & " autorizado.")
        carrega()

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim iniFile As String = pastaprojeto & "\Configs\config_" & projeto & ".ini"
        ' With table_permis empty, popular clears the grid instead of querying.
        INIWrite(iniFile, projeto, "table_permis", "", True)
        INIWrite(iniFile, projeto, "dtabela_conexao", ComboBox2.Text, True)
        MsgBox(ComboBox7.Text & " desautorizado.")
        carrega()

    End Sub
    Sub popular()
        ' The table name is read back from the config, not from ComboBox7, so only the authorized
        ' table is loaded.
        Dim nome As String = decifrar(INIRead(pconfig(), projeto, "table_permis"))

        If Trim(nome) <> "" Then
            Dim sql As String = "select * from " & nome

            If dsql <> "" Then
                ComboBox7.Enabled = False
                PopularToolStripMenuItem.Enabled = False
                Button2.Enabled = False
                Button3.Enabled = False
                sql = dsql
            End If
            com = ocommand(sql, Nothing, "", "", "", "")
            com.commandtext = sql
            ' The previous adapter is kept so that a failed build can restore it.
            Dim da_ant = da
            da = odataadapter(com, "", "", "")
            ' The adapter connects with the string and type that carrega put in TextBox1 and
            ' TextBox2.
            da.selectCommand.Connection = oconexao(TextBox1.Text, "", TextBox2.Text, "", "")
            Try
                ' The command builder derives each statement from the select; without a primary
                ' key it raises InvalidOperationException, handled below.
                da.updateCommand = ocommandBuilder(da).getupdatecommand
                da.insertCommand = ocommandBuilder(da).getinsertcommand
                da.deleteCommand = ocommandBuilder(da).getdeletecommand
                ' A new table and BindingSource are made on every load; the save handler uses
                ' these fields.
                table = New DataTable
                da.Fill(table)
                bs = New BindingSource
                bs.Datasource = table
                DataGridView1.DataSource = bs
                DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.Aqua
            Catch ex As System.InvalidOperationException
                da = da_ant ' the grid keeps the table loaded before, and its adapter
                MessageBox.Show("Erro ao popular grid, tabela provavelmente não tem chave primária definida")
                ' A dsql query that fails here closes the form, since its controls are locked.
                If Trim(dsql) <> "" Then Me.Close()
            End Try
        Else
            ' With no authorized table, the grid is left empty.
            DataGridView1.DataSource = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Picks the command builder for the configured client, first "True" flag winning. With
    ''' advantageclient set, or after an error, it throws InvalidOperationException, which popular
    ''' handles.
    ''' </summary>
    Function ocommandBuilder(da As IDataAdapter)
        Dim sPath As String
        Try
            sPath = Module1.sPath
            Dim iniSect As String = projeto
            ' With conexgeral set, the flags are read from spathg's "geral" section instead of the
            ' project section.
            If Trim(INIRead(spathg, "geral", "conexgeral", "", False, False)) = "True" Then
                sPath = spathg
                iniSect = "geral"
            End If


            If INIRead(sPath, iniSect, "sqlclient", "", False, False) = "True" Then
                Return New SqlClient.SqlCommandBuilder(da)

            ElseIf INIRead(sPath, iniSect, "oledb", "", False, False) = "True" Then
                Return New OleDb.OleDbCommandBuilder(da)

            ElseIf INIRead(sPath, iniSect, "mysqlclient", "", False, False) = "True" Then
                ' MySQL, Oracle, PostgreSQL and Firebird all use the Devart Universal builder
                ' imported at the top.
                Return New UniCommandBuilder(da)

            ElseIf INIRead(sPath, iniSect, "oracleclient", "", False, False) = "True" Then
                Return New UniCommandBuilder(da)

            ElseIf INIRead(sPath, iniSect, "postgreclient", "", False, False) = "True" Then
                Return New UniCommandBuilder(da)

            ElseIf INIRead(sPath, iniSect, "firebirdclient", "", False, False) = "True" Then
                Return New UniCommandBuilder(da)

            ElseIf INIRead(sPath, iniSect, "advantageclient", "", False, False) = "True" Then
            Else
                Return New Odbc.OdbcCommandBuilder(da)
            End If
        Catch ex As Exception
            ' After the message, control falls through to the throw below.
            MessageBox.Show(ActiveForm, "erro(ocommandbuilder)= " & ex.Message)
        End Try
        Throw New InvalidOperationException("ocommandbuilder")
    End Function
    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' Choosing another connection reloads the table list and the grid.
        carrega()
    End Sub

    Private Sub PopularToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PopularToolStripMenuItem.Click
        ' This reloads the grid from the stored table_permis.
        popular()
    End Sub
End Class
