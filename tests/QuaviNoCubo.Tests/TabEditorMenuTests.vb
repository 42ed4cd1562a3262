Imports System.Windows.Forms

''' <summary>The tab editor's Arquivo menu (Abas > Editar abas, Form5_abas): Duplicar and Agrupamento.</summary>
Public Class TabEditorMenuTests
    Implements IDisposable

    Private ReadOnly p As New ProjetoDemo
    Private f As form1

    Public Sub New()
        ProjetoDemo.Responde(DialogResult.OK, Sub() f = p.Abre())
        ' the editor lists the users as form1 and the login reach them
        sqlu = INIRead(sPath1, "section", "sqlu", "user")
        tipou = acha_tipoc(INIRead(sPath1, "section", "tipo_stringODBC", "odbc"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        p.Dispose()
    End Sub

    <Fact>
    Public Sub Duplicar_AddsATabWithTheSettingsAndLayout_ThatAgrupamentoLists()
        INIWrite(sPath, "demo", "tabpages1_backcolor", "Red")
        Dim grupos As New List(Of String)
        Using ed As New Form5_abas
            ed.Show()
            ProjetoDemo.Responde(DialogResult.OK, Sub() ed.DuplicarToolStripMenuItem.PerformClick(),
                                 usuario:=Function(d)
                                              For Each caixa In d.Controls.OfType(Of TextBox)()
                                                  caixa.Text = "Vendas 2" ' the new tab's name
                                              Next
                                              Return False
                                          End Function)
            Assert.Equal("Tabpages2", ed.ComboBox1.Text)
            ProjetoDemo.Responde(DialogResult.Cancel, Sub() ed.AgrupamentoToolStripMenuItem.PerformClick(),
                                 usuario:=Function(d)
                                              Dim g = TryCast(d, Form_tabpgrupos)
                                              If g IsNot Nothing AndAlso grupos.Count = 0 Then grupos.AddRange(g.ListBox1.Items.Cast(Of String)())
                                              Return False
                                          End Function)
        End Using
        Assert.Equal("2", INIRead(sPath, "demo", "tabpages", ""))
        Assert.Equal("Vendas 2", INIRead(sPath, "demo", "tabpages2", ""))
        Assert.Equal("Red", INIRead(sPath, "demo", "tabpages2_backcolor", ""))
        Assert.Equal(File.ReadAllLines(p.layout), File.ReadAllLines(Path.Combine(p.pasta, "demo", "ini", "Tabpage2", "layout.ini")))
        Assert.Equal("Vendas 2", f.TabControl1.TabPages(f.TabControl1.TabPages.Count - 1).Text)
        Assert.Equal({"Vendas", "Vendas 2"}, grupos)
    End Sub
End Class
