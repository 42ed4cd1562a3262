Imports System.Windows.Forms

''' <summary>The tab editor's Arquivo menu (Abas > Editar abas, Form5_abas): Duplicar and Agrupamento.</summary>
Public Class TabEditorMenuTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh ProjetoDemo for each test instance, released in Dispose; its pasta and layout give
    ''' the paths the tests below check.
    ''' </summary>
    Private ReadOnly p As New ProjetoDemo
    Private f As form1

    Public Sub New()
        ' Opens the demo project inside Responde with OK, keeping the main window in f for the
        ' Duplicar and Esticar tests.
        ProjetoDemo.Responde(DialogResult.OK, Sub() f = p.Abre())
        ' the editor lists the users as form1 and the login reach them
        sqlu = INIRead(sPath1, "section", "sqlu", "user")
        ' Set after Abre, as the TabEditorTests constructor does, so the user query and its
        ' connection type come from config1.ini, with user and odbc when a key is absent.
        tipou = acha_tipoc(INIRead(sPath1, "section", "tipo_stringODBC", "odbc"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        p.Dispose()
    End Sub

    <Fact>
    Public Sub Duplicar_AddsATabWithTheSettingsAndLayout_ThatAgrupamentoLists()
        ' A tab 1 setting that Duplicar must carry over, checked as tabpages2_backcolor below.
        INIWrite(sPath, "demo", "tabpages1_backcolor", "Red")
        Dim grupos As New List(Of String)
        Using ed As New Form5_abas
            ed.Show()
            ' The name dialog gets every TextBox set to Vendas 2, the name later found in the ini
            ' and on the main window's last tab.
            ProjetoDemo.Responde(DialogResult.OK, Sub() ed.DuplicarToolStripMenuItem.PerformClick(),
                                 usuario:=Function(d)
                                              For Each caixa In d.Controls.OfType(Of TextBox)()
                                                  caixa.Text = "Vendas 2" ' the new tab's name
                                              Next
                                              Return False
                                          End Function)
            ' Duplicar puts the copy in the next slot: one tab before, so Tabpages2.
            Assert.Equal("Tabpages2", ed.ComboBox1.Text)
            ' The grouping list is copied from the first Form_tabpgrupos only; the Count check
            ' keeps a second call from adding its items twice.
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
        ' The copy's layout.ini matches tab 1's line for line.
        Assert.Equal(File.ReadAllLines(p.layout), File.ReadAllLines(Path.Combine(p.pasta, "demo", "ini", "Tabpage2", "layout.ini")))
        Assert.Equal("Vendas 2", f.TabControl1.TabPages(f.TabControl1.TabPages.Count - 1).Text)
        Assert.Equal({"Vendas", "Vendas 2"}, grupos)
    End Sub

    ''' <summary>
    ''' Mover of tab 1 to place 2 with a scenario "_old" folder left by an earlier, interrupted move:
    ''' the tab's folder and its scenarios go to place 2, tab 2's folder to place 1.
    ''' </summary>
    <Fact>
    Public Sub Mover_WithALeftoverScenarioFolder_MovesTheTabWhole()
        ' A second tab, Metas, with its own folder, so place 2 exists and has a folder to swap.
        INIWrite(sPath, "demo", "tabpages", "2")
        INIWrite(sPath, "demo", "tabpages2", "Metas")
        Dim ini = Path.Combine(p.pasta, "demo", "ini")
        Directory.CreateDirectory(Path.Combine(ini, "Tabpage2"))
        Dim cenarios = Path.Combine(p.pasta, "cenarios", "demo", "ini")
        Directory.CreateDirectory(Path.Combine(cenarios, "Tabpage1"))
        File.WriteAllText(Path.Combine(cenarios, "Tabpage1", "vendas.lt"), "cenario")
        ' The _old folder left by an interrupted move, which the move must get past.
        Directory.CreateDirectory(Path.Combine(cenarios, "Tabpage1_old"))
        ' Tab 1's layout, read before the move, to find it under Tabpage2 afterwards.
        Dim layout = File.ReadAllLines(p.layout)
        Using ed As New Form5_abas
            ed.Show()
            ed.ComboBox1.SelectedItem = "Tabpages1"
            ProjetoDemo.Responde(DialogResult.OK, Sub() ed.mover("2"))
        End Using
        Assert.Equal(layout, File.ReadAllLines(Path.Combine(ini, "Tabpage2", "layout.ini")))
        Assert.True(File.Exists(Path.Combine(cenarios, "Tabpage2", "vendas.lt")))
        Assert.True(Directory.Exists(Path.Combine(ini, "Tabpage1")))
        Assert.False(Directory.Exists(Path.Combine(ini, "Tabpage1_old")))
    End Sub

    ''' <summary>The tab's menu Esticar on the last (here the only) tab: it stretches that tab's background and keeps the choice.</summary>
    <Fact>
    Public Sub Esticar_OnTheLastTab_StretchesItAndSavesTheChoice()
        f.TabControl1.SelectedTabPageIndex = 0
        ' Unchecked first, so this click is the one that turns stretching on.
        f.EsticarToolStripMenuItem.Checked = False
        f.EsticarToolStripMenuItem.PerformClick()
        Assert.Equal(ImageLayout.Stretch, f.TabControl1.TabPages(0).BackgroundImageLayout)
        ' The choice is kept in the project ini under the tab's number: tab 1 gives
        ' tabpages1_stret.
        Assert.Equal("True", INIRead(sPath, "demo", "tabpages1_stret", ""))
    End Sub
End Class
