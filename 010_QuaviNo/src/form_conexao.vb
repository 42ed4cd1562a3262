' Manages a project's named data connections stored in INI files, and lets the user edit, test,
' save, clear and delete them. The path in spath and the path in spathg are scanned on load to
' list every section that holds a connection string. Selecting an entry runs changed(), which
' fills the fields from INI keys, and the Save menu writes them back with the matching key names.
' The emcarga flag keeps changed() from running while the list is being built. Passwords pass
' through cifrar on save and decifrar on load, so the two must stay paired.
Imports System.IO
Imports System.Text

Public Class form_conexao
    ''' <summary>
    ''' Evaluated once per form instance, so the project INI path stays fixed while the form is
    ''' open.
    ''' </summary>
    Dim spath = pconfig()
    ''' <summary>
    ''' Optional connection name to preselect, set by the caller before the form loads; Load clears
    ''' it after use so a later load falls back to the default.
    ''' </summary>
    Public oconex As String = ""
    ''' <summary>
    ''' True while Load fills ComboBox1, so selection events raised during filling do not reach
    ''' changed().
    ''' </summary>
    Dim emcarga As Boolean = False

    Private Sub form_conexao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = form1.Icon
        GroupControl3.Width = Me.Width
        manual_translate(Me, "projeto")
        tutorial(Me.MenuStrip1, "projeto")
        idioma(Me, "projeto")
        Me.Text = acha_idioma("Gerenciador de Conexões de Dados", Nothing, 0)
        TextBox3.Text = ""
        ' emcarga is raised here because adding and selecting items can fire
        ' ComboBox1.SelectedIndexChanged before the fields can be read.
        emcarga = True
        ComboBox1.Text = ""
        ComboBox1.Items.Clear()
        ' Index 0 is always the project connection, and achan falls back to index 0 when a name is
        ' not found.
        ComboBox1.Items.Add(acha_idioma("Conexão do Projeto", Nothing, 0))
        Dim linhas As String() = System.IO.File.ReadAllLines(spath, System.Text.Encoding.Default)
        For cl = 0 To UBound(linhas)
            Dim linha As String = linhas(cl)
            ' Any line containing the key marks its enclosing section as a connection, so each
            ' section is found through its connection-string key.
            If InStr(linha, "nome_stringODBC") > 0 Then
                Dim seca As String = ""
                Dim positionb As Integer = 0
                ' Walks upward to the nearest line with "]", taken to be the section header. If no
                ' earlier line has one, positionb stays 0 and the entry is skipped.
                For ca = cl - 1 To 0 Step -1
                    positionb = InStr(linhas(ca), "]")
                    If positionb > 0 Then
                        seca = linhas(ca)
                        Exit For
                    End If
                Next
                If positionb > 0 Then
                    ' Takes the text between the first character and the "]". For "[vendas]",
                    ' positionb is 8 and Mid(seca, 2, 6) gives "vendas".
                    Dim nomesec As String = Trim(Mid(seca, 2, positionb - 2))
                    ' The project connection is already listed at index 0, so a section that
                    ' translates to that label is not added again.
                    If Trim(acha_idioma(nomesec, Nothing, 0)) <> "Conexão do Projeto" Then
                        ComboBox1.Items.Add(nomesec)
                    End If
                End If
            End If
        Next
        ' Repeats the same scan over the file at spathg, so connections saved there are listed
        ' after the project-file ones.
        Dim linhasg As String() = System.IO.File.ReadAllLines(spathg, System.Text.Encoding.Default)
        For cl = 0 To UBound(linhasg)
            Dim linha As String = linhasg(cl)
            If InStr(linha, "nome_stringODBC") > 0 Then
                Dim seca As String = ""
                Dim positionb As Integer = 0
                For ca = cl - 1 To 0 Step -1
                    positionb = InStr(linhasg(ca), "]")
                    If positionb > 0 Then
                        seca = linhasg(ca)
                        Exit For
                    End If
                Next
                If positionb > 0 Then
                    Dim nomesec As String = Trim(Mid(seca, 2, positionb - 2))
                    If Trim(acha_idioma(nomesec, Nothing, 0)) <> "Conexão do Projeto" Then
                        ComboBox1.Items.Add(nomesec)
                    End If
                End If
            End If
        Next
        emcarga = False
        Dim indexcon As Integer = 0
        ' A caller-supplied name wins. Otherwise the lookup usually finds no match, and achan
        ' returns 0, which selects the project connection.
        If Trim(oconex) <> "" Then
            indexcon = achan(oconex)
            ComboBox1.SetSelected(indexcon, True)
            oconex = ""
        Else
            ComboBox1.Text = pconfig()
            indexcon = achan(ComboBox1.Text)
        End If
        ' Setting SelectedIndex raises SelectedIndexChanged, which already calls changed(). The
        ' explicit call below also covers the case where the index did not change.
        ComboBox1.SelectedIndex = indexcon
        changed()
        MenuStrip1.Visible = True
        sexemplos()
        Me.Top = 70
    End Sub


    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        ' Both checkbox states are persisted first, whatever the selected connection is. changed()
        ' reads them back from these same keys.
        INIWrite(spath, projeto, "dconexao", CheckBox27.Checked, False)
        INIWrite(spathg, "geral", "conexgeral", CheckBox1.Checked, False)
        ' Derives a companion INI next to the project file by dropping the last four characters.
        ' For example, "C:\p\proj.ini" becomes "C:\p\proj_conexao.ini".
        Dim spcon As String = Mid(spath, 1, Len(spath) - 4) + "_conexao.ini"
        INIWrite(spath, acha_idioma(ComboBox1.Text, Nothing, 0), "delimiter_csv", TextBox8.Text, False)
        ' InStr matches both "Conexão do Projeto" and "Conexão do Projeto Web". These are stored
        ' in the project section rather than in a section of their own.
        If InStr(acha_idioma(ComboBox1.Text, Nothing, 0), "Conexão do Projeto") > 0 Then
            ' The web variant uses the same keys with a "_web" suffix, which matches the suffix
            ' changed() appends when reading.
            If acha_idioma(ComboBox1.Text, Nothing, 0) = "Conexão do Projeto Web" Then
                INIWrite(spath, projeto, "stringODBC_web", TextBox3.Text, True)
                INIDelete(spath, acha_idioma(ComboBox1.Text, Nothing, 0), "nome_stringODBC_web")
                INIWrite(spath, acha_idioma(ComboBox1.Text, Nothing, 0), "tipo_stringODBC_web", ComboBox5.Text, True)
                ' With CheckBox27 checked, the connection string is mirrored into the companion
                ' file. Otherwise any earlier copy there is removed.
                If CheckBox27.Checked Then
                    INIWrite(spcon, projeto, "stringODBC_web", TextBox3.Text, True)
                Else
                    INIDelete(spcon, projeto, "stringODBC_web")
                End If
                INIWrite(spath, projeto, "token_json_web", TextBox7.Text, False)
                INIWrite(spath, projeto, "usuario_json_web", TextBox1.Text, False)
                ' The password is stored only in the form returned by cifrar, and changed()
                ' reverses it with decifrar.
                INIWrite(spath, projeto, "senha_json_web", cifrar(TextBox2.Text), False)
                INIWrite(spath, projeto, "separador_json_web", TextBox4.Text, False)
                INIWrite(spath, projeto, "decimais_json_web", TextBox5.Text, False)
                INIWrite(spath, projeto, "milhares_json_web", TextBox6.Text, False)
            Else
                INIWrite(spath, projeto, "stringODBC", TextBox3.Text, True)
                INIDelete(spath, acha_idioma(ComboBox1.Text, Nothing, 0), "nome_stringODBC")
                INIWrite(spath, acha_idioma(ComboBox1.Text, Nothing, 0), "tipo_stringODBC", ComboBox5.Text, True)
                If CheckBox27.Checked Then
                    INIWrite(spcon, projeto, "stringODBC", TextBox3.Text, True)
                Else
                    INIDelete(spcon, projeto, "stringODBC")
                End If
                INIWrite(spath, projeto, "token_json", TextBox7.Text, False)
                INIWrite(spath, projeto, "usuario_json", TextBox1.Text, False)
                INIWrite(spath, projeto, "senha_json", cifrar(TextBox2.Text), False)
                INIWrite(spath, projeto, "separador_json", TextBox4.Text, False)
                INIWrite(spath, projeto, "decimais_json", TextBox5.Text, False)
                INIWrite(spath, projeto, "milhares_json", TextBox6.Text, False)
            End If
            grava_tipobanco(ComboBox5.Text)
            ' CheckBox1 publishes the connection to the general file under "geral". Every driver
            ' flag is reset to False first, so at most one is left True.
            If CheckBox1.Checked Then
                INIWrite(spathg, "geral", "stringODBC", TextBox3.Text, True)
                INIWrite(spathg, acha_idioma(ComboBox1.Text, Nothing, 0), "nome_stringODBC", TextBox3.Text, True)
                INIWrite(spathg, acha_idioma(ComboBox1.Text, Nothing, 0), "tipo_stringODBC", ComboBox5.Text, False)
                INIWrite(spathg, "geral", "sqlclient", False, False)
                INIWrite(spathg, "geral", "mysqlclient", False, False)
                INIWrite(spathg, "geral", "oracleclient", False, False)
                INIWrite(spathg, "geral", "postgreclient", False, False)
                INIWrite(spathg, "geral", "firebirdclient", False, False)
                INIWrite(spathg, "geral", "Sybase", False, False)
                INIWrite(spathg, "geral", "advantageclient", False, False)
                INIWrite(spathg, "geral", "oledb", False, False)
                INIWrite(spathg, "geral", "odbc", False, False)
                INIWrite(spathg, "geral", "sqlite", False, False)
                ' Lowercased so that the ComboBox5 entries "SQL", "MySQL", "Postgre" and so on
                ' match. Types with no case here, such as "json" or "hive", leave every flag
                ' False.
                Dim tipox As String = LCase(ComboBox5.Text)
                Select Case tipox
                    Case "odbc"
                        INIWrite(spathg, "geral", "odbc", True, False)
                    Case "oledb"
                        INIWrite(spathg, "geral", "oledb", True, False)
                    Case "sql"
                        INIWrite(spathg, "geral", "sqlclient", True, False)
                    Case "sqlite"
                        INIWrite(spathg, "geral", "sqlite", True, False)
                    Case "mysql"
                        INIWrite(spathg, "geral", "mysqlclient", True, False)
                    Case "postgre"
                        INIWrite(spathg, "geral", "postgreclient", True, False)
                    Case "firebird"
                        INIWrite(spathg, "geral", "firebirdclient", True, False)
                    Case "sybase"
                        INIWrite(spathg, "geral", "Sybase", True, False)
                    Case "oracle"
                        INIWrite(spathg, "geral", "oracleclient", True, False)
                End Select
            Else
                INIDelete(spathg, "geral", "stringODBC")
                INIDelete(spathg, acha_idioma(ComboBox1.Text, Nothing, 0), "nome_stringODBC")
                INIDelete(spathg, acha_idioma(ComboBox1.Text, Nothing, 0), "tipo_stringODBC")
            End If
        Else
            ' Named connections keep all their fields in a section named after the translated
            ' connection name, not in the project section.
            INIWrite(spath, acha_idioma(ComboBox1.Text, Nothing, 0), "nome_stringODBC", TextBox3.Text, True)
            INIWrite(spath, acha_idioma(ComboBox1.Text, Nothing, 0), "tipo_stringODBC", ComboBox5.Text, False)
            INIWrite(spath, acha_idioma(ComboBox1.Text, Nothing, 0), "usuario_json", TextBox1.Text, False)
            INIWrite(spath, acha_idioma(ComboBox1.Text, Nothing, 0), "token_json", TextBox7.Text, False)
            INIWrite(spath, acha_idioma(ComboBox1.Text, Nothing, 0), "senha_json", cifrar(TextBox2.Text), False)
            INIWrite(spath, acha_idioma(ComboBox1.Text, Nothing, 0), "separador_json", TextBox4.Text, False)
            INIWrite(spath, acha_idioma(ComboBox1.Text, Nothing, 0), "decimais_json", TextBox5.Text, False)
            INIWrite(spath, acha_idioma(ComboBox1.Text, Nothing, 0), "milhares_json", TextBox6.Text, False)
            ' The companion file and the general file each get or lose the name and type keys,
            ' following CheckBox27 and CheckBox1 respectively.
            If CheckBox27.Checked Then
                INIWrite(spcon, acha_idioma(ComboBox1.Text, Nothing, 0), "nome_stringODBC", TextBox3.Text, True)
                INIWrite(spcon, acha_idioma(ComboBox1.Text, Nothing, 0), "tipo_stringODBC", ComboBox5.Text, False)
            Else
                INIDelete(spcon, acha_idioma(ComboBox1.Text, Nothing, 0), "nome_stringODBC")
                INIDelete(spcon, acha_idioma(ComboBox1.Text, Nothing, 0), "tipo_stringODBC")
            End If
            If CheckBox1.Checked Then
                INIWrite(spathg, acha_idioma(ComboBox1.Text, Nothing, 0), "nome_stringODBC", TextBox3.Text, True)
                INIWrite(spathg, acha_idioma(ComboBox1.Text, Nothing, 0), "tipo_stringODBC", ComboBox5.Text, False)
            Else
                INIDelete(spathg, acha_idioma(ComboBox1.Text, Nothing, 0), "nome_stringODBC")
                INIDelete(spathg, acha_idioma(ComboBox1.Text, Nothing, 0), "tipo_stringODBC")
            End If
        End If
        MsgBox(acha_idioma("Conexão salva!", Nothing, 0))
    End Sub
    ''' <summary>
    ''' Appends sample connection strings to the exemplos box. Load calls it once, and a second call
    ''' would append the list again.
    ''' </summary>
    Public Sub sexemplos()
        exemplos.AppendText("SQL Server:" & System.Environment.NewLine)
        exemplos.AppendText("Server=myServerAddress;Database=myDataBase;User Id=myUsername;Password=myPassword;" & System.Environment.NewLine)
        exemplos.AppendText("Access 64bits:" & System.Environment.NewLine)
        exemplos.AppendText("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=path\database.accdb" & System.Environment.NewLine)
        exemplos.AppendText("Access 32bits:" & System.Environment.NewLine)
        exemplos.AppendText("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\mydatabase.mdb;User Id=admin;Password=;" & System.Environment.NewLine)
        exemplos.AppendText("MySQL:" & System.Environment.NewLine)
        exemplos.AppendText("Server=myServerAddress;Database=myDataBase;Uid=myUsername;Pwd=myPassword;Direct=True;Provider=mysql" & System.Environment.NewLine)
        exemplos.AppendText("Postgres:" & System.Environment.NewLine)
        exemplos.AppendText("Server=127.0.0.1;Port=5432;Database=myDataBase;User Id=myUsername;Password=myPassword;Provider=Postgresql" & System.Environment.NewLine)
        exemplos.AppendText("Firebird:" & System.Environment.NewLine)
        exemplos.AppendText("User=SYSDBA;Password=masterkey;Database=SampleDatabase.fdb;DataSource=localhost;" & System.Environment.NewLine)
        exemplos.AppendText("Oracle" & System.Environment.NewLine)
        exemplos.AppendText("SERVER=(DESCRIPTION=(ADDRESS=(PROTOCOL=TCP)(HOST=MyHost)(PORT=MyPort))(CONNECT_DATA=(SERVICE_NAME=MyOracleSID)));uid=seulogin;pwd=suasenha;Direct=True;Provider=oracle" & System.Environment.NewLine)
        exemplos.AppendText("SQLite" & System.Environment.NewLine)
        exemplos.AppendText("Provider=SQLite;Data Source = path\TABELA.db;Version=3;" & System.Environment.NewLine)
        exemplos.AppendText("Sybase" & System.Environment.NewLine)
        exemplos.AppendText("Host=server:porta;Server=nomebanco;User ID=xxx;Password=xxx;DBN=databasename" & System.Environment.NewLine)
        exemplos.AppendText("HIVE" & System.Environment.NewLine)
        exemplos.AppendText("Cache Location=C:\\cache.db;Cache MetaData=True;Server=127.0.0.1;Port=10000;TransportMode=BINARY")
    End Sub

    Private Sub ComboBox5_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub ExcluirConexãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirConexãoToolStripMenuItem.Click
        ' The two project connections live in the project section, so they are refused before the
        ' confirmation prompt.
        If acha_idioma(ComboBox1.Text, Nothing, 0) = "Conexão do Projeto" Or acha_idioma(ComboBox1.Text, Nothing, 0) = "Conexão do Projeto Web" Then
            MsgBox(acha_idioma("Conexão do Projeto não pode ser excluída!", Nothing, 0), MsgBoxStyle.Information)
            Exit Sub
        End If
        If MsgBox("Deseja excluir a conexão: " & ComboBox1.Text & " ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' These project-level flags are deleted for any connection being removed. "conexgeral"
            ' is deleted from the projeto section of the general file, not from "geral".
            INIDelete(spath, projeto, "dconexao")
            INIDelete(spath, projeto, "gravarsem")
            INIDelete(spath, projeto, "sempregravar")
            INIDelete(spathg, projeto, "conexgeral")
            If acha_idioma(ComboBox1.Text, Nothing, 0) = "Conexão do Projeto" Or acha_idioma(ComboBox1.Text, Nothing, 0) = "Conexão do Projeto Web" Then
                MsgBox(acha_idioma("Conexão do Projeto não pode ser excluída!", Nothing, 0), MsgBoxStyle.Information)
            Else
                ' Removes the connection's whole section from the project file. Its entries in the
                ' general file go only when CheckBox1 is checked.
                INIDeleteSec(spath, acha_idioma(ComboBox1.Text, Nothing, 0))
                If CheckBox1.Checked Then
                    INIDelete(spathg, acha_idioma(ComboBox1.Text, Nothing, 0), "nome_stringODBC")
                    INIDelete(spathg, acha_idioma(ComboBox1.Text, Nothing, 0), "tipo_stringODBC")
                End If
            End If
            ' Only the list item and the visible fields are cleared. The companion _conexao.ini
            ' file is not touched here.
            ComboBox1.Items.Remove(ComboBox1.SelectedItem)
            ComboBox1.Text = ""
            ComboBox5.Text = ""
            TextBox3.Text = ""
            MsgBox(acha_idioma("Conexão excluída!", Nothing, 0))
        End If
    End Sub

    Private Sub NovaConexãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NovaConexãoToolStripMenuItem.Click
        Dim nome_con As String = ""
        ' InputBox returns "" on Cancel, so cancelling is caught by the empty-name check below.
        nome_con = InputBox("Nome da conexão: ", "Conexão")
        ' Names are compared trimmed and lowercased. "Proj " is rejected when the project is
        ' "proj".
        If Trim(LCase(nome_con)) = Trim(LCase(projeto)) Then
            MsgBox("Nome da conexão não pode ter o mesmo nome do projeto!")
            Exit Sub
        Else
            If Trim(nome_con) = "" Then
                MsgBox("Cancelado!")
                Exit Sub
            End If
            ' Allows only ASCII letters, digits, "_" and "-". For "vendas 2", the space (Asc 32)
            ' fails the test and the procedure exits.
            For ii = 1 To Len(nome_con)
                If Asc(Mid(nome_con, ii, 1)) >= 97 And Asc(Mid(nome_con, ii, 1)) <= 122 Or Asc(Mid(nome_con, ii, 1)) >= 65 And Asc(Mid(nome_con, ii, 1)) <= 90 Or Mid(nome_con, ii, 1) = "_" Or Mid(nome_con, ii, 1) = "-" Or Asc(Mid(nome_con, ii, 1)) >= 48 And Asc(Mid(nome_con, ii, 1)) <= 57 Then
                Else
                    MessageBox.Show(Form.ActiveForm, "Atenção, o nome do projeto nao pode conter acentos, espaços ou qualquer caracter especial!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            Next
            ' The duplicate check is case-insensitive against every listed name, including the
            ' translated project label.
            For i = 0 To ComboBox1.Items.Count - 1
                If Trim(LCase(nome_con)) = Trim(LCase(ComboBox1.Items.Item(i))) Then
                    MsgBox("Nome da Conexão já existente!")
                    Exit Sub
                End If
            Next
            If Trim(nome_con) <> "" Then
                ' The new name is only added to the list and selected. Nothing is written to disk
                ' until Save, and changed() loads empty values for it.
                ComboBox1.Items.Add(nome_con)
                ComboBox1.Text = nome_con
                ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
            End If
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        changed()
    End Sub

    Public Sub changed()
        ' Skipped during Load. Load calls changed() itself once emcarga is cleared.
        If emcarga Then Exit Sub
        ' The INI values "True" and "False" are converted implicitly to Boolean. A missing key
        ' yields the default "False".
        CheckBox27.Checked = Trim(INIRead(spath, projeto, "dconexao", "False", False, False))
        CheckBox1.Checked = Trim(INIRead(spathg, "geral", "conexgeral", "False", False, False))
        ' csec and csuf select the section and key suffix used for the shared JSON fields read at
        ' the end.
        Dim csec As String = acha_idioma(ComboBox1.Text, Nothing, 0)
        Dim csuf As String = ""
        If acha_idioma(ComboBox1.Text, Nothing, 0) = "Conexão do Projeto" Then
            csec = projeto
            TextBox3.Text = INIRead(spath, projeto, "stringODBC", "", False, False)
            ComboBox5.SetSelected(achai(acha_conexao(ComboBox1.Text)), True)
        ElseIf acha_idioma(ComboBox1.Text, Nothing, 0) = "Conexão do Projeto Web" Then
            csec = projeto
            csuf = "_web"
            TextBox3.Text = INIRead(spath, projeto, "stringODBC_web", "", False, False)
            ComboBox5.SetSelected(achai(acha_conexao(ComboBox1.Text)), True)
        Else
            ' Named connections are read from the section named by the raw ComboBox1.Text, while
            ' Save writes to the translated name. The two agree whenever acha_idioma leaves the
            ' name unchanged.
            ComboBox5.SetSelected(achai(INIRead(spath, ComboBox1.Text, "tipo_stringODBC", "", False, False)), True)
            TextBox3.Text = INIRead(spath, ComboBox1.Text, "nome_stringODBC", "", True, False)
            Dim spcon As String = Mid(spath, 1, Len(spath) - 4) + "_conexao.ini"
            ' With CheckBox27 checked, simply selecting a named connection rewrites its string
            ' into the companion file.
            If CheckBox27.Checked Then INIWrite(spcon, ComboBox1.Text, "nome_stringODBC", TextBox3.Text, True)
        End If
        ' The CSV delimiter always comes from the connection's own translated section, even for
        ' the project connections.
        TextBox8.Text = INIRead(spath, acha_idioma(ComboBox1.Text, Nothing, 0), "delimiter_csv")
        TextBox1.Text = INIRead(spath, csec, "usuario_json" & csuf)
        TextBox7.Text = INIRead(spath, csec, "token_json" & csuf)
        ' Reverses the cifrar applied on save. The other JSON fields are read as stored.
        TextBox2.Text = decifrar(INIRead(spath, csec, "senha_json" & csuf))
        TextBox4.Text = INIRead(spath, csec, "separador_json" & csuf)
        TextBox5.Text = INIRead(spath, csec, "decimais_json" & csuf)
        TextBox6.Text = INIRead(spath, csec, "milhares_json" & csuf)
    End Sub

    ''' <summary>
    ''' Returns the index of the first match, or 0 (the default Integer result) when nothing
    ''' matches.
    ''' </summary>
    Function achai(ByVal txt As String) As Integer
        For ca = 0 To ComboBox5.Items.Count - 1
            If ComboBox5.Items.Item(ca) = txt Then
                achai = ca
                Exit Function
            End If
        Next
    End Function
    ''' <summary>
    ''' Same linear search as achai, but over ComboBox1. A result of 0 can mean either the first
    ''' item or no match.
    ''' </summary>
    Function achan(ByVal txt As String) As Integer
        For ca = 0 To ComboBox1.Items.Count - 1
            If ComboBox1.Items.Item(ca) = txt Then
                achan = ca
                Exit Function
            End If
        Next
    End Function

    Private Sub TestarConexãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestarConexãoToolStripMenuItem.Click
        Dim oc As Object
        Dim tipoc As String = acha_tipoc(ComboBox5.Text)
        Try
            ' Every "path" in the string is replaced with pastaprojeto, so "Data
            ' Source=path\database.accdb" points into the project folder. The text in TextBox3
            ' itself is unchanged.
            oc = oconexao(Replace(TextBox3.Text, "path", pastaprojeto), "", tipoc, "")
            ' The connection object is late-bound, so open, GetSchema and close are resolved at
            ' run time for whatever type oconexao returns.
            oc.open()
            Try
                ' Fetching the table schema checks more than the login: the connection must be
                ' able to answer a metadata query.
                Dim tables As DataTable = oc.GetSchema("Tables")
            Finally
                ' Closes the connection even when GetSchema fails. The exception still reaches the
                ' outer Catch and is shown to the user.
                oc.close()
            End Try
            MessageBox.Show(Form.ActiveForm, "Teste realizado com sucesso!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(Form.ActiveForm, "Erro ao testar: " & ex.Message, projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub LimparConexãoGeralToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LimparConexãoGeralToolStripMenuItem.Click
        ' Removes the general connection string, every driver flag and the selected connection's
        ' keys from the general file, then records conexgeral as False.
        If MsgBox("Deseja limpar a conexão geral?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            INIDelete(spathg, "geral", "stringODBC")
            INIDelete(spathg, acha_idioma(ComboBox1.Text, Nothing, 0), "nome_stringODBC")
            INIDelete(spathg, acha_idioma(ComboBox1.Text, Nothing, 0), "tipo_stringODBC")
            INIDelete(spathg, "geral", "sqlclient")
            INIDelete(spathg, "geral", "sqlite")
            INIDelete(spathg, "geral", "mysqlclient")
            INIDelete(spathg, "geral", "oracleclient")
            INIDelete(spathg, "geral", "postgreclient")
            INIDelete(spathg, "geral", "firebirdclient")
            INIDelete(spathg, "geral", "Sybase")
            INIDelete(spathg, "geral", "hive")
            INIDelete(spathg, "geral", "advantageclient")
            INIDelete(spathg, "geral", "oledb")
            INIDelete(spathg, "geral", "odbc")
            INIDelete(spathg, acha_idioma(ComboBox1.Text, Nothing, 0), "nome_stringODBC")
            INIDelete(spathg, acha_idioma(ComboBox1.Text, Nothing, 0), "tipo_stringODBC")
            INIWrite(spathg, "geral", "conexgeral", "False", False)
            MsgBox(acha_idioma("Conexão geral limpa!", Nothing, 0))
        End If
    End Sub

    Private Sub ComboBox5_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles ComboBox5.SelectedIndexChanged
        ' A template is filled in only when TextBox3 is blank, so switching type never overwrites
        ' a typed string. The matching is case-sensitive against the displayed type names.
        Select Case ComboBox5.Text
            Case "OLEDB"
                ' The OLEDB template depends on form1.versao. "32" gets the Jet provider string,
                ' and any other value gets the ACE string with the "path" placeholder.
                If Trim(TextBox3.Text) = "" And form1.versao = "32" Then TextBox3.Text = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\mydatabase.mdb;User Id=admin;Password=;"
                If form1.versao <> "32" Then
                    If Trim(TextBox3.Text) = "" Then TextBox3.Text = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=path\database.accdb"
                End If
            Case "SQL"
                If Trim(TextBox3.Text) = "" Then TextBox3.Text = "Server=myServerAddress;Database=myDataBase;User Id=myUsername;Password=myPassword;"
            Case "MySQL"
                If Trim(TextBox3.Text) = "" Then TextBox3.Text = "Server=myServerAddress;Database=myDataBase;Uid=myUsername;Pwd=myPassword;Direct=True;Provider=mysql"
            Case "Postgre"
                If Trim(TextBox3.Text) = "" Then TextBox3.Text = "Server=127.0.0.1;Port=5432;Database=myDataBase;User Id=myUsername;Password=myPassword;Provider=Postgresql"
            Case "Firebird"
                If Trim(TextBox3.Text) = "" Then TextBox3.Text = "User=SYSDBA;Password=masterkey;Database=SampleDatabase.fdb;DataSource=localhost;"
            Case "Hive"
                If Trim(TextBox3.Text) = "" Then TextBox3.Text = "Cache Location=C:\\cache.db;Cache MetaData=True;Server=127.0.0.1;Port=10000;TransportMode=BINARY"
            Case "Oracle"
                If Trim(TextBox3.Text) = "" Then TextBox3.Text = "SERVER=(DESCRIPTION=(ADDRESS=(PROTOCOL=TCP)(HOST=MyHost)(PORT=MyPort))(CONNECT_DATA=(SERVICE_NAME=MyOracleSID)));uid=seulogin;pwd=suasenha;Direct=True;Provider=oracle"
            Case "SQLite"
                If Trim(TextBox3.Text) = "" Then TextBox3.Text = "Provider=SQLite;Data Source = path\TABELA.db;Version=3;"
            Case "Sybase"
                If Trim(TextBox3.Text) = "" Then TextBox3.Text = "UID=xxx;PWD=xxx;Server=xxx;persist security info=true; ASTART=No;"
            Case "MongoDB"
                If Trim(TextBox3.Text) = "" Then TextBox3.Text = "Driver = Devart ODBC driver for MongoDB; Server = 192.168.0.227; Port = 27017; Database = DB"
        End Select
        ' JSON connections use TextBox3 as a URL and enable GroupControl6. Every other type
        ' disables GroupControl6.
        If ComboBox5.Text = "JSON" Then
            Label4.Text = "URL:"
            GroupControl6.Enabled = True
        Else
            Label4.Text = "Conexão:"
            GroupControl6.Enabled = False
        End If
    End Sub
End Class
