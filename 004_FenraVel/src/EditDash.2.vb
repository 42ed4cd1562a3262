' Sets up a DevExpress dashboard designer as an editor without its own saving: on load it hides
' side panels and removes the save and history ribbon items. On close it asks the user, then
' writes the dashboard as XML into a folder built from shared path values, in a file named after
' the project value.
Partial Public Class EditDash
    Inherits System.Windows.Forms.Form

    Private Sub EditDash_Load(sender As Object, e As EventArgs)

        ' Discard stops the designer from prompting about unsaved changes itself, so only the
        ' closing handler below decides whether to save.
        DashboardDesigner1.ActionOnClose = DevExpress.DashboardWin.DashboardActionOnClose.Discard

        Dim sccPanel1 As DevExpress.XtraEditors.SplitContainerControl
        sccPanel1 = DashboardDesigner1.Controls(0)
        ' Collapse Panel1.
        sccPanel1.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel2

        Dim sccPanel2 As DevExpress.XtraEditors.SplitContainerControl
        ' The inner split container sits in Panel2 of the outer one; its Panel1 is hidden the same
        ' way.
        sccPanel2 = sccPanel1.Panel2.Controls(0)
        sccPanel2.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel2


        Dim ribbon As DevExpress.XtraBars.Ribbon.RibbonControl = DashboardDesigner1.MenuManager
        ' Items are gathered first and removed afterwards, since removing them inside the loop
        ' would change the collection being enumerated.
        Dim toRemove As New List(Of DevExpress.XtraBars.BarItem)
        For Each item As DevExpress.XtraBars.BarItem In ribbon.Items
            If TypeOf item Is DevExpress.DashboardWin.Bars.FileSaveAsBarItem Then
                toRemove.Add(item)
            End If
            If TypeOf item Is DevExpress.DashboardWin.Bars.FileSaveBarItem Then
                toRemove.Add(item)
            End If
            If TypeOf item Is DevExpress.DashboardWin.Bars.HistoryBarItem Then
                toRemove.Add(item)
            End If
        Next

        For Each removeItem As DevExpress.XtraBars.BarItem In toRemove
            ribbon.Items.Remove(removeItem)
        Next
        ribbon.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.False
    End Sub

    Private Sub EditDash_FormClosing(sender As Object, e As FormClosingEventArgs)

        ' Answering No still lets the form close, and the changes are lost; a missing folder keeps it open.
        If MsgBox("Deseja salvar as alterações?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim dirdes As String = pastaprojeto + "\" + pasta + "\ini\" & tabpag

            If System.IO.Directory.Exists(dirdes) = True Then

                Dim shortcutPath As String = dirdes + "\" + projeto + ".xml"

                Me.DashboardDesigner1.Dashboard.SaveToXml(shortcutPath)

            Else

                MessageBox.Show("Diretório não existente, " + dirdes)
                e.Cancel = True

            End If

        End If

    End Sub


End Class
