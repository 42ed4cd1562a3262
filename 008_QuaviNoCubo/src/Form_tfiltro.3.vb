' Part of the filter form that keeps cascading filter dropdowns in sync and decides which filters
' a tab may show. Changing a selection stores its text in a shared filter variable, rebuilds the
' status, and repopulates the filters below it. It can then hide the form and reload the main
' form's data. Each filter's list comes from a query read from the INI file, and vtem checks the
' current tab's INI entry to see whether that filter is excluded.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraCharts
Partial Public Class Form_tfiltro
    Inherits System.Windows.Forms.Form

    Private Sub listbox3c_EditValueChanged(sender As Object, e As EventArgs) Handles listbox3c.EditValueChanged
        ' Changes made while the main form is loading are ignored.
        If form1.emcarga = False Then
            Try
                vtfiltroc = listbox3c.Text

                monta_status()
                ' The order matters because filter c feeds d and e, so both are rebuilt before any
                ' refresh.
                verifica_filtro_d()
                verifica_filtro_e()
                ' `And` evaluates both sides, so if rightcontrol is not a LookUpEdit, reading Name
                ' throws. The catch then skips the hide and refresh without any message.
                If Trim(INIRead(spath, projeto, "refreshc", "", False, False)) = "True" And TryCast(rightcontrol, DevExpress.XtraEditors.LookUpEdit).Name = "listbox3c" Then

                    Me.Hide()
                    form1.atualiza_dados()

                End If

            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same flow as listbox3c, but only filter e lies below d. Its refresh depends on the INI key
    ''' "refreshd".
    ''' </summary>
    Private Sub listbox3d_EditValueChanged(sender As Object, e As EventArgs) Handles listbox3d.EditValueChanged
        If form1.emcarga = False Then
            Try
                vtfiltrod = listbox3d.Text

                monta_status()
                verifica_filtro_e()
                If Trim(INIRead(spath, projeto, "refreshd", "", False, False)) = "True" And TryCast(rightcontrol, DevExpress.XtraEditors.LookUpEdit).Name = "listbox3d" Then

                    Me.Hide()
                    form1.atualiza_dados()

                End If

            Catch ex As Exception

            End Try
        End If
    End Sub


    Public Sub verifica_filtro_a()
        If form1.emcarga = True Then Exit Sub
        ' Nothing happens when the current tab's INI entry excludes this filter.
        If vtem("filtroa") = False Then Exit Sub
        ' The INI query takes priority, and le("filtroa") is the fallback when it is blank.
        Dim pq As String = INIRead(spath, projeto, "query_filtroa", "", False, False)
        If Trim(pq) = "" Then
            pq = le("filtroa")
        End If

        If Trim(pq) <> "" Then
            ' The list is built only when the query contains the #tfiltro# placeholder, matched
            ' case-insensitively. The query is then passed through repq and then repc.
            If InStr(LCase(pq), "#tfiltro#") > 0 Then
                Dim vtf As String = CStr(listbox3.EditValue)
                pq = form1.repc(form1.repq(pq), "")

                If Trim(pq) <> "" Then
                    listbox3a.Enabled = True
                    ' The old choice is cleared before the list is filled again, so a value from
                    ' an earlier query cannot stay selected.
                    listbox3a.EditValue = ""
                    monta_list(listbox3a, pq, "", "a", "", tfiltroa)
                    tfiltroa.Text = INIRead(spath, projeto, "nome_filtroa", "", False, False)
                    ' The filter is shown only when its data source has rows. If it has none, the
                    ' filter is disabled but its visibility is left unchanged.
                    If listbox3a.Properties.DataSource IsNot Nothing AndAlso CType(listbox3a.Properties.DataSource, System.ComponentModel.IListSource).GetList.Count > 0 Then
                        tfiltroa.Visible = True
                        listbox3a.Visible = True
                    Else
                        listbox3a.Enabled = False
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False when the tab's "_filtros" list names the slot for txt, and True otherwise,
    ''' including when the list is empty.
    ''' </summary>
    Function vtem(ByVal txt As Object) As Boolean
        Dim res As Boolean = True
        ' The INI key comes from the selected page index plus one, so index 0 gives "Tabpages1". A
        ' positive acha_tabn result for tabp.Text replaces it, and conversion errors are ignored.
        Dim ts As String = "Tabpages" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)

        Try
            Dim ni As Integer = Trim(form1.acha_tabn(tabp.Text))
            If ni > 0 Then
                ts = "Tabpages" & Trim(ni)
            End If

        Catch ex As Exception

        End Try


        Dim fs As String = Trim(INIRead(spath, projeto, ts & "_filtros"))
        If Trim(fs) <> "" Then

            ' Example: with "Filtro 2, Filtro 5", vtem("filtroa") returns False and
            ' vtem("filtrob") returns True. "Filtro 8" maps to "filtroh".
            Dim h() As String = Split(fs, ",")
            For i As Integer = 0 To UBound(h)
                Select Case Trim(h(i))
                    Case "Filtro 1"
                        If txt = "filtro" Then
                            res = False
                            Exit For
                        End If
                    Case "Filtro 2"
                        If txt = "filtroa" Then
                            res = False
                            Exit For
                        End If

                    Case "Filtro 3"
                        If txt = "filtrob" Then
                            res = False
                            Exit For
                        End If
                    Case "Filtro 4"
                        If txt = "filtroc" Then
                            res = False
                            Exit For
                        End If
                    Case "Filtro 5"
                        If txt = "filtrod" Then
                            res = False
                            Exit For
                        End If
                    Case "Filtro 6"
                        If txt = "filtroe" Then
                            res = False
                            Exit For
                        End If
                    Case "Filtro 7"
                        If txt = "filtrof" Then
                            res = False
                            Exit For
                        End If
                    Case "Filtro 8"
                        If txt = "filtroh" Then
                            res = False
                            Exit For
                        End If

                End Select

            Next
        End If
        Return res
    End Function

End Class
