' Handlers for two date pickers and a chain of dependent filter lookups. The pickers copy their
' value into text controls and keep the day gap within the xdias setting. Changing a lookup stores
' its text in a field, refreshes the status and re-runs the verifiers for every later level, so
' each choice refills the lists below it. While form1.emcarga or emcancela is True the handlers
' exit early. vtem decides whether a filter level applies to the current tab.
Imports System.Windows.Forms

Imports DevExpress.Utils
Imports DevExpress.Dashboard
Imports DevExpress.DashboardCommon
Imports DevExpress.DashboardWin
Imports DevExpress.DataAccess.Sql
Imports DevExpress.XtraEditors

Partial Public Class form_tfiltron
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The date check runs only when the formatdate setting is neither "integer" nor "string",
    ''' compared case-insensitively, so an empty setting is checked too. That setting is read from
    ''' the pconfig() path, not sPath. On an invalid date the message shows and focus goes back to
    ''' ListBox2.
    ''' </summary>
    Private Sub ListBox2_Validated(sender As Object, e As EventArgs) Handles ListBox2.Validated
        Dim data As String
        Dim pformatdate As String

        pformatdate = pconfig()

        If LCase(INIRead(pformatdate, projeto, "formatdate", "")) = "integer" Then

        ElseIf LCase(INIRead(pformatdate, projeto, "formatdate", "")) = "string" Then

        Else
            data = ListBox2.Text

            If IsDate(data) = False Then
                MessageBox.Show(Form.ActiveForm, acha_idioma("Você deve digitar uma data válida!"), projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ListBox2.Focus()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Unless formatdate is "string", ListBox1 takes the picker value as a culture short date.
    ''' emcarga is held True around the copy, so any EditValueChanged handler that checks it exits
    ''' early.
    ''' </summary>
    Private Sub pick1_LostFocus(sender As Object, e As EventArgs) Handles pick1.LostFocus
        Dim lformatdate As String

        form1.emcarga = True

        lformatdate = LCase(INIRead(sPath, projeto, "formatdate", ""))

        If Trim(lformatdate) <> "string" Then
            ListBox1.Text = pick1.Value.ToShortDateString
        End If

        form1.emcarga = False

        monta_status()
    End Sub
    ''' <summary>
    ''' Blocks leaving pick1 when pick2 is more than xdias days after pick1. Example: day 1 to day
    ''' 20 is 19 days; with xdias "15", 19 &gt; 15, so the message shows and e.Cancel keeps focus.
    ''' </summary>
    Private Sub pick1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles pick1.Validating
        Dim xdias As String

        xdias = Trim(INIRead(sPath, projeto, "xdias", ""))

        ' An empty or non-numeric xdias skips the check. If pick2 is before pick1 the difference
        ' is negative and never exceeds the limit.
        If IsNumeric(xdias) Then
            If DateDiff(DateInterval.Day, pick1.Value, pick2.Value) > Val(xdias) Then
                MsgBox("Atenção, diferença entre datas deve ser de " & Trim(xdias) & " dias")
                e.Cancel = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Mirrors pick1_LostFocus, copying pick2 into ListBox2.
    ''' </summary>
    Private Sub pick2_LostFocus(sender As Object, e As EventArgs) Handles pick2.LostFocus
        Dim lformatdate As String

        form1.emcarga = True

        lformatdate = LCase(INIRead(sPath, projeto, "formatdate", ""))

        If Trim(lformatdate) <> "string" Then
            ListBox2.Text = pick2.Value.ToShortDateString
        End If

        form1.emcarga = False

        monta_status()
    End Sub
    ''' <summary>
    ''' Same rule as pick1_Validating, so the gap is enforced whichever picker the user leaves.
    ''' </summary>
    Private Sub pick2_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles pick2.Validating
        Dim xdias As String

        xdias = Trim(INIRead(sPath, projeto, "xdias", ""))

        If IsNumeric(xdias) Then
            If DateDiff(DateInterval.Day, pick1.Value, pick2.Value) > Val(xdias) Then
                MsgBox("Atenção, diferença entre datas deve ser de " & Trim(xdias) & " dias")
                e.Cancel = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Top of the chain: refreshes levels a to f, then i and j, in that order, so each level is
    ''' rebuilt after the one it depends on.
    ''' </summary>
    Private Sub listbox3_EditValueChanged(sender As Object, e As EventArgs) Handles listbox3.EditValueChanged
        If form1.emcarga = True Or emcancela = True Then
            Exit Sub
        End If

        vtfiltro = listbox3.Text

        monta_status()

        verifica_filtro_a()
        verifica_filtro_b()
        verifica_filtro_c()
        verifica_filtro_d()
        verifica_filtro_e()
        verifica_filtro_f()
        verifica_filtro_i()
        verifica_filtro_j()

        Try

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Sets emcarga only around monta_status, then clears it before the verifiers run. The
    ''' verifiers check emcarga, so clearing it first lets them refill levels b to f, i and j.
    ''' </summary>
    Private Sub listbox3a_EditValueChanged(sender As Object, e As EventArgs) Handles listbox3a.EditValueChanged
        If form1.emcarga = True Or emcancela = True Then
            Exit Sub
        End If

        vtfiltroa = listbox3a.Text

        form1.emcarga = True

        monta_status()

        form1.emcarga = False
        verifica_filtro_b()
        verifica_filtro_c()
        verifica_filtro_d()
        verifica_filtro_e()
        verifica_filtro_f()
        verifica_filtro_i()
        verifica_filtro_j()

        Try

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' From level b, only the levels after it are refreshed.
    ''' </summary>
    Private Sub listbox3b_EditValueChanged(sender As Object, e As EventArgs) Handles listbox3b.EditValueChanged
        If form1.emcarga = True Or emcancela = True Then
            Exit Sub
        End If

        vtfiltrob = listbox3b.Text
        monta_status()

        verifica_filtro_c()
        verifica_filtro_d()
        verifica_filtro_e()
        verifica_filtro_f()
        verifica_filtro_i()
        verifica_filtro_j()

    End Sub
    ''' <summary>
    ''' Any exception from the refresh is shown to the user instead of propagating.
    ''' </summary>
    Private Sub listbox3c_EditValueChanged(sender As Object, e As EventArgs) Handles listbox3c.EditValueChanged

        If form1.emcarga = True Or emcancela = True Then
            Exit Sub
        End If

        Try

            vtfiltroc = listbox3c.Text
            monta_status()
            verifica_filtro_d()
            verifica_filtro_e()
            verifica_filtro_f()
            verifica_filtro_i()
            verifica_filtro_j()

        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message, projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Level d refreshes only e, f, i and j; errors are shown as in the level c handler.
    ''' </summary>
    Private Sub listbox3d_EditValueChanged(sender As Object, e As EventArgs) Handles listbox3d.EditValueChanged

        If form1.emcarga = True Or emcancela = True Then
            Exit Sub
        End If

        Try

            vtfiltrod = listbox3d.Text
            monta_status()
            verifica_filtro_e()
            verifica_filtro_f()
            verifica_filtro_i()
            verifica_filtro_j()

        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message, projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The query comes from the query_filtro setting; if that is blank, le("filtro") is used.
    ''' Nothing loads when emcarga is set, when vtem excludes this level, or when both sources are
    ''' blank.
    ''' </summary>
    Overloads Sub verifica_filtro()
        Dim olddata As String

        If form1.emcarga = True Then
            Exit Sub
        End If

        If vtem("filtro") = True Then
            olddata = INIRead(sPath, projeto, "query_filtro", "")

            If Trim(olddata) = "" Then
                olddata = le("filtro")
            End If

            If Trim(olddata) <> "" Then
                monta_list(listbox3, olddata, "", "", "", tfiltro)

            End If
        End If

    End Sub
    ''' <summary>
    ''' Fills listbox3a from query_filtroa, or from le("filtroa") when that setting is blank, but
    ''' only when the query contains "#tfiltro#" in any case.
    ''' </summary>
    Overloads Sub verifica_filtro_a()
        Dim olddata As String, db As String

        If form1.emcarga = True Or emcancela = True Then
            Exit Sub
        End If

        If vtem("filtroa") = True Then
            olddata = INIRead(sPath, projeto, "query_filtroa", "")

            If Trim(olddata) = "" Then
                olddata = le("filtroa")
            End If

            If Trim(olddata) <> "" Then
                If InStr(LCase(olddata), "#tfiltro#") > 0 Then
                    db = CStr(listbox3.EditValue)

                    ' The query goes through form1.repq and then form1.repc; a blank result leaves
                    ' listbox3a unchanged.
                    olddata = form1.repc(form1.repq(olddata), "", Nothing, Nothing)

                    If Trim(olddata) <> "" Then
                        listbox3a.Enabled = True
                        listbox3a.EditValue = ""
                        monta_list(listbox3a, olddata, "", "a", "", tfiltroa)

                        tfiltroa.Text = INIRead(sPath, projeto, "nome_filtroa", "")

                        ' The data source must cast to IListSource. With rows, the label and list
                        ' are shown; with none, the list is disabled.
                        If listbox3a.Properties.DataSource IsNot Nothing AndAlso CType(listbox3a.Properties.DataSource, System.ComponentModel.IListSource).GetList.Count > 0 Then
                            tfiltroa.Visible = True
                            listbox3a.Visible = True
                        Else
                            listbox3a.Enabled = False
                        End If
                    End If
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Returns True unless the current tab's filter list names this level, so an empty or missing
    ''' list enables every level.
    ''' </summary>
    Function vtem(ByVal txt) As Boolean
        Dim a As String, r As Integer, lr As String, c As Boolean
        Dim tabs1 As String

        c = True

        ' The section defaults to "Tabpages" plus the 1-based selected tab of form1.TabControl1.
        ' Example: index 2 gives "Tabpages3".
        tabs1 = "Tabpages" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)
        Try
            ' A positive acha_tabn result replaces the section number. Any exception, including a
            ' failed conversion to Integer, is caught and keeps the default section.
            r = Trim(acha_tabn(tabp.Text))

            If r > 0 Then
                tabs1 = "Tabpages" & Trim(r)
            End If
        Catch ex As Exception

        End Try

        lr = Trim(INIRead(sPath, projeto, tabs1 & "_filtros"))
        If Trim(lr) <> "" Then
            Dim libs() As String

            ' Entries are trimmed, and "Filtro 1" to "Filtro 9" map to filtro and filtroa to
            ' filtroh. Example: "Filtro 2, Filtro 5" makes vtem("filtroa") and vtem("filtrod")
            ' False while vtem("filtrob") stays True.
            libs = Split(lr, ",", -1, CompareMethod.Binary)

            For r = 0 To UBound(libs)
                a = Trim(libs(r))

                If a = "Filtro 1" Then
                    If txt = "filtro" Then
                        c = False
                        Exit For
                    End If
                ElseIf a = "Filtro 2" Then
                    If txt = "filtroa" Then
                        c = False
                        Exit For
                    End If
                ElseIf a = "Filtro 3" Then
                    If txt = "filtrob" Then
                        c = False
                        Exit For
                    End If
                ElseIf a = "Filtro 4" Then
                    If txt = "filtroc" Then
                        c = False
                        Exit For
                    End If
                ElseIf a = "Filtro 5" Then
                    If txt = "filtrod" Then
                        c = False
                        Exit For
                    End If
                ElseIf a = "Filtro 6" Then
                    If txt = "filtroe" Then
                        c = False
                        Exit For
                    End If
                ElseIf a = "Filtro 7" Then
                    If txt = "filtrof" Then
                        c = False
                        Exit For
                    End If
                ElseIf a = "Filtro 8" Then
                    If txt = "filtrog" Then
                        c = False
                        Exit For
                    End If
                ElseIf a = "Filtro 9" Then
                    If txt = "filtroh" Then
                        c = False
                        Exit For
                    End If

                End If
            Next

        End If

        Return c
    End Function
End Class
