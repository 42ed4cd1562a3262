Imports Microsoft.VisualBasic.FileIO
Imports System.Data.Odbc
Imports System.Security.Cryptography
Imports Npgsql
Imports Devart.Data.Oracle
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Public Class fusuarios
    ''' <summary>
    ''' spath is the path returned by pconfig(), where project-level options live. sori holds the
    ''' password as it was when the user was selected, so salvar can refuse an unchanged password in
    ''' the forced-change modes.
    ''' </summary>
    Dim spath, sori As String, vlogin As String = "", ssite As String = ""
    ''' <summary>
    ''' Set to True by le_users when a queryuc query replaces the plain user-table listing.
    ''' </summary>
    Dim ext As Boolean = False
    ''' <summary>
    ''' Path of Configs\config1.ini under the project folder; it holds queryuc, sqlup and the
    ''' first-access and login-date keys.
    ''' </summary>
    Dim spath1 As String
    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal, e.g. O'Neil becomes
    ''' O''Neil. Table names concatenated into the SQL are not passed through it.
    ''' </summary>
    Private Function sqlvalor(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function
    ''' <summary>
    ''' Loads the user list first, then the tab names, then applies the mode from Tag. Any
    ''' exception, including CBool on a malformed INI value, is caught and shown as a message
    ''' instead of leaving the form half-built.
    ''' </summary>
    Private Sub fusuarios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = "Cadastro de Usuários"
            Me.Icon = form1.Icon
            spath1 = pastaprojeto & "\Configs\config1.ini"
            spath = pconfig()
            le_users(conexaou)
            lines = Nothing
            Dim stabpages As String
            Dim sval, i As Integer
            ' The tabpages key holds how many tabs exist; a missing or non-numeric value gives Val
            ' 0, which is raised to 1 so at least tabpages1 is tried.
            stabpages = INIRead(spath, projeto, "tabpages", "")
            sval = Val(stabpages)
            If sval = 0 Then sval = 1
            List6.Items.Clear()
            ' Reads tabpages1..tabpagesN and adds only non-blank names, e.g. tabpages=3 with
            ' tabpages2 empty gives two list items. List6's indexes are later matched to these tab
            ' numbers.
            For i = 1 To sval
                If Not Trim(INIRead(spath, projeto, "tabpages" & Trim(i), "")) = "" Then List6.Items.Add(Trim(INIRead(spath, projeto, "tabpages" & Trim(i), "")))
            Next

            text2.Focus()
            ' "prim" shrinks the form to the login fields only; "primm" and "primeiro" also lock
            ' the login box to the logged-in name, so only the password can change.
            If Me.Tag = "prim" Or Me.Tag = "primm" Or Me.Tag = "primeiro" Then
                Me.Height = 200
                GroupControl4.Visible = False
                GroupControl5.Visible = False
                NovoToolStripMenuItem.Visible = False
                ExcluirToolStripMenuItem.Visible = False
                NovoToolStripMenuItem.Visible = False
                text2.Focus()
                CheckBox2.Checked = True
                If Me.Tag = "primm" Or Me.Tag = "primeiro" Then
                    Label1.Text = "Login"
                    text2.Enabled = False
                    text2.Text = GlobalVariables.LoginName
                Else
                    Label1.Text = "Novo Login"
                End If
            End If
            ' The developer profile without the developer-user flag shows the extra options; a
            ' developer user gets CheckBox5 hidden.
            If perfildesenv = True And perfildesenvuser = False Then
                CheckBox5.Visible = True
                GroupControl3.Visible = True
            ElseIf perfildesenv = True And perfildesenvuser = True Then
                CheckBox5.Visible = False
            End If
            ' Global options are stored as "True"/"False" text, except identidade, which is stored
            ' as "sim" or empty (see the end of salvar). It is read both from the project section
            ' and from "section".
            CheckBox3.Checked = CBool(INIRead(spath, projeto, "primeiroacesso", CStr(False)))
            CheckBox12.Checked = CBool(IIf(INIRead(spath, projeto, "identidade", "nao") = "sim", True, False))
            CheckBox4.Checked = CBool(IIf(INIRead(spath, "section", "identidade", "nao") = "sim", True, False))
            CheckBox11.Checked = CBool(INIRead(spath, projeto, "atualizacaologin", CStr(False)))
            CheckBox40.Checked = CBool(INIRead(spath, projeto, "perfiladm", CStr(False)))
            ' A developer user cannot change these two options while the administrator-profile
            ' option is on; salvar enforces the same rule.
            If CheckBox40.Checked And perfildesenvuser = True Then
                CheckBox12.Enabled = False
                CheckBox16.Enabled = False
            End If

        Catch ex As Exception
            MsgBox("Erro ao abrir: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the password box and every tab selection, leaving the checkboxes as they are.
    ''' </summary>
    Sub limpa()
        Text1.Text = ""
        Dim a As Integer
        For a = 0 To List6.Items.Count - 1
            List6.SetSelected(a, False)
        Next
    End Sub
    ''' <summary>
    ''' Fills the form for the chosen user. DB flags come from the user row only when no queryuc is
    ''' set. Per-user checkboxes come from INI keys named "&lt;login&gt;_&lt;option&gt;", and tab
    ''' access is rebuilt by checking each tab's user list for this login.
    ''' </summary>
    Private Sub text2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles text2.SelectedIndexChanged
        Dim usuar() As String, usuar1 As String, i2, i3 As Integer
        Dim sqlup As String, tabselect As Integer
        Try
            status.Text = ""
            usuar1 = ""
            If Trim(decifrar(INIRead(spath1, "section", "queryuc", ""))) = "" Then
                ' The WHERE clause matches both the cifrar form and the plain form of the login,
                ' so rows stored either way are found; salvar and the delete handler use the same
                ' pair.
                Dim DadosDoSelect = "Select * from " & sqlu & " where usuario='" & sqlvalor(cifrar(text2.Text)) & "' or usuario='" & sqlvalor(text2.Text) & "'"
                limpa()
                Dim oconexao1 = oconexao(conexaou, "", tipou, "")
                Dim query As Object = ExecutaSQLDataReader(DadosDoSelect, conexaou, tipou, False, oconexao1)
                If query.Read() = True Then
                    ' The stored password passes through decifrar into the box and is kept in sori
                    ' for the unchanged-password check in salvar.
                    Text1.Text = decifrar(query("senha"))
                    SimpleButton1.Visible = False
                    sori = Text1.Text
                    CheckBox1.Checked = False
                    CheckBox15.Checked = False
                    CheckBox17.Checked = False
                    CheckBox10.Checked = False
                    CheckBox5.Checked = False
                    CheckBox8.Checked = False
                    Try
                        Dim lerbase As String
                        ' Flag columns hold "S" for on. A NULL becomes the text "False", which is
                        ' not "S", so the box stays unchecked.
                        lerbase = IIf(IsDBNull(query("lerbase")) = True, "False", query("lerbase"))
                        If lerbase = "S" Then : CheckBox1.Checked = True
                        Else : CheckBox1.Checked = False : End If
                        CheckBox15.Checked = CBool(INIRead(spath, projeto, text2.Text & "_exportardashbxls", "False"))
                        CheckBox17.Checked = CBool(INIRead(spath, projeto, text2.Text & "_exportardashbword", "False"))
                        Dim exportar As String
                        exportar = IIf(IsDBNull(query("exportar")) = True, "False", query("exportar"))
                        If exportar = "S" Then : CheckBox10.Checked = True
                        Else : CheckBox10.Checked = False : End If

                        Dim somenteorca As String
                        somenteorca = IIf(IsDBNull(query("somenteorca")) = True, "False", query("somenteorca"))
                        If somenteorca = "S" Then : CheckBox5.Checked = True
                        Else : CheckBox5.Checked = False : End If

                        Dim optm As String
                        optm = IIf(IsDBNull(query("potimizacao")) = True, "False", query("potimizacao"))
                        If optm = "S" Then : CheckBox8.Checked = True
                        Else : CheckBox8.Checked = False : End If
                    Catch ex As Exception
                        MsgBox("Erro ao ler opções do usuário: " & ex.Message)
                    End Try
                Else
                    limpa()
                End If
                query.close()
                oconexao1.close()
            End If
            ' Missing keys default to "False"; a key holding text CBool cannot convert throws, and
            ' the outer Catch reports it.
            CheckBox2.Checked = CBool(INIRead(spath, projeto, text2.Text & "_tabas", "False"))
            mprojetos.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_mprojetos", "False"))
            mdesenvolvimento.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_mdesenvolvimento", "False"))
            mabas.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_mabas", "False"))
            CheckBox41.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_check41", "False"))
            CheckBox42.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_check42", "False"))
            CheckBox43.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_check43", "False"))
            CheckBox44.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_check44", "False"))
            CheckBox45.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_check45", "False"))
            CheckBox46.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_check46", "False"))
            CheckBox47.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_check47", "False"))
            CheckBox48.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_check48", "False"))
            CheckBox49.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_check49", "False"))
            CheckBox50.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_check50", "False"))
            CheckBox51.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_check51", "False"))
            CheckBox13.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_check13", "False"))
            CheckBox14.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_check14", "False"))
            CheckBox52.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_check52", "False"))
            CheckBox9.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_check9", "False"))
            CheckBox53.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_check53", "False"))
            CheckBox54.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_check54", "False"))
            CheckBox55.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_check55", "False"))
            CheckBox56.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_check56", "False"))
            CheckBox57.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_check57", "False"))
            CheckBox58.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_check58", "False"))
            CheckBox59.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_check59", "False"))
            CheckBox60.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_check60", "False"))
            navbi.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_navbi", "False"))
            navdashb.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_navdashboard", "False"))
            navplanilha.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_navplanilha", "False"))
            navcalendario.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_navcalendario", "False"))
            navgrafico.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_navgrafico", "False"))
            navimagem.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_navimagem", "False"))
            navmapa.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_navmapa", "False"))
            navlinha.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_navlinha", "False"))
            navrelatorio.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_navrelatorio", "False"))
            navweb.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_navwebbrowser", "False"))
            CheckBox6.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_check6", "False"))
            CheckBox7.Checked = CBool(INIRead(spathg, "Section", text2.Text & "_check7", "False"))
            sqlup = INIRead(spath1, "section", "sqlup", "")
            tabselect = -1
            grava_log("sqlup", sqlup)
            ' Tab i2 in List6 is looked up by number i2+1. The source is the sqlup table's row for
            ' that number and project when sqlup is set, otherwise up to three INI keys joined
            ' together.
            For i2 = 0 To List6.Items.Count - 1
                usuar1 = ""
                If Not Trim(sqlup) = "" Then
                    Dim DadosDoSelect2 = "Select * from " & sqlup & " where tabpages='" & Trim(i2 + 1) & "' and projeto='" & sqlvalor(projeto) & "'"
                    Dim oconexao1 = oconexao(conexaou, "", tipou, "")
                    Dim query As Object = ExecutaSQLDataReader(DadosDoSelect2, conexaou, tipou, False, oconexao1)
                    If query.read = True Then usuar1 = query("usuarios")
                    query.close()
                    oconexao1.close()
                Else
                    usuar1 = Trim(INIRead(pconfigp(), projeto, "tabpages" & Trim(i2 + 1) & "_usuarios"))
                    Dim usuarios1 = Trim(INIRead(pconfigp(), projeto, "tabpages" & Trim(i2 + 1) & "_usuarios1"))
                    Dim usuarios2 = Trim(INIRead(pconfigp(), projeto, "tabpages" & Trim(i2 + 1) & "_usuarios2"))
                    usuar1 = usuar1 & usuarios1 & usuarios2
                    ' Older setups kept the list in spath; when the pconfigp keys are empty, the
                    ' old value is copied into pconfigp and removed from spath, so this migration
                    ' happens only once per tab.
                    If Trim(usuar1) = "" Then
                        usuar1 = Trim(Trim(INIRead(spath, projeto, "tabpages" & Trim(i2 + 1) & "_usuarios", "")))
                        INIWrite(pconfigp, projeto, "tabpages" & Trim(i2 + 1) & "_usuarios", usuar1)
                        INIDelete(spath, projeto, "tabpages" & Trim(i2 + 1) & "_usuarios")
                    End If
                End If

                ' The list is split on commas and each entry is trimmed before comparing, so "ana,
                ' bob" selects the tab for bob. tabselect ends as the last matching tab, or -1
                ' when none lists the user.
                If Not Trim(usuar1) = "" Then
                    usuar = Split(usuar1, ",")
                    For i3 = 0 To UBound(usuar)
                        If Trim(text2.Text) = Trim(usuar(i3)) Then
                            List6.SetSelected(i2, True)
                            tabselect = i2
                        End If
                    Next
                Else
                    List6.SetSelected(i2, False)
                End If

            Next
            List6.SelectedIndex = tabselect

            ' For a developer user the first-access option is locked, and the password area is
            ' editable only when first access is enabled.
            If perfildesenv = True And perfildesenvuser = True Then
                CheckBox3.Enabled = False
                CheckBox5.Checked = False
                If Not CheckBox3.Checked Then
                    Panel8.Enabled = False
                    GroupControl4.Enabled = False
                    Text1.Enabled = False
                Else
                    Panel8.Enabled = True
                    GroupControl4.Enabled = True
                    Text1.Enabled = True
                End If
            End If
            Exit Sub
        Catch ex As Exception
            MsgBox("Erro ao mudar usuario: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the login dropdown. The default query lists every row of the table in sqlu ordered by
    ''' usuario; a queryuc value after decifrar replaces it. That case also hides the password and
    ''' delete controls, since users then come from elsewhere.
    ''' </summary>
    Public Sub le_users(ByVal con As String)
        Dim query1, oconexao1 As Object, cd, uli As String
        Try
            text2.Items.Clear()
            cd = decifrar(INIRead(spath1, "section", "queryuc", ""))
            If Trim(cd) = "" Then
                cd = "Select * from " & sqlu & " order by usuario"
            Else
                ext = True
                ExcluirToolStripMenuItem.Visible = False
                CheckBox1.Visible = False
                CheckBox2.Visible = False
                CheckBox5.Visible = False
                Label4.Visible = False
                Label2.Visible = False
                Text1.Visible = False
            End If
            oconexao1 = oconexao(conexaou, "", tipou, "")
            query1 = ExecutaSQLDataReader(cd, conexaou, tipou, False, oconexao1)
            grava_log("con1=", con, "tipo: " & tipou & " / " & cd)
            Try
                While query1.read
                    ' Each usuario value passes through decifrar and is trimmed before being
                    ' shown, so the dropdown holds the readable login.
                    text2.Items.Add(Trim(decifrar(query1("usuario"))))
                End While
            Catch ex1 As Exception
                MsgBox("Erro ao ler usuário: " & ex1.Message)
            Finally
                query1.close()
                oconexao1.close()
            End Try
            ' ulimite caps the number of users: with ulimite=5 and five users listed, Novo is
            ' hidden. A non-numeric or empty value sets no limit.
            uli = INIRead(spath, projeto, "ulimite", "")
            If IsNumeric(uli) Then
                If text2.Items.Count >= uli Then
                    NovoToolStripMenuItem.Visible = False
                End If
            End If
            query1.close()
        Catch EX As Exception
            MsgBox("Erro ao ler usuário: " & EX.Message)
        End Try
    End Sub

    Private Sub SairToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles SairToolStripMenuItem1.Click
        ' With Tag "sair" the whole application ends instead of just this form.
        If SairToolStripMenuItem1.Tag = "sair" Then End
        Me.Close()
    End Sub

    Private Sub SalvarToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles SalvarToolStripMenuItem1.Click
        Call salvar()
    End Sub
    ''' <summary>
    ''' Saves in this order: mode checks, tab user lists, the user row, per-user INI flags, then the
    ''' global settings. A mode check that fails exits before anything is written. The global
    ''' settings at the end are written even when the login box is empty.
    ''' </summary>
    Public Sub salvar()
        ' In new-login mode the name admin is reserved; the check ignores case and surrounding
        ' spaces.
        If Me.Tag = "prim" And Trim(LCase(text2.Text)) = "admin" Then
            MessageBox.Show(Form.ActiveForm, "Login já existe, escolha outro nome.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If Me.Tag = "primm" Or Me.Tag = "primeiro" Then
            ' In the forced-change modes the new password must differ from the one loaded into
            ' sori.
            If sori = Trim(Text1.Text) Then
                MessageBox.Show(Form.ActiveForm, "A senha deve ser alterada.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If
        If CheckBox40.Checked And perfildesenvuser = True Then
            MsgBox("Somente usuário Administrador pode ativar a opção Perfil Desenvolvimento!")
            Exit Sub
        End If
        If text2.Enabled = True Then
            If CheckBox8.Checked = True And CheckBox2.Checked = False Then
                If MsgBox("Usuário novo admin, deseja autorizar todas as abas?", MsgBoxStyle.YesNo) = vbYes Then
                    CheckBox2.Checked = True
                End If
            End If
        End If

        If Not Trim(text2.Text) = "" Then
            Dim usuar As String, tabn As String
            Dim i As Integer, sbancousuario As String
            Dim i2 As Integer
            If Trim(text2.Text) = "" Then
                MessageBox.Show(Form.ActiveForm, "Usuário requerido.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
                text2.Focus()
                Exit Sub
            End If
            tabn = ""
            ' Turning on the administrator profile asks for confirmation unless CheckBox8 is set.
            ' It then forces CheckBox12 and CheckBox16 on and sets the global perfildesenv flag
            ' for the session.
            If CheckBox40.Checked Then
                If CheckBox8.Checked = False Then
                    If MsgBox(acha_idioma("Existe ao menos 1 usuario com perfil Admnistrador?"), MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        MsgBox(acha_idioma("Operação cancelada!"))
                        Exit Sub
                    End If
                End If
                CheckBox12.Checked = True
                CheckBox16.Checked = True
                CheckBox5.Enabled = False
                CheckBox16.Enabled = False
                perfildesenv = True
            Else
                CheckBox5.Enabled = True
                CheckBox16.Enabled = True
            End If
            ' A password is required only when users come from the user table; with queryuc set,
            ' the box is hidden and may stay empty.
            If Trim(Text1.Text) = "" And Trim(decifrar(INIRead(spath1, "section", "queryuc", ""))) = "" Then
                MessageBox.Show(Form.ActiveForm, "Senha obrigatória!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Text1.Focus()
                Exit Sub
            End If
            sbancousuario = INIRead(spath1, "section", "sqlup", "")
            ' For every tab, the current user list is read from the same source used when loading,
            ' then this login is added or removed according to the tab's selection.
            For i = 0 To List6.Items.Count - 1
                ' form1 holds the tab names (Module1's vnometab stays empty), as 008's copy of this form reads them
                tabn = form1.acha_tabn(List6.Items(i))
                usuar = ""
                If Not Trim(sbancousuario) = "" Then
                    Dim DadosDoSelect2 = "Select * from " & sbancousuario & " where tabpages='" & sqlvalor(Trim(tabn)) & "' and projeto='" & sqlvalor(projeto) & "'"
                    Dim oconexao1 = oconexao(conexaou, "", tipou, "")
                    Dim query As Object = ExecutaSQLDataReader(DadosDoSelect2, conexaou, tipou, False, oconexao1)
                    If query.read = True Then usuar = query("usuarios")
                    query.close()
                    oconexao1.close()
                Else
                    usuar = Trim(Trim(INIRead(pconfigp(), projeto, "tabpages" & tabn & "_usuarios", "")))
                    Dim usuarios1 = Trim(Trim(INIRead(pconfigp(), projeto, "tabpages" & tabn & "_usuarios1", "")))
                    Dim usuarios2 = Trim(Trim(INIRead(pconfigp(), projeto, "tabpages" & tabn & "_usuarios2", "")))
                    usuar = usuar & usuarios1 & usuarios2
                End If

                ' Adding keeps the list free of duplicates: "ana" becomes "ana,bob" for bob, and
                ' "ana,bob" stays as it is.
                If List6.GetSelected(i) = True Then
                    If Trim(usuar) = "" Then
                        usuar = text2.Text
                    Else
                        Dim ja As Boolean = False
                        Dim usuarios() As String = Split(usuar, ",")
                        For i2 = 0 To UBound(usuarios)
                            If Trim(usuarios(i2)) = Trim(text2.Text) Then
                                ja = True
                                Exit For
                            End If
                        Next
                        If Not ja = True Then
                            usuar = usuar & "," & text2.Text
                        End If
                    End If
                Else
                    ' Removal rebuilds the list without this login, e.g. "bob,ana" becomes "ana"
                    ' for bob. The list is replaced only when the login was actually present.
                    Dim tirar As Boolean = False
                    Dim usuar2 As String = ""
                    Dim usuarios() As String = Split(usuar, ",")
                    For i2 = 0 To UBound(usuarios)
                        If Not Trim(usuar2) = "" Then usuar2 = usuar2 & ","
                        If Trim(usuarios(i2)) = Trim(text2.Text) Then
                            tirar = True
                        Else
                            usuar2 = usuar2 & usuarios(i2)
                        End If
                    Next
                    If tirar = True Then
                        usuar = usuar2
                    End If
                End If
                ' The table path runs only when sqlup is set and no queryuc is configured;
                ' otherwise the list goes to the INI keys even if sqlup is set. The existing row
                ' is updated when found, otherwise a new row is inserted.
                If Not Trim(sbancousuario) = "" And Trim(decifrar(INIRead(spath1, "section", "queryuc", ""))) = "" Then
                    Dim update = "update " & sbancousuario & " set usuarios='" & sqlvalor(usuar.Replace(text2.Text, "")) & " ' where tabpages='" & sqlvalor(Trim(tabn)) & "' and projeto='" & sqlvalor(projeto) & "'"
                    form1.ExecutaSQLScalar(New TextBox With {.Text = update}, conexaou, "", tipou, Nothing, "")
                    Dim query As Object
                    Dim DadosDoSelect2 = "Select * from " & sbancousuario & " where tabpages='" & sqlvalor(Trim(tabn)) & "' and projeto='" & sqlvalor(projeto) & "'"
                    Dim oconexao1 = oconexao(conexaou, "", tipou, "")
                    query = ExecutaSQLDataReader(DadosDoSelect2, conexaou, tipou, False, oconexao1)
                    If query.read = True Then
                        query.close()
                        oconexao1.close()
                        Dim update2 = "Update " & sbancousuario & " set usuarios='" & sqlvalor(Trim(usuar)) & " ' where tabpages='" & sqlvalor(Trim(tabn)) & "' and projeto='" & sqlvalor(projeto) & "'"
                        form1.ExecutaSQLScalar(New TextBox With {.Text = update2}, conexaou, "", tipou, Nothing, "")
                    Else
                        query.close()
                        oconexao1.close()
                        Dim insert = "Insert into " & sbancousuario & " (usuarios, tabpages, projeto) values('" & sqlvalor(Trim(usuar)) & "','" & sqlvalor(Trim(tabn)) & "','" & sqlvalor(projeto) & "')"
                        form1.ExecutaSQLScalar(New TextBox With {.Text = insert}, conexaou, "", tipou, Nothing, "")
                    End If

                Else
                    Dim usuarios1 = "", usuarios2 = ""
                    ' INI values are split into three keys of up to 350 characters each: a
                    ' 800-character list gives 350, 350 and 100. Anything past 1050 characters
                    ' stays in the third key. Loading joins the keys back together in the same
                    ' order.
                    If Len(usuar) > 350 Then
                        usuarios1 = Mid(usuar, 351)
                        usuar = Mid(usuar, 1, 350)
                        If Len(usuarios1) > 350 Then
                            usuarios2 = Mid(usuarios1, 351)
                            usuarios1 = Mid(usuarios1, 1, 350)
                        End If

                    End If
                    INIWrite(pconfigp, projeto, "tabpages" & tabn & "_usuarios", usuar)
                    INIWrite(pconfigp, projeto, "tabpages" & tabn & "_usuarios1", usuarios1)
                    INIWrite(pconfigp, projeto, "tabpages" & tabn & "_usuarios2", usuarios2)
                    INIDelete(spath, projeto, "tabpages" & tabn & "_usuarios")
                End If
            Next

            ' The user row is written only when no queryuc is set. variavel receives tabn, which
            ' after the loop holds the name of the last tab in List6.
            usuar = ""
            Dim upd = ""
            Dim lm As String
            lm = usuar
            If Trim(decifrar(INIRead(spath1, "section", "queryuc", ""))) = "" Then
                Dim DadosDoSelect = "Select * from " & sqlu & " where usuario='" & sqlvalor(Trim(cifrar(text2.Text))) & "' or usuario='" & sqlvalor(text2.Text) & "'"
                Dim oconexao1 = oconexao(conexaou, "", tipou, "")
                Dim query As Object = ExecutaSQLDataReader(DadosDoSelect, conexaou, tipou, False, oconexao1)
                If query.Read() = True Then
                    query.close()
                    oconexao1.close()
                    ' An existing login in new-login mode is rejected. The forced-change modes
                    ' update only the password and login, and the full editor also writes the flag
                    ' columns.
                    If Me.Tag = "prim" Then
                        MessageBox.Show(Form.ActiveForm, "Login já existe, escolha outro nome.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    If Me.Tag = "primm" Or Me.Tag = "primeiro" Then
                        upd = "Update " & sqlu & " set senha='" & sqlvalor(cifrar(Trim(Text1.Text))) & "', usuario='" & sqlvalor(cifrar(text2.Text)) & "'"
                    Else
                        ' cadusuarios (may register users: 018's Perfil Gerente) has no control here: it keeps its value
                        upd = "Update " & sqlu & " set senha='" & sqlvalor(cifrar(Trim(Text1.Text))) & "', usuario='" & sqlvalor(cifrar(text2.Text)) & "', potimizacao='" &
                           IIf(CheckBox8.Checked = True, "S", "N") & "', lerbase='" &
                            IIf(CheckBox1.Checked = True, "S", "N") & "', exportar='" &
                             IIf(CheckBox10.Checked = True, "S", "N") & "', variavel='" & sqlvalor(tabn) & "', somenteorca='" &
                              IIf(CheckBox5.Checked = True, "S", "N") & "', cadusuarios=cadusuarios"
                    End If

                    upd = upd & " where usuario='" & sqlvalor(Trim(cifrar(text2.Text))) & "' or usuario='" & sqlvalor(text2.Text) & "'"
                    form1.ExecutaSQLScalar(New TextBox With {.Text = upd}, conexaou, "", tipou, Nothing, "")
                Else
                    query.close()
                    oconexao1.close()
                    ' A new row takes potimizacao from CheckBox8, except in the first-login modes,
                    ' which use GlobalVariables.pot.
                    Dim potim As String = IIf(CheckBox8.Checked = True, "S", "N")
                    If Me.Tag = "prim" Or Me.Tag = "primm" Or Me.Tag = "primeiro" Then
                        potim = GlobalVariables.pot
                    End If
                    Dim insert = "Insert into " & sqlu & " (usuario, senha, lerbase, exportar, potimizacao, variavel, somenteorca) values ('" &
                        sqlvalor(Trim(cifrar(text2.Text))) & "','" & sqlvalor(cifrar(Trim(Text1.Text))) & "','" & IIf(CheckBox1.Checked = True, "S", "N") & "','" &
                         IIf(CheckBox10.Checked = True, "S", "N") & "','" & sqlvalor(potim) & "','" & sqlvalor(Trim(tabn)) & "','" & IIf(CheckBox5.Checked = True, "S", "N") & "')"
                    form1.ExecutaSQLScalar(New TextBox With {.Text = insert}, conexaou, "", tipou, Nothing, "")
                End If
                query.close()
                oconexao1.close()
            End If
            ' Records when the first access was completed: "primeiro" writes a per-login key,
            ' "primm" the shared dprim key. SimpleButton1 clears the same keys.
            If Me.Tag = "primm" Or Me.Tag = "primeiro" Then
                If Me.Tag = "primeiro" Then
                    INIWrite(spath1, "section", "dprim_" & GlobalVariables.LoginName, CStr(Now))
                Else
                    INIWrite(spath1, "section", "dprim", CStr(Now))
                End If
            End If
            ' The per-user options are written under the keys loaded in
            ' text2_SelectedIndexChanged. The first three go to spath, the rest to spathg, so a
            ' key renamed on one side must be renamed on the other.
            INIWrite(spath, projeto, text2.Text & "_tabas", CStr(CheckBox2.Checked))
            INIWrite(spath, projeto, text2.Text & "_exportardashbxls", CStr(CheckBox15.Checked))
            INIWrite(spath, projeto, text2.Text & "_exportardashbword", CStr(CheckBox17.Checked))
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
            ' Reloads the dropdown so a newly created login appears at once.
            le_users(conexaou)
            status.Text = ""
            If Me.Tag = "prim" Then
                ' The login date is set 90 days ahead. The program is then started again from the
                ' project folder with the same command-line arguments, and End stops this instance
                ' so the user logs in with the new account.
                INIWrite(spath1, "section", text2.Text & "_dlogin", CStr(DateAdd("d", 90, Now)))
                MessageBox.Show(Form.ActiveForm, "Login criado com sucesso." & vbCr & "O sistema será reaberto, utilize o seu novo login.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Dim p As New Process
                p.StartInfo.WorkingDirectory = pastaprojeto
                p.StartInfo.Arguments = Command()
                p.StartInfo.FileName = "quavino.exe"
                p.Start()
                End
            ElseIf Me.Tag = "primm" Then
                INIWrite(spath1, "section", text2.Text & "_dlogin", CStr(DateAdd("d", 90, Now)))
                MessageBox.Show(Form.ActiveForm, "Senha alterada com sucesso.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
            Else
                status.Text = "Usuário gravado e "
            End If

        End If
        ' Global settings are saved on every call, and identidade is written as "sim" or empty to
        ' match how Load reads it.
        INIWrite(spath, projeto, "identidade", CStr(IIf(CheckBox12.Checked = True, "sim", "")))
        INIWrite(spath, "section", "identidade", CStr(IIf(CheckBox4.Checked = True, "sim", "")))
        INIWrite(spath, projeto, "atualizacaologin", CStr(CheckBox11.Checked))
        INIWrite(spath, projeto, "primeiroacesso", CStr(CheckBox3.Checked))
        INIWrite(spath, projeto, "perfiladm", CStr(CheckBox40.Checked))
        status.Text = status.Text & "Configurações Globais gravadas."
    End Sub

    ''' <summary>
    ''' Deletes the user row in either the plain or the cifrar form of the login. Tab user lists and
    ''' per-user INI keys are left in place.
    ''' </summary>
    Private Sub EscluirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExcluirToolStripMenuItem.Click
        If text2.Text = "" Then
            MsgBox("Selecione o usuário!")
            Exit Sub
        End If
        Dim resp As String = ""
        If MessageBox.Show(Form.ActiveForm, "Confirma exclusão?", projeto, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            resp = "Delete from " & sqlu & " where usuario='" & sqlvalor(text2.Text) & "' or usuario='" & sqlvalor(cifrar(text2.Text)) & "'"
            form1.ExecutaSQLScalar(New TextBox With {.Text = resp}, conexaou, "", tipou, Nothing, "")
            limpa()
            text2.Text = ""
            le_users(conexaou)
            text2.Focus()
            MsgBox("Usuário excluído!")

        End If
    End Sub

    ''' <summary>
    ''' Clears the main fields and re-enables the login box, which the forced-change modes disable.
    ''' The other checkboxes keep their values.
    ''' </summary>
    Private Sub NovoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NovoToolStripMenuItem.Click
        Text1.Text = ""
        text2.Text = ""
        text2.Enabled = True
        CheckBox1.Checked = False
        CheckBox17.Checked = False
        CheckBox15.Checked = False
        CheckBox2.Checked = False
        CheckBox3.Checked = False
        CheckBox4.Checked = False
        text2.Focus()
    End Sub

    ''' <summary>
    ''' Clears the first-access date so the first-access flow applies again. For admin the shared
    ''' dprim key is cleared, and for any other login the dprim_&lt;login&gt; key.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        If Not Trim(LCase(GlobalVariables.LoginName)) = "admin" Then
            INIWrite(spath1, "section", "dprim_" & GlobalVariables.LoginName, "")
        Else
            INIWrite(spath1, "section", "dprim", "")
        End If
        MsgBox("Primeiro acesso resetado!")
    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs)

    End Sub
End Class
