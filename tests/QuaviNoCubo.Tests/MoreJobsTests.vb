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

    ''' <summary>Runs job; when the modal form named nome opens, acao does the user's part in it.</summary>
    Private Shared Sub NoDialogo(nome As String, acao As Action(Of Form), job As Action)
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               Dim d = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Name = nome AndAlso x.Modal)
                               If d Is Nothing Then Exit Sub
                               t.Stop()
                               acao(d)
                           End Sub
        t.Start()
        Try
            job()
        Finally
            t.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub ValueFilters_FromThePeriodFilter_SaveUnderTheOpenProject()
        ' the queries of the value filters stand in TXTs\<projeto>\ of the project folder
        My.Computer.FileSystem.CopyDirectory(Path.Combine(ProjetoDemo.saida, "TXTs"), Path.Combine(p.pasta, "TXTs"))
        Dim t = Global.QuaviNoCubo.My.MyProject.Forms.Form_tfiltro
        t.Show()
        NoDialogo("Form4f", Sub(d)
                                Dim v = CType(d, Form4f)
                                v.TextBox14.Text = "Produto"
                                v.TextBox15.Text = "produto"
                                v.SalvarESairToolStripMenuItem.PerformClick()
                            End Sub, Sub() t.FiltrosAdicionaisToolStripMenuItem.PerformClick())
        Assert.Equal("demo", projeto)
        Dim conf = Path.Combine(p.pasta, "Configs", "config_demo.ini")
        Assert.Equal("Produto", INIRead(conf, "demo", "nome_filtro", ""))
        Assert.Equal("produto", INIRead(conf, "demo", "campo_filtro", ""))
        Assert.Equal("select distinct produto from vendas", File.ReadAllText(Path.Combine(p.pasta, "TXTs", "demo", "demo_filtro.memo")).Trim())
    End Sub
End Class
