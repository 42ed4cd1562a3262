Imports System.Windows.Forms

''' <summary>The project settings (form1's menu Projeto > Configurar opens the form project).</summary>
Public Class ProjectSettingsTests
    Implements IDisposable

    Private ReadOnly p As New ProjetoDemo

    Public Sub Dispose() Implements IDisposable.Dispose
        p.Dispose()
    End Sub

    <Fact>
    Public Sub Configure_ChangedSettingsAreSavedInTheProjectIni()
        vmenu = False
        Using f As New project
            f.Show() ' its Load reads the project's settings (carrega)
            Assert.Equal("QuaviNo Demo", f.TextBox4.Text)
            f.TextBox4.Text = "Demo de Vendas"
            f.CheckBox17.Checked = True ' backup on close
            f.SalvarNormalToolStripMenuItem.PerformClick()
            Assert.Equal("Projeto salvo.", f.Status.Text)
        End Using
        Assert.Equal("Demo de Vendas", INIRead(sPath, "demo", "caption", ""))
        Assert.Equal("True", INIRead(sPath, "demo", "backup", ""))
        Assert.Equal("Vendas", INIRead(sPath, "demo", "tabpages1", ""))
    End Sub

    ''' <summary>
    ''' The project's data sources (Form_datasource, in datasources\ beside the program): a
    ''' password, read as written before, is not saved there in plain text and reads back the same.
    ''' </summary>
    <Fact>
    Public Sub DataSources_APasswordIsNotSavedInPlainTextAndReadsBack()
        Dim arquivo = Path.Combine(Directory.CreateDirectory(Path.Combine(Application.StartupPath, "datasources")).FullName, "datasources.ini")
        File.WriteAllText(arquivo, "vendas|" & cifrar("127.0.0.1") & "|demo|Segredo42|windows|demo|" & vbCrLf)
        Try
            Using d As New Form_datasource
                d.Show()
                Assert.Equal("Segredo42", d.GridView1.Rows(0).Cells(3).Value)
                ProjetoDemo.Responde(DialogResult.OK, Sub() d.SalvarToolStripMenuItem.PerformClick())
            End Using
            Assert.DoesNotContain("Segredo42", File.ReadAllText(arquivo))
            Using d As New Form_datasource
                d.Show()
                Assert.Equal("Segredo42", d.GridView1.Rows(0).Cells(3).Value)
            End Using
        Finally
            File.Delete(arquivo)
        End Try
    End Sub

    ''' <summary>
    ''' 010's project settings form form4_projeton (what form_tfiltron opens when the value filters
    ''' fail), with its connection, link and button handlers from 004's form4_projeton.8.vb.
    ''' </summary>
    <Fact>
    Public Sub ProjetoN_ConnectionTypesFillTheirFields_AndTheWebServiceTestAsksItsFields()
        vmenu = False
        Using f As New form4_projeton
            f.Show()
            f.carrega() ' what its Load (project_Loadn, which 010's copy joins to nothing) reads
            f.ComboBox2.SelectedItem = "Customizada"
            Assert.Equal("", f.TextBox35.Text)
            Assert.True(f.TextBox35.Enabled)
            f.ComboBox3.SelectedItem = "Conexão do Projeto"
            Assert.Equal(INIRead(sPath, "demo", "stringODBC", ""), f.TextBox52.Text)
            f.TabControl1.SelectedTabPage = f.XtraTabPage13 ' "Licenciamento e Arquivos", where these stand
            ProjetoDemo.Dialogos.Clear()
            ProjetoDemo.Responde(DialogResult.OK, Sub() f.Button10.PerformClick())
            Assert.Contains(ProjetoDemo.Dialogos, Function(d) d.Contains("Digite os 3 campos WS requeridos!"))
        End Using
    End Sub

    ''' <summary>
    ''' form4_projeton's Agendar emails: Excluir with no script selected does nothing; a script
    ''' saved and then deleted leaves no title, option or body for a new script of its name.
    ''' </summary>
    <Fact>
    Public Sub ProjetoN_EmailScript_DeletedLeavesNothingForANewOneOfItsName()
        vmenu = False
        Directory.CreateDirectory(Path.Combine(p.pasta, "TXTs", "demo"))
        Dim nome = Function(d As Form)
                       For Each caixa In d.Controls.OfType(Of TextBox)()
                           caixa.Text = "diario" ' the InputBox's script name
                       Next
                       Return False
                   End Function
        Dim botao = Function(f As Form, n As String) CType(f.Controls.Find(n, True)(0), Button)
        Using f As New form4_projeton
            f.Show()
            f.carrega()
            f.TabControl1.SelectedTabPage = f.XtraTabPage9 ' "Agendar emails"
            botao(f, "SimpleButton4").PerformClick() ' Excluir, no script selected
            ProjetoDemo.Responde(DialogResult.OK, Sub() botao(f, "SimpleButton2").PerformClick(), usuario:=nome)
            f.TextBox17.Text = "Vendas do dia"
            f.TextBox39.Text = "Bom dia"
            f.CheckBox44.Checked = True
            ProjetoDemo.Responde(DialogResult.OK, Sub() botao(f, "SimpleButton3").PerformClick()) ' Salvar
            ProjetoDemo.Dialogos.Clear()
            ProjetoDemo.Responde(DialogResult.OK, Sub() botao(f, "SimpleButton4").PerformClick())
            Assert.Contains(ProjetoDemo.Dialogos, Function(d) d.Contains("Script diario removido!"))
            ProjetoDemo.Responde(DialogResult.OK, Sub() botao(f, "SimpleButton2").PerformClick(), usuario:=nome)
            Assert.Equal("diario", f.ListBox1.SelectedItem)
            Assert.Equal("", f.TextBox17.Text)
            Assert.Equal("", f.TextBox39.Text)
            Assert.False(f.CheckBox44.Checked)
        End Using
    End Sub

    ''' <summary>quavinocubo.exe's menu Sair with the backup on close (above) set: the backup is offered (No) before the program ends.</summary>
    <Fact>
    Public Sub Sair_WithBackupOnClose_OffersTheBackupFirst()
        INIWrite(sPath, "demo", "backup", "True")
        INIWrite(sPath, "topmost", "esconder", "false") ' the window shows, as for the user
        INIWrite(sPath, "demo", "admin_atalhos", "False") ' the shortcuts window's "Não mostrar novamente"
        Dim pasta = p.pasta.Replace("/", "\")
        Dim psi As New Diagnostics.ProcessStartInfo("mono", """" & Path.Combine(ProjetoDemo.saida, "quavinocubo.exe") & """ 'desenv/demo/login=admin/password=admin/pastaprojeto=" & pasta & "/caminhocubo=" & pasta & "\BI'") With {.UseShellExecute = False}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        ' xdotool finds the program's window named (not this runner's) and clicks it, within a minute,
        ' after a second's hover (Sair acts only once hovered: a tab's load sets emcargap, the hover clears it)
        Dim programa As Diagnostics.Process = Nothing
        Dim clica = Function(janela As String, xy As String)
                        Using x = Diagnostics.Process.Start("xdotool", "search --sync --onlyvisible --pid " & programa.Id & " --name ^" & janela & "$ mousemove --window %1 " & xy & " sleep 1 click 1")
                            If x.WaitForExit(60000) Then Return True
                            x.Kill()
                            Return False
                        End Using
                    End Function
        programa = Diagnostics.Process.Start(psi)
        Using programa
            Try
                Assert.True(clica("No", "5 5"), "no trial question") ' the unregistered copy's: No
                Threading.Thread.Sleep(5000) ' the first tab loads
                Assert.True(clica("MenuStrip1", "20 10"), "no main window") ' its first item, Sair
                Assert.True(clica("No", "5 5"), "no backup question") ' Deseja fazer uma cópia...? No
                Assert.True(programa.WaitForExit(30000))
            Finally
                If Not programa.HasExited Then programa.Kill()
            End Try
        End Using
    End Sub
End Class
