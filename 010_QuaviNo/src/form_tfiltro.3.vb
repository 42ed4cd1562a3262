' Handles the filter form's date pickers and its chain of dependent filter lists. The pickers copy
' their dates into ListBox1 and ListBox2 and limit the day span to a value read from the project's
' INI section, while dates typed into ListBox2 are checked. When a filter list changes, it stores
' its text in a vtfiltro variable, refreshes the status with monta_status and reloads every list
' below it, in the order a, b, c, d, e, f, i, j. The shared form1.emcarga flag marks updates made
' by code: handlers and verifica_filtro methods exit while it is True, so it must surround any
' code that changes list values. vtem decides, per tab, which filters are left out.
Partial Public Class Form_tfiltro
    Inherits System.Windows.Forms.Form

    Private Sub ListBox2_Validated(sender As Object, e As EventArgs) Handles ListBox2.Validated
        Dim cfg As String = form1.pconfig()
        ' Date checking applies only when formatdate is neither "integer" nor "string" (compared
        ' in lower case); in those two modes any text is accepted.
        If LCase(INIRead(cfg, projeto, "formatdate")) = "integer" Then Exit Sub
        If LCase(INIRead(cfg, projeto, "formatdate")) = "string" Then Exit Sub
        Dim L_data As String = ""
        L_data = ListBox2.Text
        ' Validated cannot cancel, so the only way back to the field is to send focus to ListBox2.
        If IsDate(L_data) = False Then
            MessageBox.Show(ActiveForm, acha_idioma("Você deve digitar uma data válida!"), projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ListBox2.Focus()
        End If


    End Sub

    Private Sub pick1_LostFocus(sender As Object, e As EventArgs) Handles pick1.LostFocus
        ' emcarga is raised so that setting ListBox1.Text does not start the filter cascade, and
        ' it is lowered again before monta_status.
        form1.emcarga = True


        Dim qconj As String = LCase(INIRead(form1.sPath, projeto, "formatdate"))
        ' In "string" date format the picker value is not copied, so ListBox1 keeps its text.
        If Trim(qconj) <> "string" Then
            ListBox1.Text = pick1.Value.ToShortDateString
        End If
        form1.emcarga = False
        monta_status()

    End Sub

    Private Sub pick1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles pick1.Validating

        Dim Ret As String = Trim(INIRead(form1.sPath, projeto, "xdias"))

        If IsNumeric(Ret) Then
            ' DateDiff gives pick2 minus pick1 in days. With xdias = 30, pick1 on day 1 and pick2
            ' on day 36 give 35 > 30, and the focus change is cancelled. A blank or non-numeric
            ' xdias skips the check.
            If DateDiff(DateInterval.Day, pick1.Value, pick2.Value) > Val(Ret) Then
                MsgBox("Atenção, diferença entre datas deve ser de " + Trim(Ret) + " dias")

                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub pick2_LostFocus(sender As Object, e As EventArgs) Handles pick2.LostFocus
        form1.emcarga = True


        Dim qconj As String = LCase(INIRead(form1.sPath, projeto, "formatdate"))
        If Trim(qconj) <> "string" Then
            ListBox2.Text = pick2.Value.ToShortDateString
        End If
        form1.emcarga = False
        monta_status()

    End Sub

    Private Sub pick2_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles pick2.Validating

        Dim Ret As String = Trim(INIRead(form1.sPath, projeto, "xdias"))

        If IsNumeric(Ret) Then
            ' Same span check as pick1_Validating, so the limit holds whichever picker was changed
            ' last.
            If DateDiff(DateInterval.Day, pick1.Value, pick2.Value) > Val(Ret) Then
                MsgBox("Atenção, diferença entre datas deve ser de " + Trim(Ret) + " dias")
                e.Cancel = True
            End If
        End If
    End Sub


    Private Sub listbox3_EditValueChanged(sender As Object, e As EventArgs) Handles listbox3.EditValueChanged

        ' Changes made by code while emcarga is set must not reload the dependent lists.
        If form1.emcarga = True Then Exit Sub
        vtfiltro = listbox3.Text
        monta_status()
        ' Lists below listbox3 are reloaded from the top down, so each query can see the values
        ' just set above it; verifica_filtro_g and _h are not called by any handler here.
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

    Private Sub listbox3a_EditValueChanged(sender As Object, e As EventArgs) Handles listbox3a.EditValueChanged
        If form1.emcarga = True Then Exit Sub
        vtfiltroa = listbox3a.Text
        ' Unlike the other handlers, this one runs monta_status with emcarga raised, so list
        ' handlers fired during it exit early.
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

    Private Sub listbox3b_EditValueChanged(sender As Object, e As EventArgs) Handles listbox3b.EditValueChanged
        If form1.emcarga = True Then Exit Sub
        vtfiltrob = listbox3b.Text
        monta_status()
        ' Only the lists after b are refreshed; listbox3 and listbox3a keep their items.
        verifica_filtro_c()
        verifica_filtro_d()
        verifica_filtro_e()
        verifica_filtro_f()
        verifica_filtro_i()
        verifica_filtro_j()
    End Sub


    Private Sub listbox3c_EditValueChanged(sender As Object, e As EventArgs) Handles listbox3c.EditValueChanged
        If form1.emcarga = True Then Exit Sub
        ' Exceptions in the cascade are swallowed, so a failing reload stops the later lists from
        ' refreshing and shows no message.
        Try
            vtfiltroc = listbox3c.Text
            monta_status()
            verifica_filtro_d()
            verifica_filtro_e()
            verifica_filtro_f()
            verifica_filtro_i()

            verifica_filtro_j()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub listbox3d_EditValueChanged(sender As Object, e As EventArgs) Handles listbox3d.EditValueChanged
        If form1.emcarga = True Then Exit Sub
        Try
            vtfiltrod = listbox3d.Text
            monta_status()


            ' verifica_filtro_d is not re-run, so the list the user just changed keeps its own
            ' items.
            verifica_filtro_e()
            verifica_filtro_f()
            verifica_filtro_i()

            verifica_filtro_j()

        Catch ex As Exception

        End Try
    End Sub

    Sub verifica_filtro()
        If form1.emcarga = True Then Exit Sub
        If vtem("filtro") Then
            ' The INI key query_filtro takes precedence over le("filtro"); if both are blank,
            ' listbox3 is left as it is.
            Dim Q0 As String = INIRead(form1.sPath, projeto, "query_filtro")
            If Trim(Q0) = "" Then
                Q0 = le("filtro")
            End If

            If Trim(Q0) <> "" Then
                monta_list(listbox3, Q0, , , , tfiltro)
            End If
        End If
    End Sub

    Sub verifica_filtro_a()
        If form1.emcarga = True Then Exit Sub
        If vtem("filtroa") Then
            Dim Q0 As String = INIRead(form1.sPath, projeto, "query_filtroa")
            If Trim(Q0) = "" Then
                Q0 = le("filtroa")
            End If
            If Trim(Q0) <> "" Then

                ' listbox3a is loaded only when its query contains #tfiltro# (in any case);
                ' otherwise nothing about it changes.
                If InStr(LCase(Q0), "#tfiltro#") > 0 Then
                    Dim tfiltro As String = CStr(listbox3.EditValue)

                    ' The query passes through form1.repq first and then form1.repc before it is
                    ' run.
                    Q0 = form1.repc(form1.repq(Q0))
                    If Trim(Q0) <> "" Then
                        listbox3a.Enabled = True
                        ' The old value is cleared before reloading, so a choice made under the
                        ' previous parent value does not remain.
                        listbox3a.EditValue = ""
                        monta_list(listbox3a, Q0, , "a", , tfiltroa)

                        tfiltroa.Text = INIRead(form1.sPath, projeto, "nome_filtroa")

                        ' The list is shown only when its data source, read as an IListSource, has
                        ' at least one row. An empty result disables the list but leaves its
                        ' visibility as it was.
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
    ''' Returns True unless the current tab's INI key "TabpagesN_filtros" names the filter. With the
    ''' first tab selected and Tabpages1_filtros = "Filtro 2, Filtro 5", vtem("filtroa") and
    ''' vtem("filtrod") return False and vtem("filtro") returns True.
    ''' </summary>
    Public Function vtem(txt) As Boolean
        vtem = True
        Dim Tabpagecount As String = "Tabpages" + Trim(CStr(form1.TabControl1.SelectedTabPageIndex + 1))
        Try
            ' A positive number from form1.acha_tabn on the tab text replaces the selected-index
            ' tab number; if the conversion fails, the index-based key is kept.
            Dim innp As Integer = Trim(form1.acha_tabn(tabp.Text))
            If innp > 0 Then
                Tabpagecount = "Tabpages" + Trim(CStr(innp))
            End If
        Catch ex As Exception

        End Try
        Dim filtros = Trim(INIRead(form1.sPath, projeto, Tabpagecount + "_filtros"))

        If Trim(filtros) <> "" Then
            ' Items are trimmed before matching. "Filtro 1" to "Filtro 9" map to filtro and
            ' filtroa to filtroh; no entry matches filtroi or filtroj, so vtem returns True for
            ' them.
            Dim listair() As String = Split(filtros, ",")
            For i As Integer = 0 To UBound(listair)
                Select Case Trim(listair(i))
                    Case "Filtro 1"
                        If txt = "filtro" Then
                            vtem = False
                            Exit For
                        End If

                    Case "Filtro 2"
                        If txt = "filtroa" Then
                            vtem = False
                            Exit For
                        End If
                    Case "Filtro 3"
                        If txt = "filtrob" Then
                            vtem = False
                            Exit For
                        End If
                    Case "Filtro 4"
                        If txt = "filtroc" Then
                            vtem = False
                            Exit For
                        End If
                    Case "Filtro 5"
                        If txt = "filtrod" Then
                            vtem = False
                            Exit For
                        End If
                    Case "Filtro 6"
                        If txt = "filtroe" Then
                            vtem = False
                            Exit For
                        End If
                    Case "Filtro 7"
                        If txt = "filtrof" Then
                            vtem = False
                            Exit For
                        End If
                    Case "Filtro 8"
                        If txt = "filtrog" Then
                            vtem = False
                            Exit For
                        End If
                    Case "Filtro 9"
                        If txt = "filtroh" Then
                            vtem = False
                            Exit For
                        End If
                End Select
            Next
        End If

    End Function

End Class
