Imports FenraVel

''' <summary>
''' FenraVel.exe's own tab editor (form5n_abas), the data dictionary, the task scheduler and
''' form_dashb's alert, schedule and ETL script, each from the demo project the menu opened.
''' </summary>
Public Class TabEditorDictionarySchedulerTests
    Implements IDisposable

    ''' <summary>
    ''' The program's startup folder serves as the project folder. Configs, demo, TXTs and BATs are
    ''' all resolved under it, so every test reads and writes the real demo project there.
    ''' </summary>
    Private ReadOnly pasta As String = Application.StartupPath
    ''' <summary>
    ''' These are the demo project's settings files, which the tests read back with INI.INIRead.
    ''' configp may be missing, so both the backup and the restore check for it before copying.
    ''' </summary>
    Private ReadOnly config As String = Path.Combine(Application.StartupPath, "Configs", "config_demo.ini")
    Private ReadOnly configp As String = Path.Combine(Application.StartupPath, "Configs", "configp_demo.ini")
    ''' <summary>
    ''' Each test class instance gets its own temp folder, named with a Guid in "N" form (32 hex
    ''' digits, no dashes). Backups from different instances therefore never land in the same place.
    ''' </summary>
    Private ReadOnly guarda As String = Path.Combine(Path.GetTempPath(), "fenravel20_" & Guid.NewGuid().ToString("N"))

    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so this backup is taken before every test and put
    ''' back by Dispose after it.
    ''' </summary>
    Public Sub New()
        PoeModelos(pasta)
        ' Module1 and GlobalVariables hold shared global state that the forms read. They are set
        ' here, before any form opens, to developer mode, the demo settings path and the admin
        ' login.
        Module1.modo = "desenv"
        Module1.sPath = config
        GlobalVariables.LoginName = "admin"
        ' The jobs change the demo project: its settings and folder are put back afterwards.
        Directory.CreateDirectory(guarda)
        ' No overwrite flag is needed because guarda was created empty just above.
        File.Copy(config, Path.Combine(guarda, "config_demo.ini"))
        ' configp is copied only if it exists. In Dispose, the absence of a copy in guarda is what
        ' decides that configp must be deleted rather than restored.
        If File.Exists(configp) Then File.Copy(configp, Path.Combine(guarda, "configp_demo.ini"))
        CopiaPasta(Path.Combine(pasta, "demo"), Path.Combine(guarda, "demo"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Fecha()
        ' The settings are always put back, overwriting whatever the jobs wrote. A
        ' config_demo.ini_bkp left beside them is removed so it cannot carry into the next test.
        File.Copy(Path.Combine(guarda, "config_demo.ini"), config, True)
        If File.Exists(config & "_bkp") Then File.Delete(config & "_bkp")
        ' If configp existed before, it is restored. If it didn't, a configp written during the
        ' test (for example by INIWrite in the tab-delete test) is deleted so the project returns
        ' to having none.
        If File.Exists(Path.Combine(guarda, "configp_demo.ini")) Then
            File.Copy(Path.Combine(guarda, "configp_demo.ini"), configp, True)
        ElseIf File.Exists(configp) Then
            File.Delete(configp)
        End If
        ' CopiaPasta only overwrites and never deletes, so tab folders created during a test (such
        ' as Tabpage3 from a duplicate) are removed first. The two spellings are both kept because
        ' the <> comparison is case sensitive.
        For Each d In Directory.GetDirectories(Path.Combine(pasta, "demo", "ini"))
            If Path.GetFileName(d) <> "TabPage1" AndAlso Path.GetFileName(d) <> "Tabpage1" Then Directory.Delete(d, True)
        Next
        ' The saved demo folder is copied back over the live one, undoing changes to files that
        ' existed before the test.
        CopiaPasta(Path.Combine(guarda, "demo"), Path.Combine(pasta, "demo"))
        Directory.Delete(guarda, True)
    End Sub

    ''' <summary>
    ''' Copies a folder tree recursively, overwriting files of the same name. Files already in the
    ''' destination that are absent from the source stay. Subfolders that are reparse points (links
    ''' or junctions) are skipped, so a link is never followed and a link back up the tree cannot
    ''' cause endless recursion.
    ''' </summary>
    Private Shared Sub CopiaPasta(de As String, para As String)
        Directory.CreateDirectory(para)
        For Each f In Directory.GetFiles(de)
            File.Copy(f, Path.Combine(para, Path.GetFileName(f)), True)
        Next
        For Each d In Directory.GetDirectories(de)
            If New DirectoryInfo(d).Attributes.HasFlag(FileAttributes.ReparsePoint) Then Continue For
            CopiaPasta(d, Path.Combine(para, Path.GetFileName(d)))
        Next
    End Sub

    ''' <summary>
    ''' Desenvolvimento > Editar abas opens FenraVel's own editor: the demo's tab renamed, a new tab
    ''' named and saved, and the first one duplicated under a name, all seen in form1 and stored.
    ''' </summary>
    <Fact>
    Public Sub EditTabs_RenameNewAndDuplicate_AreSeenInForm1AndStored()
        ' AbreDemo's result exposes the container whose first control is the demo's form1. Its tab
        ' control is checked after the editor closes.
        Dim a = AbreDemo()
        Dim f = CType(a.FluentDesignFormContainer1.Controls(0), form1)
        ' The editor is captured the first time it appears. Later callbacks for the same form then
        ' just report it handled instead of scripting it again.
        Dim editor As form5n_abas = Nothing
        Answer(DialogResult.OK, Sub() Aciona(a, "editarabas_Click"),
               Function(dlg)
                   If TypeOf dlg Is form5n_abas AndAlso editor Is Nothing Then
                       editor = CType(dlg, form5n_abas)
                       ' BeginInvoke queues the steps on the editor's message loop, so they run
                       ' only after the modal editor is showing. Running them directly here would
                       ' act on a form that isn't displayed yet.
                       editor.BeginInvoke(Sub()
                                              editor.TextBox2.Text = "Vendas"
                                              editor.SalvarToolStripMenuItem.PerformClick()
                                              ' A new tab named Metas is saved as the second tab,
                                              ' so it is stored under tabpages2.
                                              editor.NovaToolStripMenuItem1.PerformClick()
                                              editor.TextBox2.Text = "Metas"
                                              editor.SalvarToolStripMenuItem.PerformClick()
                                              ' Index 0 selects the first tab, which is now
                                              ' Vendas. Duplicar then asks for a name through the
                                              ' input box handled further down.
                                              editor.ComboBox1.SelectedIndex = 0
                                              editor.DuplicarToolStripMenuItem.PerformClick()
                                              editor.Close()
                                          End Sub)
                       Return True
                   End If
                   If TypeOf dlg Is form5n_abas Then Return True
                   ' The name the duplicate gets (InputBox).
                   Dim t = dlg.Controls.OfType(Of TextBox)().FirstOrDefault()
                   If t IsNot Nothing Then t.Text = "Vendas 2"
                   ' Returning False for the input box, after filling its text, leaves it to be
                   ' closed with the OK answer given to Answer.
                   Return False
               End Function)
        Assert.NotNull(editor)
        ' The duplicate becomes the third tab. Its name is stored under Tabpages3 and it gets its
        ' own settings folder, demo\ini\Tabpage3.
        Assert.Equal("Vendas", INI.INIRead(config, "demo", "tabpages1"))
        Assert.Equal("Metas", INI.INIRead(config, "demo", "tabpages2"))
        Assert.Equal("Vendas 2", INI.INIRead(config, "demo", "Tabpages3"))
        Assert.True(Directory.Exists(Path.Combine(pasta, "demo", "ini", "Tabpage3")))
        ' The tab texts are read in display order. Only the first position is fixed by the rename,
        ' so the other two are checked with Contains.
        Dim abas = f.TabControl1.TabPages.Cast(Of DevExpress.XtraTab.XtraTabPage)().Select(Function(p) p.Text).ToList()
        Assert.Equal("Vendas", abas(0))
        Assert.Contains("Metas", abas)
        Assert.Contains("Vendas 2", abas)
    End Sub
    ''' <summary>
    ''' Editar abas > Fundo da aba: the colour picked for the demo's tab and then for a new tab is
    ''' the colour of the block each page paints at its top left.
    ''' </summary>
    <Fact>
    Public Sub EditTabs_BackgroundColour_IsPaintedOnThePage()
        Dim a = AbreDemo()
        Dim f = CType(a.FluentDesignFormContainer1.Controls(0), form1)
        ' The two colours are opaque and clearly different, so a pixel match shows which save each
        ' page took its colour from.
        Dim cor = Drawing.Color.FromArgb(255, 200, 30, 30)
        Dim cornova = Drawing.Color.FromArgb(255, 30, 120, 200)
        Dim editor As form5n_abas = Nothing
        Answer(DialogResult.OK, Sub() Aciona(a, "editarabas_Click"),
               Function(dlg)
                   If TypeOf dlg Is form5n_abas AndAlso editor Is Nothing Then
                       editor = CType(dlg, form5n_abas)
                       editor.BeginInvoke(Sub()
                                              ' As the colour dialog leaves it on the button.
                                              editor.Button4.BackColor = cor
                                              ' The first save applies cor to the demo's existing
                                              ' tab. A new tab is then created and saved with
                                              ' cornova, so it ends up as the last page.
                                              editor.SalvarToolStripMenuItem.PerformClick()
                                              editor.NovaToolStripMenuItem1.PerformClick()
                                              editor.TextBox2.Text = "Metas"
                                              editor.Button4.BackColor = cornova
                                              editor.SalvarToolStripMenuItem.PerformClick()
                                              editor.Close()
                                          End Sub)
                       Return True
                   End If
                   Return TypeOf dlg Is form5n_abas
               End Function)
        Assert.NotNull(editor)
        ' What a page's Paint draws at (10, 10).
        Dim pinta = Function(p As Control)
                        Using bm As New Drawing.Bitmap(60, 60), g = Drawing.Graphics.FromImage(bm)
                            p.GetType().GetMethod("OnPaint", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(p, {New PaintEventArgs(g, New Drawing.Rectangle(0, 0, 60, 60))})
                            Return bm.GetPixel(10, 10).ToArgb()
                        End Using
                    End Function
        ' The first page carries the colour saved for the demo's tab, and the last page carries
        ' the one saved for the new tab.
        Assert.Equal(cor.ToArgb(), pinta(f.TabControl1.TabPages(0)))
        Assert.Equal(cornova.ToArgb(), pinta(f.TabControl1.TabPages(f.TabControl1.TabPages.Count - 1)))
    End Sub
    ''' <summary>
    ''' Editar abas > Excluir of a tab that has one after it: that one moves down with its own
    ''' settings, its "Período inicial" in config_demo.ini and its users in configp_demo.ini.
    ''' </summary>
    <Fact>
    Public Sub EditTabs_DeleteATab_TheNextOneMovesDownWithItsSettings()
        Dim a = AbreDemo()
        Dim editor As form5n_abas = Nothing
        ' The default answer here is Yes, so the confirmation shown for Excluir is accepted.
        Answer(DialogResult.Yes, Sub() Aciona(a, "editarabas_Click"),
               Function(dlg)
                   If TypeOf dlg Is form5n_abas AndAlso editor Is Nothing Then
                       editor = CType(dlg, form5n_abas)
                       editor.BeginInvoke(Sub()
                                              ' After these saves there are three tabs: the demo's
                                              ' own, Metas as tab 2 and Custos as tab 3. CheckBox1
                                              ' is ticked only on Custos, and the asserts below
                                              ' read that value as the _pinicial key.
                                              editor.NovaToolStripMenuItem1.PerformClick()
                                              editor.TextBox2.Text = "Metas"
                                              editor.SalvarToolStripMenuItem.PerformClick()
                                              editor.NovaToolStripMenuItem1.PerformClick()
                                              editor.TextBox2.Text = "Custos"
                                              editor.CheckBox1.Checked = True
                                              editor.SalvarToolStripMenuItem.PerformClick()
                                              ' The users the tab is allowed to (Usuários).
                                              INI.INIWrite(configp, "demo", "tabpages3_usuarios", "admin", False)
                                              ' Index 1 is the second tab, Metas. Deleting it is
                                              ' what makes Custos move down from position 3 to
                                              ' position 2.
                                              editor.ComboBox1.SelectedIndex = 1
                                              editor.ExcluirToolStripMenuItem1.PerformClick()
                                          End Sub)
                       Return True
                   End If
                   If TypeOf dlg Is form5n_abas Then Return True
                   ' The backup it offers first (Deseja fazer uma cópia...): No.
                   Dim campos = dlg.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) CStr(x.GetValue(dlg)))
                   If campos.Any(Function(s) s IsNot Nothing AndAlso s.Contains("cópia")) Then
                       dlg.DialogResult = DialogResult.No
                       Return True
                   End If
                   Return False
               End Function)
        Assert.NotNull(editor)
        ' As a worked case, tab 3's name, its pinicial value True and its users "admin" all move
        ' from the tabpages3 keys to the tabpages2 keys.
        Assert.Equal("Custos", INI.INIRead(config, "demo", "tabpages2"))
        Assert.Equal("True", INI.INIRead(config, "demo", "tabpages2_pinicial"))
        Assert.Equal("admin", INI.INIRead(configp, "demo", "tabpages2_usuarios"))
    End Sub
    ''' <summary>The dictionary (Desenvolvimento > Dicionário) tests the demo query, lists its fields and exports them to TXTs\demo.txt.</summary>
    <Fact>
    Public Sub Dictionary_ListsTheQueryFieldsAndExportsThem()
        Dim a = AbreDemo()
        Dim dic As form_dicn = Nothing
        Dim campos As New List(Of String)
        ' Any earlier export is deleted first, so the file read at the end can only come from this
        ' run.
        Dim txt As String = Path.Combine(pasta, "TXTs", "demo.txt")
        If File.Exists(txt) Then File.Delete(txt)
        Answer(DialogResult.OK, Sub() Aciona(a, "AccordionControlElement14_Click"),
               Function(dlg)
                   ' Dialogs other than the dictionary are left to the default answer. Once the
                   ' dictionary has been captured, it is always reported as handled.
                   If Not TypeOf dlg Is form_dicn Then Return False
                   If dic Is Nothing Then
                       dic = CType(dlg, form_dicn)
                       dic.BeginInvoke(Sub()
                                           ' Button1 runs the typed query. The headers of
                                           ' DataGridView2 are captured inside the same deferred
                                           ' block, before Close, while the grid still holds the
                                           ' query's fields.
                                           dic.TextBox1.Text = "select produto, regiao, valor from vendas"
                                           dic.Button1.PerformClick()
                                           campos.AddRange(dic.DataGridView2.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.HeaderText))
                                           ' Despite the item's name, the export checked below is
                                           ' the semicolon-separated text file TXTs\demo.txt.
                                           dic.ExportarParaXlsToolStripMenuItem.PerformClick()
                                           dic.Close()
                                       End Sub)
                   End If
                   Return True
               End Function)
        Assert.Equal({"produto", "regiao", "valor"}, campos)
        ' The first line is the header, made of the field names joined by ";". At least one
        ' further line must follow, holding the query's rows.
        Assert.Equal("produto;regiao;valor", File.ReadAllLines(txt)(0))
        Assert.True(File.ReadAllLines(txt).Length > 1)
    End Sub

    ''' <summary>Desenvolvimento > Agendador de Tarefas starts agendador.exe from the program's folder, and it keeps running.</summary>
    <Fact>
    Public Sub TaskScheduler_StartsAgendador_WhichKeepsRunning()
        ' agendador.exe installed beside the program: 007's build, copied into a folder of its own.
        Dim pastaag As String = Path.Combine(guarda, "programa")
        ' The scheduler's build output is found four folders above the startup folder. It is
        ' copied into guarda\programa so the started process runs from a folder that can be told
        ' apart from any other.
        CopiaPasta(Path.GetFullPath(Path.Combine(pasta, "..", "..", "..", "..", "007_Agendador", "src", "bin", "Debug")), pastaag)
        ' This empty marker file lets the new process be identified by its working folder alone.
        File.WriteAllText(Path.Combine(pastaag, "agendador.marca"), "")
        ' The process IDs are snapshotted from the Linux /proc listing before the click. Only IDs
        ' that appear afterwards are then considered.
        Dim antes = Directory.GetDirectories("/proc").Select(Function(d) Path.GetFileName(d)).ToList()
        Dim a As New admin
        vistos.Add(a)
        ' As FenraVel.exe runs: from its own folder, which is the project folder.
        Module1.pastaprojeto = pastaag
        ' The Finally block puts the project folder and working directory back even if the click
        ' throws. Otherwise later tests would run from guarda\programa.
        Environment.CurrentDirectory = pastaag
        Try
            Aciona(a, "AccordionControlElement25_Click")
        Finally
            Module1.pastaprojeto = pasta
            Environment.CurrentDirectory = pasta
        End Try
        ' The processes started in that folder (their working folder holds the mark).
        Dim meus As New List(Of String)
        ' The loop polls up to 50 times at 100 ms each, about five seconds in total, for new
        ' numeric /proc entries whose cwd link contains the marker.
        For i = 1 To 50
            Threading.Thread.Sleep(100)
            meus = Directory.GetDirectories("/proc").Select(Function(d) Path.GetFileName(d)).Where(Function(n) IsNumeric(n) AndAlso Not antes.Contains(n) AndAlso File.Exists("/proc/" & n & "/cwd/agendador.marca")).ToList()
            If meus.Count > 0 Then Exit For
        Next
        Assert.NotEmpty(meus)
        ' After a further five seconds the process must still exist and have agendador.exe in its
        ' command line. This shows it keeps running rather than exiting straight after start.
        Threading.Thread.Sleep(5000)
        Try
            Assert.Contains(meus, Function(n) File.Exists("/proc/" & n & "/cwd/agendador.marca") AndAlso File.ReadAllText("/proc/" & n & "/cmdline").Contains("agendador.exe"))
        Finally
            ' Every process found is killed. GetProcessById throws ArgumentException when the
            ' process has already ended, and that case is ignored.
            For Each n In meus
                Try
                    Process.GetProcessById(CInt(n)).Kill()
                Catch ex As ArgumentException
                End Try
            Next
        End Try
    End Sub

    ''' <summary>
    ''' Fonte de Dados, a new data source (Arquivo > Novo): ticking Exibir Notificação and Modo ETL shows Definir alerta, Agendar Tarefas and Gerar Script
    ''' ETL; the alert is stored for the data source, the schedule in config_agendador.ini as
    ''' agendador.exe reads it, the script in BATs.
    ''' </summary>
    <Fact>
    Public Sub DataSource_AlertScheduleAndEtlScript_ShowWhenTickedAndSave()
        Dim agendador As String = Path.Combine(pasta, "Configs", "config_agendador.ini")
        Dim bat As String = Path.Combine(pasta, "BATs", "ETL_vendas_ds.bat")
        Directory.CreateDirectory(Path.GetDirectoryName(bat))
        ' The scheduler's settings file lives in the shared Configs folder, so it is backed up.
        ' The Finally block either restores it or deletes the one the test created.
        If File.Exists(agendador) Then File.Copy(agendador, Path.Combine(guarda, "config_agendador.ini"))
        Dim a = AbreDemo()
        Dim ds As form_dashb = Nothing
        ' Holds the Available state of the three items, read at the points where each should have
        ' just appeared.
        Dim visiveis As New List(Of Boolean)
        Try
            Answer(DialogResult.OK, Sub() Aciona(a, "mfontededados_Click"),
                   Function(dlg)
                       If TypeOf dlg Is form_dashb Then
                           If ds Is Nothing Then
                               ds = CType(dlg, form_dashb)
                               ds.BeginInvoke(Sub()
                                                  ds.NovoToolStripMenuItem1.PerformClick()
                                                  ds.textbox5.Text = "select * from vendas"
                                                  ' Ticking CheckBox3 must make Definir alerta
                                                  ' available. Ticking etl must then make both Agendar
                                                  ' Tarefas and Gerar Script ETL available, giving
                                                  ' {True, True, True}.
                                                  ds.CheckBox3.Checked = True
                                                  visiveis.Add(ds.DefinirAlertaToolStripMenuItem.Available)
                                                  ds.DefinirAlertaToolStripMenuItem.PerformClick()
                                                  ds.etl.Checked = True
                                                  visiveis.Add(ds.AgendarTarefasToolStripMenuItem.Available)
                                                  visiveis.Add(ds.GerarScriptETLToolStripMenuItem.Available)
                                                  ds.AgendarTarefasToolStripMenuItem.PerformClick()
                                                  ds.GerarScriptETLToolStripMenuItem.PerformClick()
                                                  ds.Close()
                                              End Sub)
                           End If
                           Return True
                       End If
                       If TypeOf dlg Is form_alerta Then
                           Dim al = CType(dlg, form_alerta)
                           ' The alert condition and address are typed, then SimpleButton1
                           ' confirms them. The asserts read these back as the alerta and
                           ' alerta_email keys of the vendas_ds section.
                           al.TextBox1.Text = "valor > 100"
                           al.TextBox2.Text = "ana@example.org"
                           al.SimpleButton1.PerformClick()
                           Return True
                       End If
                       If dlg.Text = "Nome novo" Then
                           ' Arquivo > Novo asks the data source's name.
                           dlg.Controls.OfType(Of TextBox)().First().Text = "vendas_ds"
                           Return False
                       End If
                       If TypeOf dlg Is form_schedulern Then
                           Dim sc = CType(dlg, form_schedulern)
                           ' The Tag marks the scheduler as already scripted, so the deferred
                           ' steps are queued only once even if the same form is passed back in
                           ' again.
                           If sc.Tag Is Nothing Then
                               sc.Tag = "agendado"
                               sc.BeginInvoke(Sub()
                                                  ' Today.AddHours(6) is 06:00 today. Assert 314
                                                  ' compares it with the stored alarmdate after a
                                                  ' CDate round trip.
                                                  sc.AlarmDateTimePicker.Value = Today.AddHours(6)
                                                  sc.AlarmEnabledCheckBox.Checked = True
                                                  sc.SalvarToolStripMenuItem.PerformClick()
                                                  sc.Close()
                                              End Sub)
                           End If
                           Return True
                       End If
                       Return False
                   End Function)
            Assert.Equal({True, True, True}, visiveis)
            Assert.Equal("valor > 100", INI.INIRead(config, "vendas_ds", "alerta"))
            Assert.Equal("ana@example.org", INI.INIRead(config, "vendas_ds", "alerta_email"))
            ' NomesAlarmes is a comma-separated list. The job is named "ETL_" followed by the data
            ' source name, here ETL_vendas_ds.
            Assert.Contains("ETL_vendas_ds", INI.INIRead(agendador, "NomesAlarmes", "NomesAlarmes").Split(","c))
            ' The same argument string, "cliente/demo/etl=vendas_ds", must appear both as the
            ' scheduled job's parametros and inside the generated BAT.
            Assert.Equal("cliente/demo/etl=vendas_ds", INI.INIRead(agendador, "ETL_vendas_ds", "parametros"))
            Assert.Equal("True", INI.INIRead(agendador, "ETL_vendas_ds", "alarmenabled"))
            Assert.Equal(Today.AddHours(6), CDate(INI.INIRead(agendador, "ETL_vendas_ds", "alarmdate")))
            Assert.Contains("cliente/demo/etl=vendas_ds", File.ReadAllText(bat))
        Finally
            If File.Exists(bat) Then File.Delete(bat)
            If File.Exists(Path.Combine(guarda, "config_agendador.ini")) Then
                File.Copy(Path.Combine(guarda, "config_agendador.ini"), agendador, True)
            ElseIf File.Exists(agendador) Then
                File.Delete(agendador)
            End If
        End Try
    End Sub

    ''' <summary>Fonte de Dados > Gerar Script ETL: the script starts the running program (FenraVel.exe) with the ETL arguments.</summary>
    <Fact>
    Public Sub DataSource_EtlScript_StartsTheRunningProgram()
        Dim bat As String = Path.Combine(pasta, "BATs", "ETL_etl_ds.bat")
        Directory.CreateDirectory(Path.GetDirectoryName(bat))
        Dim a = AbreDemo()
        Dim ds As form_dashb = Nothing
        Answer(DialogResult.OK, Sub() Aciona(a, "mfontededados_Click"),
               Function(dlg)
                   If dlg.Text = "Nome novo" Then dlg.Controls.OfType(Of TextBox)().First().Text = "etl_ds"
                   ' The name box set above falls through to this line and returns False. Any
                   ' other non-dashboard dialog also returns False, a dashboard already captured
                   ' returns True, and only the first dashboard goes on to be scripted.
                   If Not TypeOf dlg Is form_dashb OrElse ds IsNot Nothing Then Return TypeOf dlg Is form_dashb
                   ds = CType(dlg, form_dashb)
                   ds.BeginInvoke(Sub()
                                      ds.NovoToolStripMenuItem1.PerformClick()
                                      ds.etl.Checked = True
                                      ds.GerarScriptETLToolStripMenuItem.PerformClick()
                                      ds.Close()
                                  End Sub)
                   Return True
               End Function)
        Try
            ' The script sits in BATs, so "..\" points back to the program's folder. The first
            ' line is expected to be exactly that prefix, Module1.fenravel, a space and the ETL
            ' arguments.
            Assert.Equal("..\" & Module1.fenravel & " cliente/demo/etl=etl_ds", File.ReadAllLines(bat)(0))
        Finally
            File.Delete(bat)
        End Try
    End Sub

    ''' <summary>
    ''' Fonte de Dados, Salvar e Sair on a query that salvar refuses (a "--" comment): the message is
    ''' shown and the form stays open with the query typed, so it can be put right and saved.
    ''' </summary>
    <Fact>
    Public Sub DataSource_SaveAndExitRefused_KeepsTheFormOpen()
        Dim a = AbreDemo()
        Dim ds As form_dashb = Nothing
        ' fechou starts as True, so the later assert False passes only if the deferred block
        ' actually ran and found the form still open.
        Dim fechou As Boolean = True
        Dim consulta As String = ""
        Dim textos = Answer(DialogResult.OK, Sub() Aciona(a, "mfontededados_Click"),
               Function(dlg)
                   If dlg.Text = "Nome novo" Then dlg.Controls.OfType(Of TextBox)().First().Text = "coment_ds"
                   If Not TypeOf dlg Is form_dashb OrElse ds IsNot Nothing Then Return TypeOf dlg Is form_dashb
                   ds = CType(dlg, form_dashb)
                   ds.BeginInvoke(Sub()
                                      ds.NovoToolStripMenuItem1.PerformClick()
                                      ds.textbox5.Text = "select * from vendas -- todas"
                                      ds.SalvarESairToolStripMenuItem.PerformClick()
                                      ' The form counts as closed if either a DialogResult was set
                                      ' or it is no longer visible.
                                      fechou = ds.DialogResult <> DialogResult.None OrElse Not ds.Visible
                                      consulta = ds.textbox5.Text
                                      ds.Close()
                                  End Sub)
                   Return True
               End Function)
        ' Answer returns the texts of the dialogs it saw. The refusal message must be among them.
        Assert.Contains(textos, Function(t) t.Contains("Comentários não permitidos!"))
        Assert.False(fechou)
        Assert.Equal("select * from vendas -- todas", consulta)
    End Sub

    ''' <summary>
    ''' Dados > Campos Calculados lists the formulas saved in Fórmulas padrão as "category : name : expression";
    ''' Adicionar no datasource corrente adds the one picked to the dashboard's current data source, once.
    ''' </summary>
    <Fact>
    Public Sub CalculatedFields_ListTheStandardFormulasAndAddThePickedOne()
        Dim a = AbreDemo()
        ' The formula form is opened directly with the first category selected, which the listing
        ' shows as Matemática. Each Salvar's confirmation is answered with the default OK.
        Dim ff As New form_formula
        vistos.Add(ff)
        ff.Show()
        ff.ComboBox1.SelectedIndex = 0
        For Each formula In {({"Dobro", "[valor]*2"}), ({"Metade", "[valor]/2"})}
            ff.TextBox2.Text = formula(0)
            ff.TextBox1.Text = formula(1)
            Answer(DialogResult.OK, Sub() ff.SalvarToolStripMenuItem.PerformClick())
        Next
        a.cria_comp("dashboard")
        Dim f = CType(a.FluentDesignFormContainer1.Controls(0), form1)
        ' The data source picked in the dashboard designer (its stand-in has no data source browser).
        f.dash.SelectedDataSource = New DevExpress.DashboardCommon.DashboardDataSource With {.Name = "vendas_ds"}
        Dim cc As form_calculatedn = Nothing
        Dim itens As New List(Of String)
        Dim textos As List(Of String)
        Try
            textos = Answer(DialogResult.OK, Sub() Aciona(a, "AccordionControlElement16_Click"),
                            Function(dlg)
                                If Not TypeOf dlg Is form_calculatedn OrElse cc IsNot Nothing Then Return TypeOf dlg Is form_calculatedn
                                cc = CType(dlg, form_calculatedn)
                                cc.BeginInvoke(Sub()
                                                   ' The listed items are captured before anything is
                                                   ' selected. Each item reads "category : name :
                                                   ' expression".
                                                   itens.AddRange(cc.ListBox1.Items.Cast(Of String)())
                                                   cc.ListBox1.SelectedItem = "Matemática : Metade : [valor]/2"
                                                   ' Clicking twice is deliberate. The first click adds
                                                   ' the field and the second reports "já existente",
                                                   ' so Assert.Single confirms the field was added
                                                   ' once.
                                                   cc.AdicionarNoDatasourceCorrenteToolStripMenuItem.PerformClick()
                                                   cc.AdicionarNoDatasourceCorrenteToolStripMenuItem.PerformClick()
                                                   cc.Close()
                                               End Sub)
                                Return True
                            End Function)
        Finally
            ' The formulas folder created by the saves above is removed whether or not the dialog
            ' steps succeed.
            Directory.Delete(Path.Combine(pasta, "TXTs", "formulas"), True)
        End Try
        ' The listing order isn't fixed, so the items are sorted before comparing.
        Assert.Equal({"Matemática : Dobro : [valor]*2", "Matemática : Metade : [valor]/2"}, itens.OrderBy(Function(i) i))
        Dim campo = Assert.Single(f.dash.SelectedDataSource.CalculatedFields)
        Assert.Equal({"Metade", "[valor]/2"}, {campo.Name, campo.Expression})
        Assert.Contains(textos, Function(t) t.Contains("Cálculo adicionado ao datasource corrente!"))
        Assert.Contains(textos, Function(t) t.Contains("já existente"))
    End Sub

    ''' <summary>
    ''' Dados > Fórmulas: two formulas saved in Matemática are listed by their names; the category picked
    ''' again and one of them picked shows its formula and description; Excluir on it removes its two files.
    ''' </summary>
    <Fact>
    Public Sub StandardFormulas_SavedAreListedByNameReopenedAndDeleted()
        AbreDemo()
        Dim ff As New form_formula
        vistos.Add(ff)
        ff.Show()
        ff.ComboBox1.SelectedIndex = 0
        Dim tipo = Path.Combine(pasta, "TXTs", "formulas", "Matemática")
        Try
            ' The third value of each entry is the description, typed into TextBox3.
            For Each formula In {({"v_total2", "[valor]*2", "O dobro do valor"}), ({"v_metade", "[valor]/2", "A metade do valor"})}
                ff.TextBox2.Text = formula(0)
                ff.TextBox1.Text = formula(1)
                ff.TextBox3.Text = formula(2)
                Answer(DialogResult.OK, Sub() ff.SalvarToolStripMenuItem.PerformClick())
            Next
            ' ComboBox2 lists the formula names saved in the selected category, compared after
            ' sorting.
            Assert.Equal({"v_metade", "v_total2"}, ff.ComboBox2.Items.Cast(Of String)().OrderBy(Function(i) i))
            ' Switching to another category and back reloads the name list, so the pick below
            ' works from the reloaded items.
            ff.ComboBox1.SelectedIndex = 1
            ff.ComboBox1.SelectedIndex = 0
            ' Picking a saved name refills the name, formula and description boxes with what was
            ' stored.
            ff.ComboBox2.SelectedItem = "v_total2"
            Assert.Equal({"v_total2", "[valor]*2", "O dobro do valor"}, {ff.TextBox2.Text, ff.TextBox1.Text, ff.TextBox3.Text})
            Answer(DialogResult.Yes, Sub() ff.ExcluirToolStripMenuItem.PerformClick())
            ' Each formula is stored as two files, name.ini and name_descritivo.ini. After
            ' deleting v_total2, only v_metade's pair remains.
            Assert.Equal({"v_metade.ini", "v_metade_descritivo.ini"}, Directory.GetFiles(tipo).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
            Assert.Equal({"v_metade"}, ff.ComboBox2.Items.Cast(Of String)())
        Finally
            Directory.Delete(Path.Combine(pasta, "TXTs", "formulas"), True)
        End Try
    End Sub

    ''' <summary>
    ''' Dados > Fórmulas: Salvar with a name that is no file name (a folder separator in it) says so and
    ''' writes nothing.
    ''' </summary>
    <Fact>
    Public Sub StandardFormulas_NameWithASeparatorIsRefused()
        AbreDemo()
        Dim ff As New form_formula
        vistos.Add(ff)
        ff.Show()
        ff.ComboBox1.SelectedIndex = 0
        Dim tipo = Path.Combine(pasta, "TXTs", "formulas", "Matemática")
        Try
            ' The "/" in the name is a folder separator, so the name cannot be used as a file
            ' name.
            ff.TextBox2.Text = "valor/quantidade"
            ff.TextBox1.Text = "[valor]/[quantidade]"
            Dim textos = Answer(DialogResult.OK, Sub() ff.SalvarToolStripMenuItem.PerformClick())
            Assert.Contains(textos, Function(t) t.Contains("Nome de fórmula inválido!"))
            ' GetFileSystemEntries throws if the folder is missing, so the category folder must
            ' exist. It must also be empty, holding neither a formula file nor a subfolder created
            ' from the separator.
            Assert.Empty(Directory.GetFileSystemEntries(tipo))
        Finally
            ' The formulas folder is removed whatever the asserts found.
            Directory.Delete(Path.Combine(pasta, "TXTs", "formulas"), True)
        End Try
    End Sub
End Class
