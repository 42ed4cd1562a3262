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

    ''' <summary>
    ''' 010's project settings form form4_projeton (what form_tfiltron opens when the value filters
    ''' fail), with its connection, link and button handlers from 004's form4_projeton.8.vb.
    ''' </summary>
    <Fact>
    Public Sub ProjetoN_ConnectionTypesFillTheirFields_AndTheWebServiceTestAsksItsFields()
        vmenu = False
        Using f As New form4_projeton
            f.Show()
            f.carrega() ' what its Load (project_Loadn, which 010's copy joins to nothing) reads
            f.ComboBox2.SelectedItem = "Customizada"
            Assert.Equal("", f.TextBox35.Text)
            Assert.True(f.TextBox35.Enabled)
            f.ComboBox3.SelectedItem = "Conexão do Projeto"
            Assert.Equal(INIRead(sPath, "demo", "stringODBC", ""), f.TextBox52.Text)
            f.TabControl1.SelectedTabPage = f.XtraTabPage13 ' "Licenciamento e Arquivos", where these stand
            ProjetoDemo.Dialogos.Clear()
            ProjetoDemo.Responde(DialogResult.OK, Sub() f.Button10.PerformClick())
            Assert.Contains(ProjetoDemo.Dialogos, Function(d) d.Contains("Digite os 3 campos WS requeridos!"))
        End Using
    End Sub
End Class
