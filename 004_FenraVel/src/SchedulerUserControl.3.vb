' Binds a DevExpress scheduler to resource and appointment rows fetched by SQL queries stored in
' .memo files, and handles its ribbon buttons, filters and resource images. load_link fills the
' column-name fields from the config INI, and SetupMappings reads those fields, so load_link must
' run first. BindSchedulerStorageToData then sets mappings, resources and appointments inside one
' BeginUpdate/EndUpdate pair. The filter edit values are split on ", " and checked in the
' FilterAppointment and FilterResource events, and any edit triggers RefreshData. salvar and the
' XML load button write and read layout, zoom and view files in the current tab's ini folder.
Imports System.Data.SqlClient
Imports System.IO
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.UI

Partial Public Class SchedulerUserControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' salvar reads this item's EditValue and stores it as the zoom setting under key
    ''' "sched_scale".
    ''' </summary>
    Friend WithEvents ChangeScaleWidthItem1 As DevExpress.XtraScheduler.UI.ChangeScaleWidthItem

    ''' <summary>
    ''' Resource table last fetched by BindResources; it becomes the storage's Resources DataSource,
    ''' so the storage reads its rows directly, with the colour column already rewritten to ARGB
    ''' integers.
    ''' </summary>
    Dim resultsr As DataTable
    ''' <summary>
    ''' These column-name fields are filled by load_link from "sch_*" keys. Until load_link runs
    ''' they are Nothing, so mappings set before then name no columns.
    ''' </summary>
    Dim rimagem As String
    Dim rid As String
    Dim ridr As String
    Dim rnome As String
    Dim rcor As String
    Dim rdatainicial As String
    Dim rdatafinal As String
    Dim rdescricao As String
    Dim rpercentual As String
    Dim ridrecurso As String
    ''' <summary>
    ''' Builds the resource list: it resolves the data source name, reads its SQL, resolves a
    ''' connection string and database type, runs the query and assigns the result to the storage.
    ''' Any exception ends in a message box and leaves the previous resource source in place.
    ''' </summary>
    Private Sub BindResources()
        Try
            ' Obtém o nome do datasource para recursos
            Dim nomedatasource As String = INI.INIRead(pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\layout.ini", projeto, "nomedatasource", String.Empty)
            ' A blank name falls back to "LinhadoTempo", so the non-blank check below always
            ' passes.
            If Trim(nomedatasource) = "" Then
                nomedatasource = "LinhadoTempo"
            End If
            grava_log("nomedat-ltempo:", nomedatasource)
            If Trim(nomedatasource) <> "" Then
                ' Define o caminho do arquivo para o datasource de recursos
                Dim arquivoPath As String = pastaprojeto & "\Datasources\" & projeto & "\" & nomedatasource & "_recurso.memo"
                ' The project-specific "<name>_recurso.memo" under Datasources\<projeto> wins;
                ' otherwise the shared "<name>.memo" is tried. If neither exists the query stays
                ' empty and nothing is run.
                If File.Exists(arquivoPath) = False Then
                    arquivoPath = pastaprojeto & "\datasources\" & nomedatasource & ".memo"
                End If
                Dim query As String = ""
                If File.Exists(arquivoPath) Then
                    Dim sr As New StreamReader(arquivoPath)
                    ' Each line is wrapped in spaces and ended with CRLF, so the last token of one
                    ' line cannot fuse with the first token of the next.
                    While sr.Peek <> -1
                        query = query & " " & sr.ReadLine() & " " & vbCrLf
                    End While
                    sr.Close()
                End If
                ' The file text passes through decifrar, then nform.repq, then nform.repc, in that
                ' order, before the blank check.
                query = nform.repc(nform.repq(decifrar(query)))
                grava_log("query-ltempo:", query)
                ' Executa a query para obter os recursos
                If Trim(query) <> "" Then
                    ' The connection name comes from key "<datasource>_nomeconexao" in sPath. The
                    ' literal "Conexão do Projeto" selects the project's own stringODBC; any other
                    ' value names an INI section holding an encoded string and type.
                    Dim nomeconexao As String = decifrar(INI.INIRead(sPath, projeto, nomedatasource & "_nomeconexao", String.Empty))
                    Dim stringConexao As String = ""
                    Dim tpbanco As String = ""
                    ' Alternate connection file: the last four characters of sPath are dropped and
                    ' "_conexao.ini" is appended, e.g. "C:\p\proj.ini" becomes
                    ' "C:\p\proj_conexao.ini".
                    Dim sp As String = Mid(sPath, 1, Len(sPath) - 4) & "_conexao.ini"
                    If nomeconexao = "Conexão do Projeto" Then
                        stringConexao = INI.INIRead(sPath, projeto, "stringODBC")
                        tpbanco = acha_conexao("")
                        ' With dconexao set, the string is re-read from the alternate file and the
                        ' type comes from acha_conexao("") instead of the INI.
                        If dconexao Then
                            stringConexao = INI.INIRead(sp, projeto, "stringODBC")
                            tpbanco = acha_conexao("")
                            grava_log("dconexao projeto", stringConexao, tpbanco)
                        End If
                    Else
                        stringConexao = decifrar(INI.INIRead(sPath, nomeconexao, "nome_stringODBC", String.Empty))
                        tpbanco = decifrar(INI.INIRead(sPath, nomeconexao, "tipo_stringODBC", String.Empty))
                        If dconexao Then
                            stringConexao = decifrar(INI.INIRead(sp, nomeconexao, "nome_stringODBC", String.Empty))
                            tpbanco = acha_conexao("")
                            grava_log("dconexao", stringConexao, tpbanco)
                        End If
                    End If
                    ' "propath" must be replaced before "path", because "path" is a substring of
                    ' "propath"; reversing the order would leave "pro" in front of the substituted
                    ' folder.
                    stringConexao = Replace(stringConexao, "propath", propath)
                    stringConexao = Replace(stringConexao, "path", pparceiro(pastaprojeto))
                    ' When spathg's geral/conexgeral trims to exactly "True", string and type are
                    ' both taken from spathg, discarding every value and substitution chosen
                    ' above.
                    If Trim(INI.INIRead(spathg, "geral", "conexgeral", "")) = "True" Then
                        stringConexao = decifrar(INI.INIRead(spathg, nomeconexao, "nome_stringODBC", String.Empty))
                        tpbanco = decifrar(INI.INIRead(spathg, nomeconexao, "tipo_stringODBC", String.Empty))
                    End If
                    ' The raw type passes through acha_tipoc before it is handed to the executor.
                    Dim tpbanco1 As String = acha_tipoc(tpbanco)
                    ' nform.ExecutaSQLDataTable receives its SQL through a TextBox, so a throwaway
                    ' one carries the query text.
                    Dim text As New TextBox
                    text.Text = query
                    resultsr = nform.ExecutaSQLDataTable(text, Trim(stringConexao), tpbanco1)
                    If resultsr IsNot Nothing Then
                        grava_log("query-ltempo:", Trim(resultsr.Rows.Count))
                        ' Converte os nomes das cores da coluna de cor para valores ARGB
                        For i = 0 To resultsr.Rows.Count - 1
                            ' Each colour name is turned into a packed ARGB integer to match
                            ' ColorSaving = ArgbColor. For example, "Red" becomes -65536
                            ' (0xFFFF0000), and a name Color.FromName does not know gives 0.
                            resultsr.Rows(i)(rcor) = Color.FromName(resultsr.Rows(i)(rcor)).ToArgb
                        Next
                        ' The image handler then reads each resource's image from its ResourceImage
                        ' field, mapped to the rimagem column.
                        SchedulerStorage1.Resources.DataSource = resultsr
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("Erro ao popular recurso: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Mappings are set before either data source is assigned, because the storage reads rows
    ''' through them. BeginUpdate/EndUpdate batch the changes, and BindResources catches its own
    ''' errors, so EndUpdate is still reached after a failed resource load.
    ''' </summary>
    Private Sub BindSchedulerStorageToData()
        SchedulerStorage1.BeginUpdate()
        SetupMappings() ' Mapear as propriedades do appointment e resource
        BindResources()

        BindAppointments()   ' Vincular os compromissos (appointments)
        SchedulerStorage1.EndUpdate()
    End Sub
    ''' <summary>
    ''' Reads 13 column names from the pconfig() INI, section projeto. Each key uses the "sch_"
    ''' prefix, and a missing key yields the default shown, e.g. sch_rnome → "nome".
    ''' </summary>
    Public Sub load_link()
        rimagem = INI.INIRead(pconfig(), projeto, "sch_imagem", "imagem")
        rid = INI.INIRead(pconfig(), projeto, "sch_rid", "id")
        ridr = INI.INIRead(pconfig(), projeto, "sch_ridr", "idr")
        rnome = INI.INIRead(pconfig(), projeto, "sch_rnome", "nome")
        rcor = INI.INIRead(pconfig(), projeto, "sch_rcor", "cor")
        rcorlabel = INI.INIRead(pconfig(), projeto, "sch_rcorlabel", "corlabel")
        rdatainicial = INI.INIRead(pconfig(), projeto, "sch_rdatainicial", "datainicial")
        rdatafinal = INI.INIRead(pconfig(), projeto, "sch_rdatafinal", "datafinal")
        rapontamento = INI.INIRead(pconfig(), projeto, "sch_rapontamento", "apontamento")
        rdescricao = INI.INIRead(pconfig(), projeto, "sch_rdescricao", "descricao")
        rlocalizacao = INI.INIRead(pconfig(), projeto, "sch_rlocalizacao", "localizacao")
        ridrecurso = INI.INIRead(pconfig(), projeto, "sch_ridRecurso", "idRecurso")
        rpercentual = INI.INIRead(pconfig(), projeto, "sch_rpercentual", "percentual")
    End Sub
    ''' <summary>
    ''' Ties storage properties to the column names from load_link. Appointments use rid as their id
    ''' and resources use ridr, so the two tables may key on different columns. The "ResourceImage"
    ''' custom field is what ResourceCollectionLoaded later reads.
    ''' </summary>
    Private Sub SetupMappings()

        ' Configurações para appointmentStorage: mapear os campos do banco de dados com as propriedades do compromisso
        SchedulerStorage1.Appointments.Mappings.AppointmentId = rid               ' ID único do compromisso no banco de dados
        SchedulerStorage1.Appointments.Mappings.Start = rdatainicial        ' Campo de data de início do compromisso
        SchedulerStorage1.Appointments.Mappings.End = rdatafinal                 ' Campo de data de término do compromisso
        SchedulerStorage1.Appointments.Mappings.Subject = rapontamento             ' Campo que será exibido como título do compromisso
        SchedulerStorage1.Appointments.Mappings.Description = rdescricao  ' Campo de descrição do compromisso
        SchedulerStorage1.Appointments.Mappings.Location = rlocalizacao        ' Campo de localização do compromisso
        SchedulerStorage1.Appointments.Mappings.Label = rcorlabel      ' Cor ou categoria de exibição
        SchedulerStorage1.Appointments.Mappings.ResourceId = ridrecurso ' Associar ao recurso (id do recurso)
        SchedulerStorage1.Appointments.Mappings.PercentComplete = rpercentual


        ' Configurações para resourceStorage: mapear os campos do banco de dados com as propriedades dos recursos
        SchedulerStorage1.Resources.Mappings.Id = ridr                 ' ID único do recurso no banco de dados
        SchedulerStorage1.Resources.Mappings.Caption = rnome       ' Nome do recurso (exibido na UI)
        SchedulerStorage1.Resources.Mappings.Color = rcor

        ' Mapear campo personalizado para a imagem do recurso
        SchedulerStorage1.Resources.CustomFieldMappings.Add(New DevExpress.XtraScheduler.ResourceCustomFieldMapping("ResourceImage", rimagem, FieldValueType.String)) ' Caminho para a imagem no banco de dados

        ' Cores dos recursos salvas como valores ARGB
        SchedulerStorage1.Resources.ColorSaving = ColorSavingType.ArgbColor

    End Sub

    ''' <summary>
    ''' Both files sit beside the layout, e.g.
    ''' "&lt;pastaprojeto&gt;\&lt;pasta&gt;\ini\&lt;tab&gt;\&lt;projeto&gt;_resources.xml". Each is
    ''' loaded only if present, so a missing resources file does not stop the appointments file from
    ''' loading.
    ''' </summary>
    Private Sub BarButtonItem1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        ' Carrega recursos e compromissos dos arquivos XML
        Dim caminhoRecursos As String = pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\" & projeto & "_resources.xml"
        If System.IO.File.Exists(caminhoRecursos) Then
            SchedulerControl1.Storage.Resources.LoadFromXml(caminhoRecursos)
        End If

        Dim caminhoCompromissos As String = pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\" & projeto & "_appointments.xml"
        If System.IO.File.Exists(caminhoCompromissos) Then
            SchedulerControl1.Storage.Appointments.LoadFromXml(caminhoCompromissos)
        End If

    End Sub

    ''' <summary>
    ''' Delegates to salvar, which can also be called directly because it is public.
    ''' </summary>
    Private Sub BarButtonItem2_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem2.ItemClick
        salvar()

    End Sub

    ''' <summary>
    ''' BarButtonItem4 is enabled only while a real resource is selected, i.e. not the ResourceEmpty
    ''' placeholder. In Gantt view, weekends are hidden again on every selection change.
    ''' </summary>
    Private Sub SchedulerControl1_SelectionChanged(sender As Object, e As EventArgs) Handles SchedulerControl1.SelectionChanged
        BarButtonItem4.Enabled = Not SchedulerControl1.SelectedResource.Id.Equals(ResourceEmpty.Id)
        If SchedulerControl1.ActiveViewType = SchedulerViewType.Gantt Then
            HideWeekends(True)
        End If

    End Sub
    ''' <summary>
    ''' Writes the layout XML first and then the zoom and view to the config INI. An exception at
    ''' any step, such as an unwritable path, skips the remaining writes and shows a message box
    ''' instead of the status text.
    ''' </summary>
    Public Sub salvar()
        Try

            ' Caminho de salvamento para o arquivo XML do layout
            Dim caminho As String = pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\" & projeto & "_scheduler.xml"
            ' Salva o layout no arquivo XML
            SchedulerControl1.SaveLayoutToXml(caminho)

            ' Captura as configurações da UI
            Dim scale As String = ChangeScaleWidthItem1.EditValue  ' Zoom selecionado
            Dim viewType As String = SchedulerControl1.ActiveViewType  ' Exibição atual (Dia, Semana, Mês, Gantt, etc.)

            ' Salva as configurações de Scale (Zoom) e View no arquivo INI
            INI.INIWrite(pconfig(), projeto, "sched_scale", scale)
            INI.INIWrite(pconfig(), projeto, "sched_view", viewType)

            ' Exibe um aviso de sucesso
            nform.statusfiltros.Text = "Salvo com sucesso!"

        Catch ex As Exception
            ' Exibe popup de erro
            MsgBox("Erro ao salvar: " & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' The local pconfig here is the tab's layout.ini, the same file BindResources reads, and it
    ''' shadows the pconfig() function used elsewhere. A blank stored name is shown as
    ''' "LinhadoTempo".
    ''' </summary>
    Private Sub BarButtonItem5_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem5.ItemClick
        Dim pconfig As String = pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\layout.ini"
        Dim nomedatasource As String = INI.INIRead(pconfig, projeto, "nomedatasource", "LinhaDoTempo")
        If Trim(nomedatasource) = "" Then
            nomedatasource = "LinhadoTempo"
        End If
        form_dashb.textbox1.Text = nomedatasource
        form_dashb.ShowDialog()
        ' The dialog's text is read back whatever result the dialog returned, and only a non-blank
        ' name overwrites the INI key.
        nomedatasource = form_dashb.textbox1.Text
        If Trim(nomedatasource) <> "" Then
            ' Salva o nome da datasource selecionada no arquivo INI
            INI.INIWrite(pconfig, projeto, "nomedatasource", nomedatasource)
        End If

    End Sub

    ''' <summary>
    ''' After confirmation, the "tline_1" section of vpathf(0) is deleted and every control in tabp
    ''' is removed, not only one panel.
    ''' </summary>
    Private Sub BarButtonItem9_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem9.ItemClick

        If MsgBox("Deseja realmente excluir?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            INI.INIDeleteSec(vpathf(0), "tline_1")
            ' Remove o painel selecionado do TabPanel
            While tabp.Controls.Count > 0
                ' Index 0 is removed on each pass; since Count drops by one each time, the loop
                ' ends when tabp is empty.
                tabp.Controls.RemoveAt(0) ' Remove o primeiro painel do controle
            End While
        End If
    End Sub

    ''' <summary>
    ''' Each filter's EditValue is a ", "-separated list, and a Nothing or empty value leaves that
    ''' filter open. For example, "Reunião, Visita" yields {"Reunião", "Visita"}, so a subject
    ''' "Visita" passes. "Reunião,Visita" without the space stays one item, and matching is exact
    ''' and case-sensitive.
    ''' </summary>
    Private Sub SchedulerStorage1_FilterAppointment(sender As Object, e As PersistentObjectCancelEventArgs) Handles SchedulerStorage1.FilterAppointment
        ' Obtém os apontamentos e as localizações selecionados nas BarEditItems

        Dim showByCategory As Boolean = True
        Dim showByLocalizacao As Boolean = True


        ' Verifica se o filtro de apontamento foi selecionado
        If BarEditItemAppointmentFilter.EditValue IsNot Nothing AndAlso BarEditItemAppointmentFilter.EditValue.ToString() <> "" Then
            ' Realiza o filtro com base no subject selecionado
            Dim selectedSubjects() As String = BarEditItemAppointmentFilter.EditValue.ToString().Split(New String() {", "}, StringSplitOptions.None)

            ' Exibe os compromissos apenas cujos subjects estão na lista de selecionados
            showByCategory = selectedSubjects.Contains(TryCast(e.Object, Appointment).Subject)
        End If

        ' The location filter works the same way against Appointment.Location, and both results
        ' are combined with AND below.
        If BarEditLocalizacao.EditValue IsNot Nothing AndAlso BarEditLocalizacao.EditValue.ToString() <> "" Then
            ' Realiza o filtro com base na localização selecionada
            Dim selectedlocalizacao() As String = BarEditLocalizacao.EditValue.ToString().Split(New String() {", "}, StringSplitOptions.None)

            ' Exibe os compromissos apenas cujas localizações estão na lista de selecionadas
            showByLocalizacao = selectedlocalizacao.Contains(TryCast(e.Object, Appointment).Location)
        End If

        ' Exibe o compromisso apenas se ele passar pelos dois filtros (filtros vazios não restringem)
        e.Cancel = Not (showByCategory AndAlso showByLocalizacao)
    End Sub

    ''' <summary>
    ''' Runs the same resource query path as BindResources but returns only the rnome column of each
    ''' row, in row order and with duplicates kept. A Nothing result gives an empty list; a blank
    ''' query or an exception gives Nothing.
    ''' </summary>
    Public Function GetPredefinedResources() As List(Of String)
        Try
            ' Obtém o nome do datasource para recursos
            Dim nomedatasource As String = INI.INIRead(pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\layout.ini", projeto, "nomedatasource", "")
            If Trim(nomedatasource) = "" Then
                nomedatasource = "LinhadoTempo"
            End If
            grava_log("nomedat-ltempo:", nomedatasource)
            ' A blank query skips the block entirely and falls through to Return Nothing.
            If Trim(nomedatasource) <> "" Then
                ' Define o caminho do arquivo para o datasource de recursos
                Dim arquivoPath As String = pastaprojeto & "\Datasources\" & projeto & "\" & nomedatasource & "_recurso.memo"
                If File.Exists(arquivoPath) = False Then
                    arquivoPath = pastaprojeto & "\datasources\" & nomedatasource & ".memo"
                End If
                Dim query As String = ""
                If File.Exists(arquivoPath) Then
                    Dim sr As New StreamReader(arquivoPath)
                    While sr.Peek <> -1
                        query = query & " " & sr.ReadLine() & " " & vbCrLf
                    End While
                    sr.Close()
                End If
                query = nform.repc(nform.repq(decifrar(query)))
                grava_log("query-ltempo:", query)
                ' Executa a query para obter os recursos
                If Trim(query) <> "" Then
                    Dim nomeconexao As String = decifrar(INI.INIRead(sPath, projeto, nomedatasource & "_nomeconexao", String.Empty))
                    Dim stringConexao As String = ""
                    Dim tpbanco As String = ""
                    Dim sp As String = Mid(sPath, 1, Len(sPath) - 4) & "_conexao.ini"
                    If nomeconexao = "Conexão do Projeto" Then
                        stringConexao = INI.INIRead(sPath, projeto, "stringODBC")
                        tpbanco = acha_conexao("")
                        If dconexao Then
                            stringConexao = INI.INIRead(sp, projeto, "stringODBC")
                            tpbanco = acha_conexao("")
                            grava_log("dconexao projeto", stringConexao, tpbanco)
                        End If
                    Else
                        stringConexao = decifrar(INI.INIRead(sPath, nomeconexao, "nome_stringODBC", String.Empty))
                        tpbanco = decifrar(INI.INIRead(sPath, nomeconexao, "tipo_stringODBC", String.Empty))
                        If dconexao Then
                            stringConexao = decifrar(INI.INIRead(sp, nomeconexao, "nome_stringODBC", String.Empty))
                            tpbanco = acha_conexao("")
                            grava_log("dconexao", stringConexao, tpbanco)
                        End If
                    End If
                    stringConexao = Replace(stringConexao, "propath", propath)
                    stringConexao = Replace(stringConexao, "path", pparceiro(pastaprojeto))
                    If Trim(INI.INIRead(spathg, "geral", "conexgeral", "")) = "True" Then
                        stringConexao = decifrar(INI.INIRead(spathg, nomeconexao, "nome_stringODBC", String.Empty))
                        tpbanco = decifrar(INI.INIRead(spathg, nomeconexao, "tipo_stringODBC", String.Empty))
                    End If
                    Dim tpbanco1 As String = acha_tipoc(tpbanco)
                    grava_log("query tline: ", query, stringConexao)
                    Dim text As New TextBox
                    text.Text = query
                    Dim result As DataTable = nform.ExecutaSQLDataTable(text, Trim(stringConexao), tpbanco1)
                    Dim resources As New List(Of String)
                    If result IsNot Nothing Then

                        ' Adiciona os nomes dos recursos
                        For i = 0 To result.Rows.Count - 1
                            ' rnome must already be set by load_link; an unset or unknown column
                            ' name throws, which is caught and reported.
                            resources.Add(result.Rows(i)(rnome).ToString)
                        Next
                        Return resources
                    End If
                    Return resources

                End If
            End If
        Catch ex As Exception
            MsgBox("Erro ao popular recurso: " & ex.Message)
        End Try
        Return Nothing
    End Function

    ' Função para obter todos os valores distintos da coluna informada
    Function GetPredefinedSubjects(x As String) As List(Of String)
        ' Collects the distinct values of column x from the appointment query, in first-seen
        ' order. Only rows whose start and end cells both parse as dates count. A blank query or a
        ' caught exception reaches End Function with no Return, so the caller gets Nothing.
        Try
            Dim nomedatasource As String = INI.INIRead(pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\layout.ini", projeto, "nomedatasource", String.Empty)
            If Trim(nomedatasource) = "" Then
                nomedatasource = "LinhadoTempo"
            End If
            grava_log("nomedat-ltempo:", nomedatasource)
            If Trim(nomedatasource) <> "" Then
                ' Define o caminho do arquivo para o datasource dos compromissos
                Dim arquivoPath As String = pastaprojeto & "\Datasources\" & projeto & "\" & nomedatasource & ".memo"
                If File.Exists(arquivoPath) = False Then
                    arquivoPath = pastaprojeto & "\datasources\" & nomedatasource & ".memo"
                End If
                Dim query As String = ""
                If File.Exists(arquivoPath) Then
                    Dim sr As New StreamReader(arquivoPath)
                    While sr.Peek <> -1
                        query = query & " " & sr.ReadLine() & " " & vbCrLf
                    End While
                    sr.Close()
                End If
                query = nform.repc(nform.repq(decifrar(query)))
                grava_log("query-ltempo:", query)
                ' Executa a query para obter os compromissos
                If Trim(query) <> "" Then
                    Dim nomeconexao As String = decifrar(INI.INIRead(sPath, projeto, nomedatasource & "_nomeconexao", String.Empty))
                    Dim stringConexao As String = ""
                    Dim tpbanco As String = ""
                    Dim sp As String = Mid(sPath, 1, Len(sPath) - 4) & "_conexao.ini"
                    If nomeconexao = "Conexão do Projeto" Then
                        stringConexao = INI.INIRead(sPath, projeto, "stringODBC")
                        tpbanco = acha_conexao("")
                        If dconexao Then
                            stringConexao = INI.INIRead(sp, projeto, "stringODBC")
                            tpbanco = acha_conexao("")
                            grava_log("dconexao projeto", stringConexao, tpbanco)
                        End If
                    Else
                        stringConexao = decifrar(INI.INIRead(sPath, nomeconexao, "nome_stringODBC", String.Empty))
                        tpbanco = decifrar(INI.INIRead(sPath, nomeconexao, "tipo_stringODBC", String.Empty))
                        If dconexao Then
                            stringConexao = decifrar(INI.INIRead(sp, nomeconexao, "nome_stringODBC", String.Empty))
                            tpbanco = acha_conexao("")
                            grava_log("dconexao", stringConexao, tpbanco)
                        End If
                    End If
                    stringConexao = Replace(stringConexao, "propath", propath)
                    stringConexao = Replace(stringConexao, "path", pparceiro(pastaprojeto))
                    If Trim(INI.INIRead(spathg, "geral", "conexgeral", "")) = "True" Then
                        stringConexao = decifrar(INI.INIRead(spathg, nomeconexao, "nome_stringODBC", String.Empty))
                        tpbanco = decifrar(INI.INIRead(spathg, nomeconexao, "tipo_stringODBC", String.Empty))
                    End If
                    Dim tpbanco1 As String = acha_tipoc(tpbanco)
                    grava_log("query tline: ", x & ": " & query, stringConexao)
                    Dim text As New TextBox
                    text.Text = query
                    Dim result As DataTable = nform.ExecutaSQLDataTable(text, Trim(stringConexao), tpbanco1)
                    Dim appointments As New List(Of String)
                    If result IsNot Nothing Then
                        For i = 0 To result.Rows.Count - 1
                            ' Verificar se os valores são datas válidas
                            If IsDate(result.Rows(i)(rdatainicial).ToString) And IsDate(result.Rows(i)(rdatafinal).ToString) Then
                                ' If x is not a column of the result, the access throws, and the
                                ' message box names x.
                                Dim subject = result.Rows(i)(x).ToString()

                                ' Adiciona o valor à lista somente se ainda não estiver nela
                                If Not appointments.Contains(subject) Then
                                    appointments.Add(subject)
                                End If
                            End If
                        Next
                        Return appointments
                    End If
                    Return appointments
                End If

            End If

        Catch ex As Exception
            MsgBox("Erro ao popular filtro: " & Trim(x) & " " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' One handler serves all three filter edits; RefreshData makes the storage re-run
    ''' FilterAppointment and FilterResource against the new values.
    ''' </summary>
    Private Sub BarEditItemAppointmentFilter_EditValueChanged(sender As Object, e As EventArgs) Handles BarEditItemAppointmentFilter.EditValueChanged, BarEditLocalizacao.EditValueChanged, BarEditItemFilterResourcee.EditValueChanged
        ' Quando o usuário altera um filtro, reaplicamos o filtro para refletir as mudanças
        SchedulerControl1.RefreshData()
    End Sub

    ''' <summary>
    ''' Images come from "./images/&lt;ResourceImage&gt;", relative to the process's current
    ''' directory. Each is copied into a new Bitmap, because an Image built from a stream needs that
    ''' stream alive and both are disposed here. Because the Try wraps the whole loop, one missing
    ''' file stops images for all later resources.
    ''' </summary>
    Private Sub SchedulerStorage1_ResourceCollectionLoaded(sender As Object, e As EventArgs) Handles SchedulerStorage1.ResourceCollectionLoaded
        ' Carrega as imagens dos recursos

        Try

            ' Iterar sobre todos os recursos do SchedulerStorage1
            For i = 0 To SchedulerStorage1.Resources.Count - 1
                ' Obter o caminho da imagem do recurso
                Dim vimagem = Convert.ToString(SchedulerStorage1.Resources(i).CustomFields("ResourceImage"))

                ' Verificar se o campo de imagem possui um valor
                If Trim(vimagem) <> "" Then
                    ' Abrir o arquivo de imagem e converter para Image
                    Using st As FileStream = New FileStream("./images/" & vimagem, FileMode.Open, FileAccess.Read)
                        Using img As Image = Image.FromStream(st)
                            SchedulerStorage1.Resources(i).SetImage(New Bitmap(img))
                        End Using
                    End Using


                End If
            Next
        Catch ex As Exception
            MsgBox("Erro ao adicionar imagem: " & ex.Message)
        End Try

    End Sub

    Private Sub RibbonControl1_Click(sender As Object, e As EventArgs) Handles RibbonControl1.Click

    End Sub

    ''' <summary>
    ''' The filter applies only when the resource filter has a value. Captions, mapped from rnome,
    ''' must match a ", "-separated entry exactly. With no value, e.Cancel is left as received.
    ''' </summary>
    Private Sub SchedulerStorage1_FilterResourcee(sender As Object, e As PersistentObjectCancelEventArgs) Handles SchedulerStorage1.FilterResource
        ' Verifica se o filtro de Resource foi selecionado
        If BarEditItemFilterResourcee.EditValue IsNot Nothing AndAlso BarEditItemFilterResourcee.EditValue.ToString() <> "" Then
            ' Realiza o filtro com base nos recursos selecionados
            Dim selectedSubjects() As String = BarEditItemFilterResourcee.EditValue.ToString().Split(New String() {", "}, StringSplitOptions.None)

            ' Exibe apenas os recursos cujos nomes estão na lista de selecionados
            e.Cancel = Not selectedSubjects.Contains(TryCast(e.Object, Resource).Caption)

        End If
    End Sub

    ''' <summary>
    ''' Passes the current data source name to form_link and shows it; nothing is written back here.
    ''' </summary>
    Private Sub BarButtonItem10_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem10.ItemClick
        Dim nomedatasource As String = INI.INIRead(pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\layout.ini", projeto, "nomedatasource", "LinhaDoTempo")
        If Trim(nomedatasource) = "" Then
            nomedatasource = "LinhadoTempo"
        End If
        form_link.nomedatasource = nomedatasource
        form_link.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each prompt is prefilled with the stored label. InputBox returns an empty string when
    ''' cancelled, so a cancel or a blank entry keeps the old label, and nform.carrega_sql("sim")
    ''' then runs either way.
    ''' </summary>
    Private Sub BarButtonItem11_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem11.ItemClick
        Dim filter As String = InputBox("Nome filtro recursos: ", "Nomes filtros", INI.INIRead(pconfig(), projeto, "filtertext", "Filtro de Recursos:"))
        Dim localizaca As String = InputBox("Nome filtro por localização: ", "Nomes filtros", INI.INIRead(pconfig(), projeto, "localizacaotext", "Filtro por Localização:"))
        Dim appoint As String = InputBox("Nome filtro de apontamento: ", "Nomes filtros", INI.INIRead(pconfig(), projeto, "apontamentotext", "Filtro de Apontamento:"))

        If Trim(filter) <> "" Then
            INI.INIWrite(pconfig(), projeto, "filtertext", filter)
        End If

        If Trim(localizaca) <> "" Then
            INI.INIWrite(pconfig(), projeto, "localizacaotext", localizaca)
        End If

        If Trim(appoint) <> "" Then
            INI.INIWrite(pconfig(), projeto, "apontamentotext", appoint)
        End If
        nform.carrega_sql("sim")

    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when Gantt view is switched on and when it is switched off, and
    ''' weekends are hidden in both cases.
    ''' </summary>
    Private Sub SwitchToGanttViewItem1_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SwitchToGanttViewItem1.CheckedChanged
        HideWeekends(True)
    End Sub
End Class
