' Edits a project's data source connections in one grid and writes each one back to the file it
' came from. On load, the grid is filled first from datasources.ini in the project's datasources
' folder. It then gets one row for each connection key in each tab page's layout.ini. Rows from
' datasources.ini leave the "tabpage" and "dashb" cells empty, and salvar uses that to route them.
' Those rows rewrite datasources.ini and set db_* keys in Form1.sPath, while tab page rows update
' their own layout.ini.
Imports System.IO

Public Class Form_datasource
    Private Sub Form_datasource_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = Form1.Icon
        Text = Form1.Text

        GridView1.Rows.Clear()

        Dim semcript As Boolean, nrow As Integer
        Dim pont As Integer, linha As String, versaoConexao As String, arquivoDs As String

        ' Starts as the selected tab's one-based index, replaced by acha_tabn's result when that
        ' is positive; any failure there is ignored and the default stays.
        Dim nametbp As String = "Tabpage" & Trim(Form1.TabControl1.SelectedTabPageIndex + 1)
        Try
            Dim vtabn As Integer = Trim(Form1.acha_tabn(tabp.Text))
            If vtabn > 0 Then nametbp = "Tabpage" & Trim(vtabn)
        Catch ex As Exception
        End Try

        arquivoDs = Form1.pastaprojeto & "\datasources\datasources.ini"
        If System.IO.File.Exists(arquivoDs) = True Then
            Dim objReader As New System.IO.StreamReader(arquivoDs)
            Do While objReader.Peek() <> -1
                linha = objReader.ReadLine()
                ' Fields are pipe-separated in the order salvar writes them: name, server, user,
                ' password, version, then the optional columns 5 and 6.
                Dim campos() As String = Split(linha, "|", , CompareMethod.Binary)
                Dim arqv As String = ""
                Dim pw As String = ""
                ' Lines with an empty first field are skipped; any other line must have at least
                ' five fields, since fields 1 to 4 are read without a bound check.
                If Trim(campos(0)) = "" Then
                Else
                    If UBound(campos) >= 5 Then
                        arqv = campos(5)
                    End If
                    If UBound(campos) >= 6 Then
                        pw = campos(6)
                    End If
                    ' Columns 5 and 6 go to "Nome Banco" and "Login (opcional)". The server and
                    ' the password are stored ciphered and shown deciphered here (a plain one as
                    ' it is), and salvar ciphers them again.
                    Dim Row = New String() {Trim(campos(0)), decifrar(Trim(campos(1))), Trim(campos(2)), decifrar(Trim(campos(3))), Trim(campos(4)), arqv, pw}
                    GridView1.Rows.Add(Row)
                End If
            Loop
            objReader.Close()
        End If

        'loop nas tabpages
        Dim arquivoConfig As String = Form1.pconfig()
        ' The tab page count is read as text under the project's section; Val turns anything
        ' non-numeric into 0, so no layout file is scanned.
        Dim tbpage As String = INI.INIRead(arquivoConfig, projeto, "tabpages", "", False, False)
        semcript = False
        Try
            ' Any exception while reading a layout file shows its message and ends the scan of
            ' every remaining tab page.
            For z As Integer = 1 To CInt(Val(tbpage))
                Dim arquivoLayout As String = Form1.pastaprojeto & "\" & pasta & "\ini\tabpage" & Trim(z) & "\layout.ini"
                If System.IO.File.Exists(Form1.pastaprojeto & "\" & pasta & "\ini\tabpage" & Trim(z) & "\layout.ini") = True Then
                    Using objReader As System.IO.StreamReader = System.IO.File.OpenText(arquivoLayout)
                    Dim nomeDash As String = ""
                    pont = 0
                    Do While objReader.Peek() <> -1
                        linha = objReader.ReadLine()
                        ' Only the first line of a layout file can name the dashboard, so a file
                        ' that does not open with a [dash_...] section adds no rows.
                        If pont = 0 Then
                            nrow = InStr(linha, "]")
                            ' For "[dash_vendas]", "]" is at position 13 and Mid(linha, 2, 11)
                            ' gives "dash_vendas".
                            If nrow > 0 And Trim(nomeDash) = "" AndAlso Mid(linha, 2, 5) = "dash_" Then
                                nomeDash = Trim(Mid(linha, 2, nrow - 2))
                            End If
                        End If
                        pont = pont + 1
                        ' Every later line containing "_conexao" becomes a row, and "_conexaoweb"
                        ' also matches, which is why the web check comes second.
                        If InStr(linha, "_conexao") > 0 And Trim(nomeDash) <> "" Then
                            nrow = InStr(linha, "=")
                            versaoConexao = "windows"
                            If InStr(linha, "_conexaoweb") > 0 Then
                                versaoConexao = "web"
                            End If
                            ' For "grafico1_conexaoweb=abc" the key is "grafico1_conexaoweb";
                            ' removing the 11-character suffix leaves "grafico1", and the value is
                            ' "abc".
                            Dim chave As String = Trim(Mid(linha, 1, nrow - 1))
                            If chave.EndsWith("_conexaoweb") Then
                                chave = chave.Substring(0, chave.Length - 11)
                            ElseIf chave.EndsWith("_conexao") Then
                                chave = chave.Substring(0, chave.Length - 8)
                            End If
                            ' Nine cells: the last two fill the "tabpage" and "dashb" columns that
                            ' salvar reads to write the row back to this file and section.
                            Dim Row = New String() {chave, Trim(Mid(linha, nrow + 1)), "", "", versaoConexao, "", "", "tabpage" & Trim(z), nomeDash}
                            GridView1.Rows.Add(Row)
                        End If
                    Loop
                    End Using
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ActiveForm, ex.Message)
        End Try
    End Sub

    Private Sub SairToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem1.Click
        Close()
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        salvar()
    End Sub

    Private Sub SalvarESairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarESairToolStripMenuItem.Click
        salvar()
        Close()
    End Sub

    Sub salvar()
        Dim nametbp As String = "Tabpage" & Trim(Form1.TabControl1.SelectedTabPageIndex + 1)
        Try
            Dim vtabn As Integer = Trim(Form1.acha_tabn(tabp.Text))
            If vtabn > 0 Then nametbp = "Tabpage" & Trim(vtabn)
        Catch ex As Exception
        End Try

        If Directory.Exists(Form1.pastaprojeto & "\datasources") = False Then
            Directory.CreateDirectory(Form1.pastaprojeto & "\datasources")
        End If

        ' gravarsem defaults to "False" and only changes the last argument passed for the server
        ' key below.
        Dim valor As String = INI.INIRead(Form1.sPath, projeto, "gravarsem", "False", False, False)
        Dim sem As Boolean = CBool(valor)

        Dim db As String = Form1.pastaprojeto & "\datasources\datasources.ini"
        ' Opened with append False, so datasources.ini is rebuilt from scratch from the grid's
        ' current rows.
        Dim sw As New StreamWriter(db, False)
        ' Commits any cell still being edited so its value is included in what is written.
        GridView1.EndEdit()
        For Each row As DataGridViewRow In GridView1.Rows
            ' Rows whose cell 1 was never set are skipped, and only rows without a tab page go to
            ' datasources.ini.
            If row.Cells(1).Value IsNot Nothing And Trim(row.Cells("tabpage").Value) = "" Then
                ' Appending "" to the password turns an unset cell into an empty string before it
                ' is ciphered.
                sw.WriteLine(row.Cells(0).Value & "|" & cifrar(row.Cells(1).Value) & "|" & row.Cells(2).Value & "|" & cifrar(row.Cells(3).Value & "") & "|" & row.Cells(4).Value & "|" & row.Cells(5).Value & "|" & row.Cells(6).Value)

                If Trim(row.Cells(0).Value) <> "" Then
                    Dim nome As String = Trim(row.Cells(6).Value)

                    ' Column 6 becomes a key suffix: name "erp", version "web" and column 6
                    ' "admin" give "db_server_erp_web_admin".
                    If Trim(nome) <> "" Then nome = "_" & nome

                    ' The version picks the key suffix: none for "windows", "_web" for "web" and
                    ' "_todos" for any other text, compared trimmed and lower-cased.
                    If Trim(LCase(row.Cells(4).Value)) = "windows" Then
                        INI.INIWrite(Form1.sPath, projeto, "db_server_" & Trim(row.Cells(0).Value) & nome, row.Cells(1).Value, Not sem)
                        INI.INIWrite(Form1.sPath, projeto, "db_username_" & Trim(row.Cells(0).Value) & nome, row.Cells(2).Value, False)
                        INI.INIWrite(Form1.sPath, projeto, "db_pass_" & Trim(row.Cells(0).Value) & nome, row.Cells(3).Value, False)
                        INI.INIWrite(Form1.sPath, projeto, "db_name_" & Trim(row.Cells(0).Value) & nome, row.Cells(5).Value, False)
                    ElseIf Trim(LCase(row.Cells(4).Value)) = "web" Then
                        INI.INIWrite(Form1.sPath, projeto, "db_server_" & Trim(row.Cells(0).Value) & "_web" & nome, row.Cells(1).Value, Not sem)
                        INI.INIWrite(Form1.sPath, projeto, "db_username_" & Trim(row.Cells(0).Value) & "_web" & nome, row.Cells(2).Value, False)
                        INI.INIWrite(Form1.sPath, projeto, "db_pass_" & Trim(row.Cells(0).Value) & "_web" & nome, row.Cells(3).Value, False)
                        INI.INIWrite(Form1.sPath, projeto, "db_name_" & Trim(row.Cells(0).Value) & "_web" & nome, row.Cells(5).Value, False)
                    Else
                        INI.INIWrite(Form1.sPath, projeto, "db_server_" & Trim(row.Cells(0).Value) & "_todos" & nome, row.Cells(1).Value, Not sem)
                        INI.INIWrite(Form1.sPath, projeto, "db_username_" & Trim(row.Cells(0).Value) & "_todos" & nome, row.Cells(2).Value, False)
                        INI.INIWrite(Form1.sPath, projeto, "db_pass_" & Trim(row.Cells(0).Value) & "_todos" & nome, row.Cells(3).Value, False)
                        INI.INIWrite(Form1.sPath, projeto, "db_name_" & Trim(row.Cells(0).Value) & "_todos" & nome, row.Cells(5).Value, False)
                    End If
                End If
            End If
        Next
        sw.Close()

        For Each row As DataGridViewRow In GridView1.Rows
            ' Rows loaded from layout files carry their tab page, so each is written into that
            ' tab's layout.ini under its dashboard section.
            If row.Cells(1).Value IsNot Nothing And Trim(row.Cells("tabpage").Value) <> "" Then
                Dim arquivoLayout As String = Form1.pastaprojeto & "\" & pasta & "\ini\" & Trim(row.Cells("tabpage").Value) & "\layout.ini"
                ' Any version other than "windows" is saved as a "_conexaoweb" key, so a row
                ' switched to another text is reloaded as "web".
                If Trim(LCase(row.Cells(4).Value)) = "windows" Then
                    INI.INIWrite(arquivoLayout, Trim(CStr(row.Cells("dashb").Value)), Trim(row.Cells(0).Value) & "_conexao", CStr(row.Cells(1).Value), False)
                Else
                    INI.INIWrite(arquivoLayout, Trim(CStr(row.Cells("dashb").Value)), Trim(row.Cells(0).Value) & "_conexaoweb", CStr(row.Cells(1).Value), False)
                End If
            End If
        Next

        MessageBox.Show(ActiveForm, "Informações salvas!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

End Class
