' Part of the main form that logs to text files, builds charts dropped onto the current tab page,
' reloads them from saved templates, schedules the two refresh timers and assembles the database
' connection string from INI settings. A drag from the navigation bar runs TabPage1_DragEnter
' first, which records the item in vlink and clears indelete. TabPage1_DragDrop then uses vlink to
' pick a creator such as criaGrafico. Most methods share module-level state, chiefly tabp,
' indelete, gaugexch, vgauge, pastaprojeto and projeto. atualizar and criaGrafico stop the timers
' while they work and call le_timer afterwards to start them again from the toolbar settings.
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports DevExpress.XtraNavBar
Imports System.Security.Cryptography
Imports System.IO
Imports DevExpress.XtraGrid.Views.Layout
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ServiceProcess
Imports Devart.Data.MySql
Imports System.Net.WebRequestMethods
Imports QuaviNoCubo.Module1
Imports QuaviNoCubo.gridcomptypes
Imports System.ComponentModel
Imports System.Net.Mail
Imports System.Threading
Imports DevExpress.XtraNavBar.ViewInfo
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraBars
Imports DevExpress.XtraGauges.Core.Base
Imports System.Drawing.Text
Imports DevExpress.Utils
Imports System.Windows.Threading
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.UserDesigner
Imports DevExpress.Internal.WinApi
Imports DevExpress.Utils.Menu
Imports System.Xml
Imports System.Web

Partial Public Class form1
    Inherits System.Windows.Forms.Form

    Public Sub grava_log(name As String, x1 As String, Optional x2 As String = "", Optional limpa As String = "")
        ' Logging is on unless the general INI sets desativar_log to "True". A missing key reads
        ' as "True", so that file must set the key to "False" for anything to be written.
        If Trim(INIRead(spathg, "geral", "desativar_log", "True", False, False)) = "True" Then Exit Sub

        If Not Directory.Exists(pastaprojeto & "\log") Then
            Directory.CreateDirectory(pastaprojeto & "\log")
        End If
        Dim writer As StreamWriter
        ' With "limpa" the log file is overwritten and holds only this entry. Otherwise the entry
        ' is appended.
        If limpa = "limpa" Then
            writer = New StreamWriter(pastaprojeto & "\log\" & "log_" & projeto & ".txt", False)
            writer.WriteLine(Now() & " Nome= " & name & " " & x1 & x2)
            writer.Close()
            Exit Sub
        End If
        writer = New StreamWriter(pastaprojeto & "\log\" & "log_" & projeto & ".txt", True)
        writer.WriteLine(Now() & " Nome= " & name & " " & x1 & x2)
        writer.Close()

    End Sub
    Public Sub grava_log_inicial(name As String, x1 As String, x2 As String, Optional limpa As String = "")
        ' Runs only when desativar_log is "True", which is exactly when grava_log writes nothing.
        ' A missing key reads as "False", so nothing is written by default.
        If Trim(INIRead(spathg, "geral", "desativar_log", "False", False, False)) <> "True" Then Exit Sub
        If Not Directory.Exists(pastaprojeto & "\log") Then
            Directory.CreateDirectory(pastaprojeto & "\log")
        End If
        Dim writer As StreamWriter
        ' With "limpa" both the initial log and the main log_ file are truncated, so a fresh start
        ' resets both.
        If limpa = "limpa" Then
            writer = New StreamWriter(pastaprojeto & "\log\" & "loginicial_" & projeto & ".txt", False)
            writer.WriteLine(Now() & " Nome= " & name & " " & x1 & x2)
            writer.Close()
            writer = New StreamWriter(pastaprojeto & "\log\" & "log_" & projeto & ".txt", False)
            writer.WriteLine(Now() & " Nome= " & name & " " & x1 & x2)
            writer.Close()
            Exit Sub
        End If
        writer = New StreamWriter(pastaprojeto & "\log\" & "loginicial_" & projeto & ".txt", True)
        writer.WriteLine(Now() & " Nome= " & name & " " & x1 & x2)
        writer.Close()

    End Sub
    ''' <summary>
    ''' Writes whatever the flags are, because no INI key is checked.
    ''' </summary>
    Public Sub grava_logs(name As String, x1 As String, x2 As String, Optional limpa As String = "")
        If Not Directory.Exists(pastaprojeto & "\log") Then
            Directory.CreateDirectory(pastaprojeto & "\log")
        End If
        Dim writer As StreamWriter
        If limpa = "limpa" Then
            writer = New StreamWriter(pastaprojeto & "\log\" & "log_serial_" & projeto & ".txt", False)
            writer.WriteLine(Now() & " Nome= " & name & " " & x1 & x2)
            writer.Close()
            Exit Sub
        End If
        writer = New StreamWriter(pastaprojeto & "\log\" & "log_serial_" & projeto & ".txt", True)
        ' Appended lines carry no timestamp and put a space between x1 and x2. Only the truncating
        ' "limpa" line uses the timestamped "Nome=" format.
        writer.WriteLine(name & " " & x1 & " " & x2)
        writer.Close()

    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs)
        Dim bmp As New Bitmap(TabControl1.Width, TabControl1.Height)
        ' Captures the whole tab control as it is drawn now, then saves it under pastaprojeto.
        TabControl1.DrawToBitmap(bmp, TabControl1.ClientRectangle)
        bmp.Save(pastaprojeto & "\QuaviNo.bmp")
        Dim Prc As New Process
        With Prc.StartInfo
            ' The file is started by the name QuaviNo.bmp, resolved against
            ' Application.StartupPath rather than pastaprojeto.
            .WorkingDirectory = Application.StartupPath
            .FileName = "QuaviNo.bmp"
        End With
        Prc.Start()
    End Sub
    Private Sub ChartControl1_ObjectSelected(ByVal sender As Object, ByVal e As HotTrackEventArgs)
        Try
            Dim series As Series = TryCast(e.Object, Series)
            If series IsNot Nothing Then
                ' DirectCast throws if the series does not use a pie view, and the empty Catch
                ' then swallows the error.
                Dim ep As ExplodedSeriesPointCollection = DirectCast(series.View, PieSeriesViewBase).ExplodedPoints
                Dim spoint As SeriesPoint = CType(e.AdditionalObject, SeriesPoint)
                ep.ToggleExplodedState(spoint)
                ' Keeps at most one slice pulled out. Clicking slice A explodes it (count 1).
                ' Clicking slice B brings the count to 2, so every slice is collapsed again.
                If DirectCast(series.View, PieSeriesViewBase).ExplodedPoints.Count > 1 Then DirectCast(series.View, PieSeriesViewBase).ExplodedPoints.Clear()
            End If
            ' Cancels selection whenever the clicked object is not a series.
            e.Cancel = series Is Nothing
        Catch ex As Exception
        End Try
    End Sub

    Public Sub criaGrafico(x As Integer, y As Integer, Optional tipo As String = "", Optional qsql As String = "", Optional qserie As String = "")
        'creates a chart at the x,y position
        Dim uchart As ChartControl
        Try
            ' The counter grows on every call, so each chart gets a unique name: chart_1, chart_2,
            ' and so on.
            gxinuppe = gxinuppe + 1
            uchart = New ChartControl
            uchart.LoadFromFile(pastaprojeto & "\Templates_modelo\grafico.xml")
            uchart.Name = "chart_" & Trim(gxinuppe)
            idioma(ContextMenuStrip2, gtela)
            uchart.ContextMenuStrip = ContextMenuStrip2
            uchart.Parent = tabp
            uchart.Top = y
            uchart.Left = x
            uchart.Width = 600
            uchart.Height = 300
            uchart.Visible = True
            uchart.BorderOptions.Thickness = 1
            ' Probes one pixel above and to the left of the chart, so a panel whose edge touches
            ' the chart's corner still counts as the container. panelUnder may return Nothing.
            Dim upanel As Panel = panelUnder(uchart.Left - 1, uchart.Top - 1)
            posicComponenteDentroPanel(upanel, uchart)
            AddHandler uchart.ObjectSelected, AddressOf ChartControl1_ObjectSelected
            AddHandler uchart.CustomDrawSeriesPoint, AddressOf ChartC1_customdrawp
            AddHandler uchart.CustomDrawSeries, AddressOf ChartC1_customdraws
            AddHandler uchart.BoundDataChanged, AddressOf chart_BoundDataChanged
            AddCommonHandlers(uchart)
            gaugexch = uchart
            ' Saves the new chart before anything else, and publishes it through gaugexch and
            ' vgauge for the dialog that follows.
            salva_chartv(uchart, "line")
            vgauge = uchart.Name
            ' Only design mode asks for a query. "volta" skips the dialog, so a chart can be
            ' rebuilt without prompting.
            If modo = "desenv" And tipo <> "volta" Then
                Timer1.Enabled = False
                Timer2.Enabled = False
                Dim qs As New Form9_chart
                qs.qsql = qsql
                qs.qserie = qserie
                qs.ShowDialog()
                ' The dialog decides the outcome through indelete. When called from
                ' TabPage1_DragDrop, indelete is already True on entry, so the chart survives only
                ' if the flag is cleared while the dialog is open.
                If indelete = True Then
                    exclui_chart(uchart)
                Else
                    Dim vgrafico As ChartControl = Nothing
                    load_chart(uchart, vgrafico, True, "", "", "", "", "", "", "")
                End If
                le_timer()
            End If
            ' Reset on every successful path. If an exception occurs, this reset is skipped.
            indelete = False
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, acha_idioma("Erro criagrafico: ", Nothing, 0) & ex.Message)
        End Try
    End Sub
    Private Sub refresh_controls()
        ' Called for its side effect of refreshing vpath and vvpath for the current tab; the
        ' returned path is ignored.
        vpathf()
        ' Runs once per request: the flag is cleared afterwards, so later Enter or Validated
        ' events do nothing until atualizaControls is set again.
        If atualizaControls = True Then
            For Each controle As Control In tabp.Controls
                If TypeOf controle Is ChartControl Then
                    Dim grafico As New ChartControl
                    ' A chart is reloaded only when its Templates\<name>.xml file exists. A chart
                    ' with no template is hidden but stays in the Controls collection.
                    If System.IO.File.Exists(pastaprojeto & "\" & pasta & "\Templates\" & controle.Name & ".xml") Then
                        grafico = controle
                        Dim vgrafico As ChartControl = Nothing
                        load_chart(grafico, vgrafico, True, "", "", "", "", "", "", "")
                    Else
                        If System.IO.File.Exists(pastaprojeto & "\" & pasta & "\Templates\" & controle.Name & ".xml") = False Then
                            controle.Visible = False
                            controle.Hide()
                        End If
                    End If
                End If
            Next
            atualizaControls = False
        End If
    End Sub
    Private Sub Form1_Enter(sender As Object, e As EventArgs) Handles Me.Enter
        refresh_controls()
    End Sub
    Private Sub Form1_Validated(sender As Object, e As EventArgs) Handles Me.Validated
        refresh_controls()
    End Sub

    Function null(txt As Object) As String
        Try
            ' Returns "" for DBNull or Nothing. Any other value is converted to String. If that
            ' conversion throws, the function returns Nothing.
            If IsDBNull(txt) Or txt Is Nothing Then
                null = ""
            Else
                null = txt
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' End stops the process at once without raising FormClosing, so the backup in
    ''' Form1_FormClosing is run here first.
    ''' </summary>
    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        ' Quitting is ignored while emcargap is True.
        If emcargap = True Then Exit Sub
        Try
            Form1_FormClosing(Me, New FormClosingEventArgs(CloseReason.UserClosing, False))
            End
        Catch ex As Exception
            Close()
        End Try
    End Sub
    Private Sub AtualizarEmToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AtualizarEmToolStripMenuItem.Click
        iniciando = False
        atualizar(True)
    End Sub
    Public Sub atualizar(Optional ByVal vcombo As Boolean = False)

        Timer1.Enabled = False
        Timer2.Enabled = False
        Dim vajustado As Integer

        Dim w As WaitDialogForm
        vajustado = 0
        w = New WaitDialogForm("", " ")
        Try
        If tabp.Controls.Count > 0 Then
            ' The INI key uses the 1-based tab number, so the first tab reads tabpages1_refresh.
            ' The wait dialog appears only when that key is "True" and the page has controls.
            If Trim(INIRead(spath, projeto, "tabpages" & Trim(Trim(TabControl1.SelectedTabPageIndex + 1)) & "_refresh", "", False, False)) = "True" Then
                If vajustado = 0 Then
                    w.SetCaption("Aguarde, atualizando..")
                    w.Show()
                Else

                    w.Hide()
                End If
            Else
                w.Hide()
            End If
        Else

            ' On an empty page the captions are set but Show is never called, so nothing appears.
            w.Text = "Processando informações."
            w.SetCaption("Aguarde")
        End If

        ' Filters are reloaded when the "mfiltro" setting is not "True" or in design mode, and
        ' only if recarregar_filtro is "True". The filter form is shown only around the load.
        If Trim(INIRead(spath, projeto, "mfiltro", "", False, False)) <> "True" Or modo = "desenv" Then
            If INIRead(spath, projeto, "recarregar_filtro", "", False, False) = "True" Then
                Form_tfiltro.Show()
                Form_tfiltro.carrega_filtros()
                Form_tfiltro.Hide()
            End If
        End If
        w.Refresh()
        carrega_sql("sim", "", "sim", vcombo, "", "")
        ' Restarts the timers disabled at the top. There is no Catch, so an error skips this line,
        ' but Finally still disposes the dialog.
        le_timer()
        w.Hide()
        Finally
            w.Dispose()
        End Try
    End Sub
    Private Sub ToolStripComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ToolStripComboBox1.SelectedIndexChanged
        ' Stores the chosen item, passed through acha_idioma, as rtimer in the project's config
        ' INI, then reapplies the schedule at once.
        INIWrite(pastaprojeto & "\Configs\config_" & projeto & ".ini", projeto, "rtimer", acha_idioma(ToolStripComboBox1.SelectedItem, Nothing, 0), False)
        le_timer()
    End Sub
    Public Function le_timer() As Boolean
        ' Design mode stops both timers and returns the default False.
        If modo = "desenv" Then
            Timer1.Stop()
            Timer2.Stop()
            Exit Function
        End If
        le_timer = False
        ' Timer2 runs on ToolStripTextBox1 in seconds and Timer1 on ToolStripComboBox1. Each is
        ' set up independently.
        If Not IsNumeric(ToolStripTextBox1.Text) OrElse Val(ToolStripTextBox1.Text) * 1000 < 1 Or modo = "desenv" Then
            Timer2.Stop()
            Timer2.Enabled = False
        End If
        If IsNumeric(ToolStripTextBox1.Text) AndAlso Val(ToolStripTextBox1.Text) * 1000 >= 1 And modo <> "desenv" Then
            ' Seconds to milliseconds, so "30" gives 30000. Timer.Interval must be positive, so
            ' only values of at least one millisecond start the timer.
            Timer2.Interval = Val(ToolStripTextBox1.Text) * 1000
            Timer2.Start()
            le_timer = True
        End If

        If IsNumeric(ToolStripComboBox1.Text) Then
            ' Minutes to milliseconds, so "5" gives 300000; 0 or less stops the timer.
            Timer1.Stop()
            ' Any numeric value leaves the function returning True, even when 0 leaves Timer1
            ' stopped.
            If Val(ToolStripComboBox1.Text) * 60000 >= 1 Then Timer1.Interval = Val(ToolStripComboBox1.Text) * 60000 : Timer1.Start()
            le_timer = True
        ElseIf Not IsNumeric(ToolStripComboBox1.Text) And Trim(ToolStripComboBox1.Text) <> "" And InStr(ToolStripComboBox1.Text, ":") > 0 Then
            'hora
            Dim x1 As Integer = InStr(ToolStripComboBox1.Text, ":")
            If x1 > 0 Then
                Dim xhora As String = Mid(ToolStripComboBox1.Text, 1, x1 - 1)
                Dim xminuto As String = Mid(ToolStripComboBox1.Text, x1 + 1)
                ' The "h:m" form becomes hours plus minutes in milliseconds: "1:30" gives 3600000
                ' + 1800000 = 5400000. CDbl throws if either side is not a number.
                Timer1.Interval = ((CDbl(xhora) * 3600000) + (CDbl(xminuto) * 60000))
                Timer1.Start()
                le_timer = True
            End If
        ElseIf ToolStripComboBox1.SelectedIndex <= 4 And ToolStripComboBox1.SelectedIndex >= 0 Then
            Dim tempoi As Double = 0
            Select Case ToolStripComboBox1.SelectedIndex
                Case 0
                    tempoi = 1
                Case 1
                    tempoi = 5
                Case 2
                    tempoi = 10
                Case 3
                    tempoi = 15
                Case 4
                    tempoi = 30
                Case Else
            End Select
            Timer1.Interval = ((tempoi) * 60000)
            Timer1.Start()
            le_timer = True
        ElseIf ToolStripComboBox1.SelectedIndex = 5 Then
            Timer1.Enabled = False
            Timer1.Stop()
            le_timer = True
        ElseIf ToolStripComboBox1.SelectedIndex = 6 Then
            ' Preset 6 refreshes every 5 seconds.
            Timer1.Interval = 5000
            Timer1.Start()
            le_timer = True
        Else
            ' Selecting index 1 raises SelectedIndexChanged, whose handler saves the choice and
            ' calls le_timer again.
            ToolStripComboBox1.SelectedIndex = 1
            le_timer = True
        End If
    End Function
    Public Sub TabPage1_DragDrop(sender As Object, e As DragEventArgs)
        ' indelete acts as a one-shot guard. DragDrop sets it at both ends, so another drop is
        ' ignored until TabPage1_DragEnter clears it.
        If indelete = True Then Exit Sub
        Dim point As Point = New Point(e.X, e.Y)
        ' Drag coordinates arrive in screen space. They are converted so the new control is placed
        ' relative to the tab page.
        point = tabp.PointToClient(point)
        indelete = True

        ' vlink holds the navigation item name recorded by TabPage1_DragEnter. Names not listed
        ' here are ignored.
        Select Case vlink
            Case "Grafico"
                criaGrafico(point.X, point.Y)
            Case "myitem"
                subitem(point.X, point.Y, "myitem")
            Case "MelleTecBI"
                subitem(point.X, point.Y, "MelleTecBI")
            Case "sped"
                subitem(point.X, point.Y, "sped")
            Case "myitem1"
                subitem(point.X, point.Y, "myitem1")
            Case "myitemv"
                subitem(point.X, point.Y, "myitemv")
            Case "bi"
                criabi(point.X, point.Y)
            Case Else
        End Select
        indelete = True
    End Sub
    Public Function panelUnder(x As Integer, y As Integer) As Panel
        For Each controle As Control In tabp.Controls
            ' Bounds are inclusive on every edge. A control at Left 10 with Width 100 covers x
            ' from 10 to 110.
            If controle.Left <= x And controle.Left + controle.Width >= x Then
                If controle.Top <= y And controle.Top + controle.Height >= y Then
                    ' Only the first control hit counts. If it is not a Panel, the result is
                    ' Nothing even when a Panel lies beneath it.
                    If TypeOf controle Is Panel Then
                        panelUnder = controle
                    Else
                        panelUnder = Nothing
                    End If
                    Exit Function
                End If
            End If
        Next
        panelUnder = Nothing
    End Function

    Public Sub TabPage1_DragEnter(sender As Object, e As DragEventArgs)
        Dim link As NavBarItemLink = GetItemLink(e.Data)
        ' Only enabled navigation items can be dropped. Their name, caption and group are stored
        ' for TabPage1_DragDrop.
        If link IsNot Nothing AndAlso link.Item.Enabled Then
            e.Effect = DragDropEffects.Move
            vlink = link.ItemName
            nlink = link.Caption
            glink = link.Group.Name
            ' Clearing indelete re-arms TabPage1_DragDrop for this drag.
            indelete = False
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    Private Function GetItemLink(ByVal data As IDataObject) As NavBarItemLink
        Return TryCast(data.GetData(GetType(NavBarItemLink)), NavBarItemLink)
    End Function
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Backup runs only when the project INI enables it. Errors are shown but not rethrown,
            ' so closing continues.
            If Trim(INIRead(spath, projeto, "backup", "", False, False)) = "True" Then
                backup(0)
            End If
        Catch ex As Exception
            MsgBox(acha_idioma("Erro fechando... ", Nothing, 0) & ex.Message)
        End Try
    End Sub
    Public Function pparceiro(ByVal pat As String, Optional promodulo1 As String = "") As String
        pparceiro = ""
        ' Returns the path unchanged; promodulo1 is not used.
        pparceiro = pat
    End Function
    Public Function xstring(Optional promodulo1 As String = "") As String
        ' Precedence grows downward: the project INI value is replaced by the general INI value
        ' when conexgeral is "True". Both are replaced by the _conexao.ini value when dconexao is
        ' True.
        xstring = INIRead(spath, projeto, "stringODBC", "", True, False)
        grava_log("xstring1", "", "")
        If Trim(INIRead(spath, projeto, "sempregravar", "False", False, False)) = "True" Then
            ' With sempregravar set, the value just read is written back at once.
            INIWrite(spath, projeto, "stringODBC", xstring, True)
        End If
        If Trim(INIRead(spathg, "geral", "conexgeral", "", False, False)) = "True" Then
            xstring = Trim(INIRead(spathg, "geral", "stringODBC", "", False, False))
            grava_log("xstring2", "", "")
        End If
        If dconexao = True Then
            ' Drops the last four characters of spath, such as ".ini", so C:\p\a.ini becomes
            ' C:\p\a_conexao.ini. The current string is the default if that file lacks the key.
            xstring = INIRead(Mid(spath, 1, Len(spath) - 4) & "_conexao.ini", projeto, "StringODBC", xstring, False, False)
            grava_log("xstring3", "", "")
        End If

        ' Takes the text between "from" and the next "where" or "group". In "select * from
        ' clientes where x=1", "from" is at 10 and "where" at 24, so Mid(…, 14, 10) trims to
        ' "clientes".
        If InStr(LCase(promodulo1), "select") > 0 Then
            Dim samodulo1 As String = promodulo1
            Dim q1 As Integer = InStr(LCase(promodulo1), "from")
            Dim q2 As Integer = InStr(LCase(promodulo1), "where")
            If q2 = 0 Then q2 = InStr(LCase(promodulo1), "group")
            If q2 = 0 Then q2 = Len(samodulo1)
            promodulo1 = Trim(Mid(promodulo1, q1 + 4, q2 - q1 - 4))
        End If
        ' "propath" must be replaced before "path", because "path" is a substring of it. Reversing
        ' the order would corrupt the propath placeholder.
        xstring = Replace(xstring, "propath", propath)
        xstring = Replace(xstring, "path", pparceiro(pastaprojeto, promodulo1))

        If InStr(LCase(xstring), "#pass1#") > 0 Then
            ' The password placeholder is filled from the command line split on "/", by acha_pass.
            Dim argv = Split(commandline, "/")
            xstring = xstring.Replace("#pass1#", acha_pass(argv))
        End If
    End Function
    Public Sub subitem(x As Integer, y As Integer, my As String)
        ' Points the shared tabp at the selected tab page.
        tabp = TabControl1.TabPages(TabControl1.SelectedTabPageIndex)
        For Each ctr As Control In tabp.Controls
        Next
    End Sub

    Public Function vpathf(Optional n As Integer = 0) As String

        ' A non-empty dll_tab fixes the folder to that tab and leaves vpath untouched.
        If Trim(dll_tab) <> "" Then
            vpathf = pastaprojeto & "\" & pasta & "\ini\Tabpage" & Trim(dll_tab) & "\layout.ini"
        Else
            ' The condition ends in Or True, so this branch always runs and vpath is rebuilt on
            ' each call.
            If Trim(vpath) = "" Or n = 1 Or True Then
                Dim uvpath As String = "Tabpage" & Trim(TabControl1.SelectedTabPageIndex + 1)
                Try
                    ' acha_tabn of the tab caption overrides the index-based name when it is
                    ' positive. If the conversion fails, the name stays "Tabpage" plus the 1-based
                    ' index, such as Tabpage2 for the second tab.
                    Dim vpn As Integer = Trim(acha_tabn(tabp.Text))
                    If vpn > 0 Then uvpath = "Tabpage" & Trim(vpn)
                Catch ex As Exception

                End Try
                vvpath = pastaprojeto & "\" & pasta & "\ini\" & uvpath
                vpathf = pastaprojeto & "\" & pasta & "\ini\" & uvpath & "\layout.ini"
                vpath = vpathf
            Else
                vpathf = vpath
            End If
        End If
    End Function

    Private Sub Open1_FileOk(sender As Object, e As CancelEventArgs) Handles Open1.FileOk
        ' Uses the same folder naming as vpathf.
        Dim umpath As String = "Tabpage" & Trim(TabControl1.SelectedTabPageIndex + 1)
        Try
            Dim vpn As Integer = Trim(acha_tabn(tabp.Text))
            If vpn > 0 Then umpath = "Tabpage" & Trim(vpn)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        ' Acts only on charts. The shared gaugexch and vgauge fields are set, as criaGrafico does,
        ' before fchart1 opens modally.
        If TypeOf rightcontrol Is ChartControl Then
            vgauge = CType(rightcontrol, ChartControl).Name
            gaugexch = rightcontrol
            Dim frmchart As New fchart1
            frmchart.ShowDialog()
        End If
    End Sub
    Private Sub HTMLToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HTMLToolStripMenuItem.Click
        MenuStrip1.Visible = False
        ' Repaints the form without the menu strip before html() runs, then shows the menu again.
        Me.Refresh()
        html()
        MenuStrip1.Visible = True
    End Sub

End Class
