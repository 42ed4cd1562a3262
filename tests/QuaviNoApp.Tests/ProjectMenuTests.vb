Imports System.Windows.Forms

''' <summary>
''' The project's menus of form1 (Projeto, Desenvolvimento) and the cube tile, on the demo project
''' with the globals Form1_shown sets from the command line desenv/demo; the users table and the
''' sales table are the demo database's (MariaDB, started by .ci/services).
''' </summary>
Public Class ProjectMenuTests
    Implements IDisposable

    Private ReadOnly pasta As String = Path.Combine(Path.GetTempPath(), "quavino_" & Guid.NewGuid().ToString("N"))
    Private Shared ReadOnly saida As String = Path.GetDirectoryName(New Uri(GetType(ProjectMenuTests).Assembly.CodeBase).LocalPath)
    ''' <summary>The modal windows Responde answered: caption and text.</summary>
    Private ReadOnly dialogos As New List(Of String)

    Public Sub New()
        For Each item In {"Configs", "demo", "images", "BI"}
            My.Computer.FileSystem.CopyDirectory(Path.Combine(saida, item), Path.Combine(pasta, item))
        Next
        Projeto(pasta)
    End Sub

    ''' <summary>The globals of desenv/demo with the program's folder at raiz.</summary>
    Private Sub Projeto(raiz As String)
        pastaprojeto = raiz
        Module1.projeto = "demo"
        Module1.pasta = "demo"
        modo = "desenv"
        sPath = pconfig()
        sPath1 = raiz & "\Configs\config1.ini"
        spathg = raiz & "\Configs\config_geral.ini"
        conexaou = INIRead(sPath1, "section", "conexaou", "")
        sqlu = INIRead(sPath1, "section", "sqlu", "user")
        tipou = acha_tipoc(INIRead(sPath1, "section", "tipo_stringODBC", "odbc"))
        Module1.tabp = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Global.QuaviNo.My.MyProject.Forms.form1 IsNot Nothing Then Global.QuaviNo.My.MyProject.Forms.form1.Dispose()
        Global.QuaviNo.My.MyProject.Forms.form1 = Nothing
        Directory.Delete(pasta, True)
    End Sub

    ''' <summary>
    ''' Runs the job and answers each modal window it opens once: faz sees it first and gives the
    ''' user's part there (run after the tick, so its own dialogs are answered too); the windows
    ''' it gives nothing for get Yes (or OK), an InputBox the next of textos.
    ''' </summary>
    Private Sub Responde(job As Action, faz As Func(Of Form, Action), ParamArray textos() As String)
        Dim respostas As New Queue(Of String)(textos)
        Dim vistos As New HashSet(Of Form)
        Dim vez As New Timer With {.Interval = 300}
        AddHandler vez.Tick, Sub()
                               For Each d In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso Not vistos.Contains(x)).ToList()
                                   vistos.Add(d)
                                   ' Mono's message box draws its text: it is read from the form's field
                                   dialogos.Add(d.Text & ": " & CStr(d.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(d)))
                                   Dim usuario = faz?.Invoke(d)
                                   If usuario IsNot Nothing Then
                                       d.BeginInvoke(usuario)
                                       Continue For
                                   End If
                                   Dim caixa = d.Controls.OfType(Of TextBox)().FirstOrDefault()
                                   If caixa IsNot Nothing AndAlso respostas.Count > 0 Then caixa.Text = respostas.Dequeue()
                                   d.DialogResult = If(d.Controls.OfType(Of Button)().Any(Function(b) b.Text.Replace("&", "") = "Yes"), DialogResult.Yes, DialogResult.OK)
                               Next
                           End Sub
        Using vez
            vez.Start()
            job()
        End Using
        ' a dialog left to its finalizer would reach its owner, form1, when that is gone
        For Each d In vistos
            d.Dispose()
        Next
    End Sub

    ''' <summary>The main window with the demo project's tabs (Form1_shown's carrega_tabpages).</summary>
    Private Function Principal() As form1
        Dim f As form1 = Global.QuaviNo.My.MyProject.Forms.form1
        f.carrega_tabpages()
        Return f
    End Function

    <Fact>
    Public Sub SaveAs_CopiesTheDemoProjectUnderANewNameThatThenOpens()
        ' Salvar como copies the folders beside the program (here the test's output folder)
        Projeto(Application.StartupPath)
        Dim novo = "t19" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim config = File.ReadAllText(sPath)
        Try
            Using p As New project
                p.Show()
                Responde(Sub() p.SalvarComoToolStripMenuItem1.PerformClick(), Nothing, novo, "Vendas Dois")
            End Using
            Assert.Contains(dialogos, Function(d) d.Contains("Projeto novo criado"))
            Assert.True(File.Exists(Path.Combine(Application.StartupPath, novo, "ini", "Tabpage1", "layout.ini")))
            Assert.True(Directory.Exists(Path.Combine(Application.StartupPath, novo, "Templates")))
            ' the new project opens with the demo's tab
            Module1.projeto = novo
            Module1.pasta = novo
            sPath = pconfig()
            Assert.Equal("Vendas", Principal().TabControl1.TabPages(0).Text)
        Finally
            File.WriteAllText(Path.Combine(Application.StartupPath, "Configs", "config_demo.ini"), config)
            File.Delete(Path.Combine(Application.StartupPath, "Configs", "config_" & novo & ".ini"))
            For Each d In {novo, "Datasources\" & novo, "TXTs\" & novo, "cenarios\" & novo}
                Dim caminho = Path.Combine(Application.StartupPath, d.Replace("\", "/"))
                If Directory.Exists(caminho) Then Directory.Delete(caminho, True)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub SaveAs_WithNoNewNameKeepsTheOpenProject()
        Projeto(Application.StartupPath)
        Using p As New project
            p.Show()
            ' the user empties the new internal name: "Nome inválido. Projeto não foi salvo."
            Responde(Sub() p.SalvarComoToolStripMenuItem1.PerformClick(), Nothing, "")
        End Using
        Assert.Contains(dialogos, Function(d) d.Contains("Nome inválido"))
        Assert.Equal("demo", Module1.projeto)
    End Sub

    ''' <summary>010's project settings form4_projeto (what Form_tfiltro opens when the value filters fail in desenv).</summary>
    <Fact>
    Public Sub Projeto_SaveAs_CopiesTheCubeNamedOnTheLayoutsLastLine()
        ' the tab's cube is named on the layout's last line, in the case of its folder (the tab's
        ' folder as this form names it)
        Directory.Move(Path.Combine(pasta, "demo", "ini", "Tabpage1"), Path.Combine(pasta, "demo", "ini", "TabPage1"))
        File.WriteAllLines(Path.Combine(pasta, "demo", "ini", "TabPage1", "layout.ini"), {"[bi_1]", "left=10", "nomeinterno=Vendas"})
        Directory.Move(Path.Combine(pasta, "BI", "vendas"), Path.Combine(pasta, "BI", "Vendas"))
        Dim novo = "t44" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Using p As New form4_projeto
            p.Show()
            Responde(Sub() p.SalvarComoToolStripMenuItem1.PerformClick(), Nothing, novo, "Vendas Dois")
        End Using
        Assert.Contains(dialogos, Function(d) d.Contains("Projeto novo criado"))
        Assert.True(File.Exists(Path.Combine(pasta, "BI", novo, "dimension.txt")))
        Assert.Equal(novo, INIRead(Path.Combine(pasta, novo, "ini", "TabPage1", "layout.ini"), "bi_1", "nomeinterno", ""))
        Assert.Equal("demo", Module1.projeto)
    End Sub

    <Fact>
    Public Sub Projeto_WebServiceCheck_ShowsThatNoServiceAnswers()
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim porta = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop() ' nothing answers there
        Using p As New form4_projeto
            p.Show()
            p.TabControl1.SelectedTab = p.TabPage9
            p.TextBox51.Text = "http://127.0.0.1:" & porta & "/ws"
            p.TextBox53.Text = "chave1"
            p.TextBox54.Text = "propria1"
            Responde(Sub() p.Button10.PerformClick(), Nothing)
        End Using
        Assert.Single(dialogos) ' the error
        Assert.DoesNotContain(dialogos, Function(d) d.Contains("Acesso autorizado!"))
    End Sub

    ''' <summary>010's project settings form4_projeton (what form_tfiltron opens): Testar email through a local SMTP server.</summary>
    <Fact>
    Public Sub ProjetoN_TestarEmailSendsOneMessage()
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim porta = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Dim caixa = Path.Combine(pasta, "caixa")
        Using smtp = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:" & porta & " -c aiosmtpd.handlers.Mailbox """ & caixa & """") With {.UseShellExecute = False}),
              p As New form4_projeton
            Try
                Threading.Thread.Sleep(1500) ' the server's start
                p.Show()
                p.TabControl1.SelectedTabPage = p.XtraTabPage8 ' where the mail settings stand
                p.TextBox6.Text = "bi@example.org"
                p.textbox7.Items.Add("ana@example.org")
                p.textbox7.SelectedIndex = 0
                p.TextBox9.Text = "127.0.0.1"
                p.TextBox13.Text = CStr(porta)
                p.CheckBox33.Checked = True ' no credentials
                Responde(Sub() p.Button3.PerformClick(), Nothing)
            Finally
                smtp.Kill()
            End Try
        End Using
        Assert.Contains(dialogos, Function(d) d.Contains("Teste realizado com sucesso."))
        Assert.Single(Directory.GetFiles(Path.Combine(caixa, "new")))
    End Sub

    ''' <summary>form4_projeton's Salvar como of a project with a cube on each of two tabs, named as the palette names them.</summary>
    <Fact>
    Public Sub ProjetoN_SaveAs_GivesEachTabsCubeItsOwnFolder()
        Directory.Move(Path.Combine(pasta, "demo", "ini", "Tabpage1"), Path.Combine(pasta, "demo", "ini", "TabPage1"))
        INIWrite(sPath, "demo", "tabpages", "2")
        For Each t In {"1", "2"}
            File.WriteAllLines(Path.Combine(Directory.CreateDirectory(Path.Combine(pasta, "demo", "ini", "TabPage" & t)).FullName, "layout.ini"), {"[bi_1]", "nomeinterno=demo_Tabpage" & t})
            File.WriteAllText(Path.Combine(Directory.CreateDirectory(Path.Combine(pasta, "BI", "demo_Tabpage" & t)).FullName, "dimension.txt"), "cubo " & t)
        Next
        Dim novo = "t41" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Using p As New form4_projeton
            p.Show()
            Responde(Sub() p.SalvarComoToolStripMenuItem1.PerformClick(), Nothing, novo, "Vendas Dois")
        End Using
        For Each t In {"1", "2"}
            Dim cubo = INIRead(Path.Combine(pasta, novo, "ini", "TabPage" & t, "layout.ini"), "bi_1", "nomeinterno", "")
            Assert.Equal("cubo " & t, File.ReadAllText(Path.Combine(pasta, "BI", cubo, "dimension.txt")))
        Next
    End Sub

    <Fact>
    Public Sub SwitchProject_ListsTheProjectsAndAsksToReopenTheChosenOne()
        File.WriteAllLines(Path.Combine(pasta, "Configs", "config_vendas2.ini"), {"[vendas2]", "caption=Vendas Dois", "tabpages=1", "tabpages1=Vendas"})
        Dim lista As New List(Of String)
        ' the user picks the second project and answers No to the restart (Yes ends the program)
        Responde(Sub() Principal().AlternarProjetosToolStripMenuItem.PerformClick(),
                 Function(d)
                     Dim s = TryCast(d, form_seletor)
                     If s Is Nothing Then Return Sub() d.DialogResult = DialogResult.No
                     Return Sub()
                                lista.AddRange(s.ListBoxcontrol2.Items.Cast(Of Object).Select(Function(i) CStr(i)))
                                s.ListBoxcontrol1.SelectedIndex = s.ListBoxcontrol2.Items.IndexOf("vendas2")
                                s.SelecionarToolStripMenuItem.PerformClick()
                                s.Close()
                            End Sub
                 End Function)
        Assert.Equal({"demo", "vendas2"}, lista.OrderBy(Function(x) x))
        Assert.Contains(dialogos, Function(d) d.Contains("Deseja fechar e abrir o projeto: Vendas Dois?"))
    End Sub

    ''' <summary>Agendamento (form_scheduler): two jobs saved, one deleted (Excluir), then a new one saved.</summary>
    <Fact>
    Public Sub Scheduler_AJobSavedAfterADeleteIsListedBesideTheOthers()
        Using s As New form_scheduler
            s.Show()
            Responde(Sub()
                         For Each nome In {"diario", "semanal", "mensal"}
                             s.ComboBox1.Text = nome
                             s.SalvarToolStripMenuItem.PerformClick()
                             If nome = "semanal" Then
                                 s.ComboBox1.SelectedIndex = 1
                                 s.ExcluirToolStripMenuItem.PerformClick() ' Deseja excluir? Yes
                             End If
                         Next
                     End Sub, Nothing)
            Assert.Equal({"diario", "mensal"}, s.ComboBox1.Items.Cast(Of Object).Select(Function(i) CStr(i)))
        End Using
    End Sub

    ''' <summary>The project's datasources (Form_datasource): a tab's connection loaded and saved again.</summary>
    <Fact>
    Public Sub Datasources_ATabsConnectionIsSavedUnderItsOwnKey()
        ' the tab's folder as Form_datasource names it
        Dim layout = Path.Combine(Directory.CreateDirectory(Path.Combine(pastaprojeto, "demo", "ini", "tabpage1")).FullName, "layout.ini")
        File.WriteAllText(layout, "[dash_vendas]" & vbCrLf & "vendas_conexao=DSN=demo" & vbCrLf)
        Principal()
        Using d As New Form_datasource
            Responde(Sub()
                         d.Show()
                         d.SalvarToolStripMenuItem.PerformClick()
                     End Sub, Nothing)
        End Using
        Assert.Contains(dialogos, Function(x) x.Contains("Informações salvas!"))
        Assert.Equal("DSN=demo", INIRead(layout, "dash_vendas", "vendas_conexao", ""))
        Assert.Equal("", INIRead(layout, "dash_vendas", "vendas_conexao_conexao", ""))
    End Sub

    ''' <summary>A data source's password, read from datasources.ini as written before, is not saved there in plain text and reads back the same.</summary>
    <Fact>
    Public Sub Datasources_APasswordIsNotSavedInPlainTextAndReadsBack()
        Dim arquivo = Path.Combine(Directory.CreateDirectory(Path.Combine(pastaprojeto, "datasources")).FullName, "datasources.ini")
        File.WriteAllText(arquivo, "vendas|" & cifrar("127.0.0.1") & "|demo|Segredo42|windows|demo|" & vbCrLf)
        Principal()
        Using d As New Form_datasource
            Responde(Sub()
                         d.Show()
                         Assert.Equal("Segredo42", d.GridView1.Rows(0).Cells(3).Value)
                         d.SalvarToolStripMenuItem.PerformClick()
                     End Sub, Nothing)
        End Using
        Assert.DoesNotContain("Segredo42", File.ReadAllText(arquivo))
        Using d As New Form_datasource
            d.Show()
            Assert.Equal("Segredo42", d.GridView1.Rows(0).Cells(3).Value)
        End Using
    End Sub

    ''' <summary>form_selecao_datasourcen's Excluir of a datasource whose name is part of the tab's stored one.</summary>
    <Fact>
    Public Sub DatasourceSelection_DeletingANameInsideTheStoredOneKeepsTheStoredName()
        Dim layout = Path.Combine(pasta, "demo", "ini", "Tabpage1", "layout.ini")
        INIWrite(layout, "demo", "nomedatasource", "Vendas2")
        Using s As New form_selecao_datasourcen With {.vpathf = layout}
            s.ComboBox1.Items.AddRange({"Vendas", "Vendas2"})
            s.ComboBox1.SelectedIndex = 0
            s.Show()
            Responde(Sub() s.ExcluirToolStripMenuItem.PerformClick(), Nothing) ' Deseja excluir? Yes
            Assert.Equal({"Vendas2"}, s.ComboBox1.Items.Cast(Of Object).Select(Function(i) CStr(i)))
        End Using
        Assert.Equal("Vendas2", INIRead(layout, "demo", "nomedatasource", ""))
    End Sub

    <Fact>
    Public Sub Users_AddTwoWithATabRightAndDeleteOne()
        Dim u1 = "t19a" & Guid.NewGuid().ToString("N").Substring(0, 5), u2 = "t19b" & Guid.NewGuid().ToString("N").Substring(0, 5)
        Dim f = Principal()
        Dim lidos As New List(Of String)
        Try
            Responde(Sub() f.UsuáriosToolStripMenuItem1.PerformClick(),
                     Function(d)
                         Dim u = TryCast(d, fusuarios)
                         If u Is Nothing Then Return Nothing
                         Return Sub()
                                    For Each nome In {u1, u2}
                                        u.NovoToolStripMenuItem.PerformClick()
                                        u.text2.Text = nome
                                        u.Text1.Text = "senha"
                                        u.List6.SetSelected(0, True) ' the tab Vendas
                                        u.SalvarToolStripMenuItem1.PerformClick()
                                    Next
                                    lidos.AddRange(u.text2.Items.Cast(Of Object).Select(Function(i) CStr(i)))
                                    u.text2.Text = u1
                                    u.ExcluirToolStripMenuItem.PerformClick() ' Confirma exclusão? Yes
                                    lidos.Add("-")
                                    lidos.AddRange(u.text2.Items.Cast(Of Object).Select(Function(i) CStr(i)))
                                    u.Close()
                                End Sub
                     End Function)
            Assert.Equal(2, lidos.TakeWhile(Function(x) x <> "-").Count(Function(x) x = u1 OrElse x = u2))
            Assert.Equal({u2}, lidos.SkipWhile(Function(x) x <> "-").Where(Function(x) x = u1 OrElse x = u2))
            Assert.Contains(dialogos, Function(d) d.Contains("Usuário excluído!"))
            Dim direitos = INIRead(pconfigp(), "demo", "tabpages1_usuarios", "")
            Assert.Contains(u1, direitos)
            Assert.Contains(u2, direitos)
        Finally
            ' the demo users table through ODBC (conexaou is the Devart form of the same database)
            Using c As New Odbc.OdbcConnection("Driver={MariaDB Unicode};Server=127.0.0.1;Port=3306;Database=demo;Uid=demo;Pwd=demo;"), apaga As New Odbc.OdbcCommand("delete from UserFenraVel where usuario = ? or usuario = ?", c)
                c.Open()
                apaga.Parameters.AddWithValue("a", cifrar(u1))
                apaga.Parameters.AddWithValue("b", cifrar(u2))
                apaga.ExecuteNonQuery()
            End Using
        End Try
    End Sub

    ''' <summary>An existing user saved again with Exportações para XLS keeps the user-registration right (cadusuarios), which the form has no control for.</summary>
    <Fact>
    Public Sub Users_SavingAgainWithXlsExportKeepsTheRegistrationRight()
        Dim u1 = "t43" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim cad As Object = Nothing
        Responde(Sub() Principal().UsuáriosToolStripMenuItem1.PerformClick(),
                 Function(d)
                     Dim u = TryCast(d, fusuarios)
                     If u Is Nothing Then Return Nothing
                     Return Sub()
                                u.NovoToolStripMenuItem.PerformClick()
                                u.text2.Text = u1
                                u.Text1.Text = "senha"
                                u.List6.SetSelected(0, True)
                                u.SalvarToolStripMenuItem1.PerformClick()
                                u.text2.Text = u1
                                u.CheckBox15.Checked = True ' Exportações para XLS
                                u.SalvarToolStripMenuItem1.PerformClick()
                                u.Close()
                            End Sub
                 End Function)
        Using c As New Odbc.OdbcConnection("Driver={MariaDB Unicode};Server=127.0.0.1;Port=3306;Database=demo;Uid=demo;Pwd=demo;"), le As New Odbc.OdbcCommand("select cadusuarios from UserFenraVel where usuario = ?", c), apaga As New Odbc.OdbcCommand("delete from UserFenraVel where usuario = ?", c)
            c.Open()
            le.Parameters.AddWithValue("a", cifrar(u1))
            apaga.Parameters.AddWithValue("a", cifrar(u1))
            cad = le.ExecuteScalar()
            Assert.Equal(1, apaga.ExecuteNonQuery())
        End Using
        Assert.IsType(Of DBNull)(cad) ' as the Insert left it
    End Sub

    <Fact>
    Public Sub QueryBuilder_BuildsAndRunsAQueryOnTheDemoDatabase()
        Dim linhas = -1
        Responde(Sub() Principal().EditorDeQuerysToolStripMenuItem.PerformClick(),
                 Function(d)
                     Dim q = TryCast(d, Form16_qbuilder)
                     If q Is Nothing Then Return Nothing
                     Return Sub()
                                q.QueryBuilder1.SQL = "select produto, sum(valor) total from vendas group by produto"
                                q.ExecutarQUERYToolStripMenuItem.PerformClick()
                                linhas = CType(CType(q.Controls.Find("dataGridView1", True)(0), DataGridView).DataSource, DataTable).Rows.Count
                                q.Close()
                            End Sub
                 End Function)
        Assert.Equal(5, linhas)
        Assert.DoesNotContain(dialogos, Function(d) d.Contains("xmlStream"))
    End Sub

    <Fact>
    Public Sub Licence_TheServersRefusalIsShownAndNothingIsKept()
        Dim raiz = Path.GetFullPath(Path.Combine(saida, "..", "..", "..", ".."))
        Dim psi As New ProcessStartInfo("python3", """" & Path.Combine(raiz, "stubs", "FenraVelLicServer", "licserver.py") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        File.WriteAllLines(Path.Combine(pasta, "wclst.dll"), {cifrar(Now.ToString()), cifrar(Now.AddDays(30).ToString()), ""})
        Using servidor = Process.Start(psi)
            Try
                INIWrite(sPath1, "section", "url_lic", "http://127.0.0.1:" & servidor.StandardOutput.ReadLine().Trim() & "/serial.aspx")
                Responde(Sub() Principal().LicenciamentoToolStripMenuItem.PerformClick(),
                         Function(d) If(TypeOf d Is form_licenciamento, Sub() CType(d, form_licenciamento).SimpleButton1.PerformClick(), Nothing))
            Finally
                servidor.Kill()
            End Try
        End Using
        Assert.Contains(dialogos, Function(d) d.Contains("Login ou senha inválidos, contate o fabricante!"))
        Assert.Equal("", File.ReadAllLines(Path.Combine(pasta, "wclst.dll"))(2))
        Assert.Equal("dt", INIRead(sPath1, "section", "tipo", ""))
    End Sub

    <Fact>
    Public Sub CubeTile_IsBuiltByCriadataAndItsFormBiOpensWithItsFields()
        ' a saved BI tile: its section in layout.ini and its fields in bi_1_dimension.ini
        Dim aba = Path.Combine(pasta, "demo", "ini", "Tabpage1")
        File.WriteAllLines(Path.Combine(aba, "layout.ini"), {"[bi_1]", "left=10", "top=10", "width=600", "height=400", "nomeinterno=vendas", "volumes=True",
                                                             "value=select data, produto, regiao, vendedor, quantidade, valor from vendas"})
        File.WriteAllLines(Path.Combine(aba, "bi_1_dimension.ini"), {"data;Data", "produto;Produto", "regiao;Região", "vendedor;Vendedor", "quantidade;Quantidade", "valor;Valor"})
        INIWrite(sPath, "topmost", "esconder", "true") ' carrega_sql shows the window only without this
        ' criadata.exe, beside the program (here the test), reads the cube's definition from bi\vendas\ there
        Dim cubos = Path.Combine(saida, "BI")
        Dim cub = Path.Combine(cubos, "vendas", "vendas.cub")
        Dim f = Principal()
        f.caminhocubo = cubos.Replace("/", "\")
        f.emcarga = False
        Module1.tabp = f.TabControl1.TabPages(0)
        Environment.SetEnvironmentVariable("BROWSER", "true") ' criadata shows its log with xdg-open
        Try
            Responde(Sub() f.carrega_sql(), Nothing) ' "O cubo deve ser criado...": Yes
            Assert.True(File.Exists(cub))
            Dim campos As New List(Of String), links As New List(Of String)
            Responde(Sub() f.ToolStripMenuItem16.PerformClick(),
                     Function(d)
                         Dim b = TryCast(d, Form_bi)
                         If b Is Nothing Then Return Nothing
                         Return Sub()
                                    campos.AddRange(b.GridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)))
                                    links.AddRange({"formatar", "expandir"}.Select(Function(c) CType(b.GridView1.Columns(c), DataGridViewLinkColumn).Text))
                                    b.Close()
                                End Sub
                     End Function)
            Assert.Equal({"data", "produto", "regiao", "vendedor", "quantidade", "valor"}, campos.Where(Function(c) c <> ""))
            Assert.Equal({"Abrir", "Opções Data"}, links)
        Finally
            File.Delete(cub)
        End Try
    End Sub

    ''' <summary>A BI tile on the demo tab, its cube not built, and its Editar (Form_bi) open for the steps.</summary>
    Private Sub EditaTile(passos As Action(Of Form_bi))
        Dim aba = Path.Combine(pasta, "demo", "ini", "Tabpage1")
        File.WriteAllLines(Path.Combine(aba, "layout.ini"), {"[bi_1]", "left=10", "nomeinterno=vendas", "volumes=True", "value=select data, produto, regiao, vendedor, quantidade, valor from vendas"})
        INIWrite(sPath, "topmost", "esconder", "true")
        Dim f = Principal()
        f.emcarga = False
        Module1.tabp = f.TabControl1.TabPages(0)
        Responde(Sub() f.carrega_sql(), Function(d) Sub() d.DialogResult = DialogResult.No) ' no cube built
        Responde(Sub() f.ToolStripMenuItem16.PerformClick(), Function(d) If(TypeOf d IsNot Form_bi, Nothing, Sub() passos(CType(d, Form_bi))))
    End Sub

    <Fact>
    Public Sub CubeTile_FormBiRodarQueryAndSalvarKeepEveryFieldName()
        ' Rodar query, Arquivo > Salvar
        EditaTile(Sub(b)
                      b.TabControl1.SelectedTabPage = b.TabPage1
                      b.SimpleButton1.PerformClick()
                      b.SalvarToolStripMenuItem1.PerformClick()
                      b.Close()
                  End Sub)
        Assert.Equal({"data", "produto", "quantidade", "regiao", "valor", "vendedor"}, File.ReadAllLines(Path.Combine(pasta, "demo", "ini", "Tabpage1", "bi_1_dimension.ini")).Select(Function(l) l.Split(";"c)(0)))
    End Sub

    <Fact>
    Public Sub CubeTile_FormBiSalvarESairWithACommentInTheQueryKeepsTheFormOpen()
        Dim fechou As Boolean? = Nothing
        EditaTile(Sub(b)
                      Dim fechando = False
                      AddHandler b.FormClosing, Sub() fechando = True
                      b.TextBox1.Text &= " -- vendas do mês"
                      b.SalvarESairToolStripMenuItem.PerformClick() ' "Comentários não permitidos!": nothing is saved
                      fechou = fechando
                      b.Close()
                  End Sub)
        Assert.Contains(dialogos, Function(d) d.Contains("Comentários não permitidos!"))
        Assert.False(fechou)
    End Sub

    <Fact>
    Public Sub Palette_DroppingTheBiItemOnTheTabCreatesTheTile()
        INIWrite(sPath, "demo", "admin_atalhos", "False") ' the shortcuts window's "Não mostrar novamente"
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(saida, "quavinoapp.exe") & """ 'desenv/demo/pastaprojeto=" & pasta.Replace("/", "\") & "/login=admin/password=admin'") With {.UseShellExecute = False}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim layout = Path.Combine(pasta, "demo", "ini", "Tabpage1", "layout.ini")
        Using p = Process.Start(psi)
            Try
                Assert.True(StartTests.Clica("No"), "no licence question") ' register now? No: the trial goes on
                ' the palette's item BI (its second row) dragged onto the tab Vendas
                Dim paleta = StartTests.Janela("NavBarControl1"), aba = StartTests.Janela("Vendas")
                Threading.Thread.Sleep(3000) ' the rest of the start (Form1_shown places the palette last)
                For Each passo In {paleta & " 47 26 mousedown 1", paleta & " 40 33", paleta & " 20 48", aba & " 300 200", aba & " 200 150", aba & " 160 110 mouseup 1"}
                    Process.Start(New ProcessStartInfo("xdotool", "mousemove --window " & passo) With {.UseShellExecute = False}).WaitForExit()
                    Threading.Thread.Sleep(300)
                Next
                Assert.True(StartTests.Janela("Propriedades") <> "", "no Form_bi") ' the drop opens the new tile's settings (its first tab)
                Assert.Equal("demo_Tabpage1", INIRead(layout, "bi_1", "nomeinterno", ""))
                Assert.Equal("True", INIRead(sPath, "demo", "tabpages1_contemBI", ""))
            Finally
                If Not p.HasExited Then p.Kill()
            End Try
        End Using
    End Sub

    ''' <summary>The conditional format of a tile's field (frmStyle): a rule whose Valor 2 is text loads and is saved again.</summary>
    <Fact>
    Public Sub ConditionalFormat_ARuleWithATextValueIsKeptOnSave()
        Module1.tabp = Principal().TabControl1.TabPages(0)
        Dim regras = Path.Combine(pasta, "demo", "ini", "Tabpage1", "produto_formatcondition.ini")
        File.WriteAllLines(regras, {"produto|3|A|M|Yellow|True|False|False|False|Black||False|||"})
        Using s As New frmStyle("produto")
            Responde(Sub() s.Show(), Nothing)
            Assert.Equal("M", s.GridView1.Rows(0).Cells(3).Value)
            Responde(Sub() s.SalvarToolStripMenuItem.PerformClick(), Nothing)
        End Using
        Assert.StartsWith("produto|3|A|M|Yellow|", File.ReadAllText(regras))
    End Sub

    <Fact>
    Public Sub Publicar_SavingANewProfileWritesItsSettings()
        Using p As New Publicar
            p.ComboBox1.Text = "intranet"
            p.txtCaminhoPubSa.Text = pasta & "\pub"
            p.raiz.Text = pasta
            p.salvar()
        End Using
        Assert.Equal("intranet", INIRead(pasta & "\Configs\ftp_demo.ini", "demo", "nomes_publicar1"))
        Assert.Equal(pasta & "\pub", INIRead(pasta & "\Configs\ftp_demo_intranet.ini", "demo", "publicar_pasta"))
    End Sub

    ''' <summary>
    ''' Fonte de Dados (form_dashb): a connection whose section opens the global settings file is
    ''' listed; Gerar Script ETL with an e-mail title but no address runs the data source's own ETL.
    ''' </summary>
    <Fact>
    Public Sub DataSource_ListsTheFirstSectionsConnectionAndTheEtlScriptKeepsTheName()
        File.WriteAllText(spathg, "[vendas_pg]" & vbCrLf & "nome_stringODBC=x" & vbCrLf & File.ReadAllText(spathg))
        Directory.CreateDirectory(Path.Combine(pasta, "BATs"))
        Principal()
        Dim conexoes As New List(Of String)
        Using d As New form_dashb
            ' the e-mail asked for is left blank, the title is given
            Responde(Sub()
                         d.Show()
                         conexoes.AddRange(d.ComboBox1.Items.Cast(Of Object).Select(Function(i) CStr(i)))
                         d.textbox1.Text = "vendas_ds"
                         d.textbox5.Text = "select * from vendas"
                         d.GerarScriptETLToolStripMenuItem.PerformClick()
                     End Sub, Nothing, "", "Diario")
        End Using
        Assert.Contains("vendas_pg", conexoes)
        Assert.Equal("..\quavino.exe cliente/demo/etl=vendas_ds", File.ReadAllLines(Path.Combine(pasta, "BATs", "ETL_vendas_ds.bat"))(0))
    End Sub

    ''' <summary>
    ''' The trend analysis of the tab's pivot (rows produto, four periods of mes, one value) fills
    ''' the grid and binds the chart, with no error shown; the period total column is kept out of sight.
    ''' </summary>
    <Fact>
    Public Sub Trend_OfAPivotWithFourPeriods_FillsTheGridAndTheChart()
        ' the stand-in pivot: a period of the column field per row, a data field per period
        Dim p As New DevExpress.XtraPivotGrid.PivotGridControl With {.AllowUserToAddRows = False}
        For Each c In {"produto", "mes", "p1", "p2", "p3", "p4"}
            p.Columns.Add(c, c)
        Next
        p.Fields.Add("produto", DevExpress.XtraPivotGrid.PivotArea.RowArea)
        p.Fields.Add("mes", DevExpress.XtraPivotGrid.PivotArea.ColumnArea)
        For Each c In {"p1", "p2", "p3", "p4"}
            p.Fields.Add(c, DevExpress.XtraPivotGrid.PivotArea.DataArea)
        Next
        p.Rows.Add("A", "jan", 10, 20, 30, 40)
        p.Rows.Add("B", "fev", 40, 30, 20, 10)
        p.Rows.Add("C", "mar", 5, 5, 5, 5)
        p.Rows.Add("D", "abr", 1, 2, 3, 4)
        Dim antes = {vrow, vcolumn, vdata}
        vrow = "produto" : vcolumn = "mes" : vdata = "valor"
        Try
            Principal().gaugexbc = p
            Using t As New form_tendencia With {.pivot = p}
                Responde(Sub() t.Show(), Nothing)
                Assert.Empty(dialogos)
                Assert.Equal(4, CType(t.Grid1.DataSource, System.Data.DataTable).Rows.Count)
                Assert.False(t.Grid1.Columns("ltotal").Visible)
                ' four periods and the forecast of each row
                Assert.Equal(20, CType(t.Chart1.DataSource, System.Data.DataTable).Rows.Count)
            End Using
        Finally
            vrow = antes(0) : vcolumn = antes(1) : vdata = antes(2)
            p.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Idioma_ReverseLookupGoesPastALineWithoutSeparator()
        Assert.Equal("Salvar", acha_idioma("Save", {"[menu]", "Salvar|Save"}, 2))
    End Sub
End Class
