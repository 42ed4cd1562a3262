' Handles form1 actions on the objects in the current tab page (tabp): deleting charts and BI
' layouts, toggling the navigation bar and scrolling, editing a BI cube, and restyling charts
' after their data binds. The deletion routines build a tab folder name from the selected tab
' index, or from acha_tabn when it returns a positive number, and use it to find the object's
' files and INI section. Shared fields such as vgauge, rightcontrol, gaugexch and indelete hold
' the current object between these routines, Form_bi and the reload calls. Chart styling is read
' from INI keys under vpath, grouped by chart name, and most editing shortcuts run only when modo
' is "desenv".
Imports System.Xml
Imports System.Collections.Generic
Imports System.IO
Imports System.Net.Mail
Imports System.Windows.Forms.NativeWindow
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraEditors
Imports DevExpress
Imports DevExpress.XtraTabbedMdi
Imports System.Security.Permissions
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraCharts
Imports DevExpress.XtraPrinting
Partial Public Class form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes a chart only after a Yes confirmation: its xml, txt and memo files, its section in
    ''' the layout INI at vpathf(0), and the control on the tab. vgauge is set to the chart name
    ''' first so the file paths and apaga act on this chart.
    ''' </summary>
    Public Sub exclui_chart(ByVal gaugexch As DevExpress.XtraCharts.ChartControl)
        Select Case MessageBox.Show(ActiveForm, acha_idioma("Confirma exclusão do objeto: ", Nothing, 0) + gaugexch.Name, projeto, MessageBoxButtons.YesNo)
            Case System.Windows.Forms.DialogResult.Yes
                vgauge = gaugexch.Name
                Dim vpathl As String = vpathf(0)
                ' Trim turns the number into text, so the first tab (index 0) gives "Tabpage1".
                Dim vaba As String = "Tabpage" + Trim(TabControl1.SelectedTabPageIndex + 1)
                Try
                    ' A positive result from acha_tabn replaces the index-based name. Any
                    ' conversion error is swallowed and the index-based name is kept.
                    Dim taba As Integer = Trim(acha_tabn(tabp.Text))
                    If taba > 0 Then
                        vaba = "Tabpage" + Trim(taba)
                    End If
                Catch ex As Exception
                End Try

                ' Charts whose "modelo" key is "novo" keep their files in the tab's ini folder.
                ' All others keep them in the project's Templates folder.
                If Trim(INI.INIRead(vpathl, gaugexch.Name, "modelo", "", False, False)) = "novo" Then 'arquivo novo
                    File.Delete(pastaprojeto & "\" & pasta & "\ini\" & vaba & "\" & vgauge & ".xml")
                    File.Delete(pastaprojeto & "\" & pasta & "\ini\" & vaba & "\" & vgauge & ".txt")
                    File.Delete(pastaprojeto & "\" & pasta & "\ini\" & vaba & "\" & vgauge & ".memo")
                Else
                    File.Delete(pastaprojeto & "\" & pasta & "\Templates\" & vgauge & ".xml")
                    File.Delete(pastaprojeto & "\" & pasta & "\templates\" & vgauge & ".txt")
                    File.Delete(pastaprojeto & "\" & pasta & "\templates\" & vgauge & ".memo")
                End If
                ' The INI section is removed only after the files, since the "modelo" key read
                ' above decides which folder to clear.
                INI.INIDeleteSec(vpathl, gaugexch.Name)
                apaga(gaugexch.Name)
                indelete = False
                tabp.Controls.Remove(gaugexch)
                MessageBox.Show(ActiveForm, acha_idioma("Objeto excluido!", Nothing, 0), projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

    Private Sub MostrarNavBarToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If modo = "desenv" Then tnav()
    End Sub

    ''' <summary>
    ''' Toggles the navigation bar panel unless the tab holds a BI cube form. After the toggle,
    ''' BringToFront keeps the panel on top of the tab's controls.
    ''' </summary>
    Public Sub tnav()
        Dim permitido As Boolean = True
        If tabp.Controls.Count > 0 Then
            ' Only the first control is checked, because a BI cube form fills the tab on its own.
            If TypeOf tabp.Controls(0) Is Form_ccubex Then permitido = False
            If permitido = False Then
                MessageBox.Show(ActiveForm, acha_idioma("Navbar não pode ser habilitado em abas com BI, dashboard ou relatório!", Nothing, 0))
                Exit Sub
            End If
        End If
        pnNavBar.Visible = Not pnNavBar.Visible
        pnNavBar.BringToFront()
        reabilita()
    End Sub
    Private Sub MostrarScrollQdoNecessárioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MostrarScrollQdoNecessárioToolStripMenuItem.Click
        ' Each page's AutoScroll is flipped on its own, so pages that differ stay different. Each
        ' page is cast to XtraPanel, and its vertical scroll step is set to 20.
        For x = 0 To TabControl1.TabPages.Count - 1
            CType(TabControl1.TabPages(x), DevExpress.XtraEditors.XtraPanel).AutoScroll = Not CType(TabControl1.TabPages(x), DevExpress.XtraEditors.XtraPanel).AutoScroll
            CType(TabControl1.TabPages(x), DevExpress.XtraEditors.XtraScrollableControl).VerticalScroll.SmallChange = 20
        Next
    End Sub
    Private Sub form1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyValue = Keys.ControlKey Then
            m_ControlKeyPressed = True
        End If
        If e.KeyCode = Keys.F5 Then
            atualizar(True)
        End If
        If e.KeyCode = Keys.F11 Then
            ' F11 is blocked when the project's "F11" key is "True", except in development mode,
            ' where it always works.
            If Trim(INI.INIRead(spath, projeto, "F11", "", False, False)) <> "True" Or modo = "desenv" Then tcheia(0)
        End If
        If e.KeyCode = Keys.F12 Then
            If modo = "desenv" Then tnav()
        End If
        If e.KeyCode = Keys.F2 Then
            If modo = "desenv" Then editar()
        End If
        If e.KeyCode = Keys.Delete Then
            If modo = "desenv" Then deletar()
        End If

    End Sub

    Private Sub NewsFenraVelToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim newsbi As System.Diagnostics.Process = New System.Diagnostics.Process()
        ' The help PDF is launched through the shell with the ajuda folder under the startup path
        ' as working directory.
        newsbi.StartInfo.WorkingDirectory = Application.StartupPath & "\ajuda"
        newsbi.StartInfo.FileName = "NewsMelleTecBI.pdf"
        newsbi.Start()
    End Sub
    Private Sub ToolStripMenuItem14_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem14.Click
        'compartilhar bi
        If modo = "desenv" Then
            ' The right-clicked control is expected to be a PictureBox. Its name is stored in
            ' vgauge before Form_bi opens.
            vgauge = CType(rightcontrol, PictureBox).Name
            Dim f As New Form_bi
            f.ShowDialog()
            indelete = False
        End If

    End Sub
    Private Sub ImprimirToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ImprimirToolStripMenuItem1.Click
        imprimir()
    End Sub
    Public Sub editar()
        If tabp.Controls.Count > 0 Then
            Try
                ' If the tab holds a BI cube form, that form becomes the target, whatever was
                ' right-clicked before.
                If TypeOf tabp.Controls(0) Is Form_ccubex Then rightcontrol = tabp.Controls(0)
            Catch ex As Exception

            End Try

        End If
        If TypeOf rightcontrol Is Form_ccubex Then
            Dim form_ccube7 As Form_ccubex = New Form_ccubex
            ' Looks up the cube form on the tab by the control name "form_ccubex" and reads the
            ' name of its cube into vgauge.
            Dim form_ccube7n As Form_ccubex = CType(tabp.Controls("form_ccubex"), Form_ccubex)
            vgauge = form_ccube7n.dcube1n(form_ccube7n).Name
            Dim frmc As New Form_bi
            frmc.ShowDialog()
            ' After the dialog closes, the tab is emptied and rebuilt by carrega_sql, so the
            ' edited cube is shown again.
            tabp.Controls.Clear()
            carrega_sql("sim", "novo", "", False, "", "")
            indelete = False
        End If
        indelete = False
    End Sub
    Public Sub deletar()


    End Sub
    ''' <summary>
    ''' Deletes a BI after confirmation: its Templates xml and its section in the tab's layout.ini,
    ''' named after rightcontrol. The tab is then cleared.
    ''' </summary>
    Public Sub exclui_bi()
        vgauge = rightcontrol.name
        Select Case MessageBox.Show(ActiveForm, acha_idioma("Confirma exclusão do BI: ", Nothing, 0) + vgauge + "?", projeto, MessageBoxButtons.YesNo)
            Case System.Windows.Forms.DialogResult.Yes
                File.Delete(pastaprojeto & "\" & pasta & "\Templates\" & vgauge & ".xml")
                Dim vaba As String = "Tabpage" + Trim(TabControl1.SelectedTabPageIndex + 1)
                Try
                    Dim taba As Integer = Trim(acha_tabn(tabp.Text))
                    If taba > 0 Then
                        vaba = "Tabpage" + Trim(taba)
                    End If
                Catch ex As Exception
                End Try
                INI.INIDeleteSec(pastaprojeto & "\" & pasta & "\ini\" & vaba & "\layout.ini", vgauge)
                tabp.Controls.Clear()
        End Select

    End Sub

    Private Sub DicionárioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DicionárioToolStripMenuItem.Click
        Form_dic.ShowDialog()
    End Sub
    ''' <summary>
    ''' Runs after a chart's data binds. It applies the settings saved for that chart: which series
    ''' are visible, one pane per series, series names, series types and line styling.
    ''' </summary>
    Private Sub chart_BoundDataChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim cco As DevExpress.XtraCharts.ChartControl = DirectCast(sender, DevExpress.XtraCharts.ChartControl)
            If cco IsNot Nothing Then
                'visiveis
                Try
                    Dim visiveis As String = INI.INIRead(vpath, cco.Name, "visiveis", "", False, False)
                    If Trim(visiveis) <> "" Then
                        ' A series stays visible only if its trimmed name equals an entry in the
                        ' list. With "A|B", series "B" is hidden at "A", then shown at "B" and
                        ' skips ahead. Series "C" ends up hidden.
                        Dim avisiveis() As String = Split(visiveis, "|")
                        For i As Integer = 0 To cco.Series.Count - 1
                            For x As Integer = 0 To UBound(avisiveis)
                                If Trim(avisiveis(x)) = Trim(cco.Series(i).Name) Then
                                    cco.Series(i).Visible = True
                                    GoTo proxx
                                Else
                                    cco.Series(i).Visible = False
                                End If
                            Next
proxx:
                        Next
                    End If
                Catch ex As Exception

                End Try


                Try
                    If cco.Series.Count > 0 Then
                        Dim paineis As Boolean = False
                        ' The menu check mark is synced to the saved "paineis" value so the toggle
                        ' below starts from the right state.
                        If Trim(INI.INIRead(vpath, cco.Name, "paineis", "", False, False)) = "sim" Then paineis = True
                        AlternarPainéisToolStripMenuItem1.Checked = paineis
                        Try
                            ' Panes are cleared in a Try because a non-XY diagram fails the cast.
                            CType(cco.Diagram, XYDiagram).Panes.Clear()
                        Catch ex As Exception

                        End Try
                        If cco.Diagram IsNot Nothing AndAlso (paineis And cco.Diagram.ToString = "(XYDiagram)") Then

                            Dim diagram2d As DevExpress.XtraCharts.XYDiagram
                            diagram2d = cco.Diagram
                            diagram2d.Panes.Clear()
                            ' Series 0 stays on the default pane. Each later series gets a new
                            ' pane, which is always added because the pane list was just cleared.
                            For i As Integer = 1 To cco.Series.Count - 1
                                ' Create a new pane.
                                Dim newPane As New DevExpress.XtraCharts.XYDiagramPane("The Pane's Name")
                                ' Add the pane to the chart.
                                If diagram2d.Panes.Count < i Then diagram2d.Panes.Add(newPane)
                                CType(cco.Series(i).View, DevExpress.XtraCharts.XYDiagramSeriesViewBase).Pane = newPane
                            Next
                        End If
                        Dim ctp As String = ""
                        ' This loop is 1-based, so series i - 1 is the one styled on each pass.
                        For i As Integer = 1 To cco.Series.Count
                            Try
                                If Trim(INI.INIRead(vpath, cco.Name, "chnivel", "", False, False)) = "True" Then
                                    ' With "chnivel" set, only the last pipe segment is kept, so
                                    ' "Norte|Vendas" becomes "Vendas".
                                    cco.Series(i - 1).Name = cco.Series(i - 1).Name.Split("|").Last
                                End If
                                ' Type keys are "tipo" for the first series, then "tipo1", "tipo2"
                                ' and so on.
                                Dim aca As String = Trim(i - 1)
                                If i = 1 Then aca = ""
                                Dim tiposerie As String = Trim(INI.INIRead(vpath, cco.Name, "tipo" & aca, "", False, False))
                                If i = 1 Then ctp = tiposerie
                                ' A series with no type of its own falls back to the first series'
                                ' type.
                                If Trim(tiposerie) = "" Then tiposerie = ctp
                                ' A 3D type ends the whole handler, so the remaining series keep
                                ' their current views.
                                If InStr(tiposerie, "3D") > 0 Then Exit Sub
                                Try
                                    ' The saved text is parsed as a ViewType name, ignoring case.
                                    If Trim(tiposerie) <> "" Then cco.Series(i - 1).ChangeView(System.Enum.Parse(GetType(DevExpress.XtraCharts.ViewType), tiposerie, True))
                                    If Trim(LCase(tiposerie)) = "line" Or Trim(LCase(tiposerie)) = "spline" Then
                                        CType(cco.Series(i - 1).View, LineSeriesView).LineStyle.Thickness = 3
                                        CType(cco.Series(i - 1).View, LineSeriesView).LineMarkerOptions.Visible = True
                                        ' Line and spline markers are size 3 when "nomarker" is
                                        ' "True", otherwise size 10.
                                        If Trim(INI.INIRead(vpath, cco.Name, "nomarker", "", False, False)) = "True" Then
                                            CType(CType(cco.Series(i - 1).View, LineSeriesView).LineMarkerOptions, SimpleMarker).Size = 3
                                        Else
                                            CType(CType(cco.Series(i - 1).View, LineSeriesView).LineMarkerOptions, SimpleMarker).Size = 10
                                        End If
                                    End If
                                Catch ex As Exception
                                    MessageBox.Show(ActiveForm, "bound= " + ex.Message)
                                End Try
                            Catch ex As Exception
                                MessageBox.Show(ActiveForm, "bound2= " + ex.Message)
                            End Try
                        Next
                    End If
                Catch ex As Exception
                    MessageBox.Show(ActiveForm, "Erro chart-bound: " + ex.Message)
                End Try
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AlternarPainéisToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AlternarPainéisToolStripMenuItem1.Click
        AlternarPainéisToolStripMenuItem1.Checked = Not AlternarPainéisToolStripMenuItem1.Checked
        gaugexch = rightcontrol
        ' Saves the new pane choice as "sim" or "nao", then reloads the right-clicked chart so the
        ' choice takes effect.
        If AlternarPainéisToolStripMenuItem1.Checked Then INI.INIWrite(vpath, gaugexch.Name, "paineis", "sim", False) Else INI.INIWrite(vpath, gaugexch.Name, "paineis", "nao", False)
        load_chart(gaugexch, gaugexch, True, "", "", "", "", "", "", "")
    End Sub

    ''' <summary>
    ''' Returns True when the trimmed str equals any non-empty trimmed entry of the comma list bloq.
    ''' For example, " b" matches "a, b,,c". An empty bloq returns False, and an empty str never
    ''' matches because empty entries are skipped.
    ''' </summary>
    Public Function acha_bloq(ByVal str As String, ByVal bloq As String) As Boolean
        acha_bloq = False
        Dim aca() As String
        If Trim(bloq) <> "" Then
            aca = Split(bloq, ",")
            For xx As Integer = 0 To UBound(aca)
                If Trim(aca(xx)) <> "" Then
                    If Trim(str) = Trim(aca(xx)) Then
                        acha_bloq = True
                        Exit For
                    End If
                End If
            Next
        End If
    End Function

    Private Sub AbrirChamadoSugestõesCríticasToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim abri As System.Diagnostics.Process = New System.Diagnostics.Process()
        ' Opens the support page with the system's default handler.
        abri.StartInfo.FileName = "http://suporte.example"
        abri.Start()
    End Sub

    Private Sub FazerCópiaDoProjetoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FazerCópiaDoProjetoToolStripMenuItem.Click
        ' Starts a copy of the project through backup with argument 0.
        backup(0)
    End Sub
End Class
