' Checks a project's settings typed into this form, saves them as keys in INI-style configuration
' files, then creates the folder layout for a new project and decides what happens next: relaunch
' on the new project, close the form, or open a connection dialog. salvar runs every input check
' first and returns False before anything is written if one fails. TextBox1.Enabled marks the
' mode: enabled means a new project is being created, disabled means an existing one is edited,
' and only the edit mode writes the full key set. It relies on shared state set before the call
' (pastaprojeto, sPath, spathg, isweb, vmenu, perfildesenvuser), and it assigns projeto, pasta and
' spath1 itself.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Public Class form4_projeton
    Inherits XtraForm

    ''' <summary>
    ''' Returns False from each failed check and True once writing starts; there is no error
    ''' handling, so an exception from a file write, directory creation or copy propagates out
    ''' instead of producing False.
    ''' </summary>
    Function salvar() As Boolean
        Dim salvo As Boolean = False
        Dim projetovar, campos, auxyvar As String
        ' Accepts only ASCII letters a–z and A–Z, digits 0–9, underscore and hyphen. For example
        ' "Vendas 2" is rejected at the space (code 32), and accented letters fall outside every
        ' allowed range. An empty name makes the loop run zero times, so it passes this check.
        For i = 1 To Len(TextBox1.Text)
            If Not ((Asc(Mid(TextBox1.Text, i, 1)) >= 97 And Asc(Mid(TextBox1.Text, i, 1)) <= 122) Or (Asc(Mid(TextBox1.Text, i, 1)) >= 65 And Asc(Mid(TextBox1.Text, i, 1)) <= 90) Or (Mid(TextBox1.Text, i, 1) = "_") Or (Mid(TextBox1.Text, i, 1) = "-") Or (Asc(Mid(TextBox1.Text, i, 1)) >= 48 And Asc(Mid(TextBox1.Text, i, 1)) <= 57)) Then
                ' The caption uses projeto as it stands before it is reassigned from TextBox1
                ' further down.
                Windows.Forms.MessageBox.Show(Windows.Forms.Form.ActiveForm, "Atenção, o nome do projeto nao pode conter acentos, espaços ou qualquer caracter especial!", projeto, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
                Return salvo
            End If
        Next i
        ' An empty field skips the check. Otherwise the value must be numeric and within 10 to 30
        ' inclusive: 10 and 30 pass, 9.5 fails, and "abc" gets the numeric message. The value is
        ' later stored as fonte1_dash_size.
        If Trim(TextBox31.Text) <> "" Then
            If IsNumeric(TextBox31.Text) Then
                If CDbl(TextBox31.Text) < 10 Or CDbl(TextBox31.Text) > 30 Then
                    MsgBox(acha_idioma("Valor deve estar entre 10 e 30!", Nothing, 0))
                    TextBox31.Focus()
                    Return salvo
                End If
            Else
                MsgBox(acha_idioma("Valor deve ser numérico!", Nothing, 0))
                TextBox31.Focus()
                Return salvo
            End If
        End If
        ' Only numeric form is checked, with no range. The value is later stored as ulimite.
        If Trim(TextBox38.Text) <> "" Then
            If Not IsNumeric(TextBox38.Text) Then
                MsgBox(acha_idioma("Valor deve ser numérico!", Nothing, 0))
                TextBox38.Focus()
                Return salvo
            End If
        End If
        ' Same 10 to 30 rule as the first font size. The value is stored as fonte2_dash_size.
        If Trim(TextBox32.Text) <> "" Then
            If IsNumeric(TextBox32.Text) Then
                If CDbl(TextBox32.Text) < 10 Or CDbl(TextBox32.Text) > 30 Then
                    MsgBox(acha_idioma("Valor deve estar entre 10 e 30!", Nothing, 0))
                    TextBox32.Focus()
                    Return salvo
                End If
            Else
                MsgBox(acha_idioma("Valor deve ser numérico!", Nothing, 0))
                TextBox32.Focus()
                Return salvo
            End If
        End If
        ' Only numeric form is checked. The value is stored as xdias.
        If Trim(TextBox43.Text) <> "" Then
            If Not IsNumeric(TextBox43.Text) Then
                MsgBox(acha_idioma("Valor deve ser numérico!", Nothing, 0))
                TextBox43.Focus()
                Return salvo
            End If
        End If
        ' Runs only when creating a project. It refuses a name whose folder already exists, e.g.
        ' pastaprojeto "C:\P" and name "Vendas" checks C:\P\Vendas.
        If TextBox1.Enabled = True Then
            projetovar = TextBox1.Text
            If IO.Directory.Exists(pastaprojeto & "\" & projetovar) Then
                Windows.Forms.MessageBox.Show(Windows.Forms.Form.ActiveForm, "Projeto já existe na pasta: " & pastaprojeto & "\" & projetovar & " e não pode ser criado!")
                Return salvo
            End If
        End If
        ' From here on, every section keyed by projeto uses the new name, and pasta drives the
        ' directory creation below.
        projeto = TextBox1.Text
        pasta = projeto
        ' The result becomes True before any write, so every later path returns True unless an
        ' exception is thrown.
        salvo = True
        Dim spath1g As String
        Dim spath1exp As String
        ' The general settings file and a per-project expiration file are both written as INI
        ' sections. For a project named "Vendas" the second one is Configs\config_Vendas.dll.
        spath1g = pastaprojeto & "\Configs\config_geral.ini"
        spath1exp = pastaprojeto & "\Configs\config_" & projeto & ".dll"
        ' These expiration and web-service keys are written in both modes, before the new/edit
        ' split below.
        Call INIWrite(spath1exp, projeto, "ativar_expiracao", CheckBox14.Checked, True)
        Call INIWrite(spath1g, "geral", "ativar_ws", CheckBox48.Checked, True)
        Call INIWrite(spath1g, "geral", "url_ws", TextBox51.Text, True)
        Call INIWrite(spath1g, "geral", "chave_ws", TextBox53.Text, True)
        Call INIWrite(spath1g, "geral", "contrachave_ws", TextBox55.Text, True)
        Call INIWrite(spath1g, "geral", "chavepropria_ws", TextBox54.Text, True)
        Call INIWrite(spath1exp, projeto, "data_expiracao", DateTimePicker1.Value, True)
        Call INIWrite(spath1exp, projeto, "texto_expiracao", TextBox30.Text, True)
        ' Only informs the user of the expiration file path. It appears when TextBox50 (saved
        ' later as queryat) is empty and ComboBox3 has text.
        If TextBox50.Text = "" And Not ComboBox3.Text = "" Then
            MsgBox(acha_idioma("Arquivo de licenciamento com expiração gerado no caminho: ", Nothing, 0) & spath1exp)
        End If
        ' New projects are audited as "novo" here; edits are audited as "salvo" at the end of the
        ' edit block.
        If TextBox1.Enabled = True Then Call grava_auditoria(projeto, "projeto", form1.login, "novo")
        campos = ""
        If GridView2.Rows.Count > 0 Then
            ' EndEdit commits a cell still being edited, so its value is included in the joined
            ' list.
            GridView2.EndEdit()
            ' Joins the first cell of each row with commas, e.g. rows "id" and "nome" give
            ' "id,nome". camposdados is written, and success reported, only when the result is
            ' non-blank.
            For Each x As DataGridViewRow In GridView2.Rows
                If Trim(campos) <> "" Then campos = campos & ","
                campos = campos & x.Cells(0).Value
            Next
            If Trim(campos) <> "" Then
                Call INIWrite(sPath, projeto, "camposdados", campos, False)
                MsgBox("Salvo com sucesso.")
            End If
        End If
        spath1 = pastaprojeto & "\Configs\config_" & projeto & ".ini"
        ' The menu is hidden when CheckBox3 is checked. The same box is persisted as midiomas in
        ' the edit block.
        If CheckBox3.Checked = True Then
            form1.IdiomaToolStripMenuItem.Visible = False
        Else
            form1.IdiomaToolStripMenuItem.Visible = True
        End If
        auxyvar = ""
        ' Selected items are joined with commas. When nothing is selected, menubionline is not
        ' written, so any earlier value is left as it was.
        For i = 0 To ListBox4.SelectedItems.Count - 1
            If Trim(auxyvar) <> "" Then auxyvar = auxyvar & ","
            auxyvar = auxyvar & ListBox4.SelectedItems(i)
        Next
        If Trim(auxyvar) <> "" Then Call INIWrite(sPath, projeto, "menubionline", auxyvar, False)
        ' Edit mode: writes every setting of the existing project.
        If TextBox1.Enabled = False Then
            Dim var As String = ""
            ' textbox7 is a list control whose selected items are joined with semicolons, unlike
            ' the comma lists above, and stored as destino.
            For i = 0 To textbox7.SelectedItems.Count - 1
                If Trim(var) <> "" Then var = var & ";"
                var = var & textbox7.SelectedItems(i)
            Next
            Call INIWrite(sPath, projeto, "origem", TextBox6.Text, False)
            Call INIWrite(sPath, projeto, "perm_query", TextBox23.Text, False)
            Call INIWrite(sPath, projeto, "perm_result", TextBox24.Text, False)
            Call INIWrite(sPath, projeto, "perm_msg", TextBox25.Text, False)
            Call INIWrite(sPath, projeto, "smsprovedor", TextBox3.Text, True)
            Call INIWrite(sPath, projeto, "smsquery", TextBox15.Text, True)
            Call INIWrite(sPath, projeto, "destino", var, False)
            Call INIWrite(sPath, projeto, "porta", TextBox13.Text, True)
            Call INIWrite(sPath, projeto, "servidor", TextBox9.Text, True)
            Call INIWrite(sPath, projeto, "login", TextBox10.Text, True)
            Call INIWrite(sPath, projeto, "senha", TextBox11.Text, True)
            Call INIWrite(sPath, projeto, "widthp", TextBox12.Text, False)
            Call INIWrite(sPath, projeto, "heightp", TextBox2.Text, False)
            Call INIWrite(sPath, projeto, "heightpweb", TextBox34.Text, False)
            Call INIWrite(sPath, projeto, "heightpwebmob", TextBox49.Text, False)
            Call INIWrite(sPath, projeto, "estilo", ComboBox10.Text, False)
            Call INIWrite(sPath, projeto, "reswidth", TextBox28.Text, False)
            Call INIWrite(sPath, projeto, "resheight", TextBox27.Text, False)
            Call INIWrite(sPath, projeto, "ndias", TextBox8.Text, False)
            Call INIWrite(sPath, projeto, "pdias", TextBox14.Text, False)
            ' These keys go to spathg, either under "geral" or under the project's own section,
            ' instead of sPath.
            Call INIWrite(spathg, "geral", "desativar_log", CheckBox30.Checked, False)
            Call INIWrite(spathg, "geral", "ativar_auditoria", CheckBox54.Checked, False)
            Call INIWrite(spathg, projeto, "fonte1_dash_size", TextBox31.Text, False)
            Call INIWrite(spathg, projeto, "fonte2_dash_size", TextBox32.Text, False)
            Call INIWrite(spathg, projeto, "dash_cliente", CheckBox29.Checked, False)
            Call INIWrite(sPath, projeto, "linhasalvar", CheckBox39.Checked, False)
            Call INIWrite(sPath, projeto, "tempoatualizacao", CheckBox43.Checked, False)
            Call INIWrite(sPath, projeto, "scriptografado", CheckBox50.Checked, False)
            Call INIWrite(sPath, projeto, "date230", TextBox33.Text, False)
            Call INIWrite(sPath, projeto, "xdias", TextBox43.Text, False)
            Call INIWrite(sPath, projeto, "datef30", TextBox40.Text, False)
            Call INIWrite(spathg, projeto, "fonte1_dash_fonte", ComboBoxEdit4.Text, False)
            Call INIWrite(spathg, projeto, "fonte2_dash_fonte", ComboBoxEdit1.Text, False)
            ' spath1 is repointed to the shared config1.ini, section "section", which holds the
            ' licensing and connection keys below.
            spath1 = pastaprojeto & "\Configs\config1.ini"
            Call INIWrite(spath1, "section", "server_lic", TextBox37.Text, False)
            Call INIWrite(spath1, "section", "cversao", TextBox48.Text, False)
            If Trim(TextBox48.Text) <> "" Then
                ' The file info read here feeds a local date that nothing else in this method
                ' reads.
                Dim infoFile As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(pastaprojeto & "\JallaTix64.exe")
                Dim d As Date = CDate(infoFile.LastWriteTime.ToShortDateString())
                ' A non-empty version text is appended to the main window title, once.
                If Not form1.Text.EndsWith(" - " & TextBox48.Text) Then form1.Text = form1.Text & " - " & TextBox48.Text
            End If
            Call INIWrite(sPath, projeto, "ulimite", TextBox38.Text, False)
            Call INIWrite(spath1, "section", "editarmanual", CheckBox38.Checked, False)
            ' The menu item's visibility follows CheckBox38 immediately, in step with the
            ' editarmanual value just stored.
            If CheckBox38.Checked Then
                form1.EditarManualOnlineToolStripMenuItem.Visible = True
            Else
                form1.EditarManualOnlineToolStripMenuItem.Visible = False
            End If
            Call INIWrite(spath1, "section", "sqlu", TextBox36.Text, False)
            Call INIWrite(spath1, "section", "tipo_stringODBC", ComboBox5.Text, False)
            Call INIWrite(spath1, "section", "tipo_stringODBC_lic", ComboBox9.Text, False)
            Call INIWrite(spath1, "section", "nome_stringODBC", ComboBox2.Text, False)
            Call INIWrite(spath1, "section", "sqlup", TextBox16.Text, False)
            Call INIWrite(spath1, "section", "conexaou", TextBox35.Text, False)
            Call INIWrite(spath1, "section", "conexaou_lic", TextBox52.Text, False)
            ' Only these three query texts pass through cifrar before being stored; the other
            ' fields are written as typed.
            Call INIWrite(spath1, "section", "queryu", cifrar(TextBox44.Text), False)
            Call INIWrite(spath1, "section", "queryuc", cifrar(TextBox45.Text), False)
            Call INIWrite(spath1, "section", "queryat", cifrar(TextBox50.Text), False)
            Call INIWrite(sPath, projeto, "caption", TextBox4.Text, False)
            Call INIWrite(sPath, projeto, "formatdate", LCase(ComboBox1.Text), False)
            Call INIWrite(sPath, projeto, "query_combo", TextBox5.Text, False)
            Call INIWrite(sPath, projeto, "qhora", TextBox20.Text, False)
            Call INIWrite(sPath, projeto, "ihora", TextBox21.Text, False)
            Call INIWrite(sPath, projeto, "fhora", TextBox22.Text, False)
            Call INIWrite(sPath, projeto, "ftexto", TextBox41.Text, False)
            Call INIWrite(sPath, projeto, "itexto", TextBox42.Text, False)
            Call INIWrite(sPath, projeto, "date2", CheckBox1.Checked, False)
            Call INIWrite(sPath, projeto, "wher_salvar", CheckBox28.Checked, False)
            Call INIWrite(sPath, projeto, "nrelatorio", CheckBox16.Checked, False)
            Call INIWrite(sPath, projeto, "srelatorio", CheckBox56.Checked, False)
            Call INIWrite(sPath, projeto, "frelatorio", CheckBox34.Checked, False)
            Call INIWrite(sPath, projeto, "fprelatorio", CheckBox45.Checked, False)
            Call INIWrite(sPath, projeto, "srecarregar", CheckBox41.Checked, False)
            Call INIWrite(sPath, projeto, "wher_texto", TextBox18.Text, False)
            Call INIWrite(spath1g, projeto, "lsite", lsite.Text, False)
            Call INIWrite(sPath, projeto, "caminhorelatorio", TextBox47.Text, False)
            Call INIWrite(sPath, projeto, "nwidth", TextBox46.Text, False)
            Call INIWrite(sPath, projeto, "wher_dias", TextBox19.Text, False)
            Call INIWrite(sPath, projeto, "hora", CheckBox15.Checked, False)
            Call INIWrite(sPath, projeto, "datelimite", CheckBox11.Checked, False)
            ' Instead of a Boolean, the stored value is "fill" when checked and an empty string
            ' when not. The same pattern stores "sim" or "" below.
            Call INIWrite(sPath, projeto, "imagedock", IIf(CheckBox4.Checked = True, "fill", ""), False)
            Call INIWrite(sPath, projeto, "backup", CheckBox17.Checked, False)
            Call INIWrite(sPath, projeto, "invisivel", CheckBox18.Checked, False)
            Call INIWrite(sPath, projeto, "exportar", CheckBox25.Checked, False)
            Call INIWrite(sPath, projeto, "exportardashb", CheckBox36.Checked, False)
            Call INIWrite(sPath, projeto, "exportardashbxls", CheckBox53.Checked, False)
            Call INIWrite(sPath, projeto, "exportardashbword", CheckBox52.Checked, False)
            Call INIWrite(sPath, projeto, "nalerta", CheckBox13.Checked, False)
            Call INIWrite(sPath, projeto, "okf", CheckBox21.Checked, False)
            Call INIWrite(sPath, projeto, "memoria", CheckBox37.Checked, False)
            Call INIWrite(spath1g, "geral", "memoria", CheckBox51.Checked, False)
            Call INIWrite(sPath, projeto, "tipo_ppt", CheckBox26.Checked, False)
            Call INIWrite(sPath, projeto, "desativar", IIf(CheckBox9.Checked = True, "sim", ""), False)
            Call INIWrite(sPath, projeto, "full", IIf(CheckBox6.Checked = True, "sim", ""), False)
            Call INIWrite(sPath, projeto, "mantercheia", IIf(CheckBox8.Checked = True, "sim", ""), False)
            Call INIWrite(sPath, projeto, "telacheia", IIf(CheckBox7.Checked = True, "sim", ""), False)
            Call INIWrite(sPath, projeto, "F11", CheckBox19.Checked, False)
            Call INIWrite(sPath, projeto, "mesmoano", CheckBox42.Checked, False)
            Call INIWrite(sPath, projeto, "midiomas", CheckBox3.Checked, False)
            Call INIWrite(sPath, projeto, "patual", CheckBox2.Checked, False)
            Call INIWrite(sPath, projeto, "tatual", CheckBox55.Checked, False)
            Call INIWrite(sPath, projeto, "panterior", CheckBox46.Checked, False)
            Call INIWrite(sPath, projeto, "satual", CheckBox49.Checked, False)
            Call INIWrite(sPath, projeto, "datual", CheckBox60.Checked, False)
            Call INIWrite(sPath, projeto, "aatual", CheckBox5.Checked, False)
            Call INIWrite(sPath, projeto, "ssl", CheckBox32.Checked, False)
            Call INIWrite(sPath, projeto, "semaut", CheckBox33.Checked, False)
            Call INIWrite(sPath, projeto, "atalhodatas", CheckBox31.Checked, False)
            Call INIWrite(sPath, projeto, "versao5", CheckBox20.Checked, False)
            Call INIWrite(sPath, projeto, "nabrir", CheckBox27.Checked, False)
            Call INIWrite(sPath, projeto, "verificarversao", CheckBox40.Checked, False)
            Call INIWrite(sPath, projeto, "tdinamica", CheckBox22.Checked, False)
            Call INIWrite(sPath, projeto, "naomostrarF5", CheckBox23.Checked, False)
            ' Here the sense is reversed: a checked box stores "nao" and an unchecked one stores
            ' "".
            Call INIWrite(sPath, projeto, "ajuda", IIf(CheckBox24.Checked = True, "nao", ""), False)
            Call INIWrite(sPath, projeto, "zoom", IIf(CheckBox47.Checked = True, "nao", ""), False)
            Call INIWrite(sPath, projeto, "tutorial", IIf(CheckBox35.Checked = True, "nao", ""), False)
            Call INIWrite(sPath, projeto, "mprojeto", CheckBox10.Checked, False)
            Call INIWrite(sPath, projeto, "mfiltro", CheckBox12.Checked, False)
            ' The key name is built from the two combo texts, e.g. "A" and "B" give feriados_A_B,
            ' and empty combos give "feriados__".
            Call INIWrite(sPath, projeto, "feriados_" & Trim(ComboBox6.Text) & "_" & Trim(ComboBox7.Text), TextBox29.Text, False)

            Call grava_auditoria(projeto, "projeto", form1.login, "salvo")
        Else
            ' New-project mode writes only isweb and the log flag. When vmenu is set, CheckBox30
            ' is forced on first, so desativar_log is stored as True.
            Call INIWrite(sPath, projeto, "isweb", isweb, False)
            If vmenu Then
                CheckBox30.Checked = True
            End If
            Call INIWrite(spathg, "geral", "desativar_log", CheckBox30.Checked, False)
        End If

        ' A developer-profile user gets admin and identity flags in the project section, and
        ' perfildesenv is raised for the rest of the session.
        If perfildesenvuser Then
            Call INIWrite(sPath, projeto, "perfiladm", "True", False)
            Call INIWrite(sPath, projeto, "identidade", "sim", False)
            perfildesenv = True
        End If

        ' Enabling the web service also turns on identidade, which affects the key suffix chosen
        ' below.
        If CheckBox48.Checked Then
            Call INIWrite(sPath, projeto, "identidade", "sim", False)
        End If
        Dim xuslogi As String = ""
        ' identidade is read back from sPath, so a "sim" written earlier in this call or in a
        ' previous save counts. With it, the suffix is form1.xlogin, e.g. "u1" gives listbox3_u1.
        ' Without it, the suffix is empty and keys such as listbox3_ are cleared.
        If Trim(INIRead(sPath, projeto, "identidade", "", False, False)) = "sim" Then
            xuslogi = form1.xlogin
        End If
        ' Removes the saved list, text and date-picker state keys for that suffix from the project
        ' section.
        Call INIDelete(sPath, projeto, "listbox3_" & xuslogi)
        Call INIDelete(sPath, projeto, "listbox3a_" & xuslogi)
        Call INIDelete(sPath, projeto, "listbox3b_" & xuslogi)
        Call INIDelete(sPath, projeto, "listbox3c_" & xuslogi)
        Call INIDelete(sPath, projeto, "listbox3d_" & xuslogi)
        Call INIDelete(sPath, projeto, "listbox3e_" & xuslogi)
        Call INIDelete(sPath, projeto, "listbox3f_" & xuslogi)
        Call INIDelete(sPath, projeto, "textbox1_" & xuslogi)
        Call INIDelete(sPath, projeto, "textbox2_" & xuslogi)
        Call INIDelete(sPath, projeto, "listbox1_" & xuslogi)
        Call INIDelete(sPath, projeto, "listbox2_" & xuslogi)
        Call INIDelete(sPath, projeto, "pick1_" & xuslogi)
        Call INIDelete(sPath, projeto, "pick2_" & xuslogi)
        ' decripto is set to "True" on every successful save in both modes.
        Call INIWrite(sPath, projeto, "decripto", "True", False)
        ' Command() is lowercased, so "NovoProjeto" also matches. CreateDirectory does nothing for
        ' folders that already exist. In edit mode launched with novoprojeto, the defaults below
        ' overwrite the caption, telacheia and mantercheia values written above.
        If TextBox1.Enabled = True Or InStr(LCase(Command()), "novoprojeto") > 0 Then
            IO.Directory.CreateDirectory(pastaprojeto & "\" & pasta)
            IO.Directory.CreateDirectory(pastaprojeto & "\" & pasta & "\ini")
            IO.Directory.CreateDirectory(pastaprojeto & "\" & pasta & "\ini\TabPage1")
            IO.Directory.CreateDirectory(pastaprojeto & "\" & pasta & "\Templates")
            Call INIWrite(sPath, projeto, "tabpages", "1", False)
            Call INIWrite(sPath, projeto, "tabpages1", "Aba 1", False)
            Call INIWrite(sPath, projeto, "caption", TextBox4.Text, False)
            Call INIWrite(sPath, projeto, "telacheia", "sim", False)
            Call INIWrite(sPath, projeto, "mantercheia", "sim", False)
        End If


        ' The backup is taken after all writes, so it reflects the state just saved. Passing True
        ' overwrites a previous _bkp file.
        IO.File.Copy(pconfig(), pconfig() & "_bkp", True)

        ' Outcome depends on the command line and vmenu. Without "novoprojeto" and without vmenu,
        ' a new project is relaunched and an edit just updates the status. With "novoprojeto", the
        ' form closes.
        If InStr(LCase(Command()), "novoprojeto") = 0 And Not vmenu Then
            If TextBox1.Enabled = True Then
                MsgBox(acha_idioma("Projeto criado, será iniciado o projeto novo agora!", Nothing, 0))
                TextBox1.Enabled = False
                Dim p As New System.Diagnostics.Process
                Dim xcomand As String = Command()
                ' Arguments keep the command line up to and including its first "/" and append the
                ' new name, e.g. "/Antigo" gives "/Novo". With no "/", InStr returns 0, Mid
                ' returns "", and the argument is just the name.
                Dim ppos As Integer = InStr(xcomand, "/")
                Dim p2 As String = Mid(xcomand, 1, ppos) & TextBox1.Text
                ' The launched program runs with pastaprojeto as its working directory. Which
                ' executable is used depends on isweb.
                p.StartInfo.WorkingDirectory = pastaprojeto
                p.StartInfo.Arguments = p2
                If isweb Then
                    p.StartInfo.FileName = "quavinoCubo.exe"
                Else
                    p.StartInfo.FileName = "quavino.exe"
                End If
                ' End terminates this application immediately after the new process starts.
                p.Start()
                End
                form1.Close()
            Else
                ' Edit mode only updates the status bar text; nothing is relaunched or closed.
                Status.Text = acha_idioma("Projeto salvo.", Nothing, 0)
            End If
        ElseIf InStr(LCase(Command()), "novoprojeto") > 0 Then
            Me.Close()
        End If
        ' Stores a per-user "_tabas" flag keyed by the login form's user name, shows the
        ' connection dialog modally, and closes this form only after that dialog returns.
        If vmenu Then
            Call INIWrite(sPath, projeto, LoginForm.UsernameTextBox.Text & "_tabas", "True", False)
            form_conexao.ShowDialog()
            Me.Close()
        End If
        ' Any path that gets here returns True.
        Return salvo
    End Function
End Class
