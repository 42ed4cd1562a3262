Imports System.Diagnostics
Imports FenraVel

''' <summary>
''' FenraVel.exe's jobs through its own forms, on the files beside the program (the shipped
''' *_novo templates put in place as splash does on its first start).
''' </summary>
Public Class FenraVelTests
    Implements IDisposable

    ''' <summary>
    ''' Every file the tests read or reset lies under the program folder, the same folder PoeModelos
    ''' fills with the templates.
    ''' </summary>
    Private ReadOnly pasta As String = Application.StartupPath
    ''' <summary>
    ''' Holds the [section] keys the tests write before a job runs: primeiroacesso, dprim_admin and
    ''' url_lic.
    ''' </summary>
    Private ReadOnly config1 As String = Path.Combine(Application.StartupPath, "configs", "config1.ini")
    ''' <summary>
    ''' The tests read the menu's settings back from here: ultimoprojeto and skin under [MenuBI],
    ''' and modulo and titulo under [panel1].
    ''' </summary>
    Private ReadOnly menu As String = Path.Combine(Application.StartupPath, "configs", "MenuBI_config.ini")

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from the copied templates.
    ''' </summary>
    Public Sub New()
        PoeModelos(pasta)
        ' A licence file left by Licence_ExpiredDemo_EndsTheProgram is removed, so a later start
        ' of the exe does not find an expired trial.
        File.Delete(Path.Combine(pasta, "wclst.dll"))
    End Sub

    ''' <summary>
    ''' The order matters. The form1 timers in abertos stop before their form is disposed. Descarta
    ''' then disposes the dialogs Answer collected. The forms the test built itself go last.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        GlobalVariables.LoginName = ""
        ' The refresh and rotation timers of the form1 a test docked stop with the test.
        For Each f In abertos
            f.Timer1.Stop()
            f.Timer2.Stop()
            f.Dispose()
        Next
        Descarta()
        For Each f In criados
            f.Dispose()
        Next
    End Sub

    ''' <summary>The forms a test creates itself.</summary>
    Private ReadOnly criados As New List(Of Form)

    ''' <summary>
    ''' Registers the form for Dispose and hands back the same instance, so a form can be created
    ''' and tracked in one expression.
    ''' </summary>
    Private Function Criado(Of T As Form)(f As T) As T
        criados.Add(f)
        Return f
    End Function

    ''' <summary>
    ''' Docked form1 instances are kept apart from criados because their Timer1 and Timer2 must be
    ''' stopped before they are disposed.
    ''' </summary>
    Private ReadOnly abertos As New List(Of form1)

    ''' <summary>Starts the licence server stand-in (stubs/FenraVelLicServer) on a free port.</summary>
    Private Shared Function LicServer(ByRef port As Integer) As Process
        ' Four levels up from the output folder leads to the repository's stubs folder.
        Dim script As String = Path.GetFullPath(Path.Combine(Application.StartupPath, "..", "..", "..", "..", "stubs", "FenraVelLicServer", "licserver.py"))
        Dim p As Process = Process.Start(New ProcessStartInfo("python3", """" & script & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' The script prints its listening port as its first line of output. ReadLine blocks until
        ' that line comes, and the port goes back through ByRef. The caller owns the process and
        ' must kill it.
        port = CInt(p.StandardOutput.ReadLine())
        Return p
    End Function

    ''' <summary>
    ''' Runs xdotool to the end and returns only its standard output. The output is read before
    ''' WaitForExit so a full pipe cannot hold the child. Standard error is redirected and not read.
    ''' </summary>
    Private Shared Function Xdo(args As String) As String
        Dim p As Process = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        Dim o As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return o
    End Function

    ''' <summary>The widths of the program's visible windows.</summary>
    Private Shared Function Widths(pid As Integer) As List(Of Integer)
        Dim l As New List(Of Integer)
        ' The search lists the ids of the process's visible windows, one per line. The name
        ' pattern "." matches any non-empty title.
        For Each w In Xdo("search --onlyvisible --pid " & pid & " --name .").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
            ' getwindowgeometry prints a line such as "Geometry: 1024x768". The regex captures
            ' 1024, and a window with no such line is skipped.
            Dim m = System.Text.RegularExpressions.Regex.Match(Xdo("getwindowgeometry " & w), "Geometry: (\d+)x")
            If m.Success Then l.Add(CInt(m.Groups(1).Value))
        Next
        Return l
    End Function

    ''' <summary>
    ''' As a user: start FenraVel.exe, answer No to registering now, type the login and the password;
    ''' the login opens admin, the big menu window.
    ''' </summary>
    <Fact>
    Public Sub Login_RightPassword_OpensAdmin()
        ' Starts the real program under Mono in its own folder, as a user start would.
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", "FenraVel.exe") With {.WorkingDirectory = pasta, .UseShellExecute = False})
        Try
            ' Waits up to 60 × 500 ms = 30 s for a first visible window. If none appears, the loop
            ' just ends, and the key presses below still run.
            For i = 1 To 60
                If Widths(p.Id).Count > 0 Then Exit For
                Threading.Thread.Sleep(500)
            Next
            ' A fixed pause lets the first question take focus. Tab moves to its second button and
            ' Return presses it, which answers No.
            Threading.Thread.Sleep(2000)
            Xdo("key Tab Return")
            Threading.Thread.Sleep(2000)
            ' The login is typed, Tab moves to the password field, the password is typed, and
            ' Return submits.
            Xdo("type --delay 50 admin")
            Xdo("key Tab")
            Xdo("type --delay 50 admin")
            Xdo("key Return")
            Dim aberto As Boolean = False
            ' Polls up to 30 s for any window wider than 800 px. The test takes such a window as
            ' admin having opened.
            For i = 1 To 60
                If Widths(p.Id).Any(Function(w) w > 800) Then aberto = True : Exit For
                Threading.Thread.Sleep(500)
            Next
            Assert.True(aberto)
        Finally
            ' Kill sits in Finally, so the started program ends whether the assert passes or
            ' fails.
            p.Kill()
        End Try
    End Sub

    ''' <summary>Reads one value of user.db through the program's own connection (the Devart stand-in on SQLite).</summary>
    Private Function UserDb(sql As String) As Object
        Dim cs As String = "Provider=SQLite; Data Source =" & Path.Combine(pasta, "user.db") & ";Version=3;"
        ' The reader is typed As Object, so Read, Close and the indexer bind at run time. The
        ' method returns the first column of the first row, or Nothing when there are no rows. The
        ' reader is closed in Finally, even after an early Return.
        Dim dr As Object = Module1.ExecutaSQLDataReader(sql, cs, "sqlite", False, Module1.oconexao(cs, "sqlite", "sqlite"))
        Try
            If dr.Read() Then Return dr(0)
            Return Nothing
        Finally
            dr.Close()
        End Try
    End Function

    Private Shared Sub Invoke(target As Object, handler As String)
        ' GetMethod returns Nothing for a wrong name, and then Invoke throws
        ' NullReferenceException. An exception inside the handler reaches the caller wrapped in
        ' TargetInvocationException.
        target.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(target, {Nothing, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub ChangePassword_StoresNewPasswordCiphered()
        ' The login, the user table and the current form1 are set before the handler runs.
        GlobalVariables.LoginName = "demo"
        Module1.sqlu = "UserFenraVel"
        Module1.nform = Criado(New form1)
        Dim a As admin = Criado(New admin)
        ' fill puts the same text in every TextBox of every dialog shown, so the new password and
        ' its confirmation always match.
        Dim shown = Answer(DialogResult.OK, Sub() Invoke(a, "AccordionControlElement37_Click"),
                           Sub(dlg)
                               For Each t In dlg.Controls.OfType(Of TextBox)()
                                   t.Text = "nova123"
                               Next
                           End Sub)
        Assert.Contains(shown, Function(x) x.Contains("Senha alterada!"))
        ' The stored value must equal a fresh cifrar of the same text, so cifrar gives the same
        ' output for the same input.
        Assert.Equal(Module1.cifrar("nova123"), UserDb("select senha from UserFenraVel where usuario='demo'"))
    End Sub

    <Fact>
    Public Sub PasswordExpired_AsksForNewPassword()
        ' First access is on, the first-access date is three days back and the last login one day
        ' back. primacesso is then expected to demand a new password.
        INI.INIWrite(config1, "section", "primeiroacesso", "True")
        INI.INIWrite(config1, "section", "dprim_admin", Now.AddDays(-3).ToString())
        INI.INIWrite(config1, "section", "admin_dlogin", Now.AddDays(-1).ToString())
        GlobalVariables.LoginName = "admin"
        Dim s As splash = Criado(New splash)
        s.textbox1.Text = "admin"
        Dim shown = Answer(DialogResult.Cancel, AddressOf s.primacesso)
        Assert.Contains(shown, Function(x) x.Contains("É necessário alterar sua senha agora."))
        ' form_usernew is checked through its default instance: primacesso must mark it with the
        ' Tag "primm".
        Assert.Equal("primm", Global.FenraVel.My.MyProject.Forms.form_usernew.Tag)
    End Sub

    <Fact>
    Public Sub Language_English_IsStoredForTheProject()
        Module1.projeto = "demo"
        Module1.sPath = Path.Combine(pasta, "Configs", "config_demo.ini")
        Dim a As admin = Criado(New admin)
        ' Every dialog is answered No. The handler still stores EN and shows its message.
        Dim shown = Answer(DialogResult.No, Sub() Invoke(a, "AccordionControlElement33_Click"))
        Assert.Contains(shown, Function(x) x.Contains("Idioma alterado para inglês"))
        Assert.Equal("EN", INI.INIRead(Module1.sPath, "demo", "culture", "", False, False))
        ' The project's culture goes back to PT-BR so later tests open the demo project in
        ' Portuguese.
        INI.INIWrite(Module1.sPath, "demo", "culture", "PT-BR")
    End Sub

    <Fact>
    Public Sub OpenProject_DocksForm1WithTheProjectTabs()
        Module1.modo = "desenv"
        GlobalVariables.LoginName = "admin"
        Dim a As admin = Criado(New admin)
        Dim item As New DevExpress.XtraBars.Navigation.AccordionControlElement With {.Text = "Demo", .Tag = "demo"}
        ' clique is private, so it is called through reflection. It gets a menu element whose Tag
        ' carries the project key, as the menu would pass it.
        Answer(DialogResult.No, Sub() a.GetType().GetMethod("clique", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(a, {item, EventArgs.Empty}))
        Dim f = Assert.IsType(Of form1)(a.FluentDesignFormContainer1.Controls(0))
        ' The docked form1 goes into abertos, so Dispose stops its timers.
        abertos.Add(f)
        Assert.Equal("demo", Module1.projeto)
        Assert.Equal("demo", INI.INIRead(menu, "MenuBI", "ultimoprojeto", "", False, False))
    End Sub

    ''' <summary>
    ''' A project opened while another is docked starts another FenraVel.exe with the mode, the
    ''' project and the login (the README's start); the password stays out of its command line.
    ''' </summary>
    <Fact>
    Public Sub OpenProject_WhileOneIsDocked_StartsFenraVelWithoutThePassword()
        ' AdminWithDemo docks a form1 first, so clique takes the branch for a project opened while
        ' another is docked.
        Dim a As admin = AdminWithDemo()
        Dim runs As String = Path.Combine(pasta, "fenravel_args.txt")
        ' FenraVel.exe stand-in of the test: records the arguments it was started with.
        Dim fake As String = Path.Combine(pasta, "fenravel_fake.sh")
        ' A shell script writes its arguments into the runs file. chmod makes it executable,
        ' because the program starts it through Module1.fenravel.
        File.WriteAllText(fake, "#!/bin/sh" & vbLf & "echo ""$@"" > '" & runs & "'" & vbLf)
        Process.Start("chmod", "+x '" & fake & "'").WaitForExit()
        ' A runs file left from an earlier run is removed, so it cannot satisfy the wait below.
        File.Delete(runs)
        Dim exe As String = Module1.fenravel
        Module1.fenravel = fake
        ' A password is present in ssenha, so the assert below can show that it stays out of the
        ' arguments.
        Module1.ssenha = "admin"
        Try
            Dim item As New DevExpress.XtraBars.Navigation.AccordionControlElement With {.Text = "Demo", .Tag = "demo"}
            a.GetType().GetMethod("clique", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(a, {item, EventArgs.Empty})
            ' The started process runs on its own, so the test polls up to 50 × 100 ms = 5 s for a
            ' non-empty file.
            For i = 1 To 50
                If File.Exists(runs) AndAlso File.ReadAllText(runs) <> "" Then Exit For
                Threading.Thread.Sleep(100)
            Next
            ' The arguments are the mode, the project and login=admin, joined by "/".
            Assert.Equal("desenv/demo/login=admin", File.ReadAllText(runs).Trim())
        Finally
            ' The program path and the password are put back even when the assert fails.
            Module1.fenravel = exe
            Module1.ssenha = Nothing
            File.Delete(fake)
            File.Delete(runs)
        End Try
    End Sub

    <Fact>
    Public Sub NewProject_CreatesFoldersSettingsAndMenuEntry()
        Module1.modo = "desenv"
        GlobalVariables.LoginName = "admin"
        Dim dir As String = Path.Combine(pasta, "vendas2")
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Dim a As admin = Criado(New admin)
        ' Every other dialog is answered No.
        Answer(DialogResult.No, Sub() Invoke(a, "AccordionControlElement29_Click"),
               Sub(dlg)
                   Dim n = TryCast(dlg, form_novoprojeto)
                   ' fill acts only while TextBox2 is empty. When the dialog is seen again on a
                   ' later tick, it is neither retyped nor confirmed twice.
                   If n Is Nothing OrElse n.TextBox2.Text <> "" Then Exit Sub
                   n.TextBox2.Text = "vendas2"
                   n.TextBox1.Text = "Vendas 2"
                   n.textbox6.Text = "Filiais"
                   n.SimpleButton1.PerformClick()
               End Sub)
        ' Whatever form1 the new project docked goes into abertos, so its timers stop in Dispose.
        abertos.AddRange(a.FluentDesignFormContainer1.Controls.OfType(Of form1)())
        Assert.True(Directory.Exists(Path.Combine(dir, "ini", "TabPage1")))
        Dim cfg As String = Path.Combine(pasta, "Configs", "config_vendas2.ini")
        Assert.Equal("Vendas 2", INI.INIRead(cfg, "vendas2", "caption", "", False, False))
        Assert.Equal("vendas2", INI.INIRead(menu, "panel1", "modulo", "", False, False))
        ' A new group is listed with the project under it.
        Dim grupo = a.mprojetos.Elements.Cast(Of DevExpress.XtraBars.Navigation.AccordionControlElement)().SingleOrDefault(Function(x) x.Text = "Filiais")
        Assert.NotNull(grupo)
        Assert.Contains(grupo.Elements.Cast(Of DevExpress.XtraBars.Navigation.AccordionControlElement)(), Function(x) CStr(x.Tag) = "vendas2")
        Directory.Delete(dir, True)
        File.Delete(cfg)
        ' Fecha clears the login and disposes the collected dialogs. The later Descarta in Dispose
        ' then finds an empty list.
        Fecha()
    End Sub

    ''' <summary>admin with a form1 of the demo project docked, as clique leaves it.</summary>
    Private Function AdminWithDemo() As admin
        Module1.modo = "desenv"
        Module1.projeto = "demo"
        Module1.pasta = "demo"
        Module1.sPath = Path.Combine(pasta, "Configs", "config_demo.ini")
        GlobalVariables.LoginName = "admin"
        Dim a As admin = Criado(New admin)
        ' TopLevel = False is required before a Form can be added to another control's Controls
        ' collection. The form is never shown.
        Dim f As New form1 With {.TopLevel = False}
        ' Registered in abertos so Dispose stops its timers.
        abertos.Add(f)
        Module1.nform = f
        a.FluentDesignFormContainer1.Controls.Add(f)
        Return a
    End Function

    <Fact>
    Public Sub ProjectSettings_SavesCaption()
        Dim a As admin = AdminWithDemo()
        ' The form1 here was never shown, so reloading its filters after the dialog fails; what the
        ' dialog saved is what is checked.
        Answer(DialogResult.OK, Sub() Assert.ThrowsAny(Of Exception)(Sub() Invoke(a, "mconfiguracoes_Click")),
               Sub(dlg)
                   Dim p = TryCast(dlg, form4_projeton)
                   ' Once TextBox4 already holds the new caption, the fill does nothing, so Salvar
                   ' e Sair runs once.
                   If p Is Nothing OrElse p.TextBox4.Text = "Demo de vendas" Then Exit Sub
                   p.TextBox4.Text = "Demo de vendas"
                   p.SalvarESairToolStripMenuItem.PerformClick()
               End Sub)
        Assert.Equal("Demo de vendas", INI.INIRead(Module1.sPath, "demo", "caption", "", False, False))
        ' The shipped caption is put back for the tests that follow.
        INI.INIWrite(Module1.sPath, "demo", "caption", "Demo")
    End Sub

    <Fact>
    Public Sub ClientMode_SwitchesFromDeveloperMode()
        Dim a As admin = AdminWithDemo()
        ' No dialog is expected here, so the handler is called without Answer.
        Invoke(a, "AccordionControlElement24_Click")
        Assert.Equal("cliente", Module1.modo)
    End Sub

    <Fact>
    Public Sub TabRotation_StoresSecondsAndStartsTimer()
        Dim a As admin = AdminWithDemo()
        Answer(DialogResult.OK, Sub() Invoke(a, "rodizioabas_Click"),
               Sub(dlg)
                   ' Every TextBox of the dialog gets 30. The value must reach both the project
                   ' settings and the docked form1's toolbar.
                   For Each t In dlg.Controls.OfType(Of TextBox)()
                       t.Text = "30"
                   Next
               End Sub)
        Assert.Equal("30", INI.INIRead(Module1.sPath, "demo", "rabas", "", False, False))
        Assert.Equal("30", CType(a.FluentDesignFormContainer1.Controls(0), form1).ToolStripTextBox1.Text)
    End Sub

    <Fact>
    Public Sub SearchProject_HidesOtherProjects()
        Dim a As admin = Criado(New admin)
        ' The group and its two projects are built by hand, so the search runs on a known list.
        Dim grupo As New DevExpress.XtraBars.Navigation.AccordionControlElement With {.Text = "Selecione o Projeto"}
        grupo.Elements.Add(New DevExpress.XtraBars.Navigation.AccordionControlElement With {.Text = "Demo"})
        grupo.Elements.Add(New DevExpress.XtraBars.Navigation.AccordionControlElement With {.Text = "Estoque"})
        a.mprojetos.Elements.Add(grupo)
        Answer(DialogResult.OK, Sub() Invoke(a, "AccordionControlElement30_Click"),
               Sub(dlg)
                   For Each t In dlg.Controls.OfType(Of TextBox)()
                       ' With "est", Demo must be hidden and Estoque kept. The match therefore has
                       ' to find "est" inside "Estoque" regardless of case.
                       t.Text = "est"
                   Next
               End Sub)
        Assert.False(grupo.Elements(0).Visible)
        Assert.True(grupo.Elements(1).Visible)
    End Sub

    <Fact>
    Public Sub RefreshTime_IsSavedAndShownInTheMenu()
        Dim a As admin = AdminWithDemo()
        ' The result None makes Answer leave the dialog open. The dialog's own button closes it
        ' after fill sets 5 minutes.
        Answer(DialogResult.None, Sub() Invoke(a, "tempoatualizacao_Click"),
               Sub(dlg)
                   Dim t = TryCast(dlg, form_tempoatualizacao)
                   If t Is Nothing Then Exit Sub
                   t.ComboBoxEdit1.Text = "5"
                   t.SimpleButton1.PerformClick()
               End Sub)
        Assert.Equal("5", INI.INIRead(Module1.sPath, "demo", "rtimer", "", False, False))
        Assert.Equal("5", CType(a.FluentDesignFormContainer1.Controls(0), form1).ToolStripComboBox1.Text)
    End Sub

    <Fact>
    Public Sub EditUrl_StoresTheProjectAddress()
        Dim a As admin = AdminWithDemo()
        Answer(DialogResult.OK, Sub() Invoke(a, "AccordionControlElement26_Click"),
               Sub(dlg)
                   For Each t In dlg.Controls.OfType(Of TextBox)()
                       t.Text = "http://127.0.0.1/demo"
                   Next
               End Sub)
        ' The address typed is stored verbatim as the project's url key.
        Assert.Equal("http://127.0.0.1/demo", INI.INIRead(Module1.sPath, "demo", "url", "", False, False))
    End Sub

    <Fact>
    Public Sub Backup_CopiesTheProjectFolderAndSettings()
        Dim a As admin = AdminWithDemo()
        ' The folder dialog starts at the program folder's temp, where the copy goes when kept.
        Dim destino As String = Path.Combine(pasta, "temp")
        ' The temp folder is emptied first, so the copy found below is the one this job made.
        If Directory.Exists(destino) Then Directory.Delete(destino, True)
        Dim shown = Answer(DialogResult.Yes, Sub() Invoke(a, "AccordionControlElement19_Click"),
                           Function(dlg)
                               ' the folder dialog: OK on the folder it opens at
                               If TypeOf dlg.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(dlg) IsNot FolderBrowserDialog Then Return False
                               ' Only Mono's folder dialog is closed here with OK. Every other
                               ' dialog returns False and gets Yes. If the dialog has no owner
                               ' field, ?. gives Nothing and the TypeOf test is False.
                               dlg.DialogResult = DialogResult.OK
                               Return True
                           End Function)
        ' Single fails if the backup made no demo_ folder or made more than one.
        Dim copia As String = Directory.GetDirectories(destino, "demo_*").Single()
        Assert.True(File.Exists(Path.Combine(copia, "configs", "config_demo.ini")))
        Assert.True(Directory.Exists(Path.Combine(copia, "demo", "ini", "TabPage1")))
        Assert.Contains(shown, Function(x) x.Contains("Cópia exportada com sucesso"))
        Directory.Delete(copia, True)
    End Sub

    <Fact>
    Public Sub CheckVersion_OffersNewerVersionFromUpdateSite()
        Dim site As String = Path.Combine(Path.GetTempPath(), "fenravel_site")
        Directory.CreateDirectory(site)
        ' The update site's version list: one line with an exe name and a date later than the
        ' current one.
        File.WriteAllText(Path.Combine(site, "versao.txt"), "quavino.exe,2099-01-01" & vbLf)
        ' Port 0 lets the system choose a free port. The server prints that port and then serves
        ' the site folder.
        Dim server As Process = Process.Start(New ProcessStartInfo("python3", "-c ""import http.server,sys,os; os.chdir(sys.argv[1]); s=http.server.HTTPServer(('127.0.0.1',0),http.server.SimpleHTTPRequestHandler); print(s.server_address[1],flush=True); s.serve_forever()"" """ & site & """") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        Try
            ' The first output line is the port, so lsite points the program at this server.
            INI.INIWrite(Path.Combine(pasta, "configs", "config_geral.ini"), "geral", "lsite", "http://127.0.0.1:" & server.StandardOutput.ReadLine())
            Dim a As admin = Criado(New admin)
            ' verificar(1) is expected to find the newer version and ask. No declines the update.
            Dim shown = Answer(DialogResult.No, Sub() a.verificar(1))
            Assert.Contains(shown, Function(x) x.Contains("Confirma atualização de versão?"))
        Finally
            ' The server runs until killed, so Kill sits in Finally.
            server.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub Appearance_SavesCaptionAndSkin()
        ' The menu's own settings are kept under the MenuBI key, so projeto is set to it.
        Module1.projeto = "MenuBI"
        Dim a As admin = Criado(New admin)
        Dim feito As Boolean = False
        Answer(DialogResult.OK, Sub() Invoke(a, "mambiente_Click"),
               Sub(dlg)
                   Dim f = TryCast(dlg, form_ambiente)
                   ' feito lets the fields be filled and the menu item clicked only once, though
                   ' the dialog stays open across ticks.
                   If f Is Nothing OrElse feito Then Exit Sub
                   feito = True
                   f.TextBox4.Text = "BI Vendas"
                   f.ComboBox10.Text = "Office 2019 Colorful"
                   ' Clicked after this tick returns: the click opens a message box of its own.
                   f.BeginInvoke(New Action(AddressOf f.ToolStripMenuItem1.PerformClick))
               End Sub)
        ' The caption must reach the admin window's title, and the skin must reach the MenuBI
        ' section of the menu file.
        Assert.Equal("BI Vendas", a.Text)
        Assert.Equal("Office 2019 Colorful", INI.INIRead(menu, "MenuBI", "skin", "", False, False))
    End Sub

    ''' <summary>The FenraVel.exe processes running (their command lines in /proc).</summary>
    Private Shared Function Instancias() As List(Of Integer)
        Dim l As New List(Of Integer)
        ' Each numeric folder in /proc is a running process. Its cmdline holds the arguments
        ' separated by NUL characters, so Contains still finds the exe name.
        For Each d In Directory.GetDirectories("/proc")
            Dim pid As Integer
            If Not Integer.TryParse(Path.GetFileName(d), pid) Then Continue For
            Try
                If File.ReadAllText(Path.Combine(d, "cmdline")).Contains("FenraVel.exe") Then l.Add(pid)
            Catch ex As Exception
            End Try
        Next
        Return l
    End Function

    <Fact>
    Public Sub Logoff_StartsFenraVelAgain()
        ' Processes already running before the logoff are left out of the comparison.
        Dim antes = Instancias()
        Dim a As admin = Criado(New admin)
        Dim logoff = a.GetType().GetMethod("AccordionControlElement28_Click_1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim novos As New List(Of Integer)
        Try
            logoff.Invoke(a, {Nothing, EventArgs.Empty})
            ' Polls up to 40 × 250 ms = 10 s for a FenraVel.exe that was not running before.
            For i = 1 To 40
                novos = Instancias().Except(antes).ToList()
                If novos.Count > 0 Then Exit For
                Threading.Thread.Sleep(250)
            Next
            Assert.NotEmpty(novos)
        Finally
            ' The new instance is killed so it does not outlive the test.
            For Each pid In novos
                Process.GetProcessById(pid).Kill()
            Next
        End Try
    End Sub

    ''' <summary>Picks a folder in the folder dialog the job opened (Mono's dialog form and its owner).</summary>
    Private Shared Sub EscolhePasta(dlg As Form, pastaescolhida As String)
        ' Mono's folder dialog is a form whose private owner field holds the FolderBrowserDialog.
        Dim owner = dlg.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(dlg)
        If TypeOf owner Is FolderBrowserDialog Then
            ' The private selectedPath is set before Answer gives OK, so the job reads this folder
            ' as the one chosen. Other dialogs are left untouched.
            GetType(FolderBrowserDialog).GetField("selectedPath", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(owner, pastaescolhida)
        End If
    End Sub

    <Fact>
    Public Sub ImportProject_BringsInACopyAndItsMenuEntry()
        Dim copia As String = Path.Combine(Path.GetTempPath(), "estoque_copia")
        If Directory.Exists(copia) Then Directory.Delete(copia, True)
        ' The copy is laid out as a backup leaves it: the project folder with its tab, and configs
        ' holding the project's settings.
        Directory.CreateDirectory(Path.Combine(copia, "estoque", "ini", "TabPage1"))
        Directory.CreateDirectory(Path.Combine(copia, "configs"))
        ' The caption and tab count must come through as the panel's title and module in the menu
        ' file.
        File.WriteAllText(Path.Combine(copia, "configs", "config_estoque.ini"), "[estoque]" & vbLf & "caption=Estoque" & vbLf & "tabpages=1" & vbLf)
        Dim a As admin = AdminWithDemo()
        Dim shown = Answer(DialogResult.OK, Sub() Invoke(a, "AccordionControlElement20_Click"), Sub(dlg) EscolhePasta(dlg, copia))
        Try
            Assert.True(Directory.Exists(Path.Combine(pasta, "estoque", "ini", "TabPage1")))
            Assert.Equal("estoque", INI.INIRead(menu, "panel1", "modulo", "", False, False))
            Assert.Equal("Estoque", INI.INIRead(menu, "panel1", "titulo", "", False, False))
            Assert.Contains(shown, Function(x) x.Contains("Projeto importado: estoque"))
        Finally
            Directory.Delete(copia, True)
            ' The imported project's folder and settings are removed, so later tests see only the
            ' demo project.
            If Directory.Exists(Path.Combine(pasta, "estoque")) Then Directory.Delete(Path.Combine(pasta, "estoque"), True)
            File.Delete(Path.Combine(pasta, "Configs", "config_estoque.ini"))
        End Try
    End Sub

    <Fact>
    Public Sub Installer_CopiesTheProgramWithTheProject()
        Dim destino As String = Path.Combine(Path.GetTempPath(), "fenravel_instalador")
        If Directory.Exists(destino) Then Directory.Delete(destino, True)
        ' The target is recreated empty, so only what the installer writes is found there.
        Directory.CreateDirectory(destino)
        Dim a As admin = AdminWithDemo()
        Try
            Dim shown = Answer(DialogResult.OK, Sub() Invoke(a, "AccordionControlElement23_Click"), Sub(dlg) EscolhePasta(dlg, destino))
            ' The installer puts everything under a folder named after the project. The project's
            ' own folder therefore appears twice: demo\demo\ini.
            Assert.True(File.Exists(Path.Combine(destino, "demo", "FenraVel.exe")))
            Assert.True(File.Exists(Path.Combine(destino, "demo", "configs", "config_demo.ini")))
            Assert.True(Directory.Exists(Path.Combine(destino, "demo", "demo", "ini", "TabPage1")))
            Assert.Contains(shown, Function(x) x.Contains("Instalador gerado em"))
        Finally
            Directory.Delete(destino, True)
        End Try
    End Sub

    ''' <summary>
    ''' A demo copy past its trial date (the licence file as the program writes it: last use, end
    ''' of trial, no serial) shows the code's message and the program ends.
    ''' </summary>
    <Fact>
    Public Sub Licence_ExpiredDemo_EndsTheProgram()
        ' The licence file is written as three lines: the last use (now) ciphered, the trial end
        ' (yesterday) ciphered, and an empty serial.
        File.WriteAllLines(Path.Combine(pasta, "wclst.dll"), {Module1.cifrar(CStr(Now)), Module1.cifrar(CStr(Now.AddDays(-1))), ""})
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", "FenraVel.exe") With {.WorkingDirectory = pasta, .UseShellExecute = False})
        Try
            For i = 1 To 60
                If Widths(p.Id).Count > 0 Then Exit For
                Threading.Thread.Sleep(500)
            Next
            ' The pause lets the expiry message take focus, so Return answers it.
            Threading.Thread.Sleep(1500)
            Xdo("key Return")
            ' Returning within 15 s shows that the program ended by itself after the message.
            Assert.True(p.WaitForExit(15000))
        Finally
            ' The program is killed only if it is still running, and the expired licence file is
            ' removed in every case.
            If Not p.HasExited Then p.Kill()
            File.Delete(Path.Combine(pasta, "wclst.dll"))
        End Try
    End Sub

    <Fact>
    Public Sub Login_WrongPassword_IsRefused()
        Dim s As splash = Criado(New splash)
        ' xstring points the check at the templates' user.db, where the admin password is not
        ' "errada".
        s.xstring = "Provider=SQLite; Data Source =" & Path.Combine(pasta, "user.db") & ";Version=3;"
        s.textbox1.Text = "admin"
        s.Textbox2.Text = "errada"
        Dim shown = Answer(DialogResult.OK, AddressOf s.valida)
        Assert.Contains(shown, Function(x) x.Contains("Usuario ou senha inválidos!"))
        ' A refused login must leave the global login unset to admin.
        Assert.NotEqual("admin", GlobalVariables.LoginName)
    End Sub

    <Fact>
    Public Sub Licence_Activation_IsRefusedByLicenceServer()
        Dim port As Integer
        ' LicServer reports its port through ByRef, and the server runs until the Finally kills
        ' it.
        Dim server As Process = LicServer(port)
        Try
            INI.INIWrite(config1, "section", "url_lic", "http://127.0.0.1:" & port & "/biweb/serial.aspx")
            Dim f As form_serialn = Criado(New form_serialn With {.computador = "host1"})
            ' ShowDialog runs inside the job. The result None keeps Answer from closing the form,
            ' so the form's own button ends the dialog.
            Answer(DialogResult.None, Sub() f.ShowDialog(),
                   Sub(dlg)
                       Dim d = TryCast(dlg, form_serialn)
                       If d Is Nothing Then Exit Sub
                       d.TextBox1.Text = "cliente"
                       d.TextBox2.Text = "senha"
                       d.SimpleButton1.PerformClick()
                   End Sub)
            ' The server's refusal comes back as the serial value "falso".
            Assert.Equal("falso", f.serial1)
        Finally
            server.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub Licence_Activation_WithoutServer_GivesNoConnection()
        ' The licence address uses port 9, where the test expects no server to answer.
        INI.INIWrite(config1, "section", "url_lic", "http://127.0.0.1:9/biweb/serial.aspx")
        Dim f As form_serialn = Criado(New form_serialn With {.computador = "host1"})
        ' Only the serial form's button is pressed. Other dialogs get the result None from Answer.
        Answer(DialogResult.None, Sub() f.ShowDialog(), Sub(dlg) TryCast(dlg, form_serialn)?.SimpleButton1.PerformClick())
        ' A failed connection gives the serial value "-3".
        Assert.Equal("-3", f.serial1)
    End Sub
End Class
