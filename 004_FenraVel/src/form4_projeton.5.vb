' Validates the project-settings form and saves it to INI files. salvar checks the project name
' and several numeric boxes in turn. At the first failure it shows a message, focuses the box and
' returns False. Once every check passes it sets the shared projeto and pasta values and writes
' settings to config_geral.ini, config_<projeto>.dll, config_<projeto>.ini, config1.ini, the file
' in spathg and MenuBI_config.ini. When the name box is enabled, the save also creates the
' project's folder tree. The closing steps then either close the form, report status in Status, or
' open form_conexao.
Partial Public Class form4_projeton
    Inherits DevExpress.XtraEditors.XtraForm

    Public Function salvar() As Boolean
        ' Starts as False so that every Exit Function during validation reports failure to the
        ' caller. Only the assignment made after all checks pass turns the result True.
        salvar = False
        ' Mid is 1-based, so i runs over every character of the name. An empty name skips the loop
        ' and passes this check.
        For i = 1 To Len(TextBox1.Text)
            ' And binds tighter than Or, so each range pairs correctly. Allowed characters are a-z
            ' (97-122), A-Z (65-90), 0-9 (48-57), underscore and hyphen. For example, "Vendas_2-A"
            ' passes, while "Vendas A" fails on the space.
            If (Asc(Mid(TextBox1.Text, i, 1)) >= 97 And Asc(Mid(TextBox1.Text, i, 1)) <= 122) Or Asc(Mid(TextBox1.Text, i, 1)) >= 65 And Asc(Mid(TextBox1.Text, i, 1)) <= 90 Or (Mid(TextBox1.Text, i, 1)) = "_" Or (Mid(TextBox1.Text, i, 1)) = "-" Or Asc(Mid(TextBox1.Text, i, 1)) >= 48 And Asc(Mid(TextBox1.Text, i, 1)) <= 57 Then

            Else
                ' The name check runs before any other validation, so a bad name is reported first
                ' and nothing is written.
                MessageBox.Show(Form.ActiveForm, "Atenção, o nome do projeto nao pode conter acentos, espaços ou qualquer caracter especial!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Function
            End If
        Next
        ' An empty or blank box is accepted and skips the check. Otherwise the value must be
        ' numeric and lie between 10 and 30 inclusive. It is saved later as fonte1_dash_size.
        If Trim(TextBox31.Text) <> "" Then
            If IsNumeric(TextBox31.Text) Then
                ' The text is compared to numbers through implicit conversion. For example, "9"
                ' fails, "10" and "30" pass, and "31" fails.
                If TextBox31.Text < 10 Or TextBox31.Text > 30 Then
                    MsgBox(acha_idioma("Valor deve estar entre 10 e 30!", Nothing, 0))
                    TextBox31.Focus()
                    Exit Function
                End If
            Else
                MsgBox(acha_idioma("Valor deve ser numérico!", Nothing, 0))
                TextBox31.Focus()
                Exit Function

            End If
        End If
        ' This box only has to be numeric when filled; it has no range. It is saved later as
        ' ulimite.
        If Trim(TextBox38.Text) <> "" Then
            If Not IsNumeric(TextBox38.Text) Then
                MsgBox(acha_idioma("Valor deve ser numérico!", Nothing, 0))
                TextBox38.Focus()
                Exit Function
            End If
        End If

        ' Applies the same 10-30 rule as TextBox31. This value is saved as fonte2_dash_size.
        If Trim(TextBox32.Text) <> "" Then
            If IsNumeric(TextBox32.Text) Then
                If TextBox32.Text < 10 Or TextBox32.Text > 30 Then
                    MsgBox(acha_idioma("Valor deve estar entre 10 e 30!", Nothing, 0))
                    TextBox32.Focus()
                    Exit Function
                End If
            Else
                MsgBox(acha_idioma("Valor deve ser numérico!", Nothing, 0))
                TextBox32.Focus()
                Exit Function

            End If
        End If
        ' Only has to be numeric when filled. It is saved later as xdias.
        If Trim(TextBox43.Text) <> "" Then
            If Not IsNumeric(TextBox43.Text) Then
                MsgBox(acha_idioma("Valor deve ser numérico!", Nothing, 0))
                TextBox43.Focus()
                Exit Function
            End If
        End If

        ' Hours have no upper bound, only a non-negative check. A whitespace-only entry is not
        ' trimmed, so it fails the IsNumeric test.
        If xhoras.Text <> "" Then
            If Not IsNumeric(xhoras.Text) Then
                MsgBox(acha_idioma("Horas para fechar deve ser numérico!", Nothing, 0))
                xhoras.Focus()
                Exit Function
            End If
            If Val(xhoras.Text) < 0 Then
                MsgBox(acha_idioma("Horas para fechar deve ser positiva!", Nothing, 0))
                xhoras.Focus()
                Exit Function
            End If
        End If
        ' Minutes must be numeric and within 0-59. For example, "60" is rejected, while "0" and
        ' "59" pass.
        If xminutos.Text <> "" Then
            If Not IsNumeric(xminutos.Text) Then
                MsgBox(acha_idioma("Minutos para fechar deve ser numérico!", Nothing, 0))
                xminutos.Focus()
                Exit Function
            End If
            If Val(xminutos.Text) < 0 Then
                MsgBox(acha_idioma("Minutos para fechar deve ser positivo!", Nothing, 0))
                xminutos.Focus()
                Exit Function
            End If
            If Val(xminutos.Text) > 59 Then
                MsgBox(acha_idioma("Minutos para fechar deve ser até 59!", Nothing, 0))
                xminutos.Focus()
                Exit Function
            End If
        End If

        ' Seconds follow the same 0-59 rule as minutes.
        If xsegundos.Text <> "" Then
            If Not IsNumeric(xsegundos.Text) Then
                MsgBox(acha_idioma("Segundos para fechar deve ser numérico!", Nothing, 0))
                xsegundos.Focus()
                Exit Function
            End If
            If Val(xsegundos.Text) < 0 Then
                MsgBox(acha_idioma("Segundos para fechar deve ser positivo!", Nothing, 0))
                xsegundos.Focus()
                Exit Function
            End If
            If Val(xsegundos.Text) > 59 Then
                MsgBox(acha_idioma("Segundos para fechar deve ser até 59!", Nothing, 0))
                xsegundos.Focus()
                Exit Function
            End If
        End If

        ' An enabled name box marks a new project. A new name is refused if a folder with that
        ' name already exists under pastaprojeto. An existing project being re-saved skips this
        ' check.
        If TextBox1.Enabled Then
            Dim projetovar As String = TextBox1.Text
            If System.IO.Directory.Exists(pastaprojeto + "\" + projetovar) Then
                MessageBox.Show(Form.ActiveForm, "Projeto já existe na pasta: " + pastaprojeto + "\" + projetovar + " e não pode ser criado!")
                Exit Function
            End If
        End If
        ' From here the shared projeto and pasta values hold the new name, and the paths built
        ' below depend on them. The result becomes True before any file is written.
        projeto = TextBox1.Text
        pasta = projeto
        salvar = True
        Dim spathgeral As String = ""
        spathgeral = pastaprojeto + "\Configs\" + "config_geral.ini"
        Dim spathexp As String = ""
        ' The expiry settings go to a separate file whose name is built from the project, in the
        ' form config_<projeto>.dll. It is still written with INIWrite.
        spathexp = pastaprojeto + "\Configs\" + "config_" + projeto + ".dll"
        INIWrite(spathexp, projeto, "ativar_expiracao", CheckBox14.Checked, True)
        INIWrite(spathgeral, projeto, "ativar_geral", CheckBox61.Checked, True)
        ' Only when CheckBox61 is checked are the expiry and licence-connection values also copied
        ' into the shared geral section. TextBox50 and TextBox52 pass through cifrar before being
        ' stored.
        If CheckBox61.Checked Then
            INIWrite(spathgeral, "geral", "ativar_expiracao", CheckBox14.Checked, True)
            INIWrite(spathgeral, "geral", "data_expiracao", DateTimePicker1.Value, True)
            INIWrite(spathgeral, "geral", "texto_expiracao", TextBox30.Text, True)
            INIWrite(spathgeral, "geral", "queryat", cifrar(TextBox50.Text), False)
            INIWrite(spathgeral, "geral", "tipo_stringODBC_lic", ComboBox9.Text, False)
            INIWrite(spathgeral, "geral", "conexaou_lic", cifrar(TextBox52.Text), False)
        End If

        ' The web-service settings are written to the geral section on every save, whatever
        ' CheckBox61 holds.
        INIWrite(spathgeral, "geral", "ativar_ws", CheckBox48.Checked, True)
        INIWrite(spathgeral, "geral", "url_ws", TextBox51.Text, True)
        INIWrite(spathgeral, "geral", "chave_ws", TextBox53.Text, True)
        INIWrite(spathgeral, "geral", "contrachave_ws", TextBox55.Text, True)
        INIWrite(spathgeral, "geral", "chavepropria_ws", TextBox54.Text, True)

        INIWrite(spathexp, projeto, "data_expiracao", DateTimePicker1.Value, True)
        INIWrite(spathexp, projeto, "texto_expiracao", TextBox30.Text, True)
        ' The generated path is reported only when TextBox50 is empty and ComboBox3 has text.
        If TextBox50.Text = "" And ComboBox3.Text <> "" Then
            MsgBox(acha_idioma("Arquivo de licenciamento com expiração gerado no caminho: ", Nothing, 0) + spathexp)
        End If
        ' A "novo" audit entry is recorded only for new projects. Every save that reaches the main
        ' write block records a "salvo" entry.
        If TextBox1.Enabled Then grava_auditoria(projeto, "projeto", GlobalVariables.LoginName, "novo")
        ' sPath is only reassigned further down. These two grid keys therefore go to the file
        ' sPath named when salvar was entered.
        If GridView2.Rows.Count > 0 Then
            GridView2.EndEdit()
            Dim campos As String = ""
            Dim camposteste As String = ""
            ' Column 0 and column 1 are joined into two parallel comma lists, e.g. rows
            ' (a,x),(b,y) give "a,b" and "x,y". Every row after the first adds a comma, so the
            ' two lists keep the same positions. A comma inside a cell
            ' cannot be told apart from a separator.
            For Each row As DataGridViewRow In GridView2.Rows
                If row.Index > 0 Then
                    campos = campos + ","
                End If
                campos = campos & row.Cells(0).Value
                If row.Index > 0 Then
                    camposteste = camposteste + ","
                End If
                camposteste = camposteste & row.Cells(1).Value
            Next
            ' Nothing is written if the joined first column is blank, so an all-empty grid leaves
            ' the existing keys in place.
            If Trim(campos) <> "" Then
                INIWrite(sPath, projeto, "camposdados", campos, False)
                INIWrite(sPath, projeto, "camposdadosteste", camposteste, False)
                MsgBox("Salvo com sucesso.")
            End If

        End If
        ' From here on, sPath points at this project's config_<projeto>.ini. Later writes and
        ' reads in this method use it.
        spath1 = pastaprojeto + "\Configs\" + "config_" + projeto + ".ini"
        sPath = spath1
        Dim menubi As String = ""
        ' Selected items are joined with commas. For example, selecting "A" and "B" stores "A,B".
        ' If nothing is selected, the key is left unchanged.
        For i = 0 To ListBox4.SelectedItems.Count - 1
            If Trim(menubi) <> "" Then
                menubi = menubi + ","
            End If
            menubi = menubi & ListBox4.SelectedItems(i)
        Next
        If Trim(menubi) <> "" Then INIWrite(sPath, projeto, "menubionline", menubi, False)

        If True Or Not TextBox1.Enabled Then
            Dim destino As String = ""
            ' Destinations are joined with semicolons rather than commas. For example, "x" and "y"
            ' become "x;y".
            For i = 0 To textbox7.SelectedItems.Count - 1
                If Trim(destino) <> "" Then
                    destino = destino + ";"
                End If
                destino = destino & textbox7.SelectedItems(i)
            Next

            INIWrite(sPath, projeto, "pastatemp", TextBox3.Text, False)
            INIWrite(sPath, projeto, "origem", TextBox6.Text, False)
            INIWrite(sPath, projeto, "perm_query", TextBox23.Text, False)
            INIWrite(sPath, projeto, "perm_result", TextBox24.Text, False)
            INIWrite(sPath, projeto, "perm_msg", TextBox25.Text, False)
            INIWrite(sPath, projeto, "destino", destino, False)
            INIWrite(sPath, projeto, "porta", TextBox13.Text, True)
            INIWrite(sPath, projeto, "servidor", TextBox9.Text, True)
            INIWrite(sPath, projeto, "login", TextBox10.Text, True)
            INIWrite(sPath, projeto, "senha", TextBox11.Text, True)
            INIWrite(sPath, projeto, "widthp", TextBox12.Text, False)
            INIWrite(sPath, projeto, "heightp", TextBox2.Text, False)
            INIWrite(sPath, projeto, "heightpweb", TextBox34.Text, False)
            INIWrite(sPath, projeto, "heightpwebmob", TextBox49.Text, False)
            INIWrite(sPath, projeto, "estilo", ComboBox10.Text, False)
            INIWrite(sPath, projeto, "reswidth", TextBox28.Text, False)
            INIWrite(sPath, projeto, "resheight", TextBox27.Text, False)


            INIWrite(sPath, projeto, "ndias", TextBox8.Text, False)
            INIWrite(sPath, projeto, "nomesnumericos", TextBox56.Text, False)
            INIWrite(sPath, projeto, "pdias", TextBox14.Text, False)
            ' These logging, audit and dashboard font keys go to the file held in spathg, not to
            ' the project file.
            INIWrite(spathg, "geral", "desativar_log", CheckBox30.Checked, False)
            INIWrite(spathg, "geral", "ativar_auditoria", CheckBox54.Checked, False)
            INIWrite(spathg, "geral", "nserp", CheckBox7.Checked, False)
            INIWrite(spathg, "geral", "dominio_ad", TextBox57.Text, False)
            INIWrite(spathg, projeto, "fonte1_dash_size", TextBox31.Text, False)
            INIWrite(spathg, projeto, "fonte2_dash_size", TextBox32.Text, False)
            INIWrite(spathg, projeto, "dash_cliente", CheckBox29.Checked, False)
            INIWrite(sPath, projeto, "linhasalvar", CheckBox39.Checked, False)
            INIWrite(sPath, projeto, "tempoatualizacao", CheckBox43.Checked, False)
            INIWrite(sPath, projeto, "scriptografado", CheckBox50.Checked, False)
            INIWrite(sPath, projeto, "date230", TextBox33.Text, False)
            INIWrite(sPath, projeto, "xdias", TextBox43.Text, False)
            INIWrite(sPath, projeto, "datef30", TextBox40.Text, False)
            INIWrite(sPath, projeto, "datem30", TextBox15.Text, False)
            INIWrite(spathg, projeto, "fonte1_dash_fonte", ComboBoxEdit4.Text, False)
            INIWrite(spathg, projeto, "fonte2_dash_fonte", ComboBoxEdit1.Text, False)
            ' spath1 is reused for config1.ini, whose keys sit in a fixed section called
            ' "section". They are not stored per project.
            spath1 = pastaprojeto + "\" + "Configs" + "\" + "config1.ini"
            INIWrite(spath1, "section", "server_lic", TextBox37.Text, False)
            INIWrite(spath1, "section", "cversao", TextBox48.Text, False)
            If Trim(TextBox48.Text) <> "" Then
                Dim ultima_modif As Date = My.Computer.FileSystem.GetFileInfo(pastaprojeto + "\" + fenravel).LastWriteTime.ToShortDateString
                ' The version is appended to nform's caption only if the caption does not already
                ' end with " - " plus the version. For example, "Main" becomes "Main - 2.1", and a
                ' second save leaves it unchanged.
                If nform IsNot Nothing AndAlso Not nform.Text.EndsWith(" - " + TextBox48.Text) Then
                    nform.Text = nform.Text + " - " + TextBox48.Text
                End If
            End If

            INIWrite(sPath, projeto, "ulimite", TextBox38.Text, False)
            INIWrite(spath1, "section", "sqlu", TextBox36.Text, False)
            INIWrite(spath1, "section", "tipo_stringODBC", ComboBox5.Text, False)
            INIWrite(spath1, "section", "tipo_stringODBC_lic", ComboBox9.Text, False)
            INIWrite(spath1, "section", "nome_stringODBC", ComboBox2.Text, False)
            INIWrite(spath1, "section", "sqlup", TextBox16.Text, False)
            INIWrite(spath1, "section", "conexaou", TextBox35.Text, False)
            ' The connection string and the three query boxes pass through cifrar before being
            ' stored. The other config1.ini values are written as typed.
            INIWrite(spath1, "section", "conexaou_lic", cifrar(TextBox52.Text), False)
            INIWrite(spath1, "section", "queryu", cifrar(TextBox44.Text), False)
            INIWrite(spath1, "section", "queryuc", cifrar(TextBox45.Text), False)
            INIWrite(spath1, "section", "queryat", cifrar(TextBox50.Text), False)
            INIWrite(sPath, projeto, "caption", TextBox4.Text, False)
            INIWrite(sPath, projeto, "formatdate", LCase(ComboBox1.Text), False)
            INIWrite(sPath, projeto, "query_combo", TextBox5.Text, False)
            INIWrite(sPath, projeto, "qhora", TextBox20.Text, False)
            INIWrite(sPath, projeto, "ihora", TextBox21.Text, False)
            INIWrite(sPath, projeto, "fhora", TextBox22.Text, False)
            INIWrite(sPath, projeto, "xhoras", xhoras.Text, False)
            INIWrite(sPath, projeto, "xminutos", xminutos.Text, False)
            INIWrite(sPath, projeto, "xsegundos", xsegundos.Text, False)

            INIWrite(sPath, projeto, "ftexto", TextBox41.Text, False)
            INIWrite(sPath, projeto, "itexto", TextBox42.Text, False)
            INIWrite(sPath, projeto, "date2", CheckBox1.Checked, False)
            INIWrite(sPath, projeto, "gptplus", gptplus.Checked, False)
            INIWrite(sPath, projeto, "wher_salvar", CheckBox28.Checked, False)
            INIWrite(sPath, projeto, "nrelatorio", CheckBox16.Checked, False)

            INIWrite(sPath, projeto, "srelatorio", CheckBox56.Checked, False)

            INIWrite(sPath, projeto, "frelatorio", CheckBox34.Checked, False)
            INIWrite(sPath, projeto, "fprelatorio", CheckBox45.Checked, False)
            INIWrite(sPath, projeto, "srecarregar", CheckBox41.Checked, False)
            INIWrite(sPath, projeto, "wher_texto", TextBox18.Text, False)
            INIWrite(sPath, projeto, "gptkey", gptkey.Text, False)
            ' lsite and pathexp are stored in config_geral.ini under the project's section, not in
            ' the project file.
            INIWrite(spathgeral, projeto, "lsite", lsite.Text, False)
            INIWrite(spathgeral, projeto, "pathexp", pathexp.Text, False)

            INIWrite(sPath, projeto, "caminhorelatorio", TextBox47.Text, False)
            INIWrite(sPath, projeto, "nwidth", TextBox46.Text, False)

            INIWrite(sPath, projeto, "wher_dias", TextBox19.Text, False)
            INIWrite(sPath, projeto, "hora", CheckBox15.Checked, False)
            INIWrite(sPath, projeto, "datelimite", CheckBox11.Checked, False)
            INIWrite(sPath, projeto, "imagealtura", Taltura.Text, False)
            INIWrite(sPath, projeto, "imagelargura", Tlargura.Text, False)

            INIWrite(sPath, projeto, "backup", CheckBox17.Checked, False)
            INIWrite(sPath, projeto, "invisivel", CheckBox18.Checked, False)
            INIWrite(sPath, projeto, "exportar", CheckBox25.Checked, False)
            INIWrite(sPath, projeto, "exportardashb", CheckBox36.Checked, False)
            INIWrite(sPath, projeto, "exportardashbxls", CheckBox53.Checked, False)
            INIWrite(sPath, projeto, "exportardashbword", CheckBox52.Checked, False)

            INIWrite(sPath, projeto, "nalerta", CheckBox13.Checked, False)
            INIWrite(sPath, projeto, "okf", CheckBox21.Checked, False)


            INIWrite(sPath, projeto, "memoria", CheckBox37.Checked, False)
            INIWrite(spathgeral, "geral", "memoria", CheckBox51.Checked, False)
            INIWrite(sPath, projeto, "tipo_ppt", CheckBox26.Checked, False)
            ' These flags are stored as "sim" or an empty string rather than True or False. Code
            ' that reads them must compare against "sim".
            INIWrite(sPath, projeto, "desativar", IIf(CheckBox9.Checked, "sim", ""), False)

            INIWrite(sPath, projeto, "full", IIf(CheckBox6.Checked, "sim", ""), False)
            INIWrite(sPath, projeto, "F11", CheckBox19.Checked, False)
            INIWrite(sPath, projeto, "mesmoano", CheckBox42.Checked, False)
            INIWrite(sPath, projeto, "midiomas", CheckBox3.Checked, False)
            INIWrite(sPath, projeto, "patual", CheckBox2.Checked, False)
            INIWrite(sPath, projeto, "tatual", CheckBox55.Checked, False)
            INIWrite(sPath, projeto, "panterior", CheckBox46.Checked, False)
            INIWrite(sPath, projeto, "satual", CheckBox49.Checked, False)
            INIWrite(sPath, projeto, "datual", CheckBox60.Checked, False)
            INIWrite(sPath, projeto, "datualano", CheckBox63.Checked, False)
            INIWrite(sPath, projeto, "aatual", CheckBox5.Checked, False)
            INIWrite(sPath, projeto, "aanterior", CheckBox35.Checked, False)
            INIWrite(sPath, projeto, "aanteriorfinal", CheckBox38.Checked, False)
            INIWrite(sPath, projeto, "a12", CheckBox8.Checked, False)
            INIWrite(sPath, projeto, "ssl", CheckBox32.Checked, False)
            INIWrite(sPath, projeto, "semaut", CheckBox33.Checked, False)
            INIWrite(sPath, projeto, "atalhodatas", CheckBox31.Checked, False)
            INIWrite(sPath, projeto, "versao5", CheckBox20.Checked, False)
            INIWrite(sPath, projeto, "nabrir", CheckBox27.Checked, False)
            INIWrite(sPath, projeto, "verificarversao", CheckBox40.Checked, False)
            INIWrite(sPath, projeto, "tdinamica", CheckBox22.Checked, False)

            INIWrite(sPath, projeto, "naomostrarF5", CheckBox23.Checked, False)
            ' Here a checked box stores "nao" and an unchecked box stores an empty string.
            INIWrite(sPath, projeto, "ajuda", IIf(CheckBox24.Checked, "nao", ""), False)
            INIWrite(sPath, projeto, "zoom", IIf(CheckBox47.Checked, "nao", ""), False)
            INIWrite(sPath, projeto, "mprojeto", CheckBox10.Checked, False)
            INIWrite(sPath, projeto, "restaurar", CheckBox62.Checked, False)
            INIWrite(sPath, projeto, "mfiltro", CheckBox12.Checked, False)
            ' The holiday key is built from two trimmed combo values. For example, "X" and "Y"
            ' give the key feriados_X_Y, so each pair keeps its own list.
            INIWrite(sPath, projeto, "feriados_" & Trim(ComboBox6.Text) + "_" + Trim(ComboBox7.Text), TextBox29.Text, False)

            grava_auditoria(projeto, "projeto", GlobalVariables.LoginName, "salvo")
        Else
            INIWrite(sPath, projeto, "isweb", isweb, False)
            If vmenu = True Then
                CheckBox30.Checked = True
            End If
            INIWrite(spathg, "geral", "desativar_log", CheckBox30.Checked, False)

        End If
        ' A developer-profile user marks the project as perfiladm with identidade "sim" and sets
        ' the shared perfildesenv flag.
        If perfildesenvuser Then
            INIWrite(sPath, projeto, "perfiladm", "True", False)
            INIWrite(sPath, projeto, "identidade", "sim", False)
            perfildesenv = True
        End If
        ' Turning on the web service also forces identidade to "sim". This affects which per-user
        ' keys are cleared below.
        If CheckBox48.Checked Then
            INIWrite(sPath, projeto, "identidade", "sim", False)
        End If
        Dim iniPath As String
        iniPath = pastaprojeto + "\" + "configs" + "\" + "MenuBI_config.ini"
        Dim vp As String
        ' achamenu returns the project's menu entry. Its trimmed value picks the section "panel"
        ' plus that value in MenuBI_config.ini, where the group is stored.
        vp = achamenu(projeto)
        Dim panel As String
        panel = "panel" + Trim(vp)
        INIWrite(iniPath, panel, "grupo", ComboBox4.Text, False)

        Dim vuser As String = ""
        ' identidade is read back only after the writes above, so it reflects this save. When it
        ' is "sim", the keys below carry the login name as a suffix; otherwise the suffix is empty
        ' and the shared keys are cleared.
        If Trim(INIRead(sPath, projeto, "identidade", "", False, False)) = "sim" Then
            vuser = GlobalVariables.LoginName
        End If
        ' Removing these saved list, text and date-picker values makes them start empty the next
        ' time the project is used.
        INIDelete(sPath, projeto, "listbox3_" + vuser)
        INIDelete(sPath, projeto, "listbox3a_" + vuser)
        INIDelete(sPath, projeto, "listbox3b_" + vuser)
        INIDelete(sPath, projeto, "listbox3c_" + vuser)
        INIDelete(sPath, projeto, "listbox3d_" + vuser)
        INIDelete(sPath, projeto, "listbox3e_" + vuser)
        INIDelete(sPath, projeto, "listbox3f_" + vuser)
        INIDelete(sPath, projeto, "textbox1_" + vuser)
        INIDelete(sPath, projeto, "textbox2_" + vuser)
        INIDelete(sPath, projeto, "listbox1_" + vuser)
        INIDelete(sPath, projeto, "listbox2_" + vuser)

        INIDelete(sPath, projeto, "pick1_" + vuser)
        INIDelete(sPath, projeto, "pick2_" + vuser)
        INIWrite(sPath, projeto, "decripto", "True", False)
        ' A new project, or a run whose command line contains "novoprojeto" in any case, gets its
        ' folder tree. CreateDirectory builds missing parent folders and does not fail if a folder
        ' already exists. The project also receives a single tab named "Aba 1" and full-screen
        ' defaults.
        If TextBox1.Enabled Or InStr(LCase(commandline), "novoprojeto") > 0 Then
            IO.Directory.CreateDirectory(pastaprojeto + "\" + pasta)
            IO.Directory.CreateDirectory(pastaprojeto + "\" + pasta + "\ini")
            IO.Directory.CreateDirectory(pastaprojeto + "\" + pasta + "\ini\TabPage1")
            IO.Directory.CreateDirectory(pastaprojeto + "\" + pasta + "\Templates")
            INIWrite(sPath, projeto, "tabpages", "1", False)
            INIWrite(sPath, projeto, "tabpages1", "Aba 1", False)
            INIWrite(sPath, projeto, "caption", TextBox4.Text, False)
            INIWrite(sPath, projeto, "telacheia", "sim", False)
            INIWrite(sPath, projeto, "mantercheia", "sim", False)
        End If
        ' Before finishing, the file named by pconfig is copied to the same name plus "_bkp". Any
        ' earlier backup is overwritten.
        If System.IO.File.Exists(pconfig()) Then
            System.IO.File.Copy(pconfig(), pconfig() + "_bkp", True)
        End If
        ' When not launched with "novoprojeto", not in vmenu mode and with nnovo empty, a new
        ' project closes the form and an existing one just shows a status message. A "novoprojeto"
        ' launch always closes. Other combinations leave the form open.
        If InStr(LCase(commandline), "novoprojeto") = 0 And Not vmenu And nnovo = "" Then
            If TextBox1.Enabled = True Then
                Me.Close()
            Else
                Status.Text = acha_idioma("Projeto salvo.", Nothing, 0)
            End If
        ElseIf InStr(LCase(commandline), "novoprojeto") > 0 Then
            Me.Close()
        End If

        ' In vmenu mode, a per-login tabs flag is saved, form_conexao is shown modally, and this
        ' form closes only after that dialog returns.
        If vmenu = True Then
            INIWrite(sPath, projeto, GlobalVariables.LoginName + "_tabas", "True", False)
            form_conexao.ShowDialog()
            Me.Close()
        End If
    End Function
End Class
