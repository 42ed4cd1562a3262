' Fills the project settings form from configuration files so the user can edit them. The single
' routine first builds fixed lists of toolbar actions and system fonts. It then reads many keys
' from several INI-style files into the form's controls: the per-project config, config_geral.ini,
' config1.ini, the project .dll file in Configs, spathg and sPath. It also scans sPath for
' connection section names, reads alerta.txt for destinations, works out which tabs the logged-in
' user may see, and lists the dashboard items stored for each of those tabs. Under a developer
' profile it finally removes settings tabs that the user's flags turn off.
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Imports System.IO.File
Imports System.Xml
Imports System.Collections.Generic
Imports System.Security
Imports System.Globalization.CultureInfo

Partial Public Class form4_projeton
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Only reads settings into controls and writes nothing back, apart from creating sPath and
    ''' moving tab user lists between files. spath1 is a shared field that is reassigned partway
    ''' through, so the order of the reads below matters.
    ''' </summary>
    Public Sub carrega()
        ' carrega combobox Toolbar
        ComboBox8.Items.Clear()

        ' The position of each entry in this list is fixed by the order of these Add calls.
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


        ' carrega combobox Toolbar -menubionoline
        ListBox4.Items.Clear()
        ' ListBox4 starts with a "- nenhum -" entry followed by a subset of the ComboBox8 texts.
        ' The saved menubionline value is matched against these exact texts further down to
        ' restore the selection.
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


        ' The per-project config path is captured into spathprojeto below. This is needed because
        ' spath1 is pointed at config1.ini later, and the per-project reads must keep using the
        ' earlier path.
        spath1 = pastaprojeto & "\Configs\config_" & projeto & ".ini"


        ' carrega as fontes do sistema

        Dim ff1 As FontFamily
        Dim sLogo1 As String
        Dim sLogo2 As String
        Dim sICO As String
        Dim myDashboard As DevExpress.DashboardCommon.Dashboard
        Dim retv As String
        Dim spath100 As String
        Dim smodulo As String
        Dim editarm As String
        Dim qtdabas As Integer
        Dim spathprojeto As String = spath1


        ' Both font combos get the same list of installed families. Saved font names are later
        ' assigned as Text, so a saved font that is not installed still shows as text.
        ComboBoxEdit4.Properties.Items.Clear()
        ComboBoxEdit1.Properties.Items.Clear()
        For Each ff1 In FontFamily.Families
            ComboBoxEdit4.Properties.Items.Add(ff1.Name)
            ComboBoxEdit1.Properties.Items.Add(ff1.Name)

        Next

        ' Web-service settings come from the general config, and expiration settings come from the
        ' .dll-named file in Configs. Both sets are passed through decifrar before use.
        spath100 = pastaprojeto & "\Configs\config_geral.ini"
        smodulo = pastaprojeto & "\Configs\config_" & projeto & ".dll"
        ' Assigning the string result to Checked relies on VB's implicit conversion. "True",
        ' "False" and numeric text convert, while any other text raises InvalidCastException.
        CheckBox14.Checked = decifrar(INIRead(smodulo, projeto, "ativar_expiracao", False, False, False))

        retv = INIRead(spath100, "geral", "ativar_ws", False, False, False)
        CheckBox48.Checked = decifrar(retv)
        retv = INIRead(spath100, "geral", "url_ws")
        TextBox51.Text = decifrar(retv)
        retv = INIRead(spath100, "geral", "chave_ws")
        TextBox53.Text = decifrar(retv)
        retv = INIRead(spath100, "geral", "chavepropria_ws")
        TextBox54.Text = decifrar(retv)
        retv = INIRead(spath100, "geral", "contrachave_ws")
        TextBox55.Text = decifrar(retv)

        ' If the stored text cannot be converted to a date, the exception is swallowed and the
        ' picker keeps its previous value.
        Try
            DateTimePicker1.Value = decifrar(INIRead(smodulo, projeto, "data_expiracao", Now, False, False))
        Catch ex As Exception

        End Try

        TextBox30.Text = decifrar(INIRead(smodulo, projeto, "texto_expiracao", "Atualização requerida. Contate seu fornecedor!", False, False))

        ' From here on spath1 points at config1.ini, which holds the licensing and user-connection
        ' keys. Per-project keys go through spathprojeto.
        spath1 = pastaprojeto & "\Configs\config1.ini"
        TextBox37.Text = INIRead(spath1, "section", "server_lic", "", False, False)

        TextBox48.Text = INIRead(spath1, "section", "cversao", "", False, False)

        TextBox38.Text = INIRead(spathprojeto, projeto, "ulimite", "", False, False)

        ' editarmanual accepts "sim" as well as True/False text. Any other text reaches the
        ' implicit Boolean conversion on the next assignment.
        editarm = (INIRead(spath1, "section", "editarmanual", "False", False, False))
        If editarm = "sim" Then editarm = "True"
        CheckBox38.Checked = editarm

        ' Both connection combos start with two localized fixed entries. Section names found in
        ' sPath are appended after them.
        ComboBox2.Items.Clear()
        ComboBox2.Items.Add(acha_idioma("Customizada", Nothing, 0))
        ComboBox2.Items.Add(acha_idioma("Conexão do Projeto", Nothing, 0))

        ComboBox3.Items.Clear()
        ComboBox3.Items.Add(acha_idioma("Customizada", Nothing, 0))
        ComboBox3.Items.Add(acha_idioma("Conexão do Projeto", Nothing, 0))

        Dim line2 As String
        Dim line1 As String
        Dim position1 As Integer
        Dim line As String

        ' When sPath does not exist and vmenu is set, a decripto key is written to it before the
        ' existence check below is repeated.
        If File.Exists(sPath) = False Then
            If vmenu Then
                INIWrite(sPath, projeto, "decripto", "True", False)
            End If
        End If

        ' Reads sPath line by line and keeps the previous line in line2. A line containing
        ' nome_stringODBC means its previous line is taken as the section header, so the key must
        ' directly follow its header.
        If File.Exists(sPath) Then

            Dim sReader1 As StreamReader
            sReader1 = New StreamReader(sPath, Encoding.Default)

            line2 = ""
            Do While sReader1.Peek <> -1
                line = sReader1.ReadLine()

                If InStr(line, "nome_stringODBC") > 0 Then

                    ' InStr is 1-based. For "[Vendas]" it returns 8, and Mid(line2, 2, 6) gives
                    ' "Vendas". A value below 2 (no "]" at all, or "]" first) skips the line. A
                    ' header of "[]" gives position 2 and an empty name.
                    position1 = InStr(line2, "]")
                    If position1 >= 2 Then
                        line1 = Trim(Mid(line2, 2, position1 - 2))
                        ' Sections named like the localized "Conexão do Projeto" are skipped
                        ' because that entry was added above. Other repeated names are not
                        ' filtered out.
                        If line1 <> acha_idioma("Conexão do Projeto", Nothing, 0) Then
                            ComboBox2.Items.Add((line1))
                            ComboBox3.Items.Add((line1))
                        End If
                    End If

                End If
                ' Updated after the check so that, on the next iteration, line2 always holds the
                ' line just before the one being tested.
                line2 = line

            Loop
            sReader1.Close()
        End If

        ComboBox2.Text = INIRead(spath1, "section", "nome_stringODBC", "", False, False)
        ' Compared against the literal text, not the acha_idioma result. Only an exact
        ' "Customizada" enables the matching custom-connection text box.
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
        TextBox52.Text = INIRead(spath1, "section", "conexaou_lic", "", False, False)

        ' The three query keys pass through decifrar, whereas the sqlu, sqlup and conexaou keys
        ' above are shown exactly as stored.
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

        TextBox41.Text = INIRead(spathprojeto, projeto, "ftexto", "", False, False)
        TextBox42.Text = INIRead(spathprojeto, projeto, "itexto", "", False, False)

        ' carrega combo
        textbox7.Items.Clear()

        Dim spath230 As String
        spath230 = pastaprojeto & "\TXTs\alerta.txt"

        ' When alerta.txt is absent, the list holds only the single destino value from the project
        ' config.
        If (System.IO.File.Exists(spath230) = True) Then

            Dim sReader230 As StreamReader
            sReader230 = New StreamReader(spath230)
            Dim line230 As String
            Dim words230() As String

            Do While sReader230.Peek <> -1

                line230 = sReader230.ReadLine()
                words230 = Split(line230, ";")
                ' The text after the first ";" of each alerta.txt line is the destination. A line
                ' without it, including a blank line, is skipped.
                If UBound(words230) >= 1 Then textbox7.Items.Add(Trim(words230(1)))


            Loop

            sReader230.Close()

        Else

            textbox7.Items.Add(Trim(INIRead(spathprojeto, projeto, "destino", "", False, False)))

        End If


        TextBox6.Text = INIRead(spathprojeto, projeto, "origem", "", False, False)
        ' The saved destino may list several destinations separated by ";".
        textbox7.Text = Trim(INIRead(spathprojeto, projeto, "destino", "", False, False))
        Dim words651() As String

        words651 = Split(textbox7.Text, ";")
        ' With more than one part, the free text is cleared and every list item equal, after
        ' trimming, to one of the parts is selected. For "a@x; b@y", any item reading "a@x" or
        ' "b@y" is selected. With a single part, the Text assignment above stands.
        If UBound(words651) > 0 Then

            textbox7.Text = ""
            For i As Integer = 0 To textbox7.Items.Count - 1

                For j As Integer = 0 To UBound(words651)

                    If Trim(textbox7.Items.Item(i)) = Trim(words651(j)) Then

                        textbox7.SetSelected(i, True)

                    End If

                Next j

            Next i
        End If


        ' The mail and SMS keys are read with the fifth INIRead argument set to True, unlike the
        ' other keys in this routine.
        TextBox3.Text = INIRead(spathprojeto, projeto, "smsprovedor", "", True, False)
        TextBox15.Text = INIRead(spathprojeto, projeto, "smsquery", "", True, False)
        TextBox13.Text = INIRead(spathprojeto, projeto, "porta", "587", True, False)
        TextBox9.Text = INIRead(spathprojeto, projeto, "servidor", "", True, False)
        TextBox10.Text = INIRead(spathprojeto, projeto, "login", "", True, False)
        TextBox11.Text = INIRead(spathprojeto, projeto, "senha", "", True, False)
        TextBox12.Text = INIRead(spathprojeto, projeto, "widthp", "", False, False)
        TextBox2.Text = INIRead(spathprojeto, projeto, "heightp", "", False, False)
        TextBox34.Text = INIRead(spathprojeto, projeto, "heightpweb", "", False, False)
        TextBox49.Text = INIRead(spathprojeto, projeto, "heightpwebmob", "", False, False)
        ComboBox10.Text = INIRead(spathprojeto, projeto, "estilo", "", False, False)
        ' Unlike the other keys, these are passed the primary screen's working-area size as the
        ' fourth argument.
        TextBox28.Text = INIRead(spathprojeto, projeto, "reswidth", Screen.PrimaryScreen.WorkingArea.Width, False, False)
        TextBox27.Text = INIRead(spathprojeto, projeto, "resheight", Screen.PrimaryScreen.WorkingArea.Height, False, False)
        ' Dashboard fonts, dash_cliente, and the log and audit flags further down come from the
        ' spathg file rather than the per-project config.
        TextBox31.Text = INIRead(spathg, projeto, "fonte1_dash_size", "", False, False)
        TextBox32.Text = INIRead(spathg, projeto, "fonte2_dash_size", "", False, False)
        CheckBox29.Checked = INIRead(spathg, projeto, "dash_cliente", False, False, False)
        CheckBox39.Checked = INIRead(spathprojeto, projeto, "linhasalvar", False, False, False)
        CheckBox43.Checked = INIRead(spathprojeto, projeto, "tempoatualizacao", False, False, False)
        CheckBox50.Checked = INIRead(spathprojeto, projeto, "scriptografado", False, False, False)

        TextBox43.Text = INIRead(spathprojeto, projeto, "xdias", "", False, False)


        TextBox33.Text = INIRead(spathprojeto, projeto, "date230", "", False, False)
        TextBox40.Text = INIRead(spathprojeto, projeto, "datef30", "", False, False)

        ComboBoxEdit4.Text = INIRead(spathg, projeto, "fonte1_dash_fonte", "", False, False)
        ComboBoxEdit1.Text = INIRead(spathg, projeto, "fonte2_dash_fonte", "", False, False)

        TextBox8.Text = INIRead(spathprojeto, projeto, "ndias", "", False, False)
        TextBox14.Text = INIRead(spathprojeto, projeto, "pdias", "", False, False)

        CheckBox1.Checked = INIRead(spathprojeto, projeto, "date2", "True", False, False)
        ' IIf evaluates both branches, so INIRead is called twice here. An empty result becomes
        ' "False", which leaves the box unchecked.
        CheckBox15.Checked = IIf(INIRead(spathprojeto, projeto, "hora", "False", False, False) <> "", INIRead(spathprojeto, projeto, "hora", "False", False, False), "False")
        CheckBox11.Checked = IIf(INIRead(spathprojeto, projeto, "datelimite", "False", False, False) <> "", INIRead(spathprojeto, projeto, "datelimite", "False", False, False), "False")
        ' imagedock is checked only when the value is exactly "fill". The next four keys use
        ' "sim"/"nao", and only "sim" checks the box.
        CheckBox4.Checked = IIf(INIRead(spathprojeto, projeto, "imagedock", "", False, False) = "fill", True, False)
        CheckBox9.Checked = IIf(INIRead(spathprojeto, projeto, "desativar", "nao", False, False) = "sim", True, False)
        CheckBox6.Checked = IIf(INIRead(spathprojeto, projeto, "full", "nao", False, False) = "sim", True, False)
        CheckBox8.Checked = IIf(INIRead(spathprojeto, projeto, "mantercheia", "nao", False, False) = "sim", True, False)
        CheckBox7.Checked = IIf(INIRead(spathprojeto, projeto, "telacheia", "nao", False, False) = "sim", True, False)
        ' These keys hold "True"/"False" text converted implicitly. Text that is not Boolean or
        ' numeric would throw here.
        CheckBox19.Checked = INIRead(spathprojeto, projeto, "f11", "False", False, False)
        CheckBox42.Checked = INIRead(spathprojeto, projeto, "mesmoano", "False", False, False)
        CheckBox3.Checked = INIRead(spathprojeto, projeto, "midiomas", "False", False, False)
        CheckBox2.Checked = INIRead(spathprojeto, projeto, "patual", "False", False, False)
        CheckBox55.Checked = INIRead(spathprojeto, projeto, "tatual", "False", False, False)
        CheckBox46.Checked = INIRead(spathprojeto, projeto, "panterior", "False", False, False)
        CheckBox49.Checked = INIRead(spathprojeto, projeto, "satual", "False", False, False)
        CheckBox60.Checked = INIRead(spathprojeto, projeto, "datual", "False", False, False)
        CheckBox5.Checked = INIRead(spathprojeto, projeto, "aatual", "False", False, False)
        CheckBox32.Checked = INIRead(spathprojeto, projeto, "ssl", "False", False, False)
        CheckBox33.Checked = INIRead(spathprojeto, projeto, "semaut", "False", False, False)
        CheckBox31.Checked = INIRead(spathprojeto, projeto, "atalhodatas", "False", False, False)
        CheckBox20.Checked = INIRead(spathprojeto, projeto, "versao5", "False", False, False)
        CheckBox27.Checked = INIRead(spathprojeto, projeto, "nabrir", "False", False, False)
        CheckBox40.Checked = INIRead(spathprojeto, projeto, "verificarversao", "False", False, False)
        CheckBox22.Checked = INIRead(spathprojeto, projeto, "tdinamica", "False", False, False)
        CheckBox23.Checked = INIRead(spathprojeto, projeto, "naomostrarF5", "False", False, False)
        ' Trim strips surrounding spaces so values such as " True" still convert.
        CheckBox17.Checked = Trim(INIRead(spathprojeto, projeto, "backup", "False", False, False))
        CheckBox18.Checked = Trim(INIRead(spathprojeto, projeto, "invisivel", "False", False, False))
        CheckBox25.Checked = Trim(INIRead(spathprojeto, projeto, "exportar", "False", False, False))

        CheckBox36.Checked = Trim(INIRead(spathprojeto, projeto, "exportardashb", "False", False, False))
        CheckBox53.Checked = Trim(INIRead(spathprojeto, projeto, "exportardashbxls", "False", False, False))
        CheckBox52.Checked = Trim(INIRead(spathprojeto, projeto, "exportardashbword", "False", False, False))

        CheckBox13.Checked = Trim(INIRead(spathprojeto, projeto, "nalerta", "False", False, False))
        CheckBox21.Checked = Trim(INIRead(spathprojeto, projeto, "okf", "False", False, False))
        CheckBox37.Checked = Trim(INIRead(spathprojeto, projeto, "memoria", "False", False, False))
        CheckBox51.Checked = Trim(INIRead(spath100, "geral", "memoria", "False", False, False))
        CheckBox26.Checked = Trim(INIRead(spathprojeto, projeto, "tipo_ppt", "False", False, False))
        ' These three boxes are inverted: they are checked when the stored value is "nao".
        ' Anything else, including an empty value, leaves them unchecked.
        CheckBox24.Checked = IIf(Trim(INIRead(spathprojeto, projeto, "ajuda", "", False, False)) = "nao", True, False)
        CheckBox47.Checked = IIf(Trim(INIRead(spathprojeto, projeto, "zoom", "", False, False)) = "nao", True, False)
        CheckBox35.Checked = IIf(Trim(INIRead(spathprojeto, projeto, "tutorial", "", False, False)) = "nao", True, False)
        CheckBox10.Checked = Trim(INIRead(spathprojeto, projeto, "mprojeto", "False", False, False))
        CheckBox12.Checked = Trim(INIRead(spathprojeto, projeto, "mfiltro", "False", False, False))
        CheckBox28.Checked = Trim(INIRead(spathprojeto, projeto, "wher_salvar", "False", False, False))
        CheckBox16.Checked = Trim(INIRead(spathprojeto, projeto, "nrelatorio", "False", False, False))
        CheckBox56.Checked = Trim(INIRead(spathprojeto, projeto, "srelatorio", "False", False, False))
        CheckBox34.Checked = Trim(INIRead(spathprojeto, projeto, "frelatorio", "False", False, False))
        CheckBox45.Checked = Trim(INIRead(spathprojeto, projeto, "fprelatorio", "False", False, False))
        CheckBox41.Checked = Trim(INIRead(spathprojeto, projeto, "srecarregar", "False", False, False))
        TextBox18.Text = Trim(INIRead(spathprojeto, projeto, "wher_texto", "", False, False))
        ' lsite is read from the general config, but under the project's section rather than
        ' "geral".
        lsite.Text = Trim(INIRead(spath100, projeto, "lsite", "https://www.painel-exemplo.example", False, False))
        TextBox47.Text = Trim(INIRead(spathprojeto, projeto, "caminhorelatorio", "", False, False))
        TextBox46.Text = Trim(INIRead(spathprojeto, projeto, "nwidth", "", False, False))
        TextBox19.Text = Trim(INIRead(spathprojeto, projeto, "wher_dias", "", False, False))
        CheckBox30.Checked = Trim(INIRead(spathg, "geral", "desativar_log", "True", False, False))
        CheckBox54.Checked = Trim(INIRead(spathg, "geral", "ativar_auditoria", "False", False, False))

        ' With an empty logo2 value the path is just the images folder. File.Exists returns False
        ' for a folder, so the picture is cleared.
        sLogo2 = pastaprojeto & "\images\" & (INIRead(spathprojeto, projeto, "logo2", "", False, False))
        If System.IO.File.Exists(sLogo2) Then
            PictureBox2.Load(sLogo2)
        Else
            PictureBox2.Image = Nothing
        End If

        ' The icon file is expected to be named after the project.
        sICO = pastaprojeto & "\images\" & (projeto & ".ico")
        If System.IO.File.Exists(sICO) Then
            PictureBox3.Load(sICO)
        Else
            PictureBox3.Image = Nothing
        End If

        sLogo1 = pastaprojeto & "\images\" & (INIRead(spathprojeto, projeto, "logo1", "", False, False))

        ' logo1 falls back to logonovo.bmp. If neither file exists, PictureBox1 keeps whatever
        ' image it already had, unlike the two boxes above, which are cleared.
        If System.IO.File.Exists(sLogo1) Then
            PictureBox1.Load(sLogo1)
        Else
            If System.IO.File.Exists(pastaprojeto & "\images\" & ("logonovo.bmp")) Then
                PictureBox1.Load(pastaprojeto & "\images\" & ("logonovo.bmp"))
            End If
        End If


        ComboBox6.Items.Clear()
        ComboBox7.Items.Clear()
        Dim emails_scripts As String
        Dim menubionline As String
        ' emails_scripts is ";"-separated, and each trimmed part becomes a ListBox1 row. ListBox1
        ' is cleared only when the value is non-empty, so an empty value leaves any earlier rows.
        emails_scripts = INIRead(sPath, projeto, "emails_scripts")
        If Trim(emails_scripts) <> "" Then

            Dim words16() As String


            words16 = Split(emails_scripts, ";")
            ListBox1.Items.Clear()
            For kk As Integer = 0 To UBound(words16)
                ListBox1.Items.Add(Trim(words16(kk)))
            Next kk
        End If

        ' menubionline is comma-separated, unlike the ";" lists elsewhere. Each ListBox4 entry
        ' whose trimmed text equals a part is selected, and parts matching no entry are ignored.
        menubionline = INIRead(spathprojeto, projeto, "menubionline")

        If Trim(menubionline) <> "" Then

            Dim words167() As String


            words167 = Split(menubionline, ",")

            For kk As Integer = 0 To ListBox4.Items.Count - 1

                For kk1 As Integer = 0 To UBound(words167)
                    If Trim(ListBox4.Items.Item(kk)) = Trim(words167(kk1)) Then
                        ListBox4.SetSelected(kk, True)
                    End If

                Next kk1

            Next kk
        End If


        ' carrega abas


        ListBox2.Items.Clear()

        Dim spath2301 As String
        spath2301 = pastaprojeto & "\TXTs\alerta.txt"

        ' This repeats the alerta.txt reading done for textbox7 above, this time filling ListBox2
        ' from the second ";" field of each line.
        If (System.IO.File.Exists(spath2301) = True) Then

            Dim sReader2301 As StreamReader
            sReader2301 = New StreamReader(spath2301)
            Dim line2301 As String
            Dim words2301() As String

            Do While sReader2301.Peek <> -1

                line2301 = sReader2301.ReadLine()
                words2301 = Split(line2301, ";")
                If UBound(words2301) >= 1 Then ListBox2.Items.Add(Trim(words2301(1)))


            Loop

            sReader2301.Close()

        Else

            ListBox2.Items.Add(Trim(INIRead(spathprojeto, projeto, "destino", "", False, False)))

        End If

        ListBox3.Items.Clear()
        ListBox7.Items.Clear()

        Dim tabpages As String

        ' Val reads the leading number, so "3" or "3 abas" gives 3. Empty or non-numeric text
        ' gives 0, which is raised to 1 so at least one tab is checked.
        tabpages = INIRead(sPath, projeto, "tabpages", "", False, False)

        qtdabas = Val(tabpages)

        If qtdabas = 0 Then

            qtdabas = 1

        End If

        For kk As Integer = 1 To qtdabas


            Dim permitido As Boolean = False
            Dim sql As String
            Dim usuarios As String = ""
            Dim usuarios1 As String
            Dim usuarios2 As String

            ' Permissions are checked only when a login is active and the command line does not
            ' contain "enviaemail". Otherwise every configured tab is allowed.
            If (form1.blogin Or Trim(form1.xlogin) <> "") And InStr(Command(), "enviaemail") = 0 Then

                grava_log("tabas", Trim(INIRead(sPath, projeto, LoginName & "_tabas", "", False, False)), "", "")
                ' A per-user key of exactly "True" grants every tab without looking up the user
                ' list.
                If Trim(INIRead(sPath, projeto, LoginName & "_tabas", "", False, False)) = "True" Then
                    permitido = True
                Else

                    ' When sqlup names a table, the users come from the usuarios column of the
                    ' first row matching the tab number and project. Single quotes in the project
                    ' name are doubled to keep the literal intact.
                    Dim pconexaou = INIRead(spath1, "section", "sqlup", "", False, False)
                    If Trim(pconexaou) <> "" Then

                        sql = "Select * from " & pconexaou & " where tabpages='" & Trim(kk) & "' and projeto='" & Strings.Replace(projeto, "'", "''") & "'"

                        Dim sconecta As Object = oconexao(conexaou, "", tipou, "")
                        Dim doreader As Object = ExecutaSQLDataReader(sql, conexaou, tipou, False, sconecta)
                        If doreader.read Then
                            usuarios = doreader("usuarios")
                        End If
                        doreader.close()
                        sconecta.close()

                    Else
                        ' Otherwise a user list still in sPath is moved to the pconfigp() file and
                        ' removed from sPath. Only when none is found there are the three parts
                        ' read from pconfigp().
                        usuarios = Trim(INIRead(sPath, projeto, "tabpages" & Trim(kk) & "_usuarios"))
                        If Trim(usuarios) <> "" Then
                            INIWrite(pconfigp(), projeto, "tabpages" & Trim(kk) & "_usuarios", usuarios, False)
                            INIDelete(sPath, projeto, "tabpages" & Trim(kk) & "_usuarios")
                        Else
                            usuarios = Trim(INIRead(pconfigp(), projeto, "tabpages" & Trim(kk) & "_usuarios"))

                            usuarios1 = Trim(INIRead(pconfigp(), projeto, "tabpages" & Trim(kk) & "_usuarios1"))
                            usuarios2 = Trim(INIRead(pconfigp(), projeto, "tabpages" & Trim(kk) & "_usuarios2"))

                            ' The three parts are joined with no separator. For example,
                            ' "ana,bruno" and ",carla" give "ana,bruno,carla", so the stored parts
                            ' must carry their own commas for the split below to separate names.
                            usuarios = usuarios & usuarios1 & usuarios2
                        End If
                    End If

                    If Trim(usuarios) <> "" Then
                        Dim words46() As String


                        ' The match is case-insensitive and trimmed, and the first name equal to
                        ' LoginName allows the tab.
                        words46 = Split(usuarios, ",")
                        For r As Integer = 0 To UBound(words46)
                            If Trim(LCase(words46(r))) = Trim(LCase(LoginName)) Then
                                permitido = True
                                Exit For
                            End If
                        Next

                    End If

                    grava_log("aba", "tabpages" & Trim(kk) & "_usuarios ", usuarios & " status= " & Trim(permitido), "")
                End If
            Else
                permitido = True
            End If

            ' An allowed tab is listed only if its tabpagesN caption is non-empty. ListBox3 holds
            ' the caption and ListBox7 holds "tabpageN" at the same index, and the dashboard loop
            ' below relies on that pairing.
            If permitido Then

                If Trim(INIRead(sPath, projeto, "tabpages" & Trim(kk), "", False, False)) <> "" Then

                    ListBox3.Items.Add(Trim((INIRead(sPath, projeto, "tabpages" & Trim(kk), "", False, False))))
                    ListBox7.Items.Add(Trim(("tabpage" & Trim(kk))))
                End If
            End If

        Next kk

        ' carrega abas

        ListBox5.Items.Clear()
        ListBox6.Items.Clear()
        ' A single Dashboard object is reused for every tab. Clearing its items when a tab has no
        ' XML stops the previous tab's items from being listed again.
        myDashboard = New DevExpress.DashboardCommon.Dashboard

        For kk As Integer = 0 To ListBox7.Items.Count - 1

            Dim spath100xml As String
            ' Each tab's layout is read from pastaprojeto\pasta\ini\tabpageN\projeto.xml.
            spath100xml = pastaprojeto & "\" & pasta & "\ini\" & ListBox7.Items.Item(kk) & "\" & projeto & ".xml"
            If (System.IO.File.Exists(spath100xml) = True) Then

                myDashboard.LoadFromXml(spath100xml)

            Else
                myDashboard.Items.Clear()
            End If
            For kk1 As Integer = 0 To myDashboard.Items.Count - 1

                ' ListBox6 gets "caption/item name" and ListBox5 gets "tabpageN/component name"
                ' for each item, in step, so the same index refers to the same item in both.
                ListBox6.Items.Add((ListBox3.Items.Item(kk) & ("/")) & myDashboard.Items.Item(kk1).Name)
                ListBox5.Items.Add((ListBox7.Items.Item(kk) & ("/")) & myDashboard.Items.Item(kk1).ComponentName)

            Next kk1

        Next kk

        qfonte()

        ' ComboBox6 lists months 1 to 12. ComboBox7 lists years from the next year down to five
        ' years back, for example Y+1 down to Y-5, seven entries for current year Y.
        For kk As Integer = 1 To 12
            ComboBox6.Items.Add(Trim(kk))
        Next

        For kk As Integer = Year(Now) + 1 To Year(Now) - 5 Step -1
            ComboBox7.Items.Add(Trim(kk))
        Next

        ' ajustes perfildesenv
        If perfildesenv And perfildesenvuser Then
            ' Under the developer profile, each per-user checkNN key set to "True" removes one
            ' settings tab, found by its caption through acha_tab. A tab that cannot be found is
            ' left alone.
            Dim tpg As DevExpress.XtraTab.XtraTabPage
            If Trim(INIRead(sPath, projeto, LoginName & "_check52", "False", False, False)) = "True" Then

                tpg = acha_tab("Conexão")
                If tpg IsNot Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If

            End If

            If Trim(INIRead(sPath, projeto, LoginName & "_check9", "False", False, False)) = "True" Then
                tpg = acha_tab("Período")
                If tpg IsNot Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If

            If Trim(INIRead(sPath, projeto, LoginName & "_check53", "False", False, False)) = "True" Then
                tpg = acha_tab("Aparência")
                If tpg IsNot Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If

            If Trim(INIRead(sPath, projeto, LoginName & "_check54", "False", False, False)) = "True" Then
                tpg = acha_tab("Diversos")
                If tpg IsNot Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If

            If Trim(INIRead(sPath, projeto, LoginName & "_check55", "False", False, False)) = "True" Then
                tpg = acha_tab("E-mail, SMS e Alerta")
                If tpg IsNot Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If

            If Trim(INIRead(sPath, projeto, LoginName & "_check56", "False", False, False)) = "True" Then
                tpg = acha_tab("Agendar e-mails")
                If tpg IsNot Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If

            If Trim(INIRead(sPath, projeto, LoginName & "_check57", "False", False, False)) = "True" Then
                tpg = acha_tab("Permissão atualização")
                If tpg IsNot Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If

            If Trim(INIRead(sPath, projeto, LoginName & "_check58", "False", False, False)) = "True" Then
                tpg = acha_tab("Tabela de feriados")
                If tpg IsNot Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If

            If Trim(INIRead(sPath, projeto, LoginName & "_check59", "False", False, False)) = "True" Then
                tpg = acha_tab("Comum projetos")
                If tpg IsNot Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If

            If Trim(INIRead(sPath, projeto, LoginName & "_check60", "False", False, False)) = "True" Then
                tpg = acha_tab("Licenciamento e Arquivos")
                If tpg IsNot Nothing Then
                    TabControl1.TabPages.Remove(tpg)
                End If
            End If

            ' check7 does not remove a tab; it hides the NovoToolStripMenuItem1 menu item instead.
            If Trim(INIRead(sPath, projeto, LoginName & "_check7", "False", False, False)) = "True" Then
                NovoToolStripMenuItem1.Visible = False
            End If


        End If

    End Sub


End Class
