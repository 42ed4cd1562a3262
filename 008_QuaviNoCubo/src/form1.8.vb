' Runs SQL text against databases for the form and switches the navigation bar on or off.
' ExecutaSQLnoquery puts propath into tokens of the connection string, builds its connection and
' command through oconexao and ocommand, and runs a statement that returns no rows.
' ExecutaSQLDataTable picks an ADO.NET provider from the project INI flags, the tipo2 argument and
' the connection string, then fills a DataTable. Both catch every exception, show it over the
' active form and pass the SQL and exception text to grava_log. reabilita disables NavBarControl1
' while tabp holds a control keyed form_ccubex.
Partial Public Class form1
    Inherits System.Windows.Forms.Form

    Public Sub ExecutaSQLnoquery(ByVal sql As String, ByVal constring As String, Optional ByVal result As String = "", Optional ByVal tipo1 As String = "")
        Dim oconnection = Nothing
        Try
            sql = Trim(sql)
            ' Blank or whitespace-only SQL returns at once, before any connection is built.
            If Trim(sql) = "" Then Exit Sub


            ' The tokens are replaced only when connstring() is non-empty and propath is
            ' non-blank; otherwise constring is passed on unchanged.
            If connstring() <> "" And Trim(propath) <> "" Then
                ' The tokens are matched in any case; the rest of the string keeps its case.
                constring = Replace(constring, "path", propath, 1, -1, CompareMethod.Text)
                constring = Replace(constring, "dirg", propath, 1, -1, CompareMethod.Text)
            End If

            ' A non-blank connection string adds the flag "x" to both the oconexao and ocommand
            ' calls; a blank one passes an empty flag.
            oconnection = oconexao(constring, IIf(Trim(constring) <> "", "x", ""), tipo1, "")
            Dim ocomand = ocommand(sql, oconnection, IIf(Trim(constring) <> "", "x", ""), "", tipo1, "")

            ' The very large timeout keeps long statements from stopping on the default command
            ' timeout.
            ocomand.CommandTimeout = 99999999

            oconnection.Open()
            ocomand.ExecuteNonQuery()

            ' The connection is closed here only on success; the Catch block closes it when a step
            ' fails.
            oconnection.Close()

        Catch ex As Exception
            If oconnection IsNot Nothing Then oconnection.Close()
            ' The message shows the query and the connection string after token replacement.
            MessageBox.Show(ActiveForm, "Erro(1noquery): " + ex.Message + vbCr + " query: " + sql + vbCr + " conexao= " + constring)
            grava_log("erro noquery", sql, ex.ToString, "")
        End Try
    End Sub

    ''' <summary>
    ''' End stops the whole application at once, without the usual form closing events.
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        End
    End Sub

    Function ExecutaSQLDataTable(ByVal sql As String, ByVal constring As String, Optional ByVal tipo2 As String = "") As DataTable

        Try
            ' With blank SQL the function returns Nothing, the default value of its return
            ' variable.
            If Trim(sql) = "" Then Exit Try

            ' "select" may appear anywhere in the text, but exec and call must begin it. For
            ' example, "delete from t where id in (select id from u)" goes on to a provider, while
            ' "update t set a=1" goes to executadataini.
            If InStr(LCase(sql), "select") = 0 And Mid(Trim(LCase(sql)), 1, 4) <> "exec" And Mid(Trim(LCase(sql)), 1, 4) <> "call" Then

                ExecutaSQLDataTable = executadataini(sql)

                Exit Try
            End If

            ' A blank connection string is replaced with xstring("").
            If Trim(constring) = "" Then constring = xstring("")

            ' And binds tighter than Or, so SqlClient below is reached only when the string lacks
            ' "driver" and either tipo2 is "sqlclient", or tipo2 is blank and the INI sqlclient
            ' flag is "True". Any other case enters this block.
            If INI.INIRead(spath, projeto, "sqlclient", "", False, False) <> "True" And tipo2 <> "sqlclient" _
            Or tipo2 <> "sqlclient" And tipo2 <> "" _
            Or InStr(LCase(constring), "driver") > 0 Then

                ' Branches are tried in order and the first match wins. A connection string
                ' containing "driver" never uses OleDb here.
                If INI.INIRead(spath, projeto, "oledb", "", False, False) = "True" And (tipo2 = "" Or tipo2 = "oledb") And InStr(LCase(constring), "driver") = 0 Then
                    Dim conection = New OleDb.OleDbConnection(constring)
                    Dim cmd = New OleDb.OleDbCommand(sql, conection)
                    cmd.CommandTimeout = 99999999
                    Dim da = New OleDb.OleDbDataAdapter(cmd)
                    Dim dt = New DataTable()
                    ' Fill opens the closed connection and closes it again, so no Open call is
                    ' needed.
                    da.Fill(dt)
                    ExecutaSQLDataTable = dt
                    Exit Try
                End If

                ' A tipo2 of "sqlite" is served here, before the INI sqlite check in the later
                ' branch is reached.
                If INI.INIRead(spath, projeto, "mysqlclient", "", False, False) = "True" Or tipo2 = "mysqlclient" Or tipo2 = "sqlite" Then
                    Dim conection = New Devart.Data.Universal.UniConnection(constring)
                    Dim cmd = New Devart.Data.Universal.UniCommand(sql, conection)
                    cmd.CommandTimeout = 99999999
                    Dim da = New Devart.Data.Universal.UniDataAdapter(cmd)
                    Dim dt = New DataTable()
                    da.Fill(dt)
                    ExecutaSQLDataTable = dt
                    Exit Try
                End If

                ' Hana is chosen by the INI flag alone; no tipo2 value selects it.
                If INI.INIRead(spath, projeto, "hana", "", False, False) = "True" Then
                    Dim conection = New Sap.Data.Hana.HanaConnection(constring)
                    Dim cmd = New Sap.Data.Hana.HanaCommand(sql, conection)
                    cmd.CommandTimeout = 99999999
                    Dim da = New Sap.Data.Hana.HanaDataAdapter(cmd)
                    Dim dt = New DataTable()
                    da.Fill(dt)
                    ExecutaSQLDataTable = dt
                    Exit Try
                End If

                If INI.INIRead(spath, projeto, "postgreclient", "", False, False) = "True" Or tipo2 = "postgreclient" Or INI.INIRead(spath, projeto, "sqlite", "", False, False) = "True" Then

                    Dim conection = New Devart.Data.Universal.UniConnection(constring)
                    Dim cmd = New Devart.Data.Universal.UniCommand(sql, conection)
                    cmd.CommandTimeout = 99999999
                    Dim da = New Devart.Data.Universal.UniDataAdapter(cmd)
                    Dim dt = New DataTable()
                    da.Fill(dt)
                    ExecutaSQLDataTable = dt
                    Exit Try
                End If

                If INI.INIRead(spath, projeto, "firebirdclient", "", False, False) = "True" Or tipo2 = "firebirdclient" Then
                    Dim conection = New FirebirdSql.Data.FirebirdClient.FbConnection(constring)
                    Dim cmd = New FirebirdSql.Data.FirebirdClient.FbCommand(sql, conection)
                    cmd.CommandTimeout = 99999999
                    Dim da = New FirebirdSql.Data.FirebirdClient.FbDataAdapter(cmd)
                    Dim dt = New DataTable()
                    da.Fill(dt)
                    ExecutaSQLDataTable = dt
                    Exit Try
                End If


                If INI.INIRead(spath, projeto, "oracleclient", "", False, False) = "True" Or tipo2 = "oracleclient" Then
                    Dim conection = New Devart.Data.Universal.UniConnection(constring)
                    Dim cmd = New Devart.Data.Universal.UniCommand(sql, conection)
                    cmd.CommandTimeout = 99999999
                    Dim da = New Devart.Data.Universal.UniDataAdapter(cmd)
                    Dim dt = New DataTable()
                    da.Fill(dt)
                    ExecutaSQLDataTable = dt
                    Exit Try
                End If

                ' ODBC is the fallback when no earlier branch matched. For example, a string with
                ' "driver" and all INI flags off ends here.
                Dim conection1 = New System.Data.Odbc.OdbcConnection(constring)
                Dim cmd1 = New System.Data.Odbc.OdbcCommand(sql, conection1)
                cmd1.CommandTimeout = 99999999
                Dim da1 = New System.Data.Odbc.OdbcDataAdapter(cmd1)
                Dim dt1 = New DataTable()
                da1.Fill(dt1)
                ExecutaSQLDataTable = dt1
                Exit Try

            End If


            Dim conection2 = New SqlClient.SqlConnection(constring)
            Dim cmd2 = New SqlClient.SqlCommand(sql, conection2)
            cmd2.CommandTimeout = 99999999
            Dim da2 = New SqlClient.SqlDataAdapter(cmd2)

            Dim dt2 = New DataTable()

            da2.Fill(dt2)
            ExecutaSQLDataTable = dt2

        Catch ex As Exception


            ' On any failure the message names the tabp control, and the function returns Nothing.
            MessageBox.Show(ActiveForm, "Erro(2sqldatatable): (" + tabp.Name + ") " + ex.Message)
            grava_log("", sql, ex.ToString, "")
        End Try

    End Function


    Sub reabilita()
        Dim hab As Boolean = True
        ' Controls.Item by key returns Nothing when no child has that name, so hab stays True
        ' unless a form_ccubex control is present.
        If tabp.Controls.Count > 0 Then
            If tabp.Controls.Item("form_ccubex") IsNot Nothing Then
                hab = False
            End If

        End If
        Me.NavBarControl1.Enabled = hab
    End Sub
End Class
