' Builds a Microsoft Analysis Services database, data source, data source view, dimensions and a
' MOLAP cube over SQL Server tables through AMO, loads those tables from an in-memory DataTable,
' and can export the processed cube to a local .cube file through ADOMD. The methods depend on one
' another in a fixed order. PopulaFatos writes the fact table and PopulaDimensoes derives one
' table per dimension from it, and only then can CriaEsquema read their columns back from SQL
' Server. The resulting DataSet feeds CriaVisaoFonteDados, CriaDimensoes and CriaCubo, and
' ProcessaCubo, GeraArquivoCubo and DeletaAuxiliares then act on the result. Dimension and measure
' lists hold strings of the form column;name, and every SQL and schema table name carries a fixed
' prefix that several methods add or strip. When the program runs with command-line arguments,
' most failures are logged through frmPrincipal.grava_log and become a Nothing or empty result;
' otherwise they are rethrown as plain Exceptions.
Imports System.Data.OleDb
Imports System.Diagnostics
Imports Microsoft.AnalysisServices
Imports System.Data.SqlClient

Public Class ObjetosOLAP
    ''' <summary>
    ''' Scratch SQL text shared by the methods. AdicionaColuna and PopulaDimensoes store the
    ''' statement they are about to run in strQuery, and PopulaFatos, DeletaAuxiliares and
    ''' GeraArquivoCubo do the same with strSentenca, so each call overwrites whatever an earlier
    ''' call left there.
    ''' </summary>
    Public strQuery As String
    Public strSentenca As String
    Public DaOLTP As SqlDataAdapter
#Region "Métodos para o servidor Analysis Service"
    ''' <summary>
    ''' Função para conectar ao servidor Analysis
    ''' </summary>
    ''' <param name="NmServidor">Nome do Servidor de onde será feita a Conexão</param>
    ''' <param name="NmProvider">Nome do Provider que será utilizado para a conexão</param>
    ''' <returns>Retorna uma instância de um servidor conectado</returns>
    ''' <remarks></remarks>
    Public Function ConectaSSAS(ByVal NmServidor As String, ByVal NmProvider As String) As Server
        ' Connects to NmServidor through the given OLE DB provider with Windows integrated
        ' security and returns the connected Server. That Server is what CriaBancoDados,
        ' CriaFonteDados and GeraArquivoCubo take as InstServidor.
        Dim strCnnOLAP As String
        Dim strSeguranca As String
        ' Catch amo reuses this variable, so only AmoException is handled here and in every method
        ' built the same way; any other exception type propagates to the caller untouched.
        Dim amo As AmoException
        Try
            ' modifique as propriedades de conexão conforme sua necessidades
            strSeguranca = "Integrated Security=SSPI;Persist Security Info=False;"
            Dim ssasServer As New Server
            ' With NmServidor SRV and NmProvider PRV the string becomes "Data
            ' Source=SRV;Provider=PRV; Integrated Security=SSPI;Persist Security Info=False;".
            strCnnOLAP = "Data Source=" & NmServidor & ";Provider=" & NmProvider & "; " & strSeguranca

            If ssasServer.Connected Then
                ssasServer.Disconnect()
            Else
                ssasServer.Connect(strCnnOLAP)
            End If
            If Command() <> "" Then frmPrincipal.grava_log("-- Olap conectado em: " & strCnnOLAP, "")
            Return ssasServer
        Catch amo
            ' Command() returns the program's command-line arguments. When there are any, the
            ' error is only logged and Nothing is returned, so the caller has to check for
            ' Nothing. In interactive use the AMO message is rethrown inside a plain Exception.
            If Command() <> "" Then
                frmPrincipal.grava_log("*** Erro ao conectar ao Analysis Services " & amo.Message, "")
            Else
                Throw New Exception("Ocorreu um erro ao conectar ao Analysis Services -  " & amo.Message)
            End If
            Return Nothing
        End Try
    End Function
#End Region

#Region "Métodos para a Fonte do Banco de Dados Analysis Services"
    ''' <summary>
    ''' Função responsável pela criação do Banco de dados no SSAS
    ''' </summary>
    ''' <param name="InstServidor">Instância do servidor SSAS que conterá o Banco de dados a ser criado</param>
    ''' <param name="NmBancoDados">Nome do Banco de dados que será criado</param>
    ''' <returns>Retorna uma instância do Banco de dados que foi criado </returns>
    ''' <remarks></remarks>
    Public Function CriaBancoDados(ByVal InstServidor As Server, ByVal NmBancoDados As String) As Microsoft.AnalysisServices.Database
        ' Recreates the database from scratch. An existing database with the same name is dropped
        ' together with everything it contains, and a new empty one is then added and saved to the
        ' server.
        Dim InstBancoDados As New Database
        Dim amo As AmoException
        Try
            ' verifica se o Banco de dados já existe
            InstBancoDados = InstServidor.Databases.FindByName(NmBancoDados)
            If InstBancoDados IsNot Nothing Then
                ' Deleta o Banco de dados já existente    
                InstBancoDados.Drop()
            End If
            ' cria um objeto DataBase
            InstBancoDados = InstServidor.Databases.Add(InstServidor.Databases.GetNewName(NmBancoDados))
            ' salva o objeto no SSAS
            InstBancoDados.Update()
            ' define a versão
            InstBancoDados.CompatibilityLevel = InstServidor.DefaultCompatibilityLevel
            Return InstBancoDados
        Catch amo
            If Command() <> "" Then
                frmPrincipal.grava_log("*** Erro ao criar o Banco de Dados " & amo.Message, "")
            Else
                Throw New Exception("Ocorreu um erro ao criar o Banco de Dados - " & amo.Message)
            End If
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Replaces the relational data source the cube reads from. Analysis Services connects to it as
    ''' its own service account, so that account needs read access to the SQL Server tables.
    ''' </summary>
    Public Function CriaFonteDados(ByVal InstServidor As Server, ByVal InstBancoDados As Microsoft.AnalysisServices.Database, ByVal strCnn As String, ByVal NmDataSource As String, ByVal providerOLTP As String) As Microsoft.AnalysisServices.DataSource
        Dim DtSourceTemp As Microsoft.AnalysisServices.DataSource
        Dim amo As AmoException
        Try
            ' Check to see if Fonte de Dados already exists
            DtSourceTemp = InstBancoDados.DataSources.FindByName(InstServidor.Databases.GetNewName(NmDataSource))
            If DtSourceTemp IsNot Nothing Then
                DtSourceTemp.Drop()
            End If
            ' Create Fonte de Dados
            DtSourceTemp = InstBancoDados.DataSources.Add(InstServidor.Databases.GetNewName(NmDataSource))
            ' configure Fonte de Dados properties
            DtSourceTemp.ConnectionString = "Provider=" & providerOLTP & ";" & strCnn
            ' define as informações de login
            DtSourceTemp.ImpersonationInfo = New Microsoft.AnalysisServices.ImpersonationInfo(Microsoft.AnalysisServices.ImpersonationMode.ImpersonateServiceAccount)
            ' Save the Fonte de Dados definition
            DtSourceTemp.Update()
            Return DtSourceTemp
        Catch amo
            If Command() <> "" Then
                frmPrincipal.grava_log("*** Erro ao criar a Fonte de Dados " & amo.Message, "")
            Else
                Throw New Exception("Ocorreu um erro ao criar a Fonte de Dados " & amo.Message)
            End If
            Return Nothing
        End Try
    End Function
#End Region

#Region "Métodos para o Esquema de Dados do Visão da Fonte de Dados"

    ''' <summary>
    ''' Adds a DataRelation named child_parent_FK from the parent table's key column to the child
    ''' table's column. For example, parent Cliente and child Fatos give Fatos_Cliente_FK. Both
    ''' tables and both columns must already be in objDataSet.
    ''' </summary>
    Private Function AddDataTableRelation(ByVal objDataSet As DataSet,
        ByVal strParentTableName As String, _
        ByVal strParentTableKey As String, _
        ByVal strChildTableName As String, _
        ByVal strChildTableKey As String) As DataSet

        Dim amo As AmoException
        Try

            objDataSet.Relations.Add(strChildTableName & "_" & strParentTableName & "_FK", _
                objDataSet.Tables(strParentTableName).Columns(strParentTableKey), _
                objDataSet.Tables(strChildTableName).Columns(strChildTableKey))

            Return objDataSet
        Catch amo
            If Command() <> "" Then
                frmPrincipal.grava_log("*** Erro ao criar o Esquema de Dados " & amo.Message, "")
            Else
                Throw New Exception("Ocorreu um erro ao criar o Esquema de Dados - " & amo.Message)
            End If
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Builds the DataSet that becomes the data source view schema. The fact table is added first,
    ''' then one table per dimension entry; then every table's columns are read from SQL Server, and
    ''' finally each dimension table is related to the fact table. AdicionaColuna looks tables up by
    ''' their prefixed names, so the fact and dimension tables must already exist in the database
    ''' behind strCnn.
    ''' </summary>
    Public Function CriaEsquema(ByVal nmEsquema As String, ByVal instFonteDados As DataSource, ByVal strCnn As String, ByVal NmTabelaFatos As String, ByVal lstDimensao As List(Of String)) As Data.DataSet
        Dim dsEsquema As New DataSet()
        Dim amo As AmoException
        Try
            Dim cnnBancoDados As Object = New SqlClient.SqlConnection(strCnn)

            dsEsquema.DataSetName = nmEsquema
            dsEsquema = AdicionaTabela(dsEsquema, cnnBancoDados, NmTabelaFatos, NmTabelaFatos)

            For Each Dim1 As String In lstDimensao
                ' A dimension entry is column;name, and the table is named after the second field.
                ' For example, CodCliente;Cliente adds the table Cliente, which AdicionaTabela
                ' then prefixes. An entry with no semicolon uses its only field as the table name.
                Dim arrDimNome() As String = Split(Dim1, ";")
                Dim Dim2 As String = arrDimNome(0)
                If UBound(arrDimNome) > 0 Then
                    Dim2 = arrDimNome(1)
                End If
                dsEsquema = AdicionaTabela(dsEsquema, cnnBancoDados, Dim2, Dim2)
            Next

            dsEsquema = AdicionaColuna(dsEsquema, strCnn, NmTabelaFatos)
            ' AdicionaTabela stored the fact table under its prefixed name, so the relation step
            ' gets that same prefixed name in order to find the fact table and skip it.
            dsEsquema = CriaRelacionamentosTabelas(dsEsquema, "MelleTec_" & NmTabelaFatos)

            Return dsEsquema
        Catch amo
            If Command() <> "" Then
                frmPrincipal.grava_log("*** Erro ao criar o Esquema de Dados " & amo.Message, "")
            Else
                Throw New Exception("Ocorreu um erro ao criar o Esquema de Dados - " & amo.Message)
            End If
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Appends an empty DataTable whose extended properties tell the data source view which dbo
    ''' table it stands for and what caption to show. Its columns are added later by AdicionaColuna.
    ''' </summary>
    Public Function AdicionaTabela(ByVal EsquemaDados As Data.DataSet, ByVal cnnBancoDados As Object, ByVal NmTabela As String, ByVal CapTabela As String) As Data.DataSet
        Dim amo As AmoException
        Try

            Dim dtTabela As New DataTable()
            ' Every schema table gets the "MelleTec_" prefix here. CriaDimensoes strips it off
            ' again, and CriaCubo, CriaAtributoDimensao and PopulaDimensoes add it back, so all of
            ' them must use the same prefix. The table must already exist in SQL Server under this
            ' prefixed name, or AdicionaColuna cannot find its columns.
            NmTabela = "MelleTec_" & NmTabela

            dtTabela.TableName = NmTabela
            dtTabela.ExtendedProperties.Add("TableType", "Table")
            dtTabela.ExtendedProperties.Add("DbSchemaName", "dbo")
            dtTabela.ExtendedProperties.Add("DbTableName", NmTabela)
            dtTabela.ExtendedProperties.Add("FriendlyName", CapTabela)
            EsquemaDados.Tables.Add(dtTabela)
            Return EsquemaDados
        Catch amo
            If Command() <> "" Then
                frmPrincipal.grava_log("*** Erro ao Adicionar Tabela ao  Esquema de Dados " & amo.Message, "")
            Else
                Throw New Exception("Ocorreu um erro Adicionar Tabela ao Esquema de Dados - " & amo.Message)
            End If
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' For each schema table, reads the column names from the syscolumns and sysobjects catalog
    ''' views, matching on the prefixed table name, and adds one DataColumn per name. The columns
    ''' keep DataColumn's default type, String, and use their own name as both caption and database
    ''' column name.
    ''' </summary>
    Public Function AdicionaColuna(ByVal EsquemaDados As DataSet, ByVal strCnn As String, ByVal NmTabelaFatos As String) As DataSet
        Dim amo As AmoException
        Try
            Dim dt As System.Data.DataTableCollection = EsquemaDados.Tables
            Dim dc As DataColumn, nmTabela As String, ds As DataSet
            Dim i As Double = 0, ir As Integer = 0
            Dim nmColuna As String = ""
            Dim daColunas
            For Each dti As DataTable In dt  'nome da tabela
                ds = New DataSet
                dti.Constraints.Clear()
                strQuery = "select b.name from syscolumns b, sysobjects a where a.id = b.id and a.name = @nome"
                daColunas = New SqlClient.SqlDataAdapter(strQuery, strCnn) ' Cria um DataAdapter para capturar os campos da tabela
                ' The table name is passed as a parameter, so names containing quotes or brackets
                ' need no escaping here.
                daColunas.SelectCommand.Parameters.AddWithValue("@nome", dti.TableName)
                daColunas.Fill(ds, "nmColuna")
                For Each dr As DataRow In ds.Tables(0).Rows
                    dc = New DataColumn(dr.Item(0).ToString)
                    dc.ColumnName = dr.Item(0).ToString
                    dc.ExtendedProperties.Add("FriendlyName", dc.ColumnName)
                    dc.ExtendedProperties.Add("DbColumnName", dc.ColumnName)
                    EsquemaDados.Tables.Item(dti.TableName).Columns.Add(dc)
                Next
                ' The first column returned for the table becomes its only primary key, and
                ' CriaRelacionamentosTabelas, CriaDimensoes and CriaCubo all treat column 0 as the
                ' key. A table that has no columns in SQL Server makes Columns.Item(0) throw; that
                ' exception is not an AmoException, so it reaches the caller.
                Dim dcx As DataColumn = EsquemaDados.Tables.Item(dti.TableName).Columns.Item(0)
                '------ SOMENTE A PRIMEIRA COLUNA (CHAVE PRIMÁRIA)
                EsquemaDados.Tables(dti.TableName).PrimaryKey = New DataColumn() {dcx}
            Next
            dt = Nothing
            Return EsquemaDados
        Catch amo
            If Command() <> "" Then
                frmPrincipal.grava_log("*** Erro ao Adicionar Coluna à Tabela do  Esquema de Dados " & amo.Message, "")
            Else
                Throw New Exception("Ocorreu um erro Adicionar  Coluna à Tabela Esquema de Dados - " & amo.Message)
            End If
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Relates each dimension table to the fact table, whose name here must include the prefix. The
    ''' dimension's first column is the parent and the fact column with the same name is the child,
    ''' and no constraints are created. For example, table Cliente keyed on CodCliente gives the
    ''' relation Fatos-Cliente from Cliente.CodCliente to Fatos.CodCliente, with all names prefixed.
    ''' </summary>
    Public Function CriaRelacionamentosTabelas(ByVal InstEsquema As DataSet, ByVal NmTabelaFatos As String) As DataSet
        Dim DtTabela As DataTable
        Dim amo As AmoException
        Try
            For Each DtTabela In InstEsquema.Tables
                ' The empty inner Catch skips any dimension whose key column is missing from the
                ' fact table, or whose relation cannot be added, and moves on to the next table.
                Try
                    If DtTabela.TableName <> NmTabelaFatos Then
                        InstEsquema.Relations.Add(NmTabelaFatos & "-" & DtTabela.TableName, InstEsquema.Tables(DtTabela.TableName).Columns(0), InstEsquema.Tables(NmTabelaFatos).Columns(InstEsquema.Tables(DtTabela.TableName).Columns(0).ColumnName), False)
                    End If

                Catch
                End Try
            Next
            Return InstEsquema
        Catch amo
            If Command() <> "" Then
                frmPrincipal.grava_log("*** Erro ao criar os Relacionamentos das Tabelas " & amo.Message, "")
            Else
                Throw New Exception("Ocorreu um erro ao criar os Relacionamentos das Tabelas " & amo.Message)
            End If
            Return Nothing
        End Try
    End Function
#End Region
#Region "Métodos para a Visão de Fonte de Dados do Banco de Dados Analysis Services"
    ''' <summary>
    ''' Replaces the data source view of that name, binds it to the data source by name and uses the
    ''' DataSet from CriaEsquema as its schema. The tables, keys and relations built there are
    ''' therefore what the dimensions and the cube can bind to.
    ''' </summary>
    Public Function CriaVisaoFonteDados(ByVal InstBancoDados As Database, ByVal InstFonteDados As DataSource, ByVal InstEsquema As DataSet, ByVal NmVisaoFonteDados As String) As Microsoft.AnalysisServices.DataSourceView
        Dim amo As AmoException
        Try
            ' verifica se a Visão de Fonte de Dados já existe
            Dim TempFonteDados As DataSourceView = InstBancoDados.DataSourceViews.FindByName(NmVisaoFonteDados)
            If TempFonteDados IsNot Nothing Then
                ' Deleta a Visão de Fonte de Dados já existente
                TempFonteDados.Drop()
            End If
            ' cria uma Visão de Fonte de Dados
            TempFonteDados = InstBancoDados.DataSourceViews.Add(NmVisaoFonteDados)
            ' configura as propriedades da Visão de Fonte de Dados
            TempFonteDados.DataSourceID = InstFonteDados.Name
            ' define o Esquema da Visão de Fonte de Dados 
            TempFonteDados.Schema = InstEsquema
            ' Name and ID are both set to NmVisaoFonteDados. CriaDimensoes binds to the view by
            ' Name and CriaCubo binds by ID, so both resolve to this view.
            TempFonteDados.Name = NmVisaoFonteDados
            TempFonteDados.ID = NmVisaoFonteDados
            TempFonteDados.Schema.Locale = System.Globalization.CultureInfo.CurrentCulture
            ' salva a definição da Visão de Fonte de Dados
            TempFonteDados.Update()
            Return TempFonteDados
        Catch amo
            If Command() <> "" Then
                frmPrincipal.grava_log("*** Erro ao criar a Visão da Fonte de Dados " & amo.Message, "")
            Else
                Throw New Exception("Ocorreu um erro ao criar a Visão da Fonte de Dados " & amo.Message)
            End If
            Return Nothing
        End Try
    End Function
#End Region
#Region "Métodos para Dimensões do Banco de Dados Analysis Services"
    ''' <summary>
    ''' Cria objetos do tipo Dimensão para o Cubo
    ''' </summary>
    ''' <param name="InstBancoDados"></param>
    ''' <param name="instEsquema">Objeto que contém a lista das Tabelas e Colunas a serem utilizadas na Criação das Dimensões</param>
    ''' <param name="instVisaoFonteDados"></param>
    ''' <remarks></remarks>
    Public Function CriaDimensoes(ByVal InstBancoDados As Database, ByVal instEsquema As DataSet, ByVal instVisaoFonteDados As DataSourceView, ByVal nmTabelaFatos As String) As List(Of Dimension)
        ' Creates one MOLAP dimension for each schema table other than the fact table. Each has a
        ' single key attribute on the table's first column, is saved to the server, and is
        ' returned in schema order. Here nmTabelaFatos is compared without the prefix, unlike in
        ' CriaRelacionamentosTabelas.
        Dim i As Integer = instEsquema.Tables.Count - 1
        Dim ii As Integer = 0
        Dim amo As AmoException
        Dim TempDimensao As Dimension
        Dim DtTabela As DataTable
        Dim objAtributo As DimensionAttribute
        Try
            Dim lstDimensao As New List(Of Dimension)
            For Each DtTabela In instEsquema.Tables
                ' cria objetos do tipo Dimensão
                If DtTabela.TableName.Replace("MelleTec_", "") <> nmTabelaFatos Then
                    ' Names come without the prefix, e.g. "MelleTec_Cliente" becomes the dimension
                    ' "Cliente". Add fails if that name already exists, so this relies on
                    ' CriaBancoDados having recreated the database.
                    TempDimensao = InstBancoDados.Dimensions.Add(DtTabela.TableName.Replace("MelleTec_", ""))
                    TempDimensao.ID = DtTabela.TableName.Replace("MelleTec_", "")
                    TempDimensao.Name = DtTabela.TableName.Replace("MelleTec_", "")

                    TempDimensao.UnknownMember = UnknownMemberBehavior.Visible
                    ' Define a Fonte de Dados "Binding" a Visão de Fonte 
                    TempDimensao.Source = New DataSourceViewBinding(instVisaoFonteDados.Name)
                    TempDimensao.StorageMode = DimensionStorageMode.Molap
                    ' adiciona atributo
                    objAtributo = New DimensionAttribute
                    objAtributo.Usage = AttributeUsage.Key
                    objAtributo.Name = DtTabela.TableName.Replace("MelleTec_", "")
                    ' The key binds to the prefixed schema table and its first column, which is
                    ' the column PopulaDimensoes fills with distinct values.
                    objAtributo.KeyColumns.Add(DtTabela.TableName, instEsquema.Tables(DtTabela.TableName).Columns(0).ColumnName)
                    TempDimensao.Attributes.Add(objAtributo)
                    ' salva a definição da Dimensão 
                    TempDimensao.Update()
                    lstDimensao.Add(TempDimensao)
                End If
            Next
            Return lstDimensao
        Catch amo
            If Command() <> "" Then
                frmPrincipal.grava_log("*** Erro ao criar as Dimensões " & amo.Message, "")
            Else
                Throw New Exception("Ocorreu um erro ao criar as Dimensões " & amo.Message)
            End If
            Return Nothing
        End Try
    End Function
#End Region
#Region "Métodos para Cubos do Banco de Dados Analysis Services"
    ''' <summary>
    ''' Replaces the cube named nmCubo with one MOLAP cube bound to the data source view. It gets
    ''' one measure group named after the fact table, one measure per lstMedida entry, every
    ''' dimension in the database, and one partition that reads the prefixed fact table.
    ''' </summary>
    Public Function CriaCubo(ByVal instBancoDados As Database, ByVal instFonteDados As DataSource, ByVal instVisaoFonteDados As DataSourceView, ByVal instEsquema As DataSet, ByVal nmCubo As String, ByVal nmTabelaFatos As String, ByVal lstMedida As List(Of String), ByVal Dimensoes As List(Of Dimension)) As Cube
        Dim i As Integer = 0, txtMedida As String, Dim1 As Dimension
        Dim amo As AmoException
        Dim Medida As New Measure, MeasureDataType
        Dim Grupomedidas As New MeasureGroup, InstAtributo As MeasureGroupAttribute
        Dim DimensaoCubo As RegularMeasureGroupDimension
        Dim Particao As New Partition
        Dim InstCubo As Cube

        ' Removendo possível cubo já existente com o mesmo nome
        InstCubo = instBancoDados.Cubes.FindByName(nmCubo)

        If InstCubo IsNot Nothing Then
            InstCubo.Drop()
        End If
        Dim arrMedidaNome() As String
        Try
            InstCubo = instBancoDados.Cubes.Add(nmCubo)
            InstCubo.Source = New DataSourceViewBinding(instVisaoFonteDados.ID)
            InstCubo.StorageMode = StorageMode.Molap
            InstCubo.ID = nmCubo

            Grupomedidas = InstCubo.MeasureGroups.FindByName(nmTabelaFatos)
            If Grupomedidas IsNot Nothing Then
                Grupomedidas.Drop()
            End If
            '  Criando o Grupo de Dados
            Grupomedidas = InstCubo.MeasureGroups.Add(nmTabelaFatos)
            Grupomedidas.StorageMode = StorageMode.Molap
            Grupomedidas.ProcessingMode = ProcessingMode.Regular
            Grupomedidas.Type = MeasureGroupType.Sales
            For Each txtMedida In lstMedida
                ' A measure entry is column;name and needs both fields. The first field is the
                ' fact column and the second is the measure name. A name equal to Monetario in any
                ' letter case gives a Currency source with format #.##0.00, and any other name
                ' gives Integer. For example, Valor;Monetario makes a Currency measure on column
                ' Valor, and Qtd;Quantidade makes an Integer measure on column Qtd.
                arrMedidaNome = Split(txtMedida, ";")
                Medida = Grupomedidas.Measures.Add(arrMedidaNome(1))
                If UBound(arrMedidaNome) > 0 Then
                    If arrMedidaNome(1).ToUpper = "Monetario".ToUpper Then
                        MeasureDataType = Microsoft.AnalysisServices.MeasureDataType.Currency
                        Medida.FormatString = "#.##0.00"
                    Else
                        MeasureDataType = Microsoft.AnalysisServices.MeasureDataType.Integer
                    End If
                Else
                    MeasureDataType = Microsoft.AnalysisServices.MeasureDataType.Integer
                End If
                Medida.Source = New DataItem("MelleTec_" & nmTabelaFatos, arrMedidaNome(0), MeasureDataType)
            Next
            Dim Dimension1 As Dimension
            ' Each dimension is linked to the measure group through a granularity attribute
            ' referenced by the dimension ID. CriaDimensoes set that ID to the same unprefixed
            ' table name it gave the key attribute.
            For Each Dimension1 In instBancoDados.Dimensions
                InstCubo.Dimensions.Add(Dimension1.ID)
                ' criando o Relacionamento
                DimensaoCubo = _
                New Microsoft.AnalysisServices.RegularMeasureGroupDimension(Dimension1.ID)
                Grupomedidas.Dimensions.Add(DimensaoCubo)
                InstAtributo = DimensaoCubo.Attributes.Add(Dimension1.ID)
                InstAtributo.Type = MeasureGroupAttributeType.Granularity
                ' The granularity key is the fact column that has the same name as the dimension
                ' table's first column, read from the view schema. For example, dimension Cliente
                ' keyed on CodCliente joins on the fact table's CodCliente, so that column must
                ' exist in the fact table.
                InstAtributo.KeyColumns.Add(CriaAtributoDimensao(instEsquema, instVisaoFonteDados, nmTabelaFatos, instVisaoFonteDados.Schema.Tables("MelleTec_" & Dimension1.Name).Columns(0).ColumnName))
            Next
            'Criando a Partição
            Particao = Grupomedidas.Partitions.Add(nmTabelaFatos)
            ' The partition reads the prefixed dbo fact table directly through the data source, by
            ' name, rather than through the view.
            Particao.Source = New TableBinding(instFonteDados.Name, "dbo", "MelleTec_" & nmTabelaFatos)
            Particao.ProcessingMode = ProcessingMode.Regular
            Particao.StorageMode = StorageMode.Molap
            ' ExpandFull sends the cube together with its measure group, measures, dimensions and
            ' partition in one update. None of the objects added above is saved to the server
            ' before this call.
            InstCubo.Update(UpdateOptions.ExpandFull)
            Return InstCubo
        Catch amo
            If Command() <> "" Then
                frmPrincipal.grava_log("*** Erro ao criar o Cubo " & amo.Message, "")
            Else
                Throw New Exception("Ocorreu um erro ao criar o Cubo " & amo.Message)
            End If
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Builds the DataItem for a fact column, typed by passing the column's DataType from the view
    ''' schema through OleDbTypeConverter. When the name of the converted type contains DATE, the
    ''' DataItem is created without an explicit type.
    ''' </summary>
    Public Function CriaAtributoDimensao(ByVal instEsquema As DataSet, ByVal instVisaoFonteDados As DataSourceView, ByVal NmTabelaFatos As String, ByVal NmColuna As String) As DataItem
        Dim amo As AmoException
        Try
            If OleDbTypeConverter.GetRestrictedOleDbType(instVisaoFonteDados.Schema.Tables("MelleTec_" & NmTabelaFatos).Columns(NmColuna).DataType()).ToString.ToUpper.IndexOf("DATE") > -1 Then
                Return New DataItem("MelleTec_" & NmTabelaFatos, NmColuna)
            Else
                Return New DataItem("MelleTec_" & NmTabelaFatos, NmColuna, OleDbTypeConverter.GetRestrictedOleDbType(instVisaoFonteDados.Schema.Tables("MelleTec_" & NmTabelaFatos).Columns(NmColuna).DataType()))
            End If
        Catch amo
            If Command() <> "" Then
                frmPrincipal.grava_log("*** Erro ao criar o Aributo " & amo.Message, "")
            Else
                Throw New Exception("Ocorreu um erro ao criar o Atributo " & amo.Message)
            End If
            Return Nothing
        End Try
    End Function
#End Region
    ''' <summary>
    ''' Tells whether Nome is the column field of any dimension or measure entry, checking
    ''' dimensions first. The comparison is trimmed and case-insensitive and looks only at the part
    ''' before the first semicolon. For example, " codcliente" matches CodCliente;Cliente, but
    ''' Cliente does not.
    ''' </summary>
    Public Function EstaNaLista(ByVal Nome As String, ByVal LstDimensao As List(Of String), ByVal LstMedida As List(Of String)) As Boolean
        Dim r As Boolean = False
        For i As Integer = 0 To LstDimensao.Count - 1 'PESQUISA NA LISTA DE DIMENSÕES
            Dim x As String = LstDimensao(i)
            If x.Split(";")(0).Trim.ToUpper = Nome.Trim.ToUpper Then
                Return True
            End If
        Next
        For i As Integer = 0 To LstMedida.Count - 1 'PESQUISA NA LISTA DE MEDIDAS
            Dim x As String = LstMedida(i)
            If x.Split(";")(0).Trim.ToUpper = Nome.Trim.ToUpper Then
                r = True
                Exit For
            End If
        Next
        Return r
    End Function
    ''' <summary>
    ''' Recreates the SQL Server fact table from Dt, keeping only the columns named in the dimension
    ''' or measure lists. It drops the table, runs a CREATE TABLE built from those columns' .NET
    ''' type names, then bulk copies the rows. It returns the unprefixed name Fatos on success, or
    ''' an empty string when the error was only logged.
    ''' </summary>
    Public Function PopulaFatos(ByVal Dt As DataTable, ByVal strCnnDest As String, ByVal LstDimensao As List(Of String), ByVal LstMedida As List(Of String)) As String
        Dim ListaCampos As List(Of String) = New List(Of String), ListaTipo As List(Of String) = New List(Of String)
        Dim cmdDest As SqlCommand, bulk As SqlBulkCopy, cnnDest As SqlConnection
        Try
            Dim j As Short
            cnnDest = New SqlConnection(strCnnDest)
            cmdDest = New SqlCommand
            cnnDest.Open()
            Dim colDt As DataColumn
            ' Columns are kept in Dt's order, and ListaTipo is filled in step with ListaCampos, so
            ' index j describes the same column in both lists.
            For Each colDt In Dt.Columns
                If EstaNaLista(colDt.ColumnName, LstDimensao, LstMedida) Then
                    ListaCampos.Add(colDt.ColumnName)
                    ListaTipo.Add(colDt.DataType.Name)
                End If
            Next
            ' The fact table is always MelleTec_Fatos. It is dropped first so each run recreates it
            ' with the current columns. The returned "Fatos" is this name without the prefix.
            strSentenca = "IF OBJECT_ID('MelleTec_Fatos','U') IS NOT NULL   DROP TABLE MelleTec_Fatos"
            cmdDest = New SqlCommand(strSentenca, cnnDest)
            cmdDest.ExecuteNonQuery()
            bulk = New SqlBulkCopy(cnnDest)
            ' For kept columns Valor as Double and Nome as String, the finished statement ends "(
            ' [Valor] [Float],[Nome] [Varchar](255))" once the replacements below have run.
            strSentenca = "CREATE TABLE [dbo].[MelleTec_Fatos]( "
            For j = 0 To ListaCampos.Count - 1
                ' Mappings are by name and cover only the kept columns, so any other columns in Dt
                ' are not copied.
                bulk.ColumnMappings.Add(ListaCampos.Item(j).Trim, ListaCampos.Item(j).Trim)
                strSentenca &= "[" & ListaCampos.Item(j).Trim.Replace("]", "]]") & "] [" & ListaTipo.Item(j).Trim & "]"
                If ListaTipo.Item(j).IndexOf("String") > -1 Then strSentenca &= "(255)"
                If j < ListaCampos.Count - 1 Then strSentenca &= "," Else strSentenca &= ")"
            Next
            ' .NET type names are turned into SQL types after the whole statement is built. String
            ' becomes Varchar(255), Double becomes Float, Int32 becomes Int, Int64 becomes BigInt
            ' and Single becomes Real. Example: a Double column "Valor" ends as "[Valor] [Float]". Any other type name
            ' passes through as written, so it must also be a valid SQL Server type name.
            strSentenca = strSentenca.Replace("[String]", "[Varchar]").Replace("[Double]", "[Float]").Replace("[Int32]", "Int").Replace("[Int64]", "BigInt").Replace("[Single]", "Real")
            cmdDest = New SqlCommand(strSentenca, cnnDest)
            cmdDest.ExecuteNonQuery()
            ' A timeout of 0 lets the bulk copy run with no time limit.
            bulk.BulkCopyTimeout = 0
            bulk.DestinationTableName = "MelleTec_Fatos"
            Try
                ' A failed bulk copy is reported here and then fails the method as any other
                ' error does.
                bulk.WriteToServer(Dt)
            Catch ex As Exception
                If Command() <> "" Then
                    frmPrincipal.grava_log("Erro ao gerar tabela: " & ex.Message, "")
                Else
                    MsgBox(ex.Message)
                End If
                Throw
            End Try
            Return "Fatos"
        Catch ex As Exception
            If Command() <> "" Then
                frmPrincipal.grava_log("Popula fatos, erro: " & ex.Message, "")
            Else
                Throw New Exception("Popula fatos, Ocorreu um erro    " & ex.Message)
            End If
            Return ""
        Finally
            ' The connection is closed on every path, including after the rethrow above.
            If cnnDest IsNot Nothing Then cnnDest.Close()
        End Try
    End Function


    ''' <summary>
    ''' Rebuilds one SQL Server table per dimension entry from the fact table, all over a single
    ''' connection; each entry is column;name and needs both fields. Unlike most methods here, it
    ''' catches every exception type, then logs or rethrows in the same way as the others.
    ''' </summary>
    Public Sub PopulaDimensoes(ByVal strCnn As String, ByVal nmTabelaFatos As String, ByVal lstDimensao As List(Of String))
        If Command() <> "" Then
            frmPrincipal.grava_log("...Conectando OLTP " & strCnn, "")
        End If
        Dim cnnOLTP As SqlClient.SqlConnection = Nothing
        Try ' para não dar erro na duplicidade de atributos   

            Dim arrDim() As String
            cnnOLTP = New SqlClient.SqlConnection(strCnn)
            Dim cmOLTP As New SqlClient.SqlCommand
            If cnnOLTP.State = ConnectionState.Closed Then cnnOLTP.Open()
            Dim Dim1 As String
            For Each Dim1 In lstDimensao
                arrDim = Split(Dim1, ";")
                If Command() <> "" Then
                    frmPrincipal.grava_log("... populando dimensão: " & arrDim(1), "")
                End If
                cmOLTP = New SqlClient.SqlCommand
                Dim nmTabelaDim As String = NomeSql("MelleTec_" & arrDim(1))
                ' OBJECT_ID receives the bracketed name inside a string literal, so any single
                ' quotes are doubled as well as the closing brackets.
                strQuery = "IF OBJECT_ID('" & nmTabelaDim.Replace("'", "''") & "','U') IS NOT NULL   DROP TABLE " & nmTabelaDim
                cmOLTP = New SqlClient.SqlCommand(strQuery, cnnOLTP)
                cmOLTP.ExecuteNonQuery()
                ' Each dimension table holds the distinct values of its column from the fact
                ' table. For example, "CodCliente;Cliente" yields MelleTec_Cliente with one row per
                ' CodCliente value. SELECT INTO creates the table, which is why it is dropped
                ' first, and it needs PopulaFatos to have run.
                strQuery = " select distinct " & NomeSql(arrDim(0).Trim) & " into " & nmTabelaDim & " from " & NomeSql("MelleTec_" & nmTabelaFatos)
                cmOLTP = New SqlClient.SqlCommand(strQuery, cnnOLTP)
                cmOLTP.ExecuteNonQuery()
            Next
        Catch ex As Exception
            If Command() <> "" Then
                frmPrincipal.grava_log("Ocorreu um erro ao popular dimensões: " & ex.Message, "")
            Else
                Throw New Exception("Ocorreu um erro ao popular as Dimensões " & ex.Message)
            End If
        Finally
            If cnnOLTP IsNot Nothing Then cnnOLTP.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Quotes an identifier for T-SQL by wrapping it in brackets and doubling each closing bracket.
    ''' For example, Valor]X becomes [Valor]]X].
    ''' </summary>
    Private Function NomeSql(ByVal nome As String) As String
        Return "[" & nome.Replace("]", "]]") & "]"
    End Function

    ''' <summary>
    ''' A full process of the database reads every dimension and cube from the relational tables.
    ''' Those tables from PopulaFatos and PopulaDimensoes must therefore still exist, which means
    ''' DeletaAuxiliares has to run after this.
    ''' </summary>
    Public Sub ProcessaCubo(ByVal instBancoDados As Database)
        Dim amo As AmoException
        Try
            ' processa o Banco de dados
            instBancoDados.Process(ProcessType.ProcessFull)
        Catch amo
            If Command() <> "" Then
                frmPrincipal.grava_log("*** Erro ao processar o Banco de Dados " & amo.Message, "")
            Else
                Throw New Exception("Ocorreu um erro ao processar o Banco de Dados " & amo.Message)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Drops from SQL Server every table named in the schema DataSet, meaning the prefixed fact and
    ''' dimension tables, each one only if it exists. Only AmoException is caught, so a SQL error
    ''' reaches the caller, and the Finally still closes the connection.
    ''' </summary>
    Public Sub DeletaAuxiliares(ByVal instEsquema As DataSet, ByVal strCnnDest As String)
        Dim i As Integer = 0
        Dim amo As AmoException
        Dim cnnDest As SqlConnection
        Dim cmdDest As SqlCommand
        Try
            Dim dt As DataTable
            cnnDest = New SqlConnection(strCnnDest)
            cmdDest = New SqlCommand
            cnnDest.Open()
            For Each dt In instEsquema.Tables
                Dim nmTabelaAux As String = NomeSql(dt.TableName)
                strSentenca = "IF OBJECT_ID('" & nmTabelaAux.Replace("'", "''") & "','U') IS NOT NULL   DROP TABLE " & nmTabelaAux
                cmdDest = New SqlCommand(strSentenca, cnnDest)
                cmdDest.ExecuteNonQuery()
            Next
        Catch amo
            If Command() <> "" Then
                frmPrincipal.grava_log("*** Erro ao Deletar as Tabelas Auxiliares " & amo.Message, "")
            Else
                Throw New Exception("Ocorreu um erro ao Deletar as Tabelas Auxiliares " & amo.Message)
            End If
        Finally
            If cnnDest IsNot Nothing Then cnnDest.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Opens its own connection using the same connection string as ConectaSSAS, finds the database
    ''' by name and the cube by NmCubo, and returns the cube's last processing time formatted as
    ''' yyyy-MM-dd HH:mm:ss. When an AMO error is only logged, control leaves the Catch with no
    ''' Return, so the function yields Nothing.
    ''' </summary>
    Public Function DadosDoCubo(ByVal NmServidor As String, ByVal NmProvider As String, ByVal NmBancoDados As String, ByVal NmCubo As String) As String
        Dim amo As AmoException
        Dim instServidor As New Server
        Try
            Dim strCnnOLAP As String = "Data Source=" & NmServidor & ";Provider=" & NmProvider & "; Integrated Security=SSPI;Persist Security Info=False;"
            If instServidor.Connected Then
                instServidor.Disconnect()
            Else
                instServidor.Connect(strCnnOLAP)
            End If

            Dim instBancoDados As Microsoft.AnalysisServices.Database
            instBancoDados = instServidor.Databases.GetByName(NmBancoDados)


            Dim instCubo As Microsoft.AnalysisServices.Cube
            instCubo = instBancoDados.Cubes(NmCubo)

            Return instCubo.LastProcessed.ToString("yyyy-MM-dd HH:mm:ss")

        Catch amo
            If Command() <> "" Then
                frmPrincipal.grava_log("*** Erro ao Recuperar Dados do Cubo " & amo.Message, "")
            Else
                Throw New Exception("Erro ao Recuperar Dados do Cubo " & amo.Message)
            End If
        Finally
            ' This method owns the server object, so it disconnects and disposes it on every path.
            If instServidor.Connected Then instServidor.Disconnect()
            instServidor.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Writes the local cube file Caminho\&lt;cube name&gt;.cube from the server cube by running an
    ''' ADOMD CREATE GLOBAL CUBE statement. The statement lists every measure of the first measure
    ''' group and every cube dimension. The AMO server, database and cube are disconnected and
    ''' disposed before the statement runs, so the caller must not use them afterwards. Returns True
    ''' on success; on failure it waits five seconds, shows btnGeraArquivoCubo again and returns
    ''' False.
    ''' </summary>
    Public Function GeraArquivoCubo(ByVal InstServidor As Server, ByVal InstBancoDados As Microsoft.AnalysisServices.Database, ByVal InstCubo As Cube, ByVal Caminho As String) As Boolean
        Dim igj As Integer, cnnCubo As AdomdClient.AdomdConnection, cmCubo As AdomdClient.AdomdCommand, ii As Integer, sStrCnn As String
        Try
            'Monta o comando para geração do arquivo.
            If System.IO.File.Exists(Caminho & "\" & InstCubo.Name & ".cube") Then
                System.IO.File.Delete(Caminho & "\" & InstCubo.Name & ".cube")
            End If

            strSentenca = "create global cube " & InstCubo.Name & " storage '" & Caminho & "\" & InstCubo.Name & ".cube'"

            strSentenca &= " from [" & InstCubo.Name & "]"

            Dim MeasGroup As MeasureGroup = InstCubo.MeasureGroups(0)
            ' For cube Vendas with measures Qtd and Valor and dimension Cliente, the text becomes
            ' "create global cube Vendas storage 'Caminho\Vendas.cube' from [Vendas] (measure
            ' [Vendas].[Qtd],  measure [Vendas].[Valor], dimension [Vendas].[Cliente])". The
            ' measure group needs at least one measure, because Measures(0) is read directly.
            strSentenca &= " (measure [" & InstCubo.Name & "].[" & MeasGroup.Measures(0).Name & "]"
            For igj = 1 To MeasGroup.Measures.Count - 1
                strSentenca &= ",  measure [" & InstCubo.Name & "].[" & MeasGroup.Measures(igj).Name & "]"
            Next
            For ii = 0 To InstCubo.Dimensions.Count - 1
                strSentenca &= ", dimension [" & InstCubo.Name & "].[" & InstCubo.Dimensions(ii).Name & "]"
            Next
            strSentenca &= ")"

            sStrCnn = ""
            cnnCubo = New AdomdClient.AdomdConnection
            cmCubo = New AdomdClient.AdomdCommand
            ' The ADOMD connection reaches the same server and database by name and sets no other
            ' connection options.
            sStrCnn = "Data Source=" & InstServidor.Name & ";"
            sStrCnn &= "Initial Catalog=" & InstBancoDados.Name & ";"

            cnnCubo.ConnectionString = sStrCnn

            ' The AMO session is closed before the ADOMD connection opens, so these objects are
            ' already disposed even if a later step fails.
            InstServidor.Disconnect()

            InstServidor.Dispose()
            InstBancoDados.Dispose()
            InstCubo.Dispose()

            cnnCubo.Open()
            cmCubo.CommandText = strSentenca
            cmCubo.Connection = cnnCubo
            cmCubo.ExecuteNonQuery()

            If Trim(Command()) <> "" Then
                frmPrincipal.grava_log("Arquivo do Cubo Gerado com Sucesso em " & frmPrincipal.txbDiretorioArquivo.Text, "")
            Else
                MessageBox.Show("Arquivo do Cubo Gerado com Sucesso em " & frmPrincipal.txbDiretorioArquivo.Text)
            End If
            Return True
        Catch ex As Exception
            If Command() <> "" Then
                frmPrincipal.grava_log("*** Erro ao gerar o arquivo cubo, tente novamente em alguns segundos." & ex.ToString, "")
            Else
                MsgBox("Ocorreu um erro ao gerar o arquivo do cubo, tente novamente em alguns segundos, somente no botão: Criar Cubo - " & ex.Message)
            End If
            System.Threading.Thread.Sleep(5000)
            ' GoTo fim leaves the handler after the Finally has run, so every failure ends at the
            ' label that restores the button and returns False. The success path returns True
            ' before it reaches that label.
            GoTo fim
        Finally
            If cnnCubo IsNot Nothing Then cnnCubo.Dispose()
        End Try
fim:    frmPrincipal.btnGeraArquivoCubo.Visible = True
        Return False
    End Function
End Class
