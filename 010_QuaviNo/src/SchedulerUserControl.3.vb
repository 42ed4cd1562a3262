' Loads scheduler resources from a SQL query kept in a per-project .memo file, maps configurable
' column names onto DevExpress scheduler fields, and builds value lists for the filter editors.
' load_link fills the r* fields with column names from pconfig, and SetupMappings copies them into
' SchedulerStorage1, so load_link must run before BindSchedulerStorageToData. BindResources keeps
' its query result in resultsr, and ResourceCollectionLoaded later reads that table by row index
' to attach images. Toolbar handlers reload or save layout XML and view settings, edit the data
' source name in layout.ini, and clear the tab. FilterAppointment hides appointments whose subject
' or location is not among the comma-separated filter values.
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Native
Imports System.IO
Partial Public Class SchedulerUserControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Resource table from the last BindResources run; ResourceCollectionLoaded reads it by index,
    ''' so its row order must match SchedulerStorage1.Resources.
    ''' </summary>
    Private resultsr As DataTable
    ''' <summary>
    ''' This field and the ones below hold query column names read by load_link, not data values.
    ''' </summary>
    Private rimagem As String
    Private rid As String
    Private ridr As String
    Private rnome As String
    Private rcor As String
    Private rdatainicial As String
    Private rdatafinal As String
    Private rdescricao As String
    Private rpercentual As String
    Private ridrecurso As String

    Friend WithEvents ChangeScaleWidthItem1 As DevExpress.XtraScheduler.UI.ChangeScaleWidthItem

    ''' <summary>
    ''' Resolves the data source name, reads its query text, picks a connection string and type,
    ''' runs the query, converts the color column and binds the table. It returns without touching
    ''' DataSource when the query text is blank or the result is Nothing; any exception is shown in
    ''' a message box.
    ''' </summary>
    Private Sub BindResources()
        Try
            Dim tlinename, squeryl, table1, x8Nome, x8Nomecon, Linedatasource, scaminholayout, slayoutproj As String
            ' layout.ini sits in the ini folder of the current tab, and its projeto section names
            ' the data source.
            slayoutproj = pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\layout.ini"
            tlinename = INI.INIRead(slayoutproj, projeto, "nomedatasource", "")
            If Trim(tlinename) = "" Then
                tlinename = "LinhadoTempo"
            End If
            grava_log("nomedat-ltempo:", tlinename, "", "")
            If Trim(tlinename) <> "" Then
                Linedatasource = tlinename
                ' A project-specific <name>_recurso.memo is preferred; the shared
                ' datasources\<name>.memo is used only when it is missing.
                scaminholayout = pastaprojeto & "\Datasources\" & projeto & "\" & Linedatasource & "_recurso.memo"
                If Not IO.File.Exists(scaminholayout) Then
                    scaminholayout = pastaprojeto & "\datasources\" & Linedatasource & ".memo"
                End If
                table1 = ""
                If IO.File.Exists(scaminholayout) Then

                    Dim objReader As New StreamReader(scaminholayout)
                    ' Each line is padded with spaces and a CRLF so that concatenated lines do not
                    ' fuse tokens; for example, "SELECT a" and "FROM t" become " SELECT a " and "
                    ' FROM t " on separate lines. If the file is missing, table1 stays empty.
                    While objReader.Peek() <> -1
                        table1 = table1 & " " & objReader.ReadLine & " " & vbCrLf
                    End While
                    objReader.Close()
                End If
                ' The raw text goes through decifrar, then form1.repq, then form1.repc; a blank
                ' outcome ends the method at the next check.
                squeryl = form1.repc(form1.repq(decifrar(table1)), "", Nothing, Nothing)

                grava_log("query-ltempo:", squeryl, "", "")
                If Trim(squeryl) = "" Then
                    Exit Sub
                End If
                ' The connection name is stored in sPath under the key <datasource>_nomeconexao
                ' within the projeto section.
                x8Nomecon = decifrar(INI.INIRead(sPath, projeto, Linedatasource + "_nomeconexao"))
                x8Nome = ""
                Dim x8Tipo As String = ""
                ' sPath loses its last four characters and gains "_conexao.ini"; for example,
                ' "C:\p\proj.ini" becomes "C:\p\proj_conexao.ini".
                Dim xtrcstring As String = Mid(sPath, 1, Len(sPath) - 4) & "_conexao.ini"
                ' "Conexão do Projeto" selects the project-level stringODBC with its type from
                ' acha_conexao; any other name selects that connection's own section. When
                ' dconexao is True, the string is re-read from the _conexao.ini file instead.
                If x8Nomecon = "Conexão do Projeto" Then
                    '***** projeto
                    x8Nome = INI.INIRead(sPath, projeto, "stringODBC")
                    x8Tipo = acha_conexao("")
                    If dconexao = True Then
                        x8Nome = INI.INIRead(xtrcstring, projeto, "stringODBC")
                        x8Tipo = acha_conexao("")
                        grava_log("dconexao projeto", "", x8Tipo, "")
                    End If
                Else
                    x8Nome = decifrar(INI.INIRead(sPath, x8Nomecon, "nome_stringODBC"))
                    x8Tipo = decifrar(INI.INIRead(sPath, x8Nomecon, "tipo_stringODBC"))
                    If dconexao = True Then
                        x8Nome = decifrar(INI.INIRead(xtrcstring, x8Nomecon, "nome_stringODBC"))
                        x8Tipo = acha_conexao("")
                        grava_log("dconexao", "", x8Tipo, "")
                    End If
                End If
                ' "propath" is replaced before "path" because "path" is a substring of "propath";
                ' in the reverse order, "propath" would turn into "pro" followed by the path
                ' value.
                x8Nome = Replace(x8Nome, "propath", propath)
                x8Nome = Replace(x8Nome, "path", pparceiro(pastaprojeto, ""))
                ' When conexgeral is "True" in spathg, both name and type are taken from spathg,
                ' so these values skip the placeholder replacement above.
                Dim xconexgeral As String = Trim(INI.INIRead(spathg, "geral", "conexgeral", ""))
                If xconexgeral = "True" Then
                    x8Nome = decifrar(INI.INIRead(spathg, x8Nomecon, "nome_stringODBC"))
                    x8Tipo = decifrar(INI.INIRead(spathg, x8Nomecon, "tipo_stringODBC"))
                End If
                Dim cstring As String
                cstring = x8Tipo
                ' acha_tipoc turns the connection type into the dbc argument that
                ' ExecutaSQLDataTable expects.
                Dim dbc As String = acha_tipoc(cstring)
                ' ExecutaSQLDataTable takes its query through a TextBox, so a throwaway TextBox
                ' carries the text.
                Dim q10 As New TextBox
                q10.Text = squeryl
                resultsr = form1.ExecutaSQLDataTable(q10, Trim(x8Nome), dbc, False, "")
                If resultsr Is Nothing Then
                    Exit Sub
                End If
                grava_log("query-ltempo:", Trim(resultsr.Rows.Count), "", "")
                For results As Integer = 0 To resultsr.Rows.Count - 1
                    ' Each color name is stored as a packed ARGB integer, matching ColorSaving =
                    ' ArgbColor; "Red" becomes -65536, and an unrecognised name gives 0.
                    resultsr.Rows(results).Item(rcor) = Drawing.Color.FromName(resultsr.Rows(results).Item(rcor).ToString()).ToArgb
                Next

                ' Assigning the DataSource loads the resource collection, which raises
                ' ResourceCollectionLoaded and reads resultsr.
                SchedulerStorage1.Resources.DataSource = resultsr
            End If
        Catch ex As Exception
            MsgBox("Erro ao popular recurso: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The mappings are set before the data sources so the storage reads columns by their
    ''' configured names; BeginUpdate/EndUpdate batch the changes into one refresh.
    ''' </summary>
    Private Sub BindSchedulerStorageToData()
        SchedulerStorage1.BeginUpdate()
        SetupMappings()
        BindResources()
        BindAppointments()
        SchedulerStorage1.EndUpdate()
    End Sub
    ''' <summary>
    ''' Each column name comes from pconfig under an sch_ key in the projeto section and falls back
    ''' to a literal default such as "id" or "nome" when the key is absent.
    ''' </summary>
    Sub load_link()
        rimagem = INI.INIRead(pconfig, projeto, "sch_imagem", "imagem")
        rid = INI.INIRead(pconfig, projeto, "sch_rid", "id")
        ridr = INI.INIRead(pconfig, projeto, "sch_ridr", "idr")
        rnome = INI.INIRead(pconfig, projeto, "sch_rnome", "nome")
        rcor = INI.INIRead(pconfig, projeto, "sch_rcor", "cor")
        rcorlabel = INI.INIRead(pconfig, projeto, "sch_rcorlabel", "corlabel")
        rdatainicial = INI.INIRead(pconfig, projeto, "sch_rdatainicial", "datainicial")
        rdatafinal = INI.INIRead(pconfig, projeto, "sch_rdatafinal", "datafinal")
        rapontamento = INI.INIRead(pconfig, projeto, "sch_rapontamento", "apontamento")
        rdescricao = INI.INIRead(pconfig, projeto, "sch_rdescricao", "descricao")
        rlocalizacao = INI.INIRead(pconfig, projeto, "sch_rlocalizacao", "localizacao")
        ridrecurso = INI.INIRead(pconfig, projeto, "sch_ridRecurso", "idRecurso")
        rpercentual = INI.INIRead(pconfig, projeto, "sch_rpercentual", "percentual")
    End Sub
    Private Sub SetupMappings()
        ' Appointment fields are mapped from the configured column names. ResourceId links each
        ' appointment to the resource whose Id column (ridr) holds the same value.
        SchedulerStorage1.Appointments.Mappings.AppointmentId = rid
        SchedulerStorage1.Appointments.Mappings.Start = rdatainicial
        SchedulerStorage1.Appointments.Mappings.End = rdatafinal
        SchedulerStorage1.Appointments.Mappings.Subject = rapontamento
        SchedulerStorage1.Appointments.Mappings.Description = rdescricao
        SchedulerStorage1.Appointments.Mappings.Location = rlocalizacao
        SchedulerStorage1.Appointments.Mappings.Label = rcorlabel
        SchedulerStorage1.Appointments.Mappings.ResourceId = ridrecurso
        SchedulerStorage1.Appointments.Mappings.PercentComplete = rpercentual
        SchedulerStorage1.Resources.Mappings.Id = ridr
        SchedulerStorage1.Resources.Mappings.Caption = rnome
        SchedulerStorage1.Resources.Mappings.Color = rcor
        ' The image column is exposed as the custom field ResourceImage, typed as Integer.
        SchedulerStorage1.Resources.CustomFieldMappings.Add(New ResourceCustomFieldMapping("ResourceImage", rimagem, FieldValueType.Integer))
        SchedulerStorage1.Resources.ColorSaving = ColorSavingType.ArgbColor
    End Sub

    ''' <summary>
    ''' Reloads resources and then appointments from &lt;projeto&gt;_resources.xml and
    ''' &lt;projeto&gt;_appointments.xml in the tab's ini folder; a missing file is skipped.
    ''' </summary>
    Private Sub BarButtonItem1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        Dim slayoutresources As String
        slayoutresources = pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\" & projeto & "_resources.xml"
        If File.Exists(slayoutresources) Then
            SchedulerControl1.Storage.Resources.LoadFromXml(slayoutresources)
        End If
        Dim slayoutapp As String
        slayoutapp = pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\" & projeto & "_appointments.xml"
        If File.Exists(slayoutapp) Then
            SchedulerControl1.Storage.Appointments.LoadFromXml(slayoutapp)
        End If
    End Sub
    Private Sub BarButtonItem2_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem2.ItemClick
        salvar()
    End Sub
    Private Sub SchedulerControl1_SelectionChanged(sender As Object, e As EventArgs) Handles SchedulerControl1.SelectionChanged
        ' We do not allow delete resource, which is serving as stub, used to render empty row in resources mode 
        BarButtonItem4.Enabled = Not SchedulerControl1.SelectedResource.Id.Equals(ResourceEmpty.Id)
        ' While the Gantt view is active, HideWeekends(True) is reapplied on every selection
        ' change.
        If SchedulerControl1.ActiveViewType = SchedulerViewType.Gantt Then HideWeekends(True)
    End Sub
    ''' <summary>
    ''' Saves the control layout to &lt;projeto&gt;_scheduler.xml and writes the current scale width
    ''' and view type to pconfig. Success is reported in form1.statusfiltros, and any failure is
    ''' shown in a message box.
    ''' </summary>
    Sub salvar()
        Try
            Dim slayoutscheduler As String = pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\" & projeto & "_scheduler.xml"
            SchedulerControl1.SaveLayoutToXml(slayoutscheduler)

            Dim resolacao, tipovisao As String
            resolacao = ChangeScaleWidthItem1.EditValue
            ' The view enum is stored as its integer value, converted to text for the INI entry.
            tipovisao = CInt(SchedulerControl1.ActiveViewType)
            INI.INIWrite(pconfig, projeto, "sched_scale", resolacao)
            INI.INIWrite(pconfig, projeto, "sched_view", tipovisao)

            form1.statusfiltros.Text = "Salvo com sucesso!"
        Catch ex As Exception
            MsgBox("Erro ao salvar: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Lets the user edit the data source name through form_dashb. The default is "LinhaDoTempo"
    ''' when the key is absent and "LinhadoTempo" when it is blank. A blank answer leaves layout.ini
    ''' unchanged.
    ''' </summary>
    Private Sub BarButtonItem5_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem5.ItemClick
        Dim tlinename, slayoutproj As String
        slayoutproj = pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\layout.ini"
        tlinename = INI.INIRead(slayoutproj, projeto, "nomedatasource", "LinhaDoTempo")
        If Trim(tlinename) = "" Then
            tlinename = "LinhadoTempo"
        End If
        form_dashb.textbox1.Text = tlinename
        form_dashb.ShowDialog()
        tlinename = form_dashb.textbox1.Text
        If Trim(tlinename) <> "" Then
            INI.INIWrite(slayoutproj, projeto, "nomedatasource", tlinename)
        End If
    End Sub
    ''' <summary>
    ''' After confirmation, deletes the tline_1 section from the file at vpathf(0) and empties tabp
    ''' by removing its first control until none remain.
    ''' </summary>
    Private Sub BarButtonItem9_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem9.ItemClick
        If MsgBox("Deseja realmente excluir?", MsgBoxStyle.YesNo) = vbYes Then
            Dim slay = vpathf(0)
            INI.INIDeleteSec(slay, "tline_1")

            While tabp.Controls.Count > 0
                tabp.Controls.RemoveAt(0)
            End While
        End If
    End Sub
    ''' <summary>
    ''' Cancelling hides the appointment. Each filter text is split on the exact separator ", ", so
    ''' "A, B" gives {"A","B"} while "A,B" stays a single value. An empty editor lets everything
    ''' through, and an appointment is kept only if both its subject and its location pass.
    ''' </summary>
    Private Sub SchedulerStorage1_FilterAppointment(sender As Object, e As DevExpress.XtraScheduler.PersistentObjectCancelEventArgs) Handles SchedulerStorage1.FilterAppointment
        Dim inLowestCategoryIDFilter As Boolean = True
        Dim inHighestCategoryIDFilter As Boolean = True

        If BarEditItemAppointmentFilter.EditValue IsNot Nothing AndAlso BarEditItemAppointmentFilter.EditValue.ToString() <> "" Then
            Dim texto As String = BarEditItemAppointmentFilter.EditValue.ToString()
            Dim texto1() As String = {", "}
            inLowestCategoryIDFilter = texto.Split(texto1, StringSplitOptions.None).Contains(TryCast(e.Object, Appointment).Subject)
        End If
        If BarEditLocalizacao.EditValue IsNot Nothing AndAlso BarEditLocalizacao.EditValue.ToString() <> "" Then
            Dim texto As String = BarEditLocalizacao.EditValue.ToString()
            Dim texto1() As String = {", "}
            inHighestCategoryIDFilter = texto.Split(texto1, StringSplitOptions.None).Contains(TryCast(e.Object, Appointment).Location)
        End If
        e.Cancel = Not (inLowestCategoryIDFilter AndAlso inHighestCategoryIDFilter)
    End Sub
    ''' <summary>
    ''' Follows the same query and connection resolution as BindResources and returns the rnome
    ''' column of every row in query order, duplicates included. It returns an empty list when the
    ''' query result is Nothing, and Nothing when the query text is blank or an exception is caught.
    ''' </summary>
    Public Function GetPredefinedResources() As List(Of String)
        Try
            Dim tlinename, squeryl, x8Nome, x8Nomecon, Linedatasource, slayoutlinedat, slayoutproj As String
            slayoutproj = pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\layout.ini"
            tlinename = INI.INIRead(slayoutproj, projeto, "nomedatasource", "")
            If Trim(tlinename) = "" Then
                tlinename = "LinhadoTempo"
            End If
            grava_log("nomedat-ltempo:", tlinename, "", "")
            If Trim(tlinename) <> "" Then
                Linedatasource = tlinename

                slayoutlinedat = pastaprojeto & "\Datasources\" & projeto & "\" & Linedatasource & "_recurso.memo"
                If Not IO.File.Exists(slayoutlinedat) Then
                    slayoutlinedat = pastaprojeto & "\datasources\" & Linedatasource & ".memo"
                End If
                Dim table1 As String = ""
                If IO.File.Exists(slayoutlinedat) Then

                    Dim objReader As New StreamReader(slayoutlinedat)
                    While objReader.Peek() <> -1
                        table1 = table1 & " " & objReader.ReadLine & " " & vbCrLf
                    End While
                    objReader.Close()
                End If
                squeryl = form1.repc(form1.repq(decifrar(table1)), "", Nothing, Nothing)

                grava_log("query-ltempo:", squeryl, "", "")
                If Trim(squeryl) = "" Then
                    Exit Function
                End If
                x8Nomecon = decifrar(INI.INIRead(sPath, projeto, Linedatasource + "_nomeconexao"))
                x8Nome = ""
                Dim x8Tipo As String = ""

                Dim xtrcstring As String = Mid(sPath, 1, Len(sPath) - 4) & "_conexao.ini"
                If x8Nomecon = "Conexão do Projeto" Then
                    '***** projeto
                    x8Nome = INI.INIRead(sPath, projeto, "stringODBC")
                    x8Tipo = acha_conexao("")
                    If dconexao = True Then
                        x8Nome = INI.INIRead(xtrcstring, projeto, "stringODBC")
                        x8Tipo = acha_conexao("")
                        grava_log("dconexao projeto", "", x8Tipo, "")
                    End If
                Else
                    x8Nome = decifrar(INI.INIRead(sPath, x8Nomecon, "nome_stringODBC"))
                    x8Tipo = decifrar(INI.INIRead(sPath, x8Nomecon, "tipo_stringODBC"))
                    If dconexao = True Then
                        x8Nome = decifrar(INI.INIRead(xtrcstring, x8Nomecon, "nome_stringODBC"))
                        x8Tipo = acha_conexao("")
                        grava_log("dconexao", "", x8Tipo, "")
                    End If
                End If
                x8Nome = Replace(x8Nome, "propath", propath)
                x8Nome = Replace(x8Nome, "path", pparceiro(pastaprojeto, ""))
                Dim xconexgeral As String = Trim(INI.INIRead(spathg, "geral", "conexgeral", ""))
                If xconexgeral = "True" Then
                    x8Nome = decifrar(INI.INIRead(spathg, x8Nomecon, "nome_stringODBC"))
                    x8Tipo = decifrar(INI.INIRead(spathg, x8Nomecon, "tipo_stringODBC"))
                End If
                Dim cstring As String
                cstring = x8Tipo
                Dim dbc As String = acha_tipoc(cstring)

                grava_log("query tline: ", squeryl, "", "")

                Dim q10 As New TextBox
                q10.Text = squeryl
                Dim resultsn As DataTable = form1.ExecutaSQLDataTable(q10, Trim(x8Nome), dbc, False, "")

                Dim resultsString As New List(Of String)()

                If resultsn IsNot Nothing Then
                    For i As Integer = 0 To resultsn.Rows.Count - 1
                        resultsString.Add(resultsn.Rows(i).Item(rnome).ToString())
                    Next
                    Return resultsString
                End If
                Return resultsString


            End If
        Catch ex As Exception
            MsgBox("Erro ao popular recurso: " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Returns the distinct values of column x, in first-seen order, from rows whose start and end
    ''' columns both parse as dates. It reads &lt;name&gt;.memo rather than the _recurso file, and
    ''' it returns Nothing when the query text is blank or an exception is caught.
    ''' </summary>
    Public Function GetPredefinedSubjects(x As String) As List(Of String)
        Try
            Dim tlinename, squeryl, x8Nome, x8Nomecon, Linedatasource, slayoutlinedat, slayoutproj As String
            slayoutproj = pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\layout.ini"
            ' No default is given here, so a missing key is caught by the blank check that
            ' follows.
            tlinename = INI.INIRead(slayoutproj, projeto, "nomedatasource")
            If Trim(tlinename) = "" Then
                tlinename = "LinhadoTempo"
            End If
            grava_log("nomedat-ltempo:", tlinename, "", "")
            If Trim(tlinename) <> "" Then
                Linedatasource = tlinename

                slayoutlinedat = pastaprojeto & "\Datasources\" & projeto & "\" & Linedatasource & ".memo"
                If Not IO.File.Exists(slayoutlinedat) Then
                    slayoutlinedat = pastaprojeto & "\datasources\" & Linedatasource & ".memo"
                End If
                Dim table1 As String = ""
                If IO.File.Exists(slayoutlinedat) Then

                    Dim objReader As New StreamReader(slayoutlinedat)
                    While objReader.Peek() <> -1
                        table1 = table1 & " " & objReader.ReadLine & " " & vbCrLf
                    End While
                    objReader.Close()
                End If
                squeryl = form1.repc(form1.repq(decifrar(table1)), "", Nothing, Nothing)

                grava_log("query-ltempo:", squeryl, "", "")
                If Trim(squeryl) = "" Then
                    Exit Function
                End If
                x8Nomecon = decifrar(INI.INIRead(sPath, projeto, Linedatasource + "_nomeconexao"))
                x8Nome = ""
                Dim x8Tipo As String = ""

                Dim xtrcstring As String = Mid(sPath, 1, Len(sPath) - 4) & "_conexao.ini"
                If x8Nomecon = "Conexão do Projeto" Then
                    '***** projeto
                    x8Nome = INI.INIRead(sPath, projeto, "stringODBC")
                    x8Tipo = acha_conexao("")
                    If dconexao = True Then
                        x8Nome = INI.INIRead(xtrcstring, projeto, "stringODBC")
                        x8Tipo = acha_conexao("")
                        grava_log("dconexao projeto", "", x8Tipo, "")
                    End If
                Else
                    x8Nome = decifrar(INI.INIRead(sPath, x8Nomecon, "nome_stringODBC"))
                    x8Tipo = decifrar(INI.INIRead(sPath, x8Nomecon, "tipo_stringODBC"))
                    If dconexao = True Then
                        x8Nome = decifrar(INI.INIRead(xtrcstring, x8Nomecon, "nome_stringODBC"))
                        x8Tipo = acha_conexao("")
                        grava_log("dconexao", "", x8Tipo, "")
                    End If
                End If
                x8Nome = Replace(x8Nome, "propath", propath)
                x8Nome = Replace(x8Nome, "path", pparceiro(pastaprojeto, ""))
                Dim xconexgeral As String = Trim(INI.INIRead(spathg, "geral", "conexgeral", ""))
                If xconexgeral = "True" Then
                    x8Nome = decifrar(INI.INIRead(spathg, x8Nomecon, "nome_stringODBC"))
                    x8Tipo = decifrar(INI.INIRead(spathg, x8Nomecon, "tipo_stringODBC"))
                End If
                Dim cstring As String
                cstring = x8Tipo
                Dim dbc As String = acha_tipoc(cstring)

                grava_log("query tline: ", x & ": " & squeryl, "", "")

                Dim q10 As New TextBox
                q10.Text = squeryl
                Dim resultsn As DataTable = form1.ExecutaSQLDataTable(q10, Trim(x8Nome), dbc, False, "")

                Dim resultsString As New List(Of String)()

                If resultsn IsNot Nothing Then
                    For i As Integer = 0 To resultsn.Rows.Count - 1
                        ' Rows whose start or end column is not a parseable date add nothing to
                        ' the list.
                        If IsDate(resultsn.Rows(i).Item(rdatainicial).ToString()) And IsDate(resultsn.Rows(i).Item(rdatafinal).ToString()) Then
                            Dim x9 = resultsn.Rows(i).Item(x).ToString()
                            ' Duplicates are dropped while first-seen order is kept; for example,
                            ' rows with "A", "B", "A" give ["A","B"].
                            If Not resultsString.Contains(x9) Then
                                resultsString.Add(x9)
                            End If
                        End If
                    Next
                    Return resultsString
                End If
                Return resultsString


            End If
        Catch ex As Exception
            ' The message includes the column name, so it shows which filter list failed.
            MsgBox("Erro ao popular filtro: " & Trim(x) & " " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' All three filter editors share this handler; refreshing the data re-runs filtering so new
    ''' values take effect.
    ''' </summary>
    Private Sub BarEditItemAppointmentFilter_EditValueChanged(sender As Object, e As EventArgs) Handles BarEditItemAppointmentFilter.EditValueChanged, BarEditLocalizacao.EditValueChanged, BarEditItemFilterResourcee.EditValueChanged
        SchedulerControl1.RefreshData()
    End Sub

    ''' <summary>
    ''' Resource i takes its image file name from row i of resultsr. The file is opened relative to
    ''' the current directory under ./images, and blank names are skipped.
    ''' </summary>
    Private Sub SchedulerStorage1_ResourceCollectionLoaded(sender As Object, e As EventArgs) Handles SchedulerStorage1.ResourceCollectionLoaded
        Try
            For i As Integer = 0 To SchedulerStorage1.Resources.Count - 1
                Dim sf8 As String = snull(resultsr.Rows(i).Item(rimagem), "")
                If Trim(sf8) <> "" Then
                    Dim stream = New FileStream("./images/" & sf8, FileMode.Open, FileAccess.Read)
                    SchedulerStorage1.Resources(i).SetImage(Image.FromStream(stream))
                End If
            Next
        Catch ex As Exception
            MsgBox("Erro ao adicionar imagem: " & ex.Message)
        End Try
    End Sub

    Private Sub RibbonControl1_Click(sender As Object, e As EventArgs) Handles RibbonControl1.Click
    End Sub
End Class
