Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.Charts
Imports FirebirdSql.Data.FirebirdClient
Imports DevExpress.LookAndFeel

Public Class form_usernew
    ''' <summary>
    ''' Path of the main configuration file returned by pconfig(); per-project keys such as each
    ''' user's connection and GPT options are read from and written to it under the section named by
    ''' projeto.
    ''' </summary>
    Dim spath, sori As String
    Dim vlogin As String = ""
    Dim ssite As String = ""
    ''' <summary>
    ''' Set to True by le_users when a custom user query (queryuc) is configured; from then on the
    ''' form works against that query's users and not the local user table.
    ''' </summary>
    Dim ext As Boolean = False
    ''' <summary>
    ''' Path of Configs\config1.ini, which holds the shared "section" keys: first-access flags, the
    ''' custom user query, the user connection and the per-user export/edit flags.
    ''' </summary>
    Dim spath1 As String
    ''' <summary>
    ''' Builds the form in a fixed order: fill the login list (le_users) before carregau, because
    ''' carregau looks up whatever is in text2, and fill Listbox1/ComboBox2 with modules before
    ''' carregau selects the user's projects among them.
    ''' </summary>
    Private Sub fusuarios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' In the development profile the module and tab lists are read-only, so project and
            ' tab permissions shown here cannot be edited.
            If perfildesenv Then
                Listbox1.Enabled = False
                ComboBox2.Enabled = False
                list6.Enabled = False
            End If
            Me.Text = "Cadastro de Usuários"
            Me.Icon = nform.Icon
            ' spath1 and spath must be set before le_users and carregau run, since both read their
            ' keys through these fields.
            spath1 = pastaprojeto & "\Configs\config1.ini"
            spath = pconfig()
            Dim sp As String
            sp = pastaprojeto & "\Configs\MenuBI_config.ini"
            le_users(conexaou)
            Dim linhas() As String
            ' Collects connection names for ComboBox1: each line holding "nome_stringODBC" belongs
            ' to the nearest INI section header above it, so the loop walks backwards to the first
            ' line containing "]".
            If File.Exists(spath) Then
                linhas = System.IO.File.ReadAllLines(spath, System.Text.Encoding.Default)
                ComboBox1.Items.Clear()
                For i = 0 To UBound(linhas)
                    If InStr(linhas(i), "nome_stringODBC") > 0 Then
                        Dim nomeconf, nome1 As String
                        Dim ii As Integer
                        nome1 = ""
                        ii = 0
                        ' Walks upward from the line just before the match; if no header is found,
                        ' ii stays 0 and nothing is added.
                        For j = i - 1 To 0 Step -1
                            ii = InStr(linhas(j), "]")
                            If ii > 0 Then
                                nome1 = linhas(j)
                                Exit For
                            End If
                        Next
                        If ii > 0 Then
                            ' Takes the text between the first character and the "]": for
                            ' "[Vendas]" ii is 8, so Mid(nome1, 2, 6) gives "Vendas"; this assumes
                            ' "[" is the first character of the header line.
                            nomeconf = Trim(Mid(nome1, 2, ii - 2))
                            ' Connections whose translated name is "Conexão do Projeto" are left
                            ' out of the list.
                            If Trim(acha_idioma(nomeconf)) <> "Conexão do Projeto" Then
                                ComboBox1.Items.Add(nomeconf)
                            End If

                        End If
                    End If
                Next
            End If
            linhas = Nothing
            Listbox1.Items.Clear()
            ComboBox2.Items.Clear()
            ' Scans panel1 through panel500 in MenuBI_config.ini; a module is offered only when
            ' its "modulo" value is non-blank and a folder of that name exists under pastaprojeto,
            ' and the same list feeds both Listbox1 and ComboBox2.
            For i = 1 To 500
                Dim p As String
                p = Trim(INIRead(sp, "panel" & Trim(i), "modulo", ""))
                If Trim(p) <> "" Then
                    If Directory.Exists(pastaprojeto & "\" & p) Then
                        Listbox1.Items.Add(p)
                        ComboBox2.Items.Add(p)
                    End If
                End If
            Next
            text2.Focus()
            ' Tag selects the first-access modes: "prim" creates a new login, "primm" and
            ' "primeiro" force a password change for the current login, which is why text2 is
            ' locked in those two; all three hide the permission panel and the New and Delete menu
            ' entries.
            If Tag = "prim" Or Tag = "primm" Or Tag = "primeiro" Then
                Me.Height = 200
                TablePanel3.Visible = False
                NovoToolStripMenuItem.Visible = False
                ExcluirToolStripMenuItem.Visible = False
                NovoToolStripMenuItem.Visible = False
                text2.Focus()
                If Tag = "primm" Or Tag = "primeiro" Then
                    Label1.Text = "Login"
                    text2.Enabled = False
                Else
                    Label1.Text = "Novo Login"
                End If
            End If
            ' INIRead returns text, so "True"/"False" in the INI is converted implicitly to the
            ' Boolean Checked value; any other text would raise and fall into the Catch below.
            CheckBox3.Checked = INIRead(spath1, "section", "primeiroacesso", CStr(False))
            CheckBox11.Checked = INIRead(spath, projeto, "atualizacaologin", CStr(False))
            CheckBox40.Checked = INIRead(spath, projeto, "perfiladm", CStr(False))
            carregau()
            ' The saved skin from MenuBI_config.ini wins; when none is set, both the default and
            ' this form's look fall back to "DevExpress Style".
            Me.LookAndFeel.UseDefaultLookAndFeel = False
            Dim skinName As String
            skinName = INIRead(pastaprojeto & "\configs\menuBI_config.ini", "MenuBI", "skin", "")
            If Not String.IsNullOrWhiteSpace(skinName) Then
                Me.LookAndFeel.SetSkinStyle(skinName)
            Else
                UserLookAndFeel.Default.SetSkinStyle("DevExpress Style")
                Me.LookAndFeel.SetSkinStyle("DevExpress Style")
            End If
        Catch ex As Exception
            MsgBox("Erro ao abrir: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Doubles every single quote so a value can sit inside a quoted SQL literal: "it's" becomes
    ''' "it''s".
    ''' </summary>
    Private Function sqltexto(ByVal valor As Object) As String
        Return Replace(CStr(valor), "'", "''")
    End Function
    ''' <summary>
    ''' Clears the password box and every selection in the tab list and the project list, leaving
    ''' the items themselves in place.
    ''' </summary>
    Sub limpa()
        Text1.Text = ""
        For i As Integer = 0 To list6.Items.Count - 1
            list6.SetSelected(i, False)
        Next
        For i As Integer = 0 To Listbox1.Items.Count - 1
            Listbox1.SetSelected(i, False)
        Next
    End Sub
    ''' <summary>
    ''' Choosing another login reloads every option and permission shown on the form for that login.
    ''' </summary>
    Private Sub text2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles text2.SelectedIndexChanged
        carregau()
    End Sub
    ''' <summary>
    ''' Loads the chosen login's settings from three stores: the user table (password and S/N flags,
    ''' only when no custom user query is set), the INI files (per-user keys prefixed with the login
    ''' name) and the projects table in menu.db.
    ''' </summary>
    Sub carregau()
        Try
            GroupBox1.Visible = True
            status.Text = ""
            ' With a custom user query the user table is not read here, so the password and
            ' table-backed flags keep whatever values they already had.
            If Trim(decifrar(INIRead(spath1, "section", "queryuc", ""))) = "" Then
                Dim sq As String
                ' A login may be stored either encrypted or in plain text, so the lookup matches
                ' both forms of text2.
                sq = "Select * from " & sqlu & " where usuario='" & sqltexto(cifrar(text2.Text)) & "' or usuario='" & sqltexto(text2.Text) & "'"
                limpa()
                Dim cone1, dread
                cone1 = oconexao(conexaou, "", tipou)
                dread = ExecutaSQLDataReader(sq, conexaou, tipou, False, cone1)
                ' The decrypted password is kept in sori so salvar can refuse a forced password
                ' change that leaves the password unchanged.
                If dread.Read Then
                    Text1.Text = decifrar(dread.Item("senha"))
                    SimpleButton1.Visible = False
                    sori = Text1.Text
                    ' Resets every table- and INI-backed option first, so a failure inside the
                    ' inner Try leaves the form showing defaults and not the previous user's
                    ' values.
                    CheckBox1.Checked = False
                    gptplus.Checked = False
                    gptkey.Text = ""
                    ComboBox1.Text = ""
                    CheckBox15.Checked = False
                    CheckBox17.Checked = False
                    CheckBox2.Checked = False
                    CheckBox10.Checked = False
                    CheckBox5.Checked = False
                    CheckBox8.Checked = False
                    Try
                        ' Each table flag is checked only when the column holds "S"; a NULL
                        ' becomes "False" and any other value leaves the box unchecked.
                        If CStr(IIf(IsDBNull(dread.Item("lerbase")), "False", dread.Item("lerbase"))) = "S" Then CheckBox1.Checked = True Else CheckBox1.Checked = False
                        gptplus.Checked = CBool(INIRead(spath, projeto, text2.Text + "_gptplus", "False"))
                        gptkey.Text = INIRead(spath, projeto, text2.Text + "_gptkey")
                        ComboBox1.Text = INIRead(spath, projeto, text2.Text + "_conexao")
                        CheckBox15.Checked = CBool(INIRead(spath1, "section", text2.Text & "_exportardashbxls", "False"))
                        CheckBox17.Checked = CBool(INIRead(spath1, "section", text2.Text & "_exportardashbword", "False"))
                        CheckBox2.Checked = CBool(INIRead(spath1, "section", text2.Text & "_editardados", "False"))

                        If CStr(IIf(IsDBNull(dread.Item("exportar")), "False", dread.Item("exportar"))) = "S" Then CheckBox10.Checked = True Else CheckBox10.Checked = False
                        If CStr(IIf(IsDBNull(dread.Item("somenteorca")), "False", dread.Item("somenteorca"))) = "S" Then CheckBox5.Checked = True Else CheckBox5.Checked = False
                        If CStr(IIf(IsDBNull(dread.Item("potimizacao")), "False", dread.Item("potimizacao"))) = "S" Then CheckBox8.Checked = True Else CheckBox8.Checked = False
                    Catch ex As Exception
                        MsgBox("Erro ao ler opções do usuário: " & ex.Message)
                    End Try
                Else
                    limpa()
                End If
                dread.Close()
                cone1.close()
            End If
            ' These keys live in the spathg file under "Section" and are named login + suffix, so
            ' renaming a login leaves its old keys behind and the new name starts with every box
            ' unchecked.
            mprojetos.Checked = INIRead(spathg, "Section", text2.Text & "_mprojetos", "False")
            mdesenvolvimento.Checked = INIRead(spathg, "Section", text2.Text & "_mdesenvolvimento", "False")
            mabas.Checked = INIRead(spathg, "Section", text2.Text & "_mabas", "False")
            CheckBox41.Checked = INIRead(spathg, "Section", text2.Text & "_check41", "False")
            CheckBox42.Checked = INIRead(spathg, "Section", text2.Text & "_check42", "False")
            CheckBox43.Checked = INIRead(spathg, "Section", text2.Text & "_check43", "False")
            CheckBox44.Checked = INIRead(spathg, "Section", text2.Text & "_check44", "False")
            CheckBox45.Checked = INIRead(spathg, "Section", text2.Text & "_check45", "False")
            CheckBox46.Checked = INIRead(spathg, "Section", text2.Text & "_check46", "False")
            CheckBox47.Checked = INIRead(spathg, "Section", text2.Text & "_check47", "False")
            CheckBox48.Checked = INIRead(spathg, "Section", text2.Text & "_check48", "False")
            CheckBox49.Checked = INIRead(spathg, "Section", text2.Text & "_check49", "False")
            CheckBox50.Checked = INIRead(spathg, "Section", text2.Text & "_check50", "False")
            CheckBox51.Checked = INIRead(spathg, "Section", text2.Text & "_check51", "False")
            CheckBox13.Checked = INIRead(spathg, "Section", text2.Text & "_check13", "False")
            CheckBox14.Checked = INIRead(spathg, "Section", text2.Text & "_check14", "False")
            CheckBox52.Checked = INIRead(spathg, "Section", text2.Text & "_check52", "False")
            CheckBox9.Checked = INIRead(spathg, "Section", text2.Text & "_check9", "False")
            CheckBox53.Checked = INIRead(spathg, "Section", text2.Text & "_check53", "False")
            CheckBox54.Checked = INIRead(spathg, "Section", text2.Text & "_check54", "False")
            CheckBox55.Checked = INIRead(spathg, "Section", text2.Text & "_check55", "False")
            CheckBox56.Checked = INIRead(spathg, "Section", text2.Text & "_check56", "False")
            CheckBox57.Checked = INIRead(spathg, "Section", text2.Text & "_check57", "False")
            CheckBox58.Checked = INIRead(spathg, "Section", text2.Text & "_check58", "False")
            CheckBox59.Checked = INIRead(spathg, "Section", text2.Text & "_check59", "False")
            CheckBox60.Checked = INIRead(spathg, "Section", text2.Text & "_check60", "False")
            navbi.Checked = INIRead(spathg, "Section", text2.Text & "_navbi", "False")
            navdashb.Checked = INIRead(spathg, "Section", text2.Text & "_navdashboard", "False")
            navplanilha.Checked = INIRead(spathg, "Section", text2.Text & "_navplanilha", "False")
            navcalendario.Checked = INIRead(spathg, "Section", text2.Text & "_navcalendario", "False")
            navgrafico.Checked = INIRead(spathg, "Section", text2.Text & "_navgrafico", "False")
            navimagem.Checked = INIRead(spathg, "Section", text2.Text & "_navimagem", "False")
            navmapa.Checked = INIRead(spathg, "Section", text2.Text & "_navmapa", "False")
            navlinha.Checked = INIRead(spathg, "Section", text2.Text & "_navlinha", "False")
            navrelatorio.Checked = INIRead(spathg, "Section", text2.Text & "_navrelatorio", "False")
            navweb.Checked = INIRead(spathg, "Section", text2.Text & "_navwebbrowser", "False")
            CheckBox6.Checked = INIRead(spathg, "Section", text2.Text & "_check6", "False")
            CheckBox7.Checked = INIRead(spathg, "Section", text2.Text & "_check7", "False")
            ' A development-profile user cannot change the first-access option and always gets
            ' CheckBox5 cleared; the password field and Panel8 stay usable only while CheckBox3 is
            ' checked.
            If perfildesenv And perfildesenvuser Then
                CheckBox3.Enabled = False
                CheckBox5.Checked = False
                If CheckBox3.Checked = False Then
                    Panel8.Enabled = False
                    TablePanel3.Visible = False
                    Text1.Enabled = False
                Else
                    Panel8.Enabled = True
                    TablePanel3.Visible = False
                    Text1.Enabled = True
                End If
            End If
            Dim squp As String
            ' The sqlup key is read here only to be written to the log.
            squp = INIRead(spath1, "section", "sqlup", "")
            grava_log("sqlup", squp)
            Dim con1, pr_tip, sq1 As String
            con1 = INIRead(spath1, "section", "conexaomenu", "")
            pr_tip = pastaprojeto & "\menu.db"
            ' Project assignments always come from menu.db in the project folder through SQLite,
            ' whatever the conexaomenu key holds.
            con1 = "Provider=SQLite; Data Source =" & pr_tip & ";Read Uncommitted=true;"
            pr_tip = "sqlite"
            Dim cone2, dread2, listaDeProjeto
            Dim itens As String = ""

            ' Grouping by nomeprojeto returns each assigned project once; the names are joined
            ' with commas and split again into listaDeProjeto.
            sq1 = "Select nomeprojeto from projetos where usuario='" & sqltexto(text2.Text) & "' group by nomeprojeto"
            cone2 = oconexao(con1, pr_tip, pr_tip)
            dread2 = ExecutaSQLDataReader(sq1, con1, pr_tip, True, cone2)
            Do While dread2.Read
                If Trim(itens) <> "" Then itens = itens & ","
                itens = itens & IIf(IsDBNull(dread2.Item("nomeprojeto")), "", dread2.Item("nomeprojeto"))
            Loop
            listaDeProjeto = Split(itens, ",")
            dread2.Close()
            cone2.close()
            ' No rows leaves itens empty, and the selection cleared by limpa stays as it is.
            If Trim(itens) <> "" Then
                ' With mmaster set, Listbox1 is replaced by exactly the user's projects, all
                ' selected; otherwise only modules already listed from the panels are selected,
                ' and assigned projects not among them are not shown.
                If mmaster Then
                    Listbox1.Items.Clear()
                    For ii As Integer = 0 To UBound(listaDeProjeto)
                        Listbox1.Items.Add(listaDeProjeto(ii))
                        Listbox1.SetSelected(Listbox1.Items.Count - 1, True)
                    Next
                Else
                    For i As Integer = 0 To Listbox1.Items.Count - 1
                        For ii As Integer = 0 To UBound(listaDeProjeto)
                            If Trim(Listbox1.Items(i)) = Trim(listaDeProjeto(ii)) Then
                                Listbox1.SetSelected(i, True)
                            End If
                        Next
                    Next
                End If
            End If
        Catch ex As Exception
            MsgBox("Erro ao mudar usuario: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the login list from one of three sources: Active Directory when dominio_ad is set, a
    ''' custom query stored encrypted under queryuc, or the local user table; it also sets the
    ''' shared conexaou/tipou that every later query on this form uses.
    ''' </summary>
    Sub le_users(ByVal con As String)
        Try
            text2.Items.Clear()
            Dim dominio_ad1 As String
            dominio_ad1 = Trim(INIRead(pastaprojeto & "\configs\config_geral.ini", "geral", "dominio_ad", ""))
            ' With a domain configured, the list holds each SAMAccountName the LDAP search
            ' returns, and the Exit Sub skips the user table, the connection setup and the user
            ' limit.
            If dominio_ad1 <> "" Then
                Dim domainController As String = dominio_ad1
                Dim server As String = "LDAP://"
                If domainController = "" Then domainController = System.Environment.UserDomainName
                Using rede As New DirectoryServices.DirectoryEntry(server & domainController)
                    Using buscar As New DirectoryServices.DirectorySearcher(rede)
                        Using retornos As DirectoryServices.SearchResultCollection = buscar.FindAll
                            For Each retorno As DirectoryServices.SearchResult In retornos
                                If snull(retorno.GetDirectoryEntry.Properties("SAMAccountName").Value, "") <> "" Then
                                    text2.Items.Add(snull(retorno.GetDirectoryEntry.Properties("SAMAccountName").Value, ""))
                                End If
                            Next
                        End Using
                    End Using
                End Using
                Exit Sub
            End If
            Dim sq As String
            ' An empty queryuc means the built-in user table; a non-empty one switches to external
            ' users and hides the password, delete and the table-backed options that cannot be
            ' stored for them.
            sq = decifrar(INIRead(spath1, "section", "queryuc", ""))
            If Trim(sq) = "" Then
                If File.Exists(pastaprojeto & "\user.db") Then
                    ' When user.db exists in the project folder, the table name in sqlu is
                    ' replaced so the query targets that database's user table.
                    sqlu = "UserFenraVel"
                End If
                sq = "Select usuario from " & sqlu & " group by usuario order by usuario"
            Else
                ext = True
                ExcluirToolStripMenuItem.Visible = False
                CheckBox1.Visible = False
                CheckBox5.Visible = False
                Label4.Visible = False
                Label2.Visible = False
                Text1.Visible = False
            End If
            Dim conu, typeu As String
            ' A configured conexaou (stored encrypted) takes priority; without it, an existing
            ' user.db is opened through SQLite. The type comes from tipo_stringODBC and falls back
            ' to "sqlite" when that key is empty or unknown.
            conu = Trim(decifrar(INIRead(spath1, "section", "conexaou", "")))
            typeu = ""
            If conu = "" Then
                If File.Exists(pastaprojeto & "\user.db") Then
                    Dim lconuser As String
                    lconuser = pastaprojeto & "\user.db"
                    conexaou = "Provider=SQLite; Data Source =" & lconuser & ";Version=3;"
                End If
            End If
            If conu <> "" Then
                typeu = acha_tipoc(INIRead(spath1, "section", "tipo_stringODBC", ""))
                conexaou = conu
                If typeu <> "" Then
                    tipou = typeu
                Else
                    tipou = "sqlite"
                End If
            Else
                tipou = "sqlite"
            End If
            Dim cone1 = oconexao(conexaou, "", tipou)
            ' Without a usable connection or reader the form cannot manage users, so it reports
            ' the error and closes.
            If cone1 Is Nothing Then

                MsgBox("Erro de conexão ao cadastro do usuário!")
                Me.Close()
                Exit Sub
            End If
            Dim dread = ExecutaSQLDataReader(sq, conexaou, tipou, False, cone1)
            If dread Is Nothing Then
                MsgBox("Erro de query externa ao cadastro do usuário!")
                Me.Close()
                Exit Sub
            End If
            grava_log("con1=", "", "tipo: " & tipou & " / " & sq)
            Try
                Do While dread.Read
                    ' Login names are decrypted for display; salvar and carregau then match both
                    ' encrypted and plain forms.
                    text2.Items.Add(Trim(decifrar(dread.Item("usuario"))))
                Loop
            Catch ex1 As Exception
                MsgBox("Erro ao ler usuário: " & ex1.Message)
            Finally
                dread.Close()
                cone1.close()
            End Try
            Dim limite As String
            ' ulimite caps how many logins may exist: with ulimite = 5 and five names loaded, 5 >=
            ' 5 hides the New entry; a non-numeric value sets no cap.
            limite = INIRead(spath, projeto, "ulimite", "")
            If IsNumeric(limite) Then
                If text2.Items.Count >= limite Then
                    NovoToolStripMenuItem.Visible = False
                End If
            End If
            dread.Close()
        Catch ex As Exception
            MsgBox("Erro ao ler usuário: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' A Tag of "sair" ends the whole application through End and not just this form.
    ''' </summary>
    Private Sub SairToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem1.Click
        If SairToolStripMenuItem1.Tag = "sair" Then
            End
        End If
        Me.Close()
    End Sub
    Private Sub SalvarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem1.Click
        Call salvar()
    End Sub
    ''' <summary>
    ''' Saves in this order: validation, the user table row, the menu.db project list, the per-user
    ''' INI flags, reloading the login list, first-access follow-up, the global settings and finally
    ''' the per-tab permissions.
    ''' </summary>
    Sub salvar()
        ' When creating the first login ("prim"), the name "admin" is refused whatever its case or
        ' surrounding spaces.
        If Tag = "prim" And Trim(LCase(text2.Text)) = "admin" Then
            MessageBox.Show(Form.ActiveForm, "Login já existe, escolha outro nome.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' A forced password change is rejected while the password still equals the one loaded into
        ' sori by carregau.
        If (Tag = "primm" Or Tag = "primeiro") AndAlso sori = Trim(Text1.Text) Then
            MessageBox.Show(Form.ActiveForm, "A senha deve ser alterada.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If modo = "desenv" AndAlso perfildesenvuser Then
            MsgBox("Somente usuário Administrador pode ativar a opção Perfil Desenvolvimento!")
            Exit Sub
        End If
        Dim bact As Boolean
        bact = text2.Enabled

        If Trim(text2.Text) <> "" Then
            If Trim(text2.Text) = "" Then
                MessageBox.Show(Form.ActiveForm, "Usuário requerido.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
                text2.Focus()
                Exit Sub
            End If
            Dim cadu As String
            ' In development mode CheckBox16 is forced on and both CheckBox5 and CheckBox16 are
            ' locked; in any other mode they are unlocked again.
            If modo = "desenv" Then
                Dim perfiladm As Boolean
                perfiladm = CheckBox8.Checked
                CheckBox16.Checked = True
                CheckBox5.Enabled = False
                CheckBox16.Enabled = False
            Else
                CheckBox5.Enabled = True
                CheckBox16.Enabled = True
            End If
            cadu = INIRead(spath1, "section", "sqlup", "")
            Dim con1 As String
            Dim pro1 As String
            Dim pr_tip As String
            con1 = INIRead(spath1, "section", "conexaomenu", "")
            pr_tip = pastaprojeto & "\menu.db"
            con1 = "Provider=SQLite; Data Source =" & pr_tip & ";Read Uncommitted=true;"
            pr_tip = "sqlite"
            Dim sq As New TextBox
            pro1 = ""
            ' A password is mandatory only for the built-in user table; external users from
            ' queryuc have no password stored here.
            If Trim(Text1.Text) = "" And Trim(decifrar(INIRead(spath1, "section", "queryuc", ""))) = "" Then
                MessageBox.Show(Form.ActiveForm, "Senha obrigatória!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Text1.Focus()
                Exit Sub
            End If
            ' Only the built-in user table is written; with a custom user query this step is
            ' skipped and only projects, INI flags and tab permissions are saved.
            If Trim(decifrar(INIRead(spath1, "section", "queryuc", ""))) = "" Then
                Dim sq1 As String
                ' Matches the encrypted and plain forms of the login, the same rule carregau uses,
                ' so an existing row is found either way.
                sq1 = "Select * from " & sqlu & " where usuario='" & sqltexto(Trim(cifrar(text2.Text))) & "' or usuario='" & sqltexto(text2.Text) & "'"
                Dim cone, dread
                cone = oconexao(conexaou, "", tipou)
                dread = ExecutaSQLDataReader(sq1, conexaou, tipou, False, cone)
                ' A matching row means an update, except when creating the first login, where an
                ' existing name is refused.
                If dread.Read Then
                    dread.Close()
                    cone.close()
                    If Tag = "prim" Then
                        MessageBox.Show(Form.ActiveForm, "Login já existe, escolha outro nome.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    Dim upd As String
                    upd = ""
                    ' The first-access modes store only the new password and the encrypted login;
                    ' the other modes also write the four S/N flags from the check boxes.
                    If (Tag = "primm" Or Tag = "primeiro") Then
                        upd = "Update " & sqlu & " set senha='" & sqltexto(cifrar(Trim(Text1.Text))) & "', usuario='" & sqltexto(cifrar(text2.Text)) & "'"
                    Else
                        ' cadusuarios (may register users: 018's Perfil Gerente) has no control here: it keeps its value
                        upd = "Update " & sqlu & " set senha='" & sqltexto(cifrar(Trim(Text1.Text))) & "', usuario='" & sqltexto(cifrar(text2.Text)) & "', potimizacao='" & IIf(CheckBox8.Checked, "S", "N") & "', lerbase='" & IIf(CheckBox1.Checked, "S", "N") & "', exportar='" & IIf(CheckBox10.Checked, "S", "N") & "', somenteorca='" & IIf(CheckBox5.Checked, "S", "N") & "', cadusuarios=cadusuarios"

                    End If
                    ' The update targets the plain and encrypted forms of the login, so a row
                    ' stored in plain text is rewritten with the encrypted name.
                    upd = upd & " where usuario='" & sqltexto(Trim(cifrar(text2.Text))) & "' or usuario='" & sqltexto(text2.Text) & "'"
                    Dim sqt As New TextBox
                    sqt.Text = upd
                    nform.ExecutaSQLScalar(sqt, conexaou, , tipou)
                    grava_auditoria("", "", GlobalVariables.LoginName, "Alteração usuário: " & text2.Text)
                Else
                    dread.Close()
                    cone.close()
                    Dim pot, sqins As String
                    ' A new row gets potimizacao from CheckBox8, but the first-access modes take
                    ' it from GlobalVariables.pot.
                    pot = IIf(CheckBox8.Checked, "S", "N")
                    If Tag = "prim" Or Tag = "primm" Or Tag = "primeiro" Then
                        pot = GlobalVariables.pot
                    End If

                    sqins = "Insert into " & sqlu & " (usuario, senha, lerbase, exportar, potimizacao, somenteorca) values ('" & sqltexto(Trim(cifrar(text2.Text))) & "','" & sqltexto(cifrar(Trim(Text1.Text))) & "','" & IIf(CheckBox1.Checked, "S", "N") & "','" & IIf(CheckBox10.Checked, "S", "N") & "','" & pot & "','" & IIf(CheckBox5.Checked, "S", "N") & "')"
                    grava_auditoria("", "", GlobalVariables.LoginName, "Inclusão usuário: " & text2.Text)
                    Dim sqt As New TextBox
                    sqt.Text = sqins
                    nform.ExecutaSQLScalar(sqt, conexaou, , tipou)
                End If
                dread.Close()
                cone.close()
            End If
            ' Project rights are replaced, not merged: every menu.db row for the login (plain or
            ' encrypted) is deleted and one row is inserted for each selected entry of Listbox1,
            ' so an empty selection leaves the user with no projects.
            sq.Text = "delete from projetos where usuario='" & sqltexto(text2.Text) & "' or usuario='" & sqltexto(cifrar(text2.Text)) & "'"
            ' This call goes to the ExecutaSQLScalar defined in this form, with the SQLite
            ' connection string and type built above.
            ExecutaSQLScalar(sq, con1, , pr_tip)
            For i As Integer = 0 To Listbox1.SelectedItems.Count - 1
                sq = New TextBox
                sq.Text = "Insert into projetos (usuario, nomeprojeto) values ('" & sqltexto(text2.Text) & "','" & sqltexto(Listbox1.SelectedItems(i)) & "')"
                ExecutaSQLScalar(sq, con1, , pr_tip)
                grava_auditoria("", "", GlobalVariables.LoginName, "Permissões alteradas ou nao: usuario: " & text2.Text & " projeto: " & Listbox1.SelectedItems(i))
            Next
            ' Records when the first access was completed: "primeiro" stamps a key specific to the
            ' current login, "primm" stamps the shared dprim key, the same keys
            ' SimpleButton1_Click clears.
            If Tag = "primm" Or Tag = "primeiro" Then
                If Tag = "primeiro" Then
                    INIWrite(spath1, "section", "dprim_" & GlobalVariables.LoginName, Now)
                Else
                    INIWrite(spath1, "section", "dprim", Now)
                End If
            End If
            ' Every per-user INI key is written from the current state of its check box, under the
            ' same login-prefixed names carregau reads.
            INIWrite(spath, projeto, text2.Text + "_gptplus", CStr(gptplus.Checked))
            INIWrite(spath, projeto, text2.Text + "_gptkey", gptkey.Text)
            INIWrite(spath, projeto, text2.Text + "_conexao", ComboBox1.Text)
            INIWrite(spath1, "section", text2.Text & "_exportardashbxls", CStr(CheckBox15.Checked))
            INIWrite(spath1, "section", text2.Text & "_exportardashbword", CStr(CheckBox17.Checked))
            INIWrite(spath1, "section", text2.Text & "_editardados", CStr(CheckBox2.Checked))
            INIWrite(spathg, "Section", text2.Text & "_check41", CStr(CheckBox41.Checked))
            INIWrite(spathg, "Section", text2.Text & "_check42", CStr(CheckBox42.Checked))
            INIWrite(spathg, "Section", text2.Text & "_check43", CStr(CheckBox43.Checked))
            INIWrite(spathg, "Section", text2.Text & "_check44", CStr(CheckBox44.Checked))
            INIWrite(spathg, "Section", text2.Text & "_check45", CStr(CheckBox45.Checked))
            INIWrite(spathg, "Section", text2.Text & "_check46", CStr(CheckBox46.Checked))
            INIWrite(spathg, "Section", text2.Text & "_check47", CStr(CheckBox47.Checked))
            INIWrite(spathg, "Section", text2.Text & "_check48", CStr(CheckBox48.Checked))
            INIWrite(spathg, "Section", text2.Text & "_check49", CStr(CheckBox49.Checked))
            INIWrite(spathg, "Section", text2.Text & "_check50", CStr(CheckBox50.Checked))
            INIWrite(spathg, "Section", text2.Text & "_check51", CStr(CheckBox51.Checked))
            INIWrite(spathg, "Section", text2.Text & "_check13", CStr(CheckBox13.Checked))
            INIWrite(spathg, "Section", text2.Text & "_check14", CStr(CheckBox14.Checked))
            INIWrite(spathg, "Section", text2.Text & "_check52", CStr(CheckBox52.Checked))
            INIWrite(spathg, "Section", text2.Text & "_check9", CStr(CheckBox9.Checked))
            INIWrite(spathg, "Section", text2.Text & "_check53", CStr(CheckBox53.Checked))
            INIWrite(spathg, "Section", text2.Text & "_check54", CStr(CheckBox54.Checked))
            INIWrite(spathg, "Section", text2.Text & "_check55", CStr(CheckBox55.Checked))
            INIWrite(spathg, "Section", text2.Text & "_check56", CStr(CheckBox56.Checked))
            INIWrite(spathg, "Section", text2.Text & "_check57", CStr(CheckBox57.Checked))
            INIWrite(spathg, "Section", text2.Text & "_check58", CStr(CheckBox58.Checked))
            INIWrite(spathg, "Section", text2.Text & "_check59", CStr(CheckBox59.Checked))
            INIWrite(spathg, "Section", text2.Text & "_check60", CStr(CheckBox60.Checked))
            INIWrite(spathg, "Section", text2.Text & "_navbi", CStr(navbi.Checked))
            INIWrite(spathg, "Section", text2.Text & "_navrelatorio", CStr(navrelatorio.Checked))
            INIWrite(spathg, "Section", text2.Text & "_navdashboard", CStr(navdashb.Checked))
            INIWrite(spathg, "Section", text2.Text & "_navmapa", CStr(navmapa.Checked))
            INIWrite(spathg, "Section", text2.Text & "_navplanilha", CStr(navplanilha.Checked))
            INIWrite(spathg, "Section", text2.Text & "_navimagem", CStr(navimagem.Checked))
            INIWrite(spathg, "Section", text2.Text & "_navgrafico", CStr(navgrafico.Checked))
            INIWrite(spathg, "Section", text2.Text & "_navcalendario", CStr(navcalendario.Checked))
            INIWrite(spathg, "Section", text2.Text & "_navlinha", CStr(navlinha.Checked))
            INIWrite(spathg, "Section", text2.Text & "_navwebbrowser", CStr(navweb.Checked))
            INIWrite(spathg, "Section", text2.Text & "_mprojetos", CStr(mprojetos.Checked))
            INIWrite(spathg, "Section", text2.Text & "_mdesenvolvimento", CStr(mdesenvolvimento.Checked))
            INIWrite(spathg, "Section", text2.Text & "_mabas", CStr(mabas.Checked))
            INIWrite(spathg, "Section", text2.Text & "_check6", CStr(CheckBox6.Checked))
            INIWrite(spathg, "Section", text2.Text & "_check7", CStr(CheckBox7.Checked))
            ' Reloads the login list so a newly inserted user shows up; it also re-evaluates the
            ' ulimite cap.
            Call le_users(conexaou)
            status.Text = ""
            ' After creating the first login, the password is due again in 90 days and the
            ' application restarts itself with the same command line, then ends this process.
            If Me.Tag = "prim" Then
                INIWrite(spath1, "section", text2.Text & "_dlogin", DateAdd("d", 90, Now))
                MessageBox.Show(Form.ActiveForm, "Login criado com sucesso." + vbCr + "O sistema será reaberto, utilize o seu novo login.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Dim prProcess As System.Diagnostics.Process = New System.Diagnostics.Process()
                prProcess.StartInfo.WorkingDirectory = pastaprojeto
                prProcess.StartInfo.Arguments = commandline
                prProcess.StartInfo.FileName = "quavino.exe"
                prProcess.Start()
                End

            ElseIf Me.Tag = "primm" Then
                INIWrite(spath1, "section", text2.Text & "_dlogin", DateAdd("d", 90, Now))
                MessageBox.Show(Form.ActiveForm, "Senha alterada com sucesso.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
            End If
        End If
        ' GroupBox1 is hidden by the New entry, so global options are written only while an
        ' existing user is being edited.
        If GroupBox1.Visible Then
            INIWrite(spath, projeto, "atualizacaologin", CStr(CheckBox11.Checked))
            INIWrite(spath1, "section", "primeiroacesso", CStr(CheckBox3.Checked))
            INIWrite(spath, projeto, "perfiladm", CStr(CheckBox40.Checked))


        End If
        ' Tab permissions are saved last, for the module chosen in ComboBox2 and the tabs selected
        ' in list6.
        salva_aut()

        status.Text = status.Text & "Salvo com sucesso."
    End Sub
    ''' <summary>
    ''' Removes the login's row from the user table, matching its plain or encrypted form; the shown
    ''' code does not delete its INI keys, menu.db project rows or tab entries.
    ''' </summary>
    Private Sub EscluirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem.Click
        If text2.Text = "" Then
            MsgBox("Selecione o usuário!")
            Exit Sub
        End If
        Dim s As String
        s = ""
        If MessageBox.Show(Form.ActiveForm, "Confirma exclusão?", projeto, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            s = "Delete from " & sqlu & " where usuario='" & sqltexto(text2.Text) & "' or usuario='" & sqltexto(cifrar(text2.Text)) & "'"
            Dim sq As New TextBox
            sq.Text = s
            nform.ExecutaSQLScalar(sq, conexaou, , tipou)
            limpa()
            text2.Text = ""
            Call le_users(conexaou)
            text2.Focus()
            MsgBox("Usuário excluído!")
        End If
    End Sub
    ''' <summary>
    ''' Prepares the form for a new login; hiding GroupBox1 also keeps salvar from writing the
    ''' global options.
    ''' </summary>
    Private Sub NovoToolStripMenuItem_Click(sender As System.Object, e As EventArgs) Handles NovoToolStripMenuItem.Click
        GroupBox1.Visible = False
        Text1.Text = ""
        text2.Text = ""
        text2.Enabled = True
        CheckBox1.Checked = False
        CheckBox17.Checked = False
        CheckBox2.Checked = False
        CheckBox15.Checked = False
        CheckBox3.Checked = False

        text2.Focus()
    End Sub
    ''' <summary>
    ''' Clears the first-access stamp for the current login: admin uses the shared dprim key, any
    ''' other login uses dprim_&lt;login&gt;, matching the keys salvar writes.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs)
        If Trim(LCase(GlobalVariables.LoginName)) <> "admin" Then
            INIWrite(spath1, "section", "dprim_" & GlobalVariables.LoginName, "")
        Else
            INIWrite(spath1, "section", "dprim", "")
        End If
        MsgBox("Primeiro acesso resetado!")
    End Sub
    ''' <summary>
    ''' Runs sql.Text and returns the first column of the first row: Nothing for empty SQL or when
    ''' result is "noresult", 0 for a DB null, False when a "drop" step cannot build its connection
    ''' or command, and "erro" or "erro drop" on failure.
    ''' </summary>
    Public Function ExecutaSQLScalar(ByVal sql As TextBox, ByVal constring As String, Optional ByVal result As String = "", Optional ByVal tipo1 As String = "",
                                     Optional ByVal gauge As Object = Nothing, Optional ByVal etl As String = "") As Object
        'Executa um comando SQL retornando um unico valor
        Try
            If Trim(sql.Text) = "" Then
                ExecutaSQLScalar = Nothing
                Exit Function
            End If
            ' With a project path set, the "path" and "dirg" placeholders in the connection string
            ' become propath in any letter case, e.g. "Data Source=path\x.db" with propath "C:\p"
            ' gives "Data Source=C:\p\x.db"; otherwise a leading "path\" is just removed.
            If connstring() <> "" And Trim(propath) <> "" Then
                constring = Replace(constring, "path", propath, 1, -1, CompareMethod.Text)
                constring = Replace(constring, "dirg", propath, 1, -1, CompareMethod.Text)
            Else
                constring = Replace(constring, "path\", "")
            End If
            Dim cone, dread, y
            ' The "x" flag is passed only when a connection string was given, and the same flag
            ' goes to ocommand below.
            cone = oconexao(constring, IIf(Trim(constring) <> "", "x", ""), tipo1, etl)
            If (cone Is Nothing) And (etl = "drop") Then
                ExecutaSQLScalar = False
                Exit Function
            End If
            y = ocommand(sql.Text, cone, IIf(Trim(constring) <> "", "x", ""), "", tipo1, etl)
            If (y Is Nothing) And (etl = "drop") Then
                ExecutaSQLScalar = False
                Exit Function
            End If
            ' Commands get 100 seconds before timing out, and the connection is closed in the
            ' Finally whether or not the command succeeds.
            y.CommandTimeout = 100
            cone.Open()
            Try
                dread = y.ExecuteScalar
                If result = "noresult" Then
                    Exit Function
                End If
                ExecutaSQLScalar = dread
                If IsDBNull(ExecutaSQLScalar) Then
                    ExecutaSQLScalar = 0
                End If
            Finally
                cone.Close()
            End Try
        Catch ex As Exception
            ' Outside ETL the error is shown to the user, and only development mode adds the
            ' connection string to the message; ETL errors are written to the ETL log instead.
            If Not isetl And etl = "" Then
                If modo = "desenv" Then
                    MessageBox.Show(Form.ActiveForm, "Erro(1scalar): " & ex.Message & vbCr & " query: " & sql.Text & " conexao= " & constring)
                Else
                    MessageBox.Show(Form.ActiveForm, "Erro(1scalar): " & ex.Message & vbCr & " query: " & sql.Text)
                End If
            Else
                If etl = "drop" Then
                    grava_log_etl("erro ao processar comando: " & sql.Text, "", ex.Message, etl)
                    Return "erro drop"
                End If
                grava_log_etl("erro ao processar comando: " & sql.Text, "", ex.Message, etl)
            End If
            ExecutaSQLScalar = 0
            grava_log("erro sqlScalar: " & etl, sql.Text, ex.Message)
            ExecutaSQLScalar = "erro"
        End Try
    End Function
    ''' <summary>
    ''' Adds or removes the current login in each tab's user list for the module chosen in
    ''' ComboBox2: a selected tab in list6 gains the name, an unselected one loses it, and the lists
    ''' are stored either in the sqlup table or in that module's configp INI.
    ''' </summary>
    Sub salva_aut()
        ' Nothing is saved without a login or a chosen module.
        If text2.Text = "" Then Exit Sub
        If ComboBox2.SelectedItem = "" Then Exit Sub
        Dim sp, spp, ii, sq, saut As String
        sp = pastaprojeto & "\Configs\config_" & ComboBox2.SelectedItem & ".ini"
        spp = pastaprojeto & "\Configs\configp_" & ComboBox2.SelectedItem & ".ini"
        sq = ""
        Dim cone1, dread, arr
        Dim left3, left1, left2 As String
        Dim escontain As Boolean
        ' list6 position i is paired with stored tab number i + 1, the same pairing
        ' ComboBox2_SelectedIndexChanged uses when it selects the tabs.
        For i As Integer = 0 To list6.Items.Count - 1
            ii = i + 1
            saut = ""
            ' With sqlup set, the list comes from the row for this tab and module; otherwise it is
            ' the INI value split over three keys, concatenated without a separator because
            ' salva_aut cut it into 350-character pieces.
            If Trim(sqlup) <> "" Then
                sq = "Select * from " & sqlup & " where tabpages='" & Trim(ii) & "' and projeto='" & sqltexto(ComboBox2.SelectedItem) & "'"
                cone1 = oconexao(conexaou, "", tipou)
                dread = ExecutaSQLDataReader(sq, conexaou, tipou, False, cone1)
                If dread.read Then
                    saut = dread.Item("usuarios")
                End If
                dread.close()
                cone1.close()
            Else
                saut = Trim(INIRead(spp, ComboBox2.SelectedItem, "tabpages" & ii & "_usuarios", ""))
                left1 = Trim(INIRead(spp, ComboBox2.SelectedItem, "tabpages" & ii & "_usuarios1", ""))
                left2 = Trim(INIRead(spp, ComboBox2.SelectedItem, "tabpages" & ii & "_usuarios2", ""))
                saut = saut & left1 & left2
            End If
            ' The name is appended only when the comma-separated list does not already contain it
            ' after trimming, so saving twice does not duplicate it.
            If selecionado(list6.Items(i)) Then
                If Trim(saut) = "" Then
                    saut = text2.Text
                Else
                    escontain = False
                    arr = Split(saut, ",")
                    For j As Integer = 0 To UBound(arr)
                        If Trim(arr(j)) = Trim(text2.Text) Then
                            escontain = True
                            Exit For
                        End If
                    Next
                    If Not escontain Then
                        saut = saut & "," & text2.Text
                    End If
                End If
            Else
                ' The list is rebuilt without entries equal to the login, and saut is replaced
                ' only when the login was present.
                escontain = False
                Dim ja As String
                ja = ""
                arr = Split(saut, ",")
                For j As Integer = 0 To UBound(arr)
                    If Trim(ja) <> "" Then
                        ja = ja & ","
                    End If
                    If Trim(arr(j)) = Trim(text2.Text) Then
                        escontain = True
                    Else
                        ja = ja & arr(j)
                    End If
                Next
                If escontain Then
                    saut = ja
                End If
            End If
            ' The table is written only when sqlup is set and no custom user query is in use; in
            ' every other case the list goes to the INI file.
            If Trim(sqlup) <> "" And Trim(decifrar(INIRead(spath1, "section", "queryuc", ""))) = "" Then
                sq = "update " & sqlup & " set usuarios='" & sqltexto(saut.Replace(text2.Text, "")) & " ' where tabpages='" & Trim(ii) & "' and projeto='" & sqltexto(ComboBox2.SelectedItem) & "'"
                Dim cone As New TextBox
                cone.Text = sq
                nform.ExecutaSQLScalar(cone, conexaou, , tipou)
                ' After the first update, the row is looked up again: an existing row receives the
                ' full list, a missing one is inserted with this tab number and module.
                sq = "Select * from " & sqlup & " where tabpages='" & Trim(ii) & "' and projeto='" & sqltexto(ComboBox2.SelectedItem) & "'"
                Dim cone2, dread2
                cone2 = oconexao(conexaou, "", tipou)
                dread2 = ExecutaSQLDataReader(sq, conexaou, tipou, False, cone2)
                If dread2.read Then
                    dread2.close()
                    cone2.close()
                    sq = "Update " & sqlup & " set usuarios='" & sqltexto(Trim(saut)) & " ' where tabpages='" & Trim(ii) & "' and projeto='" & sqltexto(ComboBox2.SelectedItem) & "'"
                    Dim cone1t As New TextBox
                    cone1t.Text = sq
                    nform.ExecutaSQLScalar(cone1t, conexaou, , tipou)

                Else
                    dread2.close()
                    cone2.close()
                    sq = "Insert into " & sqlup & " (usuarios, tabpages, projeto) values('" & sqltexto(Trim(saut)) & "','" & Trim(ii) & "','" & sqltexto(ComboBox2.SelectedItem) & "')"
                    Dim cone2t As New TextBox
                    cone2t.Text = sq
                    nform.ExecutaSQLScalar(cone2t, conexaou, , tipou)
                End If
            Else
                ' INI values are stored in pieces of at most 350 characters across three keys;
                ' e.g. an 800-character list gives characters 1-350, 351-700 and 701-800. The last
                ' key keeps everything past 700.
                left3 = ""
                left2 = ""
                If Len(saut) > 350 Then
                    left3 = Mid(saut, 351)
                    saut = Mid(saut, 1, 350)
                    If Len(left3) > 350 Then
                        left2 = Mid(left3, 351)
                        left3 = Mid(left3, 1, 350)
                    End If
                End If
                INIWrite(spp, ComboBox2.SelectedItem, "tabpages" & ii & "_usuarios", saut)
                INIWrite(spp, ComboBox2.SelectedItem, "tabpages" & ii & "_usuarios1", left3)
                INIWrite(spp, ComboBox2.SelectedItem, "tabpages" & ii & "_usuarios2", left2)
                ' The legacy key in the module's config_ INI is removed so only the configp copy
                ' remains.
                INIDelete(sp, ComboBox2.SelectedItem, "tabpages" & ii & "_usuarios")
            End If
            grava_auditoria(ComboBox2.SelectedItem, "", GlobalVariables.LoginName, "Permissões alteradas ou nao: aba: " & ii & " usuario: " & text2.Text)
        Next
    End Sub
    ''' <summary>
    ''' True when txt equals any selected item of list6.
    ''' </summary>
    Function selecionado(txt As String) As Boolean
        selecionado = False
        For i As Integer = 0 To list6.SelectedItems.Count - 1
            If list6.SelectedItems(i) = txt Then
                selecionado = True
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Lists the chosen module's tabs from its config_ INI and selects those whose stored user list
    ''' contains the current login.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        Dim sp, spp, ntabs As String
        Dim tabs As Integer
        sp = pastaprojeto & "\Configs\config_" & ComboBox2.SelectedItem & ".ini"
        spp = pastaprojeto & "\Configs\configp_" & ComboBox2.SelectedItem & ".ini"
        clines = Nothing
        ntabs = INIRead(sp, ComboBox2.SelectedItem, "tabpages", "")
        ' A missing or non-numeric tab count is treated as one tab; tab names are read from
        ' tabpages1 onward and blank names are skipped.
        tabs = Val(ntabs)
        If tabs = 0 Then tabs = 1
        list6.Items.Clear()
        For i As Integer = 1 To tabs
            If Trim(INIRead(sp, ComboBox2.SelectedItem, "tabpages" & Trim(i), "")) <> "" Then
                list6.Items.Add(Trim(INIRead(sp, ComboBox2.SelectedItem, "tabpages" & Trim(i), "")))
            End If
        Next
        Dim sq As String
        sq = ""
        Dim cone1, dread
        Dim listaaut() As String
        Dim left1, left2 As String
        ' Reads each tab's user list from the same source salva_aut writes: the sqlup table or the
        ' three concatenated INI keys.
        For i As Integer = 0 To list6.Items.Count - 1
            sq = ""
            If Trim(sqlup) <> "" Then
                sq = "Select * from " & sqlup & " where tabpages='" & Trim(i + 1) & "' and projeto='" & sqltexto(ComboBox2.SelectedItem) & "'"
                cone1 = oconexao(conexaou, "", tipou)
                dread = ExecutaSQLDataReader(sq, conexaou, tipou, False, cone1)
                If dread.read Then
                    sq = dread.Item("usuarios")
                End If
                dread.close()
                cone1.close()
            Else
                sq = Trim(INIRead(spp, ComboBox2.SelectedItem, "tabpages" & Trim(i + 1) & "_usuarios"))
                left1 = Trim(INIRead(spp, ComboBox2.SelectedItem, "tabpages" & Trim(i + 1) & "_usuarios1"))
                left2 = Trim(INIRead(spp, ComboBox2.SelectedItem, "tabpages" & Trim(i + 1) & "_usuarios2"))
                sq = sq & left1 & left2
            End If
            ' A non-matching entry clears the selection, but the loop stops at the first match, so
            ' the tab ends up selected exactly when the login appears anywhere in its list.
            If Trim(sq) <> "" Then
                listaaut = Split(sq, ",")
                For j As Integer = 0 To UBound(listaaut)
                    If Trim(text2.Text) = Trim(listaaut(j)) Then
                        list6.SetSelected(i, True)
                        Exit For
                    Else
                        list6.SetSelected(i, False)
                    End If
                Next
            Else
                list6.SetSelected(i, False)
            End If

        Next
        ' clines is reset before and after the tab scan.
        clines = Nothing
    End Sub
    ''' <summary>
    ''' Only with CheckBox40 on does CheckBox1 control the fourth tab page, GroupControl3 and
    ''' Panel8; checking it also turns on CheckBox8, while unchecking leaves CheckBox8 as it was.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox40.Checked Then
            If CheckBox1.Checked Then
                XtraTabControl1.TabPages(3).PageVisible = True
                GroupControl3.Visible = True
                Panel8.Visible = True
                CheckBox8.Checked = True
            Else
                XtraTabControl1.TabPages(3).PageVisible = False
                GroupControl3.Visible = False
                Panel8.Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Turning CheckBox40 off also unchecks CheckBox1; that fires CheckBox1_CheckedChanged, which
    ''' does nothing because CheckBox40 is already off, so the panels keep their visibility.
    ''' </summary>
    Private Sub CheckBox40_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox40.CheckedChanged
        If CheckBox40.Checked Then
            CheckBox1.Enabled = True
        Else
            CheckBox1.Enabled = False
            CheckBox1.Checked = False

        End If
    End Sub
End Class
