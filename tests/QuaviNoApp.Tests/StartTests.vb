Imports System.Windows.Forms

''' <summary>
''' The start of quavinoapp.exe on a copy of the demo project that ships beside it: the project
''' through Module1 and the INI files, the login against the demo users table (MariaDB, started by
''' .ci/services) and the licence and trial check of Form1_shown, run as the program itself.
''' </summary>
Public Class StartTests
    Implements IDisposable

    Private ReadOnly pasta As String = Path.Combine(Path.GetTempPath(), "quavino_" & Guid.NewGuid().ToString("N"))
    Private Shared ReadOnly saida As String = Path.GetDirectoryName(New Uri(GetType(StartTests).Assembly.CodeBase).LocalPath)

    Public Sub New()
        For Each item In {"Configs", "demo", "images", "BI"}
            My.Computer.FileSystem.CopyDirectory(Path.Combine(saida, item), Path.Combine(pasta, item))
        Next
        pastaprojeto = pasta
        projeto = "demo"
        modo = "cliente"
        sPath = pconfig()
        sPath1 = pasta & "\Configs\config1.ini"
        conexaou = INIRead(sPath1, "section", "conexaou", "")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(pasta, True)
    End Sub

    <Fact>
    Public Sub Start_Form1LoadsTheDemoProjectTabs()
        Using f As New form1
            f.carrega_tabpages()
            Assert.Equal("Vendas", f.TabControl1.TabPages(0).Text)
            Assert.Equal("QuaviNo Demo", INIRead(f.pconfig(), projeto, "caption", ""))
        End Using
    End Sub

    <Fact>
    Public Sub Login_AcceptsTheDemoUserAndRefusesAWrongPassword()
        Using l As New LoginForm
            l.UsernameTextBox.Text = "demo"
            l.PasswordTextBox.Text = "demo"
            Assert.True(l.acessar())
            Assert.Equal("N", GlobalVariables.pot)
            l.PasswordTextBox.Text = "errada"
            Assert.False(l.acessar())
        End Using
    End Sub

    ' ---- the licence and trial check (Form1_shown ends the program on its refusals) ----

    ''' <summary>Writes the licence file: last use, expiry (both ciphered) and an empty licence line.</summary>
    Private Sub Licenca(ultimoUso As Date, expira As Date, tipo As String)
        Dim ptbr As New Globalization.CultureInfo("pt-BR")
        File.WriteAllLines(Path.Combine(pasta, "wclst.dll"), {cifrar(ultimoUso.ToString(ptbr)), cifrar(expira.ToString(ptbr)), ""})
        INIWrite(sPath1, "section", "tipo", tipo)
    End Sub

    ''' <summary>More of the command line, after the project folder (e.g. "/wher=...").</summary>
    Private maisArgumentos As String = ""

    ''' <summary>
    ''' Starts quavinoapp.exe on the copy, waits for the licence message (its caption is the
    ''' project), presses the buttons named, and tells whether the program then ended.
    ''' </summary>
    Private Function Inicia(ParamArray botoes() As String) As Boolean
        Dim exe = Path.Combine(saida, "quavinoapp.exe")
        Dim psi As New ProcessStartInfo("mono", """" & exe & """ 'desenv/demo/pastaprojeto=" & pasta.Replace("/", "\") & maisArgumentos & "'") With {.UseShellExecute = False}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p = Process.Start(psi)
            Try
                For Each botao In botoes
                    Assert.True(Clica(botao), "no button " & botao)
                Next
                Return p.WaitForExit(15000)
            Finally
                If Not p.HasExited Then p.Kill()
            End Try
        End Using
    End Function

    Friend Shared Function Clica(nome As String) As Boolean
        Dim id = Janela(nome)
        If id = "" Then Return False
        Threading.Thread.Sleep(500)
        Process.Start("xdotool", "mousemove --window " & id & " 5 5 click 1").WaitForExit()
        Return True
    End Function

    ''' <summary>The id of the visible window of that name (within a minute), or "".</summary>
    Friend Shared Function Janela(nome As String) As String
        For i = 1 To 120
            Dim busca = Process.Start(New ProcessStartInfo("xdotool", "search --onlyvisible --name ""^" & nome & "$""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim id = busca.StandardOutput.ReadToEnd().Trim()
            busca.WaitForExit()
            If id <> "" Then Return id.Split(CChar(vbLf)).Last()
            Threading.Thread.Sleep(500)
        Next
        Return ""
    End Function

    <Fact>
    Public Sub Licence_ClockSetBackEndsTheProgram()
        Licenca(Now.AddDays(2), Now.AddDays(40), "cliente")
        Assert.True(Inicia("OK"))
    End Sub

    <Fact>
    Public Sub Licence_ExpiredDemoEndsTheProgram()
        Licenca(Now.AddDays(-1), Now.AddDays(-2), "dt")
        Assert.True(Inicia("OK"))
    End Sub

    <Fact>
    Public Sub Licence_UnregisteredCopyAsksAndGoesOnWithATrialDate()
        Assert.False(Inicia("No"))
        Dim linhas = File.ReadAllLines(Path.Combine(pasta, "wclst.dll"))
        Assert.Equal("", linhas(2))
        Assert.InRange(Date.Parse(decifrar(linhas(1)), New Globalization.CultureInfo("pt-BR")), Now.AddDays(29), Now.AddDays(31))
    End Sub

    <Fact>
    Public Sub Login_SairEndsTheProgram()
        ' an unregistered copy goes on after No; the login's Sair ends the program, start-up stops there
        Assert.True(Inicia("No", "Sair"))
    End Sub

    <Fact>
    Public Sub CommandLine_WherIsTheConditionKept()
        INIWrite(sPath, projeto, "wher_salvar", "True")
        INIWrite(sPath, projeto, "wher_conteudo", "id>10")
        maisArgumentos = "/wher=id>15"
        Assert.False(Inicia("No")) ' the program goes on to the login
        Assert.Equal("id>15", INIRead(sPath, projeto, "wher_conteudo", ""))
    End Sub

    <Fact>
    Public Sub Licence_RegistrationIsRefusedByTheLicenceServerAndTheTrialGoesOn()
        Dim raiz = Path.GetFullPath(Path.Combine(saida, "..", "..", "..", ".."))
        Dim psi As New ProcessStartInfo("python3", """" & Path.Combine(raiz, "stubs", "FenraVelLicServer", "licserver.py") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using servidor = Process.Start(psi)
            Try
                INIWrite(sPath1, "section", "url_lic", "http://127.0.0.1:" & servidor.StandardOutput.ReadLine().Trim() & "/serial.aspx")
                ' Register now? Yes; the dialog's Validar; the refusal ("Login ou senha inválidos") OK
                Assert.False(Inicia("Yes", "Validar", "OK"))
                Assert.Equal("", File.ReadAllLines(Path.Combine(pasta, "wclst.dll"))(2))
            Finally
                servidor.Kill()
            End Try
        End Using
    End Sub
End Class
