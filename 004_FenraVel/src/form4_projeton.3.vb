' Fills the project settings form from disk: it builds fixed option lists, reads values from
' several INI files into the controls, collects connection names from the project config file,
' loads alert recipients from a text file, lists dashboard items per tab page, and finally hides
' tab pages for the logged-in user. carrega relies on shared state set outside it: pastaprojeto,
' projeto, pasta, spathg, vmenu and the profile flags. Order matters in several places. List items
' must exist before stored selections are restored (textbox7, ListBox4). ListBox3 and ListBox7
' must be filled before the dashboard scan. spath1 is repointed partway through, so the same
' variable reads two different files.
Imports System.IO

Partial Class form4_projeton
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Only the expiration-date read is wrapped in Try, so an exception from any other step ends
    ''' the method and leaves every later control unfilled. Many stored strings are assigned
    ''' straight to Checked, so they must convert to Boolean, for example "True" or "False".
    ''' </summary>
    Public Sub carrega()

        ' Clearing first lets the method run again without duplicating entries. The list holds the
        ' main menu entries, then the "Menu Cubo" entries, then the same plain action names that
        ' ListBox4 offers.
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

        ListBox4.Items.Clear()

        ' "- nenhum -" is the first item. The selection is restored further down by trimmed text
        ' match against menubionline, so these texts must equal the stored values exactly.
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

        ' Both variables start out pointing at the project config file. sPath keeps that value for
        ' the whole method.
        spath1 = pastaprojeto & "\Configs\config_" & projeto & ".ini"


        sPath = pastaprojeto & "\Configs\config_" & projeto & ".ini"
        ' spathprojeto keeps the project config path, because spath1 is pointed at config1.ini
        ' further down. Every read through spathprojeto therefore still hits config_<projeto>.ini.
        Dim spathprojeto As String = spath1

        ' Both font lists get the name of every installed font family before the stored dashboard
        ' font names are assigned to their Text further down.
        ComboBoxEdit4.Properties.Items.Clear()
        ComboBoxEdit1.Properties.Items.Clear()
        For Each ff As FontFamily In FontFamily.Families
            ComboBoxEdit4.Properties.Items.Add(ff.Name)
            ComboBoxEdit1.Properties.Items.Add(ff.Name)
        Next
        ' fpath1 is the general settings file shared by all projects. fpathdll is a per-project
        ' file that is read through INIRead like the INI files.
        Dim fpath1 As String = pastaprojeto & "\Configs\config_geral.ini"
        Dim fpathdll As String = pastaprojeto & "\Configs\config_" & projeto & ".dll"
        Dim ap As String
        ' The expiration and web-service values from fpathdll and fpath1 pass through decifrar
        ' before use. Most project keys further down are used as read.
        CheckBox14.Checked = decifrar(INIRead(fpathdll, projeto, "ativar_expiracao", False, False, False))
        CheckBox61.Checked = decifrar(INIRead(fpath1, projeto, "ativar_geral", False, False, False))
        ap = INIRead(fpath1, "geral", "ativar_ws", False, False, False)
        CheckBox48.Checked = decifrar(ap)
        ap = INIRead(fpath1, "geral", "url_ws")
        TextBox51.Text = decifrar(ap)
        ap = INIRead(fpath1, "geral", "chave_ws")
        TextBox53.Text = decifrar(ap)
        ap = INIRead(fpath1, "geral", "chavepropria_ws")
        TextBox54.Text = decifrar(ap)
        ap = INIRead(fpath1, "geral", "contrachave_ws")
        TextBox55.Text = decifrar(ap)
        ' Now is passed as the fallback for a missing key. If the decoded value does not convert
        ' to a date, or the picker rejects it, the exception is swallowed and the picker keeps its
        ' current value.
        Try
            DateTimePicker1.Value = decifrar(INIRead(fpathdll, projeto, "data_expiracao", Now, False, False))
        Catch ex As Exception

        End Try
        TextBox30.Text = decifrar(INIRead(fpathdll, projeto, "texto_expiracao", "Atualização requerida. Contate seu fornecedor!", False, False))
        ' From here on, reads through spath1 (license server, version, ODBC type and name, user
        ' queries) come from config1.ini under the "section" header.
        spath1 = pastaprojeto & "\Configs\config1.ini"
        TextBox37.Text = INIRead(spath1, "section", "server_lic", "", False, False)
        TextBox48.Text = INIRead(spath1, "section", "cversao", "", False, False)

        TextBox38.Text = INIRead(spathprojeto, projeto, "ulimite", "", False, False)

        ' Both connection lists start with the two localized entries from acha_idioma. Names found
        ' in the project config are appended after them.
        ComboBox2.Items.Clear()
        ComboBox2.Items.Add(acha_idioma("Customizada", Nothing, 0))
        ComboBox2.Items.Add(acha_idioma("Conexão do Projeto", Nothing, 0))
        ComboBox3.Items.Clear()
        ComboBox3.Items.Add(acha_idioma("Customizada", Nothing, 0))
        ComboBox3.Items.Add(acha_idioma("Conexão do Projeto", Nothing, 0))
        ' The project file is written to only when it is missing and vmenu is True. The second
        ' File.Exists check is separate rather than an Else, so the scan still runs if that write
        ' left a file in place.
        If Not File.Exists(sPath) Then
            If vmenu = True Then
                INIWrite(sPath, projeto, "decripto", "True", False)
            End If

        End If
        If File.Exists(sPath) Then
            ' The file is read line by line with the previous line kept in oldLine. A line
            ' containing nome_stringODBC makes the previous line count as a section header, so the
            ' name is found only when that key is the first one under its header. For example,
            ' oldLine "[Vendas]" gives pos 8, and Mid(oldLine, 2, 6) yields "Vendas". A "]" at
            ' position 1 or no "]" at all (pos 0) fails the pos >= 2 guard.
            Dim objFReader As New System.IO.StreamReader(sPath, System.Text.Encoding.Default)
            Dim oldLine As String = ""
            Dim nextLine As String
            Dim pos As Integer
            Dim onomestring As String
            Do While objFReader.Peek() <> -1
                nextLine = objFReader.ReadLine()
                If InStr(nextLine, "nome_stringODBC") > 0 Then
                    pos = InStr(oldLine, "]")
                    If pos >= 2 Then
                        onomestring = Trim(Mid(oldLine, 2, pos - 2))
                        ' The project connection label is already the second item, so a section
                        ' with that exact localized name is not added again.
                        If onomestring <> acha_idioma("Conexão do Projeto", Nothing, 0) Then
                            ComboBox2.Items.Add(onomestring)
                            ComboBox3.Items.Add(onomestring)
                        End If
                    End If
                End If
                oldLine = nextLine
            Loop
            objFReader.Close()
        End If
        ' The selection is compared with the literal "Customizada", while the items were added
        ' through acha_idioma. The custom connection box is enabled only on an exact match with
        ' that text.
        ComboBox2.Text = INIRead(spath1, "section", "nome_stringODBC", "", False, False)
        If ComboBox2.Text = "Customizada" Then
            TextBox35.Enabled = True
        End If
        If ComboBox3.Text = "Customizada" Then
            TextBox52.Enabled = True
        End If
        ComboBox5.Text = INIRead(spath1, "section", "tipo_stringODBC", "", False, False)
        ComboBox9.Text = INIRead(spath1, "section", "tipo_stringODBC_lic", "", False, False)
        TextBox36.Text = INIRead(spath1, "section", "sqlu", "", False, False)
        TextBox16.Text = INIRead(spath1, "section", "sqlup", "", False, False)
        TextBox35.Text = INIRead(spath1, "section", "conexaou", "", False, False)
        ' conexaou_lic and the three query keys pass through decifrar, while conexaou next to them
        ' is used as read.
        TextBox52.Text = decifrar(INIRead(spath1, "section", "conexaou_lic", "", False, False))
        TextBox44.Text = decifrar(INIRead(spath1, "section", "queryu", "", False, False))
        TextBox45.Text = decifrar(INIRead(spath1, "section", "queryuc", "", False, False))
        TextBox50.Text = decifrar(INIRead(spath1, "section", "queryat", "", False, False))
        TextBox23.Text = INIRead(spathprojeto, projeto, "perm_query", "", False, False)
        TextBox24.Text = INIRead(spathprojeto, projeto, "perm_result", "", False, False)
        TextBox25.Text = INIRead(spathprojeto, projeto, "perm_msg", "", False, False)
        Me.TextBox4.Text = INIRead(spathprojeto, projeto, "caption", "", False, False)
        ComboBox1.Text = INIRead(spathprojeto, projeto, "formatdate", "", False, False)
        TextBox1.Text = projeto
        TextBox5.Text = INIRead(spathprojeto, projeto, "query_combo", "", False, False)
        TextBox20.Text = INIRead(spathprojeto, projeto, "qhora", "", False, False)
        TextBox21.Text = INIRead(spathprojeto, projeto, "ihora", "", False, False)
        TextBox22.Text = INIRead(spathprojeto, projeto, "fhora", "", False, False)
        ' Hours, minutes and seconds are kept as separate keys and shown as text without
        ' conversion.
        xhoras.Text = INIRead(spathprojeto, projeto, "xhoras", "", False, False)
        xminutos.Text = INIRead(spathprojeto, projeto, "xminutos", "", False, False)
        xsegundos.Text = INIRead(spathprojeto, projeto, "xsegundos", "", False, False)
        TextBox41.Text = INIRead(spathprojeto, projeto, "ftexto", "", False, False)
        TextBox42.Text = INIRead(spathprojeto, projeto, "itexto", "", False, False)
        ' textbox7 takes the recipient list first, so that the stored destination can select among
        ' its items below. Without alerta.txt it gets a single item from the destino key.
        textbox7.Items.Clear()
        Dim arquivo As String = pastaprojeto & "\TXTs\alerta.txt"
        If File.Exists(arquivo) Then
            Dim objReader As New System.IO.StreamReader(arquivo)
            Dim shortline As String()
            Do While objReader.Peek() <> -1
                ' The second field of each alerta.txt line is the recipient. A line without a ";"
                ' is skipped.
                shortline = Split(objReader.ReadLine(), ";")
                If UBound(shortline) >= 1 Then
                    textbox7.Items.Add(Trim(shortline(1)))
                End If
            Loop
            objReader.Close()
        Else
            textbox7.Items.Add(Trim(INIRead(spathprojeto, projeto, "destino", "", False, False)))
        End If
        ' The menu group section name is "panel" plus the trimmed result of achamenu. For example,
        ' a result of " 3" reads key grupo from section panel3 of MenuBI_config.ini.
        Dim sPathmenu As String = pastaprojeto & "\configs\MenuBI_config.ini"
        Dim menus As String = achamenu(projeto)
        Dim btng As String = "panel" & Trim(menus)
        ComboBox4.Text = INIRead(sPathmenu, btng, "grupo")

        TextBox3.Text = INIRead(sPath, projeto, "pastatemp", "", False, False)
        TextBox6.Text = INIRead(sPath, projeto, "origem", "", False, False)
        ' A destino holding several ";"-separated entries clears the text and selects every item
        ' whose trimmed text equals any entry. For example, "a;b" gives UBound 1 and selects both
        ' items if both exist. A single entry gives UBound 0, and the text assignment alone
        ' stands.
        textbox7.Text = Trim(INIRead(sPath, projeto, "destino", "", False, False))
        Dim d As String() = Split(textbox7.Text, ";")
        If UBound(d) > 0 Then
            textbox7.Text = ""
            Dim i As Integer
            For i = 0 To textbox7.Items.Count - 1
                Dim j As Integer
                For j = 0 To UBound(d)
                    If Trim(textbox7.Items(i)) = Trim(d(j)) Then
                        textbox7.SetSelected(i, True)
                    End If
                Next
            Next
        End If
        ' "587" is the port fallback. These four reads pass True as the fifth argument, where
        ' nearby reads pass False.
        TextBox13.Text = INIRead(spathprojeto, projeto, "porta", "587", True, False)
        TextBox9.Text = INIRead(spathprojeto, projeto, "servidor", "", True, False)
        TextBox10.Text = INIRead(spathprojeto, projeto, "login", "", True, False)
        TextBox11.Text = INIRead(spathprojeto, projeto, "senha", "", True, False)
        TextBox12.Text = INIRead(spathprojeto, projeto, "widthp", "", False, False)
        TextBox2.Text = INIRead(spathprojeto, projeto, "heightp", "", False, False)

        TextBox34.Text = INIRead(spathprojeto, projeto, "heightpweb", "", False, False)
        TextBox49.Text = INIRead(spathprojeto, projeto, "heightpwebmob", "", False, False)

        ComboBox10.Text = INIRead(spathprojeto, projeto, "estilo", "", False, False)

        ' When no resolution is stored, the primary screen's working-area width and height are the
        ' fallbacks.
        TextBox28.Text = INIRead(spathprojeto, projeto, "reswidth", System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width, False, False)
        TextBox27.Text = INIRead(spathprojeto, projeto, "resheight", System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height, False, False)
        ' Dashboard font sizes, font names and dash_cliente come from spathg under the project's
        ' section, not from the project config.
        TextBox31.Text = INIRead(spathg, projeto, "fonte1_dash_size", "", False, False)
        TextBox32.Text = INIRead(spathg, projeto, "fonte2_dash_size", "", False, False)
        CheckBox29.Checked = INIRead(spathg, projeto, "dash_cliente", False, False, False)
        CheckBox39.Checked = INIRead(spathprojeto, projeto, "linhasalvar", False, False, False)
        CheckBox43.Checked = INIRead(spathprojeto, projeto, "tempoatualizacao", False, False, False)
        CheckBox50.Checked = INIRead(spathprojeto, projeto, "scriptografado", False, False, False)
        TextBox43.Text = INIRead(spathprojeto, projeto, "xdias", "", False, False)
        TextBox33.Text = INIRead(spathprojeto, projeto, "date230", "", False, False)
        TextBox40.Text = INIRead(spathprojeto, projeto, "datef30", "", False, False)
        TextBox15.Text = INIRead(spathprojeto, projeto, "datem30", "", False, False)
        ComboBoxEdit4.Text = INIRead(spathg, projeto, "fonte1_dash_fonte", "", False, False)
        ComboBoxEdit1.Text = INIRead(spathg, projeto, "fonte2_dash_fonte", "", False, False)
        TextBox8.Text = INIRead(spathprojeto, projeto, "ndias", "", False, False)
        ' The fallback lists the type names numeric, double, int, decimal, number and int32,
        ' comma-separated.
        TextBox56.Text = INIRead(sPath, projeto, "nomesnumericos", "numeric,double,int,decimal,number,int32", False, False)

        TextBox14.Text = INIRead(spathprojeto, projeto, "pdias", "", False, False)
        CheckBox1.Checked = INIRead(spathprojeto, projeto, "date2", "True", False, False)
        ' IIf evaluates both branches, so INIRead runs twice. An empty stored value is replaced
        ' with "False" before the Boolean conversion. For example, "hora=" with nothing after it
        ' leaves the box unchecked.
        CheckBox15.Checked = IIf(INIRead(spathprojeto, projeto, "hora", "False", False, False) <> "", INIRead(spathprojeto, projeto, "hora", "False", False, False), "False")
        CheckBox11.Checked = IIf(INIRead(spathprojeto, projeto, "datelimite", "False", False, False) <> "", INIRead(spathprojeto, projeto, "datelimite", "False", False, False), "False")
        Tlargura.Text = INIRead(spathprojeto, projeto, "imagelargura", "", False, False)
        Taltura.Text = INIRead(spathprojeto, projeto, "imagealtura", "", False, False)
        ' These two keys store "sim"/"nao" instead of True/False. Any value other than "sim",
        ' empty included, leaves the box unchecked.
        CheckBox9.Checked = IIf(INIRead(spathprojeto, projeto, "desativar", "nao", False, False) = "sim", True, False)
        CheckBox6.Checked = IIf(INIRead(spathprojeto, projeto, "full", "nao", False, False) = "sim", True, False)
        CheckBox19.Checked = INIRead(spathprojeto, projeto, "f11", "False", False, False)
        CheckBox42.Checked = INIRead(spathprojeto, projeto, "mesmoano", "False", False, False)
        CheckBox3.Checked = INIRead(spathprojeto, projeto, "midiomas", "False", False, False)
        CheckBox2.Checked = INIRead(spathprojeto, projeto, "patual", "False", False, False)
        CheckBox55.Checked = INIRead(spathprojeto, projeto, "tatual", "False", False, False)
        CheckBox46.Checked = INIRead(spathprojeto, projeto, "panterior", "False", False, False)
        CheckBox49.Checked = INIRead(spathprojeto, projeto, "satual", "False", False, False)
        CheckBox60.Checked = INIRead(spathprojeto, projeto, "datual", "False", False, False)
        CheckBox63.Checked = INIRead(spathprojeto, projeto, "datualano", "False", False, False)
        CheckBox5.Checked = INIRead(spathprojeto, projeto, "aatual", "False", False, False)
        CheckBox35.Checked = INIRead(spathprojeto, projeto, "aanterior", "False", False, False)
        CheckBox38.Checked = INIRead(spathprojeto, projeto, "aanteriorfinal", "False", False, False)
        CheckBox8.Checked = INIRead(spathprojeto, projeto, "a12", "False", False, False)
        CheckBox32.Checked = INIRead(spathprojeto, projeto, "ssl", "False", False, False)
        CheckBox33.Checked = INIRead(spathprojeto, projeto, "semaut", "False", False, False)
        CheckBox31.Checked = INIRead(spathprojeto, projeto, "atalhodatas", "False", False, False)
        CheckBox20.Checked = INIRead(spathprojeto, projeto, "versao5", "False", False, False)
        CheckBox27.Checked = INIRead(spathprojeto, projeto, "nabrir", "False", False, False)

        CheckBox40.Checked = INIRead(spathprojeto, projeto, "verificarversao", "False", False, False)

        CheckBox22.Checked = INIRead(spathprojeto, projeto, "tdinamica", "False", False, False)
        CheckBox23.Checked = INIRead(spathprojeto, projeto, "naomostrarF5", "False", False, False)
        ' Trim runs before the conversion, so a padded value such as " True " still converts.
        CheckBox17.Checked = Trim(INIRead(spathprojeto, projeto, "backup", "False", False, False))
        CheckBox18.Checked = Trim(INIRead(spathprojeto, projeto, "invisivel", "False", False, False))
        CheckBox25.Checked = Trim(INIRead(spathprojeto, projeto, "exportar", "False", False, False))
        CheckBox36.Checked = Trim(INIRead(spathprojeto, projeto, "exportardashb", "False", False, False))
        CheckBox53.Checked = Trim(INIRead(spathprojeto, projeto, "exportardashbxls", "False", False, False))
        CheckBox52.Checked = Trim(INIRead(spathprojeto, projeto, "exportardashbword", "False", False, False))
        CheckBox13.Checked = Trim(INIRead(spathprojeto, projeto, "nalerta", "False", False, False))
        CheckBox21.Checked = Trim(INIRead(spathprojeto, projeto, "okf", "False", False, False))
        CheckBox37.Checked = Trim(INIRead(spathprojeto, projeto, "memoria", "False", False, False))
        ' This memoria flag is the general one from fpath1's "geral" section, separate from the
        ' project's memoria key read just above.
        CheckBox51.Checked = Trim(INIRead(fpath1, "geral", "memoria", "False", False, False))
        CheckBox26.Checked = Trim(INIRead(spathprojeto, projeto, "tipo_ppt", "False", False, False))
        ' ajuda and zoom are inverted: the box is checked only when the stored value is "nao", and
        ' an empty value leaves it unchecked.
        CheckBox24.Checked = IIf(Trim(INIRead(spathprojeto, projeto, "ajuda", "", False, False)) = "nao", True, False)
        CheckBox47.Checked = IIf(Trim(INIRead(spathprojeto, projeto, "zoom", "", False, False)) = "nao", True, False)
        CheckBox10.Checked = Trim(INIRead(spathprojeto, projeto, "mprojeto", "False", False, False))
        CheckBox12.Checked = Trim(INIRead(spathprojeto, projeto, "mfiltro", "False", False, False))
        CheckBox62.Checked = Trim(INIRead(spathprojeto, projeto, "restaurar", "False", False, False))
        CheckBox28.Checked = Trim(INIRead(spathprojeto, projeto, "wher_salvar", "False", False, False))
        gptplus.Checked = Trim(INIRead(spathprojeto, projeto, "gptplus", "False", False, False))
        CheckBox16.Checked = Trim(INIRead(spathprojeto, projeto, "nrelatorio", "False", False, False))
        CheckBox56.Checked = Trim(INIRead(spathprojeto, projeto, "srelatorio", "False", False, False))
        CheckBox34.Checked = Trim(INIRead(spathprojeto, projeto, "frelatorio", "False", False, False))
        CheckBox45.Checked = Trim(INIRead(spathprojeto, projeto, "fprelatorio", "False", False, False))
        CheckBox41.Checked = Trim(INIRead(spathprojeto, projeto, "srecarregar", "False", False, False))
        TextBox18.Text = Trim(INIRead(spathprojeto, projeto, "wher_texto", "", False, False))
        gptkey.Text = Trim(INIRead(spathprojeto, projeto, "gptkey", "", False, False))
        ' lsite and pathexp are read from the general file under the project's own section. lsite
        ' falls back to a fixed site address.
        lsite.Text = Trim(INIRead(fpath1, projeto, "lsite", "https://www.vendor.example", False, False))
        pathexp.Text = Trim(INIRead(fpath1, projeto, "pathexp"))
        TextBox47.Text = Trim(INIRead(spathprojeto, projeto, "caminhorelatorio", "", False, False))
        TextBox46.Text = Trim(INIRead(spathprojeto, projeto, "nwidth", "", False, False))
        TextBox19.Text = Trim(INIRead(spathprojeto, projeto, "wher_dias", "", False, False))

        ' The log, audit, nserp and directory-domain settings come from spathg's "geral" section.
        ' desativar_log defaults to True when absent.
        CheckBox30.Checked = Trim(INIRead(spathg, "geral", "desativar_log", "True", False, False))
        CheckBox54.Checked = Trim(INIRead(spathg, "geral", "ativar_auditoria", "False", False, False))
        CheckBox7.Checked = Trim(INIRead(spathg, "geral", "nserp", "False", False, False))
        TextBox57.Text = Trim(INIRead(spathg, "geral", "dominio_ad", "", False, False))

        ' An empty logo2 key makes the path end at the images folder plus "\", which File.Exists
        ' rejects, so the image is cleared.
        Dim nlogo2 As String = pastaprojeto & "\images\" & INIRead(spathprojeto, projeto, "logo2", "", False, False)
        If File.Exists(nlogo2) Then
            PictureBox2.Load(nlogo2)
        Else
            PictureBox2.Image = Nothing
        End If
        Dim nlogo1 As String = pastaprojeto & "\images\" & INIRead(spathprojeto, projeto, "logo1", "", False, False)
        ' When logo1 is missing, logonovo.bmp is tried. If that is also absent, PictureBox1 keeps
        ' whatever image it already had.
        If File.Exists(nlogo1) Then
            PictureBox1.Load(nlogo1)
        Else
            If File.Exists(pastaprojeto & "\images\logonovo.bmp") Then
                PictureBox1.Load(pastaprojeto & "\images\logonovo.bmp")
            End If
        End If
        ' The month and year lists are cleared here but only refilled after the dashboard scan.
        ComboBox6.Items.Clear()
        ComboBox7.Items.Clear()
        ' ListBox1 is cleared only when emails_scripts is non-empty, so an empty key leaves
        ' earlier entries in place. Each ";"-separated part becomes one trimmed item.
        Dim nscripts As String = INIRead(sPath, projeto, "emails_scripts")
        Dim lista As String()
        If Trim(nscripts) <> "" Then
            lista = Split(nscripts, ";")
            ListBox1.Items.Clear()
            For i = 0 To UBound(lista)
                ListBox1.Items.Add(Trim(lista(i)))
            Next
        End If
        ' menubionline is comma-separated, unlike the ";" lists elsewhere. Each ListBox4 item
        ' whose trimmed text matches a part is selected, and items are never deselected here.
        Dim menubionline As String = INIRead(spathprojeto, projeto, "menubionline")
        If Trim(menubionline) <> "" Then
            Dim lista2 As String()
            lista2 = Split(menubionline, ",")
            Dim i2, i3 As Integer
            For i2 = 0 To ListBox4.Items.Count - 1

                For i3 = 0 To UBound(lista2)
                    If Trim(ListBox4.Items(i2)) = Trim(lista2(i3)) Then
                        ListBox4.SetSelected(i2, True)
                    End If
                Next
            Next
        End If
        ' ListBox2 is filled exactly like textbox7 above: the second field of each alerta.txt
        ' line, or the single destino value when the file is absent.
        ListBox2.Items.Clear()
        arquivo = pastaprojeto & "\TXTs\alerta.txt"
        If File.Exists(arquivo) Then
            Dim objReader As New System.IO.StreamReader(arquivo)
            Dim shortline As String()
            Do While objReader.Peek() <> -1
                shortline = Split(objReader.ReadLine(), ";")
                If UBound(shortline) >= 1 Then
                    ListBox2.Items.Add(Trim(shortline(1)))
                End If
            Loop
            objReader.Close()
        Else
            ListBox2.Items.Add(Trim(INIRead(spathprojeto, projeto, "destino", "", False, False)))
        End If

        ListBox3.Items.Clear()
        ListBox7.Items.Clear()
        ' Val of an empty or non-numeric count gives 0, which becomes 1, so tabpages1 is always
        ' checked. Only non-empty captions are added, to ListBox3 and ListBox7 together, which
        ' keeps the two lists index-aligned. For example, tabpages=3 with tabpages2 empty yields
        ' captions 1 and 3 alongside tabpage1 and tabpage3.
        Dim n_npages As Integer = CInt(Val(INIRead(sPath, projeto, "tabpages", "", False, False)))
        If n_npages = 0 Then
            n_npages = 1
        End If
        For i = 1 To n_npages
            If Trim(INIRead(sPath, projeto, "tabpages" & Trim(i), "", False, False)) <> "" Then
                ListBox3.Items.Add(Trim(INIRead(sPath, projeto, "tabpages" & Trim(i), "", False, False)))
                ListBox7.Items.Add(Trim("tabpage" & Trim(i)))
            End If
        Next
        ListBox5.Items.Clear()
        ListBox6.Items.Clear()

        ' One Dashboard object is reused for every tab page. A .repx file under pasta\ini\tabpageN
        ' adds one "relatorio" entry. Otherwise each dashboard item adds its Name to ListBox6 and
        ' its ComponentName to ListBox5, so the two lists stay aligned entry by entry.
        Dim mDash As New DevExpress.DashboardCommon.Dashboard
        Dim ik As Integer
        For ik = 0 To ListBox7.Items.Count - 1
            If File.Exists(pastaprojeto & "\" & pasta & "\ini\" & ListBox7.Items.Item(ik) & "\" & projeto & ".repx") Then
                ListBox6.Items.Add(ListBox3.Items.Item(ik) & "/" & "relatorio")
                ListBox5.Items.Add(ListBox7.Items.Item(ik) & "/" & "relatorio")
            Else

                Dim fnome As String = pastaprojeto & "\" & pasta & "\ini\" & ListBox7.Items.Item(ik) & "\" & projeto & ".xml"
                If File.Exists(fnome) Then
                    mDash.LoadFromXml(fnome)
                Else
                    ' Clearing the items when the page has no XML stops the previous page's
                    ' dashboard items from being listed again under this page.
                    mDash.Items.Clear()
                End If
                Dim il As Integer
                For il = 0 To mDash.Items.Count - 1
                    ListBox6.Items.Add(ListBox3.Items.Item(ik) & "/" & mDash.Items.Item(il).Name)
                    ListBox5.Items.Add(ListBox7.Items.Item(ik) & "/" & mDash.Items.Item(il).ComponentName)

                Next
            End If
        Next

        qfonte()

        ' The months are 1 to 12. The years run downward from next year to five years before the
        ' current one, which makes seven entries.
        Dim in1 As Integer
        For in1 = 1 To 12
            ComboBox6.Items.Add(Trim(in1))
        Next
        Dim in2, in3 As Integer
        in3 = Year(Now) + 1
        For in2 = in3 To Year(Now) - 5 Step -1
            ComboBox7.Items.Add(Trim(in2))
        Next
        ' Tabs are hidden only when both profile flags are True. Each tab has its own key, formed
        ' from the login name plus "_checkNN" in the project file, and a trimmed value of "True"
        ' removes the page that acha_tab finds by caption. A Nothing result, such as a caption not
        ' found, is skipped. Removed pages stay gone for this form instance even if carrega runs
        ' again.
        If perfildesenv = True And perfildesenvuser = True Then
            Dim tpg As DevExpress.XtraTab.XtraTabPage
            If Trim(INIRead(sPath, projeto, GlobalVariables.LoginName & "_check52", "False", False, False)) = "True" Then
                tpg = acha_tab("Conexão")
                If tpg IsNot Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If
            If Trim(INIRead(sPath, projeto, GlobalVariables.LoginName & "_check9", "False", False, False)) = "True" Then
                tpg = acha_tab("Período")
                If tpg IsNot Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If
            If Trim(INIRead(sPath, projeto, GlobalVariables.LoginName & "_check53", "False", False, False)) = "True" Then
                tpg = acha_tab("Aparência")
                If tpg IsNot Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If
            If Trim(INIRead(sPath, projeto, GlobalVariables.LoginName & "_check54", "False", False, False)) = "True" Then
                tpg = acha_tab("Diversos")
                If tpg IsNot Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If
            If Trim(INIRead(sPath, projeto, GlobalVariables.LoginName & "_check55", "False", False, False)) = "True" Then
                tpg = acha_tab("E-mail, SMS e Alerta")
                If tpg IsNot Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If
            If Trim(INIRead(sPath, projeto, GlobalVariables.LoginName & "_check56", "False", False, False)) = "True" Then
                tpg = acha_tab("Agendar e-mails")
                If tpg IsNot Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If
            If Trim(INIRead(sPath, projeto, GlobalVariables.LoginName & "_check57", "False", False, False)) = "True" Then
                tpg = acha_tab("Permissão atualização")
                If tpg IsNot Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If

            If Trim(INIRead(sPath, projeto, GlobalVariables.LoginName & "_check58", "False", False, False)) = "True" Then
                tpg = acha_tab("Tabela de feriados")
                If tpg IsNot Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If

            If Trim(INIRead(sPath, projeto, GlobalVariables.LoginName & "_check59", "False", False, False)) = "True" Then
                tpg = acha_tab("Comum projetos")
                If tpg IsNot Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If

            If Trim(INIRead(sPath, projeto, GlobalVariables.LoginName & "_check60", "False", False, False)) = "True" Then
                tpg = acha_tab("Licenciamento e Arquivos")
                If tpg IsNot Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If

        End If

    End Sub
End Class
