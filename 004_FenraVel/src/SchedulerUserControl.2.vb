' Configures a DevExpress scheduler user control and fills it with resources, appointments and
' colour labels from external SQL queries. Load sets fixed view options: grouping by resource,
' timeline scales, no user-created or user-edited appointments, hidden start and end times and
' five resources per page. It also restores a saved XML layout. atualiza refreshes the three
' filter combos, empties the storage and then calls BindSchedulerStorageToData. BindAppointments
' runs the datasource query and only then calls CreateAppointmentLabels, which rebuilds the label
' collection from a second query against the same connection. muda switches a custom Gantt cell
' painter on and off.
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Drawing
Imports System.IO

Partial Public Class SchedulerUserControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Column name used both in the default label query and to read each label caption from its
    ''' result rows.
    ''' </summary>
    Private rcorlabel As String
    ''' <summary>
    ''' Argument passed to GetPredefinedSubjects to obtain the appointment filter items in atualiza.
    ''' </summary>
    Private rapontamento As String
    ''' <summary>
    ''' Argument passed to GetPredefinedSubjects to obtain the location filter items in atualiza.
    ''' </summary>
    Private rlocalizacao As String
    ''' <summary>
    ''' Incremented once on each Load, so it is 1 after the first load of a fresh control.
    ''' </summary>
    Private lastInsertedResID As Integer

    Friend WithEvents SchedulerControl1 As DevExpress.XtraScheduler.SchedulerControl
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl

    Private Sub SchedulerUserControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SchedulerControl1.GroupType = SchedulerGroupType.Resource
        Me.SchedulerControl1.TimelineView.Scales.Clear()
        Me.SchedulerControl1.TimelineView.Scales.Add(New TimeScaleMonth())
        Me.SchedulerControl1.TimelineView.Scales.Add(New TimeScaleDay())
        ' The hour scale is added disabled, so the timeline shows only month and day rows unless
        ' something enables it later.
        Me.SchedulerControl1.TimelineView.Scales.Add(New TimeScaleHour() With {.Enabled = False})
        Me.SchedulerControl1.Start = DateTime.Now
        ' Any mode value other than "desenv" hides this ribbon group.
        If modo <> "desenv" Then
            Me.RibbonPageGroup2.Visible = False
        End If

        Me.lastInsertedResID = Me.lastInsertedResID + 1

        ' The path points to the XML layout file; for project "P" it ends in "\ini\<tab
        ' folder>\P_scheduler.xml".
        Dim jsonPath As String = pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\" & projeto & "_scheduler.xml"

        ' The layout is restored before the options below are assigned, so those assignments
        ' override matching values saved in the XML. With no file, the control keeps its designer
        ' settings.
        If File.Exists(jsonPath) Then
            ' Carrega em .xml!
            Me.SchedulerControl1.RestoreLayoutFromXml(jsonPath)
        End If

        Me.RibbonControl1.AllowMinimizeRibbon = True

        ' The ribbon's resource bar item uses the popup checked list box's repository settings as
        ' its editor.
        Me.BarEditItemResource.Edit = Me.ResourcesPopupCheckedListBoxControl1.Properties
        ' Prevent the automatical appearance of the Appointment Form if a user clicks within the scheduler.
        Me.SchedulerControl1.OptionsCustomization.AllowDisplayAppointmentForm = AllowDisplayAppointmentForm.Never
        ' Prevent a user from opening the Appointment Form by pressing Enter or double-clicking an appointment.
        Me.SchedulerControl1.OptionsCustomization.AllowAppointmentEdit = UsedAppointmentType.None
        ' Appointments are drawn at their exact times instead of being stretched to whole cells.
        Me.SchedulerControl1.TimelineView.AppointmentDisplayOptions.SnapToCellsMode = AppointmentSnapToCellsMode.Never
        Me.SchedulerControl1.TimelineView.AppointmentDisplayOptions.StartTimeVisibility = AppointmentTimeVisibility.Never
        Me.SchedulerControl1.TimelineView.AppointmentDisplayOptions.EndTimeVisibility = AppointmentTimeVisibility.Never
        Me.SchedulerControl1.GanttView.AppointmentDisplayOptions.StartTimeVisibility = AppointmentTimeVisibility.Never
        Me.SchedulerControl1.GanttView.AppointmentDisplayOptions.EndTimeVisibility = AppointmentTimeVisibility.Never

        DirectCast(Me.SchedulerControl1.WorkWeekView, DayView).AppointmentDisplayOptions.StartTimeVisibility = AppointmentTimeVisibility.Never
        DirectCast(Me.SchedulerControl1.WorkWeekView, DayView).AppointmentDisplayOptions.EndTimeVisibility = AppointmentTimeVisibility.Never

        Me.SchedulerControl1.DayView.AppointmentDisplayOptions.StartTimeVisibility = AppointmentTimeVisibility.Never
        Me.SchedulerControl1.DayView.AppointmentDisplayOptions.EndTimeVisibility = AppointmentTimeVisibility.Never

        Me.SchedulerControl1.MonthView.AppointmentDisplayOptions.StartTimeVisibility = AppointmentTimeVisibility.Never
        Me.SchedulerControl1.MonthView.AppointmentDisplayOptions.EndTimeVisibility = AppointmentTimeVisibility.Never

        Me.SchedulerControl1.WeekView.AppointmentDisplayOptions.StartTimeVisibility = AppointmentTimeVisibility.Never
        Me.SchedulerControl1.WeekView.AppointmentDisplayOptions.EndTimeVisibility = AppointmentTimeVisibility.Never
        Me.SchedulerControl1.GanttView.AppointmentDisplayOptions.EndTimeVisibility = AppointmentTimeVisibility.Never
        ' Together with the form and edit settings above, this leaves users unable to create, edit
        ' or open appointments, so appointments come only from the bound query.
        Me.SchedulerControl1.OptionsCustomization.AllowAppointmentCreate = UsedAppointmentType.None

        ' Every view pages its resources five at a time.
        Me.SchedulerControl1.TimelineView.ResourcesPerPage = 5
        Me.SchedulerControl1.TimelineView.CellsAutoHeightOptions.Enabled = True
        Me.SchedulerControl1.TimelineView.TimelineScrollBarVisible = True
        Me.SchedulerControl1.GanttView.ResourcesPerPage = 5
        Me.SchedulerControl1.GanttView.CellsAutoHeightOptions.Enabled = True

        Me.SchedulerControl1.WorkWeekView.ResourcesPerPage = 5
        Me.SchedulerControl1.DayView.ResourcesPerPage = 5
        Me.SchedulerControl1.MonthView.ResourcesPerPage = 5
        Me.SchedulerControl1.WeekView.ResourcesPerPage = 5

        HideWeekends(True)
    End Sub

    ''' <summary>
    ''' Paints Gantt view cells itself and sets Handled so the default painting is skipped. In any
    ''' other view Handled stays False and the control draws normally. It runs only while muda(True)
    ''' has attached it.
    ''' </summary>
    Private Sub schedulerControl1_CustomDrawTimeCell(ByVal sender As Object, ByVal e As CustomDrawObjectEventArgs)
        Dim control As SchedulerControl = DirectCast(sender, SchedulerControl)
        If control.ActiveViewType = SchedulerViewType.Gantt Then
            Dim viewInfo As TimeCell = DirectCast(e.ObjectInfo, TimeCell)
            ' A selected cell gets the selection fill only when the control has focus or keeps its
            ' selection visible. Otherwise it falls through and is painted like an unselected
            ' cell.
            If viewInfo.Selected Then
                If control.Focused OrElse Not control.OptionsView.HideSelection Then
                    viewInfo.SelectionAppearance.FillRectangle(viewInfo.Cache, viewInfo.ContentBounds)
                    e.Handled = True
                    Return
                End If
            End If
            Dim isWorkDay As Boolean = Me.SchedulerControl1.WorkDays.IsWorkDay(viewInfo.Interval.Start)
            ' Colours always come from the first resource colour schema, so all resources share
            ' one palette. Work days use the light cell colour and other days the plain one.
            Dim backColor As Color = If(isWorkDay, SchedulerControl1.ResourceColorSchemas(0).CellLight, SchedulerControl1.ResourceColorSchemas(0).Cell)

            viewInfo.Cache.FillRectangle(viewInfo.Cache.GetSolidBrush(backColor), viewInfo.ContentBounds)

            Dim borderColor As Color

            If isWorkDay Then
                ' A cell that ends an hour gets the darker variant of the border colour.
                borderColor = If(viewInfo.EndOfHour, SchedulerControl1.ResourceColorSchemas(0).CellLightBorderDark, SchedulerControl1.ResourceColorSchemas(0).CellLightBorder)
            Else
                borderColor = If(viewInfo.EndOfHour, SchedulerControl1.ResourceColorSchemas(0).CellBorderDark, SchedulerControl1.ResourceColorSchemas(0).CellBorder)
            End If

            ' The bottom, left and right border strips are filled after the background so they are
            ' drawn on top of it.
            viewInfo.Cache.FillRectangle(viewInfo.Cache.GetSolidBrush(borderColor), viewInfo.BottomBorderBounds)
            viewInfo.Cache.FillRectangle(viewInfo.Cache.GetSolidBrush(borderColor), viewInfo.LeftBorderBounds)
            viewInfo.Cache.FillRectangle(viewInfo.Cache.GetSolidBrush(borderColor), viewInfo.RightBorderBounds)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' True subscribes the custom painter and False unsubscribes it. Refresh repaints at once so
    ''' the change is visible.
    ''' </summary>
    Sub muda(ByVal tp As Boolean)
        If tp = True Then
            AddHandler SchedulerControl1.CustomDrawTimeCell, AddressOf schedulerControl1_CustomDrawTimeCell
            SchedulerControl1.Refresh()
        Else
            RemoveHandler SchedulerControl1.CustomDrawTimeCell, AddressOf schedulerControl1_CustomDrawTimeCell
            SchedulerControl1.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the three filter combos and reloads scheduler data inside one BeginUpdate/EndUpdate
    ''' pair. The inner Exit Sub calls sit inside the outer Try, so its Finally still runs EndUpdate
    ''' on every error path.
    ''' </summary>
    Sub atualiza()
        Me.SchedulerControl1.BeginUpdate()
        load_link()
        ' Captions come from the project section of the config INI, with the Portuguese defaults
        ' used when a key is absent.
        Me.BarEditItemFilterResourcee.Caption = INI.INIRead(pconfig(), projeto, "filtertext", "Filtro de Recursos:", False, False)
        Me.BarEditLocalizacao.Caption = INI.INIRead(pconfig(), projeto, "localizacaotext", "Filtro por Localização:", False, False)
        Me.BarEditItemAppointmentFilter.Caption = INI.INIRead(pconfig(), projeto, "apontamentotext", "Filtro de Apontamento:", False, False)

        Try
            Me.RibbonControl1.AllowMinimizeRibbon = True
            Dim getfiltroapontamento() As String
            Dim getfiltrolocalizacao() As String
            Dim getfiltrorecursos() As String
            Dim filtroapontamento As String = ""
            Dim filtrorecurso As String = ""
            Dim filtrolocalizacao As String

            Try
                getfiltrorecursos = GetPredefinedResources.ToArray
                ' With no predefined resources, form_link is shown with the datasource name, where
                ' a blank name falls back to "LinhadoTempo". The list is read again after the
                ' dialog closes, and it may still be empty.
                If getfiltrorecursos.Length = 0 Then
                    Dim nomedatasource As String = ""
                    nomedatasource = INI.INIRead(pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\" & "layout.ini", projeto, "nomedatasource", "LinhaDoTempo", False, False)
                    If Trim(nomedatasource) = "" Then
                        nomedatasource = "LinhadoTempo"
                    End If
                    form_link.nomedatasource = nomedatasource
                    form_link.ShowDialog()
                    getfiltrorecursos = GetPredefinedResources.ToArray
                End If
            Catch ex As Exception
                MsgBox("Erro ao popular-1: " & ex.Message)
                Exit Sub
            End Try

            ' filtrolocalizacao holds the joined resource names and filtrorecurso the joined
            ' location names. Each string is later assigned to the combo filled from the same
            ' array; resources {"A","B"} give "A, B" for the resource filter.
            filtrolocalizacao = String.Join(", ", getfiltrorecursos)

            Try
                getfiltroapontamento = GetPredefinedSubjects(rapontamento).ToArray
            Catch ex As Exception
                MsgBox("Erro ao popular-2: " & ex.Message)
                Exit Sub
            End Try

            filtroapontamento = String.Join(", ", getfiltroapontamento)
            Try
                getfiltrolocalizacao = GetPredefinedSubjects(rlocalizacao).ToArray
            Catch ex As Exception
                MsgBox("Erro ao popular-3: " & ex.Message)
                Exit Sub
            End Try

            filtrorecurso = String.Join(", ", getfiltrolocalizacao)

            'Recursos filter
            TryCast(Me.BarEditItemFilterResourcee.Edit, DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit).Items.Clear()
            ' Items are cleared before AddRange, so repeated refreshes do not pile up duplicate
            ' entries.
            TryCast(Me.BarEditItemAppointmentFilter.Edit, DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit).Items.Clear()
            TryCast(Me.BarEditLocalizacao.Edit, DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit).Items.Clear()

            TryCast(Me.BarEditItemAppointmentFilter.Edit, DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit).Items.AddRange(getfiltroapontamento)
            TryCast(Me.BarEditLocalizacao.Edit, DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit).Items.AddRange(getfiltrolocalizacao)
            TryCast(Me.BarEditItemFilterResourcee.Edit, DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit).Items.AddRange(getfiltrorecursos) 'para filtrar recurso

            'carrega recursos e filtros
            Me.BarEditItemAppointmentFilter.EditValue = filtroapontamento
            ' Assigning the comma-joined list of every item as the edit value starts each filter
            ' with all of its items checked.
            Me.BarEditLocalizacao.EditValue = filtrorecurso
            Me.BarEditItemFilterResourcee.EditValue = filtrolocalizacao

            ' The storage is emptied before rebinding, so no appointments or resources from the
            ' previous load remain.
            Me.SchedulerControl1.Storage.Appointments.Clear()
            Me.SchedulerControl1.Storage.Resources.Clear()

            ' These options are re-applied on every refresh with the same values Load uses.
            Me.SchedulerControl1.OptionsCustomization.AllowDisplayAppointmentForm = AllowDisplayAppointmentForm.Never
            Me.SchedulerControl1.OptionsCustomization.AllowAppointmentEdit = UsedAppointmentType.None

            Me.SchedulerControl1.TimelineView.AppointmentDisplayOptions.StartTimeVisibility = AppointmentTimeVisibility.Never
            Me.SchedulerControl1.TimelineView.AppointmentDisplayOptions.EndTimeVisibility = AppointmentTimeVisibility.Never
            Me.SchedulerControl1.GanttView.AppointmentDisplayOptions.StartTimeVisibility = AppointmentTimeVisibility.Never
            Me.SchedulerControl1.GanttView.AppointmentDisplayOptions.EndTimeVisibility = AppointmentTimeVisibility.Never
            Me.SchedulerControl1.OptionsCustomization.AllowAppointmentCreate = UsedAppointmentType.None
            BindSchedulerStorageToData()
        Catch ex As Exception
            MsgBox("Erro ao popular: " & ex.Message)
            Exit Sub
        Finally
            Me.SchedulerControl1.EndUpdate()
        End Try

    End Sub

    ''' <summary>
    ''' Reads the datasource query from a .memo file, works out which ODBC connection to use, runs
    ''' the query and binds the resulting table as the appointment source, then rebuilds the labels.
    ''' </summary>
    Private Sub BindAppointments()
        ' The datasource name comes from the tab's layout.ini, and a blank value falls back to
        ' "LinhadoTempo", so the non-blank check below always passes.
        Dim nomedatasource As String = INI.INIRead(pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\" & "layout.ini", projeto, "nomedatasource", String.Empty, False, False)
        If Trim(nomedatasource) = "" Then
            nomedatasource = "LinhadoTempo"
        End If
        grava_log("nomedat-ltempo:", nomedatasource, "", "")
        If (Trim(nomedatasource) <> "") Then
            ' The project's own Datasources subfolder is tried first, then the shared datasources
            ' folder.
            Dim filename As String = pastaprojeto & "\Datasources\" & projeto & "\" & nomedatasource & ".memo"
            If Not System.IO.File.Exists(filename) Then
                filename = pastaprojeto & "\datasources\" & nomedatasource & ".memo"
            End If

            Dim linha_cmd As String = ""
            If (File.Exists(filename)) Then
                Dim sr As StreamReader = New StreamReader(filename)
                ' Each line is wrapped in spaces and ends with a newline, so the end of one line
                ' cannot fuse with the start of the next.
                Do While sr.Peek() <> -1
                    linha_cmd = linha_cmd & " " & sr.ReadLine() + " " + vbNewLine
                Loop
                sr.Close()
            End If
            ' The text is deciphered and passed through repq and repc before it runs. A missing
            ' file leaves it empty, and the empty-query check below then skips execution.
            linha_cmd = nform.repc(nform.repq(decifrar(linha_cmd)), "", Nothing, Nothing)
            grava_log("query-ltempo:", linha_cmd, "", "")

            If (Trim(linha_cmd) <> "") Then
                ' The connection name is stored per datasource under "<name>_nomeconexao". The
                ' value "Conexão do Projeto" selects the project's own connection string; any
                ' other value names an INI section holding an enciphered ODBC string and type.
                Dim sbanco As String = Module1.decifrar(INI.INIRead(sPath, projeto, nomedatasource + "_nomeconexao", String.Empty, False, False))
                Dim nomeodbc As String = ""
                Dim tipoodbc As String = ""
                ' cpath drops the last four characters of sPath and appends "_conexao.ini", so
                ' "C:\p\proj.ini" becomes "C:\p\proj_conexao.ini". It is read only when dconexao
                ' is True.
                Dim cpath As String = Mid(sPath, 1, Len(sPath) - 4) + "_conexao.ini"
                If sbanco = "Conexão do Projeto" Then
                    nomeodbc = INI.INIRead(sPath, projeto, "stringODBC")
                    tipoodbc = acha_conexao("")
                    If dconexao = True Then
                        nomeodbc = INI.INIRead(cpath, projeto, "stringODBC")
                        tipoodbc = acha_conexao("")
                        grava_log("dconexao projeto", "", tipoodbc, "")
                    End If
                Else
                    nomeodbc = Module1.decifrar(INI.INIRead(sPath, sbanco, "nome_stringODBC", String.Empty, False, False))
                    tipoodbc = Module1.decifrar(INI.INIRead(sPath, sbanco, "tipo_stringODBC", String.Empty, False, False))
                    If dconexao = True Then
                        nomeodbc = Module1.decifrar(INI.INIRead(cpath, sbanco, "nome_stringODBC", String.Empty, False, False))
                        tipoodbc = acha_conexao("")
                        grava_log("dconexao", "", tipoodbc, "")
                    End If
                End If
                ' "propath" is replaced before "path" because "path" is contained in "propath";
                ' the reverse order would turn "propath" into "pro" followed by the partner path.
                nomeodbc = Replace(nomeodbc, "propath", propath)
                nomeodbc = Replace(nomeodbc, "path", pparceiro(pastaprojeto, ""))

                ' When the global INI sets conexgeral to "True", its settings for the same
                ' connection name replace everything above, and the placeholder replacements are
                ' not applied to them.
                If Trim(INI.INIRead(spathg, "geral", "conexgeral", "", False, False)) = "True" Then
                    nomeodbc = decifrar(INI.INIRead(spathg, sbanco, "nome_stringODBC", String.Empty, False, False))
                    tipoodbc = decifrar(INI.INIRead(spathg, sbanco, "tipo_stringODBC", String.Empty, False, False))
                End If

                Dim tipoc As String = acha_tipoc(tipoodbc)

                ' The SQL is handed over in a new TextBox because ExecutaSQLDataTable takes its
                ' query from a TextBox.
                Dim tx As TextBox = New TextBox
                tx.Text = linha_cmd
                Dim result As System.Data.DataTable = nform.ExecutaSQLDataTable(tx, Trim(nomeodbc), tipoc, False, "", "")
                ' The data source and labels change only when the query returns a table; a Nothing
                ' result leaves the previous data source in place.
                If (Not result Is Nothing) Then
                    grava_log("result tline", Trim(CStr(result.Rows.Count)), "", "")
                    Me.SchedulerStorage1.Appointments.DataSource = result
                    CreateAppointmentLabels()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the appointment label list from a second query, one label per non-blank value of
    ''' column rcorlabel, each coloured by reading that value as a colour name.
    ''' </summary>
    Private Sub CreateAppointmentLabels()
        Dim nomedatasource As String = INI.INIRead(pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\" & "layout.ini", projeto, "nomedatasource", String.Empty, False, False)
        If Trim(nomedatasource) = "" Then
            nomedatasource = "LinhadoTempo"
        End If
        Dim filename As String = pastaprojeto & "\Datasources\" & projeto & "\" & nomedatasource & "_corlabel.memo"
        If Not System.IO.File.Exists(filename) Then
            ' With no project-specific label file, this falls back to the label query file in the
            ' shared datasources folder.
            filename = pastaprojeto & "\datasources\" & nomedatasource & "_corlabel.memo"
        End If
        Dim linha_cmd As String = ""
        If (File.Exists(filename)) Then
            Dim sr As StreamReader = New StreamReader(filename)
            Do While sr.Peek() <> -1
                linha_cmd = linha_cmd & " " & sr.ReadLine() + " " + vbNewLine
            Loop
            sr.Close()
        End If
        ' With no label file, or an empty one, the query defaults to the distinct rcorlabel values
        ' of Agendamento; rcorlabel "Cor" gives "Select DISTINCT Cor from Agendamento". This
        ' default also goes through decifrar below.
        If Trim(linha_cmd) = "" Then
            linha_cmd = "Select DISTINCT " & rcorlabel & " from Agendamento"
        End If

        linha_cmd = nform.repc(nform.repq(decifrar(linha_cmd)), "", Nothing, Nothing)

        grava_log("nomedat-ltempo:", nomedatasource, "", "")
        If (Trim(nomedatasource) <> "") Then
            ' Connection resolution repeats the steps in BindAppointments, so both queries run
            ' against the same connection.
            Dim sbanco As String = Module1.decifrar(INI.INIRead(sPath, projeto, nomedatasource + "_nomeconexao", String.Empty, False, False))
            Dim nomeodbc As String = ""
            Dim tipoodbc As String = ""
            Dim cpath As String = Mid(sPath, 1, Len(sPath) - 4) + "_conexao.ini"
            If sbanco = "Conexão do Projeto" Then
                nomeodbc = INI.INIRead(sPath, projeto, "stringODBC")
                tipoodbc = acha_conexao("")
                If dconexao = True Then
                    nomeodbc = INI.INIRead(cpath, projeto, "stringODBC")
                    tipoodbc = acha_conexao("")
                    grava_log("dconexao projeto", "", tipoodbc, "")
                End If
            Else
                nomeodbc = Module1.decifrar(INI.INIRead(sPath, sbanco, "nome_stringODBC", String.Empty, False, False))
                tipoodbc = Module1.decifrar(INI.INIRead(sPath, sbanco, "tipo_stringODBC", String.Empty, False, False))
                If dconexao = True Then
                    nomeodbc = Module1.decifrar(INI.INIRead(cpath, sbanco, "nome_stringODBC", String.Empty, False, False))
                    tipoodbc = acha_conexao("")
                    grava_log("dconexao", "", tipoodbc, "")
                End If
            End If
            nomeodbc = Replace(nomeodbc, "propath", propath)
            nomeodbc = Replace(nomeodbc, "path", pparceiro(pastaprojeto, ""))

            If Trim(INI.INIRead(spathg, "geral", "conexgeral", "", False, False)) = "True" Then
                nomeodbc = decifrar(INI.INIRead(spathg, sbanco, "nome_stringODBC", String.Empty, False, False))
                tipoodbc = decifrar(INI.INIRead(spathg, sbanco, "tipo_stringODBC", String.Empty, False, False))
            End If

            Dim tipoc As String = acha_tipoc(tipoodbc)

            Dim tx As TextBox = New TextBox
            tx.Text = linha_cmd
            Dim result As System.Data.DataTable = nform.ExecutaSQLDataTable(tx, Trim(nomeodbc), tipoc, False, "", "")
            ' A query that returns Nothing exits before Labels.Clear, so the existing labels stay.
            If result Is Nothing Then Exit Sub

            Me.SchedulerStorage1.Appointments.Labels.Clear()
            For i As Integer = 0 To result.Rows.Count - 1
                ' A DBNull value becomes an empty string here and is skipped by the blank check.
                Dim caption As Object = result.Rows(i).Item(rcorlabel).ToString()

                If caption.Trim <> "" Then
                    ' The caption serves as label id, display name and menu caption.
                    ' Color.FromName maps a known name such as "Red" to that colour, while an
                    ' unknown name gives a colour whose ARGB components are all zero.
                    Me.SchedulerStorage1.Appointments.Labels.Add(caption, CStr(caption), CStr(caption), Color.FromName(CStr(caption)))
                End If
            Next
        End If
    End Sub
End Class
