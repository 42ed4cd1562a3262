Imports FenraVel

''' <summary>FenraVel.exe's Criar componente > BI: Form_bi on a new BI of the demo project's tab.</summary>
Public Class BiComponentTests
    Implements IDisposable

    Private ReadOnly pasta As String = Application.StartupPath
    Private ReadOnly layout As String = Path.Combine(Application.StartupPath, "demo", "ini", "TabPage1", "layout.ini")
    Private ReadOnly guardados As New Dictionary(Of String, String)
    Private ReadOnly arquivos As String()
    Private ReadOnly vistos As New List(Of Form)

    Public Sub New()
        ' As splash's first start: the shipped templates put in place.
        For Each db In {"user", "menu", "favoritos", "auditoria"}
            File.Copy(Path.Combine(pasta, db & "_novo.db"), Path.Combine(pasta, db & ".db"), True)
        Next
        For Each ini In {"config1", "config_geral", "MenuBI_config"}
            File.Copy(Path.Combine(pasta, "configs", ini & "_novo.ini"), Path.Combine(pasta, "configs", ini & ".ini"), True)
        Next
        Module1.pastaprojeto = pasta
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
        For Each f In vistos
            If TypeOf f Is form1 Then CType(f, form1).Timer1.Stop() : CType(f, form1).Timer2.Stop()
            f.Dispose()
        Next
        For Each kv In guardados
            File.WriteAllText(kv.Key, kv.Value)
        Next
        For Each novo In Directory.GetFiles(Path.GetDirectoryName(layout)).Except(arquivos)
            File.Delete(novo)
        Next
    End Sub

    ''' <summary>Runs a job, acting on each modal dialog it opens (else answering it with result).</summary>
    Private Sub Answer(result As DialogResult, job As Action, Optional fill As Action(Of Form) = Nothing)
        Dim t As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.Modal AndAlso f.Visible AndAlso f.DialogResult = DialogResult.None Then
                                       If Not vistos.Contains(f) Then vistos.Add(f)
                                       If fill IsNot Nothing Then fill(f)
                                       ' Form_bi is left to close itself (Salvar e Sair).
                                       If f.Visible AndAlso f.DialogResult = DialogResult.None AndAlso TypeOf f IsNot Form_bi Then f.DialogResult = result
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            job()
        Finally
            t.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' The menu's BI adds bi_1 to the tab's layout.ini and opens Form_bi, which loads to the end
    ''' (its field grid built); Salvar e Sair stores the query of the new BI.
    ''' </summary>
    <Fact>
    Public Sub BiComponent_OpensFormBiAndSavesTheQuery()
        Dim a As New admin
        vistos.Add(a)
        DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm()
        Answer(DialogResult.No, Sub() a.abre("demo", "Demo"))
        vistos.Add(Assert.IsType(Of form1)(a.FluentDesignFormContainer1.Controls(0)))
        ' form1 took modo from the command line, here the test runner's: the developer's mode back.
        Module1.modo = "desenv"
        Dim bi As Form_bi = Nothing
        Answer(DialogResult.Cancel, Sub() a.cria_comp("bi"),
               Sub(dlg)
                   If TypeOf dlg IsNot Form_bi OrElse bi IsNot Nothing Then Exit Sub
                   bi = CType(dlg, Form_bi)
                   bi.TextBox1.Text = "select produto, valor from vendas"
                   bi.SalvarESairToolStripMenuItem.PerformClick()
               End Sub)
        Assert.NotNull(bi)
        Assert.Equal("bi_1", bi.label4.Text)
        Assert.Equal(19, bi.GridView1.Columns.Count)
        Assert.Equal("demo_Tabpage1", INI.INIRead(layout, "bi_1", "nomeinterno", "", False, False))
        Assert.Equal("bi_1_memo", INI.INIRead(layout, "bi_1", "value", "", False, False))
        Assert.Contains("select produto, valor from vendas", File.ReadAllText(Path.Combine(Path.GetDirectoryName(layout), "bi_1.memo")))
    End Sub
End Class
