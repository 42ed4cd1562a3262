''' <summary>
''' Lists the database tables from the connection's schema and lets the user load one into an
''' editable grid, then saves the grid's changes back to the database. Outside "desenv" mode, only
''' tables named in the project ini's table_permis list are offered. In "desenv" mode, every table
''' is offered and the user can also edit that permission list. popular builds the data adapter and
''' sets the shared table, da and bs fields. The Cancelar menu handler relies on those fields, so
''' popular must run before anything can be saved.
''' </summary>
Public Class form_dtabela
    Dim table
    Dim com
    Dim da
    Dim bs
    ''' <summary>
    ''' When non-empty, popular runs this query instead of selecting the chosen table, and it
    ''' disables the table and permission controls.
    ''' </summary>
    Public dsql As String = ""

    Private Sub ConfirmarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfirmarToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub form_dtabela_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Tabela dinâmica"
        Me.Icon = form1.Icon
        form1.xstring("")
        ComboBox7.Items.Clear()
        Dim Tableslist As String()
        ' Reads the table_permis value, passes it through decifrar and splits it on commas. The
        ' same list also fills ComboBox1 for editing.
        Tableslist = Split(decifrar(INIRead(pastaprojeto & "\Configs\config_" & projeto & ".ini", projeto, "table_permis")), ",")
        Dim i As Integer
        ComboBox1.Items.Clear()
        For i = 0 To UBound(Tableslist)
            ComboBox1.Items.Add(Tableslist(i))
        Next
        If modo <> "desenv" Then
            ComboBox1.Visible = False
            Button2.Visible = False
            Button3.Visible = False
        End If

        Dim cnb = oconexao("", "", "", "")
        cnb.Open()
        Dim tablesdir As System.Data.DataTable
        tablesdir = cnb.getschema("Tables")
        Dim dv As System.Data.DataView = New DataView(tablesdir)
        dv.Sort = " TABLE_NAME"
        Dim tablesdirsorted As System.Data.DataTable = dv.ToTable
        Dim valido = False

        ' Outside "desenv" mode, a table is listed only when its name exactly matches a permission
        ' entry. In "desenv" mode, all tables are listed.
        For Each row As DataRow In tablesdirsorted.Rows
            If modo <> "desenv" Then
                valido = False
                For v = 0 To UBound(Tableslist)
                    If Tableslist(v) = row.Item("TABLE_NAME").ToString Then
                        valido = True
                        Exit For
                    End If
                Next
            End If
            If valido Or modo = "desenv" Then
                ComboBox7.Items.Add(row.Item("TABLE_NAME").ToString)
            End If
        Next
        cnb.close()
        ' Restores the table chosen last time from the dtabela key of spath.
        ComboBox7.Text = Trim(INIRead(spath, projeto, "dtabela"))
    End Sub

    Private Sub CancelarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelarToolStripMenuItem.Click
        Try
            ' Rows exist only after popular has set da, table and bs. EndEdit commits the cell
            ' being edited before Update writes the changes.
            If DataGridView1.RowCount > 0 Then
                bs.EndEdit()
                da.Update(table)
            End If
            Dim newconfigperm = ""
            ' Rebuilds the comma list, so items A and B become "A,B".
            For i = 0 To ComboBox1.Items.Count - 1
                If Trim(newconfigperm) <> "" Then newconfigperm = newconfigperm & ","
                newconfigperm = newconfigperm & ComboBox1.Items(i)
            Next
            INIWrite(pastaprojeto & "\Configs\config_" & projeto & ".ini", projeto, "table_permis", newconfigperm, True)
            MessageBox.Show("Dados salvos")
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        popular()
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ComboBox1.Items.Add(ComboBox7.Text)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Verificar se há um item selecionado
        If ComboBox1.SelectedIndex >= 0 Then
            ComboBox1.Items.RemoveAt(ComboBox1.SelectedIndex)
        End If

    End Sub
    Public Sub popular()
        Dim sql = "select * from " & ComboBox7.Text
        If dsql <> "" Then
            ComboBox1.Enabled = False
            ComboBox7.Enabled = False
            Button1.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False
            sql = dsql
        End If
        com = ocommand(sql, Nothing, "", "", "", "")
        com.commandtext = sql
        Dim nda = odataadapter(com, "", "", "")
        nda.selectCommand.Connection = oconexao("", "", "", "")
        ' The command builder throws InvalidOperationException when it cannot derive the update,
        ' insert and delete commands. The message blames a missing primary key, and the form
        ' closes if it was opened with dsql.
        Try
            nda.updateCommand = ocommandBuilder(nda).getupdatecommand
            nda.insertCommand = ocommandBuilder(nda).getinsertcommand
            nda.deleteCommand = ocommandBuilder(nda).getdeletecommand
        Catch ex As InvalidOperationException
            MessageBox.Show("Erro ao popular grid, tabela provavelmente não tem chave primária definida")
            If Trim(dsql) <> "" Then Me.Close()
            Exit Sub
        End Try
        ' The fields are assigned only after the commands are built, so a failure leaves the
        ' previous grid binding intact.
        da = nda
        table = New DataTable
        da.Fill(table)
        bs = New BindingSource
        bs.DataSource = table
        DataGridView1.DataSource = bs
        DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.Aqua
    End Sub
End Class
