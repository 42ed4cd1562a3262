' Checks the project name and several numeric fields, then saves the form's settings into several
' INI files, and either creates a new project folder and starts it or reports that the project was
' saved. salvar stops with False at the first failed check. After the checks pass it sets the
' shared projeto and pasta fields and the True result before any file is written. Settings go to
' the general file (cfgg), a per-project ".dll" file (cfgp), the per-project ".ini" (cfgn1),
' config1.ini, and form1's sPath and spathg files. Most settings are written only when TextBox1 is
' disabled. The "novoprojeto" command-line switch and vmenu decide how the form and application
' close afterwards.
Imports System.IO
Imports System.Security.Cryptography
Imports QueryBuilder
Imports Arctorus.Documents

Imports System.Data.SqlClient
Imports System.Data.Sql
Imports System.Diagnostics
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraEditors
Imports FirebirdSql.Data.FirebirdClient
Imports Devart.Data.Universal
Partial Public Class form4_projeto
    Inherits System.Windows.Forms.Form


    Public Function salvar() As Boolean

        ' Set first so that every early Exit Function in the checks below returns False.
        salvar = False
        ' Accepts only a-z, A-Z, 0-9, "_" and "-" in the name, one character at a time. "Vendas_1"
        ' passes, but "Vendas 1" stops at the space (Asc 32) and "ação" stops at "ç". An empty
        ' name never enters the loop, so it passes this check.
        For i = 1 To Len(TextBox1.Text)
            ' VB evaluates And before Or, so each range test pairs its own lower and upper bound.
            If Asc(Mid(TextBox1.Text, i, 1)) >= 97 And Asc(Mid(TextBox1.Text, i, 1)) <= 122 Or
         Asc(Mid(TextBox1.Text, i, 1)) >= 65 And Asc(Mid(TextBox1.Text, i, 1)) <= 90 Or Mid(TextBox1.Text, i, 1) = "_" Or Mid(TextBox1.Text, i, 1) = "-" Or Asc(Mid(TextBox1.Text, i, 1)) >= 48 And Asc(Mid(TextBox1.Text, i, 1)) <= 57 Then

            Else
                ' The caption uses projeto as it stands before it is replaced on the line that
                ' assigns it from TextBox1.
                MessageBox.Show(Form.ActiveForm, "Atenção, o nome do projeto nao pode conter acentos, espaços ou qualquer caracter especial!", projeto, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Function
            End If
        Next

        ' A blank field is skipped. Otherwise the value must be numeric and within 10 to 30
        ' inclusive, so "9" is rejected and "30" accepted. Focus goes back to the field that
        ' failed. The value is later saved as fonte1_dash_size.
        If Trim(TextBox31.Text) <> "" Then
            If IsNumeric(TextBox31.Text) Then
                If CType(TextBox31.Text, Double) < 10 Or CType(TextBox31.Text, Double) > 30 Then
                    MsgBox(acha_idioma("Valor deve estar entre 10 e 30!"))
                    TextBox31.Focus()
                    Exit Function
                End If
            Else
                MsgBox(acha_idioma("Valor deve ser numérico!"))
                TextBox31.Focus()
                Exit Function
            End If
        End If
        ' Only numeric-ness is checked here, with no range; the value is later saved as ulimite.
        If Trim(TextBox38.Text) <> "" Then
            If Not IsNumeric(TextBox38.Text) Then
                MsgBox(acha_idioma("Valor deve ser numérico!"))
                TextBox38.Focus()
                Exit Function
            End If
        End If

        ' Same rule as TextBox31, for the value saved as fonte2_dash_size.
        If Trim(TextBox32.Text) <> "" Then
            If IsNumeric(TextBox32.Text) Then
                If CType(TextBox32.Text, Double) < 10 Or CType(TextBox32.Text, Double) > 30 Then
                    MsgBox(acha_idioma("Valor deve estar entre 10 e 30!"))
                    TextBox32.Focus()
                    Exit Function
                End If
            Else
                MsgBox(acha_idioma("Valor deve ser numérico!"))
                TextBox32.Focus()
                Exit Function
            End If

        End If
        ' Numeric-only check for the value saved as xdias.
        If Trim(TextBox43.Text) <> "" Then
            If Not IsNumeric(TextBox43.Text) Then
                MsgBox(acha_idioma("Valor deve ser numérico!"))
                TextBox43.Focus()
                Exit Function
            End If
        End If
        Dim projetovar As String
        ' An enabled name box is treated as a new project name, which is refused if a folder of
        ' that name already exists under form1.pastaprojeto.
        If TextBox1.Enabled Then
            projetovar = TextBox1.Text
            If Directory.Exists(form1.pastaprojeto & "\" & projetovar) Then
                MessageBox.Show(Form.ActiveForm, "Projeto já existe na pasta: " & form1.pastaprojeto & "\" & projetovar & " e não pode ser criado!")
                Exit Function
            End If

        End If

        ' From here on salvar returns True, and projeto and pasta carry the name used for every
        ' section key and path below.
        projeto = TextBox1.Text
        pasta = projeto
        salvar = True

        Dim cfgg As String
        cfgg = form1.pastaprojeto & "\Configs\config_geral.ini"
        Dim cfgp As String
        ' This ".dll"-named file is written with INIWrite like the others, and it holds the
        ' expiration settings.
        cfgp = form1.pastaprojeto & "\Configs\config_" & projeto & ".dll"
        INIWrite(cfgp, projeto, "ativar_expiracao", CheckBox14.Checked, True)
        INIWrite(cfgg, "geral", "ativar_ws", CheckBox48.Checked, True)
        INIWrite(cfgg, "geral", "url_ws", TextBox51.Text, True)
        INIWrite(cfgg, "geral", "chave_ws", TextBox53.Text, True)
        INIWrite(cfgg, "geral", "contrachave_ws", TextBox55.Text, True)
        INIWrite(cfgg, "geral", "chavepropria_ws", TextBox54.Text, True)
        INIWrite(cfgp, projeto, "data_expiracao", DateTimePicker1.Value, True)
        INIWrite(cfgp, projeto, "texto_expiracao", TextBox30.Text, True)
        ' The notice appears only when TextBox50 (saved later as queryat) is empty and ComboBox3
        ' has text.
        If TextBox50.Text = "" And ComboBox3.Text <> "" Then
            MsgBox(acha_idioma("Arquivo de licenciamento com expiração gerado no caminho: ") & cfgp)
        End If

        ' Joins the first cell of every grid row with commas, for example rows "a" and "b" give
        ' "a,b". EndEdit commits a cell still being edited so its value is included. The list is
        ' written to form1.sPath only if it is not blank.
        If GridView2.Rows.Count > 0 Then
            Dim campostelas As String
            GridView2.EndEdit()
            campostelas = ""
            For Each r As DataGridViewRow In GridView2.Rows

                If Trim(campostelas) <> "" Then
                    campostelas &= ","
                End If
                campostelas &= r.Cells(0).Value
            Next
            If Trim(campostelas) <> "" Then
                INIWrite(form1.sPath, projeto, "camposdados", campostelas)
                MsgBox("Salvo com sucesso.")
            End If
        End If

        ' spath1 points at the per-project ini for now; the edit branch below repoints it at
        ' config1.ini.
        spath1 = form1.pastaprojeto & "\Configs\config_" & projeto & ".ini"

        Dim cfgn1 As String
        cfgn1 = form1.pastaprojeto & "\Configs\config_" & projeto & ".ini"
        ' The menu change takes effect at once. In the edit branch the same checkbox is also saved
        ' as midiomas.
        If CheckBox3.Checked Then
            form1.IdiomaToolStripMenuItem.Visible = False
        Else
            form1.IdiomaToolStripMenuItem.Visible = True
        End If
        Dim menuu As String
        menuu = ""
        ' Selected ListBox4 items are joined with commas. The key is written only when something
        ' is selected, so clearing the selection leaves the old value in place.
        For t = 0 To ListBox4.SelectedItems.Count - 1
            If Trim(menuu) <> "" Then
                menuu &= ","
            End If
            menuu &= ListBox4.SelectedItems(t)
        Next
        If Trim(menuu) <> "" Then
            INIWrite(cfgn1, projeto, "menubionline", menuu)
        End If
        ' The full set of settings is saved only when the name box is disabled; otherwise only
        ' isweb is stored.
        If Not TextBox1.Enabled Then


            Dim destino As String
            destino = ""
            ' Destinations are joined with ";" rather than commas, and the key is written even
            ' when nothing is selected.
            For ii = 0 To textbox7.SelectedItems.Count - 1
                If Trim(destino) <> "" Then
                    destino &= ";"
                End If
                destino &= textbox7.SelectedItems(ii)
            Next
            INIWrite(cfgn1, projeto, "origem", TextBox6.Text)
            INIWrite(cfgn1, projeto, "perm_query", TextBox23.Text)
            INIWrite(cfgn1, projeto, "perm_result", TextBox24.Text)
            INIWrite(cfgn1, projeto, "perm_msg", TextBox25.Text)
            INIWrite(cfgn1, projeto, "smsprovedor", TextBox3.Text, True)
            INIWrite(cfgn1, projeto, "smsquery", TextBox15.Text, True)

            INIWrite(cfgn1, projeto, "destino", destino)
            INIWrite(cfgn1, projeto, "porta", TextBox13.Text, True)
            INIWrite(cfgn1, projeto, "servidor", TextBox9.Text, True)
            INIWrite(cfgn1, projeto, "login", TextBox10.Text, True)
            INIWrite(cfgn1, projeto, "senha", TextBox11.Text, True)

            INIWrite(cfgn1, projeto, "widthp", TextBox12.Text)
            INIWrite(cfgn1, projeto, "heightp", TextBox2.Text)
            INIWrite(cfgn1, projeto, "heightpweb", TextBox34.Text)
            INIWrite(cfgn1, projeto, "heightpwebmob", TextBox49.Text)
            INIWrite(cfgn1, projeto, "reswidth", TextBox28.Text)
            INIWrite(cfgn1, projeto, "resheight", TextBox27.Text)
            INIWrite(cfgn1, projeto, "ndias", TextBox8.Text)
            INIWrite(cfgn1, projeto, "pdias", TextBox14.Text)
            ' With vmenu set, logging is forced off before desativar_log is saved to the general
            ' file.
            If vmenu Then
                CheckBox30.Checked = True
            End If
            INIWrite(form1.spathg, "geral", "desativar_log", CheckBox30.Checked)
            INIWrite(cfgn1, projeto, "popup", ComboBox4.Text)

            ' Dashboard font settings go to form1.spathg under the project's section, not to the
            ' project ini.
            INIWrite(form1.spathg, projeto, "fonte1_dash_size", TextBox31.Text)
            INIWrite(form1.spathg, projeto, "fonte2_dash_size", TextBox32.Text)
            INIWrite(form1.spathg, projeto, "dash_cliente", CheckBox29.Checked)

            INIWrite(cfgn1, projeto, "linhasalvar", CheckBox39.Checked)

            INIWrite(cfgn1, projeto, "tempoatualizacao", CheckBox43.Checked)
            INIWrite(cfgn1, projeto, "scriptografado", CheckBox50.Checked)

            INIWrite(cfgn1, projeto, "date230", TextBox33.Text)
            INIWrite(cfgn1, projeto, "xdias", TextBox43.Text)
            INIWrite(cfgn1, projeto, "datef30", TextBox40.Text)

            INIWrite(form1.spathg, projeto, "fonte1_dash_fonte", ComboBoxEdit4.Text)
            INIWrite(form1.spathg, projeto, "fonte2_dash_fonte", ComboBoxEdit1.Text)
            ' From here spath1 is the shared config1.ini, with every key under the section named
            ' "section".
            spath1 = form1.pastaprojeto & "\Configs\config1.ini"
            INIWrite(spath1, "section", "server_lic", TextBox37.Text)
            INIWrite(spath1, "section", "cversao", TextBox48.Text)
            ' When a version is given, " - version" is appended to form1's title. The EndsWith
            ' test keeps it from being appended twice: "App" with "2" becomes "App - 2" and stays
            ' that way on the next save.
            If Trim(TextBox48.Text) <> "" Then
                Dim info As System.IO.FileInfo
                info = My.Computer.FileSystem.GetFileInfo(form1.pastaprojeto & "\QuaviNoapp64.exe")

                Dim ultima_modif As Date
                ultima_modif = CDate(info.LastWriteTime.ToShortDateString())
                If Not form1.Text.EndsWith(" - " & TextBox48.Text) Then form1.Text = form1.Text & " - " & TextBox48.Text

            End If


            INIWrite(cfgn1, projeto, "ulimite", TextBox38.Text)

            ' Saved and also applied straight away to the visibility of the matching menu item on
            ' form1.
            INIWrite(spath1, "section", "editarmanual", CheckBox38.Checked)
            If CheckBox38.Checked Then
                form1.EditarManualOnlineToolStripMenuItem.Visible = True
            Else
                form1.EditarManualOnlineToolStripMenuItem.Visible = False
            End If
            INIWrite(spath1, "section", "sqlu", TextBox36.Text)
            INIWrite(spath1, "section", "tipo_stringODBC", ComboBox5.Text)
            INIWrite(spath1, "section", "tipo_stringODBC_lic", ComboBox9.Text)

            INIWrite(spath1, "section", "nome_stringODBC", ComboBox2.Text)

            INIWrite(spath1, "section", "sqlup", TextBox16.Text)

            INIWrite(spath1, "section", "conexaou", TextBox35.Text)
            INIWrite(spath1, "section", "conexaou_lic", TextBox52.Text)
            ' Only these three queries pass through cifrar before being stored; the other query
            ' and connection fields are saved as typed.
            INIWrite(spath1, "section", "queryu", cifrar(TextBox44.Text))
            INIWrite(spath1, "section", "queryuc", cifrar(TextBox45.Text))
            INIWrite(spath1, "section", "queryat", cifrar(TextBox50.Text))

            INIWrite(cfgn1, projeto, "caption", TextBox4.Text)

            ' The date format is stored in lower case whatever case was chosen in the combo.
            INIWrite(cfgn1, projeto, "formatdate", LCase(ComboBox1.Text))

            INIWrite(cfgn1, projeto, "query_combo", TextBox5.Text)
            INIWrite(cfgn1, projeto, "qhora", TextBox20.Text)
            INIWrite(cfgn1, projeto, "ihora", TextBox21.Text)
            INIWrite(cfgn1, projeto, "fhora", TextBox22.Text)
            INIWrite(cfgn1, projeto, "ftexto", TextBox41.Text)
            INIWrite(cfgn1, projeto, "itexto", TextBox42.Text)
            INIWrite(cfgn1, projeto, "date2", CheckBox1.Checked)
            INIWrite(cfgn1, projeto, "wher_salvar", CheckBox28.Checked)
            INIWrite(cfgn1, projeto, "nrelatorio", CheckBox16.Checked)
            INIWrite(cfgn1, projeto, "frelatorio", CheckBox34.Checked)
            INIWrite(cfgn1, projeto, "fprelatorio", CheckBox45.Checked)
            INIWrite(cfgn1, projeto, "srecarregar", CheckBox41.Checked)
            INIWrite(cfgn1, projeto, "wher_texto", TextBox18.Text)
            INIWrite(cfgg, projeto, "lsite", lsite.Text)

            INIWrite(cfgn1, projeto, "caminhorelatorio", TextBox47.Text)
            INIWrite(cfgn1, projeto, "nwidth", TextBox46.Text)
            INIWrite(cfgn1, projeto, "wher_dias", TextBox19.Text)
            INIWrite(cfgn1, projeto, "hora", CheckBox15.Checked)
            INIWrite(cfgn1, projeto, "datelimite", CheckBox11.Checked)
            ' This checkbox is stored as "fill" or an empty string, not as True/False. The
            ' following IIf keys use "sim" or an empty string, and ajuda, zoom and tutorial store
            ' "nao" when checked.
            INIWrite(cfgn1, projeto, "imagedock", IIf(CheckBox4.Checked, "fill", ""))

            INIWrite(cfgn1, projeto, "backup", CheckBox17.Checked)
            INIWrite(cfgn1, projeto, "invisivel", CheckBox18.Checked)
            INIWrite(cfgn1, projeto, "exportar", CheckBox25.Checked)
            INIWrite(cfgn1, projeto, "exportardashb", CheckBox36.Checked)
            INIWrite(cfgn1, projeto, "nalerta", CheckBox13.Checked)
            INIWrite(cfgn1, projeto, "okf", CheckBox21.Checked)
            INIWrite(cfgn1, projeto, "memoria", CheckBox37.Checked)
            INIWrite(cfgg, "geral", "memoria", CheckBox51.Checked)
            INIWrite(cfgn1, projeto, "tipo_ppt", CheckBox26.Checked)
            INIWrite(cfgn1, projeto, "desativar", IIf(CheckBox9.Checked, "sim", ""))
            INIWrite(cfgn1, projeto, "full", IIf(CheckBox6.Checked, "sim", ""))
            INIWrite(cfgn1, projeto, "mantercheia", IIf(CheckBox8.Checked, "sim", ""))
            INIWrite(cfgn1, projeto, "telacheia", IIf(CheckBox7.Checked, "sim", ""))

            INIWrite(cfgn1, projeto, "F11", CheckBox19.Checked)
            INIWrite(cfgn1, projeto, "mesmoano", CheckBox42.Checked)

            INIWrite(cfgn1, projeto, "midiomas", CheckBox3.Checked)
            INIWrite(cfgn1, projeto, "patual", CheckBox2.Checked)
            INIWrite(cfgn1, projeto, "panterior", CheckBox46.Checked)
            INIWrite(cfgn1, projeto, "satual", CheckBox49.Checked)

            INIWrite(cfgn1, projeto, "aatual", CheckBox5.Checked)
            INIWrite(cfgn1, projeto, "ssl", CheckBox32.Checked)

            INIWrite(cfgn1, projeto, "semaut", CheckBox33.Checked)
            INIWrite(cfgn1, projeto, "atalhodatas", CheckBox31.Checked)
            INIWrite(cfgn1, projeto, "versao5", CheckBox20.Checked)
            INIWrite(cfgn1, projeto, "nabrir", CheckBox27.Checked)
            INIWrite(cfgn1, projeto, "verificarversao", CheckBox40.Checked)
            INIWrite(cfgn1, projeto, "tdinamica", CheckBox22.Checked)
            INIWrite(cfgn1, projeto, "naomostrarF5", CheckBox23.Checked)
            INIWrite(cfgn1, projeto, "ajuda", IIf(CheckBox24.Checked, "nao", ""))
            INIWrite(cfgn1, projeto, "zoom", IIf(CheckBox47.Checked, "nao", ""))
            INIWrite(cfgn1, projeto, "tutorial", IIf(CheckBox35.Checked, "nao", ""))
            INIWrite(cfgn1, projeto, "mprojeto", CheckBox10.Checked)
            INIWrite(cfgn1, projeto, "mfiltro", CheckBox12.Checked)

            ' The key name is built from the two combos. For example "SP" and "1" give
            ' "feriados_SP_1", so each combination keeps its own list.
            INIWrite(cfgn1, projeto, "feriados_" & Trim(ComboBox6.Text) & "_" & Trim(ComboBox7.Text), TextBox29.Text)

        Else
            ' A new project stores only isweb here; its defaults are written further down.
            INIWrite(cfgn1, projeto, "isweb", isweb)

        End If
        ' A developer profile marks the project with perfiladm and identidade and sets
        ' perfildesenv for the rest of the session.
        If perfildesenvuser Then

            INIWrite(cfgn1, projeto, "perfiladm", "True")
            INIWrite(cfgn1, projeto, "identidade", "sim")
            perfildesenv = True
        End If
        ' Turning on the web service also forces identidade to "sim" in the project ini.
        If CheckBox48.Checked Then

            INIWrite(cfgn1, projeto, "identidade", "sim")
        End If
        'Se o projeto esta configurado e depois ativar login deletar tudo
        Dim xperfil As String
        xperfil = ""
        ' identidade is read back from form1.sPath rather than cfgn1. When it is "sim", the keys
        ' below get the login as suffix, for example "listbox3_" plus the login; otherwise they
        ' end with "_" alone.
        If Trim(INIRead(form1.sPath, projeto, "identidade", "")) = "sim" Then
            xperfil = form1.xlogin
        End If

        ' Removes the thirteen saved keys for this suffix so that control state from before the
        ' change is not reloaded.
        INIDelete(form1.sPath, projeto, "listbox3_" & xperfil)
        INIDelete(form1.sPath, projeto, "listbox3a_" & xperfil)
        INIDelete(form1.sPath, projeto, "listbox3b_" & xperfil)
        INIDelete(form1.sPath, projeto, "listbox3c_" & xperfil)
        INIDelete(form1.sPath, projeto, "listbox3d_" & xperfil)
        INIDelete(form1.sPath, projeto, "listbox3e_" & xperfil)
        INIDelete(form1.sPath, projeto, "listbox3f_" & xperfil)
        INIDelete(form1.sPath, projeto, "textbox1_" & xperfil)
        INIDelete(form1.sPath, projeto, "textbox2_" & xperfil)
        INIDelete(form1.sPath, projeto, "listbox1_" & xperfil)
        INIDelete(form1.sPath, projeto, "listbox2_" & xperfil)
        INIDelete(form1.sPath, projeto, "pick1_" & xperfil)
        INIDelete(form1.sPath, projeto, "pick2_" & xperfil)

        INIWrite(cfgn1, projeto, "decripto", "True")

        ' Runs for a new name or under the "novoprojeto" switch. It builds the project folder with
        ' ini\TabPage1 and Templates. It then writes defaults for one tab named "Aba 1" and full
        ' screen, which replace any telacheia and mantercheia values written above.
        If TextBox1.Enabled Or InStr(LCase(Command()), "novoprojeto") > 0 Then
            Directory.CreateDirectory(form1.pastaprojeto & "\" & pasta)
            Directory.CreateDirectory(form1.pastaprojeto & "\" & pasta & "\ini")

            Directory.CreateDirectory(form1.pastaprojeto & "\" & pasta & "\ini\" & "TabPage1")
            Directory.CreateDirectory(form1.pastaprojeto & "\" & pasta & "\Templates")

            INIWrite(cfgn1, projeto, "tabpages", "1")
            INIWrite(cfgn1, projeto, "tabpages1", "Aba 1")
            INIWrite(cfgn1, projeto, "caption", TextBox4.Text)
            INIWrite(cfgn1, projeto, "telacheia", "sim")
            INIWrite(cfgn1, projeto, "mantercheia", "sim")


        End If

        ' Copies form1.pconfig to the same path plus "_bkp", overwriting the previous backup on
        ' each save.
        File.Copy((form1.pconfig) & "", (form1.pconfig) & "_bkp", True)
        ' Outside "novoprojeto" mode and without vmenu, a new project is started in a new process,
        ' while an existing one only reports the save in the status bar.
        If InStr(LCase(Command()), "novoprojeto") = 0 And vmenu = False Then
            If TextBox1.Enabled Then
                MsgBox(acha_idioma("Projeto criado, será iniciado o projeto novo agora!"))
                TextBox1.Enabled = False
                Dim p As Process = New Process()


                ' Keeps the current command line up to and including its first "/" and appends the
                ' new name. "x /old" gives "x /" plus the name. With no "/", InStr returns 0 and
                ' Mid returns an empty string, so the argument is the name alone.
                Dim carg As String = Command()
                Dim iaa As Integer
                iaa = InStr(carg, "/")
                Dim carg2 As String
                carg2 = Mid(carg, 1, iaa) & TextBox1.Text

                p.StartInfo.WorkingDirectory = form1.pastaprojeto
                p.StartInfo.Arguments = carg2
                If isweb Then
                    p.StartInfo.FileName = "quavinoCubo.exe"
                Else
                    p.StartInfo.FileName = "quavino.exe"

                End If
                ' The End statement that follows terminates the current application as soon as the
                ' new process has been started.
                p.Start()


                End
                form1.Close()

            Else
                Status.Text = acha_idioma("Projeto salvo.")

            End If
        ElseIf InStr(LCase(Command()), "novoprojeto") > 0 Then
            ' In "novoprojeto" mode only this form closes once saving is done.
            Me.Close()
        End If

        ' With vmenu, a "_tabas" flag keyed by the login text is written, the connection form is
        ' shown modally, and this form closes after that dialog returns.
        If vmenu Then
            INIWrite(form1.sPath, projeto, LoginForm.UsernameTextBox.Text & "_tabas", True)
            form_conexao.ShowDialog()
            Me.Close()
        End If

    End Function


End Class
