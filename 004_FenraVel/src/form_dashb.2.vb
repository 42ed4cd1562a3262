Imports System.Data.OleDb
Imports System.IO
Imports System.Data.SqlClient
Imports Devart.Data.Universal
Imports Microsoft.Win32
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraEditors.Repository


Partial Public Class form_dashb
    Inherits Form

    ''' <summary>
    ''' Set False when salvar starts and True only on its last line, so any early Exit Sub or
    ''' exception leaves it False; SalvarESair checks it to decide whether to close.
    ''' </summary>
    Private salvoOk As Boolean

    ''' <summary>
    ''' Checks the filter and query text, writes four memo files named after textbox1, then writes
    ''' the connection and option keys to the project section; any check that fails exits before
    ''' anything is written.
    ''' </summary>
    Public Sub salvar()
        salvoOk = False


        Trim(textbox5.Text)

        ' The delete filter is optional; when present it must begin with the five characters
        ' "where" (case-folded), so " where x" with a leading space is rejected, and it may not
        ' contain "delete" or "insert" anywhere, even inside a longer word such as a column name.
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
        ' Both query boxes are refused if they contain "--"; a double quote only raises a warning
        ' and the save goes on.
        If textbox5.Text.Contains("--") Then
            MsgBox("Comentários não permitidos!")
            textbox5.Focus()

            Exit Sub
        End If
        If textbox5t.Text.Contains("--") Then
            MsgBox("Comentários não permitidos!")
            textbox5t.Focus()

            Exit Sub
        End If

        If textbox5.Text.Contains("""") Then
            MsgBox("Atenção, aspas duplas podem causar má funcionamento!")
        End If
        If textbox5t.Text.Contains("""") Then
            MsgBox("Atenção, aspas duplas podem causar má funcionamento!")
        End If

        ' Only a trimmed value of exactly "True" turns on cifrar for the memo contents; script is
        ' a String, so 1 and 0 are stored as "1" and "0" and the comparisons with 1 rely on
        ' implicit conversion.
        Dim script As String = Trim(INIRead(sPath, projeto, "scriptografado", "False"))
        If script = "True" Then
            script = 1
        Else
            script = 0
        End If

        Dim dss As String = textbox1.Text
        Dim tag1 As String = "Tabpage" & Trim(CStr(nform.TabControl1.SelectedTabPageIndex + 1))

        ' If acha_tabn's result can't be converted to Integer, the exception is swallowed and tag1
        ' keeps the value taken from the selected tab index.
        Try
            Dim vtabn As Integer = Trim(acha_tabn(tabp.Text))
            If vtabn > 0 Then
                tag1 = "Tabpage" & Trim(CStr(vtabn))
            End If
        Catch ex As Exception

        End Try

        Dim pastads = pastaprojeto & "\datasources\" & projeto



        ' The folder is created first because StreamWriter cannot create missing directories and
        ' would throw.
        If Not Directory.Exists(pastads) Then Directory.CreateDirectory(pastads)


        ' Each writer overwrites its file; the names are datasource + ".memo" (main query),
        ' "t.memo" (textbox5t), "_queryetl.memo" and "_etl.memo", and selectg reads the same four
        ' names back.
        Dim arquivo As String
        arquivo = pastaprojeto & "\datasources\" & projeto & "\" & dss & ".memo"
        Dim rls As New IO.StreamWriter(arquivo, False)
        If script = 1 Then
            rls.WriteLine(cifrar(Trim(textbox5.Text)))
        Else
            rls.WriteLine(Trim(textbox5.Text))
        End If

        rls.Close()

        arquivo = pastaprojeto & "\datasources\" & projeto & "\" & dss & "t.memo"
        Dim rls1 As New IO.StreamWriter(arquivo, False)
        If script = 1 Then
            rls1.WriteLine(cifrar(Trim(textbox5t.Text)))
        Else
            rls1.WriteLine(Trim(textbox5t.Text))
        End If
        rls1.Close()

        arquivo = pastaprojeto & "\datasources\" & projeto & "\" & dss & "_queryetl.memo"
        Dim rls2 As New IO.StreamWriter(arquivo, False)
        If script = 1 Then
            rls2.WriteLine(cifrar(Trim(MemoEdit2.Text)))
        Else
            rls2.WriteLine(Trim(MemoEdit2.Text))
        End If
        rls2.Close()

        arquivo = pastaprojeto & "\datasources\" & projeto & "\" & dss & "_etl.memo"
        Dim rls3 As New IO.StreamWriter(arquivo)
        If script = 1 Then
            rls3.WriteLine(cifrar(Trim(TextBox6.Text)))
        Else
            rls3.WriteLine(Trim(TextBox6.Text))
        End If
        rls3.Close()


        Dim strings As String
        strings = textbox2.Text

        Dim gsem As Boolean
        ' gsem gets the project's "gravarsem" string converted to Boolean; its negation is passed
        ' as an extra argument only to the two connection-string writes below.
        gsem = (INIRead(sPath, projeto, "gravarsem", "False"))
        Dim NomeConexao = acha_idioma(ComboBox1.Text, Nothing)
        Dim NomeConexaoWeb = acha_idioma(ComboBox2.Text, Nothing)
        Dim tpc As String
        tpc = ""
        ' For the project connection the type comes from acha_conexao(""); otherwise it is read
        ' from the named connection's own section as "tipo_stringODBC".
        If acha_idioma(ComboBox1.Text, Nothing) = "Conexão do Projeto" Then
            tpc = acha_conexao("")
        Else


            tpc = (INIRead(sPath, (acha_idioma(ComboBox1.Text, Nothing)), "tipo_stringODBC", ""))
        End If
        Dim tpcw As String
        tpcw = ""
        If acha_idioma(ComboBox2.Text, Nothing) = "Conexão do Projeto" Then
            tpcw = acha_conexao("")
        Else

            tpcw = (INIRead(sPath, (ComboBox2.Text), "tipo_stringODBC", ""))
        End If


        ' All keys carry the datasource name as a prefix so several datasources share one project
        ' section, e.g. dss "vendas" gives "vendas_conexao" and "vendas_tpconexao".
        INIWrite(sPath, projeto, dss & "_nomedatasource", dss)
        INIWrite(sPath, projeto, dss & "_nomeconexao", NomeConexao)
        INIWrite(sPath, projeto, dss & "_nomeconexaoweb", NomeConexaoWeb)
        INIWrite(sPath, projeto, dss & "_conexaoweb", textbox3.Text, Not gsem)
        INIWrite(sPath, projeto, dss & "_conexao", strings, Not gsem)
        INIWrite(sPath, projeto, dss & "_tpconexao", tpc)
        INIWrite(sPath, projeto, dss & "_tpconexaoweb", tpcw)

        Dim emails As String = ""
        Dim etls As String = ""


        ' The checked-list value is split on commas, trimmed and joined again, e.g. "a@x, b@y"
        ' becomes "a@x,b@y"; an empty first piece adds no leading comma because the separator is
        ' added only after non-blank text.
        Dim strarray() = Split(snull(combobox3.EditValue), ",")
        Dim cont = combobox3.Properties.Items.Count
        For j = 0 To UBound(strarray)

            If Trim(emails) <> "" Then
                emails = emails & ","
            End If
            emails = emails & Trim(strarray(j))
        Next

        ' Same normalisation for the chosen ETL list.
        strarray = Split(snull(ComboBox4.EditValue), ",")
        cont = ComboBox4.Properties.Items.Count
        For j = 0 To UBound(strarray)

            If Trim(etls) <> "" Then
                etls = etls & ","
            End If
            etls = etls & Trim(strarray(j))
        Next

        INIWrite(sPath, projeto, dss & "_emailalerta", emails)
        INIWrite(sPath, projeto, dss & "_etls", etls)
        ' Booleans are written as they are; selectg reads them back with "False" defaults (cemacem
        ' defaults to "True") and assigns the string straight to Checked.
        INIWrite(sPath, projeto, dss & "_modooffline", offline.Checked)
        INIWrite(sPath, projeto, dss & "_etl", etl.Checked)
        INIWrite(sPath, projeto, dss & "_etlunico", etlunico.Checked)
        INIWrite(sPath, projeto, dss & "_manteretl", manter_etl.Checked)

        INIWrite(sPath, projeto, dss & "_query_deletar", query_deletar.Text)

        INIWrite(sPath, projeto, dss & "_ingles", TextBox8.Text)
        INIWrite(sPath, projeto, dss & "_camposdata", TextBox9.Text)
        INIWrite(sPath, projeto, dss & "_oracle", CheckBox7.Checked)
        INIWrite(sPath, projeto, dss & "_cemacem", cemacem.Checked)
        INIWrite(sPath, projeto, dss & "_txtetl", CheckBox6.Checked)
        INIWrite(sPath, projeto, dss & "_conexao_etl", conexao_etl.Text)
        INIWrite(sPath, projeto, dss & "_tabela_etl", tabela_etl.Text)
        INIWrite(sPath, projeto, dss & "_alerta", CheckBox3.Checked)
        INIWrite(sPath, projeto, dss & "_enviaralerta", enviarnotificacao.Checked)
        INIWrite(sPath, projeto, dss & "_som", CheckBox4.Checked)
        ' wav is stored under a project-wide key without the datasource prefix, so every
        ' datasource in the project shares one sound file setting.
        INIWrite(sPath, projeto, "wav", wav.Text)

        Dim vpath: vpath = pastaprojeto & "\datasources\" & pasta & "\" & dss & "_valores.ini"

        Dim vpathd = pastaprojeto & "\datasources\" & pasta & "\" & dss & "_dimension.ini"

        ' Reached only when every check passed and every write returned, which is why salvoOk is
        ' set here.
        ToolStripTextBox1.Text = "Datasource salvo."
        salvoOk = True

    End Sub

    ''' <summary>
    ''' Fills textbox2 and textbox3 with the connection strings for the connections chosen in
    ''' ComboBox1 and ComboBox2, reading sPath first and falling back to spathg when the result is
    ''' blank.
    ''' </summary>
    Public Sub altera_conexao()
        If acha_idioma(ComboBox1.Text, Nothing) = "Conexão do Projeto" Then
            ' The project connection is read from the project section's "stringODBC"; a named
            ' connection is read from its own section's "nome_stringODBC".
            textbox2.Text = (INIRead(sPath, projeto, "stringODBC", ""))
        Else


            textbox2.Text = (INIRead(sPath, (acha_idioma(ComboBox1.Text, Nothing)), "nome_stringODBC", ""))

        End If
        If Trim(textbox2.Text) = "" Then
            If acha_idioma(ComboBox1.Text, Nothing) = "Conexão do Projeto" Then
                textbox2.Text = (INIRead(spathg, projeto, "stringODBC", ""))
            Else


                textbox2.Text = (INIRead(spathg, (acha_idioma(ComboBox1.Text, Nothing)), "nome_stringODBC", ""))

            End If
        End If


        ' Unlike ComboBox1, the named case for ComboBox2 uses the combo's raw text as the section
        ' name, not the acha_idioma result.
        If acha_idioma(ComboBox2.Text, Nothing) = "Conexão do Projeto" Then
            textbox3.Text = (INIRead(sPath, projeto, "stringODBC", ""))
        Else


            textbox3.Text = (INIRead(sPath, (ComboBox2.Text), "nome_stringODBC", ""))

        End If
        If Trim(textbox3.Text) = "" Then
            If acha_idioma(ComboBox2.Text, Nothing) = "Conexão do Projeto" Then
                textbox3.Text = (INIRead(spathg, projeto, "stringODBC", ""))
            Else

                textbox3.Text = (INIRead(spathg, (ComboBox2.Text), "nome_stringODBC", ""))

            End If

        End If


    End Sub

    ''' <summary>
    ''' Changing the datasource reloads everything via selectg and returns to the first tab; isedit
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
    ''' Loads the datasource named in textbox1 into the editor: the four memo files, the option keys
    ''' and the connection names, each key read from the project section first and from section
    ''' Me.Name of vpathf(0) when blank.
    ''' </summary>
    Public Sub selectg()

        Dim desk As String
        Dim deskw As String
        Dim deskwi As String
        Dim y As String
        Dim z As String
        Dim enviaraalerta As String

        ' With no name, nothing is loaded and the controls keep their previous contents.
        If Trim(textbox1.Text) = "" Then Exit Sub
        Dim ss = textbox1.Text

        Dim tag1 As String = "Tabpage" & Trim(CStr(nform.TabControl1.SelectedTabPageIndex + 1))
        Dim tag2 As String
        Try
            Dim vtabn As Integer = Trim(acha_tabn(tabp.Text))
            If vtabn > 0 Then
                tag2 = "Tabpage" & Trim(CStr(vtabn))
            End If
        Catch ex As Exception

        End Try


        ' The per-project folder is tried first, then the datasources folder directly.
        Dim arquivo = pastaprojeto & "\datasources\" & projeto & "\" & ss & ".memo"
        If Not File.Exists(arquivo) Then
            arquivo = pastaprojeto & "\datasources\" & ss & ".memo"
        End If
        If File.Exists(arquivo) Then
            Dim str As String
            Dim Lines As String
            str = ""
            Dim Sr As StreamReader = New StreamReader(arquivo)
            ' Blank lines are dropped and the rest are joined with " " plus CRLF, e.g. "select a",
            ' "", "from t" become "select a \r\nfrom t"; the joined text then always goes through
            ' decifrar, whatever the scriptografado setting.
            Do While Sr.Peek() <> -1
                Lines = Sr.ReadLine()
                If Trim(Lines) <> "" Then
                    If Trim(str) <> "" Then str = str & " " & vbCrLf
                    str = str & Lines
                End If
            Loop
            Sr.Close()
            textbox5.Text = decifrar(str)


        Else
            textbox5.Text = ""

        End If


        arquivo = pastaprojeto & "\datasources\" & projeto & "\" & ss & "t.memo"
        If Not File.Exists(arquivo) Then
            arquivo = pastaprojeto & "\datasources\" & ss & "t.memo"
        End If
        If File.Exists(arquivo) Then
            Dim str As String
            Dim Lines As String
            str = ""
            Dim Sr As StreamReader = New StreamReader(arquivo)
            Do While Sr.Peek() <> -1
                Lines = Sr.ReadLine()
                If Trim(Lines) <> "" Then
                    If Trim(str) <> "" Then str = str & " " & vbCrLf
                    str = str & Lines
                End If
            Loop
            Sr.Close()
            textbox5t.Text = decifrar(str)
        Else
            textbox5t.Text = ""
        End If
        ' Cleared first so a missing _queryetl file leaves the box empty rather than showing the
        ' previous datasource's text.
        MemoEdit2.Text = ""
        arquivo = pastaprojeto & "\datasources\" & projeto & "\" & ss & "_queryetl.memo"

        If File.Exists(arquivo) Then
            Dim str As String
            Dim Lines As String
            Dim Sr As StreamReader = New StreamReader(arquivo)
            str = ""
            Do While Sr.Peek() <> -1
                Lines = Sr.ReadLine()
                If Trim(Lines) <> "" Then
                    If Trim(str) <> "" Then str = str & " " & vbCrLf
                    str = str & Lines
                End If
            Loop
            Sr.Close()
            MemoEdit2.Text = decifrar(str)
        End If


        arquivo = pastaprojeto & "\datasources\" & projeto & "\" & ss & "_etl.memo"

        If File.Exists(arquivo) Then
            Dim str As String
            Dim Lines As String
            Dim Sr As StreamReader = New StreamReader(arquivo)
            str = ""
            Do While Sr.Peek() <> -1
                Lines = Sr.ReadLine()
                If Trim(Lines) <> "" Then
                    If Trim(str) <> "" Then str = str & " " & vbCrLf
                    str = str & Lines
                End If
            Loop
            Sr.Close()
            TextBox6.Text = decifrar(str)
        Else
            ' When there is no _etl file, recria_query is called instead of clearing TextBox6.
            recria_query()
        End If

        ' Connection string and connection names go through decifrar; the type key on 429 is read
        ' without it.
        desk = decifrar(INIRead(sPath, projeto, ss & "_conexao", String.Empty))


        If Trim(desk) = "" Then
            desk = decifrar(INIRead(vpathf(0), Me.Name, ss & "_conexao", String.Empty))
        End If

        offline.Checked = INIRead(sPath, projeto, ss & "_modooffline", "False")
        etl.Checked = INIRead(sPath, projeto, ss & "_etl", "False")
        etlunico.Checked = INIRead(sPath, projeto, ss & "_etlunico", "False")
        manter_etl.Checked = INIRead(sPath, projeto, ss & "_manteretl", "False")
        TextBox8.Text = INIRead(sPath, projeto, ss & "_ingles")
        query_deletar.Text = INIRead(sPath, projeto, ss & "_query_deletar")

        TextBox9.Text = INIRead(sPath, projeto, ss & "_camposdata")
        CheckBox7.Checked = INIRead(sPath, projeto, ss & "_oracle", "False")
        cemacem.Checked = INIRead(sPath, projeto, ss & "_cemacem", "True")
        CheckBox6.Checked = INIRead(sPath, projeto, ss & "_txtetl", "False")
        conexao_etl.Text = INIRead(sPath, projeto, ss & "_conexao_etl", "")
        tabela_etl.Text = INIRead(sPath, projeto, ss & "_tabela_etl", "")
        CheckBox3.Checked = INIRead(sPath, projeto, ss & "_alerta", "False")
        enviarnotificacao.Checked = INIRead(sPath, projeto, ss & "_enviaralerta", "False")
        CheckBox4.Checked = INIRead(sPath, projeto, ss & "_som", "False")
        wav.Text = INIRead(sPath, projeto, "wav", "")
        ' Every item is unchecked before the saved list is applied, otherwise checks left by the
        ' previously loaded datasource would stay set.
        For ii = 0 To combobox3.Properties.Items.Count - 1
            combobox3.Properties.Items(ii).CheckState = CheckState.Unchecked
        Next ii
        enviaraalerta = Trim(INIRead(sPath, projeto, ss & "_emailalerta", ""))
        If Trim(enviaraalerta) <> "" Then
            ' The separator is set to a comma to match the comma-joined format salvar writes.
            combobox3.Properties.SeparatorChar = CChar(",")
            combobox3.SetEditValue(Trim(enviaraalerta))
        End If
        For ii = 0 To ComboBox4.Properties.Items.Count - 1
            ComboBox4.Properties.Items(ii).CheckState = CheckState.Unchecked
        Next ii
        enviaraalerta = Trim(INIRead(sPath, projeto, ss & "_etls", ""))
        If Trim(enviaraalerta) <> "" Then
            ComboBox4.Properties.SeparatorChar = CChar(",")
            ComboBox4.SetEditValue(Trim(enviaraalerta))
        End If


        deskw = decifrar(INIRead(sPath, projeto, ss & "_conexaoweb", String.Empty))
        If Trim(deskw) = "" Then
            deskw = decifrar(INIRead(vpathf(0), Me.Name, ss & "_conexaoweb", String.Empty))
        End If
        deskwi = INIRead(sPath, projeto, ss & "_tpconexao", String.Empty)
        If Trim(deskwi) = "" Then
            deskwi = INIRead(vpathf(0), Me.Name, ss & "_tpconexao", String.Empty)
        End If
        z = decifrar(INIRead(sPath, projeto, ss & "_nomeconexao", String.Empty))
        If Trim(z) = "" Then
            z = decifrar(INIRead(vpathf(0), Me.Name, ss & "_nomeconexao", String.Empty))
        End If
        y = decifrar(INIRead(sPath, projeto, ss & "_nomeconexaoweb", String.Empty))
        If Trim(y) = "" Then
            y = decifrar(INIRead(vpathf(0), Me.Name, ss & "_nomeconexaoweb", String.Empty))
        End If

        ' A datasource with no saved connection name shows the localised "Conexão do Projeto"
        ' entry.
        If Trim(z) = "" Then
            ComboBox1.Text = acha_idioma("Conexão do Projeto", Nothing)
        Else
            ComboBox1.Text = acha_idioma(z, Nothing)
        End If

        If Trim(y) = "" Then
            ComboBox2.Text = acha_idioma("Conexão do Projeto", Nothing)
        Else
            ComboBox2.Text = acha_idioma(y, Nothing)
        End If
        ' For the datasource named "LinhaDoTempo" with no stored query, a default select over
        ' Agendamento is filled in.
        If textbox1.Text = "LinhaDoTempo" And Trim(textbox5.Text) = "" Then
            textbox5.Text = "Select ID, datainicial, datafinal, idRecurso, apontamento, corlabel, percentual, localizacao, descricao from Agendamento"
        End If

    End Sub



    ''' <summary>
    ''' Picking another connection reloads the matching connection string into its text box.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        altera_conexao()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        altera_conexao()
    End Sub

    ''' <summary>
    ''' Needs a datasource name, then saves; the form closes with Tag "novo" only if salvar reached
    ''' its end.
    ''' </summary>
    Private Sub SalvarESairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarESairToolStripMenuItem.Click

        If textbox5.Text.Contains("""") Then
            MsgBox("Atenção, aspas duplas podem causar má funcionamento!")
        End If

        If Trim(textbox1.Text) = "" Then
            MsgBox("Nome do datasource requerido!")
            textbox1.Focus()

            Exit Sub
        End If

        salvar()
        If Not salvoOk Then Exit Sub
        Me.Tag = "novo"

        Me.Close()
    End Sub


    Private Sub SalvarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem1.Click


        If textbox5.Text.Contains("""") Then
            MsgBox("Atenção, aspas duplas podem causar má funcionamento!")
        End If
        ' When CheckBox7 is checked, a blank TextBox9 blocks the save here.
        If CheckBox7.Checked Then
            If TextBox9.Text = "" Then
                MsgBox("Nome do(s) campo(s) de data requeridos qdo marcado para usar to_date!")
                TextBox9.Focus()
                Exit Sub
            End If
        End If


        If Trim(textbox1.Text) = "" Then
            MsgBox("Nome do datasource requerido!")
            textbox1.Focus()

            Exit Sub
        End If

        ' This save leaves the form open whether or not salvar succeeded.
        salvar()

    End Sub

    Private Sub NovoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles NovoToolStripMenuItem1.Click
        novo()

    End Sub

    ''' <summary>
    ''' Closes without calling salvar, emptying the datasource name first.
    ''' </summary>
    Private Sub CancelarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CancelarToolStripMenuItem1.Click
        If textbox5.Text.Contains("""") Then
            MsgBox("Atenção, aspas duplas podem causar má funcionamento!")

        End If


        Me.textbox1.Text = ""

        Me.Close()

    End Sub
End Class
