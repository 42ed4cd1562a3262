Imports System.Windows.Forms

''' <summary>The dimension filter of the cube tile (mfiltro, opened from a dimension's title).</summary>
Public Class FiltroTests
    Implements IDisposable

    Private ReadOnly p As New ProjetoDemo
    Private f As form1
    Private ReadOnly c As Form_ccubex

    Public Sub New()
        ProjetoDemo.Responde(DialogResult.OK, Sub() f = p.Abre())
        c = ProjetoDemo.Cubo(f)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        p.Dispose()
    End Sub

    <Fact>
    Public Sub DimensionFilter_KeepsOnlyTheCheckedValuesInTheGrid()
        Dim grade = c.dcube1n(c)
        Using m As New mfiltro
            m.Label2.Text = "Produto"
            m.Label3.Text = "produto"
            m.Show()
            For i = 0 To m.CheckedListBox1.Items.Count - 1
                m.CheckedListBox1.SetItemChecked(i, CStr(m.CheckedListBox1.Items(i)) = "Notebook")
            Next
            m.Button1.PerformClick()
        End Using
        Dim produtos = Enumerable.Range(0, grade.VAxis.Length).Select(Function(i) CStr(grade.VAxis.GetSection(i).GetValue(0))).Distinct().ToArray()
        Assert.Equal({"Notebook"}, produtos)
        Assert.Equal("Filtros: Produto", f.statusfiltros.Text)
    End Sub
End Class
