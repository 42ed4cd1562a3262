' Sets up a filter dialog from per-project INI settings and the state of the main form. On load it
' sets menu visibility, adds tooltips that name the query placeholder each control feeds, and
' sizes and centres the window. When "filtrolivre" is "True", it also fills ComboBox2 with the
' data source names of a dashboard designer or viewer found on tabp. monta_pick decides whether
' dates are entered with the pickers or the list boxes, based on "formatdate". It then seeds the
' picker values from day offsets and command-line switches and finishes by calling salva_original.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTab
Imports System.Data.OleDb
Imports DevExpress.XtraReports.Design

Partial Public Class Form_tfiltro
    Inherits System.Windows.Forms.Form

    Private Sub Form_tfiltro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddHandler pick1.Enter, AddressOf DateTimePicker_Enter
        AddHandler pick2.Enter, AddressOf DateTimePicker_Enter

        MenuStrip1.Visible = True
        Me.Icon = form1.Icon
        Me.Text = "Filtros"
        ' The item is hidden only when the trimmed value is exactly "True", since the comparison
        ' is case-sensitive; any other value leaves it at its designer default.
        If Trim(INIRead(form1.sPath, projeto, "ncancelar", "", False, False)) = "True" Then ToolStripMenuItem1.Visible = False
        ' Both branches assign, so the OK item's visibility is always set explicitly here.
        If Trim(INIRead(form1.sPath, projeto, "okf", "", False, False)) = "True" Then
            OKToolStripMenuItem.Visible = False
        Else
            OKToolStripMenuItem.Visible = True
        End If
        manual_translate(Me, "filtro")

        tutorial(MenuStrip1, "filtro")
        idioma(Me, "filtro")

        ' The two items are shown only when modo is "desenv"; in any other mode their visibility
        ' is not touched here.
        If modo = "desenv" Then
            FiltrosAdicionaisToolStripMenuItem.Visible = True
            CamposAutorizadosToolStripMenuItem.Visible = True
        End If

        ' The placeholder numbers do not follow the letter suffixes: f maps to #tfiltro9#, i and
        ' TextBox1/Label3 map to #tfiltro7#, and j and TextBox2/Label4 map to #tfiltro8#.
        Dim toolTip1 As New ToolTip()
        With toolTip1
            .SetToolTip(ListBox1, "Use nas querys: #dt1#")
            .SetToolTip(ListBox2, "Use nas querys: #dt2#")
            .SetToolTip(Label1, "Use nas querys: #dt1# e #dt2#")
            .SetToolTip(listbox3, "Use nas querys: #tfiltro#")
            .SetToolTip(tfiltro, "Use nas querys: #tfiltro#")
            .SetToolTip(listbox3a, "Use nas querys: #tfiltro2#")
            .SetToolTip(tfiltroa, "Use nas querys: #tfiltro2#")
            .SetToolTip(listbox3b, "Use nas querys: #tfiltro3#")
            .SetToolTip(tfiltrob, "Use nas querys: #tfiltro3#")
            .SetToolTip(listbox3c, "Use nas querys: #tfiltro4#")
            .SetToolTip(tfiltroc, "Use nas querys: #tfiltro4#")
            .SetToolTip(listbox3d, "Use nas querys: #tfiltro5#")
            .SetToolTip(tfiltrod, "Use nas querys: #tfiltro5#")
            .SetToolTip(listbox3e, "Use nas querys: #tfiltro6#")
            .SetToolTip(tfiltroe, "Use nas querys: #tfiltro6#")
            .SetToolTip(listbox3f, "Use nas querys: #tfiltro9#")
            .SetToolTip(tfiltrof, "Use nas querys: #tfiltro9#")
            .SetToolTip(listbox3i, "Use nas querys: #tfiltro7#")
            .SetToolTip(tfiltroi, "Use nas querys: #tfiltro7#")
            .SetToolTip(listbox3j, "Use nas querys: #tfiltro8#")
            .SetToolTip(tfiltroj, "Use nas querys: #tfiltro8#")
            .SetToolTip(TextBox1, "Use nas querys: #tfiltro7#")
            .SetToolTip(Label3, "Use nas querys: #tfiltro7#")
            .SetToolTip(Label4, "Use nas querys: #tfiltro8#")
            .SetToolTip(TextBox2, "Use nas querys: #tfiltro8#")

        End With

        ' ComboBox1 is hidden if either condition holds: "formatdate" equals "string" in any
        ' letter case, or "atalhodatas" is exactly "True".
        If LCase(INIRead(form1.sPath, projeto, "formatdate", "", False, False)) = "string" Then ComboBox1.Visible = False
        If Trim(INIRead(form1.sPath, projeto, "atalhodatas", "", False, False)) = "True" Then ComboBox1.Visible = False

        Dim wtext As String

        ' The form height is Panel1's current height plus 170, so a 300-pixel panel gives 470,
        ' which is raised to 532 when "filtrolivre" is "True".
        Me.Height = Panel1.Height + 20 + 150
        If Me.Height < 532 And INIRead(form1.sPath, projeto, "filtrolivre", False, False, False) = "True" Then
            Me.Height = 532
        End If
        ' Panel1's height was already used above, so it can be reset now; later steps resize it
        ' again.
        Panel1.Height = 200
        ' The key is built from the selected tab index plus one, so index 0 reads
        ' "tabpages1_itexto". If that is blank, "itexto" is read instead, and if both are blank
        ' Label1 keeps its text.
        wtext = Trim(INIRead(form1.sPath, projeto, "tabpages" & Trim(CStr(form1.TabControl1.SelectedTabPageIndex + 1)) & "_itexto", "", False, False))
        If Trim(wtext) = "" Then
            wtext = Trim(INIRead(form1.sPath, projeto, "itexto", "", False, False))
        End If
        If Trim(wtext) <> "" Then
            Label1.Text = wtext
        End If

        Checked1.Properties.AllowMultiSelect = True
        Checked1.Properties.SelectAllItemCaption = "Todos"
        Checked1.Properties.TextEditStyle = TextEditStyles.DisableTextEditor
        Checked1.Properties.Appearance.Options.UseForeColor = True

        If INIRead(form1.sPath, projeto, "filtrolivre", False, False, False) = "True" Then

            ComboBox2.Items.Clear()

            ' Only the first two controls of tabp are checked. Index 0 wins if it is a designer or
            ' viewer; otherwise index 1 is tried. If neither matches, ComboBox2 stays empty
            ' because it was cleared above.
            If tabp.Controls.Count > 0 Then
                Dim tabIndex As Integer = -1

                If TypeOf (tabp.Controls.Item(0)) Is DevExpress.DashboardWin.DashboardDesigner Or TypeOf (tabp.Controls.Item(0)) Is DevExpress.DashboardWin.DashboardViewer Then
                    tabIndex = 0
                End If
                If tabIndex < 0 Then
                    If tabp.Controls.Count > 1 Then
                        If TypeOf (tabp.Controls.Item(1)) Is DevExpress.DashboardWin.DashboardDesigner Or TypeOf (tabp.Controls.Item(1)) Is DevExpress.DashboardWin.DashboardViewer Then
                            tabIndex = 1
                        End If
                    End If
                End If

                If tabIndex > -1 Then
                    ' The variable is declared As Object so it can hold either type, which makes
                    ' the Dashboard.DataSources access below late-bound.
                    Dim dashboardDesigner As Object
                    If TypeOf (tabp.Controls.Item(tabIndex)) Is DevExpress.DashboardWin.DashboardDesigner Then
                        dashboardDesigner = CType(tabp.Controls.Item(tabIndex), DevExpress.DashboardWin.DashboardDesigner)
                    Else
                        dashboardDesigner = CType(tabp.Controls.Item(tabIndex), DevExpress.DashboardWin.DashboardViewer)
                    End If

                    ' Data source names are added in order; a dashboard with no data sources
                    ' leaves the combo empty.
                    For i As Integer = 0 To dashboardDesigner.Dashboard.DataSources.Count - 1
                        Dim datasourceName As String = dashboardDesigner.Dashboard.DataSources(i).Name
                        ComboBox2.Items.Add(datasourceName)
                    Next

                End If
            End If

        End If
        ' Later sizing steps override earlier ones: the panel is set to 500, then shrunk to
        ' 100/150 when temfiltro is False, and finally replaced by wpult/wult after acerta_local
        ' whenever wult is positive.
        Me.Visible = True
        Panel1.Height = 500

        If temfiltro = False Then
            Panel1.Height = 100
            Me.Height = 150
        End If

        acerta_local()

        If wult > 0 Then
            Panel1.Height = wpult
            Me.Height = wult
        End If

        ' The form is centred horizontally on the primary working area; a width of 1920 with a
        ' 600-pixel form gives Left 660. Top is fixed at 150.
        Me.Left = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
        Me.Top = 150

    End Sub

    ''' <summary>
    ''' The mode follows "formatdate". "string" and "integer" show the list boxes; any other
    ''' non-blank value puts the pickers over the list boxes; a blank value only shows Label1 in the
    ''' final branch.
    ''' </summary>
    Sub monta_pick()

        Label1.Visible = False
        pick1.Visible = False
        Label2.Visible = False
        pick2.Visible = False

        Dim formatdate As String = LCase(INIRead(form1.sPath, projeto, "formatdate", "", False, False))
        form1.grava_log("tipo= ", formatdate, "", "")
        If formatdate = "string" Or formatdate = "integer" Then
            form1.grava_log("invis= ", formatdate, "", "")
            pick1.Visible = False
            pick2.Visible = False
            ListBox1.Visible = True
            ListBox2.Visible = True
            Label1.Visible = True
            Label2.Visible = True

        End If

        ' This branch handles only real date formats. The Else branch below covers "string",
        ' "integer" and blank values.
        If Trim(formatdate) <> "string" And Trim(formatdate) <> "integer" And Trim(formatdate) <> "" Then

            ListBox1.Visible = False
            pick1.Visible = True
            Label1.Visible = True
            ' pick1 takes ListBox1's position and width, so it occupies the same spot on the form.
            pick1.Top = ListBox1.Top
            pick1.Left = ListBox1.Left
            pick1.RightToLeft = Windows.Forms.RightToLeft.Yes
            pick1.Width = ListBox1.Width

            ' "date2" defaults to "True", so the second picker is shown unless the current tab's
            ' "_pfinal" setting is "True". When "date2" is not "True", Label2 is hidden as well.
            If INIRead(form1.sPath, projeto, "date2", "True", False, False) = "True" Then

                If Trim(INIRead(form1.sPath, projeto, "tabpages" & Trim(CStr(form1.TabControl1.SelectedTabPageIndex + 1)) & "_pfinal", "False", False, False)) <> "True" Then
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

            ' Any exception while seeding values ends this block early and is swallowed, but
            ' salva_original below still runs.
            Try
                Dim Wvezes As Integer

                pick1.Visible = True
                ' A numeric "date230" moves pick1 back that many days, so 30 applied to 15 March
                ' gives 14 February. The value round-trips through ListBox1.Text as a string in
                ' the current culture.
                If IsNumeric(INIRead(form1.sPath, projeto, "date230", "", False, False)) Then
                    Wvezes = INIRead(form1.sPath, projeto, "date230", "0", False, False)
                    ListBox1.Text = pick1.Value.AddDays(Wvezes * -1)
                    pick1.Value = ListBox1.Text
                    If INIRead(form1.sPath, projeto, "date2", "True", False, False) = "True" Then
                        pick2.Value = Now
                        ListBox2.Text = Now
                    End If

                End If


                form1.grava_log("pick2= ", pick2.Visible, "", "")
                If pick2.Visible = True Then
                    ListBox2.Visible = False
                    pick2.Top = ListBox2.Top
                    pick2.Left = ListBox2.Left
                    pick2.Width = ListBox2.Width
                    ' A ListBox2 text that is not a date (e.g. empty) leaves the picker as it is,
                    ' and the steps below still run.
                    If IsDate(ListBox2.Text) Then pick2.Value = ListBox2.Text
                    pick2.Visible = True
                    ' "datef30" moves pick2 forward; the default "0" keeps its date and "5" adds
                    ' five days.
                    Dim Wdias As String = INIRead(form1.sPath, projeto, "datef30", "0", False, False)
                    If IsNumeric(Wdias) Then
                        ListBox2.Text = pick2.Value.AddDays(CInt(Wdias))
                        If INIRead(form1.sPath, projeto, "datelimite", "", False, False) <> "True" And Not Trim(INIRead(form1.sPath, projeto, "embranco", "", False, False)) = "True" Then
                        End If
                        pick2.Value = ListBox2.Text
                    End If

                    ' This step only runs when the command line has at least three "/" parts, is
                    ' not empty and contains no "probi". For example, "x/datadefault/" splits into
                    ' a blank third part and so sets both pickers to today. "a/b/report" changes
                    ' nothing.
                    Dim parts() As String = Split(Command, "/")
                    If UBound(parts) >= 2 And Not InStr(LCase(Command), "probi") > 0 And Command <> "" Then
                        If Trim(parts(2)) <> "" And Not InStr(LCase(parts(2)), "tfiltro1") > 0 And Not InStr(LCase(parts(2)), "conexao") > 0 And Not InStr(LCase(parts(2)), "args") > 0 And Not InStr(LCase(parts(2)), "pass1") > 0 And Not InStr(LCase(parts(2)), "tv=") > 0 And Not InStr(LCase(parts(2)), "pass") > 0 And Not InStr(LCase(parts(2)), "login") > 0 Then
                        Else
                            If InStr(LCase(Command()), "datadefault") > 0 Then
                                Try
                                    ' The short-date string is converted back to a date using the
                                    ' current culture. Each picker has its own Try, so a failure
                                    ' on pick1 still lets pick2 be set.
                                    pick1.Value = Now.ToShortDateString
                                    form1.grava_log("pick1-now", pick1.Value, "", "")
                                Catch ex As Exception
                                End Try
                                Try
                                    pick2.Value = Now.ToShortDateString
                                Catch ex As Exception
                                End Try
                            End If
                        End If
                    End If

                End If

            Catch ex As Exception
            End Try

        Else

            ' This branch only changes visibility, so the list box states chosen above stay as
            ' they are.
            Label1.Visible = True

            If INIRead(form1.sPath, projeto, "date2", "True", False, False) = "True" Then
                If Trim(INIRead(form1.sPath, projeto, "tabpages" & Trim(CStr(form1.TabControl1.SelectedTabPageIndex + 1)) & "_pfinal", "False", False, False)) <> "True" Then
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

        ' salva_original is reached after either branch, once all picker and list box values are
        ' final.
        salva_original()

    End Sub
End Class
