Imports System.Windows.Forms

''' <summary>The cube tile: opening it in Form_ccubex, its analysis and export menus and its dimension filter.</summary>
Public Class CuboTests
    Implements IDisposable

    Private ReadOnly p As New ProjetoDemo
    Private f As form1
    Private ReadOnly c As Form_ccubex

    Public Sub New()
        ProjetoDemo.Responde(DialogResult.OK, Sub() f = p.Abre())
        c = ProjetoDemo.Cubo(f)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        p.Dispose()
    End Sub

    <Fact>
    Public Sub CubeTile_OpensTheCubeFileInTheViewer()
        Dim grade = c.dcube1n(c)
        Assert.Equal("bi_1", grade.Name)
        Assert.True(grade.Active)
        Assert.Equal({"produto", "Mês (data)"}, grade.VAxis.Dims.Select(Function(d) d.Name).ToArray())
        Assert.StartsWith("Cubo atualizado em: ", c.Label1.Text)
    End Sub

    <Fact>
    Public Sub Export_WritesTheViewAsCsvHtmlAndText()
        Dim csv = Path.Combine(p.pasta, "vendas.csv")
        ' Exportar > CSV: the file dialog, then "Deseja abrir o arquivo agora?" (No)
        ProjetoDemo.Responde(DialogResult.No, Sub() c.CSVToolStripMenuItem.PerformClick(), csv)
        Dim linhas = File.ReadAllLines(csv)
        Assert.StartsWith("Produto;Mês (Data);Centro-Oeste 2024 Quantidade;", linhas(0))
        Assert.Contains(linhas, Function(l) l.StartsWith("Notebook;1;"))
        Dim html = Path.Combine(p.pasta, "vendas.html")
        ProjetoDemo.Responde(DialogResult.No, Sub() c.HTMLToolStripMenuItem.PerformClick(), html)
        Assert.Contains("<td>Notebook</td>", File.ReadAllText(html))
        Dim txt = Path.Combine(p.pasta, "vendas.txt")
        ProjetoDemo.Responde(DialogResult.No, Sub() c.TextoToolStripMenuItem.PerformClick(), txt)
        Assert.StartsWith("Produto" & vbTab, File.ReadAllText(txt))
    End Sub
    <Fact>
    Public Sub ExportToExcel_WritesAWorkbookThroughExcelApplication()
        Dim xls = Path.Combine(p.pasta, "vendas.xls")
        ' Exportar > Excel (manual): the sheet is filled through CreateObject("Excel.Application")
        ProjetoDemo.Responde(DialogResult.No, Sub() c.ExcelmanualToolStripMenuItem.PerformClick(), xls)
        Using s = File.OpenRead(xls), book As New ClosedXML.Excel.XLWorkbook(s)
            Dim folha = book.Worksheet(1)
            Assert.Equal("Produto", folha.Cell(1, 2).GetString())
            Assert.Equal("Quantidade", folha.Cell(1, 4).GetString())
            Assert.Equal("Centro-Oeste/2024", folha.Cell(2, 4).GetString())
            ' the first cell names the column dimensions, beside the row dimensions' captions
            Assert.Equal(String.Join("/", c.dcube1n(c).HAxis.Dims.Select(Function(d) d.Name)), folha.Cell(1, 1).GetString())
        End Using
    End Sub
    ''' <summary>Exportar > Excel (manual) holds every row and column of the CSV export of the same view.</summary>
    <Fact>
    Public Sub ExcelManual_HoldsEveryRowAndColumnOfTheCsv()
        Dim csv = Path.Combine(p.pasta, "vendas.csv"), xls = Path.Combine(p.pasta, "vendas.xls")
        ProjetoDemo.Responde(DialogResult.No, Sub() c.CSVToolStripMenuItem.PerformClick(), csv)
        ProjetoDemo.Responde(DialogResult.No, Sub() c.ExcelmanualToolStripMenuItem.PerformClick(), xls)
        Dim linhas = File.ReadAllLines(csv).Select(Function(l) l.Split(";"c)).ToArray()
        Using s = File.OpenRead(xls), book As New ClosedXML.Excel.XLWorkbook(s)
            ' the sheet: Produto and Mês in columns 2-3; row 1 the facts' captions, row 2 each column section at its first fact
            Dim folha = book.Worksheet(1), colunas As New List(Of String), secao = ""
            For k = 4 To folha.LastColumnUsed().ColumnNumber()
                If folha.Cell(2, k).GetString() <> "" Then secao = folha.Cell(2, k).GetString().Replace("/", " ")
                colunas.Add(secao & " " & folha.Cell(1, k).GetString())
            Next
            Assert.Equal(linhas(0).Skip(2), colunas)
            Assert.Equal(linhas.Skip(1).Select(Function(l) l(0) & "/" & l(1)),
                         Enumerable.Range(3, folha.LastRowUsed().RowNumber() - 2).Select(Function(r) folha.Cell(r, 2).GetString() & "/" & folha.Cell(r, 3).GetString()))
        End Using
    End Sub
    <Fact>
    Public Sub Scenario_SavedLayoutOpensAgain()
        Dim grade = c.dcube1n(c)
        grade.Cube.Dims("vendedor").MoveTo(CCubeX4.TxDimAxis.xda_vertical)
        f.cenario(f.tabpp(), f.tabpi()) = "porvendedor"
        ' Cenários > Salvar: "Cenário ... salvo com sucesso!" (OK)
        ProjetoDemo.Responde(DialogResult.OK, AddressOf c.salvar_cenario)
        Assert.True(File.Exists(Path.Combine(p.pasta, "BI", "vendas", "porvendedor.lt")))
        grade.Cube.Dims("vendedor").MoveTo(CCubeX4.TxDimAxis.xda_outside)
        ' the scenario picked in form_cenarios is opened by abre
        ProjetoDemo.Responde(DialogResult.OK, Sub() c.abre(Nothing, "porvendedor"))
        Assert.Contains("vendedor", c.dcube1n(c).VAxis.Dims.Select(Function(d) d.Name))
    End Sub
    <Fact>
    Public Sub Trend_AnalysesTheViewInAGridAndChart()
        ' the user leaves one fact in the view ("Selecione apenas um valor para rodar a Auto-Análise.")
        For Each fato In {"quantidade", "preco_medio", "RecCount"}
            c.dcube1n(c).Facts(fato).Visible = False
        Next
        ProjetoDemo.Dialogos.Clear()
        ProjetoDemo.Responde(DialogResult.OK, Sub() c.AnálisedetendênciaToolStripMenuItem.PerformClick())
        Dim t = Global.QuaviNoCubo.My.MyProject.Forms.form_tendenciacubo
        Assert.DoesNotContain(ProjetoDemo.Dialogos, Function(d) d.Contains("Erro"))
        Assert.True(t.grid1.Rows.Count > 1)
        Assert.True(CType(t.Chart1.DataSource, System.Data.DataTable).Rows.Count > 0)
        ' The view has two row dimensions (produto, Mês): each point of a series is still a period of the columns.
        Dim dados = CType(t.Chart1.DataSource, System.Data.DataTable).Rows.Cast(Of System.Data.DataRow)()
        Dim serie = dados.First()(t.Chart1.SeriesDataMember)
        Dim argumentos = dados.Where(Function(r) r(t.Chart1.SeriesDataMember).Equals(serie)).Select(Function(r) r(t.Chart1.SeriesTemplate.ArgumentDataMember)).ToList()
        Assert.True(argumentos.Count > 3)
        Assert.Equal(argumentos.Count, argumentos.Distinct().Count())
        ' Totals off on the column axis: the trend still takes every period of the view.
        Dim comTotais = CType(t.Chart1.DataSource, System.Data.DataTable).Rows.Count
        c.dcube1n(c).HAxis.Dims(0).NoTotals = True
        t.loadx()
        Assert.Equal(comTotais, CType(t.Chart1.DataSource, System.Data.DataTable).Rows.Count)
    End Sub

    <Fact>
    Public Sub Correlation_ComparesTwoFacts()
        ' the user leaves two facts in the view ("Selecione somente DOIS valores para correlacionar!")
        For Each fato In {"preco_medio", "RecCount"}
            c.dcube1n(c).Facts(fato).Visible = False
        Next
        ProjetoDemo.Dialogos.Clear()
        ProjetoDemo.Responde(DialogResult.OK, Sub() c.CorrelaçãoToolStripMenuItem.PerformClick())
        Dim r = Global.QuaviNoCubo.My.MyProject.Forms.frelacao
        Assert.DoesNotContain(ProjetoDemo.Dialogos, Function(d) d.Contains("Erro"))
        Assert.True(r.grid1.Rows.Count > 0)
        ' each row of the view is listed once
        Dim linhas = r.grid1.Rows.Cast(Of DataGridViewRow)().Where(Function(l) Not l.IsNewRow).ToList()
        Assert.NotEmpty(linhas)
        Assert.All(linhas, Sub(l) Assert.NotEqual("", Trim(CStr(l.Cells(0).Value))))
    End Sub
    <Fact>
    Public Sub Chart_ShowsTheViewInFchart1()
        For Each fato In {"quantidade", "preco_medio", "RecCount"}
            c.dcube1n(c).Facts(fato).Visible = False
        Next
        ' Gráfico of the cube tool strip: fchart1 (modeless) charts the view
        c.ToolStripButton65.PerformClick()
        Dim grafico = Application.OpenForms.OfType(Of fchart1)().Single()
        Try
            Dim serie = grafico.Chartcontrol1.Series.Cast(Of DevExpress.XtraCharts.Series)().First(Function(s) s.Name = "Sul/2024 Valor")
            Dim notebook = serie.Points.Cast(Of DevExpress.XtraCharts.SeriesPoint)().First(Function(pt) pt.Argument = "Notebook/1")
            Assert.Equal(7200.0, notebook.Values(0))
        Finally
            grafico.Close()
        End Try
    End Sub
    <Fact>
    Public Sub AnalysisMenus_PercentInvertAndExpand()
        Dim grade = c.dcube1n(c)
        c.PercentualToolStripMenuItem.PerformClick()
        Assert.True(grade.Facts("Perc_valor").Visible)
        Assert.Equal("#####0.00%", grade.Facts("Perc_valor").Appearance.Format)
        Assert.False(grade.Facts("valor").Enabled)
        c.inverteToolStripMenuItem.PerformClick()
        Assert.True(grade.Transposed)
        Assert.Equal({"regiao", "Ano (data)"}, grade.VAxis.Dims.Select(Function(d) d.Name).ToArray())
        c.ExpandeToolStripMenuItem.PerformClick()
        Assert.Equal(1, grade.VAxis.DrillDownLevel)
    End Sub

    ''' <summary>The same analyses from the visible menu Opções (InformaçõesToolStripMenuItem): each changes the exported CSV.</summary>
    <Fact>
    Public Sub OpcoesMenu_ItemsChangeTheView()
        Dim n = 0
        ' Exportar > CSV: the file dialog, then "Deseja abrir o arquivo agora?" (No)
        Dim exporta = Function() As String()
                          n += 1
                          Dim csv = Path.Combine(p.pasta, "vendas" & n & ".csv")
                          ProjetoDemo.Responde(DialogResult.No, Sub() c.CSVToolStripMenuItem.PerformClick(), csv)
                          Return File.ReadAllLines(csv)
                      End Function
        Dim antes = exporta()
        Dim muda = Function(item As ToolStripMenuItem) As String()
                       item.PerformClick()
                       Dim depois = exporta()
                       Assert.NotEqual(antes, depois)
                       antes = depois
                       Return depois
                   End Function
        ' Percentual: beside each fact its percentage of the fact's grand total (same caption, cells ending with %)
        Dim perc = muda(c.ToolStripMenuItem97), pcab = perc(0).Split(";"c)
        Dim celulas = perc.Skip(1).Select(Function(l) l.Split(";"c)).ToArray()
        Dim qtd = Enumerable.Range(2, pcab.Length - 2).Where(Function(i) pcab(i).EndsWith(" Quantidade")).ToArray()
        Dim valores = qtd.Where(Function(i) Not celulas(0)(i).EndsWith("%")).ToArray(), percs = qtd.Except(valores).ToArray()
        Dim total = celulas.Sum(Function(l) valores.Sum(Function(i) CDbl(l(i))))
        Assert.Equal(valores.Length, percs.Length)
        For Each l In celulas
            For k = 0 To valores.Length - 1
                Dim esperado = CDbl(l(valores(k))) / total * 100
                Assert.InRange(CDbl(l(percs(k)).TrimEnd("%"c)), esperado - 0.006, esperado + 0.006)
            Next
        Next
        Assert.StartsWith("Região;Ano (Data);Impressora 2 Quantidade;", muda(c.ToolStripMenuItem34)(0)) ' Inverte
        Assert.StartsWith("Região;Impressora Quantidade;", muda(c.ToolStripMenuItem42)(0)) ' Agrega: the top dimension of each axis
        Assert.StartsWith("Região;Ano (Data);Impressora 2 Quantidade;", muda(c.ToolStripMenuItem89)(0)) ' Expande
        ' Ordenar por linha: the columns by their Quantidade in the current (first) row; por coluna: the rows by the current (first) column
        Dim linha = muda(c.ToolStripMenuItem130)
        Dim cab = linha(0).Split(";"c), primeira = linha(1).Split(";"c)
        Dim porLinha = Enumerable.Range(2, cab.Length - 2).Where(Function(i) cab(i).EndsWith(" Quantidade") AndAlso Not primeira(i).EndsWith("%")).Select(Function(i) CDbl(primeira(i))).ToArray()
        Dim porColuna = muda(c.ToolStripMenuItem131).Skip(1).Select(Function(l) CDbl(l.Split(";"c)(2))).ToArray()
        Assert.Equal(porLinha.OrderBy(Function(v) v), porLinha)
        Assert.Equal(porColuna.OrderBy(Function(v) v), porColuna)
    End Sub

    ''' <summary>The tab's menu Editar (desenv) opens Form_bi on the tile; Rodar query lists the query's columns.</summary>
    <Fact>
    Public Sub TabMenuEditar_FormBiRunsTheTileQuery()
        Dim consulta As String = Nothing, colunas As New List(Of String)
        ' Form_bi reads the tile from the program's folder (Application.StartupPath): the tile is put there for the job
        Dim programa = Path.Combine(Application.StartupPath, "demo", "ini", "Tabpage1", "layout.ini")
        Dim guardado = File.ReadAllText(programa)
        File.Copy(p.layout, programa, True)
        ProjetoDemo.Dialogos.Clear()
        Try
            ProjetoDemo.Responde(DialogResult.OK, Sub() f.ToolStripMenuItem16.PerformClick(),
                                 usuario:=Function(d)
                                              Dim b = TryCast(d, Form_bi)
                                              If b Is Nothing Then Return False
                                              If consulta IsNot Nothing Then Return True ' answered once; it closes itself
                                              consulta = b.TextBox1.Text
                                              ' after this tick, so that the dialogs Rodar query opens are answered too
                                              b.BeginInvoke(New Action(Sub()
                                                                           b.SimpleButton1.PerformClick() ' Rodar query
                                                                           colunas.AddRange(b.GridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)))
                                                                           colunas.AddRange(b.GridView2.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)))
                                                                           b.Close()
                                                                       End Sub))
                                              Return True
                                          End Function)
        Finally
            File.WriteAllText(programa, guardado)
        End Try
        Assert.Equal("select data, produto, regiao, vendedor, quantidade, valor from vendas", consulta)
        Assert.DoesNotContain(ProjetoDemo.Dialogos, Function(d) d.Contains("Object reference") OrElse d.Contains("out of the range"))
        Assert.Contains("vendedor", colunas) ' the query's columns
        Assert.Contains("Preço médio", colunas) ' the cube's formula
    End Sub

    ''' <summary>Form_bi's Salvar e Sair on the cube tile with no fact left "Valor visivel": the message, and Form_bi stays open.</summary>
    <Fact>
    Public Sub TabMenuEditar_SalvarESairWithNoVisibleFactKeepsFormBiOpen()
        Dim feito = False, fechou = False
        ' Form_bi writes the tile's files in the program's folder (Application.StartupPath): they are put back after the job
        Dim programa = Path.Combine(Application.StartupPath, "demo", "ini", "Tabpage1")
        Dim guardados = Directory.GetFiles(programa).ToDictionary(Function(a) a, Function(a) File.ReadAllBytes(a))
        File.Copy(p.layout, Path.Combine(programa, "layout.ini"), True)
        Directory.CreateDirectory(Path.Combine(p.pasta, "TXTs")) ' the project's TXTs folder, where salvar writes
        ProjetoDemo.Dialogos.Clear()
        Try
            ProjetoDemo.Responde(DialogResult.OK, Sub() f.ToolStripMenuItem16.PerformClick(),
                                 usuario:=Function(d)
                                              Dim b = TryCast(d, Form_bi)
                                              If b Is Nothing Then Return False
                                              If feito Then Return True ' answered once; it closes itself
                                              feito = True
                                              b.BeginInvoke(New Action(Sub()
                                                                           b.SimpleButton1.PerformClick() ' Rodar query
                                                                           b.TextBox8.Text = "Vendas" ' Titulo do projeto (salva_chart asks for it first)
                                                                           For Each r As DataGridViewRow In b.GridView1.Rows
                                                                               If CStr(r.Cells("tipo").Value) = "Valor" Then r.Cells("posicao").Value = "Fora do cubo"
                                                                           Next
                                                                           Dim fecha As FormClosingEventHandler = Sub() fechou = True
                                                                           AddHandler b.FormClosing, fecha
                                                                           b.SalvarESairToolStripMenuItem.PerformClick()
                                                                           RemoveHandler b.FormClosing, fecha
                                                                           b.Close()
                                                                       End Sub))
                                              Return True
                                          End Function)
        Finally
            For Each a In Directory.GetFiles(programa).Except(guardados.Keys)
                File.Delete(a)
            Next
            For Each a In guardados
                File.WriteAllBytes(a.Key, a.Value)
            Next
        End Try
        Assert.Contains(ProjetoDemo.Dialogos, Function(d) d.Contains("Ao menos um campo deve conter valor visivel!"))
        Assert.False(fechou)
    End Sub

    ''' <summary>The dimension filter (mfiltro, opened from a dimension's title).</summary>
    <Fact>
    Public Sub DimensionFilter_KeepsOnlyTheCheckedValuesInTheGrid()
        Dim grade = c.dcube1n(c)
        Using m As New mfiltro
            m.Label2.Text = "Produto"
            m.Label3.Text = "produto"
            m.Show()
            For i = 0 To m.CheckedListBox1.Items.Count - 1
                m.CheckedListBox1.SetItemChecked(i, CStr(m.CheckedListBox1.Items(i)) = "Notebook")
            Next
            m.Button1.PerformClick()
        End Using
        Dim produtos = Enumerable.Range(0, grade.VAxis.Length - 1).Select(Function(i) CStr(grade.VAxis.GetSection(i).GetValue(0))).Distinct().ToArray() ' the last section: the totals
        Assert.Equal({"Notebook"}, produtos)
        Assert.Equal("Filtros: Produto", f.statusfiltros.Text)
    End Sub

    ''' <summary>The filter/ranking dialog (ffiltro): Inverso and Sem Ordenar are flags of their own, each clicked on and off.</summary>
    <Fact>
    Public Sub FilterRanking_InversoAndSemOrdenarGoTogether()
        Dim clica = Sub(x As Control) GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(x, {EventArgs.Empty})
        vgauge = c.dcube1n(c).Name
        Using d As New ffiltro(c.dcube1n(c), "Vendas")
            d.Show()
            clica(d.cbInverse)
            clica(d.cbNoSort)
            Assert.True(d.cbInverse.Checked AndAlso d.cbNoSort.Checked)
            clica(d.cbInverse)
            Assert.False(d.cbInverse.Checked)
        End Using
    End Sub

    ''' <summary>A double click on a dimension's title in the grid opens that dimension's filter (mfiltro).</summary>
    <Fact>
    Public Sub DimensionTitle_DoubleClickOpensItsFilter()
        Dim grade = c.dcube1n(c), aberto As String = Nothing
        ' the outside dimensions' titles head the grid, below the Opções menu that covers its top: Vendedor first
        Dim clique As New MouseEventArgs(MouseButtons.Left, 2, 5, c.MenuStrip1.Bottom - grade.Top + 5, 0)
        ProjetoDemo.Responde(DialogResult.Cancel, Sub() GetType(Control).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grade, {clique}),
                             usuario:=Function(d)
                                          If TypeOf d Is mfiltro Then aberto = CType(d, mfiltro).Label2.Text & "/" & CType(d, mfiltro).Label3.Text
                                          Return False
                                      End Function)
        Assert.Equal("Vendedor/vendedor", aberto)
    End Sub
    ''' <summary>Abas > Remover on the cube's only page leaves it shown, with its grid.</summary>
    <Fact>
    Public Sub Abas_RemoverKeepsTheOnlyPage()
        c.removerToolStripMenuItem.PerformClick()
        Assert.True(c.TabControl1.TabPages(0).PageVisible)
        Assert.Same(c.dcube1, c.dcube1n(c))
    End Sub
    ''' <summary>Abas > Nova after a middle page was removed shows that page again and loads the cube into it.</summary>
    <Fact>
    Public Sub Abas_NovaShowsTheRemovedMiddlePage()
        c.ToolStripMenuItem208.PerformClick()
        c.ToolStripMenuItem208.PerformClick()
        c.TabControl1.SelectedTabPageIndex = 1
        c.removerToolStripMenuItem.PerformClick()
        c.ToolStripMenuItem208.PerformClick()
        Assert.True(c.TabControl1.TabPages(1).PageVisible)
        Assert.Same(c.dcube1a, c.dcube1n(c))
    End Sub
End Class
