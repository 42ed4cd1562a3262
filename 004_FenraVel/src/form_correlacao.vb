' Builds a grid of Pearson correlation coefficients between two numeric columns of the DataTable
' in dt2, with one result row per group of up to three key columns. On load, monta_correlacao
' reads the key column names from vrow and the two value column names from vdata. It walks dt2
' once, accumulating sums, and writes a grid row each time the key changes and once more after the
' last record. intens turns each coefficient into a strength label, and that label decides the row
' colour.
Imports DevExpress.XtraPivotGrid
Imports DevExpress.DashboardCommon

Public Class form_correlacao
    Public ginterval As Integer

    ''' <summary>
    ''' Must be assigned before the form loads, because the Load handler reads it through
    ''' monta_correlacao.
    ''' </summary>
    Public dt2 As DataTable

    Private Sub form_correlacao_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = nform.Icon
        Me.Text = nform.Text
        monta_correlacao()
        Call manual_translate(Me, "bi")
        Call tutorial(MenuStrip1, "bi")
        Call idioma(Me, "bi")

    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Paints rows whose "angulo" cell is negative red when the menu option is checked, and white
    ''' otherwise; rows with non-negative values keep their colour.
    ''' </summary>
    Sub pintagrid()
        For Each lin As DataGridViewRow In Grid1.Rows
            If lin.Cells("angulo").Value < 0 Then
                If NegativoEmVermelhoToolStripMenuItem.Checked = True Then
                    lin.DefaultCellStyle.BackColor = Color.Red
                Else
                    lin.DefaultCellStyle.BackColor = Color.White
                End If
            End If
        Next
    End Sub

    Sub monta_correlacao()
        Dim ds As New DataSet
        Dim ix As Object
        ix = 2
        Grid1.AutoGenerateColumns = False
        Grid1.Rows.Clear()
        Grid1.Columns.Clear()

        Dim v1, v2 As String
        v1 = ""
        v2 = ""

        Dim ky() As Object
        ' Only the first three comma-separated names are used as grouping columns; any further
        ' names are ignored.
        ky = Split(vrow, ",")
        If Trim(vrow) = "" Then
            MessageBox.Show(Form.ActiveForm, acha_idioma("Correlação necessita ao menos um campo na linha!"))
            Grid1.Visible = False
            Me.Close()
            Exit Sub
        End If

        Dim linha2() As String
        linha2 = Split(vdata, ",")
        ' Only the first two names are used: sums over v1 play the role of X and sums over v2 the
        ' role of Y.
        If linha2.Length < 2 Or Trim(vdata) = "" Then
            MessageBox.Show(Form.ActiveForm, acha_idioma("Correlação necessita 2 valores!"))
            Grid1.Visible = False
            Me.Close()
            Exit Sub
        End If

        v1 = linha2(0)
        v2 = linha2(1)

        Dim d0 As String

        Dim d1, d2 As String
        d1 = ""
        d2 = ""

        d0 = ky(0)
        If ky.Length > 1 Then
            d1 = ky(1)
        End If
        If ky.Length > 2 Then
            d2 = ky(2)
        End If

        Dim vtitulo As String

        vtitulo = d0
        If d1 <> "" Then
            vtitulo = vtitulo + "/" & d1
        End If
        If d2 <> "" Then
            vtitulo = vtitulo + "/" & d2
        End If


        Grid1.Columns.Add("campo", "Campo (" & vtitulo & ")")
        Grid1.Columns.Add("correlacao", "Correlação (entre: " & v1 & " e " & v2 & ")")
        Grid1.Columns.Add("intensidade", "Intensidade")

        Dim dt As DataTable
        dt = dt2
        Dim x As Integer
        x = 0
        Dim val1 As String = ""
        Dim val2 As String = ""
        Dim val3 As String = ""


        ' Running sums for the current group: j is the sum of v1, JtJ the sum of v1 squared, YtY
        ' the sum of v2, XtX the sum of v2 squared, XtY the sum of the products, and x the row
        ' count.
        Dim YtY As Double = 0
        Dim j As Double = 0
        Dim XtY As Double = 0
        Dim JtJ As Double = 0
        Dim XtX As Double = 0

        Dim ak As Integer = 0

        ' Groups are detected only by a change from the previous row, so rows sharing a key must
        ' be adjacent in dt2; otherwise the same key appears as several grid rows.
        For i = 0 To dt.Rows.Count - 1
            ' The first row always counts as a change because val1 starts empty. That first break
            ' has nothing to emit, so it only loads the key and resets the sums.
            If val1 <> dt.Rows(i)(d0) Or _
                (d1 <> "" AndAlso val2 <> dt.Rows(i)(d1)) Or _
                (d2 <> "" AndAlso val3 <> dt.Rows(i)(d2)) Then 'quando acaba um campo

                If val1 <> "" Then
                    Dim vtotal As String
                    vtotal = val1
                    If val2 <> "" Then
                        vtotal = vtotal + ";" & val2
                    End If
                    If val3 <> "" Then
                        vtotal = vtotal + ";" & val3
                    End If
                    ' Groups with fewer than three rows get a row with blank correlation and
                    ' intensity.
                    If x >= 3 Then
                        ' For example, v1 = 1,2,3 and v2 = 2,4,6 give a = 3*28 - 12*6 = 12 and b =
                        ' sqrt(6)*sqrt(24) = 12, so r = 1.
                        Dim a As Double = (x * XtY - YtY * j)
                        Dim b As Double = (Math.Sqrt(Math.Abs(x * JtJ - j ^ 2)) * Math.Sqrt(Math.Max(0.0, x * XtX - YtY ^ 2)))
                        Dim r As Double = 0
                        ' b is zero when either column is constant within the group; r then stays
                        ' 0 and intens labels it "Fraca" with no sign.
                        If b <> 0 Then
                            r = a / b
                        End If
                        Grid1.ForeColor = Color.Black
                        Dim linh(2) As String
                        linh(0) = Trim(vtotal)
                        linh(1) = FormatNumber(r, 2)
                        linh(2) = intens(r)
                        Grid1.Rows.Add(linh)
                    Else
                        Dim linh(2) As String
                        linh(0) = Trim(vtotal)
                        linh(1) = ""
                        linh(2) = ""
                        Grid1.Rows.Add(linh)
                    End If

                End If

                val1 = dt.Rows(i)(d0)
                If d1 <> "" Then
                    val2 = dt.Rows(i)(d1)
                End If
                If d2 <> "" Then
                    val3 = dt.Rows(i)(d2)
                End If
                ' The sums are reset here, and then the current row, which is the first of the new
                ' group, is added below.
                j = 0
                YtY = 0
                XtX = 0
                JtJ = 0
                XtY = 0
                x = 0

            End If

            x = x + 1

            j = j + dt.Rows(i)(v1)
            YtY = YtY + dt.Rows(i)(v2)
            XtX = XtX + dt.Rows(i)(v2) ^ 2
            JtJ = JtJ + dt.Rows(i)(v1) ^ 2
            XtY = XtY + dt.Rows(i)(v2) * dt.Rows(i)(v1)
        Next

        ' The loop emits a group only when the next key differs, so the last group is written here
        ' after the loop ends.
        If x >= 3 Then
            Dim a As Double = (x * XtY - YtY * j)
            Dim b As Double = (Math.Sqrt(Math.Abs(x * JtJ - j ^ 2)) * Math.Sqrt(Math.Max(0.0, x * XtX - YtY ^ 2)))
            Dim r As Double = 0
            If b <> 0 Then
                r = a / b
            End If

            Dim vtotal As String
            vtotal = val1

            If val2 <> "" Then
                vtotal = vtotal + ";" & val2
            End If
            If val3 <> "" Then
                vtotal = vtotal + ";" & val3
            End If

            Grid1.ForeColor = Color.Black
            Dim linh(2) As String
            linh(0) = Trim(vtotal)
            linh(1) = FormatNumber(r, 2)
            linh(2) = intens(r)
            Grid1.Rows.Add(linh)
        ElseIf val1 <> "" Then

            Dim linh(2) As String
            linh(0) = Trim(val1 & If(val2 <> "", ";" & val2, "") & If(val3 <> "", ";" & val3, ""))
            linh(1) = ""
            linh(2) = ""
            Grid1.Rows.Add(linh)

        End If

        Dim lin As Integer
        For lin = 0 To Grid1.RowCount - 1
            ' The colour follows the intensity text: "Forte" gives light green, "Moderada" gives
            ' yellow and "Fraca" gives white. Blank-intensity rows keep the default colour.
            If InStr(Grid1.Rows(lin).Cells(2).Value, "Forte") > 0 Then
                Grid1.Rows(lin).DefaultCellStyle.BackColor = Color.LightGreen
            End If
            If InStr(Grid1.Rows(lin).Cells(2).Value, "Moderada") > 0 Then
                Grid1.Rows(lin).DefaultCellStyle.BackColor = Color.Yellow
            End If
            If InStr(Grid1.Rows(lin).Cells(2).Value, "Fraca") > 0 Then
                Grid1.Rows(lin).DefaultCellStyle.BackColor = Color.White
            End If
        Next

        Grid1.Columns(0).Width = 500
        Grid1.Columns(1).Width = 100
        Grid1.Columns(2).Width = 200
        ' The columns total 800 pixels; a narrower grid is widened to 900, but never beyond the
        ' form width minus 50.
        If Grid1.Columns(0).Width + Grid1.Columns(1).Width + Grid1.Columns(2).Width > Grid1.Width Then
            Grid1.Width = Grid1.Columns(0).Width + Grid1.Columns(1).Width + Grid1.Columns(2).Width + 100
            If Grid1.Width > Me.Width Then
                Grid1.Width = Me.Width - 50
            End If
        End If
        Grid1.Visible = True

        If ak > 0 Then
            MsgBox("Atenção, " & Trim(ak) & " itens não foram possíveis correlacionar pois não tem ao menos 3 lançamentos!")
        End If
    End Sub

    ''' <summary>
    ''' Thresholds are applied in order, so 0.7 counts as "Forte". For example, 0.5 gives "Moderada
    ''' positiva", -0.85 gives "Forte negativa", and 0 gives just "Fraca".
    ''' </summary>
    Function intens(ByVal angulo) As Object
        'Forte ou fraca correlação
        intens = ""
        If angulo >= 0.7 Or angulo <= -0.7 Then
            intens = "Forte"
        ElseIf (angulo >= 0.3 And angulo <= 0.7) Or (angulo <= -0.3 And angulo >= -0.7) Then
            intens = "Moderada"
        ElseIf angulo < 0.3 Or angulo < -0.3 Then
            intens = "Fraca"
        End If

        'positiva ou negativa
        If angulo > 0 Then
            intens = intens & " positiva"
        ElseIf angulo < 0 Then
            intens = intens & " negativa"
        End If
    End Function

    Private Sub SobreCorrelaçãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SobreCorrelaçãoToolStripMenuItem.Click
        Dim Process As New System.Diagnostics.Process
        Process.StartInfo.FileName = "https://pt.wikipedia.org/wiki/Correla%C3%A7%C3%A3o"
        Process.Start()
    End Sub

    ''' <summary>
    ''' Maps a dashboard date grouping interval to the matching pivot grid interval; any value not
    ''' listed maps to Default.
    ''' </summary>
    Function converteinterval(ByVal dashboardInterval As DateTimeGroupInterval) As DevExpress.XtraPivotGrid.PivotGroupInterval
        Select Case dashboardInterval
            Case DevExpress.DashboardCommon.DateTimeGroupInterval.Year
                Return DevExpress.XtraPivotGrid.PivotGroupInterval.DateYear
            Case DevExpress.DashboardCommon.DateTimeGroupInterval.Quarter
                Return DevExpress.XtraPivotGrid.PivotGroupInterval.DateQuarter
            Case DevExpress.DashboardCommon.DateTimeGroupInterval.Month
                Return DevExpress.XtraPivotGrid.PivotGroupInterval.DateMonth
            Case DevExpress.DashboardCommon.DateTimeGroupInterval.QuarterYear
                Return DevExpress.XtraPivotGrid.PivotGroupInterval.DateQuarterYear
            Case DevExpress.DashboardCommon.DateTimeGroupInterval.MonthYear
                Return DevExpress.XtraPivotGrid.PivotGroupInterval.DateMonthYear
            Case Else
                Return DevExpress.XtraPivotGrid.PivotGroupInterval.Default
        End Select
    End Function
End Class
