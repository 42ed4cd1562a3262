' Scheduler event handlers: one filters visible resources by caption, one opens a link dialog with
' a data source name from the current tab's layout settings, one renames three filter labels and
' then calls form1.carrega_sql, and one hides weekends when the Gantt toggle changes.
Imports ActiveQueryBuilder.View.DatabaseSchemaView
Imports ActiveQueryBuilder.Core



Partial Class SchedulerUserControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Runs once per resource. With EditValue "Ana, Rui" the split gives {"Ana", "Rui"}, so Rui
    ''' stays and Carla is cancelled (hidden). The separator must be exactly comma plus space, so
    ''' "Ana,Rui" stays one entry, and captions must match exactly.
    ''' </summary>
    Private Sub SchedulerStorage1_FilterResourcee(sender As Object, e As DevExpress.XtraScheduler.PersistentObjectCancelEventArgs) Handles SchedulerStorage1.FilterResource
        Dim lista As String()
        If Me.BarEditItemFilterResourcee.EditValue Is Nothing Then Exit Sub
        lista = Me.BarEditItemFilterResourcee.EditValue.ToString.Split(New String() {", "}, StringSplitOptions.None)
        ' An empty EditValue leaves Cancel untouched, so every resource stays visible.
        If Me.BarEditItemFilterResourcee.EditValue.ToString() <> "" Then
            e.Cancel = Not lista.Contains((TryCast(e.Object, DevExpress.XtraScheduler.Resource)).Caption)
        End If
    End Sub

    Private Sub BarButtonItem10_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem10.ItemClick
        Dim nomedatasource As String
        Dim entrada As String

        entrada = pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\layout.ini"

        nomedatasource = INIRead(entrada, projeto, "nomedatasource", "LinhaDoTempo", False, False)
        ' A blank or whitespace-only value falls back to a fixed name.
        If Trim(nomedatasource) = "" Then nomedatasource = "LinhadoTempo"

        ' Set before ShowDialog so the modal form already has the name when it opens.
        form_link.nomedatasource = nomedatasource
        form_link.ShowDialog()


    End Sub

    Private Sub BarButtonItem11_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem11.ItemClick


        Dim entrada As String = ""
        Dim entrada1 As String = ""
        Dim entrada2 As String = ""

        entrada = InputBox("Nome filtro recursos: ", "Nomes filtros", INIRead(pconfig(), projeto, "filtertext", "Filtro de Recursos:", False, False))
        entrada1 = InputBox("Nome filtro por localização: ", "Nomes filtros", INIRead(pconfig(), projeto, "localizacaotext", "Filtro por Localização:", False, False))
        entrada2 = InputBox("Nome filtro de apontamento: ", "Nomes filtros", INIRead(pconfig(), projeto, "apontamentotext", "Filtro de Apontamento:", False, False))

        ' InputBox returns an empty string on Cancel, so a cancelled or blank prompt keeps the
        ' stored label.
        If Trim(entrada) <> "" Then
            INIWrite(pconfig(), projeto, "filtertext", entrada, False)
        End If

        If Trim(entrada1) <> "" Then
            INIWrite(pconfig(), projeto, "localizacaotext", entrada1, False)
        End If

        If Trim(entrada2) <> "" Then
            INIWrite(pconfig(), projeto, "apontamentotext", entrada2, False)
        End If

        form1.carrega_sql("sim", "", "", False, "", "", "", False)


    End Sub

    Private Sub SwitchToGanttViewItem1_CheckedChanged(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SwitchToGanttViewItem1.CheckedChanged

        ' Runs on every toggle, whether the item is checked or unchecked, and always passes True.
        HideWeekends(True)

    End Sub

End Class
