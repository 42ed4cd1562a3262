' Runs the filter dialog. On load it sizes, centres and labels the form from project settings read
' with INIRead, and monta_pick switches the start and end date inputs between text boxes
' (ListBox1/ListBox2) and pickers (pick1/pick2) and seeds their defaults. The picker handlers copy
' each picker's short date into the box behind it. Changes to the lookups listbox3, listbox3a and
' listbox3b store their text in vtfiltro, vtfiltroa and vtfiltrob, call monta_status, re-run the
' verifica_filtro checks for every later level, and can hide the form and call
' form1.atualiza_dados.
Imports DevExpress.Utils
Partial Public Class Form_tfiltro
    Inherits System.Windows.Forms.Form

    Private Sub Form_tfiltro_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Centres horizontally on each activation. For example, a 1920-pixel working area and an
        ' 800-pixel form give (1920 - 800) / 2 = 560; the Double result is rounded when it is
        ' stored in Left.
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
        Me.Top = 150
    End Sub

    ''' <summary>
    ''' Closing by the user only hides the form, so its control values survive until it is shown
    ''' again.
    ''' </summary>
    Private Sub form_tfiltro_onclosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user close is cancelled; other close reasons, such as application exit, let the
        ' form close normally.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub
    Private Sub Form_tfiltro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = form1.Icon
        Me.Text = "Filtros"

        ' The setting must read exactly "True" after trimming, because the comparison is
        ' case-sensitive, so "true" leaves the OK item visible.
        If Trim(INIRead(spath, projeto, "okf", "", False, False)) = "True" Then
            OKToolStripMenuItem.Visible = False
        End If

        Call manual_translate(Me, "filtro")
        Call tutorial(MenuStrip1, "filtro")
        Call idioma(Me, "filtro")
        ' Developer mode exposes two menus that stay hidden otherwise.
        If modo = "desenv" Then
            FiltrosAdicionaisToolStripMenuItem.Visible = True
            CamposAutorizadosToolStripMenuItem.Visible = True
        End If
        ' Each tooltip names the query placeholder that the control feeds. The numbering does not
        ' follow control order: tfiltrof maps to #tfiltro9#, while TextBox1 and TextBox2 map to
        ' #tfiltro7# and #tfiltro8#.
        Dim mtips As New ToolTip
        mtips.SetToolTip(ListBox1, "Use nas querys: #dt1#")
        mtips.SetToolTip(ListBox2, "Use nas querys: #dt2#")
        mtips.SetToolTip(Label1, "Use nas querys: #dt1# e #dt2#")

        mtips.SetToolTip(listbox3, "Use nas querys: #tfiltro#")
        mtips.SetToolTip(tfiltro, "Use nas querys: #tfiltro#")
        mtips.SetToolTip(listbox3a, "Use nas querys: #tfiltro2#")
        mtips.SetToolTip(tfiltroa, "Use nas querys: #tfiltro2#")
        mtips.SetToolTip(listbox3b, "Use nas querys: #tfiltro3#")
        mtips.SetToolTip(tfiltrob, "Use nas querys: #tfiltro3#")

        mtips.SetToolTip(listbox3c, "Use nas querys: #tfiltro4#")
        mtips.SetToolTip(tfiltroc, "Use nas querys: #tfiltro4#")
        mtips.SetToolTip(listbox3d, "Use nas querys: #tfiltro5#")
        mtips.SetToolTip(tfiltrod, "Use nas querys: #tfiltro5#")

        mtips.SetToolTip(listbox3e, "Use nas querys: #tfiltro6#")
        mtips.SetToolTip(tfiltroe, "Use nas querys: #tfiltro6#")

        mtips.SetToolTip(listbox3f, "Use nas querys: #tfiltro9#")
        mtips.SetToolTip(tfiltrof, "Use nas querys: #tfiltro9#")

        mtips.SetToolTip(TextBox1, "Use nas querys: #tfiltro7#")
        mtips.SetToolTip(Label3, "Use nas querys: #tfiltro7#")

        mtips.SetToolTip(Label4, "Use nas querys: #tfiltro8#")
        mtips.SetToolTip(TextBox2, "Use nas querys: #tfiltro8#")

        ' Either this setting or atalhodatas below hides ComboBox1; neither one shows it again.
        If LCase(INIRead(spath, projeto, "formatdate", "", False, False)) = "string" Then

            ComboBox1.Visible = False
        End If

        If Trim(INIRead(spath, projeto, "atalhodatas", "", False, False)) = "True" Then

            ComboBox1.Visible = False
        End If

        ' For example, a 300-pixel Panel1 gives a 470-pixel form; with filtrolivre set to "True",
        ' any height under 532 is raised to 532.
        Me.Height = Me.Panel1.Height + 20 + 150
        If Me.Height < 532 And INIRead(spath, projeto, "filtrolivre", False, False, False) = "True" Then Me.Height = 532
        Panel1.Height = 200
        ' The key is built per tab from the 1-based tab number, so the third tab (index 2) reads
        ' "tabpages3_itexto". It falls back to the global "itexto" key, and if both are blank the
        ' designer caption is kept.
        Dim itxt As String = Trim(INIRead(spath, projeto, "tabpages" & Trim(form1.TabControl1.SelectedTabPageIndex + 1) & "_itexto", "", False, False))
        If Trim(itxt) = "" Then itxt = Trim(INIRead(spath, projeto, "itexto", "", False, False))
        If Trim(itxt) <> "" Then
            Me.Label1.Text = itxt
        End If

        Checked1.Properties.AllowMultiSelect = True
        Checked1.Properties.SelectAllItemCaption = "Todos"

        Checked1.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        With Checked1.Properties
            .Appearance.Options.UseForeColor = True
        End With
        ' Later assignments override earlier ones. temfiltro False shrinks the form to 150 pixels,
        ' and a positive wult replaces both sizes with the saved wult/wpult values, which then win
        ' over everything above.
        Panel1.Height = 500
        If temfiltro = False Then
            Panel1.Height = 100
            Me.Height = 150
        End If
        If wult > 0 Then
            Panel1.Height = wpult
            Me.Height = wult
        End If
        ' Re-centres because the width used for centring is read only after all the sizing above
        ' has been applied.
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
        Me.Top = 150
    End Sub


    ''' <summary>
    ''' Chooses between typed dates and date pickers from the lowercased formatdate setting.
    ''' "string" or "integer" show the text boxes, any other non-blank value shows the pickers and
    ''' seeds them, and a blank value gets only the Else branch. Because the second If excludes
    ''' "string" and "integer", those two values also reach the Else branch.
    ''' </summary>
    Public Sub monta_pick()

        ' Everything starts hidden so that each branch turns on only the controls it needs.
        Label1.Visible = False
        pick1.Visible = False
        Label2.Visible = False
        pick2.Visible = False
        Dim formatdate As String = LCase(INIRead(spath, projeto, "formatdate", "", False, False))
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
        If Trim(formatdate) <> "string" And Trim(formatdate) <> "integer" And Trim(formatdate) <> "" Then
            ListBox1.Visible = False
            pick1.Visible = True
            Label1.Visible = True
            ' The picker is laid exactly over the hidden ListBox1. ListBox1 keeps receiving the
            ' picker's date through the ValueChanged and LostFocus handlers.
            pick1.Top = ListBox1.Top
            pick1.Left = ListBox1.Left
            pick1.RightToLeft = RightToLeft.Yes
            pick1.Width = ListBox1.Width
            ' date2 defaults to "True", so the end date is shown unless the setting is explicitly
            ' something else. The per-tab "_pfinal" key set to "True" hides both end-date
            ' controls.
            Dim vdata2 As String = INIRead(spath, projeto, "date2", "True", False, False)

            If vdata2 = "True" Then
                If Trim(INIRead(spath, projeto, "tabpages" & Trim(form1.TabControl1.SelectedTabPageIndex + 1) & "_pfinal", "False", False, False)) <> "True" Then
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
            End If
            ' Any exception here (for example from CInt or CDate on a bad setting) is swallowed,
            ' and the pickers keep the values they had reached. salva_original below still runs.
            Try
                pick1.Visible = True
                Dim ss As Integer = 0
                ' date230 moves the start date back by that many days. With date230 = 30 and today
                ' March 31, the start becomes March 1. Setting pick1 fires pick1_ValueChanged,
                ' which rewrites ListBox1 and calls monta_status.
                If IsNumeric(INIRead(spath, projeto, "date230", "", False, False)) Then
                    ss = CInt(INIRead(spath, projeto, "date230", "0", False, False))
                    ListBox1.Text = pick1.Value.AddDays(ss * -1)
                    pick1.Value = CDate(ListBox1.Text)
                    If INIRead(spath, projeto, "date2", "True", False, False) = "True" Then
                        ListBox2.Text = ListBox1.Text
                        ' Setting pick2 to Now fires pick2_ValueChanged, which overwrites the
                        ' copied ListBox2 text with today's date. The start-to-end span in the
                        ' example above is therefore March 1 to March 31.
                        pick2.Value = Now
                    End If

                End If

                form1.grava_log("pick2= ", pick2.Visible, "", "")
                If pick2.Visible = True Then
                    ListBox2.Visible = False
                    pick2.Top = ListBox2.Top
                    pick2.Left = ListBox2.Left
                    pick2.Width = ListBox2.Width
                    ' A ListBox2 text that is not a date (e.g. empty) leaves the picker as it is,
                    ' and the end-date offset and the command-line defaults below still run.
                    If IsDate(ListBox2.Text) Then pick2.Value = CDate(ListBox2.Text)
                    pick2.Visible = True
                    ' datef30 defaults to "0", so this step always runs unless the setting is
                    ' non-numeric. It adds days forward, unlike date230, which subtracts; for
                    ' example, 7 moves the end date a week later.
                    Dim sf As String = INIRead(spath, projeto, "datef30", "0", False, False)
                    If IsNumeric(sf) Then
                        ListBox2.Text = pick2.Value.AddDays(CInt(sf))
                        Dim xxx1 As Boolean = INIRead(spath, projeto, "datelimite", "", False, False) <> "True" And Trim(INIRead(spath, projeto, "embranco", "", False, False)) <> "True"
                        pick2.Value = CDate(ListBox2.Text)

                    End If
                    Dim arg As Object
                    ' Splits the command line on "/" and needs at least three segments and no
                    ' "probi" anywhere. Not xr8 holds when the third segment is blank or contains
                    ' any of the listed words. Only then does "datadefault" reset both pickers to
                    ' today at midnight.
                    arg = Split(commandline, "/")
                    If UBound(arg) >= 2 And InStr(LCase(commandline), "probi") = 0 And commandline <> "" Then
                        Dim xr1 As Boolean = Trim(arg(2)) <> ""
                        Dim xr2 As Boolean = xr1 And InStr(LCase(arg(2)), "tfiltro1") = 0
                        Dim xr3 As Boolean = xr2 And InStr(LCase(arg(2)), "conexao") = 0
                        Dim xr4 As Boolean = xr3 And InStr(LCase(arg(2)), "args") = 0
                        Dim xr5 As Boolean = xr4 And InStr(LCase(arg(2)), "pass1") = 0
                        Dim xr6 As Boolean = xr5 And InStr(LCase(arg(2)), "tv=") = 0


                        Dim xr7 As Boolean = xr6 And InStr(LCase(arg(2)), "pass") = 0
                        Dim xr8 As Boolean = xr7 And InStr(LCase(arg(2)), "login") = 0

                        If Not xr8 Then
                            If InStr(LCase(commandline), "datadefault") > 0 Then
                                Try
                                    pick1.Value = CDate(Now.ToShortDateString)
                                    form1.grava_log("pick1-now", pick1.Value, "", "")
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
            Label1.Visible = True

            Dim vdata2 As String = INIRead(spath, projeto, "date2", "True", False, False)
            If vdata2 = "True" Then
                If Trim(INIRead(spath, projeto, "tabpages" & Trim(form1.TabControl1.SelectedTabPageIndex + 1) & "_pfinal", "False", False, False)) = "True" Then
                    pick2.Visible = False
                    ListBox2.Visible = False
                End If
            Else
                pick2.Visible = False
                ListBox2.Visible = False
            End If
        End If
        ' Runs after every branch has set visibility and values, so it sees the final state of the
        ' controls.
        salva_original()
    End Sub

    ''' <summary>
    ''' Unlike monta_pick, this reads form1.pconfig(); like it, it compares in lower case, so
    ''' "integer" or "string" in any case skips the date check. Validated cannot cancel, so focus is
    ''' sent back instead.
    ''' </summary>
    Private Sub ListBox2_Validated(sender As Object, e As EventArgs) Handles ListBox2.Validated
        Dim pconfig As String = form1.pconfig()
        Dim fdate As String = LCase(INIRead(pconfig, projeto, "formatdate", "", False, False))
        If fdate <> "integer" And fdate <> "string" Then
            If Not IsDate(ListBox2.Text) Then
                MessageBox.Show(ActiveForm, acha_idioma("Você deve digitar uma data válida!", Nothing, 0), projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ListBox2.Focus()
            End If
        End If
    End Sub
    Private Sub pick1_LostFocus(sender As Object, e As EventArgs) Handles pick1.LostFocus


        ' Copies the date on leaving the picker as well as on every value change, so ListBox1
        ' always holds the short-date form used elsewhere.
        ListBox1.Text = pick1.Value.ToShortDateString

    End Sub

    Private Sub pick1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles pick1.Validating
        ' xdias caps the span in days from start to end. For example, with xdias = 31, January 1
        ' to February 15 gives 45 and cancels, which keeps focus in the picker. An end date before
        ' the start gives a negative count and passes.
        Dim Diffdate As String = Trim(INIRead(spath, projeto, "xdias", "", False, False))
        If IsNumeric(Diffdate) Then
            If DateDiff(DateInterval.Day, pick1.Value, pick2.Value) > Val(Diffdate) Then

                MsgBox("Atenção, diferença entre datas deve ser de " & Trim(Diffdate) & " dias")
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub pick1_ValueChanged(sender As Object, e As EventArgs) Handles pick1.ValueChanged
        ' monta_status also runs when monta_pick sets the value from code, not only on user edits.
        ListBox1.Text = pick1.Value.ToShortDateString
        Call monta_status()
    End Sub

    Private Sub pick2_LostFocus(sender As Object, e As EventArgs) Handles pick2.LostFocus

        ListBox2.Text = pick2.Value.ToShortDateString

    End Sub

    Private Sub pick2_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles pick2.Validating
        ' Same check as pick1_Validating, so the limit applies whichever picker the user leaves.
        Dim Diffdate As String = Trim(INIRead(spath, projeto, "xdias", "", False, False))
        If IsNumeric(Diffdate) Then
            If DateDiff(DateInterval.Day, pick1.Value, pick2.Value) > Val(Diffdate) Then

                MsgBox("Atenção, diferença entre datas deve ser de " & Trim(Diffdate) & " dias")
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub pick2_ValueChanged(sender As Object, e As EventArgs) Handles pick2.ValueChanged
        ListBox2.Text = pick2.Value.ToShortDateString
        Call monta_status()
    End Sub




    Private Sub listbox3_EditValueChanged(sender As Object, e As EventArgs) Handles listbox3.EditValueChanged

        ' While form1 is loading, changes are ignored so that filling the lookups does not start
        ' the cascade.
        If form1.emcarga Then Exit Sub
        vtfiltro = listbox3.Text


        Call monta_status()
        ' A change at the first level re-checks every later level (a through e). Each later
        ' handler re-checks only the levels after its own.
        Call verifica_filtro_a()
        Call verifica_filtro_b()
        Call verifica_filtro_c()
        Call verifica_filtro_d()
        Call verifica_filtro_e()

        Try
            ' "And" evaluates both sides. If rightcontrol is not a LookUpEdit, TryCast gives
            ' Nothing, .Name throws, and the empty Catch leaves the form shown.
            If Trim(INIRead(spath, projeto, "refresh", "", False, False)) = "True" And TryCast(rightcontrol, DevExpress.XtraEditors.LookUpEdit).Name = "listbox3" Then
                Me.Hide()
                form1.atualiza_dados()
            End If

            AddHandler listbox3a.EditValueChanged, AddressOf listbox3a_EditValueChanged
        Catch ex As Exception
        End Try

    End Sub
    Private Sub listbox3a_EditValueChanged(sender As Object, e As EventArgs) Handles listbox3a.EditValueChanged
        If form1.emcarga Then Exit Sub

        ' vtfiltroa follows listbox3a's text, as vtfiltro does for listbox3.
        vtfiltroa = listbox3a.Text
        Call monta_status()
        Call verifica_filtro_b()
        Call verifica_filtro_c()
        Call verifica_filtro_d()
        Call verifica_filtro_e()
        Try
            ' Uses the "refresha" key and requires rightcontrol to be listbox3a, so each level has
            ' its own refresh switch.
            If Trim(INIRead(spath, projeto, "refresha", "", False, False)) = "True" And TryCast(rightcontrol, DevExpress.XtraEditors.LookUpEdit).Name = "listbox3a" Then
                Me.Hide()
                form1.atualiza_dados()
            End If

        Catch ex As Exception
        End Try
    End Sub
    Private Sub listbox3b_EditValueChanged(sender As Object, e As EventArgs) Handles listbox3b.EditValueChanged
        If form1.emcarga Then Exit Sub
        ' Third level: it stores its text and re-checks only levels c through e.
        vtfiltrob = listbox3b.Text
        Call monta_status()
        Call verifica_filtro_c()
        Call verifica_filtro_d()
        Call verifica_filtro_e()
        Try
            ' Uses the "refreshb" key; a refresh hides the form before form1.atualiza_dados
            ' reloads the data.
            If Trim(INIRead(spath, projeto, "refreshb", "", False, False)) = "True" And TryCast(rightcontrol, DevExpress.XtraEditors.LookUpEdit).Name = "listbox3b" Then
                Me.Hide()
                form1.atualiza_dados()
            End If

        Catch ex As Exception

        End Try
    End Sub


End Class
