' Sets up the form's period filter: it fills the start list (ListBox1), the end list (ListBox2)
' and the date editors pick1 and pick2, using the project's INI settings and the command line. The
' candidate values come from the query in "query_combo", or are counted back from today by "pdias"
' and "ndias". A preset range (month, quarter, week, year, last twelve months, today) or the
' values held in nform.xanomes1/xanomes2 then sets the chosen start and end, and a dated
' command-line argument can still override that. The lists must be filled before the presets run,
' because the presets select by setting the lists' Text. monta_pick runs only after every value is
' in place, and the optional hour lists and monta_status come last.
Imports DevExpress.XtraTreeMap
Imports DevExpress.Utils

Partial Public Class form_tfiltron
    Inherits DevExpress.XtraEditors.XtraForm

    Sub carrega_periodo()
        Try
            Me.Visible = True

            Dim ndias As String = ""

            ' ndias may be rewritten further down: when both it and query_combo are blank it
            ' becomes "1", so the date list then holds today only.
            ndias = INI.INIRead(sPath, projeto, "ndias", "", False, False)
            ' When the "date2" key is missing, the default "True" applies, so the form shows a
            ' start and an end date unless the key is set to something else.
            If INI.INIRead(sPath, projeto, "date2", "True", False, False) = "True" Then

                ' The tab number is the main form's selected tab index plus one, so tab index 0
                ' reads "tabpages1_pinicial" and "tabpages1_pfinal". The end list is shown only
                ' when neither key is "True".
                If Trim(INI.INIRead(sPath, projeto, "tabpages" + Trim(Trim(nform.TabControl1.SelectedTabPageIndex + 1)) + "_pinicial", "", False, False)) <> "True" And Trim(INI.INIRead(sPath, projeto, "tabpages" + Trim(Trim(nform.TabControl1.SelectedTabPageIndex + 1)) + "_pfinal", "", False, False)) <> "True" Then
                    ListBox2.Visible = True
                    Label1.Text = acha_idioma("Data:", Nothing, 0)
                    Label2.Visible = True
                End If

            Else
                ListBox2.Visible = False
                Label2.Visible = False
                Label2.Visible = False
            End If

            ' The command line is split on "/". For that reason, dates passed as arguments further
            ' down have to use dots instead of slashes.
            Dim params As Object = Split(commandline, "/")

            Dim query_combo As String = INI.INIRead(sPath, projeto, "query_combo", "", False, False)

            Dim tipo_formato As String = ""

            ' Only arguments from index 2 onward are checked. If "datadefault" appears on the
            ' command line but not in params(2) to params(5), xc stays 0 and params(0) is parsed.
            If UBound(params) >= 2 Then
                Dim xc = 0
                ' The checks run in order, so when several arguments contain "datadefault", the
                ' last one among indexes 2 to 5 wins.
                If InStr(LCase(commandline), "datadefault") > 0 Then
                    If UBound(params) >= 2 Then
                        If InStr(LCase(params(2)), "datadefault") > 0 Then xc = 2
                    End If
                    If UBound(params) >= 3 Then
                        If InStr(LCase(params(3)), "datadefault") > 0 Then xc = 3
                    End If
                    If UBound(params) >= 4 Then
                        If InStr(LCase(params(4)), "datadefault") > 0 Then xc = 4
                    End If
                    If UBound(params) >= 5 Then
                        If InStr(LCase(params(5)), "datadefault") > 0 Then xc = 5
                    End If
                    ' The first 12 characters (the length of "datadefault=") are dropped and the
                    ' rest is split on commas into a start value and an end value.
                    Dim parametro_pop() As String = Split(Mid(params(xc), 13), ",")
                    If UBound(parametro_pop) >= 0 Then
                        If InStr(parametro_pop(0), "now") > 0 Then
                            ' "now" plus an offset counts days from today. For "now-7", Mid from
                            ' position 4 gives "-7", so the date is seven days back; a bare "now"
                            ' gives Val("") = 0, which is today. Any other text is stored
                            ' unchanged.
                            nform.xanomes1 = FormatDateTime(Now().AddDays(Val(Mid(parametro_pop(0), 4))), DateFormat.ShortDate)

                        Else
                            nform.xanomes1 = parametro_pop(0)
                        End If
                    End If
                    If UBound(parametro_pop) >= 1 Then
                        If InStr(parametro_pop(1), "now") > 0 Then
                            nform.xanomes2 = FormatDateTime(Now().AddDays(Val(Mid(parametro_pop(1), 4))), DateFormat.ShortDate)
                        Else
                            nform.xanomes2 = parametro_pop(1)
                        End If
                    End If
                End If
            End If


            tipo_formato = LCase(INI.INIRead(sPath, projeto, "formatdate", "", False, False))

            Dim xtemp1 As Integer = 0
            If xtemp1 = 0 Then

                'variaveis do filtro
                If Trim(query_combo) <> "" Then
                    ' An empty setting or the literal "Conexão do Projeto" uses the project
                    ' connection from connstring; any other value names an INI section that
                    ' supplies its own connection string and type.
                    Dim conexao_instancia As String = INI.INIRead(sPath, projeto, "conexao_filtros", "", False, False)
                    Dim tipo_stringconexao As String = ""
                    Dim conn_filtro As String = ""
                    If Trim(conexao_instancia) <> "" And Trim(conexao_instancia) <> "Conexão do Projeto" Then
                        'intancia camada extra
                        tipo_stringconexao = INI.INIRead(sPath, conexao_instancia, "tipo_stringODBC", "", False, False)
                        conn_filtro = INI.INIRead(sPath, conexao_instancia, "nome_stringODBC", "", False, False)
                    Else
                        'nao é uma instancia, é conexao do projeto
                        conn_filtro = connstring()
                    End If

                    ' Each "path" in the connection string becomes the project folder, so
                    ' file-based sources can be written relative to the project.
                    conn_filtro = Replace(conn_filtro, "path", pastaprojeto)

                    Dim objconno = oconexao(conn_filtro, tipo_stringconexao, "", "", "")
                    Dim objcommando = ocommand(query_combo, objconno, "", "", "", "")
                    objcommando.CommandTimeout = 5000


                    Try
                        objconno.Open()
                        Dim objReader = odatareader(objcommando, "")
                        objcommando.CommandTimeout = 5000
                        Dim datavalue As String = ""
                        ' Each row's first column becomes one entry, formatted according to the
                        ' INI setting "formatdate".
                        ListBox1.Items.Clear()
                        While objReader.Read()
                            Dim xanomes As String
                            Try
                                datavalue = IIf(IsDBNull(objReader(0).ToString), "", objReader(0).ToString)
                                If Trim(tipo_formato) = "integer" Then
                                    Dim xval As String = ""
                                    ' In integer format, a value shorter than 8 digits gets one
                                    ' leading zero before it is cut into 2/2/4 characters. For
                                    ' example, 1052024 becomes 01052024 and then "01/05/2024",
                                    ' while 8-digit values are cut as they are.
                                    If Len(datavalue.ToString) < 8 Then
                                        xval = "0"
                                    Else
                                        xval = ""
                                    End If
                                    xval = xval + datavalue

                                    xanomes = Mid(xval, 1, 2) + "/" + Mid(xval, 3, 2) + "/" + Mid(xval, 5, 4)
                                Else
                                    If Trim(tipo_formato) = "string" Then
                                        xanomes = datavalue
                                    Else
                                        ' Any format other than integer or string is parsed with
                                        ' CDate and shown as a short date; an empty value gives an
                                        ' empty entry.
                                        If datavalue <> "" Then xanomes = FormatDateTime(CDate(datavalue), DateFormat.ShortDate) Else xanomes = ""
                                    End If
                                End If
                            Catch ex As Exception
                                ' A row that fails to convert only shows its message and is
                                ' left out; the loop goes on.
                                MessageBox.Show(ActiveForm, ex.Message)
                                Continue While
                            End Try
                            ListBox1.Items.Add(xanomes)
                        End While
                    Catch ex As Exception
                        ' In "desenv" mode the error is shown and the project form opens if it is
                        ' hidden. In any other mode the message is followed by End, which ends the
                        ' whole application.
                        If modo = "desenv" Then
                            MessageBox.Show(ActiveForm, acha_idioma("Ocorreu um erro ao carregar os filtros adicionais.", Nothing, 0), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            If form4_projeton.Visible = False Then form4_projeton.ShowDialog()
                        Else
                            MessageBox.Show(ActiveForm, acha_idioma("Problema com a conexão de dados, por favor contate o administrador do sistema.", Nothing, 0), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End
                        End If
                    End Try
                    objconno.Close()
                    ' The end list is bound to the start list's item collection, so both offer the
                    ' same values.
                    ListBox2.DataSource = ListBox1.Items


                    If ListBox2.Items.Count > 0 Then 'tem datas
                        ' Both lists start on the first row only when no start value has come from
                        ' the command line yet.
                        If nform.xanomes1 = "" Then
                            ListBox2.SelectedIndex = 0
                            ListBox1.SelectedIndex = 0
                        End If
                        ' For date formats, the start list moves to its last row and the end takes
                        ' today's date when "date2" is on, so the default range runs from the
                        ' query's last value to today.
                        If Trim(tipo_formato) <> "string" Then 'é formato data
                            If INI.INIRead(sPath, projeto, "date2", "True", False, False) = "True" Then
                                pick2.EditValue = Now()
                                ListBox2.Text = Now()
                            End If
                            ListBox1.SelectedIndex = ListBox1.Items.Count - 1
                            ListBox2.Text = pick2.EditValue.ToShortDateString
                            If IsDate(ListBox1.Text) Then
                                pick1.EditValue = ListBox1.Text
                            End If
                        End If
                    End If

                Else
                    ' Without a query, the lists are unbound and emptied before being filled from
                    ' day counts.
                    ListBox1.DataSource = Nothing
                    ListBox2.DataSource = Nothing
                    ListBox1.Items.Clear()
                    ListBox2.Items.Clear()
                    Dim pdias = INI.INIRead(sPath, projeto, "pdias", "", False, False)
                    If Trim(pdias) <> "" Then
                        ' "pdias" counts forward. The loop adds one entry per day from today plus
                        ' pdias down to tomorrow, so pdias 3 adds three dates, newest first. Zero
                        ' or a negative value adds nothing. String format steps by months and
                        ' writes year/month, for example "2024/05".
                        Dim anomes As Date = DateAdd("d", Val(pdias), Now())
                        While anomes > Now()
                            If Trim(tipo_formato) = "string" Then
                                Dim xmes1 As String = Month(anomes)
                                If Len(Trim(xmes1)) < 2 Then
                                    xmes1 = "0" & xmes1
                                End If
                                Dim xanomes As String = Year(anomes) & "/" & xmes1
                                ListBox1.Items.Add(xanomes)
                                ListBox2.Items.Add(xanomes)
                                anomes = DateAdd("m", -1, anomes)
                            Else
                                ListBox1.Items.Add(FormatDateTime(anomes, DateFormat.ShortDate))
                                ListBox2.Items.Add(FormatDateTime(anomes, DateFormat.ShortDate))
                                anomes = DateAdd("d", -1, anomes)
                            End If
                        End While
                        If ListBox2.Items.Count > 0 Then
                            ListBox2.SelectedIndex = 0
                            ListBox1.SelectedIndex = 0
                        End If
                    End If

                    If ndias = "" And query_combo = "" Then
                        ndias = "1"
                    End If
                    If Trim(ndias) <> "" Then

                        Dim anomes As Date = Now()
                        ' "ndias" counts backward from today. With ndias 3 the list gets today and
                        ' the two days before, because the comparison uses the current time and
                        ' the third step back falls just short of it. String format again steps by
                        ' whole months.
                        While anomes > DateAdd("d", Val(ndias) * -1, Now())
                            If Trim(tipo_formato) = "string" Then
                                Dim xmes1 As String = Month(anomes)
                                If Len(Trim(xmes1)) < 2 Then
                                    xmes1 = "0" & xmes1
                                End If
                                Dim xanomes As String = Year(anomes) & "/" & xmes1
                                ListBox1.Items.Add(xanomes)
                                ListBox2.Items.Add(xanomes)
                                anomes = DateAdd("m", -1, anomes)
                            Else
                                ListBox1.Items.Add(FormatDateTime(anomes, DateFormat.ShortDate))
                                ListBox2.Items.Add(FormatDateTime(anomes, DateFormat.ShortDate))
                                anomes = DateAdd("d", -1, anomes)
                            End If
                        End While
                        If INI.INIRead(sPath, projeto, "datelimite", "", False, False) <> "True" And Trim(INI.INIRead(sPath, projeto, "embranco", "", False, False)) <> "True" Then
                            If ListBox1.Items.Count > 0 Then
                                Dim xdata1 As Date = CDate(ListBox1.Items(0).ToString)
                                Dim xdata2 As Date = CDate(ListBox1.Items(ListBox1.Items.Count - 1).ToString)
                            End If
                        End If

                        ' The end list selects index 0, the newest entry, and the start list
                        ' selects the last, the oldest, so the range covers every listed day.
                        If ListBox2.Items.Count > 0 Then
                            ListBox2.SelectedIndex = 0
                            ListBox1.SelectedIndex = ListBox1.Items.Count - 1
                        End If

                    End If
                    ' The start editor copies the start list's text only when it parses as a date;
                    ' otherwise pick1 keeps its value.
                    If Trim(tipo_formato) <> "string" Then 'é formato data
                        If ListBox1.Text <> "" Then
                            If IsDate(ListBox1.Text) Then
                                pick1.EditValue = ListBox1.Text
                            End If
                        End If
                    End If
                End If
            End If
            '//////////////////tempoatual
            If Trim(INI.INIRead(sPath, projeto, "patual", "", False, False)) = "True" Then
                Dim data2, data1 As Date
                ' Current month: the first day, and the day before the first of next month. On 15
                ' Feb 2024 the range is 1 Feb to 29 Feb.
                data1 = DateSerial(Year(Now), Month(Now), 1)
                data2 = DateAdd("m", 1, DateSerial(Year(Now), Month(Now), 1))
                data2 = DateAdd("d", -1, data2)


                ' String format shows only year/month, so both ends show the same month, for
                ' example "2024/02".
                If Trim(tipo_formato) = "string" Then
                    Dim xmes1 As String = Month(data1)
                    If Len(Trim(xmes1)) < 2 Then
                        xmes1 = "0" & xmes1
                    End If
                    Dim xanomes As String = Year(data1) & "/" & xmes1

                    Dim xmes2 As String = Month(data2)
                    If Len(Trim(xmes2)) < 2 Then
                        xmes2 = "0" & xmes2
                    End If
                    Dim yanomes As String = Year(data2) & "/" & xmes2

                    ListBox1.Text = xanomes
                    ListBox2.Text = yanomes

                Else

                    pick1.EditValue = data1
                    pick2.EditValue = data2
                    ListBox1.Text = data1
                    ListBox2.Text = data2

                End If
            ElseIf Trim(INI.INIRead(sPath, projeto, "tatual", "", False, False)) = "True" Then
                Dim d1 As DateTime
                Dim d2 As DateTime
                Dim vmes As Integer
                vmes = DateAndTime.Now.Month
                ' Calendar quarter of today's month. Month 5 gives 1 April to 30 June of the
                ' current year.
                Select Case vmes
                    Case 1, 2, 3
                        d1 = DateSerial(Year(Now()), 1, 1)
                        d2 = DateSerial(Year(Now()), 3, 31)
                    Case 4, 5, 6
                        d1 = DateSerial(Year(Now()), 4, 1)
                        d2 = DateSerial(Year(Now()), 6, 30)
                    Case 7, 8, 9
                        d1 = DateSerial(Year(Now()), 7, 1)
                        d2 = DateSerial(Year(Now()), 9, 30)
                    Case 10, 11, 12
                        d1 = DateSerial(Year(Now()), 10, 1)
                        d2 = DateSerial(Year(Now()), 12, 31)
                End Select

                If Trim(tipo_formato) = "string" Then
                    Dim xmes1 As String = Month(d1)
                    If Len(Trim(xmes1)) < 2 Then
                        xmes1 = "0" & xmes1
                    End If
                    Dim xanomes As String = Year(d1) & "/" & xmes1

                    Dim xmes2 As String = Month(d2)
                    If Len(Trim(xmes2)) < 2 Then
                        xmes2 = "0" & xmes2
                    End If
                    Dim yanomes As String = Year(d2) & "/" & xmes2

                    ListBox1.Text = xanomes
                    ListBox2.Text = yanomes

                Else

                    pick1.EditValue = d1
                    pick2.EditValue = d2
                    ListBox1.Text = d1
                    ListBox2.Text = d2
                End If

            ElseIf Trim(INI.INIRead(sPath, projeto, "panterior", "", False, False)) = "True" Then
                Dim data2, data1 As Date
                ' Previous month, found by going back one month from today. In January this gives
                ' the whole of the previous December, including its year.
                data1 = DateSerial(Year(Now.AddMonths(-1)), Month(Now.AddMonths(-1)), 1)
                data2 = DateAdd("m", 1, DateSerial(Year(Now.AddMonths(-1)), Month(Now.AddMonths(-1)), 1))
                data2 = DateAdd("d", -1, data2)

                If Trim(tipo_formato) = "string" Then
                    Dim xmes1 As String = Month(data1)
                    If Len(Trim(xmes1)) < 2 Then
                        xmes1 = "0" & xmes1
                    End If
                    Dim xanomes As String = Year(data1) & "/" & xmes1

                    Dim xmes2 As String = Month(data2)
                    If Len(Trim(xmes2)) < 2 Then
                        xmes2 = "0" & xmes2
                    End If
                    Dim yanomes As String = Year(data2) & "/" & xmes2

                    ListBox1.Text = xanomes
                    ListBox2.Text = yanomes

                Else

                    pick1.EditValue = data1
                    pick2.EditValue = data2
                    ListBox1.Text = data1
                    ListBox2.Text = data2

                End If
                '//////////////////semanaatual
            ElseIf Trim(INI.INIRead(sPath, projeto, "satual", "", False, False)) = "True" Then
                'define a primeira data da semana
                Dim iPosicao As Integer = DateAndTime.Weekday(Now, FirstDayOfWeek.System) - 1 'pega o numero do dia da semana, ajusta a diferença(posição do dia na semana - 1)

                Dim d1 As DateTime = DateAdd("d", iPosicao * -1, Now)
                Dim d2 As DateTime
                ' This value is replaced two lines below; only the iFaltando offset sets the
                ' week's end.
                d2 = DateAdd("m", 1, DateSerial(Year(Now), Month(Now), 1))
                Dim iFaltando As Integer = 7 - (iPosicao + 1)
                d2 = DateAdd("d", iFaltando, Now)


                If Trim(tipo_formato) = "string" Then
                    Dim xmes1 As String = Month(d1)
                    If Len(Trim(xmes1)) < 2 Then
                        xmes1 = "0" & xmes1
                    End If
                    Dim xanomes As String = Year(d1) & "/" & xmes1

                    Dim xmes2 As String = Month(d2)
                    If Len(Trim(xmes2)) < 2 Then
                        xmes2 = "0" & xmes2
                    End If
                    Dim yanomes As String = Year(d2) & "/" & xmes2

                    ListBox1.Text = xanomes
                    ListBox2.Text = yanomes

                Else

                    pick1.EditValue = d1
                    pick2.EditValue = d2
                    ListBox1.Text = d1
                    ListBox2.Text = d2

                End If
                '//////////////////anoatual
            ElseIf Trim(INI.INIRead(sPath, projeto, "aatual", "", False, False)) = "True" Then
                Dim data1, data2 As Date
                data1 = DateSerial(Year(Now), 1, 1)
                data2 = DateSerial(Year(Now), 12, 31)

                If Trim(tipo_formato) = "string" Then
                    Dim xmes1 As String = Month(data1)
                    If Len(Trim(xmes1)) < 2 Then
                        xmes1 = "0" & xmes1
                    End If
                    Dim xanomes As String = Year(data1) & "/" & xmes1

                    Dim xmes2 As String = Month(data2)
                    If Len(Trim(xmes2)) < 2 Then
                        xmes2 = "0" & xmes2
                    End If
                    Dim yanomes As String = Year(data2) & "/" & xmes2

                    ListBox1.Text = xanomes
                    ListBox2.Text = yanomes

                Else

                    pick1.EditValue = data1
                    pick2.EditValue = data2
                    ListBox1.Text = data1
                    ListBox2.Text = data2

                End If
                '//////////////////anoanterior
            ElseIf Trim(INI.INIRead(sPath, projeto, "aanterior", "", False, False)) = "True" Then

                Dim data1, data2 As Date
                ' These strings are in day/month/year order and are turned into Date values using
                ' the current culture. The start is 1 January of last year, and the end is today,
                ' or 31 December of this year when "aanteriorfinal" is "True".
                data1 = "01/01/" & Year(Now) - 1
                data2 = DateAndTime.Day(Now) & "/" & Month(Now) & "/" & Year(Now)
                If INI.INIRead(sPath, projeto, "aanteriorfinal", "", False, False) = "True" Then
                    data2 = "31/12/" & Year(Now)
                End If

                If Trim(tipo_formato) = "string" Then
                    Dim xmes1 As String = Month(data1)
                    If Len(Trim(xmes1)) < 2 Then
                        xmes1 = "0" & xmes1
                    End If
                    Dim xanomes As String = Year(data1) & "/" & xmes1

                    Dim xmes2 As String = Month(data2)
                    If Len(Trim(xmes2)) < 2 Then
                        xmes2 = "0" & xmes2
                    End If
                    Dim yanomes As String = Year(data2) & "/" & xmes2

                    ListBox1.Text = xanomes
                    ListBox2.Text = yanomes

                Else

                    pick1.EditValue = data1
                    pick2.EditValue = data2
                    ListBox1.Text = data1
                    ListBox2.Text = data2

                End If

            ElseIf Trim(INI.INIRead(sPath, projeto, "a12", "", False, False)) = "True" Then
                Dim lasdate As String
                Dim fev As Integer
                ' February gets 29 days when the current year divides by 4, and this table
                ' supplies the last day of the month before today's.
                If Year(Now) Mod 4 = 0 Then
                    fev = 29
                Else
                    fev = 28
                End If
                Dim arrMeses() = New Object() {31, fev, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31}
                ' Twelve whole months that end with last month. On 10 March 2025, lasdate is 28
                ' Feb 2025, going back 11 months gives 28 Mar 2024, and setting the day to 01
                ' gives 1 Mar 2024. These values pass through strings, so they rely on the current
                ' culture.
                lasdate = Now.AddMonths(-1)
                lasdate = DateSerial(Year(lasdate), Month(lasdate), arrMeses(Month(lasdate) - 1))
                Dim firstdate As String
                firstdate = CDate(lasdate).AddMonths(-11)

                firstdate = DateSerial(Year(firstdate), Month(firstdate), "01")
                pick2.EditValue = FormatDateTime(lasdate, DateFormat.ShortDate)
                pick1.EditValue = FormatDateTime(firstdate, DateFormat.ShortDate)
                ListBox1.Text = firstdate
                ListBox2.Text = lasdate

            ElseIf INI.INIRead(sPath, projeto, "datual", "", False, False) = "True" Then
                ' "datual" affects only date formats: both ends become today, or the end becomes
                ' 31 December when "datualano" is "True".
                If Trim(tipo_formato) <> "string" Then
                    pick1.EditValue = Now()
                    pick2.EditValue = Now()
                    If INI.INIRead(sPath, projeto, "datualano", "", False, False) = "True" Then
                        pick2.EditValue = "31/12/" & Year(Now)
                    End If
                    ListBox1.Text = pick1.EditValue
                    ListBox2.Text = pick2.EditValue
                End If
            Else
                ' nform.xanomes1/xanomes2 may have been set by a "datadefault" argument above.
                ' When nothing is stored there and no list entries exist, the period controls and
                ' ComboBox1 are hidden.
                If Trim(nform.xanomes1) <> "" Then
                    ListBox1.Text = nform.xanomes1
                    ListBox2.Text = nform.xanomes2
                    ' Text that is not a date would make the editor assignment throw, so errors
                    ' here are ignored and the editors keep their values.
                    Try
                        If IsDate(ListBox1.Text) Then
                            pick1.EditValue = ListBox1.Text
                        End If
                        pick2.EditValue = ListBox2.Text
                    Catch ex As Exception
                    End Try
                Else
                    If ListBox1.Items.Count = 0 Then
                        ListBox1.Visible = False
                        Label1.Visible = False
                        ListBox2.Visible = False
                        Label2.Visible = False
                        ComboBox1.Visible = False
                    End If
                End If
            End If

            If Trim(tipo_formato) <> "integer" And Trim(tipo_formato) <> "string" Then
                If INI.INIRead(sPath, projeto, "datelimite", "", False, False) <> "True" And Trim(INI.INIRead(sPath, projeto, "embranco", "", False, False)) <> "True" Then
                    If ListBox1.Items.Count > 0 Then
                        Dim xdata1 As Date = CDate(ListBox1.Items(0).ToString)
                        Dim xdata2 As Date = CDate(ListBox1.Items(ListBox1.Items.Count - 1).ToString)
                    End If
                End If
            End If

            If UBound(params) >= 2 And commandline <> "" Then
                ' params(2) counts as a start date only when it is not one of the listed keyword
                ' arguments and the command line has no "datadefault". The start is in params(2)
                ' and the end in params(3).
                If Trim(params(2)) <> "" And InStr(LCase(params(2)), "tfiltro1") = 0 And InStr(LCase(params(2)), "conexao") = 0 And InStr(LCase(params(2)), "args") = 0 And InStr(LCase(commandline), "datadefault") = 0 And InStr(LCase(params(2)), "pass1") = 0 And InStr(LCase(params(2)), "tv=") = 0 And InStr(LCase(params(2)), "pass") = 0 And InStr(LCase(params(2)), "login") = 0 And InStr(LCase(params(2)), "criacubo") = 0 And InStr(LCase(params(2)), "enviaemail") = 0 Then
                    If InStr(LCase(params(2)), "alerta:") = 0 Then
                        'datas inicial e final
                        If params(2) = "dt_inicio" Then
                            ListBox1.Text = Trim(nform.repq("#dt_inicio#"))
                        Else
                            ' Dots become slashes, so "01.05.2024" becomes "01/05/2024". The value
                            ' is used only if it then parses as a date.
                            Dim xTemp As String = Trim(Replace(params(2), ".", "/"))
                            If IsDate(xTemp) Then
                                ListBox1.Text = xTemp
                            End If
                        End If
                        If UBound(params) > 2 Then
                            If params(3) = "dt_fim" Then
                                ListBox2.Text = Trim(nform.repq("#dt_fim#"))
                            Else
                                Dim xTemp As String = Trim(Replace(params(3), ".", "/"))
                                If IsDate(xTemp) Then
                                    ListBox2.Text = xTemp
                                End If
                            End If
                        End If
                        Try
                            If IsDate(ListBox1.Text) Then
                                pick1.EditValue = ListBox1.Text
                            End If
                            pick2.EditValue = ListBox2.Text
                        Catch ex As Exception
                        End Try

                    End If
                End If
            End If
            ' monta_pick runs after the lists and editors hold their final values. When "embranco"
            ' is set and it leaves pick1 hidden, both list texts are cleared so the filter starts
            ' blank.
            monta_pick()
            If Trim(INI.INIRead(sPath, projeto, "embranco", "", False, False)) = "True" Then
                If pick1.Visible = False Then
                    ListBox1.Text = ""
                    ListBox2.Text = ""
                End If
            End If

            ' The start hour controls always appear with "hora"; the end hour pair appears only
            ' when two dates are used, and otherwise the end label stays hidden.
            If INI.INIRead(sPath, projeto, "hora", "", False, False) = "True" Then
                h1.Visible = True
                h2.Visible = True
                If INI.INIRead(sPath, projeto, "date2", "True", False, False) = "True" Then
                    h3.Visible = True
                    h4.Visible = True
                Else
                    Label2.Visible = False
                End If
                If Trim(INI.INIRead(sPath, projeto, "qhora", "", False, False)) <> "" Then
                    ' With "qhora" set, the reader's first column fills both hour lists with the
                    ' same values, and both lists select their first entry. The connection errors
                    ' are handled the same way as for the date query.
                    Dim cnconn = oconexao("", "", "", "", "")
                    Dim cnrs = ocommand(query_combo, cnconn, "", "", "", "")
                    cnrs.CommandTimeout = 5000

                    Try
                        cnconn.Open()
                        Dim reader = odatareader(cnrs, "")
                        cnrs.CommandTimeout = 5000
                        Dim hora As String = ""
                        While reader.Read()
                            hora = IIf(IsDBNull(reader(0).ToString), "", reader(0).ToString)
                            h2.Items.Add(hora)
                            h4.Items.Add(hora)
                        End While

                    Catch ex As Exception
                        If modo = "desenv" Then
                            MessageBox.Show(ActiveForm, acha_idioma("Ocorreu um erro ao carregar os filtros adicionais.", Nothing, 0), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            If form4_projeton.Visible = False Then form4_projeton.ShowDialog()
                        Else
                            MessageBox.Show(ActiveForm, acha_idioma("Problema com a conexão de dados, por favor contate o administrador do sistema.", Nothing, 0), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End
                        End If
                    End Try
                    cnconn.close()
                    If h2.Items.Count > 0 Then
                        h2.SelectedIndex = 0
                        h4.SelectedIndex = 0
                    End If

                End If

                ' "ihora" and "fhora" override the start and end hour text after any query values
                ' are loaded.
                Dim ihora As String = INI.INIRead(sPath, projeto, "ihora", "", False, False)
                If Trim(ihora) <> "" Then
                    h2.Text = ihora
                End If

                Dim fhora As String = INI.INIRead(sPath, projeto, "fhora", "", False, False)
                If Trim(fhora) <> "" Then
                    h4.Text = fhora
                End If
            End If

            If ndias = "" And query_combo = "" Then
                pick1.Visible = False
                pick2.Visible = False
                ListBox1.Visible = False
                ListBox2.Visible = False
                Label1.Visible = False
                Label2.Visible = False
                nform.ToolStripMenuItem22.Visible = False
            Else
                monta_status()


            End If
        Catch ex As Exception
            ' Any error not caught by an inner handler stops the remaining setup and shows its
            ' message prefixed with the translated "Erro periodo: ".
            MessageBox.Show(ActiveForm, acha_idioma("Erro periodo: ", Nothing, 0) & ex.Message)
        End Try
    End Sub

End Class
