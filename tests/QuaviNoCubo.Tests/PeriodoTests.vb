Imports System.Windows.Forms

''' <summary>The global period filter of the dashboard (Form_tfiltro, menu Filtros).</summary>
Public Class PeriodoTests
    Implements IDisposable

    Private ReadOnly p As New ProjetoDemo
    Private f As form1

    Public Sub New()
        INIWrite(sPath, projeto, "mesmoano", "True") ' the period must lie in one year
        INIWrite(sPath, projeto, "sfiltro", "True")  ' the chosen filters are kept
        ProjetoDemo.Responde(DialogResult.OK, Sub() f = p.Abre())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Global.QuaviNoCubo.My.MyProject.Forms.Form_tfiltro.Hide()
        p.Dispose()
    End Sub

    <Fact>
    Public Sub PeriodFilter_RefusesTwoYearsAndTakesAPeriodOfOne()
        Dim t = Global.QuaviNoCubo.My.MyProject.Forms.Form_tfiltro
        t.Show()
        t.pick1.Value = New Date(2023, 11, 1)
        t.pick2.Value = New Date(2024, 2, 1)
        ProjetoDemo.Dialogos.Clear()
        ProjetoDemo.Responde(DialogResult.OK, Sub() t.OKToolStripMenuItem.PerformClick())
        Assert.Contains(ProjetoDemo.Dialogos, Function(d) d.Contains("Anos devem ser iguais!"))
        Assert.True(t.Visible)
        t.pick1.Value = New Date(2024, 1, 1)
        ProjetoDemo.Dialogos.Clear()
        ProjetoDemo.Responde(DialogResult.OK, Sub() t.OKToolStripMenuItem.PerformClick())
        Assert.Empty(ProjetoDemo.Dialogos)
        Assert.False(t.Visible)
    End Sub

    ''' <summary>"Semana Atual" of the period list takes the current week, Sunday to Saturday.</summary>
    <Fact>
    Public Sub PeriodList_CurrentWeek_RunsFromSundayToSaturday()
        Dim t = Global.QuaviNoCubo.My.MyProject.Forms.Form_tfiltro
        t.Show()
        t.ComboBox1.SelectedIndex = 2
        Assert.Equal(DayOfWeek.Sunday, t.pick1.Value.DayOfWeek)
        Assert.Equal(DayOfWeek.Saturday, t.pick2.Value.DayOfWeek)
        Assert.Equal(6, (t.pick2.Value.Date - t.pick1.Value.Date).Days)
    End Sub

    ''' <summary>"pdias=0" (no days ahead) leaves the day lists empty, and the period load runs to its end.</summary>
    <Fact>
    Public Sub PeriodLoad_WithNoDaysAhead_RunsWithoutError()
        INIWrite(sPath, projeto, "pdias", "0")
        Dim t = Global.QuaviNoCubo.My.MyProject.Forms.Form_tfiltro
        ProjetoDemo.Dialogos.Clear()
        ProjetoDemo.Responde(DialogResult.OK, Sub() t.carrega_periodo())
        Assert.DoesNotContain(ProjetoDemo.Dialogos, Function(d) d.Contains("Erro periodo"))
    End Sub
End Class
