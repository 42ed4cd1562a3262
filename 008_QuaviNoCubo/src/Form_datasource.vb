Imports System.IO
''' <summary>
''' Shows the data source connections in a grid and saves them back, reading from two places. The
''' first is datasources.ini under the startup folder: one pipe-delimited line per connection, with
''' fields 1 and 3 passed through decifrar. The second is the "_conexao"/"_conexaoweb" keys found in
''' each tab page's layout.ini. When saving, rows with an empty "tabpage" cell are written back to
''' datasources.ini with cifrar and, when named, to db_* keys in the spath INI, while tab-bound rows
''' write only their connection value back to that tab's layout.ini.
''' </summary>
Public Class Form_datasource
    Private Sub Form_datasource_Load(sender As Object, e As EventArgs) Handles Me.Load
        Icon = form1.Icon
        Text = form1.Text
        Dim nametbp As String
        GridView1.Rows.Clear()
        nametbp = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)

        Try
            Dim vtabn As Integer
            ' Any exception from acha_tabn or the conversion is swallowed, so nametbp keeps the
            ' index-based name; only a positive result replaces it.
            vtabn = Trim(form1.acha_tabn(tabp.Text))
            If vtabn > 0 Then
                nametbp = "Tabpage" & Trim(vtabn)
            End If
        Catch ex As Exception

        End Try

        Dim infoPath As String = Application.StartupPath & "\datasources\datasources.ini"
        If File.Exists(infoPath) Then
            Dim FR As New StreamReader(infoPath)
            While FR.Peek <> -1
                ' Fields 0 to 4 are read unconditionally; fields 5 and 6 are optional and default
                ' to empty when the line is shorter.
                Dim wvet() As String = Split(FR.ReadLine, "|")
                Dim wnomebanco = ""
                Dim wlogin = ""
                ' Lines whose first field is blank are skipped entirely.
                If Trim(wvet(0)) <> "" Then
                    If UBound(wvet) >= 5 Then
                        wnomebanco = wvet(5)
                    End If

                    If UBound(wvet) >= 6 Then
                        wlogin = wvet(6)
                    End If
                    With GridView1
                        ' Only seven values are supplied, so the tabpage and dashb cells stay
                        ' empty, which is what marks the row as global when salvar runs.
                        Dim row As String() = New String() {Trim(wvet(0)), decifrar(Trim(wvet(1))), Trim(wvet(2)), decifrar(Trim(wvet(3))), Trim(wvet(4)), wnomebanco, wlogin}
                        .Rows.Add(row)
                    End With
                End If
            End While
            FR.Close()
        End If

        Dim stits As String
        ' The tab page count comes from the project config; Val of a non-numeric or empty value
        ' gives 0, so no layout files are scanned.
        stits = INI.INIRead(form1.pconfig(), projeto, "tabpages", "", False, False)

        Try
            For i As Integer = 1 To CInt(Val(stits))

                Dim arquivoLayout As String
                Dim fim As Integer
                Dim nomeDash As String
                Dim linha As String
                arquivoLayout = Application.StartupPath & "\" & pasta & "\ini\tabpage" & Trim(i) & "\layout.ini"
                If File.Exists(Application.StartupPath & "\" & pasta & "\ini\tabpage" & Trim(i) & "\layout.ini") Then

                    Using objReader As IO.StreamReader = IO.File.OpenText(arquivoLayout)
                    nomeDash = ""
                    Dim JJ As Integer = 0
                    While objReader.Peek <> -1
                        linha = objReader.ReadLine()
                        ' Only the first line of each layout.ini is inspected for a section header
                        ' starting "dash_"; if it isn't one, nomeDash stays empty and that file
                        ' contributes no rows.
                        If JJ = 0 Then
                            fim = InStr(linha, "]")
                            If fim > 0 And Trim(nomeDash) = "" Then
                                If Mid(linha, 2, 5) = "dash_" Then
                                    ' For "[dash_vendas]" fim is 13 and Mid(linha, 2, 11) yields
                                    ' "dash_vendas".
                                    nomeDash = Trim(Mid(linha, 2, fim - 2))
                                End If
                            End If
                        End If
                        JJ += 1
                        ' "_conexaoweb" also contains "_conexao", so both kinds of key pass this
                        ' test and are told apart below.
                        If InStr(linha, "_conexao") > 0 And Trim(nomeDash) <> "" Then
                            Dim ipt = InStr(linha, "=")
                            Dim versaoConexao = "windows"
                            If InStr(linha, "_conexaoweb") > 0 Then
                                versaoConexao = "web"
                            End If
                            ' A matching line without "=" makes Mid raise; the outer Catch shows
                            ' the message and the scan of any later tab pages stops.
                            Dim chave As String = Trim(Mid(linha, 1, ipt - 1))
                            If chave.EndsWith("_conexaoweb") Then
                                ' Strips the 11-character suffix, so "vendas_conexaoweb" becomes
                                ' "vendas"; the plain suffix is 8 characters.
                                chave = chave.Substring(0, chave.Length - 11)
                            ElseIf chave.EndsWith("_conexao") Then
                                chave = chave.Substring(0, chave.Length - 8)
                            End If
                            ' Credential cells stay empty; the last two cells record the tab
                            ' folder and dash section so salvar can route the row back to the same
                            ' layout.ini.
                            Dim row As String() = New String() {chave, Trim(Mid(linha, ipt + 1)), "", "", versaoConexao, "", "", "tabpage" & Trim(i), nomeDash}
                            With GridView1
                                .Rows.Add(row)
                            End With

                        End If
                    End While
                    End Using
                End If
            Next

        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, ex.Message)
        End Try
    End Sub

    Private Sub SairToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        salvar()
    End Sub

    Private Sub SalvarESairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarESairToolStripMenuItem.Click
        salvar()
        Me.Close()
    End Sub

    Public Sub salvar()
        Dim nametbp As String
        nametbp = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)

        Try
            Dim vtabn As Integer
            vtabn = Trim(form1.acha_tabn(tabp.Text))
            If vtabn > 0 Then
                nametbp = "Tabpage" & Trim(vtabn)
            End If
        Catch ex As Exception

        End Try

        If Not Directory.Exists(Application.StartupPath & "\datasources") Then
            Directory.CreateDirectory(Application.StartupPath & "\datasources")
        End If
        Dim pgravarsem As Boolean

        ' Only the server key below is written with the negated flag; the other db_* keys always
        ' pass False.
        pgravarsem = INI.INIRead(spath, projeto, "gravarsem", "False", False, False)

        Dim datasourcesPath As String = Application.StartupPath & "\datasources\datasources.ini"
        ' The file is overwritten, so the grid's global rows become its entire content.
        Dim writer As New StreamWriter(datasourcesPath, False) ' Replace False with True to append

        ' Commits any cell still being edited so its value is included in the write.
        GridView1.EndEdit()

        For Each row As DataGridViewRow In GridView1.Rows
            ' Rows with nothing in cell 1, such as the empty new-row line, are skipped, as are
            ' tab-bound rows handled in the second loop.
            If row.Cells(1).Value IsNot Nothing And Trim(CStr(row.Cells("tabpage").Value)) = "" Then
                ' Appending "" turns a Nothing password cell into an empty string before cifrar.
                writer.WriteLine(row.Cells(0).Value & "|" & cifrar(CStr(row.Cells(1).Value)) & "|" & row.Cells(2).Value & "|" & cifrar(row.Cells(3).Value & "") & "|" & row.Cells(4).Value & "|" & row.Cells(5).Value & "|" & row.Cells(6).Value)
                If Trim(row.Cells(0).Value) <> "" Then
                    ' The key suffix is built from cell 6: for name "erp" and cell 6 "adm", a
                    ' windows row writes db_server_erp_adm, a web row db_server_erp_web_adm, and
                    ' any other type db_server_erp_todos_adm.
                    Dim passa1 = Trim(row.Cells(6).Value)
                    If Trim(passa1) <> "" Then
                        passa1 = "_" & passa1
                    End If

                    If Trim(LCase(row.Cells(4).Value)) = "windows" Then
                        INI.INIWrite(spath, projeto, "db_server_" & Trim(row.Cells(0).Value) & passa1, row.Cells(1).Value, Not pgravarsem)
                        INI.INIWrite(spath, projeto, "db_username_" & Trim(row.Cells(0).Value) & passa1, row.Cells(2).Value, False)
                        INI.INIWrite(spath, projeto, "db_pass_" & Trim(row.Cells(0).Value) & passa1, row.Cells(3).Value, False)
                        INI.INIWrite(spath, projeto, "db_name_" & Trim(row.Cells(0).Value) & passa1, row.Cells(5).Value, False)
                    Else
                        If Trim(LCase(row.Cells(4).Value)) = "web" Then
                            INI.INIWrite(spath, projeto, "db_server_" & Trim(row.Cells(0).Value) & "_web" & passa1, row.Cells(1).Value, Not pgravarsem)
                            INI.INIWrite(spath, projeto, "db_username_" & Trim(row.Cells(0).Value) & "_web" & passa1, row.Cells(2).Value, False)
                            INI.INIWrite(spath, projeto, "db_pass_" & Trim(row.Cells(0).Value) & "_web" & passa1, row.Cells(3).Value, False)
                            INI.INIWrite(spath, projeto, "db_name_" & Trim(row.Cells(0).Value) & "_web" & passa1, row.Cells(5).Value, False)
                        Else
                            INI.INIWrite(spath, projeto, "db_server_" & Trim(row.Cells(0).Value) & "_todos" & passa1, row.Cells(1).Value, Not pgravarsem)
                            INI.INIWrite(spath, projeto, "db_username_" & Trim(row.Cells(0).Value) & "_todos" & passa1, row.Cells(2).Value, False)
                            INI.INIWrite(spath, projeto, "db_pass_" & Trim(row.Cells(0).Value) & "_todos" & passa1, row.Cells(3).Value, False)
                            INI.INIWrite(spath, projeto, "db_name_" & Trim(row.Cells(0).Value) & "_todos" & passa1, row.Cells(5).Value, False)
                        End If
                    End If
                End If
            End If
        Next

        writer.Close()

        For Each row As DataGridViewRow In GridView1.Rows
            ' Tab-bound rows save only cell 1, so any credentials typed into them are not
            ' persisted.
            If row.Cells(1).Value IsNot Nothing And Trim(CStr(row.Cells("tabpage").Value)) <> "" Then
                Dim arquivoLayout As String
                arquivoLayout = Application.StartupPath & "\" & pasta & "\ini\" & Trim(row.Cells("tabpage").Value) & "\layout.ini"

                ' Any type other than "windows" is stored under "_conexaoweb", matching how Load
                ' classified the key.
                If Trim(LCase(row.Cells(4).Value)) = "windows" Then
                    INI.INIWrite(arquivoLayout, Trim(row.Cells("dashb").Value), Trim(row.Cells(0).Value) & "_conexao", row.Cells(1).Value, False)
                Else
                    INI.INIWrite(arquivoLayout, Trim(row.Cells("dashb").Value), Trim(row.Cells(0).Value) & "_conexaoweb", row.Cells(1).Value, False)
                End If
            End If
        Next
        MessageBox.Show(Form.ActiveForm, "Informações salvas!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
