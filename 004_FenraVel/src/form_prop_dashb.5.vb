' Builds and shows a modal grid-source dialog for the selected dashboard grid item, filling its
' combo boxes from the item's dimension and measure data members. It also saves the state of five
' radio buttons to an INI file under the component's section. fonte_grid reads the shared fields
' nomed, itemName, selec and dash, and salva_radio reads vpath and compname.
Imports DevExpress.DashboardCommon

Partial Public Class form_prop_dashb
    Inherits System.Windows.Forms.Form

    Sub fonte_grid()
        Dim gridform As New form_grid_fonte
        gridform.nomed = nomed
        gridform.Label1.Text = itemName
        gridform.tipo = "dashb"
        gridform.ComboBox3.Items.Clear()
        Dim g As GridDashboardItem = TryCast(selec, GridDashboardItem)
        For i As Integer = 0 To g.Columns.Count - 1
            ' Measure columns fall through with no action, so ComboBox3 lists only the data
            ' members of dimension columns.
            If TypeOf g.Columns(i) Is GridMeasureColumn Then
            ElseIf TypeOf g.Columns(i) Is GridDimensionColumn Then
                Dim g2 As GridDimensionColumn = g.Columns(i)
                gridform.ComboBox3.Items.Add(g2.Dimension.DataMember)
            End If
        Next

        ' ex1 is Object, so ItemLinks and visible below are resolved by late binding at run time.
        Dim ex1 As Object = CType(dash.MenuManager, DevExpress.XtraBars.Ribbon.RibbonControl).Pages(1).Groups(0)
        ' Overwrites the nomed value set earlier with the name of the currently selected data
        ' source.
        gridform.nomed = dash.SelectedDataSource.Name
        ' The second equals sign is a comparison, so rv becomes True when the third link in that
        ' ribbon group is hidden and False when it is visible.
        gridform.rv = ex1.ItemLinks(2).visible = False
        Dim item As DevExpress.DashboardCommon.DataDashboardItem = TryCast(dash.SelectedDashboardItem, DevExpress.DashboardCommon.DataDashboardItem)
        If item IsNot Nothing Then
            ' Both itemname and compname receive the same ComponentName.
            gridform.itemname = item.ComponentName
            gridform.compname = item.ComponentName

            Dim dim1 As Object = item.GetDimensions
            Dim meas1 As Object = item.GetMeasures
            gridform.Comboval.Items.Clear()
            gridform.Comboval1.Items.Clear()
            gridform.Comboan.Items.Clear()
            gridform.comboan2.Items.Clear()
            gridform.comboan3.Items.Clear()
            If Not meas1 Is Nothing Then
                ' Measures are held as Object, so it3.datamember is late-bound; each measure is
                ' added to both value combos.
                For Each it3 As Object In meas1
                    gridform.Comboval.Items.Add(it3.datamember)
                    gridform.Comboval1.Items.Add(it3.datamember)
                Next
            End If

            ' The leading empty entry gives Comboper a blank choice before the dimension names.
            gridform.Comboper.Items.Add("")
            If Not dim1 Is Nothing Then
                For Each it As Dimension In dim1
                    Dim tipo = it.DataSourceFieldType.ToString

                    gridform.Comboper.Items.Add(it.DataMember)

                    gridform.Comboan.Items.Add(it.DataMember)
                    gridform.comboan2.Items.Add(it.DataMember)
                    gridform.comboan3.Items.Add(it.DataMember)

                Next
            End If
        End If
        ' ShowDialog blocks until the dialog closes; the new form instance is not reused.
        gridform.ShowDialog()
    End Sub

    Private Sub PublicarWebToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PublicarWebToolStripMenuItem.Click
        Publicar.ShowDialog()
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        salva_radio()
    End Sub
    ''' <summary>
    ''' Every radio's CheckedChanged calls this method, and switching radios raises the event on
    ''' both the old and the new button, so all five keys are rewritten twice per switch.
    ''' </summary>
    Sub salva_radio()
        INIWrite(vpath, compname, "radio_atualizar", RadioButton1.Checked, False)
        INIWrite(vpath, compname, "radio_editar", RadioButton2.Checked, False)
        INIWrite(vpath, compname, "radio_abrir", RadioButton3.Checked, False)
        INIWrite(vpath, compname, "radio_limpar", RadioButton4.Checked, False)
        INIWrite(vpath, compname, "radio_nenhuma", RadioButton5.Checked, False)
        status.Text = "Salvo."
    End Sub

    Private Sub RadioButton5_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton5.CheckedChanged
        salva_radio()
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        salva_radio()
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        salva_radio()
    End Sub

    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged
        salva_radio()
    End Sub
End Class
