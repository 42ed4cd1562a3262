Imports System.Net
Imports System.Net.Sockets
Imports System.Windows.Forms
Imports Ionic.Zip

''' <summary>
''' quavino.exe's jobs, run as a user starts it: `mono quavino.exe &lt;modo&gt;/&lt;projeto&gt;/...` in its
''' folder (the test's output folder, which holds the built quavino.exe).
''' </summary>
Public Class SplashScreenTests
    Implements IDisposable

    Private ReadOnly pasta As String = Application.StartupPath
    ''' <summary>
    ''' Each shell script written below appends one line, its own name followed by its arguments, to
    ''' this file; Started reads it back.
    ''' </summary>
    Private ReadOnly runs As String = Path.Combine(Application.StartupPath, "quavinoapp_args.txt")
    ''' <summary>
    ''' A folder unique to each test instance, since the Guid's "N" format gives 32 hex digits; it
    ''' is removed in Dispose.
    ''' </summary>
    Private ReadOnly servidor As String = Path.Combine(Path.GetTempPath(), "quavino_servidor_" & Guid.NewGuid().ToString("N"))
    Private web As Process

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(pasta, "Configs"))
        Directory.CreateDirectory(servidor)
        ' quavinoapp.exe / quavinoapp64.exe stand-ins of the test: each records its name and arguments.
        For Each app In {"quavinoapp.exe", "quavinoapp64.exe"}
            Dim fake As String = Path.Combine(pasta, app)
            ' The script prints "app $*", so a run with arguments a/b is recorded as
            ' "quavinoapp.exe a/b".
            File.WriteAllText(fake, "#!/bin/sh" & vbLf & "printf '%s\n' """ & app & " $*"" >> '" & runs & "'" & vbLf)
            Process.Start("chmod", "+x '" & fake & "'").WaitForExit()
        Next
        ' Clearing the record here lets each test see only the starts of its own run.
        File.Delete(runs)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stops the HTTP server started by ServeUpdates, if that test started one.
        If web IsNot Nothing AndAlso Not web.HasExited Then web.Kill()
        Directory.Delete(servidor, True)
        ' Removes folders that the update runs unpack or create, so each test starts without them.
        For Each d In {"demo", "atualizado", "MelleTecBI_Atualizacao"}
            If Directory.Exists(Path.Combine(pasta, d)) Then Directory.Delete(Path.Combine(pasta, d), True)
        Next
        File.Delete(Path.Combine(pasta, "update.rar"))
        ' Removes the DLLs matching this pattern, including the ones the DLL-date test creates.
        For Each dll In Directory.GetFiles(pasta, "DevExpress.*.dll")
            File.Delete(dll)
        Next
        File.Delete(Path.Combine(pasta, "Configs", "config_demo.ini"))
    End Sub

    ''' <summary>Runs quavino.exe; presses Enter now and then, as a user answers its message boxes.</summary>
    Private Function RunQuavino(args As String, Optional lang As String = "pt_BR.UTF-8") As Process
        Dim psi As New ProcessStartInfo("mono", "quavino.exe " & args) With {.WorkingDirectory = pasta, .UseShellExecute = False}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        psi.EnvironmentVariables("LANG") = lang ' by default the culture it was written for
        Dim p As Process = Process.Start(psi)
        ' Presses Enter about once a second for up to 90 seconds, then kills a run that is still
        ' going.
        Dim limite = Date.Now.AddSeconds(90)
        While Not p.WaitForExit(1000) AndAlso Date.Now < limite
            Process.Start(New ProcessStartInfo("xdotool", "key Return") With {.UseShellExecute = False}).WaitForExit()
        End While
        If Not p.HasExited Then p.Kill()
        Return p
    End Function

    Private Function Started() As String()
        ' An empty array means no app was started.
        Return If(File.Exists(runs), File.ReadAllLines(runs), New String() {})
    End Function

    ''' <summary>Serves the folder `servidor` on 127.0.0.1 and points the project's lsite at it.</summary>
    Private Sub ServeUpdates()
        ' Port 0 lets the system choose a free port, which is released again so the Python server
        ' can bind it.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim porta = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        web = Process.Start(New ProcessStartInfo("python3", "-m http.server " & porta & " --bind 127.0.0.1 --directory '" & servidor & "'") With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True})
        ' Polls for up to 50 × 200 ms, about 10 seconds, until the server accepts a connection.
        For i = 1 To 50
            Try
                Using c As New TcpClient("127.0.0.1", porta)
                End Using
                Exit For
            Catch ex As SocketException
                Threading.Thread.Sleep(200)
            End Try
        Next
        ' The project's config points lsite at the local server, so update downloads come from
        ' servidor.
        File.WriteAllText(Path.Combine(pasta, "Configs", "config_demo.ini"), "[demo]" & vbCrLf & "lsite=http://127.0.0.1:" & porta & vbCrLf)
        Using z As New ZipFile()
            ' demo.zip holds one layout file, which the update must unpack into the program folder
            ' under demo.
            z.AddEntry("demo/ini/TabPage1/layout.ini", "[TabPage1]" & vbCrLf & "caption=Vendas" & vbCrLf)
            z.Save(Path.Combine(servidor, "demo.zip"))
        End Using
    End Sub

    <Fact>
    Public Sub Start_OpensAppWithSameArguments()
        RunQuavino("cliente/demo/login=demo")
        ' With no versao given, the 64-bit app is started and "/versao=64" is appended to the
        ' arguments.
        Assert.Equal({"quavinoapp64.exe cliente/demo/login=demo/versao=64"}, Started())
    End Sub

    <Fact>
    Public Sub Start_NoProject_EndsWithoutApp()
        Dim p = RunQuavino("")
        Assert.True(p.HasExited)
        Assert.Empty(Started())
    End Sub

    <Fact>
    Public Sub Nabrir_AppRunning_NoSecondStart()
        File.WriteAllText(Path.Combine(pasta, "Configs", "config_demo.ini"), "[demo]" & vbCrLf & "nabrir=True" & vbCrLf)
        ' The running app: a native process named quavinoapp (under Mono a managed one is named mono-sgen).
        Dim app As String = Path.Combine(servidor, "quavinoapp")
        ' A copy of sleep named quavinoapp gives a running process with that name.
        File.Copy("/bin/sleep", app)
        Process.Start("chmod", "+x '" & app & "'").WaitForExit()
        Dim aberto = Process.Start(New ProcessStartInfo(app, "60") With {.UseShellExecute = False})
        Try
            Dim relogio = Stopwatch.StartNew()
            RunQuavino("cliente/demo/versao=32")
            ' A run finishing within 12 seconds shows quavino.exe found the app already running
            ' and started nothing.
            Assert.True(relogio.Elapsed.TotalSeconds < 12, "quavino.exe waited as after a start")
            Assert.Empty(Started())
        Finally
            aberto.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub Update_UnpacksRarAndZipOverProgram_ThenStartsApp()
        ServeUpdates()
        ' The update.rar from the output folder's "servidor" subfolder is placed where the server
        ' can serve it.
        File.Copy(Path.Combine(pasta, "servidor", "update.rar"), Path.Combine(servidor, "update.rar"))
        Dim launcher = File.ReadAllBytes(Path.Combine(pasta, "quavino.exe"))
        RunQuavino("cliente/demo/update=sim/isquavino=True/isprojeto=True/versao=32")
        Assert.Equal("versao nova", File.ReadAllText(Path.Combine(pasta, "atualizado", "leiame.txt")).Trim())
        ' The update must leave quavino.exe itself byte for byte unchanged.
        Assert.Equal(launcher, File.ReadAllBytes(Path.Combine(pasta, "quavino.exe")))
        Assert.Contains("caption=Vendas", File.ReadAllText(Path.Combine(pasta, "demo", "ini", "TabPage1", "layout.ini")))
        ' The downloaded demo.zip is removed after unpacking.
        Assert.False(File.Exists(Path.Combine(pasta, "demo.zip")))
        ' Only the first recorded start is checked.
        Assert.Equal("quavinoapp.exe cliente/demo/update=sim/isquavino=True/isprojeto=True/versao=32", Started().First())
    End Sub

    <Fact>
    Public Sub Update_DeletesDevExpressDllOlderThanFirstFound()
        ServeUpdates()
        File.Copy(Path.Combine(pasta, "servidor", "update.rar"), Path.Combine(servidor, "update.rar"))
        File.WriteAllText(Path.Combine(pasta, "DevExpress.Data.v1.dll"), "")
        File.WriteAllText(Path.Combine(pasta, "DevExpress.Utils.v1.dll"), "")
        ' The first one quavino.exe finds (in the folder's order, as listed here) gives the date.
        Dim dlls = Directory.GetFiles(pasta, "DevExpress.*.dll")
        ' Under a month-first culture, the first DLL dated on a day above 12.
        File.SetLastWriteTime(dlls(0), New Date(2024, 3, 25))
        ' Dated older than the first DLL, so the update must delete it while the first one stays.
        File.SetLastWriteTime(dlls(1), New Date(2020, 1, 1))
        ' en_US makes the run read dates month-first, the case the comments above describe.
        RunQuavino("cliente/demo/update=sim/isquavino=True/versao=32", "en_US.UTF-8")
        Assert.True(File.Exists(dlls(0)))
        Assert.False(File.Exists(dlls(1)))
    End Sub

    <Fact>
    Public Sub Start_ProjectFolder_ReachesAppWhole()
        ' As MenuMelleTecBI.exe starts it for a tile; the folder goes with backslashes ("/" splits the
        ' arguments), each doubled for Mono's Process.Start here.
        Dim folder As String = servidor.Replace("/", "\")
        ' Backslashes are doubled here and must reach the app single, as the expected line shows.
        RunQuavino("desenv/demo/menu/versao=32/pastaprojeto=" & folder.Replace("\", "\\"))
        Assert.Equal({"quavinoapp.exe desenv/demo/menu/versao=32/pastaprojeto=" & folder}, Started())
    End Sub

    <Fact>
    Public Sub Update_MissingArchive_StopsUpdateAndStartsApp()
        ServeUpdates()
        ' Without update.rar on the server, the update stops before unpacking anything, yet the
        ' app is still started with the same arguments.
        RunQuavino("cliente/demo/update=sim/isquavino=True/isprojeto=True/versao=32")
        Assert.False(Directory.Exists(Path.Combine(pasta, "demo")))
        Assert.Equal({"quavinoapp.exe cliente/demo/update=sim/isquavino=True/isprojeto=True/versao=32"}, Started())
    End Sub

    <Fact>
    Public Sub Update_MissingProjectZip_StopsUpdateAndStartsApp()
        ServeUpdates()
        ' Removing demo.zip leaves only the project archive missing, so no demo folder appears and
        ' the app still starts.
        File.Delete(Path.Combine(servidor, "demo.zip"))
        RunQuavino("cliente/demo/update=sim/isprojeto=True/versao=32")
        Assert.False(Directory.Exists(Path.Combine(pasta, "demo")))
        Assert.Equal({"quavinoapp.exe cliente/demo/update=sim/isprojeto=True/versao=32"}, Started())
    End Sub
End Class
