' Builds the period filter of form_tfiltron: a start and an end list of selectable dates or
' year/month labels, the pickers pick1 and pick2, and optional hour lists, all driven by settings
' in section projeto of the INI file at sPath and by the command line. The list entries come
' either from the SQL query in "query_combo" or, without one, are generated back from today over
' "ndias" days and forward over "pdias" days. A preset flag (current month, quarter, previous
' month, week, year or today) then sets the selected range, falling back to a "datadefault" range
' given on the command line. Picker limits, explicit command-line dates, monta_pick and
' monta_status come after, so later steps override earlier ones. The method reads form1's selected
' tab and repq, and writes form1.xanomes1 and xanomes2.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.Dashboard.Model
Partial Public Class form_tfiltron
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Reads form1's selected tab, xanomes1, xanomes2 and repq, so those must already hold their
    ''' intended values when it is called. INI values are compared with "True" exactly, so "true" or
    ''' " True" in the file counts as not set unless the comparison trims it.
    ''' </summary>
    Sub carrega_periodo()
        Try
            ' Pairs with the "fim carrega periodo" entry at the end, so the log shows where a run
            ' started and whether it finished.
            Module1.grava_log_inicial(Module1.acha_idioma("carrega periodo", Nothing, 0), "", Now, "")
            Dim ndias = INI.INIRead(sPath, projeto, "ndias", "", False, False)
            ' "date2" defaults to "True" when the key is missing, so the end list is used unless
            ' the file turns it off.
            If INI.INIRead(sPath, projeto, "date2", "True", False, False) = "True" Then
                ' The key uses the 1-based index of form1's selected tab: with the second tab
                ' selected the index is 1, giving "tabpages2_pinicial" and "tabpages2_pfinal". The
                ' end list is shown only when neither is "True"; otherwise its visibility is left
                ' unchanged.
                If Trim(INI.INIRead(sPath, projeto, "tabpages" & Trim(Trim(form1.TabControl1.SelectedTabPageIndex + 1)) & "_pinicial", "", False, False)) <> "True" And Trim(INI.INIRead(sPath, projeto, "tabpages" & Trim(Trim(form1.TabControl1.SelectedTabPageIndex + 1)) & "_pfinal", "", False, False)) <> "True" Then
                    ListBox2.Visible = True
                    Label1.Text = Module1.acha_idioma("Data:", Nothing, 0)
                    Label2.Visible = True
                End If
            Else
                ListBox2.Visible = False
                Label2.Visible = False
                Label2.Visible = False
            End If
            ' Splitting the command line on "/" makes segment 0 the text before the first slash. A
            ' value passed in a segment therefore cannot contain a slash, which is why the dates
            ' read further down are written with dots.
            Dim probi As Object = Split(Command(), "/")
            Dim pquery_combo = INI.INIRead(sPath, projeto, "query_combo", "", False, False)
            'FORMATAÇÂO PERIODO
            Dim i As Integer
            ' pressupoe que todos os  parametros sao data ou integer
            If UBound(probi) >= 2 Then
                'existe data 
                i = 0
                ' Segments 2 to 5 are checked in order, so when several contain "datadefault" the
                ' highest one wins. If the word appears only in segment 0 or 1, i stays 0 and
                ' segment 0 is parsed.
                If InStr(LCase(Command()), "datadefault") > 0 Then
                    If UBound(probi) >= 2 Then
                        If InStr(LCase(probi(2)), "datadefault") > 0 Then
                            i = 2
                        End If
                    End If
                    If UBound(probi) >= 3 Then
                        If InStr(LCase(probi(3)), "datadefault") > 0 Then
                            i = 3
                        End If
                    End If
                    If UBound(probi) >= 4 Then
                        If InStr(LCase(probi(4)), "datadefault") > 0 Then
                            i = 4
                        End If
                    End If
                    If UBound(probi) >= 5 Then
                        If InStr(LCase(probi(5)), "datadefault") > 0 Then
                            i = 5
                        End If
                    End If


                    ' Mid from position 13 drops the eleven letters of datadefault plus one
                    ' separator character. For "datadefault=now-7,now" this leaves "now-7,now", so
                    ' the comma gives the start "now-7" and the end "now". The values are applied
                    ' only much later, in the fallback used when no preset flag is set.
                    Dim probis() As String = Split(Mid(probi(i), 13), ",")
                    If UBound(probis) >= 0 Then
                        If InStr(probis(0), "now") > 0 Then
                            ' The day offset must follow the three letters of now directly, so
                            ' "now-30" gives the short date 30 days ago and a bare "now" today.
                            form1.xanomes1 = FormatDateTime(Now.AddDays(Val(Mid(probis(0), 4))), DateFormat.ShortDate)
                        Else
                            ' A value without "now" is stored as written. It is converted with
                            ' CDate only in that fallback, where a parse failure is ignored.
                            form1.xanomes1 = probis(0)
                        End If
                    End If
                    If UBound(probis) >= 1 Then
                        If InStr(probis(1), "now") > 0 Then
                            form1.xanomes2 = FormatDateTime(Now.AddDays(Val(Mid(probis(1), 4))), DateFormat.ShortDate)
                        Else
                            form1.xanomes2 = probis(1)
                        End If
                    End If
                End If
            End If
            Dim visual As Boolean = False
            ' "formatdate" picks one of three behaviours used all through the method: "integer"
            ' (numbers cut into dd/mm/yyyy), "string" (yyyy/MM month labels) or anything else,
            ' including empty, which is treated as real dates. Lowercasing here makes the case
            ' used in the file irrelevant.
            Dim mtipodata = LCase(INI.INIRead(sPath, projeto, "formatdate", "", False, False))
            If visual = False Then
                'existe query
                If Trim(pquery_combo) <> "" Then
                    Dim pconexao_filtros = INI.INIRead(sPath, projeto, "conexao_filtros", "", False, False)
                    Dim ptipo_stringODBC = ""
                    Dim pnome_stringODBC = ""

                    ' A named connection section supplies the connection type and string. An empty
                    ' name or the literal "Conexão do Projeto" uses the project's own string from
                    ' Module1.connstring, and the type then stays empty.
                    If Trim(pconexao_filtros) <> "" And Trim(pconexao_filtros) <> "Conexão do Projeto" Then
                        ptipo_stringODBC = INI.INIRead(sPath, pconexao_filtros, "tipo_stringODBC", "", False, False)
                        pnome_stringODBC = INI.INIRead(sPath, pconexao_filtros, "nome_stringODBC", "", False, False)
                    Else
                        pnome_stringODBC = Module1.connstring()
                    End If
                    ' Every occurrence of the text "path" in the connection string is replaced by
                    ' the project folder, wherever it appears in the string.
                    pnome_stringODBC = Replace(pnome_stringODBC, "path", pastaprojeto)
                    Dim oconexao = Module1.oconexao(pnome_stringODBC, ptipo_stringODBC, "", "")
                    Dim ocommand = Module1.ocommand(pquery_combo, oconexao, "", "", "", "")
                    ' CommandTimeout counts seconds, so a slow period query is allowed a long time
                    ' before it fails into the catch below.
                    ocommand.CommandTimeout = 5000
                    Dim odatareader
                    Try
                        oconexao.open()
                        odatareader = Module1.odatareader(ocommand, "")
                        ocommand.CommandTimeout = 5000
                        Dim evalor As String
                        Dim avalor As String
                        Dim valor As String
                        evalor = ""
                        ' Clearing first means a repeated call replaces the entries instead of
                        ' adding to them. Only the first column of each row is used.
                        ListBox1.Items.Clear()
                        While odatareader.read
                            Try
                                evalor = IIf(IsDBNull(odatareader(0).tostring()), "", odatareader(0).tostring())
                                ' In integer format a value shorter than 8 characters gets one
                                ' leading zero, then is cut into day, month and year. For example,
                                ' 1052024 becomes "01052024" and then "01/05/2024", and 25122023
                                ' gives "25/12/2023".
                                If Trim(mtipodata) = "integer" Then
                                    avalor = ""
                                    If Len(evalor.ToString) < 8 Then
                                        avalor = "0"
                                    Else
                                        avalor = ""
                                    End If
                                    avalor = avalor & evalor
                                    valor = Mid(avalor, 1, 2) & "/" & Mid(avalor, 3, 2) & "/" & Mid(avalor, 5, 4)
                                ElseIf Trim(mtipodata) = "string" Then
                                    valor = evalor
                                Else
                                    If evalor <> "" Then
                                        ' CDate parses with the current culture, and the value is
                                        ' shown again as a short date. A value it cannot parse
                                        ' throws and goes to the per-row catch below.
                                        valor = FormatDateTime(CDate(evalor), DateFormat.ShortDate)
                                    Else
                                        valor = ""
                                    End If
                                End If
                            Catch ex As Exception
                                ' A conversion error is reported for that row, which is left out,
                                ' without leaving the loop.
                                MessageBox.Show(Form.ActiveForm, ex.Message)
                                Continue While
                            End Try
                            ListBox1.Items.Add(valor)
                        End While
                    Catch erro As Exception
                        If Module1.modo = "desenv" Then
                            MessageBox.Show(Form.ActiveForm, Module1.acha_idioma("Ocorreu um erro ao carregar os filtros adicionais.", Nothing, 0), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            If form4_projeton.Visible = False Then
                                form4_projeton.ShowDialog()
                            End If
                        Else
                            MessageBox.Show(Form.ActiveForm, Module1.acha_idioma("Problema com a conexão de dados, por favor contate o administrador do sistema.", Nothing, 0), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End
                        End If
                    End Try
                    ' The connection is closed after the loop finishes or after a handled failure
                    ' in "desenv" mode, and the query text is then logged.
                    oconexao.close()
                    Module1.grava_log_inicial(Module1.acha_idioma("Query inicial: ", Nothing, 0), pquery_combo, Now, "")
                    ' Binding ListBox2 to ListBox1's Items makes both lists show the same query
                    ' entries in the same order.
                    ListBox2.DataSource = ListBox1.Items

                    ' The first entries are selected only when no command-line default was given.
                    ' For date formats the end is set to today when date2 is on, and the start
                    ' becomes the last query row. The query's ORDER BY therefore decides the
                    ' default start: rows sorted newest first make it the oldest date.
                    If ListBox2.Items.Count > 0 Then
                        If form1.xanomes1 = "" Then
                            ListBox2.SelectedIndex = 0
                            ListBox1.SelectedIndex = 0
                        End If
                        If Trim(mtipodata) <> "string" Then
                            If INI.INIRead(sPath, projeto, "date2", "True", False, False) = "True" Then
                                pick2.Value = Now
                                ListBox2.Text = Now
                            End If
                            ListBox1.SelectedIndex = ListBox1.Items.Count - 1
                            ListBox2.Text = pick2.Value.ToShortDateString
                            ' The selected last entry is parsed with CDate under the current
                            ' culture, including the dd/mm/yyyy text built in integer format.
                            pick1.Value = CDate(ListBox1.Text)
                        End If
                    Else
                        If ListBox1.Items.Count = 0 Then
                        End If
                    End If
                Else
                    ' Both data sources are released, including ListBox2's binding to
                    ' ListBox1.Items from an earlier run, so the lists can be filled directly
                    ' below.
                    ListBox1.DataSource = vbNullString
                    ListBox2.DataSource = vbNullString

                    ListBox1.Items.Clear()
                    ListBox2.Items.Clear()
                    'se nao existe query
                    'gera ultimos ndias
                    Dim pdias = INI.INIRead(sPath, projeto, "pdias", "", False, False)
                    ' pdias adds future entries. The loop starts at now plus pdias days and steps
                    ' back while still after now, so pdias=3 gives today+3, today+2 and today+1,
                    ' but not today. In "string" mode the step is one month and the entries are
                    ' yyyy/MM labels. A zero or negative pdias adds nothing.
                    If Trim(pdias) <> "" Then
                        Dim data As Date = DateAdd("d", Val(pdias), Now)
                        Dim anomes As String
                        While data > Now
                            If Trim(mtipodata) = "string" Then
                                ' Month returns a number that becomes a string here, so months 1
                                ' to 9 need the zero pad, for example 3 becomes "03".
                                Dim mes_str As String = Month(data)
                                If Len(Trim(mes_str)) < 2 Then
                                    mes_str = "0" & mes_str
                                End If
                                anomes = Year(data) & "/" & mes_str
                                ListBox1.Items.Add(anomes)
                                ListBox2.Items.Add(anomes)
                                data = DateAdd("m", -1, data)
                            Else
                                ListBox1.Items.Add(FormatDateTime(data, DateFormat.ShortDate))
                                ListBox2.Items.Add(FormatDateTime(data, DateFormat.ShortDate))
                                data = DateAdd("d", -1, data)
                            End If
                        End While
                        If ListBox2.Items.Count > 0 Then
                            ListBox2.SelectedIndex = 0
                            ListBox1.SelectedIndex = 0
                        End If
                    End If
                    ' With no query and no day count, one day is assumed, so the lists get today's
                    ' entry.
                    If ndias = "" And pquery_combo = "" Then
                        ndias = "1"
                    End If

                    ' Entries run from now backwards while still after now minus ndias days, so
                    ' ndias=3 gives today, yesterday and the day before. They are added after any
                    ' pdias entries, keeping newest-first order.
                    If Trim(ndias) <> "" Then
                        Dim data As Date = Now
                        Dim anomes As String
                        While data > DateAdd("d", Val(ndias) * -1, Now)
                            If Trim(mtipodata) = "string" Then
                                Dim mes_str As String = Month(data)
                                If Len(Trim(mes_str)) < 2 Then
                                    mes_str = "0" & mes_str
                                End If
                                anomes = Year(data) & "/" & mes_str
                                ListBox1.Items.Add(anomes)
                                ListBox2.Items.Add(anomes)
                                data = DateAdd("m", -1, data)
                            Else
                                ListBox1.Items.Add(FormatDateTime(data, DateFormat.ShortDate))
                                ListBox2.Items.Add(FormatDateTime(data, DateFormat.ShortDate))
                                data = DateAdd("d", -1, data)
                            End If
                        End While
                        ' The end selects the first entry and the start the last one, so by
                        ' default the range covers all generated entries. For example, ndias=3
                        ' selects the day before yesterday through today.
                        If ListBox2.Items.Count > 0 Then
                            ListBox2.SelectedIndex = 0
                            ListBox1.SelectedIndex = ListBox1.Items.Count - 1
                        End If
                    End If
                    ' For date formats the end list takes pick2's current date, and pick1 follows
                    ' the selected start whenever one exists.
                    If Trim(mtipodata) <> "string" Then
                        ListBox2.Text = pick2.Value.ToShortDateString
                        If ListBox1.Text <> "" Then
                            pick1.Value = CDate(ListBox1.Text)
                        End If
                    End If
                End If
            End If

            ' Preset flags are read in a fixed order: patual, tatual, panterior, satual, aatual,
            ' then datual. The first one that is "True" decides the range, and the later ones are
            ' never read.
            Dim patual = INI.INIRead(sPath, projeto, "patual", "", False, False)

            If Trim(patual) = "True" Then
                'mes atual
                Dim mes_ini As Date = DateSerial(Year(Now), Month(Now), 1)
                ' The month end is the day before the first of next month. In February 2024 this
                ' gives 01/02/2024 to 29/02/2024, with leap years handled by the date arithmetic.
                Dim mes_fim = DateAdd("m", 1, DateSerial(Year(Now), Month(Now), 1))
                mes_fim = DateAdd("d", -1, mes_fim)
                ' In "string" mode both ends are yyyy/MM labels, so a month range shows the same
                ' label twice, for example "2024/02". The presets below format their labels the
                ' same way.
                If Trim(mtipodata) = "string" Then
                    Dim anomes_ini As String
                    Dim anomes_fim As String
                    Dim mes_str_ini As String = Month(mes_ini)
                    If Len(Trim(mes_str_ini)) < 2 Then
                        mes_str_ini = "0" & mes_str_ini
                    End If
                    anomes_ini = Year(mes_ini) & "/" & mes_str_ini
                    Dim mes_str_fim As String = Month(mes_fim)
                    If Len(Trim(mes_str_fim)) < 2 Then
                        mes_str_fim = "0" & mes_str_fim
                    End If
                    anomes_fim = Year(mes_fim) & "/" & mes_str_fim
                    ListBox1.Text = anomes_ini
                    ListBox2.Text = anomes_fim
                Else
                    ' The lists' Text is given a Date value and takes its text form through
                    ' implicit conversion. The pickers get the Date itself.
                    pick1.Value = mes_ini
                    pick2.Value = mes_fim
                    Module1.grava_log("pick1", pick1.Value, "", "")
                    ListBox1.Text = mes_ini
                    ListBox2.Text = mes_fim
                End If
            Else
                Dim tatual = INI.INIRead(sPath, projeto, "tatual", "", False, False)

                If Trim(tatual) = "True" Then
                    'trimestre atual
                    Dim mes_ini As Date
                    Dim mes_fim As Date
                    ' The quarter follows the current month: in May the range is 1 April to 30
                    ' June, and in "string" mode it becomes yyyy/04 to yyyy/06.
                    Select Case Now.Month
                        Case 1, 2, 3
                            mes_ini = DateSerial(Year(Now), 1, 1)
                            mes_fim = DateSerial(Year(Now), 3, 31)
                        Case 4, 5, 6
                            mes_ini = DateSerial(Year(Now), 4, 1)
                            mes_fim = DateSerial(Year(Now), 6, 30)

                        Case 7, 8, 9
                            mes_ini = DateSerial(Year(Now), 7, 1)
                            mes_fim = DateSerial(Year(Now), 9, 30)

                        Case 10, 11, 12
                            mes_ini = DateSerial(Year(Now), 10, 1)
                            mes_fim = DateSerial(Year(Now), 12, 31)

                    End Select


                    If Trim(mtipodata) = "string" Then
                        Dim anomes_ini As String
                        Dim anomes_fim As String
                        Dim mes_str_ini As String = Month(mes_ini)
                        If Len(Trim(mes_str_ini)) < 2 Then
                            mes_str_ini = "0" & mes_str_ini
                        End If
                        anomes_ini = Year(mes_ini) & "/" & mes_str_ini
                        Dim mes_str_fim As String = Month(mes_fim)
                        If Len(Trim(mes_str_fim)) < 2 Then
                            mes_str_fim = "0" & mes_str_fim
                        End If
                        anomes_fim = Year(mes_fim) & "/" & mes_str_fim
                        ListBox1.Text = anomes_ini
                        ListBox2.Text = anomes_fim
                    Else
                        pick1.Value = mes_ini
                        pick2.Value = mes_fim
                        Module1.grava_log("pick1", pick1.Value, "", "")
                        ListBox1.Text = mes_ini
                        ListBox2.Text = mes_fim
                    End If
                Else
                    Dim panterior = INI.INIRead(sPath, projeto, "panterior", "", False, False)
                    If Trim(panterior) = "True" Then
                        ' AddMonths(-1) carries over into the year, so a run in January gives 1 to
                        ' 31 December of the previous year.
                        Dim mes_ini As Date = DateSerial(Year(Now.AddMonths(-1)), Month(Now.AddMonths(-1)), 1)
                        Dim mes_fim = DateAdd("m", 1, DateSerial(Year(Now.AddMonths(-1)), Month(Now.AddMonths(-1)), 1))
                        mes_fim = DateAdd("d", -1, mes_fim)
                        If Trim(mtipodata) = "string" Then
                            Dim anomes_ini As String
                            Dim anomes_fim As String
                            Dim mes_str_ini As String = Month(mes_ini)
                            If Len(Trim(mes_str_ini)) < 2 Then
                                mes_str_ini = "0" & mes_str_ini
                            End If
                            anomes_ini = Year(mes_ini) & "/" & mes_str_ini
                            Dim mes_str_fim As String = Month(mes_fim)
                            If Len(Trim(mes_str_fim)) < 2 Then
                                mes_str_fim = "0" & mes_str_fim
                            End If
                            anomes_fim = Year(mes_fim) & "/" & mes_str_fim
                            ListBox1.Text = anomes_ini
                            ListBox2.Text = anomes_fim
                        Else
                            pick1.Value = mes_ini
                            pick2.Value = mes_fim
                            Module1.grava_log("pick1", pick1.Value, "", "")
                            ListBox1.Text = mes_ini
                            ListBox2.Text = mes_fim
                        End If
                    Else
                        Dim satual = INI.INIRead(sPath, projeto, "satual", "", False, False)
                        If Trim(satual) = "True" Then
                            ' Weekday counts Sunday as 1 by default. On a Wednesday (4),
                            ' dia_semana is 3, so the start is three days back on Sunday. mdias is
                            ' then 3, so the end is the next Saturday. Both ends keep the current
                            ' time of day because they come from Now.
                            Dim dia_semana = Weekday(Now) - 1
                            Dim dia_ini As Date = DateAdd("d", dia_semana * -1, Now)

                            Dim mdias = 7 - (dia_semana + 1)
                            Dim dia_fim = DateAdd("m", 1, DateSerial(Year(Now), Month(Now), 1))
                            dia_fim = DateAdd("d", mdias, Now)
                            ' A week that crosses a month boundary gives different start and end
                            ' labels in "string" mode, for example "2024/03" and "2024/04".
                            If Trim(mtipodata) = "string" Then
                                Dim anomes_ini As String
                                Dim anomes_fim As String
                                Dim mes_str_ini As String = Month(dia_ini)
                                If Len(Trim(mes_str_ini)) < 2 Then
                                    mes_str_ini = "0" & mes_str_ini
                                End If
                                anomes_ini = Year(dia_ini) & "/" & mes_str_ini
                                Dim mes_str_fim As String = Month(dia_fim)
                                If Len(Trim(mes_str_fim)) < 2 Then
                                    mes_str_fim = "0" & mes_str_fim
                                End If
                                anomes_fim = Year(dia_fim) & "/" & mes_str_fim
                                ListBox1.Text = anomes_ini
                                ListBox2.Text = anomes_fim
                            Else
                                pick1.Value = dia_ini
                                pick2.Value = dia_fim
                                Module1.grava_log("pick1", pick1.Value, "", "")
                                ListBox1.Text = dia_ini
                                ListBox2.Text = dia_fim
                            End If
                        Else
                            Dim aatual = INI.INIRead(sPath, projeto, "aatual", "", False, False)
                            If Trim(aatual) = "True" Then
                                ' Whole current year, 1 January to 31 December. In "string" mode
                                ' this gives yyyy/01 to yyyy/12.
                                Dim ano_ini As Date = DateSerial(Year(Now), 1, 1)
                                Dim ano_fim As Date = DateSerial(Year(Now), 12, 31)
                                If Trim(mtipodata) = "string" Then
                                    Dim anomes_ini As String
                                    Dim anomes_fim As String
                                    Dim mes_str_ini As String = Month(ano_ini)
                                    If Len(Trim(mes_str_ini)) < 2 Then
                                        mes_str_ini = "0" & mes_str_ini
                                    End If
                                    anomes_ini = Year(ano_ini) & "/" & mes_str_ini
                                    Dim mes_str_fim As String = Month(ano_fim)
                                    If Len(Trim(mes_str_fim)) < 2 Then
                                        mes_str_fim = "0" & mes_str_fim
                                    End If
                                    anomes_fim = Year(ano_fim) & "/" & mes_str_fim
                                    ListBox1.Text = anomes_ini
                                    ListBox2.Text = anomes_fim
                                Else
                                    pick1.Value = ano_ini
                                    pick2.Value = ano_fim
                                    Module1.grava_log("pick1", pick1.Value, "", "")
                                    ListBox1.Text = ano_ini
                                    ListBox2.Text = ano_fim
                                End If
                            Else
                                ' "datual" sets both ends to the current moment, but only for date
                                ' formats. In "string" mode nothing changes.
                                If INI.INIRead(sPath, projeto, "datual", "", False, False) = "True" Then
                                    If Trim(mtipodata) <> "string" Then
                                        pick1.Value = Now
                                        pick2.Value = Now
                                        ListBox1.Text = pick1.Value
                                        ListBox2.Text = pick2.Value
                                    End If
                                Else
                                    ' Fallback to the datadefault range from the command line. If
                                    ' CDate cannot parse a value, the pickers keep their values
                                    ' from that point on and no message is shown.
                                    If Trim(form1.xanomes1) <> "" Then
                                        ListBox1.Text = form1.xanomes1
                                        ListBox2.Text = form1.xanomes2
                                        Try
                                            pick1.Value = CDate(ListBox1.Text)
                                            pick2.Value = CDate(ListBox2.Text)
                                        Catch ex As Exception
                                        End Try

                                    Else
                                        ' With no default range and no entries at all, the whole
                                        ' period filter is hidden, including ComboBox1.
                                        If ListBox1.Items.Count = 0 Then
                                            ListBox1.Visible = False
                                            Label1.Visible = False

                                            ListBox2.Visible = False
                                            Label2.Visible = False
                                            ComboBox1.Visible = False
                                        End If
                                    End If
                                End If

                            End If
                        End If

                    End If

                End If

            End If
            ' Picker limits apply only to real-date formats. Integer and string entries are never
            ' parsed here.
            If Trim(mtipodata) = "integer" Or Trim(mtipodata) = "string" Then
                ' não faz nada
            Else
                Module1.grava_log("datelimite", INI.INIRead(sPath, projeto, "datelimite", "", False, False), "", "")
                ' Unless "datelimite" or "embranco" is "True", pick1 is bounded by the list's
                ' range in either sort order: the earlier of the first and last entry becomes
                ' MinDate and the other MaxDate. For example, entries from 10/05 down to 01/05
                ' give min 01/05 and max 10/05. The maximum is read from ListBox2's entries.
                If INI.INIRead(sPath, projeto, "datelimite", "", False, False) <> "True" And Trim(INI.INIRead(sPath, projeto, "embranco", "", False, False)) <> "True" Then
                    If ListBox1.Items.Count > 0 Then
                        If CDate(ListBox1.Items(0).ToString) < CDate(ListBox1.Items(ListBox1.Items.Count - 1).ToString) Then
                            pick1.MinDate = ListBox1.Items(0).ToString
                            pick1.MaxDate = ListBox2.Items(ListBox2.Items.Count - 1).ToString
                        Else
                            pick1.MinDate = ListBox1.Items(ListBox1.Items.Count - 1).ToString
                            pick1.MaxDate = ListBox2.Items(0).ToString
                        End If
                    End If
                Else
                    ' The lower limit of both pickers is reset to the smallest value
                    ' DateTimePicker allows. The upper limits stay as they are.
                    pick1.MinDate = DateTimePicker.MinimumDateTime
                    pick2.MinDate = DateTimePicker.MinimumDateTime

                End If
            End If
            ' Explicit dates are taken only when there are at least three segments, the command
            ' line contains neither "probi" nor "datadefault", and segment 2 holds none of the
            ' listed words. These are case-insensitive substring checks, so a segment such as
            ' "password" is excluded through "pass".
            If UBound(probi) >= 2 And InStr(LCase(Command()), "probi") = 0 And Command() <> "" Then
                If Trim(probi(2)) <> "" And InStr(LCase(probi(2)), "tfiltro1") = 0 And InStr(LCase(probi(2)), "conexao") = 0 And
                    InStr(LCase(probi(2)), "args") = 0 And InStr(LCase(Command()), "datadefault") = 0 And
                    InStr(LCase(probi(2)), "pass1") = 0 And InStr(LCase(probi(2)), "tv=") = 0 And InStr(LCase(probi(2)), "pass") = 0 And
                    InStr(LCase(probi(2)), "login") = 0 And InStr(LCase(probi(2)), "criacubo") = 0 And InStr(LCase(probi(2)), "enviaemail") = 0 And
                    InStr(LCase(probi(2)), "alerta:") = 0 Then
                    'rotina para atulaizar filtro por comand
                    If probi(2) = "dt_inicio" Then
                        ListBox1.Text = Trim(form1.repq("#dt_inicio#"))
                    Else
                        Dim dataini = Trim(Replace(probi(2), ".", "/"))
                        If IsDate(dataini) Then
                            ListBox1.Text = dataini
                        End If
                    End If

                    ' Segment 3, when present, sets the end the same way, with "dt_fim" as its
                    ' keyword.
                    If UBound(probi) > 2 Then
                        If probi(3) = "dt_fim" Then
                            ListBox2.Text = Trim(form1.repq("#dt_fim#"))
                        Else
                            Dim datafim = Trim(Replace(probi(3), ".", "/"))
                            If IsDate(datafim) Then
                                ListBox2.Text = datafim
                            End If
                        End If
                    End If
                    ' If the end fails to convert, the start has already been updated, so the
                    ' pickers can end up only partly changed with no message shown.
                    Try
                        pick1.Value = CDate(ListBox1.Text)
                        pick2.Value = CDate(ListBox2.Text)
                        Module1.grava_log("pick1-carrega", pick1.Value, "", "")
                    Catch ex As Exception
                    End Try
                End If
            End If
            ' monta_pick runs after all values are settled, and the "embranco" check then reads
            ' pick1's visibility as it stands after that call.
            monta_pick()
            If Trim(INI.INIRead(sPath, projeto, "embranco", "", False, False)) = "True" Then
                If pick1.Visible = False Then
                    ListBox1.Text = ""
                    ListBox2.Text = ""
                End If
            End If


            ' With "hora" set, h1 and h2 always show. h3 and h4 show only when a second date is in
            ' use; otherwise Label2 is hidden.
            If INI.INIRead(sPath, projeto, "hora", "", False, False) = "True" Then
                h1.Visible = True
                h2.Visible = True
                If INI.INIRead(sPath, projeto, "date2", "True", False, False) = "True" Then
                    h3.Visible = True
                    h4.Visible = True
                Else
                    Label2.Visible = False
                End If

                ' The "qhora" query fills both hour lists from the first column of each row. It
                ' uses Module1.oconexao with empty arguments instead of the "conexao_filtros"
                ' connection used above, and handles failures the same way, including stopping the
                ' application outside "desenv" mode.
                Dim qhoras = INI.INIRead(sPath, projeto, "qhora", "", False, False)
                If Trim(qhoras) <> "" Then

                    Dim evalor As String
                    Dim oconexao = Module1.oconexao("", "", "", "")
                    Dim ocommand = Module1.ocommand(qhoras, oconexao, "", "", "", "")
                    ocommand.CommandTimeout = 5000
                    Dim odatareader
                    Try
                        oconexao.open()
                        odatareader = Module1.odatareader(ocommand, "")
                        ocommand.CommandTimeout = 5000
                        evalor = ""
                        While odatareader.read
                            evalor = IIf(IsDBNull(odatareader(0).tostring()), "", odatareader(0).tostring())
                            h2.Items.Add(evalor)
                            h4.Items.Add(evalor)
                        End While
                    Catch erro As Exception
                        If Module1.modo = "desenv" Then
                            MessageBox.Show(Form.ActiveForm, Module1.acha_idioma("Ocorreu um erro ao carregar os filtros adicionais.", Nothing, 0), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            If form4_projeton.Visible = False Then
                                form4_projeton.ShowDialog()
                            End If
                        Else
                            MessageBox.Show(Form.ActiveForm, Module1.acha_idioma("Problema com a conexão de dados, por favor contate o administrador do sistema.", Nothing, 0), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End
                        End If
                    End Try
                    oconexao.close()
                    Module1.grava_log_inicial(Module1.acha_idioma("Query inicial: ", Nothing, 0), qhoras, Now, "")
                    If h2.Items.Count > 0 Then
                        h2.SelectedIndex = 0
                        h4.SelectedIndex = 0
                    End If
                End If
                ' The configured start and end hours are applied after the query's default
                ' first-row selection, so they take precedence over it.
                Dim ihoras = INI.INIRead(sPath, projeto, "ihora", "", False, False)
                If Trim(ihoras) <> "" Then
                    h2.Text = ihoras
                End If
                Dim fhoras = INI.INIRead(sPath, projeto, "fhora", "", False, False)
                If Trim(fhoras) <> "" Then
                    h4.Text = fhoras
                End If

            End If


            If ndias = "" And pquery_combo = "" Then
                pick1.Visible = False
                pick2.Visible = False
                ListBox1.Visible = False
                ListBox2.Visible = False
                Label1.Visible = False
                Label2.Visible = False
                form1.ToolStripMenuItem22.Visible = False
            Else
                monta_status()
            End If
            Module1.grava_log_inicial(Module1.acha_idioma(Module1.acha_idioma("fim carrega periodo", Nothing, 0), Nothing, 0), "", Now, "")

        Catch ex As Exception
            ' Any other error in the method is shown with the "Erro periodo" prefix, and the
            ' method then returns without the closing log entry.
            MessageBox.Show(Form.ActiveForm, Module1.acha_idioma("Erro periodo: ", Nothing, 0) & ex.Message)
        End Try
    End Sub
End Class
