' The form reloads a tab's content and turns configured expressions into single values or
' per-period tables. carrega_sql can be stopped by an optional permission query read from the INI.
' Otherwise it hides the TabControl while layouts rebuilds the tab, then shows it again.
' executaini resolves text in one of three ways: a datasource memo query that returns a DataTable,
' a lookup in the dtv variable table, or ProcessCommand. ExecutaSQLScalar sends text that is not
' SQL to executaini, and executadataini calls it once for each period it selects in
' Form_tfiltro.ListBox1, restoring the list's text afterwards.
Imports System.IO
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraNavBar
Imports DevExpress.Utils
Imports DevExpress.XtraTab

Partial Public Class form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the current tab page (tabp). It runs the permission check first, then the layouts
    ''' rebuild, then refreshes the captions and grids.
    ''' </summary>
    Public Sub carrega_sql(Optional ByVal tip As String = "", Optional ByVal bitipo As String = "", Optional ByVal tplan As String = "", Optional ByVal vcombo As Boolean = False, Optional ByVal paren As String = "", Optional ByVal vcenario As String = "")
        dataehora = Now
        dragging = False

        grava_log(acha_idioma("Carrega SQL aba ", Nothing, 0) & tabp.Text, "", Now, "")
        ' If perm_query is set, its first column is compared with perm_result. A match ends
        ' loading, showing perm_msg first when that value is not blank. A mismatch, or no row at
        ' all, lets loading continue.
        Dim perm_query = INI.INIRead(spath, projeto, "perm_query", "", False, False)
        If Trim(perm_query) <> "" Then
            Dim conn = oconexao("", "", "", "")
            Dim cmd3 = ocommand(perm_query, conn, "", "", "", "")
            cmd3.CommandTimeout = 99999999
            conn.Open()
            Dim dr3 = odatareader(cmd3, "")
            cmd3.CommandTimeout = 99999999
            If dr3.read Then
                Dim perm As String = dr3(0)
                If Trim(dr3(0)) = Trim(INI.INIRead(spath, projeto, "perm_result", "", False, False)) Then
                    Dim perm_mens = Trim(INI.INIRead(spath, projeto, "perm_msg", "", False, False))
                    dr3.close()
                    conn.close()
                    If Trim(perm_mens) = "" Then
                        Exit Sub
                    Else
                        MessageBox.Show(Form.ActiveForm, perm_mens)
                        Return
                    End If
                Else
                    conn.close()
                End If
            Else
                dr3.close()
                conn.close()
            End If
        End If
        ' The key comes from the selected index, so index 0 gives "Tabpage1". Drilldown tabs and
        ' calls with a parent take the number from acha_tabn of the tab text instead.
        Dim vtp = "Tabpage" & Trim(TabControl1.SelectedTabPageIndex + 1)
        If paren <> "" Or Trim(INI.INIRead(spath, projeto, "tabpages" & Trim(acha_tabn(tabp.Text)) & "_drilldown", "", False, False)) = "Sim" Then
            vtp = "Tabpage" & Trim(acha_tabn(tabp.Text))
        End If

        vpathf(0)

        ' The control stays hidden and disabled only while layouts runs, and both states are set
        ' back right after it.
        TabControl1.Visible = False
        TabControl1.Enabled = False
        nalerta = 0
        layouts("", tip, bitipo, tplan, "", "", vcombo, paren, True, "", vcenario)
        tabp.Tag = "abriu"
        TabControl1.Enabled = True
        TabControl1.Visible = True
        Me.NomeToolStripMenuItem.Text = "Projeto: " & projeto
        Me.atu.Text = "Atualizado em: " & Now()
        grava_log(acha_idioma("Fim atualizacao aba ", Nothing, 0) & tabp.Text, "", Now, "")
        ' The window is shown only when topmost/esconder reads "false", which is also the default
        ' when the key is missing.
        If INI.INIRead(spath, "topmost", "esconder", "false", False, False) = "false" Then
            Me.Show()
        End If
        Me.BringToFront()
        ' Only grids placed directly in the tab page get a fresh layout pass; grids nested inside
        ' other containers are skipped.
        For Each c As Control In tabp.Controls
            If TypeOf c Is DataGridView Then
                Dim dg As DataGridView = c
                dg.PerformLayout()
            End If
        Next
        ' emcarga is cleared only when loading reaches this point; the early exits of the
        ' permission check leave it as it was.
        emcarga = False
    End Sub

    ''' <summary>
    ''' Returns the smaller value for "min" and the larger for "max", so range(5, 8, "min") gives 5.
    ''' Any other tipo falls through and returns the Double default, 0.
    ''' </summary>
    Public Function range(ByVal meta As Double, ByVal previsao As Double, ByVal tipo As String) As Double
        If tipo = "min" Then
            If meta < previsao Then
                Return meta
            Else
                Return previsao
            End If
        End If
        If tipo = "max" Then
            If meta > previsao Then
                Return meta
            Else
                Return previsao
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns the largest of the three values. c wins only if it is strictly above both others, so
    ''' (3, 7, 9) gives 9 and (9, 2, 9) gives 9 taken from a.
    ''' </summary>
    Public Function valormaximogauge(ByVal a As Double, ByVal b As Double, ByVal c As Double) As Double
        Dim v As Double = b
        If a > b Then
            v = a
        End If
        If c > b And c > a Then
            v = c
        End If
        Return v
    End Function

    ''' <summary>
    ''' Drops the time of day by formatting the date as text and parsing it back. This relies on the
    ''' current culture reading day/month/year in that order.
    ''' </summary>
    Public Function dt_hoje() As DateTime
        Return Convert.ToDateTime(DateTime.Now.ToString("dd/MM/yyyy"))
    End Function
    ''' <summary>
    ''' Puts a space after each character except the last and any character followed by '.' or ','.
    ''' For example, "12" becomes "1 2" and "1.5" becomes "1. 5".
    ''' </summary>
    Public Function itext(ByVal text As String) As String
        Dim ntext = ""
        For i = 1 To Len(text)
            If i < Len(text) Then
                If Mid(text, i + 1, 1) <> "." And Mid(text, i + 1, 1) <> "," Then
                    ntext = ntext & Mid(text, i, 1) & " "
                Else
                    ntext = ntext & Mid(text, i, 1)
                End If
            Else
                ntext = ntext & Mid(text, i, 1)
            End If
        Next

        Return ntext
    End Function
    ''' <summary>
    ''' Resolves a configured expression. A datasource reference returns a DataTable; every other
    ''' path returns a numeric value, or "0".
    ''' </summary>
    Public Function executaini(ByVal sql As String) As Object
        Dim r
        Try
            Dim base = sql
            r = sql
            Dim cl = Split(commandline, "/")
            Dim arquivoconfig = pconfig()
            If Trim(INI.INIRead(arquivoconfig, projeto, "compini", "", False, False)) <> "" Then
                Dim compini As String = Replace(Trim(repc("#" & INI.INIRead(arquivoconfig, projeto, "compini", "", False, False) & "#", "")), "#", "")
            End If
            ' The datasource name is read from the 12th character of the trimmed text, after an
            ' 11-character prefix, up to the next space. "datasource vendas x" gives "vendas".
            If InStr(LCase(sql), "datasource") > 0 Then
                Dim sdts = Trim(Mid(Trim(sql), 12))
                Dim is1 = InStr(sdts, " ")
                Dim dts = Trim(sdts)
                If is1 > 0 Then
                    dts = Mid(sdts, 1, is1 - 1)
                End If
                'arquivo
                Dim arquivodts = pastaprojeto & "\Datasources\" & dts & ".memo"
                Dim selectarq = ""
                ' Memo lines are joined with surrounding spaces into one query. A missing memo
                ' file leaves the query empty.
                If File.Exists(arquivodts) Then
                    Dim leitor As New System.IO.StreamReader(arquivodts)
                    While leitor.Peek <> -1
                        selectarq = selectarq & " " & leitor.ReadLine & " "
                    End While
                    leitor.Close()
                End If

                Dim conexao = decifrar(INI.INIRead(spath, projeto, dts & "_conexao", String.Empty, False, False))
                Dim tconexao = INI.INIRead(spath, projeto, dts & "_tpconexao", String.Empty, False, False)
                ' A datasource marked as the project connection uses the project's stringODBC and
                ' connection type instead of its own settings.
                If decifrar(INI.INIRead(spath, projeto, dts & "_nomeconexao", String.Empty, False, False)) = "Conexão do Projeto" Then
                    conexao = INI.INIRead(spath, projeto, "stringODBC")
                    tconexao = acha_conexao()
                End If
                conexao = Replace(conexao, "path", pastaprojeto)
                Dim tpcon = acha_tipoc(tconexao)
                grava_log("eini= " & repc(repq(selectarq), ""), "", tpcon, "")
                ' The table is returned straight away, so the numeric checks further down never
                ' apply to datasource results.
                r = ExecutaSQLDataTable(repc(repq(selectarq), ""), conexao, tpcon)
                Return r
            End If
            ' At this point r still equals the input, so the lookup always runs. The first dtv row
            ' whose variavel matches and does not start with "v_" supplies the value.
            If Trim(r) = Trim(base) Then
                Dim x As Integer
                For x = 0 To dtv.Rows.Count - 1
                    If dtv.Rows(x).Item("variavel") = r And Mid(dtv.Rows(x).Item("variavel"), 1, 2) <> "v_" Then
                        r = dtv.Rows(x).Item("valor")
                        Exit For
                    End If
                Next
            End If
            ' Text that starts with "parse", or contains no "select", goes through ProcessCommand.
            ' The five-character "parse" prefix is stripped first; if evaluation throws, the
            ' original text is kept.
            If Mid(Trim(LCase(r)), 1, 5) = "parse" Or InStr(LCase(r), "select") = 0 Then
                Try
                    If Mid(Trim(r), 1, 5) = "parse" Then
                        r = Mid(Trim(repc(repq(r), "")), 6)
                        r = ProcessCommand(r)
                    Else
                        r = ProcessCommand(r)
                    End If
                Catch ex As Exception
                    r = sql
                End Try
            End If
            ' Anything that is not numeric becomes "0". Text containing "select" skips
            ' ProcessCommand and ends up here, so "select 1" returns "0".
            If IsDBNull(r) Or Not IsNumeric(r) Then
                r = "0"
            End If
            If Trim(r) = "" Then
                r = "0"
            End If

        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
        Return r
    End Function
    ''' <summary>
    ''' Builds a periodo/valor table with one row per period, starting at the selected entry of
    ''' Form_tfiltro.ListBox1.
    ''' </summary>
    Public Function executadataini(ByVal sql As String) As Object
        Dim dtve As New DataTable

        Dim cl = Split(commandline, "/")
        Dim arquivoconfig = pconfig()
        If Trim(INI.INIRead(arquivoconfig, projeto, "compini", "", False, False)) <> "" Then
            Dim compini As String = Trim(repc("#" & INI.INIRead(arquivoconfig, projeto, "compini", "", False, False) & "#", ""))
        End If

        ' Each non-blank line of the project's variable file has the form "name|expression"; only
        ' a line whose name equals sql is used.
        If File.Exists(pastaprojeto & "\TXTs\variaveis_" & projeto & ".txt") Then
            Dim leitor As New System.IO.StreamReader(pastaprojeto & "\TXTs\variaveis_" & projeto & ".txt", System.Text.Encoding.GetEncoding("UTF-8"))
            Dim linha As String = ""
            Do While leitor.Peek <> -1
                linha = leitor.ReadLine
                If Trim(linha) <> "" Then
                    Dim lcl = Split(linha, "|")
                    If Trim(lcl(0)) = Trim(sql) Then
                        dtve.Columns.Add("periodo")
                        dtve.Columns.Add("valor", GetType(Double))
                        Dim sqlfiltro = 0

                        ' Periods are filled only when mfiltro is not "True" or the form is in
                        ' desenv mode. Otherwise a matched name returns a table with columns but
                        ' no rows.
                        If Trim(INI.INIRead(spath, projeto, "mfiltro", "", False, False)) <> "True" Or modo = "desenv" Then
                            Dim cmes = Form_tfiltro.ListBox1.Text
                            Dim indice As Integer = Form_tfiltro.ListBox1.SelectedIndex
                            ' Each period is selected in the list before its expression is
                            ' evaluated, and the list text saved in cmes is restored after the
                            ' loop.
                            For p = indice To Form_tfiltro.ListBox1.Items.Count - 1
                                Dim Rw As DataRow = dtve.NewRow
                                Rw.Item("periodo") = Form_tfiltro.ListBox1.Items(p).ToString()
                                Form_tfiltro.ListBox1.SelectedIndex = p

                                Dim lsql As String = repc(repq(Trim(lcl(1))), "")
                                ' An expression containing "select" is run as a scalar query.
                                ' Otherwise Val reads its leading number, so plain text becomes 0.
                                If InStr(LCase(lsql), "select") > 0 Then
                                    lsql = ExecutaSQLScalar(lsql, xstring(""))
                                End If
                                If Trim(lsql) = "" Then
                                    lsql = "0"
                                End If
                                Rw.Item("valor") = Val(lsql)
                                dtve.Rows.Add(Rw)
                                ' When ListBox2 is visible, its text marks the last period, so the
                                ' rows cover a range from ListBox1 to ListBox2.
                                If Form_tfiltro.ListBox2.Visible Then
                                    If Form_tfiltro.ListBox1.Items(p).ToString() = Form_tfiltro.ListBox2.Text Then
                                        Exit For
                                    End If
                                End If
                            Next
                            Form_tfiltro.ListBox1.Text = cmes
                        End If
                        executadataini = dtve
                    Else
                        executadataini = dtve
                    End If
                End If
            Loop
            leitor.Close()
            ' Columns exist only after a name matched, so finding no match falls through to using
            ' sql itself as the query for every period.
            If dtve.Columns.Count > 0 Then
                Return dtve
            End If
        End If
        dtve.Columns.Add("periodo")
        dtve.Columns.Add("valor", GetType(Double))
        Dim sql1 = sql
        If Trim(INI.INIRead(spath, projeto, "mfiltro", "", False, False)) <> "True" Or modo = "desenv" Then
            Dim cmes = Form_tfiltro.ListBox1.Text
            ' The list stays disabled while its selection is moved through the periods and is
            ' enabled again after the loop.
            Form_tfiltro.ListBox1.Enabled = False
            Dim indice As Integer = Form_tfiltro.ListBox1.SelectedIndex
            For p = indice To Form_tfiltro.ListBox1.Items.Count - 1
                Dim Rw As DataRow = dtve.NewRow
                Rw.Item("periodo") = Form_tfiltro.ListBox1.Items(p).ToString()
                Form_tfiltro.ListBox1.SelectedIndex = p

                Dim lsql As String = repc(repq((sql)), "")
                Dim valgauge As Double = ExecutaSQLScalar(lsql, xstring(""))
                sql = sql1

                ' A scalar whose text contains "+Infinit" is stored as 0. With mfiltro "True"
                ' outside desenv mode, this branch is skipped and the function returns Nothing.
                Rw.Item("valor") = IIf(InStr(Trim(valgauge), "+Infinit") > 0, 0, valgauge)
                dtve.Rows.Add(Rw)
                If Form_tfiltro.ListBox2.Visible Then
                    If Form_tfiltro.ListBox1.Items(p).ToString() = Form_tfiltro.ListBox2.Text Then
                        Exit For
                    End If
                End If
            Next
            Form_tfiltro.ListBox1.Text = cmes
            executadataini = dtve
            Form_tfiltro.ListBox1.Enabled = True
        End If
    End Function
    ''' <summary>
    ''' Runs a scalar query. Text that is not SQL is instead resolved through executaini, and a
    ''' column named by an argument can be taken from the resulting table.
    ''' </summary>
    Public Function ExecutaSQLScalar(ByVal sql As String, ByVal constring As String, Optional ByVal result As String = "", Optional ByVal tipo1 As String = "", Optional ByVal gauge As Object = Nothing)
        Dim conn = Nothing
        Try
            sql = Trim(sql)
            If Trim(sql) = "" Then
                Return Nothing
            End If
            ' Text with none of these keywords, and not starting with exec or call, is treated as
            ' an expression. The check uses substrings, so any word containing "select" also
            ' counts as SQL.
            If InStr(LCase(sql), "drop") = 0 And InStr(LCase(sql), "create") = 0 And InStr(LCase(sql), "select") = 0 And InStr(LCase(sql), "delete") = 0 And InStr(LCase(sql), "insert") = 0 And sql <> "" And Mid(Trim(LCase(sql)), 1, 4) <> "exec" And Mid(Trim(LCase(sql)), 1, 4) <> "call" Then
                Dim resultado = executaini(sql)
                ' The argument comes from the gauge's value_arg in the INI, or else from the text
                ' after "Argumento:". The offset of 11 skips the 10-character label and one more
                ' character, so "x Argumento: total" gives "total".
                If TypeOf (resultado) Is DataTable Then
                    Dim argument = ""
                    If Not gauge Is Nothing Then

                        argument = INI.INIRead(vpath, gauge.Name, "value_arg")
                    End If
                    If Trim(argument) = "" Then
                        Dim aposargumento = InStr(sql, "Argumento:")
                        If aposargumento > 0 Then
                            argument = Trim(Mid(sql, aposargumento + 11))
                        End If
                    End If

                    Dim dt As DataTable = resultado
                    If Trim(argument) <> "" Then
                        If Not dt Is Nothing Then
                            ' More than one row shows a warning and returns Nothing. Exactly one
                            ' row returns the argument column through snull, and no rows returns
                            ' Nothing.
                            If dt.Rows.Count > 1 Then
                                If Not gauge Is Nothing Then
                                    MsgBox("Atenção, mais de uma linha foi retornada na consulta que deve ser de valor unico, componente: " & gauge.name)
                                Else
                                    MsgBox("Atenção, mais de uma linha foi retornada na consulta que deve ser de valor unico.")
                                End If

                                Return Nothing
                            ElseIf dt.Rows.Count > 0 Then
                                Return snull(dt.Rows(0).Item(argument), "")
                            Else
                                Return Nothing
                            End If
                        Else
                            Return Nothing

                        End If
                    Else
                        ' Without an argument, the whole table is returned to the caller.
                        Return resultado
                    End If
                End If
                Return resultado
            End If

            ' "path" and "dirg" are replaced with propath regardless of case.
            If Module1.connstring <> "" And Trim(Me.propath) <> "" Then
                constring = Replace(constring, "path", Me.propath, 1, -1, CompareMethod.Text)
                constring = Replace(constring, "dirg", Me.propath, 1, -1, CompareMethod.Text)
            Else
                ' Without a connstring or propath, only the lowercase text "path\" is removed from
                ' the connection string.
                constring = Replace(constring, "path\", "")
            End If
            ' "x" is passed to oconexao and ocommand only when a connection string was supplied.
            conn = oconexao(constring, IIf(Trim(constring) <> "", "x", ""), tipo1, "")
            Dim cmd = ocommand(sql, conn, IIf(Trim(constring) <> "", "x", ""), "", tipo1, "")
            cmd.CommandTimeout = 99999999
            Dim res
            conn.Open()
            res = cmd.ExecuteScalar
            ' With "noresult" the statement still runs, but Nothing is returned instead of its
            ' value.
            If result = "noresult" Then
                conn.Close()
                Return Nothing
            End If
            ExecutaSQLScalar = res
            ' A database NULL is returned as 0.
            If IsDBNull(ExecutaSQLScalar) Then
                ExecutaSQLScalar = 0
            End If
            conn.Close()
        Catch ex As Exception
            ' The connection is closed before the message is shown. The connection string appears
            ' only in desenv mode, the error is logged, and the function returns 0.
            If conn IsNot Nothing Then conn.Close()
            If modo = "desenv" Then
                MessageBox.Show(Form.ActiveForm, "Erro(1scalar): " & ex.Message & vbCr & " query: " & sql & " conexao= " & constring)
            Else
                MessageBox.Show(Form.ActiveForm, "Erro(1scalar): " & ex.Message & vbCr & " query: " & sql)
            End If
            ExecutaSQLScalar = 0
            grava_log("erro sqlScalar", sql, ex.ToString, "")
        End Try
    End Function

End Class
