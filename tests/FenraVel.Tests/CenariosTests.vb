Imports FenraVel

''' <summary>
''' The scenarios of a cube tile (form_cenarios, as the tile's Opções > Cenários opens it on its grid)
''' on the demo project admin opens: a name and Arquivo > Salvar keep the tab's list of scenarios.
''' </summary>
Public Class CenariosTests
    Implements IDisposable

    Private ReadOnly cenarios As String = Path.Combine(Application.StartupPath, "cenarios")

    Public Sub New()
        PoeModelos(Application.StartupPath)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Fecha()
        If Directory.Exists(cenarios) Then Directory.Delete(cenarios, True)
    End Sub

    <Fact>
    Public Sub Scenarios_AreListedForTheTabOnAFreshInstall()
        AbreDemo()
        nform.vpathf() ' the tab's layout.ini, as loading the tab sets it
        vgauge = "bi_1" ' the tile's grid, as Form_ccubex sets it
        Using c As New form_cenarios(Nothing)
            c.Show()
            c.cen.Text = "mensal"
            c.SalvarToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal({"mensal"}, File.ReadAllLines(Path.Combine(cenarios, "demo", "ini", "Tabpage1", "bi_1_cenarios.ini")))
    End Sub

    <Fact>
    Public Sub StartupScenario_OfAnotherUsersPrivateScenario_IsKeptWhenTheFormOpens()
        AbreDemo()
        nform.vpathf()
        vgauge = "bi_1"
        ' maria's private scenario, marked to open at start: this user does not see it in the list.
        Dim aba As String = Path.Combine(cenarios, "demo", "ini", "Tabpage1")
        Directory.CreateDirectory(aba)
        File.WriteAllText(Path.Combine(aba, "bi_1_diario.ini"), "")
        INI.INIWrite(vpath, "bi_1", "cen_abrir", "diario")
        INI.INIWrite(vpath, "demo_bi_1", "diario_privado", "True")
        INI.INIWrite(vpath, "demo_bi_1", "diario_permissao", "maria")
        Try
            Using c As New form_cenarios(Nothing)
                c.Show()
            End Using
            Assert.Equal("diario", INI.INIRead(vpath, "bi_1", "cen_abrir", "", False, False))
        Finally
            INI.INIDelete(vpath, "bi_1", "cen_abrir")
            INI.INIDeleteSec(vpath, "demo_bi_1")
        End Try
    End Sub
End Class
