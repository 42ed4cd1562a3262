''' <summary>Per-tab rights: a logged-in user sees the tabs whose user list holds him.</summary>
Public Class DireitosTests
    Implements IDisposable

    ''' <summary>
    ''' Each test works on its own demo project, disposed after it.
    ''' </summary>
    Private ReadOnly p As New ProjetoDemo

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The login name is cleared so that the "demo" login set below does not carry into later
        ' tests.
        GlobalVariables.LoginName = ""
        p.Dispose()
    End Sub

    <Fact>
    Public Sub TabRights_UserSeesOnlyHisTabs()
        ' The project gets two tabs, and only "admin" is on the second one's user list. So the
        ' user "demo" should see just the first tab, Vendas.
        INIWrite(sPath, projeto, "tabpages", "2")
        INIWrite(sPath, projeto, "tabpages2", "Diretoria")
        INIWrite(sPath, projeto, "tabpages2_usuarios", "admin")
        Dim f As form1 = Global.QuaviNoCubo.My.MyProject.Forms.form1
        f.blogin = True ' after LoginForm
        GlobalVariables.LoginName = "demo"
        f.carrega_tabpages()
        Assert.Equal({"Vendas"}, f.TabControl1.TabPages.Cast(Of DevExpress.XtraTab.XtraTabPage)().Select(Function(t) t.Text).ToArray())
    End Sub

    <Fact>
    Public Sub TabTitle_AQueryGivesTheTitle()
        ' The title of tab 1 is stored as a select; carrega_tabpages must run it and show its
        ' result, Resumo.
        INIWrite(sPath, projeto, "tabpages1", "select 'Resumo'")
        Dim f As form1 = Global.QuaviNoCubo.My.MyProject.Forms.form1
        f.carrega_tabpages()
        Assert.Equal("Resumo", f.TabControl1.TabPages(0).Text)
    End Sub

    <Fact>
    Public Sub ScheduledEmail_WithALoginSendsThatUsersTab()
        ' quavinocubo.exe 'cliente/demo/login=demo/enviaemail:=<tabs>=<to>=<title>' run on the copy, as
        ' scheduled: tab 1 (Vendas, users demo and admin) holds the cube tile
        Dim caixa = Path.Combine(p.pasta, "caixa")
        INIWrite(sPath, "topmost", "esconder", "false") ' the window shows, as for the user
        Dim pasta = p.pasta.Replace("/", "\")
        ' The options form one single-quoted argument, split by "/". The folder is given with
        ' backslashes, which MONO_IOMAP=all lets Mono resolve.
        Dim psi As New Diagnostics.ProcessStartInfo("mono", """" & Path.Combine(ProjetoDemo.saida, "quavinocubo.exe") & """ 'cliente/demo/login=demo/pastaprojeto=" & pasta & "/caminhocubo=" & pasta & "\BI/enviaemail:=Vendas=ana@example.org=Vendas'") With {.UseShellExecute = False}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Using smtp = ProjetoDemo.ServidorDeEmail(caixa),
              programa = Diagnostics.Process.Start(psi)
            ' the unregistered copy's trial question: No
            Using nao = Diagnostics.Process.Start("xdotool", "search --sync --onlyvisible --name ^No$ mousemove --window %1 5 5 click 1")
                If Not nao.WaitForExit(60000) Then nao.Kill()
            End Using
            Dim terminou = programa.WaitForExit(60000) ' a box left open keeps it running
            If Not terminou Then programa.Kill()
            ' The mail server is stopped only after the program ends, so that the mail is in caixa
            ' before it is read.
            smtp.Kill()
            Assert.True(terminou, "the run stopped on a box")
        End Using
        ' Single requires exactly one mail in caixa\new.
        Dim mail = File.ReadAllText(Directory.GetFiles(Path.Combine(caixa, "new")).Single())
        ' The capture takes the attachment's base64 text, line breaks included;
        ' Convert.FromBase64String skips whitespace.
        Dim anexo = Text.RegularExpressions.Regex.Match(mail, "filename=MelleTecBI\.jpg\s+([A-Za-z0-9+/=\s]+)").Groups(1).Value
        Using b As New System.Drawing.Bitmap(New MemoryStream(Convert.FromBase64String(anexo)))
            Dim cores = ProjetoDemo.CoresDoCubo(b)
            Assert.True(cores > 1, cores & " colour(s)")
        End Using
    End Sub
End Class
