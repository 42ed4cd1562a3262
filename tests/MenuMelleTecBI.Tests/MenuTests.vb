Imports DevExpress.XtraEditors
Imports MenuMelleTecBI

''' <summary>
''' The jobs of MenuMelleTecBI.exe, each run through the program's own forms on the demo project
''' (configs/ as shipped) and the demo MariaDB (.ci/services).
''' </summary>
Public Class MenuTests
    Implements IDisposable

    ''' <summary>
    ''' Each test starts from restored demo data plus two users with the same password. In these
    ''' tests d018 sees every panel and gets the developer actions, while t018 sees only the panels
    ''' granted to it in projetos.
    ''' </summary>
    Public Sub New()
        Restaura()
        Usuario("t018", "s018", "N")
        Usuario("d018", "s018", "S")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList takes a snapshot first, because disposing a form removes it from
        ' Application.OpenForms, and changing that collection during the loop would break the
        ' enumeration.
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        ' The shared form references are cleared so that no test reuses another test's form
        ' instances or their state.
        Forms.splash = Nothing
        Forms.Form1 = Nothing
        Forms.Form3_panels = Nothing
        Forms.fusuarios = Nothing
        Forms.form_exportar = Nothing
        Forms.form4 = Nothing
        ' Dialogs the code leaves to the collector (its FolderBrowserDialog) are finalized now,
        ' while the display is still there.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        ' n018 is deleted as well, because Usuarios_grava_novo_usuario creates it.
        Apaga("t018")
        Apaga("d018")
        Apaga("n018")
    End Sub

    ''' <summary>
    ''' Logs in the way a user would: it shows the splash, fills in user and password, and clicks
    ''' Button1. The splash is returned so that a caller can change a field and click again.
    ''' </summary>
    Private Function Entra(usuario As String, senha As String, d As Dialogos) As splash
        Dim s = Forms.splash
        s.Show()
        s.TextBox1.Text = usuario
        s.TextBox2.Text = senha
        s.Button1.PerformClick()
        Return s
    End Function

    <Fact>
    Public Sub Login_abre_o_menu_do_usuario()
        Dim titulo As String = Nothing
        ' The Form1 callback records the title and closes the menu. Closing it lets the login
        ' click return and the assertions run.
        Using d = New Dialogos().Tela(Of Form1)(Sub(f)
                                                     titulo = f.Text
                                                     f.Close()
                                                 End Sub)
            Entra("t018", "s018", d)
            Assert.Equal("Menu BI", titulo)
            ' modo is a shared value, and for t018 the test expects it to read "cliente" after
            ' login.
            Assert.Equal("cliente", modo)
            Assert.Empty(d.Mensagens)
        End Using
    End Sub

    <Fact>
    Public Sub Login_com_senha_errada_e_recusado()
        Using d As New Dialogos
            Entra("t018", "errada", d)
            ' A wrong password gives exactly this one message, and the menu form is never opened.
            Assert.Equal({"Usuario ou senha inválidos!"}, d.Mensagens)
            Assert.False(Application.OpenForms.OfType(Of Form1)().Any())
        End Using
    End Sub

    <Fact>
    Public Sub Menu_mostra_os_paineis_permitidos_ao_usuario()
        ' With only a Vendas_Demo grant, t018 sees panel1 alone, and the development menu stays
        ' hidden.
        Sql("insert into projetos (usuario, nomeprojeto) values (?,?)", "t018", "Vendas_Demo")
        Dim f = Menu("t018")
        Assert.Equal({"panel1"}, Visiveis(f))
        Assert.False(f.DesenvolvimentoToolStripMenuItem.Visible)
    End Sub

    <Fact>
    Public Sub Menu_filtra_por_grupo_e_pesquisa()
        Dim f = Menu("d018")
        Assert.Equal({"Todos", "Comercial", "Financeiro"}, f.igrupo.Items.Cast(Of String)().ToArray())
        Assert.Equal({"panel1", "panel2", "panel3"}, Visiveis(f))
        f.igrupo.SelectedItem = "Comercial"
        Assert.Equal({"panel1", "panel2"}, Visiveis(f))
        ' The search is expected to match panel2, whose title is "Vendas (cubo)", even though it
        ' is typed in upper case. It also applies on top of the Comercial group filter.
        f.ToolStripTextBox1.Text = "CUBO"
        Assert.Equal({"panel2"}, Visiveis(f))
    End Sub

    <Fact>
    Public Sub Primeiro_acesso_exige_troca_de_senha()
        ' When the primeiroacesso flag is on, login first shows a notice and then opens fusuarios,
        ' where the callback saves a new password.
        INI.INIWrite(Config, "menubi", "primeiroacesso", "True")
        Using d = New Dialogos().Tela(Of fusuarios)(Sub(u)
                                                         u.Text1.Text = "nova018"
                                                         u.SalvarToolStripMenuItem.PerformClick()
                                                         u.Close()
                                                     End Sub).Tela(Of Form1)(Sub(f) f.Close())
            Dim s = Entra("t018", "s018", d)
            Assert.StartsWith("Primeiro Acesso", d.Mensagens(0))
            ' After the new password is saved, the original login attempt still carries the old
            ' password, so it is refused. The retry below uses the new password and reaches Form1.
            Assert.Equal({"Usuario gravado.", "Usuario ou senha inválidos!"}, d.Mensagens.Skip(1))
            s.TextBox2.Text = "nova018"
            s.Button1.PerformClick()
            Assert.IsType(Of Form1)(d.Vistas.Last())
        End Using
        Assert.Equal("nova018", Sql("select senha from UserFenraVel where usuario=?", "t018"))
        ' After the first access, a non-empty dprim_t018 entry is expected in the second config.
        Assert.NotEqual("", INI.INIRead(Config1, "section", "dprim_t018", ""))
    End Sub

    <Fact>
    Public Sub Painel_abre_o_modulo_com_os_argumentos()
        Dim cockpit = Path.Combine(Path.GetTempPath(), "cockpit018")
        Directory.CreateDirectory(cockpit)
        Dim saida = Path.Combine(cockpit, "args.txt")
        File.Delete(saida)
        ' All three launcher names are stubbed in the same folder. Whichever one the panel starts
        ' writes its command line to args.txt, so the assertion shows both which program ran and
        ' its arguments.
        For Each exe In {"QuaviNo.exe", "QuaviNo64.exe", "quavinocubo.exe"}
            Script(Path.Combine(cockpit, exe), saida)
        Next
        ' Pointing panel2's pasta_cockpit at the temp folder makes the click launch the stubs
        ' instead of a real installation.
        INI.INIWrite(Config, "panel2", "pasta_cockpit", cockpit)
        Dim f = Menu("d018")
        f.dock_click(Tiles(f)("panel2"), EventArgs.Empty)
        ' Backslashes are turned into slashes so that the Windows path of the launched program
        ' compares equal. Expected: program, then desenv, the module, menu, the title, and the
        ' project folder.
        Assert.Equal(cockpit & "/quavinocubo.exe desenv/vendas_cubo/menu/titulo=Vendas (cubo)/pastaprojeto=" & Pasta, Espera(saida).Replace("\", "/"))
    End Sub

    <Fact>
    Public Sub Novo_painel_entra_no_menu()
        Dim f = Menu("d018")
        Using d = New Dialogos().Tela(Of Form3_panels)(Sub(p)
                                                            p.ComboBox1.SelectedItem = "Dashboard"
                                                            p.textbox6.Text = "Operacoes"
                                                            p.SalvarToolStripMenuItem.PerformClick()
                                                        End Sub)
            ' The demo already has panel1 to panel3, so the new panel is expected to take the next
            ' name, panel4. Its settings go to the config, and its tile goes into the saved
            ' menubi.menu layout.
            f.novopanel("Estoque", "estoque")
            Assert.Equal({"Layout salvo."}, d.Mensagens)
        End Using
        Assert.Equal("estoque", INI.INIRead(Config, "panel4", "modulo", ""))
        Assert.Equal("Dashboard", INI.INIRead(Config, "panel4", "produto", ""))
        Assert.Contains("panel4", Visiveis(f))
        Assert.Contains("ControlName=""panel4""", File.ReadAllText(Path.Combine(Pasta, "TXTs", "menubi.menu")))
    End Sub

    <Fact>
    Public Sub Painel_editado_e_excluido()
        Dim f = Menu("d018")
        Using d = New Dialogos().Tela(Of Form3_panels)(Sub(p)
                                                            p.TextBox1.Text = "Vendas 2024"
                                                            p.SalvarToolStripMenuItem.PerformClick()
                                                        End Sub)
            ' The hovered tile decides which panel the Editar item opens in Form3_panels.
            Passa(Tiles(f)("panel1"))
            f.EditarToolStripMenuItem.PerformClick()
            Assert.Equal("Vendas 2024", INI.INIRead(Config, "panel1", "titulo", ""))
        End Using
        ' Responde answers Yes to the deletion confirmation. The test expects the confirmation
        ' text to name the panel.
        Using d = New Dialogos().Responde(DialogResult.Yes).Tela(Of Form3_panels)(Sub(p) p.ExcluirToolStripMenuItem.PerformClick())
            Passa(Tiles(f)("panel1"))
            f.EditarToolStripMenuItem.PerformClick()
            Assert.Equal({"Tem certeza que deseja excluir o panel panel1 ?", "Panel excluido."}, d.Mensagens)
        End Using
        ' After the deletion, panel1 has no modulo left in the config, and its tile disappears
        ' from the menu.
        Assert.Equal("", INI.INIRead(Config, "panel1", "modulo", ""))
        Assert.Equal({"panel2", "panel3"}, Visiveis(f))
    End Sub

    <Fact>
    Public Sub Projeto_muda_cor_e_colunas()
        Dim f = Menu("d018")
        Using d = New Dialogos().Tela(Of form4)(Sub(p)
                                                     p.TextBox3.Text = "LightSteelBlue"
                                                     p.TextBox4.Text = "2"
                                                     p.SalvarToolStripMenuItem.PerformClick()
                                                 End Sub)
            f.ProjetoToolStripMenuItem.PerformClick()
            Assert.Equal({"Projeto salvo."}, d.Mensagens)
        End Using
        ' BackColor is compared as ARGB values because a named color and the same color read back
        ' are different Color values.
        Assert.Equal(Color.LightSteelBlue.ToArgb(), f.BackColor.ToArgb())
        Assert.Equal("2", INI.INIRead(Config, "menubi", "colunas", ""))
        Dim t = Tiles(f)
        ' With two columns, the third tile wraps under the first one, so panel1 and panel3 share
        ' the same Left.
        Assert.Equal(t("panel1").Left, t("panel3").Left)
        ' Down to one column: the tiles take the whole width, no empty columns beside them.
        Using d = New Dialogos().Tela(Of form4)(Sub(p)
                                                     p.TextBox4.Text = "1"
                                                     p.SalvarToolStripMenuItem.PerformClick()
                                                 End Sub)
            f.ProjetoToolStripMenuItem.PerformClick()
        End Using
        Dim t1 = Tiles(f)("panel1")
        ' The failure message shows the tile width next to the available width.
        Assert.True(t1.Width > t1.Parent.ClientSize.Width * 0.8, t1.Width & " of " & t1.Parent.ClientSize.Width)
    End Sub

    <Fact>
    Public Sub Usuarios_grava_novo_usuario()
        Dim f = Menu("d018")
        Using d = New Dialogos().Tela(Of fusuarios)(Sub(u)
                                                         u.text2.Text = "n018"
                                                         u.Text1.Text = "pw018"
                                                         ' Selecting the item by its text keeps the test
                                                         ' independent of where financeiro sits in the list.
                                                         u.List6.SetSelected(u.List6.Items.IndexOf("financeiro"), True)
                                                         u.SalvarToolStripMenuItem.PerformClick()
                                                         u.Close()
                                                     End Sub)
            f.UsuáriosToolStripMenuItem.PerformClick()
            Assert.Equal({"Usuario gravado."}, d.Mensagens)
        End Using
        ' Every tile's module is offered to the user and to the groups.
        Dim modulos = {"vendas_demo", "vendas_cubo", "financeiro"}
        Assert.Equal(modulos, Forms.fusuarios.List6.Items.Cast(Of String)())
        Assert.Equal(modulos, Forms.fusuarios.ListBox1.Items.Cast(Of String)())
        ' The password and the single project grant are both expected to reach the database.
        Assert.Equal("pw018", Sql("select senha from UserFenraVel where usuario=?", "n018"))
        Assert.Equal("financeiro", Sql("select nomeprojeto from projetos where usuario=?", "n018"))
    End Sub

    <Fact>
    Public Sub Usuarios_recusa_sem_mudar_os_dados()
        ' A manager's save of an ADM is refused before the user's projects change; a developer
        ' cannot delete an ADM by unticking its boxes first.
        Sql("insert into projetos (usuario, nomeprojeto) values (?,?)", "t018", "vendas_demo")
        Dim f = Menu("d018")
        ' xger set to "S" makes the current session a manager for this first attempt.
        xger = "S"
        Using d = New Dialogos().Tela(Of fusuarios)(Sub(u)
                                                         u.text2.SelectedItem = "t018"
                                                         u.List6.SetSelected(u.List6.Items.IndexOf("financeiro"), True)
                                                         u.CheckBox3.Checked = True
                                                         u.SalvarToolStripMenuItem.PerformClick()
                                                         u.Close()
                                                     End Sub)
            f.UsuáriosToolStripMenuItem.PerformClick()
            Assert.Equal({"Usuario Gerente somente pode criar outro usuario gerente ou cliente!"}, d.Mensagens)
        End Using
        ' The count stays at 1, so the financeiro grant selected before the refused save was never
        ' written.
        Assert.Equal(1, CInt(Sql("select count(*) from projetos where usuario=?", "t018")))
        ' Clearing the reference makes the next menu click open a new fusuarios form, so nothing
        ' is left over from the first attempt.
        Forms.fusuarios = Nothing
        xger = "N" : perfildesenv = "S"
        Using d = New Dialogos().Responde(DialogResult.Yes).Tela(Of fusuarios)(Sub(u)
                                                                                    u.text2.SelectedItem = "d018"
                                                                                    u.CheckBox3.Checked = False
                                                                                    u.CheckBox1.Checked = False
                                                                                    u.ExcluirToolStripMenuItem.PerformClick()
                                                                                    u.Close()
                                                                                End Sub)
            f.UsuáriosToolStripMenuItem.PerformClick()
            Assert.Equal({"Usuario desenvolvedor não pode excluir usuário ADM nem Desenvolvedor !"}, d.Mensagens)
        End Using
        ' The developer session unticks the ADM and developer boxes before deleting, and d018 must
        ' still exist afterwards.
        Assert.Equal("d018", Sql("select usuario from UserFenraVel where usuario=?", "d018"))
    End Sub

    <Fact>
    Public Sub Exportar_gera_o_zip_do_projeto()
        ' A BI project folder (its modules' settings in Configs\, each module's folder, which holds
        ' a config ini of its own too) and the folder chosen for the export.
        Dim projetos = Path.Combine(Path.GetTempPath(), "projetos018")
        Dim destino = Path.Combine(Path.GetTempPath(), "exporta018")
        ' The folders are deleted up front, so files from an earlier run cannot satisfy or break
        ' the zip assertions.
        For Each d In {projetos, destino}
            If Directory.Exists(d) Then Directory.Delete(d, True)
        Next
        Directory.CreateDirectory(Path.Combine(projetos, "Configs"))
        Directory.CreateDirectory(Path.Combine(projetos, "vendas_demo", "ini"))
        Directory.CreateDirectory(destino)
        File.WriteAllText(Path.Combine(projetos, "vendas_demo", "ini", "a.txt"), "a")
        Dim propria = Path.Combine(projetos, "vendas_demo", "config_vendas_demo.ini")
        File.WriteAllText(propria, "[vendas_demo]" & vbLf)
        File.WriteAllText(Path.Combine(projetos, "Configs", "config_vendas_demo.ini"), "[vendas_demo]" & vbLf & "pastabackup=" & destino & vbLf)
        Menu("d018")
        ' Both the form's project folder and the process working directory are pointed at the temp
        ' project. The Finally block restores the working directory even if an assertion fails, so
        ' later tests are not affected.
        Forms.Form1.pastaprojeto = projetos
        Dim antes = Environment.CurrentDirectory
        Environment.CurrentDirectory = projetos
        Try
            Dim x = Forms.form_exportar
            ' The folder dialog is answered with OK through its window class name rather than a
            ' form type. The destination itself comes from pastabackup in the module's config.
            Using d = New Dialogos().Tela("DialogForm", Sub(fb) fb.DialogResult = DialogResult.OK)
                x.Show()
                x.ListBox1.SelectedItem = "vendas_demo"
                x.ExportarToolStripMenuItem.PerformClick()
                Assert.Equal({"Publicação efetuada com sucesso em: " & destino & "\vendas_demo"}, d.Mensagens)
            End Using
        Finally
            Environment.CurrentDirectory = antes
        End Try
        Using z = Ionic.Zip.ZipFile.Read(Path.Combine(destino, "vendas_demo.zip"))
            ' Entry names use forward slashes, and the Configs folder appears as lower-case
            ' configs.
            Assert.Contains("configs/config_vendas_demo.ini", z.EntryFileNames)
            Assert.Contains("vendas_demo/ini/a.txt", z.EntryFileNames)
            ' The copy of the module's own config inside its folder is left out of the archive.
            ' The file on disk is checked below.
            Assert.DoesNotContain("vendas_demo/config_vendas_demo.ini", z.EntryFileNames)
        End Using
        ' the export drops the module's own config from its copy and leaves the original in place
        Assert.True(File.Exists(propria))
    End Sub

    <Fact>
    Public Sub Suporte_remoto_executa_o_programa_de_acesso()
        Dim ajuda = Path.Combine(Pasta, "ajuda")
        Directory.CreateDirectory(ajuda)
        Dim saida = Path.Combine(ajuda, "rodou.txt")
        File.Delete(saida)
        ' A stub named like the remote-access program is placed in the ajuda folder under Pasta.
        ' When the menu item runs it, the stub writes its own path to rodou.txt.
        Script(Path.Combine(ajuda, "AcessoRemoto_FenraVel.exe"), saida)
        Dim f = Menu("d018")
        f.SuporteRemotoToolStripMenuItem.PerformClick()
        Assert.EndsWith("AcessoRemoto_FenraVel.exe", Espera(saida))
    End Sub

    <Fact>
    Public Sub Logoff_volta_ao_login()
        ' The Form1 callback clicks Logoff as soon as the menu opens.
        Using d = New Dialogos().Tela(Of Form1)(Sub(f) f.LogoffToolStripMenuItem.PerformClick())
            Dim s = Entra("d018", "s018", d)
            ' Only one view is recorded, and the splash is visible again with both fields emptied,
            ' so the next login starts from blank input.
            Assert.Single(d.Vistas)
            Assert.True(s.Visible)
            Assert.Equal("", s.TextBox1.Text)
            Assert.Equal("", s.TextBox2.Text)
        End Using
    End Sub
End Class
