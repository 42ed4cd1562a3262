Public Class fcadalerta
    Private Sub fcadalerta_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = nform.Icon
        Me.Text = nform.Text

        Dim tbl As New Data.DataTable
        tbl.Columns.Add("nome", GetType(System.String))
        tbl.Columns.Add("email", GetType(System.String))
        Dim dr As Data.DataRow
        Dim arq As String = pastaprojeto + "\TXTs\alerta.txt"
        If IO.File.Exists(arq) Then
            Using sr0 As New IO.StreamReader(arq)
            ' Each line must hold "name;email". A line without ";" gets an empty e-mail, blank lines
            ' are skipped, and fields after the second are ignored.
            Do While sr0.Peek <> -1
                Dim str As String = sr0.ReadLine
                If Trim(str) = "" Then Continue Do

                Dim res() As String = Split(str, ";")

                dr = tbl.NewRow
                dr("nome") = Trim(res(0))
                dr("email") = If(res.Length > 1, Trim(res(1)), "")
                tbl.Rows.Add(dr)
            Loop
            End Using
        End If

        ' Mono's DataGridView bound to a DataTable loses the rows typed into its new row (it adds a
        ' row of its own for each): the grid holds the rows itself.
        For Each c As Data.DataColumn In tbl.Columns
            GridView1.Columns.Add(c.ColumnName, c.ColumnName)
        Next
        For Each r As Data.DataRow In tbl.Rows
            GridView1.Rows.Add(r.ItemArray)
        Next

        GridView1.Columns(0).HeaderText = "Nome Usuário"
        GridView1.Columns(1).HeaderText = "Email"

        GridView1.Columns(0).Width = 300
        GridView1.Columns(1).Width = 300

        GridView1.Width = 1000

    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        ' Commits the cell still being edited so its value is written.
        GridView1.EndEdit()

        Dim arq As String = pastaprojeto + "\TXTs\alerta.txt"
        Dim sw As New IO.StreamWriter(arq, False)

        ' Rows with an empty or DBNull name are skipped. An empty e-mail is still written.
        For i As Integer = 0 To GridView1.Rows.Count - 1
            If null(GridView1.Rows(i).Cells(0).Value) = False Then
                Dim LOGIN As String = Trim(GridView1.Rows(i).Cells(0).Value)
                Dim nome As String = Trim(snull(GridView1.Rows(i).Cells(1).Value, ""))
                If Trim(LOGIN) <> "" Then
                    sw.WriteLine(LOGIN + ";" + nome)
                End If
            End If
        Next
        sw.Close()

        MessageBox.Show(ActiveForm, "Dados gravados com sucesso!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' Returns True only when CStr fails, as on DBNull. Nothing converts and gives False.
    ''' </summary>
    Public Function null(ByVal txt As Object) As Boolean
        Dim retorno As Boolean = False
        Try
            Dim valor As String = CStr(txt)
        Catch ex As Exception
            retorno = True
        End Try

        Return retorno
    End Function

End Class
