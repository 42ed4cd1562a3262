' Lets the user pick which date parts (year, month, quarter, and so on) are exploded and,
' optionally, where each sits relative to the cube, and stores those choices in a pipe-delimited
' ini file. Load builds the grid columns, adds one row per translated caption with default values,
' then overlays any values saved earlier. Save writes the grid back to the same file. Both methods
' derive the file path identically from the tab folder, label4 and Label1, so any change to that
' path must be made in both places. CheckBox1 decides whether the third position column is built
' and whether a third field is written.
Imports System.IO

Public Class frmData
    Public nbi As String = ""
    Public nfi As String = ""
    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        ' The default folder is "Tabpage" plus the one-based selected index, so index 0 gives
        ' "Tabpage1".
        Dim tabela As String = "Tabpage" & Trim(nform.TabControl1.SelectedTabPageIndex + 1)
        Try
            ' A positive result from acha_tabn replaces that default. Any exception, such as a
            ' failed conversion to Integer, is swallowed and the default is kept.
            Dim i As Integer = Trim(acha_tabn(tabp.Text))
            If i > 0 Then tabela = "Tabpage" & Trim(i)
        Catch ex As Exception

        End Try

        ' The folder must exist before StreamWriter opens a file inside it.
        If (Not System.IO.Directory.Exists(pastaprojeto & "\" & pasta & "\ini\" & tabela)) Then
            System.IO.Directory.CreateDirectory(pastaprojeto & "\" & pasta & "\ini\" & tabela)
        End If
        ' Commits a cell edit that is still in progress, so the last change is included in the
        ' save.
        GridView1.EndEdit()
        Dim arquivo As String = pastaprojeto & "\" & pasta & "\ini\" & tabela & "\" & label4.Text & "_" & Label1.Text & "_dataopcoes.ini"
        ' False means overwrite, so each save replaces the whole file.
        Dim writer As StreamWriter = New StreamWriter(arquivo, False)
        Try

            For Each r As DataGridViewRow In GridView1.Rows

                If Trim(Trim(r.Cells(0).Value)) <> "" Then
                    If CheckBox1.Checked Then
                        ' For example, "Ano|True|Linha".
                        writer.WriteLine(Trim(r.Cells(0).Value) & "|" & Trim(r.Cells(1).Value) & "|" & Trim(r.Cells(2).Value))
                    Else
                        writer.WriteLine(Trim(r.Cells(0).Value) & "|" & Trim(r.Cells(1).Value))
                    End If
                End If


            Next
        Catch ex As Exception
            status.Text = "Erro ao salvar: " & ex.Message
            ' Exit Sub still runs the Finally block, so the writer is closed, but the success
            ' message is skipped.
            Exit Sub
        Finally
            writer.Close()
        End Try
        status.Text = "Salvo com sucesso"
    End Sub

    Private Sub frmData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = nform.Text
        Me.Icon = nform.Icon
        manual_translate(Me, "bi")
        tutorial(MenuStrip1, "bi")
        idioma(Me, "bi")

        ' Columns are added by hand in a fixed order. Cell 0 is the caption, cell 1 the explode
        ' tick and cell 2 the position, and both Save and the restore loop rely on those indexes.
        GridView1.AutoGenerateColumns = False
        GridView1.Columns.Clear()
        GridView1.Rows.Clear()
        GridView1.Columns.Clear()
        GridView1.Columns.Add("nome", acha_idioma("Opção", Nothing, 0))
        GridView1.AllowUserToAddRows = False
        GridView1.AllowUserToDeleteRows = False
        Dim dlookup2 As New DataGridViewCheckBoxColumn
        dlookup2.HeaderText = acha_idioma("Explodir", Nothing, 0)
        dlookup2.Name = "explodir"
        GridView1.Columns.Add(dlookup2)


        If CheckBox1.Checked Then
            Dim dlookup As New DataGridViewComboBoxColumn
            dlookup.HeaderText = acha_idioma("Posição", Nothing, 0)
            dlookup.Name = "posicao"
            dlookup.Items.Add(acha_idioma("Fora do Cubo", Nothing, 0))
            dlookup.Items.Add(acha_idioma("Linha", Nothing, 0))
            dlookup.Items.Add(acha_idioma("Coluna", Nothing, 0))
            dlookup.Items.Add(acha_idioma("Visivel", Nothing, 0))
            GridView1.Columns.Add(dlookup)
        End If

        ' The tab folder is derived the same way as in Save, so both methods point at the same
        ' file.
        Dim tabela As String = "Tabpage" & Trim(nform.TabControl1.SelectedTabPageIndex + 1)
        Try
            Dim i As Integer = Trim(acha_tabn(tabp.Text))
            If i > 0 Then tabela = "Tabpage" & Trim(i)
        Catch ex As Exception

        End Try
        ' label4 is set here, before the path is built, so its value becomes part of the file
        ' name.
        label4.Text = vgauge
        label56.Text = "Tabpage" & nform.TabControl1.SelectedTabPageIndex + 1

        Dim titulo() As String = {acha_idioma("Ano", Nothing, 0), acha_idioma("Mes", Nothing, 0), acha_idioma("Dia", Nothing, 0), acha_idioma("Dia da Semana", Nothing, 0), acha_idioma("Semana do Ano", Nothing, 0), acha_idioma("Hora", Nothing, 0), acha_idioma("Data", Nothing, 0), acha_idioma("Trimestre", Nothing, 0), acha_idioma("Ano/Mês", Nothing, 0), acha_idioma("Semestre", Nothing, 0), acha_idioma("Quadrimestre", Nothing, 0), acha_idioma("Bimestre", Nothing, 0), acha_idioma("Data/Hora", Nothing, 0)}

        ' Captions that translate to blank are skipped, so the grid can hold fewer than thirteen
        ' rows.
        For i As Integer = 0 To UBound(titulo)
            If Trim(titulo(i)) <> "" Then
                Dim row() As String
                If CheckBox1.Checked Then

                    ' New rows start unticked and in the first position item.
                    row = {titulo(i), "False", acha_idioma("Fora do Cubo", Nothing, 0)}
                Else
                    row = {titulo(i), "False"}

                End If
                GridView1.Rows.Add(row)
            End If
        Next

        Dim arquivo As String = pastaprojeto & "\" & pasta & "\ini\" & tabela & "\" & label4.Text & "_" & Label1.Text & "_dataopcoes.ini"

        If File.Exists(arquivo) Then
            Dim arquivo2 As StreamReader = New StreamReader(arquivo)

            Dim texto As String
            While (arquivo2.Peek() <> -1)
                texto = arquivo2.ReadLine()
                If Trim(texto) <> "" Then
                    Dim quebra() As String = Split(texto, "|")
                    For i As Integer = 0 To GridView1.RowCount - 1
                        ' Lines match on the caption text from acha_idioma, not on a fixed key.
                        ' The tick is restored, and the position when its column was built.
                        If Trim(quebra(0)) = Trim(GridView1.Rows(i).Cells(0).Value) Then
                            ' The saved text "True" or "False" is put directly into the checkbox
                            ' cell.
                            GridView1.Rows(i).Cells(1).Value = quebra(1)
                            ' The length check allows lines written without a position field.
                            If CheckBox1.Checked AndAlso quebra.Length > 2 Then
                                GridView1.Rows(i).Cells(2).Value = quebra(2)
                            End If
                        End If
                    Next
                End If
            End While
            arquivo2.Close()
        End If


    End Sub
End Class
