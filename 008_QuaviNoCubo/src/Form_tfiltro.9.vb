' Fills the filter form's start and end period choices (ListBox1 with pick1, ListBox2 with pick2)
' from project settings read through INI.INIRead, from the program's command line and, when
' configured, from a database query. carrega_periodo first sets which date controls are visible.
' It then stores defaults from a "datadefault" command-line argument in form1.xanomes1 and
' form1.xanomes2. Next it fills the lists either from the query_combo query or from generated day
' or month ranges, applies a current-month, current-week or current-year preset or those defaults,
' and limits the start picker to the listed span. Later command-line positions can still override
' the dates, hour lists are loaded when enabled, and monta_pick and monta_status run once the
' texts hold their final values. A failure while opening or reading either query ends the
' application after showing the project dialog.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.IO
Imports System.Drawing.Printing
Imports System.Data.OleDb

Partial Public Class Form_tfiltro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Everything runs inside one Try, so an exception that is not handled inside is shown with the
    ''' translated "Erro periodo: " prefix, and every step after the failing one is skipped.
    ''' </summary>
    Sub carrega_periodo()
        Dim data As String
        Try
            form1.grava_log_inicial(acha_idioma("carrega periodo", Nothing, 0), "", CStr(Now), "")

            ' The second list and its label are shown only when date2 is "True" and the current
            ' tab has neither its _pinicial nor its _pfinal key set to "True". The tab number is
            ' SelectedTabPageIndex + 1, so the first tab reads tabpages1_pinicial and
            ' tabpages1_pfinal. When date2 is "True" but one of those keys is set, visibility is
            ' left as it was.
            If INI.INIRead(spath, projeto, "date2", "True", False, False) = "True" Then
                If Trim(INI.INIRead(spath, projeto, "tabpages" & Trim(Trim(CStr(form1.TabControl1.SelectedTabPageIndex + 1))) & "_pinicial", "", False, False)) <> "True" And Trim(INI.INIRead(spath, projeto, "tabpages" & Trim(Trim(CStr(form1.TabControl1.SelectedTabPageIndex + 1))) & "_pfinal", "", False, False)) <> "True" Then
                    ListBox2.Visible = True
                    Label1.Text = acha_idioma("Data:", Nothing, 0)
                    Label2.Visible = True
                End If
            Else
                ListBox2.Visible = False
                Label2.Visible = False
            End If

            Dim parametros
            ' The command line is split on "/". Date arguments are only looked for from position 2
            ' on, so with fewer than three parts none of the command-line handling below runs.
            parametros = Split(commandline, "/")
            Dim query As String
            query = INI.INIRead(spath, projeto, "query_combo", "", False, False)
            If UBound(parametros) >= 2 Then
                Dim pos As Integer
                pos = 0
                ' When several positions from 2 to 5 contain "datadefault", the highest one wins
                ' because each later test overwrites pos. If the word appears only at position 0
                ' or 1, pos stays 0 and position 0 is parsed.
                If InStr(LCase(commandline), "datadefault") > 0 Then
                    If UBound(parametros) >= 2 Then
                        If InStr(LCase(parametros(2)), "datadefault") > 0 Then
                            pos = 2
                        End If
                    End If
                    If UBound(parametros) >= 3 Then
                        If InStr(LCase(parametros(3)), "datadefault") > 0 Then
                            pos = 3
                        End If
                    End If
                    If UBound(parametros) >= 4 Then
                        If InStr(LCase(parametros(4)), "datadefault") > 0 Then
                            pos = 4
                        End If
                    End If
                    If UBound(parametros) >= 5 Then
                        If InStr(LCase(parametros(5)), "datadefault") > 0 Then
                            pos = 5
                        End If
                    End If
                    Dim argumentos() As String
                    ' The first 12 characters of the argument are dropped and the rest is split on
                    ' commas. The first value becomes the default start and the second the default
                    ' end.
                    argumentos = Split(Mid(parametros(pos), 13), ",")
                    If UBound(argumentos) >= 0 Then
                        ' A value containing "now" means today plus the number that follows its
                        ' first three characters. "now-3" gives Val("-3") = -3, three days ago in
                        ' short date form, and plain "now" gives Val("") = 0, today. Any other
                        ' value is kept as written and is only parsed later, when it is assigned
                        ' to the pickers.
                        If InStr(argumentos(0), "now") > 0 Then
                            form1.xanomes1 = FormatDateTime(CDate(Now).AddDays(Val(Mid(argumentos(0), 4))), vbShortDate)
                        Else
                            form1.xanomes1 = argumentos(0)
                        End If
                    End If
                    If UBound(argumentos) >= 1 Then
                        If InStr(argumentos(1), "now") > 0 Then
                            form1.xanomes2 = FormatDateTime(CDate(Now).AddDays(Val(Mid(argumentos(1), 4))), vbShortDate)
                        Else
                            form1.xanomes2 = argumentos(1)
                        End If
                    End If
                End If
            End If

            Dim fomat_date As String
            Dim inipointfor As Integer
            inipointfor = 0
            ' fomat_date decides how values are read and shown. "integer" means digit strings
            ' sliced into slash-separated parts, and "string" means text kept as it is or
            ' generated year/month values. Anything else means real dates shown in short date
            ' form.
            fomat_date = LCase(INI.INIRead(spath, projeto, "formatdate", "", False, False))

            If inipointfor = 0 Then
                If Trim(query) <> "" Then
                    Dim conexao_filtro As String
                    Dim nome_stringODBC As String

                    Dim tipostringODBC As String
                    conexao_filtro = INI.INIRead(spath, projeto, "conexao_filtros", "", False, False)
                    tipostringODBC = ""
                    nome_stringODBC = ""
                    ' The query runs on the connection named by conexao_filtros, whose own section
                    ' supplies the ODBC string and its type. A blank name or the literal "Conexão
                    ' do Projeto" falls back to connstring() with an empty type. The token "path"
                    ' in the string is then replaced by the project folder.
                    If Trim(conexao_filtro) <> "" And Trim(conexao_filtro) <> "Conexão do Projeto" Then
                        tipostringODBC = INI.INIRead(spath, conexao_filtro, "tipo_stringODBC", "", False, False)
                        nome_stringODBC = INI.INIRead(spath, conexao_filtro, "nome_stringODBC", "", False, False)
                    Else
                        nome_stringODBC = connstring()
                    End If

                    nome_stringODBC = Replace(nome_stringODBC, "path", pastaprojeto)

                    Dim conexao As Object = oconexao(nome_stringODBC, tipostringODBC, "", "")
                    Dim ocmdgrava As Object = ocommand(query, conexao, "", "", "", "")
                    ocmdgrava.CommandTimeout = 5000
                    Try
                        conexao.Open()
                        ' Only the first column of each row is used, and each row gives one list
                        ' entry.
                        Dim objReader = odatareader(ocmdgrava, "")
                        ocmdgrava.CommandTimeout = 5000
                        Dim datavalue As String = ""
                        ListBox1.Items.Clear()
                        While objReader.Read()
                            Try
                                datavalue = IIf(IsDBNull(objReader(0).ToString), "", objReader(0).ToString)
                                ' In integer mode a value shorter than 8 characters gets one
                                ' leading zero and is then cut into characters 1-2, 3-4 and 5-8.
                                ' For example "1234567" becomes "01234567" and then "01/23/4567".
                                ' Only one zero is ever added, so shorter values shift the slices.
                                If Trim(fomat_date) = "integer" Then
                                    Dim cdatavalue As String = ""
                                    If Len(datavalue.ToString) < 8 Then
                                        cdatavalue = "0"
                                    Else
                                        cdatavalue = ""
                                    End If
                                    cdatavalue = cdatavalue & datavalue
                                    data = Mid(cdatavalue, 1, 2) + "/" + Mid(cdatavalue, 3, 2) + "/" + Mid(cdatavalue, 5, 4)
                                Else
                                    If Trim(fomat_date) = "string" Then
                                        data = datavalue
                                    Else
                                        ' Other modes parse with CDate, while an empty value stays
                                        ' empty instead of throwing.
                                        If datavalue <> "" Then
                                            data = FormatDateTime(CDate(datavalue), vbShortDate)
                                        Else
                                            data = ""
                                        End If
                                    End If
                                End If
                            Catch ex As Exception
                                MessageBox.Show(ActiveForm, ex.Message)
                                Continue While
                            End Try
                            ListBox1.Items.Add(data)
                        End While
                    Catch e As Exception
                        MessageBox.Show(ActiveForm, e.Message)
                        MessageBox.Show(ActiveForm, acha_idioma("Ocorreu um erro(1) ao acessar as informações.", Nothing, 0))
                        project.ShowDialog()
                        End
                    End Try

                    conexao.Close()
                    form1.grava_log_inicial(acha_idioma("Query inicial: ", Nothing, 0), query, CStr(Now), "")

                    ' ListBox2 is bound to ListBox1's item collection, so both lists show the same
                    ' entries.
                    ListBox2.DataSource = ListBox1.Items

                    ' The first entry is preselected only when no datadefault start was given.
                    ' Otherwise form1.xanomes1 is applied further down.
                    If ListBox2.Items.Count > 0 Then
                        If form1.xanomes1 = "" Then
                            ListBox2.SelectedIndex = 0
                            ListBox1.SelectedIndex = 0
                        End If
                    End If
                Else
                    ' Without a query, the lists are generated from pdias and ndias. Both
                    ' DataSource properties are cleared first because WinForms rejects changes to
                    ' Items on a bound ListBox.
                    ListBox1.DataSource = Nothing
                    ListBox2.DataSource = Nothing

                    ListBox1.Items.Clear()
                    ListBox2.Items.Clear()
                    Dim pdias As String
                    pdias = INI.INIRead(spath, projeto, "pdias", "", False, False)
                    If Trim(pdias) <> "" Then
                        ' pdias adds future entries, counting down from now plus pdias days while
                        ' the value is still later than now. pdias = 3 gives now+3, now+2 and
                        ' now+1, then now+0 fails the test, so three entries newest first. In
                        ' string mode the step is 30 days and each entry is a year/month with a
                        ' zero-padded month, so pdias = 60 gives entries for now+60 and now+30.
                        Dim adate = DateAdd("d", Val(pdias), Now())
                        Do While adate > Now()
                            If Trim(fomat_date) = "string" Then
                                Dim amonth = CStr(Month(adate))
                                If Len(Trim(amonth)) < 2 Then amonth = ("0" & amonth)
                                Dim aval As String = CStr(Year(adate)) & "/" & amonth
                                ListBox1.Items.Add(aval)
                                ListBox2.Items.Add(aval)
                                adate = DateAdd("d", -30, adate)
                            Else
                                ListBox1.Items.Add(FormatDateTime(CDate(adate), vbShortDate))
                                ListBox2.Items.Add(FormatDateTime(CDate(adate), vbShortDate))
                                adate = DateAdd("d", -1, adate)
                            End If
                        Loop
                        If ListBox2.Items.Count > 0 Then
                            ListBox2.SelectedIndex = 0
                            ListBox1.SelectedIndex = 0
                        End If
                    End If
                    Dim ndias As String
                    ndias = INI.INIRead(spath, projeto, "ndias", "", False, False)
                    If Trim(ndias) <> "" Then
                        ' ndias adds past entries from today backwards while the date is later
                        ' than ndias days ago. ndias = 3 gives today, yesterday and the day
                        ' before. They are appended after any pdias entries, so the lists run from
                        ' newest to oldest.
                        Dim adate = CDate(Now())
                        Do While adate > DateAdd("d", Val(ndias) * -1, Now())
                            If Trim(fomat_date) = "string" Then
                                Dim amonth = CStr(Month(adate))
                                If Len(Trim(amonth)) < 2 Then amonth = ("0" & amonth)
                                Dim aval As String = CStr(Year(adate)) & "/" & amonth
                                ListBox1.Items.Add(aval)
                                ListBox2.Items.Add(aval)
                                adate = DateAdd("d", -30, CDate(adate))
                            Else
                                ListBox1.Items.Add(FormatDateTime(CDate(adate), vbShortDate))
                                ListBox2.Items.Add(FormatDateTime(CDate(adate), vbShortDate))
                                adate = DateAdd("d", -1, CDate(adate))
                            End If
                        Loop

                        If ListBox2.Items.Count > 0 Then
                            ListBox2.SelectedIndex = 0
                            ListBox1.SelectedIndex = 0
                        End If
                    End If
                    ' For generated real dates, the list texts start from the pickers' current
                    ' values.
                    If Trim(fomat_date) <> "string" Then
                        ListBox1.Text = pick1.Value.ToShortDateString
                        ListBox2.Text = pick2.Value.ToShortDateString
                    End If
                End If
            End If

            ' The presets exclude each other and are checked in the order patual, satual, aatual.
            ' Each sets both list texts and, outside string mode, both pickers, logging the start
            ' picker.
            If Trim(INI.INIRead(spath, projeto, "patual", "", False, False)) = "True" Then
                ' The current month runs from day 1 to the first day of the next month minus one
                ' day, so a 30-day month ends on day 30. In string mode both ends come out as the
                ' same year/month, with month 3 written as "03".
                Dim pr_date As DateTime = DateSerial(Year(Now), Month(Date.Now), 1)
                Dim prox_date As DateTime = DateAdd("m", 1, DateSerial(Year(Date.Now), Month(Date.Now), 1))
                prox_date = DateAdd("d", -1, CDate(prox_date))

                If Trim(fomat_date) = "string" Then
                    Dim spr_date = CStr(Month(pr_date))
                    If Len(Trim(spr_date)) < 2 Then spr_date = ("0" & spr_date)
                    Dim data1 As String = Year(pr_date) & "/" & spr_date
                    Dim sprox_date = CStr(Month(prox_date))
                    If Len(Trim(sprox_date)) < 2 Then sprox_date = ("0" & sprox_date)
                    Dim data2 As String = Year(prox_date) & "/" & sprox_date

                    ListBox1.Text = data1
                    ListBox2.Text = data2
                Else
                    pick1.Value = pr_date
                    pick2.Value = prox_date
                    form1.grava_log("pick1", pick1.Value, "", "")
                    ListBox1.Text = CStr(pr_date)
                    ListBox2.Text = CStr(prox_date)
                End If
            Else
                If Trim(INI.INIRead(spath, projeto, "satual", "", False, False)) = "True" Then
                    ' Weekday counted from the system's first day of the week, minus one, is 0 on
                    ' that first day. The start is now minus that many days and the end is now
                    ' plus 6 minus it. On the third day (iweek = 2) the range runs 2 days back and
                    ' 4 forward, seven days in all, and both ends keep the current time of day.
                    Dim iweek As Integer = DateAndTime.Weekday(Date.Now, FirstDayOfWeek.System) - 1
                    Dim pr_dateW As DateTime = DateAdd("d", (iweek * -1), Now)
                    Dim forward_week As Integer = 7 - (iweek + 1)
                    Dim pr_dateW2 As DateTime = pr_dateW
                    Dim prox_dateW As DateTime = DateAdd("m", 1, DateSerial(Year(Date.Now), Month(Date.Now), 1))
                    prox_dateW = DateAdd("d", forward_week, Now)
                    If Trim(fomat_date) = "string" Then
                        Dim spr_date = CStr(Month(pr_dateW2))
                        If Len(Trim(spr_date)) < 2 Then spr_date = ("0" & spr_date)
                        Dim data1 As String = Year(pr_dateW2) & "/" & spr_date
                        Dim sprox_date = CStr(Month(prox_dateW))
                        If Len(Trim(sprox_date)) < 2 Then sprox_date = ("0" & sprox_date)
                        Dim data2 As String = Year(prox_dateW) & "/" & sprox_date

                        ListBox1.Text = data1
                        ListBox2.Text = data2
                    Else
                        pick1.Value = pr_dateW2
                        pick2.Value = prox_dateW
                        form1.grava_log("pick1", pick1.Value, "", "")
                        ListBox1.Text = CStr(pr_dateW2)
                        ListBox2.Text = CStr(prox_dateW)
                    End If
                Else
                    If Trim(INI.INIRead(spath, projeto, "aatual", "", False, False)) = "True" Then
                        ' The current year runs from 1 January to 31 December, which in string
                        ' mode is "yyyy/01" to "yyyy/12".
                        Dim spr_date = DateSerial(Year(Now), 1, 1)
                        Dim sprox_date = DateSerial(Year(Now), 12, 31)
                        If Trim(fomat_date) = "string" Then
                            Dim spr_date2 = CStr(Month(spr_date))
                            If Len(Trim(spr_date2)) < 2 Then spr_date2 = ("0" & spr_date2)
                            Dim data1 As String = Year(spr_date) & "/" & spr_date2
                            Dim sprox_date2 = CStr(Month(sprox_date))
                            If Len(Trim(sprox_date2)) < 2 Then sprox_date2 = ("0" & sprox_date2)
                            Dim data2 As String = Year(sprox_date) & "/" & sprox_date2

                            ListBox1.Text = data1
                            ListBox2.Text = data2
                        Else
                            pick1.Value = spr_date
                            pick2.Value = sprox_date
                            form1.grava_log("pick1", pick1.Value, "", "")
                            ListBox1.Text = CStr(spr_date)
                            ListBox2.Text = CStr(sprox_date)
                        End If
                    Else
                        ' Without a preset, the datadefault values from the command line are
                        ' applied. If a picker cannot take a value, the error is ignored and the
                        ' picker keeps its old value while the list text keeps the new one.
                        If Trim(form1.xanomes1) <> "" Then
                            ListBox1.Text = form1.xanomes1
                            ListBox2.Text = form1.xanomes2
                            Try
                                pick1.Value = ListBox1.Text
                                pick2.Value = ListBox2.Text
                            Catch ex As Exception
                            End Try
                        Else
                            ' With no defaults and no list entries, the whole date area and
                            ' ComboBox1 are hidden.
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

            ' For real dates only, when neither datelimite nor embranco is "True", the start
            ' picker is confined to the span of the listed dates. The first and last entries are
            ' compared so the range is right whether the list runs ascending or descending.
            ' Otherwise both pickers accept dates from the DateTimePicker minimum.
            If Trim(fomat_date) <> "integer" And Trim(fomat_date) <> "string" Then
                form1.grava_log("datelimite", INI.INIRead(spath, projeto, "datelimite", "", False, False), "", "")

                If INI.INIRead(spath, projeto, "datelimite", "", False, False) <> "True" And Trim(INI.INIRead(spath, projeto, "embranco", "", False, False)) <> "True" Then
                    If ListBox1.Items.Count > 0 Then
                        If CDate(ListBox1.Items.Item(0).ToString) < CDate(ListBox1.Items.Item(ListBox1.Items.Count - 1).ToString) Then
                            pick1.MinDate = ListBox1.Items.Item(0).ToString
                            pick1.MaxDate = ListBox2.Items.Item(ListBox2.Items.Count - 1).ToString
                        Else
                            pick1.MinDate = ListBox1.Items.Item(ListBox1.Items.Count - 1).ToString
                            pick1.MaxDate = ListBox2.Items.Item(0).ToString
                        End If
                    End If
                Else
                    pick1.MinDate = DateTimePicker.MinimumDateTime
                    pick2.MinDate = DateTimePicker.MinimumDateTime
                End If
            End If
            '=========================================================================================================
            'tratar force
            '=========================================================================================================


            If UBound(parametros) >= 2 And InStr(LCase(commandline), "probi") = 0 And commandline <> "" Then
                ' A plain date at command-line position 2, and optionally 3, overrides the start
                ' and end. This is skipped when the command line contains "probi" or
                ' "datadefault", or when position 2 is empty or holds one of the keywords that
                ' mark other kinds of arguments.
                Dim existef2 As Boolean = False
                If Trim(parametros(2)) <> "" Then existef2 = True
                If existef2 And InStr(LCase(parametros(2)), "tfiltro1") = 0 And InStr(LCase(parametros(2)), "conexao") = 0 And InStr(LCase(parametros(2)), "args") = 0 And InStr(LCase(commandline), "datadefault") = 0 _
                    And InStr(LCase(parametros(2)), "pass1") = 0 And InStr(LCase(parametros(2)), "tv=") = 0 And InStr(LCase(parametros(2)), "pass") = 0 And InStr(LCase(parametros(2)), "login") = 0 _
                    And InStr(LCase(parametros(2)), "criacubo") = 0 And InStr(LCase(parametros(2)), "enviaemail") = 0 And InStr(LCase(parametros(2)), "alerta:") = 0 Then
                    ' "dt_inicio" takes the start from form1.repq("#dt_inicio#"). Any other value
                    ' has its dots turned into slashes, so "dd.mm.yyyy" becomes "dd/mm/yyyy", and
                    ' it is used only if IsDate accepts it.
                    If parametros(2) = "dt_inicio" Then
                        ListBox1.Text = Trim(form1.repq("#dt_inicio#"))
                    Else
                        Dim astr As String
                        astr = Trim(Replace(parametros(2), ".", "/"))
                        If IsDate(astr) Then
                            ListBox1.Text = astr
                        End If
                    End If


                    If UBound(parametros) > 2 Then
                        ' The end is handled the same way with "dt_fim", and only when a position
                        ' 3 exists.
                        If parametros(3) = "dt_fim" Then
                            ListBox2.Text = Trim(form1.repq("#dt_fim#"))
                        Else
                            Dim astr As String
                            astr = Trim(Replace(parametros(3), ".", "/"))
                            If IsDate(astr) Then
                                ListBox2.Text = astr
                            End If
                        End If
                    End If
                    ' The pickers follow the new texts. A text they cannot take leaves them
                    ' unchanged without any message.
                    Try
                        pick1.Value = ListBox1.Text
                        pick2.Value = ListBox2.Text
                        form1.grava_log("pick1-carrega", pick1.Value, "", "")
                    Catch ex As Exception
                    End Try
                End If
            End If
            'TRATAR FORCE
            '=========================================================================================================
            '=========================================================================================================

            monta_pick()
            ' With embranco "True" and the start picker hidden after monta_pick, both list texts
            ' are blanked so no period is preselected.
            If Trim(INI.INIRead(spath, projeto, "embranco", "", False, False)) = "True" Then
                If pick1.Visible = False Then
                    ListBox1.Text = ""
                    ListBox2.Text = ""
                End If
            End If
            ' hora shows the first pair of hour controls, and the second pair too when date2 is
            ' "True".
            If INI.INIRead(spath, projeto, "hora", "", False, False) = "True" Then
                h1.Visible = True
                h2.Visible = True
                If INI.INIRead(spath, projeto, "date2", "True", False, False) = "True" Then
                    h3.Visible = True
                    h4.Visible = True
                End If


                ' The qhora query runs on the connection oconexao returns for empty arguments, and
                ' its first column fills h2 and h4 with the same values. A failure here ends the
                ' application in the same way as the date query.
                If Trim(INI.INIRead(spath, projeto, "qhora", "", False, False)) <> "" Then
                    Dim conexao As Object = oconexao("", "", "", "")
                    Dim ocmdgrava As Object = ocommand(INI.INIRead(spath, projeto, "qhora", "", False, False), conexao, "", "", "", "")
                    ocmdgrava.CommandTimeout = 5000
                    Try
                        conexao.Open()
                        Dim objReader = odatareader(ocmdgrava, "")
                        ocmdgrava.CommandTimeout = 5000
                        Dim datavalue As String = ""
                        While objReader.Read()
                            datavalue = IIf(IsDBNull(objReader(0).ToString), "", objReader(0).ToString)
                            h2.Items.Add(datavalue)
                            h4.Items.Add(datavalue)
                        End While
                    Catch e As Exception
                        MessageBox.Show(ActiveForm, e.Message)
                        MessageBox.Show(ActiveForm, acha_idioma("Ocorreu um erro ao ler HORA ao acessar as informações.", Nothing, 0))
                        project.ShowDialog()
                        End
                    End Try
                    conexao.Close()
                    form1.grava_log_inicial(acha_idioma("Query inicial: ", Nothing, 0), query, CStr(Now), "")
                    If h2.Items.Count > 0 Then
                        h2.SelectedIndex = 0
                        h4.SelectedIndex = 0
                    End If
                End If
                ' ihora and fhora are applied after the lists are filled, so when set they replace
                ' the preselected first hour.
                Dim ihora As String
                ihora = INI.INIRead(spath, projeto, "ihora", "", False, False)
                If Trim(ihora) <> "" Then
                    h2.Text = ihora
                End If
                Dim fhora As String
                fhora = INI.INIRead(spath, projeto, "fhora", "", False, False)
                If Trim(fhora) <> "" Then
                    h4.Text = fhora
                End If
            End If

            ' monta_status runs only after dates and hours hold their final values.
            monta_status()
            form1.grava_log_inicial(acha_idioma(acha_idioma("fim carrega periodo", Nothing, 0), Nothing, 0), "", CStr(Now), "")
        Catch ex As Exception
            ' Because this catch ends the method, an error here also skips monta_status and the
            ' closing log entry.
            MessageBox.Show(ActiveForm, acha_idioma("Erro periodo: ", Nothing, 0) & ex.Message)
        End Try
    End Sub

End Class
