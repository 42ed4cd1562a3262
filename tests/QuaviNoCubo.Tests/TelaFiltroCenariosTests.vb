Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' form1 and the cube tile on a fresh copy of the demo project, started as the program starts:
''' form1's Load, the period filter the start shows, fills and hides, the scenarios of the cube
''' tile for the demo's developer user, and the cube script of Opções.
''' </summary>
Public Class TelaFiltroCenariosTests
    Implements IDisposable

    Private ReadOnly p As New ProjetoDemo
    Private f As form1
    Private ReadOnly antes As String = Environment.CurrentDirectory

    Public Sub New()
        ' the program runs from its own folder, which holds the project
        Environment.CurrentDirectory = p.pasta
        ProjetoDemo.Responde(DialogResult.OK, Sub() f = p.Abre())
        ' form1's Load, as showing the window raises it
        GetType(Form).GetMethod("OnLoad", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = antes
        GlobalVariables.lerbase = ""
        Global.QuaviNoCubo.My.MyProject.Forms.Form_tfiltro.Hide()
        p.Dispose()
    End Sub

    ''' <summary>Answers the dialog d of a job step by step (a message box it opens is answered by Responde).</summary>
    Private Shared Function Passos(d As Form, ParamArray acoes() As Action) As Func(Of Form, Boolean)
        Dim n = 0
        Return Function(x)
                   If x IsNot d Then Return False
                   If Application.OpenForms.Cast(Of Form)().Any(Function(o) o.Modal AndAlso o IsNot d) Then Return True
                   If n < acoes.Length Then d.BeginInvoke(acoes(n)) ' out of the answering timer, as a click
                   n += 1
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub ExportHtml_WritesTheTabInTheTempFolderOfAFreshInstall()
        ProjetoDemo.Dialogos.Clear()
        ' Exportar Tela > HTML, twice: the write check leaves nothing behind
        ProjetoDemo.Responde(DialogResult.OK, Sub() f.HTMLToolStripMenuItem.PerformClick())
        ProjetoDemo.Responde(DialogResult.OK, Sub() f.HTMLToolStripMenuItem.PerformClick())
        Assert.Empty(ProjetoDemo.Dialogos)
        Assert.Contains("data:image/jpeg;base64,", File.ReadAllText(Path.Combine(p.pasta, "temp", "tabp.html")))
        Assert.True(File.Exists(Path.Combine(p.pasta, "temp", "tabp.bmp")))
        Assert.False(File.Exists(Path.Combine(p.pasta, "temp", "tempfile.tmp")))
    End Sub

    <Fact>
    Public Sub PeriodFilter_FromTheMenu_RefusesTwoYearsAndAppliesAPeriod()
        INIWrite(sPath, projeto, "formatdate", "date") ' the period is picked as two dates
        INIWrite(sPath, projeto, "date2", "True")
        INIWrite(sPath, projeto, "mesmoano", "True")
        Dim t = Global.QuaviNoCubo.My.MyProject.Forms.Form_tfiltro
        ' as Form1_shown: shown, filled and hidden
        t.Show()
        t.carrega_periodo()
        t.carrega_filtros()
        t.Hide()
        Dim usavel As Boolean
        ProjetoDemo.Dialogos.Clear()
        ProjetoDemo.Responde(DialogResult.OK, Sub() f.ToolStripMenuItem21.PerformClick(), usuario:=Passos(t,
            Sub()
                usavel = t.Enabled
                If Not usavel Then t.Hide() : Exit Sub ' no click reaches it: the user can only leave
                t.pick1.Value = New Date(2023, 11, 1)
                t.pick2.Value = New Date(2024, 2, 1)
                t.OKToolStripMenuItem.PerformClick()
            End Sub,
            Sub()
                t.pick1.Value = New Date(2024, 3, 1)
                t.pick2.Value = New Date(2024, 5, 31)
                t.OKToolStripMenuItem.PerformClick()
            End Sub))
        Assert.True(usavel)
        Assert.Contains(ProjetoDemo.Dialogos, Function(d) d.Contains("Anos devem ser iguais!"))
        Assert.False(t.Visible)
        Assert.True(f.Enabled)
        Assert.Equal("select * from vendas where data between '3/1/2024' and '5/31/2024'", f.repq("select * from vendas where data between '#dt1#' and '#dt2#'"))
    End Sub

    ''' <summary>Opções > Cenários > Abrir/Excluir, with a user's part in form_cenarios.</summary>
    Private Sub Cenarios(c As Form_ccubex, ParamArray acoes() As Action(Of form_cenarios))
        Dim resposta As Func(Of Form, Boolean) = Nothing
        ProjetoDemo.Responde(DialogResult.No, Sub() c.ToolStripMenuItem129.PerformClick(), usuario:=
            Function(d)
                Dim fc = TryCast(d, form_cenarios)
                If fc Is Nothing Then Return False
                If resposta Is Nothing Then resposta = Passos(fc, acoes.Select(Function(a) CType(Sub() a(fc), Action)).ToArray())
                Return resposta(d)
            End Function)
    End Sub

    <Fact>
    Public Sub Scenarios_TheDeveloperSavesTwoAndOpensOne()
        tipou = "odbc" ' config1.ini tipo_stringODBC, as Form1_shown reads it
        Using l As New LoginForm
            l.UsernameTextBox.Text = "admin"
            l.PasswordTextBox.Text = "admin"
            l.Button3.PerformClick()
        End Using
        Dim c = ProjetoDemo.Cubo(f)
        Dim grade = c.dcube1n(c)
        ' Novo, a name, Arquivo > Salvar; the layout changed, the same again; Sair
        Cenarios(c,
            Sub(fc)
                fc.NovoToolStripMenuItem.PerformClick()
                fc.cen.Text = "mensal"
                fc.SalvarToolStripMenuItem.PerformClick()
            End Sub,
            Sub(fc)
                grade.Cube.Dims("vendedor").MoveTo(CCubeX4.TxDimAxis.xda_vertical)
                fc.NovoToolStripMenuItem.PerformClick()
                fc.cen.Text = "porvendedor"
                fc.SalvarToolStripMenuItem.PerformClick()
            End Sub,
            Sub(fc) fc.SairToolStripMenuItem1.PerformClick())
        Assert.True(File.Exists(Path.Combine(p.pasta, "BI", "vendas", "mensal.lt")))
        Assert.True(File.Exists(Path.Combine(p.pasta, "BI", "vendas", "porvendedor.lt")))
        ' later: the first one picked and opened (Abrir; "Deseja abrir em nova aba?" No)
        Cenarios(c,
            Sub(fc)
                fc.grid1.CurrentCell = fc.grid1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "mensal").Cells(0)
                fc.SelecionarToolStripMenuItem.PerformClick()
            End Sub)
        Assert.Equal("mensal", f.cenario(f.tabpp(), f.tabpi()))
        Assert.DoesNotContain("vendedor", c.dcube1n(c).VAxis.Dims.Select(Function(d) d.Name))
        Assert.True(f.Enabled)
    End Sub

    <Fact>
    Public Sub Scenarios_ASaveKeepsTheViewsOfOtherUsers()
        tipou = "odbc"
        Using l As New LoginForm
            l.UsernameTextBox.Text = "admin"
            l.PasswordTextBox.Text = "admin"
            l.Button3.PerformClick()
        End Using
        Dim c = ProjetoDemo.Cubo(f)
        Dim cubo = c.dcube1n(c).Name
        ' the tab's list holds the demo user's private view, which the admin does not see
        Dim lista = Path.Combine(p.pasta, "demo", "ini", "Tabpage1", cubo & "_cenarios.ini")
        File.WriteAllLines(lista, {"dodemo"})
        INIWrite(p.layout, "demo_" & cubo, "dodemo_privado", "True")
        INIWrite(p.layout, "demo_" & cubo, "dodemo_permissao", "demo")
        ' the admin saves one of his own: Novo, a name, Arquivo > Salvar; Sair
        Cenarios(c,
            Sub(fc)
                fc.NovoToolStripMenuItem.PerformClick()
                fc.cen.Text = "mensal"
                fc.SalvarToolStripMenuItem.PerformClick()
            End Sub,
            Sub(fc) fc.SairToolStripMenuItem1.PerformClick())
        Assert.Equal({"mensal", "dodemo"}, File.ReadAllLines(lista))
    End Sub

    <Fact>
    Public Sub CubeScript_RebuildsTheCube()
        ' criadata.exe reads the cube's definition from bi\<cube>\ beside it: the cube folder is the one
        ' beside the exes, as on an install whose project sits beside them
        Dim cubos = Path.Combine(ProjetoDemo.saida, "BI")
        f.caminhocubo = ProjetoDemo.saida & "\BI"
        File.WriteAllLines(Path.Combine(cubos, "vendas", "sql.txt"), {"select data, produto, regiao, vendedor, quantidade, valor from vendas"}, Text.Encoding.GetEncoding("ISO-8859-1")) ' left by the tile's first build
        Directory.CreateDirectory(Path.Combine(ProjetoDemo.saida, "BATs")) ' made by form1's Load there
        Dim c = ProjetoDemo.Cubo(f)
        ' Opções > Criar script ("Atenção, criado script em: ..." OK)
        ProjetoDemo.Responde(DialogResult.OK, Sub() c.CriarScriptToolStripMenuItem.PerformClick())
        Dim linha = File.ReadAllLines(Path.Combine(ProjetoDemo.saida, "BATs", "criacubo_vendas.bat"))(0)
        ' the scheduled script runs its line: criadata.exe with the arguments as written (Mono's argument rules)
        Dim psi As New Diagnostics.ProcessStartInfo("mono", """" & Path.Combine(ProjetoDemo.saida, "criadata.exe") & """ " & linha.Substring(linha.IndexOf(" ") + 1)) With {
            .UseShellExecute = False, .WorkingDirectory = Path.Combine(ProjetoDemo.saida, "BATs")}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        psi.EnvironmentVariables("BROWSER") = "true" ' criadata shows its log with xdg-open
        Dim cub = Path.Combine(cubos, "vendas", "vendas.cub")
        Try
            Using pr = Diagnostics.Process.Start(psi)
                Assert.True(pr.WaitForExit(120000))
            End Using
            Assert.Contains("Notebook", File.ReadAllText(cub))
        Finally
            File.Delete(cub)
        End Try
    End Sub
End Class
