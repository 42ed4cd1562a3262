Imports DevExpress.DashboardCommon

Public Class form_calculatedn
    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub AdicionarNoDatasourceCorrenteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdicionarNoDatasourceCorrenteToolStripMenuItem.Click

        If Not form1.dash.SelectedDataSource Is Nothing And Not ListBox1.SelectedItem Is Nothing Then
            Try
                Dim sn As String = ListBox1.SelectedItem
                ' Items read "x : name : expression", and the second colon ends the name. For "a :
                ' Total : [Q]*2" the colons are at 3 and 11, so segundo_delim = 12, desc = "Total" and
                ' formula = "[Q]*2". An item with fewer than two colons gives a negative length and
                ' ends in the Catch.
                Dim primeiro_campo As String = Trim(Mid(sn, 1, InStr(sn, ":") - 1))
                Dim segundo_delim As Integer = InStr(InStr(sn, ":") + 1, sn, ":") + 1
                Dim formula As String = Trim(Mid(sn, segundo_delim))
                Dim desc As String = Trim(Mid(sn, InStr(sn, ":") + 1, segundo_delim - InStr(sn, ":") - 2))

                'Checar se já tem este campo calculado
                For i = 0 To form1.dash.SelectedDataSource.CalculatedFields.Count - 1
                    Dim t As String = form1.dash.SelectedDataSource.CalculatedFields.Item(i).Name
                    ' Names are compared after trimming, and the comparison is case-sensitive.
                    If Trim(t) = Trim(desc) Then
                        MsgBox("Campo Calculado já existente com este nome no datasource corrente!")
                        Exit Sub
                    End If
                Next

                ' Add takes the expression first and the field name second.
                form1.dash.SelectedDataSource.CalculatedFields.Add(formula, desc)
                MsgBox("Cálculo adicionado ao datasource corrente!")
            Catch ex As Exception
                MsgBox("Erro ao adicionar: " & ex.Message)
            End Try
        End If

    End Sub

    Private Sub form_calculatedn_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = form1.Icon
        Me.Text = "Campos Calculados"
    End Sub
End Class
