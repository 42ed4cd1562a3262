' Fills the project settings form in one pass through carrega. It adds fixed command names to two
' lists, reads the project's ini file and a shared config1.ini into the form's text boxes, check
' boxes and pictures, and loads recipient lists from TXTs\alerta.txt when that file exists. It
' then works out which numbered tab pages the current login may see, using a database table, the
' ini file or form1.pconfigp, and lists their captions. For a developer profile it also removes
' settings tabs that per-user flags switch off. It relies on shared state set elsewhere, such as
' pastaprojeto, projeto, spath, spath1, LoginName, commandline and members of form1.
Imports System.IO
Imports CCubeX4

Partial Public Class project
    Inherits Form

    ''' <summary>
    ''' Reads every stored setting of the current project into the controls. Most lists are cleared
    ''' before they are refilled, so calling it again does not duplicate entries. ListBox1 is the
    ''' exception: it is only cleared when emails_scripts has a value.
    ''' </summary>
    Public Sub carrega()
        ' The list is emptied first so a reload does not append a second copy of the fixed
        ' entries.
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
        '*****************************************************************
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
        '*****************************************************************
        ListBox4.Items.Clear()
        ' "- nenhum -" is always item 0. Later selection matches items by text, not by index, so a
        ' stored value must equal one of these strings after trimming to be selected.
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
        ' spath1 briefly holds the project-specific file, Configs\config_<projeto>.ini. Most reads
        ' below use that file, and its section name is the project name itself.
        spath1 = pastaprojeto + "\Configs\config_" & projeto & ".ini"
        ' The project path is kept in spath2 because spath1 is overwritten on the next line. The
        ' tab permission code further down still reads spath1 as config1.ini.
        Dim spath2 As String = spath1
        Dim sline As String
        spath1 = pastaprojeto + "\Configs\config1.ini"
        ' config1.ini stores editarmanual either as "sim" or as a Boolean word. "sim" is turned
        ' into "True" so that the implicit string-to-Boolean assignment below accepts it. For
        ' example, "sim" becomes "True" and the box is checked.
        sline = INIRead(spath1, "section", "editarmanual", "False")
        If sline = "sim" Then
            sline = "True"
        End If
        CheckBox38.Checked = sline
        ' Each text field shows the raw stored value. An empty default leaves the field blank when
        ' the key is missing.
        TextBox23.Text = INIRead(spath2, projeto, "perm_query", "")
        TextBox24.Text = INIRead(spath2, projeto, "perm_result", "")
        TextBox25.Text = INIRead(spath2, projeto, "perm_msg", "")
        TextBox4.Text = INIRead(spath2, projeto, "caption", "")
        ComboBox1.Text = INIRead(spath2, projeto, "formatdate", "")
        TextBox1.Text = projeto
        TextBox5.Text = INIRead(spath2, projeto, "query_combo", "")
        TextBox20.Text = INIRead(spath2, projeto, "qhora", "")
        TextBox21.Text = INIRead(spath2, projeto, "ihora", "")
        TextBox22.Text = INIRead(spath2, projeto, "fhora", "")
        TextBox41.Text = INIRead(spath2, projeto, "ftexto", "")
        TextBox42.Text = INIRead(spath2, projeto, "itexto", "")
        ' textbox7 works as a multi-select recipient list: items are the known addresses and the
        ' selection marks the current destinations.
        textbox7.Items.Clear()

        Dim arquivot As String
        arquivot = Application.StartupPath & "\TXTs\alerta.txt"
        If File.Exists(arquivot) Then
            Dim objReader2 As New System.IO.StreamReader(arquivot)
            Do While objReader2.Peek() <> -1
                Dim sline2() As String
                sline2 = Split(objReader2.ReadLine(), ";")
                If UBound(sline2) > 0 Then
                    textbox7.Items.Add(Trim(sline2(1)))
                End If
            Loop
            objReader2.Close()
        Else
            textbox7.Items.Add(Trim(INIRead(spath2, projeto, "destino", "")))
        End If
        TextBox6.Text = INIRead(spath2, projeto, "origem", "")
        ' destino may hold several entries separated by ";". With only one entry (UBound 0) the
        ' text stays as read. With more, the text is cleared and each item equal to an entry is
        ' selected. For example, "a; b" selects the items "a" and "b".
        textbox7.Text = Trim(INIRead(spath2, projeto, "destino", ""))
        Dim emailf() As String
        emailf = Split(textbox7.Text, ";")
        If UBound(emailf) > 0 Then
            textbox7.Text = ""
            For i = 0 To textbox7.Items.Count - 1
                For j = 0 To UBound(emailf)
                    If Trim(textbox7.Items(i)) = Trim(emailf(j)) Then
                        textbox7.SetSelected(i, True)
                    End If
                Next
            Next
        End If
        ' These reads pass an extra True argument that the other reads leave out. Keep it
        ' unchanged when editing these keys.
        TextBox3.Text = INIRead(spath2, projeto, "smsprovedor", "", True)
        TextBox15.Text = INIRead(spath2, projeto, "smsquery", "", True)
        ' When no port is stored, the field shows 587.
        TextBox13.Text = INIRead(spath2, projeto, "porta", "587", True)
        TextBox9.Text = INIRead(spath2, projeto, "servidor", "", True)
        TextBox10.Text = INIRead(spath2, projeto, "login", "", True)
        TextBox11.Text = INIRead(spath2, projeto, "senha", "", True)
        TextBox12.Text = INIRead(spath2, projeto, "widthp", "")
        TextBox2.Text = INIRead(spath2, projeto, "heightp", "")
        TextBox34.Text = INIRead(spath2, projeto, "heightpweb", "")
        ' A missing reswidth or resheight falls back to the current primary screen working area,
        ' so the fields never start blank.
        TextBox28.Text = INIRead(spath2, projeto, "reswidth", Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width)
        TextBox27.Text = INIRead(spath2, projeto, "resheight", Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height)
        ' CBool converts the returned text. The stored value must therefore be text that CBool
        ' accepts, such as True or False.
        CheckBox39.Checked = CBool(INIRead(spath2, projeto, "linhasalvar", CBool(False)))
        CheckBox43.Checked = CBool(INIRead(spath2, projeto, "tempoatualizacao", CBool(False)))
        CheckBox50.Checked = CBool(INIRead(spath2, projeto, "scriptografado", CBool(False)))
        TextBox43.Text = INIRead(spath2, projeto, "xdias", "")
        TextBox33.Text = INIRead(spath2, projeto, "date230", "")
        TextBox40.Text = INIRead(spath2, projeto, "datef30", "")
        TextBox8.Text = INIRead(spath2, projeto, "ndias", "")
        TextBox14.Text = INIRead(spath2, projeto, "pdias", "")
        CheckBox1.Checked = CBool(INIRead(spath2, projeto, "date2", "True"))
        ' IIf swaps an empty stored value for "False" before conversion. For example, hora=""
        ' gives "False" and the box is unchecked. Both branches of IIf are evaluated, so the key
        ' is read twice.
        CheckBox15.Checked = CBool(IIf((INIRead(spath2, projeto, "hora", "False") <> ""), INIRead(spath2, projeto, "hora", "False"), "False"))
        CheckBox11.Checked = CBool(IIf((INIRead(spath2, projeto, "datelimite", "False") <> ""), INIRead(spath2, projeto, "datelimite", "False"), "False"))
        ' imagedock is checked only for the exact word "fill". The next lines check only when the
        ' value is exactly "sim", and anything else unchecks.
        CheckBox4.Checked = CBool(IIf((INIRead(spath2, projeto, "imagedock", "") = "fill"), True, False))
        CheckBox9.Checked = CBool(IIf((INIRead(spath2, projeto, "desativar", "nao") = "sim"), True, False))
        CheckBox6.Checked = CBool(IIf((INIRead(spath2, projeto, "full", "nao") = "sim"), True, False))
        CheckBox8.Checked = CBool(IIf((INIRead(spath2, projeto, "mantercheia", "nao") = "sim"), True, False))
        CheckBox7.Checked = CBool(IIf((INIRead(spath2, projeto, "telacheia", "nao") = "sim"), True, False))
        CheckBox19.Checked = CBool(INIRead(spath2, projeto, "f11", CBool(False)))
        CheckBox42.Checked = CBool(INIRead(spath2, projeto, "mesmoano", CBool(False)))
        CheckBox3.Checked = CBool(INIRead(spath2, projeto, "midiomas", CBool(False)))
        CheckBox2.Checked = CBool(INIRead(spath2, projeto, "patual", CBool(False)))
        CheckBox49.Checked = CBool(INIRead(spath2, projeto, "satual", CBool(False)))
        CheckBox5.Checked = CBool(INIRead(spath2, projeto, "aatual", CBool(False)))
        CheckBox32.Checked = CBool(INIRead(spath2, projeto, "ssl", CBool(False)))
        CheckBox33.Checked = CBool(INIRead(spath2, projeto, "semaut", CBool(False)))
        CheckBox31.Checked = CBool(INIRead(spath2, projeto, "atalhodatas", CBool(False)))
        CheckBox20.Checked = CBool(INIRead(spath2, projeto, "versao5", CBool(False)))
        CheckBox22.Checked = CBool(INIRead(spath2, projeto, "tdinamica", CBool(False)))
        CheckBox23.Checked = CBool(INIRead(spath2, projeto, "naomostrarF5", CBool(False)))
        CheckBox17.Checked = CBool(Trim(INIRead(spath2, projeto, "backup", CBool(False))))
        CheckBox18.Checked = CBool(Trim(INIRead(spath2, projeto, "invisivel", CBool(False))))
        CheckBox25.Checked = CBool(Trim(INIRead(spath2, projeto, "exportar", CBool(False))))
        CheckBox36.Checked = CBool(Trim(INIRead(spath2, projeto, "exportardashb", CBool(False))))
        CheckBox13.Checked = CBool(Trim(INIRead(spath2, projeto, "nalerta", CBool(False))))
        CheckBox21.Checked = CBool(Trim(INIRead(spath2, projeto, "okf", CBool(False))))
        CheckBox37.Checked = CBool(Trim(INIRead(spath2, projeto, "memoria", CBool(False))))
        CheckBox26.Checked = CBool(Trim(INIRead(spath2, projeto, "tipo_ppt", CBool(False))))
        ' These two are inverted: the box is checked when the stored value is "nao", and any other
        ' value or a missing key leaves it unchecked.
        CheckBox24.Checked = CBool(IIf(Trim(INIRead(spath2, projeto, "ajuda", "")) = "nao", True, False))
        CheckBox35.Checked = CBool(IIf(Trim(INIRead(spath2, projeto, "tutorial", "")) = "nao", True, False))
        CheckBox10.Checked = CBool(Trim(INIRead(spath2, projeto, "mprojeto", CBool(False))))
        CheckBox12.Checked = CBool(Trim(INIRead(spath2, projeto, "mfiltro", CBool(False))))
        CheckBox28.Checked = CBool(Trim(INIRead(spath2, projeto, "wher_salvar", CBool(False))))
        TextBox18.Text = Trim(INIRead(spath2, projeto, "wher_texto", ""))
        TextBox19.Text = Trim(INIRead(spath2, projeto, "wher_dias", ""))
        ComboBox4.Text = INIRead(spath2, projeto, "popup", "")
        '*****************************************************
        Dim arquivo2 As String
        Dim arquivo3 As String
        Dim arquivo4 As String
        ' logo2 resolves under the application folder, while logo1 below resolves under
        ' pastaprojeto. With an empty logo2 the path names the images folder itself. File.Exists
        ' returns False for a folder, so the picture is cleared.
        arquivo2 = Application.StartupPath & "\images\" & INIRead(spath2, projeto, "logo2", "")
        If System.IO.File.Exists(arquivo2) Then
            PictureBox2.Load(arquivo2)
        Else
            PictureBox2.Image = Nothing
        End If
        ' The icon file is looked up by the project name, <projeto>.ico, in the application images
        ' folder.
        arquivo3 = Application.StartupPath & "\images\" & projeto & ".ico"
        If System.IO.File.Exists(arquivo3) Then
            PictureBox3.Load(arquivo3)
        Else
            PictureBox3.Image = Nothing
        End If
        ' If logo1 is missing, logonovo.bmp is tried. If neither exists, PictureBox1 keeps
        ' whatever image it already had, because it is not cleared here.
        arquivo4 = pastaprojeto + "\images\" & INIRead(spath2, projeto, "logo1", "")
        If System.IO.File.Exists(arquivo4) Then
            PictureBox1.Load(arquivo4)
        Else
            If System.IO.File.Exists(pastaprojeto + "\images\logonovo.bmp") Then
                PictureBox1.Load(pastaprojeto + "\images\logonovo.bmp")
            End If
        End If

        Dim qfront As String
        ' emails_scripts is read from spath, not from the project file in spath2, and is split on
        ' ";". An empty value leaves ListBox1 untouched.
        qfront = INIRead(spath, projeto, "emails_scripts")

        If Trim(qfront) <> "" Then
            Dim sline1() As String
            Dim j As Integer
            sline1 = Split(qfront, ";")
            ListBox1.Items.Clear()
            For j = 0 To UBound(sline1)
                ListBox1.Items.Add(Trim(sline1(j)))
            Next
        End If


        ' menubionline is split on commas, and each ListBox4 item whose trimmed text equals a
        ' trimmed entry is selected. For example, "Imprimir, Exportar PDF" selects those two
        ' items.
        qfront = INIRead(spath2, projeto, "menubionline")
        If Trim(qfront) <> "" Then
            Dim qitens() As String
            Dim i, j As Integer
            qitens = Split(qfront, ",")
            For i = 0 To ListBox4.Items.Count - 1
                For j = 0 To UBound(qitens)
                    If Trim(ListBox4.Items(i)) = Trim(qitens(j)) Then
                        ListBox4.SetSelected(i, True)
                    End If
                Next
            Next
        End If

        ListBox2.Items.Clear()

        ' ListBox2 is filled from the same source, and by the same rule, as the textbox7 items
        ' above.
        arquivot = Application.StartupPath & "\TXTs\alerta.txt"
        If File.Exists(arquivot) Then
            Dim objReader2 As New System.IO.StreamReader(arquivot)
            Do While objReader2.Peek() <> -1
                Dim sline2() As String
                sline2 = Split(objReader2.ReadLine(), ";")
                If UBound(sline2) > 0 Then
                    ListBox2.Items.Add(Trim(sline2(1)))
                End If
            Loop
            objReader2.Close()
        Else
            ListBox2.Items.Add(Trim(INIRead(spath2, projeto, "destino", "")))
        End If

        ListBox3.Items.Clear()
        ' Val returns 0 when tabpages is missing or not numeric, and at least one tab is then
        ' checked.
        Dim ntabs As Integer = Val(INIRead(spath, projeto, "tabpages"))
        If ntabs = 0 Then ntabs = 1
        Dim i2 As Integer
        For i2 = 1 To ntabs
            Dim liberado2 As Boolean = False
            Dim qus As String = ""
            ' Checks apply only when a login is active and the command line has no "enviaemail".
            ' Otherwise every tab is allowed.
            If (form1.blogin Or Trim(form1.xlogin) <> "") And InStr(commandline, "enviaemail") = 0 Then
                form1.grava_log("tabas", Trim(INIRead(spath, projeto, LoginName & "_tabas", "")), "", "")
                ' A per-user "<LoginName>_tabas" value of "True" allows all tabs without looking
                ' at any user list.
                If Trim(INIRead(spath, projeto, LoginName & "_tabas", "")) = "True" Then
                    liberado2 = True
                Else
                    Dim mtabela As String
                    ' When config1.ini names a table under sqlup, the allowed users for tab N come
                    ' from that table's row with tabpages=N and this project. Apostrophes in the
                    ' project name are doubled so the quoted literal stays intact.
                    mtabela = INIRead(spath1, "section", "sqlup")
                    If Trim(mtabela) <> "" Then
                        Dim qs As String
                        qs = "Select * from " & mtabela & " where tabpages='" & Trim(i2) & "' and projeto='" & Replace(projeto, "'", "''") & "'"
                        Dim mconexao As Object = oconexao(conexaou, "", tipou, "")
                        Dim tabela As Object = ExecutaSQLDataReader(qs, conexaou, tipou, False, mconexao)
                        ' Only the first matching row is used. With no row, qus stays empty and
                        ' the tab is refused.
                        If tabela.read Then
                            qus = tabela("usuarios")
                        End If
                        tabela.close()
                        mconexao.close()
                    Else
                        ' A user list still stored in spath is moved to form1.pconfigp: it is
                        ' written there and then deleted from spath. The value just moved is still
                        ' used for this check, and later loads read it from pconfigp.
                        qus = Trim(INIRead(spath, projeto, "tabpages" & Trim(i2) & "_usuarios"))
                        If Trim(qus) <> "" Then
                            INIWrite(form1.pconfigp, projeto, "tabpages" & Trim(i2) & "_usuarios", qus, False)
                            INIDelete(spath, projeto, "tabpages" & Trim(i2) & "_usuarios")
                        Else
                            qus = Trim(INIRead(form1.pconfigp, projeto, "tabpages" & Trim(i2) & "_usuarios"))
                            Dim qusa, qusb As String
                            qusa = Trim(INIRead(form1.pconfigp, projeto, "tabpages" & Trim(i2) & "_usuarios1"))
                            qusb = Trim(INIRead(form1.pconfigp, projeto, "tabpages" & Trim(i2) & "_usuarios2"))
                            ' The list can be split over _usuarios, _usuarios1 and _usuarios2. The
                            ' parts are joined with no separator, so each part boundary needs its
                            ' own comma for names to split apart.
                            qus = qus & qusa & qusb
                        End If
                    End If
                    If Trim(qus) <> "" Then
                        Dim usuarios() As String
                        Dim j2 As Integer
                        ' Names are compared trimmed and case-insensitively, and the first match
                        ' ends the loop. For example, qus "Ana, Joao" with LoginName "joao" allows
                        ' the tab.
                        usuarios = Split(qus, ",")
                        For j2 = 0 To UBound(usuarios)
                            If Trim(LCase(usuarios(j2))) = Trim(LCase(LoginName)) Then
                                liberado2 = True
                                Exit For
                            End If
                        Next
                    End If
                    form1.grava_log("aba", "tabpages" & Trim(i2) & "_usuarios ", qus & " status= " & Trim(liberado2), "")
                End If
            Else
                liberado2 = True
            End If
            If liberado2 = True Then
                ' An allowed tab is listed by its stored caption, tabpagesN. A tab with no caption
                ' is skipped even when allowed.
                If Trim(INIRead(spath, projeto, "tabpages" & Trim(i2), "", False)) <> "" Then
                    ListBox3.Items.Add(Trim(INIRead(spath, projeto, "tabpages" & Trim(i2), "", False)))
                End If
            End If
        Next
        qfonte()
        ' This applies only when both developer-profile flags are set. Each per-user check key set
        ' to "True" removes one settings tab, found by its caption. When acha_tab returns Nothing,
        ' for example because the tab was already removed on an earlier call, nothing happens.
        If perfildesenv And perfildesenvuser Then
            If Trim(INIRead(spath, projeto, LoginName & "_check52", "False")) = "True" Then
                Dim tela As TabPage
                tela = acha_tab("Conexão")
                If tela IsNot Nothing Then TabControl1.TabPages.Remove(tela)
            End If
            If Trim(INIRead(spath, projeto, LoginName & "_check9", "False")) = "True" Then
                Dim tela As TabPage
                tela = acha_tab("Período")
                If tela IsNot Nothing Then TabControl1.TabPages.Remove(tela)
            End If
            If Trim(INIRead(spath, projeto, LoginName & "_check53", "False")) = "True" Then
                Dim tela As TabPage
                tela = acha_tab("Aparência")
                If tela IsNot Nothing Then TabControl1.TabPages.Remove(tela)
            End If
            If Trim(INIRead(spath, projeto, LoginName & "_check54", "False")) = "True" Then
                Dim tela As TabPage
                tela = acha_tab("Diversos")
                If tela IsNot Nothing Then TabControl1.TabPages.Remove(tela)
            End If
            If Trim(INIRead(spath, projeto, LoginName & "_check55", "False")) = "True" Then
                Dim tela As TabPage
                tela = acha_tab("E-mail, SMS e Alerta")
                If tela IsNot Nothing Then TabControl1.TabPages.Remove(tela)
            End If
            If Trim(INIRead(spath, projeto, LoginName & "_check56", "False")) = "True" Then
                Dim tela As TabPage
                tela = acha_tab("Agendar e-mails")
                If tela IsNot Nothing Then TabControl1.TabPages.Remove(tela)
            End If
            If Trim(INIRead(spath, projeto, LoginName & "_check57", "False")) = "True" Then
                Dim tela As TabPage
                tela = acha_tab("Permissão atualização")
                If tela IsNot Nothing Then TabControl1.TabPages.Remove(tela)
            End If
            If Trim(INIRead(spath, projeto, LoginName & "_check58", "False")) = "True" Then
                Dim tela As TabPage
                tela = acha_tab("Tabela de feriados")
                If tela IsNot Nothing Then TabControl1.TabPages.Remove(tela)
            End If
            If Trim(INIRead(spath, projeto, LoginName & "_check59", "False")) = "True" Then
                Dim tela As TabPage
                tela = acha_tab("Comum projetos")
                If tela IsNot Nothing Then TabControl1.TabPages.Remove(tela)
            End If
            If Trim(INIRead(spath, projeto, LoginName & "_check60", "False")) = "True" Then
                Dim tela As TabPage
                tela = acha_tab("Licenciamento e Arquivos")
                If tela IsNot Nothing Then TabControl1.TabPages.Remove(tela)
            End If
        End If
    End Sub
End Class
