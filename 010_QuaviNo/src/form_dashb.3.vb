' Saves and reloads one datasource definition, whose name comes from textbox1, in the current
' project. Its queries go into three text files under pastaprojeto\datasources\projeto, and its
' settings go into INI keys in section projeto of sPath, each key named after the datasource plus
' a suffix. salvar validates the input and then writes these files and keys, encrypting the file
' text with cifrar when the project's "scriptografado" key is "True". selectg reads the same files
' and keys back into the controls and passes the file text through decifrar. altera_conexao fills
' the connection-string boxes whenever a connection combo changes, and the menu handlers read
' salvoOk to decide whether the form may close after saving.
Imports DevExpress.DataAccess.DataFederation
Imports DevExpress.DataAccess.Native.DataFederation
Imports DevExpress.XtraPivotGrid
Imports System.IO
Imports DevExpress.Spreadsheet
Imports QuaviNo.form_cockpit
Imports DevExpress.Utils
Imports DevExpress.Export
Imports DevExpress.XtraPrintingLinks


Partial Public Class form_dashb
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set False at the start of salvar and True only at its last step, so any early Exit Sub
    ''' inside salvar leaves it False for the caller to check.
    ''' </summary>
    Private salvoOk As Boolean

    ''' <summary>
    ''' Runs in a fixed order: validation, then the three query files, then the INI keys, so a
    ''' rejected input writes nothing at all.
    ''' </summary>
    Sub salvar()
        salvoOk = False


        ' The delete filter is optional, but when it is filled it must begin with "where" in its
        ' first five characters in any case, so leading spaces fail. It also may not contain
        ' "delete" or "insert" anywhere, even inside a word: "where deleted_at is null" is
        ' rejected.
        If query_deletar.Text <> "" Then
            If Mid(LCase(query_deletar.Text), 1, 5) <> "where" Then
                MsgBox("where exigido!")
                query_deletar.Focus()
                Exit Sub
            End If

            If InStr(LCase(query_deletar.Text), "delete") > 0 Then
                MsgBox("comando Delete não permitido!")
                query_deletar.Focus()
                Exit Sub
            End If

            If InStr(LCase(query_deletar.Text), "insert") > 0 Then
                MsgBox("comando Insert não permitido!")
                query_deletar.Focus()
                Exit Sub
            End If


        End If


        ' Any "--" in the main query blocks saving, even inside a string literal, while double
        ' quotes below only raise a warning and saving goes on.
        If textbox5.Text.Contains("--") = True Then

            MsgBox("Comentários não permitidos!")
            textbox5.Focus()
            Exit Sub


        End If


        If textbox5.Text.Contains("""") = True Then

            MsgBox("Atenção, aspas duplas podem causar má funcionamento!")


        End If
        Dim varquivo As String
        Dim cripto As String
        ' Only the exact text "True", after trimming, turns encryption on; a missing key falls
        ' back to "False", and any other value means plain text.
        cripto = Trim(INIRead(sPath, projeto, "scriptografado", "False", False, False))
        If cripto = "True" Then

            cripto = 1
        Else
            cripto = 0
        End If


        Dim nometabela As String

        nometabela = Me.textbox1.Text
        ' Starts from the selected page of form1.TabControl1 (index 0 gives "Tabpage1") and is
        ' replaced only when acha_tabn returns a positive number; any exception there keeps the
        ' first value.
        Dim tabpg As String = "Tabpage" + Trim(form1.TabControl1.SelectedTabPageIndex + 1)
        Try

            Dim vtabn As Integer
            vtabn = Trim(acha_tabn(tabp.Text))
            If vtabn > 0 Then
                tabpg = "Tabpage" + Trim(vtabn)

            End If


        Catch ex As Exception

        End Try
        Dim pasta3 As String

        Dim Arquivo3, Arquivo32 As String
        pasta3 = pastaprojeto & "\datasources\" & projeto

        ' The project folder is created on the first save so the writers below can open their
        ' files; each StreamWriter replaces any existing file with the same name.
        If Not Directory.Exists(pasta3) Then
            Directory.CreateDirectory(pasta3)
        End If
        ' name.memo holds textbox5, name_queryetl.memo holds MemoEdit2 and name_etl.memo holds
        ' TextBox6, and selectg reads back these same paths. Each file gets the trimmed text
        ' followed by one line break.
        Arquivo3 = pastaprojeto & "\datasources\" + projeto + "\" & nometabela + ".memo"
        Dim oWrite As New System.IO.StreamWriter(Arquivo3)
        If cripto = 1 Then
            oWrite.WriteLine(cifrar(Trim(Me.textbox5.Text)))
        Else
            oWrite.WriteLine(Trim(Me.textbox5.Text))
        End If

        oWrite.Close()

        Arquivo32 = pastaprojeto & "\datasources\" + projeto + "\" & nometabela + "_queryetl.memo"
        Dim oWrite2 As New System.IO.StreamWriter(Arquivo32)
        If cripto = 1 Then
            oWrite2.WriteLine(cifrar(Trim(Me.MemoEdit2.Text)))
        Else
            oWrite2.WriteLine(Trim(Me.MemoEdit2.Text))
        End If

        oWrite2.Close()


        Dim Arquivo33 As String
        Arquivo33 = pastaprojeto & "\datasources\" + projeto + "\" & nometabela + "_etl.memo"
        Dim oWrite3 As New System.IO.StreamWriter(Arquivo33)
        If cripto = 1 Then
            oWrite3.WriteLine(cifrar(Trim(Me.TextBox6.Text)))
        Else
            oWrite3.WriteLine(Trim(Me.TextBox6.Text))
        End If

        oWrite3.Close()
        Dim re As String = Me.textbox2.Text

        Dim valorgravarsem As String = ""

        ' The stored text is converted implicitly to Boolean, which raises an exception for text
        ' VB cannot convert; by then the three files are already written. The negated value is
        ' passed only when the two connection strings are written.
        valorgravarsem = INIRead(sPath, projeto, "gravarsem", "False", False, False)
        Dim gravarsem As Boolean
        gravarsem = valorgravarsem

        Dim coneca As String
        Dim conecac As String
        Dim emails As String
        Dim x5 As String
        Dim tpconec As String
        Dim tpconec2 As String
        coneca = acha_idioma(ComboBox1.Text, Nothing, 0)
        conecac = acha_idioma(ComboBox2.Text, Nothing, 0)
        tpconec = ""
        ' For the project connection the type comes from acha_conexao; otherwise it comes from
        ' tipo_stringODBC in the section named by the translated combo text. The ComboBox2 branch
        ' looks up its section by the combo's own text instead.
        If acha_idioma(ComboBox1.Text, Nothing, 0) = "Conexão do Projeto" Then

            tpconec = acha_conexao("")
        Else
            tpconec = INIRead(sPath, acha_idioma(ComboBox1.Text, Nothing, 0), "tipo_stringODBC", "", False, False)
        End If

        tpconec2 = ""
        If acha_idioma(ComboBox2.Text, Nothing, 0) = "Conexão do Projeto" Then

            tpconec2 = acha_conexao("")
        Else
            tpconec2 = INIRead(sPath, ComboBox2.Text, "tipo_stringODBC", "", False, False)
        End If


        ' Every key goes into section projeto as nometabela plus a suffix, and selectg reads the
        ' same suffixes back. Connection names are stored as the acha_idioma result, and the
        ' connection strings come straight from textbox2 and textbox3.
        INIWrite(sPath, projeto, nometabela & "_nomedatasource", nometabela, False)
        INIWrite(sPath, projeto, nometabela & "_nomeconexao", coneca, False)


        INIWrite(sPath, projeto, nometabela & "_nomeconexaoweb", conecac, False)

        INIWrite(sPath, projeto, nometabela & "_conexaoweb", textbox3.Text, Not gravarsem)
        INIWrite(sPath, projeto, nometabela & "_conexao", re, Not gravarsem)

        INIWrite(sPath, projeto, nometabela & "_tpconexao", tpconec, False)
        INIWrite(sPath, projeto, nometabela & "_tpconexaoweb", tpconec2, False)


        emails = ""
        x5 = ""


        Dim y1 As Object()
        y1 = Split(snull(combobox3.EditValue, ""), ",")

        Dim count As Integer = combobox3.Properties.Items.Count
        Dim i As Integer
        For i = 0 To UBound(y1)
            If Trim(emails) <> "" Then emails = emails & ","
            emails = emails & Trim(y1(i))

        Next

        Dim etls As String
        Dim y2 As Object()
        etls = ""

        Dim x6 As String
        x6 = ""

        ' Same normalisation as the e-mail list, applied to the checked ETL items.
        y2 = Split(snull(ComboBox4.EditValue, ""), ",")

        Dim count2 As Integer = ComboBox4.Properties.Items.Count
        Dim i2 As Integer
        For i2 = 0 To UBound(y2)
            If Trim(etls) <> "" Then etls = etls & ","
            etls = etls & Trim(y2(i2))

        Next

        INIWrite(sPath, projeto, nometabela & "_emailalerta", emails, False)
        INIWrite(sPath, projeto, nometabela & "_etls", etls, False)
        ' Check states are written as Boolean values, and selectg reads them back with CBool.
        INIWrite(sPath, projeto, nometabela & "_etl", etl.Checked, False)

        INIWrite(sPath, projeto, nometabela & "_manteretl", manter_etl.Checked, False)
        INIWrite(sPath, projeto, nometabela & "_query_deletar", query_deletar.Text, False)
        INIWrite(sPath, projeto, nometabela & "_ingles", TextBox8.Text, False)
        INIWrite(sPath, projeto, nometabela & "_camposdata", TextBox9.Text, False)
        INIWrite(sPath, projeto, nometabela & "_oracle", CheckBox7.Checked, False)
        INIWrite(sPath, projeto, nometabela & "_cemacem", cemacem.Checked, False)
        INIWrite(sPath, projeto, nometabela & "_txtetl", CheckBox6.Checked, False)
        INIWrite(sPath, projeto, nometabela & "_conexao_etl", conexao_etl.Text, False)
        INIWrite(sPath, projeto, nometabela & "_tabela_etl", tabela_etl.Text, False)
        INIWrite(sPath, projeto, nometabela & "_alerta", CheckBox3.Checked, False)
        INIWrite(sPath, projeto, nometabela & "_enviaralerta", enviarnotificacao.Checked, False)
        INIWrite(sPath, projeto, nometabela & "_som", CheckBox4.Checked, False)
        ' The sound file is a project-level key with no datasource prefix, so every datasource in
        ' the project shares one value.
        INIWrite(sPath, projeto, "wav", wav.Text, False)

        Dim varquivo_etl As String
        Dim varquivo_filtros As String

        varquivo_etl = pastaprojeto & "\datasources\" + pasta + "\" & nometabela + "_valores.ini"
        varquivo_filtros = pastaprojeto & "\datasources\" + pasta + "\" & nometabela + "_dimension.ini"
        ToolStripTextBox1.Text = "Datasource salvo."
        ' Reached only after all files and keys are written.
        salvoOk = True


    End Sub

    ''' <summary>
    ''' Fills textbox2 for ComboBox1 and textbox3 for ComboBox2, overwriting whatever was typed
    ''' there. For "Conexão do Projeto" it reads the project's stringODBC key; for any other
    ''' connection it reads nome_stringODBC from that connection's section. A blank result repeats
    ''' the same lookup in the spathg file.
    ''' </summary>
    Sub altera_conexao()
        If acha_idioma(ComboBox1.Text, Nothing, 0) = "Conexão do Projeto" Then

            textbox2.Text = INIRead(sPath, projeto, "stringODBC", "", False, False)
        Else
            textbox2.Text = INIRead(sPath, acha_idioma(ComboBox1.Text, Nothing, 0), "nome_stringODBC", "", False, False)
        End If
        If Trim(textbox2.Text) = "" Then
            If acha_idioma(ComboBox1.Text, Nothing, 0) = "Conexão do Projeto" Then

                textbox2.Text = INIRead(spathg, projeto, "stringODBC", "", False, False)
            Else
                textbox2.Text = INIRead(spathg, acha_idioma(ComboBox1.Text, Nothing, 0), "nome_stringODBC", "", False, False)
            End If
        End If

        If acha_idioma(ComboBox2.Text, Nothing, 0) = "Conexão do Projeto" Then

            textbox3.Text = INIRead(sPath, projeto, "stringODBC", "", False, False)
        Else
            textbox3.Text = INIRead(sPath, ComboBox2.Text, "nome_stringODBC", "", False, False)
        End If
        If Trim(textbox3.Text) = "" Then
            If acha_idioma(ComboBox2.Text, Nothing, 0) = "Conexão do Projeto" Then

                textbox3.Text = INIRead(spathg, projeto, "stringODBC", "", False, False)
            Else
                textbox3.Text = INIRead(spathg, ComboBox2.Text, "nome_stringODBC", "", False, False)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Choosing a datasource returns to the first tab and reloads every control from disk; isedit
    ''' is set unless the form's Tag is "dashb".
    ''' </summary>
    Private Sub textbox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles textbox1.SelectedIndexChanged
        XtraTabControl1.SelectedTabPageIndex = 0
        selectg()
        If Trim(Me.Tag) <> "dashb" Then
            isedit = True

        End If

    End Sub


    ''' <summary>
    ''' Does the reverse of salvar: it loads the three query files and the datasource's INI keys
    ''' into the controls. It stops at once when no name is given, leaving every control unchanged.
    ''' </summary>
    Sub selectg()
        If Trim(textbox1.Text) = "" Then Exit Sub

        Dim nometabela As String
        nometabela = textbox1.Text

        Dim coneca As String
        Dim conecac As String
        Dim alertas As String
        Dim etls As String
        Dim tpconec As String
        Dim tpconec2 As String
        coneca = ""
        conecac = ""
        tpconec = ""
        tpconec2 = ""
        alertas = ""
        etls = ""

        Dim texto As String
        texto = ""
        Dim tabpg As String = "Tabpage" + Trim(form1.TabControl1.SelectedTabPageIndex + 1)
        Try

            Dim vtabn As Integer
            vtabn = Trim(acha_tabn(tabp.Text))
            If vtabn > 0 Then
                tabpg = "Tabpage" + Trim(vtabn)

            End If


        Catch ex As Exception

        End Try

        Dim varquivo As String
        ' The main query is looked up in the project folder first, then directly under
        ' datasources.
        varquivo = pastaprojeto & "\datasources\" & projeto & "\" & nometabela & ".memo"

        If Not File.Exists(varquivo) Then

            varquivo = pastaprojeto & "\datasources\" & nometabela & ".memo"

        End If

        If System.IO.File.Exists(varquivo) Then

            ' Blank lines are dropped and the remaining lines are joined with a space and CrLf, so
            ' the lines "a", "" and "b" become "a " + CrLf + "b". The joined text always goes
            ' through decifrar, whatever the current scriptografado setting is.
            Dim oRead As System.IO.StreamReader = New System.IO.StreamReader(varquivo)
            Do While oRead.Peek() <> -1
                Dim Linha As String
                Linha = oRead.ReadLine

                If Trim(Linha) <> "" Then
                    If Trim(texto) <> "" Then
                        texto = texto & " " & vbCrLf
                    End If
                    texto = texto & Linha
                End If

            Loop
            oRead.Close()
            textbox5.Text = decifrar(texto)

        Else
            textbox5.Text = ""


        End If

        ' Cleared first, so a missing file leaves it empty instead of keeping the text of the
        ' previously loaded datasource.
        MemoEdit2.Text = ""
        varquivo = pastaprojeto & "\datasources\" & projeto & "\" & nometabela & "_queryetl.memo"
        If System.IO.File.Exists(varquivo) Then

            Dim oRead2 As System.IO.StreamReader = New System.IO.StreamReader(varquivo)
            texto = ""
            Do While oRead2.Peek() <> -1
                Dim Linha As String
                Linha = oRead2.ReadLine

                If Trim(Linha) <> "" Then
                    If Trim(texto) <> "" Then
                        texto = texto & " " & vbCrLf
                    End If
                    texto = texto & Linha
                End If

            Loop
            oRead2.Close()
            MemoEdit2.Text = decifrar(texto)

        End If


        varquivo = pastaprojeto & "\datasources\" & projeto & "\" & nometabela & "_etl.memo"
        If System.IO.File.Exists(varquivo) Then

            Dim oRead3 As System.IO.StreamReader = New System.IO.StreamReader(varquivo)
            texto = ""
            Do While oRead3.Peek() <> -1
                Dim Linha As String
                Linha = oRead3.ReadLine

                If Trim(Linha) <> "" Then
                    If Trim(texto) <> "" Then
                        texto = texto & " " & vbCrLf
                    End If
                    texto = texto & Linha
                End If

            Loop

            oRead3.Close()

            TextBox6.Text = decifrar(texto)

        Else

            ' When no _etl.memo exists, TextBox6 is filled by recria_query instead of being
            ' cleared.
            recria_query()
        End If


        Dim str1 As String
        ' Connection keys are read from section projeto in sPath first; when the result is blank,
        ' the section named after this form in vpathf(0) is tried.
        str1 = decifrar(INIRead(sPath, projeto, nometabela & "_conexao", String.Empty, False, False))
        If Trim(str1) = "" Then
            str1 = decifrar(INIRead(vpathf(0), Me.Name, nometabela & "_conexao", String.Empty, False, False))
        End If

        ' Each stored flag is parsed with CBool; a missing key gives "False", except cemacem,
        ' which defaults to "True" and so comes up checked.
        etl.Checked = CBool(INIRead(sPath, projeto, nometabela & "_etl", "False", False, False))
        manter_etl.Checked = CBool(INIRead(sPath, projeto, nometabela & "_manteretl", "False", False, False))
        TextBox8.Text = INIRead(sPath, projeto, nometabela & "_ingles")
        query_deletar.Text = INIRead(sPath, projeto, nometabela & "_query_deletar")
        TextBox9.Text = INIRead(sPath, projeto, nometabela & "_camposdata")
        CheckBox7.Checked = CBool(INIRead(sPath, projeto, nometabela & "_oracle", "False", False, False))
        cemacem.Checked = CBool(INIRead(sPath, projeto, nometabela & "_cemacem", "True", False, False))
        CheckBox6.Checked = CBool(INIRead(sPath, projeto, nometabela & "_txtetl", "False", False, False))
        conexao_etl.Text = INIRead(sPath, projeto, nometabela & "_conexao_etl", "", False, False)
        tabela_etl.Text = INIRead(sPath, projeto, nometabela & "_tabela_etl", "", False, False)
        CheckBox3.Checked = CBool(INIRead(sPath, projeto, nometabela & "_alerta", "False", False, False))
        enviarnotificacao.Checked = CBool(INIRead(sPath, projeto, nometabela & "_enviaralerta", "False", False, False))
        CheckBox4.Checked = CBool(INIRead(sPath, projeto, nometabela & "_som", "False", False, False))
        wav.Text = INIRead(sPath, projeto, "wav", "", False, False)

        ' Every item is unchecked first, so an empty saved list does not leave the checks of the
        ' previous datasource in place.
        Dim count As Object = combobox3.Properties.Items.Count
        Dim i As Integer
        For i = 0 To count - 1
            combobox3.Properties.Items(i).CheckState = CheckState.Unchecked
        Next

        alertas = Trim(INIRead(sPath, projeto, nometabela & "_emailalerta", "", False, False))

        If Trim(alertas) <> "" Then
            ' The saved value is applied with "," as the separator, as salvar joins this key.
            combobox3.Properties.SeparatorChar = ","c
            combobox3.SetEditValue(Trim(alertas))

        End If

        Dim count2 As Object = ComboBox4.Properties.Items.Count
        Dim i2 As Integer
        For i2 = 0 To count2 - 1
            ComboBox4.Properties.Items(i2).CheckState = CheckState.Unchecked
        Next


        etls = Trim(INIRead(sPath, projeto, nometabela & "_etls", "", False, False))

        If Trim(etls) <> "" Then
            ComboBox4.Properties.SeparatorChar = ","c
            ComboBox4.SetEditValue(Trim(etls))

        End If

        Dim str2 As String
        str2 = decifrar(INIRead(sPath, projeto, nometabela & "_conexaoweb", String.Empty, False, False))
        If Trim(str2) = "" Then
            str2 = decifrar(INIRead(vpathf(0), Me.Name, nometabela & "_conexaoweb", String.Empty, False, False))
        End If
        tpconec2 = INIRead(sPath, projeto, nometabela & "_tpconexao", String.Empty, False, False)
        If Trim(tpconec2) = "" Then
            tpconec2 = INIRead(vpathf(0), Me.Name, nometabela & "_tpconexao", String.Empty, False, False)
        End If

        Dim str3 As String
        Dim str4 As String


        str3 = decifrar(INIRead(sPath, projeto, nometabela & "_nomeconexao", String.Empty, False, False))

        If Trim(str3) = "" Then
            str3 = decifrar(INIRead(vpathf(0), Me.Name, nometabela & "_nomeconexao", String.Empty, False, False))
        End If

        str4 = decifrar(INIRead(sPath, projeto, nometabela & "_nomeconexaoweb", String.Empty, False, False))
        If Trim(str4) = "" Then
            str4 = decifrar(INIRead(vpathf(0), Me.Name, nometabela & "_nomeconexaoweb", String.Empty, False, False))
        End If
        ' A blank saved connection name selects the translated "Conexão do Projeto" entry.
        If Trim(str3) = "" Then
            ComboBox1.Text = acha_idioma("Conexão do Projeto", Nothing, 0)
        Else
            ComboBox1.Text = acha_idioma(str3, Nothing, 0)
        End If

        If Trim(str4) = "" Then
            ComboBox2.Text = acha_idioma("Conexão do Projeto", Nothing, 0)
        Else
            ComboBox2.Text = acha_idioma(str4, Nothing, 0)
        End If
        ' Only the "LinhaDoTempo" datasource gets a default query, and only when no query file
        ' supplied one.
        If textbox1.Text = "LinhaDoTempo" And Trim(textbox5.Text) = "" Then
            textbox5.Text = "Select ID, datainicial, datafinal, idRecurso, apontamento, corlabel, percentual, localizacao, descricao from Agendamento"


        End If


    End Sub
    ''' <summary>
    ''' Changing either connection combo refreshes both connection-string boxes.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        altera_conexao()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        altera_conexao()
    End Sub


    ''' <summary>
    ''' The quote warning shown here appears again inside salvar. A blank name stops the save before
    ''' any validation or writing happens.
    ''' </summary>
    Private Sub SalvarESairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarESairToolStripMenuItem.Click
        If textbox5.Text.Contains("""") = True Then

            MsgBox("Atenção, aspas duplas podem causar má funcionamento!")


        End If
        If Trim(textbox1.Text) = "" Then
            MsgBox("Nome do datasource requerido!")
            textbox1.Focus()
            Exit Sub
        End If

        salvar()
        If Not salvoOk Then Exit Sub

        ' The form closes only when salvar got past its validation messages.
        Me.Tag = "novo"
        ' Tag "novo" is set just before closing, after a successful save.
        Me.Close()


    End Sub

    ''' <summary>
    ''' Same checks as Salvar e Sair, but the form stays open whatever the result of salvar.
    ''' </summary>
    Private Sub SalvarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem1.Click

        If textbox5.Text.Contains("""") = True Then

            MsgBox("Atenção, aspas duplas podem causar má funcionamento!")


        End If
        If Trim(textbox1.Text) = "" Then
            MsgBox("Nome do datasource requerido!")
            textbox1.Focus()
            Exit Sub
        End If

        salvar()
    End Sub

    Private Sub NovoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles NovoToolStripMenuItem1.Click
        novo()
    End Sub

    Private Sub CancelarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CancelarToolStripMenuItem1.Click

        If textbox5.Text.Contains("""") = True Then

            MsgBox("Atenção, aspas duplas podem causar má funcionamento!")


        End If
        ' Cancelling writes nothing; the name is cleared before the form closes.
        textbox1.Text = ""
        Me.Close()

    End Sub


End Class
