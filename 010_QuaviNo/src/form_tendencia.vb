' Builds a linear trend analysis from a DevExpress pivot grid and shows it both as a table and as
' a line chart. monta_tendencia reads the pivot's non-total cells into two tables. dt0 holds one
' row per row item with its overall total. dt1 holds one row per item and period. For each item it
' fits y = a·x + b over the periods, writes slope, forecast, potential and share of total into dt0
' for the grid, and builds a third table of fitted points plus a forecast point for the chart.
' pintagrid colours negative-slope rows from the menu toggle, and the hot-track handler shows a
' custom tooltip for chart points.
Imports System.Windows.Forms
Imports DevExpress.XtraCharts
Public Class form_tendencia
    Public pivot As DevExpress.XtraPivotGrid.PivotGridControl
    Private Sub form_tendencia_Activated(sender As Object, e As EventArgs) Handles Me.Activated

    End Sub

    Private Sub form_tendencia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = form1.Icon
        Me.Text = form1.Text
        Try
            ' The stored option is read from the INI section named after rightcontrol, with
            ' "False" as the default. A value that cannot convert to Boolean is swallowed and
            ' leaves the menu item as it was.
            NegativoEmVermelhoToolStripMenuItem.Checked = INI.INIRead(vpath, rightcontrol.name, "nangulo", "False", False, False)
        Catch ex As Exception

        End Try
        ' The analysis is built only when a pivot was assigned before the form loads; Nothing for
        ' the chart makes monta_tendencia use this form's Chart1.
        If pivot IsNot Nothing Then
            monta_tendencia(Nothing, pivot)
        End If
        manual_translate(Me, "bi")
        tutorial(MenuStrip1, "bi")
        idioma(Me, "bi")
    End Sub

    Private Sub Chart1_ObjectHotTracked(sender As Object, e As HotTrackEventArgs) Handles Chart1.ObjectHotTracked
        If e.HitInfo.SeriesPoint IsNot Nothing Then
            Chart1.Cursor = Cursors.Hand
            Dim tta As DevExpress.Utils.ToolTipControllerShowEventArgs = New DevExpress.Utils.ToolTipControllerShowEventArgs()
            Dim buf As System.Object
            Dim stip As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
            Dim ttip As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
            ' Only the first value of the point is shown, with two decimals.
            buf = e.HitInfo.SeriesPoint.Values(0)
            ttip.Text = String.Format("{0:f2}", buf)

            Dim ch As ChartControl = sender
            ' With several series the series name identifies the line; with a single series the
            ' point's argument (the period) is used instead.
            If ch.Series.Count > 1 Then
                ttip.Text = e.HitInfo.Series.ToString + " , " + ttip.Text
            Else
                ttip.Text = e.HitInfo.SeriesPoint.Argument.ToString + " , " + ttip.Text
            End If

            stip.Items.Add(ttip)
            tta.SuperTip = stip
            tta.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip
            ToolTipController1.ShowHint(tta, MousePosition)
        Else
            Chart1.Cursor = Cursors.Arrow
        End If
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub
    Public Sub pintagrid()
        ' Only rows with a negative slope are touched: they turn red when the option is on and
        ' back to white when it is off. Rows with a zero or positive slope keep whatever colour
        ' they have.
        For Each rox As DataGridViewRow In Grid1.Rows
            If rox.Cells("angulo").Value < 0 Then
                If NegativoEmVermelhoToolStripMenuItem.Checked Then
                    rox.DefaultCellStyle.BackColor = Color.Red
                Else
                    rox.DefaultCellStyle.BackColor = Color.White
                End If
            End If
        Next
    End Sub

    Private Sub NegativoEmVermelhoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NegativoEmVermelhoToolStripMenuItem.Click
        ' Toggles the option by hand and repaints at once, so the grid follows the menu without
        ' rebuilding the analysis.
        NegativoEmVermelhoToolStripMenuItem.Checked = Not NegativoEmVermelhoToolStripMenuItem.Checked
        pintagrid()
    End Sub

    Public Sub monta_tendencia(Optional ByVal chart1 As ChartControl = Nothing, Optional ByVal gaugexbc As DevExpress.XtraPivotGrid.PivotGridControl = Nothing)
        Dim c, l As String, dp As Boolean
        Dim ds As New DataSet
        Dim dt0 As New System.Data.DataTable, dt As System.Data.DataTable, dt1 As New System.Data.DataTable
        c = "" : l = ""
        If chart1 Is Nothing Then chart1 = Me.Chart1
        If gaugexbc Is Nothing Then gaugexbc = rightcontrol
        ' The shape checks run only when the pivot has a blank Tag. They require at least one row
        ' field in vrow, exactly one column field in vcolumn (no "|") and exactly one data field
        ' in vdata (no ","). Any failure closes the form.
        If Trim(gaugexbc.Tag) = "" Then
            Dim vmat() As String = Split(vrow, ",")
            If Trim(vrow) = "" Then
                MessageBox.Show(Form.ActiveForm, acha_idioma("Análise de tendência funciona ao menos com um conteudo na linha, um na coluna e um valor. Você deve retornar e alterar seu grid de análise.", Nothing, 0))
                chart1.Visible = False
                Grid1.Visible = False
                Me.Close()
                Exit Sub
            Else
                vmat = Split(vcolumn, "|")
                If UBound(vmat) >= 1 Or Trim(vcolumn) = "" Then
                    MessageBox.Show(Form.ActiveForm, acha_idioma("Análise de tendência funciona com 1 conteudo na coluna(normalmente um PERIODO) e um valor. Você deve retornar e alterar seu grid de análise.", Nothing, 0))
                    Grid1.Visible = False
                    chart1.Visible = False
                    Me.Close()
                    Exit Sub
                Else
                    vmat = Split(vdata, ",")
                    If UBound(vmat) >= 1 Or Trim(vdata) = "" Then
                        MessageBox.Show(Form.ActiveForm, acha_idioma("Análise de tendência somente funciona com 1 valor! Você deve retornar e alterar seu grid de análise.", Nothing, 0))
                        Grid1.Visible = False
                        chart1.Visible = False
                        Me.Close()
                        Exit Sub
                    End If
                End If
            End If
        End If
        Dim sqf As String = ""
        ' sqf becomes the text of sq from the first "from" onward (found case-insensitively), with
        ' a leading space, and stays empty when there is none.
        Dim ltf As Integer = InStr(LCase(sq), "from")
        If ltf > 0 Then
            sqf = " " & Mid(sq, ltf)
        End If
        Dim fromano As String = sqf & ",periodo_bi"
        Dim fromitem As String = sqf
        Dim pathfile, vxgrafico, sconexao As String
        sconexao = ""
        ' The layout folder defaults to the selected tab of form1 (one-based). It is replaced by
        ' the number acha_tabn returns for tabp when that is positive, and any conversion error
        ' keeps the default.
        vxgrafico = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)
        Try
            Dim vtp As Integer = Trim(acha_tabn(tabp.Text))
            If vtp > 0 Then
                vxgrafico = "Tabpage" & Trim(vtp)
            End If
        Catch exq As Exception

        End Try
        '*** tenta pegar conexao em layout.ini
        pathfile = pastaprojeto & "\" & pasta & "\ini\" & vxgrafico & "\layout.ini"
        sconexao = Trim(INI.INIRead(pathfile, form1.gaugexbc.Name, "conexao"))
        ' The "propath" token in the stored connection is expanded to the current propath value.
        sconexao = Replace(sconexao, "propath", propath)
        Dim vanoxmesixcopia As String = ""
        If Trim(sconexao) <> "" Then
            ' The marker is "x" only when layout.ini supplied a non-blank connection.
            vanoxmesixcopia = "x"
        End If
        Try
            Dim vinicolin As Integer = -1
            Dim vinicolin2 As Integer = -1
            Dim iq As String = ""

            ' Row-area captions go into c, separated by tabs with no trailing tab. dt0 gets only
            ' linha0, which later holds all labels joined, while dt1 gets one linhaN column per
            ' row field. vinicolin ends as the index of the last row field.
            For i As Integer = 0 To gaugexbc.Fields.Count - 1
                If gaugexbc.Fields(i).Area = DevExpress.XtraPivotGrid.PivotArea.RowArea Then

                    If c <> "" Then c &= vbTab
                    c &= gaugexbc.Fields(i).Caption
                    vinicolin += 1
                    If vinicolin = 0 Then
                        dt0.Columns.Add("linha" & Trim(vinicolin), GetType(System.String))
                    End If
                    dt1.Columns.Add("linha" & Trim(vinicolin), GetType(System.String))
                End If
            Next

            dp = False
            For i As Integer = 0 To gaugexbc.Fields.Count - 1
                If gaugexbc.Fields(i).Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea Then
                    vinicolin2 += 1
                    dt1.Columns.Add("coluna" & Trim(vinicolin2), GetType(System.String))
                End If
            Next


            dt0.Columns.Add("ltotal", GetType(System.Double)) : dt1.Columns.Add("ltotal", GetType(System.Double))
            ' Pass iLin = -1 reads the header: the first column field's value for every column,
            ' each followed by a tab, into l. Passes from 0 on read the data rows.
            For iLin As Integer = -1 To gaugexbc.Cells.RowCount - 1
                iq = ""
                If iLin <> -1 Then
                    Try
                        ' Subtotal and grand-total rows fail this test, so their iq stays empty
                        ' and they are skipped below. A failure reading the cell info appends a
                        ' "0" label instead.
                        If gaugexbc.Cells.GetCellInfo(0, iLin).RowValueType = DevExpress.XtraPivotGrid.PivotGridValueType.Value And gaugexbc.Cells.GetCellInfo(0, iLin).ColumnValueType = DevExpress.XtraPivotGrid.PivotGridValueType.Value Then
                            For i As Integer = 0 To vinicolin
                                Dim o As Object = gaugexbc.GetFieldValue(gaugexbc.GetFieldByArea(DevExpress.XtraPivotGrid.PivotArea.RowArea, i), iLin)
                                If o IsNot Nothing Then
                                    iq = iq & Convert.ToString(o) & vbTab
                                End If
                            Next
                        End If
                    Catch ex As Exception
                        iq &= "0" & vbTab
                    End Try
                End If
                For iCol As Integer = 0 To gaugexbc.Cells.ColumnCount - 1
                    If iLin = -1 Then
                        Try
                            Dim rt As Object = gaugexbc.GetFieldValue(gaugexbc.GetFieldByArea(DevExpress.XtraPivotGrid.PivotArea.ColumnArea, 0), iCol)
                            If rt IsNot Nothing Then
                                Dim vt As String
                                vt = rt
                                If dp Then
                                    vt = getm(rt)
                                End If
                                l = l & Convert.ToString(vt) & vbTab
                            End If
                        Catch ex As Exception

                            l = l & CStr(0) & vbTab
                        End Try
                    Else
                        ' Within a data row only cells whose column is also a plain value are
                        ' kept, so total columns add nothing to iq.
                        If gaugexbc.Cells.GetCellInfo(iCol, iLin).RowValueType = DevExpress.XtraPivotGrid.PivotGridValueType.Value And gaugexbc.Cells.GetCellInfo(iCol, iLin).ColumnValueType = DevExpress.XtraPivotGrid.PivotGridValueType.Value Then
                            iq &= Convert.ToDouble(gaugexbc.GetCellValue(iCol, iLin)) & vbTab
                        End If
                    End If
                Next
                ' Each value of the row becomes one dt1 row, and the sum of its numeric values
                ' becomes the row's ltotal in dt0.
                If iLin <> -1 AndAlso Trim(iq) <> "" Then
                    Dim mat() As String = Split(c, vbTab)
                    Dim mat2() As String = Split(l, vbTab)
                    Dim smat() As String = Split(iq, vbTab)
                    Dim tmat As Double = 0
                    ' UBound − 1 skips the empty element after the last tab. smat is offset by
                    ' UBound(mat) + 1 because smat(0) to smat(UBound(mat)) hold the row labels.
                    For i2 As Integer = 0 To UBound(mat2) - 1
                        Dim vl As Double = 0
                        ' A non-numeric cell is stored as 0 in dt1 and is left out of the row
                        ' total.
                        If IsNumeric(smat(i2 + UBound(mat) + 1)) Then
                            tmat = tmat + CDbl(smat(i2 + UBound(mat) + 1))
                            vl = CDbl(smat(i2 + UBound(mat) + 1))
                        Else
                            vl = 0
                        End If
                        Dim rw As System.Data.DataRow = dt1.NewRow
                        For i As Integer = 0 To UBound(mat)
                            rw(i) = Trim(smat(i))
                        Next
                        ' The column right after the labels receives the period and the next one
                        ' the value, which matches the single column field required above.
                        rw(1 + UBound(mat)) = Trim(mat2(i2)) : rw(2 + UBound(mat)) = vl
                        dt1.Rows.Add(rw)
                    Next
                    Dim rw0 As System.Data.DataRow = dt0.NewRow


                    Dim slin As String = ""
                    For i As Integer = 0 To UBound(mat)
                        If Trim(slin) <> "" Then
                            slin &= " || "
                        End If
                        slin = slin & Trim(snull(smat(i), ""))
                    Next
                    rw0(0) = slin
                    rw0(1) = tmat
                    dt0.Rows.Add(rw0)
                End If
            Next

            ' l ends with a tab, so UBound of the split equals the number of periods, which must
            ' be 4 to 12.
            Dim slin0() As String = Split(l, vbTab)
            If UBound(slin0) < 4 Or UBound(slin0) > 12 Then
                MessageBox.Show(Form.ActiveForm, Module1.acha_idioma("Análise de Tendência somente executa entre 4 e 12 períodos! Filtre e execute novamente!", Nothing, 0))
                Me.Close()
                Exit Sub
            End If
            chart1.Titles.Clear()
            Dim vtitulo As String
            vtitulo = acha_idioma("Análise de Tendência", Nothing, 0)
            Dim Title As New ChartTitle
            Title.Text = Trim(vtitulo)
            chart1.Titles.Add(Title)

        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, "Tend(1)= " & ex.Message)
        End Try
        chart1.ToolTipEnabled = DevExpress.Utils.DefaultBoolean.False
        chart1.SeriesTemplate.ToolTipEnabled = DevExpress.Utils.DefaultBoolean.False
        chart1.RuntimeHitTesting = False
        chart1.RuntimeSelection = False
        chart1.CrosshairOptions.ShowCrosshairLabels = False
        chart1.Legend.Visible = True
        With dt0
            .Columns.Add("angulo", GetType(System.Double))
            .Columns.Add("previsao", GetType(System.Double))
            .Columns.Add("potencial", GetType(System.Double))
            .Columns.Add("acum", GetType(System.Double))

        End With

        ' For n periods, x ends as n, sx as Σk and esx as Σk² for k = 1..n; with n = 4 that gives
        ' sx = 10 and esx = 30. sy sums every item's total and is the base for the share column.
        Dim x As Integer = 0, sx As Integer = 0, esx As Integer = 0, ssx As Double, sy As Double = 0
        Dim contt As Double
        For Each rw As DataRow In dt0.Rows
            sy += IIf(IsDBNull(rw("ltotal")), 0, rw("ltotal"))
        Next
        Dim vmat2() As String = Split(l, vbTab)
        For i As Integer = 0 To UBound(vmat2) - 1
            sx = sx + (x + 1)
            esx = esx + (x + 1) * (x + 1)
            x = x + 1
        Next
        Dim campo0 As Integer = 0
        dt = New System.Data.DataTable
        ' The chart table has three columns: the name of the first row field, the column field and
        ' the data field.
        Dim col() As String = Split(vrow, ",")
        dt.Columns.Add(col(0), GetType(System.String))
        dt.Columns.Add(vcolumn, GetType(System.String)) : dt.Columns.Add(vdata, GetType(System.Double))
        dt.Rows.Clear()
        Dim ndlin As Integer = 0
        Dim coll As Integer = 0
        Try
            For Each dtr As DataRow In dt0.Rows
                '*** procurar as linhas correspondentes
                ndlin += 1
                coll = 1
                Dim totlin As Double = 0
                Dim lopt As Integer = 1
                Dim tloc As String = ""
                Dim mat() As String = Split(c, vbTab)
                Dim mat2() As String = Split(snull(dtr("linha0"), ""), "||")

                For i As Integer = 0 To UBound(mat)
                    ' The filter matches every label column, for example linha0='A' and
                    ' linha1='B', with quotes doubled. It finds the item's dt1 rows in the order
                    ' they were added, which is period order.
                    tloc = tloc & "linha" & Trim(i) & "='" & Trim(Replace(mat2(i), "'", "''")) & "'"
                    If i < UBound(mat) Then
                        tloc &= " and "
                    End If
                Next
                Dim lrw() As DataRow = dt1.Select(tloc)
                For Each rw As DataRow In lrw
                    '*** total antes da regresao pois fica mais coerente com o pareto
                    totlin = totlin + (IIf(IsDBNull(rw("ltotal")), 0, (IIf(IsDBNull(rw("ltotal")), 0, rw("ltotal")))) * lopt)
                    lopt = lopt + 1
                Next
                coll = 2
                ' Least squares: a = (nΣxy − ΣxΣy)/(nΣx² − (Σx)²). Example: values 10, 20, 30, 40
                ' give Σxy = 300, so inc = 4·300 − 10·100 = 200, disc = 4·30 − 100 = 20 and a =
                ' 10. When disc is not positive the slope stays 0.
                Dim inc As Double = ((x * totlin) - (sx * IIf(IsDBNull(dtr("ltotal")), 0, dtr("ltotal"))))
                Dim disc As Double = ((x * esx) - (sx * sx))
                Dim ang As Double = 0, pp As Double = 0
                If disc > 0 Then
                    ang = inc / disc
                End If
                ' Intercept b = (Σy − aΣx)/n, kept as a Double for the forecast. In the example
                ' b = (100 − 10·10)/4 = 0.
                ssx = ((IIf(IsDBNull(dtr("ltotal")), 0, dtr("ltotal"))) - (ang * sx)) / x
                '*** calcula a parte termo independente y=ax+b
                pp = ssx + (ang * (x + 1))
                '*** preenche coluna angulo
                If pp < 0 And IIf(IsDBNull(dtr("ltotal")), 0, dtr("ltotal")) > 0 Then : pp = 0 : End If
                dtr("angulo") = FormatNumber(ang, 2) : dtr("previsao") = FormatNumber(pp, 2)
                ' The potential is the larger of the period average (total/n, 25 in the example)
                ' and the forecast (50). When both it and the total are negative, its sign is
                ' flipped.
                Dim ssx0 As Double = ((IIf(IsDBNull(dtr("ltotal")), 0, dtr("ltotal"))) - (0 * sx)) / x
                Dim pp0 As Double = ssx0 + (0 * (x + 1))
                If pp0 < pp Then
                    pp0 = pp
                End If
                '*** se negativo, manter negativo
                If pp0 < 0 And IIf(IsDBNull(dtr("ltotal")), 0, dtr("ltotal")) < 0 Then : pp0 = pp0 * (-1) : End If
                dtr("potencial") = FormatNumber(pp0, 2)
                ' The share is the item's total as a percentage of the sum over all items.
                dtr("acum") = FormatNumber(((IIf(IsDBNull(dtr("ltotal")), 0, dtr("ltotal")) / sy) * 100), 2)
                coll = 3
                coll = 30
                Dim vanopt As Integer = 1
                Dim ssx2 As Double
                ' One fitted point a·k + b per period, clamped at 0, goes into the chart table.
                ' Its label is the item's row values joined with " / ", and a date period is shown
                ' in year-month form.
                For Each rw As DataRow In lrw
                    Dim rnew2 As System.Data.DataRow = dt.NewRow : Dim lcol() As String = Split(vrow, ",") : Dim lstr As String = ""
                    For i As Integer = 0 To UBound(lcol)
                        If Trim(lstr) <> "" Then
                            lstr = lstr & " / "
                        End If
                        lstr = lstr & rw("linha" & Trim(i))

                    Next
                    rnew2(0) = lstr
                    If IsDate(rw("coluna0")) Then
                        rnew2(vcolumn) = Format(CDate(rw("coluna0")), "y")
                    Else
                        rnew2(vcolumn) = rw("coluna0").ToString()
                    End If
                    ' The intercept is recomputed from the slope stored in angulo, which is
                    ' already rounded to 2 decimals.
                    contt = (IIf(IsDBNull(dtr("ltotal")), 0, dtr("ltotal")) - (dtr("angulo") * sx)) / x

                    ' vanopt is the period position k, counted in the same order used for Σk·y_k.
                    ssx2 = dtr("angulo") * vanopt + contt
                    If ssx2 < 0 Then ssx2 = 0
                    vanopt = vanopt + 1
                    rnew2(vdata) = Trim(ssx2)
                    dt.Rows.Add(rnew2)
                Next
                coll = 31
                ' After the fitted points, each item gets one extra point holding the forecast pp;
                ' its label is rebuilt from linha0.
                Dim rnew As System.Data.DataRow = dt.NewRow : Dim lcol0() As String = Split(vrow, ",") : Dim mat2x() As String = Split(snull(dtr("linha0"), ""), "||") : Dim lstr0 As String = ""
                For i As Integer = 0 To UBound(lcol0)
                    If Trim(lstr0) <> "" Then
                        lstr0 = lstr0 & " / "
                    End If
                    lstr0 = lstr0 & Trim(mat2x(i))
                Next
                rnew(0) = lstr0
                ' The chart table's column field is created as String, so here the period column
                ' receives the translated "Previsão" label.
                If dt.Columns(vcolumn).DataType.ToString = "System.Double" Then
                    rnew(vcolumn) = "99"
                Else
                    rnew(vcolumn) = acha_idioma("Previsão", Nothing, 0)
                End If
                ' coll marks the stage reached and ndlin the item being processed; both are shown
                ' in the error message below.
                coll = 4
                ssx2 = pp
                rnew(vdata) = Trim(ssx2)
                dt.Rows.Add(rnew)
            Next
            coll = 5
            dt0.Columns("linha0").Caption = acha_idioma("Campo", Nothing, 0)
            dt0.Columns("angulo").Caption = acha_idioma("Angulo", Nothing, 0)
            dt0.Columns("previsao").Caption = acha_idioma("Previsão", Nothing, 0)
            dt0.Columns("potencial").Caption = acha_idioma("Potencial", Nothing, 0)
            dt0.Columns("acum").Caption = acha_idioma("Participação (%) s/total", Nothing, 0)

            Grid1.DataSource = dt0
            Grid1.Columns("linha" & Trim(0)).HeaderText = "Campo"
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
            ' The grid is sized to the sum of its column widths plus a margin; the hidden ltotal
            ' column is counted as well.
            Dim lwd As Integer = 0
            For i As Integer = 0 To Grid1.Columns.Count - 1
                lwd = lwd + Grid1.Columns(i).Width
            Next
            Grid1.Width = lwd + 70
            pintagrid()
            chart1.SeriesTemplate.View = New DevExpress.XtraCharts.LineSeriesView
            CType(chart1.SeriesTemplate.View, LineSeriesView).MarkerVisibility = DevExpress.Utils.DefaultBoolean.True
            chart1.SeriesTemplate.Label.Visible = False
            chart1.Width = Me.Width - 150

            ' The data source is detached before the series and value members are cleared, and it
            ' is bound again only after the template is rebuilt.
            chart1.DataSource = Nothing
            chart1.Series.Clear() : chart1.SeriesTemplate.ValueDataMembers.Clear()
            chart1.SeriesTemplate.ArgumentDataMember = dt.Columns(dt.Columns.Count - 2).Caption
            chart1.SeriesDataMember = dt.Columns(0).Caption
            chart1.SeriesTemplate.ValueDataMembers.AddRange(New String() {dt.Columns(dt.Columns.Count - 1).Caption})

            chart1.DataSource = dt : chart1.RefreshData()

            Grid1.Visible = True : chart1.Visible = True
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message & " " & Trim(coll) & " " & Trim(ndlin))
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Maps the text "1".."12" to Portuguese month names. Any other text returns Nothing, since the
    ''' function result is never assigned.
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
