' Manages the named datasources of a project from the dashboard form: creating and deleting them,
' styling the query box, opening query helpers, testing the query, and preparing ETL output. The
' current datasource name is in textbox1, and its query text is in textbox5. Its settings are kept
' under keys built as name & "_suffix" in the projeto section at sPath. Several handlers resolve
' the connection the same way: they read name & "_nomeconexao" and check for "Conexão do Projeto"
' to choose the project's stringODBC or a named connection section, then amend and write back the
' connection string before use.
Imports System.Data.OleDb
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class form_dashb
    Inherits System.Windows.Forms.Form

    Private Sub ExcluirToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExcluirToolStripMenuItem.Click
        ' Only the keys listed below are removed, ten per datasource, so any other key stored with
        ' this name's prefix is left behind.
        If MsgBox(acha_idioma("Confirma a exclusão do datasource: ", Nothing, 0) & textbox1.Text & " ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim nomesource As String = textbox1.Text
            INIDelete(sPath, projeto, nomesource & "_vinculacao")
            INIDelete(sPath, projeto, nomesource & "_nomedatasource")
            INIDelete(sPath, projeto, nomesource & "_nomeconexao")
            INIDelete(sPath, projeto, nomesource & "_nomeconexaoweb")
            INIDelete(sPath, projeto, nomesource & "_query")
            INIDelete(sPath, projeto, nomesource & "_conexao")
            INIDelete(sPath, projeto, nomesource & "_conexaoweb")
            INIDelete(sPath, projeto, nomesource & "_tpconexao")
            INIDelete(sPath, projeto, nomesource & "_chnavbar")
            INIDelete(sPath, projeto, nomesource & "_chindicador")

            ' SelectedIndex is -1 when the name was typed rather than picked from the list; then
            ' only the keys are deleted and the list is left unchanged.
            If textbox1.SelectedIndex >= 0 Then
                textbox1.Items.RemoveAt(textbox1.SelectedIndex)
            End If
            textbox1.Text = ""
        End If
    End Sub

    Public Sub novo()
        Dim nome As String = InputBox(acha_idioma("Novo Datasource: ", Nothing, 0), "Nome novo", "")
        For a = 1 To Len(nome)
            ' A character is allowed only if it is a-z (97–122), A-Z (65–90), 0-9 (48–57) or "_";
            ' VB's And binds tighter than Or, so each range pair groups correctly. For example,
            ' "vendas 2" is rejected at the space (code 32), and so is any accented letter.
            If (Asc(Mid(nome, a, 1)) >= 97 And Asc(Mid(nome, a, 1)) <= 122 Or Asc(Mid(nome, a, 1)) >= 65 And Asc(Mid(nome, a, 1)) <= 90 Or Asc(Mid(nome, a, 1)) >= 48 And Asc(Mid(nome, a, 1)) <= 57 Or Mid(nome, a, 1) = "_") = False Then
                MessageBox.Show(Form.ActiveForm, "Atenção, nome inválido, não pode conter acentos, espaços ou qualquer caracter especial!", Global.FenraVel.projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)

                Exit Sub
            End If
        Next
        ' Spaces were already rejected above, so this branch is reached only for an empty entry,
        ' which is also what a cancelled InputBox returns.
        If Trim(nome) <> "" Then
            Dim achou As Boolean = False
            For a = 0 To textbox1.Items.Count - 1
                ' The comparison ignores case and outer spaces, so "Vendas" counts as a duplicate
                ' of an existing "vendas".
                If Trim(LCase(textbox1.Items(a))) = Trim(LCase(nome)) Then
                    achou = True
                    Exit For
                End If
            Next
            If achou = False Then
                Me.textbox5.Text = ""
                Me.textbox5t.Text = ""
                textbox1.Text = ""
                ToolStripTextBox1.Text = ""
                textbox1.Focus()
                textbox1.Items.Add(Trim(nome))
                ' The new name is also offered, unchecked, in the ComboBox4 checked list.
                ComboBox4.Properties.Items.Add(Trim(nome), CheckState.Unchecked, True)
                textbox1.Text = Trim(nome)
            End If
            If achou = True Then MsgBox(acha_idioma("Nome já existente!", Nothing, 0))
            ' When NovoToolStripMenuItem1 is hidden, a duplicate or empty name closes the form
            ' instead of leaving it open.
            If achou = True And NovoToolStripMenuItem1.Visible = False Then
                Me.Close()
            End If
        Else
            If NovoToolStripMenuItem1.Visible = False Then
                Me.Close()
            End If
        End If
    End Sub
    Public Sub qfonte()
        ' A null result from FontFromString keeps the current font.
        Dim a As Font = form1.FontFromString(INIRead(sPath, projeto, "query_fonte", "", False, False))
        If a IsNot Nothing Then
            textbox5.Font = a
        End If
        Dim b As String = INIRead(sPath, projeto, "query_fonte_fundo", "", False, False)
        If b <> "" Then
            Try
                ' The background is tried first as a stored ARGB integer (for example -16777216 is
                ' opaque black) and then as a color name; if both fail, the color stays as it was.
                textbox5.BackColor = System.Drawing.Color.FromArgb(CInt(b))
            Catch ex As Exception
                Try
                    textbox5.BackColor = System.Drawing.Color.FromName(b)
                Catch ex2 As Exception
                End Try
            End Try
        End If
        b = INIRead(sPath, projeto, "query_fonte_letras", "", False, False)
        If b <> "" Then
            Try
                ' The text color accepts only the integer form, and a bad value is ignored.
                textbox5.ForeColor = System.Drawing.Color.FromArgb(CInt(b))
            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Sub TextBox5_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' This requires Control with no other modifier, so Ctrl+Shift+A does not select all.
        If e.KeyCode = Keys.A AndAlso e.Modifiers = Keys.Control Then
            textbox5.SelectAll()
        End If
    End Sub
    Private Sub CheckBox3_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked Then
            DefinirAlertaToolStripMenuItem.Visible = True
        Else
            DefinirAlertaToolStripMenuItem.Visible = False
        End If
    End Sub
    Private Sub DefinirAlertaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DefinirAlertaToolStripMenuItem.Click
        Dim f As New form_alerta
        f.Label4.Text = textbox1.Text
        f.ShowDialog()
    End Sub
    Private Sub FonteToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles FonteToolStripMenuItem.Click
        ' Each appearance item calls an nform routine and then qfonte, which re-reads the
        ' query_fonte* keys so the query box shows the settings at that point.
        nform.qaparencia()
        qfonte()
    End Sub
    Private Sub CorFundoToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles CorFundoToolStripMenuItem.Click
        nform.qaparenciaf()
        qfonte()
    End Sub
    Private Sub CorLetrasToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles CorLetrasToolStripMenuItem.Click
        nform.qaparencial()
        qfonte()
    End Sub
    Private Sub Label3_Click(ByVal sender As Object, ByVal e As EventArgs)
        MsgBox("Pode ser usado: #empresa# (web), #login# e #projeto# para geração de caminho dinâmico.")
    End Sub
    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Ctrl+A arrives in KeyPress as character code 1; marking it handled stops the character
        ' from being processed further after the selection.
        If e.KeyChar = Chr(1) Then    'CTRL+A
            DirectCast(sender, TextBox).SelectAll()
            e.Handled = True
        End If
    End Sub
    Private Sub CheckBox6_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles etl.CheckedChanged
        If etl.Checked = True Then
            AgendarTarefasToolStripMenuItem.Visible = True
            GerarScriptETLToolStripMenuItem.Visible = True
        Else
            AgendarTarefasToolStripMenuItem.Visible = False
            GerarScriptETLToolStripMenuItem.Visible = False
        End If
    End Sub
    Private Sub conexao_etl_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles conexao_etl.SelectedIndexChanged
        ' The displayed text is passed through acha_idioma before comparing, so the check works
        ' against the Portuguese label "Conexão do Projeto".
        If acha_idioma(conexao_etl.Text, Nothing, 0) = "Conexão do Projeto" Then
            Me.TextBox7.Text = INIRead(sPath, projeto, "stringODBC", "", False, False)
            acha_conexao("")
        Else
            Me.TextBox7.Text = INIRead(sPath, conexao_etl.Text, "nome_stringODBC", "", False, False)
            decifrar(INIRead(sPath, conexao_etl.Text, "tipo_stringODBC", String.Empty, False, False))
        End If
    End Sub

    Public Sub recria_query()
        ' Builds a CREATE TABLE statement for the ETL target from the columns that the current
        ' datasource's query returns, and puts it in TextBox6 for the user to check.
        If etl.Checked = True Then
            ' MsgBoxStyle.YesNo shows Yes/No buttons. Converting the result to String gives its number, so
            ' "6" means Yes.
            Dim usaaspas As String = MsgBox("Deseja com aspas no nome dos campos?", MsgBoxStyle.YesNo)
            Dim dt As DataTable = nform.le_datasource(textbox1.Text, Nothing, "agora", "")
            If dt IsNot Nothing Then
                Dim tabela As String = "CREATE TABLE " & tabela_etl.Text & " (" & vbNewLine
                Dim campos As String = ""
                For a = 0 To dt.Columns.Count - 1
                    Dim tipp As Object = "varchar"
                    ' The numeric type words come from the nomesnumericos key, defaulting to
                    ' numeric, double, int and decimal. A column counts as numeric when its .NET
                    ' type name, lowercased, contains any of these words.
                    Dim pnumu As String() = Split(INIRead(sPath, projeto, "nomesnumericos", "numeric,double,int,decimal", False, False), ",")
                    Dim tnumeros As String = ""
                    For b = 0 To UBound(pnumu)
                        If InStr(LCase(dt.Columns(a).DataType.ToString()), Trim(LCase(pnumu(b)))) > 0 Then
                            tnumeros = LCase(dt.Columns(a).DataType.ToString())

                            Exit For
                        End If
                    Next
                    ' Mapping examples: System.Double gives float, System.Int32 gives int, and
                    ' System.Decimal gives numeric(10,2). A type that matches no listed word, such
                    ' as System.String, stays varchar.
                    If tnumeros <> "" Then
                        If InStr(tnumeros, "double") > 0 Then
                            tipp = "float"
                        Else
                            If InStr(tnumeros, "int") > 0 Then
                                tipp = "int"
                            Else
                                tipp = "numeric(10,2)"
                            End If
                        End If
                    End If
                    ' This test runs after the numeric mapping and overrides it, so
                    ' System.DateTime becomes DATE.
                    If InStr(LCase(dt.Columns(a).DataType.ToString()), "date") > 0 Then
                        tipp = "DATE"
                    End If
                    Dim strcamp As String = ""
                    If usaaspas = "6" Then
                        strcamp = ControlChars.Quote
                    End If
                    If Trim(campos) <> "" Then campos += "," & vbNewLine
                    ' Each column is written as name, type and a trailing space. For columns id
                    ' (Int32) and nome (String) with quotes chosen, the result is CREATE TABLE t (
                    ' then "id" int , then "nome" varchar (255) and a closing parenthesis, each
                    ' column on its own line.
                    campos = campos & strcamp & dt.Columns(a).ColumnName & strcamp & " " & tipp & " "
                    If tipp = "varchar" Then
                        campos += "(255)"
                    End If
                Next
                tabela += campos & ")"
                Me.TextBox6.Text = (tabela)
                MsgBox("Atenção, confira o nome da tabela, o nome e os TIPOS dos campos.")
            Else
                MsgBox("Erro ao rodar query!")
            End If

        End If
    End Sub

    Private Sub CheckBox6_CheckedChanged_1(ByVal sender As Object, ByVal e As EventArgs)
        ' Ticking CheckBox6 disables the ETL target connection, the table name and GroupBox1
        ' together.
        If CheckBox6.Checked = True Then
            Me.conexao_etl.Enabled = False
            Me.tabela_etl.Enabled = False
            Me.GroupBox1.Enabled = False
        Else
            Me.conexao_etl.Enabled = True
            Me.tabela_etl.Enabled = True
            Me.GroupBox1.Enabled = True
        End If
    End Sub
    Private Sub SimpleButton15_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim openFileDlg As New OpenFileDialog
        openFileDlg.FileName = "*.wav"
        If openFileDlg.ShowDialog <> DialogResult.OK Then

        Else
            ' The file name is shown even if the copy below fails. The copy overwrites any file
            ' with the same name in the project folder, and errors are ignored.
            wav.Text = openFileDlg.SafeFileName
            Dim pp As String = openFileDlg.SafeFileName
            Try
                System.IO.File.Copy(openFileDlg.FileName, pastaprojeto & "\" & pp, True)
            Catch ex As Exception

            End Try
        End If
    End Sub
    Private Sub DicionárioToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DicionárioToolStripMenuItem.Click
        Dim nomecorrente As String = textbox1.Text
        Dim dbc As String = ""
        Dim tipoc As String = ""
        ' A resolved name of "Conexão do Projeto" selects the project connection; any other value
        ' is used as the section name of a saved connection.
        Dim rtipo As String = decifrar(INIRead(sPath, projeto, nomecorrente & "_nomeconexao", String.Empty, False, False))
        If rtipo = "Conexão do Projeto" Then
            dbc = INIRead(sPath, projeto, "stringODBC")
            tipoc = acha_conexao("")
        Else
            dbc = decifrar(INIRead(sPath, rtipo, "nome_stringODBC", String.Empty, False, False))
            tipoc = decifrar(INIRead(sPath, rtipo, "tipo_stringODBC", String.Empty, False, False))
        End If
        ' Provider details are added only if they are not already present, and the result is
        ' written back. The next read then already contains them, so repeated clicks do not append
        ' them again. The project string is written as is, while a named connection goes through
        ' cifrar.
        If InStr(LCase(tipoc), "postgre") > 0 And InStr(LCase(dbc), "provider=") = 0 Then
            dbc = dbc & ";provider=postgreSQL"
            If rtipo = "Conexão do Projeto" Then
                INIWrite(sPath, projeto, "stringODBC", dbc, False)
            Else
                INIWrite(sPath, rtipo, "nome_stringODBC", cifrar(dbc), False)
            End If
        Else
            If (InStr(LCase(tipoc), "oracle") > 0 Or InStr(LCase(tipoc), "mysql") > 0) And InStr(LCase(dbc), "direct") = 0 Then
                ' The provider is the type name with "client" removed; for example, "oracleclient"
                ' gives ";Direct=True;provider=oracle".
                dbc = dbc & ";Direct=True;provider=" & Replace(tipoc, "client", "")
                If rtipo = "Conexão do Projeto" Then
                    INIWrite(sPath, projeto, "stringODBC", dbc, False)
                Else
                    INIWrite(sPath, rtipo, "nome_stringODBC", cifrar(dbc), False)
                End If
            End If
        End If
        ' The literal "path" in the connection string is replaced by the project folder before the
        ' string is given to the dictionary form.
        dbc = Replace(dbc, "path", pastaprojeto)
        Dim tpc As String = acha_tipoc(tipoc)
        form_dicn.conexao = dbc
        form_dicn.tipo2 = tpc
        ' The dictionary form receives the query through Tag and returns the edited query there;
        ' an empty or blank Tag keeps the current query.
        form_dicn.Tag = Me.textbox5.Text
        form_dicn.ShowDialog()
        If Trim(form_dicn.Tag) <> "" Then
            Me.textbox5.Text = form_dicn.Tag
        End If
    End Sub
    Private Sub EditorDeQuerysToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EditorDeQuerysToolStripMenuItem.Click
        Dim f As New Form16_qbuilder
        f.Tag = Me.textbox5.Text
        f.nconexao = textbox2.Text
        Dim ncorrente As String = textbox1.Text
        Dim rtipo As String = decifrar(INIRead(sPath, projeto, ncorrente & "_nomeconexao", String.Empty, False, False))
        If rtipo = "Conexão do Projeto" Then
            f.ntipo = acha_tipoc(acha_conexao(""))
        Else
            f.ntipo = acha_tipoc(decifrar(INIRead(sPath, rtipo, "tipo_stringODBC", String.Empty, False, False)))
        End If
        ' The type is checked before the builder opens, so no dialog appears for these three
        ' database types.
        If LCase(f.ntipo) = "firebird" Or LCase(f.ntipo) = "sqlite" Or LCase(f.ntipo) = "sybase" Then
            MsgBox("Editor não disponivel para firebird, sqlite e Sybase!")
            Exit Sub
        End If
        f.ShowDialog()
        ' As with the dictionary, the builder's Tag carries the result back, and a blank value
        ' leaves textbox5 unchanged.
        If Trim(f.Tag.ToString()) <> "" Then
            Me.textbox5.Text = f.Tag.ToString()
        End If
    End Sub
    ''' <summary>
    ''' Runs the current query once against its resolved connection and reports the number of rows,
    ''' to check that the query works.
    ''' </summary>
    Private Sub TestarQueryToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TestarQueryToolStripMenuItem.Click
        Try
            Dim dbc As String = ""
            Dim tipoc As String = ""
            Dim nconec As String = textbox1.Text
            Dim rtipo As String = decifrar(INIRead(sPath, projeto, nconec & "_nomeconexao", String.Empty, False, False))
            If rtipo = "Conexão do Projeto" Then
                dbc = INIRead(sPath, projeto, "stringODBC")
                tipoc = acha_conexao("")
            Else
                dbc = decifrar(INIRead(sPath, rtipo, "nome_stringODBC", String.Empty, False, False))
                tipoc = decifrar(INIRead(sPath, rtipo, "tipo_stringODBC", String.Empty, False, False))
            End If
            If InStr(LCase(tipoc), "postgre") > 0 And InStr(LCase(dbc), "provider=") = 0 Then
                dbc = dbc & ";provider=postgreSQL"
                If rtipo = "Conexão do Projeto" Then
                    INIWrite(sPath, projeto, "stringODBC", dbc, False)
                Else
                    INIWrite(sPath, rtipo, "nome_stringODBC", cifrar(dbc), False)
                End If
            Else
                If (InStr(LCase(tipoc), "oracle") > 0 Or InStr(LCase(tipoc), "mysql") > 0) And InStr(LCase(dbc), "direct") = 0 Then
                    dbc = dbc & ";Direct=True;provider=" & Replace(tipoc, "client", "")
                    If rtipo = "Conexão do Projeto" Then
                        INIWrite(sPath, projeto, "stringODBC", dbc, False)
                    Else
                        INIWrite(sPath, rtipo, "nome_stringODBC", cifrar(dbc), False)
                    End If
                End If
            End If
            ' Unlike the dictionary handler, "path" here is replaced with the result of pparceiro
            ' for the project folder.
            dbc = Replace(dbc, "path", pparceiro(pastaprojeto, ""))
            Dim tpc As String = acha_tipoc(tipoc)
            Dim qq As New TextBox
            ' The query text goes through repq and then repc before it runs, and is wrapped in a
            ' temporary TextBox because ExecutaSQLDataTable takes a TextBox.
            qq.Text = nform.repc(nform.repq(textbox5.Text), "", Nothing, Nothing)
            Dim dds As DataTable = nform.ExecutaSQLDataTable(qq, dbc, tpc, False, "", rtipo)
            ' A null table is reported as a failed run; exceptions are caught below and their
            ' message is shown.
            If dds IsNot Nothing Then
                MsgBox(acha_idioma("Query executada com sucesso: ", Nothing, 0) & Trim(dds.Rows.Count) & acha_idioma(" linhas retornadas!", Nothing, 0))
            Else
                MsgBox(acha_idioma("Ocorreu erro ao executar!", Nothing, 0))
            End If


        Catch ex As Exception
            MsgBox(acha_idioma("Erro ao executar query: ", Nothing, 0) & ex.Message)
        End Try
    End Sub
    Private Sub EditarConexõesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EditarConexõesToolStripMenuItem.Click
        If Trim(ComboBox1.Text) <> "" Then
            form_conexao.oconex = acha_idioma(ComboBox1.Text, Nothing, 0)
        End If
        form_conexao.ShowDialog()
        ' After the connection dialog closes, the connection list is read again and then applied
        ' to this datasource, in that order.
        le_conexao()
        altera_conexao()
    End Sub

    Private Sub ParâmetrosProcedureToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ParâmetrosProcedureToolStripMenuItem.Click
        Dim f As New form_procedure
        f.nomedatasource = textbox1.Text
        f.modulo = projeto
        f.ShowDialog()
    End Sub
    Private Sub GerarScriptETLToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GerarScriptETLToolStripMenuItem.Click
        If Trim(textbox1.Text) = "" Then
            MsgBox("Nome do datasource requerido!")
            textbox1.Focus()
            Exit Sub
        End If
        ' salvar runs before the script is written, so the ETL run uses the settings that are on
        ' screen now.
        salvar()
        Dim optEmail As String = ""
        ' The email and subject defaults are read from keys based on nomedatasource, and only
        ' non-blank answers are saved back.
        Dim email As String = InputBox("Email para enviar LOG ao final (opcional): ", "", INIRead(sPath, projeto, nomedatasource & "_emailetl"))
        If Trim(email) <> "" Then
            INIWrite(sPath, projeto, nomedatasource & "_emailetl", email, False)
            optEmail = "/emailetl=" & email
        End If
        Dim titulo As String = InputBox("Titulo email (opcional): ", "", INIRead(sPath, projeto, nomedatasource & "_subjectemailetl"))
        If Trim(titulo) <> "" Then
            INIWrite(sPath, projeto, nomedatasource & "_subjectemailetl", titulo, False)
            If optEmail <> "" Then optEmail = optEmail & "=" & titulo
        End If
        Dim file As String = pastaprojeto & "\BATs\ETL_" & textbox1.Text & ".bat"
        ' Every % is doubled first, and then each cmd special character gets a caret in front.
        ' Because ^ is handled first, carets added for the later characters are not escaped again.
        ' For example, "a&b 50%" becomes "a^&b 50%%".
        Dim argsetl As String = Replace(textbox1.Text & optEmail, "%", "%%")
        For Each especial As String In {"^", "&", "|", "<", ">"}
            argsetl = Replace(argsetl, especial, "^" & especial)
        Next
        ' The batch file is overwritten on each run and written in the system default ANSI
        ' encoding.
        Dim sw As New System.IO.StreamWriter(file, false, System.Text.Encoding.Default)
        ' The command runs the program named by fenravel one folder up from the working directory,
        ' passing the project and datasource as cliente/projeto/etl=name.
        sw.WriteLine("..\" & fenravel & " cliente/" & projeto & "/etl=" & argsetl)
        sw.Close()
        MessageBox.Show(Form.ActiveForm, "Atenção, criado script ETL em: " & vbCr & file)
    End Sub
    Private Sub AgendarTarefasToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AgendarTarefasToolStripMenuItem.Click
        Dim p As New form_schedulern
        ' The scheduler is prefilled with the same argument shape as the batch script, without the
        ' email option or the cmd escaping, and the task is named ETL_ followed by the datasource
        ' name.
        p.programa.Text = "quavino.exe"
        p.parametros.Text = "cliente/" & projeto & "/etl=" & textbox1.Text
        p.ComboBox1.Text = "ETL_" & textbox1.Text
        p.ShowDialog()
    End Sub
End Class
