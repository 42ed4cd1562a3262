Imports DevExpress.XtraEditors

Partial Public Class form_tfiltron
Inherits XtraForm

    ''' <summary>
    ''' Rebuilds the listbox3j choices from a query that can embed the current values of listbox3a
    ''' to listbox3e and listbox3i.
    ''' </summary>
    Public Sub verifica_filtro_j()
        ' Or evaluates both flags, and nothing is rebuilt while either is True.
        If form1.emcarga Or emcancela Then Exit Sub
        If vtem("filtroj") Then
            ' The "query_filtroj" setting wins, and le("filtroj") is read only when that setting
            ' is blank or whitespace.
            Dim vsql As String = INIRead(sPath, projeto, "query_filtroj", "", False, False)
            If Trim(vsql) = "" Then
                vsql = le("filtroj")
            End If
            If Trim(vsql) <> "" Then
                If InStr(LCase(vsql), "#tfiltro") > 0 Then
                    ' Both the "#tfiltro" check and these Replace calls ignore case, so
                    ' "#TFILTROA#" also takes listbox3a's value.
                    vsql = Replace(vsql, "#tfiltroi#", listbox3i.EditValue, 1, -1, CompareMethod.Text)
                    vsql = Replace(vsql, "#tfiltroe#", listbox3e.EditValue, 1, -1, CompareMethod.Text)
                    vsql = Replace(vsql, "#tfiltrod#", listbox3d.EditValue, 1, -1, CompareMethod.Text)
                    vsql = Replace(vsql, "#tfiltroc#", listbox3c.EditValue, 1, -1, CompareMethod.Text)
                    vsql = Replace(vsql, "#tfiltrob#", listbox3b.EditValue, 1, -1, CompareMethod.Text)
                    vsql = Replace(vsql, "#tfiltroa#", listbox3a.EditValue, 1, -1, CompareMethod.Text)

                    Dim fil As String = listbox3.EditValue

                    ' If form1.repq and form1.repc reduce the query to blank, listbox3j keeps its
                    ' previous state.
                    vsql = form1.repc(form1.repq(vsql), "", Nothing, Nothing)

                    If Trim(vsql) <> "" Then
                        listbox3j.Enabled = True
                        ' Cleared before monta_list refills it, so no earlier selection survives
                        ' the new list.
                        listbox3j.EditValue = ""
                        monta_list(listbox3j, vsql, "", "j", "", tfiltroj)

                        tfiltroj.Text = INIRead(sPath, projeto, "nome_filtroj", "", False, False)

                        ' An empty result only disables listbox3j and leaves both controls'
                        ' Visible settings as they were.
                        If CType(listbox3j.Properties.DataSource, System.ComponentModel.IListSource).GetList().Count > 0 Then
                            tfiltroj.Visible = True
                            listbox3j.Visible = True
                        Else
                            listbox3j.Enabled = False
                        End If

                    End If
                End If
            End If
        End If
    End Sub

End Class
