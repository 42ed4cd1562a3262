''' <summary>
''' Lets the user bind each fixed scheduling field name in ListBox1 to a column name in ListBox2,
''' where ListBox2 holds the columns returned by the datasource queries. Each binding is stored in
''' the project config INI under a key made of tipo plus the field name. On load the form fills the
''' field list and calls roda_query. roda_query reads the main and "_recurso" query files, resolves
''' the connection and lists the column names each query returns. Picking a field shows its help
''' text and reselects its stored column; Button1 saves the binding and Button2 deletes it. The
''' SimpleButton handlers edit the datasource name kept in the current tab's layout.ini through
''' form_dashb.
''' </summary>
Public Class form_link
    ''' <summary>
    ''' Prefix for every binding key in the config INI; with "sch_", the field "id" is stored under
    ''' "sch_id".
    ''' </summary>
    Public tipo As String = "sch_"
    Public nomedatasource As String = ""
    Private Sub form_link_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = acha_idioma("Vincular campos de banco de dados")
        Me.Icon = Form1.Icon
        ' The schedule caption and Panel1 are only applied for the "sch_" prefix; other prefixes
        ' keep the designer state.
        If tipo = "sch_" Then
            Label1.Text = acha_idioma("Vincular campos para Agendamento")
            Panel1.Visible = True
        End If

        Button1.Text = acha_idioma(Button1.Text)
        Button2.Text = acha_idioma(Button2.Text)
        ' Both lists are cleared so reloading the form does not append duplicates.
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        ' intencional para obrigar usar o nome do campo e n tag na configuraçao de cada app
        ListBox1.Items.Add("imagem")
        ListBox1.Items.Add("id")
        ListBox1.Items.Add("nome")
        ListBox1.Items.Add("cor")
        ListBox1.Items.Add("corlabel")
        ListBox1.Items.Add("datainicial")
        ListBox1.Items.Add("datafinal")
        ListBox1.Items.Add("apontamento")
        ListBox1.Items.Add("descricao")
        ListBox1.Items.Add("localizacao")
        ListBox1.Items.Add("idrecurso")
        ListBox1.Items.Add("idr")
        Label8.Text = "Campos que SÃO obrigatórios: id, nome, datainicial, datafinal, apontamento, idr"
        roda_query()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        ' SelectedItem is compared as a string, and "idrecurso" and "idr" share the same help
        ' text; when nothing is selected it matches Case Else and the help is blanked.
        Select Case ListBox1.SelectedItem
            Case "imagem"
                Label9.Text = " Campo Opcional. É exibida junto do Recurso (imagem pode representar um 'Status', 'Grupo' ou 'Tipo', por exemplo)."
            Case "id"
                Label9.Text = "Campo obrigatório, é o numero (chave), do apontamento, deve ser sequencial."
            Case "idrecurso"
                Label9.Text = "Campo obrigatório, é o código (numérico sequencial) do recurso."
            Case "idr"
                Label9.Text = "Campo obrigatório, é o código (numérico sequencial) do recurso."
            Case "nome"
                Label9.Text = "Campo Obrigatório, é o nome do Recurso. (Recurso pode ser um 'Status', 'Grupo' ou 'Tipo', por exemplo)"
            Case "cor"
                Label9.Text = "Campo Opcional. É a cor do Recurso. Pode ser utilizado como cor para Status, Grupo, Tipo, por exemplo (preenchimento com o nome da cor em inglês, exemplo: green)."
            Case "corlabel"
                Label9.Text = "Campo Opcional. É a cor do apontamento. Ao preencher esse campo, o apontamento ficara da cor especificada (preenchimento com o nome da cor em inglês, exemplo: green)."
            Case "datainicial"
                Label9.Text = "Campo obrigatório, é a data inicial do apontamento."
            Case "datafinal"
                Label9.Text = "Campo obrigatório, é a data final do apontamento."
            Case "apontamento"
                Label9.Text = "Campo obrigatório, é o nome do apontamento."
            Case "descricao"
                Label9.Text = "Campo Opcional. É exibido ao dar duplo clique num agendamento. Pode ser utilizado para descrições grandes e informativos sobre um apontamento por exemplo."
            Case "localizacao"
                Label9.Text = "É um campo de Observação (nota). É exibido entre parênteses ao lado da descrição do apontamento."
            Case Else
                Label9.Text = ""
        End Select
        ' The old selection is cleared first so that only the stored column ends up highlighted;
        ' if that column is no longer among the query columns, nothing is selected.
        ListBox2.SelectedItems.Clear()
        Dim vinculo = INI.INIRead(pconfig(), projeto, tipo & ListBox1.SelectedItem)
        If Trim(vinculo) <> "" Then
            ' The match is an exact, case-sensitive comparison against the stored column name.
            For i = 0 To ListBox2.Items.Count - 1
                If ListBox2.Items(i).ToString = vinculo Then
                    ListBox2.SetSelected(i, True)
                End If
            Next
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The value written is the column name and the key is tipo plus field, the same key
        ' ListBox1_SelectedIndexChanged reads back.
        INI.INIWrite(pconfig(), projeto, tipo & ListBox1.SelectedItem, ListBox2.SelectedItem, False)
        MsgBox(acha_idioma("Campo: ") & ListBox1.SelectedItem & acha_idioma(" associado ao campo: ") & ListBox2.SelectedItem)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Removing the key leaves the field unbound, so selecting it again preselects no column.
        INI.INIDelete(pconfig(), projeto, tipo & ListBox1.SelectedItem)
        MsgBox(acha_idioma("Campo: ") & ListBox1.SelectedItem & acha_idioma(" desvinculado!"))
    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub RodarQuerysToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RodarQuerysToolStripMenuItem.Click
        roda_query()
    End Sub

    Sub roda_query()
        ' The column list is emptied first, so running this again from the menu refreshes the list
        ' instead of appending to it.
        ListBox2.Items.Clear()
        Try
            Dim dt1 As DataTable
            Dim sdatasource As String
            Dim query As String = ""
            Dim nomeconexao, stringconexao, tipoconexao, tipoc As String

            ' The project-specific Datasources subfolder is tried first, with the shared
            ' datasources folder as the fallback.
            sdatasource = pastaprojeto & "\Datasources\" & projeto & "\" & nomedatasource & ".memo"
            If Not IO.File.Exists(sdatasource) Then
                sdatasource = pastaprojeto & "\datasources\" & nomedatasource & ".memo"
            End If

            query = ""
            If IO.File.Exists(sdatasource) Then
                Dim leitor As New System.IO.StreamReader(sdatasource)
                ' Each line is padded with spaces and a CRLF so words at line ends do not merge
                ' across lines.
                While (leitor.Peek() <> -1)
                    query = query & " " & leitor.ReadLine & " " & vbCrLf
                End While
                leitor.Close()
            End If
            query = Form1.repc(Form1.repq(query), "", Nothing, Nothing)
            grava_log("query-ltempo:", query)
            ' The connection name is stored encrypted under a key specific to this datasource.
            nomeconexao = decifrar(INI.INIRead(sPath, projeto, nomedatasource & "_" & "nomeconexao", String.Empty, False, False))
            stringconexao = ""
            tipoconexao = ""
            ' Drops the last four characters of sPath and appends "_conexao.ini"; for "cfg.ini"
            ' this gives "cfg_conexao.ini", which overrides the connection string when dconexao is
            ' set.
            Dim lCaminho As String = Mid(sPath, 1, Len(sPath) - 4) & "_" & "conexao" & ".ini"

            ' "Conexão do Projeto" selects the project-level ODBC string; any other name is read
            ' as its own section holding an encrypted string and type.
            If nomeconexao = "Conexão do Projeto" Then
                stringconexao = INI.INIRead(sPath, projeto, "stringODBC")
                tipoconexao = acha_conexao()
                If dconexao Then
                    stringconexao = INI.INIRead(lCaminho, projeto, "stringODBC")
                    tipoconexao = acha_conexao()
                    grava_log("dconexao projeto", stringconexao, tipoconexao)
                End If
            Else
                stringconexao = decifrar(INI.INIRead(sPath, nomeconexao, "nome_stringODBC", String.Empty, False, False))
                tipoconexao = decifrar(INI.INIRead(sPath, nomeconexao, "tipo_stringODBC", String.Empty, False, False))
                If dconexao Then
                    stringconexao = decifrar(INI.INIRead(lCaminho, nomeconexao, "nome_stringODBC", String.Empty, False, False))
                    tipoconexao = acha_conexao()
                    grava_log("dconexao", stringconexao, tipoconexao)
                End If
            End If
            ' "propath" must be replaced before "path", or the "path" inside "propath" would be
            ' substituted first and leave "pro" in front of the value.
            stringconexao = Replace(stringconexao, "propath", propath)
            stringconexao = Replace(stringconexao, "path", pparceiro(pastaprojeto))

            ' When the global conexgeral flag is "True", both string and type come from spathg;
            ' this happens after the placeholder replacements, so none are applied to it.
            If Trim(INI.INIRead(spathg, "geral", "conexgeral", "", False, False)) = "True" Then
                stringconexao = decifrar(INI.INIRead(spathg, nomeconexao, "nome_stringODBC", String.Empty, False, False))
                tipoconexao = decifrar(INI.INIRead(spathg, nomeconexao, "tipo_stringODBC", String.Empty, False, False))
            End If
            tipoc = acha_tipoc(tipoconexao)
            ' A missing or blank query file skips execution, and none of that query's columns are
            ' listed.
            If Not Trim(query) = "" Then
                ' ExecutaSQLDataTable takes the query as a TextBox, so a temporary one carries the
                ' text.
                Dim tQuery = New TextBox
                tQuery.Text = query
                dt1 = Form1.ExecutaSQLDataTable(tQuery, Trim(stringconexao), tipoc, False)
                ' Only column names are used; the returned rows are ignored.
                For coll = 0 To dt1.Columns.Count - 1
                    ListBox2.Items.Add(dt1.Columns(coll).ColumnName)
                Next
            End If
            ' The resource query runs on the same connection and tipoc, and its columns are
            ' appended after those of the main query.
            sdatasource = pastaprojeto & "\Datasources\" & projeto & "\" & nomedatasource & "_recurso.memo"
            If Not IO.File.Exists(sdatasource) Then
                sdatasource = pastaprojeto & "\datasources\" & nomedatasource & ".memo"
            End If

            query = ""
            If IO.File.Exists(sdatasource) Then
                Dim leitor As New System.IO.StreamReader(sdatasource)
                While (leitor.Peek() <> -1)
                    query = query & " " & leitor.ReadLine & " " & vbCrLf
                End While
                leitor.Close()
            End If
            query = Form1.repc(Form1.repq(query), "", Nothing, Nothing)
            grava_log("query-ltempo:", query)
            If Not Trim(query) = "" Then
                Dim tQuery = New TextBox
                tQuery.Text = query
                dt1 = Form1.ExecutaSQLDataTable(tQuery, Trim(stringconexao), tipoc, False)
                For coll = 0 To dt1.Columns.Count - 1
                    ListBox2.Items.Add(dt1.Columns(coll).ColumnName)
                Next
            End If
        Catch ex As Exception
            ' Any failure, such as a bad connection or bad SQL, is reported in a message; columns
            ' added before the failure stay in the list.
            MsgBox("Erro ao ler banco: " & ex.Message)
        End Try
    End Sub

    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        ' Each tab folder has its own layout.ini, so the datasource name is stored per tab.
        Dim nomearquivolp As String = pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\layout.ini"
        nomedatasource = INI.INIRead(nomearquivolp, projeto, "nomedatasource", "LinhaDoTempo")
        ' A stored blank value also falls back to "LinhaDoTempo".
        If Trim(nomedatasource) = "" Then
            nomedatasource = "LinhaDoTempo"
        End If
        form_dashb.textbox1.Text = nomedatasource
        form_dashb.ShowDialog()
        ' The edited name is written back to layout.ini and to this form's field, but ListBox2
        ' keeps the old columns until roda_query runs again.
        nomedatasource = form_dashb.textbox1.Text
        INI.INIWrite(nomearquivolp, projeto, "nomedatasource", nomedatasource, False)
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' The name box is locked so the suffixed name cannot be edited, and it is unlocked after
        ' the dialog closes; nothing is written back here.
        form_dashb.textbox1.Enabled = False
        Dim nomearquivolp As String = pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\layout.ini"
        nomedatasource = INI.INIRead(nomearquivolp, projeto, "nomedatasource", "LinhaDoTempo")
        If Trim(nomedatasource) = "" Then
            nomedatasource = "LinhaDoTempo"
        End If
        ' For example "LinhaDoTempo_recurso", the same base name roda_query uses for its second
        ' query file.
        form_dashb.textbox1.Text = nomedatasource & "_recurso"
        form_dashb.ShowDialog()
        form_dashb.textbox1.Enabled = True
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        form_dashb.textbox1.Enabled = False
        Dim nomearquivolp As String = pastaprojeto & "\" & pasta & "\ini\" & CurrentTabFolder() & "\layout.ini"
        nomedatasource = INI.INIRead(nomearquivolp, projeto, "nomedatasource", "LinhaDoTempo")
        If Trim(nomedatasource) = "" Then
            nomedatasource = "LinhaDoTempo"
        End If
        ' Opens the "_corlabel" variant; roda_query does not read a query file with this suffix.
        form_dashb.textbox1.Text = nomedatasource & "_corlabel"
        form_dashb.ShowDialog()
        form_dashb.textbox1.Enabled = True
    End Sub
End Class
