Imports System.Data.Odbc
Imports System.Diagnostics

''' <summary>
''' The unattended run as its callers start it: CriaCuboSSAS.exe with "/"-separated arguments, the
''' sample parameter files shipped beside the exe, the source query read from MariaDB through ODBC.
''' The staging SQL Server is not on this machine (127.0.0.1,1 refuses), so the run ends where the
''' code ends it without one: "Erro ao popular dimensões.".
''' </summary>
Public Class UnattendedRunTests
    Implements IClassFixture(Of UnattendedRunTests.WinRun)

    Friend Const Odbc As String = "Driver={MariaDB Unicode};Server=127.0.0.1;Port=3306;Database=demo;Uid=demo;Pwd=demo;"
    Friend Const Staging As String = "Data Source=127.0.0.1,1;Initial Catalog=demo;User ID=sa;Password=demo;Connect Timeout=3"
    Friend Shared ReadOnly ExeDir As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>One run with the "win" files (vendas_dimension.ini, _valores.ini, _formulas.ini).</summary>
    Public Class WinRun
        Public ReadOnly Log As String = Run("vendas", ".\Parametros", "vendas.txt", "win")
    End Class

    Private ReadOnly WinLog As String

    Public Sub New(run As WinRun)
        WinLog = run.Log
    End Sub

    ''' <summary>
    ''' Runs the exe under Mono and returns its HTML log. Mono cannot open the log with a program of
    ''' the desktop, so the code shows its message ("Nao foi possivel executar o log") and goes on
    ''' once it is answered: xdotool presses Return on it, as a user would.
    ''' </summary>
    Friend Shared Function Run(cube As String, paramDir As String, query As String, tipo As String) As String
        Dim log = Path.Combine(ExeDir, "log", "logSSAS_" & cube & ".html")
        If File.Exists(log) Then File.Delete(log)
        ' Mono splits Arguments like a shell: "\\" gives the "\" of the Windows-style folder.
        Dim args = String.Join("/", {paramDir, cube, "localhost", "MSOLAP", "Vendas", query, tipo, ".\Cubos",
                                     Odbc, "odbc", Staging, "SQLNCLI11"}).Replace("\", "\\")
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(ExeDir, "CriaCuboSSAS.exe") & """ " & args) With {
            .UseShellExecute = False, .WorkingDirectory = ExeDir}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p = Process.Start(psi)
            Dim answered = False
            Do Until p.WaitForExit(300)
                If Not answered Then
                    Dim search = Process.Start(New ProcessStartInfo("xdotool", "search --name ^CriaCuboSSAS$") With {
                                                   .UseShellExecute = False, .RedirectStandardOutput = True})
                    Dim win = search.StandardOutput.ReadToEnd().Trim()
                    search.WaitForExit()
                    If win <> "" Then
                        Process.Start("xdotool", "key --window " & win.Split(CChar(vbLf))(0) & " Return").WaitForExit()
                        answered = True
                    End If
                End If
                If (DateTime.Now - p.StartTime).TotalSeconds > 90 Then p.Kill()
            Loop
        End Using
        Return File.ReadAllText(log)
    End Function

    <Fact>
    Public Sub WinParameterFiles_AreLoaded()
        Assert.Contains("Parâmetros Carregados", WinLog)
        Assert.DoesNotContain("zero dimensões", WinLog)
    End Sub

    <Fact>
    Public Sub SourceQuery_FromTXTs_IsReadThroughOdbc()
        Dim rows As Object
        Using cnn As New OdbcConnection(Odbc), cmd As New OdbcCommand("select count(*) from vendas", cnn)
            cnn.Open()
            rows = cmd.ExecuteScalar()
        End Using
        Assert.Contains("Query: select data, produto, regiao, vendedor, quantidade, valor from vendas", WinLog)
        Assert.Contains("Nro de linhas a processar: " & rows.ToString(), WinLog)
    End Sub

    <Fact>
    Public Sub HtmlLog_StartsFresh_MasksPassword_AndEndsAtMissingStaging()
        Dim lines = WinLog.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.EndsWith("*(F5 para atualizar a tela)*", lines(0))
        Assert.Equal(1, lines.Count(Function(l) l.Contains("F5 para atualizar")))
        Assert.Contains("Pwd=****;", WinLog)
        Assert.DoesNotContain("Pwd=demo", WinLog)
        Assert.EndsWith("Erro ao popular dimensões.", lines.Last())
    End Sub

    <Fact>
    Public Sub WebParameterFiles_AndInlineQuery_AreLoaded()
        ' "||" in an argument stands for "/".
        Dim log = Run("vendasweb", ".\Parametros\web", "select produto, regiao, vendedor, quantidade, valor||1 as valor from vendas", "web")
        Assert.Contains("Query: select produto, regiao, vendedor, quantidade, valor/1 as valor from vendas", log)
        Assert.Contains("Parâmetros Carregados", log)
    End Sub
End Class
