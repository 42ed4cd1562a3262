' Hosts a DevExpress chart that form1.load_chart fills on load, then sets it up for legends that
' show values and for runtime hit testing. Hovering a point shows a tooltip with the point's
' value, formatted by the ToolStripComboBox2 selection, and its share of its series total. Menu
' items export the chart as a bitmap to a chosen folder, close the form, or open a reduced chart
' wizard whose chosen view is then applied to every series. vglob is reset to False on load; bion
' is not used here.
Imports DevExpress.XtraCharts
Public Class fchart1

    Public vglob As Boolean = False
    Public bion As Boolean = True

    ''' <summary>
    ''' Every setup step after load_chart runs inside a Try whose Catch is empty, so a failure
    ''' leaves the chart partly configured but the form still opens.
    ''' </summary>
    Private Sub fchart1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        vglob = False
        Chartcontrol1.ToolTipEnabled = DevExpress.Utils.DefaultBoolean.True
        Chartcontrol1.SeriesTemplate.ToolTipEnabled = DevExpress.Utils.DefaultBoolean.True
        Chartcontrol1.RuntimeHitTesting = True
        Chartcontrol1.RuntimeSelection = False
        Chartcontrol1.CrosshairOptions.ShowCrosshairLabels = False
        Me.Text = "Gráfico"
        Me.Icon = form1.Icon

        ' The same chart control is passed as both of the first two arguments, and filling it with
        ' data is left to form1.
        form1.load_chart(Chartcontrol1, Chartcontrol1, True, "", "", "", "", "", "", rightcontrol.name)
        Chartcontrol1.Dock = DockStyle.Fill
        Try
            Chartcontrol1.Legend.Visible = True
            If Chartcontrol1.Series.Count > 0 Then
                Chartcontrol1.Series(0).PointOptions.PointView = DevExpress.XtraCharts.PointView.Argument
            End If
            Chartcontrol1.SeriesTemplate.PointOptions.PointView = DevExpress.XtraCharts.PointView.Argument
            Dim i As Integer
            For i = 0 To Chartcontrol1.Series.Count - 1
                Chartcontrol1.Series(i).ShowInLegend = True
                ' Trim on the integer index turns it into text, so the series are renamed "Series
                ' 0", "Series 1" and so on, whatever names they had before.
                Chartcontrol1.Series(i).Name = "Series " & Trim(i)
            Next
            Chartcontrol1.SeriesTemplate.LegendPointOptions.PointView = DevExpress.XtraCharts.PointView.Values
            For j As Integer = 0 To Chartcontrol1.Series.Count - 1
                Chartcontrol1.Series(j).LegendPointOptions.PointView = DevExpress.XtraCharts.PointView.Values
            Next
        Catch ex As Exception

        End Try
    End Sub


    Private Sub ExportarGráficoToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarGráficoToolStripMenuItem.Click
        Dim fb As New System.Windows.Forms.FolderBrowserDialog
        fb.Description = "Selecione um caminho para exportar"
        fb.ShowDialog()
        Dim pathexport As String = fb.SelectedPath
        ' A cancelled folder dialog leaves SelectedPath empty, so nothing is exported; otherwise
        ' the file is named after the control inside the chosen folder.
        If Not Trim(pathexport) = "" Then
            Chartcontrol1.ExportToImage(pathexport & "\" & Chartcontrol1.Name & ".bmp", Imaging.ImageFormat.Bmp)
            If MessageBox.Show(Form.ActiveForm, "Gráfico exportado para: " & pathexport & "\" & Chartcontrol1.Name & ".bmp ." & "Deseja abrir agora?", projeto, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' Process.Start on the bitmap path opens it in the program associated with that
                ' file type.
                Process.Start(pathexport & "\" & Chartcontrol1.Name & ".bmp")
            End If
        End If
    End Sub

    Private Sub SairToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub chartcontrol1_ObjectHotTracked(ByVal sender As Object, ByVal e As DevExpress.XtraCharts.HotTrackEventArgs) Handles Chartcontrol1.ObjectHotTracked
        If e.HitInfo.SeriesPoint IsNot Nothing Then
            Chartcontrol1.Cursor = Cursors.Hand
            Dim eArgs As DevExpress.Utils.ToolTipControllerShowEventArgs = New DevExpress.Utils.ToolTipControllerShowEventArgs()
            Dim superTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()

            Dim s As DevExpress.XtraCharts.Series
            s = e.HitInfo.Series
            Dim total As Double = 0
            ' The first value of every point in the hovered series is summed to give the base for
            ' the percentage.
            For Each p As SeriesPoint In s.Points
                total = total + (p.Values(0))
            Next
            Dim toolTipItem As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
            Dim val As Object = e.HitInfo.SeriesPoint.Values(0)
            ' Index 2 adds an "R$ " prefix, and indexes 1 and 2 use FormatNumber, which groups
            ' digits. Any other index gives plain fixed two decimals, so 1234.5 becomes "1234.50".
            toolTipItem.Text = IIf(ToolStripComboBox2.SelectedIndex = 2, "R$ ", "") & IIf(ToolStripComboBox2.SelectedIndex = 1 Or ToolStripComboBox2.SelectedIndex = 2, FormatNumber(val, 2), String.Format("{0:f2}", val))

            Dim ch As ChartControl = CType(sender, ChartControl)
            ' With several series, the series name labels the tooltip; with one series, the
            ' point's argument is used instead.
            If ch.Series.Count > 1 Then
                toolTipItem.Text = e.HitInfo.Series.ToString & " , " & toolTipItem.Text
            Else
                toolTipItem.Text = e.HitInfo.SeriesPoint.Argument.ToString & " , " & toolTipItem.Text
            End If
            ' Skipping a zero total avoids dividing by zero; a value of 25 in a total of 200
            ' appends "(12.50%)".
            If total <> 0 Then
                toolTipItem.Text = toolTipItem.Text & " (" & FormatNumber(((val / total) * 100), 2) & "%)"
            End If

            superTip1.Items.Add(toolTipItem)
            eArgs.SuperTip = superTip1
            eArgs.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip
            ToolTipController1.ShowHint(eArgs, MousePosition)
        Else
            ' The hand cursor is cleared once the mouse is no longer over a point.
            Chartcontrol1.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub TipoSérieToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TipoSérieToolStripMenuItem.Click
        Dim chartC As ChartControl = Chartcontrol1
        Dim wz As DevExpress.XtraCharts.Wizard.ChartWizard = New DevExpress.XtraCharts.Wizard.ChartWizard(chartC)
        ' The wizard's second group and the fourth page of its first group are removed before it
        ' is shown.
        wz.UnregisterGroup(wz.Groups(1))
        wz.Groups(0).UnregisterPage(wz.Groups(0).Pages(3))
        ' Any result but Cancel passes, so the template's current view is applied to every series
        ' only when the wizard was not cancelled.
        If wz.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            ' The template view's type name is cut down to a view name, so LineSeriesView gives
            ' "Line"; SideBySideBar is renamed "Bar" before parsing.
            Dim t As String = Replace(Replace(chartC.SeriesTemplate.View.GetType.ToString, "DevExpress.XtraCharts.", ""), "SeriesView", "")
            If t = "SideBySideBar" Then t = "Bar"
            If Chartcontrol1.Series.Count = 1 Then
                Try
                    ' Enum.Parse ignores case here; a name that does not parse throws, and the
                    ' empty Catch leaves the views unchanged.
                    Chartcontrol1.SeriesTemplate.ChangeView([Enum].Parse(GetType(ViewType), t, True))
                    Chartcontrol1.Series(0).ChangeView([Enum].Parse(GetType(ViewType), t, True))
                Catch ex As Exception
                End Try
            Else
                Try
                    chartC.SeriesTemplate.ChangeView([Enum].Parse(GetType(ViewType), t, True))
                    For i = 0 To chartC.Series.Count - 1
                        Chartcontrol1.Series(i).ChangeView([Enum].Parse(GetType(ViewType), t, True))
                    Next
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub
End Class
