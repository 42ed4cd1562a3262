' Builds the BI form's field-setup grids from the columns a query returns. roda_query takes its
' SQL from a data-source .memo file chosen in ComboBox18 (or the alias in ComboBox21), or else
' uses the text passed in. It resolves the connection string and type from INI settings or from
' TextBox3 and ComboBox17. With ret set it only returns the query result as a DataTable. Otherwise
' it reads just the column schema, optionally adds chosen columns from a linked data source, and
' fills GridView1 with one row per column, merged with stored settings from acha_valor and
' acha_dim. It then fills GridView2 from the gauge's formula file.
Imports System.IO

Partial Public Class Form_bi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A DataTable is returned only when ret is True and a non-blank query is resolved. Every other
    ''' path leaves the result as Nothing and works through its effects on ComboBox16, campo,
    ''' GridView1 and GridView2.
    ''' </summary>
    Public Function roda_query(ByVal queryr As String, Optional ByVal ret As Boolean = False) As DataTable

        Dim stringconex As String
        Dim nomeconexao As String
        Dim alis As String = ""
        nomeconexao = ""
        Dim arquivosql As String
        Dim paginad As String
        Dim conexaoatual As String
        Dim vinculacao As String
        Dim numeroaba As Integer
        Dim leitor As StreamReader
        Dim sNumerico As String
        Dim row As DataRow
        Dim conexaoleitura As Object
        Dim reader As Object
        Dim schema As DataTable
        Dim linkentretabelas As String
        Dim listadecampos As String
        Dim iguais As String
        Dim linklink As String
        Dim scomm As Object
        Dim sConn As Object
        Dim tiposnumericos() As String
        Dim arquivoformula As String
        Dim abaformula As String
        Dim tipodb As String
        Dim valorlinha As String
        Dim stringconexpadrao As String
        Dim tipoconexao As String
        Dim caixaquery As TextBox
        Dim conexaolink As Object
        Dim readerlink As Object
        Dim schema2 As DataTable
        Dim arquivoconexao As String
        Dim camposlink() As String
        Dim scommlink As Object
        Dim sConnlink As Object
        Dim querylink As String
        Dim arquivosqllink As String
        Dim stringconexlink As String
        Dim tipodblink As String
        Dim tipolink As String
        Dim leitorlink As StreamReader
        Dim temcampo As Boolean
        Dim rowlink As DataRow
        Dim j As Integer
        Dim opcao12 As String
        Dim opcao11 As String
        Dim opcao14 As String
        Dim opcao15 As String
        Dim opcao3 As String
        Dim opcao4 As String
        Dim opcao5 As String
        Dim opcao6 As String
        Dim opcao7 As String
        Dim opcao8 As String
        Dim opcao10 As String
        Dim formata As String
        Dim DimAtual As String
        Dim opcao2 As String
        Dim tipoc As String
        Dim dadosvalor As String
        Dim dadosdim As String
        Dim opcao13 As String
        Dim t As Integer
        Dim achou As Boolean
        Dim formatovalor As String
        Dim linhasvalor() As String
        Dim partevalores() As String
        Dim xi As Integer
        Dim row34() As String
        Dim campos1() As String
        Dim linhagrid() As String
        Dim numeroaba2 As Integer
        Dim linha As String
        Dim leitorformula As StreamReader
        Dim partesformula() As String
        Dim ativa As String
        Dim row1() As String
        Dim extraf2 As String
        Dim extraf1 As String
        Dim casas As String
        Dim row33() As String

        ' A non-blank ComboBox18 means the SQL comes from a stored data source, so the caller's
        ' queryr is discarded below. Otherwise queryr and TextBox3's connection string are used as
        ' given.
        If Trim(ComboBox18.Text) <> "" Then
            alis = ComboBox18.Text
            vinculacao = Module1.decifrar(INI.INIRead(Module1.sPath, Module1.projeto, alis & "_vinculacao", String.Empty, False, False))
            conexaoatual = Module1.acha_conexao("")
            ' The alias may be bound (_vinculacao) to a connection other than the current one. In
            ' that case, if ComboBox21 has a value, its alias replaces the first and its own
            ' binding is read.
            If Not Trim(vinculacao) = "" And Not Trim(vinculacao) = Trim(conexaoatual) And Not Trim(ComboBox21.Text) = "" Then
                alis = ComboBox21.Text
                vinculacao = Module1.decifrar(INI.INIRead(Module1.sPath, Module1.projeto, alis & "_vinculacao", String.Empty, False, False))
            End If
            ' The default is the selected tab, 1-based, so index 0 gives Tabpage1. A positive
            ' number found by acha_tabn in tabp's text overrides it, and a failed conversion is
            ' swallowed, keeping the default.
            paginad = "Tabpage" & Trim(CStr(TabControl1.SelectedTabPageIndex + 1))
            Try
                numeroaba = CInt(Trim(Module1.acha_tabn(Module1.tabp.Text)))
                If numeroaba > 0 Then
                    paginad = "Tabpage" & Trim(CStr(numeroaba))
                End If
            Catch tenta As Exception
            End Try
            ' The data-source file is looked for first under datasources\<pasta>\ and then
            ' directly in the project folder. If neither exists, queryr stays empty and the query
            ' work below is skipped.
            arquivosql = Module1.pastaprojeto & "\datasources\" & Module1.pasta & "\" & alis & ".memo"
            If Not File.Exists(arquivosql) Then
                arquivosql = Module1.pastaprojeto & "\" & alis & ".memo"
            End If
            queryr = ""
            Module1.grava_log("roda query:", arquivosql, "  " & Trim(CStr(File.Exists(arquivosql))), "")
            If File.Exists(arquivosql) Then
                ' Each line is prefixed with a space, so line breaks become spaces before the
                ' whole text goes through decifrar and then form1's repq and repc.
                leitor = New StreamReader(arquivosql)
                Do While leitor.Peek() <> -1
                    queryr = queryr & " " & leitor.ReadLine()
                Loop
                leitor.Close()
                queryr = Module1.decifrar(queryr)
                queryr = My.Forms.form1.repc(My.Forms.form1.repq(queryr), "", Nothing, Nothing)
            End If
            ' This names the INI section holding the data source's connection string and type,
            ' which is read further down.
            nomeconexao = Module1.decifrar(INI.INIRead(Module1.sPath, Module1.projeto, alis & "_nomeconexao", String.Empty, False, False))
        End If

        ' The word 'inner' anywhere in the query, in any case, triggers a Yes/No warning, and
        ' answering No skips everything below. OrElse keeps the dialog from showing when the word
        ' is absent.
        If InStr(LCase(queryr), "inner") <= 0 OrElse MessageBox.Show(Form.ActiveForm, Module1.acha_idioma("Atenção, foi detectado o uso de INNER join que poderá degradar muito a performance do BI, deseja continuar mesmo assim?", Nothing, 0), Module1.projeto, MessageBoxButtons.YesNo) <> DialogResult.No Then
            ComboBox16.Items.Clear()
            stringconex = ""
            stringconex = TextBox3.Text
            ' 'propath' must be replaced before 'path'. Otherwise the 'path' inside 'propath'
            ' would be replaced first and the longer placeholder lost.
            stringconex = Replace(stringconex, "propath", Module1.propath)
            stringconex = Replace(stringconex, "path", Module1.pastaprojeto)
            Module1.grava_log("roda query: ", queryr, "", "")
            ' With an empty or blank query, the method ends here, having only cleared ComboBox16
            ' and rebuilt stringconex.
            If queryr <> "" AndAlso Trim(queryr) <> "" Then
                Try
                    campo.Items.Clear()
                    tipodb = ""
                    If Trim(ComboBox18.Text) <> "" Then
                        ' For a stored data source, the string and type come from the section
                        ' named by nomeconexao in the project INI. The general INI's section is
                        ' used instead when its 'conexgeral' flag is the text True.
                        stringconex = Module1.decifrar(INI.INIRead(Module1.sPath, nomeconexao, "nome_stringODBC", String.Empty, False, False))
                        tipodb = Module1.decifrar(INI.INIRead(Module1.sPath, nomeconexao, "tipo_stringODBC", String.Empty, False, False))
                        stringconex = Replace(stringconex, "propath", Module1.propath)
                        ' Unlike the TextBox3 path above, 'path' here is replaced by what
                        ' pparceiro returns for the project folder.
                        stringconex = Replace(stringconex, "path", Module1.pparceiro(Module1.pastaprojeto, ""))
                        If Trim(INI.INIRead(Module1.spathg, "geral", "conexgeral", "", False, False)) = "True" Then
                            stringconex = Module1.decifrar(INI.INIRead(Module1.spathg, nomeconexao, "nome_stringODBC", String.Empty, False, False))
                            tipodb = Module1.decifrar(INI.INIRead(Module1.spathg, nomeconexao, "tipo_stringODBC", String.Empty, False, False))
                        End If
                        tipodb = Module1.acha_tipoc(tipodb)
                        ' An empty connection string falls back to Module1.connstring. The query
                        ' is then flattened by turning CR and LF into spaces.
                        stringconex = CStr(IIf(Trim(stringconex) = "", Module1.connstring(), stringconex))
                        queryr = Trim(Replace(Replace(queryr, vbLf, " "), vbCr, " "))
                    Else
                        ' Without a data source, the type comes from ComboBox17 and stringconex
                        ' stays as built from TextBox3.
                        tipodb = Module1.acha_tipoc(ComboBox17.Text)
                        stringconexpadrao = CStr(IIf(Trim(stringconex) = "", Module1.connstring(), stringconex))
                        tipoconexao = ""
                        If Trim(tipodb) <> "" Then
                            tipoconexao = tipodb
                        Else
                            tipoconexao = Module1.acha_conexao("")
                        End If
                    End If

                    ' A throwaway TextBox carries the SQL into form1.ExecutaSQLDataTable, and its
                    ' DataTable is returned before any grid is touched.
                    If ret Then
                        caixaquery = New TextBox
                        caixaquery.Text = queryr
                        roda_query = My.Forms.form1.ExecutaSQLDataTable(caixaquery, stringconex, tipodb, False, "")
                        Exit Function
                    End If

                    ' Only the column layout is needed. GetSchemaTable yields one row per result
                    ' column, and its ColumnName and DataType drive the grid rows below.
                    Module1.grava_log("rodar query: ", "", tipodb, "")
                    sConn = Module1.oconexao(stringconex, "x", tipodb, "")
                    scomm = Module1.ocommand("", sConn, "x", "", tipodb, "")
                    scomm.CommandTimeout = 5000
                    scomm.Connection.Open()
                    conexaoleitura = Module1.oconexao(stringconex, "", tipodb, "")
                    reader = Module1.ExecutaSQLDataReader(queryr, stringconex, tipodb, False, conexaoleitura)
                    scomm.commandtext = queryr
                    reader = scomm.ExecuteReader()
                    schema = reader.GetSchemaTable()
                    reader.close()
                    conexaoleitura.close()

                    ' Per-alias keys describe an optional linked data source: _link names it and
                    ' _linkcampos lists, comma-separated, the columns to take from it.
                    linkentretabelas = INI.INIRead(Module1.sPath, Module1.projeto, alis & "_link")
                    iguais = INI.INIRead(Module1.sPath, Module1.projeto, alis & "_iguais")
                    linklink = INI.INIRead(Module1.sPath, Module1.projeto, alis & "_linklink")
                    listadecampos = INI.INIRead(Module1.sPath, Module1.projeto, alis & "_linkcampos")

                    If Trim(linkentretabelas) <> "" Then
                        nomeconexao = Trim(linkentretabelas)
                        arquivoconexao = Mid(Module1.sPath, 1, Len(Module1.sPath) - 4) & "_conexao.ini"
                        querylink = ""
                        ' The linked query file is looked for only under datasources\<projeto>\,
                        ' unlike the main one, which uses pasta. If it is absent, querylink stays
                        ' empty.
                        arquivosqllink = Module1.pastaprojeto & "\datasources\" & Module1.projeto & "\" & nomeconexao & ".memo"
                        If File.Exists(arquivosqllink) Then
                            querylink = ""
                            leitorlink = New StreamReader(arquivosqllink)
                            Do While leitorlink.Peek() <> -1
                                querylink = querylink & " " & leitorlink.ReadLine()
                            Loop
                            leitorlink.Close()
                        End If
                        querylink = My.Forms.form1.repc(My.Forms.form1.repq(Module1.decifrar(querylink)), "", Nothing, Nothing)
                        nomeconexao = Module1.decifrar(INI.INIRead(Module1.sPath, Module1.projeto, nomeconexao & "_nomeconexao", String.Empty, False, False))
                        ' 'Conexão do Projeto' selects the project's own stringODBC key, read
                        ' without decifrar, and the current connection type. Any other name is a
                        ' section holding its own string and type.
                        If nomeconexao = "Conexão do Projeto" Then
                            stringconexlink = INI.INIRead(Module1.sPath, Module1.projeto, "stringODBC")
                            tipolink = Module1.acha_conexao("")
                        Else
                            stringconexlink = Module1.decifrar(INI.INIRead(Module1.sPath, nomeconexao, "nome_stringODBC", String.Empty, False, False))
                            tipolink = Module1.decifrar(INI.INIRead(Module1.sPath, nomeconexao, "tipo_stringODBC", String.Empty, False, False))
                        End If
                        If Trim(INI.INIRead(Module1.spathg, "geral", "conexgeral", "", False, False)) = "True" Then
                            stringconexlink = Module1.decifrar(INI.INIRead(Module1.spathg, nomeconexao, "nome_stringODBC", String.Empty, False, False))
                            tipolink = Module1.decifrar(INI.INIRead(Module1.spathg, nomeconexao, "tipo_stringODBC", String.Empty, False, False))
                        End If
                        ' The link's type is run through acha_tipoc the same way as the main
                        ' connection's type before opening its connection.
                        tipodb = tipolink
                        tipodblink = Module1.acha_tipoc(tipodb)
                        sConnlink = Module1.oconexao(stringconexlink, "x", tipodblink, "")
                        scommlink = Module1.ocommand("", sConnlink, "x", "", tipodblink, "")
                        scommlink.CommandTimeout = 5000
                        scommlink.Connection.Open()
                        conexaolink = Module1.oconexao(stringconexlink, "", tipodblink, "")
                        readerlink = Module1.ExecutaSQLDataReader(querylink, stringconexlink, tipodblink, False, conexaolink)
                        scommlink.commandtext = querylink
                        readerlink = scommlink.ExecuteReader()
                        schema2 = readerlink.GetSchemaTable()
                        Module1.grava_log("esquema2", Trim(CStr(schema2.Rows.Count)), "", "")
                        ' A linked schema row is appended to the main schema when its first field,
                        ' the column name, equals a trimmed _linkcampos entry. Example: 'codigo,
                        ' nome' keeps link columns codigo and nome, which then get grid rows like
                        ' the main columns.
                        camposlink = Split(listadecampos, ",")
                        For Each rowlink In schema2.Rows
                            temcampo = False
                            For j = 0 To UBound(camposlink)
                                If rowlink(0) = Trim(camposlink(j)) Then
                                    temcampo = True
                                    Exit For
                                End If
                            Next
                            If temcampo Then
                                schema.ImportRow(rowlink)
                            End If
                        Next
                        readerlink.close()
                        conexaolink.close()
                        scommlink.Connection.close()
                    End If

                    ' The schema is sorted by column name unless CheckBox13 is checked and the
                    ' gauge's 'naoordenar' setting is True. DefaultView.ToTable returns a new
                    ' table in that order.
                    If Not CheckBox13.Checked Or Not INI.INIRead(vPath, Module1.vgauge, "naoordenar", "", False, False) = "True" Then
                        schema.DefaultView.Sort = "ColumnName ASC"
                        schema = schema.DefaultView.ToTable()
                    End If

                    monta_grid()
                    ' valorlinha lists, separated by '|', the value names treated as line values.
                    ' nomesnumericos lists type-name fragments counted as numeric and defaults to
                    ' numeric,double,int,decimal.
                    valorlinha = Trim(INI.INIRead(vPath, Module1.vgauge, "valorlinha", "", False, False))
                    sNumerico = INI.INIRead(Module1.sPath, Module1.projeto, "nomesnumericos", "numeric,double,int,decimal", False, False)
                    tiposnumericos = Split(sNumerico, ",")

                    ' The type starts as Texto and becomes Valor when the DataType name contains
                    ' any numeric fragment; the date test after it wins. Example: System.Int32
                    ' contains 'int' and gives Valor, System.DateTime gives Data, and
                    ' System.String stays Texto.
                    For Each row In schema.Rows
                        dadosvalor = acha_valor(Trim(CStr(row("ColumnName"))), "")
                        tipoc = "Texto"
                        For t = 0 To UBound(tiposnumericos)
                            If InStr(LCase(row("Datatype").ToString()), Trim(LCase(tiposnumericos(t)))) > 0 Then
                                tipoc = "Valor"
                                Exit For
                            End If
                        Next
                        If InStr(LCase(row("Datatype").ToString()), "date") > 0 Then
                            tipoc = "Data"
                        End If
                        ' campo receives every column name, including columns imported from the
                        ' linked source.
                        campo.Items.Add(Trim(CStr(row("ColumnName"))))
                        DimAtual = ""
                        formata = ""
                        ' A stored value setting forces Valor, or ValorLinha when its first ';'
                        ' part is listed in valorlinha. Example: 'Total;N2' with valorlinha
                        ' 'Total|Qtd' gives ValorLinha and format N2. A setting without ';' makes
                        ' partevalores(1) out of range, and the outer Catch ends the fill.
                        If dadosvalor <> "" Then
                            partevalores = Split(dadosvalor, ";")
                            tipoc = "Valor"
                            achou = False
                            linhasvalor = Split(valorlinha, "|")
                            For xi = 0 To UBound(linhasvalor)
                                If Trim(linhasvalor(xi)) = Trim(partevalores(0)) Then
                                    achou = True
                                    Exit For
                                End If
                            Next
                            If achou Then
                                tipoc = "ValorLinha"
                            End If
                            ' Only plain Valor names are offered in ComboBox16; ValorLinha names
                            ' are left out.
                            If tipoc = "Valor" Then
                                ComboBox16.Items.Add(Trim(partevalores(0)))
                            End If
                            formatovalor = ""
                            formata = partevalores(1)
                        End If

                        dadosdim = acha_dim(Trim(CStr(row("ColumnName"))), "")
                        ' These are the defaults for columns with a dimension setting. Options not
                        ' given keep lowercase 'false', while opcao2 ends empty before being
                        ' normalised below.
                        opcao2 = "false"
                        opcao3 = ""
                        opcao4 = "false"
                        opcao5 = "false"
                        opcao6 = "false"
                        opcao7 = "false"
                        opcao8 = "false"
                        opcao10 = ""
                        opcao11 = "false"
                        opcao12 = "false"
                        opcao13 = ""
                        opcao14 = ""
                        opcao15 = ""
                        opcao2 = ""

                        ' A dimension setting is a ';' list in which part 0 is skipped and part 1
                        ' is the dimension. Parts 2–8 and 10–15 are options, and part 9, when
                        ' present, overrides the type computed above. Trailing parts that are not
                        ' given keep their defaults.
                        If dadosdim <> "" Then
                            campos1 = Split(dadosdim, ";")
                            DimAtual = campos1(1)
                            If UBound(campos1) >= 2 Then
                                opcao2 = Trim(campos1(2))
                            End If
                            If UBound(campos1) >= 3 Then
                                opcao3 = Trim(campos1(3))
                            End If
                            If UBound(campos1) >= 4 Then
                                opcao4 = Trim(campos1(4))
                            End If
                            If UBound(campos1) >= 5 Then
                                opcao5 = Trim(campos1(5))
                            End If
                            If UBound(campos1) >= 6 Then
                                opcao6 = Trim(campos1(6))
                            End If
                            If UBound(campos1) >= 7 Then
                                opcao7 = Trim(campos1(7))
                            End If
                            If UBound(campos1) >= 8 Then
                                opcao8 = Trim(campos1(8))
                            End If
                            If UBound(campos1) >= 9 Then
                                tipoc = Trim(campos1(9))
                            End If
                            If UBound(campos1) >= 10 Then
                                opcao10 = Trim(campos1(10))
                            End If
                            If UBound(campos1) >= 11 Then
                                opcao11 = Trim(campos1(11))
                            End If
                            If UBound(campos1) >= 12 Then
                                opcao12 = Trim(campos1(12))
                            End If
                            If UBound(campos1) >= 13 Then
                                opcao13 = Trim(campos1(13))
                            End If
                            If UBound(campos1) >= 14 Then
                                opcao14 = Trim(campos1(14))
                            End If
                            If UBound(campos1) >= 15 Then
                                opcao15 = Trim(campos1(15))
                            End If
                            ' Only a trimmed 'S' or the text 'True' becomes True; anything else,
                            ' such as 'N' or empty, becomes False. Example: 'x;Região;S' gives
                            ' DimAtual Região and opcao2 True.
                            If Trim(opcao2) = "S" Or opcao2 = "True" Then
                                opcao2 = "True"
                            Else
                                opcao2 = "False"
                            End If
                            ' Parts given but blank become 'False', while parts never given keep
                            ' the lowercase 'false' set above. Options 14 and 15, which default to
                            ' empty, always end as 'False'.
                            If Trim(opcao4) = "" Then
                                opcao4 = "False"
                            End If
                            If Trim(opcao5) = "" Then
                                opcao5 = "False"
                            End If
                            If Trim(opcao6) = "" Then
                                opcao6 = "False"
                            End If
                            If Trim(opcao7) = "" Then
                                opcao7 = "False"
                            End If
                            If Trim(opcao8) = "" Then
                                opcao8 = "False"
                            End If
                            If Trim(opcao14) = "" Then
                                opcao14 = "False"
                            End If
                            If Trim(opcao15) = "" Then
                                opcao15 = "False"
                            End If
                            ' The cells must follow GridView1's column order: name, dimension,
                            ' type, format, options 2–8, two empty cells, then options 10–15. Part
                            ' 9 has no cell because it went into the type.
                            row34 = New String() {Trim(CStr(row("ColumnName"))), DimAtual, tipoc, formata, opcao2, opcao3, opcao4, opcao5, opcao6, opcao7, opcao8, Nothing, Nothing, opcao10, opcao11, opcao12, opcao13, opcao14, opcao15}
                            GridView1.Rows.Add(row34)
                        Else
                            ' Without a dimension setting, the row keeps the computed type with an
                            ' empty dimension and format cell, even when acha_valor gave a format.
                            ' Flags are False, and a row that fails to add is skipped so later
                            ' columns still load.
                            opcao4 = "False"
                            opcao5 = "False"
                            opcao6 = "False"
                            opcao7 = "False"
                            opcao8 = "False"
                            opcao10 = ""
                            If Trim(opcao14) = "" Then
                                opcao14 = "False"
                            End If
                            If Trim(opcao15) = "" Then
                                opcao15 = "False"
                            End If
                            Try
                                linhagrid = New String() {Trim(CStr(row("ColumnName"))), "", tipoc, "", "false", "", opcao4, opcao5, opcao6, opcao7, opcao8, Nothing, Nothing, opcao10, opcao11, opcao12, opcao13, opcao14, opcao15}
                                GridView1.Rows.Add(linhagrid)
                            Catch ttenta As Exception
                            End Try
                        End If
                    Next
                    ' Mono opens the first cell's editor (EditOnEnter) empty as the rows are added: reload it.
                    GridView1.RefreshEdit()

                    ' The schema command's connection stays open until every grid row is built. An
                    ' exception before this point leaves closing it to the Catch.
                    scomm.Connection.close()

                    ' The same tab rule as above is applied, but it reads form1's TabControl1
                    ' rather than this form's.
                    abaformula = "Tabpage" & Trim(CStr(My.Forms.form1.TabControl1.SelectedTabPageIndex + 1))
                    Try
                        numeroaba2 = CInt(Trim(Module1.acha_tabn(Module1.tabp.Text)))
                        If numeroaba2 > 0 Then
                            abaformula = "Tabpage" & Trim(CStr(numeroaba2))
                        End If
                    Catch tentac As Exception
                    End Try

                    ' Formulas are kept per tab and gauge, in
                    ' <project>\<pasta>\ini\TabpageN\<vgauge>_formula.ini, and read with the
                    ' system default encoding.
                    arquivoformula = Module1.pastaprojeto & "\" & Module1.pasta & "\ini\" & abaformula & "\" & Module1.vgauge & "_formula.ini"
                    If File.Exists(arquivoformula) Then
                        leitorformula = New StreamReader(arquivoformula, System.Text.Encoding.Default)
                        linha = ""
                        Do While leitorformula.Peek() <> -1
                            linha = leitorformula.ReadLine()
                            ' Each line is comma-separated. Part 0 and part 3 are not used; parts
                            ' 1 and 2 fill the first two cells; part 4 is casas, defaulting to 2;
                            ' parts 5 and 6 are the extra cells; part 7 is the active flag,
                            ' defaulting to False.
                            partesformula = Split(linha, ",")
                            casas = ""
                            extraf1 = ""
                            extraf2 = ""
                            ativa = ""
                            If UBound(partesformula) >= 4 Then
                                casas = Trim(partesformula(4))
                            End If
                            If UBound(partesformula) >= 5 Then
                                extraf1 = Trim(partesformula(5))
                            End If
                            If UBound(partesformula) >= 6 Then
                                extraf2 = Trim(partesformula(6))
                            End If
                            If Trim(casas) = "" Then
                                casas = "2"
                            End If
                            If UBound(partesformula) >= 7 Then
                                ativa = Trim(partesformula(7))
                            End If
                            If Trim(ativa) = "" Then
                                ativa = "False"
                            End If
                            ' Example: 'f1,Margem,[a]/[b]' adds the cells Margem, [a]/[b], 2,
                            ' empty, empty, False. A line with fewer than three parts throws, and
                            ' the outer Catch stops the load.
                            row1 = New String() {Trim(partesformula(1)), Trim(partesformula(2)), casas, extraf1, extraf2, ativa}
                            GridView2.Rows.Add(row1)
                        Loop
                        leitorformula.Close()
                    Else
                        ' With no formula file, one blank placeholder row is added instead.
                        row33 = New String() {"", "", "", "false", "", "", "False"}
                        GridView2.Rows.Add(row33)
                    End If
                Catch erro As Exception
                    ' Any failure above, from connecting to splitting settings, shows only the
                    ' exception message. Rows already added stay in the grids, and the command
                    ' connection and formula reader are closed when they were created.
                    MessageBox.Show(Form.ActiveForm, erro.Message)
                    If scomm IsNot Nothing Then scomm.Connection.close()
                    If leitorformula IsNot Nothing Then leitorformula.Close()
                End Try
            End If
        End If

    End Function
End Class
