' Builds a linear-trend analysis from a pivot grid that has row fields, exactly one column field
' (usually a period) and one data field. monta_tendencia first copies the pivot's value cells into
' two tables: dtt, with one row per row-field combination and its total, and dttx, with one row
' per combination and period. It then fits a least-squares line for each combination and fills
' slope, forecast, potential and share columns in dtt, which Grid1 shows. It also writes fitted
' values plus one forecast point into a third table that feeds Chart1, drawing one line per
' combination. pintagrid and the menu toggle colour rows with a negative slope, and the hot-track
' handler shows point tooltips.
Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Imports System.Data
Imports System.Math
Imports DevExpress.XtraPivotGrid

Public Class form_tendencia
    ''' <summary>
    ''' Source pivot, assigned by the caller before the form loads; when it is Nothing the load
    ''' handler builds nothing and the grid and chart keep their designer state.
    ''' </summary>
    Public pivot As DevExpress.XtraPivotGrid.PivotGridControl

    Private Sub form_tendencia_Activated(sender As Object, e As EventArgs) Handles Me.Activated

    End Sub

    Private Sub form_tendencia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Borrows icon and caption from nform so the window matches it.
        Me.Icon = nform.Icon
        Me.Text = nform.Text
        Try
            ' Restores the red-for-negative option from the INI file, with "False" as the default;
            ' any exception is ignored, so the menu item keeps its designer state.
            NegativoEmVermelhoToolStripMenuItem.Checked = INIRead(vpath, rightcontrol.name, "nangulo", "False", False, False)
        Catch ex As Exception
        End Try
        If Not pivot Is Nothing Then
            ' The chart argument is omitted, so monta_tendencia draws on this form's Chart1; the
            ' build runs before the translation and tutorial calls below.
            monta_tendencia(, pivot)
        End If
        manual_translate(Me, "bi")
        tutorial(MenuStrip1, "bi")
        idioma(Me, "bi")
    End Sub


    Private Sub Chart1_ObjectHotTracked(sender As Object, e As HotTrackEventArgs) Handles Chart1.ObjectHotTracked
        ' Only series points get a tooltip; hovering anything else resets the cursor to the arrow.
        If Not e.HitInfo.SeriesPoint Is Nothing Then
            Chart1.Cursor = Cursors.Hand
            Dim myArgs As New ToolTipControllerShowEventArgs
            Dim superTip1 As New SuperToolTip()
            Dim im As New DevExpress.Utils.ToolTipItem
            ' The point's first value, shown with two decimals.
            Dim tot As Object = e.HitInfo.SeriesPoint.Values(0)
            im.Text = String.Format("{0:f2}", tot)
            ' With several series the prefix is the series name (the row combination), with one
            ' series it is the point's argument (the period); e.g. series "Norte" with value
            ' 1234.5 shows "Norte , 1234.50".
            If DirectCast(sender, ChartControl).Series.Count > 1 Then
                im.Text = e.HitInfo.Series.ToString + " , " + im.Text
            Else
                im.Text = e.HitInfo.SeriesPoint.Argument.ToString() + " , " + im.Text
            End If
            superTip1.Items.Add(im)
            myArgs.SuperTip = superTip1
            myArgs.ToolTipType = ToolTipType.SuperTip
            ' Shown at the mouse's screen position through ToolTipController1, because
            ' monta_tendencia switches the chart's own tooltips off.
            ToolTipController1.ShowHint(myArgs, MousePosition)
        Else
            Chart1.Cursor = Cursors.Arrow
        End If
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Colours only rows whose angulo (slope) is negative: red when the menu option is checked,
    ''' white otherwise; other rows keep their current colour. It reads the angulo cell of every
    ''' row, so it must run after Grid1 is bound to dtt.
    ''' </summary>
    Sub pintagrid()
        For Each g As DataGridViewRow In Grid1.Rows
            If g.Cells("angulo").Value < 0 Then
                If NegativoEmVermelhoToolStripMenuItem.Checked Then
                    g.DefaultCellStyle.BackColor = Color.Red
                Else
                    g.DefaultCellStyle.BackColor = Color.White
                End If
            End If
        Next
    End Sub

    Private Sub NegativoEmVermelhoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NegativoEmVermelhoToolStripMenuItem.Click
        ' The checked state is flipped in code, and the grid is then repainted so the change shows
        ' at once.
        NegativoEmVermelhoToolStripMenuItem.Checked = Not NegativoEmVermelhoToolStripMenuItem.Checked
        pintagrid()
    End Sub

    ''' <summary>
    ''' Rebuilds grid and chart from gaugexbc and the globals vrow, vcolumn and vdata; chart1 falls
    ''' back to the form's own chart when omitted.
    ''' </summary>
    Sub monta_tendencia(Optional ByVal chart1 As ChartControl = Nothing, Optional gaugexbc As DevExpress.XtraPivotGrid.PivotGridControl = Nothing)
        Dim ds_campos As New DataSet
        Dim dtt As New DataTable
        Dim dttx As New DataTable
        ' cd collects the period labels, each followed by a tab, so it ends with a trailing tab;
        ' cd2 holds the row-field names joined by tabs.
        Dim cd As String = ""
        Dim cd2 As String = ""
        If chart1 Is Nothing Then
            chart1 = Me.Chart1
        End If

        ' Three guards: at least one row field, exactly one column field ("|" separates column
        ' fields) and exactly one data field ("," separates them). Each failure shows a message,
        ' hides grid and chart and closes the form.
        If Trim(vrow) = "" Then
            MessageBox.Show(Form.ActiveForm, acha_idioma("Análise de tendência funciona ao menos com um conteudo na linha, um na coluna e um valor. Você deve retornar e alterar seu grid de análise.", Nothing, 0))
            chart1.Visible = False
            Grid1.Visible = False
            Me.Close()
            Exit Sub
        End If
        If UBound(Split(vcolumn, "|")) >= 1 Or Trim(vcolumn) = "" Then
            MessageBox.Show(Form.ActiveForm, acha_idioma("Análise de tendência funciona com 1 conteudo na coluna(normalmente um PERIODO) e um valor. Você deve retornar e alterar seu grid de análise.", Nothing, 0))
            Grid1.Visible = False
            chart1.Visible = False
            Me.Close()
            Exit Sub
        End If
        If UBound(Split(vdata, ",")) >= 1 Or Trim(vdata) = "" Then
            MessageBox.Show(Form.ActiveForm, acha_idioma("Análise de tendência somente funciona com 1 valor! Você deve retornar e alterar seu grid de análise.", Nothing, 0))
            Grid1.Visible = False
            chart1.Visible = False
            Me.Close()
            Exit Sub
        End If

        Try
            ' Counters start at -1, so after the loops they hold the last zero-based index; e.g.
            ' two row fields leave linhas = 1.
            Dim coluns As Integer = -1
            Dim linhas As Integer = -1
            Dim allidname As String = ""
            For i As Integer = 0 To gaugexbc.Fields.Count - 1
                If gaugexbc.Fields(i).Area = PivotArea.RowArea Then
                    If Not cd2 = "" Then
                        cd2 = cd2 + vbTab
                    End If
                    cd2 = cd2 + gaugexbc.Fields(i).FieldName
                    linhas = linhas + 1
                    ' dtt keeps only linha0, which later receives all row values joined together;
                    ' dttx gets one string column per row field.
                    If linhas = 0 Then
                        dtt.Columns.Add("linha" & Trim(linhas), GetType(String))
                    End If
                    dttx.Columns.Add("linha" & Trim(linhas), GetType(String))
                End If
            Next
            Dim iscol As Boolean = False
            For i As Integer = 0 To gaugexbc.Fields.Count - 1
                If gaugexbc.Fields(i).Area = PivotArea.ColumnArea Then
                    coluns = coluns + 1
                    dttx.Columns.Add("coluna" & Trim(coluns), GetType(String))
                End If
            Next
            ' dttx column order is linha0..linhaN, coluna0..., ltotal; later code writes the
            ' period at index ubd+1 and the value at ubd+2, which relies on the single column
            ' field enforced above.
            dtt.Columns.Add("ltotal", GetType(Double))
            dttx.Columns.Add("ltotal", GetType(Double))
            ' Pass ir = -1 reads the period headers into cd; passes from 0 upward read data rows.
            For ir As Integer = -1 To gaugexbc.Cells.RowCount - 1
                Dim linha As String = ""
                If ir <> -1 Then
                    Try
                        ' Only rows whose first cell is a plain value cell, not a total,
                        ' contribute; their row-field values start linha, each followed by a tab.
                        ' An exception here appends "0" instead.
                        If gaugexbc.Cells.GetCellInfo(0, ir).RowValueType = PivotGridValueType.Value And gaugexbc.Cells.GetCellInfo(0, ir).ColumnValueType = PivotGridValueType.Value Then
                            For e As Integer = 0 To linhas
                                Dim fato = gaugexbc.GetFieldValue(gaugexbc.GetFieldByArea(PivotArea.RowArea, e), ir)
                                If Not fato Is Nothing Then
                                    linha = linha + Convert.ToString(fato) + vbTab
                                End If
                            Next
                        End If
                    Catch ex As Exception
                        linha = linha + "0" + vbTab
                    End Try
                End If
                For ic As Integer = 0 To gaugexbc.Cells.ColumnCount - 1
                    If ir = -1 Then
                        Try
                            ' Header pass: value of the first column field for pivot column ic; a
                            ' failed lookup records 0, so positions stay aligned with the data
                            ' columns.
                            Dim coluna As Object = gaugexbc.GetFieldValue(gaugexbc.GetFieldByArea(PivotArea.ColumnArea, 0), ic)
                            If Not coluna Is Nothing Then
                                Dim coluna2 As String = coluna
                                If iscol Then
                                    coluna2 = getm(coluna)
                                End If
                                cd = cd + Convert.ToString(coluna2) + vbTab
                            End If
                        Catch ex As Exception
                            cd = cd & 0 & vbTab
                        End Try
                    Else
                        ' Data pass: only value-by-value cells are appended, so total columns are
                        ' left out and positions line up with cd.
                        If gaugexbc.Cells.GetCellInfo(ic, ir).RowValueType = PivotGridValueType.Value And gaugexbc.Cells.GetCellInfo(ic, ir).ColumnValueType = PivotGridValueType.Value Then
                            linha = linha & Convert.ToDouble(gaugexbc.GetCellValue(ic, ir)) & vbTab
                        End If
                    End If
                Next
                If ir <> -1 Then
                    ' Rows with no value cells leave linha empty and are skipped.
                    If Not Trim(linha) = "" Then
                        Dim b() As String = Split(cd2, vbTab)
                        Dim d() As String = Split(cd, vbTab)
                        Dim e() As String = Split(linha, vbTab)
                        Dim total As Double = 0
                        Dim ubd As Integer = UBound(b)
                        ' cd ends with a tab, so its last split element is empty and UBound(d)
                        ' equals the period count; e.g. "Jan\tFeb\t" splits into 3 elements,
                        ' giving izz = 0 and 1.
                        For izz As Integer = 0 To UBound(d) - 1
                            Dim ltotal As Double = 0
                            ' e(0) to e(ubd) hold the row-field values, so period izz is read from
                            ' e(izz + ubd + 1). Non-numeric entries count as 0 in both the total
                            ' and the dttx row.
                            If IsNumeric(e(izz + ubd + 1)) Then
                                total = total + e(izz + ubd + 1)
                                ltotal = e(izz + ubd + 1)
                            Else
                                ltotal = 0
                            End If
                            Dim horizdtx As DataRow
                            horizdtx = dttx.NewRow()
                            For iz As Integer = 0 To UBound(b)
                                horizdtx(iz) = Trim(e(iz))
                            Next
                            ' Index ubd+1 is coluna0 and ubd+2 is ltotal.
                            horizdtx(1 + ubd) = Trim(d(izz))
                            horizdtx(2 + ubd) = ltotal
                            dttx.Rows.Add(horizdtx)
                        Next
                        Dim horizdt As DataRow
                        horizdt = dtt.NewRow()
                        Dim allname As String = ""
                        ' Row-field values are joined with " || ", e.g. "Norte || Loja 1"; the
                        ' regression loop splits this back on "||" and trims it to rebuild a
                        ' filter.
                        For iz As Integer = 0 To UBound(b)
                            If Not Trim(allname) = "" Then
                                allname = allname + " || "
                            End If
                            allname = allname + Trim(snull(e(iz), ""))
                        Next
                        horizdt(0) = allname
                        horizdt(1) = total
                        dtt.Rows.Add(horizdt)
                    End If
                End If
            Next
            ' The same trailing-tab rule applies: UBound(st) is the period count, so 4 to 12
            ' periods are accepted.
            Dim st() As String = Split(cd, vbTab)
            If UBound(st) < 4 Or UBound(st) > 12 Then
                MessageBox.Show(Form.ActiveForm, acha_idioma("Análise de Tendência somente executa entre 4 e 12 períodos! Filtre e execute novamente!", Nothing, 0))
                Me.Close()
                Exit Sub
            End If
            chart1.Titles.Clear()
            Dim title As String = acha_idioma("Análise de Tendência", Nothing, 0)
            Dim y As New DevExpress.XtraCharts.ChartTitle()
            y.Text = Trim(title)
            chart1.Titles.Add(y)
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, "Tend(1)= " & ex.Message)
        End Try
        ' Built-in chart tooltips, hit-testing and crosshair labels are off; the hot-track handler
        ' supplies its own hint.
        chart1.ToolTipEnabled = DevExpress.Utils.DefaultBoolean.False
        chart1.SeriesTemplate.ToolTipEnabled = DevExpress.Utils.DefaultBoolean.False
        chart1.RuntimeHitTesting = False
        chart1.RuntimeSelection = False
        chart1.CrosshairOptions.ShowCrosshairLabels = False
        chart1.Legend.Visible = True
        With dtt
            .Columns.Add("angulo", GetType(Double))
            .Columns.Add("previsao", GetType(Double))
            .Columns.Add("potencial", GetType(Double))
            .Columns.Add("acum", GetType(Double))
            ' x ends as the period count n, somax as Σi and somaxx as Σi² for i = 1..n; e.g. n = 4
            ' gives 10 and 30.
            Dim x As Integer = 0
            Dim somax As Integer = 0
            Dim somaxx As Integer = 0
            Dim somay As Double = 0
            ' somay is the grand total across all combinations and the denominator of acum.
            For Each dr As DataRow In dtt.Rows
                somay = somay + IIf(IsDBNull(dr("ltotal")), 0, dr("ltotal"))
            Next
            For ix As Integer = 0 To UBound(Split(cd, vbTab)) - 1
                somax = somax + (x + 1)
                somaxx = somaxx + ((x + 1) * (x + 1))
                x = x + 1
            Next
            Dim contt As Double = 0
            Dim B As Double = 0
            Dim A As Double = 0
            Dim aa As New ArrayList
            ' resa feeds the chart: a label column named after the first row field (a second row
            ' field gets a column that stays empty), then the period column and the value column.
            Dim resa As New Data.DataTable
            With resa
                Dim camposlinha() As String = Split(vrow, ",")
                .Columns.Add(camposlinha(0), GetType(String))
                If camposlinha.Length > 1 Then
                    .Columns.Add(camposlinha(1), GetType(String))
                End If
                .Columns.Add(vcolumn, GetType(String))
                .Columns.Add(vdata, GetType(Double))
            End With
            resa.Rows.Clear()
            ' vimp counts processed dtt rows and vimx marks the stage reached; both appear in the
            ' error message at the end.
            Dim vimp As Integer = 0
            Dim vimx As Integer = 0
            Try
                For Each drz As DataRow In dtt.Rows
                    vimp = vimp + 1
                    vimx = 1
                    Dim somaA As Double = 0
                    Dim div As Integer = 1
                    Dim nwhere As String = ""
                    Dim cdo() As String = Split(cd2, vbTab)
                    Dim nL() As String = Split(snull(drz("linha0"), ""), "||")
                    For iz As Integer = 0 To UBound(cdo)
                        ' Builds a filter such as linha0='Norte' and linha1='Loja 1'; quotes are
                        ' doubled so values containing an apostrophe still parse.
                        nwhere = nwhere + "linha" & Trim(iz) & "='" & Trim(Replace(nL(iz), "'", "''")) & "'"
                        If iz < UBound(cdo) Then
                            nwhere = nwhere + " and "
                        End If
                    Next
                    Dim nR() As DataRow = dttx.Select(nwhere)
                    ' somaA is Σ(i·y), with i the 1-based position of each period row in the
                    ' selection result.
                    For Each e As DataRow In nR
                        somaA = somaA + (IIf(IsDBNull(e("ltotal")), 0, IIf(IsDBNull(e("ltotal")), 0, e("ltotal"))) * div)
                        div = div + 1
                    Next
                    vimx = 2
                    ' Least-squares slope numerator nΣxy − ΣxΣy, using the combination's total as
                    ' Σy. Example: values 10, 20, 30, 40 give n = 4, Σx = 10, Σx² = 30, Σy = 100
                    ' and Σxy = 300, so B = 1200 − 1000 = 200.
                    B = (x * somaA) - ((somax) * (IIf(IsDBNull(drz("ltotal")), 0, drz("ltotal"))))
                    ' The denominator nΣx² − (Σx)² is 120 − 100 = 20 in the example, so the slope
                    ' A = 10; a non-positive divisor leaves A at 0.
                    Dim divisor As Double = (x * somaxx) - (somax * somax)
                    A = 0
                    Dim A2 As Double = 0
                    If divisor > 0 Then
                        A = (B) / divisor
                    End If
                    ' contt holds the intercept (Σy − slope·Σx)/n. In the example it is
                    ' (100 − 10·10)/4 = 0, and the forecast for period n+1 is 0 + 10·5 = 50.
                    contt = ((IIf(IsDBNull(drz("ltotal")), 0, drz("ltotal"))) - (A * somax)) / x
                    ' Forecast for the next period, n+1. A negative forecast is clamped to 0 only
                    ' when the combination's total is positive.
                    A2 = contt + A * (x + 1)
                    If A2 < 0 And (IIf(IsDBNull(drz("ltotal")), 0, drz("ltotal"))) > 0 Then
                        A2 = 0
                    End If
                    ' FormatNumber rounds to two decimals, and the text is converted back into the
                    ' Double columns.
                    drz("angulo") = FormatNumber(A, 2)
                    drz("previsao") = FormatNumber(A2, 2)
                    ' The 0· terms cancel, so A3 starts as the period mean Σy/n (25 in the
                    ' example) and is raised to the forecast when that is larger (50 here). A
                    ' negative result for a negative total is made positive.
                    Dim A3 As Double = (((IIf(IsDBNull(drz("ltotal")), 0, drz("ltotal"))) - 0 * somax) / x) + (0 * (x + 1))
                    If A3 < A2 Then
                        A3 = A2
                    End If
                    If A3 < 0 And (IIf(IsDBNull(drz("ltotal")), 0, drz("ltotal"))) < 0 Then
                        A3 = A3 * -1
                    End If
                    drz("potencial") = FormatNumber(A3, 2)
                    ' Share of the grand total in percent; e.g. a total of 100 out of 400 gives
                    ' 25.
                    drz("acum") = FormatNumber(((IIf(IsDBNull(drz("ltotal")), 0, drz("ltotal"))) / somay) * 100, 2)
                    vimx = 3

                    vimx = 30
                    div = 1
                    ' Adds one chart row per period with the fitted value slope·i + intercept,
                    ' clamped to 0, so the chart draws the trend line rather than the raw values;
                    ' the example yields 10, 20, 30, 40.
                    For Each c As DataRow In nR
                        Dim drt As DataRow = resa.NewRow()
                        Dim drr() As String = Split(vrow, ",")
                        Dim linhacor As String = ""
                        For iz As Integer = 0 To UBound(drr)
                            If Not Trim(linhacor) = "" Then
                                linhacor = linhacor + " / "
                            End If
                            ' Row-field values are joined with " / " as the series name; the count
                            ' of values comes from vrow's comma list, not from the pivot.
                            linhacor = linhacor & c("linha" & Trim(iz))
                        Next
                        drt(0) = linhacor
                        ' Date periods are shown with the "y" pattern (month and year), other
                        ' periods as text.
                        If IsDate(c("coluna0")) Then
                            drt(vcolumn) = Format(CDate(c("coluna0")), "y")
                        Else
                            drt(vcolumn) = c("coluna0").ToString()
                        End If
                        ' The intercept is recomputed from the rounded slope stored in angulo.
                        contt = ((IIf(IsDBNull(drz("ltotal")), 0, drz("ltotal")) - (drz("angulo") * somax)) / x)
                        A3 = drz("angulo") * div + contt
                        If A3 < 0 Then
                            A3 = 0
                        End If
                        div = div + 1
                        drt(vdata) = Trim((A3))
                        resa.Rows.Add(drt)
                    Next
                    vimx = 31

                    ' A last point per combination carries the forecast A2 under a "Previsão"
                    ' label ("99" when the period column is Double), extending each line one step
                    ' past the data.
                    Dim drtpre = resa.NewRow()
                    Dim camposlinha() As String = Split(vrow, ",")
                    nL = Split(snull(drz("linha0"), ""), "||")
                    Dim linhacor2 = ""
                    For n1 = 0 To camposlinha.Length - 1
                        If Not Trim(linhacor2) = "" Then
                            linhacor2 = linhacor2 + " / "
                        End If
                        linhacor2 = linhacor2 + Trim(nL(n1))
                    Next
                    drtpre(0) = linhacor2
                    If resa.Columns(vcolumn).DataType.ToString = "System.Double" Then
                        drtpre(vcolumn) = "99"
                    Else
                        drtpre(vcolumn) = acha_idioma("Previsão", Nothing, 0)
                    End If
                    vimx = 4
                    A3 = A2
                    drtpre(vdata) = Trim((A3))
                    resa.Rows.Add(drtpre)
                Next
                vimx = 5
                ' Captions on dtt are translated, while the grid headers below are set to fixed
                ' Portuguese text.
                .Columns("linha0").Caption = acha_idioma("Campo", Nothing, 0) & "(" & Replace(cd2, vbTab, ",") & ")"
                .Columns("angulo").Caption = acha_idioma("Angulo", Nothing, 0)
                .Columns("previsao").Caption = acha_idioma("Previsão", Nothing, 0)
                .Columns("potencial").Caption = acha_idioma("Potencial", Nothing, 0)
                .Columns("acum").Caption = acha_idioma("Participação (%) s/total", Nothing, 0)
                Grid1.DataSource = dtt
                Grid1.Columns("linha" & Trim(0)).HeaderText = "Campo (" & Replace(cd2, vbTab, ",") & ")"
                Grid1.Columns(0).Width = 400
                Grid1.Columns("angulo").HeaderText = "Ângulo"
                Grid1.Columns("previsao").HeaderText = "Previsão"
                Grid1.Columns("potencial").HeaderText = "Potencial"
                Grid1.Columns("acum").HeaderText = "Participação sobre total(%)"
                Grid1.Columns("ltotal").Visible = False
                Grid1.AllowUserToResizeColumns = False
                Grid1.Columns("angulo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Grid1.Columns("previsao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Grid1.Columns("potencial").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Grid1.Columns("acum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Grid1.Columns("angulo").DefaultCellStyle.Format = "N2"
                Grid1.Columns("previsao").DefaultCellStyle.Format = "N2"
                Grid1.Columns("potencial").DefaultCellStyle.Format = "N2"
                Dim widx As Integer = 0
                For i As Integer = 0 To Grid1.Columns.Count - 1
                    widx = widx + Grid1.Columns(i).Width
                Next
                ' Grid width is the sum of the column widths plus 70 pixels.
                Grid1.Width = widx + 70
                pintagrid()
                chart1.SeriesTemplate.View = New LineSeriesView
                CType(chart1.SeriesTemplate.View, LineSeriesView).MarkerVisibility = False
                chart1.SeriesTemplate.Label.Visible = False
                chart1.Width = Me.Width - 150
                chart1.DataSource = Nothing
                chart1.Series.Clear()
                chart1.SeriesTemplate.ValueDataMembers.Clear()
                ' The chart binds by column: series from the label column, argument from the
                ' period column and value from the last column; each caption defaults to its
                ' column name.
                chart1.SeriesTemplate.ArgumentDataMember = resa.Columns(resa.Columns.Count - 2).Caption
                chart1.SeriesDataMember = resa.Columns(0).Caption
                chart1.SeriesTemplate.ValueDataMembers.AddRange(New String() {resa.Columns(resa.Columns.Count - 1).Caption})
                chart1.DataSource = resa
                chart1.RefreshData()
                Grid1.Visible = True
                chart1.Visible = True

            Catch ex As Exception
                ' Shows the error together with stage marker vimx and row counter vimp.
                MessageBox.Show(Form.ActiveForm, ex.Message + " " + Trim(vimx) + " " + Trim(vimp))
            End Try
        End With
    End Sub
    ''' <summary>
    ''' Maps "1" to "12" to Portuguese month names; any other text returns Nothing.
    ''' </summary>
    Function getm(ByVal txt As String) As String
        If txt = "1" Then
            getm = "Janeiro"
        ElseIf txt = "2" Then
            getm = "Fevereiro"
        ElseIf txt = "3" Then
            getm = "Março"
        ElseIf txt = "4" Then
            getm = "Abril"
        ElseIf txt = "5" Then
            getm = "Maio"
        ElseIf txt = "6" Then
            getm = "Junho"
        ElseIf txt = "7" Then
            getm = "Julho"
        ElseIf txt = "8" Then
            getm = "Agosto"
        ElseIf txt = "9" Then
            getm = "Setembro"
        ElseIf txt = "10" Then
            getm = "Outubro"
        ElseIf txt = "11" Then
            getm = "Novembro"
        ElseIf txt = "12" Then
            getm = "Dezembro"
        End If
    End Function
    Private Sub Grid1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub
End Class
