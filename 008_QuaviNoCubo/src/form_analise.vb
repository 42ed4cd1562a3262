' Edits the list of analyses kept in the analise table of the project's analises.mdb Access
' database. On load the grid is filled from the table. Saving writes each named grid row back to
' the table, updating a row whose name already exists and inserting the others. It also lists each
' saved name under an "Análises disponiveis" group in form1's navigation bar, creating that group
' first if it is missing.
Imports DevExpress.XtraNavBar

Public Class form_analise


    Private Sub form_analise_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = form1.Icon

        Dim qreader


        GridView1.Rows.Clear()


        ' The default name comes from the selected tab's zero-based index plus one, so index 0
        ' gives "Tabpage1".
        Dim tabind As String = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)

        ' A positive result from acha_tabn replaces the default; a failed lookup keeps the
        ' index-based name.
        Try
            Dim tb As Integer = Trim(form1.acha_tabn(tabp.Text))
            If tb > 0 Then tabind = "Tabpage" & Trim(tb)
        Catch ex As Exception

        End Try


        Dim dbn As String = form1.pastaprojeto & "\analises.mdb"
        Dim ProviderIndicadores = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbn

        Dim vsql = "Select * from analise"
        qreader = form1.ExecutaSQLDataReader(vsql, ProviderIndicadores, "", False)

        ' Each record becomes one grid row, with its columns in the order nome, tipo, descricao,
        ' origem.
        While qreader.read
            Dim valores(3) As String
            valores(0) = Trim(qreader("nome"))

            valores(1) = Trim(qreader("tipo"))
            valores(2) = Trim(qreader("descricao"))
            valores(3) = Trim(qreader("origem"))

            GridView1.Rows.Add(valores)
        End While

    End Sub

    Private Function Aspas(valor As Object) As String
        ' Doubles single quotes so a value can sit inside a quoted SQL literal, for example O'Neil
        ' becomes O''Neil.
        Return Replace(Convert.ToString(valor), "'", "''")
    End Function

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        Dim adicionanova As Boolean = True
        Dim contanav As Integer


        ' The group is matched by its Name, not its caption, so the same group is reused across
        ' saves.
        For contanav = 0 To form1.NavBarControl1.Groups.Count - 1

            If form1.NavBarControl1.Groups(contanav).Name = Trim("Análises disponiveis") Then
                adicionanova = False
                Exit For
            End If
        Next

        If adicionanova Then
            Dim navi As New NavBarGroup

            navi.Name = "Análises disponiveis"
            navi.Caption = "Análises Disponíveis"

            form1.NavBarControl1.Groups.Add(navi)
        End If


        Dim dbn As String = form1.pastaprojeto & "\analises.mdb"
        Dim ProviderIndicadores = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbn

        ' Commits the cell still being edited, so its pending value is included in the save.
        GridView1.EndEdit()
        For Each row As DataGridViewRow In GridView1.Rows
            Dim sql As String
            ' Rows with a blank name, such as the empty new-row line, are skipped.
            If Trim(row.Cells(0).Value) <> "" Then
                ' The name serves as the key: a match leads to an update and no match to an
                ' insert.
                sql = "Select * from analise where nome='" & Aspas(row.Cells(0).Value) & "'"
                Dim qreader = form1.ExecutaSQLDataReader(sql, ProviderIndicadores, "", False)

                If qreader.read Then

                    sql = "Update analise set tipo='" & Aspas(row.Cells(1).Value) & "', descricao='" & Aspas(row.Cells(2).Value) & "', origem='" & Aspas(row.Cells(3).Value) & "' where nome='" & Aspas(row.Cells(0).Value) & "'"
                Else
                    sql = "Insert into analise (nome, tipo, descricao, origem) values ('" & Aspas(row.Cells("nome").Value) & "','" & Aspas(row.Cells(1).Value) & "','" & Aspas(row.Cells(2).Value) & "','" & Aspas(row.Cells(3).Value) & "')"
                End If
                form1.ExecutaSQLDataReader(sql, ProviderIndicadores, "", False)

                ' An analysis already listed in the group (an earlier save) is not added again.
                Dim listada As Boolean = False
                For Each link As NavBarItemLink In form1.NavBarControl1.Groups("Análises disponiveis").ItemLinks
                    If link.Caption = Trim(row.Cells(0).Value) Then listada = True
                Next
                If Not listada Then
                    ' Every item gets the same Name, "analises", and only its caption differs.
                    Dim nnav As NavBarItem = form1.NavBarControl1.Items.Add()
                    nnav.Caption = Trim(row.Cells(0).Value)
                    nnav.Name = "analises"
                    form1.NavBarControl1.Groups("Análises disponiveis").ItemLinks.Add(nnav)
                End If

            End If

        Next


        status.Text = "Plano de Análises salvos!"
    End Sub


    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
