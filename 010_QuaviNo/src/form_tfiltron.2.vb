' Sets up a filter form that collects a date range and filter values, driven by settings read
' through INI.INIRead from sPath under the section projeto. On load it toggles menu items and
' attaches tooltips naming the query placeholder each control feeds. It also sizes the form and
' panel and, when free filtering is on, lists the data sources of a dashboard hosted in tabp.
' monta_pick then chooses list boxes or date pickers for the two dates, may set both pickers to
' today from the command line, and ends by calling salva_original.
Imports DevExpress.XtraCharts
Imports Microsoft.VisualBasic.FileIO
Imports DevExpress.Utils
Imports DevExpress.Dashboard.Native
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors.Repository

Partial Public Class form_tfiltron
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Centres the form horizontally in the primary screen's working area on every activation and
    ''' pins it 150 pixels from the top; e.g. width 1366 and form 801 give 282.5, which CInt rounds
    ''' to even, 282.
    ''' </summary>
    Private Sub Form_tfiltro_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

        Dim x As Integer = 0
        x = CInt((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2)

        Me.Left = x
        Me.Top = 150

    End Sub
    Private Sub form_tfiltro_onclosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing by the user is cancelled and the form is only hidden, so this instance and the
        ' values picked in it stay alive for the next time it is shown.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If

    End Sub
    Private Sub DateTimePicker_Enter(sender As Object, e As EventArgs) Handles pick1.Enter, pick2.Enter
        Dim picker As DateTimePicker = DirectCast(sender, DateTimePicker)
        ' Select is queued with BeginInvoke so it runs after the Enter event has finished, rather
        ' than while focus is still being changed.
        Me.BeginInvoke(New Action(Sub() picker.Select()))
    End Sub
    Private Sub Form_tfiltro_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        AddHandler pick1.Enter, AddressOf DateTimePicker_Enter
        AddHandler pick2.Enter, AddressOf DateTimePicker_Enter
        MenuStrip1.Visible = True
        Me.Icon = form1.Icon
        Me.Text = "Filtros"

        ' Only the exact trimmed text "True" hides the menu item; a missing key reads as "" and
        ' leaves it as designed.
        If Trim(INI.INIRead(sPath, projeto, "ncancelar", "", False, False)) = "True" Then

            ToolStripMenuItem1.Visible = False

        End If


        ' The OK item is set explicitly both ways, so any value other than "True" shows it again.
        If Trim(INI.INIRead(sPath, projeto, "okf", "", False, False)) = "True" Then

            OKToolStripMenuItem.Visible = False
        Else

            OKToolStripMenuItem.Visible = True
        End If

        manual_translate(Me, "filtro")
        tutorial(MenuStrip1, "filtro")

        idioma(Me, "filtro")
        ' The two extra menu items are only made visible in "desenv" mode; otherwise they keep
        ' their designer visibility.
        If modo = "desenv" Then

            FiltrosAdicionaisToolStripMenuItem.Visible = True
            CamposAutorizadosToolStripMenuItem.Visible = True

        End If

        ' Each tooltip names the placeholder that the control's value fills in queries; TextBox1
        ' and listbox3i share #tfiltro7#, and TextBox2 and listbox3j share #tfiltro8#.
        Dim ToolTip1 As New ToolTip

        ToolTip1.SetToolTip(ListBox1, "Use nas querys: #dt1#")
        ToolTip1.SetToolTip(ListBox2, "Use nas querys: #dt2#")

        ToolTip1.SetToolTip(Label1, "Use nas querys: #dt1# e #dt2#")

        ToolTip1.SetToolTip(listbox3, "Use nas querys: #tfiltro#")
        ToolTip1.SetToolTip(tfiltro, "Use nas querys: #tfiltro#")
        ToolTip1.SetToolTip(listbox3a, "Use nas querys: #tfiltro2#")
        ToolTip1.SetToolTip(tfiltroa, "Use nas querys: #tfiltro2#")
        ToolTip1.SetToolTip(listbox3b, "Use nas querys: #tfiltro3#")
        ToolTip1.SetToolTip(tfiltrob, "Use nas querys: #tfiltro3#")
        ToolTip1.SetToolTip(listbox3c, "Use nas querys: #tfiltro4#")
        ToolTip1.SetToolTip(tfiltroc, "Use nas querys: #tfiltro4#")
        ToolTip1.SetToolTip(listbox3d, "Use nas querys: #tfiltro5#")
        ToolTip1.SetToolTip(tfiltrod, "Use nas querys: #tfiltro5#")
        ToolTip1.SetToolTip(listbox3e, "Use nas querys: #tfiltro6#")
        ToolTip1.SetToolTip(tfiltroe, "Use nas querys: #tfiltro6#")
        ToolTip1.SetToolTip(listbox3f, "Use nas querys: #tfiltro9#")
        ToolTip1.SetToolTip(tfiltrof, "Use nas querys: #tfiltro9#")
        ToolTip1.SetToolTip(listbox3i, "Use nas querys: #tfiltro7#")
        ToolTip1.SetToolTip(tfiltroi, "Use nas querys: #tfiltro7#")
        ToolTip1.SetToolTip(listbox3j, "Use nas querys: #tfiltro8#")
        ToolTip1.SetToolTip(tfiltroj, "Use nas querys: #tfiltro8#")
        ToolTip1.SetToolTip(TextBox1, "Use nas querys: #tfiltro7#")
        ToolTip1.SetToolTip(Label3, "Use nas querys: #tfiltro7#")

        ToolTip1.SetToolTip(Label4, "Use nas querys: #tfiltro8#")
        ToolTip1.SetToolTip(TextBox2, "Use nas querys: #tfiltro8#")
        ' ComboBox1 is hidden if either the "string" date format or the "atalhodatas" setting
        ' applies.
        If LCase(INI.INIRead(sPath, projeto, "formatdate", "", False, False)) = "string" Then
            ComboBox1.Visible = False

        End If

        If Trim(INI.INIRead(sPath, projeto, "atalhodatas", "", False, False)) = "True" Then

            ComboBox1.Visible = False

        End If

        ' Starting height is the panel height plus 170; e.g. a 300-pixel panel gives 470, which
        ' free-filter mode then raises to its minimum of 532.
        Me.Height = Panel1.Height + 20 + 150

        If Me.Height < (150 + 340 + 5 + 5 + 32) And INI.INIRead(sPath, projeto, "filtrolivre", False, False, False) = "True" Then
            Me.Height = 150 + 340 + 5 + 5 + 32
        End If

        ' These panel heights are provisional; later steps set 500, then maybe 100, then maybe the
        ' saved wpult.
        Panel1.Height = 200


        ' The key is built from the selected tab's one-based index, e.g. index 0 reads
        ' "tabpages1_itexto"; an empty result falls back to the global "itexto".
        Dim itex As String = Trim(INI.INIRead(sPath, projeto, "tabpages" & Trim(form1.TabControl1.SelectedTabPageIndex + 1) & "_itexto", "", False, False))

        If Trim(itex) = "" Then
            itex = Trim(INI.INIRead(sPath, projeto, "itexto", "", False, False))
        End If

        If Trim(itex) <> "" Then
            Label1.Text = itex
        End If

        Checked1.Properties.AllowMultiSelect = True
        Checked1.Properties.SelectAllItemCaption = "Todos"


        CType(Checked1.Properties, RepositoryItemPopupContainerEdit).TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        CType(Checked1.Properties, RepositoryItem).Appearance.Options.UseForeColor = True

        If INI.INIRead(sPath, projeto, "filtrolivre", False, False, False) = "True" Then
            ComboBox2.Items.Clear()
            If tabp.Controls.Count > 0 Then
                Dim tc As Integer = -1
                ' Only the first two controls of tabp are checked for a dashboard designer or
                ' viewer, and control 0 takes precedence.
                If TypeOf tabp.Controls(0) Is DevExpress.DashboardWin.DashboardDesigner Or TypeOf tabp.Controls(0) Is DevExpress.DashboardWin.DashboardViewer Then
                    tc = 0
                End If
                If tc < 0 Then
                    If tabp.Controls.Count > 1 Then
                        If TypeOf tabp.Controls(1) Is DevExpress.DashboardWin.DashboardDesigner Or TypeOf tabp.Controls(1) Is DevExpress.DashboardWin.DashboardViewer Then
                            tc = 1
                        End If
                    End If
                End If
                If tc > -1 Then

                    ' Declared as Object so the loop below resolves Dashboard at run time for
                    ' either control type.
                    Dim dx As Object

                    If TypeOf tabp.Controls(tc) Is DevExpress.DashboardWin.DashboardDesigner Then
                        dx = CType(tabp.Controls(tc), DevExpress.DashboardWin.DashboardDesigner)
                    Else
                        dx = CType(tabp.Controls(tc), DevExpress.DashboardWin.DashboardViewer)
                    End If

                    Dim i As Integer = 0
                    ' ComboBox2 is cleared first, so each load lists the data source names once,
                    ' in the dashboard's order.
                    For i = 0 To CInt(dx.Dashboard.DataSources.Count - 1)
                        Dim fonte As String
                        fonte = dx.Dashboard.DataSources(i).Name
                        ComboBox2.Items.Add(fonte)
                    Next


                End If
            End If


        End If

        Me.Visible = True

        ' With no filter (temfiltro False) the form collapses to a 100-pixel panel and a 150-pixel
        ' form before acerta_local runs.
        Panel1.Height = 500

        If temfiltro = False Then

            Panel1.Height = 100

            Me.Height = 150
        End If

        acerta_local()


        ' A positive wult restores the saved sizes, overriding every height set above.
        If wult > 0 Then

            Panel1.Height = wpult
            Me.Height = wult

        End If

        ' Re-centres after resizing, using the same formula as the Activated handler.
        Dim x As Integer = CInt((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2)

        Me.Left = x
        Me.Top = 150

    End Sub
    ''' <summary>
    ''' Chooses how the two date inputs are shown from the "formatdate" setting, placing each picker
    ''' over its list box when pickers are used.
    ''' </summary>
    Sub monta_pick()
        ' All date labels and pickers start hidden; each branch below turns on only what it needs.
        Label1.Visible = False
        pick1.Visible = False
        Label2.Visible = False
        pick2.Visible = False
        Dim formatdate As String = LCase(INI.INIRead(sPath, projeto, "formatdate", "", False, False))
        grava_log("tipo= ", formatdate, "", "")
        ' "string" and "integer" formats keep dates in ListBox1 and ListBox2, and the pickers stay
        ' hidden.
        If formatdate = "string" Or formatdate = "integer" Then
            grava_log("invis= ", formatdate, "", "")

            pick1.Visible = False
            pick2.Visible = False
            ListBox1.Visible = True
            ListBox2.Visible = True

            Label1.Visible = True
            Label2.Visible = True
        End If

        ' Any other non-empty format uses the pickers; an empty format falls to the Else branch
        ' below.
        If Trim(formatdate) <> "string" And Trim(formatdate) <> "integer" And Trim(formatdate) <> "" Then
            Me.Visible = True
            Panel1.Visible = True
            ListBox1.Visible = False

            pick1.Visible = True
            Label1.Visible = True
            pick1.Top = ListBox1.Top
            pick1.Left = ListBox1.Left

            pick1.RightToLeft = Windows.Forms.RightToLeft.Yes

            pick1.Width = ListBox1.Width

            ' A missing "date2" defaults to "True" and a missing tab "_pfinal" to "False", so by
            ' default the second picker is shown.
            If INI.INIRead(sPath, projeto, "date2", "True", False, False) = "True" Then

                If Trim(INI.INIRead(sPath, projeto, "tabpages" & Trim(form1.TabControl1.SelectedTabPageIndex + 1) & "_pfinal", "False", False, False)) <> "True" Then
                    pick2.Visible = True
                    ListBox2.Visible = False

                    pick2.Top = ListBox2.Top
                    pick2.Left = ListBox2.Left
                    pick2.Width = ListBox2.Width
                Else
                    pick2.Visible = False
                    ListBox2.Visible = False
                End If
            Else

                pick2.Visible = False
                ListBox2.Visible = False
                Label2.Visible = False

            End If

            Try
                pick1.Visible = True
                grava_log("pick2= ", CStr(pick2.Visible), "", "")

                If pick2.Visible = True Then
                    ListBox2.Visible = False

                    pick2.Top = ListBox2.Top
                    pick2.Left = ListBox2.Left
                    pick2.Width = ListBox2.Width
                    ' A ListBox2 text that is not a date (e.g. empty) leaves the picker as it is,
                    ' and the command-line date defaults below still run.
                    If IsDate(ListBox2.Text) Then pick2.Value = CDate(ListBox2.Text)
                    pick2.Visible = True

                    Dim parts As Object
                    ' Command line segments are split on "/"; e.g. "a/b/c" gives parts(2) = "c".
                    parts = Split(Command(), "/")

                    ' Today's date is only considered with at least three segments and no "probi"
                    ' anywhere in the command line.
                    If UBound(parts) >= 2 And InStr(LCase(Command()), "probi") = 0 And Command() <> "" Then

                        ' A non-empty third segment without any of these keywords leaves the
                        ' pickers unchanged; otherwise "datadefault" anywhere in the command line
                        ' sets both pickers to today.
                        If Trim(parts(2)) <> "" And InStr(LCase(parts(2)), "tfiltro1") = 0 And InStr(LCase(parts(2)), "conexao") = 0 And InStr(LCase(parts(2)), "args") = 0 And InStr(LCase(parts(2)), "pass1") = 0 And InStr(LCase(parts(2)), "tv=") = 0 And InStr(LCase(parts(2)), "pass") = 0 And InStr(LCase(parts(2)), "login") = 0 Then

                        Else

                            If InStr(LCase(Command()), "datadefault") > 0 Then

                                Try
                                    ' Round-tripping through ToShortDateString drops the time of
                                    ' day, so the picker holds today at midnight.
                                    pick1.Value = CDate(Now.ToShortDateString)

                                    grava_log("pick1-now", CStr(pick1.Value), "", "")
                                Catch ex As Exception

                                End Try
                                Try
                                    pick2.Value = CDate(Now.ToShortDateString)
                                Catch ex As Exception

                                End Try
                            End If


                        End If


                    End If
                End If

            Catch ex As Exception

            End Try

        Else

            ' Covers the list-box formats and an empty format; it only hides the second date when
            ' "date2" or the tab's "_pfinal" setting turns it off.
            Label1.Visible = True
            If INI.INIRead(sPath, projeto, "date2", "True", False, False) = "True" Then

                If Trim(INI.INIRead(sPath, projeto, "tabpages" & Trim(form1.TabControl1.SelectedTabPageIndex + 1) & "_pfinal", "False", False, False)) <> "True" Then

                Else

                    pick2.Visible = False
                    ListBox2.Visible = False
                End If
            Else
                pick2.Visible = False
                ListBox2.Visible = False
                Label2.Visible = False

            End If


        End If

        ' Reached on every path, after the visibility and picker values have been settled.
        salva_original()

    End Sub
End Class
