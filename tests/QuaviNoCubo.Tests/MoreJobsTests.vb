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

    ''' <summary>A chart tile's Seletor de Estilos (the chart wizard) closed with Cancel.</summary>
    <Fact>
    Public Sub ChartStyles_CancelSavesNothing()
        Dim c As New DevExpress.XtraCharts.ChartControl With {.Name = "chart_1"}
        c.SeriesTemplate.View = New DevExpress.XtraCharts.PieSeriesView()
        Module1.tabp.Controls.Add(c)
        rightcontrol = c
        ProjetoDemo.Responde(DialogResult.Cancel, Sub() f.SeletorDeEstilosToolStripMenuItem.PerformClick())
        Assert.Equal("", INIRead(p.layout, "chart_1", "tipo", "", False, False))
    End Sub

    ''' <summary>The tab editor (Abas > Editar abas, Form5_abas): Exportar aba into a folder the user picks.</summary>
    <Fact>
    Public Sub TabEditor_ExportTab_CopiesTheFolderAndWritesTheTabKeys()
        Dim destino = Path.Combine(p.pasta, "exportada")
        Directory.CreateDirectory(destino)
        INIWrite(sPath, "demo", "tabpages1_backcolor", "Red")
        ' the users table that the editor lists, as Form1_shown reads it from config1.ini
        sqlu = INIRead(sPath1, "section", "sqlu", "user")
        tipou = acha_tipoc(INIRead(sPath1, "section", "tipo_stringODBC", "odbc"))
        Using t As New Form5_abas
            t.Show() ' its Load lists the project's tabs: Tabpages1 chosen
            ' the folder dialog (the folder picked), then "Aba exportada com sucesso em: ..." (OK)
            ProjetoDemo.Responde(DialogResult.OK, Sub() t.ExportarToolStripMenuItem1.PerformClick(),
                                 usuario:=Function(d)
                                              Dim dono = d.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(d)
                                              If TypeOf dono IsNot FolderBrowserDialog Then Return False
                                              GetType(FolderBrowserDialog).GetField("selectedPath", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(dono, destino)
                                              d.DialogResult = DialogResult.OK
                                              Return True
                                          End Function)
        End Using
        Assert.True(File.Exists(Path.Combine(destino, "Tabpages1", "layout.ini")))
        Dim exportado = Path.Combine(destino, "config_demo.ini")
        Assert.Equal("Vendas", INIRead(exportado, "demo", "Tabpages1"))
        Assert.Equal("Red", INIRead(exportado, "demo", "Tabpages1_backcolor"))
    End Sub

    ''' <summary>Projeto > Editar Dados (form_dtabela, shown with tdinamica=True) on the demo project's own connection.</summary>
    <Fact>
    Public Sub EditData_ListsTheTablesAndSavesAnEditedRow()
        Dim tela As form_dtabela = Nothing, tabelas As New List(Of String)
        ProjetoDemo.Responde(DialogResult.OK, Sub() f.EditarTabelaToolStripMenuItem.PerformClick(),
                             usuario:=Function(d)
                                          Dim t = TryCast(d, form_dtabela)
                                          If t Is Nothing Then Return False
                                          If tela IsNot Nothing Then Return True ' the user's part runs once; it closes the form
                                          tela = t
                                          tabelas.AddRange(t.ComboBox7.Items.Cast(Of Object)().Select(Function(x) CStr(x)))
                                          ' after this tick, so that the messages of Autorizar and Salvar are answered too
                                          t.BeginInvoke(New Action(Sub()
                                                                       Try
                                                                           t.ComboBox7.Text = "vendas"
                                                                           t.Button2.PerformClick() ' Autorizar: the table fills the grid
                                                                           Dim linha = t.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells("id").Value) = 20)
                                                                           linha.Cells("vendedor").Value = "Teste"
                                                                           t.CancelarToolStripMenuItem.PerformClick() ' Salvar
                                                                       Finally
                                                                           t.ConfirmarToolStripMenuItem.PerformClick() ' Sair
                                                                       End Try
                                                                   End Sub))
                                          Return True
                                      End Function)
        ' disposed while form1, its owner, stands, after the message boxes it owns (Mono's finalizers fail after them)
        For Each caixa In tela.OwnedForms.ToArray()
            caixa.Dispose()
        Next
        tela.Dispose()
        Assert.Contains("vendas", tabelas)
        Using cn As System.Data.Common.DbConnection = oconexao()
            cn.Open()
            Dim cmd = cn.CreateCommand()
            cmd.CommandText = "select vendedor from vendas where id = 20"
            Dim salvo = CStr(cmd.ExecuteScalar())
            cmd.CommandText = "update vendas set vendedor = 'Diego' where id = 20" ' the demo row back
            cmd.ExecuteNonQuery()
            Assert.Equal("Teste", salvo)
        End Using
    End Sub
End Class
