' Builds a trend analysis of the cube grid hosted on the form_ccubex tab. loadx reads the leaf
' cells of the single visible fact into the saida matrix and fits a least-squares straight line
' over the periods of each row. It shows slope, forecast, share and potential per row in grid1,
' while ds2 feeds Chart1 with the fitted lines plus one forecast point per row. nome_linha and
' label3 carry row dimension names between runs: clicking a Detalhes cell drills into the cube and
' reruns loadx, and the Sair handler resets that filter and reruns it. The red-row option is kept
' in the INI file per cube and applied by pintagrid after each load.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Native

Public Class form_tendenciacubo
    ''' <summary>
    ''' Comma-separated row dimension names filtered by the last drill-down; the Sair handler resets
    ''' each of them and then empties it.
    ''' </summary>
    Private label3 As String = ""
    ''' <summary>
    ''' Comma-joined names of the vertical dimensions, rebuilt by each loadx; ds2 gets one column
    ''' per name, and the drill-down splits it to match the parts of a clicked label.
    ''' </summary>
    Public nome_linha As String = ""
    ''' <summary>
    ''' Comma-joined names of the horizontal dimensions, used unchanged as the name of the single
    ''' period column in ds2.
    ''' </summary>
    Public nome_coluna As String = ""
    ''' <summary>
    ''' Refits grid and chart to the form size each time the form is activated, keeping fixed
    ''' margins at the right and bottom.
    ''' </summary>
    Private Sub form_tendenciacubo_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        grid1.Width = Me.Width - 150
        Chart1.Height = Me.Height - Chart1.Top - 70
        Chart1.Width = Me.Width - 100
    End Sub
    ''' <summary>
    ''' Registers the screen name with the translation and tutorial helpers, then runs the first
    ''' analysis.
    ''' </summary>
    Private Sub ftendencia_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        gtela = "Tendência BI Cubo"
        manual_translate(Me, "Tendência BI Cubo")
        tutorial(MenuStrip2, "Tendência BI Cubo")
        idioma(Me, "Tendência BI Cubo")
        Call loadx()
    End Sub
    ''' <summary>
    ''' Recomputes the whole analysis from the cube's current view. It runs again after each
    ''' drill-down or undo, so it clears the name fields, grid columns and chart series before
    ''' filling them. Any exception stops the run and only its message is shown.
    ''' </summary>
    Public Sub loadx()
        Try
            Me.Text = form1.Text
            Me.Icon = form1.Icon
            nome_linha = ""
            nome_coluna = ""
            Chart1.Legend.Visible = False
            Chart1.ToolTipEnabled = DevExpress.Utils.DefaultBoolean.True
            Chart1.CrosshairOptions.ShowCrosshairLabels = False
            Chart1.SeriesTemplate.ToolTipEnabled = DevExpress.Utils.DefaultBoolean.True
            Chart1.RuntimeHitTesting = True
            Chart1.SeriesTemplate.ArgumentScaleType = ScaleType.Qualitative
            ' One result row per cube row: rounded slope, forecast, share of the grand total and
            ' potential.
            Dim treinamento As New DataTable
            treinamento.Columns.Clear()
            treinamento.Columns.Add("campo")
            treinamento.Columns.Add("indice", GetType(System.Double))
            treinamento.Columns.Add("previsao", GetType(System.Double))
            treinamento.Columns.Add("percentual", GetType(System.Double))
            treinamento.Columns.Add("potencial", GetType(System.Double))
            Dim ftmp As New Form_ccubex
            Dim dcube1 As AxCCubeX4.AxContourCubeX
            dcube1 = CType(tabp.Controls("form_ccubex"), Form_ccubex).dcube1
            ' The red-negatives option is stored per cube, under the cube control's name, and
            ' defaults to off.
            NegativoEmVermelhoToolStripMenuItem.Checked = INIRead(vpath, dcube1.Name, "nangulo", "False", False, False)
            ' In saida, row 1 holds the period labels from column 2 on, column 1 holds the row
            ' labels from row 2 on, and the cells between hold the values. Its bounds set the 3000
            ' row and 49 period limits checked below.
            Dim saida(3000, 50), saidatrain(3000, 50) As Object
            Dim de2, cont, pointa, ate As Integer
            ' The horizontal axis carries a totals section unless its first dimension hides
            ' totals, so cont is the number of trailing sections to skip.
            If dcube1.HAxis.Dims.Count > 0 AndAlso dcube1.HAxis.Dims(0).NoTotals = True Then
                cont = 0
            Else
                cont = 1
            End If
            de2 = 1
            ' Length − 1 leaves the totals section out of every scan that follows (on the
            ' horizontal axis only when it has one).
            If dcube1.VAxis.Length - de2 > 3000 Or dcube1.HAxis.Length - cont > 3000 Then
                MessageBox.Show(Form.ActiveForm, "Gráfico e auto-análise trabalham até 3000 linhas ou colunas.")
                Exit Sub
            End If


            Dim ds2 As New DataTable()
            Dim nome_coluna_and_fact_and_linha As String = ""
            Dim posicao_coluna As Integer = 0

            ' Joins the row dimension names with commas, in axis order; the same order names the
            ' ds2 columns and is used when a clicked label is split.
            For x = 0 To dcube1.VAxis.Dims.Count - 1
                If nome_linha <> "" Then
                    nome_linha = nome_linha & ","
                End If
                If nome_coluna_and_fact_and_linha <> "" Then
                    nome_coluna_and_fact_and_linha = nome_coluna_and_fact_and_linha & ","
                End If
                nome_linha = nome_linha & dcube1.VAxis.Dims(x).Name
                nome_coluna_and_fact_and_linha = nome_coluna_and_fact_and_linha & dcube1.VAxis.GetSection(dcube1.CurrentCell.Row).GetValue(x)
                posicao_coluna = posicao_coluna + 1
            Next

            Dim colunas_and_fact As String = ""
            For x = 0 To dcube1.HAxis.Dims.Count - 1
                If nome_coluna <> "" Then
                    nome_coluna = nome_coluna & ","
                End If
                If colunas_and_fact <> "" Then
                    colunas_and_fact = colunas_and_fact & ","
                End If

                nome_coluna = nome_coluna & dcube1.HAxis.Dims(x).Name
                ' Horizontal cells repeat once per visible fact, so the current column divided by
                ' the fact count gives the horizontal section.
                colunas_and_fact = colunas_and_fact & dcube1.HAxis.GetSection(dcube1.CurrentCell.Col / dcube1.VisibleFacts.Count).GetValue(x)
                posicao_coluna = posicao_coluna + 1
            Next

            Dim nome_fato As String = ""
            For Each fato As CCubeX4.IGridFact In dcube1.VisibleFacts
                If nome_fato <> "" Then
                    nome_fato = nome_fato & ","
                End If
                nome_fato = nome_fato & fato.Name
            Next

            ' ds2 gets one text column per row dimension, then one text column for the period,
            ' then one numeric column for the fact; the chart binding at the end relies on this
            ' column order.
            With ds2
                For Each valor In Split(nome_linha, ",")
                    .Columns.Add(valor, GetType(String))
                Next
                .Columns.Add(nome_coluna, GetType(String))
                .Columns.Add(nome_fato, GetType(Double))
            End With


            ds2.Rows.Clear()

            Dim proxima_coluna_para_treinamento As Integer
            proxima_coluna_para_treinamento = 2

            ' Only a single fact passes the check further down, so in practice this loop runs
            ' once; the saida row cursor keeps growing across passes.
            For Each fato As CCubeX4.IGridFact In dcube1.VisibleFacts

                pointa = (dcube1.VAxis.Length - de2)
                ate = (dcube1.HAxis.Length - cont)

                Dim largura_campo_vertical, largura_campo_horizontal As Integer

                ' Finds the largest CurrentWidth on each axis; only sections reaching it are
                ' scanned below, so narrower sections are skipped.
                largura_campo_vertical = 0
                For j = 0 To pointa - 1
                    If dcube1.VAxis.GetSection(j).CurrentWidth > largura_campo_vertical Then
                        largura_campo_vertical = dcube1.VAxis.GetSection(j).CurrentWidth 'muito importante para verificar quantos cabeçalhos sao inseridos nas linhas que aparecem do usuario
                    End If
                Next
                largura_campo_horizontal = 0
                For j = 0 To ate - 1 'quantidade total de colunas
                    If dcube1.HAxis.GetSection(j).CurrentWidth > largura_campo_horizontal Then
                        largura_campo_horizontal = dcube1.HAxis.GetSection(j).CurrentWidth
                    End If
                Next
                ' ate must stay below 50 because periods go into saida from column 2, so 49
                ' periods end at column 50, the last index.
                If pointa > 3000 Or ate >= 50 Then
                    MessageBox.Show(Form.ActiveForm, "Atencao. Grafico excedeu limite de linhas ou colunas.")
                    Me.Close()
                    Exit Sub
                End If

                'preenche o treinamento primecro titulo
                For j = 0 To pointa - 1
                    If dcube1.VAxis.GetSection(j).CurrentWidth >= largura_campo_vertical Then 'muito importante para verificar quantos cabeçalhos sao inseridos nas linhas que aparecem do usuario
                        Dim contador_coluna_para_treinamento As Integer = 0
                        Dim coluna_para_treinamento As Object = ""
                        For i = 0 To ate - 1 'quantidade total de colunas
                            If dcube1.HAxis.GetSection(i).CurrentWidth >= largura_campo_horizontal Then
                                coluna_para_treinamento = ""
                                ' Builds the period label by joining every level of the section
                                ' with a slash.
                                For contador_dim_coluna = 0 To dcube1.HAxis.GetSection(i).CurrentWidth - 1 'largura total da coluna
                                    If coluna_para_treinamento <> "" Then
                                        coluna_para_treinamento = coluna_para_treinamento & "/"
                                    End If
                                    coluna_para_treinamento = coluna_para_treinamento & Trim(dcube1.HAxis.GetSection(i).GetValue(contador_dim_coluna))
                                Next
                                ' Reads the cell's displayed text for this fact and converts it
                                ' with pegaval; an empty result counts as zero.
                                Dim sat = pegaval(dcube1.GetViewCell(i, j).DisplayText(fato))
                                If Len(Trim(sat)) = 0 Then
                                    sat = 0
                                End If
                                ' The header row is rewritten with the same labels for every data
                                ' row; the counter, not i, picks the saida column, so skipped
                                ' sections leave no gaps.
                                saida(1, contador_coluna_para_treinamento + 2) = coluna_para_treinamento
                                saida(proxima_coluna_para_treinamento, contador_coluna_para_treinamento + 2) = sat
                                contador_coluna_para_treinamento = contador_coluna_para_treinamento + 1
                            End If
                        Next

                        Dim linha_para_treinamento As String = ""
                        Dim coluna_nome_valor As String = ""
                        For contador_dim_linha = 0 To dcube1.VAxis.GetSection(j).CurrentWidth - 1
                            coluna_nome_valor = ""
                            If linha_para_treinamento <> "" Then
                                linha_para_treinamento = linha_para_treinamento & "/"
                            End If
                            ' Date values get a leading dot in the row label.
                            If IsDate(dcube1.VAxis.GetSection(j).GetValue(contador_dim_linha)) Then
                                coluna_nome_valor = "."
                            End If

                            linha_para_treinamento = linha_para_treinamento & coluna_nome_valor & dcube1.VAxis.GetSection(j).GetValue(contador_dim_linha)
                        Next

                        ' The slash-joined row label becomes the first cell of this saida row and
                        ' later the grid's campo value, which the drill-down splits again on the
                        ' slash.
                        saida(proxima_coluna_para_treinamento, 1) = Trim(linha_para_treinamento)
                        proxima_coluna_para_treinamento = proxima_coluna_para_treinamento + 1
                    End If
                Next
            Next


            Dim soma_coluna, valor_maximo_coluna_para_treinamento, soma_y, soma_x, soma_xy, soma_xx, n, a0, a1, valor_x As Object
            soma_coluna = ""
            valor_maximo_coluna_para_treinamento = 0
            soma_x = 0
            soma_xy = 0
            soma_xx = 0
            n = 0

            ' Counts the periods that have a label, keeps those labels in soma_coluna and sums
            ' every value in those columns into soma_x, the grand total behind the percentage;
            ' valor_maximo_coluna_para_treinamento ends at the last labelled column.
            For x = 2 To ate + 1
                If Trim(saida(1, x)) <> "" Then
                    If soma_coluna <> "" Then
                        soma_coluna = soma_coluna & ","
                    End If
                    soma_coluna = soma_coluna & saida(1, x)
                    For v = 2 To dcube1.VAxis.Length
                        If Trim(saida(v, x)) <> "" Then
                            soma_x = soma_x + saida(v, x)
                        End If
                    Next
                    valor_maximo_coluna_para_treinamento = x
                End If
            Next


            soma_y = 0
            soma_xx = 0
            n = 0
            soma_xy = 0

            ' Despite the names, soma_xx becomes the sum of the period numbers 1..n and soma_y the
            ' sum of their squares: for n = 4 that is 10 and 30. With no labelled period Split
            ' still yields one element, so n = 1 and the run stops below.
            For j = 0 To UBound(Split(soma_coluna, ",")) 'linhas
                soma_xx = soma_xx + j + 1
                soma_y = soma_y + ((j + 1) * (j + 1))
                n = n + 1
            Next

            ' The run goes on only with 4 to 13 periods and one visible fact; otherwise the form
            ' closes.
            If n <= 3 Then
                MessageBox.Show(Form.ActiveForm, "A Auto-Análise roda a partir de 3 períodos.")
                Me.Close()
                Exit Sub
            End If
            If n > 13 Then
                MessageBox.Show(Form.ActiveForm, "A Auto-Análise roda até 13 períodos.")
                Me.Close()
                Exit Sub
            End If

            If dcube1.VisibleFacts.Count > 1 Then
                MessageBox.Show(Form.ActiveForm, "Selecione apenas um valor para rodar a Auto-Análise.")
                Me.Close()
                Exit Sub
            End If
            Dim Valor_R_Total, Previao_R_Total, indice_t As Object

            Valor_R_Total = 0
            Previao_R_Total = 0
            indice_t = 0
            Dim TotalPorcentagem As Double
            TotalPorcentagem = 0
            Dim coluna_tendencia As Integer = 1

            ' Fits each data row on its own; g walks the saida rows filled above, from 2 to the
            ' last one written.
            For g = 2 To proxima_coluna_para_treinamento - 1 'linhas
                Dim valor_r_t As Object = 0
                Dim ultimo As Object
                ultimo = 0
                Dim linha As String = saida(g, 1)

                ' valor_r_t sums the row's values (Σy) and ultimo sums each value times its period
                ' number t = j − 1 (Σty).
                For j = 2 To ate + 1
                    saidatrain(1, j) = saida(1, j)
                    valor_r_t = valor_r_t + saida(g, j)
                    ultimo = ultimo + (saida(g, j) * (j - 1))
                Next
                saidatrain(1, 1) = acha_idioma("Previsão", Nothing, 0)

                Dim soma_xy_anterior, soma_xx_anterior As Object

                ' Least-squares slope a1 = (nΣty − ΣtΣy) / (nΣt² − (Σt)²), then intercept a0 = (Σy
                ' − a1Σt) / n. Example: values 10, 20, 30, 40 give Σy = 100 and Σty = 300, so a1 =
                ' (1200 − 1000) / (120 − 100) = 10 and a0 = 0.
                soma_xy_anterior = n * ultimo - (soma_xx * valor_r_t)
                soma_xx_anterior = n * soma_y - (soma_xx * soma_xx)

                If soma_xx_anterior > 0 Then
                    a1 = soma_xy_anterior / soma_xx_anterior
                End If

                a0 = (valor_r_t - (a1 * soma_xx)) / n

                Dim Y As Object
                ' Y extends the line to period n + 1, which is 50 in the example above; a negative
                ' forecast is floored at zero when the row total is positive.
                Y = a0 + (a1 * (n + 1))

                If Y < 0 And valor_r_t > 0 Then
                    Y = 0
                End If

                ' saidatrain gets the fitted value for each labelled period, floored at zero, then
                ' one more fitted point and the forecast after the last labelled column.
                For coluna_tendencia = 2 To valor_maximo_coluna_para_treinamento
                    valor_x = a1 * (coluna_tendencia - 1) + a0
                    If valor_x < 0 Then
                        valor_x = 0
                    End If
                    saidatrain(g, coluna_tendencia) = valor_x
                Next
                valor_x = a1 * (coluna_tendencia - 1) + a0
                If valor_x < 0 Then
                    valor_x = 0
                End If
                saidatrain(g, coluna_tendencia) = valor_x
                saidatrain(g, coluna_tendencia + 1) = Y


                Dim i As Integer
                i = 1
                ' Adds one ds2 row per period holding the fitted value rather than the cube value,
                ' so the chart draws each row's trend line; every row dimension column gets the
                ' whole slash-joined label.
                For j = 2 To ate + 1
                    Dim dr As DataRow
                    dr = ds2.NewRow
                    For Each valor In Split(nome_linha, ",")
                        dr(valor) = linha
                    Next

                    ' Gives the same intercept as computed above.
                    a0 = (IIf(IsDBNull(valor_r_t), 0, valor_r_t) - (a1 * soma_xx)) / n


                    Dim y1 As Double
                    ' i counts periods from 1, matching t in the fit; negative fitted values are
                    ' shown as zero.
                    y1 = (a1 * i) + a0


                    If y1 < 0 Then
                        y1 = 0
                    End If
                    i = i + 1


                    dr(nome_coluna) = saida(1, j)
                    dr(nome_fato) = Trim(y1)

                    ds2.Rows.Add(dr)
                Next

                Dim Diff As Object
                ' Diff is the row's mean per period, Σy / n, turned positive when the total is
                ' negative; the zero terms do not change it. Example: a total of 100 over 4
                ' periods gives 25.
                Diff = ((((valor_r_t - (0 * soma_xx)) / n)) + (0 * ((n + 1))))
                If (Diff < 0 And valor_r_t < 0) Then
                    Diff = Diff * -1
                End If
                Dim dr2 As DataRow
                dr2 = ds2.NewRow


                For Each valor In Split(nome_linha, ",")
                    dr2(valor) = linha
                Next
                ' The forecast point gets its own period label so the chart places it after the
                ' real periods; the period column is added as String above, which leads to the
                ' translated label.
                If ds2.Columns(nome_coluna).DataType.ToString = "System.Double" Then
                    dr2(nome_coluna) = "99"
                Else
                    dr2(nome_coluna) = acha_idioma("Previsão", Nothing, 0)
                End If

                dr2(nome_fato) = Y

                ds2.Rows.Add(dr2)
                'Calculo do potencial

                Dim potencial As Object

                ' For a non-negative total the potential is the larger of mean and forecast; in
                ' the example, max(25, 50) = 50.
                potencial = Diff

                If (potencial < Y And valor_r_t >= 0) Then
                    potencial = Y
                End If
                Dim indice As Object
                Dim percentual_indice As Double
                indice = saida(g, 1)
                ' The comparative index is the slope rounded to a whole number, the change per
                ' period in fact units: 10 in the example.
                indice = Math.Round(a1)


                Valor_R_Total = Valor_R_Total + potencial
                Previao_R_Total = Previao_R_Total + Y
                ' Share of the grand total: a row total of 100 against soma_x = 400 gives 25
                ' percent. indice_t, Valor_R_Total and Previao_R_Total add up the same figures
                ' over all rows.
                indice_t = indice_t + (valor_r_t / soma_x * 100)

                percentual_indice = FormatNumber(valor_r_t / soma_x * 100, , , , )
                TotalPorcentagem += percentual_indice

                Dim row_treinamento As DataRow = treinamento.NewRow
                row_treinamento("campo") = linha
                row_treinamento("indice") = FormatNumber(indice, 2, , , )
                row_treinamento("previsao") = FormatNumber(Y, 2, , , )
                row_treinamento("percentual") = FormatNumber(percentual_indice, 2, , , )
                row_treinamento("potencial") = FormatNumber(potencial, 2, , , )
                treinamento.Rows.Add(row_treinamento)

            Next
            ' Clearing the columns first lets a rerun bind the new table without columns left from
            ' the last run.
            grid1.Columns.Clear()
            grid1.DataSource = treinamento
            grid1.Refresh()

            ' Runs once per row dimension, setting header Campo and width 200 on columns from
            ' index 0; the four result columns get their translated headers right after, so those
            ' headers prevail.
            For x = 0 To UBound(Split(nome_linha, ","))

                grid1.Columns(x).HeaderText = "Campo"
                grid1.Columns(x).Width = 200
            Next
            grid1.Columns("indice").HeaderText = acha_idioma("Indice Comparativo (em ptos)", Nothing, 0)
            grid1.Columns("previsao").HeaderText = acha_idioma("Previsão", Nothing, 0)
            grid1.Columns("percentual").HeaderText = acha_idioma("Percentual(%)", Nothing, 0)
            grid1.Columns("potencial").HeaderText = acha_idioma("Potencial", Nothing, 0)


            Dim tamanho As Integer = 0

            ' Sizes the grid to the sum of its column widths plus 100, but no wider than the form
            ' less 50.
            For ccampo As Integer = 0 To grid1.Columns.Count - 1
                tamanho = tamanho + grid1.Columns(ccampo).Width
            Next

            grid1.Width = tamanho + 100
            If grid1.Width > Me.Width - 50 Then
                grid1.Width = Me.Width - 50
            End If

            grid1.ScrollBars = ScrollBars.Both
            grid1.Controls(0).Enabled = True
            grid1.Controls(1).Enabled = True

            ' Applies the red-negatives colouring to the newly bound rows.
            Call pintagrid()
            Chart1.SeriesTemplate.View = New LineSeriesView
            CType(Chart1.SeriesTemplate.View, LineSeriesView).MarkerVisibility = DevExpress.Utils.DefaultBoolean.True

            ' Removing before adding keeps a single handler when loadx runs again after a
            ' drill-down, so one hover shows one tooltip.
            RemoveHandler Chart1.ObjectHotTracked, AddressOf Chart1_ObjectHotTracked
            AddHandler Chart1.ObjectHotTracked, AddressOf Chart1_ObjectHotTracked

            Chart1.SeriesTemplate.Label.Visible = False
            Chart1.AutoBindingSettingsEnabled = True
            Chart1.Width = Me.Width - 150


            ' Detaching the old data source and series before the members change lets the chart
            ' rebuild its series from ds2 alone.
            Chart1.DataSource = Nothing

            Chart1.Series.Clear()
            Chart1.SeriesTemplate.ValueDataMembers.Clear()


            ' The argument comes from the column before the last in ds2 (the period), one series is
            ' made per value of the first column, and the value comes from the last column, which is the fact.
            Chart1.SeriesTemplate.ArgumentDataMember = ds2.Columns.Item(ds2.Columns.Count - 2).Caption
            Chart1.SeriesDataMember = ds2.Columns.Item(0).Caption


            Chart1.SeriesTemplate.ValueDataMembers.AddRange(New String() {ds2.Columns.Item(ds2.Columns.Count - 1).Caption})
            Chart1.DataSource = ds2

            Chart1.RefreshData()

            Chart1.Visible = True
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' On hover over a point, shows a SuperToolTip at the mouse position whose text is the series
    ''' name only when the chart has more than one series; moving off any point hides the hint.
    ''' </summary>
    Private Sub Chart1_ObjectHotTracked(sender As Object, e As HotTrackEventArgs)
        If e.HitInfo.SeriesPoint IsNot Nothing Then
            Dim args = New DevExpress.Utils.ToolTipControllerShowEventArgs()
            Dim toolTipSuper = New DevExpress.Utils.SuperToolTip()
            'Cria um SuperToolTip

            ' Insere um ToolTipItem dentro de um SuperToolTip
            Dim serie As DevExpress.XtraCharts.Series = e.HitInfo.Series
            Dim total As Long
            total = 0
            For Each ponto As DevExpress.XtraCharts.SeriesPoint In serie.Points
                total += ponto.Values(0)
            Next
            Dim toolTipItem2 = New DevExpress.Utils.ToolTipItem()

            If CType(sender, ChartControl).Series.Count > 1 Then
                toolTipItem2.Text = e.HitInfo.Series.ToString()

            End If
            toolTipSuper.Items.Add(toolTipItem2)

            args.SuperTip = toolTipSuper
            'Alterar o tipo do objeto que se mostrará no tooltip.
            args.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip
            ToolTipController1.ShowHint(args, System.Windows.Forms.Control.MousePosition)
        Else
            ToolTipController1.HideHint()
        End If
    End Sub
    ''' <summary>
    ''' Backs out the last drill-down if form_campos still holds a chosen dimension; otherwise it
    ''' just closes the form.
    ''' </summary>
    Private Sub SairToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        If form_campos.selecionados <> "" Then
            Dim ftmp As New Form_ccubex
            Dim dcube1 As AxCCubeX4.AxContourCubeX
            dcube1 = CType(tabp.Controls("form_ccubex"), Form_ccubex).dcube1
            Try
                ' Undoes a drill-down by moving the chosen dimension out of the view and resetting
                ' the filter on each row dimension in label3. Then it reloads, and any failure
                ' closes the form.
                dcube1.Cube.Dims(form_campos.selecionados).MoveTo(CCubeX4.TxDimAxis.xda_outside, -1)
                form_campos.selecionados = ""

                Dim Filter As CCubeX4.IDimsFilter = dcube1.Cube.DimensionsFilter
                For Each dimensao As String In Split(label3, ",")
                    Filter.FilterAll(dimensao, CCubeX4.TxFilterOperation.xfo_Reset)
                Next
                Filter.Apply()
                label3 = ""

                Call loadx()
            Catch ex As Exception
                Me.Close()
            End Try
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Clicking a cell whose column header maps through acha_idioma to Detalhes drills down on that
    ''' row.
    ''' </summary>
    Private Sub Grid1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid1.CellContentClick
        If acha_idioma(grid1.Columns(e.ColumnIndex).HeaderText, Nothing, 2) = "Detalhes" Then
            Dim coluna As String
            coluna = CType(grid1.Rows.Item(e.RowIndex).Cells.Item("campo"), DataGridViewTextBoxCell).Value
            ' form_campos is shown modally, so selecionados is read only after the user closes it.
            form_campos.ShowDialog()
            If form_campos.selecionados <> "" Then
                Dim ftmp As New Form_ccubex
                Dim dcube1 As AxCCubeX4.AxContourCubeX
                dcube1 = CType(tabp.Controls("form_ccubex"), Form_ccubex).dcube1

                ' Drill-down moves the chosen dimension onto the vertical axis, then filters each
                ' current row dimension to its part of the clicked value ("a/b" for "d1,d2").
                dcube1.Cube.Dims(form_campos.selecionados).MoveTo(CCubeX4.TxDimAxis.xda_vertical, -1)
                ' nome_linha still comes from the last loadx, before the new dimension counts, so
                ' label3 lists exactly the dimensions whose values are in the clicked label; the
                ' Sair handler resets these.
                label3 = nome_linha
                ' Part k of the slash-split label filters dimension k; a label with fewer parts
                ' than dimensions throws, which the outer handler reports before leaving without a
                ' reload.
                Dim valores() As String = Split(grid1.Rows(e.RowIndex).Cells(0).Value, "/")
                Dim dimensoes() As String = Split(label3, ",")
                Try
                    With dcube1.Cube
                        For k = 0 To UBound(dimensoes)
                            Dim dimensao As String = dimensoes(k)
                            Dim valor As String = valores(k)
                            ' Each dimension is first set with FilterAll and then given the single
                            ' value taken from the label.
                            .Dims(dimensao).Filter(CCubeX4.TxFilterOperation.xfo_FilterAll)
                            Try
                                If IsDate(valor) = True Then
                                    Dim tValor As Date
                                    tValor = CType(valor, Date)
                                    ' Taking the date part drops the time of day.
                                    tValor = tValor.Date
                                    .Dims(dimensao).FilterValue(tValor, False)
                                Else
                                    .Dims(dimensao).FilterValue(Trim(valor), False)
                                End If
                            Catch ex As Exception
                                Throw
                            End Try
                        Next

                        ' Applies all the dimension filters together before the reload.
                        .DimensionsFilter.Apply()
                    End With
                Catch ex As Exception
                    MessageBox.Show("Não foi possivel filtrar o conteúdo", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                Call loadx()
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Flips the option, saves it under the cube's name so the next loadx reads it back, and
    ''' repaints the rows.
    ''' </summary>
    Private Sub NegativoEmVermelhoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NegativoEmVermelhoToolStripMenuItem.Click
        Dim ftmp As New Form_ccubex
        Dim dcube1 As AxCCubeX4.AxContourCubeX
        dcube1 = CType(tabp.Controls("form_ccubex"), Form_ccubex).dcube1

        NegativoEmVermelhoToolStripMenuItem.Checked = Not NegativoEmVermelhoToolStripMenuItem.Checked
        INIWrite(vpath, dcube1.Name, "nangulo", NegativoEmVermelhoToolStripMenuItem.Checked, False)

        pintagrid()
    End Sub

    ''' <summary>
    ''' Only rows with a negative index change colour, red when the option is on and white when off;
    ''' other rows keep their colour.
    ''' </summary>
    Sub pintagrid()
        For Each Row As DataGridViewRow In Me.grid1.Rows
            If Row.Cells("indice").Value < 0 Then
                If NegativoEmVermelhoToolStripMenuItem.Checked = True Then
                    Row.DefaultCellStyle.BackColor = System.Drawing.Color.Red
                Else
                    Row.DefaultCellStyle.BackColor = System.Drawing.Color.White
                End If

            End If
        Next
    End Sub
End Class
