' Loads a stored, enciphered SQL query for the selected data source, works out which connection it
' runs on, and either returns its rows as a DataTable or, by default, reads only the column schema
' of its result to fill the form's field grid and lists. The schema columns, plus chosen columns
' of a linked source's query, are sorted and each classed as text, value, value-per-line or date.
' They are then merged with saved per-column settings from acha_valor and acha_dim and added to
' GridView1, after which GridView2 is filled from the gauge's formula file. The source alias
' picked at the start keys the connection and link lookups, so ComboBox18 and ComboBox21 must be
' set before the call.
Imports System.IO

Partial Public Class Form_bi
    Inherits Form

    ''' <summary>
    ''' queryr is used as given only when ComboBox18 is empty; otherwise it is replaced by the
    ''' source's memo file. With ret True the query's rows are returned and nothing else happens;
    ''' otherwise the result is Nothing and the work is done through the grids and combo boxes.
    ''' </summary>
    Public Function roda_query(ByVal queryr As String, Optional ByVal ret As Boolean = False) As DataTable
        Dim alis As String = ""
        Dim nomeconexao As String = ""
        Dim Columns As DataTable
        If Trim(ComboBox18.Text) <> "" Then
            alis = ComboBox18.Text
            Dim vinculacao = decifrar(INIRead(sPath, projeto, alis & "_vinculacao", String.Empty, False, False))
            Dim vconexao As String = acha_conexao("")
            ' The second combo's source replaces the first only when the first has a binding that
            ' differs from the current connection and a second source was chosen; all three values
            ' are compared after trimming.
            If Trim(vinculacao) <> "" And Trim(vinculacao) <> Trim(vconexao) And Trim(ComboBox21.Text) <> "" Then
                alis = ComboBox21.Text
                vinculacao = decifrar(INIRead(sPath, projeto, alis & "_vinculacao", String.Empty, False, False))
            End If
            ' The memo is looked up first under datasources\pasta and then in the project folder
            ' root.
            Dim arquivosql = pastaprojeto & "\datasources\" & pasta & "\" & alis & ".memo"
            If Not File.Exists(arquivosql) Then
                arquivosql = pastaprojeto & "\" & alis & ".memo"
            End If
            ' The incoming query is discarded here, so if no memo file exists the query stays
            ' empty and the main block below is skipped.
            queryr = ""
            grava_log("roda query:", arquivosql, "  " & Trim(File.Exists(arquivosql)), "")
            If File.Exists(arquivosql) Then
                Dim objReader As New System.IO.StreamReader(arquivosql)
                Do While objReader.Peek() <> -1
                    ' Each line is joined with a leading space, so SQL split across lines keeps
                    ' its word boundaries.
                    queryr = queryr & " " & objReader.ReadLine()
                Loop
                objReader.Close()

                ' The whole joined text is deciphered as one string and then passed through repq
                ' and repc.
                queryr = decifrar(queryr)
                queryr = nform.repc(nform.repq(queryr), "", Nothing, Nothing)
            End If
            nomeconexao = decifrar(INIRead(sPath, projeto, alis & "_nomeconexao", String.Empty, False, False))
        End If
        ' This is a plain substring test on lowercased text, so "inner" anywhere, even inside a
        ' name, brings up the prompt; answering No returns Nothing before ComboBox16 or the grids
        ' are touched.
        If InStr(LCase(queryr), "inner") > 0 Then
            Dim mensagem As String = acha_idioma("Atenção, foi detectado o uso de INNER join que poderá degradar muito a performance do BI, deseja continuar mesmo assim?", Nothing, 0)
            If MessageBox.Show(Form.ActiveForm, mensagem, projeto, MessageBoxButtons.YesNo) = DialogResult.No Then
                Exit Function
            End If
        End If
        ComboBox16.Items.Clear()
        'VARIVEIS DO PROJETO
        Dim stringconx As String = ""
        stringconx = TextBox3.Text
        ' "propath" is replaced before "path" because "path" is part of it; in the other order the
        ' token would become "pro" followed by the folder.
        stringconx = Replace(stringconx, "propath", propath)
        stringconx = Replace(stringconx, "path", pastaprojeto)
        grava_log("roda query: ", queryr, "", "")
        If queryr <> "" AndAlso Trim(queryr) <> "" Then
            Dim command As Object = Nothing
            Try
                campo.Items.Clear()
                Dim vtipoc = ""
                If Trim(ComboBox18.Text) <> "" Then
                    ' For a selected source the connection string and type come from the INI
                    ' section named by its nomeconexao, with "path" mapped through pparceiro
                    ' instead of the plain folder.
                    stringconx = decifrar(INIRead(sPath, nomeconexao, "nome_stringODBC", String.Empty, False, False))
                    vtipoc = decifrar(INIRead(sPath, nomeconexao, "tipo_stringODBC", String.Empty, False, False))
                    stringconx = Replace(stringconx, "propath", propath)
                    stringconx = Replace(stringconx, "path", pparceiro(pastaprojeto, ""))
                    ' When the global conexgeral flag is "True", the same section in the global
                    ' INI overrides both values, and that string gets no propath or path
                    ' substitution.
                    If Trim(INIRead(spathg, "geral", "conexgeral", "", False, False)) = "True" Then
                        stringconx = decifrar(INIRead(spathg, nomeconexao, "nome_stringODBC", String.Empty, False, False))
                        vtipoc = decifrar(INIRead(spathg, nomeconexao, "tipo_stringODBC", String.Empty, False, False))
                    End If


                    vtipoc = acha_tipoc(vtipoc)
                    ' An empty string falls back to connstring(); IIf evaluates both branches, so
                    ' connstring() runs even when its value is not used.
                    stringconx = IIf(Trim(stringconx) = "", connstring(), stringconx)

                    ' Line breaks are flattened to spaces only on this branch.
                    queryr = Trim(Replace(Replace(queryr, ControlChars.Lf, " "), ControlChars.Cr, " "))
                Else
                    ' Without a source, TextBox3's string and ComboBox17's type are used, and
                    ' acha_conexao("") supplies the type when the mapping gives nothing.
                    vtipoc = acha_tipoc(ComboBox17.Text)
                    stringconx = IIf(Trim(stringconx) = "", connstring(), stringconx)
                    If Trim(vtipoc) = "" Then
                        vtipoc = acha_conexao("")
                    End If
                End If
                ' The query is wrapped in a TextBox because ExecutaSQLDataTable takes one; this
                ' returns directly and builds no grids.
                If ret = True Then
                    Dim txtquery As New TextBox()
                    txtquery.Text = queryr
                    Return nform.ExecutaSQLDataTable(txtquery, stringconx, vtipoc, False, "", "")
                End If


                grava_log("rodar query: ", stringconx, vtipoc, "")

                Dim ocon = oconexao(stringconx, "x", vtipoc, "", "")
                command = ocommand("", ocon, "x", "", vtipoc, "")
                ' CommandTimeout is in seconds, so 5000 allows a little over 83 minutes.
                command.CommandTimeout = 5000
                command.Connection.Open()
                Dim ocon2 = oconexao(stringconx, "", vtipoc, "", "")
                ' The query also runs once through ExecutaSQLDataReader on a second connection;
                ' that result is discarded, and ocon2 is closed once the schema has been read.
                ExecutaSQLDataReader(queryr, stringconx, vtipoc, False, ocon2, "")
                'CARREGAR GRID  
                command.CommandText = queryr
                Dim readttabela = command.ExecuteReader
                ' GetSchemaTable yields one row per result column with ColumnName, DataType and
                ' other metadata; no data rows are read.
                Columns = readttabela.GetSchemaTable()
                readttabela.close()
                ocon2.close()
                ' The link keys use alis, which is empty when no source is selected.
                Dim link = INIRead(sPath, projeto, alis & "_link")
                Dim iguais = INIRead(sPath, projeto, alis & "_iguais")
                Dim linklink = INIRead(sPath, projeto, alis & "_linklink")
                Dim linkcampo = INIRead(sPath, projeto, alis & "_linkcampos")
                ' A linked source adds chosen columns of its own query to the schema list.
                If Trim(link) <> "" Then
                    Dim alislink = Trim(link)
                    Dim spath1 = Mid(sPath, 1, Len(sPath) - 4) & "_conexao.ini"
                    Dim querylink As String = ""
                    ' This path is built from projeto rather than pasta, and there is no fallback
                    ' folder.
                    Dim arquivosqllink = pastaprojeto & "\datasources\" & projeto & "\" & alislink & ".memo"
                    If File.Exists(arquivosqllink) Then
                        querylink = ""
                        Dim objReader As New System.IO.StreamReader(arquivosqllink)
                        Do While objReader.Peek() <> -1
                            querylink = querylink & " " & objReader.ReadLine()
                        Loop
                        objReader.Close()
                    End If
                    querylink = nform.repc(nform.repq(decifrar(querylink)), "", Nothing, Nothing)
                    Dim nomeconexaolink = decifrar(INIRead(sPath, projeto, alislink & "_nomeconexao", String.Empty, False, False))

                    Dim stringconexlink As String
                    Dim tipolink As String
                    ' The name "Conexão do Projeto" selects the project's own stringODBC and the
                    ' default connection type instead of a named section.
                    If nomeconexaolink = "Conexão do Projeto" Then
                        stringconexlink = INIRead(sPath, projeto, "stringODBC")
                        tipolink = acha_conexao("")
                    Else
                        stringconexlink = decifrar(INIRead(sPath, nomeconexaolink, "nome_stringODBC", String.Empty, False, False))
                        tipolink = decifrar(INIRead(sPath, nomeconexaolink, "tipo_stringODBC", String.Empty, False, False))
                    End If
                    If Trim(INIRead(spathg, "geral", "conexgeral", "", False, False)) = "True" Then
                        stringconexlink = decifrar(INIRead(spathg, nomeconexaolink, "nome_stringODBC", String.Empty, False, False))
                        tipolink = decifrar(INIRead(spathg, nomeconexaolink, "tipo_stringODBC", String.Empty, False, False))
                    End If
                    vtipoc = tipolink
                    Dim tipodblink = acha_tipoc(vtipoc)
                    Dim ocon1 As Object
                    Dim commandrev As Object
                    ocon1 = oconexao(stringconexlink, "x", tipodblink, "", "")
                    commandrev = ocommand("", ocon1, "x", "", tipodblink, "")
                    commandrev.CommandTimeout = 5000
                    commandrev.Connection.Open()

                    Dim ocon11 As Object
                    Dim readertabelarev As Object
                    ocon11 = oconexao(stringconexlink, "", tipodblink, "", "")
                    readertabelarev = ExecutaSQLDataReader(querylink, stringconexlink, tipodblink, False, ocon11, "")
                    'CARREGAR GRID  
                    commandrev.commandtext = querylink
                    readertabelarev = commandrev.ExecuteReader
                    Dim columnsrev As DataTable = readertabelarev.GetSchemaTable()
                    grava_log("esquema2", Trim(columnsrev.Rows.Count), "", "")
                    Dim camposlink = Split(linkcampo, ",")

                    ' Field 0 of each schema row is its ColumnName, which is compared with the
                    ' trimmed names in _linkcampos; for example, "cliente, uf" adds only those two
                    ' columns, and an empty list matches no named column.
                    For Each rowlink As DataRow In columnsrev.Rows
                        Dim achou_campo = False
                        For j = 0 To UBound(camposlink)
                            If rowlink(0) = Trim(camposlink(j)) Then
                                achou_campo = True
                                Exit For
                            End If
                        Next
                        If achou_campo = True Then
                            Columns.ImportRow(rowlink)
                        End If
                    Next

                    readertabelarev.close()
                    ocon11.close()
                    commandrev.Connection.close()
                End If

                ' Sorting is skipped only when CheckBox13 is checked and the gauge's naoordenar is
                ' "True"; either one alone still sorts. ToTable replaces Columns with the sorted
                ' copy.
                If CheckBox13.Checked = False Or INIRead(vPath, vgauge, "naoordenar", "", False, False) <> "True" Then
                    Columns.DefaultView.Sort = "ColumnName ASC"
                    Columns = Columns.DefaultView.ToTable()
                End If


                monta_grid()
                Dim dadosvalor As String
                Dim vetor_linha = Trim(INIRead(vPath, vgauge, "valorlinha", "", False, False))
                ' These are substrings of type names that count as numeric, with a default list
                ' when the project sets none.
                Dim vnum As String() = Split(INIRead(sPath, projeto, "nomesnumericos", "numeric,double,int,decimal", False, False), ",")
                For Each row As DataRow In Columns.Rows
                    dadosvalor = acha_valor(Trim(row("ColumnName")), "")
                    Dim tiporow = "Texto"
                    For o As Integer = 0 To UBound(vnum)
                        ' DataType prints as the .NET type name, so "System.Int32" lowercased
                        ' contains "int" and gives Valor; "System.DateTime" contains "date" and
                        ' becomes Data because that check comes after.
                        If InStr(LCase(row("Datatype").ToString), Trim(LCase(vnum(o)))) > 0 Then
                            tiporow = "Valor"
                            Exit For
                        End If
                    Next
                    'TEXTO OU DATA
                    If InStr(LCase(row("Datatype").ToString), "date") > 0 Then
                        tiporow = "Data"
                    End If

                    campo.Items.Add(Trim(row("ColumnName")))
                    Dim vonde1 = ""
                    Dim vonde2 = ""
                    ' A saved value setting forces Valor, and its first field is checked against
                    ' the pipe-separated valorlinha list to choose ValorLinha. The setting needs
                    ' at least two fields because valob(1) is read; otherwise the exception
                    ' reaches the outer Catch and the load stops.
                    If dadosvalor <> "" Then
                        Dim valob = Split(dadosvalor, ";")
                        tiporow = "Valor"
                        Dim vlinha = False
                        Dim vvl = Split(vetor_linha, "|")
                        For io As Integer = 0 To UBound(vvl)
                            If Trim(vvl(io)) = Trim(valob(0)) Then
                                vlinha = True
                                Exit For
                            End If
                        Next
                        If vlinha = True Then
                            tiporow = "ValorLinha"
                        End If
                        ' Only plain Valor columns are offered in ComboBox16; ValorLinha ones are
                        ' not.
                        If tiporow = "Valor" Then
                            ComboBox16.Items.Add(Trim(valob(0)))
                        End If
                        vonde2 = valob(1)
                    End If

                    Dim dadosdim As String = acha_dim(Trim(row("ColumnName")), "")
                    Dim arrCol3 As String = "false"
                    Dim vonde3 As String = ""
                    Dim arrCol7 As String = "false"
                    Dim arrCol8 As String = "false"
                    Dim arrCol9 As String = "false"
                    Dim arrCol10 As String = "false"
                    Dim arrCol11 As String = "false"
                    Dim arrCol13 As String = ""
                    Dim arrCol12 As String = "false"
                    Dim arrCol14 As String = "false"
                    Dim arrCol15 = ""
                    Dim arrCol17 = ""
                    Dim arrCol18 = ""
                    'Utilizado no grid1
                    arrCol3 = ""
                    ' Saved dimension settings are positional semicolon fields: field 1 is vonde1
                    ' and field 2 a flag where "S" or "True" means True; fields 3 to 15 fill the
                    ' later cells, and field 9 overrides the detected type. Missing trailing
                    ' fields keep their defaults.
                    If dadosdim <> "" Then
                        Dim arr = Split(dadosdim, ";")
                        vonde1 = arr(1)
                        If UBound(arr) >= 2 Then arrCol3 = Trim(arr(2))
                        If UBound(arr) >= 3 Then vonde3 = Trim(arr(3))
                        If UBound(arr) >= 4 Then arrCol7 = Trim(arr(4))
                        If UBound(arr) >= 5 Then arrCol8 = Trim(arr(5))
                        If UBound(arr) >= 6 Then arrCol9 = Trim(arr(6))
                        If UBound(arr) >= 7 Then arrCol10 = Trim(arr(7))
                        If UBound(arr) >= 8 Then arrCol11 = Trim(arr(8))
                        If UBound(arr) >= 9 Then tiporow = Trim(arr(9))
                        If UBound(arr) >= 10 Then arrCol13 = Trim(arr(10))
                        If UBound(arr) >= 11 Then arrCol12 = Trim(arr(11))
                        If UBound(arr) >= 12 Then arrCol14 = Trim(arr(12))
                        If UBound(arr) >= 13 Then arrCol15 = Trim(arr(13))
                        If UBound(arr) >= 14 Then arrCol17 = Trim(arr(14))
                        If UBound(arr) >= 15 Then arrCol18 = Trim(arr(15))
                        If Trim(arrCol3) = "S" Or arrCol3 = "True" Then
                            arrCol3 = "True"
                        Else
                            arrCol3 = "False"
                        End If
                        If Trim(arrCol7) = "" Then arrCol7 = "False"
                        If Trim(arrCol8) = "" Then arrCol8 = "False"
                        If Trim(arrCol9) = "" Then arrCol9 = "False"
                        If Trim(arrCol10) = "" Then arrCol10 = "False"
                        If Trim(arrCol11) = "" Then arrCol11 = "False"
                        If Trim(arrCol17) = "" Then arrCol17 = "False"
                        If Trim(arrCol18) = "" Then arrCol18 = "False"
                        ' The row has 19 cells, with cells 11 and 12 left empty. Field 10 goes to
                        ' cell 13, field 11 to cell 14 and field 12 to cell 15.
                        Dim fila = New String() {Trim(row("ColumnName")), vonde1, tiporow, vonde2, arrCol3, vonde3, arrCol7, arrCol8, arrCol9, arrCol10, arrCol11, Nothing, Nothing, arrCol13, arrCol12, arrCol14, arrCol15, arrCol17, arrCol18}
                        GridView1.Rows.Add(fila)
                        'Se não tiver nada configurado
                    Else
                        ' Unconfigured columns get default cells, and a failure while adding such
                        ' a row is swallowed so the loop goes on.
                        arrCol7 = "False"
                        arrCol8 = "False"
                        arrCol9 = "False"
                        arrCol10 = "False"
                        arrCol11 = "False"
                        arrCol13 = ""
                        If Trim(arrCol17) = "" Then arrCol17 = "False"
                        If Trim(arrCol18) = "" Then arrCol18 = "False"

                        Try
                            Dim fila = New String() {Trim(row("ColumnName")), "", tiporow, "", "false", "", arrCol7, arrCol8, arrCol9, arrCol10, arrCol11, Nothing, Nothing, arrCol13, arrCol12, arrCol14, arrCol15, arrCol17, arrCol18}
                            GridView1.Rows.Add(fila)
                        Catch ex As Exception
                        End Try

                    End If
                Next
                ' Mono opens the first cell's editor (EditOnEnter) empty as the rows are added: reload it.
                GridView1.RefreshEdit()

                command.Connection.close()
                'CARREGAR GRDI 2

                Dim arquivo = pastaprojeto & "\" & pasta & "\ini\" & tabpag & "\" & vgauge & "_formula.ini"
                If File.Exists(arquivo) Then
                    Using objReader As New System.IO.StreamReader(arquivo, System.Text.Encoding.Default)
                    Do While objReader.Peek() <> -1
                        Dim linha = Split(objReader.ReadLine(), ",")
                        Dim n4 = ""
                        Dim n5 = ""
                        Dim n6 = ""
                        Dim n7 = ""
                        If UBound(linha) >= 4 Then n4 = Trim(linha(4))
                        If UBound(linha) >= 5 Then n5 = Trim(linha(5))
                        If UBound(linha) >= 6 Then n6 = Trim(linha(6))
                        If Trim(n4) = "" Then n4 = "2"
                        If UBound(linha) >= 7 Then n7 = Trim(linha(7))
                        If Trim(n7) = "" Then n7 = "False"
                        ' Field 0 is not shown, fields 1 and 2 are required, and fields 4 to 7 are
                        ' optional with defaults "2" and "False". For example, "a,b,c,d" gives b,
                        ' c, "2", "", "", "False".
                        Dim row = New String() {Trim(linha(1)), Trim(linha(2)), n4, n5, n6, n7}
                        GridView2.Rows.Add(row)
                    Loop
                    End Using
                Else
                    ' Without a formula file, a single row of defaults is added.
                    Dim ver = New String() {"", "", "", "false", "", "", "False"}
                    GridView2.Rows.Add(ver)
                End If
            Catch ex As Exception
                MessageBox.Show(Form.ActiveForm, ex.Message)
                ' The command's connection is closed only if the command was created before the
                ' error.
                If command IsNot Nothing Then command.Connection.close()
            End Try
        End If
    End Function
End Class
