' Cascading filter lists on this form are refilled from INI-configured queries, and the selected
' dates are checked against a configured maximum span. A change in one list stores its text in
' that level's vtfiltro field, rebuilds the status, and reloads only the lists below it in the
' fixed order a, b, c, d, e, f, i, j. The handlers skip their work while nform.emcarga or
' emcancela is set. Code that writes to the controls sets nform.emcarga first so that those
' handlers do not start the cascade again. vtem decides from the current tab's INI entry whether a
' filter level is offered at all.
Partial Public Class form_tfiltron
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub pick2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The flag is set before ListBox2 is written so that change handlers keyed on
        ' nform.emcarga stay idle during the copy.
        nform.emcarga = True
        ' The date is copied as a short date string only when the INI key formatdate, trimmed and
        ' lower-cased, is anything other than "string".
        If Trim(LCase(INIRead(sPath, projeto, "formatdate", "", False, False))) <> "string" Then
            ListBox2.Text = pick2.EditValue.ToShortDateString
        End If
        nform.emcarga = False
        monta_status()
    End Sub
    Private Sub pick2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' An empty or non-numeric xdias value means no limit on the span between the two dates.
        Dim cdia As String = Trim(INIRead(sPath, projeto, "xdias", "", False, False))
        If IsNumeric(cdia) Then
            ' With xdias set to 30, pick1 on one day and pick2 35 days later, the difference is
            ' 35, which is more than 30, so validation is cancelled and focus stays on pick2.
            If DateDiff(DateInterval.Day, pick1.EditValue, pick2.EditValue) > Val(cdia) Then
                MsgBox("Atenção, diferença entre datas deve ser de " & Trim(cdia) & " dias")
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub listbox3_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles listbox3.EditValueChanged
        If nform.emcarga Or emcancela Then
            Exit Sub
        End If
        ' The main list refreshes every level below it, from filtro a through j.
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

    End Sub

    Private Sub listbox3a_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles listbox3a.EditValueChanged
        If nform.emcarga Or emcancela Then
            Exit Sub
        End If
        vtfiltroa = listbox3a.Text
        ' monta_status runs with the flag raised so that control changes it makes do not re-enter
        ' these handlers; the later refreshes run after the flag is cleared because they check it
        ' themselves.
        nform.emcarga = True
        monta_status()
        nform.emcarga = False
        verifica_filtro_b()
        verifica_filtro_c()
        verifica_filtro_d()
        verifica_filtro_e()
        verifica_filtro_f()
        verifica_filtro_i()
        verifica_filtro_j()

    End Sub

    Private Sub listbox3b_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles listbox3b.EditValueChanged
        If nform.emcarga Or emcancela Then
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
    Private Sub listbox3c_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles listbox3c.EditValueChanged
        If nform.emcarga Or emcancela Then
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
            ' An error anywhere in the refresh chain is shown with the active form as owner and
            ' projeto as the caption, instead of leaving the handler.
            MessageBox.Show(Form.ActiveForm, ex.Message, projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub listbox3d_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles listbox3d.EditValueChanged
        If nform.emcarga Or emcancela Then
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
    Sub verifica_filtro()
        'filtro principal=======================================================================================================================================================================================================================
        If nform.emcarga Then Exit Sub
        If Not vtem("filtro") Then Exit Sub
        Dim cQuery As String = INIRead(sPath, projeto, "query_filtro", "", False, False)
        ' The INI query takes priority, and le supplies the fallback; if neither gives text, the
        ' list is left as it is.
        If Trim(cQuery) = "" Then cQuery = le("filtro")
        If Trim(cQuery) = "" Then Exit Sub
        monta_list(listbox3, cQuery, "", "", "", tfiltro)

    End Sub
    Sub verifica_filtro_a()
        'filtro filtroa e vtfiltroa=========================================================================================================================================================================================================================
        If nform.emcarga Or emcancela Then Exit Sub
        If Not vtem("filtroa") Then Exit Sub
        Dim cQuery As String = INIRead(sPath, projeto, "query_filtroa", "", False, False)
        If Trim(cQuery) = "" Then cQuery = le("filtroa")
        If Trim(cQuery) = "" Then Exit Sub
        ' Level a is only built when its query contains the #tfiltro# placeholder, matched
        ' case-insensitively, so it always depends on the main filter.
        If InStr(LCase(cQuery), "#tfiltro#") = 0 Then Exit Sub
        Dim cfiltro As String = listbox3.EditValue
        ' repq is applied first and repc second; if the result is blank, the list keeps its
        ' previous state.
        cQuery = nform.repc(nform.repq(cQuery), "", Nothing, Nothing)
        If Trim(cQuery) = "" Then Exit Sub
        listbox3a.Enabled = True
        ' The list is cleared before it is refilled so that no selection from the previous parent
        ' value remains.
        listbox3a.EditValue = ""
        monta_list(listbox3a, cQuery, "", "a", "", tfiltroa)
        tfiltroa.Text = INIRead(sPath, projeto, "nome_filtroa", "", False, False)

        ' The label and list are shown only when the bound source has at least one row; otherwise
        ' the list is only disabled.
        If listbox3a.Properties.DataSource IsNot Nothing AndAlso CType(listbox3a.Properties.DataSource, System.ComponentModel.IListSource).GetList.Count > 0 Then
            tfiltroa.Visible = True
            listbox3a.Visible = True
        Else
            listbox3a.Enabled = False
        End If

    End Sub
    Function vtem(ByVal txt) As Boolean
        ' The result defaults to True, so a filter is hidden only when the tab's INI list names
        ' it.
        vtem = True
        Dim tabs1 As String = "Tabpages" & Trim(nform.TabControl1.SelectedTabPageIndex + 1)
        Try
            ' When acha_tabn returns a positive number, it replaces the selected tab index; any
            ' exception keeps the key based on the selected tab.
            Dim ntab As Integer = Trim(acha_tabn(tabp.Text))
            If ntab > 0 Then
                tabs1 = "Tabpages" & Trim(ntab)
            End If
        Catch ex As Exception

        End Try
        Dim cfiltros As String = Trim(INIRead(sPath, projeto, tabs1 & "_filtros"))
        If Trim(cfiltros) <> "" Then
            ' With Tabpages2_filtros set to "Filtro 1, Filtro 3", the entries are trimmed, so
            ' vtem("filtro") and vtem("filtrob") return False. No case covers levels i or j, so
            ' those always return True.
            Dim gf() As String = Split(cfiltros, ",")
            For x As Integer = 0 To UBound(gf)
                Select Case Trim(gf(x))
                    Case "Filtro 1"
                        If txt = "filtro" Then vtem = False : Exit For
                    Case "Filtro 2"
                        If txt = "filtroa" Then vtem = False : Exit For
                    Case "Filtro 3"
                        If txt = "filtrob" Then vtem = False : Exit For
                    Case "Filtro 4"
                        If txt = "filtroc" Then vtem = False : Exit For
                    Case "Filtro 5"
                        If txt = "filtrod" Then vtem = False : Exit For
                    Case "Filtro 6"
                        If txt = "filtroe" Then vtem = False : Exit For
                    Case "Filtro 7"
                        If txt = "filtrof" Then vtem = False : Exit For
                    Case "Filtro 8"
                        If txt = "filtrog" Then vtem = False : Exit For
                    Case "Filtro 9"
                        If txt = "filtroh" Then vtem = False : Exit For
                End Select
            Next
        End If
    End Function

End Class
