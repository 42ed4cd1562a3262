''' <summary>
''' Lets the user choose which fields of the data source picked in form_tfiltron.ComboBox2 are
''' authorized for filtering. Loading lists ComboBox3's items and checks the saved ones. Saving
''' writes the checked list to the INI file at sPath, under that data source's section and the key
''' camposautorizados, using an empty value to mean all fields.
''' </summary>
Public Class form_camposautorizados

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub form_camposautorizados_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Global.FenraVel.nform.Icon
        Me.Text = "Campos Autorizados para filtro"
        ' Without a data source there is no INI section to read, so the form closes before loading
        ' anything.
        If Trim(form_tfiltron.ComboBox2.Text) = "" Then
            MsgBox("Selecione a fonte de dados nos filtros dinamicos primeiro!")
            Me.Close()
            Exit Sub
        End If
        Me.Checked1.Properties.Items.Clear()
        For i = 0 To form_tfiltron.ComboBox3.Items.Count - 1
            Dim campo As String = form_tfiltron.ComboBox3.Items(i).ToString()
            Me.Checked1.Properties.Items.Add(campo)
        Next
        Dim autorizados As String = INI.INIRead(sPath, form_tfiltron.ComboBox2.Text, "camposautorizados")
        Dim arr As String() = Split(autorizados, ",")
        ' The stored comma-separated list is applied as the edit value, checking the matching
        ' items. An empty stored value means every item is authorized.
        If Trim(autorizados) = "" Then
            Me.Checked1.CheckAll()
        Else
            Me.Checked1.SetEditValue(autorizados)
        End If
    End Sub

    Private Sub SalvarESairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarESairToolStripMenuItem.Click
        Dim autorizados As String = ""
        Dim arr(), checados As Object
        ' The edit value is split on commas, the same format the load step passes to SetEditValue.
        arr = Split(snull(Me.Checked1.EditValue, ""), ",")
        checados = Me.Checked1.Properties.Items.Count
        ' If every item is checked, for example 5 checked out of 5 items, an empty string is
        ' stored, which the load step turns back into CheckAll.
        If checados = arr.Length And checados > 0 Then
            INI.INIWrite(sPath, form_tfiltron.ComboBox2.Text, "camposautorizados", "", False)
        Else
            ' Otherwise each piece is trimmed and rejoined, so the stored list has no spaces after
            ' its commas.
            For i = 0 To UBound(arr)
                If Trim(autorizados) <> "" Then autorizados = autorizados & ","
                autorizados = autorizados & Trim(arr(i))
            Next
            INI.INIWrite(sPath, form_tfiltron.ComboBox2.Text, "camposautorizados", autorizados, False)
        End If
        MsgBox("Salvo com sucesso!")
        Me.Close()
    End Sub
End Class
