Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
Imports FenraVel

''' <summary>
''' FenraVel.exe's project jobs (settings, export/import, versions, publish) through its own forms,
''' with admin and a form1 of the demo project docked as a click on the project leaves them; the
''' SMTP, FTP and HTTP servers the jobs talk to run on 127.0.0.1 for the test.
''' </summary>
Public Class ProjectJobsTests
    Implements IDisposable

    ''' <summary>
    ''' The program's startup folder; project folders, Configs and TXTs are resolved under it, so
    ''' anything a test writes there stays after the run unless its Finally deletes or restores it.
    ''' </summary>
    Private ReadOnly pasta As String = Application.StartupPath
    ''' <summary>
    ''' The menu file whose panelN sections (modulo, titulo, grupo) the settings, delete and import
    ''' tests read back to find a project's menu entry.
    ''' </summary>
    Private ReadOnly menu As String = Path.Combine(Application.StartupPath, "configs", "MenuBI_config.ini")
    ''' <summary>
    ''' Each python3 process Servidor starts is added here, so Dispose can kill the ones still
    ''' running.
    ''' </summary>
    Private ReadOnly servidores As New List(Of Process)
    ''' <summary>
    ''' Each form1 made by AdminWith is kept here, so Dispose can stop both of its timers before
    ''' disposing it.
    ''' </summary>
    Private ReadOnly abertos As New List(Of form1)
    ''' <summary>
    ''' A folder of this instance alone, named with a 32-digit Guid (format "N"), so no two runs
    ''' share it; the servers work in it and Dispose deletes it with all its contents.
    ''' </summary>
    Private ReadOnly temp As String = Path.Combine(Path.GetTempPath(), "fenravel_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        PoeModelos(pasta)
        ' This must exist before any server starts, because Servidor uses temp as the working
        ' directory and the mail, site and FTP folders are made under it.
        Directory.CreateDirectory(temp)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        GlobalVariables.LoginName = ""
        Descarta()
        ' The timers are stopped before Dispose, so neither can tick on a form1 while it is being
        ' disposed.
        For Each f In abertos
            f.Timer1.Stop()
            f.Timer2.Stop()
            f.Dispose()
        Next
        For Each p In servidores
            ' HasExited is checked first because Process.Kill throws InvalidOperationException on
            ' a process that has already ended.
            If Not p.HasExited Then p.Kill()
        Next
        ' This runs last, after the servers whose working directory it was have been killed; the
        ' recursive delete takes the mailbox, site and FTP folders with it.
        Directory.Delete(temp, True)
    End Sub

    Private Shared Sub Invoke(target As Object, handler As String)
        ' Runs a handler by name with Nothing as sender and EventArgs.Empty, so private click
        ' handlers run as a click would run them. An exception thrown inside the handler comes out
        ' wrapped in TargetInvocationException, and a name that matches no method fails on the
        ' Nothing that GetMethod returns.
        target.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(target, {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Runs the steps in the open dialog from its message loop (so that the message boxes they open
    ''' are answered too), then closes it with OK. True while the dialog is the one wanted.
    ''' </summary>
    Private Shared Function Em(Of T As Form)(dlg As Form, ByRef feito As Boolean, steps As Action(Of T)) As Boolean
        ' For any other form TryCast gives Nothing and Em returns False, so the caller's other
        ' check (outros in Settings) gets that dialog instead.
        Dim f = TryCast(dlg, T)
        If f Is Nothing Then Return False
        ' feito is ByRef and is shared by every call for one dialog run, so the steps are queued
        ' only once even if the same dialog is offered again; later calls just return True.
        If Not feito Then
            feito = True
            ' BeginInvoke posts the steps to the dialog's own message loop instead of running them
            ' here, so the modal loop is already running when a step opens a message box, and that
            ' box is answered like any other dialog.
            f.BeginInvoke(Sub()
                              steps(f)
                              ' If the steps closed the dialog themselves, it is left as they left
                              ' it; otherwise setting DialogResult ends its ShowDialog with OK.
                              If f.Visible Then f.DialogResult = DialogResult.OK
                          End Sub)
        End If
        Return True
    End Function

    ''' <summary>Clicks a button as a user: its tab is brought to the front first.</summary>
    Private Shared Sub Clica(b As Button)
        ' Walks from the button up through its parents and selects each TabPage that sits directly
        ' in a TabControl, at every nesting level, so the button is on a visible tab when
        ' PerformClick runs.
        Dim c As Control = b
        Do While c IsNot Nothing
            If TypeOf c Is TabPage AndAlso TypeOf c.Parent Is TabControl Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        Loop
        b.PerformClick()
    End Sub

    Private Shared Function FreePort() As Integer
        ' Port 0 makes the system pick a free loopback port. The listener is stopped at once, so
        ' the server started next can bind that number; the tests also use such a port, with
        ' nothing started on it, as an address where connections are refused.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return port
    End Function

    ''' <summary>Starts /usr/bin/python3 with the arguments and waits until the port answers.</summary>
    Private Sub Servidor(args As String, port As Integer)
        ' UseShellExecute must be False for the redirects to take effect; the server's output is
        ' captured instead of printed. The process joins servidores before the wait, so Dispose
        ' kills it even if it never answers.
        Dim p As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3", args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .WorkingDirectory = temp})
        servidores.Add(p)
        ' Polls up to 100 times, 50 ms apart, so about 5 seconds: a TCP connect that succeeds
        ' means the server is listening, and a SocketException means it is not yet. After the last
        ' try the method returns quietly, and the test fails later at its asserts.
        For i = 1 To 100
            Try
                Using c As New TcpClient("127.0.0.1", port)
                End Using
                Exit Sub
            Catch ex As SocketException
                Threading.Thread.Sleep(50)
            End Try
        Next
    End Sub

    ''' <summary>A small web site on 127.0.0.1 serving the folder; returns its address.</summary>
    Private Function Site(folder As String) As String
        Dim port As Integer = FreePort()
        Servidor("-m http.server " & port & " --bind 127.0.0.1 --directory """ & folder & """", port)
        Return "http://127.0.0.1:" & port
    End Function

    ''' <summary>admin with a form1 of the project docked, as clique leaves it.</summary>
    Private Function AdminWith(nome As String) As admin
        ' Sets the globals as opening a project does. For nome "demo", sPath is
        ' <startup>\Configs\config_demo.ini and vpath is <startup>\demo\ini\TabPage1\layout.ini;
        ' these are the files the dialogs read and write.
        Module1.modo = "desenv"
        Module1.projeto = nome
        Module1.pprojeto = nome
        Module1.pasta = nome
        Module1.sPath = Path.Combine(pasta, "Configs", "config_" & nome & ".ini")
        Module1.vpath = Path.Combine(pasta, nome, "ini", "TabPage1", "layout.ini")
        GlobalVariables.LoginName = "admin"
        Dim a As New admin
        ' TopLevel must be False before a Form can be added to another control's Controls;
        ' Module1.nform and the container's only control are then the same form1.
        Dim f As New form1 With {.TopLevel = False}
        abertos.Add(f)
        Module1.nform = f
        a.FluentDesignFormContainer1.Controls.Add(f)
        Return a
    End Function

    ''' <summary>Opens the project settings (Configurações) and runs the steps in the dialog; outros, when given, sees the other dialogs as Answer's fill does.</summary>
    Private Function Settings(a As admin, result As DialogResult, steps As Action(Of form4_projeton), Optional outros As Func(Of Form, Boolean) = Nothing) As List(Of String)
        ' A fresh flag for each call, so the settings dialog's steps run once in this call.
        Dim feito As Boolean = False
        ' The form1 here was never shown, so reloading its filters after the dialog may fail; what
        ' the dialog did is what is checked.
        Return Answer(result, Sub()
                                  Try
                                      ' Any exception thrown by the handler reaches here wrapped
                                      ' in TargetInvocationException and is dropped, so the tests
                                      ' judge by the messages shown and the files written.
                                      Invoke(a, "mconfiguracoes_Click")
                                  Catch ex As Reflection.TargetInvocationException
                                  End Try
                              End Sub,
                      Function(dlg) Em(Of form4_projeton)(dlg, feito, steps) OrElse (outros IsNot Nothing AndAlso outros(dlg)))
    End Function

    <Fact>
    Public Sub ProjectSettings_EmailTest_SendsThroughLocalSmtpServer()
        ' The Maildir folder that aiosmtpd's Mailbox handler fills, one file for each message
        ' received; it is under temp, so Dispose removes it.
        Dim caixa As String = Path.Combine(temp, "caixa")
        Dim port As Integer = FreePort()
        ' -l binds the server to the loopback port and -c names the Mailbox handler, which takes
        ' the folder as its argument; -n keeps it from switching user.
        Servidor("-m aiosmtpd -n -l 127.0.0.1:" & port & " -c aiosmtpd.handlers.Mailbox """ & caixa & """", port)
        ' The recipients are those of "Usuários para Email" (TXTs\alerta.txt).
        Dim alerta As String = Path.Combine(pasta, "TXTs", "alerta.txt")
        Directory.CreateDirectory(Path.GetDirectoryName(alerta))
        ' One recipient line in name;address form, whose address must then show up in the
        ' delivered message.
        File.WriteAllText(alerta, "ana;ana@example.org" & vbCrLf)
        Try
            Dim shown = Settings(AdminWith("demo"), DialogResult.OK,
                                 Sub(p)
                                     p.TextBox6.Text = "bi@example.org"
                                     p.textbox7.SelectedIndex = 0
                                     p.TextBox9.Text = "127.0.0.1"
                                     p.TextBox13.Text = CStr(port)
                                     p.CheckBox33.Checked = True
                                     ' Button3 runs the email test; Clica brings its tab to the
                                     ' front first.
                                     Clica(p.Button3)
                                 End Sub)
            Assert.Contains(shown, Function(x) x.Contains("Teste realizado com sucesso."))
            ' Single requires exactly one file in Maildir's new folder: no delivery, or two, fails
            ' here.
            Dim mail As String = File.ReadAllText(Directory.GetFiles(Path.Combine(caixa, "new")).Single())
            Assert.Contains("ana@example.org", mail)
            Assert.Contains("Teste de email: demo", mail)
        Finally
            File.Delete(alerta)
        End Try
    End Sub

    <Fact>
    Public Sub ProjectSettings_EmailTest_ListsTheRecipientsPastABlankLine()
        Dim alerta As String = Path.Combine(pasta, "TXTs", "alerta.txt")
        Directory.CreateDirectory(Path.GetDirectoryName(alerta))
        ' A blank line between the two entries; the asserts need both addresses, in file order, so
        ' reading goes on past the blank.
        File.WriteAllText(alerta, "ana;ana@example.org" & vbCrLf & vbCrLf & "rui;rui@example.org" & vbCrLf)
        Dim destinos As New List(Of String)
        Dim abas As New List(Of String)
        Try
            Settings(AdminWith("demo"), DialogResult.OK,
                     Sub(p)
                         ' The items are copied inside the steps, while the dialog is open on its
                         ' message loop, and checked after Settings returns.
                         destinos.AddRange(p.textbox7.Items.Cast(Of Object)().Select(Function(x) CStr(x)))
                         abas.AddRange(p.ListBox3.Items.Cast(Of Object)().Select(Function(x) CStr(x)))
                     End Sub)
            Assert.Equal({"ana@example.org", "rui@example.org"}, destinos)
            ' The settings read after the recipients are loaded too: the project's tabs.
            Assert.Equal({"Aba 1"}, abas)
        Finally
            File.Delete(alerta)
        End Try
    End Sub

    <Fact>
    Public Sub ProjectSettings_SaveAs_CopiesTheDemoProjectUnderANewName()
        ' The demo project has no Templates folder.
        Dim novo As String = "copia" & Guid.NewGuid().ToString("N").Substring(0, 6)
        ' Dequeued in order: the first InputBox gets the internal name novo, the second gets the
        ' caption "Cópia".
        Dim nomes As New Queue(Of String)({novo, "Cópia"})
        ' The demo config is saved as bytes and written back in Finally, whatever Save As wrote
        ' into it.
        Dim config As Byte() = File.ReadAllBytes(Path.Combine(pasta, "Configs", "config_demo.ini"))
        Dim erro As Exception = Nothing
        Dim a As admin = AdminWith("demo")
        Try
            Dim shown = Settings(a, DialogResult.OK,
                                 Sub(p)
                                     ' The steps run from the dialog's message loop, so an
                                     ' exception is caught here, kept in erro and asserted after
                                     ' the dialog has closed.
                                     Try
                                         p.SalvarComoToolStripMenuItem1.PerformClick()
                                     Catch ex As Exception
                                         erro = ex
                                     End Try
                                 End Sub,
                                 Function(dlg)
                                     ' The two InputBoxes: the new internal name, then the caption.
                                     For Each t In dlg.Controls.OfType(Of TextBox)()
                                         ' Each TextBox in a dialog takes the next name; returning
                                         ' False leaves the dialog to Answer's usual handling. A
                                         ' third text box would make Dequeue throw on the empty
                                         ' queue.
                                         t.Text = nomes.Dequeue()
                                     Next
                                     Return False
                                 End Function)
            Assert.Null(erro)
            Assert.Contains(shown, Function(x) x.Contains("Projeto novo criado"))
            Assert.True(File.Exists(Path.Combine(pasta, novo, "ini", "TabPage1", "layout.ini")))
            ' The copy has a Templates folder even though demo has none.
            Assert.True(Directory.Exists(Path.Combine(pasta, novo, "Templates")))
            Assert.Equal("Cópia", INI.INIRead(Path.Combine(pasta, "Configs", "config_" & novo & ".ini"), novo, "caption", "", False, False))
            ' The open project stays the demo.
            Assert.Equal("demo", Module1.projeto)
        Finally
            ' Cleanup puts back demo's config and removes the new project's config and any folder
            ' named after it under the root, Datasources and TXTs.
            File.WriteAllBytes(Path.Combine(pasta, "Configs", "config_demo.ini"), config)
            File.Delete(Path.Combine(pasta, "Configs", "config_" & novo & ".ini"))
            For Each d In {novo, "Datasources/" & novo, "TXTs/" & novo}
                If Directory.Exists(Path.Combine(pasta, d)) Then Directory.Delete(Path.Combine(pasta, d), True)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub ProjectSettings_WebServiceKeys_AreCheckedByTheService()
        ' Goes four folders up from the startup folder, then into stubs\FenraVelWebService;
        ' GetFullPath resolves the "..".
        Dim script As String = Path.GetFullPath(Path.Combine(pasta, "..", "..", "..", "..", "stubs", "FenraVelWebService", "wsgate.py"))
        Dim port As Integer = FreePort()
        ' The script gets the three expected keys, then the port; its quoted path stays one
        ' argument.
        Servidor("""" & script & """ chave1 propria1 contra1 " & port, port)
        Dim shown = Settings(AdminWith("demo"), DialogResult.OK,
                             Sub(p)
                                 p.TextBox51.Text = "http://127.0.0.1:" & port & "/ws"
                                 p.TextBox53.Text = "chave1"
                                 p.TextBox54.Text = "propria1"
                                 p.TextBox55.Text = "contra1"
                                 ' Button10 is clicked twice in one dialog run, first with the
                                 ' right keys and then with a wrong first key, so one list of
                                 ' shown messages must hold both answers.
                                 Clica(p.Button10)
                                 ' A wrong key is refused with the service's own error text.
                                 p.TextBox53.Text = "outra"
                                 Clica(p.Button10)
                             End Sub)
        Assert.Contains(shown, Function(x) x.Contains("Acesso autorizado!"))
        Assert.Contains(shown, Function(x) x.Contains("Chave inválida"))
    End Sub

    <Fact>
    Public Sub ProjectSettings_WebServiceCheck_ShowsThatNoServiceAnswers()
        Dim port As Integer = FreePort() ' nothing answers there
        Dim erro As Exception = Nothing
        Dim shown = Settings(AdminWith("demo"), DialogResult.OK,
                             Sub(p)
                                 p.TextBox51.Text = "http://127.0.0.1:" & port & "/ws"
                                 p.TextBox53.Text = "chave1"
                                 p.TextBox54.Text = "propria1"
                                 ' Caught inside the steps, so a failing request on the dead port
                                 ' becomes an assert on erro rather than an error on the dialog's
                                 ' message loop.
                                 Try
                                     Clica(p.Button10)
                                 Catch ex As Exception
                                     erro = ex
                                 End Try
                             End Sub)
        ' The check must end without an exception and must not report success.
        Assert.Null(erro)
        Assert.DoesNotContain(shown, Function(x) x.Contains("Acesso autorizado!"))
    End Sub

    <Fact>
    Public Sub Connections_Test_OpensTheProjectDatabase()
        ' MariaDB of .ci/services, through the MySQL provider (the Devart stand-in).
        Dim feito As Boolean = False
        Dim shown = Answer(DialogResult.OK, Sub() Invoke(AdminWith("demo"), "mconexoes_Click"),
                           Function(dlg) Em(Of form_conexao)(dlg, feito,
                                                            Sub(c)
                                                                ' IndexOf gives -1 if "MySQL" is missing, and that
                                                                ' leaves nothing selected.
                                                                c.ComboBox5.SelectedIndex = c.ComboBox5.Items.IndexOf("MySQL")
                                                                c.TextBox3.Text = "Server=127.0.0.1;Port=3306;Database=demo;Uid=demo;Pwd=demo;Direct=True;Provider=mysql"
                                                                c.TestarConexãoToolStripMenuItem.PerformClick()
                                                            End Sub))
        Assert.Contains(shown, Function(x) x.Contains("Teste realizado com sucesso!"))
    End Sub

    <Fact>
    Public Sub Connections_ClearGeneral_TurnsTheGeneralConnectionOff()
        ' A general connection saved before: every data source of the project goes through it.
        Dim geral As String = Path.Combine(pasta, "configs", "config_geral.ini")
        ' Set to True first, so clearing has something to turn off.
        INI.INIWrite(geral, "geral", "conexgeral", "True")
        Dim feito As Boolean = False
        ' Starts True, so if the steps never run the assert on marcada fails.
        Dim marcada As Boolean = True
        Answer(DialogResult.Yes, Sub() Invoke(AdminWith("demo"), "mconexoes_Click"),
               Function(dlg) Em(Of form_conexao)(dlg, feito,
                                                Sub(c)
                                                    c.LimparConexãoGeralToolStripMenuItem.PerformClick()
                                                    ' changed() is called directly after the clear,
                                                    ' before the check box is read.
                                                    c.changed()
                                                    marcada = c.CheckBox1.Checked
                                                End Sub))
        Assert.Equal("False", INI.INIRead(geral, "geral", "conexgeral", "", False, False))
        Assert.False(marcada)
    End Sub

    <Fact>
    Public Sub ProjectSettings_Expiry_IsStoredCipheredInTheProjectLicenceFile()
        Dim dll As String = Path.Combine(pasta, "Configs", "config_demo.dll")
        ' The licence file is deleted before the save and again at the end, so only what this save
        ' wrote is read back.
        File.Delete(dll)
        Settings(AdminWith("demo"), DialogResult.OK,
                 Sub(p)
                     p.CheckBox14.Checked = True
                     p.DateTimePicker1.Value = New Date(2030, 1, 31)
                     p.TextBox30.Text = "Licença vencida"
                     p.SalvarESairToolStripMenuItem.PerformClick()
                 End Sub)
        ' form1 ends the program at the project's opening once the date has passed: it reads these.
        Assert.Equal("True", Module1.decifrar(INI.INIRead(dll, "demo", "ativar_expiracao", "", False, False)))
        ' CDate then .Date drops the time of day, so only the stored day is compared.
        Assert.Equal(New Date(2030, 1, 31), CDate(Module1.decifrar(INI.INIRead(dll, "demo", "data_expiracao", "", False, False))).Date)
        Assert.Equal("Licença vencida", Module1.decifrar(INI.INIRead(dll, "demo", "texto_expiracao", "", False, False)))
        File.Delete(dll)
    End Sub

    <Fact>
    Public Sub ProjectSettings_MenuGroup_ListsTheProjectUnderItsGroup()
        Dim a As admin = AdminWith("demo")
        Settings(a, DialogResult.OK,
                 Sub(p)
                     p.ComboBox4.Text = "Vendas"
                     p.SalvarESairToolStripMenuItem.PerformClick()
                 End Sub)
        ' The group is checked in panel0 of the menu file.
        Assert.Equal("Vendas", INI.INIRead(menu, "panel0", "grupo", "", False, False))
        ' The accordion, built again, shows the project under its group.
        ' (admin's Load names the menu file.)
        a.spathadm = menu
        ' monta rebuilds the accordion from the menu file set just above; its messages are
        ' answered OK.
        Answer(DialogResult.OK, AddressOf a.monta)
        ' Single needs exactly one top-level element titled Vendas; under it, the element with Tag
        ' "demo" is the project.
        Dim grupo = a.mprojetos.Elements.Cast(Of DevExpress.XtraBars.Navigation.AccordionControlElement)().Single(Function(x) x.Text = "Vendas")
        Assert.Contains(grupo.Elements.Cast(Of DevExpress.XtraBars.Navigation.AccordionControlElement)(), Function(x) CStr(x.Tag) = "demo")
    End Sub

    <Fact>
    Public Sub ProjectSettings_Delete_RemovesTheProjectAndItsMenuEntry()
        Dim velho As String = Path.Combine(pasta, "velho")
        ' A project "velho" is built on disk, in its config and in panel1 of the menu, and an
        ' accordion element with Tag "velho" is added, so the delete has each of these to remove.
        Directory.CreateDirectory(Path.Combine(velho, "ini", "TabPage1"))
        Dim cfg As String = Path.Combine(pasta, "Configs", "config_velho.ini")
        INI.INIWrite(cfg, "velho", "caption", "Velho")
        INI.INIWrite(cfg, "velho", "tabpages", "1")
        INI.INIWrite(menu, "panel1", "modulo", "velho")
        INI.INIWrite(menu, "panel1", "titulo", "Velho")
        Dim a As admin = AdminWith("velho")
        Dim grupo As New DevExpress.XtraBars.Navigation.AccordionControlElement With {.Text = "Projetos"}
        grupo.Elements.Add(New DevExpress.XtraBars.Navigation.AccordionControlElement With {.Text = "Velho", .Tag = "velho"})
        a.mprojetos.Elements.Add(grupo)
        ' DialogResult.Yes answers the delete's confirmation.
        Dim shown = Settings(a, DialogResult.Yes, Sub(p) p.ExcluirToolStripMenuItem.PerformClick())
        Assert.Contains(shown, Function(x) x.Contains("Exclusão concluída!"))
        Assert.False(Directory.Exists(velho))
        Assert.False(File.Exists(cfg))
        Assert.Equal("", INI.INIRead(menu, "panel1", "modulo", "", False, False))
        ' The menu element is hidden, not removed: grupo.Elements(0) is still there.
        Assert.False(grupo.Elements(0).Visible)
        ' The docked form1 is taken out of the container too.
        Assert.Equal(0, a.FluentDesignFormContainer1.Controls.Count)
    End Sub

    <Fact>
    Public Sub ImportProjectWeb_BringsInAZippedCopyAndItsMenuEntry()
        ' A copy as "Fazer cópia do projeto" makes it (configs\, <projeto>\ini\TabPage1), zipped on a site.
        Dim copia As String = Path.Combine(temp, "copia")
        Directory.CreateDirectory(Path.Combine(copia, "configs"))
        Directory.CreateDirectory(Path.Combine(copia, "vendas9", "ini", "TabPage1"))
        File.WriteAllText(Path.Combine(copia, "configs", "config_vendas9.ini"), "[vendas9]" & vbLf & "caption=Vendas 9" & vbLf & "tabpages=1" & vbLf)
        File.WriteAllText(Path.Combine(copia, "vendas9", "ini", "TabPage1", "layout.ini"), "[geral]" & vbLf)
        Dim www As String = Path.Combine(temp, "www")
        Directory.CreateDirectory(www)
        ' Without includeBaseDirectory, the contents of copia (configs and vendas9) sit at the
        ' zip's root.
        IO.Compression.ZipFile.CreateFromDirectory(copia, Path.Combine(www, "vendas9.zip"))
        Dim url As String = Site(www) & "/vendas9.zip"
        Dim cfg As String = Path.Combine(pasta, "configs", "config_vendas9.ini")
        Try
            Dim shown = Answer(DialogResult.OK, Sub() Invoke(AdminWith("demo"), "AccordionControlElement21_Click"),
                               Function(dlg)
                                   For Each t In dlg.Controls.OfType(Of TextBox)()
                                       ' Each empty TextBox of a dialog, here the InputBox asking
                                       ' for the address, gets the zip's URL; returning False
                                       ' leaves the rest to Answer.
                                       If t.Text = "" Then t.Text = url
                                   Next
                                   Return False
                               End Function)
            Assert.Contains(shown, Function(x) x.Contains("Projeto importado: vendas9"))
            Assert.True(File.Exists(Path.Combine(pasta, "vendas9", "ini", "TabPage1", "layout.ini")))
            Assert.Equal("Vendas 9", INI.INIRead(cfg, "vendas9", "caption", "", False, False))
            ' Searches panel0 to panel9 for the entry whose modulo is vendas9; First throws if
            ' there is none, which fails the test.
            Dim painel As String = Enumerable.Range(0, 10).Select(Function(n) "panel" & n).First(Function(x) INI.INIRead(menu, x, "modulo", "", False, False) = "vendas9")
            Assert.Equal("Vendas 9", INI.INIRead(menu, painel, "titulo", "", False, False))
        Finally
            Directory.Delete(Path.Combine(pasta, "vendas9"), True)
            File.Delete(cfg)
        End Try
    End Sub

    <Fact>
    Public Sub CheckProjectVersion_OffersTheSiteVersion_AndTellsWhenTheSiteIsDown()
        Dim www As String = Path.Combine(temp, "www")
        Directory.CreateDirectory(www)
        ' One line, "demo," followed by a date far ahead, written with the current culture's
        ' format, so the site's version is newer.
        File.WriteAllText(Path.Combine(www, "versao.txt"), "demo," & New Date(2099, 1, 1).ToString() & vbLf)
        Dim a As admin = AdminWith("demo")
        INI.INIWrite(Module1.sPath, "demo", "lsite", Site(www))
        Try
            Dim shown = Answer(DialogResult.OK, Sub() Invoke(a, "AccordionControlElement11_Click"))
            Assert.Contains(shown, Function(x) x.Contains("Nova versão do projeto: "))
            ' Points the site at a port with nothing listening, so the second check reaches no
            ' server and must report its error.
            INI.INIWrite(Module1.sPath, "demo", "lsite", "http://127.0.0.1:" & FreePort())
            shown = Answer(DialogResult.OK, Sub() Invoke(a, "AccordionControlElement11_Click"))
            Assert.Contains(shown, Function(x) x.Contains("Erro ao verificar versão: "))
        Finally
            ' lsite is cleared in Finally because it was written into the shared demo config.
            INI.INIWrite(Module1.sPath, "demo", "lsite", "")
        End Try
    End Sub

    <Fact>
    Public Sub Publish_ToTheFileSystem_CopiesTheProjectSettingsAndFolders()
        ' Backslashes as the code splits the folder below the root by them (MONO_IOMAP maps them).
        Dim raiz As String = Path.Combine(temp, "wwwroot")
        Dim destino As String = raiz & "\biweb\demo"
        Dim a As admin = AdminWith("demo")
        Dim feito As Boolean = False
        Dim shown = Answer(DialogResult.OK, Sub() Invoke(a, "AccordionControlElement22_Click"),
                           Function(dlg) Em(Of Publicar)(dlg, feito,
                                                         Sub(p)
                                                             p.ComboBox1.Text = "intranet"
                                                             p.radPubSistemaArquivos.Checked = True
                                                             p.raiz.Text = raiz
                                                             p.txtCaminhoPubSa.Text = destino
                                                             Clica(p.btnPublicar)
                                                         End Sub))
        Assert.Contains(shown, Function(x) x.Contains("Publicação efetuada com sucesso em: "))
        ' The asserts use the same backslash form as destino.
        Assert.True(File.Exists(destino & "\config_demo.ini"))
        Assert.True(File.Exists(destino & "\ini\TabPage1\layout.ini"))
        Assert.True(Directory.Exists(raiz & "\biweb\datasources\demo"))
        ' Publishing to the file system sets viasa True, in section demo of the tab's layout.ini
        ' (vpath).
        Assert.Equal("True", INI.INIRead(Module1.vpath, "demo", "viasa", "", False, False))
        ' Profile "intranet" from ComboBox1 gives ftp_demo_intranet.ini; both FTP setting files
        ' from publishing are removed.
        File.Delete(Path.Combine(pasta, "Configs", "ftp_demo.ini"))
        File.Delete(Path.Combine(pasta, "Configs", "ftp_demo_intranet.ini"))
    End Sub

    <Fact>
    Public Sub Publish_ByFtp_UploadsTheTabsAndTemplates()
        ' A project with its tab and template, in the folders form1 writes them to (ini\Tabpage1).
        Dim proj As String = Path.Combine(pasta, "pubftp")
        ' The local folder is spelled Tabpage1, as form1 writes it, while the upload is checked on
        ' the server as TabPage1.
        Directory.CreateDirectory(Path.Combine(proj, "ini", "Tabpage1"))
        Directory.CreateDirectory(Path.Combine(proj, "templates"))
        File.WriteAllText(Path.Combine(proj, "ini", "Tabpage1", "layout.ini"), "[geral]" & vbLf)
        File.WriteAllText(Path.Combine(proj, "templates", "modelo.xml"), "<modelo/>")
        Dim cfg As String = Path.Combine(pasta, "Configs", "config_pubftp.ini")
        INI.INIWrite(cfg, "pubftp", "tabpages", "1")
        ' The site's folder on the FTP server, with its ini folder, as on the web server.
        Dim ftp As String = Path.Combine(temp, "ftp")
        ' Only bi\ini is made in advance; the templates folder on the server is not.
        Directory.CreateDirectory(Path.Combine(ftp, "bi", "ini"))
        Dim port As Integer = FreePort()
        Servidor("-c ""import sys; from pyftpdlib.authorizers import DummyAuthorizer; from pyftpdlib.handlers import FTPHandler; from pyftpdlib.servers import FTPServer; a=DummyAuthorizer(); a.add_user('bi','segredo',sys.argv[1],perm='elradfmw'); FTPHandler.authorizer=a; FTPServer(('127.0.0.1',int(sys.argv[2])),FTPHandler).serve_forever()"" """ & ftp & """ " & port, port)
        ' Called only for the globals it sets for pubftp; the admin it returns is not used.
        AdminWith("pubftp")
        Dim feito As Boolean = False
        Try
            ' Form18 is shown modally on its own, and Em runs the steps in it.
            Dim shown = Answer(DialogResult.OK, Sub() Call (New Form18).ShowDialog(),
                               Function(dlg) Em(Of Form18)(dlg, feito,
                                                          Sub(p)
                                                              p.TextEdit1.Text = "ftp://127.0.0.1:" & port & "/bi"
                                                              p.loginftp.Text = "bi"
                                                              p.senhaftp.Text = "segredo"
                                                              Clica(p.SimpleButton1)
                                                          End Sub))
            ' No shown message may contain "ftp=".
            Assert.Empty(shown.Where(Function(x) x.Contains("ftp=")))
            Assert.True(File.Exists(Path.Combine(ftp, "bi", "ini", "TabPage1", "layout.ini")))
            Assert.Equal("<modelo/>", File.ReadAllText(Path.Combine(ftp, "bi", "templates", "modelo.xml")))
        Finally
            ' Removes the project folder and its config; the FTP folder goes with temp in Dispose.
            Directory.Delete(proj, True)
            File.Delete(cfg)
        End Try
    End Sub
End Class
