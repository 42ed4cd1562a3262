' Builds and processes an Analysis Services cube from a source query or table, driven mainly by
' command-line arguments. FrmPrincipal_Load splits the arguments into the form's fields, starts an
' HTML log and calls executar. executar first runs btnInicializa_Click, which reads the data and
' the dimension, value and formula parameter files into LstDimensao, LstMedida, LstCalculada and
' LstDistinct. It then walks objOlap through auxiliary-table cleanup, fact and dimension loading,
' and creation of the server connection, database, data source, schema, view, dimensions and cube,
' then processes the cube. Each step reads fields set by earlier ones, so the order matters.
Imports System.Data.OleDb
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Data.odbc
Imports System.Data.SqlClient
Imports Devart.Data.PostgreSql
Imports Devart.Data.MySql
Imports FirebirdSql.Data.FirebirdClient
Imports Devart.Data.Oracle
Imports Microsoft.Win32
Imports System.ComponentModel
Imports Microsoft.AnalysisServices
Imports System.Text.RegularExpressions
Imports System.IO

''' <summary>
''' Holds all run state as form fields, so the button handlers and executar share the same
''' connection strings, parameter lists and SSAS objects. A handler run out of order sees whatever
''' an earlier step left, or Nothing.
''' </summary>
Public Class FrmPrincipal

#Region "Declarations"
    Dim strQuery As String = ""
    Dim strSentenca As String = ""
    ''' <summary>
    ''' Every OLAP step goes through this one instance, created together with the form.
    ''' </summary>
    Dim objOlap As New ObjetosOLAP
    ''' <summary>
    ''' Set by btnConecta_Click or executar. btnExibe_Click also uses the BancoDados and Cubo fields
    ''' as its loop variables.
    ''' </summary>
    Dim Servidor As Microsoft.AnalysisServices.Server
    Dim BancoDados As Database
    Dim FonteDados As DataSource
    Dim EsquemaDados As DataSet
    Dim VisaoFonteDados As DataSourceView
    Dim Dimensoes As List(Of Dimension)
    Dim Cubo As Microsoft.AnalysisServices.Cube
    ''' <summary>
    ''' Holds formulas without SUM(, COUNT( or DISTINCT(, as "expression;field2;field3;field4". The
    ''' list is created once with the form and only appended to, so a second load in the same
    ''' process adds to the earlier entries.
    ''' </summary>
    Dim LstCalculada As New List(Of String)
    ''' <summary>
    ''' Holds aggregate formulas as "FUNCTION;argument;field2;field3;field4", e.g. "SUM(Valor)"
    ''' gives "SUM;Valor;…". It is also created once and only appended to.
    ''' </summary>
    Dim LstDistinct As New List(Of String)
    ''' <summary>
    ''' Holds "column;second field" entries for each dimension-file line whose column exists in dt
    ''' and is not a measure. It is rebuilt by btnInicializa_Click, and an empty list stops
    ''' executar.
    ''' </summary>
    Dim LstDimensao As List(Of String)
    ''' <summary>
    ''' Holds "column;second field" entries from the values file, widened to three parts when the
    ''' dimension file also names that column.
    ''' </summary>
    Dim LstMedida As List(Of String)

    ''' <summary>
    ''' Searched by ColunaExiste, just as lstTabelas is searched by TabelaExiste;
    ''' btnInicializa_Click resets both to empty lists.
    ''' </summary>
    Dim lstColunas As List(Of String)

    Dim lstTabelas As List(Of String)

    Dim CnnStr As String = ""
    Dim cnnOLTP As SqlConnection
    Dim cmdOLTP As New SqlCommand
    Dim sqlAdapter As SqlDataAdapter
    Dim sqlDataSet As DataSet
    Private Coluna As DataColumn

    Dim sqlType As String
    Dim EhMedida As Boolean
    Dim EhDimensaoValida As Boolean
    ''' <summary>
    ''' True when a fixed fact table was given as the thirteenth argument; that table is then read
    ''' in place instead of being built by PopulaFatos.
    ''' </summary>
    Dim EhTabelaFixa As Boolean

    ''' <summary>
    ''' Holds the source SQL from the sixth argument, or the text of the file of that name under
    ''' TXTs, or "Select top 1 * from [table]" when a fixed table is used.
    ''' </summary>
    Dim query As String = ""
    ''' <summary>
    ''' Holds the source connection string (ninth argument) used to run query; tpconex is its
    ''' lowercased provider key, such as sqlclient or oledb.
    ''' </summary>
    Dim tconex As String = ""
    Dim tpconex As String = ""
    ''' <summary>
    ''' Holds the lowercased seventh argument: "win" selects the &lt;nomecubo&gt;_*.ini parameter
    ''' files and "web" the dimension/valores/formula .txt files.
    ''' </summary>
    Dim tipo As String
    Dim nometabelafatos As String = ""
    Dim serverolap As String = ""
    Dim providerolap As String = ""
    Dim nomebancodados As String = ""
    Dim nomecubo As String = ""
    Dim diretorioarquivos As String = ""
    ''' <summary>
    ''' strCnnOri holds the same ninth argument as tconex. strCnnDest (eleventh argument) is where
    ''' auxiliary and fact tables go, and is replaced by strCnnOri for a fixed fact table.
    ''' </summary>
    Dim strCnnOri As String = ""
    Dim strCnnDest As String = ""
    ''' <summary>
    ''' Holds the optional thirteenth argument, naming an existing fact table.
    ''' </summary>
    Dim tfato As String = ""
    ''' <summary>
    ''' Holds the result of the source query; its columns decide which value and dimension lines are
    ''' kept.
    ''' </summary>
    Dim dt As New DataTable
    Dim ds As New DataSet
#End Region

    Private Declare Ansi Function btrcall Lib "wbtrv32.dll" Alias "BTRCALL" (ByVal OP As Integer, ByRef Pb As String, ByRef Db As String, ByVal Dl As Long, ByRef Kb As String, ByVal Kl As Integer, ByVal Kn As Integer) As Long
    Private Declare Auto Function SetProcessWorkingSetSize Lib "kernel32.dll" (ByVal procHandle As IntPtr, ByVal min As Integer, ByVal max As Integer) As Boolean

    ''' <summary>
    ''' Connects only when Servidor is still Nothing, and uses the text boxes rather than the
    ''' command-line fields used by executar; an existing connection is reused as is.
    ''' </summary>
    Private Sub btnConecta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConecta.Click
        lbxProgresso.Items.Add("Conectando ao Servidor")
        Try

            If Servidor Is Nothing Then Servidor = objOlap.ConectaSSAS(Me.txbServidorOLAP.Text, Me.txbProviderOLAP.Text)
            lbxProgresso.Items.Add("Servidor Conectado")
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("Servidor SSAS Conectado. ")
            End If
        Catch ex As Exception
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("*** Erro ao Conectar ao SSAS " & ex.Message)
            Else
                MessageBox.Show("Erro ao Conectar ao SSAS " & ex.Message)
            End If
            Exit Sub
        End Try

    End Sub


    Private Sub btnCriaBD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCriaBD.Click
        lbxProgresso.Items.Add("Criando o Banco de Dados")
        Try


            ' Connects first through btnConecta_Click when no server is held, then creates the
            ' database named in txbBancoDadosOLAP.
            If Servidor Is Nothing Then btnConecta_Click(btnConecta, System.EventArgs.Empty)
            BancoDados = objOlap.CriaBancoDados(Servidor, txbBancoDadosOLAP.Text)
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("Banco de Dados de dados criado.")
            End If

            lbxProgresso.Items.Add("Banco de Dados Criado")
        Catch ex As Exception
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("*** Erro ao Criar o Banco de Dados " & ex.Message)
            Else
                MessageBox.Show("Erro ao Criar o Banco de Dados " & ex.Message)
            End If
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Returns its input unchanged, so the calls to it in btnInicializa_Click leave the text as it
    ''' was.
    ''' </summary>
    Function RemoveAcentos(ByVal Entrada As String) As String
        Return Entrada
    End Function
    ''' <summary>
    ''' Removes only ASCII spaces; Nothing and empty both give "". For example, "Total Vendas" gives
    ''' "TotalVendas".
    ''' </summary>
    Function RemoveEspacos(ByVal Entrada As String) As String
        If String.IsNullOrEmpty(Entrada) Then Return ""

        Return Entrada.Replace(" ", "")

    End Function

    ''' <summary>
    ''' Returns True as soon as any character code exceeds 255, e.g. a curly quote (code 8220); text
    ''' made only of Latin-1 characters passes.
    ''' </summary>
    Function ContemNaoUnicode(ByVal inputstr As String) As Boolean
        Dim ch As Char
        For Each ch In inputstr.ToCharArray
            If AscW(ch) > 255 Then
                Return True
            End If
        Next ch
        Return False
    End Function


    ''' <summary>
    ''' Loads the source data and the parameter files into the measure, dimension and formula lists.
    ''' Most failures end the whole process through End, after a log line or message box, rather
    ''' than returning to executar. A line with non-Latin-1 text instead clears LstDimensao and
    ''' returns, which executar treats as zero dimensions.
    ''' </summary>
    Private Sub btnInicializa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInicializa.Click
        Dim x() As String
        Dim y() As String
        Dim lstformula As New List(Of String)
        Dim lstValor As New List(Of String)
        lstColunas = New List(Of String)
        lstTabelas = New List(Of String)
        Me.lbxProgresso.Items.Clear()
        Me.pbProgresso.Value = 0

        Me.lbxProgresso.Items.Add("Carregando os Parâmetros")
        Dim ExisteArquivo As Boolean = False
        ' "win" needs <nomecubo>_dimension.ini and _valores.ini, while "web" needs dimension.txt
        ' and valores.txt. Any other tipo leaves ExisteArquivo False, and the process ends below.
        If System.IO.File.Exists(txbDiretorioParametros.Text & "\" & nomecubo & "_dimension.ini") And System.IO.File.Exists(txbDiretorioParametros.Text & "\" & nomecubo & "_valores.ini") And tipo = "win" Then
            ExisteArquivo = True
        End If
        If System.IO.File.Exists(txbDiretorioParametros.Text & "\dimension.txt") And System.IO.File.Exists(txbDiretorioParametros.Text & "\valores.txt") And tipo = "web" Then
            ExisteArquivo = True
        End If

        Try
            If ExisteArquivo = False Then

                grava_log("Arquivos de configurações não encontrados em " & txbDiretorioParametros.Text)
                End
            End If

            ' With a fixed table only one row is fetched, because dt is used just for its column
            ' list. The destination becomes the source connection so later steps read the table
            ' where it lives.
            If Trim(tfato) <> "" Then
                EhTabelaFixa = True
                nometabelafatos = Trim(tfato)
                query = "Select top 1 * from [" & nometabelafatos & "]"
                strCnnDest = strCnnOri
            Else
                nometabelafatos = ""
                EhTabelaFixa = False
            End If
            ' A Nothing result means ExecutaSQLDataTable already reported the error; the process
            ' then ends.
            dt = Me.ExecutaSQLDataTable(Me.query, tconex, tpconex)

            If dt Is Nothing Then
                If Microsoft.VisualBasic.Command() <> "" Then
                    grava_log("Erro ao processar dados.")
                End If
                End
            Else
                If Trim(tfato) = "" And Microsoft.VisualBasic.Command() <> "" Then
                    grava_log("Nro de linhas a processar: " & Trim(dt.Rows.Count))
                End If
            End If


            lbxProgresso.Items.Add("Tabela executada. A carregar parâmetros...")

            LstDimensao = New List(Of String)
            LstMedida = New List(Of String)

            Dim lstdimension As List(Of String)

            Dim lstLinha As String
            If tipo = "win" Then
                ' win files are read in the system ANSI code page and web files as UTF-8; the
                ' formula file is optional in both cases.
                lstdimension = File.ReadAllLines(txbDiretorioParametros.Text & "\" & nomecubo & "_dimension.ini", Encoding.Default).ToList
                lstValor = File.ReadAllLines(txbDiretorioParametros.Text & "\" & nomecubo & "_valores.ini", Encoding.Default).ToList
                If System.IO.File.Exists(txbDiretorioParametros.Text & "\" & nomecubo & "_formulas.ini") Then
                    lstformula = File.ReadAllLines(txbDiretorioParametros.Text & "\" & nomecubo & "_formulas.ini", Encoding.Default).ToList
                End If


            Else
                lstdimension = File.ReadAllLines(txbDiretorioParametros.Text & "\dimension.txt", Encoding.UTF8).ToList
                lstValor = File.ReadAllLines(txbDiretorioParametros.Text & "\valores.txt", Encoding.UTF8).ToList

                If File.Exists(txbDiretorioParametros.Text & "\formula.txt") Then

                    lstformula = File.ReadAllLines(txbDiretorioParametros.Text & "\formula.txt", Encoding.UTF8).ToList
                End If

            End If

            ' Keeps a values line only when its first ";" field is a column of dt. It stores
            ' "column;second field", using the column name again when there is no second field, so
            ' "Valor" alone gives "Valor;Valor".
            For Each lstLinha In lstValor
                lstLinha = RemoveAcentos(lstLinha)


                Coluna = ColunaTabelaFatosExiste(dt, Split(lstLinha, ";")(0))
                If Not IsNothing(Coluna) Then
                    y = Split(lstLinha, ";")
                    Dim _tamanho As String = y(0)
                    If y.Length >= 2 Then
                        _tamanho = y(1)
                    End If
                    LstMedida.Add(Split(lstLinha, ";")(0) & ";" & _tamanho)

                End If
            Next

            Dim lstNomeMedida As String
            ' The dimension file uses ";" for win and "," for web. x(1) is read whenever the line
            ' matches a measure or a dt column, so such a line needs a second field; without one,
            ' the Catch ends the process.
            For Each lstLinha In lstdimension

                If ContemNaoUnicode(lstLinha) Then
                    MessageBox.Show("Texto contem caracteres desconhecidos(Unicode) - " & lstLinha)
                    LstDimensao.Clear()
                    Exit Sub
                End If
                lstLinha = RemoveAcentos(lstLinha)
                If tipo = "win" Then
                    x = Split(lstLinha, ";")
                Else
                    x = Split(lstLinha, ",")
                End If
                EhMedida = False
                lstNomeMedida = ""
                Dim j As Int16
                ' A dimension line that names a measure column rewrites that measure to three
                ' parts instead of becoming a dimension. For example, measure "Valor;Total Vendas"
                ' with line "Valor;Valor Vendido" becomes "Valor;Valor Vendido;TotalVendas".
                For j = 0 To LstMedida.Count - 1
                    lstNomeMedida = LstMedida(j)
                    y = Split(lstNomeMedida, ";")
                    If x(0) = y(0) Then
                        LstMedida(j) = RemoveAcentos(x(0)) & ";" & x(1) & ";" & RemoveAcentos(RemoveEspacos(y(1)))

                        EhMedida = True
                    End If
                Next
                EhDimensaoValida = True
                ' Other lines become "column;second field" dimensions only when the column exists
                ' in dt; the rest are dropped without a message.
                If EhMedida = False Then
                    Coluna = ColunaTabelaFatosExiste(dt, x(0))
                    If IsNothing(Coluna) Then EhDimensaoValida = False
                    If EhDimensaoValida Then
                        LstDimensao.Add(x(0) & ";" & x(1))
                    End If
                End If
            Next

            lstLinha = ""
            ' Formula lines use "," for win and ";" for web, the reverse of the dimension file,
            ' and need at least five fields; the first field is not used. In win files,
            ' expressions write argument separators as ";" so they survive the split, and the
            ' Replace below turns them back into ",": "IIF(a>0;1;0)" becomes "IIF(a>0,1,0)". Blank
            ' lines are skipped.
            For Each lstLinha In lstformula
                lstLinha = RemoveAcentos(lstLinha)
                If Trim(lstLinha) = "" Then Continue For
                Dim campos() As String
                Dim separador As String
                separador = ","
                If tipo <> "win" Then separador = ";"
                campos = Split(lstLinha, separador)
                campos(1) = Replace(campos(1), ";", ",")
                ' The test ignores case and looks anywhere in the expression, so any formula
                ' containing SUM(, COUNT( or DISTINCT( goes to LstDistinct, split at its first
                ' parentheses, with fields 2 to 4 appended.
                If InStr(Trim(campos(1).ToUpper), "SUM(") = 0 And InStr(Trim(campos(1).ToUpper), "COUNT(") = 0 And InStr(Trim(campos(1).ToUpper), "DISTINCT(") = 0 Then
                    LstCalculada.Add(campos(1) & ";" & campos(2) & ";" & campos(3) & ";" & campos(4))
                Else
                    ' inicio holds the first "(" and fim the first ")", so the argument is the
                    ' text between them. With nested calls it stops at the first ")", e.g.
                    ' "COUNT(DISTINCT(Cliente))" yields the argument "DISTINCT(Cliente".
                    Dim inicio As Integer = campos(1).IndexOf("(")
                    Dim fim As Integer = campos(1).IndexOf(")")
                    LstDistinct.Add(campos(1).Substring(0, inicio) & ";" & campos(1).Substring(inicio + 1, fim - inicio - 1) & ";" & campos(2) & ";" & campos(3) & ";" & campos(4))
                End If
            Next

            lbxProgresso.Items.Add("Parâmetros Carregados  ")

        Catch ex As Exception
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("*** Erro ao Carregar os Parâmetros " & ex.Message)
            Else
                MessageBox.Show("Erro ao  Carregar os Parâmetros " & ex.Message)
            End If
            End
        End Try
    End Sub
    ''' <summary>
    ''' Searches lstTabelas ignoring case and keeps scanning after a match. It returns True if any
    ''' entry matches, and False for an empty list.
    ''' </summary>
    Function TabelaExiste(ByVal nmTabela As String) As Boolean
        Dim nmTabela2 As String
        TabelaExiste = False
        For Each nmTabela2 In lstTabelas
            If nmTabela2.ToUpper = nmTabela.ToUpper Then TabelaExiste = True
        Next
    End Function
    ''' <summary>
    ''' Uses the same case-insensitive full scan as TabelaExiste, over lstColunas.
    ''' </summary>
    Function ColunaExiste(ByVal nmColuna As String) As Boolean
        Dim nmColuna2 As String
        ColunaExiste = False
        For Each nmColuna2 In lstColunas
            If nmColuna2.ToUpper = nmColuna.ToUpper Then ColunaExiste = True
        Next
    End Function


    ''' <summary>
    ''' Returns the named column of the table, or Nothing when it is absent; callers use Nothing to
    ''' drop value and dimension lines.
    ''' </summary>
    Function ColunaTabelaFatosExiste(ByVal Tabela As DataTable, ByVal nmColuna As String) As DataColumn
        If Tabela.Columns.Contains(nmColuna) Then
            Return Tabela.Columns(nmColuna)
        End If
        Return Nothing
    End Function

    Private Sub btnExecuta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecuta.Click
        executar()
    End Sub
    ''' <summary>
    ''' Calls SetProcessWorkingSetSize with both sizes -1, which asks Windows to trim the process
    ''' working set; grava_log calls this after every log write.
    ''' </summary>
    Sub release()
        SetProcessWorkingSetSize(Process.GetCurrentProcess().Handle, -1, -1)
    End Sub
    ''' <summary>
    ''' Runs the whole build in a fixed order: parameters, auxiliary cleanup, fact and dimension
    ''' tables, then the SSAS server, database, data source, schema, view, dimensions, cube,
    ''' calculated members and processing. Each objOlap call takes objects returned by earlier ones,
    ''' so the steps cannot be reordered. The progress bar has a maximum of 12 and nine increments,
    ''' and is set to the maximum on success.
    ''' </summary>
    Sub executar()
        btnGeraArquivoCubo.Visible = False

        Dim ExisteArquivo = False

        Try
            Me.lbxProgresso.Items.Clear()
            Me.tvBancoDados.Nodes.Clear()
            Me.pbProgresso.Maximum = 12
            Me.lbxProgresso.Items.Add("Carregando os Parâmetros")
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("Carregando os Parâmetros")
            End If

            Me.lbxProgresso.Refresh()
            ' Must run first, because it fills dt, LstDimensao, LstMedida, nometabelafatos and
            ' strCnnDest for every later step.
            btnInicializa_Click(btnInicializa, System.EventArgs.Empty)

            ' Exit Sub still passes through Finally, which deletes the auxiliary tables and, in
            ' command-line mode, ends the process.
            If Me.LstDimensao.Count = 0 Then
                If Microsoft.VisualBasic.Command() <> "" Then
                    grava_log("*** Erro: zero dimensões criadas!")
                End If
                Exit Sub
            End If

            Me.lbxProgresso.Items.Add("Parâmetros Carregados")
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("Parâmetros Carregados")
            End If
            release()


            Me.pbProgresso.Value += 1
            Me.lbxProgresso.Refresh()
            Me.lbxProgresso.Items.Add("Deletando tabelas auxiliares.")
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("Deletando tabelas auxiliares.")
            End If
            Me.lbxProgresso.Refresh()
            ' EsquemaDados has not been built in this run yet, so this call receives the schema
            ' from an earlier run in the same process, or Nothing on the first.
            objOlap.DeletaAuxiliares(Me.EsquemaDados, strCnnDest)
            Me.lbxProgresso.Items.Add("Tabelas Auxiliares SQL Deletadas ")
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("Tabelas Auxiliares SQL Deletadas")
            End If

            ' Only a query source needs a fact table built. PopulaFatos returns the table name,
            ' which replaces nometabelafatos for every later step.
            If EhTabelaFixa = False Then
                Me.lbxProgresso.Items.Add("Populando Tabela de Fatos")
                If Microsoft.VisualBasic.Command() <> "" Then
                    grava_log("Populando Tabela de Fatos")
                End If
                Me.lbxProgresso.Refresh()

                nometabelafatos = objOlap.PopulaFatos(dt, strCnnDest, LstDimensao, LstMedida)
                Me.lbxProgresso.Items.Add("Tabela de Fatos Populada")
                If Microsoft.VisualBasic.Command() <> "" Then
                    grava_log("Tabela de Fatos Populada")
                End If
            End If


            Me.pbProgresso.Value += 1
            Me.lbxProgresso.Refresh()
            Me.lbxProgresso.Items.Add("Populando As Dimensões")
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("Populando as Dimensões")
            End If

            Me.lbxProgresso.Refresh()
            ' A False result ends the process without running the later SSAS steps.
            If objOlap.PopulaDimensoes(strCnnDest, nometabelafatos, LstDimensao, EhTabelaFixa) = False Then
                If Microsoft.VisualBasic.Command() <> "" Then
                    grava_log("Erro ao popular dimensões.")
                End If
                End
            Else
                Me.lbxProgresso.Items.Add("Dimensões Populadas")
                If Microsoft.VisualBasic.Command() <> "" Then
                    grava_log("Dimensões Populadas")
                End If

            End If

            Me.pbProgresso.Value += 1
            Me.lbxProgresso.Refresh()
            Me.lbxProgresso.Items.Add("Conectando ao Servidor")
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("Conectando ao Servidor")
            End If
            Me.lbxProgresso.Refresh()
            ' Uses serverolap and providerolap from the command line, not the text boxes, and
            ' opens a new connection here even if Servidor is already set.
            Servidor = objOlap.ConectaSSAS(serverolap, providerolap)
            Me.lbxProgresso.Items.Add("Servidor Conectado")
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("Servidor Conectado")
            End If

            Me.pbProgresso.Value += 1
            Me.lbxProgresso.Refresh()
            Me.lbxProgresso.Items.Add("Criando o Banco de Dados")
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("Criando o Banco de Dados")
            End If
            Me.lbxProgresso.Refresh()

            BancoDados = objOlap.CriaBancoDados(Servidor, nomebancodados)
            Me.lbxProgresso.Items.Add("Banco de Dados Criado")
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("Banco de Dados Criado")
            End If
            Me.pbProgresso.Value += 1

            Me.lbxProgresso.Refresh()
            Me.lbxProgresso.Items.Add("Criando Fonte de Dados")
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("Criando Fonte de Dados")
            End If
            Me.lbxProgresso.Refresh()
            ' Object names are the database name with a prefix: for database vendas, the data
            ' source is DSOvendas, the schema DSEvendas and the view DSVvendas.
            FonteDados = objOlap.CriaFonteDados(Servidor, BancoDados, strCnnDest, "DSO" & nomebancodados, txbProviderOLTP.Text)

            Me.lbxProgresso.Items.Add("Fonte de Dados Criada")
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("Fonte de Dados Criada")
            End If
            Me.lbxProgresso.Refresh()

            Me.lbxProgresso.Items.Add("Criando Esquema de Dados")
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("Criando Esquema de Dados")
            End If
            Me.pbProgresso.Value += 1
            Me.lbxProgresso.Refresh()
            EsquemaDados = objOlap.CriaEsquema("DSE" & nomebancodados, FonteDados, strCnnDest, nometabelafatos, LstDimensao, EhTabelaFixa)

            Me.lbxProgresso.Items.Add("Esquema de Dados Criado")
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("Esquema de Dados Criado")
            End If
            Me.lbxProgresso.Refresh()
            Me.lbxProgresso.Items.Add("Criando Visão da Fonte de Dados")
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("Criando Visão da Fonte de Dados")
            End If
            Me.lbxProgresso.Refresh()
            VisaoFonteDados = objOlap.CriaVisaoFonteDados(BancoDados, FonteDados, EsquemaDados, "DSV" & nomebancodados)

            Me.lbxProgresso.Items.Add("Visão da Fonte de Dados Criada")
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("Visão da Fonte de Dados Criada")
            End If
            Me.pbProgresso.Value += 1
            Me.lbxProgresso.Refresh()

            Me.lbxProgresso.Items.Add("Criando As Dimensões")
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("Criando as Dimensões")
            End If
            Me.lbxProgresso.Refresh()
            Dimensoes = objOlap.CriaDimensoes(BancoDados, Me.EsquemaDados, Me.VisaoFonteDados, nometabelafatos)

            Me.lbxProgresso.Items.Add("Dimensoes Criadas")
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("Dimensões Criadas")
            End If

            Me.lbxProgresso.Items.Add("Criando o Cubo")
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("Criando o Cubo")
            End If
            Me.lbxProgresso.Refresh()

            ' A Nothing cube ends the process; otherwise CriaCalculadas receives it with
            ' LstCalculada, and its result replaces Cubo.
            Cubo = objOlap.CriaCubo(BancoDados, FonteDados, VisaoFonteDados, Me.EsquemaDados, nomecubo, nometabelafatos, LstMedida, Dimensoes, EhTabelaFixa, LstDistinct)

            If Not Cubo Is Nothing Then
                Me.lbxProgresso.Items.Add("Cubo Criado")
                If Microsoft.VisualBasic.Command() <> "" Then
                    grava_log("Cubo Criado")
                End If
            Else
                If Microsoft.VisualBasic.Command() <> "" Then
                    grava_log("*** Erro ao criar o cubo")
                End If
                End
            End If
            Me.lbxProgresso.Items.Add("Criando As Dimensões")
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("Criando campos calculados")
            End If

            Cubo = objOlap.CriaCalculadas(Cubo, LstCalculada)

            Me.lbxProgresso.Items.Add("Cubo Criado")
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("Cubo Criado")
            End If
            Me.pbProgresso.Value += 1
            Me.lbxProgresso.Refresh()

            Me.lbxProgresso.Items.Add("Processando o Cubo")
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("Processando o Cubo")
            End If


            Me.lbxProgresso.Refresh()
            objOlap.ProcessaCubo(Me.BancoDados)

            Me.lbxProgresso.Items.Add("Cubo Processado")
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("Cubo Processado")
            End If
            Me.pbProgresso.Value += 1

            Servidor.Dispose()
            BancoDados.Dispose()
            Cubo.Dispose()
            btnGeraArquivoCubo.Visible = True
            Me.pbProgresso.Value = Me.pbProgresso.Maximum
            Me.lbxProgresso.Refresh()
        Catch ex As Exception
            ' Errors from any step land here. The message goes to the log in command-line mode and
            ' to a message box otherwise, and Finally still runs.
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("*** Erro ao Criar o Cubo " & ex.Message)
            Else
                MessageBox.Show("Erro ao Criar o Cubo " & ex.Message)
            End If
            Exit Sub
        Finally
            ' Runs after success, a caught error or the early Exit Sub, deleting auxiliary tables
            ' with whatever EsquemaDados holds at that point.
            Me.lbxProgresso.Refresh()
            lbxProgresso.Items.Add("Deletando as Tabelas Auxiliares SQL ")
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("Deletando as Tabelas OLTP")
            End If
            lbxProgresso.Refresh()
            objOlap.DeletaAuxiliares(Me.EsquemaDados, strCnnDest)
            lbxProgresso.Items.Add("Tabelas Auxiliares SQL Deletadas ")
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("Tabelas Auxiliares SQL Deletadas")
            End If
            ' Written even in interactive mode, where nomecubo is empty and the log file becomes
            ' logSSAS_.html.
            grava_log("  ** Final criação do CUBO")

            lbxProgresso.Refresh()
            ' In command-line mode the process ends here, so executar never returns to
            ' FrmPrincipal_Load.
            If Microsoft.VisualBasic.Command() <> "" Then
                End
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Drops the table named by the second field of each LstDimensao entry, on a connection built
    ''' from tconex and tpconex. The first failure stops the loop and is reported.
    ''' </summary>
    Private Sub btnDeletaOLTP()
        Try

            Dim conn = oconexao(tconex, tpconex)
            conn.Open()
            Dim x As String
            For Each x In Me.LstDimensao
                If tpconex = "sqlclient" Then
                    strSentenca = "DROP TABLE " & Split(x, ";")(1)
                ElseIf tpconex = "oledb" Then
                    strSentenca = "DROP TABLE " & Split(x, ";")(1)
                End If
                Dim cmd = ocommand(strSentenca, conn, tpconex)
                cmd.ExecuteNonQuery()
            Next
            conn.close()
        Catch ex As Exception
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("*** Erro ao Deletar as Tabelas OLTP " & ex.Message)
            Else
                MessageBox.Show("Erro ao Deletar as Tabelas OLTP" & ex.Message)
            End If
            Exit Sub
        End Try

    End Sub


    Private Sub btnProcessaCubo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcessaCubo.Click
        lbxProgresso.Items.Add("Processando o Cubo")
        Try
            ' Processes whatever BancoDados an earlier create step left; no connection or creation
            ' happens here.
            objOlap.ProcessaCubo(Me.BancoDados)
            lbxProgresso.Items.Add("Cubo Processado")
        Catch ex As Exception
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("*** Erro ao Processar  Cubo " & ex.Message)
            Else
                MessageBox.Show("Erro ao Processar o Cubo " & ex.Message)
            End If
            Exit Sub
        End Try
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        End
    End Sub

    Private Sub btnPopulaDimensao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPopulaDimensao.Click
        lbxProgresso.Items.Add("Populando As Dimensões")
        Try
            lbxProgresso.Items.Add("Dimensões Populadas")
        Catch ex As Exception
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("*** Erro ao Popular as Dimensões " & ex.Message)
            Else
                MessageBox.Show("Erro ao Popular As Dimensões " & ex.Message)
            End If
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Builds a tree of Bancos de Dados, database, Cubos, cube, Dimensões and dimension IDs for the
    ''' database whose ID equals txbBancoDadosOLAP, reaching each level through Item(0). Servidor
    ''' must already be connected. The loops use the BancoDados and Cubo fields as loop variables,
    ''' so those fields are left pointing at the last items enumerated.
    ''' </summary>
    Private Sub btnExibe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExibe.Click
        Dim Nodo As TreeNode
        Nodo = Me.tvBancoDados.Nodes.Add("Bancos de Dados")
        For Each BancoDados In Servidor.Databases
            If BancoDados.ID = txbBancoDadosOLAP.Text Then
                Nodo = Me.tvBancoDados.Nodes.Item(0).Nodes.Add(BancoDados.ID)
                Nodo = Me.tvBancoDados.Nodes.Item(0).Nodes.Item(0).Nodes.Add("Cubos")
                For Each Cubo In BancoDados.Cubes()
                    Nodo = Me.tvBancoDados.Nodes.Item(0).Nodes.Item(0).Nodes.Item(0).Nodes.Add(Cubo.ID)
                    Nodo = Me.tvBancoDados.Nodes.Item(0).Nodes.Item(0).Nodes.Item(0).Nodes.Item(0).Nodes.Add("Dimensões")
                    Dim objDimensoes As Object
                    For Each objDimensoes In Cubo.Dimensions
                        Nodo = Me.tvBancoDados.Nodes.Item(0).Nodes.Item(0).Nodes.Item(0).Nodes.Item(0).Nodes.Item(0).Nodes.Add(objDimensoes.ID)

                    Next
                Next

            End If
        Next
    End Sub


    ''' <summary>
    ''' Toggles the log list between filling the form and a 50-pixel strip docked on the right.
    ''' </summary>
    Private Sub lbxProgresso_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbxProgresso.DoubleClick
        If lbxProgresso.Dock = DockStyle.Right Then
            lbxProgresso.Dock = DockStyle.Fill
        Else
            lbxProgresso.Width = 50
            lbxProgresso.Dock = DockStyle.Right
        End If

    End Sub

    ''' <summary>
    ''' Sets interactive defaults. When command-line text is present, it overwrites them from the
    ''' arguments, locks the inputs and runs executar straight away.
    ''' </summary>
    Private Sub FrmPrincipal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txbDiretorioParametros.Text = System.Windows.Forms.Application.StartupPath
        txbDiretorioArquivo.Text = "E:\FenraVel_Fonte\quavino\bin\x64\Debug\demonstracao\ini\Tabpage6"

        txbServidorOLAP.Text = "sqlhost.example\SQL2008"
        txbServidorOLTP.Text = "sqlhost.example\SQL2008"

        txbProviderOLTP.Text = "SQLNCLI10"

        txbBancoDadosOLAP.Text = "vendas_demo"
        txbBancoDadosOLTP.Text = "vendas_demo"

        If Trim(Microsoft.VisualBasic.Command()) <> "" Then
            Dim x() As String
            ' Arguments are separated by "/", with at least twelve fields: 0 parameter folder, 1
            ' cube and database name, 2 OLAP server, 3 OLAP provider, 4 fact table box, 5 query or
            ' query file, 6 tipo, 7 output folder, 8 source connection, 9 provider key, 10
            ' destination connection, 11 OLTP provider, and an optional 12 for a fixed fact table.
            ' No field may contain "/" itself.
            x = Split(Microsoft.VisualBasic.Command(), "/")
            diretorioarquivos = x(0)
            nomecubo = x(1)
            nomebancodados = x(1)
            serverolap = x(2)
            providerolap = x(3)
            query = x(5)

            ' When the sixth field names a file under TXTs, its lines joined by spaces become the
            ' query: lines "select *" and "from vendas" give "select * from vendas ".
            If File.Exists(Application.StartupPath & "\TXTs\" & Me.query) Then
                Dim txtraw As New System.IO.StreamReader(Application.StartupPath & "\TXTs\" & Me.query, Encoding.Default)
                query = ""
                While txtraw.Peek <> -1
                    query = query & txtraw.ReadLine() & " "
                End While
                txtraw.Close()
            End If
            ' Because "/" separates arguments, a query writes "/" as "||", so "a||b" becomes
            ' "a/b"; this applies to file queries too.
            query = Replace(query, "||", "/")


            tipo = Trim(LCase(x(6)))
            tconex = Trim(x(8))
            tpconex = Trim(LCase(x(9)))

            strCnnDest = Trim(x(10))
            strCnnOri = Trim(x(8))

            txbProviderOLTP.Text = Trim(x(11))

            ' UBound above 11 means a thirteenth field exists; without it tfato stays empty and
            ' the query is used.
            If UBound(x) > 11 Then tfato = Trim(x(12))

            txbTabelaFatos.Text = Trim(x(4))
            txbDiretorioArquivo.Text = x(7)
            txbDiretorioParametros.Text = x(0)
            txbServidorOLAP.Text = x(2)
            txbProviderOLAP.Text = x(3)
            txbCuboOLAP.Text = x(1)

            txbDiretorioParametros.Enabled = False
            txbDiretorioArquivo.Enabled = False
            txbBancoDadosOLAP.Enabled = False

            txbBancoDadosOLTP.Enabled = False
            txbServidorOLAP.Enabled = False

            txbServidorOLTP.Enabled = False
            txbProviderOLAP.Enabled = False

            txbProviderOLTP.Enabled = False
            txbTabelaFatos.Enabled = False

            btnGeraArquivoCubo.Visible = False

            ' The "limpa" flag recreates the log file, so each run starts a fresh log.
            grava_log("*(F5 para atualizar a tela)*", "limpa")
            grava_log("  ")
            grava_log(" Servidor OLAP: " & serverolap)
            grava_log("Conexão Original: " & OcultaSenha(strCnnOri))
            grava_log("  Tipo Conexão: " & tpconex)
            grava_log(" Provider OLTP: " & tpconex)
            grava_log(" Nome do Cubo: " & nomecubo)
            If Trim(tfato) = "" Then
                grava_log("         Query: " & query)
            Else
                grava_log("         Tabela: " & tfato)

            End If
            grava_log("  ")
            grava_log("  ** Início criação do CUBO")
            Try
                ' Opens the HTML log through its file association; a failure only shows a message,
                ' and the build continues.
                Dim log As New Process
                log.StartInfo.WorkingDirectory = Application.StartupPath
                log.StartInfo.FileName = Application.StartupPath & "\log\logSSAS_" & nomecubo & ".html"
                log.Start()
            Catch ex As Exception
                MsgBox("Nao foi possivel executar o log, mas a execução prosseguirá. Erro: " & ex.Message)
            End Try

            executar()
        End If
        lbxProgresso.Dock = DockStyle.Fill

    End Sub

    Private Function OcultaSenha(ByVal conexao As String) As String
        If String.IsNullOrEmpty(conexao) Then Return conexao
        ' Masks everything after password= or pwd= up to the next ";", ignoring case and spaces
        ' around "=". For example, "Server=a;Pwd = xyz;" becomes "Server=a;Pwd = ****;". Null or
        ' empty input is returned unchanged.
        Return Regex.Replace(conexao, "((?:password|pwd)\s*=\s*)[^;]*", "$1****", RegexOptions.IgnoreCase)
    End Function

    Private Sub btnGeraOffline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGeraOffline.Click
        lbxProgresso.Items.Add("Gerando o Arquivo do Cubo")
        Try
            lbxProgresso.Items.Add("Arquivo do Cubo Gerado")
        Catch ex As Exception
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("*** Erro ao Criar o Arquivo do Cubo " & ex.Message)
            Else
                MessageBox.Show("Erro ao Criar o Arquivo do Cubo " & ex.Message)
            End If
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Accepts the chosen folder only when it contains &lt;nomecubo&gt;_dimension.ini; otherwise
    ''' the text box is cleared.
    ''' </summary>
    Private Sub btnParametros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParametros.Click
        fbd.Description = "Selecione o Diretório dos Parâmetros"
        fbd.RootFolder = Environment.SpecialFolder.MyComputer
        If fbd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Not System.IO.File.Exists(fbd.SelectedPath & "\" & nomecubo & "_dimension.ini") Or Not System.IO.File.Exists(fbd.SelectedPath & "\" & nomecubo & "_dimension.ini") Or Not System.IO.File.Exists(fbd.SelectedPath & "\" & nomecubo & "_dimension.ini") Then
                MessageBox.Show("Arquivos de configurações não encontrados em " & fbd.SelectedPath)
                txbDiretorioParametros.Text = ""
            Else
                txbDiretorioParametros.Text = fbd.SelectedPath
            End If
        End If
    End Sub

    Private Sub btnGeraArquivoCubo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGeraArquivoCubo.Click
        Me.lbxProgresso.Items.Clear()
        Me.pbProgresso.Value = 0
        ' In command-line mode a successful file generation ends the process; a failure leaves it
        ' running.
        If geraarquivo() Then
            If Microsoft.VisualBasic.Command() <> "" Then
                End
            End If

        End If
    End Sub

    ''' <summary>
    ''' Returns GeraArquivoCubo's result for the current Servidor, BancoDados and Cubo fields, or
    ''' False after reporting an exception.
    ''' </summary>
    Function geraarquivo() As Boolean
        Try
            Return objOlap.GeraArquivoCubo(Servidor, BancoDados, Cubo, txbDiretorioArquivo.Text)

        Catch ex As Exception

            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("*** Erro ao Criar o Arquivo do Cubo " & ex.Message)
            Else
                MessageBox.Show("*** Erro ao Criar o Gerar o Arquivo do Cubo ")
            End If
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Writes to log\logSSAS_&lt;nomecubo&gt;.html under the startup folder, creating the folder
    ''' when needed. With "limpa" the file is recreated and the line has no &lt;BR&gt;; otherwise
    ''' the line is appended with a &lt;BR&gt; prefix so entries break when viewed as HTML. Each
    ''' entry starts with the current time, and release runs after every write.
    ''' </summary>
    Sub grava_log(ByVal name As String, Optional ByVal limpa As String = "")

        If Not Directory.Exists(Application.StartupPath & "\log") Then
            Directory.CreateDirectory(Application.StartupPath & "\log")
        End If
        If limpa = "limpa" Then
            Dim log As System.IO.TextWriter = System.IO.TextWriter.Synchronized(File.CreateText(Application.StartupPath & "\log\logSSAS_" & nomecubo & ".html"))
            log.WriteLine(Now() & " " & name)
            log.Close()

        Else
            Dim logw As New StreamWriter(Application.StartupPath & "\log\logSSAS_" & nomecubo & ".html", True, Encoding.Default)
            logw.WriteLine("<BR>" & Now() & " " & name)
            logw.Close()
        End If
        release()
    End Sub

    ''' <summary>
    ''' Maps a provider key to its data adapter wrapping commandx, using OLE DB for any other key.
    ''' commandx is passed late-bound, so it must be the command type of the same provider. Returns
    ''' Nothing after reporting a failure.
    ''' </summary>
    Public Function odataadapter(commandx As Object, Optional tipo As String = "", Optional conx As String = "")
        Try
            If tipo = "sqlclient" Then
                Return New SqlDataAdapter(commandx)
            ElseIf tipo = "mysqlclient" Then
                Return New MySqlDataAdapter(commandx)
            ElseIf tipo = "postgreclient" Then
                Return New Devart.Data.PostgreSql.PgSqlDataAdapter(commandx)
            ElseIf tipo = "firebirdclient" Then
                Return New FirebirdSql.Data.FirebirdClient.FbDataAdapter(commandx)
            ElseIf tipo = "oracleclient" Then
                Return New Devart.Data.Oracle.OracleDataAdapter(commandx)
            ElseIf tipo = "odbc" Then
                Return New OdbcDataAdapter(commandx)
            End If
            Return New OleDbDataAdapter(commandx)
        Catch ex As Exception
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("*** Erro adapter: " & ex.Message)
            Else
                MessageBox.Show("Erro adapter: " & ex.Message)
            End If
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Runs sql on a new connection of the provider named by tipo2 and returns the rows as a
    ''' DataTable; unknown keys, including empty, use ODBC. Keys are compared exactly, which is why
    ''' FrmPrincipal_Load lowercases tpconex. Any error is logged or shown, and Nothing is returned.
    ''' </summary>
    Public Function ExecutaSQLDataTable(sql As String, constring As String, Optional tipo2 As String = "") As DataTable
        Try
            If tipo2 = "sqlclient" Then
                Dim objConn = New SqlConnection(constring)
                Dim _cmd = New SqlCommand(sql, objConn)
                ' The timeout is in seconds; 99999999 is far beyond any query's run time.
                _cmd.CommandTimeout = 99999999
                Dim da = New SqlDataAdapter(_cmd)
                Dim dt = New DataTable
                objConn.Open()
                da.Fill(dt)
                Return dt
            ElseIf tipo2 = "oledb" Then
                Dim objConn = New OleDbConnection(constring)
                Dim _cmd = New OleDbCommand(sql, objConn)
                _cmd.CommandTimeout = 99999999
                Dim da = New OleDbDataAdapter(_cmd)
                Dim dt = New DataTable
                objConn.Open()
                da.Fill(dt)
                Return dt
            ElseIf tipo2 = "mysqlclient" Then

                Dim objConn = New MySqlConnection(constring)
                Dim _cmd = New MySqlCommand(sql, objConn)
                _cmd.CommandTimeout = 99999999
                Dim da = New MySqlDataAdapter(_cmd)
                Dim dt = New DataTable
                objConn.Open()
                da.Fill(dt)
                Return dt
            ElseIf tipo2 = "postgreclient" Then
                Dim objConn = New PgSqlConnection(constring)
                Dim _cmd = New PgSqlCommand(sql, objConn)
                _cmd.CommandText = sql
                _cmd.Connection = objConn
                _cmd.CommandTimeout = 99999999
                Dim da = New PgSqlDataAdapter(_cmd)
                Dim dt = New DataTable
                objConn.Open()
                da.Fill(dt)
                Return dt
            ElseIf tipo2 = "firebirdclient" Then
                Dim objConn = New FbConnection(constring)
                Dim _cmd = New FbCommand(sql, objConn)
                _cmd.CommandTimeout = 99999999
                Dim da = New FbDataAdapter(_cmd)
                Dim dt = New DataTable
                objConn.Open()
                da.Fill(dt)
                Return dt
            ElseIf tipo2 = "oracleclient" Then
                If Microsoft.VisualBasic.Command() <> "" Then
                    grava_log("*** Abrindo conexao.. ")
                End If
                Dim objconn = New Devart.Data.Oracle.OracleConnection(constring)
                If Microsoft.VisualBasic.Command() <> "" Then
                    grava_log("*** Abrindo comando.. ")
                End If

                ' Builds the Oracle adapter through odataadapter and fills a DataSet, returning
                ' its first table. The connection is not opened here, so Fill opens it itself.
                Dim cmd = New OracleCommand(sql, objconn)
                Dim ds2 = New DataSet
                Dim adapter = odataadapter(cmd, tipo2, constring)
                adapter.Fill(ds2)
                Return ds2.Tables(0)
            End If
            ' This is the fallback for any other key; Fill opens and closes the connection itself.
            Dim objConn2 = New OdbcConnection(constring)
            Dim _cmd2 = New OdbcCommand(sql, objConn2)
            _cmd2.CommandTimeout = 99999999
            Dim da2 = New OdbcDataAdapter(_cmd2)
            Dim dt2 = New DataTable
            da2.Fill(dt2)
            Return dt2
        Catch ex As Exception
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("*** Erro SQL datatable: " & ex.Message)
            Else
                MessageBox.Show("Erro SQL datatable: " & ex.Message)
            End If
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Returns a new, unopened connection of the kind named by tipo1, typed as Object so callers
    ''' use it late-bound; an unknown or empty key gives ODBC.
    ''' </summary>
    Public Function oconexao(Optional conexao As String = "", Optional tipo1 As String = "")

        Try
            Dim conex = conexao
            Select Case tipo1

                Case "oledb"
                    Return New OleDbConnection(conex)
                Case "mysqlclient"
                    Return New MySqlConnection(conex)
                Case "oracleclient"
                    Return New Devart.Data.Oracle.OracleConnection(conex)
                Case "postgreclient"
                    Return New Devart.Data.PostgreSql.PgSqlConnection(conex)
                Case "firebirdclient"
                    Return New FirebirdSql.Data.FirebirdClient.FbConnection(conex)
                Case "sqlclient"
                    Return New SqlConnection(conex)
            End Select
            Return New OdbcConnection(conex)
        Catch ex As Exception
            If Microsoft.VisualBasic.Command() <> "" Then
                grava_log("*** Erro Conexão: " & ex.Message)
            Else
                MessageBox.Show("Erro Conexão: " & ex.Message)
            End If
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Builds a command of the kind named by tipo2 on connx, or an empty command when connx is
    ''' Nothing; unknown keys give ODBC. connx is an Object, so its actual type must match tipo2 for
    ''' the constructor to resolve at run time.
    ''' </summary>
    Public Function ocommand(Optional query1 As String = "", Optional connx As Object = Nothing, Optional tipo2 As String = "")
        Select Case tipo2
            Case "oledb"
                If Not connx Is Nothing Then
                    Return New OleDbCommand(query1, connx)
                Else
                    Return New OleDbCommand()
                End If

            Case "mysqlclient"
                If Not connx Is Nothing Then
                    Dim conn As MySqlConnection = connx
                    Return New MySqlCommand(query1, conn)
                Else
                    Return New MySqlCommand()
                End If
            Case "oracleclient"
                If Not connx Is Nothing Then
                    Return New Devart.Data.Oracle.OracleCommand(query1, connx)
                Else
                    Return New Devart.Data.Oracle.OracleCommand()
                End If
            Case "postgreclient"
                If Not connx Is Nothing Then
                    Return New Devart.Data.PostgreSql.PgSqlCommand(query1, connx)
                Else
                    Return New Devart.Data.PostgreSql.PgSqlCommand()
                End If
            Case "firebirdclient"
                If Not connx Is Nothing Then
                    Return New FirebirdSql.Data.FirebirdClient.FbCommand(query1, connx)
                Else
                    Return New FirebirdSql.Data.FirebirdClient.FbCommand()
                End If
            Case "sqlclient"
                If Not connx Is Nothing Then
                    Return New SqlCommand(query1, connx)
                Else
                    Return New SqlClient.SqlCommand()
                End If
        End Select
        If Not connx Is Nothing Then
            Return New OdbcCommand(query1, connx)
        Else
            Return New OdbcCommand()
        End If
    End Function


End Class
