Imports System.IO
Public Class Form_datasource
    Private Sub Form_datasource_Load(sender As Object, e As EventArgs) Handles Me.Load
        Icon = form1.Icon
        Text = form1.Text
        Dim xinfo2 As String
        GridView1.Rows.Clear()
        xinfo2 = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)

        Try
            Dim TEMP As Integer
            TEMP = Trim(form1.acha_tabn(tabp.Text))
            If TEMP > 0 Then
                xinfo2 = "Tabpage" & Trim(TEMP)
            End If
        Catch ex As Exception

        End Try

        Dim infoPath As String = Application.StartupPath & "\datasources\datasources.ini"
        If File.Exists(infoPath) Then
            Dim FR As New StreamReader(infoPath)
            While FR.Peek <> -1
                Dim wvet() As String = Split(FR.ReadLine, "|")
                Dim wnomebanco = ""
                Dim wdash = ""
                If Trim(wvet(0)) <> "" Then
                    If UBound(wvet) >= 5 Then
                        wnomebanco = wvet(5)
                    End If

                    If UBound(wvet) >= 6 Then
                        wdash = wvet(6)
                    End If
                    With GridView1
                        Dim row As String() = New String() {Trim(wvet(0)), decifrar(Trim(wvet(1))), Trim(wvet(2)), Trim(wvet(3)), Trim(wvet(4)), wnomebanco, wdash}
                        .Rows.Add(row)
                    End With
                End If
            End While
            FR.Close()
        End If

        Dim stits As String
        stits = INI.INIRead(form1.pconfig(), projeto, "tabpages", "", False, False)

        Try
            For i As Integer = 1 To CInt(Val(stits))

                Dim linha As String
                Dim INFO22 As Integer
                Dim iDash As String
                Dim JjDash As String
                linha = Application.StartupPath & "\" & pasta & "\ini\tabpage" & Trim(i) & "\layout.ini"
                If File.Exists(Application.StartupPath & "\" & pasta & "\ini\tabpage" & Trim(i) & "\layout.ini") Then

                    Using objReader As IO.StreamReader = IO.File.OpenText(linha)
                    iDash = ""
                    Dim JJ As Integer = 0
                    While objReader.Peek <> -1
                        JjDash = objReader.ReadLine()
                        If JJ = 0 Then
                            INFO22 = InStr(JjDash, "]")
                            If INFO22 > 0 And Trim(iDash) = "" Then
                                If Mid(JjDash, 2, 5) = "dash_" Then
                                    iDash = Trim(Mid(JjDash, 2, INFO22 - 2))
                                End If
                            End If
                        End If
                        JJ += 1
                        If InStr(JjDash, "_conexao") > 0 And Trim(iDash) <> "" Then
                            Dim ipt = InStr(JjDash, "=")
                            Dim versaoConexao = "windows"
                            If InStr(JjDash, "_conexaoweb") > 0 Then
                                versaoConexao = "web"
                            End If
                            Dim chave As String = Trim(Mid(JjDash, 1, ipt - 1))
                            If chave.EndsWith("_conexaoweb") Then
                                chave = chave.Substring(0, chave.Length - 11)
                            ElseIf chave.EndsWith("_conexao") Then
                                chave = chave.Substring(0, chave.Length - 8)
                            End If
                            Dim row As String() = New String() {chave, Trim(Mid(JjDash, ipt + 1)), "", "", versaoConexao, "", "", "tabpage" & Trim(i), iDash}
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
        Dim info2 As String
        info2 = "Tabpage" & Trim(form1.TabControl1.SelectedTabPageIndex + 1)

        Try
            Dim TEMP As Integer
            TEMP = Trim(form1.acha_tabn(tabp.Text))
            If TEMP > 0 Then
                info2 = "Tabpage" & Trim(TEMP)
            End If
        Catch ex As Exception

        End Try

        If Not Directory.Exists(Application.StartupPath & "\datasources") Then
            Directory.CreateDirectory(Application.StartupPath & "\datasources")
        End If
        Dim pgravarsem As Boolean

        pgravarsem = INI.INIRead(spath, projeto, "gravarsem", "False", False, False)

        Dim datasourcesPath As String = Application.StartupPath & "\datasources\datasources.ini"
        Dim writer As New StreamWriter(datasourcesPath, False) ' Replace False with True to append

        GridView1.EndEdit()

        For Each row As DataGridViewRow In GridView1.Rows
            If row.Cells(1).Value IsNot Nothing And Trim(CStr(row.Cells("tabpage").Value)) = "" Then
                writer.WriteLine(row.Cells(0).Value & "|" & cifrar(CStr(row.Cells(1).Value)) & "|" & row.Cells(2).Value & "|" & row.Cells(3).Value & "|" & row.Cells(4).Value & "|" & row.Cells(5).Value & "|" & row.Cells(6).Value)
                If Trim(row.Cells(0).Value) <> "" Then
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
            If row.Cells(1).Value IsNot Nothing And Trim(CStr(row.Cells("tabpage").Value)) <> "" Then
                Dim linha As String
                linha = Application.StartupPath & "\" & pasta & "\ini\" & Trim(row.Cells("tabpage").Value) & "\layout.ini"

                If Trim(LCase(row.Cells(4).Value)) = "windows" Then
                    INI.INIWrite(linha, Trim(row.Cells("dashb").Value), Trim(row.Cells(0).Value) & "_conexao", row.Cells(1).Value, False)
                Else
                    INI.INIWrite(linha, Trim(row.Cells("dashb").Value), Trim(row.Cells(0).Value) & "_conexaoweb", row.Cells(1).Value, False)
                End If
            End If
        Next
        MessageBox.Show(Form.ActiveForm, "Informações salvas!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
