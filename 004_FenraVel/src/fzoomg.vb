' Applies per-chart display settings read from INI files to a DevExpress chart shown in its own
' window, and can export that chart as a bitmap. When the bound data changes, the series view
' types and optional extra panes are set from the INI section named after the chart. The
' custom-draw handlers then use the same settings to format point labels and colour series,
' legends and points. Since the chart's Name is the section key, it must be changed from the
' designer default before data arrives. CustomDrawSeries uses the path stored by BoundDataChanged,
' while point drawing builds its own path from the tab page selected in nform.
Imports DevExpress.XtraCharts

Public Class fzoomg
    ''' <summary>
    ''' Set only in BoundDataChanged; until that handler gets past its name check, CustomDrawSeries
    ''' looks up colours with an empty path.
    ''' </summary>
    Dim vPath As String = ""
    Dim dt As DataTable
    Dim soma As Double = 0
    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ChartControl1_BoundDataChanged(sender As Object, e As EventArgs) Handles ChartControl1.BoundDataChanged
        ' The designer default name means no INI section has been assigned yet, so no settings are
        ' applied.
        If ChartControl1.Name = "ChartControl1" Then
            Exit Sub
        End If
        vPath = vpathf(0)

        Try
            If ChartControl1.Series.Count > 0 Then

                Dim vPaineis As Boolean = False
                If Trim(INIRead(vPath, ChartControl1.Name, "paineis", "", False, False)) = "sim" Then
                    vPaineis = True
                End If

                Try
                    ' A diagram that is not an XYDiagram makes the cast throw; the empty catch
                    ' lets the layout carry on.
                    CType(ChartControl1.Diagram, XYDiagram).Panes.Clear() ' nem sempre funciona
                Catch ex As Exception

                End Try

                ' Panes are built only for an XY diagram; other diagram types skip this block.
                If vPaineis And ChartControl1.Diagram.ToString = "(XYDiagram)" Then
                    With CType(ChartControl1.Diagram, XYDiagram)
                        'Painel
                        .Panes.Clear()
                        ' Starting at 1 leaves the first series in the default pane. Each later
                        ' series gets a pane of its own, as in the tab's chart.
                        For Ic = 1 To ChartControl1.Series.Count - 1 ' paineis
                            Dim pane As New XYDiagramPane("The Pane's Name")
                            ' Panes were just cleared, so the count is always one below Ic here
                            ' and each series gets a new pane; with three series, Ic 1 and Ic 2
                            ' each add a pane, giving three panes counting the default.
                            If .Panes.Count < Ic Then
                                .Panes.Add(pane)
                            End If
                            CType(ChartControl1.Series(Ic).View, XYDiagramSeriesViewBase).Pane = pane
                        Next
                    End With
                End If
                ' A lone series takes its type from the key "tipo", which is applied to the
                ' template and to the series itself.
                If ChartControl1.Series.Count = 1 Then
                    Dim vtipo As String = INIRead(vPath, ChartControl1.Name, "tipo", "", False, False)
                    ChartControl1.SeriesTemplate.ChangeView(Val(vtipo))
                    ChartControl1.SeriesTemplate.ChangeView(CType([Enum].Parse(GetType(ViewType), INIRead(vPath, ChartControl1.Name, "tipo", "", False, False), True), ViewType))
                    ChartControl1.Series(0).ChangeView(CType([Enum].Parse(GetType(ViewType), INIRead(vPath, ChartControl1.Name, "tipo", "", False, False), True), ViewType))
                Else

                    Dim vTpChart0 As String = ""
                    ' Series index ic-1 maps to key "tipo" for the first series and to "tipo1",
                    ' "tipo2", and so on for the next ones.
                    For ic = 1 To ChartControl1.Series.Count ' graficos
                        Dim vsfx As String = Trim(CStr(ic - 1))
                        If ic = 1 Then
                            vsfx = ""
                        End If
                        Dim vTemp As String = "tipo" & vsfx
                        Dim vTpChart As String = Trim(INIRead(vPath, ChartControl1.Name, vTemp, "", False, False))
                        If ic = 1 Then
                            vTpChart0 = vTpChart
                        End If
                        ' A series with no type of its own reuses the first series' type.
                        If Trim(vTpChart) = "" Then
                            vTpChart = vTpChart0
                        End If
                        Try

                            If Trim(vTpChart) <> "" Then
                                ChartControl1.Series(ic - 1).ChangeView(CType([Enum].Parse(GetType(ViewType), vTpChart, True), ViewType))
                            End If
                        Catch ex As Exception
                            ' A bad type name shows its message and the loop moves on, so the
                            ' other series still change.
                            MessageBox.Show(Form.ActiveForm, ex.Message)
                        End Try
                    Next

                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ChartControl1_CustomDrawSeries(sender As Object, e As DevExpress.XtraCharts.CustomDrawSeriesEventArgs) Handles ChartControl1.CustomDrawSeries
        Dim vLegenda As String = e.LegendText
        ' Colours are looked up in a section named chart name, underscore, legend text; each
        ' series therefore has its own entry.
        Dim vcorS As String = INIRead(vPath, ChartControl1.Name & "_" & vLegenda, "color", "", False, False)
        If Trim(vcorS) <> "" Then
            Try
                ' The value is first read as hex without the leading #; if that fails, it is tried
                ' as a named colour such as Red.
                e.SeriesDrawOptions.Color = System.Drawing.ColorTranslator.FromHtml("#" & vcorS)
                e.LegendDrawOptions.Color = System.Drawing.ColorTranslator.FromHtml("#" & vcorS)
            Catch ex As Exception
                e.SeriesDrawOptions.Color = Color.FromName(vcorS)
                e.LegendDrawOptions.Color = Color.FromName(vcorS)

            End Try
            Try
                ' Only bar views use BarDrawOptions; for other views the cast throws and is
                ' ignored, so only the colour changes.
                CType(e.SeriesDrawOptions, BarDrawOptions).FillStyle.FillMode = FillMode.Solid
                CType(e.LegendDrawOptions, BarDrawOptions).FillStyle.FillMode = FillMode.Solid
            Catch ex As Exception

            End Try


        End If

    End Sub

    Private Sub ChartControl1_CustomDrawSeriesPoint(sender As Object, e As CustomDrawSeriesPointEventArgs) Handles ChartControl1.CustomDrawSeriesPoint
        Try
            ' The path is rebuilt from the tab page selected in nform (1-based folder) on every
            ' point, instead of using the vPath field.
            Dim vpath As String = pastaprojeto & "\" & pasta & "\ini\Tabpage" & Trim(nform.TabControl1.SelectedTabPageIndex + 1) & "\layout.ini"

            Dim t_porcent As Double = 0
            ' The total sums the first value of every point in all series. Percentages are shares
            ' of this grand total, not of each point's own series.
            For i = 0 To ChartControl1.Series.Count - 1
                Dim p1 As New Series
                p1 = ChartControl1.Series(i)
                For Each p As SeriesPoint In p1.Points
                    t_porcent += p.Values(0)
                Next
            Next
            ' With percentages on, a point labelled 30 out of a total of 120 shows " (25.00%)".
            ' When showvalue is "s" as well, the value is also shown before it, with "R$ " and two
            ' decimals when those options are set.
            If Trim(INIRead(vpath, ChartControl1.Name, "porcentagem", "", False, False)) = "s" Then
                If Trim(INIRead(vpath, ChartControl1.Name, "showvalue", "", False, False)) <> "s" Then
                    ' CDbl throws on non-numeric label text, and the outer catch then shows the
                    ' error.
                    e.LabelText = " (" & FormatNumber(CDbl(e.LabelText) / t_porcent * 100, 2) & "%)"
                Else
                    e.LabelText = IIf(Trim(INIRead(vpath, ChartControl1.Name, "showcifrao", "", False, False)) = "s", "R$ ", "") & IIf(Trim(INIRead(vpath, ChartControl1.Name, "showmilhares", "", False, False)) = "s", FormatNumber(e.LabelText, 2), e.LabelText) & " (" & FormatNumber(CDbl(e.LabelText) / t_porcent * 100, 2) & "%)"
                End If
            ElseIf Trim(INIRead(vpath, ChartControl1.Name, "showvalue", "", False, False)) <> "s" Then
                ' With neither percentages nor values enabled, labels are blanked.
                e.LabelText = ""
            Else
                If Trim(INIRead(vpath, ChartControl1.Name, "showmilhares", "", False, False)) = "s" Then
                    Try
                        If IsNumeric(e.LabelText) Then
                            e.LabelText = FormatNumber(e.LabelText, 2)
                        End If
                    Catch ex As Exception
                    End Try
                End If
                If Trim(INIRead(vpath, ChartControl1.Name, "showcifrao", "", False, False)) = "s" Then
                    e.LabelText = "R$ " & e.LabelText
                End If
            End If
            Dim vLegenda As String = e.SeriesPoint.Argument
            ' With one series, colours are keyed by each point's argument, so every slice or bar
            ' can differ; with several series, all points of a series share one colour.
            If ChartControl1.Series.Count > 1 Then
                vLegenda = e.Series.ToString
            End If
            Dim vcorS As String = INIRead(vpath, ChartControl1.Name & "_" & vLegenda, "color", "", False, False)


            If Trim(vcorS) <> "" Then
                Try
                    e.SeriesDrawOptions.Color = System.Drawing.ColorTranslator.FromHtml("#" & vcorS)
                    e.LegendDrawOptions.Color = System.Drawing.ColorTranslator.FromHtml("#" & vcorS)
                Catch ex As Exception
                    e.SeriesDrawOptions.Color = Color.FromName(vcorS)
                    e.LegendDrawOptions.Color = Color.FromName(vcorS)

                End Try
                Try
                    CType(e.SeriesDrawOptions, BarDrawOptions).FillStyle.FillMode = FillMode.Solid
                    CType(e.LegendDrawOptions, BarDrawOptions).FillStyle.FillMode = FillMode.Solid
                Catch ex As Exception

                End Try

            End If
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
    End Sub

    Private Sub ExportarGráficoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarGráficoToolStripMenuItem.Click
        Dim FolderBrowserDialog1 As FolderBrowserDialog = New FolderBrowserDialog With {
        .Description = "Selecione um caminho para exportar"
         }
        FolderBrowserDialog1.ShowDialog()
        ' Cancelling the dialog leaves the path empty, so nothing is exported.
        Dim vcaminho As String = FolderBrowserDialog1.SelectedPath
        If Trim(vcaminho) <> "" Then
            ChartControl1.ExportToImage(vcaminho & "\" & ChartControl1.Name & ".bmp", System.Drawing.Imaging.ImageFormat.Bmp)
            If MessageBox.Show(Form.ActiveForm, "Gráfico exportado para: " & vcaminho & "\" & ChartControl1.Name & ".bmp .Deseja abrir agora?", projeto, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' Opens the file with the default program registered for .bmp.
                Diagnostics.Process.Start(vcaminho & "\" & ChartControl1.Name & ".bmp")
            End If

        End If
    End Sub
End Class
