Imports System.Globalization
Imports System.Threading

''' <summary>The period presets of the global filter (Form_tfiltro.carrega_periodo) on a copy of the demo project.</summary>
Public Class PeriodoTests
    Implements IDisposable

    Private ReadOnly pasta As String = Path.Combine(Path.GetTempPath(), "quavino_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly cultura As CultureInfo = Thread.CurrentThread.CurrentCulture

    Public Sub New()
        Dim saida = Path.GetDirectoryName(New Uri(GetType(PeriodoTests).Assembly.CodeBase).LocalPath)
        My.Computer.FileSystem.CopyDirectory(Path.Combine(saida, "Configs"), Path.Combine(pasta, "Configs"))
        pastaprojeto = pasta
        projeto = "demo"
        modo = "desenv"
        sPath = pconfig()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Thread.CurrentThread.CurrentCulture = cultura
        Global.QuaviNo.My.MyProject.Forms.Form_tfiltro.Dispose()
        Global.QuaviNo.My.MyProject.Forms.Form_tfiltro = Nothing
        Global.QuaviNo.My.MyProject.Forms.form1.Dispose()
        Global.QuaviNo.My.MyProject.Forms.form1 = Nothing
        Directory.Delete(pasta, True)
    End Sub

    ''' <summary>"patual" (this month) starts on the first day of the month on a month-first culture too.</summary>
    <Fact>
    Public Sub CurrentMonth_OnAMonthFirstCulture_StartsOnTheFirstDay()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        INIWrite(sPath, projeto, "patual", "True")
        Dim t = Global.QuaviNo.My.MyProject.Forms.Form_tfiltro
        t.carrega_periodo()
        Assert.Equal(New Date(Now.Year, Now.Month, 1), t.pick1.Value.Date)
    End Sub

    ''' <summary>
    ''' With date pickers and a period query that returns no row (its end-date list left empty), the
    ''' end date still moves "datef30" days forward.
    ''' </summary>
    <Fact>
    Public Sub DatePickers_WithAnEmptyPeriodQuery_MoveTheEndDateByDatef30()
        INIWrite(sPath, projeto, "formatdate", "date")
        INIWrite(sPath, projeto, "datef30", "10")
        INIWrite(sPath, projeto, "query_combo", "select data from vendas where data > '2999-01-01'")
        Dim t = Global.QuaviNo.My.MyProject.Forms.Form_tfiltro
        t.Show() ' as the start does, which shows the form while it fills it
        Dim fim = t.pick2.Value.Date
        t.carrega_periodo()
        Assert.Equal(fim.AddDays(10), t.pick2.Value.Date)
    End Sub

    ''' <summary>"tatual" (this quarter) of the filter bar form_tfiltron spans the quarter on a month-first culture too.</summary>
    <Fact>
    Public Sub FilterBar_CurrentQuarter_OnAMonthFirstCulture_SpansTheQuarter()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        INIWrite(sPath, projeto, "tatual", "True")
        INIWrite(sPath, projeto, "datelimite", "True") ' the pickers are not bound to the day list
        Using t As New form_tfiltron, fecha As New Windows.Forms.Timer With {.Interval = 300}
            ' closes an "Erro periodo" message
            AddHandler fecha.Tick, Sub() Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().Where(Function(d) d.Modal).ToList().ForEach(Sub(d) d.Close())
            fecha.Start()
            t.carrega_periodo()
            Dim ini = New Date(Now.Year, ((Now.Month - 1) \ 3) * 3 + 1, 1)
            Assert.Equal(ini, t.pick1.Value.Date)
            Assert.Equal(ini.AddMonths(3).AddDays(-1), t.pick2.Value.Date)
        End Using
    End Sub
End Class
