Imports System.Diagnostics
Imports System.Windows.Forms
Imports criadataNET

''' <summary>criadata.exe's job, run as quavinocubo.exe starts it, on the demo MariaDB through ODBC.</summary>
Public Class Form_criaNETTests

    Private Const Conexao As String = "Driver={MariaDB Unicode};Server=127.0.0.1;Port=3306;Database=demo;Uid=demo;Pwd=demo;"
    ''' <summary>
    ''' The test output folder, where criadata.exe is run from and where the assertions look for its
    ''' log and bi folders.
    ''' </summary>
    Private ReadOnly exe As String = AppDomain.CurrentDomain.BaseDirectory
    ''' <summary>
    ''' Shared folder for the .cub files; each test deletes its own cube file first, so a file found
    ''' afterwards was written by that run.
    ''' </summary>
    Private ReadOnly saida As String = Path.Combine(Path.GetTempPath(), "criadata_tests")

    Public Sub New()
        Directory.CreateDirectory(saida)
    End Sub

    ''' <summary>Runs criadata.exe (it ends with End) and gives its exit code.</summary>
    Private Function Roda(args As String, Optional fechaMensagens As Boolean = False) As Integer
        ' The whole argument string is wrapped in quotes, so mono hands criadata.exe a single
        ' argument even though the connection string holds a space and semicolons.
        Dim psi As New ProcessStartInfo("mono", """criadata.exe"" """ & args & """") With {
            .WorkingDirectory = exe, .UseShellExecute = False, .RedirectStandardError = True}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        psi.EnvironmentVariables("BROWSER") = "true" ' xdg-open shows the log with no browser
        Using p = Process.Start(psi)
            ' Waits at most 200 × 300 ms, about 60 seconds, closing message boxes between waits
            ' when asked to.
            For i = 1 To 200
                If p.WaitForExit(300) Then Exit For
                ' the code shows each error in a message box: the user closes it
                If fechaMensagens Then X11.CloseShownWindows()
            Next
            ' A run still alive after that is killed and reported as -1, which every test's
            ' exit-code assertion rejects.
            If Not p.HasExited Then p.Kill() : Return -1
            ' Standard error is only printed on a nonzero exit, to show why the run failed.
            If p.ExitCode <> 0 Then Console.Error.WriteLine(exe & ": " & p.StandardError.ReadToEnd())
            Return p.ExitCode
        End Using
    End Function

    <Fact>
    Public Sub MontaSql_BuildsTheCubeFileAndLog()
        Dim cub As String = Path.Combine(saida, "vendas.cub")
        File.Delete(cub)
        ' the cube folder goes as a Windows path, the arguments being split on "/"
        Dim rc = Roda("/u/p/criadatacubo/vendas/vendas/" & Conexao & "/" & saida.Replace("/", "\") & "\//sim")

        Assert.Equal(0, rc)
        Dim cubo As String = File.ReadAllText(cub)
        ' The cube file is tab-separated; this row checks a computed measure whose expression
        ' divides valor by quantidade.
        Assert.Contains("preco_medio" & vbTab & vbTab & vbTab & "valor/quantidade" & vbTab & "Preço médio", cubo)
        ' The month split of the date field must be present, while the day split checked next must
        ' not.
        Assert.Contains("Mês (data)" & vbTab & "data" & vbTab & "xoft_None" & vbTab & "xmt_m_split" & vbTab & "xda_vertical", cubo)
        Assert.DoesNotContain("Dia (data)", cubo)
        ' A data row: the date, the four text fields, quantity 4 and value 14400.00, then the year
        ' 2024 and month 7 derived from the date.
        Assert.Contains("2024-07-04 00:00:00" & vbTab & "Notebook" & vbTab & "Sul" & vbTab & "Bruno" & vbTab & "4" & vbTab & "14400.00" & vbTab & "2024" & vbTab & "7", cubo)
        Assert.Contains("Cubo criado com sucesso em: ", File.ReadAllText(Path.Combine(exe, "log", "vendas.html")))
        ' final.txt may begin with a byte order mark and end in CR LF, so these are trimmed before
        ' comparing with "ok".
        Assert.Equal("ok", File.ReadAllText(Path.Combine(exe, "bi", "vendas", "final.txt")).Trim(ChrW(&HFEFF), ChrW(13), ChrW(10)))
    End Sub

    <Fact>
    Public Sub MontaSql_QueryWithNoRowsLogsSemDados()
        ' a cube "vazio": the sample's definition, with a query that gives no rows
        Dim vazio As String = Path.Combine(exe, "bi", "vazio")
        Directory.CreateDirectory(vazio)
        ' "*.t*" copies the sample's definition files; the sql.txt written next replaces the
        ' copied query.
        For Each f In Directory.GetFiles(Path.Combine(exe, "bi", "vendas"), "*.t*")
            File.Copy(f, Path.Combine(vazio, Path.GetFileName(f)), True)
        Next
        ' Only rows with a negative valor would match, so the query returns no rows.
        File.WriteAllText(Path.Combine(vazio, "sql.txt"), "select data, produto, regiao, vendedor, quantidade, valor from vendas where valor < 0" & vbLf)
        File.Delete(Path.Combine(saida, "vazio.cub"))

        Dim rc = Roda("/u/p/criadatacubo/vazio/vazio/" & Conexao & "/" & saida.Replace("/", "\") & "\//sim")

        Assert.Equal(0, rc)
        Assert.Contains("<br>Sem dados", File.ReadAllText(Path.Combine(exe, "log", "vazio.html")))
        Assert.Contains("Sem dados", File.ReadAllText(Path.Combine(vazio, "final.txt")))
        ' With no rows no cube file is written, yet the exit code is still 0 and the outcome shows
        ' only in the log and final.txt.
        Assert.False(File.Exists(Path.Combine(saida, "vazio.cub")))
    End Sub

    <Fact>
    Public Sub MontaSql_QueryOverTwoLinesBuildsTheCube()
        ' a cube "linhas": the sample's definition, with its query written over two lines
        Dim linhas As String = Path.Combine(exe, "bi", "linhas")
        Directory.CreateDirectory(linhas)
        For Each f In Directory.GetFiles(Path.Combine(exe, "bi", "vendas"), "*.t*")
            File.Copy(f, Path.Combine(linhas, Path.GetFileName(f)), True)
        Next
        ' A line feed splits the query before "from".
        File.WriteAllText(Path.Combine(linhas, "sql.txt"), "select data, produto, regiao, vendedor, quantidade, valor" & vbLf & "from vendas" & vbLf)
        File.Delete(Path.Combine(saida, "linhas.cub"))

        ' True closes any message box shown during the run, so the job cannot stay blocked on one
        ' until the timeout.
        Dim rc = Roda("/u/p/criadatacubo/linhas/linhas/" & Conexao & "/" & saida.Replace("/", "\") & "\//sim", True)

        Assert.Equal(0, rc)
        Assert.Contains("2024-07-04 00:00:00" & vbTab & "Notebook" & vbTab & "Sul" & vbTab & "Bruno", File.ReadAllText(Path.Combine(saida, "linhas.cub")))
        Assert.Equal("ok", File.ReadAllText(Path.Combine(linhas, "final.txt")).Trim(ChrW(&HFEFF), ChrW(13), ChrW(10)))
    End Sub

    <Fact>
    Public Sub MontaSql_BadConnectionStringLogsTheError()
        ' Port 1 replaces the database port, so the ODBC connect fails.
        Dim rc = Roda("/u/p/criadatacubo/vendas/vendas/" & Conexao.Replace("3306", "1") & "/" & saida.Replace("/", "\") & "\//sim", True)

        ' A failed connection still ends with exit code 0; the failure is visible only in the log.
        Assert.Equal(0, rc)
        Dim log As String = File.ReadAllText(Path.Combine(exe, "log", "vendas.html"))
        ' The log entry holds the query, a slash, then the exception type.
        Assert.Contains("select data, produto, regiao, vendedor, quantidade, valor from vendas / System.Data.Odbc.OdbcException", log)
        Assert.Contains("Can't connect to server on '127.0.0.1'", log)
        Assert.DoesNotContain("Cubo criado", log)
    End Sub
End Class
