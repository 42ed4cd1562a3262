' A DevExpress scheduler with a ribbon that shows read-only appointments, grouped by resource, in
' timeline, Gantt and calendar views. Load sets up the views once, and atualiza refills the three
' ribbon filter combos and clears and rebinds the storage inside a BeginUpdate/EndUpdate pair.
' BindAppointments runs a query from a .memo datasource file over a connection chosen from INI
' settings and binds the result as the appointment source. It then calls CreateAppointmentLabels,
' which runs a second query the same way and turns each distinct colour name into an appointment
' label. muda switches the custom Gantt cell painting on and off.
Imports System.Xml

Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Localization
Imports DevExpress.XtraEditors.Repository
Imports System.Data.OleDb
Imports System.IO

Partial Public Class SchedulerUserControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Declared WithEvents so Handles clauses can bind to it; the CustomDrawTimeCell handler is
    ''' instead attached and detached at run time by muda.
    ''' </summary>
    Friend WithEvents SchedulerControl1 As DevExpress.XtraScheduler.SchedulerControl
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl

    ''' <summary>
    ''' Holds a column name: it appears in the default label query and is used as the column key
    ''' when reading each label row in CreateAppointmentLabels.
    ''' </summary>
    Dim rcorlabel As String
    ''' <summary>
    ''' Passed to GetPredefinedSubjects to fill the appointment filter combo in atualiza;
    ''' rlocalizacao below fills the location filter the same way.
    ''' </summary>
    Dim rapontamento As String
    Dim rlocalizacao As String
    ''' <summary>
    ''' Starts at zero, so after the first Load it is 1.
    ''' </summary>
    Dim lastInsertedResID As Integer

    Private Sub SchedulerUserControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SchedulerControl1.GroupType = SchedulerGroupType.Resource
        SchedulerControl1.TimelineView.Scales.Clear()
        SchedulerControl1.TimelineView.Scales.Add(New TimeScaleMonth)
        SchedulerControl1.TimelineView.Scales.Add(New TimeScaleDay)
        ' The hour scale is added but disabled, so the timeline header shows months over days.
        SchedulerControl1.TimelineView.Scales.Add(New TimeScaleHour With {.Enabled = False})

        SchedulerControl1.Start = Date.Now

        ' The second ribbon group stays visible only when modo is "desenv".
        If modo <> "desenv" Then
            RibbonPageGroup2.Visible = False
        End If

        lastInsertedResID = lastInsertedResID + 1

        ' For example, pastaprojeto "C:\P", pasta "app", tab folder "t1" and projeto "proj" give
        ' "C:\P\app\ini\t1\proj_scheduler.xml".
        Dim s As String = pastaprojeto + "\" + pasta + "\ini\" + CurrentTabFolder() + "\" + projeto + "_scheduler.xml"
        If System.IO.File.Exists(s) Then
            ' The layout is restored before the option settings below, so those settings override
            ' whatever the saved layout contained.
            SchedulerControl1.RestoreLayoutFromXml(s)
        End If
        RibbonControl1.AllowMinimizeRibbon = True

        ' The resource bar item edits its value through the popup checked list control's
        ' repository properties.
        BarEditItemResource.Edit = ResourcesPopupCheckedListBoxControl1.Properties

        ' Appointment forms, editing and (further down) creation are all switched off, and start
        ' and end times are hidden in every view, which keeps the scheduler display-only.
        SchedulerControl1.OptionsCustomization.AllowDisplayAppointmentForm = AllowDisplayAppointmentForm.Never
        SchedulerControl1.OptionsCustomization.AllowAppointmentEdit = UsedAppointmentType.None

        SchedulerControl1.TimelineView.AppointmentDisplayOptions.SnapToCellsMode = AppointmentSnapToCellsMode.Never
        SchedulerControl1.TimelineView.AppointmentDisplayOptions.StartTimeVisibility = AppointmentTimeVisibility.Never
        SchedulerControl1.TimelineView.AppointmentDisplayOptions.EndTimeVisibility = AppointmentTimeVisibility.Never
        SchedulerControl1.GanttView.AppointmentDisplayOptions.StartTimeVisibility = AppointmentTimeVisibility.Never
        SchedulerControl1.GanttView.AppointmentDisplayOptions.EndTimeVisibility = AppointmentTimeVisibility.Never
        SchedulerControl1.WorkWeekView.AppointmentDisplayOptions.StartTimeVisibility = AppointmentTimeVisibility.Never
        SchedulerControl1.WorkWeekView.AppointmentDisplayOptions.EndTimeVisibility = AppointmentTimeVisibility.Never
        SchedulerControl1.DayView.AppointmentDisplayOptions.StartTimeVisibility = AppointmentTimeVisibility.Never
        SchedulerControl1.DayView.AppointmentDisplayOptions.EndTimeVisibility = AppointmentTimeVisibility.Never
        SchedulerControl1.MonthView.AppointmentDisplayOptions.StartTimeVisibility = AppointmentTimeVisibility.Never
        SchedulerControl1.MonthView.AppointmentDisplayOptions.EndTimeVisibility = AppointmentTimeVisibility.Never
        SchedulerControl1.WeekView.AppointmentDisplayOptions.StartTimeVisibility = AppointmentTimeVisibility.Never
        SchedulerControl1.WeekView.AppointmentDisplayOptions.EndTimeVisibility = AppointmentTimeVisibility.Never
        SchedulerControl1.GanttView.AppointmentDisplayOptions.EndTimeVisibility = AppointmentTimeVisibility.Never
        SchedulerControl1.OptionsCustomization.AllowAppointmentCreate = UsedAppointmentType.None


        ' Each view shows five resource rows per page.
        SchedulerControl1.TimelineView.ResourcesPerPage = 5
        SchedulerControl1.TimelineView.CellsAutoHeightOptions.Enabled = True
        SchedulerControl1.TimelineView.TimelineScrollBarVisible = True

        SchedulerControl1.GanttView.ResourcesPerPage = 5
        SchedulerControl1.GanttView.CellsAutoHeightOptions.Enabled = True

        SchedulerControl1.WorkWeekView.ResourcesPerPage = 5
        SchedulerControl1.DayView.ResourcesPerPage = 5
        SchedulerControl1.MonthView.ResourcesPerPage = 5
        SchedulerControl1.WeekView.ResourcesPerPage = 5

        HideWeekends(True)

    End Sub

    ''' <summary>
    ''' Attached only through muda. It takes over painting of Gantt time cells only and returns
    ''' early for every other view, leaving default drawing in place.
    ''' </summary>
    Private Sub schedulerControl1_CustomDrawTimeCell(ByVal sender As Object, ByVal e As CustomDrawObjectEventArgs)
        Dim control As SchedulerControl = CType(sender, SchedulerControl)
        If control.ActiveViewType <> SchedulerViewType.Gantt Then
            Return
        End If
        Dim timeCell As DevExpress.XtraScheduler.Drawing.TimeCell = CType(e.ObjectInfo, DevExpress.XtraScheduler.Drawing.TimeCell)

        ' A selected cell is drawn with the selection appearance when the control has focus or
        ' HideSelection is off; otherwise it is painted like an unselected cell.
        If timeCell.Selected AndAlso (control.Focused OrElse Not control.OptionsView.HideSelection) Then
            timeCell.SelectionAppearance.FillRectangle(timeCell.Cache, timeCell.ContentBounds)
            e.Handled = True
            Return
        End If

        ' Work days take the light cell colour of the first resource colour schema and other days
        ' the plain cell colour, so weekends stand apart.
        Dim isWorkDay As Boolean = SchedulerControl1.WorkDays.IsWorkDay(timeCell.Interval.Start)

        Dim backColor As Color = If(isWorkDay, Me.SchedulerControl1.ResourceColorSchemas(0).CellLight, Me.SchedulerControl1.ResourceColorSchemas(0).Cell)
        timeCell.Cache.FillRectangle(timeCell.Cache.GetSolidBrush(backColor), timeCell.ContentBounds)

        Dim borderColor As Color
        ' On the cell that ends an hour the darker border variant is used, which marks hour
        ' boundaries.
        If isWorkDay Then
            borderColor = If(timeCell.EndOfHour, Me.SchedulerControl1.ResourceColorSchemas(0).CellLightBorderDark, Me.SchedulerControl1.ResourceColorSchemas(0).CellLightBorder)
        Else
            borderColor = If(timeCell.EndOfHour, Me.SchedulerControl1.ResourceColorSchemas(0).CellBorderDark, Me.SchedulerControl1.ResourceColorSchemas(0).CellBorder)
        End If

        timeCell.Cache.FillRectangle(timeCell.Cache.GetSolidBrush(borderColor), timeCell.BottomBorderBounds)
        timeCell.Cache.FillRectangle(timeCell.Cache.GetSolidBrush(borderColor), timeCell.LeftBorderBounds)
        timeCell.Cache.FillRectangle(timeCell.Cache.GetSolidBrush(borderColor), timeCell.RightBorderBounds)

        ' Marking the event handled stops the control from drawing its default cell over this
        ' painting.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Passing True subscribes the painter and False unsubscribes it, and Refresh repaints either
    ''' way. AddHandler adds one subscription per call, and RemoveHandler removes one.
    ''' </summary>
    Public Sub muda(tp As Boolean)
        If tp Then
            AddHandler SchedulerControl1.CustomDrawTimeCell, AddressOf schedulerControl1_CustomDrawTimeCell
            SchedulerControl1.Refresh()

        Else
            RemoveHandler SchedulerControl1.CustomDrawTimeCell, AddressOf schedulerControl1_CustomDrawTimeCell
            SchedulerControl1.Refresh()

        End If
    End Sub


    ''' <summary>
    ''' Reloads the filter captions and lists, then clears the scheduler storage and rebinds it
    ''' through BindSchedulerStorageToData. Errors are shown in a message box rather than thrown.
    ''' </summary>
    Public Sub atualiza()

        ' BeginUpdate, at the start of the Try below, is paired with the EndUpdate in its Finally,
        ' which runs whether or not the loading steps succeed.

        load_link()

        ' Captions come from the project config, with Portuguese default text.
        BarEditItemFilterResourcee.Caption = INIRead(pconfig(), projeto, "filtertext", "Filtro de Recursos:", False, False)
        BarEditLocalizacao.Caption = INIRead(pconfig(), projeto, "localizacaotext", "Filtro por Localização:", False, False)
        BarEditItemAppointmentFilter.Caption = INIRead(pconfig(), projeto, "apontamentotext", "Filtro de Apontamento:", False, False)

        Try
            SchedulerControl1.BeginUpdate()
            RibbonControl1.AllowMinimizeRibbon = True

            Dim preds As String = ""
            Dim pred As String()
            Dim pla As String = ""
            Dim plab As String()
            Dim res As String()
            Dim lres As String
            Try
                res = GetPredefinedResources().ToArray()

                ' When no predefined resources exist, the link dialog opens with the datasource
                ' name and the list is read again. If it is still empty, loading carries on with
                ' an empty resource list.
                If res.Length = 0 Then
                    Dim arquivoIni_linhadp As String = pastaprojeto + "\" + pasta + "\ini\" + CurrentTabFolder() + "\layout.ini"
                    Dim nomedatasource As String = INIRead(arquivoIni_linhadp, projeto, "nomedatasource", "LinhaDoTempo", False, False)
                    If Trim(nomedatasource) = "" Then
                        nomedatasource = "LinhadoTempo"
                    End If
                    form_link.nomedatasource = nomedatasource
                    form_link.ShowDialog()
                    res = GetPredefinedResources().ToArray()
                End If
            Catch ex As Exception
                MsgBox("Erro ao popular-1: " + ex.Message)
                ' Leaving here skips every later step, but the outer Finally still closes the
                ' update.
                Exit Sub
            End Try

            ' The joined string becomes the combo's EditValue below. For example, {"A","B"} gives
            ' "A, B", so every listed resource starts checked.
            lres = String.Join(", ", res)

            Try
                pred = GetPredefinedSubjects(rapontamento).ToArray()
            Catch ex As Exception

                MsgBox("Erro ao popular-2: " + ex.Message)
                Exit Sub
            End Try

            preds = String.Join(", ", pred)

            Try
                plab = GetPredefinedSubjects(rlocalizacao).ToArray()
            Catch ex As Exception
                MsgBox("Erro ao popular-3: " + ex.Message)
                Exit Sub
            End Try
            pla = String.Join(", ", plab)

            ' Items are cleared before AddRange so repeated calls don't duplicate entries. The
            ' casts throw if an editor is another type, and the outer Catch reports that.
            CType(BarEditItemFilterResourcee.Edit, RepositoryItemCheckedComboBoxEdit).Items.Clear()
            CType(BarEditItemAppointmentFilter.Edit, RepositoryItemCheckedComboBoxEdit).Items.Clear()
            CType(BarEditLocalizacao.Edit, RepositoryItemCheckedComboBoxEdit).Items.Clear()
            CType(BarEditItemAppointmentFilter.Edit, RepositoryItemCheckedComboBoxEdit).Items.AddRange(pred)
            CType(BarEditLocalizacao.Edit, RepositoryItemCheckedComboBoxEdit).Items.AddRange(plab)
            CType(BarEditItemFilterResourcee.Edit, RepositoryItemCheckedComboBoxEdit).Items.AddRange(res)

            BarEditItemAppointmentFilter.EditValue = preds
            BarEditLocalizacao.EditValue = pla
            BarEditItemFilterResourcee.EditValue = lres


            ' Appointments and resources are emptied before rebinding so stale rows from a
            ' previous load don't remain.
            SchedulerControl1.Storage.Appointments.Clear()
            SchedulerControl1.Storage.Resources.Clear()

            SchedulerControl1.OptionsCustomization.AllowDisplayAppointmentForm = AllowDisplayAppointmentForm.Never
            SchedulerControl1.OptionsCustomization.AllowAppointmentEdit = UsedAppointmentType.None

            SchedulerControl1.TimelineView.AppointmentDisplayOptions.StartTimeVisibility = AppointmentTimeVisibility.Never
            SchedulerControl1.TimelineView.AppointmentDisplayOptions.EndTimeVisibility = AppointmentTimeVisibility.Never
            SchedulerControl1.GanttView.AppointmentDisplayOptions.StartTimeVisibility = AppointmentTimeVisibility.Never
            SchedulerControl1.GanttView.AppointmentDisplayOptions.EndTimeVisibility = AppointmentTimeVisibility.Never
            SchedulerControl1.OptionsCustomization.AllowAppointmentCreate = UsedAppointmentType.None
            BindSchedulerStorageToData()
        Catch ex As Exception
            MsgBox("Erro ao popular: " + ex.Message)
        Finally
            SchedulerControl1.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Finds the datasource query and its connection and runs it. When it gets a table, it binds
    ''' the table as the appointment source and builds the colour labels. An empty query or a null
    ''' table leaves the storage untouched.
    ''' </summary>
    Private Sub BindAppointments()

        Dim arquivoIni_linhadp As String = pastaprojeto + "\" + pasta + "\ini\" + CurrentTabFolder() + "\layout.ini"
        Dim nomedatasource As String = INIRead(arquivoIni_linhadp, projeto, "nomedatasource", String.Empty, False, False)
        'caso nada seja especificado usar o padrão
        If Trim(nomedatasource) = "" Then
            nomedatasource = "LinhadoTempo"
        End If
        grava_log("nomedat-ltempo:", nomedatasource, "", "")

        If Trim(nomedatasource) <> "" Then
            ' The project-specific Datasources\projeto folder is tried first, then the shared
            ' datasources folder.
            Dim datasourcepath As String = pastaprojeto & "\Datasources\" & projeto & "\" & nomedatasource & ".memo"
            If Not File.Exists(datasourcepath) Then
                datasourcepath = pastaprojeto & "\datasources\" & nomedatasource & ".memo"
            End If

            Dim queryStrdat As String = ""
            If File.Exists(datasourcepath) Then
                Dim fn As StreamReader = New StreamReader(datasourcepath)

                ' Each line is wrapped in spaces and followed by a newline so that tokens from
                ' adjacent lines don't join.
                Do While fn.Peek <> -1
                    queryStrdat = queryStrdat & " " & fn.ReadLine & " " & vbNewLine
                Loop
                fn.Close()
            End If

            queryStrdat = form1.repc(form1.repq(decifrar(queryStrdat)), "", Nothing, Nothing)
            grava_log("query-ltempo:", queryStrdat, "", "")

            ' No query means no database call and no binding.
            If Trim(queryStrdat) <> "" Then

                Dim Connection_Name As String = decifrar(INIRead(sPath, projeto, nomedatasource & "_nomeconexao", String.Empty, False, False))
                Dim ODBC As String = ""
                Dim TIPOSQL As String = ""

                ' Drops the last four characters of sPath, for example "C:\x\proj.ini" becomes
                ' "C:\x\proj_conexao.ini".
                Dim arquivoIni_compart As String = Mid(sPath, 1, Len(sPath) - 4) & "_conexao.ini"
                ' The project connection uses the project's stringODBC. A named connection reads
                ' its string and type under its own section. When dconexao is set, the string is
                ' re-read from the shared _conexao.ini file.
                If Connection_Name = "Conexão do Projeto" Then
                    ODBC = INIRead(sPath, projeto, "stringODBC")
                    TIPOSQL = acha_conexao("")
                    If dconexao = True Then
                        ODBC = INIRead(arquivoIni_compart, projeto, "stringODBC")
                        TIPOSQL = acha_conexao("")
                        grava_log("dconexao projeto", ODBC, TIPOSQL, "")
                    End If
                Else
                    ODBC = decifrar(INIRead(sPath, Connection_Name, "nome_stringODBC", String.Empty, False, False))
                    TIPOSQL = decifrar(INIRead(sPath, Connection_Name, "tipo_stringODBC", String.Empty, False, False))

                    If dconexao = True Then
                        ODBC = decifrar(INIRead(arquivoIni_compart, Connection_Name, "nome_stringODBC", String.Empty, False, False))
                        TIPOSQL = acha_conexao("")
                        grava_log("dconexao", ODBC, TIPOSQL, "")
                    End If
                End If

                ' "propath" must be replaced before "path". Otherwise "propath" would become "pro"
                ' followed by the partner path.
                ODBC = Replace(ODBC, "propath", propath)
                ODBC = Replace(ODBC, "path", pparceiro(pastaprojeto, ""))

                ' When the global conexgeral flag is "True", string and type are re-read from the
                ' global file. This happens after the placeholder replacement, so these values
                ' keep any placeholders they contain.
                If Trim(INIRead(spathg, "geral", "conexgeral", "", False, False)) = "True" Then 'conexgeral
                    ODBC = decifrar(INIRead(spathg, Connection_Name, "nome_stringODBC", String.Empty, False, False))
                    TIPOSQL = decifrar(INIRead(spathg, Connection_Name, "tipo_stringODBC", String.Empty, False, False))
                End If
                Dim ODBCFinal As String = ODBC
                Dim sqltype As String = TIPOSQL
                Dim tipo As String = acha_tipoc(sqltype)

                ' ExecutaSQLDataTable takes its SQL from a TextBox, so the query is placed in a
                ' throwaway one.
                Dim ltBox As New TextBox
                ltBox.Text = queryStrdat
                Dim ltable As DataTable = form1.ExecutaSQLDataTable(ltBox, Trim(ODBCFinal), tipo, False, "")
                ' Labels are built only after the appointments are bound, and only when the query
                ' returned a table.
                If ltable IsNot Nothing Then
                    grava_log("result tline", Trim(ltable.Rows.Count), "", "")
                    SchedulerStorage1.Appointments.DataSource = ltable
                    CreateAppointmentLabels()
                End If


            End If

        End If

    End Sub
    ''' <summary>
    ''' Rebuilds the appointment label list from the distinct colour names returned by a query. It
    ''' follows the same datasource name and connection rules as BindAppointments.
    ''' </summary>
    Private Sub CreateAppointmentLabels()

        Dim arquivoIni_linhadp As String = pastaprojeto + "\" + pasta + "\ini\" + CurrentTabFolder() + "\layout.ini"
        Dim nomedatasource As String = INIRead(arquivoIni_linhadp, projeto, "nomedatasource", String.Empty, False, False)
        'caso nada seja especificado usar o padrão
        If Trim(nomedatasource) = "" Then
            nomedatasource = "LinhadoTempo"
        End If

        ' A <name>_corlabel.memo file in the project folder is tried first. If it is missing, the
        ' shared <name>.memo file is read instead.
        Dim datasourcepath As String = pastaprojeto & "\Datasources\" & projeto & "\" & nomedatasource & "_corlabel.memo"
        If Not File.Exists(datasourcepath) Then
            datasourcepath = pastaprojeto & "\datasources\" & nomedatasource & ".memo"
        End If

        Dim queryStrdat As String = ""
        If File.Exists(datasourcepath) Then
            Dim fn As StreamReader = New StreamReader(datasourcepath)

            Do While fn.Peek <> -1
                queryStrdat = queryStrdat & " " & fn.ReadLine & " " & vbNewLine
            Loop
            fn.Close()
        End If
        ' With no query text, the distinct values of the rcorlabel column are selected, for
        ' example "Select DISTINCT Cor from Agendamento" when rcorlabel is "Cor".
        If Trim(queryStrdat) = "" Then
            queryStrdat = "Select DISTINCT " + rcorlabel + " from Agendamento"
        End If
        queryStrdat = form1.repc(form1.repq(decifrar(queryStrdat)), "", Nothing, Nothing)
        grava_log("nomedat-ltempo:", nomedatasource, "", "")

        If Trim(nomedatasource) <> "" Then

            ' Connection resolution is identical to BindAppointments, including the placeholder
            ' order and the conexgeral override.
            Dim Connection_Name As String = decifrar(INIRead(sPath, projeto, nomedatasource & "_nomeconexao", String.Empty, False, False))
            Dim ODBC As String = ""
            Dim TIPOSQL As String = ""

            Dim arquivoIni_compart As String = Mid(sPath, 1, Len(sPath) - 4) & "_conexao.ini"
            If Connection_Name = "Conexão do Projeto" Then
                ODBC = INIRead(sPath, projeto, "stringODBC")
                TIPOSQL = acha_conexao("")
                If dconexao = True Then
                    ODBC = INIRead(arquivoIni_compart, projeto, "stringODBC")
                    TIPOSQL = acha_conexao("")
                    grava_log("dconexao projeto", ODBC, TIPOSQL, "")
                End If
            Else
                ODBC = decifrar(INIRead(sPath, Connection_Name, "nome_stringODBC", String.Empty, False, False))
                TIPOSQL = decifrar(INIRead(sPath, Connection_Name, "tipo_stringODBC", String.Empty, False, False))

                If dconexao = True Then
                    ODBC = decifrar(INIRead(arquivoIni_compart, Connection_Name, "nome_stringODBC", String.Empty, False, False))
                    TIPOSQL = acha_conexao("")
                    grava_log("dconexao", ODBC, TIPOSQL, "")
                End If
            End If

            ODBC = Replace(ODBC, "propath", propath)
            ODBC = Replace(ODBC, "path", pparceiro(pastaprojeto, ""))

            If Trim(INIRead(spathg, "geral", "conexgeral", "", False, False)) = "True" Then 'conexgeral
                ODBC = decifrar(INIRead(spathg, Connection_Name, "nome_stringODBC", String.Empty, False, False))
                TIPOSQL = decifrar(INIRead(spathg, Connection_Name, "tipo_stringODBC", String.Empty, False, False))
            End If
            Dim ODBCFinal As String = ODBC
            Dim sqltype As String = TIPOSQL
            Dim tipo As String = acha_tipoc(sqltype)

            Dim ltBox As New TextBox
            ltBox.Text = queryStrdat
            Dim ltable As DataTable = form1.ExecutaSQLDataTable(ltBox, Trim(ODBCFinal), tipo, False, "")
            ' With no result table, the existing labels are left in place.
            If ltable Is Nothing Then
                Exit Sub
            End If
            ' Clearing first means a reload replaces the labels instead of adding to them.
            SchedulerStorage1.Appointments.Labels.Clear()
            For r As Integer = 0 To ltable.Rows.Count - 1
                Dim labelColor = ltable.Rows(r)(rcorlabel).ToString
                If labelColor.Trim <> "" Then
                    ' The colour name serves as the label's id, display name and menu caption.
                    ' Color.FromName maps "Red" to the named colour, and a name that is not a
                    ' known colour yields a colour with all components zero.
                    SchedulerStorage1.Appointments.Labels.Add(labelColor, labelColor, labelColor, Color.FromName(labelColor))

                End If


            Next

        End If

    End Sub

End Class
