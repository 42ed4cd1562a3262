' Builds an Analysis Services multidimensional cube from a table of data, through Analysis
' Management Objects (AMO) on the cube side and SqlClient on the relational side. PopulaFatos and
' PopulaDimensoes first write prefixed helper tables into SQL Server: one fact table plus one
' table of distinct values for each dimension column. The AMO methods then pass their results
' along a chain: server, database, data source, schema DataSet, data source view, dimensions,
' cube, calculated members, processing, and optionally an offline .cube file. Most methods check
' for command-line arguments to choose how to report an error. With arguments they write to the
' form's log and return Nothing, False or "". Without arguments they throw a new exception that
' carries the original message.
Imports Microsoft.AnalysisServices
Imports System.Data.SqlClient


Public Class ObjetosOLAP

    ''' <summary>
    ''' Shared scratch fields. Each method that builds SQL overwrites them, so after a call they
    ''' hold only the most recent statement or adapter.
    ''' </summary>
    Public strQuery, strSentenca As String
    Public DaOLTP As SqlDataAdapter

    ''' <summary>
    ''' Returns a Server connected with Windows integrated security to NmServidor through provider
    ''' NmProvider. On failure it returns Nothing in command-line mode and throws otherwise.
    ''' </summary>
    Public Function ConectaSSAS(ByVal NmServidor As String, ByVal NmProvider As String) As Server

        Try

            Dim instServidor As New Server
            Dim strConexao As String
            Dim FlgIntegrada As String = "Integrated Security=SSPI;Persist Security Info=False;"
            ' Example: server "srv" and provider "P" give "Data Source=srv;Provider=P; Integrated
            ' Security=SSPI;Persist Security Info=False;".
            strConexao = "Data Source=" & NmServidor & ";" & "Provider=" & NmProvider & "; " & FlgIntegrada

            ' The Server was just created and is not yet connected, so execution goes to the
            ' Connect branch.
            If instServidor.Connected Then
                instServidor.Disconnect()
            Else
                instServidor.Connect(strConexao)
            End If
            ' When the program was started with arguments, which is batch use, progress and errors
            ' go to the form's log instead of to exceptions or dialogs.
            If Microsoft.VisualBasic.Command() <> "" Then
                FrmPrincipal.grava_log("-- Olap conectado em: " & strConexao, "")
            End If

            Return instServidor

        Catch ex As Exception

            If Microsoft.VisualBasic.Command() <> "" Then
                FrmPrincipal.grava_log("*** Erro ao conectar ao Analysis Services " & ex.Message, "")
            Else
                Throw New Exception("Ocorreu um erro ao conectar ao Analysis Services -  " & ex.Message)
            End If

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Drops any database named NmBancoDados and creates a new, empty one in its place.
    ''' CriaDimensoes and CriaCubo add their objects without checking for earlier ones, so they rely
    ''' on this empty database.
    ''' </summary>
    Public Function CriaBancoDados(ByVal InstServidor As Server, ByVal NmBancoDados As String) As Database
        Try
            Dim instBancoDados As New Database
            instBancoDados = InstServidor.Databases.FindByName(NmBancoDados)
            If Not instBancoDados Is Nothing Then
                instBancoDados.Drop()
            End If
            ' GetNewName returns a name that is free in the collection. After the drop above, that
            ' is normally NmBancoDados itself.
            instBancoDados = InstServidor.Databases.Add(InstServidor.Databases.GetNewName(NmBancoDados))
            instBancoDados.Update()
            instBancoDados.CompatibilityLevel = InstServidor.DefaultCompatibilityLevel


            Return instBancoDados
        Catch ex As Exception
            If Microsoft.VisualBasic.Command() <> "" Then
                FrmPrincipal.grava_log("*** Erro ao criar o Banco de Dados " & ex.Message, "")
            Else
                Throw New Exception("Ocorreu um erro ao criar o Banco de Dados - " & ex.Message)
            End If

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Recreates the relational data source of the cube database, pointing at the SQL Server
    ''' database described by strCnn.
    ''' </summary>
    Public Function CriaFonteDados(ByVal InstServidor As Server, ByVal InstBancoDados As Database, ByVal strCnn As String, ByVal NmDataSource As String, ByVal providerOLTP As String) As DataSource

        Try
            Dim instFonteDados As DataSource
            instFonteDados = InstBancoDados.DataSources.FindByName(InstServidor.Databases.GetNewName(NmDataSource))
            If Not instFonteDados Is Nothing Then
                instFonteDados.Drop()
            End If
            instFonteDados = InstBancoDados.DataSources.Add(InstServidor.Databases.GetNewName(NmDataSource))

            ' Example: providerOLTP "P" and strCnn "Data Source=srv;Initial Catalog=db" give
            ' "Provider=P;Data Source=srv;Initial Catalog=db".
            instFonteDados.ConnectionString = "Provider=" & providerOLTP & ";" & strCnn

            ' The Analysis Services service account connects to the relational source. That
            ' account therefore needs read access to the helper tables when the cube is processed.
            instFonteDados.ImpersonationInfo = New ImpersonationInfo(ImpersonationMode.ImpersonateServiceAccount)
            instFonteDados.Update()


            Return instFonteDados
        Catch ex As Exception
            If Microsoft.VisualBasic.Command() <> "" Then
                FrmPrincipal.grava_log("*** Erro ao criar a Fonte de Dados " & ex.Message, "")
            Else
                Throw New Exception("Ocorreu um erro ao criar a Fonte de Dados " & ex.Message)
            End If

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Adds a relation named "&lt;child&gt;_&lt;parent&gt;_FK" from the parent key column to the
    ''' child key column. The Relations.Add overload used here also creates the matching
    ''' constraints.
    ''' </summary>
    Private Function AddDataTableRelation(objDataSet As DataSet, strParentTableName As String, strParentTableKey As String, strChildTableName As String, strChildTableKey As String) As DataSet
        Try

            ' Both tables and both columns must already exist in objDataSet; otherwise the lookup
            ' fails and the error is reported in the usual way.
            objDataSet.Relations.Add( _
                strChildTableName & "_" & strParentTableName & "_FK", _
                objDataSet.Tables(strParentTableName).Columns(strParentTableKey), _
                objDataSet.Tables(strChildTableName).Columns(strChildTableKey))

            Return objDataSet
        Catch ex As Exception
            If Microsoft.VisualBasic.Command() <> "" Then
                FrmPrincipal.grava_log("*** Erro ao criar o Esquema de Dados " & ex.Message, "")
            Else
                Throw New Exception("Ocorreu um erro ao criar o Esquema de Dados - " & ex.Message)
            End If

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Builds the schema DataSet that becomes the data source view. The fact table comes first,
    ''' then one table per dimension entry; columns are read from SQL Server, and the fact table is
    ''' then related to each dimension. lstDimensao uses the same "column;caption" entries as
    ''' PopulaDimensoes.
    ''' </summary>
    Public Function CriaEsquema(ByVal nmEsquema As String, ByVal instFonteDados As DataSource, ByVal strCnn As String, ByVal NmTabelaFatos As String, ByVal lstDimensao As List(Of String), ByVal flgTabelaFixa As Boolean) As DataSet

        Dim EsquemaDados As New DataSet

        Try

            Dim cnnBancoDados As New SqlClient.SqlConnection(strCnn)
            Dim strTabelaAt As String()
            Dim strTabela As String
            Dim lndimensao As String

            EsquemaDados.DataSetName = nmEsquema

            ' The fact table is added first, so it is table 0 in the schema. flgTabelaFixa decides
            ' whether its name gets the prefix.
            EsquemaDados = AdicionaTabela(EsquemaDados, cnnBancoDados, NmTabelaFatos, NmTabelaFatos, flgTabelaFixa)

            For Each lndimensao In lstDimensao
                ' A dimension entry is "column;caption". Without a caption the column name is
                ' used. Example: "Cliente;Clientes" gives table MelleTec_Cliente with friendly name
                ' Clientes.
                strTabelaAt = Split(lndimensao, ";")
                strTabela = strTabelaAt(0)
                If UBound(strTabelaAt) > 0 Then
                    strTabela = strTabelaAt(1)
                End If
                EsquemaDados = AdicionaTabela(EsquemaDados, cnnBancoDados, strTabelaAt(0), strTabela, False)
            Next

            ' Column names are read from the server for every schema table, so the MelleTec_ tables
            ' built by PopulaFatos and PopulaDimensoes must already exist in the database reached
            ' by strCnn.
            EsquemaDados = AdicionaColuna(EsquemaDados, strCnn, NmTabelaFatos)

            ' The relation step needs the fact table's exact schema name, so the prefix is added
            ' here exactly as AdicionaTabela added it.
            If flgTabelaFixa = False Then
                EsquemaDados = CriaRelacionamentosTabelas(EsquemaDados, "MelleTec" & "_" & NmTabelaFatos)
            Else
                EsquemaDados = CriaRelacionamentosTabelas(EsquemaDados, NmTabelaFatos)
            End If

            Return EsquemaDados
        Catch ex As Exception
            If Microsoft.VisualBasic.Command() <> "" Then
                FrmPrincipal.grava_log("*** Erro ao criar o Esquema de Dados " & ex.Message, "")
            Else
                Throw New Exception("Ocorreu um erro ao criar o Esquema de Dados - " & ex.Message)
            End If

            Return Nothing

        End Try
    End Function

    ''' <summary>
    ''' Adds an empty DataTable that carries the extended properties Analysis Services reads from a
    ''' data source view schema. These include the real database table name and the display name.
    ''' </summary>
    Public Function AdicionaTabela(ByVal EsquemaDados As DataSet, _
                                   ByVal cnnBancoDados As Object,
                                   ByVal NmTabela As String, CapTabela As String, ByVal flgTabelaFixa As Boolean) As DataSet

        Try

            Dim acxTabela As New DataTable

            ' Example: "Vendas" with flgTabelaFixa False becomes "MelleTec_Vendas". With True the
            ' name is kept as given.
            If flgTabelaFixa = False Then
                NmTabela = "MelleTec" & "_" & NmTabela
            Else
                NmTabela = NmTabela
            End If

            acxTabela.TableName = NmTabela
            ' TableType, DbSchemaName, DbTableName and FriendlyName tie the schema table to
            ' dbo.<table> in the source and give it its caption.
            acxTabela.ExtendedProperties.Add("TableType", "Table")
            acxTabela.ExtendedProperties.Add("DbSchemaName", "dbo")
            acxTabela.ExtendedProperties.Add("DbTableName", NmTabela)
            acxTabela.ExtendedProperties.Add("FriendlyName", CapTabela)
            EsquemaDados.Tables.Add(acxTabela)

            Return EsquemaDados

        Catch ex As Exception
            If Microsoft.VisualBasic.Command() <> "" Then
                FrmPrincipal.grava_log("*** Erro ao Adicionar Tabela ao  Esquema de Dados " & ex.Message, "")
            Else
                Throw New Exception("Ocorreu um erro Adicionar Tabela ao Esquema de Dados - " & ex.Message)
            End If

            Return Nothing

        End Try


    End Function

    ''' <summary>
    ''' Fills every schema table with columns named after the real columns of the SQL Server table
    ''' that has the same name. The first column found is then made the table's primary key.
    ''' </summary>
    Public Function AdicionaColuna(ByVal EsquemaDados As DataSet, strCnn As String, ByVal NmTabelaFatos As String) As DataSet

        Try

            Dim acxColuna As DataColumn
            Dim dsColumn As DataSet
            Dim Col As DataRow
            Dim tb As DataTable
            Dim Tbs As DataTableCollection = EsquemaDados.Tables
            Dim dataAdapter As Object

            Dim maxLength As Double = 0
            Dim intColumn As Integer = 0
            Dim strTable As String = ""

            For Each tb In Tbs
                dsColumn = New DataSet
                ' Constraints are cleared before the columns are rebuilt, so the new primary key
                ' is the only constraint left on each table.
                tb.Constraints.Clear()

                ' The table is matched by name only in sysobjects. The parameter keeps the table
                ' name out of the SQL text.
                strQuery = "select b.name from syscolumns b, sysobjects a where a.id = b.id and a.name = @nome"

                dataAdapter = New SqlDataAdapter(strQuery, strCnn)
                dataAdapter.SelectCommand.Parameters.AddWithValue("@nome", tb.TableName)
                dataAdapter.Fill(dsColumn, "nmColuna")


                For Each Col In dsColumn.Tables(0).Rows

                    ' Each column is created from a name alone, so it has the DataColumn default
                    ' type String. The FriendlyName and DbColumnName properties bind it to the
                    ' source column with the same name.
                    acxColuna = New DataColumn(Col(0).ToString)
                    acxColuna.ColumnName = Col(0).ToString()
                    acxColuna.ExtendedProperties.Add("FriendlyName", acxColuna.ColumnName)
                    acxColuna.ExtendedProperties.Add("DbColumnName", acxColuna.ColumnName)
                    EsquemaDados.Tables(tb.TableName).Columns.Add(acxColuna)

                Next
                ' Column 0 becomes the key. For dimension tables made by PopulaDimensoes this is
                ' their only column. A table with no columns on the server makes this lookup fail,
                ' and the whole call fails with it.
                acxColuna = EsquemaDados.Tables(tb.TableName).Columns(0)
                EsquemaDados.Tables(tb.TableName).PrimaryKey = New DataColumn() {acxColuna}

            Next

            Tbs = Nothing
            Return EsquemaDados

        Catch ex As Exception
            If Microsoft.VisualBasic.Command() <> "" Then
                FrmPrincipal.grava_log("*** Erro ao Adicionar Coluna à Tabela do  Esquema de Dados " & ex.Message, "")
            Else
                Throw New Exception("Ocorreu um erro Adicionar  Coluna à Tabela Esquema de Dados - " & ex.Message)
            End If

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' For every table other than the fact table, adds a relation from the table's first column to
    ''' the fact column with the same name. Example: MelleTec_Cliente column Cliente links to the
    ''' fact column Cliente.
    ''' </summary>
    Public Function CriaRelacionamentosTabelas(ByVal InstEsquema As DataSet, ByVal NmTabelaFatos As String) As DataSet
        Try

            Dim tab As DataTable

            For Each tab In InstEsquema.Tables
                ' This inner Try discards failures for a single table, for example when the fact
                ' table has no column with that name, so the remaining tables still get their
                ' relations.
                Try
                    If tab.TableName <> NmTabelaFatos Then
                        ' Example name: fact Vendas and table MelleTec_Cliente give
                        ' "Vendas-MelleTec_Cliente". False means no constraints are created.
                        InstEsquema.Relations.Add(NmTabelaFatos & "-" & tab.TableName, _
                                                  InstEsquema.Tables(tab.TableName).Columns(0), _
                                                  InstEsquema.Tables(NmTabelaFatos).Columns(InstEsquema.Tables(tab.TableName).Columns(0).ColumnName), False)
                    End If

                Catch ex As Exception

                End Try
            Next


            Return InstEsquema

        Catch ex As Exception
            If Microsoft.VisualBasic.Command() <> "" Then
                FrmPrincipal.grava_log("*** Erro ao criar os Relacionamentos das Tabelas " & ex.Message, "")
            Else
                Throw New Exception("Ocorreu um erro ao criar os Relacionamentos das Tabelas " & ex.Message)
            End If

            Return Nothing

        End Try


    End Function

    ''' <summary>
    ''' Recreates the data source view NmVisaoFonteDados over the given data source and sets the
    ''' schema DataSet built by CriaEsquema as its schema.
    ''' </summary>
    Public Function CriaVisaoFonteDados(ByVal InstBancoDados As Database, ByVal InstFonteDados As DataSource, ByVal InstEsquema As DataSet, ByVal NmVisaoFonteDados As String) As DataSourceView

        Try

            Dim instDataSourceView As DataSourceView
            ' Any existing view with this name is dropped first, so repeated runs replace it
            ' instead of failing on a duplicate name.
            instDataSourceView = InstBancoDados.DataSourceViews.FindByName(NmVisaoFonteDados)
            If Not instDataSourceView Is Nothing Then
                instDataSourceView.Drop()
            End If
            instDataSourceView = InstBancoDados.DataSourceViews.Add(NmVisaoFonteDados)

            ' The view is linked to the data source through the data source's Name.
            instDataSourceView.DataSourceID = InstFonteDados.Name
            instDataSourceView.Schema = InstEsquema
            instDataSourceView.Name = NmVisaoFonteDados
            instDataSourceView.ID = NmVisaoFonteDados

            ' The schema locale follows the culture of the machine running the program.
            instDataSourceView.Schema.Locale = System.Globalization.CultureInfo.CurrentCulture

            ' Update sends the view and its schema to the server. Dimensions and the cube bind to
            ' it by name and ID, so it must exist there before they are updated.
            instDataSourceView.Update()

            Return instDataSourceView

        Catch ex As Exception
            If Microsoft.VisualBasic.Command() <> "" Then
                FrmPrincipal.grava_log("*** Erro ao criar a Visão da Fonte de Dados " & ex.Message, "")
            Else
                Throw New Exception("Ocorreu um erro ao criar a Visão da Fonte de Dados " & ex.Message)
            End If

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Creates one MOLAP dimension per schema table other than the fact table. Each dimension has a
    ''' single key attribute built on the table's first column and is saved to the server at once.
    ''' </summary>
    Public Function CriaDimensoes(ByVal InstBancoDados As Database, ByVal instEsquema As DataSet, ByVal instVisaoFonteDados As DataSourceView, ByVal nmTabelaFatos As String) As List(Of Dimension)

        Dim lngTotalDimensoes As Integer = instEsquema.Tables.Count - 1
        Dim intDimCorrente As Integer = 0

        Try

            Dim lstDimensoes As New List(Of Dimension)

            Dim atbDimensao As DimensionAttribute
            'cria as dimensões e a sua chave primária
            Dim dimDimensao As Dimension

            For Each Tabela As DataTable In instEsquema.Tables
                ' The prefix is removed before comparing, so the fact table is skipped whether or
                ' not it carries MelleTec_.
                If Tabela.TableName.Replace("MelleTec" & "_", "") = nmTabelaFatos Then Continue For

                ' Example: table MelleTec_Cliente becomes dimension Cliente. Replace removes every
                ' occurrence of the prefix in the name.
                dimDimensao = InstBancoDados.Dimensions.Add(Tabela.TableName.Replace("MelleTec" & "_", ""))
                ' ID, Name and key attribute name all take the same prefix-free table name.
                ' CriaCubo later uses the dimension ID both for the cube dimension and for the
                ' measure group granularity attribute.
                dimDimensao.ID = Tabela.TableName.Replace("MelleTec" & "_", "")
                dimDimensao.Name = Tabela.TableName.Replace("MelleTec" & "_", "")

                ' Keys with no matching dimension member are shown under a visible unknown member
                ' instead of being left out.
                dimDimensao.UnknownMember = UnknownMemberBehavior.Visible
                dimDimensao.Source = New DataSourceViewBinding(instVisaoFonteDados.Name)
                dimDimensao.StorageMode = DimensionStorageMode.Molap

                ' The key attribute reads its keys from the table's first column. This is the same
                ' column CriaRelacionamentosTabelas related to the fact table.
                atbDimensao = New DimensionAttribute()
                atbDimensao.Usage = AttributeUsage.Key
                atbDimensao.Name = Tabela.TableName.Replace("MelleTec" & "_", "")
                atbDimensao.KeyColumns.Add(Tabela.TableName, instEsquema.Tables(Tabela.TableName).Columns(0).ColumnName)
                dimDimensao.Attributes.Add(atbDimensao)
                ' Each dimension is updated on its own, because CriaCubo refers to dimensions that
                ' already exist on the server.
                dimDimensao.Update()
                lstDimensoes.Add(dimDimensao)

            Next
            Return lstDimensoes
        Catch ex As Exception
            If Microsoft.VisualBasic.Command() <> "" Then
                FrmPrincipal.grava_log("*** Erro ao criar as Dimensões " & ex.Message, "")
            Else
                Throw New Exception("Ocorreu um erro ao criar as Dimensões " & ex.Message)
            End If

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Recreates the cube nmCubo with a single measure group named after the fact table. The group
    ''' holds the regular measures from lstMedida and the extra measures from lstDistinct, is linked
    ''' to every dimension in the database and has one partition over the fact table. The whole cube
    ''' is saved with one Update call.
    ''' </summary>
    Public Function CriaCubo(ByVal instBancoDados As Database, ByVal instFonteDados As DataSource, _
                             ByVal instVisaoFonteDados As DataSourceView, ByVal instEsquema As DataSet, _
                             ByVal nmCubo As String, ByVal nmTabelaFatos As String, _
                             ByVal lstMedida As List(Of String), ByVal Dimensoes As List(Of Dimension), ByVal flgTabelaFixa As Boolean _
                             , ByVal lstDistinct As List(Of String)) As Cube
        Try

            Dim instCubo As Cube
            Dim instMedida As New Measure
            Dim instGrupoMedida As New MeasureGroup
            Dim instPartition As Partition
            Dim atbDimGrupoMedida As MeasureGroupAttribute
            Dim strMedida, strString() As String

            Dim strTypeOLE As MeasureDataType 'Coloquei desde o inicio para não inserir erro quando tiver valor negativo na lista

            Dim instMedidaDistinct As String
            Dim instTypeOLE As MeasureDataType

            ' An existing cube with this name is dropped, so the Add below does not collide with
            ' it.
            instCubo = instBancoDados.Cubes.FindByName(nmCubo)
            If Not instCubo Is Nothing Then
                instCubo.Drop()
            End If
            instPartition = New Partition
            instCubo = instBancoDados.Cubes.Add(nmCubo)
            ' The cube binds to the view by ID, while the dimensions bind by name. These agree
            ' only while the view's ID and Name are equal, which CriaVisaoFonteDados ensures.
            instCubo.Source = New DataSourceViewBinding(instVisaoFonteDados.ID)
            instCubo.StorageMode = StorageMode.Molap
            instCubo.ID = nmCubo
            instCubo.Language = 1046
            ' The cube was just added and has no groups, so this lookup finds nothing and the
            ' measure group is simply added.
            instGrupoMedida = instCubo.MeasureGroups.FindByName(nmTabelaFatos)
            If Not instGrupoMedida Is Nothing Then instGrupoMedida.Drop()
            instGrupoMedida = instCubo.MeasureGroups.Add(nmTabelaFatos)
            instGrupoMedida.StorageMode = StorageMode.Molap
            instGrupoMedida.ProcessingMode = ProcessingMode.Regular
            instGrupoMedida.Type = MeasureGroupType.Regular

            ' Each lstMedida entry is "column;measure name[;format]". Example:
            ' "ValorVenda;Vendas;2" gives measure Vendas over column ValorVenda as Double with
            ' format "#,##0.00". "Qtd;Quantidade" gives a BigInt measure.
            For Each strMedida In lstMedida

                strString = Split(strMedida, ";")

                ' Field 1 is the measure name, so every entry needs at least two fields; an entry
                ' with only one makes the cube creation fail.
                instMedida = instGrupoMedida.Measures.Add(strString(1))
                instMedida.Name = strString(1)

                ' The third field selects the type. "Monetario" or "Monetário", in any case, gives
                ' Currency, a number gives Double with that many decimals, and anything else gives
                ' BigInt.
                If UBound(strString) > 1 Then
                    If strString(2).ToUpper() = "MONETARIO".ToUpper Or strString(2).ToUpper() = "MONETÁRIO".ToUpper Then
                        strTypeOLE = MeasureDataType.Currency
                    Else
                        Dim instNumerico As String = strString(2)
                        If IsNumeric(instNumerico) Then
                            ' Example: "3" gives "#,##0.000". "0" gives "#,##0." with no digits
                            ' after the point.
                            instMedida.FormatString = "#,##0." & New String("0"c, CInt(Val(instNumerico)))
                            strTypeOLE = MeasureDataType.Double
                        Else
                            strTypeOLE = MeasureDataType.BigInt
                        End If
                    End If
                Else
                    strTypeOLE = MeasureDataType.BigInt
                End If

                ' The source column is read from the fact table under the same name, with or
                ' without the prefix, that PopulaFatos or the caller gave that table.
                If flgTabelaFixa = False Then
                    instMedida.Source = New DataItem("MelleTec" & "_" & nmTabelaFatos, strString(0), strTypeOLE)
                Else
                    instMedida.Source = New DataItem(nmTabelaFatos, strString(0), strTypeOLE)
                End If
            Next

            'Medidas Distintas.
            If lstDistinct.Count > 0 Then
                ' Each lstDistinct entry is "FUNCTION;column;measure name;...;format", and fields
                ' 0, 1, 2 and 4 are read. Example: "DISTINCT;Cliente;Clientes;x;Percentual" gives
                ' a distinct count of Cliente named Clientes with format "Percent". A keyword
                ' other than DISTINCT, SUM or COUNT leaves AggregateFunction unchanged.
                For Each instMedidaDistinct In lstDistinct
                    instMedida = instGrupoMedida.Measures.Add(instMedidaDistinct.Split(";")(2)) 'Field added
                    If instMedidaDistinct.Split(";")(0) = "DISTINCT" Then
                        instMedida.AggregateFunction = AggregationFunction.DistinctCount
                    ElseIf instMedidaDistinct.Split(";")(0) = "SUM" Then
                        instMedida.AggregateFunction = AggregationFunction.Sum
                    ElseIf instMedidaDistinct.Split(";")(0) = "COUNT" Then
                        instMedida.AggregateFunction = AggregationFunction.Count
                    End If
                    instMedida.Name = instMedidaDistinct.Split(";")(2)  'Field added
                    instMedida.DataType = MeasureDataType.Integer
                    ' The fifth field goes through DecodificaFormat, so "Monetario" and
                    ' "Percentual" become named formats and any other text is used as a format
                    ' string.
                    instMedida.FormatString = DecodificaFormat(instMedidaDistinct.Split(";")(4).Trim)

                    ' These measures always get Integer as their data type, while their source
                    ' column is read as WChar.
                    instTypeOLE = MeasureDataType.WChar
                    If flgTabelaFixa = False Then
                        instMedida.Source = New DataItem("MelleTec" & "_" & nmTabelaFatos, instMedidaDistinct.Split(";")(1), instTypeOLE)
                    Else
                        instMedida.Source = New DataItem(nmTabelaFatos, instMedidaDistinct.Split(";")(1), instTypeOLE)
                    End If

                Next

            End If


            Dim instDimensao As Dimension
            ' Every dimension in the database is added, not only those in Dimensoes, so dimensions
            ' left over in the same database are included too.
            For Each instDimensao In instBancoDados.Dimensions

                Dim instDimGrupoMedida As RegularMeasureGroupDimension

                ' Adding by ID makes a cube dimension that references the database dimension
                ' created in CriaDimensoes.
                instCubo.Dimensions.Add(instDimensao.ID)


                ' Each dimension is tied to the measure group at its key attribute. The
                ' attribute's key column is the fact column with the same name as the dimension
                ' table's first column.
                instDimGrupoMedida = New RegularMeasureGroupDimension(instDimensao.ID)
                instGrupoMedida.Dimensions.Add(instDimGrupoMedida)

                atbDimGrupoMedida = instDimGrupoMedida.Attributes.Add(instDimensao.ID)
                atbDimGrupoMedida.Type = MeasureGroupAttributeType.Granularity
                ' The dimension's table is looked up as MelleTec_ plus the dimension name, so
                ' dimension tables always carry the prefix. The fact column with the same name as
                ' the dimension key column links the two.
                atbDimGrupoMedida.KeyColumns.Add(CriaAtributoDimensao(instEsquema, instVisaoFonteDados, nmTabelaFatos, instVisaoFonteDados.Schema.Tables("MelleTec" & "_" & instDimensao.Name).Columns(0).ColumnName, flgTabelaFixa))

            Next
            ' One partition covers the whole fact table, read directly as dbo.<table> from the
            ' data source rather than through the view.
            instPartition = instGrupoMedida.Partitions.Add(nmTabelaFatos)
            If flgTabelaFixa = False Then
                instPartition.Source = New TableBinding(instFonteDados.Name, "dbo", "MelleTec" & "_" & nmTabelaFatos)
            Else
                instPartition.Source = New TableBinding(instFonteDados.Name, "dbo", nmTabelaFatos)
            End If

            instPartition.ProcessingMode = ProcessingMode.Regular
            instPartition.StorageMode = StorageMode.Molap

            ' ExpandFull sends the cube with all its new measure groups, measures and partitions
            ' in one request. Nothing before this line is saved on the server.
            instCubo.Update(UpdateOptions.ExpandFull)

            Return instCubo

        Catch ex As Exception
            If Microsoft.VisualBasic.Command() <> "" Then
                FrmPrincipal.grava_log("*** Erro ao criar o Cubo " & ex.Message, "")
            Else
                Throw New Exception("Ocorreu um erro ao criar o Cubo " & ex.Message)
            End If

            Return Nothing

        End Try
    End Function

    ''' <summary>
    ''' Maps the captions "Monetario" and "Percentual" to the Analysis Services named formats
    ''' "Currency" and "Percent". The match is exact and case-sensitive, so "monetario" or a custom
    ''' string such as "#,##0.0" passes through unchanged.
    ''' </summary>
    Public Function DecodificaFormat(ByVal formato As String) As String

        Dim Result As String = ""

        Select Case formato
            Case "Monetario"
                Result = "Currency"
            Case "Percentual"
                Result = "Percent"

            Case Else
                Result = formato
        End Select

        Return Result
    End Function

    ''' <summary>
    ''' Adds calculated members to the cube in an MDX script. It has no error handler, so its
    ''' exceptions reach the caller in both modes. An empty list returns the cube untouched.
    ''' </summary>
    Public Function CriaCalculadas(ByVal instCubo As Cube, ByVal lstCalculada As List(Of String)) As Cube
        'Cria MDXScript

        If lstCalculada.Count > 0 Then
            Dim strScript As String
            ' The script's ID and name are fixed, so it is added to a cube that holds no other
            ' script with them. CriaCubo supplies a newly created cube.
            Dim script As New MdxScript
            script.ID = "IDS"
            script.Name = "ScrCalc"
            instCubo.MdxScripts.Add(script)

            ' CALCULATE comes first, so the cube keeps computing its regular measures before the
            ' calculated members are defined.
            strScript = "CALCULATE;"
            script.Commands.Add(New Command(strScript))
            For itcalc As Integer = 0 To lstCalculada.Count - 1
                Dim instCalculada() As String = lstCalculada(itcalc).Split(";")

                ' Each entry is "expression;name;...;format", and fields 0, 1 and 3 are read.
                ' Example: "[Measures].[A]/[Measures].[B];Media;x;Percentual" gives CREATE MEMBER
                ' CurrentCube.Measures.Media As [Measures].[A]/[Measures].[B], FORMAT_STRING =
                ' "Percent".
                strScript = "CREATE MEMBER CurrentCube.Measures." & instCalculada(1) & " As "
                strScript = strScript & instCalculada(0) & ","
                strScript = strScript & " FORMAT_STRING = " & """" & DecodificaFormat(instCalculada(3).Trim) & """"

                ' Every command except the last ends with a semicolon.
                If itcalc < lstCalculada.Count - 1 Then
                    strScript = strScript + ";"
                End If
                script.Commands.Add(New Command(strScript))

            Next

            ' The script is updated and then the cube, so the calculated members reach the server.
            script.Update()
            instCubo.Update()
            Return instCubo
        End If
        Return instCubo

    End Function

    ''' <summary>
    ''' Builds the DataItem that points a measure group granularity attribute at fact column
    ''' NmColuna, with the OLE DB type converted from that column's DataType in the view schema. The
    ''' table name gets the prefix unless flgTabelaFixa is True.
    ''' </summary>
    Public Function CriaAtributoDimensao(ByVal instEsquema As DataSet, ByVal instVisaoFonteDados As DataSourceView, ByVal NmTabelaFatos As String, ByVal NmColuna As String, ByVal flgTabelaFixa As Boolean) As DataItem
        'Add Attributes
        Try

            If flgTabelaFixa = False Then
                ' When the converted type name contains DATE, the DataItem is created without a
                ' type; every other column carries its converted OLE DB type.
                If OleDbTypeConverter.GetRestrictedOleDbType(instVisaoFonteDados.Schema.Tables("MelleTec" & "_" & NmTabelaFatos).Columns(NmColuna).DataType).ToString.ToUpper.IndexOf("DATE") > -1 Then
                    Return (New DataItem("MelleTec" & "_" & NmTabelaFatos, NmColuna)) 'Field added (Removido o tipo da coluna 'Date pois estava deificulatdo a delimitação do cubo)
                Else
                    Return (New DataItem("MelleTec" & "_" & NmTabelaFatos, NmColuna, OleDbTypeConverter.GetRestrictedOleDbType(instVisaoFonteDados.Schema.Tables("MelleTec" & "_" & NmTabelaFatos).Columns(NmColuna).DataType))) 'Field added
                End If
            Else
                If OleDbTypeConverter.GetRestrictedOleDbType(instVisaoFonteDados.Schema.Tables(NmTabelaFatos).Columns(NmColuna).DataType).ToString.ToUpper.IndexOf("DATE") > -1 Then
                    Return (New DataItem(NmTabelaFatos, NmColuna)) 'Field added (Removido o tipo da coluna 'Date pois estava deificulatdo a delimitação do cubo)
                Else
                    Return (New DataItem(NmTabelaFatos, NmColuna, OleDbTypeConverter.GetRestrictedOleDbType(instVisaoFonteDados.Schema.Tables(NmTabelaFatos).Columns(NmColuna).DataType))) 'Field added
                End If
            End If
        Catch ex As Exception
            If Microsoft.VisualBasic.Command() <> "" Then
                FrmPrincipal.grava_log("*** Erro ao criar o Aributo " & ex.Message, "")
            Else
                Throw New Exception("Ocorreu um erro ao criar o Atributo " & ex.Message)
            End If

            Return Nothing

        End Try

    End Function

    'Verifica se o nome já está na lista
    Public Function EstaNaLista(ByVal Nome As String,
                                 ByVal LstDimensao As List(Of String),
                                 ByVal LstMedida As List(Of String)) As Boolean

        ' Returns True when Nome, trimmed and compared without regard to case, equals the first
        ' field of any dimension or measure entry. Example: " cliente" matches "Cliente;Clientes".
        ' The distinct and calculated lists are not checked.
        Dim Retorno As Boolean = False
        Dim i As Integer

        'Verrifica se ja está na prte das dimensões
        For i = 0 To LstDimensao.Count - 1
            If LstDimensao(i).Split(";")(0).Trim.ToUpper = Nome.Trim.ToUpper Then
                Return True
            End If
        Next

        'Verrifica se ja está na prte das medidas
        For i = 0 To LstMedida.Count - 1
            ' For measures the first field is the source column, so a fact column is kept when it
            ' feeds any regular measure.
            If LstMedida(i).Split(";")(0).Trim.ToUpper = Nome.Trim.ToUpper Then
                Retorno = True
                Exit For
            End If
        Next

        Return Retorno

    End Function

    ''' <summary>
    ''' Recreates MelleTec_Fatos from the columns of Dt named in either list and bulk copies Dt into
    ''' it. The returned name Fatos, once prefixed, names this table.
    ''' </summary>
    Public Function PopulaFatos(ByVal Dt As DataTable, ByVal strCnnDest As String, ByVal LstDimensao As List(Of String),
                                 ByVal LstMedida As List(Of String)) As String

        ' Column names and .NET type names are collected in parallel lists, so index i in one list
        ' matches index i in the other.
        Dim lstOLTPlr As New List(Of String)
        Dim lstOLTPTp As New List(Of String)
        Dim cnnDest As New SqlClient.SqlConnection(strCnnDest)

        Try

            Dim bkpCopy As SqlBulkCopy
            Dim Col As DataColumn

            Dim cmdOLTP As New SqlClient.SqlCommand
            Dim i As Int16

            'Abre a conexão
            cnnDest.Open()

            If Microsoft.VisualBasic.Command() <> "" Then
                FrmPrincipal.grava_log("--- Populando tabela de fatos: conexão aberta.", "")
            End If

            'Varre as colunas para selecionar o nome e o tipo

            For Each Col In Dt.Columns
                ' Only columns of Dt that are named in a dimension or measure entry reach the fact
                ' table and the bulk copy.
                If EstaNaLista(Col.ColumnName, LstDimensao, LstMedida) = True Then
                    lstOLTPlr.Add(Col.ColumnName)
                    lstOLTPTp.Add(Col.DataType.Name)
                End If
            Next

            ' The fact table is dropped and rebuilt on every run, so its columns always follow the
            ' current Dt and lists.
            strSentenca = "IF OBJECT_ID('MelleTec_Fatos','U') IS NOT NULL   DROP TABLE MelleTec_Fatos"
            cmdOLTP = New SqlClient.SqlCommand(strSentenca, cnnDest)
            cmdOLTP.ExecuteNonQuery()

            If Microsoft.VisualBasic.Command() <> "" Then
                FrmPrincipal.grava_log("--- criando tabela BI.", "")
            End If


            ' The bulk copy shares the open connection with the DDL commands.
            bkpCopy = New SqlBulkCopy(cnnDest)


            'cria a tabela de fatos
            strSentenca = "CREATE TABLE [dbo].[MelleTec_Fatos]( "

            For i = 0 To lstOLTPlr.Count - 1
                ' Mapping by name copies only the listed columns, even when Dt has more. Example:
                ' with columns Cliente as String and Valor as Double, the statement becomes
                ' "CREATE TABLE [dbo].[MelleTec_Fatos]( [Cliente] [Varchar](255) COLLATE ...
                ' ,[Valor] [Float])" after the replacements below.
                bkpCopy.ColumnMappings.Add(lstOLTPlr(i).Trim, lstOLTPlr(i).Trim)
                strSentenca = strSentenca & "[" & lstOLTPlr(i).Trim.Replace("]", "]]") & "] " & "[" & lstOLTPTp(i).Trim & "]"
                ' String columns get a length of 255 and an explicit collation. PopulaDimensoes
                ' uses the same collation for character columns.
                If lstOLTPTp(i).IndexOf("String") > -1 Then
                    strSentenca += "(255) COLLATE SQL_Latin1_General_CP1253_CI_AI "
                End If

                If i < lstOLTPlr.Count - 1 Then
                    strSentenca = strSentenca & ","
                Else
                    strSentenca = strSentenca & ")"
                End If
            Next

            ' Int32 becomes Int, Int64 BigInt, Single Real and Decimal Float. Any other .NET type
            ' name stays as written and must also be a SQL Server type name, such as DateTime.
            strSentenca = strSentenca.Replace("[String]", "[Varchar]").Replace("[Double]", "[Float]").Replace("[Int32]", "Int").Replace("[Int64]", "BigInt").Replace("[Single]", "Real").Replace("[Decimal]", "[Float]")

            If Microsoft.VisualBasic.Command() <> "" Then
                FrmPrincipal.grava_log("--- criando tabela.", "")
            End If
            cmdOLTP = New SqlClient.SqlCommand(strSentenca, cnnDest)
            cmdOLTP.ExecuteNonQuery()
            ' A timeout of 0 lets the copy run with no time limit, however many rows Dt holds.
            bkpCopy.BulkCopyTimeout = 0

            bkpCopy.DestinationTableName = "MelleTec_Fatos"


            If Microsoft.VisualBasic.Command() <> "" Then
                FrmPrincipal.grava_log("--- gravando tabela.", "")
            End If
            ' A failed copy is reported here and then fails the method as any other error does.
            Try
                bkpCopy.WriteToServer(Dt)
            Catch ex As Exception
                If Microsoft.VisualBasic.Command() <> "" Then
                    FrmPrincipal.grava_log("Erro ao gerar tabela: " & ex.Message, "")
                Else
                    MsgBox(ex.Message)
                End If
                Throw
            End Try

            'Fecha a conexão destino
            cnnDest.Close()

            ' The returned "Fatos" is the base name. With flgTabelaFixa False the other methods
            ' add the prefix to it to reach this table.
            Return "Fatos"


        Catch ex As Exception
            cnnDest.Close()
            If Microsoft.VisualBasic.Command() <> "" Then
                FrmPrincipal.grava_log("Popula fatos, erro: " & ex.Message, "")
            Else
                Throw New Exception("Popula fatos, Ocorreu um erro    " & ex.Message)
            End If
            Return ""
        End Try


    End Function

    ''' <summary>
    ''' For each entry "column;caption", builds MelleTec_&lt;column&gt; holding the distinct values
    ''' of that fact column. Example: Cliente gives MelleTec_Cliente with one row per Cliente.
    ''' </summary>
    Public Function PopulaDimensoes(ByVal strCnn As String, ByVal nmTabelaFatos As String, ByVal lstDimensao As List(Of String), ByVal flgTabelaFixa As Boolean)

        If Microsoft.VisualBasic.Command() <> "" Then
            FrmPrincipal.grava_log("...Conectando OLTP " & strCnn, "")
        End If


        ' Works on the database named by strCnn. With flgTabelaFixa False that database must hold
        ' the fact table written by PopulaFatos. The function declares no return type and returns
        ' True, False in command-line mode, or throws.
        Dim cnnSource As New SqlClient.SqlConnection(strCnn)
        Try
            Dim ArrDimensao() As String
            Dim strDimensao As String
            Dim objTipo As Object
            Dim cmdOLTP As New SqlClient.SqlCommand
            Dim strModel As String
            ' Names placed inside [ ] have each ] doubled, so a name such as "a]b" stays a single
            ' identifier.
            Dim strFatos As String = nmTabelaFatos.Replace("]", "]]")

            'Abre a conexão
            If cnnSource.State = ConnectionState.Closed Then cnnSource.Open()

            For Each strDimensao In lstDimensao

                ArrDimensao = Split(strDimensao, ";")
                ' Field 0 of each entry is the fact column. The log shows the last field, which is
                ' the caption when one is given.
                Dim strColuna As String = ArrDimensao(0).Replace("]", "]]")
                If Microsoft.VisualBasic.Command() <> "" Then
                    FrmPrincipal.grava_log("... populando dimensão: " & ArrDimensao(UBound(ArrDimensao)), "")
                End If

                'Exclui a tabela do BD
                cmdOLTP = New SqlClient.SqlCommand
                ' The drop is guarded by OBJECT_ID, so a dimension table that does not exist yet
                ' is skipped without error.
                strQuery = "IF OBJECT_ID(@tabela,'U') IS NOT NULL   DROP TABLE [MelleTec_" & strColuna & "]"
                cmdOLTP = New SqlClient.SqlCommand(strQuery, cnnSource)
                cmdOLTP.Parameters.AddWithValue("@tabela", "MelleTec_" & ArrDimensao(0))
                cmdOLTP.ExecuteNonQuery()

                ' Reads the SQL type name of the column in the fact table. ExecuteScalar returns
                ' Nothing when the column is not found.
                strModel = "SELECT isnull(t.name, ' ') as tipo " & _
                    " FROM sys.columns c JOIN sys.types t ON c.user_type_id = t.user_type_id " & _
                    " WHERE c.name = @coluna and c.object_id = "

                ' With flgTabelaFixa False the values come from MelleTec_<fact>, so PopulaFatos
                ' must run first.
                If Not flgTabelaFixa Then
                    strQuery = strModel & " Object_id(@tabela)"
                    cmdOLTP = New SqlClient.SqlCommand(strQuery, cnnSource)
                    cmdOLTP.Parameters.AddWithValue("@coluna", ArrDimensao(0))
                    cmdOLTP.Parameters.AddWithValue("@tabela", "MelleTec_" & nmTabelaFatos)
                    objTipo = cmdOLTP.ExecuteScalar()
                    ' A missing type becomes a single space, which contains no CHAR and leads to
                    ' the plain SELECT.
                    If objTipo = Nothing Then objTipo = " "
                    ' Character columns are copied with the same collation PopulaFatos gave string
                    ' columns, so the dimension values match the fact values when they are joined.
                    If objTipo.ToUpper.IndexOf("CHAR") > -1 Then
                        strQuery = " select distinct [" & strColuna & "] Collate SQL_Latin1_General_Cp1253_CI_AI as [" & _
                            strColuna & "] into [MelleTec_" & strColuna & "] from [MelleTec_" & _
                            strFatos & "]"
                    Else
                        strQuery = " select distinct [" & strColuna & "] into [MelleTec_" & strColuna & "] from [MelleTec_" & _
                            strFatos & "]"
                    End If
                Else
                    strQuery = strModel & " Object_id(@tabela)"
                    cmdOLTP = New SqlClient.SqlCommand(strQuery, cnnSource)
                    cmdOLTP.Parameters.AddWithValue("@coluna", ArrDimensao(0))
                    cmdOLTP.Parameters.AddWithValue("@tabela", nmTabelaFatos)
                    objTipo = cmdOLTP.ExecuteScalar()
                    If objTipo = Nothing Then objTipo = " "
                    If objTipo.ToUpper.IndexOf("CHAR") > -1 Then
                        strQuery = " select distinct [" & strColuna & "] Collate SQL_Latin1_General_Cp1253_CI_AI as [" & _
                            strColuna & "] into [MelleTec_" & strColuna & "] from [" & _
                            strFatos & "]"
                    Else
                        strQuery = " select distinct [" & strColuna & "] into [MelleTec_" & strColuna & "] from [" & _
                            strFatos & "]"
                    End If
                End If

                cmdOLTP = New SqlClient.SqlCommand(strQuery, cnnSource)
                ' SELECT DISTINCT ... INTO creates the dimension table with one row per distinct
                ' value. A timeout of 0 allows large fact tables.
                cmdOLTP.CommandTimeout = 0
                cmdOLTP.ExecuteNonQuery()

            Next

            'Fecha a conexão destino
            cnnSource.Close()

            ' True is returned only after every entry has been processed. The first failure stops
            ' the loop and ends in the Catch.
            Return True

        Catch ex As Exception
            cnnSource.Close()
            If Microsoft.VisualBasic.Command() <> "" Then
                FrmPrincipal.grava_log("Ocorreu um erro ao popular dimensões: " & ex.Message, "")
                Return False
            Else
                Throw New Exception("Ocorreu um erro ao popular as Dimensões " & ex.Message)
            End If
        End Try

    End Function

    ''' <summary>
    ''' Fully processes the whole cube database, reading every dimension and the fact partition from
    ''' the relational source.
    ''' </summary>
    Public Sub ProcessaCubo(ByVal instBancoDados As Database)

        Try
            ' Full processing reads every dimension and cube table, so the MelleTec_ tables must
            ' still exist.
            instBancoDados.Process(ProcessType.ProcessFull)
        Catch ex As Exception
            If Microsoft.VisualBasic.Command() <> "" Then
                FrmPrincipal.grava_log("*** Erro ao processar o Banco de Dados " & ex.Message, "")
            Else
                Throw New Exception("Ocorreu um erro ao processar o Banco de Dados " & ex.Message)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Drops every user table starting with MelleTec_ in the destination, including tables from
    ''' other cubes in the same database.
    ''' </summary>
    Public Sub DeletaAuxiliares(ByVal instEsquema As DataSet, ByVal strCnnDest As String)

        ' instEsquema is not read. Only the names found in the destination decide which tables are
        ' dropped.
        Dim i As Integer = 0
        Dim cnnDest As New SqlClient.SqlConnection(strCnnDest)
        Try
            Dim cmdDest As New SqlClient.SqlCommand

            'Abre a conexão
            cnnDest.Open()

            Dim dtTable As DataTable
            dtTable = New DataTable
            Dim Col As DataRow

            'Exclui da base destino todas as tabelas auxiliares existentes
            strQuery = "select a.name  from sysobjects a where a.name like 'MelleTec_%' and xtype = 'U'"
            DaOLTP = New SqlDataAdapter(strQuery, cnnDest)
            DaOLTP.Fill(dtTable)

            'Prepara o comando para apagar as tabelas auxiliares
            For Each Col In dtTable.Rows
                ' In LIKE the underscore matches any single character, so this check keeps only
                ' names that really begin with the literal MelleTec_ prefix.
                If Col(0).ToString.IndexOf("MelleTec_") = 0 Then
                    ' The table name comes from the database, so it is bracketed with ] doubled
                    ' instead of being sent as a parameter.
                    strSentenca = "IF OBJECT_ID(@nome,'U') IS NOT NULL   DROP TABLE [" & Col(0).ToString().Replace("]", "]]") & "]"
                    cmdDest = New SqlClient.SqlCommand(strSentenca, cnnDest)
                    ' OBJECT_ID accepts a bracketed name, so the same escaped form is used for the
                    ' existence check.
                    cmdDest.Parameters.AddWithValue("@nome", "[" & Col(0).ToString().Replace("]", "]]") & "]")
                    cmdDest.ExecuteNonQuery()
                End If
            Next

        Catch ex As Exception
            If Microsoft.VisualBasic.Command() <> "" Then
                FrmPrincipal.grava_log("*** Erro ao Deletar as Tabelas Auxiliares " & ex.Message, "")
            Else
                Throw New Exception("Ocorreu um erro ao Deletar as Tabelas Auxiliares " & ex.Message)
            End If

        Finally
            ' The connection is closed in Finally, so it is released both after errors in
            ' command-line mode and when an error is rethrown.
            cnnDest.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Opens a separate connection and returns the time the cube was last processed. The text uses
    ''' the pattern "yyyy-MM-dd HH:mm:ss" on a 24-hour clock.
    ''' </summary>
    Public Function DadosDoCubo(ByVal NmServidor As String, ByVal NmProvider As String, ByVal NmBancoDados As String, ByVal NmCubo As String) As String

        Dim instServidor As New Server
        Try
            Dim strDtProcessado As Date
            Dim instCubo As Cube
            Dim instDataBase As Database
            Dim strConexao As String

            strConexao = "Data Source=" & NmServidor & ";" & "Provider=" & NmProvider & "; Integrated Security=SSPI;Persist Security Info=False;"

            ' The Server was just created and is not connected, so the Connect branch runs.
            If instServidor.Connected Then
                instServidor.Disconnect()
            Else
                instServidor.Connect(strConexao)
            End If

            ' GetByName fails when the database does not exist. The cube is found through
            ' Item(NmCubo); CriaCubo sets a cube's ID to its name, so cubes made there are found.
            instDataBase = instServidor.Databases.GetByName(NmBancoDados)
            instCubo = instDataBase.Cubes.Item(NmCubo)

            strDtProcessado = instCubo.LastProcessed
            ' The invariant pattern gives text that sorts in time order.
            Return strDtProcessado.ToString("yyyy-MM-dd HH:mm:ss")
        Catch ex As Exception
            If Microsoft.VisualBasic.Command() <> "" Then
                FrmPrincipal.grava_log("*** Erro ao Recuperar Dados do Cubo " & ex.Message, "")
            Else
                Throw New Exception("Erro ao Recuperar Dados do Cubo " & ex.Message)
            End If

            Return Nothing
        Finally
            ' The connection is always closed and the Server disposed, so a failed lookup leaves
            ' no open session.
            If instServidor.Connected Then instServidor.Disconnect()
            instServidor.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Writes an offline local cube file &lt;Caminho&gt;\&lt;cube name&gt;.cube from the server
    ''' cube with a CREATE GLOBAL CUBE statement over ADOMD.NET. It returns True on success; on
    ''' failure it shows or logs the error, waits five seconds and returns False.
    ''' </summary>
    Public Function GeraArquivoCubo(ByVal InstServidor As Server, ByVal InstBancoDados As Database, ByVal InstCubo As Cube, ByVal Caminho As String) As Boolean
        Dim cnnCubo As Microsoft.AnalysisServices.AdomdClient.AdomdConnection = Nothing
        Try
            Dim cmdCubo As Microsoft.AnalysisServices.AdomdClient.AdomdCommand
            Dim strStringConexao As String
            Dim instGrupoMedida As MeasureGroup
            Dim contMedida As Integer

            ' An existing file with the same name is deleted first, so the new local cube replaces
            ' it.
            If System.IO.File.Exists(Caminho & "\" & InstCubo.Name & ".cube") Then
                System.IO.File.Delete(Caminho & "\" & InstCubo.Name & ".cube")
            End If

            ' Example: cube Vendas, Caminho "C:\Cubos", measures Qtd and Valor, dimension Cliente
            ' give "create global cube Vendas storage 'C:\Cubos\Vendas.cube' from [Vendas]
            ' (measure [Vendas].[Qtd],  measure [Vendas].[Valor], dimension [Vendas].[Cliente])".
            strSentenca = "create global cube " & InstCubo.Name & " storage '" & Caminho & "\" & InstCubo.Name & ".cube'"
            strSentenca = strSentenca & " from [" & InstCubo.Name & "]"

            ' Only the first measure group is listed. CriaCubo creates just one, and it needs at
            ' least one measure.
            instGrupoMedida = InstCubo.MeasureGroups(0)

            strSentenca = strSentenca & " (measure [" & InstCubo.Name & "].[" & instGrupoMedida.Measures(0).Name & "]"
            For contMedida = 1 To instGrupoMedida.Measures.Count - 1
                strSentenca = strSentenca & ",  measure [" & InstCubo.Name & "].[" & instGrupoMedida.Measures(contMedida).Name & "]"
            Next

            ' Every cube dimension is listed, so the local cube keeps all of them.
            For contMedida = 0 To InstCubo.Dimensions.Count - 1
                strSentenca = strSentenca & ", dimension [" & InstCubo.Name & "].[" & InstCubo.Dimensions(contMedida).Name & "]"
            Next

            strSentenca = strSentenca & ")"

            strStringConexao = ""

            cnnCubo = New Microsoft.AnalysisServices.AdomdClient.AdomdConnection
            cmdCubo = New Microsoft.AnalysisServices.AdomdClient.AdomdCommand()

            strStringConexao = "Data Source=" & InstServidor.Name & ";"
            strStringConexao = strStringConexao & "Initial Catalog=" & InstBancoDados.Name & ";"

            cnnCubo.ConnectionString = strStringConexao
            ' All needed names have been read into strings, so the AMO session and objects are
            ' released before ADOMD.NET connects. The caller's Server, Database and Cube objects
            ' cannot be used after this call.
            InstServidor.Disconnect()
            InstServidor.Dispose()
            InstBancoDados.Dispose()
            InstCubo.Dispose()

            ' The statement runs on the ADOMD.NET connection to the same server and database
            ' catalog.
            cnnCubo.Open()
            cmdCubo.CommandText = strSentenca
            cmdCubo.Connection = cnnCubo
            cmdCubo.ExecuteNonQuery()


            If Trim(Microsoft.VisualBasic.Command()) <> "" Then
                FrmPrincipal.grava_log("Arquivo do Cubo Gerado com Sucesso em " & FrmPrincipal.txbDiretorioArquivo.Text, "")
            Else
                MessageBox.Show("Arquivo do Cubo Gerado com Sucesso em " & FrmPrincipal.txbDiretorioArquivo.Text)
            End If

            Return True

        Catch ex As Exception
            If Microsoft.VisualBasic.Command() <> "" Then
                FrmPrincipal.grava_log("*** Erro ao gerar o arquivo cubo, tente novamente em alguns segundos." _
                & ex.ToString, "")
            Else
                MsgBox("Ocorreu um erro ao gerar o arquivo do cubo, tente novamente em alguns segundos, somente no botão: Criar Cubo - " & ex.Message)
            End If
            ' The five-second pause happens only after an error, before the method returns.
            Threading.Thread.Sleep(5000)
        Finally
            If cnnCubo IsNot Nothing AndAlso cnnCubo.State = ConnectionState.Open Then cnnCubo.Close()
        End Try

        ' The method reaches this line only after an error, because the success path has already
        ' returned True. The form's button is shown again and the function returns its default
        ' value, False.
        FrmPrincipal.btnGeraArquivoCubo.Visible = True

    End Function


End Class
