' Loads the start and end period choices of a filter form from project INI settings, the process
' command line and optional database queries. carrega_periodo first fills a date list, either from
' the query_combo query or by counting days from pdias and ndias, and then picks a default period.
' The default comes from a month, week or year flag, from form1.xanomes1/xanomes2, or from dates
' given on the command line. It then limits the pickers to the list's range and, when hours are
' enabled, loads the hour combos from a second query. The list must be filled before the defaults
' and limits run, because both read its items.
Imports System.Data.OleDb
Imports QuaviNo.Module1
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient
Imports QuaviNo.INI

Partial Public Class Form_tfiltro
    Inherits Form

    ''' <summary>
    ''' Runs as one sequence: fill the date lists, apply a default period, set picker limits, take
    ''' command-line dates, call monta_pick, then load hours and call monta_status. The outer Try
    ''' shows any unhandled error with an "Erro periodo" prefix and skips the rest of the steps.
    ''' </summary>
    Sub carrega_periodo()
        Try
            form1.grava_log_inicial(acha_idioma("carrega periodo"), "", Now())

            ' date2 defaults to "True" when the key is missing. The tab key uses the selected
            ' index plus one, so the first tab reads tabpages1_pinicial and tabpages1_pfinal. The
            ' second list is shown only when neither flag is "True".
            If INIRead(form1.sPath, projeto, "date2", "True") = "True" Then
                If Trim(INIRead(form1.sPath, projeto, "tabpages" & Trim(Trim(form1.TabControl1.SelectedTabPageIndex + 1)) & "_pinicial", "")) <> "True" And Trim(INIRead(form1.sPath, projeto, "tabpages" & Trim(Trim(form1.TabControl1.SelectedTabPageIndex + 1)) & "_pfinal", "")) <> "True" Then
                    ListBox2.Visible = True
                    Label1.Text = acha_idioma("Data:")
                    Label2.Visible = True
                End If
            Else
                ListBox2.Visible = False
                Label2.Visible = False
                Label2.Visible = False
            End If

            ' Splitting the raw command line on "/" leaves any text before the first slash in
            ' strArr(0). Because of that, the arguments read here start at index 2.
            Dim strArr() As String = Split(Command(), "/")
            Dim q As String
            q = INIRead(form1.sPath, projeto, "query_combo", "")
            If UBound(strArr) >= 2 Then
                'Ajustes 09/07/2010 - Busca registro default quando zero para evitar erro
                'Ajustes 09/07/2010 - Busca somente nas primeiras posições do array
                Dim local_default As Integer = 0
                ' Only indexes 2 to 5 are searched, and the last match wins. If the marker appears
                ' only outside that range, local_default stays 0 and strArr(0) is parsed instead.
                If InStr(LCase(Command()), "datadefault") > 0 Then
                    If UBound(strArr) >= 2 Then
                        If InStr(LCase(strArr(2)), "datadefault") > 0 Then
                            local_default = 2
                        End If
                    End If
                    If UBound(strArr) >= 3 Then
                        If InStr(LCase(strArr(3)), "datadefault") > 0 Then
                            local_default = 3
                        End If
                    End If
                    If UBound(strArr) >= 4 Then
                        If InStr(LCase(strArr(4)), "datadefault") > 0 Then
                            local_default = 4
                        End If
                    End If
                    If UBound(strArr) >= 5 Then
                        If InStr(LCase(strArr(5)), "datadefault") > 0 Then
                            local_default = 5
                        End If
                    End If

                    ' Mid from position 13 drops the first twelve characters, which is the marker
                    ' plus one separator. That assumes the element starts with them. For example,
                    ' "datadefault=now-7,now" becomes the parts "now-7" and "now".
                    Dim strArr_default() As String = Split(Mid(strArr(local_default), 13), ",")
                    If UBound(strArr_default) >= 0 Then
                        ' Any part containing "now" is read as a day offset from today. Mid from
                        ' position 4 leaves "-7", Val turns it into -7, and the result is the
                        ' short date seven days ago. A bare "now" gives Val("") = 0, so it means
                        ' today. Parts without "now" are stored as written.
                        If InStr(strArr_default(0), "now") > 0 Then
                            form1.xanomes1 = FormatDateTime(Now.AddDays(Val(Mid(strArr_default(0), 4))), DateFormat.ShortDate)
                        Else
                            form1.xanomes1 = strArr_default(0)
                        End If
                    End If
                    If UBound(strArr_default) >= 1 Then
                        If InStr(strArr_default(1), "now") > 0 Then
                            form1.xanomes2 = FormatDateTime(Now.AddDays(Val(Mid(strArr_default(1), 4))), DateFormat.ShortDate)
                        Else
                            form1.xanomes2 = strArr_default(1)
                        End If
                    End If
                End If
            End If

            Dim Continua As Boolean = False
            ' The value is lowercased once here. "integer" and "string" switch to special formats,
            ' and every other value treats items as real dates.
            Dim formato_date As String = LCase(INIRead(form1.sPath, projeto, "formatdate", ""))

            'caso não possua query é inicializado comboBox personalizado.
            If Continua = False Then
                If Trim(q) <> "" Then
                    Dim qconexao As String = INIRead(form1.sPath, projeto, "conexao_filtros", "")
                    Dim stipo_stringodbc As String = ""
                    Dim sstringodbc As String = ""
                    Dim oconexao_filtro

                    ' An empty name or "Conexão do Projeto" uses the project's own connection
                    ' string. Any other name is read as an INI section that holds its own
                    ' connection type and string.
                    If Trim(qconexao) <> "" And Trim(qconexao) <> "Conexão do Projeto" Then
                        stipo_stringodbc = INIRead(form1.sPath, qconexao, "tipo_stringODBC", "")
                        sstringodbc = INIRead(form1.sPath, qconexao, "nome_stringODBC", "")
                    Else
                        sstringodbc = form1.connstring()
                    End If

                    ' Replaces the literal "path" in the connection string with the project
                    ' folder, so settings can point at files relative to the project.
                    sstringodbc = Replace(sstringodbc, "path", form1.pastaprojeto)

                    'ajuste para conectar com o qconexao
                    oconexao_filtro = form1.oconexao(sstringodbc, stipo_stringodbc)
                    Dim ocommandf = form1.ocommand(q, oconexao_filtro)
                    ocommandf.CommandTimeout = 5000

                    Try
                        oconexao_filtro.Open()

                        Dim odatareaderf = form1.odatareader(ocommandf)
                        ocommandf.CommandTimeout = 5000
                        Dim S As String = ""
                        Dim data_item As String
                        ' Cleared before reading so a second call does not add the query rows
                        ' again.
                        ListBox1.Items.Clear()
                        While odatareaderf.Read
                            ' Each row is converted inside its own Try. A row that fails shows its
                            ' error and Continue While skips the Add, so the other rows still
                            ' load.
                            Try
                                S = IIf(IsDBNull(odatareaderf(0).ToString), "", odatareaderf(0).ToString)
                                Dim Sf As String

                                ' Integer dates get one leading zero when shorter than eight
                                ' digits, then are cut into 2, 2 and 4 characters. For example,
                                ' 9072010 becomes "09072010" and then "09/07/2010".
                                If Trim(formato_date) = "integer" Then
                                    Sf = ""
                                    If Len(S.ToString) < 8 Then
                                        Sf = "0"
                                    Else
                                        Sf = ""
                                    End If
                                    Sf = Sf & S
                                    data_item = Mid(Sf, 1, 2) & "/" & Mid(Sf, 3, 2) & "/" & Mid(Sf, 5, 4)
                                ElseIf Trim(formato_date) = "string" Then
                                    data_item = S
                                ElseIf S <> "" Then
                                    ' Other formats parse the value with CDate and show it as a
                                    ' culture-dependent short date. An empty value adds an empty
                                    ' item.
                                    data_item = FormatDateTime(CDate(S), DateFormat.ShortDate)
                                Else
                                    data_item = ""
                                End If
                            Catch ex As Exception
                                MessageBox.Show(ActiveForm, ex.Message)
                                Continue While
                            End Try
                            ListBox1.Items.Add(data_item)
                        End While
                    Catch ex As Exception
                        ' In desenv mode the error is shown and the project form opens as a
                        ' dialog, after which loading goes on. In any other mode the message is
                        ' shown and End stops the whole application at once.
                        If modo = "desenv" Then
                            MessageBox.Show(ActiveForm, acha_idioma("Ocorreu um erro ao carregar os filtros adicionais."), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            If Not form4_projeto.Visible Then
                                form4_projeto.ShowDialog()
                            End If
                        Else
                            MessageBox.Show(ActiveForm, acha_idioma("Problema com a conexão de dados, por favor contate o administrador do sistema."), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End
                        End If
                    End Try


                    ' Reached after a handled failure in desenv mode as well, so the connection is
                    ' closed even when the read failed.
                    oconexao_filtro.Close()
                    form1.grava_log_inicial(acha_idioma("Query inicial: "), q, Now())

                    ' Binding ListBox2 to ListBox1's item collection makes both lists offer the
                    ' same dates without copying them.
                    ListBox2.DataSource = ListBox1.Items

                    ' The first item is selected only when no default start date was set from the
                    ' command line. This keeps the selection from replacing that default.
                    If ListBox2.Items.Count > 0 Then
                        If form1.xanomes1 = "" Then   ' Função utilizada para definir data padrão.
                            ListBox2.SelectedIndex = 0
                            ListBox1.SelectedIndex = 0
                        End If
                    End If
                Else
                    ' DataSource is cleared first because a WinForms ListBox does not let Items be
                    ' changed while a data source is bound. Here both lists are filled by hand
                    ' with the same values.
                    ListBox1.DataSource = Nothing
                    ListBox2.DataSource = Nothing
                    ListBox1.Items.Clear()
                    ListBox2.Items.Clear()

                    Dim pdias As String = INIRead(form1.sPath, projeto, "pdias", "")
                    ' pdias counts forward from now and lists dates while they are still in the
                    ' future. For example, pdias=3 adds three, two and one days ahead. Zero or a
                    ' negative value adds nothing.
                    If Trim(pdias) <> "" Then
                        Dim datai = DateAdd("d", Val(pdias), Now)
                        While datai > Now()
                            ' The string format writes year/month with a two-digit month and steps
                            ' back a whole month each pass. The loop bound still stays in days.
                            If Trim(formato_date) = "string" Then
                                Dim mes_f As String
                                Dim datai_f As String
                                mes_f = Month(datai)
                                If Len(Trim(mes_f)) < 2 Then mes_f = "0" & mes_f
                                datai_f = Year(datai) & "/" & mes_f
                                ListBox1.Items.Add(datai_f)
                                ListBox2.Items.Add(datai_f)
                                datai = DateAdd("m", -1, datai)
                            Else
                                'Adaptações realizadas para funcionar o idioma English USA
                                ListBox1.Items.Add(FormatDateTime(datai, DateFormat.ShortDate))
                                ListBox2.Items.Add(FormatDateTime(datai, DateFormat.ShortDate))
                                datai = DateAdd("d", -1, datai)
                            End If
                        End While
                        If ListBox2.Items.Count > 0 Then
                            ListBox2.SelectedIndex = 0
                            ListBox1.SelectedIndex = 0
                        End If
                    End If

                    Dim ndias As String = INIRead(form1.sPath, projeto, "ndias", "")
                    ' ndias counts back from today and keeps dates later than ndias days ago. For
                    ' example, ndias=3 adds today, yesterday and the day before. These items are
                    ' added after any pdias items, so the lists run from the future down to the
                    ' past.
                    If Trim(ndias) <> "" Then
                        Dim datai = Now
                        While datai > DateAdd("d", Val(ndias) * -1, Now)
                            If Trim(formato_date) = "string" Then
                                Dim mes_f As String
                                Dim datai_f As String
                                mes_f = Month(datai)
                                If Len(Trim(mes_f)) < 2 Then mes_f = "0" & mes_f
                                datai_f = Year(datai) & "/" & mes_f
                                ListBox1.Items.Add(datai_f)
                                ListBox2.Items.Add(datai_f)
                                datai = DateAdd("m", -1, datai)
                            Else
                                'Adaptações realizadas para funcionar o idioma English USA
                                ListBox1.Items.Add(FormatDateTime(datai, DateFormat.ShortDate))
                                ListBox2.Items.Add(FormatDateTime(datai, DateFormat.ShortDate))
                                datai = DateAdd("d", -1, datai)
                            End If
                        End While

                        If ListBox2.Items.Count > 0 Then
                            ListBox2.SelectedIndex = 0
                            ListBox1.SelectedIndex = 0
                        End If
                    End If
                    ' In date format the list texts start from the pickers' current values. Any
                    ' period flag below can then replace them.
                    If Trim(formato_date) <> "string" Then
                        ListBox1.Text = pick1.Value.ToShortDateString
                        ListBox2.Text = pick2.Value.ToShortDateString
                    End If
                End If
            End If

            ' Period flags are tested in a fixed priority order: patual, panterior, satual,
            ' aatual, then the stored xanomes values. Only the first one set to "True" applies.
            ' Date formats set both pickers and list texts, while the string format sets only the
            ' year/month texts.
            Dim patual As String = INIRead(form1.sPath, projeto, "patual", "")
            If Trim(patual) = "True" Then
                ' The start is the first day of the current month. The end is
                ' the first day of next month minus one day, so June gives 01/06 to 30/06.
                Dim dataic As Date = DateSerial(Year(Now()), Month(Now()), 1)
                Dim datafc As Date = DateAdd("m", 1, DateSerial(Year(Now), Month(Now()), 1))
                datafc = DateAdd("d", -1, datafc)

                ' The string format reduces both ends to year/month. For the current month, both
                ' texts are the same month.
                If Trim(formato_date) = "string" Then
                    Dim meses As String = Month(dataic)
                    If Len(Trim(meses)) < 2 Then meses = "0" & meses

                    Dim mese As String = Month(datafc)
                    If Len(Trim(mese)) < 2 Then mese = "0" & mese

                    Dim anosi As String = Year(dataic) & "/" & meses
                    Dim anosf As String = Year(datafc) & "/" & mese

                    ListBox1.Text = anosi
                    ListBox2.Text = anosf
                Else
                    pick1.Value = dataic
                    pick2.Value = datafc
                    form1.grava_log("pick1", pick1.Value)
                    ListBox1.Text = dataic
                    ListBox2.Text = datafc
                End If

            Else
                Dim panterior As String = INIRead(form1.sPath, projeto, "panterior", "")
                If Trim(panterior) = "True" Then
                    ' Uses the month before today. In January this gives 1 to 31 December of the
                    ' previous year, because AddMonths also moves the year back.
                    Dim dataic As Date = DateSerial(Year(Now().AddMonths(-1)), Month(Now().AddMonths(-1)), 1)
                    Dim datafc As Date = DateAdd("m", 1, DateSerial(Year(Now().AddMonths(-1)), Month(Now().AddMonths(-1)), 1))
                    datafc = DateAdd("d", -1, datafc)

                    If Trim(formato_date) = "string" Then
                        Dim meses As String = Month(dataic)
                        If Len(Trim(meses)) < 2 Then meses = "0" & meses

                        Dim mese As String = Month(datafc)
                        If Len(Trim(mese)) < 2 Then mese = "0" & mese

                        Dim anosi As String = Year(dataic) & "/" & meses
                        Dim anosf As String = Year(datafc) & "/" & mese

                        ListBox1.Text = anosi
                        ListBox2.Text = anosf
                    Else
                        pick1.Value = dataic
                        pick2.Value = datafc
                        form1.grava_log("pick1", pick1.Value)
                        ListBox1.Text = dataic
                        ListBox2.Text = datafc
                    End If

                Else
                    Dim satual As String = INIRead(form1.sPath, projeto, "satual", "")
                    If Trim(satual) = "True" Then
                        Dim diasi As Integer
                        Dim dias As Integer
                        Dim datai As Date
                        Dim dataf As Date

                        ' Weekday minus one is the number of days since the system's first day of
                        ' the week. With a Sunday start and a Wednesday today, diasi is 3. That
                        ' makes the start the previous Sunday, dias is 3, and the end is the
                        ' coming Saturday.
                        diasi = Weekday(Now(), FirstDayOfWeek.System) - 1
                        datai = DateAdd("d", diasi * -1, Now)
                        dias = 7 - (diasi + 1)

                        dataf = datai
                        dataf = DateAdd("m", 1, DateSerial(Year(Now()), Month(Now()), 1))
                        dataf = DateAdd("d", dias, Now)

                        If Trim(formato_date) = "string" Then
                            Dim meses As String = Month(datai)
                            If Len(Trim(meses)) < 2 Then meses = "0" & meses

                            Dim mese As String = Month(dataf)
                            If Len(Trim(mese)) < 2 Then mese = "0" & mese

                            Dim anosi As String = Year(datai) & "/" & meses
                            Dim anosf As String = Year(dataf) & "/" & mese
                            ListBox1.Text = anosi
                            ListBox2.Text = anosf
                        Else
                            pick1.Value = datai
                            pick2.Value = dataf
                            form1.grava_log("pick1", pick1.Value)
                            ListBox1.Text = datai
                            ListBox2.Text = dataf
                        End If
                    Else
                        Dim aatual As String = INIRead(form1.sPath, projeto, "aatual", "")
                        If Trim(aatual) = "True" Then
                            ' This gives 01/01 to 31/12 of the current
                            ' year.
                            Dim dataic As Date = DateSerial(Year(Now()), 1, 1)
                            Dim datafc As Date = DateSerial(Year(Now()), 12, 31)

                            If Trim(formato_date) = "string" Then
                                Dim meses As String = Month(dataic)
                                If Len(Trim(meses)) < 2 Then meses = "0" & meses

                                Dim mese As String = Month(datafc)
                                If Len(Trim(mese)) < 2 Then mese = "0" & mese

                                Dim anosi As String = Year(dataic) & "/" & meses
                                Dim anosf As String = Year(datafc) & "/" & mese
                                ListBox1.Text = anosi
                                ListBox2.Text = anosf
                            Else
                                pick1.Value = dataic
                                pick2.Value = datafc
                                form1.grava_log("pick1", pick1.Value)
                                ListBox1.Text = dataic
                                ListBox2.Text = datafc
                            End If
                        Else
                            ' Uses the start and end stored from the datadefault argument or set
                            ' elsewhere on form1. Text that CDate cannot parse leaves the pickers
                            ' as they were, because the error is ignored.
                            If Trim(form1.xanomes1) <> "" Then
                                ListBox1.Text = form1.xanomes1
                                ListBox2.Text = form1.xanomes2
                                Try
                                    pick1.Value = CDate(ListBox1.Text)
                                    pick2.Value = CDate(ListBox2.Text)
                                Catch ex As Exception

                                End Try
                            Else
                                ' Without a default and with no list items, there is nothing to
                                ' choose, so all period controls and ComboBox1 are hidden.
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

            ' Picker limits apply only to real dates, because integer and string items cannot be
            ' compared as dates.
            If Trim(formato_date) = "integer" Or Trim(formato_date) = "string" Then
            Else
                'verifica se estão dentro dos limites de datas possiveis.
                form1.grava_log("datelimite", INIRead(form1.sPath, projeto, "datelimite", ""))
                ' The first and last items are compared to find the list's order, so the earlier
                ' one becomes pick1.MinDate in either order. ListBox2 holds the same items, so its
                ' opposite end gives MaxDate. When datelimite or embranco is "True", the minimums
                ' are reset instead.
                If INIRead(form1.sPath, projeto, "datelimite", "") <> "True" And Trim(INIRead(form1.sPath, projeto, "embranco", "")) <> "True" Then
                    If ListBox1.Items.Count > 0 Then
                        If CDate(ListBox1.Items(0).ToString) < CDate(ListBox1.Items(ListBox1.Items.Count - 1).ToString) Then
                            pick1.MinDate = CDate(ListBox1.Items(0).ToString)
                            pick1.MaxDate = CDate(ListBox2.Items(ListBox2.Items.Count - 1).ToString)
                        Else
                            pick1.MinDate = CDate(ListBox1.Items(ListBox1.Items.Count - 1).ToString)
                            pick1.MaxDate = CDate(ListBox2.Items(0).ToString)
                        End If
                    End If
                Else
                    pick1.MinDate = DateTimePicker.MinimumDateTime
                    pick2.MinDate = DateTimePicker.MinimumDateTime
                End If
            End If

            ' se o primeiro item é uma data então cai na condição abaixo e entra como data padrão para a filtragem.
            If UBound(strArr) >= 2 And InStr(LCase(Command()), "probi") = 0 And Command() <> "" Then
                ' Positions 2 and 3 are taken as start and end dates only when position 2 holds
                ' none of the listed keywords and the command line has neither "probi" nor
                ' "datadefault". Dots become slashes, so dd.mm.yyyy is read as dd/mm/yyyy. The
                ' tokens dt_inicio and dt_fim take their text from form1.repq, and a value that is
                ' not a date is ignored.
                If Trim(strArr(2)) <> "" _
                And (InStr(LCase(strArr(2)), "tfiltro1")) = 0 _
                And (InStr(LCase(strArr(2)), "conexao")) = 0 _
                And (InStr(LCase(strArr(2)), "args")) = 0 And InStr(LCase(Command()), "datadefault") = 0 _
                And (InStr(LCase(strArr(2)), "pass1")) = 0 _
                And (InStr(LCase(strArr(2)), "tv=")) = 0 _
                And (InStr(LCase(strArr(2)), "pass")) = 0 _
                And (InStr(LCase(strArr(2)), "login")) = 0 _
                And (InStr(LCase(strArr(2)), "criacubo")) = 0 _
                And (InStr(LCase(strArr(2)), "enviaemail")) = 0 _
                And (InStr(LCase(strArr(2)), "alerta:")) = 0 _
                Then

                    If strArr(2) = "dt_inicio" Then
                        ListBox1.Text = Trim(form1.repq("#dt_inicio#"))
                    Else
                        Dim data1 As String = Trim(Replace(strArr(2), ".", "/"))
                        If IsDate(data1) Then ListBox1.Text = data1
                    End If

                    If UBound(strArr) > 2 Then
                        If strArr(3) = "dt_fim" Then
                            ListBox2.Text = Trim(form1.repq("#dt_fim#"))
                        Else
                            Dim data2 As String = Trim(Replace(strArr(3), ".", "/"))
                            If IsDate(data2) Then ListBox2.Text = data2
                        End If
                    End If

                    ' If either text is not a date, the error is ignored. pick1 may then already
                    ' be changed while pick2 keeps its old value.
                    Try
                        pick1.Value = CDate(ListBox1.Text)
                        pick2.Value = CDate(ListBox2.Text)
                        form1.grava_log("pick1-carrega", pick1.Value)
                    Catch ex As Exception
                    End Try
                End If
            End If

            ' Runs after all default texts and picker values are in place, so it sees the final
            ' period.
            monta_pick()

            ' When embranco is "True" and pick1 is hidden, the list texts are cleared so the
            ' filter starts with no period.
            If Trim(INIRead(form1.sPath, projeto, "embranco", "")) = "True" Then
                If pick1.Visible = False Then
                    ListBox1.Text = ""
                    ListBox2.Text = ""
                End If
            End If

            '###################################
            'alteração realizada para tratar os filtros de hora.
            '21/11/2018
            '###################################
            'consulta o ini se vai ter filtro por hora e monta o combo com hoas
            If INIRead(form1.sPath, projeto, "hora", "") = "True" Then
                ' h1 and h2 appear whenever hours are enabled. h3 and h4 appear only when date2 is
                ' enabled, which is its default when the key is missing.
                h1.Visible = True
                h2.Visible = True
                If INIRead(form1.sPath, projeto, "date2", "True") = "True" Then
                    h3.Visible = True
                    h4.Visible = True
                Else
                    Label2.Visible = False
                End If

                'carrega o combo com os horarios da qhora consultada
                Dim qhora As String = INIRead(form1.sPath, projeto, "qhora", "")
                ' The hour query always runs on the project connection, unlike the date query,
                ' which may use the conexao_filtros connection. The first column of each row is
                ' added to both h2 and h4.
                If Trim(qhora) <> "" Then
                    Dim ocommandh
                    Dim oconexao_h = form1.oconexao()
                    ocommandh = form1.ocommand(qhora, oconexao_h)
                    ocommandh.CommandTimeout = 5000

                    Try
                        oconexao_h.Open()
                        Dim odatareaderh = form1.odatareader(ocommandh)
                        ocommandh.CommandTimeout = 5000
                        Dim hora As String = ""
                        While odatareaderh.Read
                            hora = IIf(IsDBNull(odatareaderh(0).ToString), "", odatareaderh(0).ToString)
                            'Combo da hora inicial
                            h2.Items.Add(hora)
                            'Combo da hora final
                            h4.Items.Add(hora)
                        End While
                    Catch ex As Exception
                        If modo = "desenv" Then
                            MessageBox.Show(ActiveForm, acha_idioma("Ocorreu um erro ao carregar os filtros adicionais."), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            If Not form4_projeto.Visible Then
                                form4_projeto.ShowDialog()
                            End If
                        Else
                            MessageBox.Show(ActiveForm, acha_idioma("Problema com a conexão de dados, por favor contate o administrador do sistema."), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End
                        End If
                    End Try

                    oconexao_h.Close()
                    form1.grava_log_inicial(acha_idioma("Query inicial: "), qhora, Now())
                    'Adiciona o primeiro dado da lista como padrão.
                    If h2.Items.Count > 0 Then
                        ' Selects the first hour in both combos. A set ihora or fhora value below
                        ' then replaces that text.
                        h2.SelectedIndex = 0
                        h4.SelectedIndex = 0
                    End If

                End If

                'ajuste para definir hora inicial padrão
                Dim ihora As String = INIRead(form1.sPath, projeto, "ihora", "")
                If Trim(ihora) <> "" Then
                    h2.Text = ihora
                End If

                'ajuste para definir hora Final padrão
                Dim fhora As String = INIRead(form1.sPath, projeto, "fhora", "")
                If Trim(fhora) <> "" Then
                    h4.Text = fhora
                End If
            End If

            ' Runs last so it sees the final state of both the date controls and the hour
            ' controls.
            monta_status()

            form1.grava_log_inicial(acha_idioma(acha_idioma("fim carrega periodo")), "", Now())
        Catch ex As Exception
            ' Catches any error not handled above, including a CDate failure while setting picker
            ' limits. The error message is shown with a translated prefix.
            MessageBox.Show(ActiveForm, acha_idioma("Erro periodo: ") & ex.Message)
        End Try
    End Sub

End Class
