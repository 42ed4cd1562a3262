' Lets the user add a listed formula as a calculated field of the data source currently selected
' in the dashboard designer reached through form1.dash. Names already in that data source are
' refused.
Imports System.Linq
Imports DevExpress.Utils.PropertyGridTools
Imports DevExpress.Dashboard.Wizard
Imports DevExpress.DashboardWin
Imports DevExpress.DashboardWin.Native
Imports DevExpress.DashboardCommon
Imports DevExpress.DataAccess.Json
Imports DevExpress.DataAccess.ConnectionParameters

Public Class form_calculated
    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub AdicionarNoDatasourceCorrenteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdicionarNoDatasourceCorrenteToolStripMenuItem.Click
        ' Nothing happens unless both a data source and a list entry are selected.
        If Not form1.dash.SelectedDataSource Is Nothing And Not ListBox1.SelectedItem Is Nothing Then
            Try
                Dim texto As String = ListBox1.SelectedItem

                Dim primeiro_campo As String = Trim(Mid(texto, 1, (InStr(texto, ":") - 1)))
                ' Entries hold three colon-separated parts, e.g. "A:Total:[x]*2", where the colons
                ' sit at 2 and 8. This gives 9, so the formula is "[x]*2" and the description is
                ' Mid(texto, 3, 5) = "Total".
                Dim segundo_delim As Integer = InStr(InStr(texto, ":") + 1, texto, ":") + 1
                Dim formula As String = Trim(Mid(texto, segundo_delim))
                Dim desc As String = Trim(Mid(texto, InStr(texto, ":") + 1, segundo_delim - InStr(texto, ":") - 2))

                ' The new field's name is the description. A trimmed match on an existing name
                ' stops before Add.
                For i = 0 To form1.dash.SelectedDataSource.CalculatedFields.Count - 1
                    If Trim(form1.dash.SelectedDataSource.CalculatedFields(i).Name) = Trim(desc) Then
                        MsgBox("Campo Calculado já existente com este nome no datasource corrente!")
                        Exit Sub
                    End If
                Next

                form1.dash.SelectedDataSource.CalculatedFields.Add(formula, desc)
            Catch ex As Exception
                MsgBox("Erro ao adicionar: " & ex.Message)
                Exit Sub
            End Try
            MsgBox("Cálculo adicionado ao datasource corrente!")
        End If
    End Sub

    Private Sub form_calculated_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = form1.Icon
        Me.Text = "Campos Calculados"
    End Sub
End Class
