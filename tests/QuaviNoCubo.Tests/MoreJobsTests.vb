Imports System.Windows.Forms

''' <summary>The global value filters (Form4f, from the period filter's menu).</summary>
Public Class MoreJobsTests
    Implements IDisposable

    Private ReadOnly p As New ProjetoDemo
    Private f As form1

    Public Sub New()
        ProjetoDemo.Responde(DialogResult.OK, Sub() f = p.Abre())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Global.QuaviNoCubo.My.MyProject.Forms.Form_tfiltro.Hide()
        p.Dispose()
    End Sub

    <Fact>
    Public Sub ValueFilters_FromThePeriodFilter_SaveUnderTheOpenProject()
        ' the queries of the value filters stand in TXTs\<projeto>\ of the project folder
        My.Computer.FileSystem.CopyDirectory(Path.Combine(ProjetoDemo.saida, "TXTs"), Path.Combine(p.pasta, "TXTs"))
        Dim t = Global.QuaviNoCubo.My.MyProject.Forms.Form_tfiltro
        t.Show()
        ProjetoDemo.Responde(DialogResult.OK, Sub() t.FiltrosAdicionaisToolStripMenuItem.PerformClick(),
                             usuario:=Function(d)
                                          Dim v = TryCast(d, Form4f)
                                          If v Is Nothing Then Return False
                                          v.TextBox14.Text = "Produto"
                                          v.TextBox15.Text = "produto"
                                          v.SalvarESairToolStripMenuItem.PerformClick()
                                          Return True
                                      End Function)
        Assert.Equal("demo", projeto)
        Dim conf = Path.Combine(p.pasta, "Configs", "config_demo.ini")
        Assert.Equal("Produto", INIRead(conf, "demo", "nome_filtro", ""))
        Assert.Equal("produto", INIRead(conf, "demo", "campo_filtro", ""))
        Assert.Equal("select distinct produto from vendas", File.ReadAllText(Path.Combine(p.pasta, "TXTs", "demo", "demo_filtro.memo")).Trim())
    End Sub
End Class
