Imports System.Diagnostics
Imports System.Windows.Forms
Imports criadataNET

''' <summary>criadata.exe's job, run as quavinocubo.exe starts it, on the demo MariaDB through ODBC.</summary>
Public Class Form_criaNETTests

    Private Const Conexao As String = "Driver={MariaDB Unicode};Server=127.0.0.1;Port=3306;Database=demo;Uid=demo;Pwd=demo;"
    Private ReadOnly exe As String = Application.StartupPath
    Private ReadOnly saida As String = Path.Combine(Path.GetTempPath(), "criadata_tests")

    ''' <summary>Runs criadata.exe (it ends with End) and gives its exit code.</summary>
    Private Function Roda(args As String) As Integer
        Dim psi As New ProcessStartInfo("mono", """criadata.exe"" """ & args & """") With {
            .WorkingDirectory = exe, .UseShellExecute = False}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        psi.EnvironmentVariables("BROWSER") = "true" ' xdg-open shows the log with no browser
        Using p = Process.Start(psi)
            If Not p.WaitForExit(60000) Then p.Kill() : Return -1
            Return p.ExitCode
        End Using
    End Function

    <Fact>
    Public Sub MontaSql_BuildsTheCubeFileAndLog()
        Directory.CreateDirectory(saida)
        Dim cub As String = Path.Combine(saida, "vendas.cub")
        File.Delete(cub)
        ' the cube folder goes as a Windows path, the arguments being split on "/"
        Dim rc = Roda("/u/p/criadatacubo/vendas/vendas/" & Conexao & "/" & saida.Replace("/", "\") & "\//sim")

        Assert.Equal(0, rc)
        Dim cubo As String = File.ReadAllText(cub)
        Assert.Contains("preco_medio" & vbTab & vbTab & vbTab & "valor/quantidade" & vbTab & "Preço médio", cubo)
        Assert.Contains("Mês (data)" & vbTab & "data" & vbTab & "xoft_None" & vbTab & "xmt_m_split" & vbTab & "xda_vertical", cubo)
        Assert.DoesNotContain("Dia (data)", cubo)
        Assert.Contains("2024-07-04 00:00:00" & vbTab & "Notebook" & vbTab & "Sul" & vbTab & "Bruno" & vbTab & "4" & vbTab & "14400.00" & vbTab & "2024" & vbTab & "7", cubo)
        Assert.Contains("Cubo criado com sucesso em: ", File.ReadAllText(Path.Combine(exe, "log", "vendas.html")))
        Assert.Equal("ok", File.ReadAllText(Path.Combine(exe, "bi", "vendas", "final.txt")).Trim(ChrW(&HFEFF), ChrW(13), ChrW(10)))
    End Sub

    <Fact>
    Public Sub ExecutaSQLDataTable_BadConnectionLogsTheDriverError()
        Dim log As String = Path.Combine(exe, "log", ".html")
        File.Delete(log)
        Dim tabela As DataTable = Nothing
        Using form As New Form_criaNET()
            ' the code shows the error in a message box, then logs it
            Dim t As New Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If f.Modal Then f.DialogResult = DialogResult.OK
                                   Next
                               End Sub
            t.Start()
            tabela = form.ExecutaSQLDataTable("select produto from vendas", Conexao.Replace("3306", "1"))
            t.Stop()
        End Using

        Assert.Null(tabela)
        Assert.Contains("select produto from vendas / ", File.ReadAllText(log))
        Assert.Contains("Can't connect", File.ReadAllText(log))
    End Sub
End Class
