' Shows one chart in its own window and lets the user reload, export or restyle it. On load it
' takes one of two paths. If the current right-hand control is a chart, it loads a saved XML
' layout or a template layout, then fills the chart through form1.load_chart. Otherwise it fills
' the chart from the cube form on the current tab, and closes itself when that load returns
' Nothing. Hovering a point shows a tooltip with the point's value and its share of the series
' total.
Imports System.IO
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Indicators
Imports DevExpress.XtraPrinting
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Math
Imports System.Drawing.Imaging
Imports DevExpress.XtraCharts.Wizard
Imports DevExpress.XtraCharts.Commands
Imports DevExpress.XtraCharts.Native
Imports System.Drawing
Imports DevExpress.Utils

Public Class fchart1
    ''' <summary>
    ''' Set True just before the form closes because the cube-based load returned Nothing.
    ''' </summary>
    Public vglob As Boolean = False
    ''' <summary>
    ''' When False, loading takes the cube path even if rightcontrol is a ChartControl.
    ''' </summary>
    Public bion As Boolean = True

    Private Sub fchart1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        vglob = False
        Chartcontrol1.ToolTipEnabled = DefaultBoolean.True
        Chartcontrol1.SeriesTemplate.ToolTipEnabled = DefaultBoolean.True
        Chartcontrol1.RuntimeHitTesting = True
        Chartcontrol1.RuntimeSelection = False
        Chartcontrol1.CrosshairOptions.ShowCrosshairLabels = False

        Me.Text = "Gráfico"
        Me.Icon = form1.Icon

        If vglob = False Then
            ' VB's And evaluates both operands, so the TypeOf test and the bion test are always
            ' both checked.
            If TypeOf rightcontrol Is ChartControl And bion = True Then
                Dim pinif As String = form1.vpathf(0)
                Chartcontrol1.Name = vgauge
                ' The folder name is 1-based, so selected tab index 0 gives "Tabpage1".
                Dim vtabp As String = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)
                Try
                    ' If acha_tabn returns a positive number for the tab's text, it overrides the
                    ' index-based name (3 gives "Tabpage3"). Any exception leaves the index-based
                    ' name in place.
                    Dim n_p = Trim(form1.acha_tabn(tabp.Text))
                    If n_p > 0 Then vtabp = "Tabpage" & Trim(n_p)
                Catch ex As Exception

                End Try
                ' The per-tab saved layout is used only when the INI key "modelo" in section
                ' vgauge reads "novo" and the file exists. In every other case the template file
                ' of the same name is loaded.
                If Trim(INIRead(pinif, vgauge, "modelo", "", False, False)) = "novo" And File.Exists(System.Windows.Forms.Application.StartupPath & "\" & pasta & "\ini\" & vtabp & "\" & vgauge & ".xml") Then
                    Chartcontrol1.LoadFromFile(System.Windows.Forms.Application.StartupPath & "\" & pasta & "\ini\" & vtabp & "\" & vgauge & ".xml")
                Else
                    Chartcontrol1.LoadFromFile(System.Windows.Forms.Application.StartupPath & "\" & pasta & "\Templates\" & vgauge & ".xml")
                End If
                ' Called after LoadFromFile so the data is applied over the layout just loaded.
                form1.load_chart(form1.gaugexch, Chartcontrol1, True, "", "", "", "", "", "", "")
            Else
                Dim fx1 As New form_ccubex
                ' Replaces the new instance with the tab's control named "form_ccubex". If no such
                ' control exists, the result is Nothing and no chart is loaded.
                fx1 = tabp.Controls("form_ccubex")
                If Not fx1 Is Nothing Then
                    ' A Nothing result from load_chart means nothing could be charted, so the form
                    ' flags vglob and closes.
                    If form1.load_chart(Chartcontrol1, Chartcontrol1, True, "", "", "", "", "", "", fx1.dcube1n(fx1).Name) Is Nothing Then
                        vglob = True
                        Me.Close()
                    End If
                End If
            End If
            Chartcontrol1.Dock = DockStyle.Fill
        End If

    End Sub

    Private Sub InverterToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles InverterToolStripMenuItem.Click

        InverterToolStripMenuItem.Checked = Not InverterToolStripMenuItem.Checked
        ' Toggles the check mark, then rebuilds the chart with rightcontrol's name as the last
        ' argument.
        form1.load_chart(Chartcontrol1, Chartcontrol1, True, "", "", "", "", "", "", rightcontrol.name)
        Chartcontrol1.Dock = DockStyle.Fill
    End Sub

    Private Sub ExportarGráficoToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ExportarGráficoToolStripMenuItem.Click
        Dim FBD As New FolderBrowserDialog
        FBD.Description = "Selecione um caminho para exportar"
        FBD.ShowDialog()
        Dim cpath As String = FBD.SelectedPath
        ' Cancelling the dialog leaves SelectedPath empty, so nothing is exported.
        If Trim(cpath) <> "" Then
            ' The file name comes from the chart's Name, which the chart path of the load sets to
            ' vgauge.
            Chartcontrol1.ExportToImage(cpath & "\" & Chartcontrol1.Name & ".bmp", ImageFormat.Bmp)
            If MessageBox.Show(Form.ActiveForm, "Gráfico exportado para: " & cpath & "\" & Chartcontrol1.Name & ".bmp .Deseja abrir agora?", projeto, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                Process.Start(cpath & "\" & Chartcontrol1.Name & ".bmp")
            End If
        End If
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub chartcontrol1_ObjectHotTracked(sender As Object, e As DevExpress.XtraCharts.HotTrackEventArgs) Handles Chartcontrol1.ObjectHotTracked

        If e.HitInfo.SeriesPoint IsNot Nothing Then
            Chartcontrol1.Cursor = Cursors.Hand
            Dim args As New ToolTipControllerShowEventArgs
            Dim st As New SuperToolTip()
            Dim seri As Series = e.HitInfo.Series
            Dim total_p As Double = 0
            ' Sums the first value of every point in the hovered series, to use as the base for
            ' the percentage.
            For Each point As SeriesPoint In seri.Points
                total_p = total_p + point.Values(0)
            Next

            Dim ttret As New ToolTipItem()
            Dim newv1 As Object = e.HitInfo.SeriesPoint.Values(0)
            ' Combo index 2 adds an "R$ " prefix. Indexes 1 and 2 use FormatNumber, and any other
            ' index uses the "f2" pattern; all show two decimals.
            ttret.Text = IIf(ToolStripComboBox2.SelectedIndex = 2, "R$ ", "") & IIf(ToolStripComboBox2.SelectedIndex = 1 Or ToolStripComboBox2.SelectedIndex = 2, FormatNumber(newv1, 2), String.Format("{0:f2}", newv1))
            ' With several series the tooltip is labelled with the series; with one series it is
            ' labelled with the point's argument.
            If CType(sender, DevExpress.XtraCharts.ChartControl).Series.Count > 1 Then
                ttret.Text = e.HitInfo.Series.ToString & " , " & ttret.Text
            Else
                ttret.Text = e.HitInfo.SeriesPoint.Argument.ToString & " , " & ttret.Text
            End If
            ' The zero check avoids dividing by zero. For a value of 25 in a series totalling 200,
            ' the tooltip appends "(12.50%)".
            If total_p <> 0 Then
                ttret.Text = ttret.Text & " (" & FormatNumber(((newv1 / total_p) * 100), 2) & "%)"
            End If

            st.Items.Add(ttret)
            args.SuperTip = st
            args.ToolTipType = ToolTipType.SuperTip
            ToolTipController1.ShowHint(args, System.Windows.Forms.Control.MousePosition)
        Else
            Chartcontrol1.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub TipoSérieToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TipoSérieToolStripMenuItem.Click
        Dim wizard As ChartWizard = New ChartWizard(Chartcontrol1)
        ' Removes the wizard's second group and the fourth page of its first group before showing
        ' it.
        wizard.UnregisterGroup(wizard.Groups(1))
        wizard.Groups(0).UnregisterPage(wizard.Groups(0).Pages(3))
        Dim dr1 As DialogResult = wizard.ShowDialog()
        If dr1 <> DialogResult.Cancel Then
            Dim novoserie As String
            ' Turns the template view's type name into a ViewType name, e.g.
            ' "DevExpress.XtraCharts.LineSeriesView" becomes "Line". "SideBySideBar" is then
            ' mapped to "Bar".
            novoserie = Replace(Replace(Chartcontrol1.SeriesTemplate.View.GetType().ToString(), "DevExpress.XtraCharts.", ""), "SeriesView", "")
            If novoserie = "SideBySideBar" Then
                novoserie = "Bar"
            End If
            If Chartcontrol1.Series.Count = 1 Then

                Try
                    ' If the name does not parse as a ViewType, the exception is swallowed before
                    ' any view is changed.
                    Chartcontrol1.SeriesTemplate.ChangeView(CInt([Enum].Parse(GetType(ViewType), novoserie, True)))
                    Chartcontrol1.Series(0).ChangeView(CInt([Enum].Parse(GetType(ViewType), novoserie, True)))
                Catch ex As Exception

                End Try
            Else
                Try
                    Chartcontrol1.SeriesTemplate.ChangeView(CInt([Enum].Parse(GetType(ViewType), novoserie, True)))
                    ' Gives every series the same view as the template.
                    For i As Integer = 0 To Chartcontrol1.Series.Count - 1
                        Chartcontrol1.Series(i).ChangeView(CInt([Enum].Parse(GetType(ViewType), novoserie, True)))
                    Next
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub
End Class
