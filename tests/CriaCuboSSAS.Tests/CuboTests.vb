Imports Microsoft.AnalysisServices
Imports CriaCuboSSAS

''' <summary>
''' The cube that executar builds once the staging tables exist, and the offline cube file
''' (Gerar Cubo) through ADOMD.NET. The view schema holds the columns that AdicionaColuna would read
''' from the staging SQL Server.
''' </summary>
Public Class CuboTests

    ''' <summary>
    ''' The cube is built in the order executar uses: connect, database, data source, schema tables,
    ''' relations, view, dimensions, cube, then calculated members. Each step takes the objects
    ''' returned by the steps before it.
    ''' </summary>
    <Fact>
    Public Sub CriaCubo_MeasureTypes_AndGeraArquivoCubo_TakesAdomdErrorPath()
        Dim olap As New ObjetosOLAP
        Dim servidor = olap.ConectaSSAS("localhost", "MSOLAP")
        Dim banco = olap.CriaBancoDados(servidor, "vendas_cubo")
        Dim fonte = olap.CriaFonteDados(servidor, banco, UnattendedRunTests.Staging, "DSOvendas_cubo", "SQLNCLI11")
        Dim dimensoes As New List(Of String) From {"produto;Produto", "regiao;Regiao"}

        Dim esquema As New DataSet("DSEvendas_cubo")
        ' No connection is passed, and the tables are then found as MelleTec_ plus the given name.
        esquema = olap.AdicionaTabela(esquema, Nothing, "Fatos", "Fatos", False)
        For Each d In dimensoes
            esquema = olap.AdicionaTabela(esquema, Nothing, d.Split(";"c)(0), d.Split(";"c)(1), False)
        Next
        ' The fact table holds the two dimension keys, produto and regiao, plus the three measure
        ' columns.
        For Each c In {"produto", "regiao", "quantidade", "valor", "desconto"}
            esquema.Tables("MelleTec_Fatos").Columns.Add(c)
        Next
        esquema.Tables("MelleTec_produto").Columns.Add("produto")
        esquema.Tables("MelleTec_regiao").Columns.Add("regiao")
        ' Relations are built only after every table and column exists, starting from the fact
        ' table.
        esquema = olap.CriaRelacionamentosTabelas(esquema, "MelleTec_Fatos")

        Dim visao = olap.CriaVisaoFonteDados(banco, fonte, esquema, "DSVvendas_cubo")
        Dim dims = olap.CriaDimensoes(banco, esquema, visao, "Fatos")
        ' Measure lines read "column;caption;type". By the assertions, type 2 gives Double with
        ' format #,##0.00, a column name gives BigInt, and Monetario gives Currency. The last list
        ' adds a COUNT measure over produto named Vendas.
        Dim cubo = olap.CriaCubo(banco, fonte, visao, esquema, "vendas_cubo", "Fatos",
                                 New List(Of String) From {"valor;Valor;2", "quantidade;Quantidade;quantidade", "desconto;Desconto;Monetario"},
                                 dims, False, New List(Of String) From {"COUNT;produto;Vendas;;#,##0"})
        ' Calculated lines read "expression;name;;format". Monetario becomes FORMAT_STRING
        ' "Currency" in the script's second command, at index 1.
        cubo = olap.CriaCalculadas(cubo, New List(Of String) From {"[Measures].[Valor]/[Measures].[Quantidade];PrecoMedio;;Monetario"})

        Dim medidas = cubo.MeasureGroups(0).Measures
        Assert.Equal("#,##0.00", medidas("Valor").FormatString)
        Assert.Equal(MeasureDataType.Double, CType(medidas("Valor").Source.DataType, MeasureDataType))
        Assert.Equal(MeasureDataType.BigInt, CType(medidas("Quantidade").Source.DataType, MeasureDataType))
        Assert.Equal(MeasureDataType.Currency, CType(medidas("Desconto").Source.DataType, MeasureDataType))
        Assert.Equal(AggregationFunction.Count, medidas("Vendas").AggregateFunction)
        ' Dimensions appear in the order of the dimension list.
        Assert.Equal({"produto", "regiao"}, cubo.Dimensions.Select(Function(d) d.Name).ToArray())
        Assert.Equal("CREATE MEMBER CurrentCube.Measures.PrecoMedio As [Measures].[Valor]/[Measures].[Quantidade], FORMAT_STRING = ""Currency""",
                     cubo.MdxScripts(0).Commands(1).Text)

        ' No Analysis Services server answers ADOMD.NET here: the code's error path returns False.
        Assert.False(olap.GeraArquivoCubo(servidor, banco, cubo, "\tmp"))
        ' strSentenca keeps the statement built before the failure. Each measure and dimension is
        ' qualified by the cube name, and the storage path is the folder plus the cube name plus
        ' .cube.
        Assert.Equal("create global cube vendas_cubo storage '\tmp\vendas_cubo.cube' from [vendas_cubo] (measure [vendas_cubo].[Valor]," &
                     "  measure [vendas_cubo].[Quantidade],  measure [vendas_cubo].[Desconto],  measure [vendas_cubo].[Vendas]," &
                     " dimension [vendas_cubo].[produto], dimension [vendas_cubo].[regiao])", olap.strSentenca)
    End Sub

    ''' <summary>A measure that no dimension line names keeps executar's two fields "column;size".</summary>
    <Fact>
    Public Sub CriaCubo_MeasureWithoutType_IsBigInt()
        ' A minimal schema: a fact table with one column, no dimensions and no extra measures.
        Dim olap As New ObjetosOLAP
        Dim servidor = olap.ConectaSSAS("localhost", "MSOLAP")
        Dim banco = olap.CriaBancoDados(servidor, "vendas_cubo")
        Dim fonte = olap.CriaFonteDados(servidor, banco, UnattendedRunTests.Staging, "DSOvendas_cubo", "SQLNCLI11")
        Dim esquema As New DataSet("DSEvendas_cubo")
        esquema = olap.AdicionaTabela(esquema, Nothing, "Fatos", "Fatos", False)
        esquema.Tables("MelleTec_Fatos").Columns.Add("quantidade")
        Dim visao = olap.CriaVisaoFonteDados(banco, fonte, esquema, "DSVvendas_cubo")

        ' The line has only two fields, so no type is given, and the measure is expected to
        ' default to BigInt.
        Dim cubo = olap.CriaCubo(banco, fonte, visao, esquema, "vendas_cubo", "Fatos",
                                 New List(Of String) From {"quantidade;quantidade"},
                                 New List(Of Dimension), False, New List(Of String))

        ' A non-null cube shows that a missing third field does not stop the build.
        Assert.NotNull(cubo)
        Assert.Equal(MeasureDataType.BigInt, CType(cubo.MeasureGroups(0).Measures("quantidade").Source.DataType, MeasureDataType))
    End Sub
End Class
