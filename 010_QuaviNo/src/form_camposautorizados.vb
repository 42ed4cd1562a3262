''' <summary>
''' Picks which fields of the data source chosen in form_tfiltron.ComboBox2 may be used for
''' filtering. On load, ComboBox3's items fill the Checked1 checklist. Items are checked from a
''' comma list read from the INI file at sPath, under that source's section and key
''' camposautorizados. Saving writes the checked list back, and stores an empty value when every
''' item is checked.
''' </summary>
Public Class form_camposautorizados

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub form_camposautorizados_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = form1.Icon
        Me.Text = "Campos Autorizados para filtro"

        ' The source name is the INI section, so without it there is nothing to read and the form
        ' closes first.
        If Trim(form_tfiltron.ComboBox2.Text) = "" Then
            MsgBox("Selecione a fonte de dados nos filtros dinamicos primeiro!")
            Me.Close()
            Exit Sub
        End If

        Checked1.Properties.Items.Clear()
        For i = 0 To form_tfiltron.ComboBox3.Items.Count - 1
            Dim t As String = form_tfiltron.ComboBox3.Items(i).ToString
            Checked1.Properties.Items.Add(t)
        Next

        Dim sn As String = INI.INIRead(sPath, form_tfiltron.ComboBox2.Text, "camposautorizados")
        Dim vn() As String
        vn = Split(sn, ",")

        ' The comma list checks the matching items. An empty stored value means every item is
        ' authorized.
        If Trim(sn) = "" Then
            Checked1.CheckAll()
        Else
            Checked1.SetEditValue(sn)
        End If
    End Sub

    Private Sub SalvarESairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarESairToolStripMenuItem.Click
        'Verificar se todos estão selecionados
        Dim svalue As String = ""
        Dim vn() As String
        ' The checked items are read as one comma separated list from EditValue.
        vn = Split(snull(Checked1.EditValue, ""), ",")

        Dim qtitens = Checked1.Properties.Items.Count
        ' For example, 4 items with all 4 checked gives vn.Length 4, so an empty value is saved,
        ' and the next load reads that as all checked.
        If qtitens = vn.Length And qtitens > 0 Then
            'todos foram selecionados
            INI.INIWrite(sPath, form_tfiltron.ComboBox2.Text, "camposautorizados", "", False)
        Else

            ' Each entry is trimmed before joining, so spaces around the commas are not stored.
            For i = 0 To UBound(vn)
                If Not Trim(svalue) = "" Then
                    svalue = svalue & ","
                End If
                svalue = svalue & Trim(vn(i))
            Next
            INI.INIWrite(sPath, form_tfiltron.ComboBox2.Text, "camposautorizados", svalue, False)
        End If

        MsgBox("Salvo com sucesso!")
        Me.Close()
    End Sub
End Class
