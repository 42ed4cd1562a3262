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

    <Fact>
    Public Sub Scenarios_AFifthViewToOpen_KeepsTheTileSettings()
        AbreDemo()
        nform.vpathf()
        vgauge = "bi_1"
        ' the tile's four views to open at start are taken; Selecionar para abrir on a fifth
        Dim aba As String = Path.Combine(cenarios, "demo", "ini", "Tabpage1")
        Directory.CreateDirectory(aba)
        Dim vistas = {"jan", "fev", "mar", "abr", "mai"}
        INI.INIWrite(vpath, "bi_1", "nomeinterno", "vendas")
        For i = 0 To 4
            File.WriteAllText(Path.Combine(aba, "bi_1_" & vistas(i) & ".ini"), "")
            If i < 4 Then INI.INIWrite(vpath, "bi_1", "cen_abrir" & If(i = 0, "", CStr(i + 1)), vistas(i))
        Next
        Try
            Using c As New form_cenarios(New AxCCubeX4.AxContourCubeX With {.Name = "bi_1"})
                c.Show()
                c.grid1.CurrentCell = c.grid1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "mai").Cells(0)
                c.SelecionarParaAbrirToolStripMenuItem.PerformClick()
            End Using
            Assert.Equal("vendas", INI.INIRead(vpath, "bi_1", "nomeinterno", "", False, False))
            Assert.Equal("abr", INI.INIRead(vpath, "bi_1", "cen_abrir4", "", False, False))
        Finally
            INI.INIDeleteSec(vpath, "bi_1")
        End Try
    End Sub
End Class
