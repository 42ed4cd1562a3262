''' <summary>
''' Manages named database connection strings kept in the project's INI file (spath), in a companion
''' "_conexao.ini" file next to it, and in a general INI file (spathg). Load fills ComboBox1 with
''' the project entry plus every section found in spath that holds a nome_stringODBC key. Choosing
''' an entry loads its string into TextBox3 and its provider type into ComboBox5. Salvar writes them
''' back, mirroring them into the companion file when CheckBox27 is checked and into spathg when
''' CheckBox1 is checked. Separate handlers test the connection with a user query, fill in a sample
''' string, clear the general entry, and add or remove named connections. A caller can set oconex
''' before the form loads to preselect an entry.
''' </summary>
Public Class form_conexao
    Public oconex As String = ""
    Private Sub form_conexao_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = form1.Icon
        manual_translate(Me, "projeto")
        tutorial(Me.MenuStrip1, "projeto")
        idioma(Me, "projeto")
        Me.Text = acha_idioma("Gerenciador de Conexões de Dados")
        ' The two controls are emptied before the list is rebuilt, so a previous opening of the
        ' form leaves nothing behind.
        TextBox3.Text = ""
        ComboBox1.Text = ""
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add(acha_idioma("Conexão do Projeto"))
        Dim objReader As New System.IO.StreamReader(spath, System.Text.Encoding.Default)
        Dim sLine2 As String
        Dim antes As String = ""
        ' Scans spath line by line and keeps the previous line in antes. A connection is listed
        ' only when its nome_stringODBC key sits on the line straight after its section header.
        Do While objReader.Peek() <> -1
            sLine2 = objReader.ReadLine()
            If InStr(sLine2, "nome_stringODBC") > 0 Then
                Dim ipos As Integer = InStr(antes, "]")
                If ipos > 0 Then
                    ' The name is the text between the first character and the closing bracket.
                    ' For example, with antes = "[Vendas]" InStr gives 8, and Mid(antes, 2, 6)
                    ' yields "Vendas".
                    Dim nconex As String = Trim(Mid(antes, 2, ipos - 2))
                    ' A section whose acha_idioma value equals the project label is skipped, so
                    ' the project entry added above is not listed twice.
                    If Trim(acha_idioma(nconex)) <> "Conexão do Projeto" Then ComboBox1.Items.Add(nconex)
                End If
            End If
            antes = sLine2
        Loop
        objReader.Close()
        ' A preset in oconex is applied once and then cleared, so it cannot affect a later load.
        If Trim(oconex) <> "" Then
            ComboBox1.Text = oconex
            oconex = ""
        End If
        ' With no preset, index 0 is the project entry. Setting SelectedIndex raises
        ' SelectedIndexChanged, which fills the text box and the type.
        If Trim(ComboBox1.Text) = "" Then ComboBox1.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Returns the provider type recorded for the project by testing its flags in a fixed order.
    ''' The first flag equal to the exact string "True" wins, so if both sqlclient and mysqlclient
    ''' are "True" the result is "SQL". When no flag is set the result is "ODBC".
    ''' </summary>
    Function acha_conexao() As String
        If INIRead(spath, projeto, "sqlclient", "") = "True" Then Return "SQL"
        If INIRead(spath, projeto, "oledb", "") = "True" Then Return "OLEDB"
        If INIRead(spath, projeto, "mysqlclient", "") = "True" Then Return "MySQL"
        If INIRead(spath, projeto, "hana", "") = "True" Then Return "hana"
        If INIRead(spath, projeto, "postgreclient", "") = "True" Then Return "Postgre"
        If INIRead(spath, projeto, "firebirdclient", "") = "True" Then Return "Firebird"
        If INIRead(spath, projeto, "advantageclient", "") = "True" Then Return "Advantage"
        If INIRead(spath, projeto, "oracleclient", "") = "True" Then Return "Oracle"
        If INIRead(spath, projeto, "sqlite", "") = "True" Then Return "SQLite"
        Return "ODBC"
    End Function
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' The stored "True"/"False" strings convert implicitly to Boolean. The defaults of "False"
        ' leave each box unchecked when its key is missing.
        CheckBox27.Checked = Trim(INIRead(spath, projeto, "dconexao", "False"))
        CheckBox28.Checked = Trim(INIRead(spath, projeto, "gravarsem", "False"))
        CheckBox34.Checked = Trim(INIRead(spath, projeto, "sempregravar", "False"))
        CheckBox1.Checked = Trim(INIRead(spathg, "geral", "conexgeral", "False"))
        ' The project and web entries take their string from keys in the project section and their
        ' type from the project's flags. Any other entry reads both values from a section named
        ' after itself.
        If acha_idioma(ComboBox1.Text) = "Conexão do Projeto" Then
            TextBox3.Text = INIRead(spath, projeto, "stringODBC", "")
            ComboBox5.Text = acha_conexao()
        ElseIf acha_idioma(ComboBox1.Text) = "Conexão do Projeto Web" Then
            TextBox3.Text = INIRead(spath, projeto, "stringODBC_web", "")
            ComboBox5.Text = acha_conexao()
        Else
            TextBox3.Text = INIRead(spath, ComboBox1.Text, "nome_stringODBC", "", True)
            ComboBox5.Text = INIRead(spath, ComboBox1.Text, "tipo_stringODBC", "")
            ' The companion file name is built by dropping the last four characters of spath. For
            ' example, "x\demo.ini" becomes "x\demo_conexao.ini".
            Dim arquivo As String = Mid(spath, 1, Len(spath) - 4) & "_conexao.ini"
            ' Merely selecting a named entry refreshes or removes its copy in the companion file,
            ' according to CheckBox27.
            If CheckBox27.Checked Then
                INIWrite(arquivo, ComboBox1.Text, "nome_stringODBC", TextBox3.Text)
            Else
                INIDelete(arquivo, ComboBox1.Text, "nome_stringODBC")
            End If
        End If
    End Sub
    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub
    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click
        ' The option flags are stored first, whichever entry is selected.
        INIWrite(spath, projeto, "dconexao", CheckBox27.Checked)
        INIWrite(spath, projeto, "gravarsem", CheckBox28.Checked)
        INIWrite(spath, projeto, "sempregravar", CheckBox34.Checked)
        INIWrite(spathg, "geral", "conexgeral", CheckBox1.Checked)
        Dim arquivo As String = Mid(spath, 1, Len(spath) - 4) & "_conexao.ini"
        ' InStr matches both the project entry and the web entry. Both keep their strings in the
        ' project section rather than in a section of their own.
        If InStr(acha_idioma(ComboBox1.Text), "Conexão do Projeto") > 0 Then
            If acha_idioma(ComboBox1.Text) = "Conexão do Projeto Web" Then
                INIWrite(spath, projeto, "stringODBC_web", TextBox3.Text, Not CheckBox28.Checked)
                ' Stale name/type keys that may exist under a section named after the project
                ' label are removed, so only the project-section value remains.
                INIDelete(spath, acha_idioma(ComboBox1.Text), "nome_stringODBC_web")
                INIDelete(spath, acha_idioma(ComboBox1.Text), "tipo_stringODBC_web")
                If CheckBox27.Checked Then
                    INIWrite(arquivo, projeto, "stringODBC_web", TextBox3.Text, Not CheckBox28.Checked)
                Else
                    INIDelete(arquivo, projeto, "stringODBC_web")
                End If
            Else
                INIWrite(spath, projeto, "stringODBC", TextBox3.Text, Not CheckBox28.Checked)
                INIDelete(spath, acha_idioma(ComboBox1.Text), "nome_stringODBC")
                INIDelete(spath, acha_idioma(ComboBox1.Text), "tipo_stringODBC")
                If CheckBox27.Checked Then
                    INIWrite(arquivo, projeto, "stringODBC", TextBox3.Text, Not CheckBox28.Checked)
                Else
                    INIDelete(arquivo, projeto, "stringODBC")
                End If
            End If
            ' Only the project entries change the project's provider flags. Named connections keep
            ' their type in their own tipo_stringODBC key instead.
            grava_tipobanco(ComboBox5.Text)
            ' With CheckBox1 checked, the general file gets the string and a flag set built like
            ' grava_tipobanco's: every flag is set to False, then the one that matches is set.
            ' Unchecking removes the string and the name/type keys there.
            If CheckBox1.Checked Then
                INIWrite(spathg, "geral", "stringODBC", TextBox3.Text, Not CheckBox28.Checked)
                INIWrite(spathg, acha_idioma(ComboBox1.Text), "nome_stringODBC", TextBox3.Text)
                INIWrite(spathg, acha_idioma(ComboBox1.Text), "tipo_stringODBC", ComboBox5.Text)
                INIWrite(spathg, "geral", "sqlclient", False)
                INIWrite(spathg, "geral", "mysqlclient", False)
                INIWrite(spathg, "geral", "hana", False)
                INIWrite(spathg, "geral", "oracleclient", False)
                INIWrite(spathg, "geral", "postgreclient", False)
                INIWrite(spathg, "geral", "firebirdclient", False)
                INIWrite(spathg, "geral", "advantageclient", False)
                INIWrite(spathg, "geral", "oledb", False)
                INIWrite(spathg, "geral", "odbc", False)
                INIWrite(spathg, "geral", "sqlite", False)
                Select Case LCase(ComboBox5.Text)
                    Case "odbc"
                        INIWrite(spathg, "geral", "odbc", True)
                    Case "oledb"
                        INIWrite(spathg, "geral", "oledb", True)
                    Case "sql"
                        INIWrite(spathg, "geral", "sqlclient", True)
                    Case "sqlite"
                        INIWrite(spathg, "geral", "sqlite", True)
                    Case "mysql"
                        INIWrite(spathg, "geral", "mysqlclient", True)
                    Case "hana"
                        INIWrite(spathg, "geral", "hana", True)
                    Case "postgre"
                        INIWrite(spathg, "geral", "postgreclient", True)
                    Case "firebird"
                        INIWrite(spathg, "geral", "firebirdclient", True)
                    Case "oracle"
                        INIWrite(spathg, "geral", "oracleclient", True)
                End Select
            Else
                INIDelete(spathg, "geral", "stringODBC")
                INIDelete(spathg, acha_idioma(ComboBox1.Text), "nome_stringODBC")
                INIDelete(spathg, acha_idioma(ComboBox1.Text), "tipo_stringODBC")
            End If
        Else
            ' A named connection is saved under its own section in spath. It is then copied to or
            ' removed from the companion file and the general file, according to the two
            ' checkboxes.
            INIWrite(spath, acha_idioma(ComboBox1.Text), "nome_stringODBC", TextBox3.Text, Not CheckBox28.Checked)
            INIWrite(spath, acha_idioma(ComboBox1.Text), "tipo_stringODBC", ComboBox5.Text)
            If CheckBox27.Checked Then
                INIWrite(arquivo, acha_idioma(ComboBox1.Text), "nome_stringODBC", TextBox3.Text, Not CheckBox28.Checked)
                INIWrite(arquivo, acha_idioma(ComboBox1.Text), "tipo_stringODBC", ComboBox5.Text)
            Else
                INIDelete(arquivo, acha_idioma(ComboBox1.Text), "nome_stringODBC")
                INIDelete(arquivo, acha_idioma(ComboBox1.Text), "tipo_stringODBC")
            End If
            If CheckBox1.Checked Then
                INIWrite(spathg, acha_idioma(ComboBox1.Text), "nome_stringODBC", TextBox3.Text, Not CheckBox28.Checked)
                INIWrite(spathg, acha_idioma(ComboBox1.Text), "tipo_stringODBC", ComboBox5.Text)
            Else
                INIDelete(spathg, acha_idioma(ComboBox1.Text), "nome_stringODBC")
                INIDelete(spathg, acha_idioma(ComboBox1.Text), "tipo_stringODBC")
            End If
        End If
        MsgBox(acha_idioma("Conexão salva!"))
    End Sub
    ''' <summary>
    ''' Clears all ten provider flags in the project section, then sets the single flag that matches
    ''' tipo without regard to case. This keeps at most one flag True for acha_conexao to find; a
    ''' name not matched by any case leaves them all False.
    ''' </summary>
    Sub grava_tipobanco(tipo As String)
        INIWrite(spath, projeto, "sqlclient", False)
        INIWrite(spath, projeto, "mysqlclient", False)
        INIWrite(spath, projeto, "hana", False)
        INIWrite(spath, projeto, "oracleclient", False)
        INIWrite(spath, projeto, "postgreclient", False)
        INIWrite(spath, projeto, "firebirdclient", False)
        INIWrite(spath, projeto, "advantageclient", False)
        INIWrite(spath, projeto, "oledb", False)
        INIWrite(spath, projeto, "odbc", False)
        INIWrite(spath, projeto, "sqlite", False)
        Select Case LCase(tipo)
            Case "odbc"
                INIWrite(spath, projeto, "odbc", True)
            Case "oledb"
                INIWrite(spath, projeto, "oledb", True)
            Case "sql"
                INIWrite(spath, projeto, "sqlclient", True)
            Case "sqlite"
                INIWrite(spath, projeto, "sqlite", True)
            Case "mysql"
                INIWrite(spath, projeto, "mysqlclient", True)
            Case "hana"
                INIWrite(spath, projeto, "hana", True)
            Case "postgre"
                INIWrite(spath, projeto, "postgreclient", True)
            Case "firebird"
                INIWrite(spath, projeto, "firebirdclient", True)
            Case "oracle"
                INIWrite(spath, projeto, "oracleclient", True)
        End Select
    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' The type shown in ComboBox5 is passed through form1.acha_tipoc before being used for the
        ' connection and the command.
        Dim tipo As String = form1.acha_tipoc(ComboBox5.Text)
        ' Every case-sensitive occurrence of "path" in the string is replaced by the project
        ' folder before connecting. This lets the sample file-based strings point inside the
        ' project.
        Dim oc = oconexao(Replace(TextBox3.Text, "path", pastaprojeto, 1, -1, CompareMethod.Binary), "", tipo, "")
        ' The last successful test query is offered as the default. An empty answer cancels the
        ' test.
        Dim query As String = InputBox("Query simples para testar:", "", INIRead(spath, projeto, "query_testar", ""))
        If Trim(query) <> "" Then
            Dim cmd = ocommand(query, oc, "", "", tipo, "")
            cmd.CommandTimeout = 1000
            Try
                oc.Open()
                Dim reader = odatareader(cmd, tipo)
                cmd.CommandTimeout = 1000
                ' The query is remembered only after the connection opens and the reader call
                ' succeeds without an exception.
                INIWrite(spath, projeto, "query_testar", query)
                oc.close()
                MessageBox.Show(Form.ActiveForm, "Teste realizado com sucesso!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                ' On any failure the connection is closed and only the exception message is shown.
                oc.Close()
                MessageBox.Show(Form.ActiveForm, ex.Message)
            End Try
        Else
            MessageBox.Show(Form.ActiveForm, "Sem query, teste não foi executado!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub ComboBox5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox5.SelectedIndexChanged
        ' A sample string is filled in only when the text box is blank, so choosing a type never
        ' overwrites a string already entered.
        If Trim(TextBox3.Text) = "" Then
            Select Case ComboBox5.Text
                Case "OLEDB"
                    TextBox3.Text = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\mydatabase.mdb;User Id=admin;Password=;"
                    ' When form1.versao is not "32", the OLEDB sample is swapped for one whose
                    ' data source uses the "path" placeholder.
                    If form1.versao <> "32" Then TextBox3.Text = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=path\database.accdb"
                Case "SQL"
                    TextBox3.Text = "Server=myServerAddress;Database=myDataBase;User Id=myUsername;Password=myPassword;"
                Case "MySQL"
                    TextBox3.Text = "Server=myServerAddress;Database=myDataBase;Uid=myUsername;Pwd=myPassword;Direct=True;Provider=mysql"
                Case "Postgre"
                    TextBox3.Text = "Server=127.0.0.1;Port=5432;Database=myDataBase;User Id=myUsername;Password=myPassword;Provider=Postgresql"
                Case "Firebird"
                    TextBox3.Text = "User=SYSDBA;Password=masterkey;Database=SampleDatabase.fdb;DataSource=localhost;"
                Case "Hive"
                    TextBox3.Text = "Cache Location=C:\\cache.db;Cache MetaData=True;Server=127.0.0.1;Port=10000;TransportMode=BINARY"
                Case "Sybase"
                    TextBox3.Text = "Host=<host>;Port=<port>;User ID=<user id>;Password=<password>;Database Name=<db name>"
                Case "Oracle"
                    TextBox3.Text = "SERVER=(DESCRIPTION=(ADDRESS=(PROTOCOL=TCP)(HOST=MyHost)(PORT=MyPort))(CONNECT_DATA=(SERVICE_NAME=MyOracleSID)));uid=seulogin;pwd=suasenha;Direct=True;Provider=oracle"
                Case "SQLite"
                    TextBox3.Text = "Provider=SQLite;Data Source = path\TABELA.db;Version=3;"
                ' Any type without its own case, ODBC included, gets the spreadsheet-driver
                ' sample.
                Case Else
                    TextBox3.Text = "Driver={Microsoft Excel Driver (*.xls, *.xlsx, *.xlsm, *.xlsb)};DBQ=c:\\fenravel\\abc.xlsx;"
            End Select
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Removes the general file's connection string, its provider flags and the selected
        ' entry's name/type keys, then records conexgeral as "False". The project file is left
        ' untouched.
        INIDelete(spathg, "geral", "stringODBC")
        INIDelete(spathg, acha_idioma(ComboBox1.Text), "nome_stringODBC")
        INIDelete(spathg, acha_idioma(ComboBox1.Text), "tipo_stringODBC")
        INIDelete(spathg, "geral", "sqlclient")
        INIDelete(spathg, "geral", "mysqlclient")
        INIDelete(spathg, "geral", "hana")
        INIDelete(spathg, "geral", "oracleclient")
        INIDelete(spathg, "geral", "postgreclient")
        INIDelete(spathg, "geral", "firebirdclient")
        INIDelete(spathg, "geral", "advantageclient")
        INIDelete(spathg, "geral", "oledb")
        INIDelete(spathg, "geral", "odbc")
        INIDelete(spathg, acha_idioma(ComboBox1.Text), "nome_stringODBC")
        INIDelete(spathg, acha_idioma(ComboBox1.Text), "tipo_stringODBC")
        INIWrite(spathg, "geral", "conexgeral", "False")
        MsgBox(acha_idioma("Conexão geral limpa!"))
    End Sub

    Private Sub ExcluirConexãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirConexãoToolStripMenuItem.Click
        ' The three project option flags and conexgeral are deleted before the check below, so
        ' they are removed even when deletion of the entry itself is refused.
        INIDelete(spath, projeto, "dconexao")
        INIDelete(spath, projeto, "gravarsem")
        INIDelete(spath, projeto, "sempregravar")
        INIDelete(spathg, "geral", "conexgeral")
        If acha_idioma(ComboBox1.Text) = "Conexão do Projeto" Or acha_idioma(ComboBox1.Text) = "Conexão do Projeto Web" Then
            MsgBox(acha_idioma("Conexão do Projeto não pode ser excluída!"), vbInformation)
        Else
            ' For a named connection, its keys are removed from spath, and from the general file
            ' when CheckBox1 is checked. The companion file is not touched here.
            INIDelete(spath, acha_idioma(ComboBox1.Text), "nome_stringODBC")
            INIDelete(spath, acha_idioma(ComboBox1.Text), "tipo_stringODBC")
            If CheckBox1.Checked Then
                INIDelete(spathg, acha_idioma(ComboBox1.Text), "nome_stringODBC")
                INIDelete(spathg, acha_idioma(ComboBox1.Text), "tipo_stringODBC")
            End If
            ' Removing the item and blanking the fields leaves no entry selected until the user
            ' picks one.
            ComboBox1.Items.Remove(ComboBox1.SelectedItem)
            ComboBox1.Text = ""
            ComboBox5.Text = ""
            TextBox3.Text = ""
            MsgBox(acha_idioma("Conexão excluída!"))
        End If
    End Sub

    Private Sub NovaConexãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NovaConexãoToolStripMenuItem.Click
        ' A blank or whitespace-only name is ignored.
        Dim nconex As String = InputBox("Nome da conexão: ", "Conexão")
        If Trim(nconex) <> "" Then
            ' The name is only added to the list here. Load rebuilds the list from spath, so the
            ' connection lasts across openings only once Salvar writes its nome_stringODBC key
            ' there.
            ComboBox1.Items.Add(nconex)
            ComboBox1.Text = nconex
        End If
    End Sub
End Class
