''' <summary>
''' Shows the DataTable passed in through dt3 in a grid, adds a totals row and formats each column
''' from an ini file. dt3 must be set before the form loads. On load, each column name is looked up
''' with acha_formato, which returns that column's semicolon-separated line from a per-tab ini file
''' named after the form's Tag. Columns whose second field is non-empty are summed into the new row.
''' The same line then sets the number format, header text and width, and the grid and form are
''' sized from the total column width. Resize keeps the grid matched to the form, and the menu
''' exports the grid or closes the form.
''' </summary>
Public Class Form17_drill

    Public dt3 As DataTable
    Private Sub Form17_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = nform.Text
        Me.Icon = nform.Icon

        ' One running sum per column, indexed i - 1 because the column loop counts from 1.
        Dim tot(dt3.Columns.Count - 1) As Double

        Dim r As DataRow = dt3.NewRow()


        For i = 1 To dt3.Columns.Count
            Dim h As String = dt3.Columns(i - 1).ColumnName
            Dim aformat As String = ""
            aformat = acha_formato(h, "")
            If Trim(aformat) <> "" Then
                Dim iformat As String() = Split(aformat, ";", -1)
                ' Any non-empty format field (index 1) marks the column as summed; the ini line
                ' needs at least two fields here.
                If Trim(iformat(1)) <> "" Then
                    For Each row As DataRow In dt3.Rows
                        ' Cells that cannot be added, such as DBNull or text, are skipped by the
                        ' empty Catch, so they count as zero.
                        Try
                            tot(i - 1) += row(h)
                        Catch ex As Exception

                        End Try

                    Next
                    r(i - 1) = tot(i - 1)
                End If
            Else
                Try
                    If i = 1 Then
                        ' The label goes only into the first column, and only when that column has
                        ' no ini entry; if the column cannot hold text, the error is ignored.
                        r(0) = "Total"
                    End If
                Catch

                End Try

            End If

        Next

        ' The totals row is added before binding, so it shows as the last grid row and is included
        ' in the Excel export.
        dt3.Rows.Add(r)

        DataGridView1.DataSource = dt3

        '-----------------------------------------
        'Foramção da Grid
        '-----------------------------------------
        For d = 0 To DataGridView1.ColumnCount - 1
            Dim atxt As String = acha_formato(DataGridView1.Columns(d).Name, "")
            If Trim(atxt) <> "" Then
                Dim iatxt As String() = Split(atxt, ";", -1)
                If Trim(iatxt(1)) <> "" Then
                    If Trim(iatxt(1)) = "Monetario" Then
                        DataGridView1.Columns(d).DefaultCellStyle.Format = "C"
                    ElseIf Trim(iatxt(1)) = "Milhar" Then
                        DataGridView1.Columns(d).DefaultCellStyle.Format = "###,###,##0.00"
                    Else
                        If IsNumeric(iatxt(1)) Then
                            Dim n As Integer = CInt(iatxt(1))
                            ' For example, a format field of "2" gives "########0.00".
                            DataGridView1.Columns(d).DefaultCellStyle.Format = "########0." & StrDup(n, "0")
                        End If
                    End If
                    DataGridView1.Columns(d).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
                If Trim(iatxt(2)) <> "" Then
                    DataGridView1.Columns(d).HeaderText = iatxt(2)
                End If
                ' The width field is optional; when any column has one, all headers are centred.
                If UBound(iatxt) > 2 Then
                    If Trim(iatxt(3)) <> "" Then
                        DataGridView1.Columns(d).Width = iatxt(3)
                        DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                End If
            End If
        Next

        Dim wid As Integer = 0
        For i = 0 To DataGridView1.Columns.Count - 1
            wid += DataGridView1.Columns(i).Width
        Next
        DataGridView1.Width = wid + 70
        Me.Width = DataGridView1.Width + 40

    End Sub

    Function acha_formato(ByVal txt As String, ByVal tabpn As String) As String
        Dim result As String = ""
        Dim ofichatotal As String = ""

        Dim line As String

        acha_formato = ""

        '--------------------------------------------------------------------------
        'Formatação das linhas da matriz.
        '--------------------------------------------------------------------------
        ofichatotal = pastaprojeto & "\" & pasta & "\ini\Tabpage" & IIf(Trim(tabpn) = "", Trim(nform.TabControl1.SelectedTabPageIndex + 1), tabpn) & "\" & Me.Tag & "_qdrill.ini"

        If IO.File.Exists(ofichatotal) Then
            Dim arquivo1 As New IO.StreamReader(ofichatotal, System.Text.Encoding.Default)
            While arquivo1.Peek <> -1
                line = arquivo1.ReadLine()
                Dim ilin As String() = Split(line, ";", -1)
                ' The first line whose first field matches the column name wins, and the whole
                ' line is returned; with no file or no match the result is an empty string.
                If Trim(ilin(0)) = Trim(txt) Then
                    result = line
                    arquivo1.Close()
                    GoTo findlinha
                End If

            End While
            arquivo1.Close()
        End If
findlinha:
        acha_formato = result

    End Function

    Private Sub Form17_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        DataGridView1.Width = Me.Width - 50
        DataGridView1.Height = Me.Height - 70
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ExportarGridToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarGridToolStripMenuItem.Click
        nform.ExportToExcel(DataGridView1, "")
    End Sub
End Class
