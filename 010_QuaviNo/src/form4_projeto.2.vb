' Fills the project settings form so that each control shows the value stored for the current
' project. carrega first builds fixed option lists. It then reads the general config, the
' per-project config (kept in spath), config1.ini (held in spath1 after it is reassigned), the
' file at form1.sPath and the file at form1.spathg, passing some values through decifrar before
' display. Next it builds the list of tab pages the logged-in user may see, and as a side effect
' moves old per-tab user keys from form1.sPath into form1.pconfigp. Last, for developer profiles,
' it removes settings tabs and a menu item according to per-user flags.
Imports System.IO
Imports System.Text


Partial Public Class form4_projeto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads every setting in one pass, and the order matters: spath1 first names the project INI
    ''' and later names config1.ini, and several lists must be filled before their stored selections
    ''' are applied. The form-level projeto and form1's folder, paths and connection must already be
    ''' set.
    ''' </summary>
    Sub carrega()
        ' Clearing first keeps a repeated call from doubling the entries, and the same holds for
        ' every Items.Clear below. The items are fixed captions in a fixed order, so any code that
        ' works by index depends on this order.
        ComboBox8.Items.Clear()
        ComboBox8.Items.Add("Menu Sair")
        ComboBox8.Items.Add("Menu Ajuda")
        ComboBox8.Items.Add("Menu (e Cubo) Exportar")
        ComboBox8.Items.Add("Menu Exportar-Imagem")
        ComboBox8.Items.Add("Menu (e Cubo) Exportar-HTML")
        ComboBox8.Items.Add("Menu Exportar-Imprimir")
        ComboBox8.Items.Add("Menu Exportar-Email")
        ComboBox8.Items.Add("Menu Exportar-PowerPoint")
        ComboBox8.Items.Add("Menu (e Cubo) Exportar-PDF")

        ComboBox8.Items.Add("Menu Atualizar")
        ComboBox8.Items.Add("Menu Filtros")

        ComboBox8.Items.Add("Menu Abas")
        ComboBox8.Items.Add("Menu Desenvolvimento")
        ComboBox8.Items.Add("Menu Projeto")

        'cubo menu:
        ComboBox8.Items.Add("Menu Cubo Novo")
        ComboBox8.Items.Add("Menu Cubo Salvar")
        ComboBox8.Items.Add("Menu Cubo Abrir")
        ComboBox8.Items.Add("Menu Cubo Cenário")
        ComboBox8.Items.Add("Menu Cubo Inverte")
        ComboBox8.Items.Add("Menu Cubo Grid Agrega")
        ComboBox8.Items.Add("Menu Cubo Grid Expande")
        ComboBox8.Items.Add("Menu Cubo Percentual")
        ComboBox8.Items.Add("Menu Cubo Ordenar por Linha")
        ComboBox8.Items.Add("Menu Cubo Ordenar por Coluna")
        ComboBox8.Items.Add("Menu Cubo Imprimir")
        ComboBox8.Items.Add("Menu Cubo Exportar Word")
        ComboBox8.Items.Add("Menu Cubo Exportar Excel")
        ComboBox8.Items.Add("Menu Cubo Exportar Excel-Manual")

        ComboBox8.Items.Add("Menu Cubo Exportar CSV")
        ComboBox8.Items.Add("Menu Cubo Exportar Texto")
        ComboBox8.Items.Add("Menu Cubo Análise de Tendência")
        ComboBox8.Items.Add("Menu Cubo Correlação")
        ComboBox8.Items.Add("Menu Cubo Vídeo Ajuda")
        ComboBox8.Items.Add("Menu Cubo Treeview Horizontal")
        ComboBox8.Items.Add("Menu Cubo Treeview Vertical")
        ComboBox8.Items.Add("Menu Cubo Ver em gráfico")
        ComboBox8.Items.Add("Menu Cubo Filtro e Ranking")
        ComboBox8.Items.Add("Menu Cubo Opções")
        ComboBox8.Items.Add("Menu Cubo Atualizar")
        ComboBox8.Items.Add("Menu Cubo Aparência")
        ComboBox8.Items.Add("Menu Cubo Abas")
        ComboBox8.Items.Add("Menu Cubo Abas-nova")
        ComboBox8.Items.Add("Menu Cubo Abas-remover")

        ComboBox8.Items.Add("BI Cenário")
        ComboBox8.Items.Add("BI Ranking")
        ComboBox8.Items.Add("BI Análise de Tendência")

        ComboBox8.Items.Add("Exportar")
        ComboBox8.Items.Add("Exportar Excel")
        ComboBox8.Items.Add("Exportar Word")
        ComboBox8.Items.Add("Exportar HTML")
        ComboBox8.Items.Add("Exportar TXT")
        ComboBox8.Items.Add("Exportar CSV")
        ComboBox8.Items.Add("Exportar PDF")

        ComboBox8.Items.Add("Imprimir")
        ComboBox8.Items.Add("Percentual")
        ComboBox8.Items.Add("Visualização")
        ComboBox8.Items.Add("Mostrar Filtros Aplicados")
        ComboBox8.Items.Add("Limpar Todos Filtros Aplicados")
        ComboBox8.Items.Add("Formatação condicional")

        ComboBox8.Items.Add("Ver em gráfico")
        ComboBox8.Items.Add("Editar em tabela")
        ComboBox8.Items.Add("Localizar campo")
        ComboBox8.Items.Add("Menu Zoom")

        ' ListBox4 holds only the plain menu actions, not the "Menu ..." ones. Its selection is
        ' restored further down from the comma-separated "menubionline" key.
        ListBox4.Items.Clear()

        ' The first entry is a placeholder, which gives the list a choice that stands for no
        ' action.
        ListBox4.Items.Add("- nenhum -")

        ListBox4.Items.Add("BI Cenário")
        ListBox4.Items.Add("BI Ranking")
        ListBox4.Items.Add("BI Análise de Tendência")

        ListBox4.Items.Add("Exportar")
        ListBox4.Items.Add("Exportar Excel")
        ListBox4.Items.Add("Exportar Word")
        ListBox4.Items.Add("Exportar HTML")
        ListBox4.Items.Add("Exportar TXT")
        ListBox4.Items.Add("Exportar CSV")
        ListBox4.Items.Add("Exportar PDF")

        ListBox4.Items.Add("Imprimir")
        ListBox4.Items.Add("Percentual")
        ListBox4.Items.Add("Visualização")
        ListBox4.Items.Add("Mostrar Filtros Aplicados")
        ListBox4.Items.Add("Limpar Todos Filtros Aplicados")
        ListBox4.Items.Add("Formatação condicional")

        ListBox4.Items.Add("Ver em gráfico")
        ListBox4.Items.Add("Editar em tabela")
        ListBox4.Items.Add("Localizar campo")

        ' Per-project INI path, built from the project folder and the project name; a project "X"
        ' gives "...\Configs\config_X.ini".
        spath1 = form1.pastaprojeto + "\Configs\config_" & projeto & ".ini"

        Dim familia As FontFamily
        ' spath is copied here because spath1 is overwritten with the config1.ini path further
        ' down. Every later read from spath therefore still targets the per-project file.
        Dim spath As String = spath1
        Dim spath2 As String
        Dim spath5 As String

        ' Both font pickers get every installed family name before their stored text is assigned
        ' near the end, so a saved font name can match an item.
        ComboBoxEdit4.Properties.Items.Clear()
        ComboBoxEdit1.Properties.Items.Clear()
        For Each familia In FontFamily.Families
            ComboBoxEdit4.Properties.Items.Add(familia.Name)
            ComboBoxEdit1.Properties.Items.Add(familia.Name)
        Next

        'tela principal:
        spath2 = form1.pastaprojeto + "\Configs\config_geral.ini"
        ' The per-project ".dll" file is read through INIRead like the other INI files; the
        ' expiration settings read from it go through decifrar.
        spath5 = form1.pastaprojeto + "\Configs\config_" & projeto & ".dll"


        ' The value from decifrar is assigned to a Boolean, so it must convert as Boolean text
        ' such as "True" or "False".
        CheckBox14.Checked = decifrar(INIRead(spath5, projeto, "ativar_expiracao", False, False, False))


        Dim stemp As String
        ' The web-service settings come from the shared "geral" section, not from the project
        ' section, so they are the same for every project.
        stemp = INIRead(spath2, "geral", "ativar_ws", False, False, False)
        CheckBox48.Checked = decifrar(stemp)

        stemp = INIRead(spath2, "geral", "url_ws")
        TextBox51.Text = decifrar(stemp)

        stemp = INIRead(spath2, "geral", "chave_ws")
        TextBox53.Text = decifrar(stemp)

        stemp = INIRead(spath2, "geral", "chavepropria_ws")
        TextBox54.Text = decifrar(stemp)

        stemp = INIRead(spath2, "geral", "contrachave_ws")
        TextBox55.Text = decifrar(stemp)


        ' If the decoded text cannot be turned into a date, the exception is swallowed and the
        ' picker keeps its previous value; the default passed when the key is missing is the
        ' current moment.
        Try
            DateTimePicker1.Value = decifrar(INIRead(spath5, projeto, "data_expiracao", Now, False, False))
        Catch ex As Exception

        End Try
        ' The default message is used only when the key is absent and still goes through decifrar
        ' like the stored value.
        TextBox30.Text = decifrar(INIRead(spath5, projeto, "texto_expiracao", "Atualização requerida. Contate seu fornecedor!", False, False))

        ' From here on spath1 means config1.ini, the settings shared across projects; the project
        ' file is reached through spath.
        spath1 = form1.pastaprojeto + "\Configs\config1.ini"

        TextBox37.Text = INIRead(spath1, "section", "server_lic", "", False, False)

        TextBox48.Text = INIRead(spath1, "section", "cversao", "", False, False)


        ' Reads from spath, the project file, unlike the two config1.ini reads just above.
        TextBox38.Text = INIRead(spath, projeto, "ulimite", "", False, False)

        Dim editarm As String
        ' The stored value may be "sim" as well as "True"/"False". "sim" is mapped to "True" so
        ' the string-to-Boolean assignment below can convert it; any other non-Boolean text would
        ' make that conversion fail.
        editarm = INIRead(spath1, "section", "editarmanual", "False", False, False)
        If editarm = "sim" Then
            editarm = "True"
        End If
        CheckBox38.Checked = editarm


        ' Both connection lists begin with the same two localized entries from acha_idioma; the
        ' named connections found in form1.sPath are appended after them.
        ComboBox2.Items.Clear()
        ComboBox2.Items.Add(acha_idioma("Customizada", Nothing, 0))
        ComboBox2.Items.Add(acha_idioma("Conexão do Projeto", Nothing, 0))

        ComboBox3.Items.Clear()
        ComboBox3.Items.Add(acha_idioma("Customizada", Nothing, 0))
        ComboBox3.Items.Add(acha_idioma("Conexão do Projeto", Nothing, 0))

        ' When form1.sPath is missing and vmenu is set, a "decripto" entry is written to it under
        ' the project section before the file is read below.
        If Not File.Exists(form1.sPath) Then
            If vmenu Then
                INIWrite(form1.sPath, projeto, "decripto", "True", False)
            End If
        End If


        ' A named connection is recognised by a line holding "nome_stringODBC"; its name is taken
        ' from the line just before it, which is expected to be an INI section header.
        If File.Exists(form1.sPath) Then
            Dim sr11 As StreamReader
            sr11 = New StreamReader(form1.sPath, System.Text.Encoding.Default)
            Dim line1 As String, line3 As String
            Dim c1 As Integer, c2 As String
            line1 = ""
            While sr11.Peek <> -1
                line3 = sr11.ReadLine()
                ' line1 always holds the previous line, set at the end of each pass, so the header
                ' check below looks one line back.
                If InStr(line3, "nome_stringODBC") > 0 Then
                    ' c1 is the 1-based position of "]". Requiring at least 2 excludes a header
                    ' with no "]" (InStr returns 0) and one where "]" is the first character.
                    c1 = InStr(line1, "]")
                    If c1 >= 2 Then
                        ' Takes the text between "[" and "]": for "[Vendas]", c1 is 8 and
                        ' Mid(line1, 2, 6) gives "Vendas".
                        c2 = Trim(Mid(line1, 2, c1 - 2))
                        ' A section named like the localized "Conexão do Projeto" entry is skipped
                        ' because that entry was already added at a fixed position.
                        If c2 <> acha_idioma("Conexão do Projeto", Nothing, 0) Then
                            ComboBox2.Items.Add(c2)
                            ComboBox3.Items.Add(c2)
                        End If
                    End If
                End If
                ' Stored after the check so that on the next pass line1 is the line just read.
                line1 = line3
            End While
            sr11.Close()
        End If

        ' Set after the list is filled, so a saved connection name can match one of the items.
        ComboBox2.Text = INIRead(spath1, "section", "nome_stringODBC", "", False, False)

        ' The test uses the literal "Customizada" rather than the acha_idioma result. This method
        ' only ever enables the box and never disables it.
        If ComboBox2.Text = "Customizada" Then
            TextBox35.Enabled = True

        End If
        If ComboBox3.Text = "Customizada" Then
            TextBox52.Enabled = True

        End If


        ' Like the connection name, these strings come from config1.ini, so they are shared by
        ' every project.
        ComboBox5.Text = INIRead(spath1, "section", "tipo_stringODBC", "", False, False)
        ComboBox9.Text = INIRead(spath1, "section", "tipo_stringODBC_lic", "", False, False)


        TextBox36.Text = INIRead(spath1, "section", "sqlu", "", False, False)

        TextBox16.Text = INIRead(spath1, "section", "sqlup", "", False, False)

        TextBox35.Text = INIRead(spath1, "section", "conexaou", "", False, False)

        TextBox52.Text = INIRead(spath1, "section", "conexaou_lic", "", False, False)


        ' The three query texts are stored passed through decifrar, unlike the plain connection
        ' strings read just above.
        TextBox44.Text = decifrar(INIRead(spath1, "section", "queryu", "", False, False))

        TextBox45.Text = decifrar(INIRead(spath1, "section", "queryuc", "", False, False))


        TextBox50.Text = decifrar(INIRead(spath1, "section", "queryat", "", False, False))

        ' These and the following fields all come from the project section of the project file in
        ' spath.
        TextBox23.Text = INIRead(spath, projeto, "perm_query", "", False, False)
        TextBox24.Text = INIRead(spath, projeto, "perm_result", "", False, False)
        TextBox25.Text = INIRead(spath, projeto, "perm_msg", "", False, False)

        TextBox4.Text = INIRead(spath, projeto, "caption", "", False, False)

        ComboBox1.Text = INIRead(spath, projeto, "formatdate", "", False, False)

        TextBox1.Text = projeto

        TextBox5.Text = INIRead(spath, projeto, "query_combo", "", False, False)
        TextBox20.Text = INIRead(spath, projeto, "qhora", "", False, False)
        TextBox21.Text = INIRead(spath, projeto, "ihora", "", False, False)
        TextBox22.Text = INIRead(spath, projeto, "fhora", "", False, False)

        TextBox41.Text = INIRead(spath, projeto, "ftexto", "", False, False)
        TextBox42.Text = INIRead(spath, projeto, "itexto", "", False, False)


        ' textbox7 is used as a list here (Items, SetSelected), so it is cleared before being
        ' filled from alerta.txt or from the "destino" key.
        textbox7.Items.Clear()


        Dim k, line, texto() As String
        k = form1.pastaprojeto & "\TXTs\alerta.txt"

        ' The second ";" field of each alerta.txt line is listed: "x;y" adds "y". A line with no
        ' ";" is skipped.
        If File.Exists(k) Then
            Dim sr As New StreamReader(k)
            While sr.Peek <> -1
                line = sr.ReadLine()
                texto = Split(line, ";")
                If UBound(texto) >= 1 Then textbox7.Items.Add(Trim(texto(1)))

            End While
            sr.Close()
        Else
            ' Without alerta.txt, the stored destination itself becomes the only choice.
            textbox7.Items.Add(Trim(INIRead(spath, projeto, "destino", "", False, False)))
        End If

        TextBox6.Text = INIRead(spath, projeto, "origem", "", False, False)

        ' Assigning Text works for a single destination; several ";"-separated destinations are
        ' handled by the loop below.
        textbox7.Text = Trim(INIRead(spath, projeto, "destino", "", False, False))

        ' For "A;B", texto3 has two elements, so UBound is 1 and the box text is cleared. Every
        ' item whose trimmed text equals "A" or "B" is then selected; a name not in the list is
        ' silently ignored.
        Dim texto3() As String = Split(textbox7.Text, ";")
        Dim i As Integer, j As Integer
        ' With one destination UBound is 0, and the Text assignment above is left as it is.
        If UBound(texto3) > 0 Then
            textbox7.Text = ""
            For i = 0 To textbox7.Items.Count - 1
                For j = 0 To UBound(texto3)
                    If (Trim(textbox7.Items(i)) = Trim(texto3(j))) Then
                        textbox7.SetSelected(i, True)
                    End If
                Next j
            Next i
        End If

        ' Mail and SMS server settings are read with the fifth INIRead argument True, unlike most
        ' other keys in this method.
        TextBox3.Text = INIRead(spath, projeto, "smsprovedor", "", True, False)
        TextBox15.Text = INIRead(spath, projeto, "smsquery", "", True, False)
        ' The port shows 587 when no value is stored.
        TextBox13.Text = INIRead(spath, projeto, "porta", "587", True, False)

        TextBox9.Text = INIRead(spath, projeto, "servidor", "", True, False)
        TextBox10.Text = INIRead(spath, projeto, "login", "", True, False)
        TextBox11.Text = INIRead(spath, projeto, "senha", "", True, False)
        TextBox12.Text = INIRead(spath, projeto, "widthp", "", False, False)
        TextBox2.Text = INIRead(spath, projeto, "heightp", "", False, False)
        TextBox34.Text = INIRead(spath, projeto, "heightpweb", "", False, False)
        TextBox49.Text = INIRead(spath, projeto, "heightpwebmob", "", False, False)

        ' The resolution defaults to the primary screen's working area, which excludes the
        ' taskbar, when the project has no stored size.
        TextBox28.Text = INIRead(spath, projeto, "reswidth", System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width, False, False)
        TextBox27.Text = INIRead(spath, projeto, "resheight", System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height, False, False)

        ' The dashboard font sizes and names are read from form1.spathg under the project section,
        ' not from the project file.
        TextBox31.Text = INIRead(form1.spathg, projeto, "fonte1_dash_size", "", False, False)
        TextBox32.Text = INIRead(form1.spathg, projeto, "fonte2_dash_size", "", False, False)

        ' The Boolean flags from here on rely on the stored text converting to Boolean; the
        ' default False covers a missing key.
        CheckBox29.Checked = INIRead(form1.spathg, projeto, "dash_cliente", False, False, False)
        CheckBox39.Checked = INIRead(spath, projeto, "linhasalvar", False, False, False)
        CheckBox43.Checked = INIRead(spath, projeto, "tempoatualizacao", False, False, False)

        CheckBox50.Checked = INIRead(spath, projeto, "scriptografado", False, False, False)


        TextBox43.Text = INIRead(spath, projeto, "xdias", "", False, False)
        TextBox33.Text = INIRead(spath, projeto, "date230", "", False, False)
        TextBox40.Text = INIRead(spath, projeto, "datef30", "", False, False)

        ComboBoxEdit4.Text = INIRead(form1.spathg, projeto, "fonte1_dash_fonte", "", False, False)
        ComboBoxEdit1.Text = INIRead(form1.spathg, projeto, "fonte2_dash_fonte", "", False, False)

        TextBox8.Text = INIRead(spath, projeto, "ndias", "", False, False)
        TextBox14.Text = INIRead(spath, projeto, "pdias", "", False, False)

        CheckBox1.Checked = INIRead(spath, projeto, "date2", "True", False, False)

        ' IIf evaluates both of its branches, so INIRead runs twice. A stored empty string falls
        ' back to "False" instead of failing the Boolean conversion.
        CheckBox15.Checked = IIf(INIRead(spath, projeto, "hora", "False", False, False) <> "", INIRead(spath, projeto, "hora", "False", False, False), "False")
        CheckBox11.Checked = IIf(INIRead(spath, projeto, "datelimite", "False", False, False) <> "", INIRead(spath, projeto, "datelimite", "False", False, False), "False")

        ' A mapped value, not a Boolean: only the exact text "fill" checks the box.
        CheckBox4.Checked = IIf(INIRead(spath, projeto, "imagedock", "", False, False) = "fill", True, False)

        ' These keys are stored as "sim"/"nao"; only "sim" checks the box, and a missing key
        ' defaults to "nao".
        CheckBox9.Checked = IIf(INIRead(spath, projeto, "desativar", "nao", False, False) = "sim", True, False)

        CheckBox6.Checked = IIf(INIRead(spath, projeto, "full", "nao", False, False) = "sim", True, False)
        CheckBox8.Checked = IIf(INIRead(spath, projeto, "mantercheia", "nao", False, False) = "sim", True, False)
        CheckBox7.Checked = IIf(INIRead(spath, projeto, "telacheia", "nao", False, False) = "sim", True, False)

        ' The stored text goes straight into Checked, so it must be Boolean text; the default
        ' "False" covers a missing key.
        CheckBox19.Checked = INIRead(spath, projeto, "f11", "False", False, False)
        CheckBox42.Checked = INIRead(spath, projeto, "mesmoano", "False", False, False)

        CheckBox3.Checked = INIRead(spath, projeto, "midiomas", "False", False, False)
        CheckBox2.Checked = INIRead(spath, projeto, "patual", "False", False, False)
        CheckBox46.Checked = INIRead(spath, projeto, "panterior", "False", False, False)
        CheckBox49.Checked = INIRead(spath, projeto, "satual", "False", False, False)
        CheckBox5.Checked = INIRead(spath, projeto, "aatual", "False", False, False)


        CheckBox32.Checked = INIRead(spath, projeto, "ssl", "False", False, False)
        CheckBox33.Checked = INIRead(spath, projeto, "semaut", "False", False, False)
        CheckBox31.Checked = INIRead(spath, projeto, "atalhodatas", "False", False, False)
        CheckBox20.Checked = INIRead(spath, projeto, "versao5", "False", False, False)
        CheckBox27.Checked = INIRead(spath, projeto, "nabrir", "False", False, False)
        CheckBox40.Checked = INIRead(spath, projeto, "verificarversao", "False", False, False)
        CheckBox22.Checked = INIRead(spath, projeto, "tdinamica", "False", False, False)
        CheckBox23.Checked = INIRead(spath, projeto, "naomostrarF5", "False", False, False)
        ' Trim removes surrounding spaces so that " True" still converts.
        CheckBox17.Checked = Trim(INIRead(spath, projeto, "backup", "False", False, False))
        CheckBox18.Checked = Trim(INIRead(spath, projeto, "invisivel", "False", False, False))


        CheckBox25.Checked = Trim(INIRead(spath, projeto, "exportar", "False", False, False))
        CheckBox36.Checked = Trim(INIRead(spath, projeto, "exportardashb", "False", False, False))


        CheckBox13.Checked = Trim(INIRead(spath, projeto, "nalerta", "False", False, False))
        CheckBox21.Checked = Trim(INIRead(spath, projeto, "okf", "False", False, False))

        CheckBox37.Checked = Trim(INIRead(spath, projeto, "memoria", "False", False, False))
        CheckBox51.Checked = Trim(INIRead(spath2, "geral", "memoria", "False", False, False))

        CheckBox26.Checked = Trim(INIRead(spath, projeto, "tipo_ppt", "False", False, False))

        ' Inverted mapping: the box is checked when the stored value is "nao", and any other
        ' value, including an empty one, leaves it unchecked.
        CheckBox24.Checked = IIf(Trim(INIRead(spath, projeto, "ajuda", "", False, False)) = "nao", True, False)
        CheckBox47.Checked = IIf(Trim(INIRead(spath, projeto, "zoom", "", False, False)) = "nao", True, False)
        CheckBox35.Checked = IIf(Trim(INIRead(spath, projeto, "tutorial", "", False, False)) = "nao", True, False)


        CheckBox10.Checked = Trim(INIRead(spath, projeto, "mprojeto", "False", False, False))
        CheckBox12.Checked = Trim(INIRead(spath, projeto, "mfiltro", "False", False, False))


        CheckBox28.Checked = Trim(INIRead(spath, projeto, "wher_salvar", "False", False, False))
        CheckBox16.Checked = Trim(INIRead(spath, projeto, "nrelatorio", "False", False, False))
        CheckBox34.Checked = Trim(INIRead(spath, projeto, "frelatorio", "False", False, False))
        CheckBox45.Checked = Trim(INIRead(spath, projeto, "fprelatorio", "False", False, False))

        CheckBox41.Checked = Trim(INIRead(spath, projeto, "srecarregar", "False", False, False))

        TextBox18.Text = Trim(INIRead(spath, projeto, "wher_texto", "", False, False))
        lsite.Text = Trim(INIRead(spath2, projeto, "lsite", "https://www.painel-site.example", False, False))
        TextBox47.Text = Trim(INIRead(spath, projeto, "caminhorelatorio", "", False, False))
        TextBox46.Text = Trim(INIRead(spath, projeto, "nwidth", "", False, False))
        TextBox19.Text = Trim(INIRead(spath, projeto, "wher_dias", "", False, False))

        ' The log flag lives in the "geral" section of form1.spathg and defaults to checked when
        ' missing.
        CheckBox30.Checked = Trim(INIRead(form1.spathg, "geral", "desativar_log", "True", False, False))


        ComboBox4.Text = INIRead(spath, projeto, "popup", "", False, False)

        'logo2----------------------------------
        Dim logo1, logo2, logo3 As String
        ' An empty "logo2" key gives a path to the images folder itself, which File.Exists does
        ' not report as a file, so the picture is cleared.
        logo2 = form1.pastaprojeto & "\images\" & INIRead(spath, projeto, "logo2", "", False, False)
        If File.Exists(logo2) Then
            PictureBox2.Load(logo2)
        Else
            PictureBox2.Image = Nothing
        End If
        '-----------------------------------------

        'icone----------------------------------
        logo3 = form1.pastaprojeto & "\images\" & projeto & ".ico"
        If File.Exists(logo3) Then
            PictureBox3.Load(logo3)
        Else
            PictureBox3.Image = Nothing
        End If
        '-----------------------------------------

        'logo1----------------------------------
        logo1 = form1.pastaprojeto & "\images\" & INIRead(spath, projeto, "logo1", "", False, False)
        ' Unlike the other two pictures, logo1 falls back to logonovo.bmp. If neither file exists,
        ' PictureBox1 keeps whatever image it already had.
        If File.Exists(logo1) Then
            PictureBox1.Load(logo1)
        ElseIf File.Exists(form1.pastaprojeto & "\images\logonovo.bmp") Then
            PictureBox1.Load(form1.pastaprojeto & "\images\logonovo.bmp")
        End If
        '-----------------------------------------

        ComboBox6.Items.Clear()
        ComboBox7.Items.Clear()

        Dim lissts As String


        ' The script e-mail list is stored in form1.sPath as one ";"-separated value.
        lissts = INIRead(form1.sPath, projeto, "emails_scripts")


        ' ListBox1 is cleared only when a value exists, so an empty key leaves its earlier items
        ' in place.
        If Not Trim(lissts) = "" Then
            Dim texto6() As String = Split(lissts, ";")
            ListBox1.Items.Clear()
            For j = 0 To UBound(texto6)
                ListBox1.Items.Add(Trim(texto6(j)))
            Next j
        End If


        Dim lis As String
        ' Comma-separated captions of ListBox4 items: "Exportar, Imprimir" selects those two
        ' entries, and unmatched names are ignored.
        lis = INIRead(spath, projeto, "menubionline")

        If Not Trim(lis) = "" Then
            Dim texto5() As String = Split(lis, ",")
            For i = 0 To ListBox4.Items.Count - 1
                For j = 0 To UBound(texto5)
                    If (Trim(ListBox4.Items(i)) = Trim(texto5(j))) Then
                        ListBox4.SetSelected(i, True)
                    End If
                Next j
            Next i
        End If

        ListBox2.Items.Clear()

        ' Fills ListBox2 the same way textbox7 was filled above: second ";" field of each
        ' alerta.txt line, or the stored destination when the file is absent.
        k = form1.pastaprojeto & "\TXTs\alerta.txt"

        If File.Exists(k) Then
            Dim sr As New StreamReader(k)
            While sr.Peek <> -1
                line = sr.ReadLine()
                texto = Split(line, ";")
                If UBound(texto) >= 1 Then ListBox2.Items.Add(Trim(texto(1)))

            End While
            sr.Close()
        Else
            ListBox2.Items.Add(Trim(INIRead(spath, projeto, "destino", "", False, False)))
        End If

        ListBox3.Items.Clear()

        Dim tabpages1 As String
        ' The number of tab pages is stored as text. Val turns "3" into 3, and turns an empty or
        ' non-numeric value into 0.
        tabpages1 = INIRead(form1.sPath, projeto, "tabpages", "", False, False)
        Dim itab As Integer
        itab = Val(tabpages1)
        ' For an Integer, comparing with Nothing tests for 0, so a missing or invalid count still
        ' gives one pass.
        If itab = Nothing Then
            itab = 1
        End If

        Dim x1 As Integer
        Dim pv As Boolean
        Dim musuarios, sql As String
        ' Each pass decides whether the current user may see tab x1. pv and musuarios are reset at
        ' the start so one tab's result does not carry over to the next.
        For x1 = 1 To itab
            pv = False
            musuarios = ""

            ' Filtering applies only when a login is active and the command line lacks
            ' "enviaemail"; otherwise every named tab is listed.
            If (form1.blogin Or (Not Trim(form1.xlogin) = "")) And Not (InStr(Command(), "enviaemail") > 0) Then
                ' Passes the raw per-user "_tabas" flag to form1.grava_log before testing it.
                form1.grava_log("tabas", Trim(INIRead(form1.sPath, projeto, LoginName & "_tabas", "", False, False)), "", "")
                ' A per-user "_tabas" value of "True" grants every tab without looking at the user
                ' lists.
                If Trim(INIRead(form1.sPath, projeto, LoginName & "_tabas", "", False, False)) = "True" Then
                    pv = True
                Else


                    Dim musuariosup As String
                    ' When config1.ini names a user table in "sqlup", the user list for this tab
                    ' comes from the database; otherwise it comes from INI keys.
                    musuariosup = INIRead(form1.sPath1, "section", "sqlup", "", False, False)
                    If Not Trim(musuariosup) = "" Then
                        ' Trim(x1) turns the loop number into text, so tab 2 queries tabpages='2'.
                        ' Single quotes in the project name are doubled for the SQL literal.
                        sql = "Select * from " & musuariosup & " where tabpages='" & Trim(x1) & "' and projeto='" & Replace(projeto, "'", "''") & "'"
                        Dim result As Object
                        ' The result is used late-bound: only the first row's "usuarios" column is
                        ' read, and when no row comes back the list stays empty and access is
                        ' denied.
                        result = form1.ExecutaSQLDataReader(sql, form1.conexaou, "", False)
                        If result.read Then
                            musuarios = result("usuarios")

                        End If
                    Else
                        ' An old-style user list still kept in form1.sPath is moved to
                        ' form1.pconfigp: it is written there and then deleted from form1.sPath,
                        ' so a later call reads it from pconfigp.
                        musuarios = Trim(INIRead(form1.sPath, projeto, "tabpages" & Trim(x1) & "_usuarios"))
                        If Not Trim(musuarios) = "" Then
                            INIWrite(form1.pconfigp, projeto, "tabpages" & Trim(x1) & "_usuarios", musuarios, False)
                            INIDelete(form1.sPath, projeto, "tabpages" & Trim(x1) & "_usuarios")
                        Else
                            ' The list in pconfigp may be split across "_usuarios", "_usuarios1"
                            ' and "_usuarios2". The parts are joined with no separator, so "a,b" &
                            ' ",c" gives "a,b,c".
                            musuarios = Trim(INIRead(form1.pconfigp, projeto, "tabpages" & Trim(x1) & "_usuarios"))
                            Dim musuarios1, musuarios2 As String
                            musuarios1 = Trim(INIRead(form1.pconfigp, projeto, "tabpages" & Trim(x1) & "_usuarios1"))
                            musuarios2 = Trim(INIRead(form1.pconfigp, projeto, "tabpages" & Trim(x1) & "_usuarios2"))
                            musuarios = musuarios & musuarios1 & musuarios2
                        End If
                    End If
                    ' Users are comma-separated and compared trimmed and case-insensitive: with
                    ' "Ana, BRUNO", login "bruno" matches.
                    If Not Trim(musuarios) = "" Then
                        Dim texto4() As String = Split(musuarios, ",")
                        For j = 0 To UBound(texto4)
                            If Trim(LCase(texto4(j))) = Trim(LCase(LoginName)) Then
                                pv = True
                                Exit For
                            End If

                        Next j
                    End If

                    form1.grava_log("aba", "tabpages" & Trim(x1) & "_usuarios ", musuarios & " status= " & Trim(pv), "")
                End If

            Else
                ' With no active login, or when running with "enviaemail", the user sees every
                ' tab.
                pv = True
            End If

            If pv Then
                ' A permitted tab is listed only if its "tabpagesN" caption is non-empty, so gaps
                ' in the numbering leave no blank entries.
                If Not Trim(INIRead(form1.sPath, projeto, "tabpages" & Trim(x1), "", False, False)) = "" Then

                    ListBox3.Items.Add(Trim(INIRead(form1.sPath, projeto, "tabpages" & Trim(x1), "", False, False)))
                End If

            End If

        Next x1


        qfonte()

        Dim y As Integer
        ' Month choices 1 to 12, stored as text.
        For y = 1 To 12
            ComboBox6.Items.Add(Trim(y))
        Next y

        ' Year choices run downward from next year to five years back: for current year Y the list
        ' is Y+1, Y, ... , Y-5, seven entries.
        For y = Year(Now) + 1 To Year(Now) - 5 Step -1
            ComboBox7.Items.Add(Trim(y))
        Next y

        ' Tabs are hidden only when both developer-profile flags are set. Each per-user "_checkNN"
        ' key set to "True" removes one settings tab, found by its caption.
        If perfildesenv And perfildesenvuser Then
            If Trim(INIRead(form1.sPath, projeto, LoginName & "_check52", "False", False, False)) = "True" Then
                Dim tpg As TabPage
                ' acha_tab can return Nothing, so each Remove is guarded and a missing tab is
                ' skipped.
                tpg = acha_tab("Conexão")
                If Not tpg Is Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If
            If Trim(INIRead(form1.sPath, projeto, LoginName & "_check9", "False", False, False)) = "True" Then
                Dim tpg As TabPage
                tpg = acha_tab("Período")
                If Not tpg Is Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If
            If Trim(INIRead(form1.sPath, projeto, LoginName & "_check53", "False", False, False)) = "True" Then
                Dim tpg As TabPage
                tpg = acha_tab("Aparência")
                If Not tpg Is Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If
            If Trim(INIRead(form1.sPath, projeto, LoginName & "_check54", "False", False, False)) = "True" Then
                Dim tpg As TabPage
                tpg = acha_tab("Diversos")
                If Not tpg Is Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If
            If Trim(INIRead(form1.sPath, projeto, LoginName & "_check55", "False", False, False)) = "True" Then
                Dim tpg As TabPage
                tpg = acha_tab("E-mail, SMS e Alerta")
                If Not tpg Is Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If
            If Trim(INIRead(form1.sPath, projeto, LoginName & "_check56", "False", False, False)) = "True" Then
                Dim tpg As TabPage
                tpg = acha_tab("Agendar e-mails")
                If Not tpg Is Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If
            If Trim(INIRead(form1.sPath, projeto, LoginName & "_check57", "False", False, False)) = "True" Then
                Dim tpg As TabPage
                tpg = acha_tab("Permissão atualização")
                If Not tpg Is Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If
            If Trim(INIRead(form1.sPath, projeto, LoginName & "_check58", "False", False, False)) = "True" Then
                Dim tpg As TabPage
                tpg = acha_tab("Tabela de feriados")
                If Not tpg Is Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If
            If Trim(INIRead(form1.sPath, projeto, LoginName & "_check59", "False", False, False)) = "True" Then
                Dim tpg As TabPage
                tpg = acha_tab("Comum projetos")
                If Not tpg Is Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If
            If Trim(INIRead(form1.sPath, projeto, LoginName & "_check60", "False", False, False)) = "True" Then
                Dim tpg As TabPage
                tpg = acha_tab("Licenciamento e Arquivos")
                If Not tpg Is Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If
            ' The "_check7" flag hides the menu item rather than removing a tab.
            If Trim(INIRead(form1.sPath, projeto, LoginName & "_check7", "False", False, False)) = "True" Then
                NovoToolStripMenuItem1.Visible = False
            End If
        End If
    End Sub

End Class
