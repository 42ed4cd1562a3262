' Edits the alert recipient list kept in TXTs\alerta.txt under pastaprojeto. Load parses the file
' into a two-column DataTable bound to the grid. Saving rewrites the whole file from the grid rows
' in the same nome;email format, so the next load reads back what was saved.
Imports System.IO

Public Class fcadalerta
    Private Sub fcadalerta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim arquivo As String
        Dim linha As String
        Dim klinha() As String
        Dim drow As DataRow
        Dim dtTable As DataTable
        '
        Me.Icon = form1.Icon
        Me.Text = form1.Text

        dtTable = New DataTable

        dtTable.Columns.Add("nome", GetType(String))
        dtTable.Columns.Add("email", GetType(String))

        ' If the file is missing, the grid starts empty, and the first save creates it. The TXTs
        ' folder must already exist.
        arquivo = pastaprojeto & "\TXTs\alerta.txt"
        '
        If File.Exists(arquivo) Then
            Using objReader As New System.IO.StreamReader(arquivo)
            '
            Do While objReader.Peek() <> -1
                linha = objReader.ReadLine()
                ' Each line is "nome;email". A line without ';' gets an empty e-mail, blank lines
                ' are skipped, and text after a second ';' is dropped. Example: " user1 ; u1@host"
                ' gives "user1" and "u1@host".
                If Trim(linha) = "" Then Continue Do
                klinha = Split(linha, ";")

                drow = dtTable.NewRow()

                drow("nome") = Trim(klinha(0))
                drow("email") = If(klinha.Length > 1, Trim(klinha(1)), "")
                dtTable.Rows.Add(drow)

            Loop
            End Using
        End If
        '
        GridView1.DataSource = dtTable
        ' Columns(0) and Columns(1) are "nome" and "email" because of the order of the Columns.Add
        ' calls above.
        GridView1.Columns(0).HeaderText = "Nome Usuário"
        GridView1.Columns(1).HeaderText = "Email"
        GridView1.Columns(0).Width = 300
        GridView1.Columns(1).Width = 300
        GridView1.Width = 1000
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        Dim arquivo As String
        Dim objWriter As StreamWriter
        Dim email As String
        Dim nome As String

        ' Commits a cell still being edited, so the last typed value is included in the save.
        GridView1.EndEdit()
        '
        arquivo = pastaprojeto & "\TXTs\alerta.txt"
        '
        objWriter = New System.IO.StreamWriter(arquivo, False)

        For cont = 0 To GridView1.Rows.Count - 1
            ' A name cell holding DBNull.Value is skipped here, because converting it to String
            ' throws.
            If Not (Me.null(GridView1.Rows(cont).Cells(0).Value)) Then

                nome = Trim(GridView1.Rows(cont).Cells(0).Value)
                email = Trim(snull(GridView1.Rows(cont).Cells(1).Value, ""))

                ' Blank or whitespace-only names, such as the empty new-row line, are not written.
                If Trim(nome) <> "" Then
                    objWriter.WriteLine(nome & ";" & email)
                End If
            End If
        Next

        objWriter.Close()

        MessageBox.Show(Form.ActiveForm, "Dados gravados com sucesso!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Returns True only when converting txt to String throws, as with DBNull.Value. Nothing and
    ''' ordinary values give False.
    ''' </summary>
    Public Function null(ByVal txt As Object) As Boolean
        Dim texto As String
        Dim ret As Boolean = False

        Try
            texto = txt
        Catch ex As Exception
            ret = True
        End Try

        Return (ret)

    End Function
End Class
