' Saves and restores dashboard display settings in INI files as the user changes controls on this
' form, and reports each outcome in the status label. Per-item values go under a section named
' either by itemName or by the selected item's ComponentName, and per-project values go under
' projeto. Two buttons work as a pair for the colour scheme: one records a dashboard XML path
' under "esquemacores" in sPath, and the other loads that file and copies its scheme into the open
' dashboard.
Imports DevExpress.DashboardCommon
Imports DevExpress.DashboardCommon.Native
Imports System.IO
Imports DevExpress.DashboardWin
Imports DevExpress.XtraNavBar
Imports DevExpress.DataAccess
Imports DevExpress.XtraEditors
Partial Public Class form_prop_dashb
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the path of the project's dashboard XML under the current tab folder is recorded, and
    ''' that XML is not written here. The scheme used later is whatever the file holds when it is
    ''' loaded. If the open dashboard has an empty scheme, nothing is stored.
    ''' </summary>
    Private Sub SimpleButton24_Click(sender As Object, e As EventArgs) Handles SimpleButton24.Click
        If form1.dash.Dashboard.ColorScheme.Count > 0 Then
            Dim ii_file As String
            ii_file = pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\" & projeto & ".xml"
            INI.INIWrite(sPath, projeto, "esquemacores", ii_file, False)
            status.Text = "Esquema de cores salvo como padrão!"
        Else
            status.Text = "Não existe esquema de cores criado!"
        End If
    End Sub
    ''' <summary>
    ''' Reads the stored path, and loads the file only when the path is non-blank and exists. It
    ''' goes into a throwaway DashboardDesigner so the scheme can be read without touching the
    ''' visible dashboard. A missing path does nothing and sets no status. Any error shows a message
    ''' box, and the temporary designer is disposed either way.
    ''' </summary>
    Private Sub SimpleButton25_Click(sender As Object, e As EventArgs) Handles SimpleButton25.Click
        Dim fullpath_arquivo, arquivo_xml As String
        Dim dashboardDesigner1 As DevExpress.DashboardWin.DashboardDesigner
        Dim i As Integer
        arquivo_xml = pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\" & projeto & ".xml"
        fullpath_arquivo = INI.INIRead(sPath, projeto, "esquemacores")
        If Trim(fullpath_arquivo) <> "" And File.Exists(fullpath_arquivo) Then
            Try
                dashboardDesigner1 = New DevExpress.DashboardWin.DashboardDesigner()
                dashboardDesigner1.LoadDashboard(fullpath_arquivo)
                ' The current scheme is cleared only when the saved file has entries, so otherwise
                ' the open dashboard keeps its own.
                If dashboardDesigner1.Dashboard.ColorScheme.Count > 0 Then
                    form1.dash.Dashboard.ColorScheme.Clear()
                    ' Entries are copied by index after Clear, so the result mirrors the file's
                    ' order instead of merging with the old scheme.
                    For i = 0 To dashboardDesigner1.Dashboard.ColorScheme.Count - 1
                        form1.dash.Dashboard.ColorScheme.Add(dashboardDesigner1.Dashboard.ColorScheme(i))
                    Next
                    status.Text = "Esquema de cores padrão carregado!"
                Else
                    status.Text = "Não existe esquema de cores criado!"
                End If

            Catch ex As Exception
                MsgBox("Erro ao criar esquema de cores: " & ex.Message)
            Finally
                If dashboardDesigner1 IsNot Nothing Then dashboardDesigner1.Dispose()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Fills the value-colours dialog with the chart's field names, then shows it modally. It looks
    ''' up itemName in form1.dash when modo is "desenv" and in form1.dash1 otherwise. A missing
    ''' dashboard or a non-chart item exits without showing anything.
    ''' </summary>
    Private Sub SimpleButton26_Click(sender As Object, e As EventArgs) Handles SimpleButton26.Click
        Dim Chart As ChartDashboardItem
        Dim dashboard As Dashboard
        Dim form_coresvalores0 As form_coresvalores = New form_coresvalores
        form_coresvalores0.gauge = itemName
        If modo = "desenv" Then
            If form1.dash Is Nothing Then Exit Sub
            dashboard = form1.dash.Dashboard
        Else
            If form1.dash1 Is Nothing Then Exit Sub
            dashboard = form1.dash1.Dashboard
        End If
        Dim w As Integer
        Dim String1 As String
        Chart = TryCast(dashboard.Items(itemName), ChartDashboardItem)
        If Chart Is Nothing Then Exit Sub
        form_coresvalores0.ComboBox1.Items.Clear()
        form_coresvalores0.ComboBox2.Items.Clear()
        ' Each measure adds its DataMember, and also its ToString text when that differs after
        ' trimming. A measure with text "A" over member "B" adds both entries; one whose text
        ' equals its member adds one.
        For w = 0 To Chart.GetMeasures.Count - 1
            form_coresvalores0.ComboBox2.Items.Add(Chart.GetMeasures(w).DataMember)
            String1 = Chart.GetMeasures(w).ToString
            If Trim(String1) <> Trim(Chart.GetMeasures(w).DataMember) Then
                form_coresvalores0.ComboBox2.Items.Add(String1)
            End If
        Next
        ' Argument dimensions are listed first, then series dimensions, with no de-duplication.
        ' For example, two arguments and one series dimension give three entries in that order.
        For w = 0 To Chart.Arguments.Count - 1
            form_coresvalores0.ComboBox1.Items.Add(CType(Chart.Arguments(w), Dimension).DataMember)
        Next
        For w = 0 To CType(Chart, SeriesDashboardItem).SeriesDimensions.Count - 1
            form_coresvalores0.ComboBox1.Items.Add(CType(Chart, SeriesDashboardItem).SeriesDimensions(w).DataMember)
        Next
        form_coresvalores0.ShowDialog()
    End Sub
    ''' <summary>
    ''' Stored as "sim"/"nao", not a Boolean, and keyed by the current selection's ComponentName
    ''' instead of itemName.
    ''' </summary>
    Private Sub ToggleSwitch12_Toggled(sender As Object, e As EventArgs) Handles ToggleSwitch12.Toggled
        Dim opcao As String = "nao"
        If ToggleSwitch12.IsOn Then opcao = "sim"
        INI.INIWrite(vpath, form1.dash.SelectedDashboardItem.ComponentName, "sobreporlabels", opcao, False)
        If opcao = "sim" Then
            status.Text = "Mostrar todos valores ativado."
        Else
            status.Text = "Mostrar todos valores desativado."
        End If
    End Sub
    ''' <summary>
    ''' Positive values are written through CStr, which follows the current culture. Zero or less
    ''' deletes the key, so 0 means no minimum; for example, 10 writes "10", and 0 removes
    ''' "flescala_min".
    ''' </summary>
    Private Sub SpinEdit10_EditValueChanged(sender As Object, e As EventArgs) Handles SpinEdit10.EditValueChanged
        If SpinEdit10.Value > 0 Then
            INI.INIWrite(vpath, itemName, "flescala_min", CStr(SpinEdit10.Value), False)
            status.Text = "Escala min salva."
        Else
            INI.INIDelete(vpath, itemName, "flescala_min")
            status.Text = "Escala min removida."
        End If
    End Sub
    ''' <summary>
    ''' CStr gives "True"/"False", and the value is stored per project under projeto.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        INI.INIWrite(vpath, projeto, "nparametro", CStr(CheckBox1.Checked), False)
        status.Text = "Opção de parâmetro salvo."
    End Sub
    ''' <summary>
    ''' Has no Handles clause and writes nothing; it only sets the status text.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs)
        status.Text = "Opção de formatação salva."
    End Sub
    ''' <summary>
    ''' CheckBox3 through CheckBox9 all write the same "transparente" key for the selected item, so
    ''' the last box changed decides the stored value.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.CheckedChanged
        INI.INIWrite(vpath, form1.dash.SelectedDashboardItem.ComponentName, "transparente", CStr(CheckBox3.Checked), False)
        If CheckBox3.Checked Then
            status.Text = "Transparência ativada."
        Else
            status.Text = "Transparência desativada."
        End If
    End Sub
    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox4.CheckedChanged
        INI.INIWrite(vpath, form1.dash.SelectedDashboardItem.ComponentName, "transparente", CStr(CheckBox4.Checked), False)
        If CheckBox4.Checked Then
            status.Text = "Transparência ativada."
        Else
            status.Text = "Transparência desativada."
        End If
    End Sub
    Private Sub CheckBox5_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox5.CheckedChanged
        INI.INIWrite(vpath, form1.dash.SelectedDashboardItem.ComponentName, "transparente", CStr(CheckBox5.Checked), False)
        If CheckBox5.Checked Then
            status.Text = "Transparência ativada."
        Else
            status.Text = "Transparência desativada."
        End If
    End Sub
    Private Sub CheckBox6_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox6.CheckedChanged
        INI.INIWrite(vpath, form1.dash.SelectedDashboardItem.ComponentName, "transparente", CStr(CheckBox6.Checked), False)
        If CheckBox6.Checked Then
            status.Text = "Transparência ativada."
        Else
            status.Text = "Transparência desativada."
        End If
    End Sub
    Private Sub CheckBox7_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox7.CheckedChanged
        INI.INIWrite(vpath, form1.dash.SelectedDashboardItem.ComponentName, "transparente", CStr(CheckBox7.Checked), False)
        If CheckBox7.Checked Then
            status.Text = "Transparência ativada."
        Else
            status.Text = "Transparência desativada."
        End If
    End Sub
    Private Sub CheckBox8_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox8.CheckedChanged
        INI.INIWrite(vpath, form1.dash.SelectedDashboardItem.ComponentName, "transparente", CStr(CheckBox8.Checked), False)
        If CheckBox8.Checked Then
            status.Text = "Transparência ativada."
        Else
            status.Text = "Transparência desativada."
        End If
    End Sub
    Private Sub CheckBox9_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox9.CheckedChanged
        INI.INIWrite(vpath, form1.dash.SelectedDashboardItem.ComponentName, "transparente", CStr(CheckBox9.Checked), False)
        If CheckBox9.Checked Then
            status.Text = "Transparência ativada."
        Else
            status.Text = "Transparência desativada."
        End If
    End Sub
    ''' <summary>
    ''' The three combo texts are saved as they are, empty ones included, with no status message.
    ''' </summary>
    Private Sub SimpleButton27_Click(sender As Object, e As EventArgs) Handles SimpleButton27.Click
        INI.INIWrite(vpath, itemName, "campoper", Comboper.Text, False)
        INI.INIWrite(vpath, itemName, "campoval", Comboval.Text, False)
        INI.INIWrite(vpath, itemName, "campoan", Comboan.Text, False)
    End Sub
End Class
