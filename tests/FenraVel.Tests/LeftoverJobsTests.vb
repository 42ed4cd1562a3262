Imports System.Globalization
Imports System.Threading
Imports FenraVel

''' <summary>
''' FenraVel.exe's jobs left from the first tests: the refresh time of a project opened from the
''' menu, the first access, the Chinese language, the data editor's column lists, the table
''' editor's Popular and the trend analysis.
''' </summary>
Public Class LeftoverJobsTests
    Implements IDisposable

    Private ReadOnly pasta As String = Application.StartupPath
    Private ReadOnly config1 As String = Path.Combine(Application.StartupPath, "configs", "config1.ini")

    Public Sub New()
        PoeModelos(pasta)
        Module1.projeto = "demo"
        Module1.sPath = Path.Combine(pasta, "Configs", "config_demo.ini")
        Module1.modo = "desenv"
        GlobalVariables.LoginName = "admin"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        GlobalVariables.LoginName = ""
        DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm()
        ' The tab page a loaded form1 left as the current one goes with it.
        Module1.tabp = Nothing
        Descarta()
    End Sub

    ''' <summary>
    ''' A project opened from the menu (admin.abre, as after a new project) gets the refresh time:
    ''' the docked form1 shows it.
    ''' </summary>
    <Fact>
    Public Sub RefreshTime_OfTheProjectOpenedFromTheMenu_IsShownInIt()
        Dim a As New admin
        vistos.Add(a)
        ' As the menu's Novo projeto before it calls abre: a splash left open is closed.
        DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm()
        Answer(DialogResult.No, Sub() a.abre("demo", "Demo"))
        Dim f = Assert.IsType(Of form1)(a.FluentDesignFormContainer1.Controls(0))
        vistos.Add(f)
        Answer(DialogResult.None, Sub() a.GetType().GetMethod("tempoatualizacao_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(a, {Nothing, EventArgs.Empty}),
               Sub(dlg)
                   Dim t = TryCast(dlg, form_tempoatualizacao)
                   If t Is Nothing Then Exit Sub
                   t.ComboBoxEdit1.Text = "7"
                   t.SimpleButton1.PerformClick()
               End Sub)
        Assert.Equal("7", f.ToolStripComboBox1.Text)
        INI.INIWrite(Module1.sPath, "demo", "rtimer", "Desativar")
    End Sub

    ''' <summary>The first access of a user (no dprim_ date yet) takes him to form_usernew to change his password.</summary>
    <Fact>
    Public Sub FirstAccess_OpensChangeOfPassword()
        INI.INIWrite(config1, "section", "primeiroacesso", "True")
        Dim s As New splash
        vistos.Add(s)
        s.textbox1.Text = "admin"
        Dim tag As Object = Nothing
        ' The user presses the message's first button; form_usernew is then left with Sair.
        Dim shown = Answer(DialogResult.Cancel, AddressOf s.primacesso,
                           Sub(dlg)
                               If TypeOf dlg Is form_usernew Then
                                   tag = dlg.Tag
                               Else
                                   dlg.Controls.OfType(Of Button)().FirstOrDefault()?.PerformClick()
                               End If
                           End Sub)
        Assert.Contains(shown, Function(x) x.Contains("Primeiro Acesso ao sistema"))
        Assert.Equal("primeiro", tag)
    End Sub

    ''' <summary>Chinese is stored as CN, which the restarted program's form1 turns into the zh-CN culture.</summary>
    <Fact>
    Public Sub Language_Chinese_StartsInZhCN()
        Dim a As New admin
        vistos.Add(a)
        Dim antes As CultureInfo = Thread.CurrentThread.CurrentCulture
        Dim antesui As CultureInfo = Thread.CurrentThread.CurrentUICulture
        Try
            Answer(DialogResult.No, Sub() a.GetType().GetMethod("AccordionControlElement35_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(a, {Nothing, EventArgs.Empty}))
            Dim f As New form1
            vistos.Add(f)
            f.idiomam()
            Assert.Equal("zh-CN", Thread.CurrentThread.CurrentCulture.Name)
        Finally
            Thread.CurrentThread.CurrentCulture = antes
            Thread.CurrentThread.CurrentUICulture = antesui
            INI.INIWrite(Module1.sPath, "demo", "culture", "PT-BR")
        End Try
    End Sub

    ''' <summary>
    ''' The data editor (form_edit) with no table shown yet: choosing a table lists the columns of
    ''' the authorized table (table_permis) for the check-box, read-only and hidden columns.
    ''' </summary>
    <Fact>
    Public Sub DataEdit_ChoosingATable_ListsTheAuthorizedTablesColumns()
        AbreDemo()
        INI.INIWrite(Module1.sPath, "demo", "table_permis", "vendas", True)
        Try
            Dim f As New form_edit
            vistos.Add(f)
            ' The load's messages (Mono's ODBC gives no list of tables; no table to show yet) are answered.
            Answer(DialogResult.OK, AddressOf f.Show)
            f.ComboBox7.Properties.Items.Add("vendas")
            Answer(DialogResult.OK, Sub() f.ComboBox7.SelectedIndex = 0)
            Assert.Contains("produto", f.List1.Items.Cast(Of Object)().Select(Function(x) CStr(x)))
        Finally
            INI.INIWrite(Module1.sPath, "demo", "table_permis", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Editar Dados (form_dtabela) on a SQLite project, whose adapter the command builder of the
    ''' project's client list does not take: Popular shows the grid's message and goes on.
    ''' </summary>
    <Fact>
    Public Sub DataTable_Popular_WithoutItsCommandBuilder_ShowsTheGridsMessage()
        INI.INIWrite(Module1.sPath, "demo", "table_permis", "vendas", True)
        INI.INIWrite(Module1.sPath, "demo", "sqlite", "True")
        Try
            Dim f As New form_dtabela
            vistos.Add(f)
            Dim shown = Answer(DialogResult.OK, Sub() Aciona(f, "PopularToolStripMenuItem_Click"))
            Assert.Contains(shown, Function(x) x.Contains("Erro ao popular grid"))
        Finally
            INI.INIWrite(Module1.sPath, "demo", "sqlite", Nothing)
            INI.INIWrite(Module1.sPath, "demo", "table_permis", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The trend analysis of a pivot (rows produto, four periods of mes, one value) fills the grid
    ''' and binds the chart, with no error shown; the period total column is kept out of sight.
    ''' </summary>
    <Fact>
    Public Sub Trend_OfAPivotWithFourPeriods_FillsTheGridAndTheChart()
        ' the stand-in pivot: a period of the column field per row, a data field per period
        Dim p As New DevExpress.XtraPivotGrid.PivotGridControl With {.AllowUserToAddRows = False}
        For Each c In {"produto", "mes", "p1", "p2", "p3", "p4"}
            p.Columns.Add(c, c)
        Next
        p.Fields.Add("produto", DevExpress.XtraPivotGrid.PivotArea.RowArea)
        p.Fields.Add("mes", DevExpress.XtraPivotGrid.PivotArea.ColumnArea)
        For Each c In {"p1", "p2", "p3", "p4"}
            p.Fields.Add(c, DevExpress.XtraPivotGrid.PivotArea.DataArea)
        Next
        p.Rows.Add("A", "jan", 10, 20, 30, 40)
        p.Rows.Add("B", "fev", 40, 30, 20, 10)
        p.Rows.Add("C", "mar", 5, 5, 5, 5)
        p.Rows.Add("D", "abr", 1, 2, 3, 4)
        Dim antes = {Module1.vrow, Module1.vcolumn, Module1.vdata}
        Dim antesForm = Module1.nform
        Module1.vrow = "produto" : Module1.vcolumn = "mes" : Module1.vdata = "valor"
        Try
            Module1.nform = New form1
            vistos.Add(Module1.nform)
            Dim t As New form_tendencia With {.pivot = p}
            vistos.Add(t)
            Assert.Empty(Answer(DialogResult.OK, Sub() t.Show()))
            Assert.Equal(4, CType(t.Grid1.DataSource, System.Data.DataTable).Rows.Count)
            Assert.False(t.Grid1.Columns("ltotal").Visible)
            ' four periods and the forecast of each row
            Assert.Equal(20, CType(t.Chart1.DataSource, System.Data.DataTable).Rows.Count)
        Finally
            Module1.vrow = antes(0) : Module1.vcolumn = antes(1) : Module1.vdata = antes(2)
            Module1.nform = antesForm
            p.Dispose()
        End Try
    End Sub
End Class
