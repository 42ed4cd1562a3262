' Collects the date range and text filter values that queries reference through placeholders such
' as #dt1#, #dt2# and #tfiltro#, configuring itself from INI keys read with INIRead(sPath,
' projeto, ...). Load sets menu visibility, translation, tooltips and form size, and fills
' ComboBox2 with the data source names of a dashboard hosted on tabp. monta_pick then chooses,
' from the "formatdate" key, between date pickers and plain list boxes for the two dates, and ends
' by calling salva_original. The pick1 handlers copy the picked date into ListBox1 while
' nform.emcarga is set, and enforce the "xdias" range limit. Closing by the user only hides the
' form, so settings applied in Load persist between shows.
Imports System.ComponentModel
Imports DevExpress.XtraCharts
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraCharts.Wizard
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraPivotGrid.Data
Imports DevExpress.XtraPivotGrid.Customization
Imports DevExpress.XtraPivotGrid.FilterControl
Imports DevExpress.Data
Imports DevExpress.Dashboard
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Data.Mask
Imports DevExpress.XtraEditors

Partial Public Class form_tfiltron
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs on every activation, but when vopen is False Load also assigns Left and Top directly,
    ''' which fixes the position itself.
    ''' </summary>
    Private Sub Form_tfiltro_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        StartPosition = FormStartPosition.CenterScreen
    End Sub

    ''' <summary>
    ''' Closing by the user is cancelled and the form only hidden, so the same instance is reused and
    ''' Load does not run again on later shows.
    ''' </summary>
    Private Sub form_tfiltro_onclosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only UserClosing is intercepted; closes for any other reason, such as application
        ' shutdown, go ahead and dispose the form.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    Private Sub Form_tfiltro_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        MenuStrip1.Visible = True

        Me.Icon = iconn
        Me.Text = "Filtros"

        ' INI flags count only when the trimmed value is exactly "True"; an empty default or any
        ' other text leaves the menu item visible.
        If Trim(INIRead(sPath, projeto, "ncancelar", "", False, False)) = "True" Then
            Me.ToolStripMenuItem1.Visible = False
        End If
        ' The Else branch makes the OK item visible again whenever "okf" is not "True".
        If Trim(INIRead(sPath, projeto, "okf", "", False, False)) = "True" Then
            Me.OKToolStripMenuItem.Visible = False
        Else
            Me.OKToolStripMenuItem.Visible = True
        End If


        manual_translate(Me, "filtro")

        tutorial(MenuStrip1, "filtro")

        idioma(Me, "filtro")

        ' The developer menu items are shown only when modo is "desenv"; otherwise they keep their
        ' designer visibility.
        If modo = "desenv" Then
            Me.FiltrosAdicionaisToolStripMenuItem.Visible = True
            Me.CamposAutorizadosToolStripMenuItem.Visible = True
        End If

        ' WindowsFormsSettings is shared by all DevExpress editors in the application, so these
        ' two lines affect every form, not just this one.
        DevExpress.XtraEditors.WindowsFormsSettings.RightToLeft = DevExpress.Utils.DefaultBoolean.False
        DevExpress.XtraEditors.WindowsFormsSettings.RightToLeftLayout = DevExpress.Utils.DefaultBoolean.False

        pick1.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        pick2.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        ' "d" is the .NET short-date format specifier; DirectCast throws if the editor's
        ' MaskSettings is not of this generic type.
        DirectCast(pick1.Properties.MaskSettings, DevExpress.Data.Mask.Internal.MaskSettings(Of DevExpress.XtraEditors.Mask.MaskType)).MaskExpression = "d"
        DirectCast(pick2.Properties.MaskSettings, DevExpress.Data.Mask.Internal.MaskSettings(Of DevExpress.XtraEditors.Mask.MaskType)).MaskExpression = "d"

        ' One ToolTip serves every control, and each text names the query placeholder that control
        ' feeds. Suffix letters do not follow the numbers in order: listbox3f maps to #tfiltro9#,
        ' listbox3i to #tfiltro7#, and TextBox1 shares #tfiltro7# with tfiltroi.
        Dim print_control As New System.Windows.Forms.ToolTip

        print_control.SetToolTip(ListBox1, "Use nas querys: #dt1#")
        print_control.SetToolTip(ListBox2, "Use nas querys: #dt2#")



        print_control.SetToolTip(Label1, "Use nas querys: #dt1# e #dt2#")

        print_control.SetToolTip(Me.listbox3, "Use nas querys: #tfiltro#")
        print_control.SetToolTip(Me.tfiltro, "Use nas querys: #tfiltro#")

        print_control.SetToolTip(Me.listbox3a, "Use nas querys: #tfiltro2#")
        print_control.SetToolTip(Me.tfiltroa, "Use nas querys: #tfiltro2#")

        print_control.SetToolTip(Me.listbox3b, "Use nas querys: #tfiltro3#")
        print_control.SetToolTip(Me.tfiltrob, "Use nas querys: #tfiltro3#")

        print_control.SetToolTip(Me.listbox3c, "Use nas querys: #tfiltro4#")
        print_control.SetToolTip(Me.tfiltroc, "Use nas querys: #tfiltro4#")

        print_control.SetToolTip(Me.listbox3d, "Use nas querys: #tfiltro5#")
        print_control.SetToolTip(Me.tfiltrod, "Use nas querys: #tfiltro5#")

        print_control.SetToolTip(Me.listbox3e, "Use nas querys: #tfiltro6#")
        print_control.SetToolTip(Me.tfiltroe, "Use nas querys: #tfiltro6#")

        print_control.SetToolTip(Me.listbox3f, "Use nas querys: #tfiltro9#")
        print_control.SetToolTip(Me.tfiltrof, "Use nas querys: #tfiltro9#")

        print_control.SetToolTip(Me.listbox3i, "Use nas querys: #tfiltro7#")
        print_control.SetToolTip(Me.tfiltroi, "Use nas querys: #tfiltro7#")

        print_control.SetToolTip(Me.listbox3j, "Use nas querys: #tfiltro8#")
        print_control.SetToolTip(Me.tfiltroj, "Use nas querys: #tfiltro8#")

        print_control.SetToolTip(TextBox1, "Use nas querys: #tfiltro7#")
        print_control.SetToolTip(Label3, "Use nas querys: #tfiltro7#")
        print_control.SetToolTip(Label4, "Use nas querys: #tfiltro8#")
        print_control.SetToolTip(TextBox2, "Use nas querys: #tfiltro8#")

        ' Both a "string" date format and "atalhodatas" = "True" hide ComboBox1.
        Select Case LCase(INIRead(sPath, projeto, "formatdate", "", False, False))
            Case "string"
                ComboBox1.Visible = False

        End Select

        If Trim(INIRead(sPath, projeto, "atalhodatas", "", False, False)) = "True" Then
            ComboBox1.Visible = False
        End If

        ' First-open sizing: the height is Panel1.Height + 170, so a 300-pixel panel gives 470,
        ' which is raised to 532 when "filtrolivre" is "True". Panel1 is then set to 200.
        If vopen = False Then

            Me.Height = Panel1.Height + 20 + 150

            If Me.Height < 532 And INIRead(sPath, projeto, "filtrolivre", False, False, False) = "True" Then
                Me.Height = 532
            End If
            Panel1.Height = 200

        End If

        ' The title key is per tab: selected index 0 reads "tabpages1_itexto". It falls back to
        ' "itexto", and Label1 keeps its text when both are blank.
        Dim ititle As String = Trim(INIRead(sPath, projeto, "tabpages" & Trim(CStr(nform.TabControl1.SelectedTabPageIndex + 1)) & "_itexto", "", False, False))
        If Trim(ititle) = "" Then
            ititle = Trim(INIRead(sPath, projeto, "itexto", "", False, False))
        End If
        If Trim(ititle) <> "" Then
            Label1.Text = ititle
        End If

        Checked1.Properties.AllowMultiSelect = True
        Checked1.Properties.SelectAllItemCaption = "Todos"
        Checked1.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Checked1.Properties.Appearance.Options.UseForeColor = True

        If INIRead(sPath, projeto, "filtrolivre", False, False, False) = "True" Then

            ComboBox2.Items.Clear()

            ' Only tabp.Controls(0) and (1) are checked for a DashboardDesigner or
            ' DashboardViewer, and index 0 wins when both qualify.
            If tabp.Controls.Count > 0 Then
                Dim primCont As Integer = -1
                If TypeOf tabp.Controls(0) Is DevExpress.DashboardWin.DashboardDesigner Or
               TypeOf tabp.Controls(0) Is DevExpress.DashboardWin.DashboardViewer Then
                    primCont = 0
                End If
                If primCont < 0 AndAlso tabp.Controls.Count > 1 Then
                    If TypeOf tabp.Controls(1) Is DevExpress.DashboardWin.DashboardDesigner Or
                TypeOf tabp.Controls(1) Is DevExpress.DashboardWin.DashboardViewer Then
                        primCont = 1
                    End If
                End If

                If primCont > -1 Then

                    ' dsd is an Object so the same late-bound Dashboard.DataSources call works for
                    ' both designer and viewer; this relies on Option Strict being off.
                    Dim dsd As Object

                    If TypeOf tabp.Controls(primCont) Is DevExpress.DashboardWin.DashboardDesigner Then
                        dsd = CType(tabp.Controls(primCont), DevExpress.DashboardWin.DashboardDesigner)
                    Else
                        dsd = CType(tabp.Controls(primCont), DevExpress.DashboardWin.DashboardViewer)
                    End If

                    For i As Integer = 0 To dsd.Dashboard.DataSources.Count - 1
                        Dim fonte As String
                        fonte = dsd.Dashboard.DataSources(i).Name
                        ComboBox2.Items.Add(fonte)
                    Next

                End If

            End If

        End If

        Me.Visible = True


        ' Second sizing pass: Panel1 becomes 500, or 100 with a 150-pixel form when temfiltro is
        ' False. A positive saved wult then overrides both heights after acerta_local.
        If vopen = False Then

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

            ' "/" gives a Double that is rounded to Integer: a 1920 working width and an 800 form
            ' give 560, and 1921 gives 560.5, which rounds to even, 560.
            Dim x As Integer = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2

            Me.Left = x
            Me.Top = 150

        End If

    End Sub
    ''' <summary>
    ''' Starts with both labels and pickers hidden, so each branch below turns on only what its
    ''' format needs.
    ''' </summary>
    Sub monta_pick()
        Label1.Visible = False
        pick1.Visible = False
        Label2.Visible = False
        pick2.Visible = False

        Dim formato As String = LCase(INIRead(sPath, projeto, "formatdate", "", False, False))

        Select Case formato
            ' "string" and "integer" formats take typed values in ListBox1 and ListBox2 instead of
            ' pickers.
            Case "string", "integer"

                pick1.Visible = False
                pick2.Visible = False

                ListBox1.Visible = True
                ListBox2.Visible = True
                Label1.Visible = True
                Label2.Visible = True

        End Select

        ' Any other non-empty format uses pickers laid over the list boxes, copying their Top,
        ' Left and Width so the layout stays the same.
        If Trim(formato) <> "string" And Trim(formato) <> "integer" And Trim(formato) <> "" Then
            Me.Visible = True
            Panel1.Visible = True
            ListBox1.Visible = False
            pick1.Visible = True
            Label1.Visible = True
            pick1.Top = ListBox1.Top
            pick1.Left = ListBox1.Left
            pick1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
            pick2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
            pick1.Width = ListBox1.Width

            ' The default True is compared with "True". The second picker appears unless this
            ' tab's "_pfinal" key is "True", which hides the second date entirely.
            Select Case INIRead(sPath, projeto, "date2", True, False, False)
                Case "True"
                    If Trim(INIRead(sPath, projeto, "tabpages" & Trim(CStr(nform.TabControl1.SelectedTabPageIndex + 1)) & "_pfinal", False, False, False)) <> "True" Then
                        pick2.Visible = True
                        ListBox2.Visible = False
                        pick2.Top = ListBox2.Top
                        pick2.Left = ListBox2.Left
                        pick2.Width = ListBox2.Width
                    Else
                        pick2.Visible = False
                        ListBox2.Visible = False
                    End If

                Case Else
                    pick2.Visible = False
                    ListBox2.Visible = False
                    Label2.Visible = False

            End Select

            ' Any exception in the picker setup below is swallowed, leaving whatever visibility
            ' was already set.
            Try

                pick1.Visible = True

                If pick2.Visible = True Then
                    ListBox2.Visible = False
                    pick2.Top = ListBox2.Top
                    pick2.Left = ListBox2.Left
                    pick2.Width = ListBox2.Width
                    pick2.Visible = True

                    ' Today's date is prefilled only when the command line contains "datadefault"
                    ' and its third "/" segment is blank or contains one of the listed keywords.
                    ' For example, an empty third segment qualifies.
                    Dim vargs As Object = Split(commandline, "/")

                    If UBound(vargs) >= 2 And commandline <> "" Then
                        If Not (Trim(vargs(2)) <> "" And Not InStr(LCase(vargs(2)), "tfiltro1") > 0 And Not InStr(LCase(vargs(2)), "conexao") > 0 And Not InStr(LCase(vargs(2)), "args") > 0 _
                                                   And Not InStr(LCase(vargs(2)), "pass1") > 0 And Not InStr(LCase(vargs(2)), "tv=") > 0 And Not InStr(LCase(vargs(2)), "pass") > 0 _
                                                       And Not InStr(LCase(vargs(2)), "login") > 0) AndAlso InStr(LCase(commandline), "datadefault") > 0 Then

                            ' Separate Try blocks let pick2 still be set if assigning pick1 fails.
                            Try
                                pick1.EditValue = Now.ToShortDateString
                            Catch
                            End Try
                            Try
                                pick2.EditValue = Now.ToShortDateString
                            Catch
                            End Try
                        End If
                    End If
                End If

            Catch
            End Try

        Else

            Label1.Visible = True

            ' The list-box path mirrors the rules for the second date: a "_pfinal" of "True" hides
            ' it, and "date2" not "True" also hides Label2.
            Select Case INIRead(sPath, projeto, "date2", True, False, False)
                Case "True"
                    If Trim(INIRead(sPath, projeto, "tabpages" & Trim(CStr(nform.TabControl1.SelectedTabPageIndex + 1)) & "_pfinal", False, False, False)) = "True" Then
                        pick2.Visible = False
                        ListBox2.Visible = False
                    End If

                Case Else
                    pick2.Visible = False
                    ListBox2.Visible = False
                    Label2.Visible = False

            End Select

            ' An empty "formatdate" means no date filter, so every date control and ComboBox1 is
            ' hidden.
            If Trim(formato) = "" Then
                pick1.Visible = False
                ListBox1.Visible = False
                Label1.Visible = False
                pick2.Visible = False
                ListBox2.Visible = False
                Label2.Visible = False
                ComboBox1.Visible = False
            End If

        End If
        ' Called on every path, after visibility and layout have been decided.
        salva_original()
    End Sub

    Private Sub ListBox2_Validated(sender As Object, e As EventArgs) Handles ListBox2.Validated

        Dim caminho As String = pconfig()
        ' Reads the path from pconfig() rather than sPath. Values are compared in lower case,
        ' without Trim.
        If LCase(INIRead(caminho, projeto, "formatdate", "", False, False)) <> "integer" AndAlso LCase(INIRead(caminho, projeto, "formatdate", "", False, False)) <> "string" AndAlso Not IsDate(ListBox2.Text) Then
            ' Validated fires after focus has already been allowed to leave, so this check cannot
            ' cancel; it shows the message and moves focus back to ListBox2.
            MessageBox.Show(Form.ActiveForm, acha_idioma("Você deve digitar uma data válida!", Nothing, 0), projeto, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            ListBox2.Focus()
        End If

    End Sub

    ''' <summary>
    ''' nform.emcarga is True only while ListBox1 is written, and is cleared before monta_status
    ''' runs.
    ''' </summary>
    Private Sub pick1_LostFocus(sender As Object, e As EventArgs)
        nform.emcarga = True

        If Trim(LCase(INIRead(sPath, projeto, "formatdate", "", False, False))) <> "string" Then
            ' A Nothing value becomes "". ToShortDateString is late-bound, so EditValue must hold
            ' a DateTime at this point.
            ListBox1.Text = If(pick1.EditValue Is Nothing, "", pick1.EditValue.ToShortDateString)
        End If

        nform.emcarga = False
        monta_status()
    End Sub

    ''' <summary>
    ''' A numeric "xdias" sets the longest allowed span. With xdias 30, dates 40 days apart give 40
    ''' &gt; 30 and cancel validation, while a pick2 earlier than pick1 gives a negative difference
    ''' and never cancels.
    ''' </summary>
    Private Sub pick1_Validating(sender As Object, e As CancelEventArgs)
        Dim xdt As String = Trim(INIRead(sPath, projeto, "xdias", "", False, False))
        If IsNumeric(xdt) Then
            If DateDiff(DateInterval.Day, CDate(pick1.EditValue), CDate(pick2.EditValue)) > Val(xdt) Then
                MsgBox("Atenção, diferença entre datas deve ser de " & Trim(xdt) & " dias")
                e.Cancel = True
            End If
        End If
    End Sub

End Class
