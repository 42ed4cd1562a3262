Imports System.IO
Public Class Form_datasource

    ''' <summary>
    ''' Loads the data-source list into the grid. Each line has "|"-separated fields: name, server,
    ''' user, encoded password and type. The password field goes through decifrar before display.
    ''' </summary>
    Private Sub Form_datasource_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Form1.Icon
        Me.Text = Form1.Text

        ' Clearing first keeps the grid from holding rows from an earlier load alongside the
        ' file's rows.
        Me.GridView1.Rows.Clear()

        Dim arquivo As String
        arquivo = Form1.pastaprojeto & "\datasources\datasources.ini"

        If File.Exists(arquivo) Then
            Dim sr As StreamReader = New StreamReader(arquivo)
            Do While sr.Peek() <> -1

                Dim temp As String
                temp = sr.ReadLine

                Dim valor() As String
                valor = Split(temp, "|")
                ' Lines whose first field is blank are skipped. A non-blank line with fewer than
                ' five fields makes the indexing below throw.
                If Trim(valor(0)) <> "" Then
                    Dim row As String() = New String() {Trim(valor(0)), Trim(valor(1)), Trim(valor(2)), decifrar(Trim(valor(3))), Trim(valor(4))}
                    GridView1.Rows.Add(row)


                End If
            Loop

            sr.Close()
        End If

    End Sub

    Private Sub SairToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click

        ' The folder must exist before the StreamWriter below opens a file inside it.
        If System.IO.Directory.Exists(Form1.pastaprojeto & "\datasources") = False Then
            Directory.CreateDirectory(Form1.pastaprojeto & "\datasources")
        End If

        Dim INIFile As StreamWriter
        Dim meuarquivo As String
        meuarquivo = Form1.pastaprojeto & "\datasources\datasources.ini"

        ' Passing False truncates the file, so the grid's rows fully replace the previous list.
        INIFile = New StreamWriter(meuarquivo, False)

        ' Commits the cell being edited so its latest value is included in the rows written below.
        GridView1.EndEdit()

        For Each linha As DataGridViewRow In GridView1.Rows

            ' Every row is written to the list, but only the password column passes through
            ' cifrar. The load routine reverses this with decifrar.
            INIFile.WriteLine(linha.Cells(0).Value & "|" & linha.Cells(1).Value & "|" & linha.Cells(2).Value & "|" & cifrar(linha.Cells(3).Value & "") & "|" & linha.Cells(4).Value)

            If Trim(linha.Cells(0).Value) <> "" Then
                ' The type decides the key suffix. For name "vendas", type "Windows" gives keys
                ' like db_server_vendas. Any other type gives db_server_vendas_web.
                If Trim(LCase(linha.Cells(4).Value)) = "windows" Then
                    INI.INIWrite(Form1.sPath, projeto, "db_server_" & Trim(linha.Cells(0).Value), linha.Cells(1).Value, False)
                    INI.INIWrite(Form1.sPath, projeto, "db_username_" & Trim(linha.Cells(0).Value), linha.Cells(2).Value, False)
                    ' The password is written here as typed, without cifrar.
                    INI.INIWrite(Form1.sPath, projeto, "db_pass_" & Trim(linha.Cells(0).Value), linha.Cells(3).Value, False)
                Else
                    INI.INIWrite(Form1.sPath, projeto, "db_server_" & Trim(linha.Cells(0).Value) & "_web", linha.Cells(1).Value, False)
                    INI.INIWrite(Form1.sPath, projeto, "db_username_" & Trim(linha.Cells(0).Value) & "_web", linha.Cells(2).Value, False)
                    INI.INIWrite(Form1.sPath, projeto, "db_pass_" & Trim(linha.Cells(0).Value) & "_web", linha.Cells(3).Value, False)

                End If


            End If

        Next

        INIFile.Close()
        MsgBox("Informações salvas!", MsgBoxStyle.Information)

    End Sub
End Class
