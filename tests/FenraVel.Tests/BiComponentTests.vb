Imports FenraVel

''' <summary>FenraVel.exe's Criar componente > BI: Form_bi on a new BI of the demo project's tab.</summary>
Public Class BiComponentTests
    Implements IDisposable

    Private ReadOnly pasta As String = Application.StartupPath
    Private ReadOnly layout As String = Path.Combine(Application.StartupPath, "demo", "ini", "TabPage1", "layout.ini")
    Private ReadOnly guardados As New Dictionary(Of String, String)
    Private ReadOnly arquivos As String()

    Public Sub New()
        PoeModelos(pasta)
        Module1.projeto = "demo"
        Module1.sPath = Path.Combine(pasta, "Configs", "config_demo.ini")
        Module1.modo = "desenv"
        GlobalVariables.LoginName = "admin"
        ' The job writes into the shipped demo project: kept here and put back after.
        For Each f In {layout, Module1.sPath}
            guardados(f) = File.ReadAllText(f)
        Next
        arquivos = Directory.GetFiles(Path.GetDirectoryName(layout))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        GlobalVariables.LoginName = ""
        DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm()
        Module1.tabp = Nothing
        Descarta()
        For Each kv In guardados
            File.WriteAllText(kv.Key, kv.Value)
        Next
        For Each novo In Directory.GetFiles(Path.GetDirectoryName(layout)).Except(arquivos)
            File.Delete(novo)
        Next
    End Sub

    ''' <summary>
    ''' The menu's BI adds bi_1 to the tab's layout.ini and opens Form_bi, which loads to the end
    ''' (its field grid built); Salvar e Sair stores the query of the new BI.
    ''' </summary>
    <Fact>
    Public Sub BiComponent_OpensFormBiAndSavesTheQuery()
        Dim a As admin = AbreDemo()
        Dim bi As Form_bi = Nothing
        Answer(DialogResult.Cancel, Sub() a.cria_comp("bi"),
               Function(dlg)
                   ' Form_bi is left to close itself (Salvar e Sair).
                   If TypeOf dlg IsNot Form_bi Then Return False
                   If bi Is Nothing Then
                       bi = CType(dlg, Form_bi)
                       bi.TextBox1.Text = "select produto, valor from vendas"
                       bi.SalvarESairToolStripMenuItem.PerformClick()
                   End If
                   Return True
               End Function)
        Assert.NotNull(bi)
        Assert.Equal("bi_1", bi.label4.Text)
        Assert.Equal(19, bi.GridView1.Columns.Count)
        Assert.Equal("demo_Tabpage1", INI.INIRead(layout, "bi_1", "nomeinterno", "", False, False))
        Assert.Equal("bi_1_memo", INI.INIRead(layout, "bi_1", "value", "", False, False))
        Assert.Contains("select produto, valor from vendas", File.ReadAllText(Path.Combine(Path.GetDirectoryName(layout), "bi_1.memo")))
    End Sub
End Class
