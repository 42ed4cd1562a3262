' Manages named data connections for a project. On load it builds a list from up to three
' INI-style text files, and choosing an entry fills the connection string, driver type, CSV and
' JSON fields from the matching section. The project entry and its web variant keep their keys in
' the project's own section, with "_web" added to key names for the web variant, while every other
' entry has a section of its own. Saving writes the fields back to the project file and, depending
' on two check boxes, copies them into a companion "_conexao.ini" file and into the general file
' at spathg. The emcarga flag must stay true while the list is built so that changed() does
' nothing until a selection exists.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net.Mime.MediaTypeNames
Imports DevExpress.DashboardCommon
Imports DevExpress.Spreadsheet
Imports DevExpress.Utils.Behaviors.Common
Imports Devart.Data.Oracle
Imports DevExpress.Data.Helpers
Imports DevExpress.Utils.Extensions
Imports Sap.Data.Hana
Imports DevExpress.Map.Dashboard
Imports System.Text
Imports DevExpress.Pdf
Imports Sap.Data.SQLAnywhere
Imports DevExpress.Xpo
Public Class form_conexao
    ''' <summary>
    ''' Path of the project file, taken from pconfig() at load; the companion file path is made from
    ''' it by replacing its last four characters with "_conexao.ini".
    ''' </summary>
    Dim spath
    ''' <summary>
    ''' A caller may set this before the form loads to preselect that entry; Load clears it after
    ''' use, so a later load falls back to the default.
    ''' </summary>
    Public oconex As String = ""
    ''' <summary>
    ''' True only while Load fills the list; changed() checks it and returns without touching any
    ''' field.
    ''' </summary>
    Dim emcarga As Boolean = False

    ''' <summary>
    ''' Order matters here: the list is filled while emcarga is set, then the flag is cleared, an
    ''' entry is selected and changed() loads its fields, and the example strings are appended last.
    ''' </summary>
    Private Sub form_conexao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        spath = pconfig()

        Me.Icon = iconn
        GroupControl3.Width = Me.Width
        manual_translate(Me, "projeto")

        tutorial(MenuStrip1, "projeto")
        idioma(Me, "projeto")
        Me.Text = acha_idioma("Gerenciador de Conexões de Dados")

        TextBox3.Text = ""
        emcarga = True

        ComboBox1.Text = ""
        ComboBox1.Items.Clear()
        ' The project entry always sits at index 0, which is where achan falls back when a name is
        ' not found; titles that translate to it are skipped below, so it is not listed twice.
        ComboBox1.Items.Add(acha_idioma("Conexão do Projeto"))

        'conexao dos projetos
        Dim arquivo() As String = File.ReadAllLines(spath, System.Text.Encoding.Default)
        ' Each line containing "nome_stringODBC" marks a connection; the loop walks back to the
        ' nearest earlier line containing "]" and takes it as the section header. If no such line
        ' exists, pos stays 0 and that line adds nothing.
        For i As Integer = 0 To UBound(arquivo)
            If InStr(arquivo(i), "nome_stringODBC") > 0 Then
                Dim seca As String = ""
                Dim pos As Integer = 0
                For a = i - 1 To 0 Step -1
                    pos = InStr(arquivo(a), "]")
                    If pos > 0 Then
                        seca = arquivo(a)
                        Exit For
                    End If
                Next
                If pos > 0 Then
                    ' Takes the text between the leading character and "]". For example,
                    ' "[vendas]" gives pos = 8 and Mid(seca, 2, 6) = "vendas".
                    Dim ctitulo As String = Trim(Mid(seca, 2, pos - 2))

                    If Trim(acha_idioma(ctitulo)) <> "Conexão do Projeto" Then
                        ComboBox1.Items.Add(ctitulo)
                    End If
                End If
            End If
        Next

        ' The same scan runs over the general file at spathg, so its connections follow the
        ' project's in the list.
        Dim aconex As String() = File.ReadAllLines(spathg, System.Text.Encoding.Default)
        For i As Integer = 0 To UBound(aconex)
            If InStr(aconex(i), "nome_stringODBC") > 0 Then
                Dim seca As String = ""
                Dim pos As Integer = 0
                For a = i - 1 To 0 Step -1
                    pos = InStr(aconex(a), "]")
                    If pos > 0 Then
                        seca = aconex(a)
                        Exit For
                    End If
                Next
                If pos > 0 Then
                    Dim ctitulo As String = Trim(Mid(seca, 2, pos - 2))

                    If Trim(acha_idioma(ctitulo)) <> "Conexão do Projeto" Then
                        ComboBox1.Items.Add(ctitulo)
                    End If
                End If
            End If
        Next

        If dconexao = True Then
            ' The companion path drops the last four characters of spath, e.g. "vendas.ini"
            ' becomes "vendas_conexao.ini", so spath must end in a four-character extension.
            Dim spcon As String = Mid(spath, 1, Len(spath) - 4) & "_conexao.ini"
            Dim arq() As String = File.ReadAllLines(spcon, System.Text.Encoding.Default)
            For i As Integer = 0 To UBound(arq)
                If InStr(arq(i), "nome_stringODBC") > 0 Then
                    Dim seca As String = ""
                    Dim pos As Integer = 0
                    For a = i - 1 To 0 Step -1
                        pos = InStr(arq(a), "]")
                        If pos > 0 Then
                            seca = arq(a)
                            Exit For
                        End If
                    Next
                    If pos > 0 Then
                        Dim ctitulo As String = Trim(Mid(seca, 2, pos - 2))

                        If Trim(acha_idioma(ctitulo)) <> "Conexão do Projeto" Then
                            ComboBox1.Items.Add(ctitulo)
                        End If
                    End If
                End If
            Next
        End If


        ' Cleared before selecting, so that changed() actually loads the chosen entry's fields.
        emcarga = False
        Dim indexcon As Integer = 0
        If Trim(oconex) <> "" Then
            ' achan gives 0 when oconex matches no item, which selects the project entry.
            indexcon = achan(oconex)
            ComboBox1.SetSelected(indexcon, True)
            oconex = ""

        Else
            ' The list is searched for the pconfig() value; unless an item carries exactly that
            ' text, achan yields 0.
            ComboBox1.Text = pconfig()
            indexcon = achan(ComboBox1.Text)
        End If

        ComboBox1.SelectedIndex = indexcon
        ' Called directly because setting SelectedIndex to the index already selected raises no
        ' SelectedIndexChanged event, and the fields would then stay empty.
        changed()

        MenuStrip1.Visible = True

        sexemplos()
        Me.Top = 70
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Three cases are saved differently: the project entry, the project web entry and a named
    ''' entry each write their own set of keys. The two flags and the CSV settings are written first
    ''' in every case.
    ''' </summary>
    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click

        INIWrite(spath, projeto, "dconexao", CheckBox27.Checked)
        INIWrite(spathg, "geral", "conexgeral", CheckBox1.Checked)

        Dim spcon As String = Mid(spath, 1, Len(spath) - 4) & "_conexao.ini"

        ' CSV settings go to the section named by the translated title, for the project entries
        ' too, which is where changed() reads them.
        INIWrite(spath, acha_idioma(ComboBox1.Text), "delimiter_csv", TextBox8.Text)
        INIWrite(spath, acha_idioma(ComboBox1.Text), "linhainicial_csv", TextBox9.Text)

        ' InStr matches both "Conexão do Projeto" and "Conexão do Projeto Web"; the inner test
        ' then picks the web keys, which carry a "_web" suffix in the project section.
        If InStr(acha_idioma(ComboBox1.Text), "Conexão do Projeto") > 0 Then
            If acha_idioma(ComboBox1.Text) = "Conexão do Projeto Web" Then
                INIWrite(spath, projeto, "stringODBC_web", TextBox3.Text, True)
                INIDelete(spath, acha_idioma(ComboBox1.Text), "nome_stringODBC_web")
                INIWrite(spath, acha_idioma(ComboBox1.Text), "tipo_stringODBC_web", ComboBox5.Text, True)

                ' CheckBox27 decides whether the companion file holds a copy of the string;
                ' unchecking it removes that copy.
                If CheckBox27.Checked = True Then
                    INIWrite(spcon, projeto, "stringODBC_web", TextBox3.Text, True)
                Else
                    INIDelete(spcon, projeto, "stringODBC_web")
                End If

                INIWrite(spath, projeto, "token_json_web", TextBox7.Text, False)
                INIWrite(spath, projeto, "usuario_json_web", TextBox1.Text, False)
                ' The password passes through cifrar here and through decifrar when changed()
                ' reads it, so the two calls must stay paired.
                INIWrite(spath, projeto, "senha_json_web", cifrar(TextBox2.Text), False)
                INIWrite(spath, projeto, "separador_json_web", TextBox4.Text)
                INIWrite(spath, projeto, "decimais_json_web", TextBox5.Text)
                INIWrite(spath, projeto, "milhares_json_web", TextBox6.Text)
            Else
                INIWrite(spath, projeto, "stringODBC", TextBox3.Text, True)
                INIDelete(spath, acha_idioma(ComboBox1.Text), "nome_stringODBC")
                INIWrite(spath, acha_idioma(ComboBox1.Text), "tipo_stringODBC", ComboBox5.Text, True)

                If CheckBox27.Checked = True Then
                    INIWrite(spcon, projeto, "stringODBC", TextBox3.Text, True)
                Else
                    INIDelete(spcon, projeto, "stringODBC")
                End If

                INIWrite(spath, projeto, "token_json", TextBox7.Text, False)
                INIWrite(spath, projeto, "usuario_json", TextBox1.Text, False)
                INIWrite(spath, projeto, "senha_json", cifrar(TextBox2.Text), False)
                INIWrite(spath, projeto, "separador_json", TextBox4.Text)
                INIWrite(spath, projeto, "decimais_json", TextBox5.Text)
                INIWrite(spath, projeto, "milhares_json", TextBox6.Text)
            End If

            ' grava_tipobanco receives the selected driver type for both project variants.
            grava_tipobanco(ComboBox5.Text)

            ' With CheckBox1 checked, the string is copied into the general file both under
            ' "geral" and under the entry's own section, and the driver flags there are rewritten.
            If CheckBox1.Checked = True Then
                INIWrite(spathg, "geral", "stringODBC", TextBox3.Text, True)

                INIWrite(spathg, acha_idioma(ComboBox1.Text), "nome_stringODBC", TextBox3.Text, True)
                INIWrite(spathg, acha_idioma(ComboBox1.Text), "tipo_stringODBC", ComboBox5.Text, False)

                ' Every driver flag is first reset to False, so at most one is True after the
                ' Select Case.
                INIWrite(spathg, "geral", "hana", False)
                INIWrite(spathg, "geral", "sqlclient", False)
                INIWrite(spathg, "geral", "mysqlclient", False)
                INIWrite(spathg, "geral", "oracleclient", False)
                INIWrite(spathg, "geral", "csv", False)
                INIWrite(spathg, "geral", "postgreclient", False)
                INIWrite(spathg, "geral", "firebirdclient", False)
                INIWrite(spathg, "geral", "Sybase", False)
                INIWrite(spathg, "geral", "advantageclient", False)
                INIWrite(spathg, "geral", "oledb", False)
                INIWrite(spathg, "geral", "odbc", False)
                INIWrite(spathg, "geral", "sqlite", False)

                ' The type is lowercased before matching, e.g. "MySQL" becomes "mysql" and sets
                ' mysqlclient to True; a type with no case here, such as "JSON" or "Hive", leaves
                ' every flag False.
                Select Case LCase(ComboBox5.Text)
                    Case "hana"
                        INIWrite(spathg, "geral", "hana", True)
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
                    Case "postgre"
                        INIWrite(spathg, "geral", "postgreclient", True)
                    Case "firebird"
                        INIWrite(spathg, "geral", "firebirdclient", True)
                    Case "sybase"
                        INIWrite(spathg, "geral", "Sybase", True)

                    Case "oracle"
                        INIWrite(spathg, "geral", "oracleclient", True)
                    Case "csv"
                        INIWrite(spathg, "geral", "csv", True)
                End Select
            Else
                ' When unchecked, the string is removed from "geral" and from the entry's section
                ' in the general file, and the driver flags keep their values.
                INIDelete(spathg, "geral", "stringODBC")
                INIDelete(spathg, acha_idioma(ComboBox1.Text), "nome_stringODBC")
                INIDelete(spathg, acha_idioma(ComboBox1.Text), "tipo_stringODBC")
            End If
        Else
            ' A named entry keeps all its keys, without suffix, in its own section of the project
            ' file.
            INIWrite(spath, acha_idioma(ComboBox1.Text), "nome_stringODBC", TextBox3.Text, True)
            INIWrite(spath, acha_idioma(ComboBox1.Text), "tipo_stringODBC", ComboBox5.Text, False)
            INIWrite(spath, acha_idioma(ComboBox1.Text), "usuario_json", TextBox1.Text, False)
            INIWrite(spath, acha_idioma(ComboBox1.Text), "token_json", TextBox7.Text, False)
            INIWrite(spath, acha_idioma(ComboBox1.Text), "senha_json", cifrar(TextBox2.Text), False)
            INIWrite(spath, acha_idioma(ComboBox1.Text), "separador_json", TextBox4.Text, False)
            INIWrite(spath, acha_idioma(ComboBox1.Text), "decimais_json", TextBox5.Text, False)
            INIWrite(spath, acha_idioma(ComboBox1.Text), "milhares_json", TextBox6.Text, False)

            ' The companion and general files receive only the name and type of a named entry; its
            ' JSON fields stay in the project file alone.
            If CheckBox27.Checked = True Then
                INIWrite(spcon, acha_idioma(ComboBox1.Text), "nome_stringODBC", TextBox3.Text, True)
                INIWrite(spcon, acha_idioma(ComboBox1.Text), "tipo_stringODBC", ComboBox5.Text, False)
            Else
                INIDelete(spcon, acha_idioma(ComboBox1.Text), "nome_stringODBC")
                INIDelete(spcon, acha_idioma(ComboBox1.Text), "tipo_stringODBC")
            End If

            If CheckBox1.Checked = True Then
                INIWrite(spathg, acha_idioma(ComboBox1.Text), "nome_stringODBC", TextBox3.Text, True)
                INIWrite(spathg, acha_idioma(ComboBox1.Text), "tipo_stringODBC", ComboBox5.Text, False)
            Else
                INIDelete(spathg, acha_idioma(ComboBox1.Text), "nome_stringODBC")
                INIDelete(spathg, acha_idioma(ComboBox1.Text), "tipo_stringODBC")
            End If
        End If



        MsgBox(acha_idioma("Conexão salva!"))

    End Sub
    ''' <summary>
    ''' Appends a sample connection string for each supported type to the exemplos box; since the
    ''' text is appended, each call adds another full copy, and Load calls it once.
    ''' </summary>
    Sub sexemplos()
        exemplos.AppendText("SQL Server:" & Environment.NewLine)
        exemplos.AppendText("Server=myServerAddress;Database=myDataBase;User Id=myUsername;Password=myPassword;" & Environment.NewLine)
        exemplos.AppendText("Access 64bits:" & Environment.NewLine)
        exemplos.AppendText("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=path\database.accdb" & Environment.NewLine)
        exemplos.AppendText("Access 32bits:" & Environment.NewLine)
        exemplos.AppendText("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\mydatabase.mdb;User Id=admin;Password=;" & Environment.NewLine)
        exemplos.AppendText("MySQL:" & Environment.NewLine)
        exemplos.AppendText("Server=myServerAddress;Database=myDataBase;Uid=myUsername;Pwd=myPassword;Direct=True;Provider=mysql" & Environment.NewLine)
        exemplos.AppendText("Postgres:" & Environment.NewLine)
        exemplos.AppendText("Server=127.0.0.1;Port=5432;Database=myDataBase;User Id=myUsername;Password=myPassword;Provider=Postgresql" & Environment.NewLine)
        exemplos.AppendText("Firebird:" & Environment.NewLine)
        exemplos.AppendText("User=SYSDBA;Password=masterkey;Database=SampleDatabase.fdb;DataSource=localhost;" & Environment.NewLine)
        exemplos.AppendText("Oracle" & Environment.NewLine)
        exemplos.AppendText("SERVER=(DESCRIPTION=(ADDRESS=(PROTOCOL=TCP)(HOST=MyHost)(PORT=MyPort))(CONNECT_DATA=(SERVICE_NAME=MyOracleSID)));uid=seulogin;pwd=suasenha;Direct=True;Provider=oracle" & Environment.NewLine)
        exemplos.AppendText("SQLite" & Environment.NewLine)
        exemplos.AppendText("Provider=SQLite;Data Source = path\TABELA.db;Version=3;" & Environment.NewLine)
        exemplos.AppendText("Sybase" & Environment.NewLine)
        exemplos.AppendText("Host=server:porta;Server=nomebanco;User ID=xxx;Password=xxx;DBN=databasename" & Environment.NewLine)
        exemplos.AppendText("HIVE" & Environment.NewLine)
        exemplos.AppendText("Cache Location=C:\\cache.db;Cache MetaData=True;Server=127.0.0.1;Port=10000;TransportMode=BINARY" & Environment.NewLine)
        exemplos.AppendText("csv" & Environment.NewLine)
        exemplos.AppendText("e:\bases\arquiv.csv" & Environment.NewLine)
        exemplos.AppendText("Hana:" & Environment.NewLine)
        exemplos.AppendText("Provider Name = ODBC; Server = <your DSN>; User ID = myUsername; Password = ***" & Environment.NewLine)

    End Sub

    Private Sub ComboBox5_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Both project entries are refused before any confirmation. After a Yes, the dconexao,
    ''' gravarsem and sempregravar keys are removed from the project section and conexgeral from the
    ''' projeto section of the general file, before the entry's own section is removed.
    ''' </summary>
    Private Sub ExcluirConexãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirConexãoToolStripMenuItem.Click


        If acha_idioma(ComboBox1.Text) = "Conexão do Projeto" Or acha_idioma(ComboBox1.Text) = "Conexão do Projeto Web" Then
            MsgBox(acha_idioma("Conexão do Projeto não pode ser excluída!"), MsgBoxStyle.Information)
            Exit Sub
        Else

            If MsgBox("Deseja excluir a conexão: " & ComboBox1.Text & " ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                INIDelete(spath, projeto, "dconexao")
                INIDelete(spath, projeto, "gravarsem")
                INIDelete(spath, projeto, "sempregravar")
                INIDelete(spathg, projeto, "conexgeral")

                If acha_idioma(ComboBox1.Text) = "Conexão do Projeto" Or acha_idioma(ComboBox1.Text) = "Conexão do Projeto Web" Then
                    MsgBox(acha_idioma("Conexão do Projeto não pode ser excluída!"), MsgBoxStyle.Information)
                Else
                    ' INIDeleteSec drops the entry's whole section from the project file; the
                    ' general file loses its two keys only while CheckBox1 is checked.
                    INIDeleteSec(spath, acha_idioma(ComboBox1.Text))
                    If CheckBox1.Checked Then
                        INIDelete(spathg, acha_idioma(ComboBox1.Text), "nome_stringODBC")
                        INIDelete(spathg, acha_idioma(ComboBox1.Text), "tipo_stringODBC")
                    End If
                End If

                ComboBox1.Items.Remove(ComboBox1.SelectedItem)
                ComboBox1.Text = ""
                ComboBox5.Text = ""
                TextBox3.Text = ""
                MsgBox(acha_idioma("Conexão excluída!"))
            End If
        End If

    End Sub


    ''' <summary>
    ''' Checks run in order: same name as the project, empty input (which InputBox also returns on
    ''' cancel), disallowed characters, then a duplicate name. The first failure ends the method.
    ''' Nothing is written to disk here; the entry's section appears only when it is saved.
    ''' </summary>
    Private Sub NovaConexãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NovaConexãoToolStripMenuItem.Click
        Dim nova As String = ""
        nova = InputBox("Nome da conexão: ", "Conexão")
        If Trim(LCase(nova)) = Trim(LCase(projeto)) Then
            MsgBox("Nome da conexão não pode ter o mesmo nome do projeto!")
            Exit Sub
        End If
        If Trim(nova) = "" Then
            MsgBox("Cancelado!")
            Exit Sub
        End If

        ' Only ASCII letters (codes 65–90 and 97–122), digits (48–57), "_" and "-" pass. For
        ' example, "vendas_2" is accepted, while "vendas 2" stops at the space (code 32).
        For i As Integer = 1 To Len(nova)
            If (Asc(Mid(nova, i, 1)) >= 97 And Asc(Mid(nova, i, 1)) <= 122) Or (Asc(Mid(nova, i, 1)) >= 65 And Asc(Mid(nova, i, 1)) <= 90) Or Mid(nova, i, 1) = "_" Or Mid(nova, i, 1) = "-" Or (Asc(Mid(nova, i, 1)) >= 48 And Asc(Mid(nova, i, 1)) <= 57) Then
            Else
                MessageBox.Show(ActiveForm, "Atenção, o nome do projeto nao pode conter acentos, espaços ou qualquer caracter especial!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next

        For i As Integer = 0 To ComboBox1.Items.Count - 1
            ' The comparison is trimmed and case-insensitive, so "Vendas" clashes with an existing
            ' "vendas".
            If Trim(LCase(nova)) = Trim(LCase(ComboBox1.Items(i))) Then
                MsgBox("Nome da Conexão já existente!")
                Exit Sub
            End If
        Next

        If Trim(nova) <> "" Then
            ComboBox1.Items.Add(nova)
            ComboBox1.Text = nova
            ' Selecting the new last item raises SelectedIndexChanged, so changed() reads the
            ' entry's section before any key has been saved for it.
            ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        changed()
    End Sub
    ''' <summary>
    ''' Loads the selected entry into the form. csec and csuf choose where the JSON fields come
    ''' from: the project section with no suffix for the project entry, the project section with
    ''' "_web" for the web entry, and the entry's own section otherwise. For example, for "Conexão
    ''' do Projeto Web" the user field is read from key "usuario_json_web" in section projeto, the
    ''' same key that Save writes.
    ''' </summary>
    Sub changed()
        If emcarga = False Then
            ' The stored "True"/"False" text is converted to Boolean on assignment; a missing key
            ' uses the "False" default.
            CheckBox27.Checked = Trim(INIRead(spath, projeto, "dconexao", "False"))
            CheckBox1.Checked = Trim(INIRead(spathg, "geral", "conexgeral", "False"))

            Dim csec As String = acha_idioma(ComboBox1.Text)
            Dim csuf As String = ""
            If acha_idioma(ComboBox1.Text) = "Conexão do Projeto" Then
                csec = projeto
                TextBox3.Text = INIRead(spath, projeto, "stringODBC", "")
                ' For both project entries the driver type comes from acha_conexao rather than
                ' from a key in these sections, and achai turns it into a list index.
                ComboBox5.SetSelected(achai(acha_conexao(ComboBox1.Text)), True)
            ElseIf acha_idioma(ComboBox1.Text) = "Conexão do Projeto Web" Then
                csec = projeto
                csuf = "_web"
                TextBox3.Text = INIRead(spath, projeto, "stringODBC_web", "")
                ComboBox5.SetSelected(achai(acha_conexao(ComboBox1.Text)), True)
            Else
                ' A named entry reads its type and string from its own section, keyed by the list
                ' text itself.
                ComboBox5.SetSelected(achai(INIRead(spath, ComboBox1.Text, "tipo_stringODBC", "")), True)
                TextBox3.Text = INIRead(spath, ComboBox1.Text, "nome_stringODBC", "", True)

                Dim spcon As String = Mid(spath, 1, Len(spath) - 4) & "_conexao.ini"
                ' With CheckBox27 checked, just selecting a named entry writes its string into the
                ' companion file, before any save.
                If CheckBox27.Checked = True Then
                    INIWrite(spcon, ComboBox1.Text, "nome_stringODBC", TextBox3.Text, True)
                End If
            End If

            TextBox8.Text = INIRead(spath, acha_idioma(ComboBox1.Text), "delimiter_csv")
            TextBox9.Text = INIRead(spath, acha_idioma(ComboBox1.Text), "linhainicial_csv")

            TextBox1.Text = INIRead(spath, csec, "usuario_json" & csuf)
            TextBox7.Text = INIRead(spath, csec, "token_json" & csuf)
            ' decifrar reverses the cifrar applied when saving.
            TextBox2.Text = decifrar(INIRead(spath, csec, "senha_json" & csuf))
            TextBox4.Text = INIRead(spath, csec, "separador_json" & csuf)
            TextBox5.Text = INIRead(spath, csec, "decimais_json" & csuf)
            TextBox6.Text = INIRead(spath, csec, "milhares_json" & csuf)
        End If
    End Sub
    ''' <summary>
    ''' Returns the first matching index, or 0 when there is none.
    ''' </summary>
    Function achai(ByVal txt As String) As Integer
        For i As Integer = 0 To ComboBox5.Items.Count - 1
            If ComboBox5.Items(i) = txt Then
                achai = i
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Same linear search, over the connection list; because the project entry is added first, the
    ''' default result 0 selects it.
    ''' </summary>
    Function achan(ByVal txt As String) As Integer
        For i As Integer = 0 To ComboBox1.Items.Count - 1
            If ComboBox1.Items(i) = txt Then
                achan = i
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' CSV is refused, strings containing "xpoprovider" in any letter case go to XPO, and all
    ''' others are opened through oconexao.
    ''' </summary>
    Private Sub TestarConexãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestarConexãoToolStripMenuItem.Click
        Dim tipo = acha_tipoc(ComboBox5.Text)
        If tipo = "csv" Then
            MsgBox("Teste não disponível para csv!")
            Exit Sub
        End If
        If InStr(LCase(TextBox3.Text), "xpoprovider") > 0 Then
            Try
                ' DatabaseAndSchema lets XPO create the database and schema if they are missing;
                ' this branch reports only failures.
                XpoDefault.GetDataLayer(TextBox3.Text, DevExpress.Xpo.DB.AutoCreateOption.DatabaseAndSchema)
            Catch ex As Exception
                MessageBox.Show(ActiveForm, "Erro ao testar: " & ex.Message, projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        Else
            Try
                ' Each "path" in the string is replaced by pastaprojeto, so a sample such as "Data
                ' Source=path\database.accdb" points into the project folder.
                Dim oc = oconexao(Replace(TextBox3.Text, "path", pastaprojeto), "", tipo, "", "")
                oc.open
                Try
                    ' Reading the "Tables" schema tests more than just opening the connection; the
                    ' Finally block closes it whether or not that call throws.
                    Dim pdt As DataTable = oc.GetSchema("Tables")
                Finally
                    oc.close
                End Try
                MessageBox.Show(ActiveForm, "Teste realizado com sucesso!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ActiveForm, "Erro ao testar: " & ex.Message, projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Clears the general connection: the shared string, the entry's keys and every driver flag
    ''' (including "hive") are removed. conexgeral is set to "False", so changed() shows CheckBox1
    ''' unchecked next time.
    ''' </summary>
    Private Sub LimparConexãoGeralToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LimparConexãoGeralToolStripMenuItem.Click
        If MsgBox("Deseja limpar a conexão geral?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            INIDelete(spathg, "geral", "stringODBC")
            INIDelete(spathg, acha_idioma(ComboBox1.Text), "nome_stringODBC")
            INIDelete(spathg, acha_idioma(ComboBox1.Text), "tipo_stringODBC")

            INIDelete(spathg, "geral", "sqlclient")
            INIDelete(spathg, "geral", "sqlite")
            INIDelete(spathg, "geral", "hana")
            INIDelete(spathg, "geral", "mysqlclient")
            INIDelete(spathg, "geral", "oracleclient")
            INIDelete(spathg, "geral", "csv")
            INIDelete(spathg, "geral", "postgreclient")
            INIDelete(spathg, "geral", "firebirdclient")
            INIDelete(spathg, "geral", "Sybase")
            INIDelete(spathg, "geral", "hive")
            INIDelete(spathg, "geral", "advantageclient")
            INIDelete(spathg, "geral", "oledb")
            INIDelete(spathg, "geral", "odbc")

            INIDelete(spathg, acha_idioma(ComboBox1.Text), "nome_stringODBC")
            INIDelete(spathg, acha_idioma(ComboBox1.Text), "tipo_stringODBC")

            INIWrite(spathg, "geral", "conexgeral", "False")
            MsgBox(acha_idioma("Conexão geral limpa!"))
        End If

    End Sub

    ''' <summary>
    ''' Fills in a sample string only when the box is empty, so switching type never overwrites text
    ''' the user typed.
    ''' </summary>
    Private Sub ComboBox5_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles ComboBox5.SelectedIndexChanged
        Select Case ComboBox5.Text
            Case "Hana"
                If Trim(TextBox3.Text) = "" Then
                    TextBox3.Text = "Provider Name = ODBC; Server = <your DSN>; User ID = myUsername; Password = ***'"
                End If
            Case "OLEDB"
                ' nform.versao "32" selects the .mdb sample; any other value selects the .accdb
                ' one with the "path" placeholder.
                If nform.versao = "32" Then
                    If Trim(TextBox3.Text) = "" Then
                        TextBox3.Text = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\mydatabase.mdb;User Id=admin;Password=;"
                    End If
                Else
                    If Trim(TextBox3.Text) = "" Then
                        TextBox3.Text = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=path\database.accdb"
                    End If
                End If
            Case "SQL"
                If Trim(TextBox3.Text) = "" Then
                    TextBox3.Text = "Server=myServerAddress;Database=myDataBase;User Id=myUsername;Password=myPassword;"
                End If
            Case "MySQL"
                If Trim(TextBox3.Text) = "" Then
                    TextBox3.Text = "Server=myServerAddress;Database=myDataBase;Uid=myUsername;Pwd=myPassword;Direct=True;Provider=mysql"
                End If
            Case "Postgre"
                If Trim(TextBox3.Text) = "" Then
                    TextBox3.Text = "Server=127.0.0.1;Port=5432;Database=myDataBase;User Id=myUsername;Password=myPassword;Provider=Postgresql"
                End If
            Case "Firebird"
                If Trim(TextBox3.Text) = "" Then
                    TextBox3.Text = "User=SYSDBA;Password=masterkey;Database=SampleDatabase.fdb;DataSource=localhost;"
                End If
            Case "Hive"
                If Trim(TextBox3.Text) = "" Then
                    TextBox3.Text = "Cache Location=C:\\cache.db;Cache MetaData=True;Server=127.0.0.1;Port=10000;TransportMode=BINARY"
                End If
            Case "Oracle"
                If Trim(TextBox3.Text) = "" Then
                    TextBox3.Text = "SERVER=(DESCRIPTION=(ADDRESS=(PROTOCOL=TCP)(HOST=MyHost)(PORT=MyPort))(CONNECT_DATA=(SERVICE_NAME=MyOracleSID)));uid=seulogin;pwd=suasenha;Direct=True;Provider=oracle"
                End If
            Case "SQLite"
                If Trim(TextBox3.Text) = "" Then
                    TextBox3.Text = "Provider=SQLite;Data Source = path\TABELA.db;Version=3;"
                End If
            Case "Sybase"
                If Trim(TextBox3.Text) = "" Then
                    TextBox3.Text = "UID=xxx;PWD=xxx;Server=xxx;persist security info=true; ASTART=No;"
                End If
            Case "MongoDB"
                If Trim(TextBox3.Text) = "" Then
                    TextBox3.Text = "Driver = Devart ODBC driver for MongoDB; Server = 192.168.0.227; Port = 27017; Database = DB"
                End If
            Case "csv"
                If Trim(TextBox3.Text) = "" Then
                    TextBox3.Text = "e:\base\arquivo.csv   (apenas o caminho completo e nome do arquivo.csv"
                End If
        End Select

        ' Only "JSON" relabels the string box as a URL and enables GroupControl6; every other type
        ' disables it.
        If ComboBox5.Text = "JSON" Then
            Label4.Text = "URL:"
            GroupControl6.Enabled = True
        Else
            Label4.Text = "Conexão:"
            GroupControl6.Enabled = False
        End If
    End Sub

    Private Sub form_conexao_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        MenuStrip1.Visible = True
    End Sub
End Class
