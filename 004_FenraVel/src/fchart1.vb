' Displays a DevExpress chart in its own window, loads it through nform.load_chart, then shows
' values in the legend and renames the series by index. Hovering a point shows a tooltip with its
' value, formatted by ToolStripComboBox2's selection, and its share of the hovered series' total.
' One menu item exports the chart as a bitmap, and another opens the chart wizard, then applies
' the template's resulting view type to the series.
Imports DevExpress.XtraCharts
Imports DevExpress.Utils
Public Class fchart1
    Public vglob As Boolean = False
    Public bion As Boolean = True
    Private Sub fchart1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        vglob = False
        ' Runtime hit testing is what fills e.HitInfo in ObjectHotTracked, and crosshair labels
        ' are turned off so only the custom hint appears.
        Me.Chartcontrol1.ToolTipEnabled = DevExpress.Utils.DefaultBoolean.True
        Me.Chartcontrol1.SeriesTemplate.ToolTipEnabled = DevExpress.Utils.DefaultBoolean.True
        Me.Chartcontrol1.RuntimeHitTesting = True
        Me.Chartcontrol1.RuntimeSelection = False
        Me.Chartcontrol1.CrosshairOptions.ShowCrosshairLabels = False

        Me.Text = "Gráfico"
        Me.Icon = nform.Icon
        nform.load_chart(Chartcontrol1, Chartcontrol1, True, "", "", "", "", "", "", rightcontrol.name)
        Me.Chartcontrol1.Dock = System.Windows.Forms.DockStyle.Fill
        Try
            ' An exception in any step below skips the remaining legend and naming steps without a
            ' message.
            Me.Chartcontrol1.Legend.Visible = True
            If Me.Chartcontrol1.Series.Count > 0 Then
                Me.Chartcontrol1.Series(0).PointOptions.PointView = PointView.Argument
            End If
            Me.Chartcontrol1.SeriesTemplate.PointOptions.PointView = PointView.Argument

            For x = 0 To Me.Chartcontrol1.Series.Count - 1
                Me.Chartcontrol1.Series(x).ShowInLegend = True
                ' Series are renamed by position, giving "Series 0", "Series 1" and so on,
                ' whatever names load_chart set.
                Me.Chartcontrol1.Series(x).Name = "Series " + Trim(CStr(x))
            Next x

            Me.Chartcontrol1.SeriesTemplate.LegendPointOptions.PointView = PointView.Values
            For x = 0 To Me.Chartcontrol1.Series.Count - 1
                Me.Chartcontrol1.Series(x).LegendPointOptions.PointView = PointView.Values
            Next x
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ExportarGráficoToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarGráficoToolStripMenuItem.Click
        'Exporta imagem do gráfico
        Dim fol As New FolderBrowserDialog
        fol.Description = "Selecione um caminho para exportar"
        fol.ShowDialog()
        Dim caminho As String = fol.SelectedPath
        ' A cancelled dialog or blank path exports nothing.
        If Trim(caminho) <> "" Then
            ' The file takes the control's Name plus ".bmp" inside the chosen folder.
            Me.Chartcontrol1.ExportToImage(caminho + "\" + Me.Chartcontrol1.Name + ".bmp", System.Drawing.Imaging.ImageFormat.Bmp)
            If MessageBox.Show(ActiveForm, "Gráfico exportado para: " + caminho + "\" + Me.Chartcontrol1.Name + ".bmp .Deseja abrir agora?", projeto, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' Starting the file path opens the image with the program associated with .bmp
                ' files.
                Process.Start(caminho + "\" + Me.Chartcontrol1.Name + ".bmp")
            End If
        End If
    End Sub

    Private Sub SairToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub chartcontrol1_ObjectHotTracked(sender As Object, e As HotTrackEventArgs) Handles Chartcontrol1.ObjectHotTracked
        If Not e.HitInfo.SeriesPoint Is Nothing Then
            Me.Chartcontrol1.Cursor = Cursors.Hand
            Dim tipArgs As New DevExpress.Utils.ToolTipControllerShowEventArgs()

            ' Create the tooltip and assign it to the ToolTipControllerShowEventArgs.SuperTip property
            Dim info As New DevExpress.Utils.SuperToolTip()
            Dim pt As DevExpress.XtraCharts.Series
            ' Sums the first value of every point in the hovered series, as the base for the
            ' percentage below.
            Dim total As Double = 0
            pt = CType(e.HitInfo.Series, DevExpress.XtraCharts.Series)
            For Each sp1 As DevExpress.XtraCharts.SeriesPoint In pt.Points
                total += sp1.Values(0)
            Next

            Dim hitInfoItem As New DevExpress.Utils.ToolTipItem()

            Dim vr As Object = e.HitInfo.SeriesPoint.Values(0)
            ' Example for a value of 1234.5: index 2 gives "R$ " and FormatNumber's grouped two
            ' decimals, index 1 the same without "R$ ", and any other index "1234.50" with no
            ' grouping.
            hitInfoItem.Text = IIf(Me.ToolStripComboBox2.SelectedIndex = 2, "R$ ", "") & IIf(Me.ToolStripComboBox2.SelectedIndex = 1 Or Me.ToolStripComboBox2.SelectedIndex = 2, FormatNumber(vr, 2), String.Format("{0:f2}", vr))
            ' With several series the prefix names the series; with one it names the point's
            ' argument.
            If CType(sender, ChartControl).Series.Count > 1 Then
                hitInfoItem.Text = e.HitInfo.Series.ToString + " , " + hitInfoItem.Text
            Else
                hitInfoItem.Text = e.HitInfo.SeriesPoint.Argument.ToString + " , " + hitInfoItem.Text
            End If
            ' Example: value 25 in a series totalling 200 appends " (12.50%)"; a zero total skips
            ' this to avoid dividing by zero.
            If total <> 0 Then
                hitInfoItem.Text = hitInfoItem.Text & " (" & FormatNumber(vr / total * 100, 2) & "%)"
            End If
            info.Items.Add(hitInfoItem)
            tipArgs.SuperTip = info
            tipArgs.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip
            ' The hint is placed at the current mouse position in screen coordinates.
            ToolTipController1.ShowHint(tipArgs, Control.MousePosition)
        Else
            Me.Chartcontrol1.Cursor = Cursors.Default
        End If
    End Sub


    Private Sub TipoSérieToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TipoSérieToolStripMenuItem.Click
        Dim cc As ChartControl
        cc = Chartcontrol1
        Dim wiz As New DevExpress.XtraCharts.Wizard.ChartWizard(cc)
        ' Removes the wizard's second group and the fourth page of its first group before showing
        ' it.
        wiz.UnregisterGroup(wiz.Groups(1))
        wiz.Groups(0).UnregisterPage(wiz.Groups(0).Pages(3))
        ' Every dialog result except Cancel goes on to reapply the template's view.
        If (wiz.ShowDialog <> Windows.Forms.DialogResult.Cancel) Then
            Dim sv As String
            ' Turns the view's type name into a ViewType name, e.g.
            ' "DevExpress.XtraCharts.LineSeriesView" becomes "Line"; "SideBySideBar" is mapped to
            ' "Bar" because that is the ViewType member for that view.
            sv = Replace(Replace(cc.SeriesTemplate.View.GetType.ToString, "DevExpress.XtraCharts.", ""), "SeriesView", "")
            If sv = "SideBySideBar" Then
                sv = "Bar"
            End If
            If Me.Chartcontrol1.Series.Count = 1 Then
                Try
                    ' Parsing ignores case; a name with no matching ViewType throws, and the catch
                    ' leaves the views as they were.
                    Me.Chartcontrol1.SeriesTemplate.ChangeView(CInt([Enum].Parse(GetType(ViewType), sv, True)))
                    Me.Chartcontrol1.Series(0).ChangeView(CInt([Enum].Parse(GetType(ViewType), sv, True)))
                Catch ex As Exception
                End Try
            Else
                Try
                    cc.SeriesTemplate.ChangeView(CInt([Enum].Parse(GetType(ViewType), sv, True)))

                    ' Each existing series is changed too, since changing the template alone does
                    ' not alter series already in the chart.
                    For x = 0 To cc.Series.Count - 1
                        Me.Chartcontrol1.Series(x).ChangeView(CInt([Enum].Parse(GetType(ViewType), sv, True)))
                    Next x
                Catch ex As Exception
                End Try
            End If

        End If
    End Sub
End Class
