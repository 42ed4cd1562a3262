Imports System.Windows.Forms

''' <summary>The project settings (form1's menu Projeto > Configurar opens the form project).</summary>
Public Class ProjectSettingsTests
    Implements IDisposable

    Private ReadOnly p As New ProjetoDemo

    Public Sub Dispose() Implements IDisposable.Dispose
        p.Dispose()
    End Sub

    <Fact>
    Public Sub Configure_ChangedSettingsAreSavedInTheProjectIni()
        vmenu = False
        Using f As New project
            f.Show() ' its Load reads the project's settings (carrega)
            Assert.Equal("QuaviNo Demo", f.TextBox4.Text)
            f.TextBox4.Text = "Demo de Vendas"
            f.CheckBox17.Checked = True ' backup on close
            f.SalvarNormalToolStripMenuItem.PerformClick()
            Assert.Equal("Projeto salvo.", f.Status.Text)
        End Using
        Assert.Equal("Demo de Vendas", INIRead(sPath, "demo", "caption", ""))
        Assert.Equal("True", INIRead(sPath, "demo", "backup", ""))
        Assert.Equal("Vendas", INIRead(sPath, "demo", "tabpages1", ""))
    End Sub
End Class
