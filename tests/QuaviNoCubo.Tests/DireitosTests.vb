''' <summary>Per-tab rights: a logged-in user sees the tabs whose user list holds him.</summary>
Public Class DireitosTests
    Implements IDisposable

    Private ReadOnly p As New ProjetoDemo

    Public Sub Dispose() Implements IDisposable.Dispose
        GlobalVariables.LoginName = ""
        p.Dispose()
    End Sub

    <Fact>
    Public Sub TabRights_UserSeesOnlyHisTabs()
        INIWrite(sPath, projeto, "tabpages", "2")
        INIWrite(sPath, projeto, "tabpages2", "Diretoria")
        INIWrite(sPath, projeto, "tabpages2_usuarios", "admin")
        Dim f As form1 = Global.QuaviNoCubo.My.MyProject.Forms.form1
        f.blogin = True ' after LoginForm
        GlobalVariables.LoginName = "demo"
        f.carrega_tabpages()
        Assert.Equal({"Vendas"}, f.TabControl1.TabPages.Cast(Of DevExpress.XtraTab.XtraTabPage)().Select(Function(t) t.Text).ToArray())
    End Sub
End Class
