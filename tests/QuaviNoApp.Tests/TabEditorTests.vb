Imports System.Windows.Forms

''' <summary>
''' The tab editor (form1's menu Abas > Editar abas opens Form5_abas) on a copy of the demo project,
''' with the globals Form1_shown sets from the command line desenv/demo; its user list comes from the
''' demo users table (MariaDB, started by .ci/services).
''' </summary>
Public Class TabEditorTests
    Implements IDisposable

    Private ReadOnly pasta As String = Path.Combine(Path.GetTempPath(), "quavino_" & Guid.NewGuid().ToString("N"))
    ' salvar makes the folder of a new tab under the program's folder (here the test's)
    Private ReadOnly novaPasta As String = Path.Combine(Application.StartupPath, "demo", "ini", "TabPage2")

    Public Sub New()
        Dim saida = Path.GetDirectoryName(New Uri(GetType(TabEditorTests).Assembly.CodeBase).LocalPath)
        For Each item In {"Configs", "demo"}
            My.Computer.FileSystem.CopyDirectory(Path.Combine(saida, item), Path.Combine(pasta, item))
        Next
        pastaprojeto = pasta
        projeto = "demo"
        Module1.pasta = "demo"
        modo = "desenv"
        sPath = pconfig()
        sPath1 = pasta & "\Configs\config1.ini"
        conexaou = INIRead(sPath1, "section", "conexaou", "")
        sqlu = INIRead(sPath1, "section", "sqlu", "user")
        tipou = acha_tipoc(INIRead(sPath1, "section", "tipo_stringODBC", "odbc"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Directory.Exists(novaPasta) Then Directory.Delete(novaPasta, True)
        Global.QuaviNo.My.MyProject.Forms.form1 = Nothing
        Directory.Delete(pasta, True)
    End Sub

    <Fact>
    Public Sub NewTab_IsSavedInTheTabsListAndAddedToTheMainWindow()
        Dim abas = Global.QuaviNo.My.MyProject.Forms.form1.TabControl1.TabPages
        Dim antes = abas.Count
        Using f As New Form5_abas
            f.Show() ' its Load lists the project's tabs
            Assert.Equal("Tabpages1", f.ComboBox1.Text)
            Assert.Equal("Vendas", f.TextBox2.Text)
            Assert.Contains("demo", f.List6.Items.Cast(Of Object).Select(Function(u) CStr(u)))
            f.NovaToolStripMenuItem1.PerformClick()
            ' the new tab's slot is a Mover target under the same number as in the tabs list
            Assert.Equal("Tabpages2", f.ComboBox1.Text)
            Assert.Equal("Tabpages2", f.textbox1.Items(f.textbox1.Items.Count - 1))
            f.TextBox2.Text = "Regioes"
            f.SalvarToolStripMenuItem.PerformClick()
            Assert.Equal("Tabpage salva.", f.status.Text)
        End Using
        Assert.Equal("2", INIRead(sPath, "demo", "tabpages", ""))
        Assert.Equal("Regioes", INIRead(sPath, "demo", "tabpages2", ""))
        Assert.True(Directory.Exists(novaPasta))
        Assert.Equal(antes + 1, abas.Count)
        Assert.Equal("Regioes", abas(abas.Count - 1).Text)
    End Sub

    ''' <summary>The dictionary (Desenvolvimento > Dicionário, Form_dic): a query run, then Exportar para Excel.</summary>
    <Fact>
    Public Sub Dictionary_ExportToExcel_TheWorkbookHoldsTheCells()
        ' form1.ExportToExcel shows Excel (its stand-in writes the workbook shown to the temp folder)
        Dim antes = Directory.GetFiles(Path.GetTempPath(), "excel_*.xlsx")
        Using d As New Form_dic
            d.Show()
            d.TextBox1.Text = "select produto, valor from vendas where id <= 2 order by id"
            d.Button1.PerformClick() ' Rodar
            d.ExportarParaExcelToolStripMenuItem.PerformClick()
        End Using
        Dim livro = Directory.GetFiles(Path.GetTempPath(), "excel_*.xlsx").Except(antes).Single()
        Try
            Using s = File.OpenRead(livro), book As New ClosedXML.Excel.XLWorkbook(s)
                Dim folha = book.Worksheet(1)
                Assert.Equal("produto", folha.Cell(1, 1).GetString())
                Assert.Equal("Notebook", folha.Cell(2, 1).GetString())
                Assert.Equal(4250.0, folha.Cell(3, 2).GetDouble())
            End Using
        Finally
            File.Delete(livro)
        End Try
    End Sub
    ''' <summary>
    ''' The scenarios of a cube tile (form_cenarios, as the tile's Opções > Cenários opens it on its grid):
    ''' Novo, a name and Arquivo > Salvar keep the tab's list of scenarios.
    ''' </summary>
    <Fact>
    Public Sub Scenarios_AreListedForTheTabOnAFreshInstall()
        Dim f = Global.QuaviNo.My.MyProject.Forms.form1
        f.carrega_tabpages()
        Module1.tabp = f.TabControl1.TabPages(0)
        f.vpathf() ' the tab's layout.ini, as loading the tab sets it
        vgauge = "bi_1" ' the tile's grid, as Form_ccubex sets it
        Using c As New form_cenarios(Nothing)
            c.Show()
            c.NovoToolStripMenuItem.PerformClick()
            c.cen.Text = "mensal"
            c.SalvarToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal({"mensal"}, File.ReadAllLines(Path.Combine(pasta, "cenarios", "demo", "ini", "Tabpage1", "bi_1_cenarios.ini")))
    End Sub

    ''' <summary>
    ''' The cube tile's four views to open at start are taken: Selecionar para abrir on a fifth
    ''' leaves the tile's settings in the tab's layout.ini as they were.
    ''' </summary>
    <Fact>
    Public Sub Scenarios_AFifthViewToOpen_KeepsTheTileSettings()
        Dim f = Global.QuaviNo.My.MyProject.Forms.form1
        f.carrega_tabpages()
        Module1.tabp = f.TabControl1.TabPages(0)
        f.vpathf()
        vgauge = "bi_1"
        INIWrite(vpath, "bi_1", "nomeinterno", "vendas")
        Dim vistas = {"jan", "fev", "mar", "abr", "mai"}
        Dim aba = Path.Combine(pasta, "cenarios", "demo", "ini", "Tabpage1")
        Directory.CreateDirectory(aba)
        For i = 0 To 4
            File.WriteAllText(Path.Combine(aba, "bi_1_" & vistas(i) & ".ini"), "")
            If i < 4 Then INIWrite(vpath, "bi_1", "cen_abrir" & If(i = 0, "", CStr(i + 1)), vistas(i))
        Next
        Using c As New form_cenarios(New AxCCubeX4.AxContourCubeX With {.Name = "bi_1"})
            c.Show()
            c.grid1.CurrentCell = c.grid1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "mai").Cells(0)
            c.SelecionarParaAbrirToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal("vendas", INIRead(vpath, "bi_1", "nomeinterno", ""))
        Assert.Equal("abr", INIRead(vpath, "bi_1", "cen_abrir4", ""))
    End Sub

    ''' <summary>DynamicL2S: the LINQ to SQL class written for a query maps each column with its database type.</summary>
    <Fact>
    Public Sub DynamicL2S_MapsEachColumnWithItsDatabaseType()
        Using c As New Devart.Data.Universal.UniConnection("Provider=SQLite;Data Source=" & Path.Combine(pasta, "l2s.db"))
            c.Open()
            Using k = c.CreateCommand()
                k.CommandText = "create table vendas (id INT NOT NULL PRIMARY KEY, produto NVARCHAR(50))"
                k.ExecuteNonQuery()
            End Using
            c.Close()
            Dim classe As Type = DynamicL2S.L2SClassObject(c, "select id, produto from vendas").GetType()
            Assert.Equal("INT NOT NULL", classe.GetProperty("id").GetCustomAttributes(False)(0).DbType)
            Assert.Equal("NVARCHAR", classe.GetProperty("produto").GetCustomAttributes(False)(0).DbType)
        End Using
    End Sub
End Class
