Imports System.IO
Imports DevExpress.XtraCharts
Public Class fzoomg
    Dim vPath As String = "" 'caminho padrão do projeto
    Dim dt As DataTable
    Dim soma As Double = 0
    Private Sub fzoomg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim vpathf = form1.vpathf(0)
        ' The chart name also becomes the export file name.
        ChartControl1.Name = vgauge 'variável que é carregado no bind_chart antes de chamar esse form
        ' The tab index is zero-based but folders are one-based: index 0 uses "Tabpage1".
        Dim Vtabnome As String = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1) 'caminho padrão é a posição do tab atual
        Try
            ' A positive result from acha_tabn replaces the index-based folder; any failure keeps
            ' it.
            Dim x As Integer = Trim(form1.acha_tabn(tabp.Text)) 'vê se é uma tab feita por método.. pela propriedade tabpagetitle
            If x > 0 Then Vtabnome = "Tabpage" & Trim(x)
        Catch ex As Exception

        End Try
        ' The page-specific layout is used only when "modelo" is "novo" and that page's XML
        ' exists; otherwise the shared template is loaded, when it exists.
        If Trim(INI.INIRead(vpathf, vgauge, "modelo", "")) = "novo" And File.Exists(Application.StartupPath & "\" & pasta & "\ini\" & Vtabnome & "\" & vgauge & ".xml") Then 'não é para ler do template, usar o que está em cada página
            ChartControl1.LoadFromFile(Application.StartupPath & "\" & pasta & "\ini\" & Vtabnome & "\" & vgauge & ".xml")
        ElseIf File.Exists(Application.StartupPath & "\" & pasta & "\Templates\" & vgauge & ".xml") Then
            ChartControl1.LoadFromFile(Application.StartupPath & "\" & pasta & "\Templates\" & vgauge & ".xml")
        End If

        form1.load_chart(form1.gaugexch, ChartControl1, True, "", "", "", "", "", "", "")
        ChartControl1.Left = 100
        ChartControl1.Top = 100
        ' 100 pixels of margin on each side, e.g. a width of 1057 gives a chart 857 wide.
        ChartControl1.Width = Me.Width - 200
        ChartControl1.Height = Me.Height - 200
        ' Maximizing raises Resize, which reapplies the same margins.
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub fzoomg_Resize(sender As Object, e As EventArgs) Handles Me.Resize 'ao esticar a janela
        ChartControl1.Width = Me.Width - 200
        ChartControl1.Height = Me.Height - 200
    End Sub
    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub
    Private Sub ChartControl1_BoundDataChanged(sender As Object, e As EventArgs) Handles ChartControl1.BoundDataChanged
        ' Bindings before Load renames the chart are skipped, because the chart name is the INI
        ' section for every setting read below.
        If ChartControl1.Name = "ChartControl1" Then Exit Sub
        Dim vpathf = form1.vpathf(0)
        vPath = vpathf
        Try
            If ChartControl1.Series.Count > 0 Then 'é maior que 0s0 depois do dataBind
                Dim vpainel As Boolean = False 'dois pontos geram diferença na soma porque não das pros pontos da previsão o xval de saida. a previsão fica com o xvaldo ultimo da serie. ampliando mais o gráfico poderia até chegar junto, mas vai pegar pontos que não tem dadod e irá fechar em 0
                If Trim(INI.INIRead(vpathf, ChartControl1.Name, "paineis", "")) = "sim" Then vpainel = True

                Try
                    ' Panes are cleared on every bind so rebinding does not pile up panes.
                    ' Diagrams without panes throw here, and that is ignored.
                    TryCast(TryCast(ChartControl1.Diagram, XYDiagram2D), XYDiagram).Panes.Clear() 'paineis opçao 1 individualizar. se a new == novo id e load será do template, só preciso loopar ateRowcount e excluir dele o id par nao sobrepor o template. É melhor salvar em arquivo? como será que a ordem do datatable se comporta?
                Catch ex As Exception

                End Try
                If vpainel = True And ChartControl1.Diagram.ToString = "(XYDiagram)" Then
                    With TryCast(ChartControl1.Diagram, XYDiagram)
                        .Panes.Clear() 'para nao dar pane duplicada
                        ' The loop starts at 1, so series 0 stays in the default pane. Each later
                        ' series gets a pane of its own, as in the tab's chart.
                        For ii As Integer = 1 To ChartControl1.Series.Count - 1
                            Dim pane2 As New XYDiagramPane("The Pane's Name")
                            If .Panes.Count < ii Then .Panes.Add(pane2)
                            TryCast(ChartControl1.Series(ii).View, XYDiagramSeriesViewBase).Pane = pane2 'só da prblema duplicando quando são menos de dois séries.. se der problema no reload.. é pq alguma serie não tem pane. O xydiagram pane não serve
                        Next
                    End With
                End If

                If ChartControl1.Series.Count = 1 Then 'mudar padrão de exibição
                    Dim tiposérie As String = INI.INIRead(vpathf, ChartControl1.Name, "tipo", "")
                    ChartControl1.SeriesTemplate.ChangeView(Val(tiposérie)) 'o val nao dava tab então precisou fazer o enum
                    ' This overrides the numeric view set just above with the enum name, ignoring
                    ' case. An empty "tipo" makes Parse throw, and the outer Catch then skips the
                    ' rest silently.
                    ChartControl1.SeriesTemplate.ChangeView(CType([Enum].Parse(GetType(ViewType), INI.INIRead(vpathf, ChartControl1.Name, "tipo", ""), True), ViewType)) 'pra varias series tem de dar addrange no add. padrão. Usar Var integer da entidade dentro do loop series_added?
                    'max value change serie bug força o drop
                    ChartControl1.Series(0).ChangeView(CType([Enum].Parse(GetType(ViewType), INI.INIRead(vpathf, ChartControl1.Name, "tipo", ""), True), ViewType))
                Else
                    Dim primeirotipo As String = ""
                    ' Key per series: series 1 reads "tipo", series 2 "tipo1", series 3 "tipo2". A
                    ' missing key falls back to the first series' type.
                    For ii As Integer = 1 To ChartControl1.Series.Count
                        Dim sufixo As String = Trim(ii - 1) ' pra tipo0, tipo1.. 
                        If ii = 1 Then sufixo = "" ' se for serie 1 é tipo padrão, 2 em diante tipo0,1,..
                        Dim lertipo As String = Trim(INI.INIRead(vpathf, ChartControl1.Name, "tipo" & sufixo, "")) 'sufixo pra varias series
                        If ii = 1 Then primeirotipo = lertipo 'grava tipo 1 pra se nao achar nenhum tipo(buraco do ini), pegar este tipo
                        If Trim(lertipo) = "" Then lertipo = primeirotipo
                        Try 'se index < tipos.index
                            If Trim(lertipo) <> "" Then ChartControl1.Series(ii - 1).ChangeView(CType([Enum].Parse(GetType(ViewType), lertipo, True), ViewType))     'maxvalue GRAVAR todas as séries..pode ser equal size, mas já usei o maxvalue,mudar o tipo não muda o valor do maxvalue
                        Catch ex As Exception
                            MessageBox.Show(Form.ActiveForm, ex.Message)
                        End Try
                    Next
                End If
            End If

        Catch ex As Exception

        End Try


    End Sub
    Private Sub ChartControl1_CustomDrawSeries(sender As Object, e As CustomDrawSeriesEventArgs) Handles ChartControl1.CustomDrawSeries
        Dim LegendText As String = e.LegendText
        Dim lercor As String = INI.INIRead(vPath, ChartControl1.Name & "_" & LegendText, "color", "")
        If Trim(lercor) <> "" Then
            ' The value is tried as hex with "#" prepended; if that throws, it is taken as a color
            ' name.
            Try 'condicao else padrão ira ocorrer quando a cor for um nome e não um valor hexadecimal
                e.SeriesDrawOptions.Color = Drawing.ColorTranslator.FromHtml("#" & lercor) 'cor mudar cor fonte 
                e.LegendDrawOptions.Color = Drawing.ColorTranslator.FromHtml("#" & lercor)
            Catch ex As Exception
                e.SeriesDrawOptions.Color = Drawing.Color.FromName(lercor) 'cor mudar cor fonte 
                e.LegendDrawOptions.Color = Drawing.Color.FromName(lercor)
            End Try
            Try
                ' The cast fails for views that are not bars, so only bar options get a solid
                ' fill.
                CType(e.SeriesDrawOptions, BarDrawOptions).FillStyle.FillMode = DevExpress.XtraCharts.FillMode.Solid 'setar tudo pra view solid
                CType(e.LegendDrawOptions, BarDrawOptions).FillStyle.FillMode = DevExpress.XtraCharts.FillMode.Solid ' setar tudo pra view solid
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub ChartControl1_CustomDrawSeriesPoint(sender As Object, e As CustomDrawSeriesPointEventArgs) Handles ChartControl1.CustomDrawSeriesPoint
        Try
            ' Label settings come from layout.ini in the current tab's folder.
            Dim vpathf As String = pastaprojeto & "\" & pasta & "\ini\Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1) & "\layout.ini" 'onde está o arquivo ini? é o template?nome ao final do tabname
            Dim total As Double = 0 'pies 1 serie 2 ou 1 point
            ' The total adds Values(0) of every point in every series and is recomputed for each
            ' point drawn.
            For index As Integer = 0 To ChartControl1.Series.Count - 1 'percorre todas as séries pois se tiver mais de uma a porcentagem é individual na serie só. Se colocar sempre na 1 serie o total de pontos ira ultrapassar uma barra simples por ser porcentagem box
                Dim xseries As New DevExpress.XtraCharts.Series() 'create
                xseries = ChartControl1.Series(index)
                For Each p As SeriesPoint In xseries.Points
                    total = total + p.Values(0) 'oncustompaint_score o total seria sempre o mesmo em cada point? só um valor
                Next
            Next
            If Trim(INI.INIRead(vpathf, ChartControl1.Name, "porcentagem", "")) = "s" Then
                If Trim(INI.INIRead(vpathf, ChartControl1.Name, "showvalue", "")) <> "s" Then
                    ' Percentage is label / total * 100 with two decimals, e.g. 25 of 200 gives
                    ' 12.50. A label that is not numeric throws and ends up in the message box.
                    e.LabelText = " (" & FormatNumber((CType(e.LabelText, Double) / total) * 100, 2) & "%)"
                Else
                    ' Optional "R$ " prefix, the value with two decimals when "showmilhares" is
                    ' "s", then the percentage.
                    e.LabelText = IIf(Trim(INI.INIRead(vpathf, ChartControl1.Name, "showcifrao", "")) = "s", "R$ ", "") & IIf(Trim(INI.INIRead(vpathf, ChartControl1.Name, "showmilhares", "")) = "s", FormatNumber(e.LabelText, 2), e.LabelText) & " (" & FormatNumber((CType(e.LabelText, Double) / total) * 100, 2) & "%)"
                End If
            Else
                If Trim(INI.INIRead(vpathf, ChartControl1.Name, "showvalue", "")) <> "s" Then
                    e.LabelText = "" 'não exibir valor e showdata
                Else
                    If Trim(INI.INIRead(vpathf, ChartControl1.Name, "showmilhares", "")) = "s" Then
                        Try 'na mudança de template não precisa ultrapassar esse ponto
                            If IsNumeric(e.LabelText) Then e.LabelText = FormatNumber(e.LabelText, 2)
                        Catch ex As Exception

                        End Try
                    End If
                    If Trim(INI.INIRead(vpathf, ChartControl1.Name, "showcifrao", "")) = "s" Then e.LabelText = "R$ " & e.LabelText

                End If
            End If
            ' The color key is the point's argument with one series, or the series name with
            ' several, in section "<chart name>_<key>".
            Dim paramlinha As String = e.SeriesPoint.Argument  'se uma serie cada linha é um argumento. se duas ou mais, cada dado é um argumento
            If ChartControl1.Series.Count > 1 Then paramlinha = CType(e, CustomDrawSeriesEventArgsBase).Series.ToString()
            Dim vcor As String = INI.INIRead(vpathf, ChartControl1.Name & "_" & paramlinha, "color", "")
            If Trim(vcor) <> "" Then
                Try
                    e.SeriesDrawOptions.Color = Drawing.ColorTranslator.FromHtml("#" & vcor)  'cor mudar cor fonte 
                    e.LegendDrawOptions.Color = Drawing.ColorTranslator.FromHtml("#" & vcor)
                Catch ex As Exception
                    e.SeriesDrawOptions.Color = Drawing.Color.FromName(vcor)  'cor mudar cor fonte 
                    e.LegendDrawOptions.Color = Drawing.Color.FromName(vcor)
                End Try
                Try
                    CType(e.SeriesDrawOptions, BarDrawOptions).FillStyle.FillMode = DevExpress.XtraCharts.FillMode.Solid 'setar tudo pra view solid
                    CType(e.LegendDrawOptions, BarDrawOptions).FillStyle.FillMode = DevExpress.XtraCharts.FillMode.Solid ' setar tudo pra view solid
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
    End Sub

    Private Sub ExportarGráficoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarGráficoToolStripMenuItem.Click
        Dim vdestino As String
        Dim dialog As New FolderBrowserDialog With {.Description = "Selecione um caminho para exportar"}
        dialog.ShowDialog()
        vdestino = dialog.SelectedPath
        ' Cancelling the dialog leaves the path empty, and nothing is exported.
        If Trim(vdestino) = "" Then Exit Sub
        ChartControl1.ExportToImage(vdestino & "\" & ChartControl1.Name & ".bmp", Drawing.Imaging.ImageFormat.Bmp)
        ' Process.Start opens the bitmap with its associated program.
        If MessageBox.Show(Form.ActiveForm, "Gráfico exportado para: " & vdestino & "\" & ChartControl1.Name & ".bmp .Deseja abrir agora?", projeto, MessageBoxButtons.YesNo) = DialogResult.Yes Then Process.Start(vdestino & "\" & ChartControl1.Name & ".bmp")
    End Sub
End Class
