' Shows a fixed list of date options in a grid, each with a checkbox and, when CheckBox1 is
' checked at load, a position dropdown. Saved choices for the current tab are reloaded from an ini
' file and written back to it. Load builds the columns, fills default rows, then overlays any
' saved values. Save and load must build the same folder and file name, or saved settings are
' never found again.
Imports System.IO

Public Class frmData
    Public nbi As String = ""
    Public nfi As String = ""
    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        ' The folder defaults to "Tabpage" plus the selected index plus one, so index 0 gives
        ' Tabpage1. If acha_tabn returns a positive number, such as 3, that number is used instead
        ' (Tabpage3). Any conversion error is ignored and the default stays.
        Dim p As String = "Tabpage" + Trim(form1.TabControl1.SelectedTabPageIndex + 1)
        Try
            Dim tabn = CInt(Trim(acha_tabn(tabp.Text)))
            If tabn > 0 Then p = "Tabpage" + Trim(tabn)
        Catch ex As Exception
        End Try
        ' The folder must exist before the StreamWriter opens a file inside it.
        If Not Directory.Exists(pastaprojeto + "\" + pasta + "\ini\" + p) Then
            Directory.CreateDirectory(pastaprojeto + "\" + pasta + "\ini\" + p)
        End If
        ' Commits the cell being edited so its pending value is included in the save.
        Me.GridView1.EndEdit()
        Dim fileName As String = pastaprojeto + "\" + pasta + "\ini\" + p + "\" + Me.label4.Text + "_" + Me.Label1.Text + "_dataopcoes.ini"
        ' False means any earlier file is overwritten, not appended to.
        Dim objWriter As New System.IO.StreamWriter(fileName, False)
        Try
            For Each row As DataGridViewRow In Me.GridView1.Rows
                ' Rows whose option text is blank are not written.
                If Trim(Trim(row.Cells(0).Value)) <> "" Then
                    ' A third field is written only in the layout that has the position column.
                    If CheckBox1.Checked Then
                        objWriter.WriteLine(Trim(row.Cells(0).Value) + "|" + Trim(row.Cells(1).Value) + "|" + Trim(row.Cells(2).Value))
                    Else
                        objWriter.WriteLine(Trim(row.Cells(0).Value) + "|" + Trim(row.Cells(1).Value))
                    End If
                End If
            Next
        Catch ex As Exception
            ' Exit Sub skips the success message, but the Finally block still closes the writer.
            status.Text = "Erro ao salvar: " & ex.Message
            Exit Sub
        Finally
            objWriter.Close()
        End Try
        status.Text = "Salvo com sucesso"
    End Sub

    Private Sub frmData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = form1.Text
        Me.Icon = form1.Icon
        manual_translate(Me, "bi")
        tutorial(MenuStrip1, "bi")
        idioma(Me, "bi")
        GridView1.AutoGenerateColumns = False
        ' Columns and rows are cleared before rebuilding, so loading again does not duplicate
        ' them.
        GridView1.Columns.Clear()
        Me.GridView1.Rows.Clear()
        GridView1.Columns.Clear()
        GridView1.Columns.Add("nome", acha_idioma("Opção", Nothing, 0))
        GridView1.AllowUserToAddRows = False
        GridView1.AllowUserToDeleteRows = False
        Dim col As New DataGridViewCheckBoxColumn
        col.HeaderText = acha_idioma("Explodir", Nothing, 0)
        col.Name = "explodir"
        Me.GridView1.Columns.Add(col)
        ' The layout is fixed by CheckBox1's state at load time. Saving relies on that same
        ' layout.
        If CheckBox1.Checked Then
            Dim col2 As New DataGridViewComboBoxColumn
            col2.HeaderText = acha_idioma("Posição", Nothing, 0)
            col2.Name = "posicao"
            col2.Items.Add(acha_idioma("Fora do Cubo", Nothing, 0))
            col2.Items.Add(acha_idioma("Linha", Nothing, 0))
            col2.Items.Add(acha_idioma("Coluna", Nothing, 0))
            col2.Items.Add(acha_idioma("Visivel", Nothing, 0))
            GridView1.Columns.Add(col2)
        End If
        ' Same folder rule as in the save handler, so both handlers point at the same file.
        Dim p As String = "Tabpage" + Trim(form1.TabControl1.SelectedTabPageIndex + 1)
        Try
            Dim tabn = CInt(Trim(acha_tabn(tabp.Text)))
            If tabn > 0 Then p = "Tabpage" + Trim(tabn)
        Catch ex As Exception
        End Try
        ' label4 must be set before the file path below is built, since the path includes it.
        label4.Text = vgauge
        label56.Text = "Tabpage" & (form1.TabControl1.SelectedTabPageIndex + 1)
        ' dados(12) gives 13 slots, indexes 0 to 12, one per date option below.
        Dim dados(12), row() As String

        dados(0) = acha_idioma("Ano", Nothing, 0)
        dados(1) = acha_idioma("Mes", Nothing, 0)
        dados(2) = acha_idioma("Dia", Nothing, 0)
        dados(3) = acha_idioma("Dia da Semana", Nothing, 0)
        dados(4) = acha_idioma("Semana do Ano", Nothing, 0)
        dados(5) = acha_idioma("Hora", Nothing, 0)
        dados(6) = acha_idioma("Data", Nothing, 0)
        dados(7) = acha_idioma("Trimestre", Nothing, 0)
        dados(8) = acha_idioma("Ano/Mês", Nothing, 0)
        dados(9) = acha_idioma("Semestre", Nothing, 0)
        dados(10) = acha_idioma("Quadrimestre", Nothing, 0)
        dados(11) = acha_idioma("Bimestre", Nothing, 0)
        dados(12) = acha_idioma("Data/Hora", Nothing, 0)
        For i = 0 To UBound(dados)
            ' Options whose label comes back blank get no row.
            If Trim(dados(i)) <> "" Then
                If CheckBox1.Checked Then
                    ' New rows start unchecked and at the first position item, until saved values
                    ' replace them.
                    row = {dados(i), "False", acha_idioma("Fora do Cubo", Nothing, 0)}
                Else
                    row = {dados(i), "False"}
                End If
                Me.GridView1.Rows.Add(row)
            End If
        Next
        ' Must match the file name built in the save handler.
        Dim filePath As String = pastaprojeto + "\" + pasta + "\ini\" + p + "\" + Me.label4.Text _
                              + "_" + Me.Label1.Text + "_dataopcoes.ini"
        If System.IO.File.Exists(filePath) Then
            Dim objReader As New System.IO.StreamReader(filePath)
            ' Peek returns -1 at end of stream, which ends the loop.
            Do While objReader.Peek() <> -1
                Dim sLine As String = ""
                Dim arrText As String()
                sLine = objReader.ReadLine()
                ' Blank lines are skipped before splitting.
                If Trim(sLine) = "" Then Continue Do
                arrText = Split(sLine, "|")
                ' Each saved line is matched to a row by its first field; its second field is
                ' applied, and its third when the position column was built.
                For z = 0 To (Me.GridView1.RowCount - 1)
                    If Trim(arrText(0)) = Trim(Me.GridView1.Rows(z).Cells(0).Value) Then
                        Me.GridView1.Rows(z).Cells(1).Value = arrText(1)
                        If CheckBox1.Checked AndAlso arrText.Length > 2 Then
                            Me.GridView1.Rows(z).Cells(2).Value = arrText(2)
                        End If
                    End If
                Next
            Loop
            objReader.Close()
        End If
    End Sub

End Class
