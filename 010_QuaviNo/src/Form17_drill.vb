' Shows a caller-supplied DataTable in a grid, adds a totals row, and formats each column from a
' matching line in an ini file. The load handler first sums the columns and appends the totals
' row, then formats the grid; both passes look up column settings through acha_formato, whose file
' path comes from form1's selected tab page and this form's Tag. dt3 must be assigned before the
' form loads. Resizing keeps the grid fitted to the window, and the menu either closes the form or
' passes the grid to form1 for Excel export.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns
Public Class Form17_drill
    ''' <summary>
    ''' The load handler adds a totals row to this table itself, so the caller's table also gains
    ''' that row.
    ''' </summary>
    Public dt3 As DataTable
    Private Sub Form17_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = form1.Text
        Me.Icon = form1.Icon


        ' One running sum per column, indexed in the same order as dt3's columns.
        Dim tot(0 To dt3.Columns.Count - 1) As Double
        Dim dr As DataRow
        dr = dt3.NewRow()
        Dim tab3 As String
        For i = 1 To dt3.Columns.Count
            tab3 = dt3.Columns(i - 1).ColumnName
            Dim txtaux As String
            txtaux = acha_formato(tab3, "")
            If Trim(txtaux) <> "" Then
                Dim strvet As String()
                strvet = Split(txtaux, ";")


                ' Only columns with a non-blank second field (the format) are summed; other
                ' columns stay empty in the totals row.
                If Trim(strvet(1)) <> "" Then

                    For Each row As DataRow In dt3.Rows

                        ' Cells that cannot be added, such as DBNull or text, are skipped, so they
                        ' count as nothing toward the sum.
                        Try
                            tot(i - 1) += row(tab3)

                        Catch ex As Exception

                        End Try

                    Next
                    dr(i - 1) = tot(i - 1)

                End If

            Else
                Try
                    ' A first column with no ini line is labelled "Total" instead of being summed.
                    If i = 1 Then
                        dr(0) = "Total"
                    End If
                Catch ex As Exception

                End Try


            End If

        Next

        ' The totals row is added before the grid is bound, so it shows as the last grid row.
        dt3.Rows.Add(dr)


        DataGridView1.DataSource = dt3
        Dim txtaux1 As String
        ' Second pass: ini line fields are name;format;header;width, with the width optional.
        For i = 0 To (DataGridView1.ColumnCount - 1)
            txtaux1 = acha_formato(DataGridView1.Columns(i).Name, "")
            If Trim(txtaux1) <> "" Then
                Dim strvet1 As String() = Split(txtaux1, ";")
                If Trim(strvet1(1)) <> "" Then
                    If Trim(strvet1(1)) = "Monetario" Then

                        DataGridView1.Columns(i).DefaultCellStyle.Format = "C"
                    Else

                        If Trim(strvet1(1)) = "Milhar" Then
                            DataGridView1.Columns(i).DefaultCellStyle.Format = "###,###,##0.00"
                        Else
                            ' A numeric format field gives the number of decimals, e.g. "3" gives
                            ' "########0.000".
                            If IsNumeric(strvet1(1)) Then
                                Dim dec1 As Integer = strvet1(1)
                                DataGridView1.Columns(i).DefaultCellStyle.Format = "########0." & StrDup(dec1, "0")
                            End If

                        End If
                    End If

                    ' Any non-blank format field right-aligns the column, whichever format was
                    ' chosen.
                    DataGridView1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End If

                If Trim(strvet1(2)) <> "" Then
                    DataGridView1.Columns(i).HeaderText = strvet1(2)
                End If

                ' The width field is read only when the line has at least four fields.
                If UBound(strvet1) > 2 Then
                    If Trim(strvet1(3)) <> "" Then
                        DataGridView1.Columns(i).Width = strvet1(3)
                        DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                End If
            End If


        Next

        ' The grid's width is the sum of its column widths plus 70, and the form is 40 wider than
        ' the grid.
        Dim width As Integer = 0
        For Each l As DataGridViewColumn In DataGridView1.Columns
            width += l.Width
        Next
        DataGridView1.Width = width + 70

        Me.Width = DataGridView1.Width + 40

    End Sub
    ''' <summary>
    ''' Returns the first line whose first field, trimmed, equals txt, or "" if the file is missing
    ''' or has no match. A blank tabpn uses the selected tab index plus one, e.g. index 0 gives
    ''' folder Tabpage1.
    ''' </summary>
    Public Function acha_formato(ByVal txt As String, tabpn As String) As String
        Dim cel As String = ""
        Dim arquivo As String = ""

        arquivo = pastaprojeto & "\" & pasta & "\ini\Tabpage" & IIf(Trim(tabpn) = "", Trim(form1.TabControl1.SelectedTabPageIndex + 1), tabpn) & "\" & Me.Tag & "_qdrill.ini"
        If IO.File.Exists(arquivo) Then

            Dim sr As New System.IO.StreamReader(arquivo, System.Text.Encoding.Default)
            Dim linha As String
            Do While sr.Peek() <> -1
                ' line
                linha = sr.ReadLine()
                Dim strvet As String()
                strvet = Split(linha, ";")
                If Trim(strvet(0)) = Trim(txt) Then
                    cel = linha

                    sr.Close()
                    Return cel
                End If
            Loop
            sr.Close()
        End If
        Return cel
    End Function

    Private Sub Form17_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        ' Fixed margins keep the grid inside the window as it resizes, replacing the width set at
        ' load.
        DataGridView1.Width = Me.Width - 50
        DataGridView1.Height = Me.Height - 70

    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ExportarGridToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarGridToolStripMenuItem.Click
        form1.ExportToExcel(DataGridView1, "")
    End Sub
End Class
