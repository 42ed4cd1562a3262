Imports System.Windows.Forms

''' <summary>'Build a cube': form1.cria_cubo starts criadata.exe on the tile's query (demo MariaDB, ODBC).</summary>
Public Class CriaCuboTests
    Implements IDisposable

    Private ReadOnly p As New ProjetoDemo
    ' criadata.exe reads the cube's definition from bi\<cube>\ beside it: the cube folder beside the exes
    Private ReadOnly cubos As String = Path.Combine(ProjetoDemo.saida, "BI")

    Public Sub Dispose() Implements IDisposable.Dispose
        p.Dispose()
        For Each f In Directory.GetFiles(Path.Combine(cubos, "vendas"), "*.cub")
            File.Delete(f)
        Next
    End Sub

    <Fact>
    Public Sub BuildCube_RunsCriadataAndReloadsTheViewer()
        Dim f As form1 = Nothing
        ProjetoDemo.Responde(DialogResult.OK, Sub() f = p.Abre())
        f.caminhocubo = cubos.Replace("/", "\") ' the option caminhocubo= of the command line
        Environment.SetEnvironmentVariable("BROWSER", "true") ' criadata shows its log with xdg-open
        ProjetoDemo.Responde(DialogResult.OK, Sub() f.cria_cubo(0))
        Dim cub = Path.Combine(cubos, "vendas", "vendas.cub")
        Assert.True(File.Exists(cub))
        Assert.Contains("select data, produto, regiao, vendedor, quantidade, valor from vendas", File.ReadAllText(Path.Combine(cubos, "vendas", "sql.txt"), Text.Encoding.GetEncoding("ISO-8859-1")))
        Dim c = ProjetoDemo.Cubo(f)
        Assert.True(c.dcube1n(c).Cube.Active)
        Assert.Contains("Notebook", c.dcube1n(c).Cube.Dims("produto").GetValues(1).Cast(Of Object).Select(Function(v) CStr(v)))
    End Sub

    <Fact>
    Public Sub BuildCube_OnATabWithoutItsViewer_PutsOneThere()
        Dim f As form1 = Nothing
        ProjetoDemo.Responde(DialogResult.OK, Sub() f = p.Abre())
        ' the tab has no cube viewer yet, and the tile loads its rows itself (no criadata)
        Dim antigo = ProjetoDemo.Cubo(f)
        Module1.tabp.Controls.Remove(antigo)
        antigo.Dispose()
        INIWrite(p.layout, "bi_1", "volumes", "False")
        ProjetoDemo.Responde(DialogResult.OK, Sub() f.cria_cubo(0))
        Dim c = ProjetoDemo.Cubo(f)
        Assert.True(c.dcube1n(c).Cube.Active)
        Assert.Contains("Notebook", c.dcube1n(c).Cube.Dims("produto").GetValues(1).Cast(Of Object).Select(Function(v) CStr(v)))
    End Sub

    <Fact>
    Public Sub BuildCube_WithNoRows_SaysSoAndClosesItsWaitDialog()
        Dim f As form1 = Nothing
        ProjetoDemo.Responde(DialogResult.OK, Sub() f = p.Abre())
        INIWrite(p.layout, "bi_1", "volumes", "False")
        INIWrite(p.layout, "bi_1", "value", "select produto, valor from vendas where valor < 0")
        ProjetoDemo.Responde(DialogResult.OK, Sub() f.cria_cubo(0))
        Assert.Contains(ProjetoDemo.Dialogos, Function(d) d.Contains("cubo sem dados"))
        Assert.DoesNotContain(Application.OpenForms.OfType(Of DevExpress.Utils.WaitDialogForm)(), Function(w) w.Visible)
    End Sub
End Class
