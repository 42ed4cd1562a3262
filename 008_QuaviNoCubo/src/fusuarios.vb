Imports DevExpress.XtraNavBar

Public Class fusuarios
    ''' <summary>
    ''' spath holds the path taken from form1.pconfig on load. sori keeps the decrypted password as
    ''' it was loaded for the selected user, so salvar can demand a different one in the primm and
    ''' primeiro modes.
    ''' </summary>
    Dim spath, sori As String
    ''' <summary>
    ''' vlogin and ssite remember the site login and password typed last, and InputBox offers them
    ''' as defaults on the next exclusion or activation.
    ''' </summary>
    Dim vlogin As String = ""
    Dim ssite As String = ""
    ''' <summary>
    ''' ext is set by le_users when an external user query is configured. Nothing in this form
    ''' resets it, so it stays True for the form's lifetime.
    ''' </summary>
    Dim ext As Boolean = False
    ''' <summary>
    ''' spath1 points to Configs\config1.ini under the project folder. The queryuc, sqlup,
    ''' tipo_stringODBC, dprim and _dlogin keys are read from or written to this file.
    ''' </summary>
    Dim spath1 As String

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a single-quoted SQL literal. For
    ''' example, a'b becomes a''b.
    ''' </summary>
    Private Function sqlstr(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    Private Sub fusuarios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Must be set before le_users runs, because le_users reads queryuc and tipo_stringODBC
            ' from this file.
            spath1 = form1.pastaprojeto & "\Configs\config1.ini"
            ' A non-empty form1.cript shows the TextBox1 field, which holds the vinculado value
            ' that ativar fills with the serial returned by the site.
            If Trim(form1.cript) <> "" Then
                Label5.Visible = True
                TextBox1.Visible = True
            End If

            Dim ret As String
            spath = form1.pconfig

            ' "True" is compared as text here, so any other spelling or an empty value leaves the
            ' reset button hidden.
            If Trim(INIRead(spath, projeto, "primeiroacesso", "")) = "True" Then
                SimpleButton1.Visible = True
            End If


            Call le_users(form1.conexaou)
            Dim s As String

            Dim sval As Integer

            ret = INIRead(spath, projeto, "tabpages", "")
            ' Val turns a non-numeric or missing count into 0, which is forced to 1, so at least
            ' the key tabpages1 is always read.
            sval = Val(ret)
            If sval = 0 Then sval = 1

            List6.Items.Clear()
            ' Reads tabpages1 to tabpagesN and skips empty entries. List positions therefore match
            ' key numbers only when no numbered entry is empty, and text2_SelectedIndexChanged
            ' relies on that match.
            For S1 = 1 To sval
                s = Trim(INIRead(spath, projeto, "tabpages" & Trim(S1), ""))
                If s <> "" Then List6.Items.Add(Trim(INIRead(spath, projeto, "tabpages" & Trim(S1), "")))
            Next

            text2.Focus()

            ' The prim, primm and primeiro modes shrink the form to the login and password fields
            ' and hide creation and deletion. primm and primeiro also lock the login to the
            ' current LoginName.
            If Me.Tag = "prim" Or Me.Tag = "primm" Or Me.Tag = "primeiro" Then
                Me.Height = 200
                GroupBox1.Visible = False
                GroupBox2.Visible = False
                NovoToolStripMenuItem.Visible = False
                ExcluirToolStripMenuItem.Visible = False
                NovoToolStripMenuItem.Visible = False
                text2.Focus()
                CheckBox4.Checked = True

                If Me.Tag = "primm" Or Me.Tag = "primeiro" Then
                    Label1.Text = "Login"
                    text2.Enabled = False
                    text2.Text = LoginName
                Else
                    Label1.Text = "Novo Login"
                End If
            End If
            ' The developer-profile option controls appear only for a developer profile that is
            ' not itself a developer user.
            If perfildesenv = True And perfildesenvuser = False Then
                CheckBox5.Visible = True
                Panel8.Visible = True
            End If
            If perfildesenv = True And perfildesenvuser = True Then
                CheckBox5.Visible = False
            End If


            ' The stored text is converted to Boolean when assigned, and a missing key falls back
            ' to False.
            CheckBox10.Checked = INIRead(spath, projeto, "primeiroacesso", False)
            ' The identidade key is read twice: once from the project section into CheckBox12 and
            ' once from the shared "section" into CheckBox16.
            CheckBox12.Checked = IIf(INIRead(spath, projeto, "identidade", "nao") = "sim", True, False)
            CheckBox16.Checked = IIf(INIRead(spath, "section", "identidade", "nao") = "sim", True, False)
            CheckBox11.Checked = INIRead(spath, projeto, "atualizacaologin", False)
            CheckBox40.Checked = INIRead(spath, projeto, "perfiladm", False)
            ' And binds tighter than Or in VB, so this reads as (admin profile and developer user)
            ' or cript non-empty. When cript is set, project identity is forced on and shared
            ' identity off.
            If CheckBox40.Checked = True And perfildesenvuser = True Or form1.cript <> "" Then
                CheckBox12.Enabled = False
                CheckBox16.Enabled = False
                If form1.cript <> "" Then
                    CheckBox12.Checked = True
                    CheckBox16.Checked = False
                End If
            End If


        Catch ex As Exception
            MsgBox("Erro ao abrir: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the password and deselects every tab entry before another user's data is loaded or
    ''' after a deletion.
    ''' </summary>
    Sub limpa()
        Text1.Text = ""
        For S1 = 0 To List6.Items.Count - 1
            List6.SetSelected(S1, False)
        Next
    End Sub

    Private Sub text2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles text2.SelectedIndexChanged
        Try
            Dim s As String = ""
            ' The users table row is read only when no external user query (queryuc) is
            ' configured. With an external query, only the INI check boxes and tab selection below
            ' are refreshed.
            If Trim(decifrar(INIRead(spath1, "section", "queryuc", ""))) = "" Then

                Dim s1, rtipo As String
                Dim oreader
                ' The user name goes through sqlstr so a quote in the name cannot close the
                ' literal.
                s1 = "Select * from " & form1.sqlu & " where usuario='" & sqlstr(text2.Text) & "'"
                limpa()
                oreader = form1.odatareader1(s1, form1.conexaou)
                If oreader.Read Then
                    ' The stored password is decrypted into the field and copied into sori as the
                    ' baseline for the must-change check in salvar.
                    Text1.Text = decifrar(oreader("senha"))
                    TextBox1.Text = snull(oreader("vinculado"))

                    ' The serial button is offered only when cript is set and this user has no
                    ' vinculado value yet. Otherwise the field is read-only.
                    If form1.cript <> "" And Trim(TextBox1.Text) = "" Then
                        SimpleButton2.Visible = True
                        SimpleButton2.Enabled = True
                        TextBox1.Enabled = True
                    Else
                        SimpleButton2.Visible = False
                        TextBox1.Enabled = False
                    End If


                    sori = Text1.Text
                    CheckBox1.Checked = False
                    CheckBox2.Checked = False
                    CheckBox5.Checked = False
                    CheckBox3.Checked = False

                    Try
                        ' A null column becomes "False", and only the exact value "S" checks the
                        ' box. So "N", null or any other text leaves it unchecked. The same rule
                        ' repeats for exportar, somenteorca and potimizacao.
                        rtipo = IIf(IsDBNull(oreader("lerbase")), "False", oreader("lerbase"))
                        If rtipo = "S" Then
                            CheckBox1.Checked = True
                        Else
                            CheckBox1.Checked = False
                        End If
                        rtipo = IIf(IsDBNull(oreader("exportar")), "False", oreader("exportar"))
                        If rtipo = "S" Then
                            CheckBox2.Checked = True
                        Else
                            CheckBox2.Checked = False
                        End If
                        rtipo = IIf(IsDBNull(oreader("somenteorca")), "False", oreader("somenteorca"))
                        If rtipo = "S" Then
                            CheckBox5.Checked = True
                        Else
                            CheckBox5.Checked = False
                        End If
                        rtipo = IIf(IsDBNull(oreader("potimizacao")), "False", oreader("potimizacao"))
                        If rtipo = "S" Then
                            CheckBox3.Checked = True
                        Else
                            CheckBox3.Checked = False
                        End If
                    Catch ex1 As Exception
                        MsgBox("Erro ao ler opções do usuário: " & ex1.Message)
                    End Try
                Else
                    limpa()
                End If
                ' Runs only when a row was queried, because the reader exists only inside this
                ' branch.
                oreader.close()

            End If
            ' The per-user flags live in form1.sPath under keys named after the user, such as
            ' joao_check41. A missing key defaults to "False", so an unknown user gets every box
            ' unchecked.
            CheckBox4.Checked = INIRead(form1.sPath, projeto, text2.Text & "_tabas", "False")

            CheckBox41.Checked = INIRead(form1.sPath, projeto, text2.Text & "_check41", "False")
            CheckBox42.Checked = INIRead(form1.sPath, projeto, text2.Text & "_check42", "False")
            CheckBox43.Checked = INIRead(form1.sPath, projeto, text2.Text & "_check43", "False")
            CheckBox44.Checked = INIRead(form1.sPath, projeto, text2.Text & "_check44", "False")
            CheckBox45.Checked = INIRead(form1.sPath, projeto, text2.Text & "_check45", "False")
            CheckBox46.Checked = INIRead(form1.sPath, projeto, text2.Text & "_check46", "False")
            CheckBox47.Checked = INIRead(form1.sPath, projeto, text2.Text & "_check47", "False")
            CheckBox48.Checked = INIRead(form1.sPath, projeto, text2.Text & "_check48", "False")
            CheckBox49.Checked = INIRead(form1.sPath, projeto, text2.Text & "_check49", "False")
            CheckBox50.Checked = INIRead(form1.sPath, projeto, text2.Text & "_check50", "False")
            CheckBox51.Checked = INIRead(form1.sPath, projeto, text2.Text & "_check51", "False")
            CheckBox13.Checked = INIRead(form1.sPath, projeto, text2.Text & "_check13", "False")
            CheckBox14.Checked = INIRead(form1.sPath, projeto, text2.Text & "_check14", "False")
            CheckBox52.Checked = INIRead(form1.sPath, projeto, text2.Text & "_check52", "False")
            CheckBox9.Checked = INIRead(form1.sPath, projeto, text2.Text & "_check9", "False")
            CheckBox53.Checked = INIRead(form1.sPath, projeto, text2.Text & "_check53", "False")
            CheckBox54.Checked = INIRead(form1.sPath, projeto, text2.Text & "_check54", "False")
            CheckBox55.Checked = INIRead(form1.sPath, projeto, text2.Text & "_check55", "False")
            CheckBox56.Checked = INIRead(form1.sPath, projeto, text2.Text & "_check56", "False")
            CheckBox57.Checked = INIRead(form1.sPath, projeto, text2.Text & "_check57", "False")
            CheckBox58.Checked = INIRead(form1.sPath, projeto, text2.Text & "_check58", "False")
            CheckBox59.Checked = INIRead(form1.sPath, projeto, text2.Text & "_check59", "False")
            CheckBox60.Checked = INIRead(form1.sPath, projeto, text2.Text & "_check60", "False")
            CheckBox6.Checked = INIRead(form1.sPath, projeto, text2.Text & "_check6", "False")
            CheckBox7.Checked = INIRead(form1.sPath, projeto, text2.Text & "_check7", "False")
            CheckBox8.Checked = INIRead(form1.sPath, projeto, text2.Text & "_check8", "False")

            Dim se, se1, se2 As String
            Dim sarr() As String
            Dim sj As Integer
            Dim oreader3 As Object
            Dim codigo As Integer = -1
            ' sqlup names a table that holds the comma-separated user list per tab. When it is
            ' empty, the lists are kept in form1.pconfig instead.
            se = INIRead(spath1, "section", "sqlup", "")
            form1.grava_log("sqlup", se)
            ' codigo ends as the last tab index whose list contains this user, or -1 if none does.
            For ss1 = 0 To List6.Items.Count - 1
                s = ""
                If Trim(se) <> "" Then
                    ' The tab is identified here by list position plus one. salvar uses
                    ' form1.acha_tabn on the item text instead.
                    se1 = "Select * from " & se & " where tabpages='" & Trim(ss1 + 1) & "' and projeto='" & sqlstr(projeto) & "'"
                    oreader3 = form1.ExecutaSQLDataReader(se1, form1.conexaou)
                    If oreader3.read Then
                        s = oreader3("usuarios")
                    End If
                    oreader3.close()
                Else
                    ' A list can be split across three keys, _usuarios, _usuarios1 and _usuarios2.
                    ' They are joined without a separator because salvar cuts the text at
                    ' 350-character boundaries rather than at commas.
                    s = Trim(INIRead(form1.pconfig, projeto, "tabpages" & Trim(ss1 + 1) & "_usuarios"))
                    se1 = Trim(INIRead(form1.pconfig, projeto, "tabpages" & Trim(ss1 + 1) & "_usuarios1"))
                    se2 = Trim(INIRead(form1.pconfig, projeto, "tabpages" & Trim(ss1 + 1) & "_usuarios2"))
                    s = s & se1 & se2

                    ' When pconfig has no list, the value under the same key in spath is copied
                    ' into pconfig and then deleted from spath. The next read therefore finds it
                    ' in pconfig.
                    If Trim(s) = "" Then
                        s = Trim(Trim(INIRead(spath, projeto, "tabpages" & Trim(ss1 + 1) & "_usuarios", "")))

                        Call INIWrite(form1.pconfig, projeto, "tabpages" & Trim(ss1 + 1) & "_usuarios", s)
                        Call INIDelete(spath, projeto, "tabpages" & Trim(ss1 + 1) & "_usuarios")
                    End If

                End If
                If Trim(s) <> "" Then
                    ' Names are compared after trimming, so "ana, joao" still matches joao. Every
                    ' matching tab is selected.
                    sarr = Split(s, ",")
                    For sj = 0 To UBound(sarr)
                        If Trim(text2.Text) = Trim(sarr(sj)) Then
                            List6.SetSelected(ss1, True)
                            codigo = ss1
                        End If
                    Next sj
                Else
                    List6.SetSelected(ss1, False)
                End If


            Next
            ' A value of -1, when the user is in no list, deselects all entries in the ListBox.
            List6.SelectedIndex = codigo

            ' A developer user cannot change CheckBox3, and CheckBox5 is forced off. When
            ' CheckBox3 is checked, the password and option panels are also locked for that user.
            If perfildesenv = True And perfildesenvuser = True Then
                CheckBox3.Enabled = False
                CheckBox5.Checked = False
                If CheckBox3.Checked = True Then
                    Panel8.Enabled = False
                    GroupBox1.Enabled = False
                    Text1.Enabled = False
                Else
                    Panel8.Enabled = True
                    GroupBox1.Enabled = True
                    Text1.Enabled = True
                End If
            End If




        Catch ex As Exception
            MsgBox("Erro ao mudar usuario: " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Fills the login combo from either the decrypted queryuc text or a default query on
    ''' form1.sqlu ordered by usuario. A configured queryuc also hides the delete action, the
    ''' password and the per-user option boxes, because those rows are then not managed here.
    ''' </summary>
    Sub le_users(ByVal con As String)
        text2.Items.Clear()

        Dim sconn As String
        sconn = decifrar(INIRead(spath1, "section", "queryuc", ""))
        If Trim(sconn) = "" Then
            sconn = "Select * from " & form1.sqlu & " order by usuario"
        Else
            ext = True
            ExcluirToolStripMenuItem.Visible = False
            CheckBox1.Visible = False
            CheckBox2.Visible = False
            CheckBox3.Visible = False
            CheckBox5.Visible = False
            Label4.Visible = False
            Label2.Visible = False
            Text1.Visible = False
        End If
        Dim sdriver, srtipo As String
        Dim oreader
        ' The driver comes from tipo_stringODBC only for an external query. The built-in table
        ' always goes through "oledb".
        sdriver = form1.acha_tipoc(INIRead(spath1, "section", "tipo_stringODBC", ""))

        If ext = False Then sdriver = "oledb"

        oreader = form1.ExecutaSQLDataReader(sconn, form1.conexaou, sdriver)

        ' If the first reader cannot be created, the same query is retried on the connection
        ' passed in, using oledb.
        If oreader Is Nothing Then
            oreader = form1.ExecutaSQLDataReader(sconn, con, "oledb")
        End If
        While oreader.Read()
            text2.Items.Add(Trim(oreader("usuario")))
        End While
        oreader.close()

        srtipo = INIRead(spath, projeto, "ulimite", "")
        ' ulimite caps the number of users. For example, with ulimite=5 and five names loaded, 5
        ' >= 5 hides the New menu item. A non-numeric value means no cap.
        If IsNumeric(srtipo) Then
            If text2.Items.Count >= CDbl(srtipo) Then
                NovoToolStripMenuItem.Visible = False
            End If
        End If

    End Sub

    Private Sub SairToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem1.Click
        ' The "sair" tag makes this item end the whole application with End, not just close the
        ' form.
        If SairToolStripMenuItem1.Tag = "sair" Then
            End
        End If
        Me.Close()
    End Sub

    Private Sub SalvarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem1.Click
        Call salvar()
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order: the reserved "admin" name in prim mode, the must-change
    ''' password in primm and primeiro, a non-empty user, the admin-profile confirmation and a
    ''' required password. After that, the method writes tab membership, then the user row, then the
    ''' INI settings, and finally the mode-specific exit. Any failed check returns before anything
    ''' is written.
    ''' </summary>
    Sub salvar()
        If Me.Tag = "prim" And Trim(LCase(text2.Text)) = "admin" Then
            MessageBox.Show(Form.ActiveForm, "Login já existe, escolha outro nome.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If (Me.Tag = "primm" Or Me.Tag = "primeiro") AndAlso (sori = Trim(Text1.Text)) Then
            MessageBox.Show(Form.ActiveForm, "A senha deve ser alterada.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Trim(text2.Text) = "" Then
            MessageBox.Show(Form.ActiveForm, "Usuário requerido.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            text2.Focus()
            Exit Sub
        End If
        Dim ss, s, s1, s2, s22, s222, s3, sconn, si, se, se1 As String
        Dim osql, oreader3, oreader As Object
        Dim si1, sj As Integer
        Dim arr() As String
        Dim lachou As Boolean
        Dim tb As String = ""
        ' Confirming the admin profile also forces both identity boxes on, locks CheckBox5 and
        ' CheckBox16, and sets the global perfildesenv before saving continues.
        If CheckBox40.Checked = True Then
            If MsgBox(acha_idioma("Existe ao menos 1 usuario com perfil Admnistrador?"), vbYesNo) = vbNo Then
                MsgBox(acha_idioma("Operação cancelada!"))
                Exit Sub
            Else
                CheckBox12.Checked = True
                CheckBox16.Checked = True
                CheckBox5.Enabled = False
                CheckBox16.Enabled = False
                perfildesenv = True
            End If
        Else
            CheckBox5.Enabled = True
            CheckBox16.Enabled = True

        End If
        ' A password is required only for the built-in users table. With an external queryuc, an
        ' empty password is accepted.
        If Trim(Text1.Text) = "" And Trim(decifrar(INIRead(spath1, "section", "queryuc", ""))) = "" Then
            MessageBox.Show(Form.ActiveForm, "Senha obrigatória!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Text1.Focus()
            Exit Sub
        End If
        se = INIRead(spath1, "section", "sqlup", "")


        ' For each tab, the current user list is loaded, the user is added or removed according to
        ' the tab's selection, and the result is written back. tb keeps the value for the last tab
        ' after the loop and is later stored in variavel. It is empty if the list has no items.
        For si1 = 0 To List6.Items.Count - 1
            tb = form1.acha_tabn(List6.Items(si1))

            s = ""

            If Trim(se) <> "" Then
                se1 = "Select * from " & se & " where tabpages='" & sqlstr(Trim(tb)) & "' and projeto='" & sqlstr(projeto) & "'"
                oreader3 = form1.ExecutaSQLDataReader(se1, form1.conexaou)
                If oreader3.read Then
                    s = oreader3("usuarios")
                End If
                oreader3.close()
            Else
                s = Trim(Trim(INIRead(form1.pconfig, projeto, "tabpages" & tb & "_usuarios", "")))
                s1 = Trim(Trim(INIRead(form1.pconfig, projeto, "tabpages" & tb & "_usuarios1", "")))
                s2 = Trim(Trim(INIRead(form1.pconfig, projeto, "tabpages" & tb & "_usuarios2", "")))
                s = s & s1 & s2
            End If

            ' Adds the user only if the name is not already present. For example, "ana,joao" plus
            ' maria gives "ana,joao,maria", while "ana,maria" stays unchanged.
            If List6.GetSelected(si1) = True Then
                If Trim(s) = "" Then
                    s = text2.Text
                Else
                    lachou = False
                    arr = Split(s, ",")
                    For sj = 0 To UBound(arr)
                        If Trim(arr(sj)) = Trim(text2.Text) Then
                            lachou = True
                            Exit For
                        End If
                    Next sj
                    If lachou = False Then
                        s = s & "," & text2.Text
                    End If
                End If
            Else
                ' Rebuilds the list without this user's entries. For example, "ana,maria,joao"
                ' minus maria gives "ana,joao". The untrimmed items are kept, and s is replaced
                ' only if the user was actually found.
                Dim lachou1 As Boolean = False
                Dim stemp As String = ""
                arr = Split(s, ",")
                For sj = 0 To UBound(arr)
                    If Trim(arr(sj)) = Trim(text2.Text) Then
                        lachou1 = True
                    Else
                        If Trim(stemp) <> "" Then
                            stemp = stemp & ","
                        End If
                        stemp = stemp & arr(sj)
                    End If
                Next sj

                If lachou1 = True Then
                    s = stemp
                End If
            End If

            ' Table storage is used only when sqlup is set and no external queryuc exists. The row
            ' for tab plus projeto is updated if it exists, otherwise inserted.
            If Trim(se) <> "" And Trim(decifrar(INIRead(spath1, "section", "queryuc", ""))) = "" Then
                s1 = "update " & se & " set usuarios='" & sqlstr(s.Replace(text2.Text, "")) & " ' where tabpages='" & sqlstr(Trim(tb)) & "' and projeto='" & sqlstr(projeto) & "'"
                form1.ExecutaSQLScalar(s1, form1.conexaou, "oledb")
                s1 = "Select * from " & se & " where tabpages='" & sqlstr(Trim(tb)) & "' and projeto='" & sqlstr(projeto) & "'"
                osql = form1.ExecutaSQLDataReader(s1, form1.conexaou, "oledb")
                If osql.read Then
                    s1 = "Update " & se & " set usuarios='" & sqlstr(Trim(s)) & " ' where tabpages='" & sqlstr(Trim(tb)) & "' and projeto='" & sqlstr(projeto) & "'"
                    form1.ExecutaSQLScalar(s1, form1.conexaou, "oledb")
                Else
                    s1 = "Insert into " & se & " (usuarios, tabpages, projeto) values('" & sqlstr(Trim(s)) & "','" & sqlstr(Trim(tb)) & "','" & sqlstr(projeto) & "')"
                    form1.ExecutaSQLScalar(s1, form1.conexaou, "oledb")
                End If
                osql.close()
            Else
                Dim ss3, ss1 As String
                ss3 = ""
                ss1 = ""
                ' Splits the list into 350-character pieces for the three keys. For example, 800
                ' characters give 350, 350 and 100. Anything beyond 700 characters goes entirely
                ' into _usuarios2, so that key has no length cap.
                If Len(s) > 350 Then
                    ss3 = Mid(s, 351)
                    s = Mid(s, 1, 350)
                    If Len(ss3) > 350 Then
                        ss1 = Mid(ss3, 351)
                        ss3 = Mid(ss3, 1, 350)
                    End If
                End If
                Call INIWrite(form1.pconfig, projeto, "tabpages" & tb & "_usuarios", s)
                Call INIWrite(form1.pconfig, projeto, "tabpages" & tb & "_usuarios1", ss3)
                Call INIWrite(form1.pconfig, projeto, "tabpages" & tb & "_usuarios2", ss1)
            End If
        Next si1

        ss = ""
        s22 = ""
        s222 = ss
        ' The user row is written only for the built-in table. An external queryuc skips straight
        ' to the INI settings.
        If Trim(decifrar(INIRead(spath1, "section", "queryuc", ""))) = "" Then

            s2 = "Select * from " & form1.sqlu & " where usuario='" & sqlstr(Trim(text2.Text)) & "'"
            ' Unlike le_users, the default here is "odbc" passed through acha_tipoc, and an empty
            ' result falls back to "oledb".
            sconn = form1.acha_tipoc(INIRead(spath1, "section", "tipo_stringODBC", "odbc"))
            If Trim(sconn) = "" Then
                sconn = "oledb"
            End If

            oreader = form1.ExecutaSQLDataReader(s2, form1.conexaou, sconn)

            If oreader.Read Then

                ' In prim mode an existing name stops the save. The tab lists above have already
                ' been written for this name by that point.
                If Me.Tag = "prim" Then
                    MessageBox.Show(Form.ActiveForm, "Login já existe, escolha outro nome.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    oreader.close()
                    Exit Sub
                End If
                si = ""
                ' The password-change modes update only senha. The normal mode also rewrites every
                ' option flag, variavel and vinculado.
                If Me.Tag = "primm" Or Me.Tag = "primeiro" Then
                    s2 = "Update " & form1.sqlu & " set senha='" & sqlstr(cifrar(Trim(Text1.Text))) & "'"
                Else
                    s2 = "Update " & form1.sqlu & " set senha='" & sqlstr(cifrar(Trim(Text1.Text))) & "', " _
                       & "potimizacao='" & IIf(CheckBox3.Checked, "S", "N") & "', " _
                       & "lerbase='" & IIf(CheckBox1.Checked, "S", "N") & "', " _
                       & "exportar='" & IIf(CheckBox2.Checked, "S", "N") & "', " _
                       & "variavel='" & sqlstr(tb) & "', " _
                       & "somenteorca='" & IIf(CheckBox5.Checked, "S", "N") & "', " _
                       & "vinculado='" & sqlstr(Trim(TextBox1.Text)) & "'"
                End If
                s2 = s2 & " where usuario='" & sqlstr(Trim(text2.Text)) & "'"

                form1.ExecutaSQLScalar(s2, form1.conexaou, , sconn)


            Else


                ' A new row takes potimizacao from CheckBox3, except in the first-access modes,
                ' which use the global pot instead.
                si = IIf(CheckBox3.Checked, "S", "N")
                If Me.Tag = "prim" Or Me.Tag = "primm" Or Me.Tag = "primeiro" Then
                    si = pot
                End If
                s3 = "Insert into " & form1.sqlu _
                   & " (usuario, senha, lerbase, exportar, potimizacao, variavel, somenteorca) values ('" _
                   & sqlstr(Trim(text2.Text)) & "','" _
                   & sqlstr(cifrar(Trim(Text1.Text))) & "','" _
                   & IIf(CheckBox1.Checked, "S", "N") & "','" _
                   & IIf(CheckBox2.Checked, "S", "N") & "','" _
                   & sqlstr(si) & "','" _
                   & sqlstr(Trim(tb)) & "','" _
                   & IIf(CheckBox5.Checked, "S", "N") & "')"
                form1.ExecutaSQLScalar(s3, form1.conexaou, , sconn)

            End If
            oreader.close()
        End If

        ' Records the moment of the first access change, per user in primeiro mode or in a single
        ' key in primm mode. SimpleButton1 clears these same keys.
        If Me.Tag = "primm" Or Me.Tag = "primeiro" Then
            If Me.Tag = "primeiro" Then
                INIWrite(spath1, "section", "dprim_" & LoginName, Now)
            Else
                INIWrite(spath1, "section", "dprim", Now)
            End If
        End If

        INIWrite(spath, projeto, "identidade", IIf(CheckBox12.Checked, "sim", ""))
        INIWrite(spath, "section", "identidade", IIf(CheckBox16.Checked, "sim", ""))
        INIWrite(spath, projeto, "atualizacaologin", CheckBox11.Checked)
        INIWrite(spath, projeto, "primeiroacesso", CheckBox10.Checked)
        INIWrite(spath, projeto, "perfiladm", CheckBox40.Checked)
        ' Per-user flags are saved under the current text of the login combo, matching the keys
        ' text2_SelectedIndexChanged reads back.
        INIWrite(form1.sPath, projeto, text2.Text & "_tabas", CheckBox4.Checked)

        INIWrite(form1.sPath, projeto, text2.Text & "_check41", CheckBox41.Checked)
        INIWrite(form1.sPath, projeto, text2.Text & "_check42", CheckBox42.Checked)
        INIWrite(form1.sPath, projeto, text2.Text & "_check43", CheckBox43.Checked)
        INIWrite(form1.sPath, projeto, text2.Text & "_check44", CheckBox44.Checked)
        INIWrite(form1.sPath, projeto, text2.Text & "_check45", CheckBox45.Checked)
        INIWrite(form1.sPath, projeto, text2.Text & "_check46", CheckBox46.Checked)
        INIWrite(form1.sPath, projeto, text2.Text & "_check47", CheckBox47.Checked)
        INIWrite(form1.sPath, projeto, text2.Text & "_check48", CheckBox48.Checked)
        INIWrite(form1.sPath, projeto, text2.Text & "_check49", CheckBox49.Checked)
        INIWrite(form1.sPath, projeto, text2.Text & "_check50", CheckBox50.Checked)
        INIWrite(form1.sPath, projeto, text2.Text & "_check51", CheckBox51.Checked)
        INIWrite(form1.sPath, projeto, text2.Text & "_check13", CheckBox13.Checked)
        INIWrite(form1.sPath, projeto, text2.Text & "_check14", CheckBox14.Checked)
        INIWrite(form1.sPath, projeto, text2.Text & "_check52", CheckBox52.Checked)
        INIWrite(form1.sPath, projeto, text2.Text & "_check9", CheckBox9.Checked)
        INIWrite(form1.sPath, projeto, text2.Text & "_check53", CheckBox53.Checked)
        INIWrite(form1.sPath, projeto, text2.Text & "_check54", CheckBox54.Checked)
        INIWrite(form1.sPath, projeto, text2.Text & "_check55", CheckBox55.Checked)
        INIWrite(form1.sPath, projeto, text2.Text & "_check56", CheckBox56.Checked)
        INIWrite(form1.sPath, projeto, text2.Text & "_check57", CheckBox57.Checked)
        INIWrite(form1.sPath, projeto, text2.Text & "_check58", CheckBox58.Checked)
        INIWrite(form1.sPath, projeto, text2.Text & "_check59", CheckBox59.Checked)
        INIWrite(form1.sPath, projeto, text2.Text & "_check60", CheckBox60.Checked)
        INIWrite(form1.sPath, projeto, text2.Text & "_check6", CheckBox6.Checked)
        INIWrite(form1.sPath, projeto, text2.Text & "_check7", CheckBox7.Checked)
        INIWrite(form1.sPath, projeto, text2.Text & "_check8", CheckBox8.Checked)

        ' The combo is reloaded so a newly inserted user appears and the ulimite cap is
        ' re-evaluated.
        Call le_users(form1.conexaou)
        If Me.Tag = "prim" Then
            ' Stores the current time plus 90 days under <user>_dlogin. The program is then
            ' restarted from the project folder with the same command line, and this instance
            ' ends.
            INIWrite(spath1, "section", text2.Text & "_dlogin", [DateAdd]("d", 90, Now))
            MessageBox.Show(Form.ActiveForm, "Login criado com sucesso." & vbCr & "O sistema será reaberto, utilize o seu novo login.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim oProcess As New Process()
            oProcess.StartInfo.WorkingDirectory = form1.pastaprojeto
            oProcess.StartInfo.Arguments = form1.commandline
            oProcess.StartInfo.FileName = "quavino.exe"
            oProcess.Start()
            End
        ElseIf Me.Tag = "primm" Then
            INIWrite(spath1, "section", text2.Text & "_dlogin", [DateAdd]("d", 90, Now))
            MessageBox.Show(Form.ActiveForm, "Senha alterada com sucesso.", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Else
            status.Text = "Usuário gravado."
        End If

    End Sub

    ''' <summary>
    ''' With form1.cript set, the serial is first released on the site using the typed site
    ''' credentials. An empty login or password cancels the whole deletion.
    ''' </summary>
    Private Sub EscluirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem.Click
        Dim s As String = ""
        If MessageBox.Show(Form.ActiveForm, "Confirma exclusão?", projeto, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            If Trim(form1.cript) <> "" Then

                vlogin = InputBox("Login de cliente no site: ", , vlogin)
                If Trim(vlogin) = "" Then Return

                ssite = InputBox("Senha de cliente no site: ", , ssite)
                If Trim(ssite) = "" Then Return
                Dim d1 As New DevExpress.Utils.WaitDialogForm(acha_idioma("Excluindo serial..."), acha_idioma("Aguarde"))
                d1.Show()


                Try
                    Dim ss As String = "https://www.licensing.example/biweb/serial.aspx?"
                    Dim wb As New System.Net.WebClient
                    ' Sends the user, password, site login, the action value "ativadod" and the
                    ' site password as param1 to param5 of a GET request.
                    Dim spvars As String = "param1=" & text2.Text & "&param2=" & Text1.Text & "&param3=" & vlogin & "&param4=ativadod&param5=" & ssite

                    Dim tela As String = wb.DownloadString(ss & spvars)
                    d1.Close()
                    ' Exit Try only leaves the Try block. So after "falso", "ok" or an exception,
                    ' the local row is still deleted. Only any other reply returns before the
                    ' deletion.
                    If Trim(tela) = "falso" Then
                        MessageBox.Show(Form.ActiveForm, "Login no site inválido!")
                        Exit Try
                    End If
                    If Trim(tela) = "ok" Then
                        MessageBox.Show(Form.ActiveForm, "Excluido com sucesso!")
                        Exit Try
                    End If
                    TextBox1.Enabled = True
                    MessageBox.Show(Form.ActiveForm, "Não foi possivel excluir!")
                    Return

                Catch ex As Exception
                    d1.Close()
                    MessageBox.Show(Form.ActiveForm, ex.Message)
                    Exit Try
                End Try
            End If

            ' Deletes the row from the users table, then clears the fields and reloads the combo
            ' so the removed name disappears.
            s = "Delete from " & form1.sqlu & " where usuario='" & sqlstr(text2.Text) & "'"
            form1.ExecutaSQLScalar(s, form1.conexaou)
            limpa()
            text2.Text = ""
            Call le_users(form1.conexaou)
            text2.Focus()
        End If


    End Sub

    ''' <summary>
    ''' Resets the form for a new entry. The vinculado field is reopened only when cript is set.
    ''' </summary>
    Private Sub NovoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NovoToolStripMenuItem.Click
        Text1.Text = ""
        text2.Text = ""
        text2.Enabled = True
        CheckBox1.Checked = False
        CheckBox2.Checked = False
        CheckBox3.Checked = False
        CheckBox4.Checked = False
        If form1.cript <> "" Then
            SimpleButton2.Visible = True
            TextBox1.Enabled = True
            TextBox1.Text = ""
        End If
        text2.Focus()
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' Clears the same first-access key that salvar writes: dprim_<login> for an ordinary user,
        ' or dprim for admin.
        If Trim(LCase(LoginName)) <> "admin" Then
            INIWrite(spath1, "section", "dprim_" & LoginName, "")
        Else
            INIWrite(spath1, "section", "dprim", "")
        End If
        MsgBox("Primeiro acesso resetado!")
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Call ativar()
    End Sub
    ''' <summary>
    ''' When vlogin1 or ssite1 is passed, the matching prompt is skipped. A non-empty vlogin1 also
    ''' marks a call from code, which registers the user fully rather than only storing the serial.
    ''' </summary>
    Public Sub ativar(Optional vlogin1 As String = "", Optional ssite1 As String = "")

        If Trim(vlogin1) = "" Then
            vlogin = InputBox("Login de cliente no site: ", , vlogin)
        Else
            vlogin = vlogin1
        End If

        If Trim(vlogin) = "" Then Return
        If Trim(ssite1) = "" Then
            ssite = InputBox("Senha de cliente no site: ", , ssite)
        Else
            ssite = ssite1
        End If

        If Trim(ssite) = "" Then Return
        Dim d1 As New DevExpress.Utils.WaitDialogForm(acha_idioma("Gerando serial..."), acha_idioma("Aguarde"))
        d1.Show()


        Try

            Dim ss As String = "https://www.activation.example/biweb/serial.aspx?"
            Dim wb As New System.Net.WebClient
            ' Uses action value "ativado" and adds form1.comput as param6, so the site receives
            ' the machine identifier along with the credentials.
            Dim spvars As String = "param1=" & text2.Text & "&param2=" & Text1.Text & "&param3=" & vlogin & "&param4=ativado&param5=" & ssite & "&param6=" & form1.comput

            Dim tela As String = wb.DownloadString(ss & spvars)
            d1.Close()
            If Trim(tela) = "falso" Then
                MessageBox.Show(Form.ActiveForm, "Login no site inválido!")
                Exit Try
            End If

            ' Any non-empty reply other than "falso" is taken as the serial. It is stored in
            ' vinculado, locked and saved through salvar.
            If Trim(tela) <> "" Then
                TextBox1.Text = Trim(tela)
                TextBox1.Enabled = False
                SimpleButton2.Enabled = False
                Call salvar()
                If Trim(vlogin1) = "" Then
                    MessageBox.Show(Form.ActiveForm, "Ativado com sucesso!")
                End If
                ' The call from code saves a second time with CheckBox3 and CheckBox4 checked,
                ' then marks <LoginName>_primeiroacesso as False in the spath file.
                If Trim(vlogin1) <> "" Then
                    CheckBox3.Checked = True
                    CheckBox4.Checked = True
                    Call salvar()
                    INIWrite(spath, projeto, LoginName & "_primeiroacesso", "False")
                    MessageBox.Show(Form.ActiveForm, "Usuário ativado e cadastrado com sucesso, faça o login novamente!")
                End If
                Exit Try
            End If
            ' Reached only on an empty reply, so the field is reopened for another attempt.
            TextBox1.Enabled = True
        Catch ex As Exception
            d1.Close()
            TextBox1.Enabled = True
            MessageBox.Show(Form.ActiveForm, ex.Message)
            Exit Try
        End Try
    End Sub

    Private Sub CheckBox40_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox40.CheckedChanged

    End Sub
End Class
