Imports System.Windows.Forms

''' <summary>The cube tile: opening it in Form_ccubex and its analysis and export menus.</summary>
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
        End Using
    End Sub
End Class
