' Maintains the project's datasources, which are kept as keys in the INI file at sPath under the
' section named by projeto. textbox1 holds the datasource name, and that name is the prefix of
' every per-datasource key. textbox5 holds the query text. The dictionary, query builder and query
' test first read the datasource's _nomeconexao key. They then use either the project connection
' or the INI section with that name, and may append provider tokens to the stored string and write
' it back. The ETL routines build a CREATE TABLE script from a run of the datasource, or write a
' batch command that runs it.
Imports System.IO
Imports System.Text

Partial Public Class form_dashb
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only after the user answers Yes, this removes the ten listed keys for the datasource from
    ''' the project section; any other key with the same prefix stays.
    ''' </summary>
    Private Sub ExcluirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem.Click

        If MsgBox(acha_idioma("Confirma a exclusão do datasource: ") + textbox1.Text + " ?", vbYesNo) = vbYes Then

            ' The name is copied first because textbox1.Text is cleared at the end of the method.
            Dim xtext = textbox1.Text
            INI.INIDelete(sPath, projeto, xtext + "_vinculacao")
            INI.INIDelete(sPath, projeto, xtext + "_nomedatasource")
            INI.INIDelete(sPath, projeto, xtext + "_nomeconexao")
            INI.INIDelete(sPath, projeto, xtext + "_nomeconexaoweb")
            INI.INIDelete(sPath, projeto, xtext + "_query")
            INI.INIDelete(sPath, projeto, xtext + "_conexao")
            INI.INIDelete(sPath, projeto, xtext + "_conexaoweb")
            INI.INIDelete(sPath, projeto, xtext + "_tpconexao")
            INI.INIDelete(sPath, projeto, xtext + "_chnavbar")
            INI.INIDelete(sPath, projeto, xtext + "_chindicador")

            ' SelectedIndex is -1 when the name was typed rather than picked from the list; then
            ' the list entry stays and only the text is cleared.
            If textbox1.SelectedIndex >= 0 Then
                textbox1.Items.RemoveAt(textbox1.SelectedIndex)
            End If

            textbox1.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Asks for a new name and accepts only ASCII letters, digits and underscore; "vendas_2"
    ''' passes, while "vendas 2" stops at the space. A cancelled or empty prompt skips the loop and
    ''' reaches the Else branch. Nothing is written to the INI here; the name only goes into the two
    ''' lists.
    ''' </summary>
    Sub novo()
        Dim i As Integer
        Dim ntext As String
        ntext = InputBox(acha_idioma("Novo Datasource: "), "Nome novo", "")

        For i = 1 To Len(ntext)
            ' The Asc ranges are 97–122 for lower case, 65–90 for upper case and 48–57 for digits.
            ' In VB And binds tighter than Or, so each pair of bounds groups as one range. The
            ' empty Then branch means the character is accepted.
            If Asc(Mid(ntext, i, 1)) >= 97 And Asc(Mid(ntext, i, 1)) <= 122 Or Asc(Mid(ntext, i, 1)) >= 65 And Asc(Mid(ntext, i, 1)) <= 90 Or Asc(Mid(ntext, i, 1)) >= 48 And Asc(Mid(ntext, i, 1)) <= 57 Or Mid(ntext, i, 1) = "_" Then
            Else
                MessageBox.Show(ActiveForm, "Atenção, nome inválido, não pode conter acentos, espaços ou qualquer caracter especial!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        If Trim(ntext) <> "" Then
            Dim jajatem As Boolean = False
            ' The duplicate test ignores case and surrounding spaces, so "Vendas" matches an
            ' existing "vendas".
            For i = 0 To textbox1.Items.Count - 1
                If Trim(LCase(textbox1.Items(i))) = Trim(LCase(ntext)) Then
                    jajatem = True
                    Exit For
                End If
            Next
            If jajatem = False Then
                textbox5.Text = ""
                textbox1.Text = ""
                Me.ToolStripTextBox1.Text = ""
                textbox1.Focus()
                ' The new name goes into textbox1 and, unchecked, into ComboBox4, and then becomes
                ' the current selection.
                textbox1.Items.Add(Trim(ntext))
                Me.ComboBox4.Properties.Items.Add(Trim(ntext), CheckState.Unchecked, True)
                textbox1.Text = Trim(ntext)
            End If
            If jajatem = True Then MsgBox(acha_idioma("Nome já existente!"))
            ' While NovoToolStripMenuItem1 is hidden, a duplicate name or an empty one (Else
            ' branch) closes the form instead of leaving it open.
            If jajatem = True And Me.NovoToolStripMenuItem1.Visible = False Then Me.Close()
        Else
            If Me.NovoToolStripMenuItem1.Visible = False Then Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Applies the query_fonte, query_fonte_fundo and query_fonte_letras settings from the project
    ''' section to textbox5. An empty value, or one that fails to convert, leaves the current font
    ''' or color unchanged.
    ''' </summary>
    Sub qfonte()
        Dim nfont As System.Drawing.Font = form1.FontFromString(INI.INIRead(sPath, projeto, "query_fonte", "", False))
        If Not nfont Is Nothing Then
            textbox5.Font = nfont
        End If


        Dim color As String = INI.INIRead(sPath, projeto, "query_fonte_fundo", "", False)
        If color <> "" Then
            Try
                ' The string is converted implicitly to an Integer ARGB value, such as
                ' "-16777216". A name like "White" fails that conversion and is retried through
                ' FromName. The foreground color gets only the numeric attempt.
                textbox5.BackColor = System.Drawing.Color.FromArgb(color)
            Catch ex As Exception
                Try
                    textbox5.BackColor = System.Drawing.Color.FromName(color)
                Catch exw As Exception

                End Try
            End Try
        End If

        color = INI.INIRead(sPath, projeto, "query_fonte_letras", "", False)
        If color <> "" Then
            Try
                textbox5.ForeColor = System.Drawing.Color.FromArgb(color)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Ctrl+A selects the whole query text.
    ''' </summary>
    Private Sub TextBox5_KeyDown1(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.A AndAlso e.Modifiers = Keys.Control Then
            textbox5.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' The alert menu item is shown only while CheckBox3 is checked.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            Me.DefinirAlertaToolStripMenuItem.Visible = True
        Else
            Me.DefinirAlertaToolStripMenuItem.Visible = False
        End If
    End Sub

    Private Sub DefinirAlertaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefinirAlertaToolStripMenuItem.Click
        ' The alert dialog gets the datasource name through Label4 and opens modally.
        Dim fa As New form_alerta
        fa.Label4.Text = textbox1.Text
        fa.ShowDialog()
    End Sub

    Private Sub FonteToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles FonteToolStripMenuItem.Click
        ' form1's appearance routine runs first, and qfonte then re-reads the three INI keys so
        ' that textbox5 shows what is stored.
        form1.qaparencia()
        qfonte()
    End Sub

    Private Sub CorFundoToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles CorFundoToolStripMenuItem.Click
        form1.qaparenciaf()
        qfonte()
    End Sub

    Private Sub CorLetrasToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles CorLetrasToolStripMenuItem.Click
        form1.qaparencial()
        qfonte()
    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs)
        ' Lists the placeholders accepted for building a dynamic path.
        MsgBox("Pode ser usado: #empresa# (web), #login# e #projeto# para geração de caminho dinâmico.")
    End Sub

    Private Sub TextBox5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Character code 1 is what Ctrl+A produces in KeyPress. Setting Handled stops the control
        ' from processing that character further.
        If e.KeyChar = Convert.ToChar(1) Then
            DirectCast(sender, TextBox).SelectAll()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The scheduling and ETL-script menu items are shown only while the etl option is checked.
    ''' </summary>
    Private Sub CheckBox6_CheckedChanged(sender As Object, e As EventArgs) Handles etl.CheckedChanged
        If etl.Checked = True Then
            AgendarTarefasToolStripMenuItem.Visible = True
            GerarScriptETLToolStripMenuItem.Visible = True
        Else
            AgendarTarefasToolStripMenuItem.Visible = False
            GerarScriptETLToolStripMenuItem.Visible = False
        End If
    End Sub

    Private Sub conexao_etl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles conexao_etl.SelectedIndexChanged
        Dim ptipo As String = ""

        ' The combo text is passed through acha_idioma before the comparison, so a translated
        ' label still selects the project connection from the stringODBC key.
        If acha_idioma(conexao_etl.Text) = "Conexão do Projeto" Then

            TextBox7.Text = INI.INIRead(sPath, projeto, "stringODBC", "", False, False)
            ptipo = acha_conexao()

        Else

            ' Any other entry names an INI section, and its nome_stringODBC value is shown in
            ' TextBox7.
            TextBox7.Text = INI.INIRead(sPath, conexao_etl.Text, "nome_stringODBC", "", False, False)
            ptipo = decifrar(INI.INIRead(sPath, conexao_etl.Text, "tipo_stringODBC"))

        End If
    End Sub

    ' Sub recria query
    Sub recria_query()
        ' Builds a CREATE TABLE statement for the ETL target table from the columns that the
        ' datasource returns; the statement is not executed.
        If etl.Checked = False Then
            MsgBox("Marque a opção ETL, na aba opções!")
        Else
            'rodar a SQL
            Dim dt As DataTable = form1.le_datasource(textbox1.Text, Nothing, "agora", "")
            If Not dt Is Nothing Then
                Dim query_str = "CREATE TABLE " + tabela_etl.Text + " (" + ControlChars.CrLf
                Dim vcampos As String = ""
                Dim tipo = ""
                Dim nomesnum As String = ""
                Dim vtipo As String

                ' Each column's .NET type name is lowercased and matched against the
                ' nomesnumericos list. System.Double gives float, System.Int32 or Int64 gives int,
                ' and System.Decimal gives numeric(10,2). Any type containing "date" becomes DATE,
                ' and everything else becomes varchar(255). If "int" is dropped from the INI list,
                ' Int32 columns fall back to varchar.
                For i As Integer = 0 To dt.Columns.Count - 1 'campos
                    vtipo = ""
                    tipo = "varchar"
                    ' The list is re-read on every column but is the same each time; the default
                    ' is used when the key is absent.
                    nomesnum = INI.INIRead(sPath, projeto, "nomesnumericos", "numeric,double,int,decimal", False, False) 'Nomes dos campos numéricos
                    Dim nomessnum() As String = Split(nomesnum, ",")
                    Dim vnomes As String = ""
                    For jj As Integer = 0 To UBound(nomessnum)
                        If InStr(LCase(dt.Columns(i).DataType.ToString), Trim(LCase(nomessnum(jj)))) > 0 Then
                            vnomes = LCase(dt.Columns(i).DataType.ToString)
                            Exit For
                        End If
                    Next
                    If vnomes <> "" Then
                        If InStr(vnomes, "double") > 0 Then
                            tipo = "float"
                        ElseIf InStr(vnomes, "int") > 0 Then
                            tipo = "int"
                        Else
                            tipo = "numeric(10,2)"
                        End If
                    End If
                    If InStr(LCase(dt.Columns(i).DataType.ToString), "date") > 0 Then
                        tipo = "DATE"
                    End If
                    ' A comma and line break are placed between column definitions, so none comes
                    ' before the first one.
                    If Trim(vcampos) <> "" Then vcampos = vcampos + "," + ControlChars.CrLf

                    vcampos = vcampos + dt.Columns(i).ColumnName + " " & tipo & " "

                    If tipo = "varchar" Then vcampos = vcampos + "(255)"
                Next
                ' For columns id (Int32) and nome (String) and table t, the result is "CREATE
                ' TABLE t (" + CrLf + "id int ," + CrLf + "nome varchar (255))".
                query_str = query_str + vcampos + ")"

                TextBox6.Text = query_str

                MsgBox("Atenção, confira o nome da tabela, o nome e os TIPOS dos campos.")
            Else
                MsgBox("Erro ao rodar query!")
            End If

        End If

    End Sub

    Private Sub CheckBox6_CheckedChanged_1(sender As Object, e As EventArgs)
        If CheckBox6.Checked = True Then
            conexao_etl.Enabled = False
            tabela_etl.Enabled = False
            GroupBox1.Enabled = False
        Else
            conexao_etl.Enabled = True
            tabela_etl.Enabled = True
            GroupBox1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Copies the chosen .wav file into the project folder, overwriting a file with the same name.
    ''' wav.Text receives the file name even if the copy fails, because the exception is swallowed.
    ''' </summary>
    Private Sub SimpleButton15_Click(sender As Object, e As EventArgs)

        Dim vetapa As String
        Dim wav_file As New OpenFileDialog()
        wav_file.FileName = "*.wav"

        If wav_file.ShowDialog() = DialogResult.OK Then


            wav.Text = wav_file.SafeFileName
            vetapa = wav_file.SafeFileName

            Try
                File.Copy(wav_file.FileName, pastaprojeto & "\" + vetapa, True)
            Catch ex As Exception

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Opens the data dictionary for the datasource's connection. The query text travels through
    ''' form_dicn.Tag in both directions, and a blank Tag on return leaves textbox5 unchanged.
    ''' </summary>
    Private Sub DicionárioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DicionárioToolStripMenuItem.Click
        Dim vconexao As String
        Dim nomeconexao As String = textbox1.Text
        Dim ptipo As String = ""
        Dim tipo2 As String

        ' The connection name is stored enciphered. A named connection's string is read with
        ' decifrar and written back with cifrar, while the project's stringODBC is read and
        ' written as is.
        Dim nomeconexaos As String = decifrar(INI.INIRead(sPath, projeto, nomeconexao + "_nomeconexao"))

        If nomeconexaos = "Conexão do Projeto" Then
            vconexao = INI.INIRead(sPath, projeto, "stringODBC")
            ptipo = acha_conexao()
        Else
            vconexao = decifrar(INI.INIRead(sPath, nomeconexaos, "nome_stringODBC"))
            ptipo = decifrar(INI.INIRead(sPath, nomeconexaos, "tipo_stringODBC"))
        End If
        ' Each append is guarded by a marker test, so it happens at most once per stored string.
        ' For ptipo "mysqlclient" the suffix is ";Direct=True;provider=mysql"; a PostgreSQL type
        ' gets ";provider=postgreSQL" when no provider is present.
        If InStr(LCase(ptipo), "postgre") > 0 And InStr(LCase(vconexao), "provider=") = 0 Then
            vconexao = vconexao + ";provider=postgreSQL"
            If nomeconexaos = "Conexão do Projeto" Then
                INI.INIWrite(sPath, projeto, "stringODBC", vconexao, False)
            Else
                INI.INIWrite(sPath, nomeconexaos, "nome_stringODBC", cifrar(vconexao), False)
            End If
        ElseIf (InStr(LCase(ptipo), "oracle") > 0 Or InStr(LCase(ptipo), "mysql") > 0) And InStr(LCase(vconexao), "direct") = 0 Then
            vconexao = vconexao + ";Direct=True;provider=" + Replace(ptipo, "client", "")
            If nomeconexaos = "Conexão do Projeto" Then
                INI.INIWrite(sPath, projeto, "stringODBC", vconexao, False)
            Else
                INI.INIWrite(sPath, nomeconexaos, "nome_stringODBC", cifrar(vconexao), False)
            End If
        End If
        ' Every occurrence of the lowercase word "path" in the connection string is replaced with
        ' the project folder.
        vconexao = Replace(vconexao, "path", pastaprojeto)

        tipo2 = acha_tipoc(ptipo)

        form_dicn.conexao = vconexao
        form_dicn.tipo2 = tipo2
        form_dicn.Tag = textbox5.Text
        form_dicn.ShowDialog()

        If Trim(form_dicn.Tag) <> "" Then
            textbox5.Text = form_dicn.Tag
        End If
    End Sub


    ''' <summary>
    ''' Opens the query builder with the current query in Tag and the connection name from textbox2;
    ''' a non-blank Tag on return replaces the query.
    ''' </summary>
    Private Sub EditorDeQuerysToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditorDeQuerysToolStripMenuItem.Click
        Dim form_1 As New Form16_qbuilder 'builder
        form_1.Tag = textbox5.Text
        form_1.nconexao = textbox2.Text 'nome da conexao analytics
        Dim nomeconexao As String = textbox1.Text
        Dim nomeconexaos As String = decifrar(INI.INIRead(sPath, projeto, nomeconexao + "_nomeconexao"))

        If nomeconexaos = "Conexão do Projeto" Then
            form_1.ntipo = acha_tipoc(acha_conexao())  'tipo
        Else
            form_1.ntipo = acha_tipoc(decifrar(INI.INIRead(sPath, nomeconexaos, "tipo_stringODBC")))  'tipo
        End If

        ' The builder is refused when the resolved type is firebird, sqlite or sybase, compared in
        ' lower case.
        If LCase(form_1.ntipo) = "firebird" Or LCase(form_1.ntipo) = "sqlite" Or LCase(form_1.ntipo) = "sybase" Then
            MsgBox("Editor não disponivel para firebird, sqlite e Sybase!")
        Else
            form_1.ShowDialog()
            If Trim(form_1.Tag) <> "" Then
                textbox5.Text = form_1.Tag
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs the current query once and reports the number of rows returned. It resolves the
    ''' connection the same way as the dictionary, but here "path" is replaced with
    ''' pparceiro(pastaprojeto).
    ''' </summary>
    Private Sub TestarQueryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestarQueryToolStripMenuItem.Click
        Try
            Dim ptipo As String = ""

            Dim vconexao As String = ""
            Dim nomeconexao As String = textbox1.Text
            Dim nomeconexaos As String = decifrar(INI.INIRead(sPath, projeto, nomeconexao + "_nomeconexao"))

            If nomeconexaos = "Conexão do Projeto" Then
                vconexao = INI.INIRead(sPath, projeto, "stringODBC")
                ptipo = acha_conexao()
            Else
                vconexao = decifrar(INI.INIRead(sPath, nomeconexaos, "nome_stringODBC"))
                ptipo = decifrar(INI.INIRead(sPath, nomeconexaos, "tipo_stringODBC"))
            End If

            If InStr(LCase(ptipo), "postgre") > 0 And InStr(LCase(vconexao), "provider=") = 0 Then
                vconexao = vconexao + ";provider=postgreSQL"
                If nomeconexaos = "Conexão do Projeto" Then
                    INI.INIWrite(sPath, projeto, "stringODBC", vconexao, False)
                Else
                    INI.INIWrite(sPath, nomeconexaos, "nome_stringODBC", cifrar(vconexao), False)
                End If
            ElseIf (InStr(LCase(ptipo), "oracle") > 0 Or InStr(LCase(ptipo), "mysql") > 0) And InStr(LCase(vconexao), "direct") = 0 Then
                vconexao = vconexao + ";Direct=True;provider=" + Replace(ptipo, "client", "")
                If nomeconexaos = "Conexão do Projeto" Then
                    INI.INIWrite(sPath, projeto, "stringODBC", vconexao, False)
                Else
                    INI.INIWrite(sPath, nomeconexaos, "nome_stringODBC", cifrar(vconexao), False)
                End If
            End If
            vconexao = Replace(vconexao, "path", pparceiro(pastaprojeto))
            Dim tipo2 As String = acha_tipoc(ptipo)

            'ponto 1
            Dim pontotext As New System.Windows.Forms.TextBox

            ' The query text passes through form1.repq and then form1.repc, and is placed in a
            ' temporary TextBox because ExecutaSQLDataTable takes its SQL from a TextBox.
            pontotext.Text = form1.repc(form1.repq(textbox5.Text))


            Dim dds As DataTable = form1.ExecutaSQLDataTable(pontotext, vconexao, tipo2)

            ' A Nothing result is reported as a failure, while an exception is reported with its
            ' message through the Catch.
            If Not dds Is Nothing Then
                MsgBox(acha_idioma("Query executada com sucesso: ") & Trim(dds.Rows.Count) & acha_idioma(" linhas retornadas!"))
            Else
                MsgBox(acha_idioma("Ocorreu erro ao executar!"))
            End If
        Catch ex As Exception
            MsgBox(acha_idioma("Erro ao executar query: ") + ex.Message)
        End Try
    End Sub

    Private Sub EditarConexõesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditarConexõesToolStripMenuItem.Click
        If Trim(ComboBox1.Text) <> "" Then
            ' The current ComboBox1 entry is passed as the connection to open in the dialog.
            form_conexao.oconex = acha_idioma(ComboBox1.Text)
        End If
        form_conexao.ShowDialog()
        ' The connection list is reloaded and reapplied only after the modal dialog closes, so
        ' edits made in the dialog show up here.
        le_conexao()
        altera_conexao()
    End Sub

    Private Sub ParâmetrosProcedureToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ParâmetrosProcedureToolStripMenuItem.Click
        Dim f As New form_procedure
        f.nomedatasource = textbox1.Text
        f.modulo = projeto
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Saves the datasource first, then writes a one-line batch file. The optional email and
    ''' subject are stored as INI keys so that they come back as defaults next time.
    ''' </summary>
    Private Sub GerarScriptETLToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GerarScriptETLToolStripMenuItem.Click

        If Trim(textbox1.Text) = "" Then
            MsgBox("Nome do datasource requerido!")
            textbox1.Focus()
            Exit Sub
        End If

        salvar()

        Dim patherror As String

        Dim email As String
        Dim tituloe As String
        Dim parame As String = ""

        email = InputBox("Email para enviar LOG ao final (opcional): ", "", INI.INIRead(sPath, projeto, nomedatasource + "_emailetl"))
        If Trim(email) <> "" Then
            INI.INIWrite(sPath, projeto, nomedatasource + "_emailetl", email, False)
            parame = "/emailetl=" + email
        End If

        tituloe = InputBox("Titulo email (opcional): ", "", INI.INIRead(sPath, projeto, nomedatasource + "_subjectemailetl"))
        If Trim(tituloe) <> "" Then
            INI.INIWrite(sPath, projeto, nomedatasource + "_subjectemailetl", tituloe, False)
            ' With email E and subject T the arguments become "/emailetl=E=T". A subject without
            ' an email adds nothing.
            If parame <> "" Then parame = parame + "=" + tituloe
        End If

        ' The BATs folder must already exist, because StreamWriter does not create directories; an
        ' existing file is overwritten in the system's default ANSI encoding.
        patherror = pastaprojeto + "\BATs" + "\ETL_" + textbox1.Text + ".bat"
        Dim SWerror As New System.IO.StreamWriter(patherror, False, Encoding.Default)
        ' For project P and datasource D with no email, the line is "..\quavino.exe
        ' cliente/P/etl=D".
        SWerror.WriteLine("..\quavino.exe cliente/" + projeto + "/etl=" + textbox1.Text + parame)
        SWerror.Close()


        MessageBox.Show(ActiveForm, "Atenção, criado script ETL em: " + ControlChars.Cr + patherror)


    End Sub

    ''' <summary>
    ''' Pre-fills the scheduler with the same ETL arguments as the batch file, without the "..\"
    ''' prefix or email options, and with the task name "ETL_" plus the datasource name.
    ''' </summary>
    Private Sub AgendarTarefasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgendarTarefasToolStripMenuItem.Click
        Dim f As New form_schedulern
        f.programa.Text = "quavino.exe"
        f.parametros.Text = "cliente/" + projeto + "/etl=" + textbox1.Text
        f.ComboBox1.Text = "ETL_" + textbox1.Text
        f.ShowDialog()
    End Sub

End Class
