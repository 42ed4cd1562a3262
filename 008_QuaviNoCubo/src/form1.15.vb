' Drives the behaviour of the form's DevExpress charts from INI settings and launches external
' pages and videos. On each data rebind and each draw, the chart handlers read per-chart keys to
' set which series are visible, how lines look, series and point colours, and how point labels
' show values and percentages. On hover, a handler shows a tooltip with the point's value and its
' share of the series, picks which drill menu items appear, and writes the hovered point into dtv
' as a marked row. The chart handlers share state through gaugexch (the chart handled last) and
' campos, and they build paths from pastaprojeto, pasta and the selected tab page. Helpers find a
' format line in a chart's _qdrill.ini file, and delete or copy INI files by name prefix.
Imports System.IO
Imports System.Text
Imports DevExpress.Utils
Imports DevExpress.XtraCharts

Partial Public Class form1
    Inherits System.Windows.Forms.Form

    Private Sub mExibirTelaInteira_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        tcheia(0)
    End Sub
    Sub tcheia(Optional ByVal n As Integer = 0)

    End Sub


    ''' <summary>
    ''' Returns the first line of ...\ini\Tabpage&lt;n&gt;\&lt;name&gt;_qdrill.ini whose first
    ''' ';'-separated field, trimmed, equals txt, or "" if the file is missing or nothing matches. n
    ''' is tabpn when given; otherwise it is the zero-based selected tab index plus one, so index 0
    ''' gives Tabpage1. A blank name falls back to the form's Tag. For example, txt "Total" returns
    ''' "Total;..." whole.
    ''' </summary>
    Function acha_formato(ByVal txt As String, ByVal tabpn As String, Optional ByVal name As String = "") As String
        Dim nl, arquivogrid As String
        Dim arquivo1 As StreamReader
        acha_formato = ""
        arquivogrid = ""
        Dim nome As String
        nome = name
        If Trim(nome) = "" Then nome = Me.Tag
        arquivogrid = pastaprojeto & "\" & pasta & "\ini\Tabpage" & IIf(Trim(tabpn) = "", Trim(CStr(TabControl1.SelectedTabPageIndex + 1)), tabpn) & "\" & nome & "_qdrill.ini"

        If File.Exists(arquivogrid) Then
            arquivo1 = New StreamReader(arquivogrid, Encoding.Default)
            While arquivo1.Peek <> -1
                nl = arquivo1.ReadLine
                ' A line with no ';' is compared as a whole, because Split then returns the entire
                ' line as element 0.
                If Trim(Split(nl, ";")(0)) = Trim(txt) Then
                    acha_formato = nl
                    ' The reader is closed here because Exit Function skips the Close after the
                    ' loop.
                    arquivo1.Close()
                    Exit Function
                End If
            End While
            arquivo1.Close()
        End If

    End Function
    Private Sub BIComSpedToolStripMenuItem_Click_1(sender As Object, e As EventArgs)
        Dim arquivo As String
        Dim proc As New Process

        ' Reads the target path from the "BISped" key of section projeto in spath, and falls back
        ' to a fixed web address when the key is blank.
        arquivo = INI.INIRead(spath, projeto, "BISped")
        If Trim(arquivo) <> "" Then
            proc.StartInfo.FileName = arquivo
        Else
            proc.StartInfo.FileName = "www.vendor.example/Quavino/BISped/BISped.html "
        End If
        proc.Start()
    End Sub

    ''' <summary>
    ''' Lowercases txt and keeps the trimmed text after its first colon; InStr returns 0 when there
    ''' is none, so Mid starts at 1 and keeps the whole string. "Ajuda: Grafico" and "Grafico" both
    ''' look up key "grafico" in section Videos of Configs\Videos.ini and start that value as a
    ''' process. Any failure, including an empty value, is shown in a message box.
    ''' </summary>
    Public Sub video(ByVal txt As String)
        Dim np As Integer
        Dim proc As New Process
        Dim nl As String
        Try

            txt = LCase(txt)
            np = InStr(txt, ":")

            nl = INI.INIRead(pastaprojeto & "\Configs\Videos.ini", "Videos", Trim(Mid(txt, np + 1)))
            proc.StartInfo.FileName = nl
            proc.Start()
        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The menu keys passed below are lowercased inside video before lookup, so "BI" is looked up
    ''' as "bi".
    ''' </summary>
    Private Sub GraficoToolStripMenuItem_Click(sender As Object, e As EventArgs)
        video("grafico")

    End Sub

    Private Sub BIToolStripMenuItem_Click(sender As Object, e As EventArgs)
        video("BI")

    End Sub

    Private Sub PlanilhaToolStripMenuItem_Click(sender As Object, e As EventArgs)
        video("Planilha")

    End Sub
    ''' <summary>
    ''' Runs only while emcarga is True. The chart is kept in gaugexch, and its vpath section
    ''' supplies "visiveis" (a '|' list of series names) and "tipo".
    ''' </summary>
    Private Sub chartC1_boundDataChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim nl As String
        Dim resultado() As String
        If emcarga = True Then
            gaugexch = DirectCast(sender, ChartControl)
            Try
                nl = INI.INIRead(vpath, gaugexch.Name, "visiveis")
                If Trim(nl) <> "" Then
                    ' With "Vendas|Metas", a series named Custos is hidden and Vendas stays shown.
                    ' The inner loop sets Visible False on each entry that does not match and
                    ' stops at the first match with True, so the end result is visible only if
                    ' some entry matches. A blank setting leaves visibility as it is.
                    resultado = Split(nl, "|")
                    For i = 0 To gaugexch.Series.Count - 1
                        For j = 0 To UBound(resultado)
                            If Trim(resultado(j)) = Trim(gaugexch.Series(i).Name) Then
                                gaugexch.Series(i).Visible = True
                                Exit For
                            Else
                                gaugexch.Series(i).Visible = False
                            End If
                        Next
                    Next
                End If
            Catch ex As Exception

            End Try

            ' For line or spline charts, every series gets thickness 3 and visible markers. The
            ' marker size is 3 when "nomarker" is exactly "True" and 10 otherwise. A view that is
            ' not a LineSeriesView throws on the cast, which is swallowed and ends the loop for
            ' the remaining series.
            If Trim(LCase(INI.INIRead(vpath, gaugexch.Name, "tipo"))) = "line" Or Trim(LCase(INI.INIRead(vpath, gaugexch.Name, "tipo"))) = "spline" Then
                Try
                    For Each s As Series In gaugexch.Series
                        DirectCast(s.View, LineSeriesView).LineStyle.Thickness = 3
                        DirectCast(s.View, LineSeriesView).LineMarkerOptions.Visible = True
                        If Trim(INI.INIRead(vpath, gaugexch.Name, "nomarker")) = "True" Then
                            DirectCast(DirectCast(s.View, LineSeriesView).LineMarkerOptions, SimpleMarker).Size = 3
                        Else
                            DirectCast(DirectCast(s.View, LineSeriesView).LineMarkerOptions, SimpleMarker).Size = 10
                        End If
                    Next
                Catch ex As Exception
                End Try
            End If

        End If

    End Sub
    ''' <summary>
    ''' Colours a whole series from key "color" in vpath section "&lt;chart name&gt;_&lt;legend
    ''' text&gt;", for example section "Grafico1_Vendas".
    ''' </summary>
    Private Sub ChartC1_customdraws(ByVal sender As Object, ByVal e As CustomDrawSeriesEventArgs)

        If Not e Is Nothing Then
            gaugexch = DirectCast(sender, ChartControl)
            Dim serie As String = e.LegendText
            Dim grupo As String
            grupo = INI.INIRead(vpath, gaugexch.Name & "_" & serie, "color")
            If Trim(grupo) <> "" Then
                Try
                    ' The value is first read as HTML hex with '#' added ("FF0000" gives red).
                    ' Only if that conversion throws is it taken as a colour name such as "Red".
                    e.SeriesDrawOptions.Color = System.Drawing.ColorTranslator.FromHtml("#" & grupo)
                    e.LegendDrawOptions.Color = System.Drawing.ColorTranslator.FromHtml("#" & grupo)

                Catch ex As Exception
                    e.SeriesDrawOptions.Color = System.Drawing.Color.FromName(grupo)
                    e.LegendDrawOptions.Color = System.Drawing.Color.FromName(grupo)
                End Try
                Try
                    ' Solid fill applies only when the draw options are bar options; for any other
                    ' view the cast throws and is ignored.
                    CType(CType(e.SeriesDrawOptions, DevExpress.XtraCharts.BarDrawOptions).FillStyle, DevExpress.XtraCharts.FillStyle2D).FillMode = DevExpress.XtraCharts.FillMode.Solid
                    CType(CType(e.LegendDrawOptions, DevExpress.XtraCharts.BarDrawOptions).FillStyle, DevExpress.XtraCharts.FillStyle2D).FillMode = DevExpress.XtraCharts.FillMode.Solid
                Catch ex As Exception
                End Try

            End If
        End If

    End Sub
    ''' <summary>
    ''' Formats each point label from layout.ini of the selected tab, then colours the point. A
    ''' chart with no Name takes tabp.Name so that its INI section can still be found.
    ''' </summary>
    Private Sub ChartC1_customdrawp(ByVal sender As Object, ByVal e As CustomDrawSeriesPointEventArgs)
        Dim inilayout As String
        Dim totaldraw As Double
        If Not e Is Nothing Then
            Try
                gaugexch = DirectCast(sender, ChartControl)
                If gaugexch.Name = "" Then gaugexch.Name = tabp.Name
                inilayout = pastaprojeto & "\" & pasta & "\ini\Tabpage" & Trim(CStr(TabControl1.SelectedTabPageIndex + 1)) & "\layout.ini"

                ' The total adds the first value of every point in all series, not just this
                ' point's series. Points 30 and 70 give 100, so a label "30" becomes " (30.00%)"
                ' when porcentagem is "s" and showvalue is not.
                totaldraw = 0
                Try
                    For z = 0 To gaugexch.Series.Count - 1
                        For Each sp As DevExpress.XtraCharts.SeriesPoint In gaugexch.Series(z).Points
                            totaldraw = totaldraw + sp.Values(0)
                        Next
                    Next

                Catch ex As Exception
                    MessageBox.Show(ActiveForm, acha_idioma("Erro draw_total chart: ") & ex.Message)
                End Try

                Try
                    If Trim(INI.INIRead(inilayout, gaugexch.Name, "porcentagem")) = "s" Then
                        If Trim(INI.INIRead(inilayout, gaugexch.Name, "showvalue")) <> "s" Then
                            If IsNumeric(e.LabelText) Then
                                e.LabelText = " (" & FormatNumber(CDbl(e.LabelText) / totaldraw * 100, 2) & "%)"
                            End If
                        Else
                            If IsNumeric(e.LabelText) Then
                                ' With showvalue "s", the label keeps the value in front of the
                                ' percentage. "R$ " is added when showcifrao is "s", and two
                                ' decimals are used when showmilhares is "s".
                                e.LabelText = IIf(Trim(INI.INIRead(inilayout, gaugexch.Name, "showcifrao")) = "s", "R$ ", "") &
                    IIf(Trim(INI.INIRead(inilayout, gaugexch.Name, "showmilhares")) = "s", FormatNumber(e.LabelText, 2), e.LabelText) & " (" & FormatNumber(CDbl(e.LabelText) / totaldraw * 100, 2) & "%)"
                            End If
                        End If
                    Else
                        ' Without percentages, the label is blanked unless showvalue is "s". Here
                        ' showcifrao adds "R$ " on its own, while the tooltip also requires
                        ' showmilhares.
                        If Trim(INI.INIRead(inilayout, gaugexch.Name, "showvalue")) <> "s" Then
                            e.LabelText = ""
                        Else
                            If Trim(INI.INIRead(inilayout, gaugexch.Name, "showmilhares")) = "s" Then
                                Try
                                    If IsNumeric(e.LabelText) Then e.LabelText = FormatNumber(e.LabelText, 2)
                                Catch ex As Exception

                                End Try

                            End If
                            If Trim(INI.INIRead(inilayout, gaugexch.Name, "showcifrao")) = "s" Then e.LabelText = "R$ " & e.LabelText
                        End If
                    End If
                Catch ex As Exception
                    MessageBox.Show(ActiveForm, acha_idioma("Erro draw_total2 chart: ") & ex.Message)

                End Try


            Catch ex As Exception
                MessageBox.Show(ActiveForm, acha_idioma("Erro draw chart: ") & ex.Message)
            End Try
        End If


        ' A single-series chart keys colours by point argument, so each bar or slice can have its
        ' own colour; a multi-series chart keys them by series name. It relies on gaugexch having
        ' been set above.
        If Not e.SeriesPoint Is Nothing Then
            Try
                Dim serie As String = e.SeriesPoint.Argument
                If gaugexch.Series.Count > 1 Then serie = e.Series.ToString
                Dim grupo As String
                grupo = INI.INIRead(vpath, gaugexch.Name & "_" & serie, "color")
                If Trim(grupo) <> "" Then

                    Try
                        e.SeriesDrawOptions.Color = System.Drawing.ColorTranslator.FromHtml("#" & grupo)
                        e.LegendDrawOptions.Color = System.Drawing.ColorTranslator.FromHtml("#" & grupo)

                    Catch ex As Exception
                        e.SeriesDrawOptions.Color = System.Drawing.Color.FromName(grupo)
                        e.LegendDrawOptions.Color = System.Drawing.Color.FromName(grupo)
                    End Try
                    Try
                        CType(CType(e.SeriesDrawOptions, DevExpress.XtraCharts.BarDrawOptions).FillStyle, DevExpress.XtraCharts.FillStyle2D).FillMode = DevExpress.XtraCharts.FillMode.Solid
                        CType(CType(e.LegendDrawOptions, DevExpress.XtraCharts.BarDrawOptions).FillStyle, DevExpress.XtraCharts.FillStyle2D).FillMode = DevExpress.XtraCharts.FillMode.Solid

                    Catch ex As Exception
                    End Try

                End If

            Catch ex As Exception
                MessageBox.Show(ActiveForm, acha_idioma("Erro draw chart: ") & ex.Message)
            End Try

        End If

    End Sub


    ''' <summary>
    ''' On hover over a point, drilltipo (default "grid") picks the drill menu items: "grid" shows
    ''' the internal drill, "bi" the BI drill, "ambos" both, and any other value neither.
    ''' </summary>
    Private Sub chartcontrol1_ObjectHotTracked(sender As Object, e As DevExpress.XtraCharts.HotTrackEventArgs)
        Dim arquivo, tipod As String
        If Not e.HitInfo.SeriesPoint Is Nothing Then
            gaugexch = DirectCast(sender, ChartControl)
            arquivo = pastaprojeto & "\" & pasta & "\ini\Tabpage" & Trim(CStr(TabControl1.SelectedTabPageIndex + 1)) & "\layout.ini"
            If Not gaugexch Is Nothing Then
                tipod = INI.INIRead(arquivo, gaugexch.Name, "drilltipo", "grid")
                If Trim(tipod) <> "" Then gaugexch.Cursor = Cursors.Hand
                If tipod = "grid" Then
                    DrillInternoToolStripMenuItem.Visible = True
                    DrilldownComBIToolStripMenuItem.Visible = False
                ElseIf tipod = "bi" Then
                    DrillInternoToolStripMenuItem.Visible = False
                    DrilldownComBIToolStripMenuItem.Visible = True
                ElseIf tipod = "ambos" Then
                    DrillInternoToolStripMenuItem.Visible = True
                    DrilldownComBIToolStripMenuItem.Visible = True
                Else
                    DrillInternoToolStripMenuItem.Visible = False
                    DrilldownComBIToolStripMenuItem.Visible = False
                End If
                gaugexch.Cursor = Cursors.Hand

                Dim args As New ToolTipControllerShowEventArgs()

                Dim tip As New SuperToolTip()


                Dim serieCurrent As Series = e.HitInfo.Series
                ' The tooltip percentage uses only the hovered series' total, unlike the label
                ' percentage, which uses all series.
                Dim total As Double = 0
                For Each point As SeriesPoint In serieCurrent.Points
                    total += point.Values(0)
                Next


                Dim info As New ToolTipItem()
                Dim valor

                valor = e.HitInfo.SeriesPoint.Values(0)
                ' "R$ " is added only when both showcifrao and showmilhares are "s". Without
                ' showmilhares the value uses fixed two decimals, so 1234.5 gives "1234.50".
                info.Text = IIf(Trim(INI.INIRead(arquivo, gaugexch.Name, "showcifrao")) = "s" And Trim(INI.INIRead(arquivo, gaugexch.Name, "showmilhares")) = "s", "R$ ", "") &
                    IIf(Trim(INI.INIRead(arquivo, gaugexch.Name, "showmilhares")) = "s", FormatNumber(valor, 2), String.Format("{0:f2}", valor))

                ' Multi-series charts prefix the series name, and single-series charts the point
                ' argument, for example "Jan , 1234.50 (25.00%)".
                If DirectCast(sender, ChartControl).Series.Count > 1 Then
                    info.Text = e.HitInfo.Series.ToString & " , " & info.Text
                Else
                    info.Text = e.HitInfo.SeriesPoint.Argument.ToString & " , " & info.Text

                End If
                Dim nptotal As String = " (" & FormatNumber(valor / total * 100, 2) & "%)"
                ' Setting "npercent" to "True", or a series summing to zero, drops the percentage
                ' from the tooltip.
                If Trim(INI.INIRead(arquivo, gaugexch.Name, "npercent")) = "True" Or total = 0 Then
                    nptotal = ""
                End If
                info.Text = info.Text & nptotal
                tip.Items.Add(info)

                args.SuperTip = tip
                args.ToolTipType = ToolTipType.SuperTip
                ToolTipController1.ShowHint(args, MousePosition)
                ' campos keeps "series, argument" of the hovered point and is cleared when the
                ' pointer leaves all points.
                campos = e.HitInfo.Series.ToString & ", " & e.HitInfo.SeriesPoint.Argument

                Dim query As String
                ' dtv holds one marker row with valor -999999 for the hovered point. The previous
                ' marker is removed before the new one is added, so hovering "Jan" in series
                ' "Vendas" leaves a single row (v_Jan, Vendas, -999999).
                query = "valor= -999999"
                Dim rowsToDelete() As DataRow
                rowsToDelete = dtv.Select(query)
                If rowsToDelete.Length > 0 Then
                    dtv.Rows.Remove(rowsToDelete(0))
                End If

                Dim drv As DataRow
                drv = dtv.NewRow
                drv("variavel") = "v_" & e.HitInfo.SeriesPoint.Argument
                drv("variavel1") = e.HitInfo.Series.ToString
                drv("valor") = -999999
                dtv.Rows.Add(drv)

            End If

        Else
            ' When no point is under the pointer, the drill items and hint are hidden and the last
            ' chart gets the arrow cursor back.
            DrillInternoToolStripMenuItem.Visible = False
            DrilldownComBIToolStripMenuItem.Visible = False

            ToolTipController1.HideHint()
            campos = ""
            If Not gaugexch Is Nothing Then
                gaugexch.Cursor = Cursors.Arrow

            End If
        End If


    End Sub
    ''' <summary>
    ''' Deletes every file in ini\&lt;tabp.Name&gt; whose name starts with txt; the pattern
    ''' "chart3*.*" also matches "chart30.ini". Files that fail to delete are skipped, and a missing
    ''' folder does nothing.
    ''' </summary>
    Sub apaga(ByVal txt As String)
        Dim afiles() As String
        afiles = New String(-1) {}
        If Directory.Exists(pastaprojeto & "\" & pasta & "\ini\" & tabp.Name) Then
            afiles = Directory.GetFiles(pastaprojeto & "\" & pasta & "\ini\" & tabp.Name, txt & "*.*")
            For k = 0 To afiles.Length - 1
                Try
                    File.Delete(afiles(k))

                Catch ex As Exception
                End Try
            Next
        End If
    End Sub

    ''' <summary>
    ''' Copies files starting with txt from ini\&lt;origem&gt; into dest. The file name is taken
    ''' after the last backslash, and every occurrence of txt in it is replaced with txt1, so
    ''' "chart3_layout.ini" becomes "chart7_layout.ini". A copy that fails, for example because the
    ''' target already exists, is skipped.
    ''' </summary>
    Sub duplica(ByVal txt As String, ByVal txt1 As String, ByVal dest As String, ByVal origem As String)
        Dim afiles() As String

        Dim fs As String
        afiles = New String(-1) {}
        afiles = Directory.GetFiles(pastaprojeto & "\" & pasta & "\ini\" & origem, txt & "*.*")
        For k = 0 To afiles.Length - 1
            Try
                fs = ""
                For f = Len(afiles(k)) To 1 Step -1
                    If Mid(afiles(k), f, 1) = "\" Then
                        fs = Mid(afiles(k), f + 1)
                        Exit For
                    End If
                Next

                File.Copy(afiles(k), dest & "\" & Replace(fs, txt, txt1))

            Catch ex As Exception
            End Try
        Next

    End Sub


    ''' <summary>
    ''' Passes the control held in rightcontrol to exclui_chart and also leaves it in gaugexch for
    ''' the other chart handlers.
    ''' </summary>
    Private Sub ExcluirToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem2.Click
        gaugexch = rightcontrol
        exclui_chart(gaugexch)
    End Sub

End Class
